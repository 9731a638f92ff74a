Imports System.Windows.Forms
Imports ESRI.ArcGIS.StandIn
Imports GCD

''' <summary>
''' Exercises the Change Detection dock panel end to end: the command toggles the panel, Save
''' computes a thresholded DoD from two surveys, the Load dialog re-adds a saved analysis to the map
''' or deletes it, and a missing name is refused. Each test builds its project through
''' PanelOnProject, which writes real grids into a temporary folder and registers them in the shared
''' ProjectManager.ds dataset before showing the panel. Dialogs opened by a click are answered
''' through HostDriver, so message box text is collected and asserted on instead of blocking the
''' test.
''' </summary>
Public Class DoDPanelTests

    ''' <summary>A new project in folder t holding surveys 2004 and 2006 (2 x 2 cells) with their error surfaces, and the panel shown.</summary>
    Private Shared Function PanelOnProject(host As HostDriver, t As TempFolder) As DoDPanel
        ' NewProject runs first so that ProjectManager.ds holds exactly one project row, which
        ' Single then takes as the owner of both surveys.
        NewProject(host, t.Child("reach"))
        Dim project = ProjectManager.ds.Project.Single()
        ' Both surveys are written with the same 2 x 2 grid geometry, so their difference is cell
        ' by cell: new - old = {0.5, -1, 0.25, 2}, the raw values the Save test expects.
        For Each s In {New With {.Name = "2004", .Dem = New Single() {10, 10, 10, 10}}, New With {.Name = "2006", .Dem = New Single() {10.5F, 9, 10.25F, 12}}}
            Dim survey = ProjectManager.ds.DEMSurvey.AddDEMSurveyRow(s.Name, WriteGrid(t.Child("dem" & s.Name & ".tif"), 2, 2, 1000, 2000, 1, s.Dem), "", "", "", "", "", "", "", project.ProjectID,
                                                                     "", "", "", "", 1, 1000, 1998, 1002, 2000)
            ' Each survey gets a uniform 0.3 error surface named "Error", and the Save test
            ' expects that name recorded as the analysis's new survey error.
            ProjectManager.ds.ErrorTable.AddErrorTableRow("Error", "Uniform", WriteGrid(t.Child("err" & s.Name & ".tif"), 2, 2, 1000, 2000, 1, {0.3F, 0.3F, 0.3F, 0.3F}), survey.DEMSurveyID)
        Next
        ' Any form the command opens is closed; the assertion fails if the command was not enabled
        ' and did not run.
        Assert.True(host.Click("Change Detection", Sub(f) f.Close()))
        ' The panel is taken from the user data of the host's only dockable window, so this relies
        ' on exactly one dockable window existing.
        Return CType(host.App.DockableWindows.Single().UserData, DoDPanel)
    End Function

    ''' <summary>
    ''' Flattens the map's two-level layer tree into "group/child" names; every top-level layer must
    ''' be a composite layer, or the cast throws.
    ''' </summary>
    Private Shared Function LayerNames(map As ESRI.ArcGIS.Carto.IMap) As String()
        Return Enumerable.Range(0, map.LayerCount).SelectMany(Function(i)
            Dim group = CType(map.Layer(i), ESRI.ArcGIS.Carto.ICompositeLayer)
            Return Enumerable.Range(0, group.Count).Select(Function(j) map.Layer(i).Name & "/" & group.Layer(j).Name)
        End Function).ToArray()
    End Function

    <Fact>
    Public Sub TheCommandShowsAndHidesThePanel()
        Using t As New TempFolder, host As New HostDriver
            Dim panel = PanelOnProject(host, t)
            Dim command = host.App.FindCommand("Change Detection")
            Dim window = host.App.DockableWindows.Single()
            Assert.True(window.IsVisible())
            Assert.True(command.Checked)
            Assert.Same(panel, window.Control)
            ' The survey combo lists the surveys in the order they were added to the dataset.
            Assert.Equal({"2004", "2006"}, panel.cboNewSurvey.Items.Cast(Of String)())
            ' A second click on the same command hides the panel and unchecks the command, so the
            ' command acts as a toggle.
            Assert.True(host.Click("Change Detection", Sub(f) f.Close()))
            Assert.False(window.IsVisible())
            Assert.False(command.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub SaveMakesTheDoDAndLoadBringsItBackToTheMap()
        Using t As New TempFolder, host As New HostDriver
            Dim panel = PanelOnProject(host, t)
            panel.txtName.Text = "Simple"
            panel.cboNewSurvey.SelectedItem = "2006"
            panel.cboOldSurvey.SelectedItem = "2004"
            ' With threshold 0.4 the raw change {0.5, -1, 0.25, 2} keeps every cell but the third,
            ' whose 0.25 is below the threshold and becomes NoData.
            panel.nudThreshold.Value = 0.4D
            Dim messages As New List(Of String)
            HostDriver.Answer(AddressOf panel.btnSave.PerformClick, Sub(f)
                                     messages.Add(HostDriver.MessageText(f))
                                     f.Close()
                                 End Sub)
            ' Every form that opens is recorded, so an empty list means Save finished without
            ' showing any dialog or message.
            Assert.Empty(messages)

            Dim dod = ProjectManager.ds.DoDTable.Single()
            Assert.Equal({"Simple", "2006", "2004"}, {dod.Name, dod.NewSurveyName, dod.OldSurveyName})
            Dim row = ProjectManager.ds.UncertaintyProperties.Single()
            ' Save records the analysis type as "simple" and links the row to the new DoD by its
            ' ID.
            Assert.Equal({"simple", "Error", dod.DoDID.ToString()}, {row.Type, row.NewSurveyError, row.DoDID.ToString()})
            Assert.Equal({0.5F, -1, 0.25F, 2}, RasterGrid.Load(row.RawSource).Values)
            Dim kept = RasterGrid.Load(row.LayerSource).Values
            Assert.True(Single.IsNaN(kept(2)))
            Assert.Equal({0.5F, -1, 2}, {kept(0), kept(1), kept(3)})
            Assert.True(File.Exists(row.HistogramSource))
            ' The result went to the map, in the project's group layer; it is taken out so that Load brings it back.
            Dim map = host.App.MxDocument.FocusMap
            Assert.Equal({"Reach/Simple"}, LayerNames(map))
            map.DeleteLayer(map.Layer(0))

            Dim listed As Integer
            HostDriver.Answer(AddressOf panel.btnLoad.PerformClick, Sub(f)
                                     Dim grid = HostDriver.Find(Of DataGridView)(f, "UncertaintyPropertiesDataGridView")
                                     listed = grid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
                                     HostDriver.Find(Of Button)(f, "btnOK").PerformClick()
                                 End Sub)
            ' The Load dialog's grid lists the one saved analysis, not counting the grid's blank
            ' new-row line; OK then restores it under the same group name.
            Assert.Equal(1, listed)
            Assert.Equal({"Reach/Simple"}, LayerNames(map))
        End Using
    End Sub

    <Fact>
    Public Sub TheLoadDialogDeletesAnAnalysisOnlyInsideTheOutputFolder()
        Using t As New TempFolder, host As New HostDriver
            Dim panel = PanelOnProject(host, t)
            panel.txtName.Text = "Simple"
            panel.cboNewSurvey.SelectedItem = "2006"
            panel.cboOldSurvey.SelectedItem = "2004"
            HostDriver.Answer(AddressOf panel.btnSave.PerformClick, Sub(f) f.Close())
            Dim row = ProjectManager.ds.UncertaintyProperties.Single()
            Dim messages As New List(Of String)
            ' Delete Survey in the Load dialog, answering Yes (or OK) to each message.
            Dim deleteSurvey As Action = Sub() HostDriver.Answer(AddressOf panel.btnLoad.PerformClick, Sub(f)
                                     If TypeOf f Is LoadDoDForm Then
                                         HostDriver.Find(Of Button)(f, "btnDeleteSurvey").PerformClick()
                                         ' The Load dialog is closed after the delete so that the
                                         ' btnLoad click can return.
                                         f.Close()
                                     Else
                                         messages.Add(HostDriver.MessageText(f))
                                         ' Takes the first button whose text contains Yes or
                                         ' equals OK, so both confirmations and plain notices are
                                         ' accepted.
                                         f.Controls.OfType(Of Button)().First(Function(b) b.Text.Contains("Yes") OrElse b.Text = "OK").PerformClick()
                                     End If
                                 End Sub)
            ' The real output path is kept so it can be restored once the refusal has been
            ' checked.
            Dim inside = row.LayerSource
            ' Pointing LayerSource at a grid in a sibling folder outside the project's output
            ' directory makes Delete Survey refuse; both that grid and the analysis row must
            ' survive.
            row.LayerSource = WriteGrid(Directory.CreateDirectory(t.Child("elsewhere")).FullName & "/dod.tif", 1, 1, 0, 1, 1)
            deleteSurvey()
            Assert.Equal("The GCD can not delete directories not in the output directory for security reasons.", messages.Last())
            Assert.True(File.Exists(row.LayerSource))
            Assert.Single(ProjectManager.ds.UncertaintyProperties)

            row.LayerSource = inside
            deleteSurvey()
            ' With the path back inside the output directory, deletion removes the analysis's
            ' whole folder, not only the grid file, and drops its row.
            Assert.False(Directory.Exists(Path.GetDirectoryName(inside)))
            Assert.Empty(ProjectManager.ds.UncertaintyProperties)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWithoutANameShowsErrDoDName()
        Using t As New TempFolder, host As New HostDriver
            Dim panel = PanelOnProject(host, t)
            panel.cboNewSurvey.SelectedItem = "2006"
            panel.cboOldSurvey.SelectedItem = "2004"
            Dim messages As New List(Of String)
            HostDriver.Answer(AddressOf panel.btnSave.PerformClick, Sub(f)
                                     messages.Add(HostDriver.MessageText(f))
                                     f.Close()
                                 End Sub)
            ' Exactly one message, the errDoDName resource text, is shown, and no DoD row is
            ' written.
            Assert.Equal({Global.GCD.My.Resources.Resources.errDoDName}, messages)
            Assert.Empty(ProjectManager.ds.DoDTable)
        End Using
    End Sub

End Class
