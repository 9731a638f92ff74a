' The host stand-in's window (part of the stand-in for the host program ArcMap): a strip per registered command bar,
' a "Commands" menu listing every registered command, the focus map's layers, docked windows and a status line.
' Command items show Caption (or the bitmap), are enabled by Enabled and pressed by Checked (refreshed on a timer and
' when a drop-down opens), and run OnClick.
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.SystemUI

Public Class MainWindow
    Inherits Form

    Private ReadOnly m_app As HostApplication
    Private ReadOnly m_menuStrip As New MenuStrip With {.Dock = DockStyle.Top}
    Private ReadOnly m_commandsMenu As New ToolStripMenuItem("Commands")
    Private ReadOnly m_barPanel As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .WrapContents = True}
    Private ReadOnly m_layerList As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
    Private ReadOnly m_layerBox As New GroupBox With {.Text = "Layers", .Dock = DockStyle.Left, .Width = 240}
    Private ReadOnly m_dockHost As New Panel With {.Dock = DockStyle.Right, .Width = 340, .Visible = False}
    Private ReadOnly m_mapArea As New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.White, .BorderStyle = BorderStyle.Fixed3D}
    Private ReadOnly m_statusStrip As New StatusStrip
    Private ReadOnly m_statusLabel As New ToolStripStatusLabel With {.Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
    Private ReadOnly m_timer As New Timer With {.Interval = 500}
    Private ReadOnly m_strips As New List(Of ToolStrip)
    Private ReadOnly m_dockPanels As New Dictionary(Of DockableWindow, Panel)
    Private ReadOnly m_placedToolControls As New HashSet(Of ICommand)
    Private ReadOnly m_failedEnabled As New HashSet(Of ICommand)
    Private m_hover As ICommand

    Friend Sub New(app As HostApplication)
        m_app = app
        Text = app.Document.Title & " - ArcMap"
        Size = New Size(1100, 720)
        StartPosition = FormStartPosition.Manual
        Location = Point.Empty
        m_layerBox.Controls.Add(m_layerList)
        m_statusStrip.Items.Add(m_statusLabel)
        ' Docking runs from the last control added to the first: status and menu outermost, then the bars.
        Controls.Add(m_mapArea)
        Controls.Add(m_dockHost)
        Controls.Add(m_layerBox)
        Controls.Add(m_barPanel)
        Controls.Add(m_menuStrip)
        Controls.Add(m_statusStrip)
        MainMenuStrip = m_menuStrip
        m_menuStrip.Items.Add(m_commandsMenu)
        AddHandler m_commandsMenu.DropDownOpening, Sub() RefreshItems(m_commandsMenu.DropDownItems)
        AddHandler m_app.MxDocument.ContentsChanged, Sub() RefreshLayers()
        AddHandler CType(m_app.StatusBar, HostStatusBar).MessageChanged, Sub() RefreshStatus()
        AddHandler m_timer.Tick, Sub() RefreshAll()
    End Sub

    ''' <summary>Creates the command bars and the Commands menu (creating and hooking every command).</summary>
    Friend Sub Build()
        For Each existing As DockableWindow In m_app.DockableWindows
            AttachDockableWindow(existing)
        Next
        For Each clsid As Guid In m_app.CommandBarClsids
            Dim bar As Object = m_app.GetCommandBar(clsid)
            Dim strip As New ToolStrip With {.Dock = DockStyle.None, .AutoSize = True, .GripStyle = ToolStripGripStyle.Visible}
            Dim visited As New HashSet(Of Guid) From {clsid}
            If TypeOf bar Is IToolBarDef Then
                strip.Text = CType(bar, IToolBarDef).Caption
                AddItems(strip.Items, bar, False, visited)
            Else
                Dim menu As New ToolStripDropDownButton(CType(bar, IMenuDef).Caption)
                AddItems(menu.DropDownItems, bar, True, visited)
                AddHandler menu.DropDownOpening, Sub() RefreshItems(menu.DropDownItems)
                strip.Text = menu.Text
                strip.Items.Add(menu)
            End If
            m_strips.Add(strip)
            m_barPanel.Controls.Add(strip)
        Next
        For Each clsid As Guid In m_app.CommandClsids
            Dim item As New ToolStripMenuItem
            BindCommand(item, m_app.GetCommand(clsid), clsid)
            m_commandsMenu.DropDownItems.Add(item)
        Next
        RefreshAll()
        m_timer.Start()
    End Sub

    ''' <summary>The strips of the registered command bars, in registration order.</summary>
    Public ReadOnly Property CommandBarStrips As IList(Of ToolStrip)
        Get
            Return m_strips
        End Get
    End Property

    ''' <summary>The Commands menu: one item per registered command.</summary>
    Public ReadOnly Property CommandsMenu As ToolStripMenuItem
        Get
            Return m_commandsMenu
        End Get
    End Property

    ''' <summary>The focus map's layer names, top layer first.</summary>
    Public ReadOnly Property LayerList As ListBox
        Get
            Return m_layerList
        End Get
    End Property

    Public ReadOnly Property StatusText As String
        Get
            Return m_statusLabel.Text
        End Get
    End Property

    ''' <summary>Puts a bar's items into a strip or drop-down: commands as buttons or menu items, menus as drop-downs,
    ''' tool controls hosted from their hWnd, BeginGroup as separators. Unknown class identifiers are skipped.</summary>
    Private Sub AddItems(items As ToolStripItemCollection, bar As Object, onMenu As Boolean, visited As HashSet(Of Guid))
        For Each info As CommandBarItem In m_app.GetCommandBarItems(bar)
            If info.Clsid Is Nothing Then
                Trace.WriteLine("AddItem " & info.ID & ": no registered class has this CLSID; item skipped", "ArcMap")
                Continue For
            End If
            Dim clsid As Guid = info.Clsid.Value
            Dim item As ToolStripItem = Nothing
            If m_app.IsCommandBar(clsid) Then
                If visited.Contains(clsid) Then Continue For
                Dim subBar As Object = m_app.GetCommandBar(clsid)
                Dim caption As String = If(TypeOf subBar Is IMenuDef, CType(subBar, IMenuDef).Caption, CType(subBar, IToolBarDef).Caption)
                Dim dropDown As ToolStripDropDownItem = If(onMenu, CType(New ToolStripMenuItem(caption), ToolStripDropDownItem), New ToolStripDropDownButton(caption))
                AddItems(dropDown.DropDownItems, subBar, True, New HashSet(Of Guid)(visited) From {clsid})
                AddHandler dropDown.DropDownOpening, Sub() RefreshItems(dropDown.DropDownItems)
                item = dropDown
            Else
                Dim command As ICommand = m_app.GetCommand(clsid)
                Dim toolControl As IToolControl = TryCast(command, IToolControl)
                If toolControl IsNot Nothing AndAlso Not m_placedToolControls.Contains(command) AndAlso
                   toolControl.OnDrop(If(onMenu, esriCmdBarType.esriCmdBarTypeMenu, esriCmdBarType.esriCmdBarTypeToolbar)) Then
                    Dim control As Control = Control.FromHandle(New IntPtr(toolControl.hWnd))
                    If control IsNot Nothing Then
                        m_placedToolControls.Add(command)
                        item = New ToolControlHost(control) With {.Tag = command}
                    End If
                End If
                If item Is Nothing Then
                    item = If(onMenu, CType(New ToolStripMenuItem, ToolStripItem), New ToolStripButton)
                    BindCommand(item, command, clsid)
                End If
            End If
            If info.BeginsGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
            items.Add(item)
        Next
    End Sub

    Private Sub BindCommand(item As ToolStripItem, command As ICommand, clsid As Guid)
        item.Tag = command
        item.Text = CommandText(command, clsid)
        item.ToolTipText = If(String.IsNullOrEmpty(command.Tooltip), item.Text, command.Tooltip)
        If command.Bitmap IsNot Nothing Then
            item.Image = command.Bitmap
            If TypeOf item Is ToolStripButton Then item.DisplayStyle = ToolStripItemDisplayStyle.Image
        End If
        AddHandler item.Click, Sub() RunCommand(command)
        AddHandler item.MouseEnter, Sub()
                                        m_hover = command
                                        RefreshStatus()
                                    End Sub
        AddHandler item.MouseLeave, Sub()
                                        m_hover = Nothing
                                        RefreshStatus()
                                    End Sub
        RefreshItem(item)
    End Sub

    ''' <summary>Caption, else Name, else the class name (a command may leave both empty).</summary>
    Private Function CommandText(command As ICommand, clsid As Guid) As String
        If Not String.IsNullOrEmpty(command.Caption) Then Return command.Caption
        If Not String.IsNullOrEmpty(command.Name) Then Return command.Name
        Return m_app.GetClassType(clsid).Name
    End Function

    Private Sub RunCommand(command As ICommand)
        If IsEnabled(command) Then command.OnClick()
        RefreshAll()
    End Sub

    Private Function IsEnabled(command As ICommand) As Boolean
        Try
            Return command.Enabled
        Catch ex As Exception
            ' As in the real host, a command whose Enabled fails is shown disabled.
            If m_failedEnabled.Add(command) Then Trace.WriteLine(command.GetType().Name & ".Enabled: " & ex.ToString(), "ArcMap")
            Return False
        End Try
    End Function

    Private Function IsChecked(command As ICommand) As Boolean
        Try
            Return command.Checked
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub RefreshItem(item As ToolStripItem)
        Dim command As ICommand = TryCast(item.Tag, ICommand)
        If command Is Nothing Then Return
        item.Enabled = IsEnabled(command)
        If TypeOf item Is ToolStripButton Then CType(item, ToolStripButton).Checked = IsChecked(command)
        If TypeOf item Is ToolStripMenuItem Then CType(item, ToolStripMenuItem).Checked = IsChecked(command)
    End Sub

    Private Sub RefreshItems(items As ToolStripItemCollection)
        For Each item As ToolStripItem In items
            RefreshItem(item)
        Next
    End Sub

    ''' <summary>Refreshes the bars' top-level items, the layer list, the docked windows and the status line.</summary>
    Public Sub RefreshAll()
        For Each strip As ToolStrip In m_strips
            RefreshItems(strip.Items)
        Next
        RefreshLayers()
        RefreshDockHost()
        RefreshStatus()
    End Sub

    ''' <summary>The status line: the message of the command under the mouse, else the status bar's pane 0.</summary>
    Private Sub RefreshStatus()
        m_statusLabel.Text = If(m_hover IsNot Nothing, m_hover.Message, m_app.StatusBar.Message(0))
    End Sub

    Private Sub RefreshLayers()
        Dim map = m_app.MxDocument.FocusMap
        Dim names As New List(Of String)
        For i As Integer = 0 To map.LayerCount - 1
            names.Add(map.Layer(i).Name)
        Next
        If Not names.SequenceEqual(m_layerList.Items.Cast(Of Object).Select(Function(o) CStr(o))) Then
            m_layerList.BeginUpdate()
            m_layerList.Items.Clear()
            m_layerList.Items.AddRange(names.Cast(Of Object).ToArray())
            m_layerList.EndUpdate()
        End If
    End Sub

    ''' <summary>Hosts a dockable window's control in a panel docked at the right (hidden until the window is shown).</summary>
    Friend Sub AttachDockableWindow(window As DockableWindow)
        If m_dockPanels.ContainsKey(window) Then Return
        Dim panel As New Panel With {.Dock = DockStyle.Fill, .Visible = False}
        Dim header As New Label With {.Dock = DockStyle.Top, .Height = 22, .Text = window.Caption, .BackColor = SystemColors.ActiveCaption,
                                      .ForeColor = SystemColors.ActiveCaptionText, .TextAlign = ContentAlignment.MiddleLeft}
        If window.Control IsNot Nothing Then
            window.Control.Dock = DockStyle.Fill
            panel.Controls.Add(window.Control)
        End If
        panel.Controls.Add(header)
        m_dockPanels.Add(window, panel)
        m_dockHost.Controls.Add(panel)
        AddHandler window.Changed, Sub()
                                       header.Text = window.Caption
                                       RefreshDockHost()
                                   End Sub
        RefreshDockHost()
    End Sub

    Private Sub RefreshDockHost()
        Dim any As Boolean = False
        For Each entry In m_dockPanels
            entry.Value.Visible = entry.Key.IsVisible()
            any = any OrElse entry.Key.IsVisible()
        Next
        m_dockHost.Visible = any
    End Sub

    ''' <summary>Hosts a tool control at the size the control has (its own preferred size may be empty).</summary>
    Private Class ToolControlHost
        Inherits ToolStripControlHost
        Public Sub New(control As Control)
            MyBase.New(control)
        End Sub
        Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
            Return Control.Size
        End Function
    End Class

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        m_timer.Stop()
        MyBase.OnFormClosed(e)
    End Sub

End Class
