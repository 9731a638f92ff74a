' Stand-in for the ArcObjects namespace ESRI.ArcGIS.Geometry: only the members this project calls.
' Geometries keep plain coordinate lists (parts of points); the planar work they do is simple arithmetic.

Imports ESRI.ArcGIS.esriSystem

Namespace ESRI.ArcGIS.Geometry

    Public Enum esriGeometryType
        esriGeometryNull = 0
        esriGeometryPoint = 1
        esriGeometryMultipoint = 2
        esriGeometryPolyline = 3
        esriGeometryPolygon = 4
        esriGeometryEnvelope = 5
        esriGeometryPath = 6
        esriGeometryAny = 7
        esriGeometryMultiPatch = 9
        esriGeometryRing = 11
        esriGeometryLine = 13
    End Enum

    Public Enum esriSegmentExtension
        esriNoExtension = 0
        esriExtendTangentAtFrom = 1
        esriExtendTangentAtTo = 2
        esriExtendTangents = 3
    End Enum

    Public Interface ISpatialReference
        ReadOnly Property Name As String
    End Interface

    Public Interface ILinearUnit
        ReadOnly Property Name As String
        ReadOnly Property MetersPerUnit As Double
    End Interface

    Public Interface IProjectedCoordinateSystem
        Inherits ISpatialReference
        ReadOnly Property CoordinateUnit As ILinearUnit
    End Interface

    Public Interface IGeometry
        ReadOnly Property GeometryType As esriGeometryType
        ReadOnly Property Envelope As IEnvelope
        Property SpatialReference As ISpatialReference
    End Interface

    Public Interface IPoint
        Inherits IGeometry
        Property X As Double
        Property Y As Double
        Property Z As Double
    End Interface

    Public Interface IEnvelope
        Inherits IGeometry
        Property XMin As Double
        Property YMin As Double
        Property XMax As Double
        Property YMax As Double
        Property Width As Double
        Property Height As Double
        Property LowerLeft As IPoint
        Property UpperRight As IPoint
        Property LowerRight As IPoint
        Property UpperLeft As IPoint
        Sub PutCoords(xMin As Double, yMin As Double, xMax As Double, yMax As Double)
        Sub Expand(dx As Double, dy As Double, asRatio As Boolean)
        Sub CenterAt(p As IPoint)
    End Interface

    Public Interface ICurve
        Inherits IGeometry
        Property FromPoint As IPoint
        Property ToPoint As IPoint
        ReadOnly Property Length As Double
        Sub ReverseOrientation()
        Sub QueryPoint(extension As esriSegmentExtension, distanceAlongCurve As Double, asRatio As Boolean, outPoint As IPoint)
        Sub QueryPointAndDistance(extension As esriSegmentExtension, inPoint As IPoint, asRatio As Boolean, outPoint As IPoint,
                                  ByRef distanceAlongCurve As Double, ByRef distanceFromCurve As Double, ByRef bRightSide As Boolean)
    End Interface

    Public Interface IPolycurve
        Inherits ICurve
    End Interface

    Public Interface IPolyline
        Inherits IPolycurve
    End Interface

    Public Interface IPolygon
        Inherits IPolycurve
        Sub SimplifyPreserveFromTo()
    End Interface

    Public Interface ILine
        Inherits ICurve
        ReadOnly Property Angle As Double
    End Interface

    Public Interface IPointCollection
        ReadOnly Property PointCount As Integer
        ReadOnly Property Point(i As Integer) As IPoint
    End Interface

    Public Interface IGeometryCollection
        ReadOnly Property GeometryCount As Integer
        ReadOnly Property Geometry(i As Integer) As IGeometry
        Sub AddGeometry(g As IGeometry, Optional ByRef before As Object = Nothing, Optional ByRef after As Object = Nothing)
    End Interface

    Public Interface ISegmentCollection
        Sub AddSegmentCollection(segments As ISegmentCollection)
    End Interface

    Public Interface IProximityOperator
        Function ReturnDistance(other As IGeometry) As Double
    End Interface

    Public Interface IRelationalOperator
        Function Contains(other As IGeometry) As Boolean
    End Interface

    Public Interface IZAware
        Property ZAware As Boolean
    End Interface

    ' ---------------------------------------------------------------- spatial references

    Public Class LinearUnit
        Implements ILinearUnit
        Public Sub New()
            Me.New("Meter", 1.0)
        End Sub
        Public Sub New(name As String, metersPerUnit As Double)
            _name = name : _mpu = metersPerUnit
        End Sub
        Private _name As String, _mpu As Double
        Public ReadOnly Property Name As String Implements ILinearUnit.Name
            Get
                Return _name
            End Get
        End Property
        Public ReadOnly Property MetersPerUnit As Double Implements ILinearUnit.MetersPerUnit
            Get
                Return _mpu
            End Get
        End Property
    End Class

    Public Class UnknownCoordinateSystem
        Implements ISpatialReference
        Public Overridable ReadOnly Property Name As String Implements ISpatialReference.Name
            Get
                Return "Unknown"
            End Get
        End Property
        ''' <summary>The ESRI WKT text this reference was read from ("" when unknown).</summary>
        Friend Property Wkt As String = ""
    End Class

    Public Class GeographicCoordinateSystem
        Inherits UnknownCoordinateSystem
        Public Sub New(name As String)
            _name = name
        End Sub
        Private _name As String
        Public Overrides ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property
    End Class

    Public Class ProjectedCoordinateSystem
        Inherits UnknownCoordinateSystem
        Implements IProjectedCoordinateSystem
        Public Sub New(name As String, unit As ILinearUnit)
            _name = name : _unit = unit
        End Sub
        Private _name As String, _unit As ILinearUnit
        Public Overrides ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property
        Public ReadOnly Property CoordinateUnit As ILinearUnit Implements IProjectedCoordinateSystem.CoordinateUnit
            Get
                Return _unit
            End Get
        End Property
    End Class

    ''' <summary>Reads and writes the ESRI WKT text kept in a dataset's .prj sidecar.</summary>
    Friend Module SpatialReferenceWkt
        Public Function FromWkt(wkt As String) As ISpatialReference
            If String.IsNullOrWhiteSpace(wkt) Then Return Nothing
            wkt = wkt.Trim()
            Dim name As String = QuotedAfter(wkt, 0)
            Dim sr As UnknownCoordinateSystem
            If wkt.StartsWith("PROJCS", StringComparison.OrdinalIgnoreCase) Then
                ' The linear unit is the last UNIT[...] at the top level of PROJCS.
                Dim depth As Integer = 0, lastUnit As Integer = -1
                For i As Integer = 0 To wkt.Length - 1
                    Dim c As Char = wkt(i)
                    If c = "["c OrElse c = "("c Then
                        depth += 1
                    ElseIf c = "]"c OrElse c = ")"c Then
                        depth -= 1
                    ElseIf depth = 1 AndAlso String.Compare(wkt, i, "UNIT[", 0, 5, StringComparison.OrdinalIgnoreCase) = 0 Then
                        lastUnit = i
                    End If
                Next
                Dim unit As ILinearUnit = Nothing
                If lastUnit >= 0 Then
                    Dim uName As String = QuotedAfter(wkt, lastUnit)
                    Dim comma As Integer = wkt.IndexOf(","c, lastUnit)
                    Dim close As Integer = wkt.IndexOf("]"c, lastUnit)
                    Dim f As Double = 1.0
                    If comma > 0 AndAlso close > comma Then
                        Double.TryParse(wkt.Substring(comma + 1, close - comma - 1).Split(","c)(0), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, f)
                    End If
                    unit = New LinearUnit(uName, f)
                End If
                sr = New ProjectedCoordinateSystem(name, unit)
            ElseIf wkt.StartsWith("GEOGCS", StringComparison.OrdinalIgnoreCase) Then
                sr = New GeographicCoordinateSystem(name)
            Else
                sr = New UnknownCoordinateSystem()
            End If
            sr.Wkt = wkt
            Return sr
        End Function

        Public Function ToWkt(sr As ISpatialReference) As String
            Dim u = TryCast(sr, UnknownCoordinateSystem)
            If u Is Nothing Then Return ""
            Return u.Wkt
        End Function

        Private Function QuotedAfter(s As String, start As Integer) As String
            Dim a As Integer = s.IndexOf(""""c, start)
            If a < 0 Then Return ""
            Dim b As Integer = s.IndexOf(""""c, a + 1)
            If b < 0 Then Return ""
            Return s.Substring(a + 1, b - a - 1)
        End Function
    End Module

    ' ---------------------------------------------------------------- geometries

    Public MustInherit Class GeometryBase
        Implements IGeometry, IClone, IZAware
        Public MustOverride ReadOnly Property GeometryType As esriGeometryType Implements IGeometry.GeometryType
        Public MustOverride ReadOnly Property Envelope As IEnvelope Implements IGeometry.Envelope
        Public MustOverride ReadOnly Property IsEmpty As Boolean
        Public Property SpatialReference As ISpatialReference Implements IGeometry.SpatialReference
        Public Property ZAware As Boolean Implements IZAware.ZAware
        Public Function Clone() As IClone Implements IClone.Clone
            Return DeepCopy()
        End Function
        Friend MustOverride Function DeepCopy() As GeometryBase
    End Class

    Public Class Point
        Inherits GeometryBase
        Implements IPoint, IProximityOperator
        Public Property X As Double = Double.NaN Implements IPoint.X
        Public Property Y As Double = Double.NaN Implements IPoint.Y
        Public Property Z As Double Implements IPoint.Z
        Public Sub New()
        End Sub
        Friend Sub New(x As Double, y As Double, Optional z As Double = 0)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
        Public Overrides ReadOnly Property GeometryType As esriGeometryType
            Get
                Return esriGeometryType.esriGeometryPoint
            End Get
        End Property
        Public Overrides ReadOnly Property IsEmpty As Boolean
            Get
                Return Double.IsNaN(X) OrElse Double.IsNaN(Y)
            End Get
        End Property
        Public Overrides ReadOnly Property Envelope As IEnvelope
            Get
                Dim e As New Envelope()
                e.PutCoords(X, Y, X, Y)
                e.SpatialReference = SpatialReference
                Return e
            End Get
        End Property
        Public Function ReturnDistance(other As IGeometry) As Double Implements IProximityOperator.ReturnDistance
            Return GeometryMath.Distance(Me, other)
        End Function
        Friend Overrides Function DeepCopy() As GeometryBase
            Return New Point(X, Y, Z) With {.SpatialReference = SpatialReference, .ZAware = ZAware}
        End Function
        Friend Function Copy() As Point
            Return CType(DeepCopy(), Point)
        End Function
    End Class

    Public Class Envelope
        Inherits GeometryBase
        Implements IEnvelope
        Public Property XMin As Double = Double.NaN Implements IEnvelope.XMin
        Public Property YMin As Double = Double.NaN Implements IEnvelope.YMin
        Public Property XMax As Double = Double.NaN Implements IEnvelope.XMax
        Public Property YMax As Double = Double.NaN Implements IEnvelope.YMax
        Public Sub PutCoords(xMin As Double, yMin As Double, xMax As Double, yMax As Double) Implements IEnvelope.PutCoords
            Me.XMin = Math.Min(xMin, xMax) : Me.XMax = Math.Max(xMin, xMax)
            Me.YMin = Math.Min(yMin, yMax) : Me.YMax = Math.Max(yMin, yMax)
        End Sub
        Public Property Width As Double Implements IEnvelope.Width
            Get
                Return XMax - XMin
            End Get
            Set(value As Double)
                If Double.IsNaN(XMin) Then XMin = 0
                XMax = XMin + value
            End Set
        End Property
        Public Property Height As Double Implements IEnvelope.Height
            Get
                Return YMax - YMin
            End Get
            Set(value As Double)
                If Double.IsNaN(YMin) Then YMin = 0
                YMax = YMin + value
            End Set
        End Property
        Private Function Corner(x As Double, y As Double) As IPoint
            Return New Point(x, y) With {.SpatialReference = SpatialReference}
        End Function
        Public Property LowerLeft As IPoint Implements IEnvelope.LowerLeft
            Get
                Return Corner(XMin, YMin)
            End Get
            Set(p As IPoint)
                XMin = p.X : YMin = p.Y
            End Set
        End Property
        Public Property UpperRight As IPoint Implements IEnvelope.UpperRight
            Get
                Return Corner(XMax, YMax)
            End Get
            Set(p As IPoint)
                XMax = p.X : YMax = p.Y
            End Set
        End Property
        Public Property LowerRight As IPoint Implements IEnvelope.LowerRight
            Get
                Return Corner(XMax, YMin)
            End Get
            Set(p As IPoint)
                XMax = p.X : YMin = p.Y
            End Set
        End Property
        Public Property UpperLeft As IPoint Implements IEnvelope.UpperLeft
            Get
                Return Corner(XMin, YMax)
            End Get
            Set(p As IPoint)
                XMin = p.X : YMax = p.Y
            End Set
        End Property
        Public Sub Expand(dx As Double, dy As Double, asRatio As Boolean) Implements IEnvelope.Expand
            Dim w As Double = Width, h As Double = Height
            Dim addX As Double = If(asRatio, w * (dx - 1) / 2, dx)
            Dim addY As Double = If(asRatio, h * (dy - 1) / 2, dy)
            XMin -= addX : XMax += addX : YMin -= addY : YMax += addY
        End Sub
        Public Sub CenterAt(p As IPoint) Implements IEnvelope.CenterAt
            Dim w As Double = If(Double.IsNaN(Width), 0, Width), h As Double = If(Double.IsNaN(Height), 0, Height)
            XMin = p.X - w / 2 : XMax = p.X + w / 2 : YMin = p.Y - h / 2 : YMax = p.Y + h / 2
        End Sub
        Public Overrides ReadOnly Property GeometryType As esriGeometryType
            Get
                Return esriGeometryType.esriGeometryEnvelope
            End Get
        End Property
        Public Overrides ReadOnly Property IsEmpty As Boolean
            Get
                Return Double.IsNaN(XMin)
            End Get
        End Property
        Public Overrides ReadOnly Property Envelope As IEnvelope
            Get
                Return CType(DeepCopy(), IEnvelope)
            End Get
        End Property
        Friend Overrides Function DeepCopy() As GeometryBase
            Return New Envelope() With {.XMin = XMin, .YMin = YMin, .XMax = XMax, .YMax = YMax, .SpatialReference = SpatialReference}
        End Function
    End Class

    ''' <summary>A curve held as an ordered list of vertices (a path, ring or line).</summary>
    Public MustInherit Class CurveBase
        Inherits GeometryBase
        Implements ICurve, IPointCollection, ISegmentCollection, IProximityOperator
        Friend ReadOnly Pts As New List(Of Point)

        Public Overrides ReadOnly Property IsEmpty As Boolean
            Get
                Return Pts.Count = 0
            End Get
        End Property
        Public Overrides ReadOnly Property Envelope As IEnvelope
            Get
                Return GeometryMath.EnvelopeOf(Pts, SpatialReference)
            End Get
        End Property
        Public Overridable Property FromPoint As IPoint Implements ICurve.FromPoint
            Get
                If Pts.Count = 0 Then Return New Point()
                Return Pts(0).Copy()
            End Get
            Set(p As IPoint)
                Dim q As New Point(p.X, p.Y, p.Z)
                If Pts.Count = 0 Then Pts.Add(q) Else Pts(0) = q
            End Set
        End Property
        Public Overridable Property ToPoint As IPoint Implements ICurve.ToPoint
            Get
                If Pts.Count = 0 Then Return New Point()
                Return Pts(Pts.Count - 1).Copy()
            End Get
            Set(p As IPoint)
                Dim q As New Point(p.X, p.Y, p.Z)
                If Pts.Count < 2 Then Pts.Add(q) Else Pts(Pts.Count - 1) = q
            End Set
        End Property
        Public Overridable ReadOnly Property Length As Double Implements ICurve.Length
            Get
                Return GeometryMath.PathLength(Pts)
            End Get
        End Property
        Public Overridable Sub ReverseOrientation() Implements ICurve.ReverseOrientation
            Pts.Reverse()
        End Sub
        ''' <summary>
        ''' The extension argument is ignored, and the distance is clamped to the curve, so the
        ''' point never lies past either end. ArcObjects instead extends the tangent beyond the From
        ''' or To point when an extension is asked for.
        ''' </summary>
        Public Sub QueryPoint(extension As esriSegmentExtension, distanceAlongCurve As Double, asRatio As Boolean, outPoint As IPoint) Implements ICurve.QueryPoint
            GeometryMath.QueryPoint(AllParts(), distanceAlongCurve, asRatio, outPoint)
        End Sub
        Public Sub QueryPointAndDistance(extension As esriSegmentExtension, inPoint As IPoint, asRatio As Boolean, outPoint As IPoint,
                                         ByRef distanceAlongCurve As Double, ByRef distanceFromCurve As Double, ByRef bRightSide As Boolean) Implements ICurve.QueryPointAndDistance
            ' The extension argument is ignored here as well, so the nearest point always lies on
            ' the curve itself. ArcObjects can also project the input point onto the extended
            ' tangent at either end.
            GeometryMath.QueryPointAndDistance(AllParts(), inPoint, asRatio, outPoint, distanceAlongCurve, distanceFromCurve, bRightSide)
        End Sub
        Friend Overridable Function AllParts() As List(Of List(Of Point))
            Return New List(Of List(Of Point)) From {Pts}
        End Function

        Public Overridable ReadOnly Property PointCount As Integer Implements IPointCollection.PointCount
            Get
                Return Pts.Count
            End Get
        End Property
        Public Overridable ReadOnly Property PointAt(i As Integer) As IPoint Implements IPointCollection.Point
            Get
                Return Pts(i).Copy()
            End Get
        End Property
        Public Overridable Sub AddSegmentCollection(segments As ISegmentCollection) Implements ISegmentCollection.AddSegmentCollection
            Dim src = TryCast(segments, CurveBase)
            If src Is Nothing Then Throw New NotSupportedException("ISegmentCollection.AddSegmentCollection")
            For Each part In src.AllParts()
                For Each p In part
                    If Pts.Count > 0 AndAlso Pts(Pts.Count - 1).X = p.X AndAlso Pts(Pts.Count - 1).Y = p.Y Then Continue For
                    Pts.Add(p.Copy())
                Next
            Next
        End Sub
        Public Function ReturnDistance(other As IGeometry) As Double Implements IProximityOperator.ReturnDistance
            Return GeometryMath.Distance(Me, other)
        End Function
        Friend Function CopyPointsTo(target As CurveBase) As CurveBase
            For Each p In Pts
                target.Pts.Add(p.Copy())
            Next
            target.SpatialReference = SpatialReference
            target.ZAware = ZAware
            Return target
        End Function
    End Class

    Public Class Line
        Inherits CurveBase
        Implements ILine
        Public ReadOnly Property Angle As Double Implements ILine.Angle
            Get
                Dim a = FromPoint, b = ToPoint
                Return Math.Atan2(b.Y - a.Y, b.X - a.X)
            End Get
        End Property
        Public Overrides Property ToPoint As IPoint
            Get
                Return MyBase.ToPoint
            End Get
            Set(p As IPoint)
                Dim q As New Point(p.X, p.Y, p.Z)
                If Pts.Count = 0 Then Pts.Add(New Point(q.X, q.Y, q.Z))
                If Pts.Count < 2 Then Pts.Add(q) Else Pts(1) = q
            End Set
        End Property
        Public Overrides ReadOnly Property GeometryType As esriGeometryType
            Get
                Return esriGeometryType.esriGeometryLine
            End Get
        End Property
        Friend Overrides Function DeepCopy() As GeometryBase
            Return CopyPointsTo(New Line())
        End Function
    End Class

    Public Class Path
        Inherits CurveBase
        Public Overrides ReadOnly Property GeometryType As esriGeometryType
            Get
                Return esriGeometryType.esriGeometryPath
            End Get
        End Property
        Friend Overrides Function DeepCopy() As GeometryBase
            Return CopyPointsTo(New Path())
        End Function
    End Class

    Public Class Ring
        Inherits CurveBase
        Public Overrides ReadOnly Property GeometryType As esriGeometryType
            Get
                Return esriGeometryType.esriGeometryRing
            End Get
        End Property
        Friend Overrides Function DeepCopy() As GeometryBase
            Return CopyPointsTo(New Ring())
        End Function
        Friend Sub Close()
            If Pts.Count > 0 AndAlso (Pts(0).X <> Pts(Pts.Count - 1).X OrElse Pts(0).Y <> Pts(Pts.Count - 1).Y) Then Pts.Add(Pts(0).Copy())
        End Sub
        ''' <summary>Shoelace area: positive for clockwise rings (the outer rings of ArcObjects polygons).</summary>
        Friend ReadOnly Property SignedArea As Double
            Get
                Dim s As Double = 0
                For i As Integer = 0 To Pts.Count - 2
                    s += Pts(i).X * Pts(i + 1).Y - Pts(i + 1).X * Pts(i).Y
                Next
                Return -s / 2
            End Get
        End Property
    End Class

    ''' <summary>A geometry made of parts (paths of a polyline, rings of a polygon).</summary>
    Public MustInherit Class MultipartBase
        Inherits CurveBase
        Implements IGeometryCollection, IRelationalOperator
        Friend ReadOnly Parts As New List(Of CurveBase)
        Friend MustOverride Function NewPart() As CurveBase

        Friend Overrides Function AllParts() As List(Of List(Of Point))
            Return Parts.Select(Function(p) p.Pts).ToList()
        End Function
        Private Function LastPart() As CurveBase
            If Parts.Count = 0 Then Parts.Add(NewPart())
            Return Parts(Parts.Count - 1)
        End Function
        Public ReadOnly Property GeometryCount As Integer Implements IGeometryCollection.GeometryCount
            Get
                Return Parts.Count
            End Get
        End Property
        Public ReadOnly Property Geometry(i As Integer) As IGeometry Implements IGeometryCollection.Geometry
            Get
                Return Parts(i)
            End Get
        End Property
        ''' <summary>
        ''' The before and after arguments are ignored, so the new part is always appended last,
        ''' unlike ArcObjects, which inserts it at the given position. The part also gets its own
        ''' copies of the vertices, with consecutive vertices of equal X and Y dropped.
        ''' </summary>
        Public Sub AddGeometry(g As IGeometry, Optional ByRef before As Object = Nothing, Optional ByRef after As Object = Nothing) Implements IGeometryCollection.AddGeometry
            Dim c = TryCast(g, CurveBase)
            If c Is Nothing Then Throw New NotSupportedException("IGeometryCollection.AddGeometry(" & g.GetType().Name & ")")
            Dim part = NewPart()
            part.AddSegmentCollection(c)
            Parts.Add(part)
        End Sub
        Public Overrides ReadOnly Property IsEmpty As Boolean
            Get
                Return Parts.All(Function(p) p.Pts.Count = 0)
            End Get
        End Property
        Public Overrides ReadOnly Property Envelope As IEnvelope
            Get
                Return GeometryMath.EnvelopeOf(Parts.SelectMany(Function(p) p.Pts), SpatialReference)
            End Get
        End Property
        Public Overrides Property FromPoint As IPoint
            Get
                Return LastPartOrFirst(True).FromPoint
            End Get
            Set(p As IPoint)
                LastPartOrFirst(True).FromPoint = p
            End Set
        End Property
        Public Overrides Property ToPoint As IPoint
            Get
                Return LastPartOrFirst(False).ToPoint
            End Get
            Set(p As IPoint)
                LastPartOrFirst(False).ToPoint = p
            End Set
        End Property
        Private Function LastPartOrFirst(first As Boolean) As CurveBase
            If Parts.Count = 0 Then Parts.Add(NewPart())
            Return If(first, Parts(0), Parts(Parts.Count - 1))
        End Function
        Public Overrides ReadOnly Property Length As Double
            Get
                Return Parts.Sum(Function(p) p.Length)
            End Get
        End Property
        Public Overrides Sub ReverseOrientation()
            For Each p In Parts
                p.ReverseOrientation()
            Next
            Parts.Reverse()
        End Sub
        Public Overrides ReadOnly Property PointCount As Integer
            Get
                Return Parts.Sum(Function(p) p.Pts.Count)
            End Get
        End Property
        Public Overrides ReadOnly Property PointAt(i As Integer) As IPoint
            Get
                For Each p In Parts
                    If i < p.Pts.Count Then Return p.Pts(i).Copy()
                    i -= p.Pts.Count
                Next
                Throw New ArgumentOutOfRangeException("i")
            End Get
        End Property
        Public Overrides Sub AddSegmentCollection(segments As ISegmentCollection)
            LastPart().AddSegmentCollection(segments)
        End Sub
        Friend Overrides Function DeepCopy() As GeometryBase
            Dim m = CType(Activator.CreateInstance(Me.GetType()), MultipartBase)
            For Each p In Parts
                m.Parts.Add(CType(p.DeepCopy(), CurveBase))
            Next
            m.SpatialReference = SpatialReference
            m.ZAware = ZAware
            Return m
        End Function
        Public Overridable Function Contains(other As IGeometry) As Boolean Implements IRelationalOperator.Contains
            Return NtsConvert.ToNts(Me).Contains(NtsConvert.ToNts(other))
        End Function
    End Class

    Public Class Polyline
        Inherits MultipartBase
        Implements IPolyline
        Friend Overrides Function NewPart() As CurveBase
            Return New Path()
        End Function
        Public Overrides ReadOnly Property GeometryType As esriGeometryType
            Get
                Return esriGeometryType.esriGeometryPolyline
            End Get
        End Property
    End Class

    Public Class Polygon
        Inherits MultipartBase
        Implements IPolygon
        Friend Overrides Function NewPart() As CurveBase
            Return New Ring()
        End Function
        Public Overrides ReadOnly Property GeometryType As esriGeometryType
            Get
                Return esriGeometryType.esriGeometryPolygon
            End Get
        End Property
        ''' <summary>Closes every ring and orients it: the outer ring clockwise, rings inside it counter-clockwise.</summary>
        Public Sub SimplifyPreserveFromTo() Implements IPolygon.SimplifyPreserveFromTo
            ' This does much less than ArcObjects, which also resolves self-intersections and
            ' overlaps between rings. Here, rings of fewer than three vertices are dropped and the
            ' rest are closed. Each ring is then oriented by how many other rings hold its first
            ' vertex: an even count makes it clockwise, an odd count counter-clockwise.
            Parts.RemoveAll(Function(p) p.Pts.Count < 3)
            For Each r As Ring In Parts
                r.Close()
            Next
            For i As Integer = 0 To Parts.Count - 1
                Dim r = CType(Parts(i), Ring)
                Dim inside As Boolean = False
                For j As Integer = 0 To Parts.Count - 1
                    If j <> i AndAlso GeometryMath.PointInRing(Parts(j).Pts, r.Pts(0).X, r.Pts(0).Y) Then inside = Not inside
                Next
                If (r.SignedArea < 0) <> inside Then r.ReverseOrientation()
            Next
        End Sub
        ''' <summary>True when the point lies strictly inside the polygon (on the boundary counts as outside).</summary>
        Public Overrides Function Contains(other As IGeometry) As Boolean
            Dim p = TryCast(other, IPoint)
            If p Is Nothing Then Return MyBase.Contains(other)
            If GeometryMath.DistanceToParts(AllParts(), p.X, p.Y) = 0 Then Return False
            Dim inside As Boolean = False
            For Each r In Parts
                If GeometryMath.PointInRing(r.Pts, p.X, p.Y) Then inside = Not inside
            Next
            Return inside
        End Function
    End Class

    ''' <summary>A set of points (what a multipoint feature class holds).</summary>
    Public Class Multipoint
        Inherits GeometryBase
        Implements IPointCollection
        Friend ReadOnly Pts As New List(Of Point)
        Public Overrides ReadOnly Property GeometryType As esriGeometryType
            Get
                Return esriGeometryType.esriGeometryMultipoint
            End Get
        End Property
        Public Overrides ReadOnly Property IsEmpty As Boolean
            Get
                Return Pts.Count = 0
            End Get
        End Property
        Public Overrides ReadOnly Property Envelope As IEnvelope
            Get
                Return GeometryMath.EnvelopeOf(Pts, SpatialReference)
            End Get
        End Property
        Public ReadOnly Property PointCount As Integer Implements IPointCollection.PointCount
            Get
                Return Pts.Count
            End Get
        End Property
        Public ReadOnly Property PointAt(i As Integer) As IPoint Implements IPointCollection.Point
            Get
                Return Pts(i).Copy()
            End Get
        End Property
        Friend Overrides Function DeepCopy() As GeometryBase
            Dim m As New Multipoint() With {.SpatialReference = SpatialReference, .ZAware = ZAware}
            m.Pts.AddRange(Pts.Select(Function(p) p.Copy()))
            Return m
        End Function
    End Class

    ''' <summary>
    ''' Conversion between these geometries and NetTopologySuite's, which does the topological work
    ''' (and which the feature engine stores).
    ''' </summary>
    Friend Module NtsConvert
        Private ReadOnly Factory As New Global.NetTopologySuite.Geometries.GeometryFactory()

        Private Function Coords(pts As IEnumerable(Of Point), hasZ As Boolean) As Global.NetTopologySuite.Geometries.Coordinate()
            Return pts.Select(Function(p) If(hasZ, New Global.NetTopologySuite.Geometries.CoordinateZ(p.X, p.Y, p.Z),
                                              New Global.NetTopologySuite.Geometries.Coordinate(p.X, p.Y))).ToArray()
        End Function

        Private Function Closed(pts As List(Of Point)) As List(Of Point)
            Dim l = pts.ToList()
            If l.Count > 0 AndAlso (l(0).X <> l(l.Count - 1).X OrElse l(0).Y <> l(l.Count - 1).Y) Then l.Add(l(0))
            Return l
        End Function

        ''' <param name="withZ">Keep Z even when the geometry is not Z aware (for a Z feature class).</param>
        Function ToNts(g As IGeometry, Optional withZ As Boolean = False) As Global.NetTopologySuite.Geometries.Geometry
            Dim hasZ As Boolean = withZ OrElse (TypeOf g Is GeometryBase AndAlso CType(g, GeometryBase).ZAware)
            If TypeOf g Is Point Then
                Dim p = CType(g, Point)
                If p.IsEmpty Then Return Factory.CreatePoint()
                Return Factory.CreatePoint(Coords({p}, hasZ)(0))
            ElseIf TypeOf g Is Multipoint Then
                Return Factory.CreateMultiPoint(Coords(CType(g, Multipoint).Pts, hasZ).Select(Function(c) Factory.CreatePoint(c)).ToArray())
            ElseIf TypeOf g Is Envelope Then
                Dim e = CType(g, Envelope)
                Return Factory.ToGeometry(New Global.NetTopologySuite.Geometries.Envelope(e.XMin, e.XMax, e.YMin, e.YMax))
            ElseIf TypeOf g Is Polygon Then
                Dim rings = CType(g, Polygon).Parts.OfType(Of Ring).Where(Function(r) r.Pts.Count >= 3).ToList()
                Dim shells = rings.Where(Function(r) r.SignedArea >= 0).ToList()
                Dim holes = rings.Where(Function(r) r.SignedArea < 0).ToList()
                If shells.Count = 0 Then shells = holes : holes = New List(Of Ring)
                Dim polys As New List(Of Global.NetTopologySuite.Geometries.Polygon)
                For Each sh In shells
                    Dim shellPts = sh.Pts
                    Dim own = holes.Where(Function(h) GeometryMath.PointInRing(shellPts, h.Pts(0).X, h.Pts(0).Y)).ToList()
                    holes = holes.Except(own).ToList()
                    polys.Add(Factory.CreatePolygon(Factory.CreateLinearRing(Coords(Closed(sh.Pts), hasZ)),
                                                    own.Select(Function(h) Factory.CreateLinearRing(Coords(Closed(h.Pts), hasZ))).ToArray()))
                Next
                If polys.Count = 1 Then Return polys(0)
                Return Factory.CreateMultiPolygon(polys.ToArray())
            ElseIf TypeOf g Is MultipartBase Then
                Dim lines = CType(g, MultipartBase).Parts.Where(Function(p) p.Pts.Count >= 2).
                            Select(Function(p) Factory.CreateLineString(Coords(p.Pts, hasZ))).ToArray()
                If lines.Length = 1 Then Return lines(0)
                Return Factory.CreateMultiLineString(lines)
            ElseIf TypeOf g Is CurveBase Then
                Return Factory.CreateLineString(Coords(CType(g, CurveBase).Pts, hasZ))
            End If
            Throw New NotSupportedException("Geometry conversion of " & g.GetType().Name)
        End Function

        Private Function PointsOf(seq As Global.NetTopologySuite.Geometries.Coordinate(), hasZ As Boolean) As List(Of Point)
            Return seq.Select(Function(c) New Point(c.X, c.Y, If(hasZ AndAlso Not Double.IsNaN(c.Z), c.Z, 0))).ToList()
        End Function

        Function FromNts(n As Global.NetTopologySuite.Geometries.Geometry, hasZ As Boolean) As GeometryBase
            Dim result As GeometryBase
            If TypeOf n Is Global.NetTopologySuite.Geometries.Point Then
                Dim p = CType(n, Global.NetTopologySuite.Geometries.Point)
                result = If(p.IsEmpty, New Point(), PointsOf({p.Coordinate}, hasZ)(0))
            ElseIf TypeOf n Is Global.NetTopologySuite.Geometries.MultiPoint Then
                Dim mp As New Multipoint()
                mp.Pts.AddRange(PointsOf(n.Coordinates, hasZ))
                result = mp
            ElseIf TypeOf n Is Global.NetTopologySuite.Geometries.Polygon OrElse TypeOf n Is Global.NetTopologySuite.Geometries.MultiPolygon Then
                Dim pg As New Polygon()
                For i As Integer = 0 To n.NumGeometries - 1
                    Dim np = CType(n.GetGeometryN(i), Global.NetTopologySuite.Geometries.Polygon)
                    If np.IsEmpty Then Continue For
                    Dim shell As New Ring()
                    shell.Pts.AddRange(PointsOf(np.ExteriorRing.Coordinates, hasZ))
                    If shell.SignedArea < 0 Then shell.Pts.Reverse()
                    pg.Parts.Add(shell)
                    For Each h In np.InteriorRings
                        Dim hole As New Ring()
                        hole.Pts.AddRange(PointsOf(h.Coordinates, hasZ))
                        If hole.SignedArea > 0 Then hole.Pts.Reverse()
                        pg.Parts.Add(hole)
                    Next
                Next
                result = pg
            ElseIf TypeOf n Is Global.NetTopologySuite.Geometries.LineString OrElse TypeOf n Is Global.NetTopologySuite.Geometries.MultiLineString Then
                Dim pl As New Polyline()
                For i As Integer = 0 To n.NumGeometries - 1
                    Dim part As New Path()
                    part.Pts.AddRange(PointsOf(n.GetGeometryN(i).Coordinates, hasZ))
                    If part.Pts.Count > 0 Then pl.Parts.Add(part)
                Next
                result = pl
            Else
                Throw New NotSupportedException("Geometry conversion of " & n.GeometryType)
            End If
            result.ZAware = hasZ
            Return result
        End Function
    End Module

    ''' <summary>Planar arithmetic shared by the geometry classes.</summary>
    Friend Module GeometryMath
        Function EnvelopeOf(pts As IEnumerable(Of Point), sr As ISpatialReference) As IEnvelope
            Dim e As New Envelope() With {.SpatialReference = sr}
            If pts.Any() Then e.PutCoords(pts.Min(Function(p) p.X), pts.Min(Function(p) p.Y), pts.Max(Function(p) p.X), pts.Max(Function(p) p.Y))
            Return e
        End Function

        Function PathLength(pts As List(Of Point)) As Double
            Dim s As Double = 0
            For i As Integer = 1 To pts.Count - 1
                s += Math.Sqrt((pts(i).X - pts(i - 1).X) ^ 2 + (pts(i).Y - pts(i - 1).Y) ^ 2)
            Next
            Return s
        End Function

        Sub QueryPoint(parts As List(Of List(Of Point)), d As Double, asRatio As Boolean, outPoint As IPoint)
            Dim total As Double = parts.Sum(Function(p) PathLength(p))
            If asRatio Then d *= total
            If d < 0 Then d = 0
            If d > total Then d = total
            Dim walked As Double = 0
            For Each pts In parts
                For i As Integer = 1 To pts.Count - 1
                    Dim a = pts(i - 1), b = pts(i)
                    Dim seg As Double = Math.Sqrt((b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2)
                    If walked + seg >= d AndAlso seg > 0 Then
                        Dim t As Double = (d - walked) / seg
                        outPoint.X = a.X + t * (b.X - a.X) : outPoint.Y = a.Y + t * (b.Y - a.Y) : outPoint.Z = a.Z + t * (b.Z - a.Z)
                        Return
                    End If
                    walked += seg
                Next
            Next
            Dim lastPts = parts.LastOrDefault(Function(p) p.Count > 0)
            If lastPts IsNot Nothing Then
                Dim l = lastPts(lastPts.Count - 1)
                outPoint.X = l.X : outPoint.Y = l.Y : outPoint.Z = l.Z
            End If
        End Sub

        Sub QueryPointAndDistance(parts As List(Of List(Of Point)), inPoint As IPoint, asRatio As Boolean, outPoint As IPoint,
                                  ByRef along As Double, ByRef from As Double, ByRef rightSide As Boolean)
            Dim best As Double = Double.MaxValue, walked As Double = 0
            For Each pts In parts
                For i As Integer = 1 To pts.Count - 1
                    Dim a = pts(i - 1), b = pts(i)
                    Dim dx As Double = b.X - a.X, dy As Double = b.Y - a.Y
                    Dim seg2 As Double = dx * dx + dy * dy
                    Dim t As Double = If(seg2 = 0, 0, ((inPoint.X - a.X) * dx + (inPoint.Y - a.Y) * dy) / seg2)
                    t = Math.Max(0, Math.Min(1, t))
                    Dim px As Double = a.X + t * dx, py As Double = a.Y + t * dy
                    Dim dist As Double = Math.Sqrt((inPoint.X - px) ^ 2 + (inPoint.Y - py) ^ 2)
                    If dist < best Then
                        best = dist
                        along = walked + t * Math.Sqrt(seg2)
                        outPoint.X = px : outPoint.Y = py : outPoint.Z = a.Z + t * (b.Z - a.Z)
                        rightSide = (dx * (inPoint.Y - a.Y) - dy * (inPoint.X - a.X)) < 0
                    End If
                    walked += Math.Sqrt(seg2)
                Next
            Next
            from = best
            If asRatio AndAlso walked > 0 Then along /= walked
        End Sub

        Function PointInRing(pts As List(Of Point), x As Double, y As Double) As Boolean
            Dim inside As Boolean = False
            Dim j As Integer = pts.Count - 1
            For i As Integer = 0 To pts.Count - 1
                If ((pts(i).Y > y) <> (pts(j).Y > y)) AndAlso
                   (x < (pts(j).X - pts(i).X) * (y - pts(i).Y) / (pts(j).Y - pts(i).Y) + pts(i).X) Then inside = Not inside
                j = i
            Next
            Return inside
        End Function

        Function DistanceToParts(parts As List(Of List(Of Point)), x As Double, y As Double) As Double
            Dim best As Double = Double.MaxValue
            For Each pts In parts
                If pts.Count = 1 Then best = Math.Min(best, Math.Sqrt((pts(0).X - x) ^ 2 + (pts(0).Y - y) ^ 2))
                For i As Integer = 1 To pts.Count - 1
                    Dim a = pts(i - 1), b = pts(i)
                    Dim dx As Double = b.X - a.X, dy As Double = b.Y - a.Y
                    Dim seg2 As Double = dx * dx + dy * dy
                    Dim t As Double = If(seg2 = 0, 0, Math.Max(0, Math.Min(1, ((x - a.X) * dx + (y - a.Y) * dy) / seg2)))
                    best = Math.Min(best, Math.Sqrt((x - a.X - t * dx) ^ 2 + (y - a.Y - t * dy) ^ 2))
                Next
            Next
            Return best
        End Function

        ''' <summary>Distance from a point to another geometry (0 inside a polygon).</summary>
        Function Distance(a As IGeometry, b As IGeometry) As Double
            Dim p As IPoint = TryCast(a, IPoint), other As IGeometry = b
            If p Is Nothing Then p = TryCast(b, IPoint) : other = a
            ' Only pairs where at least one side is a point are measured; any other pair throws.
            ' ArcObjects returns a distance between any two geometries.
            If p Is Nothing Then Throw New NotSupportedException("IProximityOperator.ReturnDistance(" & a.GetType().Name & ", " & b.GetType().Name & ")")
            Dim q = TryCast(other, IPoint)
            If q IsNot Nothing Then Return Math.Sqrt((p.X - q.X) ^ 2 + (p.Y - q.Y) ^ 2)
            Dim poly = TryCast(other, Polygon)
            If poly IsNot Nothing AndAlso poly.Contains(p) Then Return 0
            Dim c = TryCast(other, CurveBase)
            If c IsNot Nothing Then Return DistanceToParts(c.AllParts(), p.X, p.Y)
            Throw New NotSupportedException("IProximityOperator.ReturnDistance(" & other.GetType().Name & ")")
        End Function
    End Module

End Namespace
