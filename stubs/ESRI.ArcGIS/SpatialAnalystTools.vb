' Stand-in for the ArcObjects geoprocessing tool namespace ESRI.ArcGIS.SpatialAnalystTools: only the tools and parameters this project
' sets. Parameters are typed Object, as the code assigns strings, numbers and objects to them.

Imports ESRI.ArcGIS.Geoprocessor

Namespace ESRI.ArcGIS.SpatialAnalystTools

    Public Class FocalStatistics
        Inherits AbstractGPProcess
        Public Sub New()
            MyBase.New("FocalStatistics", "sa")
        End Sub
        Public Property in_raster As Object
        Public Property out_raster As Object
        Public Property neighborhood As Object
        Public Property statistics_type As Object
    End Class

    Public Class SingleOutputMapAlgebra
        Inherits AbstractGPProcess
        Public Sub New()
            MyBase.New("SingleOutputMapAlgebra", "sa")
        End Sub
        Public Property expression_string As Object
        Public Property out_raster As Object
        Public Property in_data As Object
    End Class

End Namespace
