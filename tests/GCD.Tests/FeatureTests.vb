Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports OBSARIA.GIS
Imports OBSARIA.GIS.ArcMap.ArcMap
Imports NtsFeature = NetTopologySuite.Features.Feature
Imports NtsAttributes = NetTopologySuite.Features.AttributesTable
Imports NtsShapefile = NetTopologySuite.IO.Esri.Shapefile

''' <summary>Feature classes of the stand-in, through the library's own feature helpers.</summary>
Public Class FeatureTests

    Private Const Utm12 As String = "PROJCS[""NAD_1983_UTM_Zone_12N"",GEOGCS[""GCS_North_American_1983"",DATUM[""D_North_American_1983"",SPHEROID[""GRS_1980"",6378137.0,298.257222101]],PRIMEM[""Greenwich"",0.0],UNIT[""Degree"",0.0174532925199433]],PROJECTION[""Transverse_Mercator""],PARAMETER[""False_Easting"",500000.0],PARAMETER[""False_Northing"",0.0],PARAMETER[""Central_Meridian"",-111.0],PARAMETER[""Scale_Factor"",0.9996],PARAMETER[""Latitude_Of_Origin"",0.0],UNIT[""Meter"",1.0]]"

    ''' <summary>Writes folder/name.shp with NetTopologySuite: a point per value at (value, 10 x value), field VAL, and a .prj.</summary>
    Private Shared Function WritePoints(folder As String, name As String, ParamArray values As Integer()) As String
        Dim factory As New NetTopologySuite.Geometries.GeometryFactory()
        Dim features = values.Select(Function(v) New NtsFeature(factory.CreatePoint(New NetTopologySuite.Geometries.Coordinate(v, 10 * v)),
                                                                 New NtsAttributes From {{"VAL", v}})).ToList()
        Dim shp As String = IO.Path.Combine(folder, name & ".shp")
        NtsShapefile.WriteAllFeatures(features, shp, projection:=Utm12)
        Return shp
    End Function

    <Fact>
    Public Sub CreatedShapefileWithAddedFieldsOpensInNetTopologySuite()
        Using t As New TempFolder
            Dim sr As ISpatialReference = CType(Features.GetFeatureClass(WritePoints(t.Path, "input", 1)), IGeoDataset).SpatialReference
            Assert.Equal("NAD_1983_UTM_Zone_12N", sr.Name)

            Dim fc As IFeatureClass = Features.CreateNewShapeFile("out.shp", t.Path, esriGeometryType.esriGeometryPoint, False, sr)
            Dim iName As Integer = ShapeFile.AddField(fc, "Name", esriFieldType.esriFieldTypeString, 12)
            Dim iCount As Integer = ShapeFile.AddField(fc, "Count", esriFieldType.esriFieldTypeInteger)
            Assert.Equal(iName, ShapeFile.AddField(fc, "NAME", esriFieldType.esriFieldTypeString, 12))
            Assert.Equal({"FID", "Shape", "Id", "Name", "Count"}, Enumerable.Range(0, fc.Fields.FieldCount).Select(Function(i) fc.Fields.Field(i).Name))
            Assert.Equal(esriFieldType.esriFieldTypeString, fc.Fields.Field(iName).Type)
            Assert.Equal(12, fc.Fields.Field(iName).Length)
            Assert.Equal(esriGeometryType.esriGeometryPoint, fc.Fields.Field(1).GeometryDef.GeometryType)

            Dim buffer As IFeatureBuffer = fc.CreateFeatureBuffer()
            Dim cursor As IFeatureCursor = fc.Insert(True)
            For i As Integer = 1 To 3
                buffer.Shape = New Point() With {.X = i, .Y = 10 * i}
                buffer.Value(iName) = "p" & i
                buffer.Value(iCount) = i
                cursor.InsertFeature(buffer)
            Next
            cursor.Flush()
            Assert.Equal(3L, Features.GetNumberOfFeatures(t.Child("out.shp")))

            Dim read = NtsShapefile.ReadAllFeatures(t.Child("out.shp"))
            Assert.Equal(3, read.Length)
            Assert.Equal("p2", read(1).Attributes("Name"))
            Assert.Equal(2, Convert.ToInt32(read(1).Attributes("Count")))
            Assert.Equal(20.0, read(1).Geometry.Coordinate.Y)
            Assert.Equal(Utm12, File.ReadAllText(t.Child("out.prj")).Trim())
            ' Created again, it replaces the shapefile.
            Assert.Equal(0, Features.CreateNewShapeFile("out.shp", t.Path, esriGeometryType.esriGeometryPoint, False, sr).FeatureCount(Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub FeaturesAreCountedWithAndWithoutWhereClause()
        Using t As New TempFolder
            Dim shp As String = WritePoints(t.Path, "pts", 1, 2, 3, 4)
            Assert.Equal(4L, Features.GetNumberOfFeatures(shp))
            Assert.Equal(2, Features.GetFeatureCount(shp, """VAL"" > 2"))
            Assert.Equal(1, Features.GetFeatureCount(shp, """FID"" = 3"))
            ' A class whose folder does not exist counts 0; a missing class in an existing folder is an error.
            Assert.Equal(0L, Features.GetNumberOfFeatures(t.Child("nowhere/pts.shp")))
            Assert.Throws(Of COMException)(Function() Features.GetFeatureClass(t.Child("missing.shp")))
        End Using
    End Sub

    <Fact>
    Public Sub DataSourcesExistForShapefilesAndGdbFeatureClasses()
        Using t As New TempFolder
            Dim shp As String = WritePoints(t.Path, "pts", 1, 2, 3)
            Dim points As New GISDataSource(shp)
            Assert.Equal(BasicGISTypes.Point, points.Type)
            Assert.True(points.Exists())
            Assert.Equal(t.Path, points.Workspace.PathName)

            Dim gdb As String = t.Child("survey.gdb")
            Assert.True(FileGeodatabase.CreateFileGdbWorkspace(gdb))
            Dim sr As ISpatialReference = CType(Features.GetFeatureClass(shp), IGeoDataset).SpatialReference
            Features.CreateFeatureClass(IO.Path.Combine(gdb, "lines"), esriGeometryType.esriGeometryPolyline, False, sr)
            Dim lines As New GISDataSource(IO.Path.Combine(gdb, "lines"))
            Assert.Equal(BasicGISTypes.Line, lines.Type)
            Assert.True(lines.Exists())
            Assert.Equal(gdb, lines.Folder)

            ' A feature class the .gdb does not hold cannot be opened.
            Assert.Throws(Of COMException)(Function() New GISDataSource(IO.Path.Combine(gdb, "missing")))
        End Using
    End Sub

    <Fact>
    Public Sub LineEndsGoToAnInMemoryPointClassInTheLayersSpatialReference()
        Using t As New TempFolder
            Dim layer As ILayer = New GISDataSource(WritePoints(t.Path, "pts", 1)).Layer
            Assert.Equal("pts", layer.Name)
            Assert.Equal(1, CType(layer, IFeatureLayer).FeatureClass.FeatureCount(Nothing))
            Dim line As IPolyline = New Polyline()
            line.FromPoint = New Point() With {.X = 1, .Y = 2}
            line.ToPoint = New Point() With {.X = 5, .Y = 2}

            Dim fc As IFeatureClass = Features.ConvertLineToFeatureclass(layer, line)
            Assert.Equal(2, fc.FeatureCount(Nothing))
            Assert.Equal("NAD_1983_UTM_Zone_12N", CType(fc, IGeoDataset).SpatialReference.Name)
            Dim env As IEnvelope = CType(fc, IGeoDataset).Extent
            Assert.Equal({1.0, 2.0, 5.0, 2.0}, {env.XMin, env.YMin, env.XMax, env.YMax})
            CType(fc, IDataset).Delete()
        End Using
    End Sub

    ''' <summary>When the browse dialog shows, types the path into its file name box and presses Open.</summary>
    Private Shared Sub PickInBrowseDialog(path As String)
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().FirstOrDefault(Function(f) f.Text = "Browse" AndAlso f.Visible)
                If dialog Is Nothing Then Return
                timer.Stop()
                dialog.Controls.OfType(Of Windows.Forms.ComboBox)().First(Function(c) c.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDown).Text = path
                dialog.Controls.OfType(Of Windows.Forms.Button)().First(Function(b) b.Text = "Open").PerformClick()
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub BrowseOpenLayerGivesShapefilesAndGdbFeatureClasses()
        Using t As New TempFolder
            Dim sFolder As String = Nothing, sName As String = Nothing
            Dim shp As String = WritePoints(t.Path, "pts", 1)
            PickInBrowseDialog(shp)
            Assert.Equal(shp, Features.BrowseOpenLayer("Browse", sFolder, sName, esriGeometryType.esriGeometryPoint))
            Assert.Equal({t.Path, "pts"}, {sFolder, sName})

            ' A feature class of a .gdb folder is named without its file's extension.
            Dim gdb As String = t.Child("survey.gdb")
            Directory.CreateDirectory(gdb)
            WritePoints(gdb, "cloud", 1)
            PickInBrowseDialog(IO.Path.Combine(gdb, "cloud.shp"))
            Assert.Equal(IO.Path.Combine(gdb, "cloud"), Features.BrowseOpenLayer("Browse", sFolder, sName))
            Assert.Equal({gdb, "cloud"}, {sFolder, sName})
        End Using
    End Sub

    <Fact>
    Public Sub PolygonsWithHolesAndMultipointsRoundTrip()
        Using t As New TempFolder
            Dim factory As New NetTopologySuite.Geometries.GeometryFactory()
            Dim ring = Function(x0 As Double, x1 As Double) factory.CreateLinearRing({New NetTopologySuite.Geometries.Coordinate(x0, x0), New NetTopologySuite.Geometries.Coordinate(x0, x1),
                                                                                     New NetTopologySuite.Geometries.Coordinate(x1, x1), New NetTopologySuite.Geometries.Coordinate(x1, x0),
                                                                                     New NetTopologySuite.Geometries.Coordinate(x0, x0)})
            Dim gdb As String = t.Child("masks.gdb")
            Directory.CreateDirectory(gdb)
            Dim shp As String = IO.Path.Combine(gdb, "mask.shp")
            NtsShapefile.WriteAllFeatures({New NtsFeature(factory.CreatePolygon(ring(0, 10), {ring(4, 6)}), New NtsAttributes From {{"Zone", "a"}})}, shp)

            Dim fc As IFeatureClass = Features.GetFeatureClass(IO.Path.Combine(gdb, "mask"))
            Dim poly As IPolygon = Features.GetFirstGeometry(fc)
            Assert.True(Features.IsPointIn(poly, New Point() With {.X = 2, .Y = 2}))
            Assert.False(Features.IsPointIn(poly, New Point() With {.X = 5, .Y = 5}))
            Features.AddGeometry(poly, fc)
            Assert.Equal({96.0, 96.0}, NtsShapefile.ReadAllFeatures(shp).Select(Function(f) f.Geometry.Area))

            Dim mp As String = t.Child("cloud.shp")
            NtsShapefile.WriteAllFeatures({New NtsFeature(factory.CreateMultiPointFromCoords({New NetTopologySuite.Geometries.Coordinate(1, 1), New NetTopologySuite.Geometries.Coordinate(2, 3)}),
                                                          New NtsAttributes From {{"ID", 1}})}, mp)
            Dim cloud As IFeatureClass = Features.GetFeatureClass(mp)
            Assert.Equal(esriGeometryType.esriGeometryMultipoint, cloud.ShapeType)
            Assert.Equal(3.0, CType(Features.GetFirstGeometry(cloud), IPointCollection).Point(1).Y)
        End Using
    End Sub

    <Fact>
    Public Sub PointsAlongALineGoToAZShapefile()
        Using t As New TempFolder
            Dim factory As New NetTopologySuite.Geometries.GeometryFactory()
            Dim line = factory.CreateLineString({New NetTopologySuite.Geometries.Coordinate(0, 0), New NetTopologySuite.Geometries.Coordinate(10, 0)})
            NtsShapefile.WriteAllFeatures({New NtsFeature(line, New NtsAttributes From {{"ID", 1}})}, t.Child("xs.shp"), projection:=Utm12)

            Assert.Equal(4, Features.LineToPointsAtInterval(t.Child("xs.shp"), t.Child("pts.shp"), 4))
            Dim read = NtsShapefile.ReadAllFeatures(t.Child("pts.shp"))
            Assert.Equal({0.0, 4.0, 8.0, 10.0}, read.Select(Function(f) f.Geometry.Coordinate.X))
            Assert.Equal({1, 1, 2, 3}, read.Select(Function(f) Convert.ToInt32(f.Attributes("Seq"))))
            Assert.Equal(0.0, read(3).Geometry.Coordinate.Z)
        End Using
    End Sub

    <Fact>
    Public Sub StoredShapesAndDeletedShapefilesReachTheDisk()
        Using t As New TempFolder
            Dim factory As New NetTopologySuite.Geometries.GeometryFactory()
            Dim shp As String = t.Child("xs.shp")
            Dim line = factory.CreateLineString({New NetTopologySuite.Geometries.Coordinate(0, 0), New NetTopologySuite.Geometries.Coordinate(10, 0)})
            NtsShapefile.WriteAllFeatures({New NtsFeature(line, New NtsAttributes From {{"ID", 1}})}, shp)

            Features.ReverseOrientation(New FileInfo(shp))
            Dim reversed = NtsShapefile.ReadAllFeatures(shp)(0).Geometry.Coordinates
            Assert.Equal({10.0, 0.0}, {reversed(0).X, reversed(1).X})
            Assert.Equal(10.0, Features.GetPolylineLength(shp))

            ShapeFile.DeleteShapefile(shp)
            Assert.Empty(Directory.GetFiles(t.Path, "xs.*"))
        End Using
    End Sub

End Class
