<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DoDHistogramForm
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
        Me.pbHistogram = New System.Windows.Forms.PictureBox()
        CType(Me.pbHistogram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbHistogram
        '
        Me.pbHistogram.Location = New System.Drawing.Point(12, 10)
        Me.pbHistogram.Name = "pbHistogram"
        Me.pbHistogram.Size = New System.Drawing.Size(825, 638)
        Me.pbHistogram.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbHistogram.TabIndex = 0
        Me.pbHistogram.TabStop = False
        '
        'DoDHistogramForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(852, 662)
        Me.Controls.Add(Me.pbHistogram)
        Me.Name = "DoDHistogramForm"
        Me.Text = "DoD Histogram"
        CType(Me.pbHistogram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbHistogram As System.Windows.Forms.PictureBox
End Class
