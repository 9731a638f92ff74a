' Stand-in engine for ArcObjects rasters: a single-band float32 raster on a regular grid, stored as a
' GeoTIFF file (BitMiracle.LibTiff.NET). Origin and cell size live in the ModelTiepoint (33922) and
' ModelPixelScale (33550) tags, NoData in the GDAL_NODATA tag (42113, ASCII), and the spatial reference
' as ESRI WKT text in a sidecar .prj file. The ArcObjects stand-ins and the GDAL stand-in read and write
' rasters through this class.
Imports System.Globalization
Imports System.IO
Imports BitMiracle.LibTiff.Classic

Namespace ESRI.ArcGIS.StandIn

    ''' <summary>Min and Max over the data cells of a grid (NaN when it has none).</summary>
    Public Class RasterGridStatistics
        Public Property Min As Double = Double.NaN
        Public Property Max As Double = Double.NaN
    End Class

    ''' <summary>
    ''' A single-band float32 raster. Cells are held row-major from the top row; NoData cells are
    ''' Single.NaN in memory and are written to the file as NoDataValue.
    ''' </summary>
    Public Class RasterGrid

        Public Const DefaultNoDataValue As Double = -3.4028234663852886E+38

        Public Property Columns As Integer
        Public Property Rows As Integer
        ''' <summary>Left edge of the grid.</summary>
        Public Property XMin As Double
        ''' <summary>Top edge of the grid.</summary>
        Public Property YMax As Double
        ''' <summary>Cell width (positive).</summary>
        Public Property CellWidth As Double
        ''' <summary>Cell height (positive; rows run downwards from YMax).</summary>
        Public Property CellHeight As Double
        ''' <summary>The value NoData cells take in the file.</summary>
        Public Property NoDataValue As Double = DefaultNoDataValue
        ''' <summary>False only for a file read without a GDAL_NODATA tag.</summary>
        Public Property HasNoData As Boolean = True
        ''' <summary>ESRI WKT of the spatial reference, or "".</summary>
        Public Property Projection As String = ""
        ''' <summary>Cells, row-major from the top row: index = row * Columns + col. NaN is NoData.</summary>
        Public Property Values As Single()

        Public Sub New(columns As Integer, rows As Integer, xMin As Double, yMax As Double, cellSize As Double)
            Me.New(columns, rows, xMin, yMax, cellSize, cellSize)
        End Sub

        Public Sub New(columns As Integer, rows As Integer, xMin As Double, yMax As Double, cellWidth As Double, cellHeight As Double)
            If columns < 1 OrElse rows < 1 Then Throw New ArgumentException("A raster needs at least one row and one column.")
            If cellWidth <= 0 OrElse cellHeight <= 0 Then Throw New ArgumentException("Cell sizes must be positive.")
            Me.Columns = columns
            Me.Rows = rows
            Me.XMin = xMin
            Me.YMax = yMax
            Me.CellWidth = cellWidth
            Me.CellHeight = cellHeight
            Me.Values = New Single(columns * rows - 1) {}
            For i = 0 To Values.Length - 1
                Values(i) = Single.NaN
            Next
        End Sub

        ''' <summary>A grid with the same extent, cell size, projection and NoData value, all cells NoData.</summary>
        Public Shared Function CreateLike(template As RasterGrid) As RasterGrid
            Dim g As New RasterGrid(template.Columns, template.Rows, template.XMin, template.YMax, template.CellWidth, template.CellHeight)
            g.NoDataValue = template.NoDataValue
            g.Projection = template.Projection
            Return g
        End Function

        Public Function Clone() As RasterGrid
            Dim g = CreateLike(Me)
            g.HasNoData = HasNoData
            Array.Copy(Values, g.Values, Values.Length)
            Return g
        End Function

        ''' <summary>Square cell size (the cell width).</summary>
        Public Property CellSize As Double
            Get
                Return CellWidth
            End Get
            Set(value As Double)
                CellWidth = value
                CellHeight = value
            End Set
        End Property

        Public ReadOnly Property XMax As Double
            Get
                Return XMin + Columns * CellWidth
            End Get
        End Property

        Public ReadOnly Property YMin As Double
            Get
                Return YMax - Rows * CellHeight
            End Get
        End Property

        ''' <summary>Cell value; NaN is NoData.</summary>
        Default Public Property Item(col As Integer, row As Integer) As Single
            Get
                Return Values(row * Columns + col)
            End Get
            Set(value As Single)
                Values(row * Columns + col) = value
            End Set
        End Property

        Public Function IsNoData(col As Integer, row As Integer) As Boolean
            Return Single.IsNaN(Values(row * Columns + col))
        End Function

        ''' <summary>Column holding map x, or -1 outside the grid.</summary>
        Public Function ColumnOf(x As Double) As Integer
            Dim c = CInt(Math.Floor((x - XMin) / CellWidth))
            Return If(c < 0 OrElse c >= Columns, -1, c)
        End Function

        ''' <summary>Row holding map y, or -1 outside the grid.</summary>
        Public Function RowOf(y As Double) As Integer
            Dim r = CInt(Math.Floor((YMax - y) / CellHeight))
            Return If(r < 0 OrElse r >= Rows, -1, r)
        End Function

        Public Function CellCentreX(col As Integer) As Double
            Return XMin + (col + 0.5) * CellWidth
        End Function

        Public Function CellCentreY(row As Integer) As Double
            Return YMax - (row + 0.5) * CellHeight
        End Function

        ''' <summary>Value of the cell holding map point (x, y); NaN outside the grid or on NoData.</summary>
        Public Function ValueAt(x As Double, y As Double) As Single
            Dim c = ColumnOf(x), r = RowOf(y)
            If c < 0 OrElse r < 0 Then Return Single.NaN
            Return Values(r * Columns + c)
        End Function

        ''' <summary>True when both grids have the same size, origin and cell size.</summary>
        Public Function SameGridAs(other As RasterGrid) As Boolean
            Return other.Columns = Columns AndAlso other.Rows = Rows AndAlso
                NearlyEqual(other.XMin, XMin) AndAlso NearlyEqual(other.YMax, YMax) AndAlso
                NearlyEqual(other.CellWidth, CellWidth) AndAlso NearlyEqual(other.CellHeight, CellHeight)
        End Function

        Private Function NearlyEqual(a As Double, b As Double) As Boolean
            Return Math.Abs(a - b) <= 0.000001 * Math.Max(CellWidth, CellHeight)
        End Function

        Public Function ComputeStatistics() As RasterGridStatistics
            Dim s As New RasterGridStatistics
            Dim n As Long = 0, mn = Double.MaxValue, mx = Double.MinValue
            For Each v In Values
                If Not Single.IsNaN(v) Then
                    n += 1
                    If v < mn Then mn = v
                    If v > mx Then mx = v
                End If
            Next
            If n = 0 Then Return s
            s.Min = mn : s.Max = mx
            Return s
        End Function

