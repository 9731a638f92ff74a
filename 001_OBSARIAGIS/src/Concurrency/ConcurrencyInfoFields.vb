Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase

Namespace Concurrency

    ''' <summary>
    ''' Class with constant file names for files and fields.
    ''' </summary>
    Public Class ConcurrencyInfoFields

        Public Const [Left] As String = "Left"
        Public Const [Right] As String = "Right"
        Public Const [Top] As String = "Top"
        Public Const [Bottom] As String = "Bottom"
        Public Const [Rows] As String = "Rows"
        ''' <summary>
        ''' The stored field name is the short "Cols", so look the field up by this constant rather
        ''' than by the member name.
        ''' </summary>
        Public Const [Columns] As String = "Cols"
        ''' <summary>
        ''' The vertex / cell resolution
        ''' </summary>
        Public Const [CellResolution] As String = "CellRes"
        ''' <summary>
        ''' The date created.
        ''' </summary>
        Public Const DateCreated As String = "Date"
    End Class


End Namespace
