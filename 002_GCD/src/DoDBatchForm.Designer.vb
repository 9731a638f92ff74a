<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DoDBatchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DoDBatchForm))
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnBrowseFile = New System.Windows.Forms.Button()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UncertaintyPropertiesDataGridView = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNewSurvey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOldSurvey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colThreshold = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNewSurveyError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOldSurveyError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBaysian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWindowSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPercentLess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPercentGreater = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BatchChangeDetectionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsBatchChangeDetection = New GCD.BatchChangeDetectionDS()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProgress = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtStatus = New System.Windows.Forms.Label()
        CType(Me.UncertaintyPropertiesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BatchChangeDetectionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsBatchChangeDetection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(12, 334)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnRun
        '
        Me.btnRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRun.Location = New System.Drawing.Point(482, 335)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(75, 23)
        Me.btnRun.TabIndex = 6
        Me.btnRun.Text = "Run"
        Me.btnRun.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(563, 335)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnBrowseFile
        '
        Me.btnBrowseFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseFile.Image = CType(resources.GetObject("btnBrowseFile.Image"), System.Drawing.Image)
        Me.btnBrowseFile.Location = New System.Drawing.Point(609, 14)
        Me.btnBrowseFile.Name = "btnBrowseFile"
        Me.btnBrowseFile.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowseFile.TabIndex = 10
        Me.btnBrowseFile.UseVisualStyleBackColor = True
        '
        'txtFolder
        '
        Me.txtFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFolder.Location = New System.Drawing.Point(72, 14)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.ReadOnly = True
        Me.txtFolder.Size = New System.Drawing.Size(531, 20)
        Me.txtFolder.TabIndex = 9
        Me.txtFolder.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "File source:"
        '
        'UncertaintyPropertiesDataGridView
        '
        Me.UncertaintyPropertiesDataGridView.AllowUserToAddRows = False
        Me.UncertaintyPropertiesDataGridView.AllowUserToDeleteRows = False
        Me.UncertaintyPropertiesDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UncertaintyPropertiesDataGridView.AutoGenerateColumns = False
        Me.UncertaintyPropertiesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UncertaintyPropertiesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colType, Me.colNewSurvey, Me.colOldSurvey, Me.colThreshold, Me.colNewSurveyError, Me.colOldSurveyError, Me.colBaysian, Me.colWindowSize, Me.colPercentLess, Me.colPercentGreater})
        Me.UncertaintyPropertiesDataGridView.DataSource = Me.BatchChangeDetectionBindingSource
        Me.UncertaintyPropertiesDataGridView.Location = New System.Drawing.Point(12, 42)
        Me.UncertaintyPropertiesDataGridView.Name = "UncertaintyPropertiesDataGridView"
        Me.UncertaintyPropertiesDataGridView.ReadOnly = True
        Me.UncertaintyPropertiesDataGridView.Size = New System.Drawing.Size(626, 232)
        Me.UncertaintyPropertiesDataGridView.TabIndex = 11
        '
        'colName
        '
        Me.colName.DataPropertyName = "Name"
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'colType
        '
        Me.colType.DataPropertyName = "Type"
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        '
        'colNewSurvey
        '
        Me.colNewSurvey.DataPropertyName = "NewSurvey"
        Me.colNewSurvey.HeaderText = "NewSurvey"
        Me.colNewSurvey.Name = "colNewSurvey"
        Me.colNewSurvey.ReadOnly = True
        '
        'colOldSurvey
        '
        Me.colOldSurvey.DataPropertyName = "OldSurvey"
        Me.colOldSurvey.HeaderText = "OldSurvey"
        Me.colOldSurvey.Name = "colOldSurvey"
        Me.colOldSurvey.ReadOnly = True
        '
        'colThreshold
        '
        Me.colThreshold.DataPropertyName = "Threshold"
        Me.colThreshold.HeaderText = "Threshold"
        Me.colThreshold.Name = "colThreshold"
        Me.colThreshold.ReadOnly = True
        '
        'colNewSurveyError
        '
        Me.colNewSurveyError.DataPropertyName = "NewSurveyError"
        Me.colNewSurveyError.HeaderText = "NewSurveyError"
        Me.colNewSurveyError.Name = "colNewSurveyError"
        Me.colNewSurveyError.ReadOnly = True
        '
        'colOldSurveyError
        '
        Me.colOldSurveyError.DataPropertyName = "OldSurveyError"
        Me.colOldSurveyError.HeaderText = "OldSurveyError"
        Me.colOldSurveyError.Name = "colOldSurveyError"
        Me.colOldSurveyError.ReadOnly = True
        '
        'colBaysian
        '
        Me.colBaysian.DataPropertyName = "Baysian"
        Me.colBaysian.HeaderText = "Baysian"
        Me.colBaysian.Name = "colBaysian"
        Me.colBaysian.ReadOnly = True
        Me.colBaysian.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colBaysian.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colWindowSize
        '
        Me.colWindowSize.DataPropertyName = "WindowSize"
        Me.colWindowSize.HeaderText = "WindowSize"
        Me.colWindowSize.Name = "colWindowSize"
        Me.colWindowSize.ReadOnly = True
        '
        'colPercentLess
        '
        Me.colPercentLess.DataPropertyName = "PercentLess"
        Me.colPercentLess.HeaderText = "PercentLess"
        Me.colPercentLess.Name = "colPercentLess"
        Me.colPercentLess.ReadOnly = True
        '
        'colPercentGreater
        '
        Me.colPercentGreater.DataPropertyName = "PercentGreater"
        Me.colPercentGreater.HeaderText = "PercentGreater"
        Me.colPercentGreater.Name = "colPercentGreater"
        Me.colPercentGreater.ReadOnly = True
        '
        'BatchChangeDetectionBindingSource
        '
        Me.BatchChangeDetectionBindingSource.DataMember = "BatchChangeDetection"
        Me.BatchChangeDetectionBindingSource.DataSource = Me.dsBatchChangeDetection
        '
        'dsBatchChangeDetection
        '
        Me.dsBatchChangeDetection.DataSetName = "BatchChangeDetectionDS"
        Me.dsBatchChangeDetection.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(69, 281)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(526, 23)
        Me.ProgressBar1.TabIndex = 12
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 286)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Progress:"
        '
        'txtProgress
        '
        Me.txtProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProgress.AutoSize = True
        Me.txtProgress.Location = New System.Drawing.Point(614, 286)
        Me.txtProgress.Name = "txtProgress"
        Me.txtProgress.Size = New System.Drawing.Size(21, 13)
        Me.txtProgress.TabIndex = 14
        Me.txtProgress.Text = "0%"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 311)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Status:"
        '
        'txtStatus
        '
        Me.txtStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStatus.AutoSize = True
        Me.txtStatus.Location = New System.Drawing.Point(69, 311)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(0, 13)
        Me.txtStatus.TabIndex = 16
        '
        'DoDBatchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(650, 369)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtProgress)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.UncertaintyPropertiesDataGridView)
        Me.Controls.Add(Me.btnBrowseFile)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.btnHelp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(336, 303)
        Me.Name = "DoDBatchForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Batch Change Detection"
        CType(Me.UncertaintyPropertiesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BatchChangeDetectionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsBatchChangeDetection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnBrowseFile As System.Windows.Forms.Button
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dsBatchChangeDetection As GCD.BatchChangeDetectionDS
    Friend WithEvents BatchChangeDetectionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UncertaintyPropertiesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNewSurvey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOldSurvey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colThreshold As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNewSurveyError As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOldSurveyError As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBaysian As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWindowSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPercentLess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPercentGreater As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProgress As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.Label
End Class
