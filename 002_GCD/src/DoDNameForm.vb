''' <summary>
''' Asks the user for a name for a new difference raster and checks it when OK is clicked. The name
''' must not be empty and must not match any row's name in ProjectManager.ds.UncertaintyProperties;
''' single quotes are doubled so the name can be used inside the Select filter's quoted string. When
''' either check fails, a message is shown and DialogResult is set to None so the dialog stays open.
''' Exceptions are passed to HelperFunctions.HandleExceptionTool. The DoDName property returns the
''' text box contents.
''' </summary>
Public Class DoDNameForm
    Public ReadOnly Property DoDName() As String
        Get
            Return txtDoDName.Text
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If String.IsNullOrEmpty(txtDoDName.Text) Then
                MsgBox("Please enter a name for the difference raster.", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            Dim rows() As DataRow
            rows = ProjectManager.ds.UncertaintyProperties.Select("name = '" & txtDoDName.Text.Replace("'", "''") & "'")
            If rows.Length > 0 Then
                MsgBox("This name is already in use, please enter a unique name.", MsgBoxStyle.Information, My.Resources.idsApplicationLong)
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        Catch ex As Exception
            HelperFunctions.HandleExceptionTool(ex, "")
        End Try
    End Sub
End Class
