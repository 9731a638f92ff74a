' Stand-in for the ArcObjects geoprocessing tool namespace ESRI.ArcGIS.EditingTools: only the tools and parameters this project
' sets. Parameters are typed Object, as the code assigns strings, numbers and objects to them.

Imports ESRI.ArcGIS.Geoprocessor

Namespace ESRI.ArcGIS.EditingTools

    Public Class FlipLine
        Inherits AbstractGPProcess
        Public Sub New()
            MyBase.New("FlipLine", "edit")
        End Sub
        Public Property in_features As Object
    End Class

End Namespace
