Imports System.Runtime.InteropServices

Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.esriSystem

''' <summary>
''' Opens an existing project: asks for its XML file, loads it into the project dataset and makes
''' it the current project.
''' </summary>
<ComClass(OpenProjectCmd.ClassId, OpenProjectCmd.InterfaceId, OpenProjectCmd.EventsId), _
 ProgId("GCD.OpenProjectCmd")> _
Public NotInheritable Class OpenProjectCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    ''' <summary>
    ''' ProjectMenu adds this command by ClassId.
    ''' </summary>
    Public Const ClassId As String = "53699a73-77e2-4766-80d4-5e8b75710c4c"
    Public Const InterfaceId As String = "8e0c5d6a-1f3b-4a7e-b2c9-6d4f0a9e3b17"
    Public Const EventsId As String = "f2a7c1d9-5e4b-4c8a-9d3f-0b6e8a2c4d51"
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
        MxCommands.Register(regKey)
    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(regKey)
    End Sub
#End Region

    Private m_application As IApplication
    Public Sub New()
        MyBase.New()

        'base class members
        m_category = "" 'localizable text 
        m_caption = "Open..." 'localizable text 
        m_message = "Opens an existing GCD Project" 'localizable text 
        m_toolTip = "Opens an existing GCD Project" 'localizable text 
        m_name = "OpenExistingProject" 'unique id, non-localizable (e.g. "MyCategory_MyCommand")

        Try
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try

    End Sub

#Region "Overridden Class Methods"

    Public Overrides Sub OnCreate(ByVal hook As Object)
        If hook Is Nothing Then
            Return
        End If

        m_application = CType(hook, IApplication)

        'Disable if it is not ArcMap
        If TypeOf hook Is IMxApplication Then
            m_enabled = True
        Else
            m_enabled = False
        End If

    End Sub

    Public Overrides Sub OnClick()
        Dim dlg As New OpenFileDialog
        dlg.Title = "Open GCD Project"
        dlg.Filter = "GCD Project (*.xml)|*.xml"
        If dlg.ShowDialog() = DialogResult.OK Then
            OpenProject(dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Loads the project XML into the project dataset and makes it the extension's current project.
    ''' </summary>
    Public Sub OpenProject(ByVal sXMLFile As String)
        Dim pUID As New UIDClass()
        pUID.Value = CommandAndToolbarConsts.Extension_GUID
        Dim pExtension As IExtension = m_application.FindExtensionByCLSID(pUID)
        If TypeOf pExtension Is GCDExtension Then
            ' The project open until now is saved and closed.
            DirectCast(pExtension, GCDExtension).CloseCurrentProject()
            ProjectManager.ds.ReadXml(sXMLFile)
            DirectCast(pExtension, GCDExtension).SetCurrentProject(sXMLFile)
        End If
    End Sub

#End Region
End Class
