#Region "includes"
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
Imports System.Windows.Forms
#End Region

''' <summary>
''' ComClass and ProgId expose this menu to COM, which is how ArcMap creates it.
''' </summary>
<ComClass(DoDMenu.ClassId, DoDMenu.InterfaceId, DoDMenu.EventsId), ProgId("GCD.DoDMenu")> _
Public NotInheritable Class DoDMenu
    Inherits BaseMenu

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs are the menu's COM identity; keep them stable once registered.
    ''' </summary>
    Public Const ClassId As String = "766ba27d-32e6-4d9b-8921-10226542af3e"
    Public Const InterfaceId As String = "e79cf083-3c1d-4802-830b-e377e3eef007"
    Public Const EventsId As String = "bb9e0beb-b26e-4f92-b380-0ba0d109b290"
#End Region

#Region "COM Registration Function(s)"
    <ComVisible(False), ComRegisterFunction()> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComVisible(False), ComUnregisterFunction()> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryUnregistration(registerType)
    End Sub

#Region "ArcGIS Component Category Registrar generated code"
    ''' <summary>
    ''' Required method for ArcGIS Component Category registration -
    ''' Do not modify the contents of this method with the code editor.
    ''' </summary>
    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ' The MxCommandBars category makes ArcMap list this class as a menu, not as a command.
        MxCommandBars.Register(regKey)

    End Sub
    ''' <summary>
    ''' Required method for ArcGIS Component Category unregistration -
    ''' Do not modify the contents of this method with the code editor.
    ''' </summary>
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        ' The key format matches registration, so unregistering removes the same entry.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommandBars.Unregister(regKey)

    End Sub

#End Region
#End Region

    Public Sub New()

        MyBase.New()

        ' Items are added by class ID in braced GUID form, and appear in the order added. Each
        ' must be a registered command class.
        Me.AddItem("{" + "181939f3-0e3a-43a3-a487-8224bd36599e".ToString() + "}")
        Me.AddItem("{" + "726b34e2-e1e3-40ea-b7ef-a3c657c3ba79".ToString() + "}")

    End Sub

    Public Overrides ReadOnly Property Caption() As String
        Get
            Return "DEM of Difference"
        End Get
    End Property
    ''' <summary>
    ''' Name uses the same text as Caption.
    ''' </summary>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "DEM of Difference"
        End Get
    End Property
End Class
