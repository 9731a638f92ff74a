<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateNewProjectForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblProjectDir = New System.Windows.Forms.Label()
        Me.txtProjectDir = New System.Windows.Forms.TextBox()
        Me.btnBrowseDir = New System.Windows.Forms.Button()
        Me.lblXML = New System.Windows.Forms.Label()
        Me.txtXML = New System.Windows.Forms.TextBox()
        Me.btnBrowseXML = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(110, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(360, 20)
        Me.txtName.TabIndex = 0
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 41)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Text = "Description:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(110, 38)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(360, 60)
        Me.txtDescription.TabIndex = 1
        '
        'lblProjectDir
        '
        Me.lblProjectDir.AutoSize = True
        Me.lblProjectDir.Location = New System.Drawing.Point(12, 107)
        Me.lblProjectDir.Name = "lblProjectDir"
        Me.lblProjectDir.Text = "Project folder:"
        '
        'txtProjectDir
        '
        Me.txtProjectDir.Location = New System.Drawing.Point(110, 104)
        Me.txtProjectDir.Name = "txtProjectDir"
        Me.txtProjectDir.Size = New System.Drawing.Size(328, 20)
        Me.txtProjectDir.TabIndex = 2
        '
        'btnBrowseDir
        '
        Me.btnBrowseDir.Location = New System.Drawing.Point(444, 102)
        Me.btnBrowseDir.Name = "btnBrowseDir"
        Me.btnBrowseDir.Size = New System.Drawing.Size(26, 23)
        Me.btnBrowseDir.TabIndex = 3
        Me.btnBrowseDir.Text = "..."
        '
        'lblXML
        '
        Me.lblXML.AutoSize = True
        Me.lblXML.Location = New System.Drawing.Point(12, 135)
        Me.lblXML.Name = "lblXML"
        Me.lblXML.Text = "Project file:"
        '
        'txtXML
        '
        Me.txtXML.Location = New System.Drawing.Point(110, 132)
        Me.txtXML.Name = "txtXML"
        Me.txtXML.Size = New System.Drawing.Size(328, 20)
        Me.txtXML.TabIndex = 4
        '
        'btnBrowseXML
        '
        Me.btnBrowseXML.Location = New System.Drawing.Point(444, 130)
        Me.btnBrowseXML.Name = "btnBrowseXML"
        Me.btnBrowseXML.Size = New System.Drawing.Size(26, 23)
        Me.btnBrowseXML.TabIndex = 5
        Me.btnBrowseXML.Text = "..."
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(314, 166)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(395, 166)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        '
        'CreateNewProjectForm
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(482, 201)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblProjectDir)
        Me.Controls.Add(Me.txtProjectDir)
        Me.Controls.Add(Me.btnBrowseDir)
        Me.Controls.Add(Me.lblXML)
        Me.Controls.Add(Me.txtXML)
        Me.Controls.Add(Me.btnBrowseXML)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CreateNewProjectForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New GCD Project"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblProjectDir As System.Windows.Forms.Label
    Friend WithEvents txtProjectDir As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseDir As System.Windows.Forms.Button
    Friend WithEvents lblXML As System.Windows.Forms.Label
    Friend WithEvents txtXML As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseXML As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
End Class
