' Stand-in for the ArcObjects geoprocessing tool namespace ESRI.ArcGIS.ConversionTools: only the tools and parameters this project
' sets. Parameters are typed Object, as the code assigns strings, numbers and objects to them.

Imports ESRI.ArcGIS.Geoprocessor

Namespace ESRI.ArcGIS.ConversionTools

    Public Class FeatureClassToShapefile
        Inherits AbstractGPProcess
        Public Sub New()
            MyBase.New("FeatureClassToShapefile", "conversion")
        End Sub
        Public Property Input_Features As Object
        Public Property Output_Folder As Object
    End Class

End Namespace
