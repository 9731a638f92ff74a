' Stand-in for GDAL's .NET binding (namespace OSGeo.GDAL): only what this project calls. Datasets are
' the stand-in's GeoTIFF rasters, read through ESRI.ArcGIS.StandIn.RasterGrid.
Imports ESRI.ArcGIS.StandIn

Namespace OSGeo.GDAL

    Public Enum Access
        GA_ReadOnly = 0
        GA_Update = 1
    End Enum

    Public NotInheritable Class Gdal
        Private Sub New()
        End Sub

        ''' <summary>Nothing to register: the one format is read by RasterGrid.</summary>
        Public Shared Sub AllRegister()
        End Sub

        ''' <summary>The dataset, or Nothing when the file is missing or cannot be read.</summary>
        Public Shared Function Open(utf8_path As String, eAccess As Access) As Dataset
            If eAccess <> Access.GA_ReadOnly Then Throw New NotSupportedException("Gdal.Open(GA_Update)")
            Try
                Return New Dataset(RasterGrid.Load(utf8_path))
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is NotSupportedException OrElse TypeOf ex Is UnauthorizedAccessException
                Return Nothing
            End Try
        End Function
    End Class

    Public Class Dataset
        Implements IDisposable
        Private ReadOnly _grid As RasterGrid

        Friend Sub New(grid As RasterGrid)
            _grid = grid
        End Sub

        ''' <summary>Nothing to close: the grid was read whole when the dataset was opened.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Public ReadOnly Property RasterXSize As Integer
            Get
                Return _grid.Columns
            End Get
        End Property

        Public ReadOnly Property RasterYSize As Integer
            Get
                Return _grid.Rows
            End Get
        End Property

        ''' <summary>Fills argout(0..5): origin x, pixel width, 0, origin y, 0, negative pixel height.</summary>
        Public Sub GetGeoTransform(argout As Double())
            argout(0) = _grid.XMin
            argout(1) = _grid.CellWidth
            argout(2) = 0
            argout(3) = _grid.YMax
            argout(4) = 0
            argout(5) = -_grid.CellHeight
        End Sub

        ''' <summary>The WKT of the raster's .prj, or "".</summary>
        Public Function GetProjectionRef() As String
            Return If(_grid.Projection, "")
        End Function

        Public Function GetRasterBand(nBand As Integer) As Band
            If nBand <> 1 Then Throw New ArgumentOutOfRangeException(NameOf(nBand), "The stand-in rasters have one band.")
            Return New Band(_grid)
        End Function
    End Class

    Public Class Band
        Private ReadOnly _grid As RasterGrid

        Friend Sub New(grid As RasterGrid)
            _grid = grid
        End Sub

        Public Sub GetNoDataValue(ByRef val As Double, ByRef hasval As Integer)
            val = _grid.NoDataValue
            hasval = If(_grid.HasNoData, 1, 0)
        End Sub

        ''' <summary>Reads a window of cells into buffer at full resolution (NoData cells as the NoData value); 0 = CE_None.</summary>
        Public Function ReadRaster(xOff As Integer, yOff As Integer, xSize As Integer, ySize As Integer, buffer As Single(), buf_xSize As Integer, buf_ySize As Integer, pixelSpace As Integer, lineSpace As Integer) As Integer
            If buf_xSize <> xSize OrElse buf_ySize <> ySize Then Throw New NotSupportedException("Band.ReadRaster with resampling")
            For r = 0 To ySize - 1
                For c = 0 To xSize - 1
                    Dim v = _grid(xOff + c, yOff + r)
                    buffer(r * xSize + c) = If(Single.IsNaN(v), CSng(_grid.NoDataValue), v)
                Next
            Next
            Return 0
        End Function
    End Class

End Namespace
