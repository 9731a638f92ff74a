Imports System.Windows.Forms
Imports ESRI.ArcGIS.StandIn
Imports GCD

''' <summary>
''' Tests that drive the survey library and error calculation dialogs through HostDriver. Each test
''' then checks ProjectManager.ds, the rasters written to disk and the focus map.
''' </summary>
Public Class SurveyLibraryTests

    ''' <summary>
    ''' Puts a survey row straight into the project dataset without opening any dialog or reading
    ''' the raster, so later tests can start with surveys already in place. It returns the
    ''' DEMSurveyID the row holds once it has been added.
    ''' </summary>
    Private Shared Function AddSurveyRow(name As String, source As String) As Integer
        Dim row = ProjectManager.ds.DEMSurvey.NewDEMSurveyRow()
        row.Name = name
        row.Source = source
        ProjectManager.ds.DEMSurvey.AddDEMSurveyRow(row)
        Return row.DEMSurveyID
    End Function

    <Fact>
    Public Sub TwoSurveysAreAddedFromRastersAndListedAfterReopening()
        Using t As New TempFolder, host As New HostDriver
            Dim folder As String = t.Child("reach")
            ' Each file dialog raised by btnBrowseDEM takes the next path from this queue, so the
            ' first name typed goes with dem2004.tif and the second with dem2006.tif.
            Dim dems As New Queue(Of String)({WriteGrid(t.Child("dem2004.tif"), 3, 2, 1000, 2000, 2), WriteGrid(t.Child("dem2006.tif"), 3, 2, 1002, 2004, 1)})
            NewProject(host, folder)
            Assert.True(host.Click("Survey Library",
                Sub(f)
                    ' The callback runs for every form that opens during the click: the library
                    ' itself, plus each file dialog it raises.
                    If TypeOf f Is SurveyLibraryForm Then
                        Dim library = CType(f, SurveyLibraryForm)
                        For Each name In {"2004", "2006"}
                            library.txtName.Text = name
                            ' Opens a file dialog, which the Else branch answers by dequeuing a
                            ' path before btnAddSurvey reads it.
                            library.btnBrowseDEM.PerformClick()
                            library.btnAddSurvey.PerformClick()
                        Next
                        library.btnAddToMap.PerformClick()
                        library.btnClose.PerformClick()
                    Else
                        HostDriver.ChooseFile(f, dems.Dequeue())
                    End If
                End Sub))

            ' Reads the rows back from the dataset after the dialog has closed, in the order they
            ' were added.
            Dim surveys = ProjectManager.ds.DEMSurvey.ToList()
            Assert.Equal({"2004", "2006"}, surveys.Select(Function(s) s.Name))
            Assert.Equal({t.Child("dem2004.tif"), t.Child("dem2006.tif")}, surveys.Select(Function(s) s.Source))
            ' The extents follow from WriteGrid's arguments. For the first grid, 3 columns of 2
            ' give a right edge of 1000 + 6 = 1006, and 2 rows of 2 give a bottom of 2000 - 4 =
            ' 1996. The second grid, with cell size 1, gives 1002 + 3 = 1005 and 2004 - 2 = 2002.
            Assert.Equal({2.0, 1000, 1996, 1006, 2000}, {surveys(0).CellResolution, surveys(0).ExtentLeft, surveys(0).ExtentBottom, surveys(0).ExtentRight, surveys(0).ExtentTop})
            Assert.Equal({1.0, 1002, 2002, 1005, 2004}, {surveys(1).CellResolution, surveys(1).ExtentLeft, surveys(1).ExtentBottom, surveys(1).ExtentRight, surveys(1).ExtentTop})
            ' After btnAddToMap only one layer is expected, named after the first DEM.
            Assert.Equal(1, host.App.MxDocument.FocusMap.LayerCount)
            Assert.Equal("dem2004.tif", host.App.MxDocument.FocusMap.Layer(0).Name)

            ' Any form shown while closing the project is dismissed, so the click returns.
            Assert.True(host.Click("Close", Sub(f) f.Close()))
            ' Reopening from Reach.xml in the project folder shows that the surveys were saved and
            ' reloaded, not just held in memory.
            Assert.True(host.Click("Open...", Sub(f) HostDriver.ChooseFile(f, Path.Combine(folder, "Reach.xml"))))
            Dim listed As New List(Of String)
            Assert.True(host.Click("Survey Library",
                Sub(f)
                    Dim library = CType(f, SurveyLibraryForm)
                    listed.AddRange(library.dgvSurveys.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("colName").Value) & " " & CStr(r.Cells("colSource").Value)))
                    library.btnClose.PerformClick()
                End Sub))
            Assert.Equal({"2004 " & t.Child("dem2004.tif"), "2006 " & t.Child("dem2006.tif")}, listed)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorSurfaceHoldsTheErrorOnTheDemsCells()
        Using t As New TempFolder, host As New HostDriver
            Dim folder As String = t.Child("reach")
            NewProject(host, folder)
            Dim dem = WriteGrid(t.Child("dem2004.tif"), 3, 2, 1000, 2000, 2, {101, Single.NaN, 103, 104, 105, Single.NaN})
            Dim listed As Integer
            Assert.True(host.Click("Survey Library",
                Sub(f)
                    If TypeOf f Is SurveyLibraryForm Then
                        Dim library = CType(f, SurveyLibraryForm)
                        library.txtName.Text = "2004"
                        ' Setting the path directly skips the browse dialog, so the only other
                        ' form this callback sees is the ErrorCalculationForm.
                        library.txtDEM.Text = dem
                        library.btnAddSurvey.PerformClick()
                        library.btnAddError.PerformClick()
                        listed = library.dgvErrors.Rows.Count
                        library.btnClose.PerformClick()
                    Else
                        Dim calc = CType(f, ErrorCalculationForm)
                        ' Opened from the library for the survey just added, the error dialog has
                        ' that survey fixed and its combo disabled.
                        Assert.False(calc.cboSurvey.Enabled)
                        Assert.Equal("2004", calc.cboSurvey.Text)
                        calc.txtName.Text = "Uniform15"
                        calc.nudError.Value = 0.15D
                        calc.btnOK.PerformClick()
                    End If
                End Sub))

            Dim errorRow = ProjectManager.ds.ErrorTable.Single()
            ' The error raster is written into the project folder and named after the error
            ' surface, with a .tif extension.
            Assert.Equal({"Uniform15", "Uniform", Path.Combine(folder, "Uniform15.tif")}, {errorRow.Name, errorRow.Type, errorRow.Source})
            Assert.Equal(ProjectManager.ds.DEMSurvey.Single().DEMSurveyID, errorRow.DEMSurveyID)
            Assert.Equal(1, listed)
            Dim cells = RasterGrid.Load(errorRow.Source).Values
            Assert.Equal({0.15F, Single.NaN, 0.15F, 0.15F, 0.15F, Single.NaN}, cells)
            ' The new error raster goes to the map as layer 0.
            Assert.Equal("Uniform15.tif", host.App.MxDocument.FocusMap.Layer(0).Name)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorCalculationCommandLetsTheUserChooseTheSurvey()
        Using t As New TempFolder, host As New HostDriver
            NewProject(host, t.Child("reach"))
            AddSurveyRow("2004", WriteGrid(t.Child("dem2004.tif"), 3, 2, 1000, 2000, 2))
            Dim surveyID = AddSurveyRow("2006", WriteGrid(t.Child("dem2006.tif"), 3, 2, 1000, 2000, 2))
            Dim messages As New List(Of String)
            Assert.True(host.Click("Error Calculation",
                Sub(f)
                    If TypeOf f Is ErrorCalculationForm Then
                        Dim calc = CType(f, ErrorCalculationForm)
                        Assert.True(calc.cboSurvey.Enabled)
                        Assert.Equal("2004", calc.cboSurvey.Text)
                        calc.cboSurvey.SelectedIndex = 1
                        calc.nudError.Value = 0.2D
                        ' Without a name: its message, and the dialog stays open (after its loop has run) for the name.
                        calc.btnOK.PerformClick()
                        ' BeginInvoke posts the retry to the dialog's own message loop, so it runs
                        ' after the failed click and its message box are finished. If the dialog
                        ' has closed in the meantime, the Visible check skips the retry.
                        calc.BeginInvoke(New Action(Sub()
                                                        If Not calc.Visible Then Return
                                                        calc.txtName.Text = "Err2006"
                                                        calc.btnOK.PerformClick()
                                                    End Sub))
                    Else
                        ' Only the missing-name message box reaches this branch; its text is
                        ' recorded and the box is closed.
                        messages.Add(HostDriver.MessageText(f))
                        f.Close()
                    End If
                End Sub))
            ' Exactly one message is expected, so the second OK, with a name, must succeed without
            ' any further prompt.
            Assert.Equal({"Please enter a name for the error surface."}, messages)
            Dim errorRow = ProjectManager.ds.ErrorTable.Single()
            Assert.Equal({"Err2006", surveyID.ToString()}, {errorRow.Name, errorRow.DEMSurveyID.ToString()})
            Assert.All(RasterGrid.Load(errorRow.Source).Values, Sub(v) Assert.Equal(0.2F, v))
        End Using
    End Sub

    <Fact>
    Public Sub EditingAnErrorSurfaceReplacesItsRasterAndRow()
        Using t As New TempFolder, host As New HostDriver
            Dim folder As String = t.Child("reach")
            NewProject(host, folder)
            AddSurveyRow("2004", WriteGrid(t.Child("dem2004.tif"), 3, 2, 1000, 2000, 2))
            ' The first answer fills the dialog opened by btnAddError, the second the one opened
            ' by btnSettingsError.
            Dim answers As New Queue(Of Tuple(Of String, Decimal))({Tuple.Create("First", 0.1D), Tuple.Create("Second", 0.3D)})
            Assert.True(host.Click("Survey Library",
                Sub(f)
                    If TypeOf f Is SurveyLibraryForm Then
                        Dim library = CType(f, SurveyLibraryForm)
                        library.btnAddError.PerformClick()
                        library.btnSettingsError.PerformClick()
                        library.btnClose.PerformClick()
                    Else
                        Dim calc = CType(f, ErrorCalculationForm)
                        Dim answer = answers.Dequeue()
                        ' The settings dialog has to open already filled with the existing
                        ' surface's name.
                        If answer.Item1 = "Second" Then Assert.Equal("First", calc.txtName.Text)
                        calc.txtName.Text = answer.Item1
                        calc.nudError.Value = answer.Item2
                        calc.btnOK.PerformClick()
                    End If
                End Sub))
            ' Single() shows that the edit replaced the row instead of adding a second one.
            Dim errorRow = ProjectManager.ds.ErrorTable.Single()
            Assert.Equal({"Second", Path.Combine(folder, "Second.tif")}, {errorRow.Name, errorRow.Source})
            Assert.All(RasterGrid.Load(errorRow.Source).Values, Sub(v) Assert.Equal(0.3F, v))
            ' The raster written for the first name must be deleted when the surface is edited.
            Assert.False(File.Exists(Path.Combine(folder, "First.tif")))
        End Using
    End Sub

    <Fact>
    Public Sub SurveyWithoutRasterShowsTheMessageAndAddsNothing()
        Using t As New TempFolder, host As New HostDriver
            NewProject(host, t.Child("reach"))
            Dim messages As New List(Of String)
            Assert.True(host.Click("Survey Library",
                Sub(f)
                    If TypeOf f Is SurveyLibraryForm Then
                        Dim library = CType(f, SurveyLibraryForm)
                        library.txtName.Text = "2004"
                        ' With no DEM path entered, adding the survey raises a message box instead
                        ' of adding a row.
                        library.btnAddSurvey.PerformClick()
                        library.btnClose.PerformClick()
                    Else
                        messages.Add(HostDriver.MessageText(f))
                        f.Close()
                    End If
                End Sub))
            Assert.Equal({Global.GCD.My.Resources.Resources.errMissingDEMSource}, messages)
            Assert.Equal(0, ProjectManager.ds.DEMSurvey.Count)
        End Using
    End Sub

End Class
