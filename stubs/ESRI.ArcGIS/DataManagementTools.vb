' Stand-in for the ArcObjects geoprocessing tool namespace ESRI.ArcGIS.DataManagementTools: only the tools and parameters this project
' sets. Parameters are typed Object, as the code assigns strings, numbers and objects to them.

Imports ESRI.ArcGIS.Geoprocessor

Namespace ESRI.ArcGIS.DataManagementTools

    Public Class Dissolve
        Inherits AbstractGPProcess
        Public Sub New()
            MyBase.New("Dissolve", "management")
        End Sub
        Public Property in_features As Object
        Public Property out_feature_class As Object
    End Class

    Public Class Delete
        Inherits AbstractGPProcess
        Public Sub New()
            MyBase.New("Delete", "management")
        End Sub
        Public Property in_data As Object
    End Class

    Public Class CopyRaster
        Inherits AbstractGPProcess
        Public Sub New()
            MyBase.New("CopyRaster", "management")
        End Sub
        Public Property in_raster As Object
        Public Property out_rasterdataset As Object
    End Class

End Namespace
