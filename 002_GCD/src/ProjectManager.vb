''' <summary>
''' The current project's data: the project dataset that the forms bind to, and the survey
''' types listed by the bounding polygon dialog.
''' </summary>
Public Module ProjectManager

    Public ds As New ProjectDS
    Public surveyds As New SurveyTypes

    ''' <summary>
    ''' Writes the project dataset to the current project's XML file.
    ''' </summary>
    Public Sub save()
        If Not String.IsNullOrEmpty(My.Settings.XMLFile) Then
            ds.WriteXml(My.Settings.XMLFile)
        End If
    End Sub

End Module
