' ArcMap command that shows and hides the dockable window holding the DoDPanel. COM registration
' places the class in the MxCommands category. OnCreate must run first: it takes the IApplication
' from the hook, looks up the dockable window by GUID and hides it, then hands this command to the
' GCD extension. OnClick toggles the window's visibility and tells the panel. Checked follows the
' window's visibility, and Enabled depends only on whether a project is open.
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.esriSystem

<ComClass(DoDPanelCmd.ClassId, DoDPanelCmd.InterfaceId, DoDPanelCmd.EventsId), _
ProgId("GCD.DoDPanelCmd")> _
Public NotInheritable Class DoDPanelCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs identify the COM class, interface and events, so registrations made under the
    ''' old values stop matching if they change.
    ''' </summary>
    Public Const ClassId As String = "726b34e2-e1e3-40ea-b7ef-a3c657c3ba79"
    Public Const InterfaceId As String = "11c55b47-2d00-40b6-a472-568a3dbbb782"
    Public Const EventsId As String = "0301279c-fade-4c98-8151-a5d65d58815c"
#End Region

#Region "Component Category Registration"

    <ComVisible(False), _
     ComRegisterFunction()> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComVisible(False), _
     ComUnregisterFunction()> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ArcGISCategoryUnregistration(registerType)
    End Sub

    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)

        ' The doubled braces in the format string produce literal braces, giving a key like
        ' HKEY_CLASSES_ROOT\CLSID\{726b34e2-...}.
        Dim strKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Register(strKey)

    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)

        Dim strKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(strKey)

    End Sub


#End Region

    Private m_application As IApplication
    Private m_dockableWindow As IDockableWindow
    ''' <summary>
    ''' The braces are required by the UID.Value format used in SetupDockableWindow.
    ''' </summary>
    Private DockableWindowGuid As String = "{" + "63577f5f-2916-4acb-8375-11b52c5fcbd8".ToString() + "}"

    Public Sub New()
        m_category = "" 'localizable text 
        m_caption = "Change Detection"  'localizable text
        m_message = "Performs a Change Detection Analysis between two DEMs (i.e. calculate a DoD)" 'localizable text 
        m_toolTip = "Performs a Change Detection Analysis between two DEMs " 'localizable text 
        m_name = "Change Detection" 'unique id, non-localizable (e.g. "MyCategory_ArcMapCommand")
        Try
            'the ClassName.bmp bitmap is the button image in the user interface.
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            ' The button image is an embedded resource named after the class, "DoDPanelCmd.bmp".
            ' If loading fails, the error is only traced and the command has no image.
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try
    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        If hook Is Nothing Then Return

        m_application = TryCast(hook, IApplication)
        If m_application IsNot Nothing Then
            ' set up the dockable window
            SetupDockableWindow()

            m_enabled = (m_dockableWindow IsNot Nothing)

            Dim extension As IExtension
            Dim uid As New UIDClass
            ' This is the CLSID of the GCD extension. The command registers itself with the
            ' extension only when the found object really is a GCDExtension.
            uid.Value = "{075cc730-026f-46e6-a0f6-f9a58a722b60}"
            extension = m_application.FindExtensionByCLSID(uid)
            If TypeOf extension Is GCDExtension Then
                DirectCast(extension, GCDExtension).DoDPanel = Me
            End If
        Else
            m_enabled = False
        End If
    End Sub

    Public Overrides Sub OnClick()

        If (m_dockableWindow Is Nothing) Then Return
        ' Passing the negated visibility makes each click flip the window between shown and
        ' hidden.
        m_dockableWindow.Show(Not m_dockableWindow.IsVisible())

        ' The window's UserData must be a DoDPanel, otherwise DirectCast throws. The panel is told
        ' the new visibility, and m_checked records the same state.
        Dim dockablePanel As DoDPanel = DirectCast(m_dockableWindow.UserData, DoDPanel)
        dockablePanel.Enabled_changed(m_dockableWindow.IsVisible)
        m_checked = m_dockableWindow.IsVisible()

    End Sub

    ''' <summary>
    ''' Requires a successful OnCreate, since m_dockableWindow is used without a Nothing check.
    ''' </summary>
    Property Visible() As Boolean

        Get
            Return m_dockableWindow.IsVisible()
        End Get
        Set(ByVal value As Boolean)
            m_dockableWindow.Show(value)
        End Set
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            Return HelperFunctions.IsCurrentProject(m_application)
        End Get
    End Property


    ''' <summary>
    ''' Makes the button look pressed while the window is visible, and unpressed if the window was
    ''' never found.
    ''' </summary>
    Public Overrides ReadOnly Property Checked() As Boolean
        Get
            If m_dockableWindow Is Nothing OrElse Not m_dockableWindow.IsVisible() Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Private Sub SetupDockableWindow()

        Dim uid As UID
        ' The lookup happens only once. The window starts hidden until the first click shows it.
        If m_dockableWindow Is Nothing Then
            Dim windowManager As IDockableWindowManager = TryCast(m_application, IDockableWindowManager)
            If TypeOf windowManager Is IDockableWindowManager Then
                uid = New UIDClass
                uid.Value = DockableWindowGuid
                m_dockableWindow = windowManager.GetDockableWindow(uid)
                If TypeOf m_dockableWindow Is IDockableWindow Then
                    m_dockableWindow.Show(False)
                End If
            End If
        End If
        Return
        End Sub


End Class
