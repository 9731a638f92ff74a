<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BudgetForm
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BudgetForm))
        Me.ttpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.txtMask = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnBrowseMask = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboIdentify = New System.Windows.Forms.ComboBox()
        Me.cboDoD = New System.Windows.Forms.ComboBox()
        Me.UncertaintyPropertiesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DesignProjectDS = New GCD.ProjectDS()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkLegend = New System.Windows.Forms.CheckBox()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.ZedGraphPieChart = New ZedGraph.ZedGraphControl()
        Me.rdoVolume = New System.Windows.Forms.RadioButton()
        Me.rdoArea = New System.Windows.Forms.RadioButton()
        Me.ZedGraphHistogram = New ZedGraph.ZedGraphControl()
        Me.grdDetails = New System.Windows.Forms.DataGridView()
        Me.Attribute = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Raw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Thresholded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboStatistics = New System.Windows.Forms.ComboBox()
        Me.lblStatistics = New System.Windows.Forms.Label()
        Me.cboMaskValues = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnResults = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnExcelResults = New System.Windows.Forms.Button()
        CType(Me.UncertaintyPropertiesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DesignProjectDS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(12, 707)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(556, 707)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(492, 100)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(121, 23)
        Me.btnCalculate.TabIndex = 17
        Me.btnCalculate.Text = "Calculate and Save"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'txtMask
        '
        Me.txtMask.Location = New System.Drawing.Point(150, 46)
        Me.txtMask.Name = "txtMask"
        Me.txtMask.ReadOnly = True
        Me.txtMask.Size = New System.Drawing.Size(428, 20)
        Me.txtMask.TabIndex = 13
        Me.txtMask.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Polygon segregation mask:"
        '
        'btnBrowseMask
        '
        Me.btnBrowseMask.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseMask.Image = My.Resources.Resources.BrowseFolder
        Me.btnBrowseMask.Location = New System.Drawing.Point(584, 43)
        Me.btnBrowseMask.Name = "btnBrowseMask"
        Me.btnBrowseMask.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowseMask.TabIndex = 14
        Me.btnBrowseMask.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(167, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Identifier field for mask categories:"
        '
        'cboIdentify
        '
        Me.cboIdentify.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIdentify.FormattingEnabled = True
        Me.cboIdentify.Location = New System.Drawing.Point(203, 72)
        Me.cboIdentify.Name = "cboIdentify"
        Me.cboIdentify.Size = New System.Drawing.Size(180, 21)
        Me.cboIdentify.TabIndex = 16
        '
        'cboDoD
        '
        Me.cboDoD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDoD.DataSource = Me.UncertaintyPropertiesBindingSource
        Me.cboDoD.DisplayMember = "Name"
        Me.cboDoD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDoD.FormattingEnabled = True
        Me.cboDoD.Location = New System.Drawing.Point(150, 19)
        Me.cboDoD.Name = "cboDoD"
        Me.cboDoD.Size = New System.Drawing.Size(428, 21)
        Me.cboDoD.TabIndex = 8
        '
        'UncertaintyPropertiesBindingSource
        '
        Me.UncertaintyPropertiesBindingSource.DataMember = "UncertaintyProperties"
        Me.UncertaintyPropertiesBindingSource.DataSource = Me.DesignProjectDS
        '
        'DesignProjectDS
        '
        Me.DesignProjectDS.DataSetName = "ProjectDS"
        Me.DesignProjectDS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "DoD to segregate:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnCalculate)
        Me.GroupBox1.Controls.Add(Me.cboDoD)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.btnBrowseMask)
        Me.GroupBox1.Controls.Add(Me.cboIdentify)
        Me.GroupBox1.Controls.Add(Me.txtMask)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(619, 129)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Inputs"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtName)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.chkLegend)
        Me.GroupBox2.Controls.Add(Me.SplitContainer3)
        Me.GroupBox2.Controls.Add(Me.cboStatistics)
        Me.GroupBox2.Controls.Add(Me.lblStatistics)
        Me.GroupBox2.Controls.Add(Me.cboMaskValues)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 147)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(619, 554)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Interactive Budget Segregation Results Viewer"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(101, 22)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(512, 20)
        Me.txtName.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Analysis name:"
        '
        'chkLegend
        '
        Me.chkLegend.AutoSize = True
        Me.chkLegend.Location = New System.Drawing.Point(300, 52)
        Me.chkLegend.Name = "chkLegend"
        Me.chkLegend.Size = New System.Drawing.Size(62, 17)
        Me.chkLegend.TabIndex = 4
        Me.chkLegend.Text = "Legend"
        Me.chkLegend.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer3.Location = New System.Drawing.Point(18, 78)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.grdDetails)
        Me.SplitContainer3.Size = New System.Drawing.Size(595, 466)
        Me.SplitContainer3.SplitterDistance = 331
        Me.SplitContainer3.TabIndex = 25
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.ZedGraphPieChart)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.rdoVolume)
        Me.SplitContainer4.Panel2.Controls.Add(Me.rdoArea)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ZedGraphHistogram)
        Me.SplitContainer4.Size = New System.Drawing.Size(331, 463)
        Me.SplitContainer4.SplitterDistance = 205
        Me.SplitContainer4.TabIndex = 0
        '
        'ZedGraphPieChart
        '
        Me.ZedGraphPieChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ZedGraphPieChart.Location = New System.Drawing.Point(3, 3)
        Me.ZedGraphPieChart.Name = "ZedGraphPieChart"
        Me.ZedGraphPieChart.ScrollGrace = 0.0R
        Me.ZedGraphPieChart.ScrollMaxX = 0.0R
        Me.ZedGraphPieChart.ScrollMaxY = 0.0R
        Me.ZedGraphPieChart.ScrollMaxY2 = 0.0R
        Me.ZedGraphPieChart.ScrollMinX = 0.0R
        Me.ZedGraphPieChart.ScrollMinY = 0.0R
        Me.ZedGraphPieChart.ScrollMinY2 = 0.0R
        Me.ZedGraphPieChart.Size = New System.Drawing.Size(325, 199)
        Me.ZedGraphPieChart.TabIndex = 0
        '
        'rdoVolume
        '
        Me.rdoVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoVolume.AutoSize = True
        Me.rdoVolume.Checked = True
        Me.rdoVolume.Location = New System.Drawing.Point(3, 234)
        Me.rdoVolume.Name = "rdoVolume"
        Me.rdoVolume.Size = New System.Drawing.Size(60, 17)
        Me.rdoVolume.TabIndex = 6
        Me.rdoVolume.TabStop = True
        Me.rdoVolume.Text = "Volume"
        Me.rdoVolume.UseVisualStyleBackColor = True
        '
        'rdoArea
        '
        Me.rdoArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoArea.AutoSize = True
        Me.rdoArea.Location = New System.Drawing.Point(69, 234)
        Me.rdoArea.Name = "rdoArea"
        Me.rdoArea.Size = New System.Drawing.Size(47, 17)
        Me.rdoArea.TabIndex = 5
        Me.rdoArea.Text = "Area"
        Me.rdoArea.UseVisualStyleBackColor = True
        '
        'ZedGraphHistogram
        '
        Me.ZedGraphHistogram.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ZedGraphHistogram.Location = New System.Drawing.Point(3, 3)
        Me.ZedGraphHistogram.Name = "ZedGraphHistogram"
        Me.ZedGraphHistogram.ScrollGrace = 0.0R
        Me.ZedGraphHistogram.ScrollMaxX = 0.0R
        Me.ZedGraphHistogram.ScrollMaxY = 0.0R
        Me.ZedGraphHistogram.ScrollMaxY2 = 0.0R
        Me.ZedGraphHistogram.ScrollMinX = 0.0R
        Me.ZedGraphHistogram.ScrollMinY = 0.0R
        Me.ZedGraphHistogram.ScrollMinY2 = 0.0R
        Me.ZedGraphHistogram.Size = New System.Drawing.Size(325, 225)
        Me.ZedGraphHistogram.TabIndex = 0
        '
        'grdDetails
        '
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToDeleteRows = False
        Me.grdDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Attribute, Me.Raw, Me.Thresholded})
        Me.grdDetails.Location = New System.Drawing.Point(3, 3)
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.ReadOnly = True
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.Size = New System.Drawing.Size(254, 460)
        Me.grdDetails.TabIndex = 0
        '
        'Attribute
        '
        Me.Attribute.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Attribute.DefaultCellStyle = DataGridViewCellStyle1
        Me.Attribute.FillWeight = 50.0!
        Me.Attribute.HeaderText = "Attribute"
        Me.Attribute.Name = "Attribute"
        Me.Attribute.ReadOnly = True
        '
        'Raw
        '
        Me.Raw.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Raw.DefaultCellStyle = DataGridViewCellStyle2
        Me.Raw.FillWeight = 25.0!
        Me.Raw.HeaderText = "Value"
        Me.Raw.Name = "Raw"
        Me.Raw.ReadOnly = True
        '
        'Thresholded
        '
        Me.Thresholded.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Thresholded.DefaultCellStyle = DataGridViewCellStyle3
        Me.Thresholded.FillWeight = 25.0!
        Me.Thresholded.HeaderText = "Percentage"
        Me.Thresholded.Name = "Thresholded"
        Me.Thresholded.ReadOnly = True
        '
        'cboStatistics
        '
        Me.cboStatistics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatistics.FormattingEnabled = True
        Me.cboStatistics.Items.AddRange(New Object() {"Total Area", "Total Volume Change", "Total Erosion Area", "Total Deposition Area", "Total Erosion Volume", "Total Deposition Volume"})
        Me.cboStatistics.Location = New System.Drawing.Point(461, 50)
        Me.cboStatistics.Name = "cboStatistics"
        Me.cboStatistics.Size = New System.Drawing.Size(152, 21)
        Me.cboStatistics.TabIndex = 6
        '
        'lblStatistics
        '
        Me.lblStatistics.AutoSize = True
        Me.lblStatistics.Location = New System.Drawing.Point(403, 53)
        Me.lblStatistics.Name = "lblStatistics"
        Me.lblStatistics.Size = New System.Drawing.Size(52, 13)
        Me.lblStatistics.TabIndex = 5
        Me.lblStatistics.Text = "Statistics:"
        '
        'cboMaskValues
        '
        Me.cboMaskValues.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaskValues.FormattingEnabled = True
        Me.cboMaskValues.Location = New System.Drawing.Point(101, 50)
        Me.cboMaskValues.Name = "cboMaskValues"
        Me.cboMaskValues.Size = New System.Drawing.Size(180, 21)
        Me.cboMaskValues.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Mask category:"
        '
        'btnResults
        '
        Me.btnResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResults.Enabled = False
        Me.btnResults.Location = New System.Drawing.Point(458, 707)
        Me.btnResults.Name = "btnResults"
        Me.btnResults.Size = New System.Drawing.Size(92, 23)
        Me.btnResults.TabIndex = 5
        Me.btnResults.Text = "Browse Results"
        Me.btnResults.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Enabled = False
        Me.btnReset.Location = New System.Drawing.Point(381, 707)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(71, 23)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        Me.btnReset.Visible = False
        '
        'btnExcelResults
        '
        Me.btnExcelResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcelResults.Enabled = False
        Me.btnExcelResults.Image = My.Resources.Resources.excel_logo_24
        Me.btnExcelResults.Location = New System.Drawing.Point(339, 698)
        Me.btnExcelResults.Name = "btnExcelResults"
        Me.btnExcelResults.Size = New System.Drawing.Size(36, 32)
        Me.btnExcelResults.TabIndex = 3
        Me.btnExcelResults.UseVisualStyleBackColor = True
        Me.btnExcelResults.Visible = False
        '
        'BudgetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(643, 742)
        Me.Controls.Add(Me.btnExcelResults)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnResults)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHelp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(457, 502)
        Me.Name = "BudgetForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.[Show]
        Me.Text = "Budget Segregation"
        CType(Me.UncertaintyPropertiesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DesignProjectDS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ttpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cboDoD As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UncertaintyPropertiesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DesignProjectDS As ProjectDS
    Friend WithEvents txtMask As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseMask As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboIdentify As System.Windows.Forms.ComboBox
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ZedGraphHistogram As ZedGraph.ZedGraphControl
    Friend WithEvents cboMaskValues As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ZedGraphPieChart As ZedGraph.ZedGraphControl
    Friend WithEvents cboStatistics As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatistics As System.Windows.Forms.Label
    Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
    Friend WithEvents Attribute As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Raw As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thresholded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents chkLegend As System.Windows.Forms.CheckBox
    Friend WithEvents rdoVolume As System.Windows.Forms.RadioButton
    Friend WithEvents rdoArea As System.Windows.Forms.RadioButton
    Friend WithEvents btnResults As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnExcelResults As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
