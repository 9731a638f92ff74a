<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoadDoDForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoadDoDForm))
        Me.DesignProjectDS = New GCD.ProjectDS()
        Me.UncertaintyPropertiesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UncertaintyPropertiesDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Threshold = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetChange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalChange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnDeleteSurvey = New System.Windows.Forms.Button()
        CType(Me.DesignProjectDS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UncertaintyPropertiesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UncertaintyPropertiesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DesignProjectDS
        '
        Me.DesignProjectDS.DataSetName = "ProjectDS"
        Me.DesignProjectDS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UncertaintyPropertiesBindingSource
        '
        Me.UncertaintyPropertiesBindingSource.DataMember = "UncertaintyProperties"
        Me.UncertaintyPropertiesBindingSource.DataSource = Me.DesignProjectDS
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
        Me.UncertaintyPropertiesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.Type, Me.Threshold, Me.NetChange, Me.TotalChange, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.UncertaintyPropertiesDataGridView.DataSource = Me.UncertaintyPropertiesBindingSource
        Me.UncertaintyPropertiesDataGridView.Location = New System.Drawing.Point(12, 45)
        Me.UncertaintyPropertiesDataGridView.Name = "UncertaintyPropertiesDataGridView"
        Me.UncertaintyPropertiesDataGridView.ReadOnly = True
        Me.UncertaintyPropertiesDataGridView.RowHeadersVisible = False
        Me.UncertaintyPropertiesDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.UncertaintyPropertiesDataGridView.Size = New System.Drawing.Size(613, 207)
        Me.UncertaintyPropertiesDataGridView.TabIndex = 1
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Name"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Type
        '
        Me.Type.DataPropertyName = "Type"
        Me.Type.HeaderText = "Type"
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        '
        'Threshold
        '
        Me.Threshold.DataPropertyName = "Threshold"
        Me.Threshold.HeaderText = "Threshold"
        Me.Threshold.Name = "Threshold"
        Me.Threshold.ReadOnly = True
        '
        'NetChange
        '
        Me.NetChange.DataPropertyName = "NetChange"
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.NetChange.DefaultCellStyle = DataGridViewCellStyle1
        Me.NetChange.HeaderText = "Net Change"
        Me.NetChange.Name = "NetChange"
        Me.NetChange.ReadOnly = True
        '
        'TotalChange
        '
        Me.TotalChange.DataPropertyName = "TotalChange"
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.TotalChange.DefaultCellStyle = DataGridViewCellStyle2
        Me.TotalChange.HeaderText = "Total Change"
        Me.TotalChange.Name = "TotalChange"
        Me.TotalChange.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "OldSurvey"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Old Survey"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "NewSurvey"
        Me.DataGridViewTextBoxColumn16.HeaderText = "New Survey"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "NewSurveyError"
        Me.DataGridViewTextBoxColumn5.HeaderText = "New Survey Error"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "OldSurveyError"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Old Survey Error"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(552, 258)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(471, 258)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnDeleteSurvey
        '
        Me.btnDeleteSurvey.Image = CType(resources.GetObject("btnDeleteSurvey.Image"), System.Drawing.Image)
        Me.btnDeleteSurvey.Location = New System.Drawing.Point(12, 12)
        Me.btnDeleteSurvey.Name = "btnDeleteSurvey"
        Me.btnDeleteSurvey.Size = New System.Drawing.Size(29, 23)
        Me.btnDeleteSurvey.TabIndex = 6
        Me.btnDeleteSurvey.UseVisualStyleBackColor = True
        '
        'LoadDoDForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(637, 293)
        Me.Controls.Add(Me.btnDeleteSurvey)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.UncertaintyPropertiesDataGridView)
        Me.MinimumSize = New System.Drawing.Size(184, 205)
        Me.Name = "LoadDoDForm"
        Me.ShowIcon = False
        Me.Text = "Load Change Detection"
        CType(Me.DesignProjectDS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UncertaintyPropertiesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UncertaintyPropertiesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DesignProjectDS As GCD.ProjectDS
    Friend WithEvents UncertaintyPropertiesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UncertaintyPropertiesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSurvey As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents Type As DataGridViewTextBoxColumn
    Friend WithEvents Threshold As DataGridViewTextBoxColumn
    Friend WithEvents NetChange As DataGridViewTextBoxColumn
    Friend WithEvents TotalChange As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
End Class
