' Stand-in for the ArcObjects members that create a raster dataset and write its cells (namespaces
' ESRI.ArcGIS.DataSourcesRaster and Geodatabase): IRasterWorkspace2.CreateRasterDataset, IRawPixels on a band and
' IPixelBlock3, over the raster engine's single-band float32 GeoTIFF files (StandIn.RasterGrid).
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.StandIn

Namespace ESRI.ArcGIS.DataSourcesRaster

    Public Interface IRasterWorkspace2
        Function CreateRasterDataset(name As String, format As String, origin As IPoint, columnCount As Integer, rowCount As Integer,
                                     cellsizeX As Double, cellsizeY As Double, numBands As Integer, pixelType As Geodatabase.rstPixelType,
                                     spatialReference As ISpatialReference, permanent As Boolean) As Geodatabase.IRasterDataset
    End Interface

    Public Interface IRawPixels
        Function CreatePixelBlock(size As IPnt) As Geodatabase.IPixelBlock
        Sub Write(pixelLocation As IPnt, pixelBlock As Geodatabase.IPixelBlock)
    End Interface

End Namespace

Namespace ESRI.ArcGIS.Geodatabase

    Public Enum rstPixelType
        PT_FLOAT = 9
    End Enum

    Public Interface IPixelBlock
    End Interface

    ''' <summary>Cells as arrays (column, row); a NoData mask holds 0 for NoData, 1 for data.</summary>
    Public Interface IPixelBlock3
        Inherits IPixelBlock
        Property PixelData(plane As Integer) As Object
        Property NoDataMask(plane As Integer) As Object
    End Interface

    Friend Class PixelBlockImpl
        Implements IPixelBlock3
        Private _pixels As Single(,), _mask As Byte(,)
        Public Sub New(width As Integer, height As Integer)
            _pixels = New Single(width - 1, height - 1) {}
            _mask = New Byte(width - 1, height - 1) {}
        End Sub
        Public Property PixelData(plane As Integer) As Object Implements IPixelBlock3.PixelData
            Get
                Return _pixels
            End Get
            Set(value As Object)
                _pixels = CType(value, Single(,))
            End Set
        End Property
        Public Property NoDataMask(plane As Integer) As Object Implements IPixelBlock3.NoDataMask
            Get
                Return _mask
            End Get
            Set(value As Object)
                _mask = CType(value, Byte(,))
            End Set
        End Property
    End Class

    ''' <summary>A raster folder or *.gdb creates a float32 raster, all NoData; origin is its lower-left corner.</summary>
    Partial Friend Class WorkspaceImpl
        Implements IRasterWorkspace2
        Public Function CreateRasterDataset(name As String, format As String, origin As IPoint, columnCount As Integer, rowCount As Integer,
                                            cellsizeX As Double, cellsizeY As Double, numBands As Integer, pixelType As rstPixelType,
                                            spatialReference As ISpatialReference, permanent As Boolean) As IRasterDataset Implements IRasterWorkspace2.CreateRasterDataset
            Dim grid As New RasterGrid(columnCount, rowCount, origin.X, origin.Y + rowCount * cellsizeY, cellsizeX, cellsizeY)
            grid.Projection = If(spatialReference Is Nothing, "", SpatialReferenceWkt.ToWkt(spatialReference))
            Return RasterDatasetImpl.WriteNew(grid, name, Me)
        End Function
    End Class

    ''' <summary>A band writes a pixel block's cells (masked ones as NoData) into its raster file at a column and row.</summary>
    Partial Friend Class RasterBandImpl
        Implements IRawPixels
        Public Function CreatePixelBlock(size As IPnt) As IPixelBlock Implements IRawPixels.CreatePixelBlock
            Return New PixelBlockImpl(CInt(size.X), CInt(size.Y))
        End Function
        Public Sub Write(pixelLocation As IPnt, pixelBlock As IPixelBlock) Implements IRawPixels.Write
            Dim block = CType(pixelBlock, IPixelBlock3)
            Dim pixels = CType(block.PixelData(0), Single(,)), mask = CType(block.NoDataMask(0), Byte(,))
            Dim grid = Dataset.Grid
            For c = 0 To pixels.GetLength(0) - 1
                For r = 0 To pixels.GetLength(1) - 1
                    grid(CInt(pixelLocation.X) + c, CInt(pixelLocation.Y) + r) = If(mask(c, r) = 0, Single.NaN, pixels(c, r))
                Next
            Next
            grid.Save(Dataset.FilePath)
        End Sub
    End Class

End Namespace
