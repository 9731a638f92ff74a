<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConcurrencyForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConcurrencyForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnPrimaryOutput = New System.Windows.Forms.Button
        Me.btnBrowsePrimary = New System.Windows.Forms.Button
        Me.txtPrimaryOutput = New System.Windows.Forms.TextBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSecondaryOutput = New System.Windows.Forms.Button
        Me.btnBrowseSecondary = New System.Windows.Forms.Button
        Me.txtSecondaryOutput = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ttpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboInput1 = New System.Windows.Forms.ComboBox
        Me.cboInput2 = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Input:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Output:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboInput1)
        Me.GroupBox1.Controls.Add(Me.btnPrimaryOutput)
        Me.GroupBox1.Controls.Add(Me.btnBrowsePrimary)
        Me.GroupBox1.Controls.Add(Me.txtPrimaryOutput)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(485, 103)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Primary Grid"
        '
        'btnPrimaryOutput
        '
        Me.btnPrimaryOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrimaryOutput.Image = My.Resources.BrowseFolder
        Me.btnPrimaryOutput.Location = New System.Drawing.Point(450, 59)
        Me.btnPrimaryOutput.Name = "btnPrimaryOutput"
        Me.btnPrimaryOutput.Size = New System.Drawing.Size(29, 23)
        Me.btnPrimaryOutput.TabIndex = 5
        Me.btnPrimaryOutput.UseVisualStyleBackColor = True
        '
        'btnBrowsePrimary
        '
        Me.btnBrowsePrimary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowsePrimary.Image = CType(resources.GetObject("btnBrowsePrimary.Image"), System.Drawing.Image)
        Me.btnBrowsePrimary.Location = New System.Drawing.Point(450, 25)
        Me.btnBrowsePrimary.Name = "btnBrowsePrimary"
        Me.btnBrowsePrimary.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowsePrimary.TabIndex = 2
        Me.btnBrowsePrimary.UseVisualStyleBackColor = True
        '
        'txtPrimaryOutput
        '
        Me.txtPrimaryOutput.Location = New System.Drawing.Point(68, 61)
        Me.txtPrimaryOutput.Name = "txtPrimaryOutput"
        Me.txtPrimaryOutput.ReadOnly = True
        Me.txtPrimaryOutput.Size = New System.Drawing.Size(376, 20)
        Me.txtPrimaryOutput.TabIndex = 4
        Me.txtPrimaryOutput.TabStop = False
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Enabled = False
        Me.btnHelp.Location = New System.Drawing.Point(12, 244)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(341, 244)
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
        Me.btnCancel.Location = New System.Drawing.Point(422, 244)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboInput2)
        Me.GroupBox2.Controls.Add(Me.btnSecondaryOutput)
        Me.GroupBox2.Controls.Add(Me.btnBrowseSecondary)
        Me.GroupBox2.Controls.Add(Me.txtSecondaryOutput)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 133)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(484, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Secondary Grid"
        '
        'btnSecondaryOutput
        '
        Me.btnSecondaryOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSecondaryOutput.Image = My.Resources.BrowseFolder
        Me.btnSecondaryOutput.Location = New System.Drawing.Point(449, 55)
        Me.btnSecondaryOutput.Name = "btnSecondaryOutput"
        Me.btnSecondaryOutput.Size = New System.Drawing.Size(29, 23)
        Me.btnSecondaryOutput.TabIndex = 5
        Me.btnSecondaryOutput.UseVisualStyleBackColor = True
        '
        'btnBrowseSecondary
        '
        Me.btnBrowseSecondary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseSecondary.Image = CType(resources.GetObject("btnBrowseSecondary.Image"), System.Drawing.Image)
        Me.btnBrowseSecondary.Location = New System.Drawing.Point(449, 20)
        Me.btnBrowseSecondary.Name = "btnBrowseSecondary"
        Me.btnBrowseSecondary.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowseSecondary.TabIndex = 2
        Me.btnBrowseSecondary.UseVisualStyleBackColor = True
        '
        'txtSecondaryOutput
        '
        Me.txtSecondaryOutput.Location = New System.Drawing.Point(67, 57)
        Me.txtSecondaryOutput.Name = "txtSecondaryOutput"
        Me.txtSecondaryOutput.ReadOnly = True
        Me.txtSecondaryOutput.Size = New System.Drawing.Size(376, 20)
        Me.txtSecondaryOutput.TabIndex = 4
        Me.txtSecondaryOutput.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Output:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Input:"
        '
        'cboInput1
        '
        Me.cboInput1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput1.FormattingEnabled = True
        Me.cboInput1.Location = New System.Drawing.Point(68, 26)
        Me.cboInput1.Name = "cboInput1"
        Me.cboInput1.Size = New System.Drawing.Size(376, 21)
        Me.cboInput1.TabIndex = 1
        '
        'cboInput2
        '
        Me.cboInput2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput2.FormattingEnabled = True
        Me.cboInput2.Location = New System.Drawing.Point(67, 21)
        Me.cboInput2.Name = "cboInput2"
        Me.cboInput2.Size = New System.Drawing.Size(376, 21)
        Me.cboInput2.TabIndex = 1
        '
        'ConcurrencyForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(509, 279)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConcurrencyForm"
        Me.Text = "Create Concurrent Grids"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtPrimaryOutput As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSecondaryOutput As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBrowsePrimary As System.Windows.Forms.Button
    Friend WithEvents btnBrowseSecondary As System.Windows.Forms.Button
    Friend WithEvents btnPrimaryOutput As System.Windows.Forms.Button
    Friend WithEvents btnSecondaryOutput As System.Windows.Forms.Button
    Friend WithEvents ttpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents cboInput1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboInput2 As System.Windows.Forms.ComboBox
End Class
