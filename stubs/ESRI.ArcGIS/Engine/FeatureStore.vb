' Stand-in engine for ArcObjects feature classes: shapefiles through NetTopologySuite.IO.Esri.Shapefile,
' a file geodatabase as a *.gdb folder of shapefiles, and in-memory
' workspaces. Only what this project calls. The ArcObjects-shaped interfaces sit on top of this engine.
'
' A feature class is held in memory (fields, rows, spatial reference as .prj text) and written back whole.
' Field order follows ArcGIS shapefiles: the object id field (FID, from 0; OBJECTID from 1 in a .gdb),
' then the geometry field "Shape", then the attribute fields.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports NtsGeometry = NetTopologySuite.Geometries.Geometry
Imports NtsEnvelope = NetTopologySuite.Geometries.Envelope
Imports NtsGeometryFactory = NetTopologySuite.Geometries.GeometryFactory
Imports NtsCoordinate = NetTopologySuite.Geometries.Coordinate
Imports NtsCoordinateZ = NetTopologySuite.Geometries.CoordinateZ
Imports NtsPoint = NetTopologySuite.Geometries.Point
Imports NtsMultiPoint = NetTopologySuite.Geometries.MultiPoint
Imports NtsLineString = NetTopologySuite.Geometries.LineString
Imports NtsMultiLineString = NetTopologySuite.Geometries.MultiLineString
Imports NtsPolygon = NetTopologySuite.Geometries.Polygon
Imports NtsMultiPolygon = NetTopologySuite.Geometries.MultiPolygon
Imports NtsGeometryCollection = NetTopologySuite.Geometries.GeometryCollection
Imports EsriShapefile = NetTopologySuite.IO.Esri.Shapefile
Imports EsriShapeType = NetTopologySuite.IO.Esri.ShapeType
Imports NetTopologySuite.IO.Esri.Dbf
Imports NetTopologySuite.IO.Esri.Dbf.Fields
Imports NetTopologySuite.IO.Esri.Shapefiles.Readers
Imports NetTopologySuite.IO.Esri.Shapefiles.Writers

