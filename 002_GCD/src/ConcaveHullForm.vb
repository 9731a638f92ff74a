' Dialog that builds a concave bounding polygon around a point feature class shown in ArcMap.
' Choosing the input points can fill in a default output name and workspace, while browsing for
' output sets them directly; the workspace is kept in m_sOutputWorkspace and the file name in
' txtOutput, and the two are joined only when OK is pressed. The OK handler checks the input,
' method, distance and output in turn, stopping at the first problem, then runs ConcaveHull with
' either an automatic or a user distance and can add the result to the map.
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry
Imports OBSARIA.GIS

Partial Public Class ConcaveHullForm
    ''' <summary>
    ''' Host application given to the constructor, used for display units, filling the point list
    ''' and adding layers to the map.
    ''' </summary>
    Private m_pArcMap As IApplication
    ''' <summary>
    ''' Folder or geodatabase that will hold the output; set by the output browser or by selecting
    ''' input points, and the OK handler refuses to run while it is empty.
    ''' </summary>
    Private m_sOutputWorkspace As String = String.Empty

    ''' <summary>
    ''' Base name offered for a new output, both in the save browser and when a unique name is
    ''' generated from the input.
    ''' </summary>
    Const m_sDefaultOutputFeatureClassName As String = "Bounding"

#Region "Form Initialization and Termination"
    Public Sub New(ByRef pApp As IApplication)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_pArcMap = pApp

        Dim pMxDoc As IMxDocument = CType(m_pArcMap.Document, IMxDocument)

        'assign the datasource
        Me.SurveyTypesBindingSource.DataSource = ProjectManager.surveyds

    End Sub
