Imports ESRI.ArcGIS.StandIn
Imports OBSARIA.GIS
Imports OBSARIA.GIS.Concurrency

Public Class RasterTests

    Private Const Utm12 As String = "PROJCS[""NAD_1983_UTM_Zone_12N"",GEOGCS[""GCS_North_American_1983"",DATUM[""D_North_American_1983"",SPHEROID[""GRS_1980"",6378137.0,298.257222101]],PRIMEM[""Greenwich"",0.0],UNIT[""Degree"",0.0174532925199433]],PROJECTION[""Transverse_Mercator""],PARAMETER[""False_Easting"",500000.0],PARAMETER[""False_Northing"",0.0],PARAMETER[""Central_Meridian"",-111.0],PARAMETER[""Scale_Factor"",0.9996],PARAMETER[""Latitude_Of_Origin"",0.0],UNIT[""Meter"",1.0]]"

    ''' <summary>Test input: a 3 x 2 GeoTIFF with its top-left corner at (xMin, yMax); NaN cells are NoData.</summary>
    Private Shared Function WriteGrid(path As String, values As Single(), Optional xMin As Double = 1000, Optional yMax As Double = 2000,
                                      Optional cellSize As Double = 2, Optional prj As String = Utm12) As String
        Dim g As New RasterGrid(3, 2, xMin, yMax, cellSize) With {.Projection = prj, .NoDataValue = -9999}
        Array.Copy(values, g.Values, values.Length)
        g.Save(path)
        Return path
    End Function

    Private Shared Sub AssertCells(expected As Single(), path As String)
        Dim actual = RasterGrid.Load(path).Values
        Assert.Equal(expected.Length, actual.Length)
        For i = 0 To expected.Length - 1
            If Single.IsNaN(expected(i)) Then
                Assert.True(Single.IsNaN(actual(i)), "cell " & i & " should be NoData, is " & actual(i))
            Else
                Assert.Equal(expected(i), actual(i), 5)
            End If
        Next
    End Sub

    <Fact>
    Public Sub RasterExistsAndLinearUnits()
        Using t As New TempFolder
            Dim dem = WriteGrid(t.Child("dem.tif"), {1, 2, 3, 4, 5, 6})
            Dim plain = WriteGrid(t.Child("plain.tif"), {1, 2, 3, 4, 5, 6}, prj:="")

            Assert.True(Raster.Raster.RasterExists(dem))
            Assert.True(Raster.Raster.RasterExists(t.Path, "dem.tif"))
            Assert.False(Raster.Raster.RasterExists(t.Child("missing.tif")))
            Assert.False(Raster.Raster.RasterExists(t.Child("dem")))

            Assert.Equal("Meter", Raster.Raster.GetRasterLinearUnits(dem).Name)
            Assert.Null(Raster.Raster.GetRasterLinearUnits(plain))

            ' In a file geodatabase a raster is named without extension.
            Dim gdbDem = WriteGrid(Path.Combine(Directory.CreateDirectory(t.Child("survey.gdb")).FullName, "dem.tif"), {1, 2, 3, 4, 5, 6})
            Dim inGdb = Path.Combine(t.Child("survey.gdb"), "dem")
            Assert.True(Raster.Raster.RasterExists(inGdb))
            Assert.Equal("Meter", Raster.Raster.GetRasterLinearUnits(inGdb).Name)
        End Using
    End Sub

    <Fact>
    Public Sub PropagatedErrorIsTheRootSumOfSquares()
        Using t As New TempFolder
            Dim e1 = WriteGrid(t.Child("e1.tif"), {0.3F, 3, Single.NaN, 1, 0, 0.6F})
            Dim e2 = WriteGrid(t.Child("e2.tif"), {0.4F, 4, 1, Single.NaN, 2, 0.8F})
            GP.Helpers.CalculatePropagatedError(e1, e2, t.Child("prop.tif"))
            AssertCells({0.5F, 5, Single.NaN, Single.NaN, 2, 1}, t.Child("prop.tif"))
        End Using
    End Sub

    <Fact>
    Public Sub ThresholdKeepsChangesBeyondTheThreshold()
        Using t As New TempFolder
            Dim dod = WriteGrid(t.Child("dod.tif"), {-0.8F, 0.3F, 0.5F, 1.2F, Single.NaN, -0.2F})
            Dim thr = WriteGrid(t.Child("thr.tif"), {0.5F, 0.5F, 0.5F, 0.5F, 0.5F, Single.NaN})
            GP.Helpers.ThresholdRaster(dod, thr, t.Child("thresholded.tif"))
            AssertCells({-0.8F, Single.NaN, Single.NaN, 1.2F, Single.NaN, Single.NaN}, t.Child("thresholded.tif"))
        End Using
    End Sub

    <Fact>
    Public Sub RasterCalculatorOnAMissingRasterFails()
        Using t As New TempFolder
            Dim e1 = WriteGrid(t.Child("e1.tif"), {1, 2, 3, 4, 5, 6})
            Dim ex = Assert.ThrowsAny(Of Exception)(Sub() GP.Helpers.CalculatePropagatedError(e1, t.Child("missing.tif"), t.Child("prop.tif")))
            Assert.Contains("missing.tif", ex.Message)
            Assert.False(File.Exists(t.Child("prop.tif")))
        End Using
    End Sub

    <Fact>
    Public Sub ConcurrencyComparesGridSizeCellSizeAndOrigin()
        Using t As New TempFolder
            Dim a = WriteGrid(t.Child("a.tif"), {1, 2, 3, 4, 5, 6})
            Dim b = WriteGrid(t.Child("b.tif"), {6, 5, 4, 3, 2, 1})
            Dim shifted = WriteGrid(t.Child("shifted.tif"), {1, 2, 3, 4, 5, 6}, xMin:=1001)
            Dim coarse = WriteGrid(t.Child("coarse.tif"), {1, 2, 3, 4, 5, 6}, cellSize:=4)

            Dim info As New DEMInfoClass(a)
            Assert.Equal(2.0, info.rows)
            Assert.Equal(3.0, info.columns)
            Assert.Equal("1000 1996 1006 2000", info.Rectangle)
            Assert.True(info.isConcurrent(b))
            Assert.False(info.isConcurrent(shifted))
            Assert.False(info.isConcurrent(coarse))
        End Using
    End Sub

    <Fact>
    Public Sub ConcurrencyWithAMissingRasterIsFalse()
        Using t As New TempFolder
            Dim a = WriteGrid(t.Child("a.tif"), {1, 2, 3, 4, 5, 6})
            Dim missing As New DEMInfoClass(t.Child("missing.tif"))
            Assert.Equal(0.0, missing.rows)
            Assert.False(New DEMInfoClass(a).isConcurrent(t.Child("missing.tif")))
        End Using
    End Sub

    <Fact>
    Public Sub PropertiesAndStatisticsAreReadThroughTheRasterObjects()
        Using t As New TempFolder
            Dim dem = WriteGrid(t.Child("dem.tif"), {1, 2, Single.NaN, 4, 5, 6}, xMin:=500.5, yMax:=800, cellSize:=0.5)
            Dim cell, left, bottom, right, top As Double
            Raster.Raster.GetRasterProperties(dem, cell, left, bottom, right, top)
            Assert.Equal(0.5, cell)
            Assert.Equal({500.5, 799.0, 502.0, 800.0}, {left, bottom, right, top})

            Dim ds = Raster.Raster.GetRasterDataset(dem)
            Raster.Raster.CalculateStatistics(ds)
            Assert.Equal(1.0, Raster.Raster.GetMinimum(ds))
            Assert.Equal(6.0, Raster.Raster.GetMaximum(ds))

            Dim layer = Raster.Raster.GetRasterLayer(dem)
            Assert.Equal("dem.tif", layer.Name)
            Assert.Equal(dem, layer.FilePath)
        End Using
    End Sub

    <Fact>
    Public Sub SavedRasterKeepsItsGridNoDataAndSpatialReference()
        Using t As New TempFolder
            Dim dem = WriteGrid(t.Child("dem.tif"), {1.25F, Single.NaN, 3, -4, 5, 6.5F}, xMin:=431000, yMax:=4100000, cellSize:=1)
            Dim copies = Directory.CreateDirectory(t.Child("copies")).FullName
            Raster.Raster.SaveRaster(Raster.Raster.GetRasterDataset(dem), copies, "copy.tif")

            Dim original = RasterGrid.Load(dem), copy = RasterGrid.Load(Path.Combine(copies, "copy.tif"))
            Assert.True(copy.SameGridAs(original))
            Assert.Equal(original.Values, copy.Values)
            Assert.Equal(-9999.0, copy.NoDataValue)
            Assert.Equal(Utm12, copy.Projection)

            ' A second save under the same name replaces the first only when asked to.
            Assert.ThrowsAny(Of Exception)(Sub() Raster.Raster.SaveRaster(Raster.Raster.GetRasterDataset(dem), copies, "copy.tif"))
            Raster.Raster.SaveRaster(Raster.Raster.GetRasterDataset(dem), copies, "copy.tif", True)
            Assert.Equal(original.Values, RasterGrid.Load(Path.Combine(copies, "copy.tif")).Values)
        End Using
    End Sub

    <Fact>
    Public Sub MapAlgebraOperatorWritesItsResultToTheWorkspace()
        Using t As New TempFolder
            Dim dem = WriteGrid(t.Child("dem.tif"), {1, 2, Single.NaN, 4, 5, 6})
            WorkspaceManager.WorkspacePath = t.Path
            Try
                Dim result = Raster.Raster.CalculateMapAlgebra("Con([R1] > 1, [R1] * 2)", Raster.Raster.GetRasterDataset(dem))
                Assert.Equal(4.0, Raster.Raster.GetMinimum(result))
                Assert.Equal(12.0, Raster.Raster.GetMaximum(result))
                Assert.Equal(2, Directory.GetFiles(t.Path, "*.tif").Length)
            Finally
                WorkspaceManager.WorkspacePath = Nothing
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CopyAndDeleteRasters()
        Using t As New TempFolder
            Dim dem = WriteGrid(t.Child("dem.tif"), {1, 2, 3, 4, 5, Single.NaN})
            GP.DataManagement.CopyRaster(dem, t.Child("copy.tif"), False)
            AssertCells({1, 2, 3, 4, 5, Single.NaN}, t.Child("copy.tif"))
            Assert.True(File.Exists(t.Child("copy.prj")))

            GP.DataManagement.Delete(t.Child("copy.tif"))
            Assert.False(File.Exists(t.Child("copy.tif")))
            Assert.False(File.Exists(t.Child("copy.prj")))
            Assert.ThrowsAny(Of Exception)(Sub() GP.DataManagement.Delete(t.Child("copy.tif")))

            Raster.Raster.DeleteRastersInDirectory(t.Path)
            Assert.Empty(Directory.GetFiles(t.Path, "*.tif"))
        End Using
    End Sub

End Class
