Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry

Namespace ChangeDetection

    ''' <summary>
    ''' The bounding polygon around the points of a point feature class, the points aggregated at a distance: each
    ''' point is buffered by half the distance, so the buffers of points closer than the distance merge, and the
    ''' merged area is shrunk back by half the distance. Groups of points farther apart than the distance give
    ''' separate parts of the polygon.
    ''' </summary>
    Public Class ConcaveHull

        Private m_pPoints As IGeometryCollection = New Multipoint
        Private m_pSpatialReference As ISpatialReference

        ''' <param name="sInputPoints">Path of the point feature class (shapefile or file geodatabase class)</param>
        Public Sub New(sInputPoints As String)
            Dim pFC As IFeatureClass = OBSARIA.GIS.Features.Features.GetFeatureClass(sInputPoints)
            m_pSpatialReference = CType(pFC, IGeoDataset).SpatialReference
            Dim pCursor As IFeatureCursor = pFC.Search(Nothing, False)
            Dim pFeature As IFeature = pCursor.NextFeature
            Do While pFeature IsNot Nothing
                m_pPoints.AddGeometry(pFeature.ShapeCopy)
                pFeature = pCursor.NextFeature
            Loop
            If m_pPoints.GeometryCount < 3 Then
                Dim ex As New Exception("A bounding polygon needs at least 3 points.")
                ex.Data.Add("Input Points", sInputPoints)
                Throw ex
            End If
        End Sub

        ''' <summary>Writes the bounding polygon at twice the points' mean nearest-neighbour distance.</summary>
        Public Sub GenerateConcaveHull(sOutput As String)
            Dim fSum As Double = 0
            For i As Integer = 0 To m_pPoints.GeometryCount - 1
                Dim fNearest As Double = Double.MaxValue
                For j As Integer = 0 To m_pPoints.GeometryCount - 1
                    If i <> j Then fNearest = Math.Min(fNearest, CType(m_pPoints.Geometry(i), IProximityOperator).ReturnDistance(m_pPoints.Geometry(j)))
                Next
                fSum += fNearest
            Next
            GenerateConcaveHull(sOutput, 2 * fSum / m_pPoints.GeometryCount)
        End Sub

        ''' <summary>Writes the bounding polygon of the points aggregated at fDistance (map units) to a new polygon
        ''' shapefile, or feature class when sOutput lies in a file geodatabase.</summary>
        Public Sub GenerateConcaveHull(sOutput As String, fDistance As Double)
            Dim pMerged As ITopologicalOperator = CType(m_pPoints, ITopologicalOperator).Buffer(fDistance / 2)
            Dim pFC As IFeatureClass = OBSARIA.GIS.Features.Features.CreateFeatureClass(sOutput, esriGeometryType.esriGeometryPolygon, False, m_pSpatialReference)
            OBSARIA.GIS.Features.Features.AddGeometry(pMerged.Buffer(-fDistance / 2), pFC)
        End Sub

    End Class

End Namespace
