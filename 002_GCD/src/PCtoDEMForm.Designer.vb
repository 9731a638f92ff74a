<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCtoDEMForm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPoints = New System.Windows.Forms.ComboBox()
        Me.btnBrowsePoints = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboElevation = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nbrCellSize = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.btnBrowseOutput = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ttpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.nbrCellSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Point cloud:"
        '
        'cboPoints
        '
        Me.cboPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPoints.FormattingEnabled = True
        Me.cboPoints.Location = New System.Drawing.Point(100, 12)
        Me.cboPoints.Name = "cboPoints"
        Me.cboPoints.Size = New System.Drawing.Size(345, 21)
        Me.cboPoints.TabIndex = 1
        '
        'btnBrowsePoints
        '
        Me.btnBrowsePoints.Image = My.Resources.Resources.BrowseFolder
        Me.btnBrowsePoints.Location = New System.Drawing.Point(451, 11)
        Me.btnBrowsePoints.Name = "btnBrowsePoints"
        Me.btnBrowsePoints.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowsePoints.TabIndex = 2
        Me.btnBrowsePoints.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Elevation field:"
        '
        'cboElevation
        '
        Me.cboElevation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboElevation.FormattingEnabled = True
        Me.cboElevation.Location = New System.Drawing.Point(100, 39)
        Me.cboElevation.Name = "cboElevation"
        Me.cboElevation.Size = New System.Drawing.Size(200, 21)
        Me.cboElevation.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Cell size:"
        '
        'nbrCellSize
        '
        Me.nbrCellSize.DecimalPlaces = 2
        Me.nbrCellSize.Location = New System.Drawing.Point(100, 66)
        Me.nbrCellSize.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nbrCellSize.Name = "nbrCellSize"
        Me.nbrCellSize.Size = New System.Drawing.Size(80, 20)
        Me.nbrCellSize.TabIndex = 6
        Me.nbrCellSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Output DEM:"
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(100, 93)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(345, 20)
        Me.txtOutput.TabIndex = 8
        '
        'btnBrowseOutput
        '
        Me.btnBrowseOutput.Image = My.Resources.Resources.BrowseFolder
        Me.btnBrowseOutput.Location = New System.Drawing.Point(451, 91)
        Me.btnBrowseOutput.Name = "btnBrowseOutput"
        Me.btnBrowseOutput.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowseOutput.TabIndex = 9
        Me.btnBrowseOutput.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(12, 128)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 12
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(324, 128)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(405, 128)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PCtoDEMForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(492, 163)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboPoints)
        Me.Controls.Add(Me.btnBrowsePoints)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboElevation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nbrCellSize)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtOutput)
        Me.Controls.Add(Me.btnBrowseOutput)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PCtoDEMForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Point Cloud to DEM"
        CType(Me.nbrCellSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPoints As System.Windows.Forms.ComboBox
    Friend WithEvents btnBrowsePoints As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboElevation As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nbrCellSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseOutput As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ttpTooltip As System.Windows.Forms.ToolTip
End Class
