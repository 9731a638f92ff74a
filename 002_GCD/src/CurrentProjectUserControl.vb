Public Class CurrentProjectUserControl

#Region "Constructor"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Property"
    ''' <summary>
    ''' Null or empty clears both the box text and its tooltip; any other value goes into both, so
    ''' the full name can be read from the tooltip when the 200-pixel box cuts it off. The getter
    ''' returns the box text, so it gives an empty string rather than Nothing.
    ''' </summary>
    Public Property CurrentProjectName() As Object
        Set(ByVal value As Object)

            If String.IsNullOrEmpty(value) Then

                Me.txtCurrentProject.Text = String.Empty
                Me.ttpToolTip.SetToolTip(Me.txtCurrentProject, String.Empty)
            Else
                Me.txtCurrentProject.Text = value
                Me.ttpToolTip.SetToolTip(Me.txtCurrentProject, value)
            End If

        End Set
        Get
            Return Me.txtCurrentProject.Text
        End Get
    End Property
#End Region

#Region "Events"

    ''' <summary>
    ''' The folder comes from the path in My.Settings.XMLFile, not from the name shown in the box.
    ''' </summary>
    Private Sub txtCurrentProject_DoubleClick(sender As Object, e As System.EventArgs) Handles txtCurrentProject.DoubleClick

        'open the folder of the project file in Windows Explorer
        If String.IsNullOrEmpty(My.Settings.XMLFile) Then Exit Sub
        System.Diagnostics.Process.Start("explorer.exe", System.IO.Path.GetDirectoryName(My.Settings.XMLFile))

    End Sub
#End Region
End Class
