Imports System.Windows.Forms
Imports ESRI.ArcGIS.StandIn
Imports GCD
Imports NtsFeature = NetTopologySuite.Features.Feature
Imports NtsAttributes = NetTopologySuite.Features.AttributesTable
Imports NtsShapefile = NetTopologySuite.IO.Esri.Shapefile

''' <summary>Point Cloud to DEM, from the command through its dialog.</summary>
Public Class PCtoDEMTests

    ''' <summary>Writes folder/points.shp: a point per (x, y, elevation) triple, fields ELEV (number) and NAME (text).</summary>
    Private Shared Function WritePoints(folder As String, ParamArray xyz As Double()) As String
        Dim factory As New NetTopologySuite.Geometries.GeometryFactory()
        Dim features As New List(Of NtsFeature)
        For i As Integer = 0 To xyz.Length - 1 Step 3
            features.Add(New NtsFeature(factory.CreatePoint(New NetTopologySuite.Geometries.Coordinate(xyz(i), xyz(i + 1))),
                                        New NtsAttributes From {{"ELEV", xyz(i + 2)}, {"NAME", "p" & i}}))
        Next
        Dim shp As String = IO.Path.Combine(folder, "points.shp")
        NtsShapefile.WriteAllFeatures(features, shp)
        Return shp
    End Function

    ''' <summary>Clicks Point Cloud to DEM, browses to the points, picks the field (if any), cell size 1 and the output,
    ''' clicks OK (then Cancel, if the dialog is still open); returns the messages shown and the fields offered.</summary>
    Private Shared Function Run(host As HostDriver, points As String, field As String, output As String, ByRef fields As String()) As List(Of String)
        Dim messages As New List(Of String)
        Dim offered As String() = Nothing
        Assert.True(host.Click("Point Cloud to DEM",
            Sub(f)
                If TypeOf f Is PCtoDEMForm Then
                    HostDriver.Find(Of Button)(f, "btnBrowsePoints").PerformClick()
                    Dim cboElevation = HostDriver.Find(Of ComboBox)(f, "cboElevation")
                    offered = cboElevation.Items.Cast(Of String)().ToArray()
                    cboElevation.SelectedItem = field
                    HostDriver.Find(Of NumericUpDown)(f, "nbrCellSize").Value = 1
                    HostDriver.Find(Of TextBox)(f, "txtOutput").Text = output
                    HostDriver.Find(Of Button)(f, "btnOK").PerformClick()
                    ' After a message the dialog stays open with what was entered.
                    If messages.Count > 0 Then Assert.True(f.Visible AndAlso HostDriver.Find(Of TextBox)(f, "txtOutput").Text = output)
                    If f.Visible Then HostDriver.Find(Of Button)(f, "btnCancel").PerformClick()
                ElseIf HostDriver.MessageText(f) IsNot Nothing Then
                    messages.Add(HostDriver.MessageText(f))
                    f.Close()
                Else
                    HostDriver.ChooseFile(f, points)
                End If
            End Sub))
        fields = offered
        Return messages
    End Function

    <Fact>
    Public Sub PointsBecomeADEMOfCellMeansInTheMap()
        Using t As New TempFolder, host As New HostDriver
            ' Cells of 1 over x 0..3, y 0..2: two points in the bottom-left cell, two in the top-middle one, one each
            ' in the top-left and bottom-right cells, none in the other two.
            Dim shp = WritePoints(t.Path, 0.2, 0.2, 10, 0.8, 0.6, 12, 2.5, 0.5, 5, 0.5, 1.5, 7, 1.5, 1.5, 4, 1.2, 1.9, 6)
            Dim fields As String() = Nothing
            Assert.Empty(Run(host, shp, "ELEV", t.Child("dem.tif"), fields))
            Assert.Equal({"ELEV"}, fields)

            Dim dem = RasterGrid.Load(t.Child("dem.tif"))
            Assert.Equal({3.0, 2, 0, 2, 1}, {dem.Columns, dem.Rows, dem.XMin, dem.YMax, dem.CellSize})
            Dim expected As Single() = {7, 5, Single.NaN, 11, Single.NaN, 5}
            For i = 0 To expected.Length - 1
                If Single.IsNaN(expected(i)) Then Assert.True(Single.IsNaN(dem.Values(i)), "cell " & i & " should be NoData") Else Assert.Equal(expected(i), dem.Values(i), 5)
            Next
            Dim map = host.App.MxDocument.FocusMap
            Assert.Equal(1, map.LayerCount)
            Assert.Equal("dem", map.Layer(0).Name)
        End Using
    End Sub

    <Fact>
    Public Sub NoElevationFieldShowsTheMessageAndWritesNothing()
        Using t As New TempFolder, host As New HostDriver
            Dim shp = WritePoints(t.Path, 0.5, 0.5, 10)
            Assert.Equal({"Please select the field that holds the elevation to continue."}, Run(host, shp, Nothing, t.Child("dem.tif"), Nothing))
            ' An output in a folder that does not exist: the error's message.
            Assert.Contains("Error creating DEM from point cloud", Run(host, shp, "ELEV", t.Child("none/dem.tif"), Nothing).Single())
            Assert.False(File.Exists(t.Child("dem.tif")))
            Assert.Equal(0, host.App.MxDocument.FocusMap.LayerCount)
        End Using
    End Sub

End Class