#Region "Paths"
        ''' <summary>
        ''' The file behind a raster path: backslashes become slashes off Windows; a raster inside a
        ''' *.gdb folder, or a name without extension (a GRID name), is the .tif file of that name.
        ''' .tif and .img paths are used as they are (both hold GeoTIFF content).
        ''' </summary>
        Public Shared Function ResolvePath(path As String) As String
            If String.IsNullOrEmpty(path) Then Throw New ArgumentException("Empty raster path.")
            Dim p = NormalisePath(path.Trim())
            Dim dir = System.IO.Path.GetDirectoryName(p)
            Dim ext = System.IO.Path.GetExtension(p).ToLowerInvariant()
            If Not String.IsNullOrEmpty(dir) AndAlso dir.EndsWith(".gdb", StringComparison.OrdinalIgnoreCase) Then
                If ext <> ".tif" Then p &= ".tif"
            ElseIf ext = "" Then
                p &= ".tif"
            End If
            Return p
        End Function

        Public Shared Function NormalisePath(path As String) As String
            If System.IO.Path.DirectorySeparatorChar <> "\"c Then Return path.Replace("\"c, "/"c)
            Return path
        End Function

        ''' <summary>The sidecar .prj of a raster file.</summary>
        Public Shared Function PrjPath(rasterPath As String) As String
            Return System.IO.Path.ChangeExtension(ResolvePath(rasterPath), ".prj")
        End Function

        Public Shared Function Exists(path As String) As Boolean
            Return File.Exists(ResolvePath(path))
        End Function

        ''' <summary>Deletes the raster file and its .prj.</summary>
        Public Shared Sub Delete(path As String)
            Dim p = ResolvePath(path)
            If File.Exists(p) Then File.Delete(p)
            Dim prj = PrjPath(p)
            If File.Exists(prj) Then File.Delete(prj)
        End Sub
#End Region

#Region "GeoTIFF"
        Private Const TagModelPixelScale As Integer = 33550
        Private Const TagModelTiepoint As Integer = 33922
        Private Const TagGdalNoData As Integer = 42113

        Private Shared ReadOnly ExtenderLock As New Object
        Private Shared _extenderSet As Boolean
        Private Shared _parentExtender As Tiff.TiffExtendProc

        ''' <summary>Registers the GeoTIFF and GDAL tags with LibTiff, once.</summary>
        Private Shared Sub EnsureTagExtender()
            SyncLock ExtenderLock
                If _extenderSet Then Return
                _parentExtender = Tiff.SetTagExtender(AddressOf TagExtender)
                _extenderSet = True
            End SyncLock
        End Sub

        Private Shared Sub TagExtender(tif As Tiff)
            Dim info() As TiffFieldInfo = {
                New TiffFieldInfo(CType(TagModelPixelScale, TiffTag), TiffFieldInfo.Variable, TiffFieldInfo.Variable, TiffType.DOUBLE, FieldBit.Custom, True, True, "ModelPixelScaleTag"),
                New TiffFieldInfo(CType(TagModelTiepoint, TiffTag), TiffFieldInfo.Variable, TiffFieldInfo.Variable, TiffType.DOUBLE, FieldBit.Custom, True, True, "ModelTiepointTag"),
                New TiffFieldInfo(CType(TagGdalNoData, TiffTag), TiffFieldInfo.Variable, TiffFieldInfo.Variable, TiffType.ASCII, FieldBit.Custom, True, False, "GDALNoDataValue")}
            tif.MergeFieldInfo(info, info.Length)
            If _parentExtender IsNot Nothing Then _parentExtender(tif)
        End Sub

        ''' <summary>Reads a raster file (GeoTIFF content, any of the paths ResolvePath accepts).</summary>
        Public Shared Function Load(path As String) As RasterGrid
            EnsureTagExtender()
            Dim p = ResolvePath(path)
            If Not File.Exists(p) Then Throw New FileNotFoundException("Raster not found: " & p, p)
            Using tif As Tiff = Tiff.Open(p, "r")
                If tif Is Nothing Then Throw New IOException("Not a readable TIFF file: " & p)
                If tif.IsTiled() Then Throw New NotSupportedException("RasterGrid.Load: tiled TIFF (" & p & ")")
                Dim width = tif.GetField(TiffTag.IMAGEWIDTH)(0).ToInt()
                Dim height = tif.GetField(TiffTag.IMAGELENGTH)(0).ToInt()
                Dim bits = tif.GetFieldDefaulted(TiffTag.BITSPERSAMPLE)(0).ToInt()
                Dim spp = tif.GetFieldDefaulted(TiffTag.SAMPLESPERPIXEL)(0).ToInt()
                Dim fmtField = tif.GetField(TiffTag.SAMPLEFORMAT)
                Dim fmt = If(fmtField Is Nothing, SampleFormat.UINT, CType(fmtField(0).ToInt(), SampleFormat))

                Dim sx As Double = 1, sy As Double = 1, x0 As Double = 0, y0 As Double = 0
                Dim scale = tif.GetField(CType(TagModelPixelScale, TiffTag))
                If scale IsNot Nothing Then
                    Dim a = scale(1).ToDoubleArray()
                    sx = a(0) : sy = a(1)
                End If
                Dim tie = tif.GetField(CType(TagModelTiepoint, TiffTag))
                If tie IsNot Nothing Then
                    Dim a = tie(1).ToDoubleArray()
                    ' Raster point (i, j) maps to (x, y): move it back to the top-left corner.
                    x0 = a(3) - a(0) * sx
                    y0 = a(4) + a(1) * sy
                End If

                Dim g As New RasterGrid(width, height, x0, y0, sx, sy)
                g.HasNoData = False
                Dim nd = tif.GetField(CType(TagGdalNoData, TiffTag))
                If nd IsNot Nothing Then
                    Dim s = nd(0).ToString().Trim().TrimEnd(ChrW(0))
                    Dim v As Double
                    If s.Equals("nan", StringComparison.OrdinalIgnoreCase) Then
                        g.NoDataValue = Double.NaN : g.HasNoData = True
                    ElseIf Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, v) Then
                        g.NoDataValue = v : g.HasNoData = True
                    End If
                End If

                Dim bytesPer = bits \ 8
                Dim buf(tif.ScanlineSize() - 1) As Byte
                Dim ndSingle = CSng(g.NoDataValue)
                For r = 0 To height - 1
                    If Not tif.ReadScanline(buf, r) Then Throw New IOException("Cannot read row " & r & " of " & p)
                    For c = 0 To width - 1
                        Dim v = SampleValue(buf, c * spp * bytesPer, bits, fmt)
                        If g.HasNoData AndAlso (v = ndSingle OrElse v = g.NoDataValue) Then v = Single.NaN
                        g.Values(r * width + c) = v
                    Next
                Next

                Dim prj = System.IO.Path.ChangeExtension(p, ".prj")
                If File.Exists(prj) Then g.Projection = File.ReadAllText(prj).Trim()
                Return g
            End Using
        End Function

        Private Shared Function SampleValue(buf As Byte(), offset As Integer, bits As Integer, fmt As SampleFormat) As Single
            Select Case fmt
                Case SampleFormat.IEEEFP
                    If bits = 32 Then Return BitConverter.ToSingle(buf, offset)
                    If bits = 64 Then Return CSng(BitConverter.ToDouble(buf, offset))
                Case SampleFormat.INT
                    If bits = 8 Then Return If(buf(offset) > 127, CInt(buf(offset)) - 256, CInt(buf(offset)))
                    If bits = 16 Then Return BitConverter.ToInt16(buf, offset)
                    If bits = 32 Then Return BitConverter.ToInt32(buf, offset)
                Case Else
                    If bits = 8 Then Return buf(offset)
                    If bits = 16 Then Return BitConverter.ToUInt16(buf, offset)
                    If bits = 32 Then Return BitConverter.ToUInt32(buf, offset)
            End Select
            Throw New NotSupportedException("RasterGrid.Load: " & bits & "-bit " & fmt.ToString() & " samples")
        End Function

        ''' <summary>
        ''' Writes the grid as a float32 GeoTIFF (also for .img paths), NoData cells as NoDataValue,
        ''' and the projection to the sidecar .prj (a stale .prj is removed when there is none).
        ''' </summary>
        Public Sub Save(path As String)
            EnsureTagExtender()
            Dim p = ResolvePath(path)
            Dim nd = CSng(NoDataValue)
            Using tif As Tiff = Tiff.Open(p, "w")
                If tif Is Nothing Then Throw New IOException("Cannot create raster file: " & p)
                tif.SetField(TiffTag.IMAGEWIDTH, Columns)
                tif.SetField(TiffTag.IMAGELENGTH, Rows)
                tif.SetField(TiffTag.BITSPERSAMPLE, 32)
                tif.SetField(TiffTag.SAMPLESPERPIXEL, 1)
                tif.SetField(TiffTag.SAMPLEFORMAT, SampleFormat.IEEEFP)
                tif.SetField(TiffTag.PHOTOMETRIC, Photometric.MINISBLACK)
                tif.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG)
                tif.SetField(TiffTag.COMPRESSION, Compression.NONE)
                tif.SetField(TiffTag.ROWSPERSTRIP, tif.DefaultStripSize(0))
                tif.SetField(CType(TagModelPixelScale, TiffTag), 3, New Double() {CellWidth, CellHeight, 0.0})
                tif.SetField(CType(TagModelTiepoint, TiffTag), 6, New Double() {0.0, 0.0, 0.0, XMin, YMax, 0.0})
                tif.SetField(CType(TagGdalNoData, TiffTag), NoDataText())

                Dim row(Columns - 1) As Single
                Dim buf(Columns * 4 - 1) As Byte
                For r = 0 To Rows - 1
                    For c = 0 To Columns - 1
                        Dim v = Values(r * Columns + c)
                        row(c) = If(Single.IsNaN(v), nd, v)
                    Next
                    Buffer.BlockCopy(row, 0, buf, 0, buf.Length)
                    If Not tif.WriteScanline(buf, r) Then Throw New IOException("Cannot write row " & r & " of " & p)
                Next
                tif.WriteDirectory()
            End Using

            HasNoData = True
            Dim prj = System.IO.Path.ChangeExtension(p, ".prj")
            If String.IsNullOrEmpty(Projection) Then
                If File.Exists(prj) Then File.Delete(prj)
            Else
                File.WriteAllText(prj, Projection)
            End If
        End Sub

        Private Function NoDataText() As String
            If Double.IsNaN(NoDataValue) Then Return "nan"
            Return NoDataValue.ToString("R", CultureInfo.InvariantCulture)
        End Function
#End Region

    End Class

End Namespace
