' Stand-in for the ArcObjects raster objects (namespaces ESRI.ArcGIS.Geodatabase and DataSourcesRaster): the
' raster dataset, raster, band and statistics objects behind IRasterDataset, IRaster, IRaster2, IRasterProps,
' IRasterBandCollection, IRasterBand and IRasterStatistics, over the raster engine's single-band GeoTIFF files
' (StandIn.RasterGrid); and ESRI.ArcGIS.Geometry's IPnt, which IRasterProps.MeanCellSize returns.
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.StandIn

Namespace ESRI.ArcGIS.Geometry

    Public Interface IPnt
        Property X As Double
        Property Y As Double
    End Interface

    Public Class DblPnt
        Implements IPnt
        Public Property X As Double Implements IPnt.X
        Public Property Y As Double Implements IPnt.Y
    End Class

End Namespace

Namespace ESRI.ArcGIS.Geodatabase

    ''' <summary>
    ''' A raster dataset: one raster file of a folder or *.gdb workspace, read when it is opened. It is also
    ''' the collection of its one band, and its own IGeoDataset and IDataset.
    ''' </summary>
    Friend Class RasterDatasetImpl
        Implements IRasterDataset, IGeoDataset, IDataset, IRasterBandCollection

        Friend ReadOnly Owner As IWorkspace
        Friend ReadOnly FilePath As String
        Private _grid As RasterGrid
        Private _band As RasterBandImpl

        Private Sub New(owner As IWorkspace, filePath As String, grid As RasterGrid)
            Me.Owner = owner : Me.FilePath = filePath : _grid = grid
        End Sub

        ''' <summary>Opens the raster called name in the workspace; a COMException when none can be read.</summary>
        Friend Shared Function Open(workspace As WorkspaceImpl, name As String) As RasterDatasetImpl
            If String.IsNullOrWhiteSpace(name) Then Throw New COMException("A raster dataset name is required.", &H80004005)
            Return OpenFile(workspace, RasterGrid.ResolvePath(IO.Path.Combine(workspace.Path, name)))
        End Function

        ''' <summary>Opens the raster file at path, in the folder or *.gdb workspace that holds it.</summary>
        Friend Shared Function FromFile(path As String) As RasterDatasetImpl
            Dim p = RasterGrid.ResolvePath(path)
            Dim dir = IO.Path.GetDirectoryName(p)
            Dim kind = If(dir.EndsWith(".gdb", StringComparison.OrdinalIgnoreCase), WorkspaceKind.FileGdb, WorkspaceKind.Raster)
            Return OpenFile(New WorkspaceImpl(dir, kind), p)
        End Function

        Private Shared Function OpenFile(workspace As IWorkspace, path As String) As RasterDatasetImpl
            If Not IO.File.Exists(path) Then
                Throw New COMException("The raster dataset " & IO.Path.GetFileName(path) & " does not exist in " & workspace.PathName & ".", &H80004005)
            End If
            Try
                Return New RasterDatasetImpl(workspace, path, RasterGrid.Load(path))
            Catch ex As Exception When Not TypeOf ex Is COMException
                Throw New COMException("Cannot open the raster dataset " & path & ": " & ex.Message, &H80004005)
            End Try
        End Function

        ''' <summary>Writes grid as the raster called name in workspace (any format is written as GeoTIFF).</summary>
        Friend Shared Function WriteNew(grid As RasterGrid, name As String, workspace As IWorkspace) As RasterDatasetImpl
            If workspace Is Nothing Then Throw New ArgumentNullException(NameOf(workspace))
            Dim p = RasterGrid.ResolvePath(IO.Path.Combine(workspace.PathName, name))
            If IO.File.Exists(p) Then Throw New COMException("The raster dataset " & name & " already exists in " & workspace.PathName & ".", &H80004005)
            grid.Clone().Save(p)
            Return OpenFile(workspace, p)
        End Function

        ''' <summary>The cells, as read when the dataset was opened (or last recalculated).</summary>
        Friend ReadOnly Property Grid As RasterGrid
            Get
                Return _grid
            End Get
        End Property

        Friend Sub Reload()
            _grid = RasterGrid.Load(FilePath)
        End Sub

        Friend ReadOnly Property Band As RasterBandImpl
            Get
                If _band Is Nothing Then _band = New RasterBandImpl(Me)
                Return _band
            End Get
        End Property

        Public ReadOnly Property CompleteName As String Implements IRasterDataset.CompleteName
            Get
                Return FilePath
            End Get
        End Property
        Public Function CreateDefaultRaster() As IRaster Implements IRasterDataset.CreateDefaultRaster
            Return New RasterImpl(Me)
        End Function

        Public ReadOnly Property Extent As IEnvelope Implements IGeoDataset.Extent
            Get
                Return RasterObjects.ExtentOf(_grid)
            End Get
        End Property
        Public ReadOnly Property SpatialReference As ISpatialReference Implements IGeoDataset.SpatialReference
            Get
                Return RasterObjects.SpatialReferenceOf(_grid)
            End Get
        End Property

        ''' <summary>The file name, without its extension inside a file geodatabase.</summary>
        Public ReadOnly Property Name As String Implements IDataset.Name
            Get
                Dim dir = IO.Path.GetDirectoryName(FilePath)
                If dir.EndsWith(".gdb", StringComparison.OrdinalIgnoreCase) Then Return IO.Path.GetFileNameWithoutExtension(FilePath)
                Return IO.Path.GetFileName(FilePath)
            End Get
        End Property
        Public ReadOnly Property BrowseName As String Implements IDataset.BrowseName
            Get
                Return Name
            End Get
        End Property
        Public ReadOnly Property Workspace As IWorkspace Implements IDataset.Workspace
            Get
                Return Owner
            End Get
        End Property
        Public ReadOnly Property FullName As IName Implements IDataset.FullName
            Get
                Throw New NotSupportedException("IDataset.FullName (raster dataset)")
            End Get
        End Property
        Public Sub Delete() Implements IDataset.Delete
            RasterGrid.Delete(FilePath)
        End Sub
        ''' <summary>A raster dataset holds no other datasets.</summary>
        Public ReadOnly Property Subsets As IEnumDataset Implements IDataset.Subsets
            Get
                Return New EnumDataset(New IDataset() {})
            End Get
        End Property

        Public ReadOnly Property Count As Integer Implements IRasterBandCollection.Count
            Get
                Return 1
            End Get
        End Property
        Public ReadOnly Property Bands As IEnumRasterBand Implements IRasterBandCollection.Bands
            Get
                Return New EnumRasterBand(Band)
            End Get
        End Property
        Public ReadOnly Property Item(index As Integer) As IRasterBand Implements IRasterBandCollection.Item
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index), "The raster has one band.")
                Return Band
            End Get
        End Property
        Public Function SaveAs(name As String, workspace As IWorkspace, format As String) As IDataset Implements IRasterBandCollection.SaveAs
            Return WriteNew(_grid, name, workspace)
        End Function
    End Class

    ''' <summary>The raster of a dataset (its one band), as CreateDefaultRaster and the raster operators give it.</summary>
    Friend Class RasterImpl
        Implements IRaster, IRaster2, IRasterProps, IGeoDataset, IRasterBandCollection

        Friend ReadOnly Dataset As RasterDatasetImpl

        Public Sub New(dataset As RasterDatasetImpl)
            Me.Dataset = dataset
        End Sub

        ' The output grid set through IRasterProps (Nothing and 0 keep the dataset's); SaveAs resamples onto it.
        Private _extent As IEnvelope, _width, _height As Integer

        Public Property Height As Integer Implements IRasterProps.Height
            Get
                Return If(_height > 0, _height, Dataset.Grid.Rows)
            End Get
            Set(value As Integer)
                _height = value
            End Set
        End Property
        Public Property Width As Integer Implements IRasterProps.Width
            Get
                Return If(_width > 0, _width, Dataset.Grid.Columns)
            End Get
            Set(value As Integer)
                _width = value
            End Set
        End Property
        Public Property Extent As IEnvelope Implements IRasterProps.Extent, IGeoDataset.Extent
            Get
                Return If(_extent, Dataset.Extent)
            End Get
            Set(value As IEnvelope)
                _extent = value
            End Set
        End Property
        Public ReadOnly Property SpatialReference As ISpatialReference Implements IRasterProps.SpatialReference, IGeoDataset.SpatialReference
            Get
                Return Dataset.SpatialReference
            End Get
        End Property
        Public Function MeanCellSize() As IPnt Implements IRasterProps.MeanCellSize
            Return New DblPnt With {.X = Dataset.Grid.CellWidth, .Y = Dataset.Grid.CellHeight}
        End Function

        Public ReadOnly Property AttributeTable As ITable Implements IRaster2.AttributeTable
            Get
                Throw New NotSupportedException("IRaster2.AttributeTable")
            End Get
        End Property

        Public ReadOnly Property Count As Integer Implements IRasterBandCollection.Count
            Get
                Return Dataset.Count
            End Get
        End Property
        Public ReadOnly Property Bands As IEnumRasterBand Implements IRasterBandCollection.Bands
            Get
                Return Dataset.Bands
            End Get
        End Property
        Public ReadOnly Property Item(index As Integer) As IRasterBand Implements IRasterBandCollection.Item
            Get
                Return Dataset.Item(index)
            End Get
        End Property
        Public Function SaveAs(name As String, workspace As IWorkspace, format As String) As IDataset Implements IRasterBandCollection.SaveAs
            If _extent Is Nothing AndAlso _width = 0 AndAlso _height = 0 Then Return Dataset.SaveAs(name, workspace, format)
            Return RasterDatasetImpl.WriteNew(Resampled(), name, workspace)
        End Function

        ''' <summary>The cells on the grid set through IRasterProps: each takes the value of the input cell its centre
        ''' falls in (nearest neighbour), NoData outside the input.</summary>
        Private Function Resampled() As RasterGrid
            Dim src = Dataset.Grid, e = Extent
            Dim g As New RasterGrid(Width, Height, e.XMin, e.YMax, (e.XMax - e.XMin) / Width, (e.YMax - e.YMin) / Height) With {
                .NoDataValue = src.NoDataValue, .Projection = src.Projection}
            For r = 0 To g.Rows - 1
                For c = 0 To g.Columns - 1
                    g(c, r) = src.ValueAt(g.CellCentreX(c), g.CellCentreY(r))
                Next
            Next
            Return g
        End Function
    End Class

    ''' <summary>The one band of a raster dataset; its statistics are computed on request and kept.</summary>
    Friend Class RasterBandImpl
        Implements IRasterBand

        Friend ReadOnly Dataset As RasterDatasetImpl
        Private _stats As RasterStatisticsImpl

        Public Sub New(dataset As RasterDatasetImpl)
            Me.Dataset = dataset
        End Sub

        Public Sub HasStatistics(ByRef hasStats As Boolean) Implements IRasterBand.HasStatistics
            hasStats = _stats IsNot Nothing
        End Sub
        ''' <summary>The band's statistics, computed first when there are none yet.</summary>
        Public ReadOnly Property Statistics As IRasterStatistics Implements IRasterBand.Statistics
            Get
                If _stats Is Nothing Then ComputeStatsAndHist()
                Return _stats
            End Get
        End Property
        Public Sub ComputeStatsAndHist() Implements IRasterBand.ComputeStatsAndHist
            _stats = New RasterStatisticsImpl(Me)
        End Sub
        Public ReadOnly Property Bandname As String Implements IRasterBand.Bandname
            Get
                Return "Band_1"
            End Get
        End Property
    End Class

    ''' <summary>Minimum and maximum over the data cells (NoData left out).</summary>
    Friend Class RasterStatisticsImpl
        Implements IRasterStatistics

        Private ReadOnly _band As RasterBandImpl
        Private _s As RasterGridStatistics

        Public Sub New(band As RasterBandImpl)
            _band = band
            _s = band.Dataset.Grid.ComputeStatistics()
        End Sub

        ''' <summary>Reads the file again and computes the statistics anew.</summary>
        Public Sub Recalculate() Implements IRasterStatistics.Recalculate
            _band.Dataset.Reload()
            _s = _band.Dataset.Grid.ComputeStatistics()
        End Sub
        Public ReadOnly Property Minimum As Double Implements IRasterStatistics.Minimum
            Get
                Return _s.Min
            End Get
        End Property
        Public ReadOnly Property Maximum As Double Implements IRasterStatistics.Maximum
            Get
                Return _s.Max
            End Get
        End Property
    End Class

    Friend Class EnumRasterBand
        Implements IEnumRasterBand
        Private ReadOnly _band As IRasterBand
        Private _done As Boolean
        Public Sub New(band As IRasterBand)
            _band = band
        End Sub
        Public Function [Next]() As IRasterBand Implements IEnumRasterBand.Next
            If _done Then Return Nothing
            _done = True
            Return _band
        End Function
    End Class

    ''' <summary>What the raster objects and operators share: extents, spatial references, the grid behind an object.</summary>
    Friend Module RasterObjects

        Function ExtentOf(grid As RasterGrid) As IEnvelope
            Dim e As New Envelope() With {.SpatialReference = SpatialReferenceOf(grid)}
            e.PutCoords(grid.XMin, grid.YMin, grid.XMax, grid.YMax)
            Return e
        End Function

        ''' <summary>The reference in the raster's .prj; an unknown coordinate system when it has none.</summary>
        Function SpatialReferenceOf(grid As RasterGrid) As ISpatialReference
            Return If(SpatialReferenceWkt.FromWkt(grid.Projection), New UnknownCoordinateSystem())
        End Function

        ''' <summary>
        ''' The cells behind a raster argument: a raster path (relative ones against folder, when given), a
        ''' raster dataset, a raster or a raster layer.
        ''' </summary>
        Function GridOf(value As Object, Optional folder As String = Nothing) As RasterGrid
            If TypeOf value Is String Then Return RasterGrid.Load(InFolder(CStr(value), folder))
            If TypeOf value Is RasterDatasetImpl Then Return CType(value, RasterDatasetImpl).Grid
            If TypeOf value Is RasterImpl Then Return CType(value, RasterImpl).Dataset.Grid
            If TypeOf value Is Carto.IRasterLayer Then Return GridOf(CType(value, Carto.IRasterLayer).Raster)
            Throw New ArgumentException("Not a raster: " & If(value Is Nothing, "Nothing", value.GetType().Name))
        End Function

        ''' <summary>A path as it is, or joined to folder when it is relative and folder is given.</summary>
        Function InFolder(path As String, folder As String) As String
            Dim p = RasterGrid.NormalisePath(path.Trim())
            If String.IsNullOrEmpty(folder) OrElse IO.Path.IsPathRooted(p) Then Return p
            Return IO.Path.Combine(RasterGrid.NormalisePath(folder), p)
        End Function

        ''' <summary>
        ''' IMapAlgebraOp.Execute: the expression over the bound rasters, written as a new raster in the
        ''' output workspace (the temporary folder when there is none) and returned as a raster.
        ''' </summary>
        Function ExecuteMapAlgebra(bound As IDictionary(Of String, IGeoDataset), expression As String, outWorkspace As IWorkspace) As IGeoDataset
            Dim grids As New Dictionary(Of String, RasterGrid)(StringComparer.OrdinalIgnoreCase)
            For Each kv In bound
                grids(kv.Key) = GridOf(kv.Value)
            Next
            Dim result = MapAlgebra.Evaluate(expression, grids)
            Dim folder = If(outWorkspace Is Nothing, IO.Path.GetTempPath(), outWorkspace.PathName)
            Dim n = 0, path As String
            Do
                n += 1
                path = RasterGrid.ResolvePath(IO.Path.Combine(folder, "mapalg" & n & ".tif"))
            Loop While IO.File.Exists(path)
            result.Save(path)
            Return CType(RasterDatasetImpl.FromFile(path).CreateDefaultRaster(), IGeoDataset)
        End Function

    End Module

End Namespace
