' Stand-in for the ArcObjects namespace ESRI.ArcGIS.Carto, the part about a map's units (IMap.DistanceUnits): only the
' members this project calls. The rest of IMap and Map is in Carto.vb.
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry

Namespace ESRI.ArcGIS.Carto

    Partial Public Interface IMap
        ReadOnly Property DistanceUnits As esriUnits
    End Interface

    Partial Public Class Map
        ''' <summary>The units distances are shown in: those of the map's coordinate system, which the map takes from
        ''' its first layer that has one; unknown while no layer has one.</summary>
        Public ReadOnly Property DistanceUnits As esriUnits Implements IMap.DistanceUnits
            Get
                For i As Integer = LayerCount - 1 To 0 Step -1
                    Dim sr As ISpatialReference = TryCast(Layer(i), IGeoDataset)?.SpatialReference
                    If TypeOf sr Is GeographicCoordinateSystem Then Return esriUnits.esriDecimalDegrees
                    Dim unit = TryCast(TryCast(sr, IProjectedCoordinateSystem)?.CoordinateUnit, LinearUnit)
                    If unit Is Nothing Then Continue For
                    Select Case Math.Round(unit.MetersPerUnit, 4)
                        Case 1 : Return esriUnits.esriMeters
                        Case 0.3048 : Return esriUnits.esriFeet
                        Case 1000 : Return esriUnits.esriKilometers
                    End Select
                    Return esriUnits.esriUnknownUnits
                Next
                Return esriUnits.esriUnknownUnits
            End Get
        End Property
    End Class

End Namespace
