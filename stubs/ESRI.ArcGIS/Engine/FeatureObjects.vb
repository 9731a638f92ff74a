' Stand-in for the ArcObjects namespace ESRI.ArcGIS.Geodatabase, continued: the feature classes, features and
' cursors that the workspaces hand out, over the feature engine (FeatureStore.vb). A feature class is a
' FeatureTable of the engine (a shapefile, a shapefile in a *.gdb folder, or an in-memory class); its rows are
' the engine's rows, their shapes converted to and from the Geometry stand-in; edits are written back to the file.

Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.StandIn
Imports NtsGeometry = NetTopologySuite.Geometries.Geometry

Namespace ESRI.ArcGIS.Geodatabase

    ''' <summary>What the workspaces do with feature classes, handed to the feature engine.</summary>
    Friend Module FeatureBridge

        ' The spatial reference object a class was created with (an in-memory class keeps no .prj text).
        Private ReadOnly s_spatialReferences As New ConditionalWeakTable(Of FeatureTable, ISpatialReference)

        ''' <summary>The engine's workspace behind a workspace of the stand-in.</summary>
        Function EngineOf(ws As WorkspaceImpl) As FeatureWorkspace
            Select Case ws.Kind
                Case WorkspaceKind.InMemory : Return ws.Memory.Features
                Case WorkspaceKind.FileGdb : Return FeatureWorkspace.OpenFileGdb(ws.Path)
                Case WorkspaceKind.Folder : Return FeatureWorkspace.OpenFolder(ws.Path)
            End Select
            Throw New NotSupportedException("Feature classes in a " & ws.Kind.ToString() & " workspace")
        End Function

        Function OpenFeatureClass(ws As WorkspaceImpl, name As String) As IFeatureClass
            Dim engine As FeatureWorkspace = EngineOf(ws)
            If Not engine.FeatureClassExists(name) Then
                Throw New COMException("Cannot open feature class '" & name & "': it does not exist in " & ws.Path & ".")
            End If
            Return New EngineFeatureClass(ws, engine.OpenFeatureClass(name))
        End Function

        ''' <summary>Every feature class of the workspace, opened when first used (none in a raster or TIN workspace).</summary>
        Function FeatureClasses(ws As WorkspaceImpl) As List(Of IDataset)
            If ws.Kind = WorkspaceKind.Raster OrElse ws.Kind = WorkspaceKind.Tin Then Return New List(Of IDataset)
            Return EngineOf(ws).FeatureClassNames().Select(Function(n) CType(New EngineFeatureClass(ws, n), IDataset)).ToList()
        End Function

        ''' <summary>Creates a feature class from the fields as the code builds them: one geometry field whose
        ''' geometry definition gives the shape type, Z, M and spatial reference, and the attribute fields.</summary>
        Function CreateFeatureClass(ws As WorkspaceImpl, name As String, fields As IFields) As IFeatureClass
            Dim geometryField As IField = Nothing
            Dim attributes As New List(Of FeatureField)
            For i As Integer = 0 To fields.FieldCount - 1
                Dim f As IField = fields.Field(i)
                Select Case f.Type
                    Case esriFieldType.esriFieldTypeGeometry : geometryField = f
                    Case esriFieldType.esriFieldTypeOID
                    Case esriFieldType.esriFieldTypeBlob : Throw New NotSupportedException("Blob field " & f.Name)
                    Case Else : attributes.Add(ToEngineField(f))
                End Select
            Next
            If geometryField Is Nothing OrElse geometryField.GeometryDef Is Nothing Then
                Throw New COMException("Cannot create feature class '" & name & "': no geometry field with a geometry definition.")
            End If
            Dim gd As IGeometryDef = geometryField.GeometryDef
            Dim t As FeatureTable = EngineOf(ws).CreateFeatureClass(name, ShapeTypeOf(gd.GeometryType), gd.HasZ, gd.HasM,
                                                                   SpatialReferenceWkt.ToWkt(gd.SpatialReference), attributes)
            If gd.SpatialReference IsNot Nothing Then s_spatialReferences.Add(t, gd.SpatialReference)
            Return New EngineFeatureClass(ws, t)
        End Function

        Function ToEngineField(f As IField) As FeatureField
            Return New FeatureField(f.Name, CType(CInt(f.Type), FeatureFieldType), If(f.Type = esriFieldType.esriFieldTypeString, f.Length, 0))
        End Function

        Function ShapeTypeOf(t As esriGeometryType) As FeatureShapeType
            Select Case t
                Case esriGeometryType.esriGeometryPoint : Return FeatureShapeType.Point
                Case esriGeometryType.esriGeometryMultipoint : Return FeatureShapeType.Multipoint
                Case esriGeometryType.esriGeometryPolyline, esriGeometryType.esriGeometryLine : Return FeatureShapeType.Polyline
                Case esriGeometryType.esriGeometryPolygon : Return FeatureShapeType.Polygon
            End Select
            Throw New NotSupportedException("Feature classes of geometry type " & t.ToString())
        End Function

        ''' <summary>The class's spatial reference: the one it was created with, else read from its .prj text;
        ''' an unknown coordinate system when it has none.</summary>
        Function SpatialReferenceOf(t As FeatureTable) As ISpatialReference
            Dim sr As ISpatialReference = Nothing
            If s_spatialReferences.TryGetValue(t, sr) AndAlso
               (String.IsNullOrEmpty(t.SpatialReferenceWkt) OrElse SpatialReferenceWkt.ToWkt(sr) = t.SpatialReferenceWkt) Then Return sr
            sr = SpatialReferenceWkt.FromWkt(t.SpatialReferenceWkt)
            Return If(sr, New UnknownCoordinateSystem())
        End Function
    End Module

    ''' <summary>A feature class of the engine. One made from a name (a workspace's dataset list) opens its
    ''' table when first used.</summary>
    Friend Class EngineFeatureClass
        Implements IFeatureClass, IGeoDataset, IDataset, ITable

        Private ReadOnly m_ws As WorkspaceImpl
        Private ReadOnly m_name As String
        Private m_table As FeatureTable

        Public Sub New(ws As WorkspaceImpl, table As FeatureTable)
            m_ws = ws : m_table = table : m_name = table.Name
        End Sub

        Public Sub New(ws As WorkspaceImpl, name As String)
            m_ws = ws : m_name = name
        End Sub

        Friend ReadOnly Property Table As FeatureTable
            Get
                If m_table Is Nothing Then m_table = FeatureBridge.EngineOf(m_ws).OpenFeatureClass(m_name)
                Return m_table
            End Get
        End Property

        ''' <summary>The shape as a geometry of the stand-in (Nothing for a null shape), in the class's spatial reference.</summary>
        Friend Function ToGeometry(n As NtsGeometry) As IGeometry
            If n Is Nothing Then Return Nothing
            Dim g As GeometryBase = NtsConvert.FromNts(n, Table.HasZ)
            g.SpatialReference = SpatialReference
            Return g
        End Function

        ''' <summary>The geometry as the engine stores it (Nothing for none or an empty one).</summary>
        Friend Function ToNts(g As IGeometry) As NtsGeometry
            If g Is Nothing OrElse (TypeOf g Is GeometryBase AndAlso CType(g, GeometryBase).IsEmpty) Then Return Nothing
            Return NtsConvert.ToNts(g, Table.HasZ)
        End Function

        Private Function GeometryDefinition() As IGeometryDef
            Return New GeometryDef With {.GeometryType = CType(CInt(Table.ShapeType), esriGeometryType), .HasZ = Table.HasZ,
                                         .HasM = Table.HasM, .SpatialReference = SpatialReference}
        End Function

        Private Shared Function ByteLength(f As FeatureField) As Integer
            Select Case f.Type
                Case FeatureFieldType.String : Return f.Length
                Case FeatureFieldType.SmallInteger : Return 2
                Case FeatureFieldType.Integer, FeatureFieldType.Single, FeatureFieldType.OID : Return 4
                Case FeatureFieldType.Double, FeatureFieldType.Date : Return 8
            End Select
            Return 0
        End Function

        Public ReadOnly Property ShapeType As esriGeometryType Implements IFeatureClass.ShapeType
            Get
                Return CType(CInt(Table.ShapeType), esriGeometryType)
            End Get
        End Property
        Public ReadOnly Property ShapeFieldName As String Implements IFeatureClass.ShapeFieldName
            Get
                Return Table.ShapeFieldName
            End Get
        End Property
        Public ReadOnly Property OIDFieldName As String Implements IFeatureClass.OIDFieldName
            Get
                Return Table.OidFieldName
            End Get
        End Property

        ''' <summary>The fields as they are now: object id, Shape (with its geometry definition), attributes.</summary>
        Public ReadOnly Property Fields As IFields Implements IFeatureClass.Fields
            Get
                Dim result As New Fields()
                For Each f In Table.Fields
                    result.AddField(New Field With {.Name = f.Name, .Type = CType(CInt(f.Type), esriFieldType),
                                                    .Length = ByteLength(f),
                                                    .GeometryDef = If(f.Type = FeatureFieldType.Geometry, GeometryDefinition(), Nothing)})
                Next
                Return result
            End Get
        End Property
        Public ReadOnly Property FeatureDataset As IFeatureDataset Implements IFeatureClass.FeatureDataset
            Get
                Return Nothing
            End Get
        End Property

        Public Function FindField(name As String) As Integer Implements IFeatureClass.FindField, ITable.FindField
            Return Table.FindField(name)
        End Function

        ''' <summary>Adds the field and writes the class back.</summary>
        Public Sub AddField(field As IField) Implements IFeatureClass.AddField
            Table.AddField(FeatureBridge.ToEngineField(field))
        End Sub

        ''' <summary>No job filters rows: only a filter without a where clause (every row) is taken.</summary>
        Private Shared Sub CheckNoWhere(filter As IQueryFilter)
            If filter IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(filter.WhereClause) Then Throw New NotSupportedException("IQueryFilter.WhereClause")
        End Sub

        Public Function FeatureCount(queryFilter As IQueryFilter) As Integer Implements IFeatureClass.FeatureCount
            CheckNoWhere(queryFilter)
            Return Table.Count()
        End Function

        Public Function CreateFeatureBuffer() As IFeatureBuffer Implements IFeatureClass.CreateFeatureBuffer
            Return New EngineFeature(Me, Table.NewRow())
        End Function

        ''' <summary>A new feature with its object id, stored at once (with no shape until Store).</summary>
        Public Function CreateFeature() As IFeature Implements IFeatureClass.CreateFeature
            Dim oid As Integer = Table.Insert(Table.NewRow())
            Table.Save()
            Return New EngineFeature(Me, Table.GetRow(oid))
        End Function

        Public Function GetFeature(oid As Integer) As IFeature Implements IFeatureClass.GetFeature
            Dim r As FeatureRow = Table.GetRow(oid)
            If r Is Nothing Then Throw New COMException("A feature with object id " & oid & " does not exist in " & m_name & ".")
            Return New EngineFeature(Me, r)
        End Function

        Public Function Insert(useBuffering As Boolean) As IFeatureCursor Implements IFeatureClass.Insert
            Return New EngineFeatureCursor(Me, Nothing)
        End Function

        Public Function Search(queryFilter As IQueryFilter, recycling As Boolean) As IFeatureCursor Implements IFeatureClass.Search
            CheckNoWhere(queryFilter)
            Return New EngineFeatureCursor(Me, Table.Search())
        End Function

        Private Function SearchRows(queryFilter As IQueryFilter, recycling As Boolean) As ICursor Implements ITable.Search
            CheckNoWhere(queryFilter)
            Return New EngineFeatureCursor(Me, Table.Search())
        End Function

        Public ReadOnly Property Extent As IEnvelope Implements IGeoDataset.Extent
            Get
                Dim e As New Envelope() With {.SpatialReference = SpatialReference}
                Dim n = Table.Extent()
                If Not n.IsNull Then e.PutCoords(n.MinX, n.MinY, n.MaxX, n.MaxY)
                Return e
            End Get
        End Property
        Public ReadOnly Property SpatialReference As ISpatialReference Implements IGeoDataset.SpatialReference
            Get
                Return FeatureBridge.SpatialReferenceOf(Table)
            End Get
        End Property

        Public ReadOnly Property Name As String Implements IDataset.Name
            Get
                Return m_name
            End Get
        End Property
        Public ReadOnly Property BrowseName As String Implements IDataset.BrowseName
            Get
                Return m_name
            End Get
        End Property
        Public ReadOnly Property Workspace As IWorkspace Implements IDataset.Workspace
            Get
                Return m_ws
            End Get
        End Property
        Public ReadOnly Property FullName As IName Implements IDataset.FullName
            Get
                Throw New NotSupportedException("IDataset.FullName (feature class)")
            End Get
        End Property
        ''' <summary>Deletes the feature class (its files, or the in-memory class).</summary>
        Public Sub Delete() Implements IDataset.Delete
            If m_table IsNot Nothing Then m_table.Delete() Else FeatureBridge.EngineOf(m_ws).DeleteDataset(m_name)
        End Sub
        ''' <summary>A feature class holds no other datasets.</summary>
        Public ReadOnly Property Subsets As IEnumDataset Implements IDataset.Subsets
            Get
                Return New EnumDataset(New IDataset() {})
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A feature: a row of the engine (a copy, written back by Store) with its shape as a stand-in geometry. The
    ''' shape handed out is kept, so changes made to it in place are what Store or InsertFeature write.
    ''' A feature buffer is the same object before it is inserted.
    ''' </summary>
    Friend Class EngineFeature
        Implements IFeature, IFeatureBuffer

        Friend ReadOnly Owner As EngineFeatureClass
        Friend ReadOnly Row As FeatureRow
        Private m_shape As IGeometry
        Private m_shapeRead As Boolean

        Public Sub New(owner As EngineFeatureClass, row As FeatureRow)
            Me.Owner = owner : Me.Row = row
        End Sub

        ''' <summary>Brings the row's shape up to date with the geometry handed out.</summary>
        Friend Sub Sync()
            If m_shapeRead Then Row.Shape = Owner.ToNts(m_shape)
        End Sub

        Public Property Shape As IGeometry Implements IFeature.Shape, IFeatureBuffer.Shape
            Get
                If Not m_shapeRead Then
                    m_shape = Owner.ToGeometry(Row.Shape)
                    m_shapeRead = True
                End If
                Return m_shape
            End Get
            Set(value As IGeometry)
                Row.Shape = Owner.ToNts(value)
                m_shape = value
                m_shapeRead = True
            End Set
        End Property

        Public ReadOnly Property ShapeCopy As IGeometry Implements IFeature.ShapeCopy
            Get
                Dim g As IGeometry = Shape
                If g Is Nothing Then Return Nothing
                Return CType(CType(g, IClone).Clone(), IGeometry)
            End Get
        End Property

        Public Property Value(index As Integer) As Object Implements IRow.Value, IFeatureBuffer.Value
            Get
                If Row.Table.Field(index).Type = FeatureFieldType.Geometry Then Return Shape
                Return Row.Value(index)
            End Get
            Set(v As Object)
                If Row.Table.Field(index).Type = FeatureFieldType.Geometry Then
                    Shape = If(TypeOf v Is DBNull, Nothing, CType(v, IGeometry))
                Else
                    Row.Value(index) = v
                End If
            End Set
        End Property

        Public ReadOnly Property OID As Integer Implements IRow.OID
            Get
                Return Row.Oid
            End Get
        End Property

        ''' <summary>Writes the feature back (a buffer never inserted is inserted) and saves the class.</summary>
        Public Sub Store() Implements IRow.Store
            Sync()
            Owner.Table.Store(Row)
        End Sub

        Public Sub Delete() Implements IRow.Delete
            Owner.Table.DeleteRow(Row.Oid)
        End Sub
    End Class

    ''' <summary>A search cursor over the rows found (copies), or an insert cursor (no rows) whose Flush saves.</summary>
    Friend Class EngineFeatureCursor
        Implements IFeatureCursor, ICursor

        Private ReadOnly m_fc As EngineFeatureClass
        Private ReadOnly m_rows As List(Of FeatureRow)
        Private m_i As Integer
        Private m_inserted As Boolean

        Public Sub New(fc As EngineFeatureClass, rows As List(Of FeatureRow))
            m_fc = fc : m_rows = rows
        End Sub

        Public Function NextFeature() As IFeature Implements IFeatureCursor.NextFeature
            If m_rows Is Nothing OrElse m_i >= m_rows.Count Then Return Nothing
            m_i += 1
            Return New EngineFeature(m_fc, m_rows(m_i - 1))
        End Function

        Public Function NextRow() As IRow Implements ICursor.NextRow
            Return NextFeature()
        End Function

        ''' <summary>Adds a copy of the buffer (a feature of another class gives the values of the fields of the
        ''' same name) and returns its object id. Written to the file by Flush.</summary>
        Public Function InsertFeature(buffer As IFeatureBuffer) As Object Implements IFeatureCursor.InsertFeature
            Dim f = TryCast(buffer, EngineFeature)
            If f Is Nothing Then Throw New NotSupportedException("IFeatureCursor.InsertFeature(" & buffer.GetType().Name & ")")
            f.Sync()
            m_inserted = True
            Return m_fc.Table.Insert(f.Row)
        End Function

        Public Sub Flush() Implements IFeatureCursor.Flush
            If m_inserted Then m_fc.Table.Save()
            m_inserted = False
        End Sub
    End Class

End Namespace
