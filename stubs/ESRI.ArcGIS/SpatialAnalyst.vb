' Stand-in for the ArcObjects namespace ESRI.ArcGIS.SpatialAnalyst: only the members this project calls.

Imports ESRI.ArcGIS.GeoAnalyst
Imports ESRI.ArcGIS.Geodatabase

Namespace ESRI.ArcGIS.SpatialAnalyst

    Public Interface IExtractionOp2
        Function ExtractValuesToPoints(inPoints As IGeoDataset, raster As IGeoDataset, interpolate As Boolean, allAttributes As Boolean) As IGeoDataset
    End Interface

    Public Interface IGeneralizeOp
        Function Shrink(geoData As IGeoDataset, numberCells As Integer, ByRef zoneValues As Object) As IGeoDataset
        Function Expand(geoData As IGeoDataset, numberCells As Integer, ByRef zoneValues As Object) As IGeoDataset
        Function RegionGroup(geoData As IGeoDataset, useEightConnectivity As Boolean, groupWithinZones As Boolean, addLink As Boolean,
                             Optional ByRef excludedValue As Object = Nothing) As IGeoDataset
    End Interface

    Public Interface IMapAlgebraOp
        Sub BindRaster(raster As IGeoDataset, name As String)
        Function Execute(expression As String) As IGeoDataset
    End Interface

    Public Class RasterExtractionOp
        Inherits RasterAnalysis
        Implements IExtractionOp2
        ''' <summary>
        ''' Throws in this stub, where Spatial Analyst returns a point dataset carrying the raster
        ''' value at each point.
        ''' </summary>
        Public Function ExtractValuesToPoints(inPoints As IGeoDataset, raster As IGeoDataset, interpolate As Boolean, allAttributes As Boolean) As IGeoDataset Implements IExtractionOp2.ExtractValuesToPoints
            Throw New NotSupportedException("IExtractionOp2.ExtractValuesToPoints")
        End Function
    End Class

    Public Class RasterGeneralizeOp
        Inherits RasterAnalysis
        Implements IGeneralizeOp
        ''' <summary>
        ''' Shrink, Expand and RegionGroup all throw in this stub; Spatial Analyst returns a new
        ''' raster from each.
        ''' </summary>
        Public Function Shrink(geoData As IGeoDataset, numberCells As Integer, ByRef zoneValues As Object) As IGeoDataset Implements IGeneralizeOp.Shrink
            Throw New NotSupportedException("IGeneralizeOp.Shrink")
        End Function
        Public Function Expand(geoData As IGeoDataset, numberCells As Integer, ByRef zoneValues As Object) As IGeoDataset Implements IGeneralizeOp.Expand
            Throw New NotSupportedException("IGeneralizeOp.Expand")
        End Function
        Public Function RegionGroup(geoData As IGeoDataset, useEightConnectivity As Boolean, groupWithinZones As Boolean, addLink As Boolean,
                                    Optional ByRef excludedValue As Object = Nothing) As IGeoDataset Implements IGeneralizeOp.RegionGroup
            Throw New NotSupportedException("IGeneralizeOp.RegionGroup")
        End Function
    End Class

    Public Class RasterGeneralizeOpClass
        Inherits RasterGeneralizeOp
    End Class

    ''' <summary>Map algebra over bound rasters ([R1] ...).</summary>
    Public Class RasterMapAlgebraOp
        Inherits RasterAnalysis
        Implements IMapAlgebraOp
        Friend ReadOnly Bound As New Dictionary(Of String, IGeoDataset)(StringComparer.OrdinalIgnoreCase)
        Public Sub BindRaster(raster As IGeoDataset, name As String) Implements IMapAlgebraOp.BindRaster
            Bound(name) = raster
        End Sub
        Public Function Execute(expression As String) As IGeoDataset Implements IMapAlgebraOp.Execute
            Return RasterObjects.ExecuteMapAlgebra(Bound, expression, OutWorkspace)
        End Function
    End Class

End Namespace
