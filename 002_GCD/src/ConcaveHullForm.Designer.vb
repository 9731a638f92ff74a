<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class ConcaveHullForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConcaveHullForm))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnBrowsePoints = New System.Windows.Forms.Button()
        Me.rdoUser = New System.Windows.Forms.RadioButton()
        Me.rdoAuto = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboPoints = New System.Windows.Forms.ComboBox()
        Me.lblUnits = New System.Windows.Forms.Label()
        Me.nbrDistance = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMethod = New System.Windows.Forms.ComboBox()
        Me.SurveyTypesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SurveyTypes = New GCD.SurveyTypes()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnBrowseOutput = New System.Windows.Forms.Button()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ttpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nbrDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurveyTypesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SurveyTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(350, 228)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(432, 228)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(12, 228)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnBrowsePoints
        '
        Me.btnBrowsePoints.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowsePoints.Image = My.Resources.Resources.BrowseFolder
        Me.btnBrowsePoints.Location = New System.Drawing.Point(453, 20)
        Me.btnBrowsePoints.Name = "btnBrowsePoints"
        Me.btnBrowsePoints.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowsePoints.TabIndex = 2
        Me.btnBrowsePoints.UseVisualStyleBackColor = True
        '
        'rdoUser
        '
        Me.rdoUser.AutoSize = True
        Me.rdoUser.Checked = True
        Me.rdoUser.Location = New System.Drawing.Point(69, 72)
        Me.rdoUser.Name = "rdoUser"
        Me.rdoUser.Size = New System.Drawing.Size(88, 17)
        Me.rdoUser.TabIndex = 6
        Me.rdoUser.TabStop = True
        Me.rdoUser.Text = "User-defined:"
        Me.rdoUser.UseVisualStyleBackColor = True
        '
        'rdoAuto
        '
        Me.rdoAuto.AutoSize = True
        Me.rdoAuto.Enabled = False
        Me.rdoAuto.Location = New System.Drawing.Point(69, 98)
        Me.rdoAuto.Name = "rdoAuto"
        Me.rdoAuto.Size = New System.Drawing.Size(98, 17)
        Me.rdoAuto.TabIndex = 9
        Me.rdoAuto.Text = "Auto-generated"
        Me.rdoAuto.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Survey Points to Bound:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboPoints)
        Me.GroupBox1.Controls.Add(Me.lblUnits)
        Me.GroupBox1.Controls.Add(Me.nbrDistance)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.rdoUser)
        Me.GroupBox1.Controls.Add(Me.rdoAuto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboMethod)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnBrowsePoints)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(494, 126)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Input"
        '
        'cboPoints
        '
        Me.cboPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPoints.FormattingEnabled = True
        Me.cboPoints.Location = New System.Drawing.Point(162, 20)
        Me.cboPoints.Name = "cboPoints"
        Me.cboPoints.Size = New System.Drawing.Size(284, 21)
        Me.cboPoints.TabIndex = 1
        '
        'lblUnits
        '
        Me.lblUnits.AutoSize = True
        Me.lblUnits.Location = New System.Drawing.Point(233, 74)
        Me.lblUnits.Name = "lblUnits"
        Me.lblUnits.Size = New System.Drawing.Size(58, 13)
        Me.lblUnits.TabIndex = 8
        Me.lblUnits.Text = "(map units)"
        '
        'nbrDistance
        '
        Me.nbrDistance.DecimalPlaces = 1
        Me.nbrDistance.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nbrDistance.Location = New System.Drawing.Point(163, 72)
        Me.nbrDistance.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nbrDistance.Name = "nbrDistance"
        Me.nbrDistance.Size = New System.Drawing.Size(64, 20)
        Me.nbrDistance.TabIndex = 7
        Me.nbrDistance.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(191, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Aggregation distance (between points):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(303, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Survey Method (optional):"
        Me.Label3.Visible = False
        '
        'cboMethod
        '
        Me.cboMethod.DataSource = Me.SurveyTypesBindingSource
        Me.cboMethod.DisplayMember = "Name"
        Me.cboMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethod.FormattingEnabled = True
        Me.cboMethod.Location = New System.Drawing.Point(437, 57)
        Me.cboMethod.Name = "cboMethod"
        Me.cboMethod.Size = New System.Drawing.Size(45, 21)
        Me.cboMethod.TabIndex = 4
        Me.cboMethod.ValueMember = "Name"
        Me.cboMethod.Visible = False
        '
        'SurveyTypesBindingSource
        '
        Me.SurveyTypesBindingSource.DataMember = "SurveyTypes"
        Me.SurveyTypesBindingSource.DataSource = Me.SurveyTypes
        '
        'SurveyTypes
        '
        Me.SurveyTypes.DataSetName = "SurveyTypes"
        Me.SurveyTypes.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnBrowseOutput)
        Me.GroupBox3.Controls.Add(Me.txtOutput)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 145)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(494, 72)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Output"
        '
        'btnBrowseOutput
        '
        Me.btnBrowseOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseOutput.Image = My.Resources.Resources.BrowseFolder
        Me.btnBrowseOutput.Location = New System.Drawing.Point(453, 32)
        Me.btnBrowseOutput.Name = "btnBrowseOutput"
        Me.btnBrowseOutput.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowseOutput.TabIndex = 2
        Me.btnBrowseOutput.UseVisualStyleBackColor = True
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(119, 34)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(327, 20)
        Me.txtOutput.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Bounding polygon:"
        '
        'ConcaveHullForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 263)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConcaveHullForm"
        Me.Text = "Create Bounding Polygon"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nbrDistance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurveyTypesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SurveyTypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnBrowsePoints As System.Windows.Forms.Button
    Friend WithEvents rdoUser As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAuto As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseOutput As System.Windows.Forms.Button
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents ttpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nbrDistance As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits As System.Windows.Forms.Label
    Friend WithEvents SurveyTypesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SurveyTypes As GCD.SurveyTypes
    Friend WithEvents cboPoints As System.Windows.Forms.ComboBox
End Class
