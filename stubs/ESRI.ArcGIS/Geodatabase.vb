' Stand-in for the ArcObjects namespace ESRI.ArcGIS.Geodatabase: only the members this project calls.
' Feature classes hold their fields and rows in memory (an in-memory workspace keeps them there; the
' file-backed ones get their rows from the feature engine). Workspaces are folders (shapefiles, rasters),
' *.gdb folders (file geodatabases) or in-memory scratch workspaces.

Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry

Namespace ESRI.ArcGIS.Geodatabase

    Public Enum esriDatasetType
        esriDTAny = 1
        esriDTContainer = 2
        esriDTGeo = 3
        esriDTFeatureDataset = 4
        esriDTFeatureClass = 5
        esriDTTable = 10
        esriDTRasterDataset = 12
        esriDTRasterBand = 13
        esriDTTin = 14
    End Enum

    Public Enum esriWorkspaceType
        esriFileSystemWorkspace = 0
        esriLocalDatabaseWorkspace = 1
        esriRemoteDatabaseWorkspace = 2
    End Enum

    Public Enum esriFieldType
        esriFieldTypeSmallInteger = 0
        esriFieldTypeInteger = 1
        esriFieldTypeSingle = 2
        esriFieldTypeDouble = 3
        esriFieldTypeString = 4
        esriFieldTypeDate = 5
        esriFieldTypeOID = 6
        esriFieldTypeGeometry = 7
        esriFieldTypeBlob = 8
    End Enum

    Public Enum esriFeatureType
        esriFTSimple = 1
    End Enum

    Public Enum esriPlaneReferenceType
        esriPlaneReferenceAbove = 0
        esriPlaneReferenceBelow = 1
    End Enum

    ' ---------------------------------------------------------------- workspaces and names

    Public Interface IWorkspaceFactory
        Function OpenFromFile(fileName As String, hWnd As Integer) As IWorkspace
        Function IsWorkspace(fileName As String) As Boolean
        Function Create(parentDirectory As String, name As String, connectionProperties As IPropertySet, hWnd As Integer) As IWorkspaceName
    End Interface

    Public Interface IWorkspaceFactory2
        Inherits IWorkspaceFactory
    End Interface

    Public Interface IWorkspace
        ReadOnly Property PathName As String
        ReadOnly Property Type As esriWorkspaceType
        Function Exists() As Boolean
        ReadOnly Property Datasets(datasetType As esriDatasetType) As IEnumDataset
        ReadOnly Property DatasetNames(datasetType As esriDatasetType) As IEnumDatasetName
    End Interface

    Public Interface IWorkspace2
        ReadOnly Property NameExists(datasetType As esriDatasetType, name As String) As Boolean
    End Interface

    Public Interface IFeatureWorkspace
        Function OpenFeatureClass(name As String) As IFeatureClass
        Function CreateFeatureClass(name As String, fields As IFields, clsid As UID, extClsid As UID, featureType As esriFeatureType,
                                    shapeFieldName As String, configKeyword As String) As IFeatureClass
    End Interface

    Public Interface IRasterWorkspaceEx
        Function OpenRasterDataset(name As String) As IRasterDataset
    End Interface

    Public Interface ITinWorkspace
        Function OpenTin(name As String) As ITin
    End Interface

    Public Interface IWorkspaceName
        Property WorkspaceFactoryProgID As String
        Property PathName As String
    End Interface

    Public Interface IDatasetName
        Property Name As String
        Property WorkspaceName As IWorkspaceName
    End Interface

    Public Interface IFeatureClassName
        Property FeatureType As esriFeatureType
        Property ShapeFieldName As String
        Property ShapeType As esriGeometryType
    End Interface

    Public Interface IFeatureDatasetName
        ReadOnly Property FeatureClassNames As IEnumDatasetName
    End Interface

    Public Interface IEnumDatasetName
        Function [Next]() As IDatasetName
    End Interface

    Public Interface IEnumDataset
        Function [Next]() As IDataset
    End Interface

    ' ---------------------------------------------------------------- datasets

    Public Interface IDataset
        ReadOnly Property Name As String
        ReadOnly Property BrowseName As String
        ReadOnly Property Workspace As IWorkspace
        ReadOnly Property FullName As IName
        Sub Delete()
    End Interface

    Public Interface IFeatureDataset
        ReadOnly Property Name As String
        ReadOnly Property FullName As IName
    End Interface

    Public Interface IGeoDataset
        ReadOnly Property Extent As IEnvelope
        ReadOnly Property SpatialReference As ISpatialReference
    End Interface

    Public Interface ITable
        Function FindField(name As String) As Integer
        Function Search(queryFilter As IQueryFilter, recycling As Boolean) As ICursor
    End Interface

    Public Interface IFeatureClass
        ReadOnly Property ShapeType As esriGeometryType
        ReadOnly Property ShapeFieldName As String
        ReadOnly Property OIDFieldName As String
        ReadOnly Property Fields As IFields
        ReadOnly Property FeatureDataset As IFeatureDataset
        Function FindField(name As String) As Integer
        Sub AddField(field As IField)
        Function FeatureCount(queryFilter As IQueryFilter) As Integer
        Function CreateFeatureBuffer() As IFeatureBuffer
        Function CreateFeature() As IFeature
        Function GetFeature(oid As Integer) As IFeature
        Function Insert(useBuffering As Boolean) As IFeatureCursor
        Function Search(queryFilter As IQueryFilter, recycling As Boolean) As IFeatureCursor
    End Interface

    Public Interface IRow
        Property Value(index As Integer) As Object
        ReadOnly Property OID As Integer
        Sub Store()
        Sub Delete()
    End Interface

    Public Interface IFeatureBuffer
        Property Shape As IGeometry
        Property Value(index As Integer) As Object
    End Interface

    Public Interface IFeature
        Inherits IRow
        Property Shape As IGeometry
        ReadOnly Property ShapeCopy As IGeometry
    End Interface

    Public Interface ICursor
        Function NextRow() As IRow
    End Interface

    Public Interface IFeatureCursor
        Function NextFeature() As IFeature
        Function InsertFeature(buffer As IFeatureBuffer) As Object
        Sub Flush()
    End Interface

    Public Interface IQueryFilter
        Property WhereClause As String
    End Interface

    Public Interface IField
        ReadOnly Property Name As String
        ReadOnly Property AliasName As String
        ReadOnly Property Type As esriFieldType
        ReadOnly Property Length As Integer
        ReadOnly Property GeometryDef As IGeometryDef
    End Interface

    Public Interface IFieldEdit
        Property Name As String
        Property AliasName As String
        Property Type As esriFieldType
        Property Length As Integer
        Property GeometryDef As IGeometryDef
    End Interface

    Public Interface IFields
        ReadOnly Property FieldCount As Integer
        ReadOnly Property Field(index As Integer) As IField
    End Interface

    Public Interface IFields2
        Inherits IFields
    End Interface

    Public Interface IFieldsEdit
        Sub AddField(field As IField)
    End Interface

    Public Interface IGeometryDef
        ReadOnly Property GeometryType As esriGeometryType
        ReadOnly Property HasZ As Boolean
        ReadOnly Property HasM As Boolean
        ReadOnly Property SpatialReference As ISpatialReference
    End Interface

    Public Interface IGeometryDefEdit
        Property GeometryType As esriGeometryType
        Property HasZ As Boolean
        Property HasM As Boolean
        Property SpatialReference As ISpatialReference
    End Interface

    ' Rasters and surfaces: the shapes only; the raster engine does the work.
    Public Interface IRaster
    End Interface

    Public Interface IRasterDataset
        ReadOnly Property CompleteName As String
        Function CreateDefaultRaster() As IRaster
    End Interface

    Public Interface ITin
    End Interface

    Public Interface ISurface
        Function GetVolume(referenceHeight As Double, type As esriPlaneReferenceType) As Double
        Function GetSurfaceArea(referenceHeight As Double, type As esriPlaneReferenceType) As Double
    End Interface

    ' ---------------------------------------------------------------- coclasses

    Public Class QueryFilter
        Implements IQueryFilter
        Public Property WhereClause As String = "" Implements IQueryFilter.WhereClause
    End Class

    Public Class QueryFilterClass
        Inherits QueryFilter
    End Class

    Public Class Field
        Implements IField, IFieldEdit
        Public Property Name As String = "" Implements IField.Name, IFieldEdit.Name
        Public Property AliasName As String = "" Implements IField.AliasName, IFieldEdit.AliasName
        Public Property Type As esriFieldType = esriFieldType.esriFieldTypeString Implements IField.Type, IFieldEdit.Type
        Public Property Length As Integer Implements IField.Length, IFieldEdit.Length
        Public Property GeometryDef As IGeometryDef Implements IField.GeometryDef, IFieldEdit.GeometryDef
    End Class

    Public Class FieldClass
        Inherits Field
    End Class

    Public Class Fields
        Implements IFields2, IFieldsEdit
        Friend ReadOnly Items As New List(Of IField)
        Public ReadOnly Property FieldCount As Integer Implements IFields.FieldCount
            Get
                Return Items.Count
            End Get
        End Property
        Public ReadOnly Property Field(index As Integer) As IField Implements IFields.Field
            Get
                Return Items(index)
            End Get
        End Property
        ''' <summary>Index of the field, compared without regard to case; -1 when absent.</summary>
        Friend Function FindField(name As String) As Integer
            Return Items.FindIndex(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Sub AddField(field As IField) Implements IFieldsEdit.AddField
            Items.Add(field)
        End Sub
    End Class

    Public Class FieldsClass
        Inherits Fields
    End Class

    Public Class GeometryDef
        Implements IGeometryDef, IGeometryDefEdit
        Public Property GeometryType As esriGeometryType Implements IGeometryDef.GeometryType, IGeometryDefEdit.GeometryType
        Public Property HasZ As Boolean Implements IGeometryDef.HasZ, IGeometryDefEdit.HasZ
        Public Property HasM As Boolean Implements IGeometryDef.HasM, IGeometryDefEdit.HasM
        Public Property SpatialReference As ISpatialReference Implements IGeometryDef.SpatialReference, IGeometryDefEdit.SpatialReference
    End Class

    Public Class GeometryDefClass
        Inherits GeometryDef
    End Class

    Public Class WorkspaceName
        Implements IWorkspaceName, IName
        Public Property WorkspaceFactoryProgID As String = "" Implements IWorkspaceName.WorkspaceFactoryProgID
        Public Property PathName As String = "" Implements IWorkspaceName.PathName
        Friend Property Kind As WorkspaceKind = WorkspaceKind.Folder
        Friend Property Memory As InMemoryStore
        ''' <summary>Opens the named workspace.</summary>
        Public Function Open() As Object Implements IName.Open
            If Kind = WorkspaceKind.InMemory Then Return New WorkspaceImpl(PathName, WorkspaceKind.InMemory) With {.Memory = Memory}
            Return New WorkspaceImpl(PathName, Kind)
        End Function
    End Class

    Public Class WorkspaceNameClass
        Inherits WorkspaceName
    End Class

    Public Class FeatureClassName
        Implements IFeatureClassName, IDatasetName
        Public Property FeatureType As esriFeatureType Implements IFeatureClassName.FeatureType
        Public Property ShapeFieldName As String = "Shape" Implements IFeatureClassName.ShapeFieldName
        Public Property ShapeType As esriGeometryType Implements IFeatureClassName.ShapeType
        Public Property Name As String = "" Implements IDatasetName.Name
        Public Property WorkspaceName As IWorkspaceName Implements IDatasetName.WorkspaceName
    End Class

    Public Class FeatureClassNameClass
        Inherits FeatureClassName
    End Class

    ' ---------------------------------------------------------------- implementations

    Friend Enum WorkspaceKind
        Folder
        FileGdb
        InMemory
        Raster
        Tin
    End Enum

    ''' <summary>The feature classes of one in-memory workspace.</summary>
    Friend Class InMemoryStore
        Public ReadOnly Classes As New Dictionary(Of String, FeatureClassImpl)(StringComparer.OrdinalIgnoreCase)
    End Class

    Friend Class DatasetNameImpl
        Implements IDatasetName
        Public Property Name As String Implements IDatasetName.Name
        Public Property WorkspaceName As IWorkspaceName Implements IDatasetName.WorkspaceName
    End Class

    Friend Class EnumDatasetName
        Implements IEnumDatasetName
        Private ReadOnly _items As List(Of IDatasetName)
        Private _i As Integer
        Public Sub New(items As IEnumerable(Of IDatasetName))
            _items = items.ToList()
        End Sub
        Public Function [Next]() As IDatasetName Implements IEnumDatasetName.Next
            If _i >= _items.Count Then Return Nothing
            _i += 1
            Return _items(_i - 1)
        End Function
    End Class

    Friend Class EnumDataset
        Implements IEnumDataset
        Private ReadOnly _items As List(Of IDataset)
        Private _i As Integer
        Public Sub New(items As IEnumerable(Of IDataset))
            _items = items.ToList()
        End Sub
        Public Function [Next]() As IDataset Implements IEnumDataset.Next
            If _i >= _items.Count Then Return Nothing
            _i += 1
            Return _items(_i - 1)
        End Function
    End Class

    ''' <summary>One object for every workspace interface the code casts a workspace to.</summary>
    Friend Class WorkspaceImpl
        Implements IWorkspace, IWorkspace2, IFeatureWorkspace, IRasterWorkspaceEx, ITinWorkspace, IDataset,
                   DataSourcesRaster.IRasterWorkspace
        Friend ReadOnly Path As String
        Friend ReadOnly Kind As WorkspaceKind
        Friend Memory As InMemoryStore

        Public Sub New(path As String, kind As WorkspaceKind)
            Me.Path = path : Me.Kind = kind
        End Sub

        Public ReadOnly Property PathName As String Implements IWorkspace.PathName
            Get
                Return Path
            End Get
        End Property
        Public ReadOnly Property Type As esriWorkspaceType Implements IWorkspace.Type
            Get
                Return If(Kind = WorkspaceKind.FileGdb, esriWorkspaceType.esriLocalDatabaseWorkspace, esriWorkspaceType.esriFileSystemWorkspace)
            End Get
        End Property
        Public Function Exists() As Boolean Implements IWorkspace.Exists
            If Kind = WorkspaceKind.InMemory Then Return True
            Return IO.Directory.Exists(Path)
        End Function

        Public ReadOnly Property Datasets(datasetType As esriDatasetType) As IEnumDataset Implements IWorkspace.Datasets
            Get
                If Kind = WorkspaceKind.InMemory Then Return New EnumDataset(Memory.Classes.Values)
                Throw New NotSupportedException("IWorkspace.Datasets")
            End Get
        End Property
        ''' <summary>
        ''' The names of the datasets of a type found in the workspace folder: feature classes are
        ''' shapefiles (named without ".shp"), tables are .dbf files without a shapefile, rasters are
        ''' .tif/.img files (named with their extension in a folder, without it in a file geodatabase).
        ''' </summary>
        Friend Function NamesOf(datasetType As esriDatasetType) As List(Of String)
            If Kind = WorkspaceKind.InMemory Then
                If datasetType = esriDatasetType.esriDTAny OrElse datasetType = esriDatasetType.esriDTFeatureClass Then Return Memory.Classes.Keys.ToList()
                Return New List(Of String)
            End If
            Dim result As New List(Of String)
            If Not IO.Directory.Exists(Path) Then Return result
            Dim files = IO.Directory.GetFiles(Path).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase).ToList()
            Dim shapefiles = files.Where(Function(f) f.EndsWith(".shp", StringComparison.OrdinalIgnoreCase)).Select(Function(f) IO.Path.GetFileNameWithoutExtension(f)).ToList()
            Dim anyType As Boolean = datasetType = esriDatasetType.esriDTAny
            If anyType OrElse datasetType = esriDatasetType.esriDTFeatureClass Then result.AddRange(shapefiles)
            If anyType OrElse datasetType = esriDatasetType.esriDTTable Then
                result.AddRange(files.Where(Function(f) f.EndsWith(".dbf", StringComparison.OrdinalIgnoreCase)).
                                Select(Function(f) IO.Path.GetFileNameWithoutExtension(f)).
                                Where(Function(n) Not shapefiles.Contains(n, StringComparer.OrdinalIgnoreCase)))
            End If
            If anyType OrElse datasetType = esriDatasetType.esriDTRasterDataset OrElse datasetType = esriDatasetType.esriDTRasterBand Then
                Dim rasters = files.Where(Function(f) {".tif", ".tiff", ".img"}.Contains(IO.Path.GetExtension(f).ToLowerInvariant()))
                result.AddRange(If(Kind = WorkspaceKind.FileGdb, rasters.Select(Function(f) IO.Path.GetFileNameWithoutExtension(f)), rasters))
            End If
            Return result
        End Function

        Public ReadOnly Property DatasetNames(datasetType As esriDatasetType) As IEnumDatasetName Implements IWorkspace.DatasetNames
            Get
                Dim wsName = CType(FullName, IWorkspaceName)
                Return New EnumDatasetName(NamesOf(datasetType).Select(Function(n) CType(New DatasetNameImpl With {.Name = n, .WorkspaceName = wsName}, IDatasetName)))
            End Get
        End Property
        Public ReadOnly Property NameExists(datasetType As esriDatasetType, name As String) As Boolean Implements IWorkspace2.NameExists
            Get
                Return NamesOf(datasetType).Contains(name, StringComparer.OrdinalIgnoreCase)
            End Get
        End Property

        Public Function OpenFeatureClass(name As String) As IFeatureClass Implements IFeatureWorkspace.OpenFeatureClass
            If Kind = WorkspaceKind.InMemory Then
                Dim fc As FeatureClassImpl = Nothing
                If Memory.Classes.TryGetValue(name, fc) Then Return fc
                Throw New Runtime.InteropServices.COMException("Feature class " & name & " not found in the in-memory workspace.")
            End If
            Throw New NotSupportedException("IFeatureWorkspace.OpenFeatureClass")
        End Function
        Public Function CreateFeatureClass(name As String, fields As IFields, clsid As UID, extClsid As UID, featureType As esriFeatureType,
                                           shapeFieldName As String, configKeyword As String) As IFeatureClass Implements IFeatureWorkspace.CreateFeatureClass
            If Kind = WorkspaceKind.InMemory Then
                Dim fc As New FeatureClassImpl(Me, name, fields, shapeFieldName)
                Memory.Classes(name) = fc
                Return fc
            End If
            Throw New NotSupportedException("IFeatureWorkspace.CreateFeatureClass")
        End Function

        Public Function OpenRasterDataset(name As String) As IRasterDataset Implements IRasterWorkspaceEx.OpenRasterDataset, DataSourcesRaster.IRasterWorkspace.OpenRasterDataset
            Return RasterDatasetImpl.Open(Me, name)
        End Function
        Public Function OpenTin(name As String) As ITin Implements ITinWorkspace.OpenTin
            Throw New NotSupportedException("ITinWorkspace.OpenTin")
        End Function

        Public ReadOnly Property Name As String Implements IDataset.Name
            Get
                Return IO.Path.GetFileName(Path)
            End Get
        End Property
        Public ReadOnly Property BrowseName As String Implements IDataset.BrowseName
            Get
                Return Name
            End Get
        End Property
        Public ReadOnly Property Workspace As IWorkspace Implements IDataset.Workspace
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property FullName As IName Implements IDataset.FullName
            Get
                Return New WorkspaceName With {.PathName = Path, .Kind = Kind, .Memory = Memory}
            End Get
        End Property
        Public Sub Delete() Implements IDataset.Delete
            Throw New NotSupportedException("IDataset.Delete (workspace)")
        End Sub
    End Class

    ''' <summary>A feature class: its schema and its rows, kept in memory.</summary>
    Friend Class FeatureClassImpl
        Implements IFeatureClass, IGeoDataset, IDataset, ITable
        Friend ReadOnly Owner As WorkspaceImpl
        Friend ReadOnly ClassName As String
        Friend ReadOnly Schema As New Fields()
        Friend ReadOnly Rows As New List(Of FeatureImpl)
        Friend NextOid As Integer
        Friend ShapeField As String = "Shape"
        Friend OidField As String = "FID"

        Public Sub New(owner As WorkspaceImpl, name As String, fields As IFields, shapeFieldName As String)
            Me.Owner = owner : ClassName = name
            If Not String.IsNullOrEmpty(shapeFieldName) Then ShapeField = shapeFieldName
            Dim hasOid As Boolean = False
            If fields IsNot Nothing Then
                For i As Integer = 0 To fields.FieldCount - 1
                    If fields.Field(i).Type = esriFieldType.esriFieldTypeOID Then hasOid = True : OidField = fields.Field(i).Name
                Next
            End If
            If Not hasOid Then Schema.AddField(New Field With {.Name = OidField, .Type = esriFieldType.esriFieldTypeOID, .Length = 4})
            If fields IsNot Nothing Then
                For i As Integer = 0 To fields.FieldCount - 1
                    Schema.AddField(fields.Field(i))
                    If fields.Field(i).Type = esriFieldType.esriFieldTypeGeometry Then ShapeField = fields.Field(i).Name
                Next
            End If
        End Sub

        Friend ReadOnly Property GeometryDefinition As IGeometryDef
            Get
                Dim i As Integer = Schema.FindField(ShapeField)
                If i < 0 Then Return Nothing
                Return Schema.Field(i).GeometryDef
            End Get
        End Property

        ''' <summary>Called after rows change; the file-backed classes write themselves back here.</summary>
        Friend Overridable Sub Persist()
        End Sub

        Public ReadOnly Property ShapeType As esriGeometryType Implements IFeatureClass.ShapeType
            Get
                Dim gd = GeometryDefinition
                Return If(gd Is Nothing, esriGeometryType.esriGeometryNull, gd.GeometryType)
            End Get
        End Property
        Public ReadOnly Property ShapeFieldName As String Implements IFeatureClass.ShapeFieldName
            Get
                Return ShapeField
            End Get
        End Property
        Public ReadOnly Property OIDFieldName As String Implements IFeatureClass.OIDFieldName
            Get
                Return OidField
            End Get
        End Property
        Public ReadOnly Property Fields As IFields Implements IFeatureClass.Fields
            Get
                Return Schema
            End Get
        End Property
        Public ReadOnly Property FeatureDataset As IFeatureDataset Implements IFeatureClass.FeatureDataset
            Get
                Return Nothing
            End Get
        End Property
        Public Function FindField(name As String) As Integer Implements IFeatureClass.FindField, ITable.FindField
            Return Schema.FindField(name)
        End Function
        Public Sub AddField(field As IField) Implements IFeatureClass.AddField
            Schema.AddField(field)
            For Each r In Rows
                r.Values.Add(DBNull.Value)
            Next
            Persist()
        End Sub

        Friend Function Matching(filter As IQueryFilter) As List(Of FeatureImpl)
            Dim where As String = If(filter Is Nothing, "", filter.WhereClause)
            Dim test = WhereClause.Compile(where, Schema)
            Return Rows.Where(Function(r) test(r)).ToList()
        End Function

        Public Function FeatureCount(queryFilter As IQueryFilter) As Integer Implements IFeatureClass.FeatureCount
            Return Matching(queryFilter).Count
        End Function
        Public Function CreateFeatureBuffer() As IFeatureBuffer Implements IFeatureClass.CreateFeatureBuffer
            Return New FeatureImpl(Me, -1)
        End Function
        Public Function CreateFeature() As IFeature Implements IFeatureClass.CreateFeature
            Dim f As New FeatureImpl(Me, NextOid)
            NextOid += 1
            Rows.Add(f)
            Return f
        End Function
        Public Function GetFeature(oid As Integer) As IFeature Implements IFeatureClass.GetFeature
            Dim f = Rows.FirstOrDefault(Function(r) r.OID = oid)
            If f Is Nothing Then Throw New Runtime.InteropServices.COMException("A feature with OID " & oid & " does not exist in " & ClassName & ".")
            Return f
        End Function
        Public Function Insert(useBuffering As Boolean) As IFeatureCursor Implements IFeatureClass.Insert
            Return New FeatureCursor(Me, New List(Of FeatureImpl))
        End Function
        Public Function Search(queryFilter As IQueryFilter, recycling As Boolean) As IFeatureCursor Implements IFeatureClass.Search
            Return New FeatureCursor(Me, Matching(queryFilter))
        End Function
        Private Function SearchRows(queryFilter As IQueryFilter, recycling As Boolean) As ICursor Implements ITable.Search
            Return New FeatureCursor(Me, Matching(queryFilter))
        End Function

        Public ReadOnly Property Extent As IEnvelope Implements IGeoDataset.Extent
            Get
                Dim e As New Envelope() With {.SpatialReference = SpatialReference}
                For Each r In Rows
                    If r.Geometry Is Nothing OrElse CType(r.Geometry, GeometryBase).IsEmpty Then Continue For
                    Dim g = r.Geometry.Envelope
                    If e.IsEmpty Then
                        e.PutCoords(g.XMin, g.YMin, g.XMax, g.YMax)
                    Else
                        e.PutCoords(Math.Min(e.XMin, g.XMin), Math.Min(e.YMin, g.YMin), Math.Max(e.XMax, g.XMax), Math.Max(e.YMax, g.YMax))
                    End If
                Next
                Return e
            End Get
        End Property
        Public ReadOnly Property SpatialReference As ISpatialReference Implements IGeoDataset.SpatialReference
            Get
                Dim gd = GeometryDefinition
                Return If(gd Is Nothing, Nothing, gd.SpatialReference)
            End Get
        End Property

        Public ReadOnly Property Name As String Implements IDataset.Name
            Get
                Return ClassName
            End Get
        End Property
        Public ReadOnly Property BrowseName As String Implements IDataset.BrowseName
            Get
                Return ClassName
            End Get
        End Property
        Public ReadOnly Property Workspace As IWorkspace Implements IDataset.Workspace
            Get
                Return Owner
            End Get
        End Property
        Public ReadOnly Property FullName As IName Implements IDataset.FullName
            Get
                Throw New NotSupportedException("IDataset.FullName (feature class)")
            End Get
        End Property
        Public Overridable Sub Delete() Implements IDataset.Delete
            Rows.Clear()
            If Owner IsNot Nothing AndAlso Owner.Kind = WorkspaceKind.InMemory Then
                Owner.Memory.Classes.Remove(ClassName)
                Return
            End If
            Throw New NotSupportedException("IDataset.Delete (feature class on disk)")
        End Sub
    End Class

    ''' <summary>A row of a feature class; a feature buffer is the same object before it is inserted.</summary>
    Friend Class FeatureImpl
        Implements IFeature, IFeatureBuffer
        Friend ReadOnly Owner As FeatureClassImpl
        Friend ReadOnly Values As New List(Of Object)
        Friend Geometry As IGeometry
        Private _oid As Integer

        Public Sub New(owner As FeatureClassImpl, oid As Integer)
            Me.Owner = owner : _oid = oid
            For i As Integer = 0 To owner.Schema.FieldCount - 1
                Values.Add(DBNull.Value)
            Next
        End Sub

        Public ReadOnly Property OID As Integer Implements IRow.OID
            Get
                Return _oid
            End Get
        End Property
        Public Property Value(index As Integer) As Object Implements IRow.Value, IFeatureBuffer.Value
            Get
                Dim f = Owner.Schema.Field(index)
                If f.Type = esriFieldType.esriFieldTypeOID Then Return _oid
                If f.Type = esriFieldType.esriFieldTypeGeometry Then Return Geometry
                Return Values(index)
            End Get
            Set(v As Object)
                Dim f = Owner.Schema.Field(index)
                If f.Type = esriFieldType.esriFieldTypeGeometry Then Geometry = CType(v, IGeometry) : Return
                If f.Type = esriFieldType.esriFieldTypeOID Then Return
                Values(index) = FieldValue.Coerce(v, f.Type)
            End Set
        End Property
        Public Property Shape As IGeometry Implements IFeature.Shape, IFeatureBuffer.Shape
            Get
                Return Geometry
            End Get
            Set(g As IGeometry)
                Geometry = g
            End Set
        End Property
        Public ReadOnly Property ShapeCopy As IGeometry Implements IFeature.ShapeCopy
            Get
                If Geometry Is Nothing Then Return Nothing
                Return CType(CType(Geometry, IClone).Clone(), IGeometry)
            End Get
        End Property
        Public Sub Store() Implements IRow.Store
            Owner.Persist()
        End Sub
        Public Sub Delete() Implements IRow.Delete
            Owner.Rows.Remove(Me)
            Owner.Persist()
        End Sub

        ''' <summary>A new row holding a copy of this buffer's values and shape.</summary>
        Friend Function InsertCopy() As FeatureImpl
            Dim f As New FeatureImpl(Owner, Owner.NextOid)
            Owner.NextOid += 1
            For i As Integer = 0 To Values.Count - 1
                f.Values(i) = Values(i)
            Next
            If Geometry IsNot Nothing Then f.Geometry = CType(CType(Geometry, IClone).Clone(), IGeometry)
            Owner.Rows.Add(f)
            Return f
        End Function
    End Class

    Friend Class FeatureCursor
        Implements IFeatureCursor, ICursor
        Private ReadOnly _fc As FeatureClassImpl
        Private ReadOnly _rows As List(Of FeatureImpl)
        Private _i As Integer
        Private _inserted As Boolean
        Public Sub New(fc As FeatureClassImpl, rows As List(Of FeatureImpl))
            _fc = fc : _rows = rows
        End Sub
        Public Function NextFeature() As IFeature Implements IFeatureCursor.NextFeature
            If _i >= _rows.Count Then Return Nothing
            _i += 1
            Return _rows(_i - 1)
        End Function
        Public Function NextRow() As IRow Implements ICursor.NextRow
            Return NextFeature()
        End Function
        Public Function InsertFeature(buffer As IFeatureBuffer) As Object Implements IFeatureCursor.InsertFeature
            Dim src = TryCast(buffer, FeatureImpl)
            If src Is Nothing Then Throw New NotSupportedException("IFeatureCursor.InsertFeature(" & buffer.GetType().Name & ")")
            If src.Owner IsNot _fc Then
                ' A feature of another class: copy the values of the fields both classes share.
                Dim b As New FeatureImpl(_fc, -1) With {.Geometry = src.Geometry}
                For i As Integer = 0 To _fc.Schema.FieldCount - 1
                    Dim j As Integer = src.Owner.Schema.FindField(_fc.Schema.Field(i).Name)
                    If j >= 0 AndAlso _fc.Schema.Field(i).Type <> esriFieldType.esriFieldTypeOID AndAlso
                       _fc.Schema.Field(i).Type <> esriFieldType.esriFieldTypeGeometry Then b.Values(i) = src.Values(j)
                Next
                src = b
            End If
            _inserted = True
            Return src.InsertCopy().OID
        End Function
        Public Sub Flush() Implements IFeatureCursor.Flush
            If _inserted Then _fc.Persist()
            _inserted = False
        End Sub
    End Class

    ''' <summary>Field values as plain .NET numbers and strings.</summary>
    Friend Module FieldValue
        Function Coerce(v As Object, t As esriFieldType) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Select Case t
                Case esriFieldType.esriFieldTypeSmallInteger : Return CShort(v)
                Case esriFieldType.esriFieldTypeInteger : Return CInt(v)
                Case esriFieldType.esriFieldTypeSingle : Return CSng(v)
                Case esriFieldType.esriFieldTypeDouble : Return CDbl(v)
                Case esriFieldType.esriFieldTypeString : Return CStr(v)
                Case esriFieldType.esriFieldTypeDate : Return CDate(v)
                Case Else : Return v
            End Select
        End Function
    End Module

    ''' <summary>
    ''' The where clauses the code writes: comparisons of a field ("F", [F] or F) with a number or a
    ''' quoted text (= &lt;&gt; &lt; &gt; &lt;= &gt;=), joined by AND / OR.
    ''' </summary>
    Friend Module WhereClause
        Function Compile(where As String, schema As Fields) As Func(Of FeatureImpl, Boolean)
            If String.IsNullOrWhiteSpace(where) Then Return Function(r) True
            Dim orParts = Text.RegularExpressions.Regex.Split(where, "\s+OR\s+", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim ors As New List(Of List(Of Func(Of FeatureImpl, Boolean)))
            For Each o In orParts
                Dim ands As New List(Of Func(Of FeatureImpl, Boolean))
                For Each a In Text.RegularExpressions.Regex.Split(o, "\s+AND\s+", Text.RegularExpressions.RegexOptions.IgnoreCase)
                    ands.Add(Comparison(a.Trim().Trim("("c, ")"c).Trim(), schema))
                Next
                ors.Add(ands)
            Next
            Return Function(r) ors.Any(Function(ands) ands.All(Function(t) t(r)))
        End Function

        Private Function Comparison(expr As String, schema As Fields) As Func(Of FeatureImpl, Boolean)
            Dim m = Text.RegularExpressions.Regex.Match(expr, "^[""\[]?([^""\]\s=<>!]+)[""\]]?\s*(<>|!=|<=|>=|=|<|>)\s*(.+)$")
            If Not m.Success Then Throw New NotSupportedException("Where clause: " & expr)
            Dim idx As Integer = schema.FindField(m.Groups(1).Value)
            If idx < 0 Then Throw New Runtime.InteropServices.COMException("An invalid SQL statement was used: field " & m.Groups(1).Value & " not found.")
            Dim op As String = m.Groups(2).Value
            Dim rhs As String = m.Groups(3).Value.Trim()
            Dim isText As Boolean = rhs.StartsWith("'")
            Dim textValue As String = If(isText, rhs.Trim("'"c).Replace("''", "'"), rhs)
            Dim numValue As Double
            If Not isText AndAlso Not Double.TryParse(rhs, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, numValue) Then
                Throw New NotSupportedException("Where clause value: " & rhs)
            End If
            Return Function(r)
                       Dim v = r.Value(idx)
                       If v Is Nothing OrElse TypeOf v Is DBNull Then Return op = "<>" OrElse op = "!="
                       Dim c As Integer
                       If isText Then
                           c = String.Compare(CStr(v), textValue, StringComparison.Ordinal)
                       Else
                           c = CDbl(v).CompareTo(numValue)
                       End If
                       Select Case op
                           Case "=" : Return c = 0
                           Case "<>", "!=" : Return c <> 0
                           Case "<" : Return c < 0
                           Case ">" : Return c > 0
                           Case "<=" : Return c <= 0
                           Case Else : Return c >= 0
                       End Select
                   End Function
        End Function
    End Module

End Namespace
