' Runs a dialog where the user picks a primary and a secondary input raster and an output path for
' each, checks those choices, then passes the four paths to
' ConcurrencyManager.CreateConcurrentAndOrthogonalRasters. The browse handlers fill the two input
' combo boxes with GISDataSource items and the two output text boxes with file paths. btnOK_Click
' later reads back exactly those items and texts. The ArcMap application captured in the
' constructor is used afterwards to add both outputs to the map when the setting asks for it.
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Framework
Imports System.IO
Imports ESRI.ArcGIS.Carto
Imports OSGeo.GDAL
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry

Public Class ConcurrencyForm

    ''' <summary>
    ''' Application handle kept for the end of btnOK_Click, where it supplies the project name and
    ''' receives the added output layers.
    ''' </summary>
    Private m_pArcMap As ESRI.ArcGIS.Framework.IApplication
    Private m_pMap As IMap

    Private Const m_ConcurrentRasterRasterFileEnding As String = "_C"

    ''' <summary>
    ''' Expects an application whose document is an ArcMap document, because the constructor casts
    ''' it to IMxDocument straight away.
    ''' </summary>
    Public Sub New(ByRef pApp As IApplication)
        InitializeComponent()
        m_pArcMap = pApp
        ' CType on a COM interface throws if the document does not implement IMxDocument, so the
        ' form cannot be built outside ArcMap.
        m_pMap = CType(m_pArcMap.Document, IMxDocument).FocusMap
    End Sub

    ''' <summary>
    ''' These input tooltips are only starting text; each browse handler replaces its combo's
    ''' tooltip with the full path of the chosen raster.
    ''' </summary>
    Private Sub ConcurrencyForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ttpTooltip.SetToolTip(Me.cboInput1, My.Resources.ttpPrimIntxt)
        ttpTooltip.SetToolTip(Me.cboInput2, My.Resources.ttpSectIntxt)
        ttpTooltip.SetToolTip(Me.txtPrimaryOutput, My.Resources.ttpPrimtxt)
        ttpTooltip.SetToolTip(Me.txtSecondaryOutput, My.Resources.ttpSectxt)
        ttpTooltip.SetToolTip(Me.btnPrimaryOutput, My.Resources.ttpConcaveHullFormBPBrowseOutput)
        ttpTooltip.SetToolTip(Me.btnSecondaryOutput, My.Resources.ttpConcaveHullFormBPBrowseOutput)
        ttpTooltip.SetToolTip(Me.btnBrowsePrimary, My.Resources.ttpBrowseFile)
        ttpTooltip.SetToolTip(Me.btnBrowseSecondary, My.Resources.ttpBrowseFile)
    End Sub

    ''' <summary>
    ''' A cancelled browse returns an empty string and leaves the combo untouched; otherwise the
    ''' file is reselected if already listed, or added and selected.
    ''' </summary>
    Private Sub btnBrowsePrimary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowsePrimary.Click
        Try
            Dim sFile As String = OBSARIA.GIS.Raster.Raster.BrowseOpenRaster("Select Input Raster DEM", Nothing, Nothing)

            If Not String.IsNullOrEmpty(sFile) Then
                Dim cName As New OBSARIA.GIS.GISDataSource(sFile)
                'check if cname Is In the combobox
                Dim itemfound As Integer = -1
                ' Items are typed Object, so FullPath is late-bound here and every item must
                ' expose it. The comparison ignores case, so "C:\Dem.tif" and "c:\dem.TIF" count
                ' as the same entry and are not added twice.
                For i As Integer = 0 To cboInput1.Items.Count - 1
                    If String.Compare(cName.FullPath, cboInput1.Items(i).FullPath, True) = 0 Then
                        itemfound = i
                        Exit For
                    End If
                Next

                If itemfound >= 0 Then
                    cboInput1.SelectedIndex = itemfound
                Else
                    ' Items.Add returns the new item's index, which is then used to select it.
                    Dim idx As Integer = cboInput1.Items.Add(cName)
                    cboInput1.SelectedIndex = idx
                End If
                ttpTooltip.SetToolTip(Me.cboInput1, cName.FullPath)

                'skip to primary output textbox
                Me.txtPrimaryOutput.Focus()
            End If
        Catch ex As Exception
            MsgBox("Error browsing layer: " & ex.Message, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the primary browse, applied to cboInput2 and then focusing the secondary
    ''' output box.
    ''' </summary>
    Private Sub btnBrowseSecondary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseSecondary.Click
        Try
            Dim sFile As String = OBSARIA.GIS.Raster.Raster.BrowseOpenRaster("Select Input Raster DEM", Nothing, Nothing)

            If Not String.IsNullOrEmpty(sFile) Then
                Dim cName As New OBSARIA.GIS.GISDataSource(sFile)
                'check if cname Is In the combobox
                Dim itemfound As Integer = -1
                For i As Integer = 0 To cboInput2.Items.Count - 1
                    If String.Compare(cName.FullPath, cboInput2.Items(i).FullPath, True) = 0 Then
                        itemfound = i
                        Exit For
                    End If
                Next

                If itemfound >= 0 Then
                    cboInput2.SelectedIndex = itemfound
                Else
                    Dim idx As Integer = cboInput2.Items.Add(cName)
                    cboInput2.SelectedIndex = idx
                End If
                ttpTooltip.SetToolTip(Me.cboInput2, cName.FullPath)


                'skip to secondary output textbox
                Me.txtSecondaryOutput.Focus()
            End If
        Catch ex As Exception
            MsgBox("Error browsing layer: " & ex.Message, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
        End Try
    End Sub

    ''' <summary>
    ''' Only fills the text box; the user may also type a path, and btnOK_Click checks just that the
    ''' text is non-empty.
    ''' </summary>
    Private Sub btnPrimaryOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrimaryOutput.Click
        Try
            Dim sFile As String = OBSARIA.GIS.Raster.Raster.BrowseSaveRaster("Browse Output Raster")

            If Not String.IsNullOrEmpty(sFile) Then
                Me.txtPrimaryOutput.Text = sFile
            End If
        Catch ex As Exception
            MsgBox("Error: " + ex.Message, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
        End Try
    End Sub

    Private Sub btnSecondaryOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecondaryOutput.Click
        Try
            Dim sFile As String = OBSARIA.GIS.Raster.Raster.BrowseSaveRaster("Browse Output Raster")

            If Not String.IsNullOrEmpty(sFile) Then
                Me.txtSecondaryOutput.Text = sFile
            End If
        Catch ex As Exception
            MsgBox("Error: " + ex.Message, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' SelectedItem is Nothing when nothing is chosen. TypeOf Nothing Is ... yields False,
            ' so that case also reaches the message.
            Dim primraster As OBSARIA.GIS.GISDataSource = cboInput1.SelectedItem
            ' OrElse stops evaluation before Exists is called on a Nothing item.
            If (Not TypeOf (primraster) Is OBSARIA.GIS.GISDataSource) OrElse Not primraster.Exists() Then
                MsgBox("Please select a primary raster to continue.", MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
                Exit Sub
            Else
                If String.IsNullOrEmpty(Me.txtPrimaryOutput.Text) Then
                    MsgBox("Please select a primary raster output file location to continue.", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                    Exit Sub
                End If
            End If

            Dim secraster As OBSARIA.GIS.GISDataSource = cboInput2.SelectedItem
            If (Not TypeOf (secraster) Is OBSARIA.GIS.GISDataSource) OrElse Not secraster.Exists() Then
                MsgBox("Please select a secondary raster to continue.", MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
                Exit Sub
            Else
                If String.IsNullOrEmpty(Me.txtSecondaryOutput.Text) Then
                    MsgBox("Please select a secondary raster output file location to continue.", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                    Exit Sub
                End If
            End If

            ' Both outputs must differ, compared ignoring case, since one process writes both
            ' rasters.
            If (String.Compare(Me.txtPrimaryOutput.Text, Me.txtSecondaryOutput.Text, True) = 0) Then
                MsgBox("Please select different locations for the two output rasters.", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                Exit Sub
            End If

            ' The wait cursor is reset on both the success path and in the Catch block.
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

            ' Inputs are passed as the full paths of the selected data sources, and outputs as the
            ' raw text box contents.
            ConcurrencyManager.CreateConcurrentAndOrthogonalRasters(primraster.FullPath, secraster.FullPath, Me.txtPrimaryOutput.Text, Me.txtSecondaryOutput.Text)

            If My.Settings.AddOutputLayersToMap Then
                ' Each layer is named after its output file name without extension, so
                ' "D:\out\prim_C.tif" shows as "prim_C".
                OBSARIA.GIS.ArcMap.ArcMap.AddToMap(m_pArcMap, HelperFunctions.GetCurrentProjectName(m_pArcMap), OBSARIA.GIS.ArcMap.ArcMap.GCDRasterType.Generic, Me.txtPrimaryOutput.Text, System.IO.Path.GetFileNameWithoutExtension(Me.txtPrimaryOutput.Text), [String].Empty, False, "")
                OBSARIA.GIS.ArcMap.ArcMap.AddToMap(m_pArcMap, HelperFunctions.GetCurrentProjectName(m_pArcMap), OBSARIA.GIS.ArcMap.ArcMap.GCDRasterType.Generic, Me.txtSecondaryOutput.Text, System.IO.Path.GetFileNameWithoutExtension(Me.txtSecondaryOutput.Text), [String].Empty, False, "")
            End If

            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            MsgBox("Concurrent grids created successfully.", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
            ' Setting DialogResult closes the form when it is shown modally; this happens only
            ' after creation and any map additions succeed.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            ' Any failure, including one raised during raster creation, is handed to
            ' HandleExceptionTool, and the dialog stays open without a result.
            HelperFunctions.HandleExceptionTool(ex, "")
        End Try
    End Sub

End Class
