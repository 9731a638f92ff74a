' Stand-in for the host program ArcMap, as far as this add-in needs it: it loads the add-in assembly (GCD.dll beside
' ArcMap.exe), registers its classes the way the registration tool does (each
' public type's <ComRegisterFunction>, which files the class under the ADF.CATIDs component categories), creates the
' application object (IApplication, IMxApplication, IDockableWindowManager; a map document whose FocusMap is a Carto
' Map; a status bar), creates and starts the registered extensions, and shows one window (MainWindow.vb) with the
' registered command bars, a "Commands" menu, the focus map's layers and a status line.
' Tests drive it without the UI through HostApplication: Start, GetCommand, FindCommand, ClickCommand, CommandBars.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.SystemUI

Public Module Program

    ''' <summary>ArcMap.exe: an exception that leaves an add-in's handler is shown, and the program goes on.</summary>
    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
        AddHandler Application.ThreadException, Sub(sender, e) MessageBox.Show(e.Exception.Message, "ArcMap", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Trace.Listeners.Add(New ConsoleTraceListener(True))
        ' Programs that the add-in starts by name (explorer.exe) stand beside ArcMap.exe, where Mono looks for them.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim app As HostApplication = HostApplication.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GCD.dll"))
        Application.Run(app.CreateMainWindow())
        app.Shutdown()
    End Sub

End Module

''' <summary>One item of a command bar: the class identifier the bar added, whether it starts a group, and the CLSID
''' it resolves to (Nothing when no registered class has it).</summary>
Public Class CommandBarItem
    Public Property ID As String
    Public Property BeginsGroup As Boolean
    Public Property Clsid As Guid?
End Class

''' <summary>The application object: what commands get in OnCreate, extensions in Startup and dockable windows in OnCreate.</summary>
Public Class HostApplication
    Implements IApplication, IMxApplication, IDockableWindowManager

    Private ReadOnly m_addIn As Assembly
    Private ReadOnly m_types As New Dictionary(Of Guid, Type)
    Private ReadOnly m_document As New MxDocument
    Private ReadOnly m_statusBar As New HostStatusBar
    Private ReadOnly m_extensions As New List(Of KeyValuePair(Of Guid, IExtension))
    Private ReadOnly m_commands As New Dictionary(Of Guid, ICommand)
    Private ReadOnly m_commandBars As New Dictionary(Of Guid, Object)
    Private ReadOnly m_windows As New List(Of KeyValuePair(Of Guid, DockableWindow))
    Private m_mainWindow As MainWindow
    Private m_shutDown As Boolean

    ''' <summary>The application started last.</summary>
    Public Shared Property Current As HostApplication

#Region "Start and registration"

    ''' <summary>Loads the add-in assembly at this path and starts the application with it.</summary>
    Public Shared Function Start(addInPath As String) As HostApplication
        Return Start(Assembly.LoadFrom(Path.GetFullPath(addInPath)))
    End Function

    ''' <summary>Registers the add-in's classes, creates the application object and starts the registered extensions.</summary>
    Public Shared Function Start(addIn As Assembly) As HostApplication
        Register(addIn)
        Dim app As New HostApplication(addIn)
        Current = app
        app.StartExtensions()
        Return app
    End Function

    ''' <summary>Does what the registration tool does: calls each public type's ComRegisterFunction (the first one found
    ''' up its base types), passing the type, or the key "HKEY_CLASSES_ROOT\CLSID\{guid}" to a String parameter.</summary>
    Public Shared Sub Register(addIn As Assembly)
        For Each t As Type In addIn.GetExportedTypes()
            If Not t.IsClass Then Continue For
            Dim current As Type = t
            Do While current IsNot Nothing
                Dim method As MethodInfo = current.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.DeclaredOnly).
                    FirstOrDefault(Function(m) m.IsDefined(GetType(ComRegisterFunctionAttribute), False))
                If method IsNot Nothing Then
                    Dim parameterType As Type = method.GetParameters()(0).ParameterType
                    Dim argument As Object = t
                    If parameterType Is GetType(String) Then argument = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", t.GUID)
                    method.Invoke(Nothing, New Object() {argument})
                    Exit Do
                End If
                current = current.BaseType
            Loop
        Next
    End Sub

    Private Sub New(addIn As Assembly)
        m_addIn = addIn
        For Each t As Type In addIn.GetExportedTypes()
            If t.IsClass AndAlso Not t.IsAbstract AndAlso Not m_types.ContainsKey(t.GUID) Then m_types.Add(t.GUID, t)
        Next
    End Sub

    Private Sub StartExtensions()
        For Each clsid As Guid In RegisteredClasses(MxExtension.Classes)
            Dim extension As IExtension = CType(Activator.CreateInstance(m_types(clsid)), IExtension)
            m_extensions.Add(New KeyValuePair(Of Guid, IExtension)(clsid, extension))
            Dim initializationData As Object = Me
            extension.Startup(initializationData)
        Next
    End Sub

    ''' <summary>Shuts the extensions down and destroys the dockable windows (once).</summary>
    Public Sub Shutdown()
        If m_shutDown Then Return
        m_shutDown = True
        For Each window In m_windows
            window.Value.Definition.OnDestroy()
        Next
        For Each extension In m_extensions
            extension.Value.Shutdown()
        Next
    End Sub

    ''' <summary>The CLSIDs of a category that belong to this add-in's classes, in registration order.</summary>
    Private Function RegisteredClasses(category As Guid()) As Guid()
        Return category.Where(Function(clsid) m_types.ContainsKey(clsid)).ToArray()
    End Function

#End Region

#Region "Class identifiers"

    Public ReadOnly Property AddIn As Assembly
        Get
            Return m_addIn
        End Get
    End Property

    ''' <summary>The add-in class with this CLSID (its Type.GUID), or Nothing.</summary>
    Public Function GetClassType(clsid As Guid) As Type
        Dim t As Type = Nothing
        m_types.TryGetValue(clsid, t)
        Return t
    End Function

    ''' <summary>The CLSID a class identifier names: "{guid}", a bare GUID, or the ProgID of an add-in class.</summary>
    Public Function ResolveClsid(id As Object) As Guid?
        If id Is Nothing Then Return Nothing
        If TypeOf id Is Guid Then Return CType(id, Guid)
        Dim text As String = id.ToString().Trim()
        Dim clsid As Guid
        If Guid.TryParse(text, clsid) Then Return clsid
        For Each entry In m_types
            Dim progId As ProgIdAttribute = entry.Value.GetCustomAttributes(GetType(ProgIdAttribute), False).OfType(Of ProgIdAttribute)().FirstOrDefault()
            If progId IsNot Nothing AndAlso String.Equals(progId.Value, text, StringComparison.OrdinalIgnoreCase) Then Return entry.Key
        Next
        Return Nothing
    End Function

#End Region

#Region "Commands and command bars"

    ''' <summary>The CLSIDs registered as commands (MxCommands), in registration order.</summary>
    Public ReadOnly Property CommandClsids As Guid()
        Get
            Return RegisteredClasses(MxCommands.Classes)
        End Get
    End Property

    ''' <summary>The CLSIDs registered as command bars (MxCommandBars: toolbars and menus), in registration order.</summary>
    Public ReadOnly Property CommandBarClsids As Guid()
        Get
            Return RegisteredClasses(MxCommandBars.Classes)
        End Get
    End Property

    Public ReadOnly Property IsCommand(clsid As Guid) As Boolean
        Get
            Return MxCommands.Classes.Contains(clsid) AndAlso m_types.ContainsKey(clsid)
        End Get
    End Property

    Public ReadOnly Property IsCommandBar(clsid As Guid) As Boolean
        Get
            Return MxCommandBars.Classes.Contains(clsid) AndAlso m_types.ContainsKey(clsid)
        End Get
    End Property

    ''' <summary>Every registered command, each created once and hooked (OnCreate) to the application.</summary>
    Public ReadOnly Property Commands As IList(Of ICommand)
        Get
            Return CommandClsids.Select(Function(clsid) GetCommand(clsid)).ToList()
        End Get
    End Property

    ''' <summary>The command registered with this CLSID, created and hooked on first request; Nothing if none is registered.</summary>
    Public Function GetCommand(clsid As Guid) As ICommand
        Dim command As ICommand = Nothing
        If m_commands.TryGetValue(clsid, command) Then Return command
        If Not IsCommand(clsid) Then Return Nothing
        command = CType(Activator.CreateInstance(m_types(clsid)), ICommand)
        m_commands.Add(clsid, command)
        command.OnCreate(Me)
        Return command
    End Function

    ''' <summary>The command a class identifier ("{guid}" or ProgID) names, or Nothing.</summary>
    Public Function GetCommand(id As String) As ICommand
        Dim clsid As Guid? = ResolveClsid(id)
        If clsid Is Nothing Then Return Nothing
        Return GetCommand(clsid.Value)
    End Function

    ''' <summary>The command whose class identifier, Caption, Name or class name is this text, or Nothing.</summary>
    Public Function FindCommand(idOrCaption As String) As ICommand
        Dim command As ICommand = GetCommand(idOrCaption)
        If command IsNot Nothing Then Return command
        For Each clsid As Guid In CommandClsids
            command = GetCommand(clsid)
            If String.Equals(command.Caption, idOrCaption, StringComparison.OrdinalIgnoreCase) OrElse
               String.Equals(command.Name, idOrCaption, StringComparison.OrdinalIgnoreCase) OrElse
               String.Equals(m_types(clsid).Name, idOrCaption, StringComparison.OrdinalIgnoreCase) Then Return command
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks a command as the user does: runs OnClick if the command is Enabled. Returns whether it ran.</summary>
    Public Function ClickCommand(idOrCaption As String) As Boolean
        Dim command As ICommand = FindCommand(idOrCaption)
        If command Is Nothing Then Throw New ArgumentException("No registered command is named " & idOrCaption, NameOf(idOrCaption))
        Return ClickCommand(command)
    End Function

    Public Function ClickCommand(command As ICommand) As Boolean
        If Not command.Enabled Then Return False
        command.OnClick()
        Return True
    End Function

    ''' <summary>The command bar (an IToolBarDef or IMenuDef) registered with this CLSID, created once; Nothing if none.</summary>
    Public Function GetCommandBar(clsid As Guid) As Object
        Dim bar As Object = Nothing
        If m_commandBars.TryGetValue(clsid, bar) Then Return bar
        If Not IsCommandBar(clsid) Then Return Nothing
        bar = Activator.CreateInstance(m_types(clsid))
        m_commandBars.Add(clsid, bar)
        Return bar
    End Function

    ''' <summary>Every registered command bar, created once.</summary>
    Public ReadOnly Property CommandBars As IList(Of Object)
        Get
            Return CommandBarClsids.Select(Function(clsid) GetCommandBar(clsid)).ToList()
        End Get
    End Property

    ''' <summary>The items of a command bar (IToolBarDef or IMenuDef) in order.</summary>
    Public Function GetCommandBarItems(bar As Object) As IList(Of CommandBarItem)
        Dim items As New List(Of CommandBarItem)
        Dim count As Integer = If(TypeOf bar Is IToolBarDef, CType(bar, IToolBarDef).ItemCount, CType(bar, IMenuDef).ItemCount)
        For pos As Integer = 0 To count - 1
            Dim def As New ItemDef
            If TypeOf bar Is IToolBarDef Then CType(bar, IToolBarDef).GetItemInfo(pos, def) Else CType(bar, IMenuDef).GetItemInfo(pos, def)
            Dim clsid As Guid? = ResolveClsid(def.ID)
            If clsid IsNot Nothing AndAlso Not IsCommand(clsid.Value) AndAlso Not IsCommandBar(clsid.Value) Then clsid = Nothing
            items.Add(New CommandBarItem With {.ID = def.ID, .BeginsGroup = def.Group, .Clsid = clsid})
        Next
        Return items
    End Function

    Private Class ItemDef
        Implements IItemDef
        Public Property ID As String Implements IItemDef.ID
        Public Property Group As Boolean Implements IItemDef.Group
        Public Property SubType As Integer Implements IItemDef.SubType
    End Class

