Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.esriSystem

''' <summary>
''' The add-in's ArcMap extension. It holds the current project and the controls that show it:
''' the project box on the toolbar and the Change Detection panel's command.
''' </summary>
<ComClass(GCDExtension.ClassId, GCDExtension.InterfaceId, GCDExtension.EventsId), _
 ProgId("GCD.GCDExtension")> _
Public NotInheritable Class GCDExtension
    Implements IExtension

#Region "COM GUIDs"
    Public Const ClassId As String = "075cc730-026f-46e6-a0f6-f9a58a722b60"
    Public Const InterfaceId As String = "9d4b3c3e-6f1a-4d0e-9a55-2f64c1a0b7e1"
    Public Const EventsId As String = "c5e2a8f4-3b7d-4e29-8f06-7a1d9b3e5c42"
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

    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxExtension.Register(regKey)
    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxExtension.Unregister(regKey)
    End Sub
#End Region

    Private m_application As ESRI.ArcGIS.Framework.IApplication
    Private m_sCurrentProjectName As String = String.Empty

    ' The Change Detection panel's command, handed over by the command itself.
    Public Property DoDPanel As DoDPanelCmd
    Public Property CurrentProjectUserControl As CurrentProjectUserControl
    Public Property CurrentProjectUserControlCmd As CurrentProjectUserControlCmd

    Public ReadOnly Property Name() As String Implements IExtension.Name
        Get
            Return "GCD"
        End Get
    End Property

    Public Sub Startup(ByRef initializationData As Object) Implements IExtension.Startup
        m_application = TryCast(initializationData, ESRI.ArcGIS.Framework.IApplication)
        ' The session starts with no project: nothing is loaded and nothing will be saved over a file.
        ProjectManager.ds.Clear()
        My.Settings.XMLFile = String.Empty
    End Sub

    Public Sub Shutdown() Implements IExtension.Shutdown
        m_application = Nothing
    End Sub

    Public ReadOnly Property CurrentProjectName() As String
        Get
            Return m_sCurrentProjectName
        End Get
    End Property

    Public Function IsCurrentProject() As Boolean
        Return Not String.IsNullOrEmpty(m_sCurrentProjectName)
    End Function

    ''' <summary>
    ''' Makes the project held in ProjectManager.ds, saved in sXMLFile, the current project and
    ''' shows its name in the project box.
    ''' </summary>
    Public Sub SetCurrentProject(ByVal sXMLFile As String)
        My.Settings.XMLFile = sXMLFile
        m_sCurrentProjectName = ProjectManager.ds.Project(0).Name
        If CurrentProjectUserControlCmd IsNot Nothing Then
            CurrentProjectUserControlCmd.SetCurrentProject(m_sCurrentProjectName)
        Else
            My.Settings.CurrentProjectName = m_sCurrentProjectName
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Leaves no current project: the project data is saved and cleared, the project file forgotten,
    ''' the project box cleared and the Change Detection panel hidden.
    ''' </summary>
    Public Sub CloseCurrentProject()
        ProjectManager.save()
        ProjectManager.ds.Clear()
        m_sCurrentProjectName = String.Empty
        My.Settings.XMLFile = String.Empty
        If CurrentProjectUserControlCmd IsNot Nothing Then
            CurrentProjectUserControlCmd.SetCurrentProject(String.Empty)
        Else
            My.Settings.CurrentProjectName = String.Empty
            My.Settings.Save()
        End If
        If DoDPanel IsNot Nothing AndAlso DoDPanel.Checked Then DoDPanel.Visible = False
    End Sub

End Class
