<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DoDSimpleForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DoDSimpleForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.DoDTableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBrowseMask = New System.Windows.Forms.Button()
        Me.cboMask = New System.Windows.Forms.ComboBox()
        Me.cboOldDEM = New System.Windows.Forms.ComboBox()
        Me.OldDEMBinding = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboNewDEM = New System.Windows.Forms.ComboBox()
        Me.NewDEMBinding = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAddToMap = New System.Windows.Forms.Button()
        Me.btnHistogram = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.UncertaintyPropertiesDataGridView = New System.Windows.Forms.DataGridView()
        Me.UncertaintyPropertiesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ttpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OldProjectDS = New GCD.ProjectDS()
        Me.UncertaintyIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProcessDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DoDIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewSurveyErrorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OldSurveyErrorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ElevationThesholdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PropagatedThresholdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProbabilityThresholdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BaysianDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FilterDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PercentLessDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PercentGreaterDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LayerSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HistogramSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExcelSourceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeNoneDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TypeElevationDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TypePropagationDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TypeProbabilityDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.DoDTableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.OldDEMBinding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NewDEMBinding, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UncertaintyPropertiesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UncertaintyPropertiesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OldProjectDS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DoDTableBindingSource, "Name", True))
        Me.txtName.Location = New System.Drawing.Point(56, 15)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(375, 20)
        Me.txtName.TabIndex = 0
        '
        'DoDTableBindingSource
        '
        Me.DoDTableBindingSource.DataMember = "DoDTable"
        Me.DoDTableBindingSource.DataSource = Me.OldProjectDS
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnBrowseMask)
        Me.GroupBox1.Controls.Add(Me.cboMask)
        Me.GroupBox1.Controls.Add(Me.cboOldDEM)
        Me.GroupBox1.Controls.Add(Me.cboNewDEM)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 51)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(460, 130)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DEMs"
        '
        'btnBrowseMask
        '
        Me.btnBrowseMask.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseMask.Enabled = False
        Me.btnBrowseMask.Image = CType(resources.GetObject("btnBrowseMask.Image"), System.Drawing.Image)
        Me.btnBrowseMask.Location = New System.Drawing.Point(425, 87)
        Me.btnBrowseMask.Name = "btnBrowseMask"
        Me.btnBrowseMask.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowseMask.TabIndex = 3
        Me.btnBrowseMask.UseVisualStyleBackColor = True
        '
        'cboMask
        '
        Me.cboMask.Enabled = False
        Me.cboMask.FormattingEnabled = True
        Me.cboMask.Location = New System.Drawing.Point(76, 89)
        Me.cboMask.Name = "cboMask"
        Me.cboMask.Size = New System.Drawing.Size(343, 21)
        Me.cboMask.TabIndex = 2
        '
        'cboOldDEM
        '
        Me.cboOldDEM.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DoDTableBindingSource, "OldSurveyName", True))
        Me.cboOldDEM.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.DoDTableBindingSource, "OldSurveyName", True))
        Me.cboOldDEM.DataSource = Me.OldDEMBinding
        Me.cboOldDEM.DisplayMember = "Name"
        Me.cboOldDEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOldDEM.FormattingEnabled = True
        Me.cboOldDEM.Location = New System.Drawing.Point(76, 57)
        Me.cboOldDEM.Name = "cboOldDEM"
        Me.cboOldDEM.Size = New System.Drawing.Size(343, 21)
        Me.cboOldDEM.TabIndex = 1
        Me.cboOldDEM.ValueMember = "Name"
        '
        'cboNewDEM
        '
        Me.cboNewDEM.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DoDTableBindingSource, "NewSurveyName", True))
        Me.cboNewDEM.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.DoDTableBindingSource, "NewSurveyName", True))
        Me.cboNewDEM.DataSource = Me.NewDEMBinding
        Me.cboNewDEM.DisplayMember = "Name"
        Me.cboNewDEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNewDEM.FormattingEnabled = True
        Me.cboNewDEM.Location = New System.Drawing.Point(76, 26)
        Me.cboNewDEM.Name = "cboNewDEM"
        Me.cboNewDEM.Size = New System.Drawing.Size(343, 21)
        Me.cboNewDEM.TabIndex = 0
        Me.cboNewDEM.ValueMember = "Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Mask:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Old DEM:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "New DEM:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAddToMap)
        Me.GroupBox2.Controls.Add(Me.btnHistogram)
        Me.GroupBox2.Controls.Add(Me.btnExcel)
        Me.GroupBox2.Controls.Add(Me.UncertaintyPropertiesDataGridView)
        Me.GroupBox2.Controls.Add(Me.btnDelete)
        Me.GroupBox2.Controls.Add(Me.btnSettings)
        Me.GroupBox2.Controls.Add(Me.btnAdd)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 196)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(457, 324)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Uncertainty Processes"
        '
        'btnAddToMap
        '
        Me.btnAddToMap.Image = My.Resources.Resources.AddToMap
        Me.btnAddToMap.Location = New System.Drawing.Point(342, 19)
        Me.btnAddToMap.Name = "btnAddToMap"
        Me.btnAddToMap.Size = New System.Drawing.Size(29, 23)
        Me.btnAddToMap.TabIndex = 3
        Me.btnAddToMap.UseVisualStyleBackColor = True
        '
        'btnHistogram
        '
        Me.btnHistogram.Image = My.Resources.Resources.Histogram
        Me.btnHistogram.Location = New System.Drawing.Point(377, 19)
        Me.btnHistogram.Name = "btnHistogram"
        Me.btnHistogram.Size = New System.Drawing.Size(29, 23)
        Me.btnHistogram.TabIndex = 4
        Me.btnHistogram.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.Image = My.Resources.Resources.Excel
        Me.btnExcel.Location = New System.Drawing.Point(412, 19)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(29, 23)
        Me.btnExcel.TabIndex = 5
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'UncertaintyPropertiesDataGridView
        '
        Me.UncertaintyPropertiesDataGridView.AllowUserToAddRows = False
        Me.UncertaintyPropertiesDataGridView.AutoGenerateColumns = False
        Me.UncertaintyPropertiesDataGridView.BackgroundColor = System.Drawing.SystemColors.Control
        Me.UncertaintyPropertiesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UncertaintyPropertiesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UncertaintyIDDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.ProcessDataGridViewTextBoxColumn, Me.DoDIDDataGridViewTextBoxColumn, Me.NewSurveyErrorDataGridViewTextBoxColumn, Me.OldSurveyErrorDataGridViewTextBoxColumn, Me.ElevationThesholdDataGridViewTextBoxColumn, Me.PropagatedThresholdDataGridViewTextBoxColumn, Me.ProbabilityThresholdDataGridViewTextBoxColumn, Me.BaysianDataGridViewCheckBoxColumn, Me.FilterDataGridViewTextBoxColumn, Me.PercentLessDataGridViewTextBoxColumn, Me.PercentGreaterDataGridViewTextBoxColumn, Me.LayerSourceDataGridViewTextBoxColumn, Me.HistogramSourceDataGridViewTextBoxColumn, Me.ExcelSourceDataGridViewTextBoxColumn, Me.TypeNoneDataGridViewCheckBoxColumn, Me.TypeElevationDataGridViewCheckBoxColumn, Me.TypePropagationDataGridViewCheckBoxColumn, Me.TypeProbabilityDataGridViewCheckBoxColumn})
        Me.UncertaintyPropertiesDataGridView.DataSource = Me.UncertaintyPropertiesBindingSource
        Me.UncertaintyPropertiesDataGridView.Location = New System.Drawing.Point(15, 48)
        Me.UncertaintyPropertiesDataGridView.Name = "UncertaintyPropertiesDataGridView"
        Me.UncertaintyPropertiesDataGridView.RowHeadersVisible = False
        Me.UncertaintyPropertiesDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.UncertaintyPropertiesDataGridView.Size = New System.Drawing.Size(426, 263)
        Me.UncertaintyPropertiesDataGridView.TabIndex = 6
        '
        'UncertaintyPropertiesBindingSource
        '
        Me.UncertaintyPropertiesBindingSource.DataMember = "UncertaintyProperties"
        Me.UncertaintyPropertiesBindingSource.DataSource = Me.OldProjectDS
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.Location = New System.Drawing.Point(85, 19)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(29, 23)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Image = My.Resources.Resources.Settings
        Me.btnSettings.Location = New System.Drawing.Point(50, 19)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(29, 23)
        Me.btnSettings.TabIndex = 1
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Image = My.Resources.Resources.Add
        Me.btnAdd.Location = New System.Drawing.Point(15, 19)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(29, 23)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(17, 528)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 1
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(316, 528)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(397, 528)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'OldProjectDS
        '
        Me.OldProjectDS.DataSetName = "ProjectDS"
        Me.OldProjectDS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UncertaintyIDDataGridViewTextBoxColumn
        '
        Me.UncertaintyIDDataGridViewTextBoxColumn.DataPropertyName = "UncertaintyID"
        Me.UncertaintyIDDataGridViewTextBoxColumn.HeaderText = "UncertaintyID"
        Me.UncertaintyIDDataGridViewTextBoxColumn.Name = "UncertaintyIDDataGridViewTextBoxColumn"
        Me.UncertaintyIDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        '
        'ProcessDataGridViewTextBoxColumn
        '
        Me.ProcessDataGridViewTextBoxColumn.DataPropertyName = "Process"
        Me.ProcessDataGridViewTextBoxColumn.HeaderText = "Process"
        Me.ProcessDataGridViewTextBoxColumn.Name = "ProcessDataGridViewTextBoxColumn"
        '
        'DoDIDDataGridViewTextBoxColumn
        '
        Me.DoDIDDataGridViewTextBoxColumn.DataPropertyName = "DoDID"
        Me.DoDIDDataGridViewTextBoxColumn.HeaderText = "DoDID"
        Me.DoDIDDataGridViewTextBoxColumn.Name = "DoDIDDataGridViewTextBoxColumn"
        '
        'NewSurveyErrorDataGridViewTextBoxColumn
        '
        Me.NewSurveyErrorDataGridViewTextBoxColumn.DataPropertyName = "NewSurveyError"
        Me.NewSurveyErrorDataGridViewTextBoxColumn.HeaderText = "NewSurveyError"
        Me.NewSurveyErrorDataGridViewTextBoxColumn.Name = "NewSurveyErrorDataGridViewTextBoxColumn"
        '
        'OldSurveyErrorDataGridViewTextBoxColumn
        '
        Me.OldSurveyErrorDataGridViewTextBoxColumn.DataPropertyName = "OldSurveyError"
        Me.OldSurveyErrorDataGridViewTextBoxColumn.HeaderText = "OldSurveyError"
        Me.OldSurveyErrorDataGridViewTextBoxColumn.Name = "OldSurveyErrorDataGridViewTextBoxColumn"
        '
        'ElevationThesholdDataGridViewTextBoxColumn
        '
        Me.ElevationThesholdDataGridViewTextBoxColumn.DataPropertyName = "ElevationTheshold"
        Me.ElevationThesholdDataGridViewTextBoxColumn.HeaderText = "ElevationTheshold"
        Me.ElevationThesholdDataGridViewTextBoxColumn.Name = "ElevationThesholdDataGridViewTextBoxColumn"
        '
        'PropagatedThresholdDataGridViewTextBoxColumn
        '
        Me.PropagatedThresholdDataGridViewTextBoxColumn.DataPropertyName = "PropagatedThreshold"
        Me.PropagatedThresholdDataGridViewTextBoxColumn.HeaderText = "PropagatedThreshold"
        Me.PropagatedThresholdDataGridViewTextBoxColumn.Name = "PropagatedThresholdDataGridViewTextBoxColumn"
        '
        'ProbabilityThresholdDataGridViewTextBoxColumn
        '
        Me.ProbabilityThresholdDataGridViewTextBoxColumn.DataPropertyName = "ProbabilityThreshold"
        Me.ProbabilityThresholdDataGridViewTextBoxColumn.HeaderText = "ProbabilityThreshold"
        Me.ProbabilityThresholdDataGridViewTextBoxColumn.Name = "ProbabilityThresholdDataGridViewTextBoxColumn"
        '
        'BaysianDataGridViewCheckBoxColumn
        '
        Me.BaysianDataGridViewCheckBoxColumn.DataPropertyName = "Baysian"
        Me.BaysianDataGridViewCheckBoxColumn.HeaderText = "Baysian"
        Me.BaysianDataGridViewCheckBoxColumn.Name = "BaysianDataGridViewCheckBoxColumn"
        '
        'FilterDataGridViewTextBoxColumn
        '
        Me.FilterDataGridViewTextBoxColumn.DataPropertyName = "Filter"
        Me.FilterDataGridViewTextBoxColumn.HeaderText = "Filter"
        Me.FilterDataGridViewTextBoxColumn.Name = "FilterDataGridViewTextBoxColumn"
        '
        'PercentLessDataGridViewTextBoxColumn
        '
        Me.PercentLessDataGridViewTextBoxColumn.DataPropertyName = "PercentLess"
        Me.PercentLessDataGridViewTextBoxColumn.HeaderText = "PercentLess"
        Me.PercentLessDataGridViewTextBoxColumn.Name = "PercentLessDataGridViewTextBoxColumn"
        '
        'PercentGreaterDataGridViewTextBoxColumn
        '
        Me.PercentGreaterDataGridViewTextBoxColumn.DataPropertyName = "PercentGreater"
        Me.PercentGreaterDataGridViewTextBoxColumn.HeaderText = "PercentGreater"
        Me.PercentGreaterDataGridViewTextBoxColumn.Name = "PercentGreaterDataGridViewTextBoxColumn"
        '
        'LayerSourceDataGridViewTextBoxColumn
        '
        Me.LayerSourceDataGridViewTextBoxColumn.DataPropertyName = "LayerSource"
        Me.LayerSourceDataGridViewTextBoxColumn.HeaderText = "LayerSource"
        Me.LayerSourceDataGridViewTextBoxColumn.Name = "LayerSourceDataGridViewTextBoxColumn"
        '
        'HistogramSourceDataGridViewTextBoxColumn
        '
        Me.HistogramSourceDataGridViewTextBoxColumn.DataPropertyName = "HistogramSource"
        Me.HistogramSourceDataGridViewTextBoxColumn.HeaderText = "HistogramSource"
        Me.HistogramSourceDataGridViewTextBoxColumn.Name = "HistogramSourceDataGridViewTextBoxColumn"
        '
        'ExcelSourceDataGridViewTextBoxColumn
        '
        Me.ExcelSourceDataGridViewTextBoxColumn.DataPropertyName = "ExcelSource"
        Me.ExcelSourceDataGridViewTextBoxColumn.HeaderText = "ExcelSource"
        Me.ExcelSourceDataGridViewTextBoxColumn.Name = "ExcelSourceDataGridViewTextBoxColumn"
        '
        'TypeNoneDataGridViewCheckBoxColumn
        '
        Me.TypeNoneDataGridViewCheckBoxColumn.DataPropertyName = "TypeNone"
        Me.TypeNoneDataGridViewCheckBoxColumn.HeaderText = "TypeNone"
        Me.TypeNoneDataGridViewCheckBoxColumn.Name = "TypeNoneDataGridViewCheckBoxColumn"
        '
        'TypeElevationDataGridViewCheckBoxColumn
        '
        Me.TypeElevationDataGridViewCheckBoxColumn.DataPropertyName = "TypeElevation"
        Me.TypeElevationDataGridViewCheckBoxColumn.HeaderText = "TypeElevation"
        Me.TypeElevationDataGridViewCheckBoxColumn.Name = "TypeElevationDataGridViewCheckBoxColumn"
        '
        'TypePropagationDataGridViewCheckBoxColumn
        '
        Me.TypePropagationDataGridViewCheckBoxColumn.DataPropertyName = "TypePropagation"
        Me.TypePropagationDataGridViewCheckBoxColumn.HeaderText = "TypePropagation"
        Me.TypePropagationDataGridViewCheckBoxColumn.Name = "TypePropagationDataGridViewCheckBoxColumn"
        '
        'TypeProbabilityDataGridViewCheckBoxColumn
        '
        Me.TypeProbabilityDataGridViewCheckBoxColumn.DataPropertyName = "TypeProbability"
        Me.TypeProbabilityDataGridViewCheckBoxColumn.HeaderText = "TypeProbability"
        Me.TypeProbabilityDataGridViewCheckBoxColumn.Name = "TypeProbabilityDataGridViewCheckBoxColumn"
        '
        'DoDSimpleForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(486, 562)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DoDSimpleForm"
        Me.Text = "DEM of Difference"
        CType(Me.DoDTableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.OldDEMBinding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NewDEMBinding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.UncertaintyPropertiesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UncertaintyPropertiesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OldProjectDS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowseMask As System.Windows.Forms.Button
    Friend WithEvents cboMask As System.Windows.Forms.ComboBox
    Friend WithEvents cboOldDEM As System.Windows.Forms.ComboBox
    Friend WithEvents cboNewDEM As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ttpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents NewDEMBinding As System.Windows.Forms.BindingSource
    Friend WithEvents OldDEMBinding As System.Windows.Forms.BindingSource
    Friend WithEvents DoDTableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UncertaintyPropertiesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents UncertaintyPropertiesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnAddToMap As System.Windows.Forms.Button
    Friend WithEvents btnHistogram As System.Windows.Forms.Button
    Friend WithEvents btnExcel As System.Windows.Forms.Button
    Friend WithEvents OldProjectDS As GCD.ProjectDS
    Friend WithEvents UncertaintyIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProcessDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DoDIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NewSurveyErrorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OldSurveyErrorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ElevationThesholdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PropagatedThresholdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProbabilityThresholdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BaysianDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FilterDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PercentLessDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PercentGreaterDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LayerSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HistogramSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExcelSourceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeNoneDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TypeElevationDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TypePropagationDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TypeProbabilityDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn

End Class