#End Region

#Region "IApplication, IMxApplication"

    Public ReadOnly Property Document As IDocument Implements IApplication.Document
        Get
            Return m_document
        End Get
    End Property

    ''' <summary>The map document (the same object as Document).</summary>
    Public ReadOnly Property MxDocument As MxDocument
        Get
            Return m_document
        End Get
    End Property

    Public ReadOnly Property StatusBar As IStatusBar Implements IApplication.StatusBar
        Get
            Return m_statusBar
        End Get
    End Property

    Public ReadOnly Property hWnd As Integer Implements IApplication.hWnd
        Get
            If m_mainWindow Is Nothing OrElse Not m_mainWindow.IsHandleCreated Then Return 0
            Return m_mainWindow.Handle.ToInt32()
        End Get
    End Property

    Public Function FindExtensionByCLSID(extensionCLSID As UID) As IExtension Implements IApplication.FindExtensionByCLSID
        Dim clsid As Guid? = ResolveClsid(extensionCLSID?.Value)
        If clsid Is Nothing Then Return Nothing
        Return m_extensions.Where(Function(e) e.Key = clsid.Value).Select(Function(e) e.Value).FirstOrDefault()
    End Function

    ''' <summary>The started extensions, in start order.</summary>
    Public ReadOnly Property Extensions As IList(Of IExtension)
        Get
            Return m_extensions.Select(Function(e) e.Value).ToList()
        End Get
    End Property

