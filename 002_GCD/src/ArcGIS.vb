' Two ArcMap toolbar commands, one closing the current GCD project and one opening a dialog to
' create a new one. Each adds itself to the ArcMap command category when the assembly is
' registered with COM. Its constructor sets the caption, tooltip and name, then loads an embedded
' bitmap named after the class. ArcMap calls OnCreate with the application hook before any click,
' and the stored application is what OnClick and Enabled pass on, so OnCreate must run first.
Imports System.Runtime.InteropServices

Imports ESRI.ArcGIS
Imports ESRI.ArcGIS.ADF
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Carto

#Region "Class CloseProjectCmd "
''' <summary>
''' Summary description for CloseProjectCmd.
''' </summary>
<ComClass(CloseProjectCmd.ClassId, CloseProjectCmd.InterfaceId, CloseProjectCmd.EventsId), _
 ProgId("GCD.CloseProjectCmd")> _
Public NotInheritable Class CloseProjectCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs are the COM identity ArcMap stores for the command, so changing them makes it a
    ''' different command to any saved toolbar layout.
    ''' </summary>
    Public Const ClassId As String = "910d74a3-a244-49e5-a367-bfdbb6b600c5"
    Public Const InterfaceId As String = "a64f7d24-afdd-4b1c-999f-123c4e9a7a59"
    Public Const EventsId As String = "4aa7984a-94eb-424c-8e08-c34d506fa415"
#End Region

#Region "COM Registration Function(s)"
    ''' <summary>
    ''' The runtime calls this during COM registration of the assembly, and ComVisible(False) keeps
    ''' it out of the exported COM interface.
    ''' </summary>
    <ComRegisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComUnregisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        'Required for ArcGIS Component Category Registrar support
        ArcGISCategoryUnregistration(registerType)
    End Sub

    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' Doubled braces are literal braces, so ClassId 910d74a3-... gives
        ' "HKEY_CLASSES_ROOT\CLSID\{910d74a3-a244-49e5-a367-bfdbb6b600c5}", the key MxCommands
        ' registers under.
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
        m_caption = "Close" 'localizable text 
        m_message = "Closes the Current Project" 'localizable text 
        m_toolTip = "Closes the Current Project" 'localizable text 
        ' m_name is the command's identifier, so it must not clash with any other command's name.
        m_name = "CloseTheCurrentProject" 'unique id, non-localizable (e.g. "MyCategory_MyCommand")

        Try
            ' The resource is looked up as "CloseProjectCmd.bmp" beside this type. If it is
            ' missing, the error is only traced and the command runs without an icon.
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try

    End Sub

#Region "Overridden Class Methods"

    'Overridden class methods
    Public Overrides Sub OnCreate(ByVal hook As Object)
        ' With no hook, m_application stays Nothing and m_enabled keeps the base class default.
        If hook Is Nothing Then
            Return
        End If

        ' CType throws InvalidCastException if the hook does not implement IApplication.
        m_application = CType(hook, IApplication)

        'Disable if it is not ArcMap
        If TypeOf hook Is IMxApplication Then
            m_enabled = True
        Else
            m_enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Closing is handed to HelperFunctions with the application captured in OnCreate.
    ''' </summary>
    Public Overrides Sub OnClick()
        HelperFunctions.CloseCurrentProject(m_application)
    End Sub

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            ' The overridden property asks HelperFunctions whether a project is open each time
            ' ArcMap polls it, so m_enabled set in OnCreate is not used here. Close is therefore
            ' greyed out whenever no project is loaded.
            Return HelperFunctions.IsCurrentProject(m_application)
        End Get
    End Property
#End Region
End Class
#End Region

#Region "Class CreateNewProjectCmd "
''' <summary>
''' Summary description for CreateNewProjectCmd.
''' </summary>
<ComClass(CreateNewProjectCmd.ClassId, CreateNewProjectCmd.InterfaceId, CreateNewProjectCmd.EventsId), _
 ProgId("GCD.CreateNewProjectCmd")> _
Public NotInheritable Class CreateNewProjectCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    Public Const ClassId As String = "67bc55e5-1332-4718-aed6-40d6d9dca55e"
    Public Const InterfaceId As String = "da3026f3-2d2c-4c44-a084-0f2cfd5b38ee"
    Public Const EventsId As String = "b528c4c8-980d-4fda-9608-91c6e45b6373"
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
        'Register
    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(regKey)
        'Unregister
    End Sub

#End Region

    Private m_application As IApplication
    Public Sub New()
        MyBase.New()

        'base class members
        m_category = "" 'localizable text 
        m_caption = "New..." 'localizable text 
        m_message = "Creates a new GCD Project" 'localizable text 
        m_toolTip = "Creates a new GCD Project" 'localizable text 
        m_name = "CreateNewProject" 'unique id, non-localizable (e.g. "MyCategory_MyCommand")

        Try
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try

    End Sub


#Region "Overridden Class Methods"

    'Overriden class methods
    Public Overrides Sub OnCreate(ByVal hook As Object)
        If hook Is Nothing Then
            Return
        End If

        ' As in CloseProjectCmd, a hook that is not an IApplication makes this cast throw. This
        ' command keeps the base Enabled, so m_enabled below decides whether it can be clicked.
        m_application = CType(hook, IApplication)

        'Disable if it is not ArcMap
        If TypeOf hook Is IMxApplication Then
            m_enabled = True
        Else
            m_enabled = False
        End If

    End Sub

    Public Overrides Sub OnClick()
        ' ShowDialog blocks until the form closes, and Using then disposes it whatever the dialog
        ' result. Each click builds a fresh form around the stored application.
        Using pCreateProjectForm As New CreateNewProjectForm(m_application)
            pCreateProjectForm.ShowDialog()
        End Using
    End Sub

#End Region
End Class
#End Region
