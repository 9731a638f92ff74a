''' <summary>
''' The survey methods a bounding polygon can be made for: a data set with one table,
''' SurveyTypes, whose Name column the method combo shows.
''' </summary>
<System.ComponentModel.DesignerCategory("code")> _
Public Class SurveyTypes
    Inherits DataSet

    Public Sub New()
        MyBase.New("SurveyTypes")
        Tables.Add("SurveyTypes").Columns.Add("Name", GetType(String))
    End Sub

End Class
