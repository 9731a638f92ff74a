Imports OBSARIA.GIS
Imports OBSARIA.GIS.ArcMap.ArcMap

Public Class GISDataSourceTests

    <Fact>
    Public Sub PathsAreClassifiedByStorageType()
        Using t As New TempFolder
            ' A plain file that is no shapefile is taken for a raster file; its dataset name drops the extension.
            Dim dem = t.Child("dem.tif")
            File.WriteAllBytes(dem, New Byte() {0})
            Dim r As New GISDataSource(dem)
            Assert.Equal(BasicGISTypes.Raster, r.Type)
            Assert.Equal("dem", r.DatasetName)
            Assert.Equal(t.Path, r.Folder)

            ' A folder is taken for a raster too; a path that is neither is refused.
            Assert.Equal(BasicGISTypes.Raster, New GISDataSource(t.Path & "/").Type)
            Assert.Throws(Of Exception)(Function() New GISDataSource(t.Child("nothing.xyz")))
            Assert.Throws(Of Exception)(Function() New GISDataSource(""))
        End Using
    End Sub

End Class