Namespace ESRI.ArcGIS.StandIn

    ''' <summary>Field types; the numbers are those of esriFieldType.</summary>
    Public Enum FeatureFieldType
        SmallInteger = 0
        [Integer] = 1
        [Single] = 2
        [Double] = 3
        [String] = 4
        [Date] = 5
        OID = 6
        Geometry = 7
    End Enum

    ''' <summary>Shape types of a feature class; the numbers are those of esriGeometryType.</summary>
    Public Enum FeatureShapeType
        Point = 1
        Multipoint = 2
        Polyline = 3
        Polygon = 4
    End Enum

    Public Enum FeatureWorkspaceKind
        ShapefileFolder = 0
        FileGdb = 1
        InMemory = 2
    End Enum

    ''' <summary>One field of a feature class.</summary>
    Public Class FeatureField
        Public Sub New(name As String, type As FeatureFieldType, Optional length As Integer = 0, Optional precision As Integer = 0, Optional scale As Integer = 0)
            Me.Name = name
            Me.Type = type
            Me.Length = length
            Me.Precision = precision
            Me.Scale = scale
        End Sub

        Public Property Name As String
        Public Property Type As FeatureFieldType
        ''' <summary>Width of a string field (characters); 0 for others unless set.</summary>
        Public Property Length As Integer
        Public Property Precision As Integer
        Public Property Scale As Integer
        Public Property IsNullable As Boolean = True

        Public Function Clone() As FeatureField
            Dim f As New FeatureField(Name, Type, Length, Precision, Scale)
            f.IsNullable = IsNullable
            Return f
        End Function

        Public Overrides Function ToString() As String
            Return Name & " (" & Type.ToString() & ")"
        End Function
    End Class

    ''' <summary>
    ''' A row of a table: its object id, its shape and its attribute values. Rows handed out by a table
    ''' (NewRow, GetRow, Search) are copies; Store writes a copy back, Insert adds a new row from it.
    ''' </summary>
    Public Class FeatureRow
        Friend ReadOnly m_values As New Dictionary(Of FeatureField, Object)
        Private m_shape As NtsGeometry

        Friend Sub New(table As FeatureTable, oid As Integer)
            Me.Table = table
            Me.Oid = oid
        End Sub

        Public ReadOnly Property Table As FeatureTable

        ''' <summary>The object id; -1 for a row not yet inserted.</summary>
        Public Property Oid As Integer

        ''' <summary>The shape, an NTS geometry (Nothing when the row has none); set: normalised to the class's shape type.</summary>
        Public Property Shape As NtsGeometry
            Get
                Return m_shape
            End Get
            Set(value As NtsGeometry)
                m_shape = Table.NormalizeShape(value)
            End Set
        End Property

        ''' <summary>Value by field index (the table's field order: object id, Shape, attributes). DBNull for null.</summary>
        Public Property Value(index As Integer) As Object
            Get
                Return GetValue(Table.Field(index))
            End Get
            Set(value As Object)
                SetValue(Table.Field(index), value)
            End Set
        End Property

        Friend Function GetValue(f As FeatureField) As Object
            Select Case f.Type
                Case FeatureFieldType.OID
                    If Oid < 0 Then Return DBNull.Value
                    Return Oid
                Case FeatureFieldType.Geometry
                    If m_shape Is Nothing Then Return DBNull.Value
                    Return m_shape
                Case Else
                    Dim v As Object = Nothing
                    If m_values.TryGetValue(f, v) Then Return v
                    Return DBNull.Value
            End Select
        End Function

        Friend Sub SetValue(f As FeatureField, value As Object)
            Select Case f.Type
                Case FeatureFieldType.OID
                    Throw New InvalidOperationException("The object id field '" & f.Name & "' cannot be set.")
                Case FeatureFieldType.Geometry
                    If value Is Nothing OrElse TypeOf value Is DBNull Then
                        Shape = Nothing
                    Else
                        Shape = CType(value, NtsGeometry)
                    End If
                Case Else
                    m_values(f) = FeatureStore.ConvertValue(f, value)
            End Select
        End Sub

        ''' <summary>A detached copy (same object id, same table).</summary>
        Public Function Copy() As FeatureRow
            Dim r As New FeatureRow(Table, Oid)
            r.CopyFrom(Me)
            Return r
        End Function

        Friend Sub CopyFrom(other As FeatureRow)
            m_shape = If(other.m_shape Is Nothing, Nothing, other.m_shape.Copy())
            m_values.Clear()
            For Each kv In other.m_values
                m_values(kv.Key) = kv.Value
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A feature class, held in memory and written back whole.
    ''' Shapefile folders and .gdb folders keep it on disk (.shp/.shx/.dbf/.prj);
    ''' an in-memory workspace keeps it in memory only.
    ''' </summary>
    Public Class FeatureTable
        Private ReadOnly m_fields As New List(Of FeatureField)
        Private ReadOnly m_rows As New List(Of FeatureRow)
        Private ReadOnly m_rowsByOid As New Dictionary(Of Integer, FeatureRow)
        Private m_nextOid As Integer
        Private m_wkt As String
        Private m_dirty As Boolean
        Private m_stamp As String

        Friend Sub New(workspace As FeatureWorkspace, name As String, shapeType As FeatureShapeType, hasZ As Boolean, hasM As Boolean)
            Me.Workspace = workspace
            Me.Name = name
            Me.ShapeType = shapeType
            Me.HasZ = hasZ
            Me.HasM = hasM
        End Sub

        Public ReadOnly Property Workspace As FeatureWorkspace
        Public ReadOnly Property Name As String
        Public ReadOnly Property ShapeType As FeatureShapeType
        Public ReadOnly Property HasZ As Boolean
        Public ReadOnly Property HasM As Boolean
        ''' <summary>True once the dataset was deleted; the object then holds nothing.</summary>
        Public ReadOnly Property IsDeleted As Boolean

        Public ReadOnly Property Kind As FeatureWorkspaceKind
            Get
                Return Workspace.Kind
            End Get
        End Property

        ''' <summary>The .shp file; Nothing in memory.</summary>
        Public ReadOnly Property FilePath As String
            Get
                If Kind = FeatureWorkspaceKind.InMemory Then Return Nothing
                Dim p As String = System.IO.Path.Combine(Workspace.Path, Name & ".shp")
                Return If(FeatureStore.FindFileIgnoreCase(p), p)
            End Get
        End Property

        ''' <summary>The spatial reference as the .prj text (ESRI WKT); Nothing when none. Set: written at once.</summary>
        Public Property SpatialReferenceWkt As String
            Get
                Return m_wkt
            End Get
            Set(value As String)
                m_wkt = value
                If Not IsDeleted Then Save(True)
            End Set
        End Property

        Public ReadOnly Property OidFieldName As String
            Get
                Return m_fields(0).Name
            End Get
        End Property

        ''' <summary>The geometry field's name, "Shape".</summary>
        Public ReadOnly Property ShapeFieldName As String
            Get
                Return m_fields(1).Name
            End Get
        End Property

        Public ReadOnly Property Fields As IReadOnlyList(Of FeatureField)
            Get
                Return m_fields.AsReadOnly()
            End Get
        End Property

        Public ReadOnly Property Field(index As Integer) As FeatureField
            Get
                Return m_fields(index)
            End Get
        End Property

        ''' <summary>Index of the named field, case-insensitive; -1 when absent.</summary>
        Public Function FindField(fieldName As String) As Integer
            If fieldName Is Nothing Then Return -1
            Dim n As String = fieldName.Trim()
            For i As Integer = 0 To m_fields.Count - 1
                If String.Equals(m_fields(i).Name, n, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Adds an attribute field (existing rows get null) and saves; returns its index.</summary>
        Public Function AddField(field As FeatureField) As Integer
            CheckAlive()
            If field.Type = FeatureFieldType.OID OrElse field.Type = FeatureFieldType.Geometry Then
                Throw New ArgumentException("A table has exactly one object id field and at most one geometry field: " & field.Name)
            End If
            Dim f As FeatureField = FeatureStore.PrepareField(field, Kind)
            If FindField(f.Name) >= 0 Then Throw New ArgumentException("Field '" & f.Name & "' already exists in " & Name & ".")
            m_fields.Add(f)
            Save(True)
            Return m_fields.Count - 1
        End Function

        ''' <summary>A new detached row (object id -1, every value null).</summary>
        Public Function NewRow() As FeatureRow
            CheckAlive()
            Return New FeatureRow(Me, -1)
        End Function

        ''' <summary>Adds a copy of the row with a new object id and returns the id. Not saved until Save (Flush).</summary>
        Public Function Insert(row As FeatureRow) As Integer
            CheckAlive()
            Dim r As New FeatureRow(Me, m_nextOid)
            If row IsNot Nothing Then CopyRowInto(row, r)
            m_nextOid += 1
            m_rows.Add(r)
            m_rowsByOid(r.Oid) = r
            m_dirty = True
            Return r.Oid
        End Function

        ''' <summary>Writes the row's shape and values back to the stored row with its object id and saves;
        ''' a row without an object id is inserted. Returns the object id.</summary>
        Public Function Store(row As FeatureRow) As Integer
            CheckAlive()
            Dim target As FeatureRow = Nothing
            If row.Oid < 0 OrElse Not m_rowsByOid.TryGetValue(row.Oid, target) Then
                If row.Oid >= 0 Then Throw New ArgumentException("No row with object id " & row.Oid & " in " & Name & ".")
                row.Oid = Insert(row)
            Else
                CopyRowInto(row, target)
            End If
            m_dirty = True
            Save()
            Return row.Oid
        End Function

        Private Sub CopyRowInto(source As FeatureRow, target As FeatureRow)
            If source.Table Is Me Then
                target.CopyFrom(source)
            Else
                ' A row of another table: values go by field name.
                target.Shape = If(source.Shape Is Nothing, Nothing, source.Shape.Copy())
                target.m_values.Clear()
                For Each f In m_fields
                    If f.Type = FeatureFieldType.OID OrElse f.Type = FeatureFieldType.Geometry Then Continue For
                    Dim j As Integer = source.Table.FindField(f.Name)
                    If j >= 0 Then target.m_values(f) = FeatureStore.ConvertValue(f, source.Value(j))
                Next
            End If
            ' Values of fields deleted since the copy was made are dropped.
            For Each k In target.m_values.Keys.ToList()
                If Not m_fields.Contains(k) Then target.m_values.Remove(k)
            Next
        End Sub

        ''' <summary>A copy of the row with that object id; Nothing when there is none.</summary>
        Public Function GetRow(oid As Integer) As FeatureRow
            CheckAlive()
            Dim r As FeatureRow = Nothing
            If m_rowsByOid.TryGetValue(oid, r) Then Return r.Copy()
            Return Nothing
        End Function

        ''' <summary>Deletes the row with that object id and saves.</summary>
        Public Sub DeleteRow(oid As Integer)
            CheckAlive()
            Dim r As FeatureRow = Nothing
            If Not m_rowsByOid.TryGetValue(oid, r) Then Throw New ArgumentException("No row with object id " & oid & " in " & Name & ".")
            m_rows.Remove(r)
            m_rowsByOid.Remove(oid)
            Save(True)
        End Sub

        ''' <summary>Copies of every row, in object id order.</summary>
        Public Function Search() As List(Of FeatureRow)
            CheckAlive()
            Return m_rows.Select(Function(r) r.Copy()).ToList()
        End Function

        Public Function Count() As Integer
            CheckAlive()
            Return m_rows.Count
        End Function

        ''' <summary>The bounding box of every shape (an empty envelope when there is none).</summary>
        Public Function Extent() As NtsEnvelope
            Dim env As New NtsEnvelope()
            For Each r In m_rows
                Dim g As NtsGeometry = r.Shape
                If g IsNot Nothing AndAlso Not g.IsEmpty Then env.ExpandToInclude(g.EnvelopeInternal)
            Next
            Return env
        End Function

        ''' <summary>Writes the class back to disk when it has unsaved changes (nothing for in-memory classes).</summary>
        Public Sub Save()
            Save(False)
        End Sub

        Friend Sub Save(force As Boolean)
            If IsDeleted Then Return
            If Not (force OrElse m_dirty) Then Return
            If Kind <> FeatureWorkspaceKind.InMemory Then
                WriteShapefile()
                m_stamp = FeatureStore.DiskStamp(FilePath)
            End If
            m_dirty = False
        End Sub

        ''' <summary>Deletes the dataset (its files, or the in-memory class).</summary>
        Public Sub Delete()
            If IsDeleted Then Return
            Workspace.DeleteDataset(Name)
        End Sub

        Private Sub CheckAlive()
            If IsDeleted Then Throw New InvalidOperationException("The dataset '" & Name & "' was deleted.")
        End Sub

        Friend Sub MarkDeleted()
            _IsDeleted = True
            m_rows.Clear()
            m_rowsByOid.Clear()
            m_dirty = False
        End Sub

        Friend ReadOnly Property FirstOid As Integer
            Get
                Return If(Kind = FeatureWorkspaceKind.FileGdb, 1, 0)
            End Get
        End Property

        ' ---- schema set-up ----

        Friend Sub InitFields(attributeFields As IEnumerable(Of FeatureField))
            m_fields.Clear()
            m_fields.Add(New FeatureField(If(Kind = FeatureWorkspaceKind.ShapefileFolder, "FID", "OBJECTID"), FeatureFieldType.OID) With {.IsNullable = False})
            m_fields.Add(New FeatureField("Shape", FeatureFieldType.Geometry))
            If attributeFields IsNot Nothing Then
                For Each f In attributeFields
                    If f.Type = FeatureFieldType.OID OrElse f.Type = FeatureFieldType.Geometry Then Continue For
                    Dim p As FeatureField = FeatureStore.PrepareField(f, Kind)
                    If FindField(p.Name) >= 0 Then Throw New ArgumentException("Duplicate field name '" & p.Name & "'.")
                    m_fields.Add(p)
                Next
            End If
            m_nextOid = FirstOid
        End Sub

        Friend Sub SetWktQuiet(wkt As String)
            m_wkt = wkt
        End Sub

        ' ---- geometry normalisation ----

        ''' <summary>Brings a geometry to the class's shape type (a Point in a multipoint class becomes a
        ''' MultiPoint, and so on); throws for a geometry of another dimension.</summary>
        Friend Function NormalizeShape(g As NtsGeometry) As NtsGeometry
            If g Is Nothing Then Return Nothing
            Select Case ShapeType
                Case FeatureShapeType.Point
                    If TypeOf g Is NtsPoint Then Return g
                    If TypeOf g Is NtsMultiPoint AndAlso g.NumGeometries = 1 Then Return g.GetGeometryN(0)
                    If TypeOf g Is NtsMultiPoint AndAlso g.IsEmpty Then Return FeatureStore.Factory.CreatePoint()
                Case FeatureShapeType.Multipoint
                    If TypeOf g Is NtsMultiPoint Then Return g
                    If TypeOf g Is NtsPoint Then Return FeatureStore.Factory.CreateMultiPoint({DirectCast(g, NtsPoint)})
                Case FeatureShapeType.Polyline
                    If TypeOf g Is NtsLineString OrElse TypeOf g Is NtsMultiLineString Then Return g
                    If TypeOf g Is NtsGeometryCollection AndAlso g.IsEmpty Then Return FeatureStore.Factory.CreateMultiLineString()
                Case FeatureShapeType.Polygon
                    If TypeOf g Is NtsPolygon OrElse TypeOf g Is NtsMultiPolygon Then Return g
                    If TypeOf g Is NtsGeometryCollection AndAlso g.IsEmpty Then Return FeatureStore.Factory.CreateMultiPolygon()
            End Select
            Throw New ArgumentException("A " & g.GeometryType & " cannot be stored in the " & ShapeType.ToString().ToLowerInvariant() & " class '" & Name & "'.")
        End Function

        ' ---- reading ----

        Friend Sub LoadFromDisk()
            m_rows.Clear()
            m_rowsByOid.Clear()
            m_fields.Clear()
            Dim path As String = FilePath
            LoadShapefile(path)
            m_dirty = False
            m_stamp = FeatureStore.DiskStamp(path)
        End Sub

        ''' <summary>Reloads from disk when the files changed since this object last read or wrote them.</summary>
        Friend Sub RefreshIfChanged()
            If IsDeleted OrElse Kind = FeatureWorkspaceKind.InMemory OrElse m_dirty Then Return
            If FeatureStore.DiskStamp(FilePath) <> m_stamp Then LoadFromDisk()
        End Sub

        Private Sub AddLoadedRow(r As FeatureRow)
            m_rows.Add(r)
            m_rowsByOid(r.Oid) = r
            m_nextOid = r.Oid + 1
        End Sub

        Private Sub LoadShapefile(shpPath As String)
            Dim options As New ShapefileReaderOptions()
            Using reader As ShapefileReader = EsriShapefile.OpenRead(shpPath, options)
                Dim attrs As New List(Of FeatureField)
                For Each df As DbfField In reader.Fields
                    attrs.Add(FeatureStore.FieldFromDbf(df))
                Next
                InitFields(attrs)
                Dim deleted As Boolean
                Dim oid As Integer = FirstOid
                Do While reader.Read(deleted)
                    If deleted Then Continue Do
                    Dim r As New FeatureRow(Me, oid)
                    Dim g As NtsGeometry = reader.Geometry
                    If g IsNot Nothing AndAlso Not g.IsEmpty Then r.Shape = g
                    FillValues(r, reader.Fields)
                    AddLoadedRow(r)
                    oid += 1
                Loop
            End Using
            Dim prj As String = System.IO.Path.ChangeExtension(shpPath, ".prj")
            prj = FeatureStore.FindFileIgnoreCase(prj)
            m_wkt = If(prj Is Nothing, Nothing, File.ReadAllText(prj).Trim())
        End Sub

        Private Sub FillValues(r As FeatureRow, dbfFields As DbfFieldCollection)
            ' Attribute fields follow the object id field and the Shape field in the same order as the dbf.
            For i As Integer = 0 To dbfFields.Count - 1
                Dim f As FeatureField = m_fields(2 + i)
                Dim v As Object = dbfFields(i).Value
                If v Is Nothing Then
                    r.m_values(f) = DBNull.Value
                Else
                    r.m_values(f) = FeatureStore.ConvertValue(f, v)
                End If
            Next
        End Sub

        ' ---- writing ----

        Private Function AttributeFields() As List(Of FeatureField)
            Return m_fields.Where(Function(f) f.Type <> FeatureFieldType.OID AndAlso f.Type <> FeatureFieldType.Geometry).ToList()
        End Function

        Private Sub WriteShapefile()
            Dim shpPath As String = FilePath
            Directory.CreateDirectory(Workspace.Path)
            Dim attrs As List(Of FeatureField) = AttributeFields()
            Dim dbfFields As DbfField() = attrs.Select(Function(f) FeatureStore.DbfFieldFor(f)).ToArray()
            Dim options As New ShapefileWriterOptions(EsriShapeTypeFor(), dbfFields)
            options.Encoding = Encoding.UTF8
            If Not String.IsNullOrEmpty(m_wkt) Then options.Projection = m_wkt
            FeatureStore.DeleteDatasetFiles(Workspace.Path, Name)
            Using writer As ShapefileWriter = EsriShapefile.OpenWrite(shpPath, options)
                For Each r In m_rows
                    writer.Geometry = ShapeForWriting(r.Shape)
                    For i As Integer = 0 To attrs.Count - 1
                        writer.Fields(i).Value = FeatureStore.DbfValue(attrs(i), writer.Fields(i), r.GetValue(attrs(i)))
                    Next
                    writer.Write()
                Next
            End Using
        End Sub

        Private Function EsriShapeTypeFor() As EsriShapeType
            Select Case ShapeType
                Case FeatureShapeType.Point
                    Return If(HasZ, EsriShapeType.PointZM, If(HasM, EsriShapeType.PointM, EsriShapeType.Point))
                Case FeatureShapeType.Multipoint
                    Return If(HasZ, EsriShapeType.MultiPointZM, If(HasM, EsriShapeType.MultiPointM, EsriShapeType.MultiPoint))
                Case FeatureShapeType.Polyline
                    Return If(HasZ, EsriShapeType.PolyLineZM, If(HasM, EsriShapeType.PolyLineM, EsriShapeType.PolyLine))
                Case FeatureShapeType.Polygon
                    Return If(HasZ, EsriShapeType.PolygonZM, If(HasM, EsriShapeType.PolygonM, EsriShapeType.Polygon))
            End Select
            Throw New InvalidOperationException("No shape type")
        End Function

        ''' <summary>In a Z class a coordinate without Z is written with Z = 0.</summary>
        Private Function ShapeForWriting(g As NtsGeometry) As NtsGeometry
            If g Is Nothing OrElse g.IsEmpty Then
                ' A row without a shape is written as an empty geometry of the class's type (a null shape record).
                Select Case ShapeType
                    Case FeatureShapeType.Point : Return FeatureStore.Factory.CreatePoint()
                    Case FeatureShapeType.Multipoint : Return FeatureStore.Factory.CreateMultiPoint()
                    Case FeatureShapeType.Polyline : Return FeatureStore.Factory.CreateMultiLineString()
                    Case Else : Return FeatureStore.Factory.CreateMultiPolygon()
                End Select
            End If
            If Not HasZ Then Return g
            Dim needs As Boolean = False
            For Each c As NtsCoordinate In g.Coordinates
                If Double.IsNaN(c.Z) Then needs = True : Exit For
            Next
            If Not needs Then Return g
            Dim editor As New NetTopologySuite.Geometries.Utilities.GeometryEditor(FeatureStore.Factory)
            Return editor.Edit(g, New ZeroZOperation())
        End Function

        Private Class ZeroZOperation
            Inherits NetTopologySuite.Geometries.Utilities.GeometryEditor.CoordinateOperation
            Public Overrides Function Edit(coordinates As NtsCoordinate(), geometry As NtsGeometry) As NtsCoordinate()
                Return coordinates.Select(Function(c) CType(New NtsCoordinateZ(c.X, c.Y, If(Double.IsNaN(c.Z), 0.0, c.Z)), NtsCoordinate)).ToArray()
            End Function
        End Class
    End Class

    ''' <summary>
    ''' A workspace: a folder of shapefiles, a *.gdb folder whose feature classes are shapefiles, or an
    ''' in-memory workspace.
    ''' </summary>
    Public Class FeatureWorkspace
        Private ReadOnly m_memory As New Dictionary(Of String, FeatureTable)(StringComparer.OrdinalIgnoreCase)

        Private Sub New(path As String, name As String, kind As FeatureWorkspaceKind)
            Me.Path = path
            Me.Name = name
            Me.Kind = kind
        End Sub

        ''' <summary>The folder (full path); for an in-memory workspace its name.</summary>
        Public ReadOnly Property Path As String
        Public ReadOnly Property Name As String
        Public ReadOnly Property Kind As FeatureWorkspaceKind

        ''' <summary>True for an existing folder whose name ends in .gdb.</summary>
        Public Shared Function IsFileGdb(folder As String) As Boolean
            If String.IsNullOrEmpty(folder) Then Return False
            Dim p As String = folder.TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar)
            Return p.EndsWith(".gdb", StringComparison.OrdinalIgnoreCase) AndAlso Directory.Exists(p)
        End Function

        ''' <summary>True for an existing folder (the shapefile workspace test).</summary>
        Public Shared Function IsFolder(folder As String) As Boolean
            Return Not String.IsNullOrEmpty(folder) AndAlso Directory.Exists(folder)
        End Function

        Public Shared Function OpenFolder(folder As String) As FeatureWorkspace
            If Not IsFolder(folder) Then Throw New DirectoryNotFoundException("The workspace folder does not exist: " & folder)
            Dim full As String = System.IO.Path.GetFullPath(folder).TrimEnd(System.IO.Path.DirectorySeparatorChar)
            Return New FeatureWorkspace(full, System.IO.Path.GetFileName(full), FeatureWorkspaceKind.ShapefileFolder)
        End Function

        Public Shared Function OpenFileGdb(folder As String) As FeatureWorkspace
            If Not IsFileGdb(folder) Then Throw New DirectoryNotFoundException("The file geodatabase does not exist: " & folder)
            Dim full As String = System.IO.Path.GetFullPath(folder).TrimEnd(System.IO.Path.DirectorySeparatorChar)
            Return New FeatureWorkspace(full, System.IO.Path.GetFileName(full), FeatureWorkspaceKind.FileGdb)
        End Function

        ''' <summary>A new, empty workspace that lives in memory only.</summary>
        Public Shared Function CreateInMemory(name As String) As FeatureWorkspace
            Return New FeatureWorkspace(name, name, FeatureWorkspaceKind.InMemory)
        End Function

        ''' <summary>Names of the feature classes (shapefile base names, no extension).</summary>
        Public Function FeatureClassNames() As List(Of String)
            If Kind = FeatureWorkspaceKind.InMemory Then
                Return m_memory.Values.Select(Function(t) t.Name).ToList()
            End If
            If Not Directory.Exists(Path) Then Return New List(Of String)
            Return Directory.GetFiles(Path).Where(Function(f) String.Equals(System.IO.Path.GetExtension(f), ".shp", StringComparison.OrdinalIgnoreCase)) _
                .Select(Function(f) System.IO.Path.GetFileNameWithoutExtension(f)).OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase).ToList()
        End Function

        Public Function FeatureClassExists(name As String) As Boolean
            Dim n As String = FeatureStore.DatasetName(name)
            Return FeatureClassNames().Any(Function(x) String.Equals(x, n, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Opens a feature class by name, with or without ".shp". Throws when there is none.</summary>
        Public Function OpenFeatureClass(name As String) As FeatureTable
            Dim n As String = FeatureStore.DatasetName(name)
            If Kind = FeatureWorkspaceKind.InMemory Then
                Dim t As FeatureTable = Nothing
                If m_memory.TryGetValue(n, t) Then Return t
                Throw New FileNotFoundException("No feature class '" & n & "' in the in-memory workspace " & Path & ".")
            End If
            Dim actual As String = FeatureClassNames().FirstOrDefault(Function(x) String.Equals(x, n, StringComparison.OrdinalIgnoreCase))
            If actual Is Nothing Then
                Throw New FileNotFoundException("No feature class '" & n & "' in " & Path & ".")
            End If
            Return FeatureStore.OpenCached(Me, actual)
        End Function

        ''' <summary>
        ''' Creates a feature class (written at once as an empty shapefile unless in memory). Fields of type OID
        ''' and Geometry in the list are skipped: the object id field and "Shape" are always made. A shapefile
        ''' with no attribute field gets an integer field "Id", as ArcGIS does. Throws when the name exists.
        ''' </summary>
        Public Function CreateFeatureClass(name As String, shapeType As FeatureShapeType, hasZ As Boolean, hasM As Boolean,
                                           wkt As String, fields As IEnumerable(Of FeatureField)) As FeatureTable
            Dim n As String = FeatureStore.DatasetName(name)
            If String.IsNullOrWhiteSpace(n) Then Throw New ArgumentException("Empty dataset name.")
            If FeatureClassExists(n) Then Throw New IOException("The dataset '" & n & "' already exists in " & Path & ".")
            If Kind <> FeatureWorkspaceKind.InMemory AndAlso Not Directory.Exists(Path) Then
                Throw New DirectoryNotFoundException("The workspace folder does not exist: " & Path)
            End If
            Dim t As New FeatureTable(Me, n, shapeType, hasZ, hasM)
            Dim attrs As List(Of FeatureField) = If(fields Is Nothing, New List(Of FeatureField),
                fields.Where(Function(f) f.Type <> FeatureFieldType.OID AndAlso f.Type <> FeatureFieldType.Geometry).ToList())
            If attrs.Count = 0 AndAlso Kind <> FeatureWorkspaceKind.InMemory Then
                attrs.Add(New FeatureField("Id", FeatureFieldType.Integer, 0, 6))
            End If
            t.InitFields(attrs)
            t.SetWktQuiet(If(String.IsNullOrWhiteSpace(wkt), Nothing, wkt))
            If Kind = FeatureWorkspaceKind.InMemory Then
                m_memory(n) = t
            Else
                FeatureStore.AddToCache(t)
                t.Save(True)
            End If
            Return t
        End Function

        ''' <summary>Deletes a feature class: every sidecar file (.shp .shx .dbf .prj .cpg .sbn ...).
        ''' Nothing happens when there is no such dataset.</summary>
        Public Sub DeleteDataset(name As String)
            Dim n As String = FeatureStore.DatasetName(name)
            If Kind = FeatureWorkspaceKind.InMemory Then
                Dim t As FeatureTable = Nothing
                If m_memory.TryGetValue(n, t) Then
                    m_memory.Remove(n)
                    t.MarkDeleted()
                End If
                Return
            End If
            FeatureStore.ForgetCached(Path, n)
            FeatureStore.DeleteDatasetFiles(Path, n)
        End Sub
    End Class

    ''' <summary>Helpers shared by the engine: the open-class cache, field and value conversion, file names.</summary>
    Public Module FeatureStore

        ''' <summary>The geometry factory of the engine (floating precision, no SRID).</summary>
        Public ReadOnly Property Factory As NtsGeometryFactory = New NtsGeometryFactory()

        ''' <summary>Extensions of the files that make up one shapefile.</summary>
        Public ReadOnly Property ShapefileExtensions As String() = {".shp", ".shx", ".dbf", ".prj", ".cpg", ".sbn", ".sbx", ".shp.xml", ".qix", ".fix", ".atx", ".ain", ".aih", ".mxs", ".ixs"}

        Private ReadOnly s_cache As New Dictionary(Of String, FeatureTable)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly s_lock As New Object()

        ''' <summary>The dataset name: the file name without a ".shp" extension.</summary>
        Public Function DatasetName(name As String) As String
            If name Is Nothing Then Return Nothing
            Dim n As String = System.IO.Path.GetFileName(name.Trim())
            If n.EndsWith(".shp", StringComparison.OrdinalIgnoreCase) Then n = n.Substring(0, n.Length - 4)
            Return n
        End Function

        ''' <summary>Removes every file of the dataset folder\name (any case): .shp .shx .dbf .prj .cpg .sbn .sbx .shp.xml ...</summary>
        Public Sub DeleteDatasetFiles(folder As String, name As String)
            If Not Directory.Exists(folder) Then Return
            For Each f In Directory.GetFiles(folder)
                Dim fn As String = System.IO.Path.GetFileName(f)
                For Each ext In ShapefileExtensions
                    If String.Equals(fn, name & ext, StringComparison.OrdinalIgnoreCase) Then
                        File.Delete(f)
                        Exit For
                    End If
                Next
            Next
        End Sub

        ''' <summary>The existing file with that path, compared without case in its folder; Nothing when none.</summary>
        Public Function FindFileIgnoreCase(path As String) As String
            If File.Exists(path) Then Return path
            Dim folder As String = System.IO.Path.GetDirectoryName(path)
            If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return Nothing
            Dim fn As String = System.IO.Path.GetFileName(path)
            Return Directory.GetFiles(folder).FirstOrDefault(Function(f) String.Equals(System.IO.Path.GetFileName(f), fn, StringComparison.OrdinalIgnoreCase))
        End Function

        Friend Function DiskStamp(path As String) As String
            Dim sb As New StringBuilder()
            For Each ext In {".shp", ".dbf", ".prj"}
                Dim p As String = FindFileIgnoreCase(System.IO.Path.ChangeExtension(path, ext))
                If p Is Nothing Then
                    sb.Append("-|")
                Else
                    Dim fi As New FileInfo(p)
                    sb.Append(fi.LastWriteTimeUtc.Ticks).Append(":"c).Append(fi.Length).Append("|"c)
                End If
            Next
            Return sb.ToString()
        End Function

        ' ---- the open-class cache: one object per file, so every opener sees the same rows ----

        Friend Function OpenCached(ws As FeatureWorkspace, name As String) As FeatureTable
            Dim key As String = System.IO.Path.Combine(ws.Path, name & ".shp")
            SyncLock s_lock
                Dim t As FeatureTable = Nothing
                If s_cache.TryGetValue(key, t) AndAlso Not t.IsDeleted Then
                    t.RefreshIfChanged()
                    Return t
                End If
                Dim shapeType As FeatureShapeType
                Dim hasZ As Boolean = False, hasM As Boolean = False
                ShapeTypeOfFile(key, shapeType, hasZ, hasM)
                t = New FeatureTable(ws, name, shapeType, hasZ, hasM)
                t.LoadFromDisk()
                s_cache(key) = t
                Return t
            End SyncLock
        End Function

        Friend Sub AddToCache(t As FeatureTable)
            SyncLock s_lock
                s_cache(t.FilePath) = t
            End SyncLock
        End Sub

        Friend Sub ForgetCached(folder As String, name As String)
            SyncLock s_lock
                Dim key As String = System.IO.Path.Combine(folder, name & ".shp")
                Dim t As FeatureTable = Nothing
                If s_cache.TryGetValue(key, t) Then
                    t.MarkDeleted()
                    s_cache.Remove(key)
                End If
            End SyncLock
        End Sub

        Private Sub ShapeTypeOfFile(shpPath As String, ByRef shapeType As FeatureShapeType, ByRef hasZ As Boolean, ByRef hasM As Boolean)
            Dim st As EsriShapeType = EsriShapefile.GetShapeType(shpPath)
            Select Case st
                Case EsriShapeType.Point, EsriShapeType.PointM, EsriShapeType.PointZM
                    shapeType = FeatureShapeType.Point
                Case EsriShapeType.MultiPoint, EsriShapeType.MultiPointM, EsriShapeType.MultiPointZM
                    shapeType = FeatureShapeType.Multipoint
                Case EsriShapeType.PolyLine, EsriShapeType.PolyLineM, EsriShapeType.PolyLineZM
                    shapeType = FeatureShapeType.Polyline
                Case EsriShapeType.Polygon, EsriShapeType.PolygonM, EsriShapeType.PolygonZM
                    shapeType = FeatureShapeType.Polygon
                Case Else
                    Throw New NotSupportedException("Shapefile type " & st.ToString() & " is not supported: " & shpPath)
            End Select
            hasZ = (st = EsriShapeType.PointZM OrElse st = EsriShapeType.MultiPointZM OrElse st = EsriShapeType.PolyLineZM OrElse st = EsriShapeType.PolygonZM)
            hasM = hasZ OrElse (st = EsriShapeType.PointM OrElse st = EsriShapeType.MultiPointM OrElse st = EsriShapeType.PolyLineM OrElse st = EsriShapeType.PolygonM)
        End Sub

        ' ---- fields ----

        ''' <summary>A copy of the field fit for storage: dBASE names are at most 10 characters (longer ones are
        ''' cut, as ArcGIS does for shapefiles); a string field without a length gets 50.</summary>
        Friend Function PrepareField(field As FeatureField, kind As FeatureWorkspaceKind) As FeatureField
            Dim f As FeatureField = field.Clone()
            If String.IsNullOrWhiteSpace(f.Name) Then Throw New ArgumentException("Empty field name.")
            f.Name = f.Name.Trim()
            If kind <> FeatureWorkspaceKind.InMemory AndAlso f.Name.Length > 10 Then f.Name = f.Name.Substring(0, 10)
            If f.Type = FeatureFieldType.String AndAlso f.Length <= 0 Then f.Length = 50
            If f.Type = FeatureFieldType.String AndAlso f.Length > 254 Then f.Length = 254
            Return f
        End Function

        ''' <summary>The engine's field for a dBASE field: C → String; D → Date; N without decimals → SmallInteger
        ''' (up to 5 digits), Integer (up to 11), else Double; N with decimals → Double; F → Single (up to 13) or Double.</summary>
        Friend Function FieldFromDbf(df As DbfField) As FeatureField
            Select Case df.FieldType
                Case DbfType.Character
                    Return New FeatureField(df.Name, FeatureFieldType.String, df.Length)
                Case DbfType.Date
                    Return New FeatureField(df.Name, FeatureFieldType.Date, 8)
                Case DbfType.Numeric
                    If df.NumericScale = 0 Then
                        If df.Length <= 5 Then Return New FeatureField(df.Name, FeatureFieldType.SmallInteger, 0, df.Length)
                        If df.Length <= 11 Then Return New FeatureField(df.Name, FeatureFieldType.Integer, 0, df.Length)
                    End If
                    Return New FeatureField(df.Name, FeatureFieldType.Double, 0, df.Length, df.NumericScale)
                Case DbfType.Float
                    If df.Length <= 13 Then Return New FeatureField(df.Name, FeatureFieldType.Single, 0, df.Length, df.NumericScale)
                    Return New FeatureField(df.Name, FeatureFieldType.Double, 0, df.Length, df.NumericScale)
                Case DbfType.Logical
                    Return New FeatureField(df.Name, FeatureFieldType.String, 1)
                Case Else
                    Throw New NotSupportedException("dBASE field type " & df.FieldType.ToString() & " (" & df.Name & ")")
            End Select
        End Function

        ''' <summary>The dBASE field written for an engine field.</summary>
        Friend Function DbfFieldFor(f As FeatureField) As DbfField
            Select Case f.Type
                Case FeatureFieldType.String
                    Return New DbfCharacterField(f.Name, Math.Max(1, Math.Min(254, f.Length)))
                Case FeatureFieldType.SmallInteger
                    Return New DbfNumericInt32Field(f.Name, If(f.Precision > 0 AndAlso f.Precision <= 5, f.Precision, 5))
                Case FeatureFieldType.Integer
                    Return New DbfNumericInt32Field(f.Name, If(f.Precision > 5 AndAlso f.Precision <= 11, f.Precision, 11))
                Case FeatureFieldType.Single
                    Return New DbfFloatField(f.Name, 13, 6)
                Case FeatureFieldType.Double
                    If f.Precision > 10 AndAlso f.Precision <= 20 AndAlso f.Scale > 0 AndAlso f.Scale < f.Precision - 1 Then
                        Return New DbfNumericDoubleField(f.Name, f.Precision, f.Scale)
                    End If
                    Return New DbfNumericDoubleField(f.Name, 19, 11)
                Case FeatureFieldType.Date
                    Return New DbfDateField(f.Name, 8)
                Case Else
                    Throw New NotSupportedException("Field type " & f.Type.ToString() & " has no dBASE column (" & f.Name & ")")
            End Select
        End Function

        ''' <summary>The value to hand to the dBASE writer (strings cut to the field width).</summary>
        Friend Function DbfValue(f As FeatureField, df As DbfField, v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            Select Case f.Type
                Case FeatureFieldType.String
                    Dim s As String = CStr(v)
                    If s.Length > df.Length Then s = s.Substring(0, df.Length)
                    Return s
                Case FeatureFieldType.SmallInteger, FeatureFieldType.Integer
                    Return Convert.ToInt32(v, CultureInfo.InvariantCulture)
                Case FeatureFieldType.Single, FeatureFieldType.Double
                    Dim d As Double = Convert.ToDouble(v, CultureInfo.InvariantCulture)
                    If Double.IsNaN(d) OrElse Double.IsInfinity(d) Then Return Nothing
                    Return d
                Case FeatureFieldType.Date
                    Return CDate(v)
            End Select
            Return v
        End Function

        ''' <summary>
        ''' Converts a value to the field's .NET type (Short, Integer, Single, Double, String, Date); Nothing and
        ''' DBNull give DBNull. Throws (InvalidCastException / FormatException / OverflowException) when it cannot.
        ''' </summary>
        Public Function ConvertValue(f As FeatureField, value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            If TypeOf value Is String AndAlso f.Type <> FeatureFieldType.String AndAlso String.IsNullOrWhiteSpace(CStr(value)) Then Return DBNull.Value
            Select Case f.Type
                Case FeatureFieldType.SmallInteger
                    Return Convert.ToInt16(RoundIfReal(value), inv)
                Case FeatureFieldType.Integer, FeatureFieldType.OID
                    Return Convert.ToInt32(RoundIfReal(value), inv)
                Case FeatureFieldType.Single
                    Return Convert.ToSingle(value, inv)
                Case FeatureFieldType.Double
                    Return Convert.ToDouble(value, inv)
                Case FeatureFieldType.String
                    If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(Nothing, inv)
                    Return value.ToString()
                Case FeatureFieldType.Date
                    If TypeOf value Is DateTime Then Return value
                    Return Convert.ToDateTime(value, inv)
                Case FeatureFieldType.Geometry
                    Return CType(value, NtsGeometry)
            End Select
            Return value
        End Function

        Private Function RoundIfReal(value As Object) As Object
            If TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Decimal Then
                Return Math.Round(Convert.ToDouble(value, CultureInfo.InvariantCulture))
            End If
            Return value
        End Function

    End Module

End Namespace
