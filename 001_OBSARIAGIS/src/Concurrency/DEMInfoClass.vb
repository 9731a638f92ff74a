' Reads a raster's grid metadata through GDAL and tests whether two rasters share the same grid.
' Each constructor goes through the two-argument init, which sets the rounding precision and then
' calls the one-argument init. That init opens the file read-only, copies its size, extent,
' no-data flag and spatial reference names, and releases the dataset. The extent and size
' properties apply the same optional rounding on every read, so the stored values stay exact.
' isConcurrent builds a second instance for the other path and compares its rounded properties
' with this one's.
Imports Microsoft.VisualBasic
Namespace Concurrency

    Public Class DEMInfoClass
        ' Private fields to be read from input values.
        Private path, filename As String
        Private _top, _left, _bottom, _right, _cellWidth, _cellHeight, noData As Double
        Private _rows, _columns As Integer
        ''' <summary>
        ''' Number of decimal places passed to Math.Round; any negative value leaves every property
        ''' unrounded.
        ''' </summary>
        Private precision As Integer
        Private hasNoData As Boolean
        ' a read-only public _value.
        Public ReadOnly Property top() As Double
            Get
                If precision > -1 Then
                    Return Math.Round(_top, precision)
                Else
                    Return _top
                End If
            End Get
        End Property
        Public ReadOnly Property left() As Double
            Get
                If precision > -1 Then
                    Return Math.Round(_left, precision)
                Else
                    Return _left
                End If
            End Get
        End Property
        Public ReadOnly Property bottom() As Double
            Get
                If precision > -1 Then
                    Return Math.Round(_bottom, precision)
                Else
                    Return _bottom
                End If
            End Get
        End Property
        Public ReadOnly Property cellWidth() As Double
            Get
                If precision > -1 Then
                    Return Math.Round(_cellWidth, precision)
                Else
                    Return _cellWidth
                End If
            End Get
        End Property
        Public ReadOnly Property cellHeight() As Double
            Get
                If precision > -1 Then
                    Return Math.Round(_cellHeight, precision)
                Else
                    Return _cellHeight
                End If
            End Get
        End Property
        Public ReadOnly Property right() As Double
            Get
                If precision > -1 Then
                    Return Math.Round(_right, precision)
                Else
                    Return _right
                End If
            End Get
        End Property

        ''' <summary>
        ''' Rows and columns hold whole counts, so rounding never changes them; they are exposed as
        ''' Double like the other properties.
        ''' </summary>
        Public ReadOnly Property rows() As Double
            Get
                If precision > -1 Then
                    Return Math.Round(_rows, precision)
                Else
                    Return _rows
                End If
            End Get
        End Property
        Public ReadOnly Property columns() As Double
            Get
                If precision > -1 Then
                    Return Math.Round(_columns, precision)
                Else
                    Return _columns
                End If
            End Get
        End Property

        ' The values of the following fields are set at initialization.
        Private datum, projection As String
        Private valid As Boolean
        Private spatialReference As OSGeo.OSR.SpatialReference

        ' Read-only fields providing public access.
        Public ReadOnly Property Rectangle() As String
            Get
                ' Seven slots (indices 0 to 6) join left, bottom, right and top with single
                ' spaces, e.g. "0 -500 1000 500".
                Dim _rect(6) As String
                _rect(0) = left.ToString
                _rect(1) = " "
                _rect(2) = bottom.ToString
                _rect(3) = " "
                _rect(4) = right.ToString
                _rect(5) = " "
                _rect(6) = top.ToString
                Return String.Concat(_rect)
            End Get
        End Property
        Private Sub init(ByVal path As String)
            ' Drivers must be registered before Open can recognise any raster format.
            OSGeo.GDAL.Gdal.AllRegister()
            Me.path = path
            Me.filename = System.IO.Path.GetFileName(path)
            Dim ds As OSGeo.GDAL.Dataset
            ds = OSGeo.GDAL.Gdal.Open(path, OSGeo.GDAL.Access.GA_ReadOnly)
            ' On a failed open, every extent and size field stays at zero, datum and projection
            ' stay unset, and the instance is marked invalid.
            If ds Is Nothing Then
                valid = False
                Exit Sub
            End If

            _rows = ds.RasterYSize
            _columns = ds.RasterXSize

            ' This local Integer shadows the Boolean field; GDAL reports through it whether band 1
            ' defines a no-data value, with 1 meaning yes.
            Dim hasNoData As Integer
            Dim gt(6) As Double
            ' GDAL's geotransform holds origin X in slot 0, pixel width in slot 1, origin Y in
            ' slot 3 and pixel height in slot 5, which is negative for north-up rasters.
            ds.GetGeoTransform(gt)
            _top = gt(3)
            _left = gt(0)
            ' Each far edge is the origin plus cell size times count; e.g. top 500, cell height
            ' -10 and 100 rows give bottom 500 + (-10 × 100) = -500.
            _bottom = gt(3) + gt(5) * ds.RasterYSize
            _right = gt(0) + gt(1) * ds.RasterXSize
            _cellWidth = gt(1)
            _cellHeight = gt(5)
            ds.GetRasterBand(1).GetNoDataValue(noData, hasNoData)
            If hasNoData = 1 Then
                Me.hasNoData = True
            Else
                Me.hasNoData = False
            End If

            ' Built from the dataset's projection WKT; a raster with only a geographic system has
            ' no PROJCS node, so its projection becomes "Unknown".
            spatialReference = New OSGeo.OSR.SpatialReference(ds.GetProjectionRef)
            'Set Projection
            If Not spatialReference.GetAttrValue("PROJCS", 0) Is Nothing Then
                projection = spatialReference.GetAttrValue("PROJCS", 0)
            Else
                projection = "Unknown"
            End If

            'Set Datum
            If Not spatialReference.GetAttrValue("GEOGCS", 0) Is Nothing Then
                datum = spatialReference.GetAttrValue("GEOGCS", 0)
            Else
                datum = "Unknown"
            End If

            ds.Dispose()
            valid = True
        End Sub
        Private Sub init(ByVal path As String, ByVal precision As Integer)
            ' Values above 15 switch rounding off.
            If precision > 15 Then
                Me.precision = -1
            Else
                Me.precision = precision
            End If
            init(path)
        End Sub
        ' The first constructor provides no control for precision.
        Public Sub New(ByVal path As String)
            init(path, -1)
        End Sub
        ' The second constructor allows the user to set a precision value.
        Public Sub New(ByVal path As String, ByVal precision As Integer)
            init(path, precision)
        End Sub
        ''' <summary>
        ''' Opens the other raster and compares grid size, cell size and upper-left corner; right
        ''' and bottom follow from these. Each side rounds with its own precision. A raster that
        ''' cannot be read is concurrent with none.
        ''' </summary>
        Public Function isConcurrent(ByVal path As String, Optional ByVal precision As Integer = -1) As Boolean
            Dim cmp As New DEMInfoClass(path, precision)
            ' Plain And evaluates every comparison; each is an exact equality on that side's
            ' rounded values, so with precision -1 even a tiny floating-point difference counts as
            ' a mismatch.
            Return valid And (cmp.rows = rows And cmp.columns = columns And cmp.cellWidth = cellWidth And _
                cmp.cellHeight = cellHeight And cmp.top = top And cmp.left = left)
        End Function

    End Class
End Namespace
