''' <summary>
''' A Windows form hosted in ArcMap splits a DoD (difference of DEMs) budget by the polygons of a
''' mask layer and shows the results. Moving the bound DoD row copies that row's layer source,
''' histogram source and survey names into the shared _BudgetClass. Browsing a mask fills in the
''' mask path and the list of string fields, and picking one of those fields sets the identifier.
''' Calculate checks the inputs, asks before overwriting, runs CalculateBudget and builds the pie
''' chart and stats viewers. Selecting a mask value then loads that value's histograms, and later
''' handlers do nothing until those viewers exist.
''' </summary>
Public Class BudgetForm

#Region "Member variables"

    ''' <summary>
    ''' The ArcMap application given to the constructor, used for status bar text, adding the mask
    ''' layer to the map and looking up the current project name.
    ''' </summary>
    Private m_pArcMap As ESRI.ArcGIS.Framework.IApplication
    Private pMap As ESRI.ArcGIS.Carto.IMap

    Private _sFolder As String = ""
    Private _sFilename As String = ""
    ''' <summary>
    ''' One instance shared by every handler: DoDName, the sources, Mask, MaskFilename and Field are
    ''' set on it before CalculateBudget reads them, and its output drives the mask value combo and
    ''' the viewers.
    ''' </summary>
    Private _BudgetClass As New BudgetClass
    ''' <summary>
    ''' Created once in Load; the mask value and rdoVolume handlers swap its histograms and call
    ''' refresh.
    ''' </summary>
    Private _HistogramViewer As DoDHistogramViewerClass
    ''' <summary>
    ''' Stays Nothing until the first Calculate gets past the stats step, which is why the combo and
    ''' checkbox handlers test it before use.
    ''' </summary>
    Private _PieChartViewer As PieChartViewerClass
    Private _MaskStatsViewer As MaskStatsViewerClass
    ''' <summary>
    ''' Rebuilt for each selected mask value, and needed by rdoVolume_CheckedChanged to switch
    ''' between area and volume.
    ''' </summary>
    Private _StatsData As StatsDataClass

#End Region

#Region "Properties"

    Public Property FileName() As String
        Get
            Return _sFilename
        End Get
        Set(ByVal Value As String)
            ' Appends ".shp" only when the value does not already end with it: "mask" becomes
            ' "mask.shp" and "mask.shp" is kept. The check is case-sensitive, so "MASK.SHP"
            ' becomes "MASK.SHP.shp".
            If Not Value.EndsWith(".shp") Then Value &= ".shp"
            _sFilename = Value
        End Set
    End Property

    Public Property Folder() As String
        Get
            Return _sFolder
        End Get
        Set(ByVal Value As String)
            _sFolder = Value
        End Set
    End Property

#End Region

#Region "Constructor"

    Public Sub New(ByRef pApp As ESRI.ArcGIS.Framework.IApplication)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_pArcMap = pApp
        Dim pMxDoc As ESRI.ArcGIS.ArcMapUI.IMxDocument = m_pArcMap.Document
        pMap = pMxDoc.FocusMap

    End Sub

#End Region

