Imports System.Windows.Forms
Imports ESRI.ArcGIS.Carto
Imports GCD
Imports OBSARIA.GIS
Imports OBSARIA.GIS.ChangeDetection
Imports NtsFeature = NetTopologySuite.Features.Feature
Imports NtsShapefile = NetTopologySuite.IO.Esri.Shapefile

''' <summary>Create Bounding Polygon: the dialog's licence check, and the bounding polygon behind it.</summary>
Public Class ConcaveHullTests

    Private Const Utm12 As String = "PROJCS[""NAD_1983_UTM_Zone_12N"",GEOGCS[""GCS_North_American_1983"",DATUM[""D_North_American_1983"",SPHEROID[""GRS_1980"",6378137.0,298.257222101]],PRIMEM[""Greenwich"",0.0],UNIT[""Degree"",0.0174532925199433]],PROJECTION[""Transverse_Mercator""],PARAMETER[""False_Easting"",500000.0],PARAMETER[""False_Northing"",0.0],PARAMETER[""Central_Meridian"",-111.0],PARAMETER[""Scale_Factor"",0.9996],PARAMETER[""Latitude_Of_Origin"",0.0],UNIT[""Meter"",1.0]]"

    ''' <summary>Writes a point shapefile with NetTopologySuite: the points of an n x n grid at spacing 1 from (500, 4000).</summary>
    Private Shared Function WriteGrid(file As String, n As Integer) As String
        Dim factory As New NetTopologySuite.Geometries.GeometryFactory()
        NtsShapefile.WriteAllFeatures(Enumerable.Range(0, n * n).Select(Function(i) New NtsFeature(factory.CreatePoint(
            New NetTopologySuite.Geometries.Coordinate(500 + i Mod n, 4000 + i \ n)), New NetTopologySuite.Features.AttributesTable())), file, projection:=Utm12)
        Return file
    End Function

    <Fact>
    Public Sub DialogSaysArcInfoIsNeededAndKeepsOKDisabled()
        Using t As New TempFolder, host As New HostDriver
            ' A point layer in the map is offered as input, and the map's units come from its coordinate system.
            Dim layer As IFeatureLayer = New FeatureLayer With {.FeatureClass = Features.Features.GetFeatureClass(WriteGrid(t.Child("pts.shp"), 3))}
            host.App.MxDocument.FocusMap.AddLayer(layer)
            Dim message As String = Nothing, okEnabled As Boolean = True, units As String = Nothing, inputs As String() = Nothing
            Assert.True(host.Click("Create Bounding Polygon",
                Sub(f)
                    If TypeOf f Is ConcaveHullForm Then
                        okEnabled = HostDriver.Find(Of Button)(f, "btnOK").Enabled
                        units = HostDriver.Find(Of Label)(f, "lblUnits").Text
                        inputs = HostDriver.Find(Of ComboBox)(f, "cboPoints").Items.Cast(Of GISDataSource)().Select(Function(d) d.FullPath).ToArray()
                        ' A name typed before any input is picked is taken (no output folder yet).
                        HostDriver.Find(Of TextBox)(f, "txtOutput").Text = "Bounding.shp"
                        ' The form is handed over while it loads, under its message: it is cancelled once shown.
                        Dim cancel As Action = Sub() HostDriver.Find(Of Button)(f, "btnCancel").PerformClick()
                        If message Is Nothing Then AddHandler f.Shown, Sub() cancel() Else cancel()
                    Else
                        message = HostDriver.MessageText(f)
                        f.Close()
                    End If
                End Sub))
            Assert.Equal("This tool requires an ArcInfo license.", message)
            Assert.False(okEnabled)
            Assert.Equal("m", units)
            Assert.Equal({t.Child("pts.shp")}, inputs)
        End Using
    End Sub

    <Fact>
    Public Sub PointsOnASquareGiveOnePolygonCoveringThem()
        Using t As New TempFolder
            Dim points = NtsShapefile.ReadAllFeatures(WriteGrid(t.Child("pts.shp"), 11)).Select(Function(p) p.Geometry).ToList()
            Call New ConcaveHull(t.Child("pts.shp")).GenerateConcaveHull(t.Child("hull.shp"), 10)
            Dim hull = NtsShapefile.ReadAllFeatures(t.Child("hull.shp")).Single().Geometry
            Assert.Equal(1, hull.NumGeometries)
            ' Covering them to within 1% of the distance, as buffers are polygons with 8 sides to a quarter circle.
            Assert.All(points, Sub(p) Assert.True(hull.IsWithinDistance(p, 0.1)))
            ' The 10 x 10 square, less the shallow arcs of radius 5 between neighbouring points on its sides.
            Assert.InRange(hull.Area, 97.5, 100.0)
            Assert.Equal(Utm12, File.ReadAllText(t.Child("hull.prj")).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub FewerThanThreePointsAreRefused()
        Using t As New TempFolder
            Dim ex = Assert.Throws(Of Exception)(Function() New ConcaveHull(WriteGrid(t.Child("pts.shp"), 1)))
            Assert.Equal("A bounding polygon needs at least 3 points.", ex.Message)
        End Using
    End Sub

End Class