#End Region

#Region "IDockableWindowManager"

    ''' <summary>The dockable window registered (MxDockableWindows) with this CLSID: created, hooked (OnCreate) and put in
    ''' the main window on first request. Nothing if no such window is registered.</summary>
    Public Function GetDockableWindow(dockWindowID As UID) As IDockableWindow Implements IDockableWindowManager.GetDockableWindow
        Dim clsid As Guid? = ResolveClsid(dockWindowID?.Value)
        If clsid Is Nothing Then Return Nothing
        For Each existing In m_windows
            If existing.Key = clsid.Value Then Return existing.Value
        Next
        If Not RegisteredClasses(MxDockableWindows.Classes).Contains(clsid.Value) Then
            Trace.WriteLine("GetDockableWindow " & dockWindowID.Value.ToString() & ": no dockable window is registered with this CLSID", "ArcMap")
            Return Nothing
        End If
        Dim definition As IDockableWindowDef = CType(Activator.CreateInstance(m_types(clsid.Value)), IDockableWindowDef)
        definition.OnCreate(Me)
        Dim window As New DockableWindow(definition)
        m_windows.Add(New KeyValuePair(Of Guid, DockableWindow)(clsid.Value, window))
        If m_mainWindow IsNot Nothing Then m_mainWindow.AttachDockableWindow(window)
        Return window
    End Function

    ''' <summary>The dockable windows created so far.</summary>
    Public ReadOnly Property DockableWindows As IList(Of DockableWindow)
        Get
            Return m_windows.Select(Function(w) w.Value).ToList()
        End Get
    End Property

#End Region

#Region "Main window"

    ''' <summary>The main window, once created.</summary>
    Public ReadOnly Property MainWindow As MainWindow
        Get
            Return m_mainWindow
        End Get
    End Property

    ''' <summary>Creates the main window (once): command bars, Commands menu, layers, status line.</summary>
    Public Function CreateMainWindow() As MainWindow
        If m_mainWindow Is Nothing Then
            Dim window As New MainWindow(Me)
            m_mainWindow = window
            window.Build()
        End If
        Return m_mainWindow
    End Function

#End Region

End Class

''' <summary>The map document: a focus map (a Carto Map) and a table of contents.</summary>
Public Class MxDocument
    Implements IDocument, IMxDocument

    Private ReadOnly m_map As IMap = New Map()
    Private ReadOnly m_contentsView As New ContentsView(Me)

    ''' <summary>Raised when the table of contents is told that the layers changed (UpdateContents, contents view Refresh).</summary>
    Public Event ContentsChanged As EventHandler

    Public ReadOnly Property Title As String Implements IDocument.Title
        Get
            Return "Untitled"
        End Get
    End Property

    Public ReadOnly Property FocusMap As IMap Implements IMxDocument.FocusMap
        Get
            Return m_map
        End Get
    End Property

    ''' <summary>The focus map's view (the map itself, when it is a view).</summary>
    Public ReadOnly Property ActiveView As IActiveView Implements IMxDocument.ActiveView
        Get
            Return TryCast(m_map, IActiveView)
        End Get
    End Property

    Public ReadOnly Property CurrentContentsView As IContentsView Implements IMxDocument.CurrentContentsView
        Get
            Return m_contentsView
        End Get
    End Property

    Public Sub UpdateContents() Implements IMxDocument.UpdateContents
        RaiseEvent ContentsChanged(Me, EventArgs.Empty)
    End Sub

    Private Class ContentsView
        Implements IContentsView
        Private ReadOnly m_document As MxDocument
        Public Sub New(document As MxDocument)
            m_document = document
        End Sub
        Public ReadOnly Property Name As String Implements IContentsView.Name
            Get
                Return "Display"
            End Get
        End Property
        Public Sub Refresh(item As Object) Implements IContentsView.Refresh
            m_document.UpdateContents()
        End Sub
    End Class
