' Lets the user edit one UncertaintyProperties row of the shared project dataset and then run the
' uncertainty analysis on it. The constructor keeps the ArcMap application, its focus map and the
' row's ID. Load disables most option controls, fills the row's empty non-text columns, and binds
' the controls to ProjectManager.ds filtered to that ID. OK pushes every control's value into the
' row, saves the project, then calls UncertaintyAnalysisClass.Process. The dialog closes with OK
' only when both steps finish without an exception.
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.esriSystem
Imports System.Data

Public Class UncertaintyPropertiesForm

    Private m_pArcMap As ESRI.ArcGIS.Framework.IApplication
    Private pMap As ESRI.ArcGIS.Carto.IMap
    ''' <summary>
    ''' Key of the edited row. Load uses it both to look the row up and to build the binding filter.
    ''' </summary>
    Private m_UncertaintyID As Integer

    ''' <summary>
    ''' Load reads m_UncertaintyID, so it must be set here before the form is shown.
    ''' </summary>
    Public Sub New(ByRef pApp As ESRI.ArcGIS.Framework.IApplication, ByVal nUncertaintyID As Integer)

        InitializeComponent()
        m_pArcMap = pApp
        Dim pMxDoc As ESRI.ArcGIS.ArcMapUI.IMxDocument
        pMxDoc = m_pArcMap.Document
        pMap = pMxDoc.FocusMap
        m_UncertaintyID = nUncertaintyID

    End Sub

    Private Sub UncertaintyPropertiesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Initialize the form
        rdoNone.Checked = True
        ' Only rdoNone and rdoSimple stay usable. The rdoSimple handler is the one place in this
        ' form that enables a control again (nbrElevation).
        nbrElevation.Enabled = False
        rdoProbability.Enabled = False
        rdoPropogated.Enabled = False
        chkBayesian.Enabled = False
        cboFilter.Enabled = False
        nbrProbability.Enabled = False
        nbrGreater.Enabled = False
        nbrLess.Enabled = False
        cboNewDEM.Enabled = False
        cboOldDEM.Enabled = False
        txtPropagated.Enabled = False
        btnAddSpatialFilter.Enabled = False
        btnLoadProbabilityGrid.Enabled = False
        btnLoadSpatialFilter.Enabled = False

        'set tooltips
        ttpTooltip.SetToolTip(btnCancel, My.Resources.ttpCancel)
        ttpTooltip.SetToolTip(txtName, My.Resources.ttpUncertaintyName)
        ttpTooltip.SetToolTip(cboNewDEM, My.Resources.ttpNewError)
        ttpTooltip.SetToolTip(cboOldDEM, My.Resources.ttpOldError)
        ttpTooltip.SetToolTip(rdoNone, My.Resources.ttpNoUncertainty)
        ttpTooltip.SetToolTip(rdoSimple, My.Resources.ttpSimple)
        ttpTooltip.SetToolTip(rdoPropogated, My.Resources.ttpPropogated)
        ttpTooltip.SetToolTip(rdoProbability, My.Resources.ttpProbability)
        ttpTooltip.SetToolTip(nbrElevation, My.Resources.ttpElevationThresh)
        ttpTooltip.SetToolTip(txtPropagated, My.Resources.ttpPropagatedThresh)
        ttpTooltip.SetToolTip(nbrProbability, My.Resources.ttpProbabilityThresh)
        ttpTooltip.SetToolTip(chkBayesian, My.Resources.ttpBayesian)
        ttpTooltip.SetToolTip(cboFilter, My.Resources.ttpFilter)
        ttpTooltip.SetToolTip(nbrLess, My.Resources.ttpErrorName)
        ttpTooltip.SetToolTip(nbrGreater, My.Resources.ttpErrorGrid)

        ' Mono's bindings cannot show DBNull in a check box, radio button or number box, so the
        ' row's empty flags and numbers start as False and 0.
        Dim row As ProjectDS.UncertaintyPropertiesRow = ProjectManager.ds.UncertaintyProperties.FindByUncertaintyID(m_UncertaintyID)
        ' The ID must exist in the table. FindByUncertaintyID gives Nothing otherwise, and the
        ' loop cannot run on it.
        For Each col As DataColumn In row.Table.Columns
            ' A null Boolean column becomes False, and any other null non-string column becomes 0,
            ' converted by the DataRow to the column's type. For example, a null Double becomes
            ' 0.0. Null strings are left null.
            If row.IsNull(col) AndAlso col.DataType IsNot GetType(String) Then row(col) = If(col.DataType Is GetType(Boolean), CObj(False), 0)
        Next

        'bind the controls to the databuffer
        UncertaintyPropertiesBindingSource.DataSource = ProjectManager.ds
        ErrorBindingOne.DataSource = ProjectManager.ds
        ErrorBindingTwo.DataSource = ProjectManager.ds

        ' For ID 5 the filter reads "<ID column name>=5", which leaves a single row visible.
        UncertaintyPropertiesBindingSource.DataMember = "UncertaintyProperties"
        ' Filter for the current uncertainty
        UncertaintyPropertiesBindingSource.Filter = ProjectManager.ds.UncertaintyProperties.UncertaintyIDColumn.ColumnName & "=" & CStr(m_UncertaintyID)

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim Save As Boolean = False
        ' bSaved records whether ProjectManager.save finished. The Catch uses it to tell save
        ' errors from processing errors.
        Dim bSaved As Boolean = False
        Try
            'dont proceed if name is empty
            If String.IsNullOrEmpty(txtName.Text) Then
                MsgBox("The name cannot be empty", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                Exit Sub
            End If
            ' Because of the Load filter, Current is the edited row.
            Dim pdrv As System.Data.DataRowView = Me.UncertaintyPropertiesBindingSource.Current
            Dim nID As Integer = pdrv(ProjectManager.ds.UncertaintyProperties.UncertaintyIDColumn.ColumnName)

            ' Save to the project (the controls' values are written to the row first, all before
            ' the controls are refreshed from it: Mono's EndEdit does not pull them)
            Me.UncertaintyPropertiesBindingSource.RaiseListChangedEvents = False
            For Each c As Control In New Control() {txtName, cboNewDEM, cboOldDEM, rdoNone, rdoSimple, rdoPropogated, rdoProbability, nbrElevation, _
                                                    txtPropagated, nbrProbability, chkBayesian, cboFilter, nbrLess, nbrGreater}
                For Each b As Binding In c.DataBindings
                    b.WriteValue()
                Next
            Next
            ' Events are turned back on before EndEdit so that committing the row refreshes the
            ' bound controls.
            Me.UncertaintyPropertiesBindingSource.RaiseListChangedEvents = True
            Me.UncertaintyPropertiesBindingSource.EndEdit()
            ' Saving comes before Process, so a failed save means the analysis never runs.
            ProjectManager.save()
            bSaved = True

            ' Process the uncertainty analysis
            Dim pUncertainty As New UncertaintyAnalysisClass
            ' The ID is read from the bound row rather than from m_UncertaintyID.
            pUncertainty.Process(nID)
            Save = True

        Catch ex As Exception
            ' An exception from the save whose message contains "name", in any case, gets the
            ' uniqueness warning; errors from Process are shown as they are.
            If Not bSaved AndAlso ex.Message.ToString.ToLower.Contains("name") Then
                MsgBox("The name must be unique.")
            Else
                MsgBox("An error occured while trying to save the information, " & vbNewLine & ex.Message)
            End If

        End Try

        ' On any error the form stays open with the user's entries, so they can correct them and
        ' press OK again.
        If Save = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub rdoSimple_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSimple.CheckedChanged

        ' Unchecking happens when another radio button is chosen, which disables nbrElevation
        ' again.
        If rdoSimple.Checked = True Then
            nbrElevation.Enabled = True
        Else
            nbrElevation.Enabled = False
        End If


    End Sub
End Class
