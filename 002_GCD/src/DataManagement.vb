''' <summary>
''' Look-ups of the project's surveys, error surfaces and uncertainty analyses by name.
''' </summary>
Public Module DataManagement

    ''' <summary>The uncertainty analyses of that name, or Nothing when there is none.</summary>
    Public Function GetUncertaintyPropertiesByName(ByVal sName As String) As Collection
        Dim rows As DataRow() = ProjectManager.ds.UncertaintyProperties.Select("Name = '" & sName.Replace("'", "''") & "'")
        If rows.Length = 0 Then Return Nothing
        Dim c As New Collection
        For Each r As DataRow In rows
            c.Add(r)
        Next
        Return c
    End Function

    Public Function GetSurveyByName(ByVal sName As String) As ProjectDS.DEMSurveyRow
        Return ProjectManager.ds.DEMSurvey.FirstOrDefault(Function(r) r.Name = sName)
    End Function

    ''' <summary>The survey's DEM raster, or "" for an unknown name.</summary>
    Public Function GetSurveySourceByName(ByVal sName As String) As String
        Dim survey As ProjectDS.DEMSurveyRow = GetSurveyByName(sName)
        Return If(survey Is Nothing, "", survey.Source)
    End Function

    ''' <summary>The first error surface of that name (of the named survey, if one is given), or Nothing.</summary>
    Public Function GetErrorByName(ByVal sName As String, Optional ByVal sSurveyName As String = Nothing) As ProjectDS.ErrorTableRow
        Dim survey As ProjectDS.DEMSurveyRow = If(sSurveyName Is Nothing, Nothing, GetSurveyByName(sSurveyName))
        Return ProjectManager.ds.ErrorTable.FirstOrDefault(Function(r) r.Name = sName AndAlso (survey Is Nothing OrElse r.DEMSurveyID = survey.DEMSurveyID))
    End Function

    ''' <summary>The error surface's raster, or "" for an unknown name.</summary>
    Public Function GetErrorSourceByName(ByVal sName As String, Optional ByVal sSurveyName As String = Nothing) As String
        Dim e As ProjectDS.ErrorTableRow = GetErrorByName(sName, sSurveyName)
        Return If(e Is Nothing, "", e.Source)
    End Function

    ''' <summary>The names of the survey's error surfaces.</summary>
    Public Function GetErrorNames(ByVal sSurveyName As String) As List(Of String)
        Dim survey As ProjectDS.DEMSurveyRow = GetSurveyByName(sSurveyName)
        Return ProjectManager.ds.ErrorTable.Where(Function(r) survey IsNot Nothing AndAlso r.DEMSurveyID = survey.DEMSurveyID).Select(Function(r) r.Name).ToList()
    End Function

End Module
