' Shows the current GCD project name in a text box that sits on an ArcMap toolbar, and keeps that
' name in user settings. OnCreate runs first: it keeps the application hook, enables the command
' only inside ArcMap, and finds the GCD extension by its GUID. The first read of hWnd builds the
' user control, gives the extension references to both the control and this command, and returns
' the control's window handle. SetCurrentProject then pushes a new name into the menu fields, the
' control and the saved settings, so it needs hWnd to have been read first.
<ComClass(CurrentProjectUserControlCmd.ClassId, CurrentProjectUserControlCmd.InterfaceId, _
CurrentProjectUserControlCmd.EventsId), _
System.Runtime.InteropServices.ProgId("GCD.CurrentProjectUserControlCmd")> _
Partial Public NotInheritable Class CurrentProjectUserControlCmd
	Inherits ESRI.ArcGIS.ADF.BaseClasses.BaseCommand
	Implements ESRI.ArcGIS.SystemUI.IToolControl

	#Region "COM GUIDs"
    ''' <summary>
    ''' GCDToolbar builds its item string from ClassId, so changing it also changes which item the
    ''' toolbar asks for.
    ''' </summary>
    Public Const ClassId As String = "953b2f62-6d1f-4240-93c3-179ef43d0d9e"
    Public Const InterfaceId As String = "c341fdeb-7998-4275-9c3e-cc65f71a7b95"
    Public Const EventsId As String = "58f6dcfa-4924-4c72-b993-0c6d7e150b94"
#End Region

    Private m_application As ESRI.ArcGIS.Framework.IApplication

    ''' <summary>
    ''' Stays Nothing until hWnd is first read; every later read reuses this same control.
    ''' </summary>
    Private m_projectUC As CurrentProjectUserControl

#Region "Component Category Registration"
    <System.Runtime.InteropServices.ComRegisterFunction(), System.Runtime.InteropServices.ComVisibleAttribute(False)> _
   Public Shared Sub RegisterFunction(ByVal registerType As System.Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryRegistration(registerType)
    End Sub

    <System.Runtime.InteropServices.ComUnregisterFunction(), System.Runtime.InteropServices.ComVisibleAttribute(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As System.Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryUnregistration(registerType)
    End Sub

#Region "ArcGIS Component Category Registrar generated code"
    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As System.Type)
        ' The doubled braces escape to literal ones, giving
        ' "HKEY_CLASSES_ROOT\CLSID\{953b2f62-...}" for this class.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Register(regKey)
    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As System.Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Unregister(regKey)
    End Sub

#End Region
#End Region

    Sub New()
        MyBase.New()

        m_category = "" ' Name that you want to categorize this command as (i.e. Custom...)
        m_caption = "The Current GCD Project" ' Caption name that you want shown on the menu item
        m_message = "The Current GCD Project"
        m_toolTip = ""
        m_name = "" 'Name of the command (may be useful for Macros)


        ' A missing bitmap resource is only traced, so the command is still built without an
        ' image.
        Try
            ' For this class the resource looked up is "CurrentProjectUserControlCmd.bmp".
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try
    End Sub

#Region "Properties"
    ReadOnly Property hWnd() As Integer Implements ESRI.ArcGIS.SystemUI.IToolControl.hWnd
        Get
            'Return Windows Handle from the UserControl
            If m_projectUC Is Nothing Then
                m_projectUC = New CurrentProjectUserControl
                ' Forces the control and its children to be created before the handle is handed
                ' out.
                m_projectUC.CreateControl()
            End If


            'Set controls in extension class
            If m_extension IsNot Nothing AndAlso m_projectUC IsNot Nothing Then
                m_extension.CurrentProjectUserControl = m_projectUC
                m_extension.CurrentProjectUserControlCmd = Me
            End If

            Return m_projectUC.Handle.ToInt32
        End Get
    End Property


#End Region

#Region "Methods"
    ''' <summary>
    ''' m_projectUC must already exist, so hWnd has to be read first; otherwise setting
    ''' CurrentProjectName throws a NullReferenceException.
    ''' </summary>
    Public Sub SetCurrentProject(ByVal sCurrentProject As String)

        'set for future initialization
        Me.m_caption = sCurrentProject
        Me.m_toolTip = sCurrentProject
        Me.m_message = sCurrentProject

        ' Set through CurrentProjectName so the text and the tooltip both change.
        Me.m_projectUC.CurrentProjectName = sCurrentProject

        ' Save writes the name to user settings, so it is still there in later sessions.
        My.Settings.CurrentProjectName = sCurrentProject
        My.Settings.Save()

    End Sub
#End Region

#Region "Overriden Class Methods"

    ''' <summary>
    ''' Returning True lets the control be dropped onto any command bar type.
    ''' </summary>
    Function OnDrop(ByVal barType As ESRI.ArcGIS.SystemUI.esriCmdBarType) As Boolean Implements ESRI.ArcGIS.SystemUI.IToolControl.OnDrop
        Return True
    End Function

    Sub OnFocus(ByVal complete As ESRI.ArcGIS.SystemUI.ICompletionNotify) Implements ESRI.ArcGIS.SystemUI.IToolControl.OnFocus
    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        If Not hook Is Nothing Then
            ' CType throws an InvalidCastException if the hook is not an IApplication.
            m_application = CType(hook, ESRI.ArcGIS.Framework.IApplication)

            'Disable if it is not ArcMap
            If TypeOf hook Is ESRI.ArcGIS.ArcMapUI.IMxApplication Then
                m_enabled = True
            Else
                m_enabled = False
            End If

            Dim pID As New ESRI.ArcGIS.esriSystem.UID
            Dim pExt As ESRI.ArcGIS.esriSystem.IExtension

            pID.Value = CommandAndToolbarConsts.Extension_GUID
            pExt = m_application.FindExtensionByCLSID(pID)

            ' If no extension is found, pExt is Nothing, the TypeOf test is False, and m_extension
            ' keeps its value.
            If TypeOf (pExt) Is GCDExtension Then
                Me.m_extension = pExt
            End If

        End If
    End Sub


    ''' <summary>
    ''' Clicking does nothing; the user works with the text box itself instead.
    ''' </summary>
    Public Overrides Sub OnClick()
    End Sub

#End Region
End Class
