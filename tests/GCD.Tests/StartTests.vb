Imports System.Windows.Forms
Imports ESRI.ArcGIS.esriSystem
Imports GCD

Public Class StartTests

    <Fact>
    Public Sub HostShowsToolbarFindsExtensionAndDisablesProjectCommands()
        Using host As New HostDriver
            ' The toolbar's strip, under its caption, holds its menus in order with the project box second.
            Dim strip As ToolStrip = host.Window.CommandBarStrips.Single(Function(s) s.Text = New GCDToolbar().Caption)
            Dim items = strip.Items.Cast(Of ToolStripItem)().Where(Function(i) Not TypeOf i Is ToolStripSeparator).ToList()
            Assert.Equal({"Project", "", "Data Preparation", "GCD Analysis", "Customize"}, items.Select(Function(i) If(TypeOf i Is ToolStripControlHost, "", i.Text)))
            Assert.IsType(Of CurrentProjectUserControl)(CType(items(1), ToolStripControlHost).Control)
            Assert.Equal({"New...", "Open...", "Close"}, CType(items(0), ToolStripDropDownItem).DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))

            ' The DEM of Difference menu has a strip of its own; the Commands menu lists the commands.
            Assert.Contains(host.Window.CommandBarStrips, Function(s) s.Text = "DEM of Difference")
            Assert.Contains(host.Window.CommandsMenu.DropDownItems.Cast(Of ToolStripItem)(), Function(i) i.Text = "Close")

            ' The extension is found by its CLSID and has no project; the project commands are disabled.
            Dim extension = host.App.FindExtensionByCLSID(New UIDClass With {.Value = "{075cc730-026f-46e6-a0f6-f9a58a722b60}"})
            Assert.IsType(Of GCDExtension)(extension)
            Assert.False(CType(extension, GCDExtension).IsCurrentProject())
            Assert.False(host.App.FindCommand("Close").Enabled)
            Assert.False(host.App.ClickCommand("Close"))
            Assert.True(host.App.FindCommand("New...").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MultiMethodPolygonCommandOpensItsForm()
        Using host As New HostDriver
            Dim opened As Form = Nothing
            Assert.True(host.Click("Create Multi-method Polygon",
                Sub(f)
                    opened = f
                    f.Close()
                End Sub))
            Assert.IsType(Of MultiPolygonsForm)(opened)
        End Using
    End Sub

End Class
