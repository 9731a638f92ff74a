' Stand-in for the ArcObjects geoprocessing tool SpatialAnalystTools.FocalStatistics, as the Geoprocessor
' stand-in's runner: a "RECTANGLE w h CELL" neighbourhood, statistics MEAN, SUM, MINIMUM or MAXIMUM of the
' cells that have data (NoData where the neighbourhood has none).
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.StandIn

Namespace ESRI.ArcGIS.Geoprocessor

    Friend Module GeoprocessorFocalTools

        Friend Function RunFocalStatistics(tool As Object, gp As Geoprocessor) As Object
            Dim t = CType(tool, SpatialAnalystTools.FocalStatistics)
            Dim ws = TryCast(gp.GetEnvironmentValue("workspace"), String)
            Dim src = RasterGrid.Load(RasterObjects.InFolder(CStr(t.in_raster), ws))
            Dim outPath = RasterObjects.InFolder(CStr(t.out_raster), ws)
            Dim parts = CStr(t.neighborhood).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' Only RECTANGLE neighbourhoods in CELL units run here; the real tool also takes
            ' CIRCLE, ANNULUS, WEDGE and other shapes, and MAP units.
            If parts.Length <> 4 OrElse parts(0).ToUpperInvariant() <> "RECTANGLE" OrElse parts(3).ToUpperInvariant() <> "CELL" Then
                Throw New NotSupportedException("FocalStatistics neighborhood " & CStr(t.neighborhood))
            End If
            Dim w = CInt(parts(1)), h = CInt(parts(2))
            Dim stat = CStr(t.statistics_type).ToUpperInvariant()
            ' The real tool's MEDIAN, RANGE, STD, MAJORITY, MINORITY and VARIETY statistics throw
            ' here.
            If Not {"MEAN", "SUM", "MINIMUM", "MAXIMUM"}.Contains(stat) Then Throw New NotSupportedException("FocalStatistics statistics_type " & stat)

            Dim result = RasterGrid.CreateLike(src)
            For r = 0 To src.Rows - 1
                For c = 0 To src.Columns - 1
                    Dim cells As New List(Of Double)
                    For rr = r - (h - 1) \ 2 To r + h \ 2
                        For cc = c - (w - 1) \ 2 To c + w \ 2
                            If rr >= 0 AndAlso rr < src.Rows AndAlso cc >= 0 AndAlso cc < src.Columns AndAlso Not src.IsNoData(cc, rr) Then cells.Add(src(cc, rr))
                        Next
                    Next
                    If cells.Count = 0 Then
                        result(c, r) = Single.NaN
                    Else
                        Select Case stat
                            Case "MEAN" : result(c, r) = CSng(cells.Average())
                            Case "SUM" : result(c, r) = CSng(cells.Sum())
                            Case "MINIMUM" : result(c, r) = CSng(cells.Min())
                            Case Else : result(c, r) = CSng(cells.Max())
                        End Select
                    End If
                Next
            Next
            If RasterGrid.Exists(outPath) Then RasterGrid.Delete(outPath)
            result.Save(outPath)
            Return outPath
        End Function

    End Module

End Namespace
