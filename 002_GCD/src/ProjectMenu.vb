Imports System.Runtime.InteropServices

''' <summary>
''' A menu exposed to COM. It registers under MxCommandBars, so ArcMap can create it as a command
''' bar.
''' </summary>
<ComClass(ProjectMenu.ClassId, ProjectMenu.InterfaceId, ProjectMenu.EventsId), _
 ProgId("GCD.ProjectMenu")> _
Public NotInheritable Class ProjectMenu
    Inherits ESRI.ArcGIS.ADF.BaseClasses.BaseMenu

    'Setup COM registration for ArcGIS Categories.
    #Region "COM Registration GUIDs"
    ''' <summary>
    ''' GCDToolbar adds this menu through ClassId, so changing it removes the menu from the toolbar.
    ''' </summary>
    Public Const ClassId As String = "f4fabf25-a585-4dc6-a081-9a1d5ec658eb"
    Public Const InterfaceId As String = "a465cf23-c95a-4619-bb5a-ff13db0362f0"
    Public Const EventsId As String = "506b1d4f-4325-4f9b-90b8-50f9dd59fb04"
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
        ' The doubled braces are literal braces, giving "HKEY_CLASSES_ROOT\CLSID\{f4fabf25-...}".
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
    ''' Each id is a class id in braces and must match a registered command. Items appear in the
    ''' order they are added, with no group separators.
    ''' </summary>
    Public Sub New()

        ' Menu will contain:
        ' Create new project
        ' Open existing project
        ' Set current project
        AddItem("{67bc55e5-1332-4718-aed6-40d6d9dca55e}")
        AddItem("{53699a73-77e2-4766-80d4-5e8b75710c4c}")
        AddItem("{910d74a3-a244-49e5-a367-bfdbb6b600c5}")

    End Sub

    Public Overrides ReadOnly Property Caption() As String
        Get

            Return "Project"

        End Get
    End Property

    ''' <summary>
    ''' Name is the same as Caption and differs from the class name ProjectMenu.
    ''' </summary>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "Project"
        End Get
    End Property
End Class
