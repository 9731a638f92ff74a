Imports System.Runtime.InteropServices

''' <summary>
''' A menu exposed to COM. It registers under MxCommandBars, so ArcMap can create it as a command
''' bar.
''' </summary>
<ComClass(CustomizeMenu.ClassId, CustomizeMenu.InterfaceId, CustomizeMenu.EventsId), _
 ProgId("GCD.CustomizeMenu")> _
Public NotInheritable Class CustomizeMenu
    Inherits ESRI.ArcGIS.ADF.BaseClasses.BaseMenu

    'Setup COM registration for ArcGIS Categories.
    #Region "COM Registration GUIDs"
    ''' <summary>
    ''' GCDToolbar adds this menu through ClassId, so changing it removes the menu from the toolbar.
    ''' </summary>
    Public Const ClassId As String = "bfce535f-545f-4708-90de-53565fbceca0"
    Public Const InterfaceId As String = "cc86ef7f-f2eb-4b53-8e0b-4f1c3f217bc5"
    Public Const EventsId As String = "df1cf592-ff9c-45e3-9f01-f5ef938bf979"
    #End Region

#Region "COM Registration Function(s)"
    <ComRegisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComUnregisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryUnregistration(registerType)
    End Sub

#Region "ArcGIS Component Category Registrar generated code"
    ''' <summary>
    ''' Required method for ArcGIS Component Category registration -
    ''' Do not modify the contents of this method with the code editor.
    ''' </summary>
    ''' <param name="registerType"></param>
    ''' <remarks></remarks>
    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' The doubled braces are literal braces, giving "HKEY_CLASSES_ROOT\CLSID\{bfce535f-...}".
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxCommandBars.Register(regKey)

    End Sub
    ''' <summary>
    ''' Required method for ArcGIS Component Category unregistration -
    ''' Do not modify the contents of this method with the code editor.
    ''' </summary>
    ''' <param name="registerType"></param>
    ''' <remarks></remarks>
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxCommandBars.Unregister(regKey)

    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Items are referenced by class id in braces and appear in the order they are added. Each id
    ''' must match a registered command.
    ''' </summary>
    Public Sub New()

        AddItem("{919212a4-d057-4e78-b4bc-c0ed38109e8a}")
        AddItem("{4c1b2815-d1cd-4740-a12c-119da7cdede2}")

    End Sub

    Public Overrides ReadOnly Property Caption() As String
        Get

            Return "Customize"

        End Get
    End Property

    ''' <summary>
    ''' Name identifies the menu, while Caption is the text shown to the user.
    ''' </summary>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "CustomizeMenu"
        End Get
    End Property
End Class