End Class

''' <summary>The status bar: one message per pane; the main window shows pane 0.</summary>
Public Class HostStatusBar
    Implements IStatusBar

    Private ReadOnly m_messages As New Dictionary(Of Integer, String)

    Public Event MessageChanged As EventHandler

    Public Property Message(pane As Integer) As String Implements IStatusBar.Message
        Get
            Dim text As String = Nothing
            Return If(m_messages.TryGetValue(pane, text), text, "")
        End Get
        Set(value As String)
            m_messages(pane) = value
            RaiseEvent MessageChanged(Me, EventArgs.Empty)
        End Set
    End Property
End Class

''' <summary>A dockable window: the definition's control (from ChildHWND), shown and hidden in the main window.</summary>
Public Class DockableWindow
    Implements IDockableWindow

    Private ReadOnly m_definition As IDockableWindowDef
    Private ReadOnly m_control As Control
    Private m_caption As String
    Private m_visible As Boolean

    ''' <summary>Raised when the window is shown or hidden or its caption changes.</summary>
    Public Event Changed As EventHandler

    Public Sub New(definition As IDockableWindowDef)
        m_definition = definition
        m_caption = definition.Caption
        m_control = Control.FromHandle(New IntPtr(definition.ChildHWND))
    End Sub

    Public ReadOnly Property Definition As IDockableWindowDef
        Get
            Return m_definition
        End Get
    End Property

    ''' <summary>The control the window shows (the one whose handle ChildHWND gave).</summary>
    Public ReadOnly Property Control As Control
        Get
            Return m_control
        End Get
    End Property

    Public Sub Show(bShow As Boolean) Implements IDockableWindow.Show
        If m_visible = bShow Then Return
        m_visible = bShow
        RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub

    Public Function IsVisible() As Boolean Implements IDockableWindow.IsVisible
        Return m_visible
    End Function

    Public ReadOnly Property UserData As Object Implements IDockableWindow.UserData
        Get
            Return m_definition.UserData
        End Get
    End Property

    Public Property Caption As String Implements IDockableWindow.Caption
        Get
            Return m_caption
        End Get
        Set(value As String)
            m_caption = value
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Set
    End Property

    Public ReadOnly Property Name As String Implements IDockableWindow.Name
        Get
            Return m_definition.Name
        End Get
    End Property
End Class
