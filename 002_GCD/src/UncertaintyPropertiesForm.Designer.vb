<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UncertaintyPropertiesForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UncertaintyPropertiesForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.UncertaintyPropertiesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboNewDEM = New System.Windows.Forms.ComboBox
        Me.ErrorBindingOne = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboOldDEM = New System.Windows.Forms.ComboBox
        Me.ErrorBindingTwo = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nbrGreater = New System.Windows.Forms.NumericUpDown
        Me.nbrLess = New System.Windows.Forms.NumericUpDown
        Me.cboFilter = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkBayesian = New System.Windows.Forms.CheckBox
        Me.btnHlp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.rdoNone = New System.Windows.Forms.RadioButton
        Me.rdoSimple = New System.Windows.Forms.RadioButton
        Me.rdoPropogated = New System.Windows.Forms.RadioButton
        Me.rdoProbability = New System.Windows.Forms.RadioButton
        Me.nbrProbability = New System.Windows.Forms.NumericUpDown
        Me.nbrElevation = New System.Windows.Forms.NumericUpDown
        Me.ttpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPropagated = New System.Windows.Forms.TextBox
        Me.btnHistogram = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnAddSpatialFilter = New System.Windows.Forms.Button
        Me.btnLoadSpatialFilter = New System.Windows.Forms.Button
        Me.btnLoadProbabilityGrid = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.OldProjectDS = New GCD.ProjectDS
        CType(Me.UncertaintyPropertiesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorBindingOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorBindingTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nbrGreater, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nbrLess, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nbrProbability, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nbrElevation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.OldProjectDS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UncertaintyPropertiesBindingSource, "Name", True))
        Me.txtName.Location = New System.Drawing.Point(56, 20)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(398, 20)
        Me.txtName.TabIndex = 0
        '
        'UncertaintyPropertiesBindingSource
        '
        Me.UncertaintyPropertiesBindingSource.DataMember = "UncertaintyProperties"
        Me.UncertaintyPropertiesBindingSource.DataSource = Me.OldProjectDS
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "New DEM error:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Old DEM error:"
        '
        'cboNewDEM
        '
        Me.cboNewDEM.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UncertaintyPropertiesBindingSource, "NewSurveyError", True))
        Me.cboNewDEM.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.UncertaintyPropertiesBindingSource, "NewSurveyError", True))
        Me.cboNewDEM.FormattingEnabled = True
        Me.cboNewDEM.Location = New System.Drawing.Point(94, 23)
        Me.cboNewDEM.Name = "cboNewDEM"
        Me.cboNewDEM.Size = New System.Drawing.Size(330, 21)
        Me.cboNewDEM.TabIndex = 1
        '
        'cboOldDEM
        '
        Me.cboOldDEM.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UncertaintyPropertiesBindingSource, "OldSurveyError", True))
        Me.cboOldDEM.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.UncertaintyPropertiesBindingSource, "OldSurveyError", True))
        Me.cboOldDEM.FormattingEnabled = True
        Me.cboOldDEM.Location = New System.Drawing.Point(94, 56)
        Me.cboOldDEM.Name = "cboOldDEM"
        Me.cboOldDEM.Size = New System.Drawing.Size(330, 21)
        Me.cboOldDEM.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(279, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "%, then probability is 1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(279, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "%, then probability is 0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(35, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(171, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "B) If percent of cells is greater than"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "A) If percent of cells is less than"
        '
        'nbrGreater
        '
        Me.nbrGreater.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.UncertaintyPropertiesBindingSource, "PercentGreater", True))
        Me.nbrGreater.Location = New System.Drawing.Point(218, 111)
        Me.nbrGreater.Name = "nbrGreater"
        Me.nbrGreater.Size = New System.Drawing.Size(55, 20)
        Me.nbrGreater.TabIndex = 5
        '
        'nbrLess
        '
        Me.nbrLess.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.UncertaintyPropertiesBindingSource, "PercentLess", True))
        Me.nbrLess.Location = New System.Drawing.Point(218, 79)
        Me.nbrLess.Name = "nbrLess"
        Me.nbrLess.Size = New System.Drawing.Size(55, 20)
        Me.nbrLess.TabIndex = 4
        '
        'cboFilter
        '
        Me.cboFilter.FormattingEnabled = True
        Me.cboFilter.Location = New System.Drawing.Point(73, 46)
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Size = New System.Drawing.Size(113, 21)
        Me.cboFilter.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Filter:"
        '
        'chkBayesian
        '
        Me.chkBayesian.AutoSize = True
        Me.chkBayesian.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.UncertaintyPropertiesBindingSource, "Baysian", True))
        Me.chkBayesian.Location = New System.Drawing.Point(17, 20)
        Me.chkBayesian.Name = "chkBayesian"
        Me.chkBayesian.Size = New System.Drawing.Size(113, 17)
        Me.chkBayesian.TabIndex = 1
        Me.chkBayesian.Text = "Bayesian updating"
        Me.chkBayesian.UseVisualStyleBackColor = True
        '
        'btnHlp
        '
        Me.btnHlp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHlp.Location = New System.Drawing.Point(14, 473)
        Me.btnHlp.Name = "btnHlp"
        Me.btnHlp.Size = New System.Drawing.Size(75, 23)
        Me.btnHlp.TabIndex = 3
        Me.btnHlp.Text = "Help"
        Me.btnHlp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(392, 473)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(311, 473)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'rdoNone
        '
        Me.rdoNone.AutoSize = True
        Me.rdoNone.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.UncertaintyPropertiesBindingSource, "TypeNone", True))
        Me.rdoNone.Location = New System.Drawing.Point(21, 30)
        Me.rdoNone.Name = "rdoNone"
        Me.rdoNone.Size = New System.Drawing.Size(134, 17)
        Me.rdoNone.TabIndex = 11
        Me.rdoNone.Text = "No uncertainty analysis"
        Me.rdoNone.UseVisualStyleBackColor = True
        '
        'rdoSimple
        '
        Me.rdoSimple.AutoSize = True
        Me.rdoSimple.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.UncertaintyPropertiesBindingSource, "TypeElevation", True))
        Me.rdoSimple.Location = New System.Drawing.Point(21, 66)
        Me.rdoSimple.Name = "rdoSimple"
        Me.rdoSimple.Size = New System.Drawing.Size(183, 17)
        Me.rdoSimple.TabIndex = 12
        Me.rdoSimple.Text = "Simple minimum level of detection"
        Me.rdoSimple.UseVisualStyleBackColor = True
        '
        'rdoPropogated
        '
        Me.rdoPropogated.AutoSize = True
        Me.rdoPropogated.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.UncertaintyPropertiesBindingSource, "TypePropagation", True))
        Me.rdoPropogated.Location = New System.Drawing.Point(21, 103)
        Me.rdoPropogated.Name = "rdoPropogated"
        Me.rdoPropogated.Size = New System.Drawing.Size(109, 17)
        Me.rdoPropogated.TabIndex = 13
        Me.rdoPropogated.Text = "Propagated errors"
        Me.rdoPropogated.UseVisualStyleBackColor = True
        '
        'rdoProbability
        '
        Me.rdoProbability.AutoSize = True
        Me.rdoProbability.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.UncertaintyPropertiesBindingSource, "TypeProbability", True))
        Me.rdoProbability.Location = New System.Drawing.Point(21, 139)
        Me.rdoProbability.Name = "rdoProbability"
        Me.rdoProbability.Size = New System.Drawing.Size(73, 17)
        Me.rdoProbability.TabIndex = 14
        Me.rdoProbability.Text = "Probability"
        Me.rdoProbability.UseVisualStyleBackColor = True
        '
        'nbrProbability
        '
        Me.nbrProbability.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.UncertaintyPropertiesBindingSource, "ProbabilityThreshold", True))
        Me.nbrProbability.DecimalPlaces = 2
        Me.nbrProbability.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nbrProbability.Location = New System.Drawing.Point(224, 139)
        Me.nbrProbability.Name = "nbrProbability"
        Me.nbrProbability.Size = New System.Drawing.Size(55, 20)
        Me.nbrProbability.TabIndex = 17
        '
        'nbrElevation
        '
        Me.nbrElevation.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.UncertaintyPropertiesBindingSource, "ElevationTheshold", True))
        Me.nbrElevation.DecimalPlaces = 2
        Me.nbrElevation.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nbrElevation.Location = New System.Drawing.Point(224, 66)
        Me.nbrElevation.Name = "nbrElevation"
        Me.nbrElevation.Size = New System.Drawing.Size(55, 20)
        Me.nbrElevation.TabIndex = 15
        '
        'txtPropagated
        '
        Me.txtPropagated.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UncertaintyPropertiesBindingSource, "PropagatedThreshold", True))
        Me.txtPropagated.Location = New System.Drawing.Point(224, 102)
        Me.txtPropagated.Name = "txtPropagated"
        Me.txtPropagated.Size = New System.Drawing.Size(55, 20)
        Me.txtPropagated.TabIndex = 18
        '
        'btnHistogram
        '
        Me.btnHistogram.Image = My.Resources.Resources.Histogram
        Me.btnHistogram.Location = New System.Drawing.Point(297, 102)
        Me.btnHistogram.Name = "btnHistogram"
        Me.btnHistogram.Size = New System.Drawing.Size(29, 23)
        Me.btnHistogram.TabIndex = 19
        Me.btnHistogram.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.Image = My.Resources.Resources.AddToMap
        Me.btnPreview.Location = New System.Drawing.Point(297, 136)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(29, 23)
        Me.btnPreview.TabIndex = 20
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnAddSpatialFilter
        '
        Me.btnAddSpatialFilter.Image = My.Resources.Resources.Add
        Me.btnAddSpatialFilter.Location = New System.Drawing.Point(218, 44)
        Me.btnAddSpatialFilter.Name = "btnAddSpatialFilter"
        Me.btnAddSpatialFilter.Size = New System.Drawing.Size(29, 23)
        Me.btnAddSpatialFilter.TabIndex = 21
        Me.btnAddSpatialFilter.UseVisualStyleBackColor = True
        '
        'btnLoadSpatialFilter
        '
        Me.btnLoadSpatialFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadSpatialFilter.Image = CType(resources.GetObject("btnLoadSpatialFilter.Image"), System.Drawing.Image)
        Me.btnLoadSpatialFilter.Location = New System.Drawing.Point(253, 44)
        Me.btnLoadSpatialFilter.Name = "btnLoadSpatialFilter"
        Me.btnLoadSpatialFilter.Size = New System.Drawing.Size(29, 23)
        Me.btnLoadSpatialFilter.TabIndex = 22
        Me.btnLoadSpatialFilter.UseVisualStyleBackColor = True
        '
        'btnLoadProbabilityGrid
        '
        Me.btnLoadProbabilityGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadProbabilityGrid.Image = CType(resources.GetObject("btnLoadProbabilityGrid.Image"), System.Drawing.Image)
        Me.btnLoadProbabilityGrid.Location = New System.Drawing.Point(288, 44)
        Me.btnLoadProbabilityGrid.Name = "btnLoadProbabilityGrid"
        Me.btnLoadProbabilityGrid.Size = New System.Drawing.Size(29, 23)
        Me.btnLoadProbabilityGrid.TabIndex = 23
        Me.btnLoadProbabilityGrid.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.rdoNone)
        Me.GroupBox1.Controls.Add(Me.rdoSimple)
        Me.GroupBox1.Controls.Add(Me.rdoPropogated)
        Me.GroupBox1.Controls.Add(Me.rdoProbability)
        Me.GroupBox1.Controls.Add(Me.nbrElevation)
        Me.GroupBox1.Controls.Add(Me.txtPropagated)
        Me.GroupBox1.Controls.Add(Me.nbrProbability)
        Me.GroupBox1.Controls.Add(Me.btnHistogram)
        Me.GroupBox1.Controls.Add(Me.btnPreview)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(447, 305)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Uncertainty Analysis"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkBayesian)
        Me.Panel1.Controls.Add(Me.cboFilter)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnLoadProbabilityGrid)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btnLoadSpatialFilter)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.btnAddSpatialFilter)
        Me.Panel1.Controls.Add(Me.nbrLess)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.nbrGreater)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(41, 165)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(398, 137)
        Me.Panel1.TabIndex = 26
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cboNewDEM)
        Me.GroupBox2.Controls.Add(Me.cboOldDEM)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 366)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(447, 95)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Error Grids"
        '
        'OldProjectDS
        '
        Me.OldProjectDS.DataSetName = "ProjectDS"
        Me.OldProjectDS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UncertaintyPropertiesForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(479, 500)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHlp)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UncertaintyPropertiesForm"
        Me.Text = "Uncertainty Analysis Properties"
        CType(Me.UncertaintyPropertiesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorBindingOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorBindingTwo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nbrGreater, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nbrLess, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nbrProbability, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nbrElevation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.OldProjectDS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboNewDEM As System.Windows.Forms.ComboBox
    Friend WithEvents cboOldDEM As System.Windows.Forms.ComboBox
    Friend WithEvents cboFilter As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkBayesian As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nbrGreater As System.Windows.Forms.NumericUpDown
    Friend WithEvents nbrLess As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnHlp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents UncertaintyPropertiesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ErrorBindingOne As System.Windows.Forms.BindingSource
    Friend WithEvents ErrorBindingTwo As System.Windows.Forms.BindingSource
    Friend WithEvents rdoNone As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSimple As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPropogated As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProbability As System.Windows.Forms.RadioButton
    Friend WithEvents nbrProbability As System.Windows.Forms.NumericUpDown
    Friend WithEvents nbrElevation As System.Windows.Forms.NumericUpDown
    Friend WithEvents ttpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents txtPropagated As System.Windows.Forms.TextBox
    Friend WithEvents btnHistogram As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnAddSpatialFilter As System.Windows.Forms.Button
    Friend WithEvents btnLoadSpatialFilter As System.Windows.Forms.Button
    Friend WithEvents btnLoadProbabilityGrid As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OldProjectDS As GCD.ProjectDS
End Class
