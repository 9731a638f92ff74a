' Stand-in for the ArcObjects namespace ESRI.ArcGIS.Geometry, the part about topological operators
' (ITopologicalOperator) and a multipoint as a collection of points: only the members this project calls.
' NetTopologySuite does the work. The rest of the namespace is in Geometry.vb.
Namespace ESRI.ArcGIS.Geometry

    Public Interface ITopologicalOperator
        ''' <summary>The area within the distance of the geometry; a negative distance shrinks a polygon.</summary>
        Function Buffer(distance As Double) As IGeometry
    End Interface

    Partial Public Class GeometryBase
        Implements ITopologicalOperator
        Public Function Buffer(distance As Double) As IGeometry Implements ITopologicalOperator.Buffer
            Dim result = NtsConvert.FromNts(NtsConvert.ToNts(Me).Buffer(distance), False)
            result.SpatialReference = SpatialReference
            Return result
        End Function
    End Class

    ''' <summary>A multipoint is also the collection of its points.</summary>
    Partial Public Class Multipoint
        Implements IGeometryCollection
        Public ReadOnly Property GeometryCount As Integer Implements IGeometryCollection.GeometryCount
            Get
                Return Pts.Count
            End Get
        End Property
        Public ReadOnly Property Geometry(i As Integer) As IGeometry Implements IGeometryCollection.Geometry
            Get
                Return Pts(i).Copy()
            End Get
        End Property
        Public Sub AddGeometry(g As IGeometry, Optional ByRef before As Object = Nothing, Optional ByRef after As Object = Nothing) Implements IGeometryCollection.AddGeometry
            Pts.Add(CType(g, Point).Copy())
        End Sub
    End Class

End Namespace
