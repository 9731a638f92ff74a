' Reverses the direction of the lines in a feature class in place by running the Flip Line editing
' geoprocessing tool. The path overload opens the feature class and passes it to the feature class
' overload. That overload runs the tool without adding layers to a map and turns error messages
' into an exception through ProcessGPExceptions. Each overload records its own input in the
' exception's Data before rethrowing.
Imports System.Math
Imports ESRI.ArcGIS.SpatialAnalystTools
Imports ESRI.ArcGIS.Geoprocessing
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.Geoprocessor
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.EditingTools
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.CartographyTools
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.ConversionTools
Imports OBSARIA.GIS.GP.Helpers
Imports OBSARIA.GIS.Features


#Region "Create Hulls"

Namespace GP
    Public Module Edit

        Public Sub FlipLine(inFullPath As String)
            Try
                Dim pFeatureClass As IFeatureClass = OBSARIA.GIS.Features.Features.GetFeatureClass(inFullPath)
                Call FlipLine(pFeatureClass)
            Catch ex As Exception
                ' The key differs from the "out_name" key added by the other overload, so Data.Add
                ' does not fail on a duplicate key when an error passes through both.
                ex.Data.Add("inFullPath", inFullPath)
                Throw ex
            End Try
        End Sub

        Public Sub FlipLine(inFeatureClass As IFeatureClass)

            If TypeOf inFeatureClass IsNot IFeatureClass Then
                Throw New Exception("Invalid argument")
            End If

            Dim GP As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
            Dim fl As New ESRI.ArcGIS.EditingTools.FlipLine

            fl.in_features = inFeatureClass

            GP.TemporaryMapLayers = False
            GP.AddOutputsToMap = False
            GP.ClearMessages()

            Try
                GP.Execute(fl, Nothing)
                ' Execute returning is not enough; this checks the messages of this run and throws
                ' when any reaches error severity.
                ProcessGPExceptions(GP)
            Catch ex As Exception
                ' Records the dataset name, which requires the feature class to also implement
                ' IDataset.
                ex.Data.Add("out_name", CType(inFeatureClass, IDataset).Name)
                Throw ex
            End Try
        End Sub

    End Module
End Namespace
#End Region
