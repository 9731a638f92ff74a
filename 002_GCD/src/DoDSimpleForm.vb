' Lets the user set up one DoD record: it adds and saves a new DoDTable row on load, binds the
' name and the new and old DEM combo boxes to the DEMSurvey and DoDTable tables of
' ProjectManager.ds, and lists only the UncertaintyProperties rows whose DoDID matches that new
' row. The buttons act on the uncertainty row that is current in that filtered list. They can show
' it as a raster layer in the focus map, open its histogram form, open its Excel file, edit it in
' UncertaintyPropertiesForm, delete it, or add a new one. Load has to run first, because it sets
' DoDID, which the filter and every new uncertainty row depend on. Most changes are written to the
' project by ProjectManager.save at once rather than waiting for OK.
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports System.Data.DataRowView

Public Class DoDSimpleForm
    ''' <summary>
    ''' m_pApp is handed on to the child forms. pMap is the focus map as it was when the form was
    ''' built, and btnAddToMap adds layers to it.
    ''' </summary>
    Dim m_pApp As IApplication
    Dim pMap As IMap
    ''' <summary>
    ''' CurrentRow is the DoD row added on load, and DoDID is its key, which is reused for the
    ''' filter and for new uncertainty rows.
    ''' </summary>
    Dim CurrentRow As System.Data.DataRowView
    Dim DoDID As Integer

    Public Sub New(ByRef pApp As IApplication)
        ' This call is required by the designer.
        InitializeComponent()

        m_pApp = pApp
        Dim pMxDocument As IMxDocument = m_pApp.Document
        ' The focus map is read only once here, so a map the user activates later is not the one
        ' layers go to.
        pMap = pMxDocument.FocusMap
    End Sub

    Private Sub DoDSimpleForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ttpTooltip.SetToolTip(btnCancel, My.Resources.ttpCancel)
        ttpTooltip.SetToolTip(btnHelp, My.Resources.ttpHelp)
        ttpTooltip.SetToolTip(txtName, My.Resources.ttpDoDName)
        ttpTooltip.SetToolTip(cboNewDEM, My.Resources.ttpNewDEM)
        ttpTooltip.SetToolTip(cboOldDEM, My.Resources.ttpOldDEM)
        ttpTooltip.SetToolTip(cboMask, My.Resources.ttpDoDMask)

        ttpTooltip.SetToolTip(btnAdd, My.Resources.ttpAddUncertainty)
        ttpTooltip.SetToolTip(btnSettings, My.Resources.ttpSettingsUncertainty)
        ttpTooltip.SetToolTip(btnDelete, My.Resources.ttpDeleteUncertainty)
        ttpTooltip.SetToolTip(btnAddToMap, My.Resources.ttpMapUncertainty)
        ttpTooltip.SetToolTip(btnHistogram, My.Resources.ttpHistogramUncertainty)
        ttpTooltip.SetToolTip(btnExcel, My.Resources.ttpExcel)

        ' The two DEM combos use separate binding sources on the same table, so each keeps its own
        ' position and the two can show different surveys.
        NewDEMBinding.DataSource = ProjectManager.ds
        OldDEMBinding.DataSource = ProjectManager.ds
        NewDEMBinding.DataMember = "DEMSurvey"
        OldDEMBinding.DataMember = "DEMSurvey"

        DoDTableBindingSource.DataSource = ProjectManager.ds
        UncertaintyPropertiesBindingSource.DataSource = ProjectManager.ds

        DoDTableBindingSource.DataMember = "DoDTable"
        UncertaintyPropertiesBindingSource.DataMember = "UncertaintyProperties"


        ' The new DoD row is committed and saved as soon as the form loads, so its DoDID is fixed
        ' before any uncertainty row points at it. DoDID is read from the new row before EndEdit.
        ' The new row is made the current one (Mono's AddNew leaves the position where it was).
        CurrentRow = DoDTableBindingSource.AddNew
        DoDTableBindingSource.Position = DoDTableBindingSource.IndexOf(CurrentRow)
        DoDID = CurrentRow.Item("DoDID")
        DoDTableBindingSource.EndEdit()
        ProjectManager.save()

        ' For a DoDID of 7 the filter is "DoDID = 7", so the grid lists only this DoD's analyses.
        UncertaintyPropertiesBindingSource.Filter = "DoDID = " & DoDID
        If String.IsNullOrEmpty(txtName.Text) Then
            ' With DoDID 7 and an empty name box, the default name becomes "DoD7".
            txtName.Text = "DoD" & DoDID
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, showing its message. Nothing is
    ''' written in that case, and the form stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If cboNewDEM.SelectedItem Is Nothing Then
                MsgBox(My.Resources.errMissingNewDEM, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
            ElseIf cboOldDEM.SelectedItem Is Nothing Then
                MsgBox(My.Resources.ErrMissingOldDEM, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
            ElseIf String.IsNullOrEmpty(txtName.Text) Then
                MsgBox(My.Resources.ErrMissingName, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
            ElseIf cboNewDEM.Text = cboOldDEM.Text Then
                MsgBox(My.Resources.ErrSameDEM, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
            Else
                ' Bound values are written into the row before the commit so the row holds what
                ' the controls show.
                WriteBoundValues()
                DoDTableBindingSource.EndEdit()
                ProjectManager.save()
                Me.Close()
            End If
        Catch ex As Exception
            ' Any exception from writing, committing or saving lands here. A message that contains
            ' "name" anywhere is reported as a duplicate-name clash.
            If ex.Message.ToString.ToLower.Contains("name") Then
                MsgBox("The name must be unique.")
            Else
                MsgBox("An error occured while trying to save the DoD information, " & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim currentView As DataRowView = UncertaintyPropertiesBindingSource.Current
        If Not currentView Is Nothing Then
            ' Asks for confirmation. On Yes the row is removed and the project is saved at once,
            ' whether or not the user later clicks OK.
            Dim response As MsgBoxResult = MsgBox("Are you sure you want to remove the selected uncertainty analysis?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, My.Resources.idsApplicationLong)
            If response = MsgBoxResult.Yes AndAlso Not currentView Is Nothing Then
                UncertaintyPropertiesBindingSource.RemoveCurrent()
                ProjectManager.save()
            End If
        End If
    End Sub

    Private Sub btnAddToMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToMap.Click
        Dim currentView As DataRowView = UncertaintyPropertiesBindingSource.Current
        If Not currentView Is Nothing Then
            ' The row's LayerSource path is loaded as a new raster layer. An empty path adds
            ' nothing.
            Dim LayerSource As String = currentView.Item("LayerSource")
            Dim LayerSourceString As String = LayerSource

            If Not String.IsNullOrEmpty(LayerSourceString) Then
                Dim pNewRasterLayer As IRasterLayer = New RasterLayer
                pNewRasterLayer.CreateFromFilePath(LayerSourceString)
                pMap.AddLayer(pNewRasterLayer)
            End If
        End If
    End Sub

    Private Sub btnHistogram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistogram.Click
        Dim currentView As DataRowView = UncertaintyPropertiesBindingSource.Current
        If Not currentView Is Nothing Then
            Dim HistogramSource As String = currentView.Item("HistogramSource").ToString()
            Dim HistogramSourceString As String = HistogramSource

            If Not String.IsNullOrEmpty(HistogramSourceString) Then
                ' The histogram form is shown modeless and gets the file path, so several can stay
                ' open beside this form.
                Dim NewHistogramForm As New DoDHistogramForm(m_pApp, HistogramSourceString)
                NewHistogramForm.Show()
            End If
        End If
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Dim currentView As DataRowView = UncertaintyPropertiesBindingSource.Current
        If Not currentView Is Nothing Then
            Dim ExcelSource As String = currentView.Item("ExcelSource").ToString()
            Dim ExcelSourceString As String = ExcelSource

            If Not String.IsNullOrEmpty(ExcelSourceString) Then
                ' Process.Start hands the path to the shell, which opens it with whatever program
                ' is associated with the file type.
                System.Diagnostics.Process.Start(ExcelSourceString)
            End If
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' An analysis needs both surveys, so the same two DEM checks as OK run here. The name and
        ' same-DEM checks are left to OK.
        If cboNewDEM.SelectedItem Is Nothing Then
            MsgBox(My.Resources.errMissingNewDEM, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
            Exit Sub
        ElseIf cboOldDEM.SelectedItem Is Nothing Then
            MsgBox(My.Resources.ErrMissingOldDEM, MsgBoxStyle.Exclamation, My.Resources.idsApplicationLong)
            Exit Sub
        End If
        ' The analysis reads the DoD's surveys from its row, so the DoD edits are committed first.
        WriteBoundValues()
        DoDTableBindingSource.EndEdit()
        ' DoDID links the new row to this DoD; without it the filter would hide the row.
        ' The new row is the one AddNew returns (with the grid's selection, Current may stay on
        ' another row), and its own edit is ended.
        Dim newView As DataRowView = UncertaintyPropertiesBindingSource.AddNew
        newView.Item("DoDID") = DoDID
        ' The new row's UncertaintyID is read once DoDID is set, and it tells the properties
        ' dialog which row to edit.
        Dim UncertaintyID As Integer = newView.Item("UncertaintyID")

        newView.EndEdit()
        ProjectManager.save()

        Dim Response As DialogResult
        Using pUncertaintyPropertiesForm As New UncertaintyPropertiesForm(m_pApp, UncertaintyID)
            Response = pUncertaintyPropertiesForm.ShowDialog
        End Using
        ' Any result other than OK, including closing the dialog, deletes the row and saves again,
        ' so no empty analysis is left behind.
        If Response <> DialogResult.OK Then
            'Delete the just added row if the user clicks cancel
            newView.Delete()
            ProjectManager.save()
        End If

    End Sub

    ''' <summary>
    ''' Writes the name and DEM choices to the DoD row, all before the controls are refreshed from
    ''' it (Mono's EndEdit does not pull them from the controls).
    ''' </summary>
    Private Sub WriteBoundValues()
        ' Change notifications are switched off while each binding writes. Otherwise a refresh
        ' after the first write could reset the controls not yet written from the row.
        DoDTableBindingSource.RaiseListChangedEvents = False
        For Each c As Control In New Control() {txtName, cboNewDEM, cboOldDEM}
            For Each b As Binding In c.DataBindings
                b.WriteValue()
            Next
        Next
        DoDTableBindingSource.RaiseListChangedEvents = True
    End Sub

    ''' <summary>
    ''' Opens the same dialog for the selected existing row. The row is kept whatever the dialog
    ''' returns, since no delete follows here.
    ''' </summary>
    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Dim currentView As DataRowView = UncertaintyPropertiesBindingSource.Current
        If Not currentView Is Nothing Then
            Dim UncertaintyID As Integer = currentView.Item("UncertaintyID")
            Using pUncertaintyPropertiesForm As New UncertaintyPropertiesForm(m_pApp, UncertaintyID)
                pUncertaintyPropertiesForm.ShowDialog()
            End Using
        End If
    End Sub
End Class