#End Region

    Private Sub ConcaveHullForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set tooltips
        Me.ttpTooltip.SetToolTip(cboPoints, My.Resources.ttpConcaveHullFormInPoints)
        Me.ttpTooltip.SetToolTip(Me.btnBrowsePoints, My.Resources.ttpConcaveHullFormBPBrowsePoints)
        Me.ttpTooltip.SetToolTip(Me.cboMethod, My.Resources.ttpConcaveHullFormBoundingMethod)
        Me.ttpTooltip.SetToolTip(Me.rdoAuto, My.Resources.ttpConcaveHullFormAuto)
        Me.ttpTooltip.SetToolTip(Me.rdoUser, My.Resources.ttpConcaveHullFormUser)
        Me.ttpTooltip.SetToolTip(Me.nbrDistance, My.Resources.ttpConcaveHullFormDistance)
        Me.ttpTooltip.SetToolTip(Me.txtOutput, My.Resources.ttpConcaveHullFormBPOutput)
        Me.ttpTooltip.SetToolTip(Me.btnBrowseOutput, My.Resources.ttpConcaveHullFormBPBrowseOutput)

        'Set Labels with units
        Me.lblUnits.Text = OBSARIA.GIS.ArcMap.ArcMap.GetArcMapDisplayUnitsAsString(m_pArcMap, True)

        'Fill the combobox with the available point layers
        OBSARIA.GIS.ArcMap.ArcMap.FillComboFromMap(Me.cboPoints, m_pArcMap, esriGeometryType.esriGeometryPoint, True, OBSARIA.GIS.ArcMap.ArcMap.eShapeFileStore.AddOnlyWithPoints)

        'Check for valid ArcInfo Licence
        If Not OBSARIA.GIS.ArcMap.ArcMap.ArcInfoIsAvailable Then
            ' Without the licence the form still opens and can be filled in, but the tool cannot
            ' be run.
            Me.btnOK.Enabled = False
            MsgBox("This tool requires an ArcInfo license.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Resources.idsApplicationLong)
        End If

    End Sub

    Private Sub btnBrowsePoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowsePoints.Click

        Dim sFilename As String = Nothing
        Dim sPath As String = Me.txtOutput.Text
        Dim savePath As String = Me.m_sOutputWorkspace

        Try

            ' Only point layers are offered; a cancelled browse returns an empty name and leaves
            ' the list untouched.
            sFilename = OBSARIA.GIS.Features.Features.BrowseOpenLayer("Select Point Cloud", savePath, sPath, esriGeometryType.esriGeometryPoint)

            If Not String.IsNullOrEmpty(sFilename) Then
                Dim ds As New GISDataSource(sFilename)
                ' Selecting the new entry raises cboPoints_SelectedIndexChanged, which may add the
                ' layer to the map and propose an output name.
                Dim index As Integer = Me.cboPoints.Items.Add(ds)
                Me.cboPoints.SelectedIndex = index
                Me.ttpTooltip.SetToolTip(Me.cboPoints, ds.FullPath)
            End If

        Catch ex As Exception
            'handle the exception 
            ex.Data.Add("Input Points", sFilename)
            HandleExceptionTool(ex, "Error browsing input points")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim pInputData As OBSARIA.GIS.GISDataSource = Nothing
        Dim sOutputPath As String = Nothing

        Try
            Cursor.Current = Cursors.WaitCursor

            'Validation
            'Check Input Points
            pInputData = CType(Me.cboPoints.SelectedItem, GISDataSource)

            ' The check is false when nothing is selected, because SelectedItem is Nothing, so
            ' that case falls to the Else branch.
            If TypeOf pInputData Is GISDataSource Then
                If Not pInputData.Exists Then
                    MsgBox("The selected input point feature class does not exist.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                    Me.cboPoints.Focus()
                    Return
                End If

                '   - need at least 3 points
                If OBSARIA.GIS.Features.Features.GetNumberOfFeatures(pInputData.FullPath) < 3 Then
                    ' At least three points are needed to enclose any area, so smaller inputs are
                    ' rejected before the hull is attempted.
                    MsgBox("The input point feature class must have at least 3 features.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                    Me.cboPoints.Focus()
                    Return
                End If
            Else
                MsgBox("Please select a point file to continue.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                Me.cboPoints.Focus()
                Return
            End If

            'Check Method selected
            If Me.cboMethod.SelectedItem Is Nothing Then
                MsgBox("Please select a method to continue.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                Me.cboMethod.Focus()
                Return
            End If

            'Check distance
            If Me.rdoUser.Checked AndAlso Convert.ToDouble(Me.nbrDistance.Value) < 0.1 Then
                ' Only checked in user mode; any value below 0.1, such as 0.05, is refused.
                MsgBox("Please select a distance greater than 0 to continue.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                Me.nbrDistance.Focus()
                Return
            End If

            'Check Placement
            If String.IsNullOrEmpty(Me.txtOutput.Text) OrElse String.IsNullOrEmpty(Me.m_sOutputWorkspace) Then
                MsgBox("Please select a new polygon output file.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                Me.txtOutput.Focus()
                Return
            Else
                'Make sure the filename has the right extension
                If Not OBSARIA.GIS.ArcMap.ArcMap.IsPathAFileGeodatabase(Me.m_sOutputWorkspace) Then
                    ' Outside a file geodatabase the output is a shapefile, so a name such as
                    ' Bounding becomes Bounding.shp, while names inside a geodatabase are kept as
                    ' typed.
                    If Not Me.txtOutput.Text.ToLower.EndsWith(".shp") Then
                        Me.txtOutput.Text = System.IO.Path.ChangeExtension(Me.txtOutput.Text, "shp")
                    End If
                End If

                ' A workspace of folder and a name of Bounding.shp give folder\Bounding.shp, the
                ' path used both for the existence check and for the hull output.
                sOutputPath = System.IO.Path.Combine(Me.m_sOutputWorkspace, Me.txtOutput.Text)
                'Check for existence of output feature class
                If System.IO.File.Exists(sOutputPath) = True Then
                    MsgBox("The output feature class already exists. Please choose a new, unique file name.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                    Me.txtOutput.Focus()
                    Return
                End If
            End If

            '*******************************
            'Execute Tool
            '*******************************
            Dim pConvexHull As New OBSARIA.GIS.ChangeDetection.ConcaveHull(pInputData.FullPath)

            ' In auto mode ConcaveHull picks its own distance; otherwise the value from
            ' nbrDistance, in the map display units, is passed on.
            If Me.rdoAuto.Checked Then
                pConvexHull.GenerateConcaveHull(sOutputPath)
            Else
                pConvexHull.GenerateConcaveHull(sOutputPath, Convert.ToDouble(Me.nbrDistance.Value))
            End If

            'Add output to display
            If My.MySettings.Default.AddOutputLayersToMap Then
                ' The layer is named after the output file without its extension, so Bounding.shp
                ' appears as Bounding.
                OBSARIA.GIS.ArcMap.ArcMap.AddToMap(m_pArcMap, sOutputPath, System.IO.Path.GetFileNameWithoutExtension(sOutputPath), OBSARIA.GIS.ArcMap.ArcMap.BasicGISTypes.Polygon, "", "", False)
            End If

            Cursor.Current = Cursors.Default

            MsgBox("Bounding polygon created successfully.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, My.Resources.idsApplicationLong)

            ' Setting DialogResult closes the dialog when it is shown modally; every validation
            ' failure above returns before this, which keeps the form open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            'handle the exception 
            Cursor.Current = Cursors.Default
            ' The input, output and distance values are attached to the exception so the error
            ' report shows what was being processed.
            ex.Data.Add("Input Points", pInputData.FullPath)
            ex.Data.Add("Output Path", sOutputPath)
            ex.Data.Add("Filter", Me.nbrDistance.Value.ToString())
            HandleExceptionTool(ex, "Error creating concave hull")
        End Try

    End Sub

    Private Sub btnBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseOutput.Click
        Dim sFilename As String
        Dim sDefault As String = ConcaveHullForm.m_sDefaultOutputFeatureClassName  'Any default is overridden if the user has already selected an input feature class
        Dim savePath As String

        ' A name already in the box is offered again, so browsing a second time starts from the
        ' last choice rather than the default.
        If Not String.IsNullOrEmpty(Me.txtOutput.Text) Then sDefault = Me.txtOutput.Text
        savePath = Me.m_sOutputWorkspace

        Try

            sFilename = OBSARIA.GIS.Features.Features.BrowseSaveLayer("Browse Bounding Polygon Output", savePath, sDefault, sDefault, esriGeometryType.esriGeometryPolygon)

            If Not String.IsNullOrEmpty(sFilename) Then
                Me.ttpTooltip.SetToolTip(Me.txtOutput, sFilename)
                ' The workspace is stored before the text changes, because txtOutput_TextChanged
                ' builds its tooltip from m_sOutputWorkspace and would otherwise show the old
                ' folder.
                Me.m_sOutputWorkspace = System.IO.Path.GetDirectoryName(sFilename)
                Me.txtOutput.Text = System.IO.Path.GetFileName(sFilename)
            End If

        Catch ex As Exception
            'handle the exception 
            HandleExceptionTool(ex, "Error browsing to output location")
        End Try
    End Sub

    Private Sub rdoUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUser.CheckedChanged
        ' Reads as Enabled = (rdoAuto.Checked = False): the distance box is usable only while auto
        ' mode is off. Checking either radio button changes rdoUser, so this handler runs for
        ' both.
        Me.nbrDistance.Enabled = Me.rdoAuto.Checked = False
    End Sub

    Private Sub cboPoints_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPoints.SelectedIndexChanged
        Dim pInputData As OBSARIA.GIS.GISDataSource
        Dim sOutput As String

        'Check Input Points
        pInputData = CType(Me.cboPoints.SelectedItem, GISDataSource)

        If TypeOf pInputData Is GISDataSource Then
            'set default path and filename 
            If My.MySettings.Default.AddInputLayersToMap Then
                OBSARIA.GIS.ArcMap.ArcMap.AddToMap(m_pArcMap, pInputData)
            End If

            If String.IsNullOrEmpty(Me.txtOutput.Text) Then
                ' A name is generated only when the box is empty, so an output the user already
                ' chose is never overwritten by changing the input.
                sOutput = OBSARIA.GIS.ShapeFile.ShapeFile.GetNewSafeNameFeatureClass(pInputData.FullPath, m_sDefaultOutputFeatureClassName, 0)
                If Not String.IsNullOrEmpty(sOutput) Then
                    ' The workspace is taken from the generated path, so the output defaults to
                    ' the same location as the input points.
                    Me.m_sOutputWorkspace = OBSARIA.GIS.Features.Features.GetWorkspacePath(sOutput)
                    Me.txtOutput.Text = System.IO.Path.GetFileName(sOutput)
                End If
            End If
        End If
    End Sub

    Private Sub txtOutput_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtOutput.TextChanged
        ' Also runs when the code sets the text, so the tooltip always shows the full output path.
        Me.ttpTooltip.SetToolTip(Me.txtOutput, System.IO.Path.Combine(m_sOutputWorkspace, Me.txtOutput.Text))
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help page address is the base help URL resource followed by the page resource for
        ' this tool.
        System.Diagnostics.Process.Start(My.Resources.HelpBaseURL & My.Resources.HelpConcaveHull)
    End Sub

End Class
