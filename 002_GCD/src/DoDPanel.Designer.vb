<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DoDPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboNewSurvey = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboNewError = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboOldSurvey = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboOldError = New System.Windows.Forms.ComboBox()
        Me.rdoSimple = New System.Windows.Forms.RadioButton()
        Me.nudThreshold = New System.Windows.Forms.NumericUpDown()
        Me.rdoPropogated = New System.Windows.Forms.RadioButton()
        Me.rdoProbability = New System.Windows.Forms.RadioButton()
        Me.nudProbability = New System.Windows.Forms.NumericUpDown()
        Me.chkBayesianProbability = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.ttpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.nudThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudProbability, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(80, 6)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(160, 20)
        Me.txtName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "New survey:"
        '
        'cboNewSurvey
        '
        Me.cboNewSurvey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNewSurvey.Location = New System.Drawing.Point(80, 33)
        Me.cboNewSurvey.Name = "cboNewSurvey"
        Me.cboNewSurvey.Size = New System.Drawing.Size(160, 21)
        Me.cboNewSurvey.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "New error:"
        '
        'cboNewError
        '
        Me.cboNewError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNewError.Location = New System.Drawing.Point(80, 60)
        Me.cboNewError.Name = "cboNewError"
        Me.cboNewError.Size = New System.Drawing.Size(160, 21)
        Me.cboNewError.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Old survey:"
        '
        'cboOldSurvey
        '
        Me.cboOldSurvey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOldSurvey.Location = New System.Drawing.Point(80, 87)
        Me.cboOldSurvey.Name = "cboOldSurvey"
        Me.cboOldSurvey.Size = New System.Drawing.Size(160, 21)
        Me.cboOldSurvey.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Old error:"
        '
        'cboOldError
        '
        Me.cboOldError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOldError.Location = New System.Drawing.Point(80, 114)
        Me.cboOldError.Name = "cboOldError"
        Me.cboOldError.Size = New System.Drawing.Size(160, 21)
        Me.cboOldError.TabIndex = 9
        '
        'rdoSimple
        '
        Me.rdoSimple.AutoSize = True
        Me.rdoSimple.Checked = True
        Me.rdoSimple.Location = New System.Drawing.Point(6, 144)
        Me.rdoSimple.Name = "rdoSimple"
        Me.rdoSimple.Size = New System.Drawing.Size(70, 17)
        Me.rdoSimple.TabIndex = 10
        Me.rdoSimple.Text = "Simple"
        Me.rdoSimple.UseVisualStyleBackColor = True
        '
        'nudThreshold
        '
        Me.nudThreshold.DecimalPlaces = 2
        Me.nudThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.nudThreshold.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.nudThreshold.Location = New System.Drawing.Point(80, 143)
        Me.nudThreshold.Name = "nudThreshold"
        Me.nudThreshold.Size = New System.Drawing.Size(70, 20)
        Me.nudThreshold.TabIndex = 11
        '
        'rdoPropogated
        '
        Me.rdoPropogated.AutoSize = True
        Me.rdoPropogated.Location = New System.Drawing.Point(6, 171)
        Me.rdoPropogated.Name = "rdoPropogated"
        Me.rdoPropogated.Size = New System.Drawing.Size(90, 17)
        Me.rdoPropogated.TabIndex = 12
        Me.rdoPropogated.Text = "Propagated"
        Me.rdoPropogated.UseVisualStyleBackColor = True
        '
        'rdoProbability
        '
        Me.rdoProbability.AutoSize = True
        Me.rdoProbability.Location = New System.Drawing.Point(6, 198)
        Me.rdoProbability.Name = "rdoProbability"
        Me.rdoProbability.Size = New System.Drawing.Size(70, 17)
        Me.rdoProbability.TabIndex = 13
        Me.rdoProbability.Text = "Probability"
        Me.rdoProbability.UseVisualStyleBackColor = True
        '
        'nudProbability
        '
        Me.nudProbability.DecimalPlaces = 2
        Me.nudProbability.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudProbability.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudProbability.Value = New Decimal(New Integer() {95, 0, 0, 131072})
        Me.nudProbability.Location = New System.Drawing.Point(80, 197)
        Me.nudProbability.Name = "nudProbability"
        Me.nudProbability.Size = New System.Drawing.Size(70, 20)
        Me.nudProbability.TabIndex = 14
        '
        'chkBayesianProbability
        '
        Me.chkBayesianProbability.AutoSize = True
        Me.chkBayesianProbability.Location = New System.Drawing.Point(156, 198)
        Me.chkBayesianProbability.Name = "chkBayesianProbability"
        Me.chkBayesianProbability.Size = New System.Drawing.Size(84, 17)
        Me.chkBayesianProbability.TabIndex = 15
        Me.chkBayesianProbability.Text = "Bayesian"
        Me.chkBayesianProbability.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(6, 228)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(86, 228)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 17
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(166, 228)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(75, 23)
        Me.btnLoad.TabIndex = 18
        Me.btnLoad.Text = "Load..."
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'DoDPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboNewSurvey)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboNewError)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboOldSurvey)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboOldError)
        Me.Controls.Add(Me.rdoSimple)
        Me.Controls.Add(Me.nudThreshold)
        Me.Controls.Add(Me.rdoPropogated)
        Me.Controls.Add(Me.rdoProbability)
        Me.Controls.Add(Me.nudProbability)
        Me.Controls.Add(Me.chkBayesianProbability)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnLoad)
        Me.Name = "DoDPanel"
        Me.Size = New System.Drawing.Size(250, 260)
        CType(Me.nudThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudProbability, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboNewSurvey As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboNewError As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboOldSurvey As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboOldError As System.Windows.Forms.ComboBox
    Friend WithEvents rdoSimple As System.Windows.Forms.RadioButton
    Friend WithEvents nudThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoPropogated As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProbability As System.Windows.Forms.RadioButton
    Friend WithEvents nudProbability As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBayesianProbability As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents ttpTooltip As System.Windows.Forms.ToolTip

End Class