#Region "Events"

    Private Sub BudgetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ttpTooltip.SetToolTip(cboDoD, My.Resources.ttpComboDoD)
        ttpTooltip.SetToolTip(btnCalculate, My.Resources.ttpBudgetFormBtnCalculate)
        ttpTooltip.SetToolTip(cboIdentify, My.Resources.ttpBudgetFormCboIdentify)
        ttpTooltip.SetToolTip(btnBrowseMask, My.Resources.ttpBudgetFormBtnBrowseMask)
        ttpTooltip.SetToolTip(chkLegend, My.Resources.ttpBudgetFormChkLegend)
        ttpTooltip.SetToolTip(cboMaskValues, My.Resources.ttpBudgetFormCboMaskValues)
        ttpTooltip.SetToolTip(btnExcelResults, My.Resources.ttpBudgetSegregationFormBtnExcelResults)
        ttpTooltip.SetToolTip(btnResults, My.Resources.ttpBudgetSegregationFormBtnResults)
        ttpTooltip.SetToolTip(btnReset, My.Resources.ttpBudgetSegregationFormBtnReset)
        ttpTooltip.SetToolTip(btnCancel, My.Resources.ttpBudgetSegregatoinFormBtnDone)

        ' The DoD combo is bound through this source, so changing the selected DoD raises
        ' CurrentChanged, which is handled further down.
        UncertaintyPropertiesBindingSource.DataSource = ProjectManager.ds
        ' The viewer's unit label comes from the linear units of the raster at
        ' _BudgetClass.DODSource when the form loads.
        _HistogramViewer = New DoDHistogramViewerClass(ZedGraphHistogram, OBSARIA.GIS.ArcMap.ArcMap.GetLinearUnitsAsString(OBSARIA.GIS.Raster.Raster.GetRasterLinearUnits(_BudgetClass.DODSource), False, 0))

    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        Process.Start(My.Resources.HelpBaseURL & My.Resources.HelpBudgetSegregation)
    End Sub

    Private Sub btnResults_Click(sender As System.Object, e As System.EventArgs) Handles btnResults.Click
        ' GetDirectoryName strips the mask name again, so for an output folder C:\out and mask
        ' "zones" explorer opens C:\out.
        Process.Start("explorer.exe", System.IO.Path.GetDirectoryName(_BudgetClass.GetBudgetSegregationDirectoryPath & "\" & _BudgetClass.MaskFilename.ToString))
    End Sub

    Private Sub cboDoD_SelectedIndexChanged_1(sender As Object, e As System.EventArgs) Handles cboDoD.SelectedIndexChanged

        ' A different DoD makes the last result folder stale, so the button stays off until the
        ' next Calculate.
        btnResults.Enabled = False

    End Sub

    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click
        ' Closing drops everything held in _BudgetClass and the viewers along with the form.
        Me.Close()

    End Sub

    Private Sub btnExcelResults_Click(sender As System.Object, e As System.EventArgs) Handles btnExcelResults.Click

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))

    End Sub

    Private Sub btnBrowseMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseMask.Click
        Dim sFolder As String = ""
        Dim sInputName As String = ""
        Dim sMaskPath As String = ""
        Try
            sMaskPath = OBSARIA.GIS.Features.Features.BrowseOpenLayer("Select Polygon Mask", sInputName, sFolder, ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolygon)
            If Not String.IsNullOrEmpty(sMaskPath) Then

                ' Setting the text raises txtMask_TextChanged right away, which stores the mask
                ' path and refills cboIdentify. Any exception thrown there reaches this Catch and
                ' is shown as a browse error.
                txtMask.Text = sMaskPath
                ' Only the name without its extension is kept here; btnResults_Click builds its
                ' path from it.
                _BudgetClass.MaskFilename = System.IO.Path.GetFileNameWithoutExtension(sMaskPath)
                If My.Settings.AddInputLayersToMap() Then
                    OBSARIA.GIS.ArcMap.ArcMap.AddToMap(m_pArcMap, sMaskPath, System.IO.Path.GetFileNameWithoutExtension(sMaskPath), OBSARIA.GIS.ArcMap.ArcMap.BasicGISTypes.esriBasicGISFeatureLayer, HelperFunctions.GetCurrentProjectName(m_pArcMap), "", False)
                End If
            End If
            ' Runs even when the browse returned no path, so results are disabled after any
            ' browse.
            btnResults.Enabled = False
            cboIdentify.Focus()

        Catch ex As Exception
            MsgBox("Error browsing layer: " & ex.Message, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
        End Try

    End Sub

    Private Sub txtMask_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMask.TextChanged
        If Not String.IsNullOrEmpty(txtMask.Text) Then
            _BudgetClass.Mask = txtMask.Text
            ' Cleared first so that fields of a previously chosen mask do not remain.
            cboIdentify.Items.Clear()
            Dim nameField As ESRI.ArcGIS.Geodatabase.IField
            Dim strName As String
            Dim pFeatureClass As ESRI.ArcGIS.Geodatabase.IFeatureClass
            Dim pFields As ESRI.ArcGIS.Geodatabase.IFields
            Dim pFClassWS As ESRI.ArcGIS.Geodatabase.IFeatureWorkspace
            Dim pWsF2 As ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2

            Dim directory As String = System.IO.Path.GetDirectoryName(txtMask.Text)
            Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(txtMask.Text)

            ' Any path containing ".gdb", in any case, is opened as a file geodatabase. For
            ' example, C:\d\p.gdb\zones opens workspace C:\d\p.gdb and feature class "zones". Any
            ' other path is opened as a shapefile, so C:\d\zones.shp gives C:\d and "zones".
            If txtMask.Text.ToLower().Contains(".gdb") Then
                pWsF2 = New ESRI.ArcGIS.DataSourcesGDB.FileGDBWorkspaceFactory
            Else
                pWsF2 = New ESRI.ArcGIS.DataSourcesFile.ShapefileWorkspaceFactory
            End If

            pFClassWS = pWsF2.OpenFromFile(directory, 0)
            pFeatureClass = pFClassWS.OpenFeatureClass(fileName)
            pFields = pFeatureClass.Fields
            nameField = Nothing

            For lIndex = 0 To pFields.FieldCount - 1

                nameField = pFields.Field(lIndex)
                ' Only string fields are offered as identifier candidates.
                If nameField.Type = ESRI.ArcGIS.Geodatabase.esriFieldType.esriFieldTypeString Then
                    ' The field name is listed, and
                    ' cboIdentify_SelectedIndexChanged passes this text on as _BudgetClass.Field.
                    strName = nameField.Name
                    cboIdentify.Items.Add(strName)

                End If
            Next

        End If
    End Sub

    Private Sub btnCalculate_Click(sender As System.Object, e As System.EventArgs) Handles btnCalculate.Click
        'Compute volume
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' The inputs are checked in the order DoD, mask, identifier, and the first missing one
        ' shows its message and returns.
        If String.IsNullOrEmpty(cboDoD.Text) Then
            MsgBox("Please select a DoD", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
            Exit Sub
        End If

        If String.IsNullOrEmpty(txtMask.Text) Then
            MsgBox("Please select a mask", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
            Exit Sub
        End If

        If String.IsNullOrEmpty(cboIdentify.Text) Then
            MsgBox("Please select an identifier field", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
            Exit Sub
        End If

        Dim outputDirectory As String = _BudgetClass.GetBudgetSegregationDirectoryPath()
        ' An existing ClassLegend.csv in the output folder counts as earlier output. Answering No
        ' returns before anything is calculated or written.
        Dim classLegendFile As String = IO.Path.Combine(outputDirectory, "ClassLegend.csv")
        If IO.File.Exists(classLegendFile) Then
            Dim m As MsgBoxResult
            m = MsgBox("Output already exists, do you want to overwrite?", MsgBoxStyle.YesNo, My.Resources.idsApplicationLong)
            If m = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Try
            ' Both buttons are disabled for the run and turned back on in Finally, whether the run
            ' succeeds or fails.
            btnCalculate.Enabled = False
            btnCancel.Enabled = False
            OBSARIA.GIS.ArcMap.StatusBar.StatusBar.SetStatus(m_pArcMap, "Calculating budget segregation...")

            ' Fills output.MaskOutputs, whose keys are the mask value names used by cboMaskValues
            ' below.
            _BudgetClass.CalculateBudget()
            cboMaskValues.Items.Clear()
            For Each maskValue As String In _BudgetClass.output.MaskOutputs.Keys

                cboMaskValues.Items.Add(maskValue)

            Next

            Dim stats As MaskStatsClass = _BudgetClass.GetMaskStats
            ' The viewers are rebuilt on every Calculate, so later combo and checkbox changes act
            ' on the newest stats.
            _PieChartViewer = New PieChartViewerClass(ZedGraphPieChart, stats.MaskStats)
            Dim units As String = OBSARIA.GIS.ArcMap.ArcMap.GetLinearUnitsAsString(OBSARIA.GIS.Raster.Raster.GetRasterLinearUnits(_BudgetClass.DODSource), False, 0)
            _MaskStatsViewer = New MaskStatsViewerClass(grdDetails, stats, units)
            _MaskStatsViewer.refresh()

            ' Setting the index raises cboMaskValues_SelectedIndexChanged, which loads the first
            ' mask value's histograms. If MaskOutputs came back empty, this line throws and the
            ' Catch reports it.
            cboMaskValues.SelectedIndex = 0

            ' Raises cboStatistics_SelectedIndexChanged, which passes the second statistics entry
            ' to the pie chart built above.
            cboStatistics.SelectedIndex = 1
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            ' Builds a display name such as "DoD1 \ zones" from the DoD name and the mask file
            ' name.
            txtName.Text = cboDoD.Text & " \ " & System.IO.Path.GetFileNameWithoutExtension(txtMask.Text)
            cboMaskValues.Focus()

        Catch ex As Exception
            HelperFunctions.HandleExceptionTool(ex, "An unexpected error occured while calculating the budget segregation.")
        Finally
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            btnCalculate.Enabled = True
            btnCancel.Enabled = True
            ' Results is switched on in Finally, so it is enabled after every Calculate run that
            ' got past validation.
            btnResults.Enabled = True
            OBSARIA.GIS.ArcMap.StatusBar.StatusBar.SetStatus(m_pArcMap, "")

        End Try

    End Sub

    Private Sub cboIdentify_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboIdentify.SelectedIndexChanged
        _BudgetClass.Field = cboIdentify.Text
    End Sub

    ''' <summary>
    ''' Bound to the binding source's CurrentChanged rather than the combo, so it runs whenever the
    ''' current uncertainty row moves. The DoD name is read from the combo text.
    ''' </summary>
    Private Sub cboDoD_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles UncertaintyPropertiesBindingSource.CurrentChanged

        Dim dodName As String = cboDoD.Text
        Dim view As DataRowView = UncertaintyPropertiesBindingSource.Current
        Dim DODsource As String = String.Empty
        Dim RawHistSource As String = String.Empty
        Dim NewSurveyName As String = String.Empty
        Dim OldSurveyName As String = String.Empty
        ' When the current item is not an uncertainty row, the four values stay empty and are
        ' still written below, which clears the earlier sources.
        If TypeOf view Is DataRowView AndAlso TypeOf view.Row Is ProjectDS.UncertaintyPropertiesRow Then
            DODsource = DirectCast(view.Row, ProjectDS.UncertaintyPropertiesRow).LayerSource
            RawHistSource = DirectCast(view.Row, ProjectDS.UncertaintyPropertiesRow).HistogramSource
            NewSurveyName = DirectCast(view.Row, ProjectDS.UncertaintyPropertiesRow).NewSurvey
            OldSurveyName = DirectCast(view.Row, ProjectDS.UncertaintyPropertiesRow).OldSurvey
        End If
        _BudgetClass.DoDName = dodName
        _BudgetClass.NewSurveyName = NewSurveyName
        _BudgetClass.OldSurveyName = OldSurveyName
        _BudgetClass.DODSource = DODsource
        _BudgetClass.RawHistSource = RawHistSource

    End Sub

    Private Sub cboMaskValues_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMaskValues.SelectedIndexChanged
        Try
            'Retrieve information from budget class
            Dim maskName As String = cboMaskValues.Text
            ' Item throws when the combo text is not a key of MaskOutputs; that case ends up in
            ' the Catch below.
            Dim maskValue As Integer = _BudgetClass.output.MaskOutputs.Item(maskName).MaskValue
            Dim filename As String = _BudgetClass.output.MaskOutputs.Item(maskName).csvFilename

            'Update dod budget information histogram
            _StatsData = New StatsDataClass(_BudgetClass.RawHistSource, filename)
            If rdoArea.Checked Then
                _HistogramViewer.Hist2 = _StatsData.RawAreaHist
                _HistogramViewer.Hist1 = _StatsData.ThresholdedAreaHist
            Else
                _HistogramViewer.Hist2 = _StatsData.RawVolumeHist
                _HistogramViewer.Hist1 = _StatsData.ThresholdedVolumeHist
            End If
            _HistogramViewer.refresh()

            'Update detailed tables
            If Not _PieChartViewer Is Nothing Then
                _PieChartViewer.MaskName = cboMaskValues.Text
                _PieChartViewer.refresh()
            End If

            If Not _MaskStatsViewer Is Nothing Then
                _MaskStatsViewer.MaskName = cboMaskValues.Text
                _MaskStatsViewer.refresh()
            End If

        Catch ex As Exception
            ' Errors here are reported with no extra message.
            HelperFunctions.HandleExceptionTool(ex, "")

        End Try

    End Sub

    Private Sub cboStatistics_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboStatistics.SelectedIndexChanged

        ' A statistics choice made before Calculate is not kept, but Calculate sets the index
        ' afterwards, so the new pie chart still gets a value.
        If Not _PieChartViewer Is Nothing Then
            _PieChartViewer.Statistics = cboStatistics.Text
            _PieChartViewer.refresh()
        End If

    End Sub

    Private Sub chkLegend_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLegend.CheckedChanged

        If Not _PieChartViewer Is Nothing Then
            _PieChartViewer.Legend = chkLegend.Checked
            _PieChartViewer.refresh()
        End If

    End Sub

    ''' <summary>
    ''' Only rdoVolume's event is handled, and the branch is chosen by rdoArea.Checked. Area labels
    ''' ask for the unit string with 2 and volume labels with 3. The mask value handler swaps
    ''' histograms without changing yLabel.
    ''' </summary>
    Private Sub rdoVolume_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoVolume.CheckedChanged
        ' _StatsData is Nothing until a mask value has been selected after Calculate, so switching
        ' modes earlier does nothing.
        If Not _HistogramViewer Is Nothing AndAlso Not _StatsData Is Nothing Then
            Dim eLinearUnits As ESRI.ArcGIS.Geometry.LinearUnit
            eLinearUnits = OBSARIA.GIS.Raster.Raster.GetRasterLinearUnits(_BudgetClass.DODSource)

            If rdoArea.Checked Then
                _HistogramViewer.Hist2 = _StatsData.RawAreaHist
                _HistogramViewer.Hist1 = _StatsData.ThresholdedAreaHist
                _HistogramViewer.yLabel = "Area " & OBSARIA.GIS.ArcMap.ArcMap.GetLinearUnitsAsString(eLinearUnits, True, 2)
            Else
                _HistogramViewer.Hist2 = _StatsData.RawVolumeHist
                _HistogramViewer.Hist1 = _StatsData.ThresholdedVolumeHist
                _HistogramViewer.yLabel = "Volume " & OBSARIA.GIS.ArcMap.ArcMap.GetLinearUnitsAsString(eLinearUnits, True, 3)
            End If

            _HistogramViewer.refresh()

        End If

    End Sub

#End Region

End Class
