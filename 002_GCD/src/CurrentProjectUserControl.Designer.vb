<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CurrentProjectUserControl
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
        Me.txtCurrentProject = New System.Windows.Forms.TextBox()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtCurrentProject
        '
        Me.txtCurrentProject.Location = New System.Drawing.Point(0, 0)
        Me.txtCurrentProject.Name = "txtCurrentProject"
        Me.txtCurrentProject.ReadOnly = True
        Me.txtCurrentProject.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCurrentProject.Size = New System.Drawing.Size(200, 20)
        Me.txtCurrentProject.TabIndex = 0
        Me.txtCurrentProject.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCurrentProject.WordWrap = False
        '
        'CurrentProjectUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtCurrentProject)
        Me.Name = "CurrentProjectUserControl"
        Me.Size = New System.Drawing.Size(200, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCurrentProject As System.Windows.Forms.TextBox
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip

End Class
