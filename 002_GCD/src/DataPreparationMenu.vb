Imports System.Runtime.InteropServices

''' <summary>
''' A menu exposed to COM. It registers under MxCommandBars, so ArcMap can create it as a command
''' bar.
''' </summary>
<ComClass(DataPreparationMenu.ClassId, DataPreparationMenu.InterfaceId, DataPreparationMenu.EventsId), ProgId("GCD.DataPreparationMenu")> _
Public NotInheritable Class DataPreparationMenu
    Inherits ESRI.ArcGIS.ADF.BaseClasses.BaseMenu

    'Setup COM registration for ArcGIS Categories.
#Region "COM Registration GUIDs"
    ''' <summary>
    ''' GCDToolbar adds this menu through ClassId, so changing it removes the menu from the toolbar.
    ''' </summary>
    Public Const ClassId As String = "13b0b3d0-3c8f-407b-9bc7-1efaebdf6f69"
    Public Const InterfaceId As String = "a28dcded-90c1-454e-a52e-5dfea68cbb85"
    Public Const EventsId As String = "ac675796-8509-4506-9c58-bdddc1cfba94"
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
        ' The doubled braces are literal braces, giving "HKEY_CLASSES_ROOT\CLSID\{13b0b3d0-...}".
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
    ''' Calling BeginGroup before each item puts the two items in separate groups.
    ''' </summary>
    Public Sub New()

        BeginGroup()
        AddItem("{314ed17e-3663-4036-8f81-406bd33c1f2c}")

        BeginGroup()
        AddItem("{988f0c1e-b4de-4997-8255-09b77a46e320}")

    End Sub

    Public Overrides ReadOnly Property Caption() As String
        Get

            Return "Data Preparation"

        End Get
    End Property

    ''' <summary>
    ''' Unlike the other menus, Name here contains a space and is the same as Caption.
    ''' </summary>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "Data Preparation"
        End Get
    End Property

End Class
