Imports System.Windows.Forms
Imports ESRI.ArcGIS.StandIn
Imports GCD

''' <summary>
''' Checks the DoD computations of UncertaintyAnalysisClass.Process on two hand-made 3 x 3 surveys,
''' one test per thresholding method: a fixed elevation threshold, the propagated error, a
''' probability cutoff and its Bayesian neighbour update. ProjectWithSurveys resets the shared
''' ProjectManager.ds, writes the DEM and error grids into a temporary folder and adds one DoD.
''' Analysis then adds an uncertainty row with every method turned off, so each test switches on
''' just one before Process fills in the outputs. Grids are compared cell by cell with AssertCells,
''' and volumes through StatsDataClass built from the two histogram files. The last two tests drive
''' the Simple dialog from the menu instead, including its rejection of the same survey on both
''' sides.
''' </summary>
Public Class DoDTests

    ' Two 3 x 3 DEMs (2 m cells, so 4 m² each) and their error surfaces; the old DEM has no data in its last cell.
    ' new - old = {0.5, -1, 0.1, 0, 2, -0.2, 0.3, -2, NoData}; propagated error 0.5, sqrt(0.05) in the first cell.
    Private Shared ReadOnly NewDEM As Single() = {10.5F, 9, 10.1F, 10, 12, 9.8F, 10.3F, 8, 10}
    Private Shared ReadOnly OldDEM As Single() = {10, 10, 10, 10, 10, 10, 10, 10, Single.NaN}
    Private Shared ReadOnly NewError As Single() = {0.1F, 0.3F, 0.3F, 0.3F, 0.3F, 0.3F, 0.3F, 0.3F, 0.3F}
    Private Shared ReadOnly OldError As Single() = {0.2F, 0.4F, 0.4F, 0.4F, 0.4F, 0.4F, 0.4F, 0.4F, 0.4F}
    ''' <summary>
    ''' Short name for NoData so that the expected arrays line up with the grid cells.
    ''' </summary>
    Private Shared ReadOnly N As Single = Single.NaN

    ''' <summary>
    ''' Only the first expected.Length cells are compared, to four decimal places; NaN expectations
    ''' are checked with IsNaN instead of a numeric comparison.
    ''' </summary>
    Private Shared Sub AssertCells(expected As Single(), path As String)
        Dim actual = RasterGrid.Load(path).Values
        For i = 0 To expected.Length - 1
            If Single.IsNaN(expected(i)) Then
                Assert.True(Single.IsNaN(actual(i)), "cell " & i & " should be NoData, is " & actual(i))
            Else
                Assert.Equal(expected(i), actual(i), 4)
            End If
        Next
    End Sub

    ''' <summary>Test data: a project in folder t holding surveys 2004 and 2006 with their error surfaces, and one DoD.</summary>
    Private Shared Function ProjectWithSurveys(t As TempFolder) As ProjectDS.DoDTableRow
        ' Pointing the settings' XML file into the temp folder sends the project save done by
        ' Process there, where the first test reads it back.
        Global.GCD.My.Settings.XMLFile = t.Child("project.xml")
        ' ProjectManager.ds is shared static state, so it is cleared to keep rows from earlier
        ' tests out of this project.
        ProjectManager.ds.Clear()
        Dim project = ProjectManager.ds.Project.AddProjectRow("Reach", "", t.Path, t.Path, "", "")
        AddSurvey(project, "2004", OldDEM, OldError, t)
        AddSurvey(project, "2006", NewDEM, NewError, t)
        ' The DoD refers to its surveys by name, new then old, which is how Process finds the 2006
        ' and 2004 rows.
        Return ProjectManager.ds.DoDTable.AddDoDTableRow("DoD1", "2006", "2004", "")
    End Function

    Private Shared Sub AddSurvey(project As ProjectDS.ProjectRow, name As String, dem As Single(), errors As Single(), t As TempFolder)
        ' The DEM and its error surface share one grid geometry, so their cells align one to one
        ' in the analysis.
        Dim survey = ProjectManager.ds.DEMSurvey.AddDEMSurveyRow(name, WriteGrid(t.Child("dem" & name & ".tif"), 3, 3, 1000, 2000, 2, dem), "", "", "", "", "", "", "", project.ProjectID,
                                                                 "", "", "", "", 2, 1000, 1994, 1006, 2000)
        ProjectManager.ds.ErrorTable.AddErrorTableRow("Error", "Uniform", WriteGrid(t.Child("err" & name & ".tif"), 3, 3, 1000, 2000, 2, errors), survey.DEMSurveyID)
    End Sub

    Private Shared Function Analysis(dod As ProjectDS.DoDTableRow, name As String) As ProjectDS.UncertaintyPropertiesRow
        ' All four method flags start false here, so each test enables exactly one and Process
        ' sees no other method.
        Dim row = ProjectManager.ds.UncertaintyProperties.NewUncertaintyPropertiesRow()
        row.Name = name
        row.DoDID = dod.DoDID
        row.NewSurveyError = "Error"
        row.OldSurveyError = "Error"
        row.TypeNone = False
        row.TypeElevation = False
        row.TypePropagation = False
        row.TypeProbability = False
        ProjectManager.ds.UncertaintyProperties.AddUncertaintyPropertiesRow(row)
        Return row
    End Function

    <Fact>
    Public Sub SimpleThresholdKeepsChangesOfAtLeastTheThreshold()
        Using t As New TempFolder
            Dim row = Analysis(ProjectWithSurveys(t), "simple")
            row.TypeElevation = True
            ' A 0.25 threshold keeps the cells whose |dz| is at least 0.25 (0.5, -1, 2, 0.3 and
            ' -2); 0.1, 0 and -0.2 become NoData, as does the ninth cell, which is NoData in the
            ' old DEM.
            row.ElevationTheshold = 0.25
            Call New UncertaintyAnalysisClass().Process(row.UncertaintyID)

            ' Process fills in the type, the survey names from the DoD and the threshold, stored
            ' as the string form of the Single 0.25.
            Assert.Equal({"simple", "2006", "2004", CStr(0.25F)}, {row.Type, row.NewSurvey, row.OldSurvey, row.Threshold})
            ' Outputs go to a folder named after the analysis inside the project's output
            ' directory, which ProjectWithSurveys set to the temp folder.
            Assert.Equal(t.Child("simple"), Path.GetDirectoryName(row.LayerSource))
            AssertCells({0.5F, -1, 0.1F, 0, 2, -0.2F, 0.3F, -2, N}, row.RawSource)
            AssertCells({0.5F, -1, N, N, 2, N, 0.3F, -2, N}, row.LayerSource)

            Dim stats As New StatsDataClass(row.RawHistogramSource, row.HistogramSource)
            ' Raw volumes use every cell times its 4 m² area: erosion (1 + 0.2 + 2) x 4 = 12.8,
            ' deposition (0.5 + 0.1 + 2 + 0.3) x 4 = 11.6.
            Assert.Equal(12.8, stats.TotalVolumeOfErosionRaw, 3)
            Assert.Equal(11.6, stats.TotalVolumeOfDepositionRaw, 3)
            ' Thresholded, erosion keeps -1 and -2, for an area of 2 x 4 = 8 and a volume of 3 x 4
            ' = 12; deposition keeps 0.5, 2 and 0.3, for an area of 12 and a volume of 2.8 x 4 =
            ' 11.2.
            Assert.Equal(8, stats.TotalAreaOfErosionThresholded, 3)
            Assert.Equal(12, stats.TotalAreaOfDepositionThresholded, 3)
            Assert.Equal(12, stats.TotalVolumeOfErosionThresholded, 3)
            Assert.Equal(11.2, stats.TotalVolumeOfDepositionThresholded, 3)
            ' Total change is 12 + 11.2 = 23.2 and net change 11.2 - 12 = -0.8, both from the
            ' thresholded volumes.
            Assert.Equal(23.2, CDbl(row.TotalChange), 3)
            Assert.Equal(-0.8, CDbl(row.NetChange), 3)
            ' The project was saved with the filled row.
            Dim saved As New ProjectDS
            saved.ReadXml(t.Child("project.xml"))
            Assert.Equal(row.LayerSource, saved.UncertaintyProperties.Single().LayerSource)
        End Using
    End Sub

    <Fact>
    Public Sub PropagatedErrorIsTheThresholdOfDetection()
        Using t As New TempFolder
            Dim row = Analysis(ProjectWithSurveys(t), "propagated")
            row.TypePropagation = True
            Call New UncertaintyAnalysisClass().Process(row.UncertaintyID)

            Assert.Equal("propagated", row.Type)
            AssertCells({0.5F, -1, 0.1F, 0, 2, -0.2F, 0.3F, -2, N}, row.RawSource)
            ' Each cell's error is sqrt(new² + old²): sqrt(0.01 + 0.04) in the first cell and
            ' sqrt(0.09 + 0.16) = 0.5 in the others, written as propagated_error.tif in the
            ' analysis folder.
            AssertCells({CSng(Math.Sqrt(0.05)), 0.5F, 0.5F, 0.5F, 0.5F, 0.5F, 0.5F, 0.5F, 0.5F}, t.Child("propagated/propagated_error.tif"))
            ' A cell is kept when |dz| is above its own error: 0.5 passes 0.224, and -1, 2 and -2
            ' pass 0.5, while 0.3 and the smaller changes are dropped.
            AssertCells({0.5F, -1, N, N, 2, N, N, -2, N}, row.LayerSource)

            Dim stats As New StatsDataClass(row.RawHistogramSource, row.HistogramSource)
            ' Erosion (1 + 2) x 4 = 12; deposition (0.5 + 2) x 4 = 10.
            Assert.Equal(12, stats.TotalVolumeOfErosionThresholded, 3)
            Assert.Equal(10, stats.TotalVolumeOfDepositionThresholded, 3)
            ' Error volumes: the propagated error of the kept cells times their area.
            Assert.Equal(4, stats.ErrorVolumeOfErosion, 3)
            ' Erosion gets 0.5 x 4 for each of -1 and -2, which is 4; deposition gets sqrt(0.05) x
            ' 4 for the first cell plus 0.5 x 4 for the 2.
            Assert.Equal(4 * Math.Sqrt(0.05) + 2, stats.ErrorVolumeOfDeposition, 3)
        End Using
    End Sub

    <Fact>
    Public Sub ProbabilityKeepsCellsLikelyToHaveChanged()
        Using t As New TempFolder
            Dim row = Analysis(ProjectWithSurveys(t), "probability")
            row.TypeProbability = True
            ' At a 0.96 cutoff, -1 with 0.954 falls just short, so only 0.5, 2 and -2 remain.
            row.ProbabilityThreshold = 0.96
            Call New UncertaintyAnalysisClass().Process(row.UncertaintyID)

            ' P(real) = erf(|dz| / (0.5 * sqrt 2)): 0.975 for 0.5 (error 0.224), 0.954 for -1, 0.99994 for +-2.
            Assert.Equal("probability", row.Type)
            AssertCells({0.5F, -1, 0.1F, 0, 2, -0.2F, 0.3F, -2, N}, row.RawSource)
            AssertCells({0.5F, N, N, N, 2, N, N, -2, N}, row.LayerSource)
            Dim stats As New StatsDataClass(row.RawHistogramSource, row.HistogramSource)
            ' Erosion keeps only -2, so 2 x 4 = 8; deposition keeps 0.5 and 2, so 2.5 x 4 = 10.
            Assert.Equal(8, stats.TotalVolumeOfErosionThresholded, 3)
            Assert.Equal(10, stats.TotalVolumeOfDepositionThresholded, 3)
        End Using
    End Sub

    <Fact>
    Public Sub BayesianUpdateFollowsTheShareOfChangingNeighbours()
        Using t As New TempFolder
            Dim row = Analysis(ProjectWithSurveys(t), "bayes")
            row.TypeProbability = True
            ' This is the same 0.96 cutoff as the plain probability test; after the neighbour
            ' update, cell 3 (0) and cell 6 (0.3) are gained and cell 1 (-1) is lost.
            row.ProbabilityThreshold = 0.96
            row.Baysian = True
            row.Filter = 3
            row.PercentLess = 30
            row.PercentGreater = 45
            Call New UncertaintyAnalysisClass().Process(row.UncertaintyID)

            ' Changing cells (P >= 0.96): the first, the centre and the one below it. 0.3 (P 0.45) has 50 % changing
            ' neighbours, so it is raised to 1 (as is the unchanged cell, whose P is not quite 0); -1 (P 0.954, 33 %) is
            ' lowered to 0.86; the centre (37.5 %) keeps its P.
            AssertCells({0.5F, N, N, 0, 2, N, 0.3F, -2, N}, row.LayerSource)
        End Using
    End Sub

    ''' <summary>
    ''' Adds both surveys to the single project that NewProject created, without clearing the
    ''' dataset as ProjectWithSurveys does.
    ''' </summary>
    Private Shared Sub AddSurveys(t As TempFolder)
        Dim project = ProjectManager.ds.Project.Single()
        AddSurvey(project, "2004", OldDEM, OldError, t)
        AddSurvey(project, "2006", NewDEM, NewError, t)
    End Sub

    <Fact>
    Public Sub SimpleDoDFromTheMenuIsMadeMappedAndItsHistogramShown()
        Using t As New TempFolder, host As New HostDriver
            NewProject(host, t.Child("reach"))
            AddSurveys(t)
            ' An existing DoD makes the new one the second row, which is why the test reads
            ' DoDTable(1) and expects the default name "DoD" plus its ID.
            ProjectManager.ds.DoDTable.AddDoDTableRow("Earlier", "2004", "2006", "")
            Dim histogram As PictureBox = Nothing
            Dim messages As New List(Of String)
            Assert.True(host.Click("Simple",
                Sub(f)
                    If TypeOf f Is DoDSimpleForm Then
                        HostDriver.Find(Of ComboBox)(f, "cboNewDEM").SelectedValue = "2006"
                        HostDriver.Find(Of ComboBox)(f, "cboOldDEM").SelectedValue = "2004"
                        ' Add is clicked twice, which opens two properties dialogs: a dialog shown
                        ' while the table holds one row is answered as the raw analysis, and a
                        ' later one as a 0.25 simple threshold.
                        HostDriver.Find(Of Button)(f, "btnAdd").PerformClick()
                        HostDriver.Find(Of Button)(f, "btnAdd").PerformClick()
                        HostDriver.Find(Of Button)(f, "btnAddToMap").PerformClick()
                        HostDriver.Find(Of Button)(f, "btnHistogram").PerformClick()
                        ' The histogram window is modeless: it is open beside the dialog.
                        Dim histogramForm = Application.OpenForms.OfType(Of DoDHistogramForm)().Single()
                        histogram = histogramForm.pbHistogram
                        Assert.NotNull(histogram.Image)
                        histogramForm.Close()
                        HostDriver.Find(Of Button)(f, "btnOK").PerformClick()
                        ' Closing a dialog that OK left open keeps the click from running into
                        ' HostDriver's 30 s limit and failing.
                        If f.Visible Then f.Close()
                    ElseIf TypeOf f Is UncertaintyPropertiesForm AndAlso ProjectManager.ds.UncertaintyProperties.Count = 1 Then
                        ' The first analysis has none: the raw DoD is its result.
                        HostDriver.Find(Of TextBox)(f, "txtName").Text = "Raw"
                        HostDriver.Find(Of Button)(f, "btnOK").PerformClick()
                        If f.Visible Then f.Close()
                    ElseIf TypeOf f Is UncertaintyPropertiesForm Then
                        HostDriver.Find(Of TextBox)(f, "txtName").Text = "Simple 0.25"
                        HostDriver.Find(Of RadioButton)(f, "rdoSimple").Checked = True
                        HostDriver.Find(Of NumericUpDown)(f, "nbrElevation").Value = 0.25D
                        HostDriver.Find(Of Button)(f, "btnOK").PerformClick()
                        If f.Visible Then f.Close()
                    ElseIf Not TypeOf f Is DoDHistogramForm Then
                        messages.Add(HostDriver.MessageText(f))
                        f.Close()
                    End If
                End Sub))

            Assert.Empty(messages)
            Assert.NotNull(histogram)
            Dim dod = ProjectManager.ds.DoDTable(1)
            Assert.Equal({"DoD" & dod.DoDID, "2006", "2004"}, {dod.Name, dod.NewSurveyName, dod.OldSurveyName})
            Assert.Equal({"Raw", "none"}, {ProjectManager.ds.UncertaintyProperties(0).Name, ProjectManager.ds.UncertaintyProperties(0).Type})
            ' The raw analysis's layer is the plain difference, with no threshold applied.
            AssertCells({0.5F, -1, 0.1F, 0, 2, -0.2F, 0.3F, -2, N}, ProjectManager.ds.UncertaintyProperties(0).LayerSource)
            Dim row = ProjectManager.ds.UncertaintyProperties(1)
            Assert.Equal({"Simple 0.25", "simple", CStr(dod.DoDID)}, {row.Name, row.Type, CStr(row.DoDID)})
            ' The kept cells match those of the direct 0.25 threshold test.
            AssertCells({0.5F, -1, N, N, 2, N, 0.3F, -2, N}, row.LayerSource)
            Assert.True(File.Exists(row.HistogramSource))
            Dim map = host.App.MxDocument.FocusMap
            Assert.Equal(1, map.LayerCount)
            ' The saved project holds the DoD and its analysis.
            Dim saved As New ProjectDS
            ' The project in folder reach is saved as Reach.xml, and that file must already hold
            ' the DoD and analysis made through the dialog.
            saved.ReadXml(Path.Combine(t.Child("reach"), "Reach.xml"))
            Assert.Equal("2006", saved.DoDTable(1).NewSurveyName)
            Assert.Equal(row.LayerSource, saved.UncertaintyProperties(1).LayerSource)
        End Using
    End Sub

    <Fact>
    Public Sub OKWithTheSameDEMTwiceShowsErrSameDEM()
        Using t As New TempFolder, host As New HostDriver
            NewProject(host, t.Child("reach"))
            AddSurveys(t)
            Dim messages As New List(Of String)
            Assert.True(host.Click("Simple",
                Sub(f)
                    If TypeOf f Is DoDSimpleForm Then
                        ' Choosing 2004 as both the new and the old survey must produce the
                        ' ErrSameDEM message.
                        HostDriver.Find(Of ComboBox)(f, "cboNewDEM").SelectedValue = "2004"
                        HostDriver.Find(Of ComboBox)(f, "cboOldDEM").SelectedValue = "2004"
                        HostDriver.Find(Of Button)(f, "btnOK").PerformClick()
                        ' Cancel closes the dialog if OK left it open after the message.
                        If f.Visible Then HostDriver.Find(Of Button)(f, "btnCancel").PerformClick()
                    Else
                        messages.Add(HostDriver.MessageText(f))
                        f.Close()
                    End If
                End Sub))
            Assert.Equal({Global.GCD.My.Resources.Resources.ErrSameDEM}, messages)
        End Using
    End Sub

End Class
