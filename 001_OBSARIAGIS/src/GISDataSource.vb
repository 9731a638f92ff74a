Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.DataSourcesRaster
Imports OBSARIA.GIS.ArcMap

''' <summary>
''' A GIS layer as specified in a shapefile, a feature class within a file geodatabase etc.
''' Where a layer is a same dataset in different projections the dataset name provides a single identifier,
''' for instance a layer and subcatchment boundaries in AGD66 and GDA94.
''' </summary>
Public Class GISDataSource

    Private m_sDatasetName As String
    Private m_sDisplayName As String
    Private m_sFullPath As String
    Private m_sWorkspaceFolder As String
    Private m_Type As ArcMap.ArcMap.BasicGISTypes
    Private m_FactoryType As ArcMap.ArcMap.GISDataStorageTypes

    ''' <summary>
    ''' This is Nothing when the layer constructor received an unsupported layer type.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_sDisplayName
    End Function

    Public Sub New(ByVal sFullPath As String)
        If String.IsNullOrEmpty(sFullPath) Then Throw New Exception("Empty or null string passed.")
        m_sFullPath = sFullPath
        ' The folder is needed by Workspace for rasters and by SetType. It is computed before the
        ' storage type is known.
        m_sWorkspaceFolder = GIS.Features.GetWorkspacePath(sFullPath)

        If ArcMap.IsPathAFileGeodatabase(sFullPath) Then
            ' This must be set before Workspace is read below.
            m_FactoryType = GIS.ArcMap.GISDataStorageTypes.FileGeodatase
            Dim idx As Integer
            idx = sFullPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
            ' A separator at index 0, or none at all, leaves no dataset name. For example,
            ' "c:\data\master.gdb\roads" gives "roads".
            If idx > 0 Then
                m_sDatasetName = sFullPath.Substring(idx + 1)
                m_sDisplayName = m_sDatasetName
            Else
                Dim ex As New Exception("Unable to find dataset name in file geodatabase. Cannot find last index of folder slash character.")
                ex.Data.Add("Full Path", sFullPath)
                Throw ex
            End If
            'Now we have the dataset name get the dataset to get the type.
            '   ** The very long winded way to access a dataset named a certain number of
            '      levels into a geodatabase or Spatial Database Engine instance. **
            Dim geodatabaseWorkspace As IWorkspace = Workspace
            ' Workspace branches on m_FactoryType, so it must already be FileGeodatase here. For
            ' that storage type the workspace is the geodatabase folder itself.
            Dim pEnumDataset As IEnumDataset = geodatabaseWorkspace.Datasets(esriDatasetType.esriDTAny)
            Dim pDataset As IDataset = pEnumDataset.Next
            ' The loop does not stop at a match, so if several datasets share the name, the last
            ' one wins. If none matches, m_Type keeps its default value. Any matching dataset that
            ' is not a feature class is treated as a raster.
            Do While (Not pDataset Is Nothing)
                If pDataset.Name = m_sDatasetName Then
                    If TypeOf pDataset Is IFeatureClass Then
                        m_Type = GetVectorGeometryType(pDataset)
                    Else
                        m_Type = GIS.ArcMap.BasicGISTypes.Raster
                    End If
                End If
                If TypeOf pDataset Is IFeatureDataset Then
                    Dim pEnumSubset As IEnumDataset = pDataset.Subsets
                    Dim pSubset As IDataset = pEnumSubset.Next
                    Do While (Not pSubset Is Nothing)
                        If pSubset.Name = m_sDatasetName AndAlso TypeOf pSubset Is IFeatureClass Then
                            m_Type = GetVectorGeometryType(pSubset)
                        End If
                        pSubset = pEnumSubset.Next
                    Loop
                End If
                pDataset = pEnumDataset.Next
            Loop
        Else
            m_sDatasetName = IO.Path.GetFileNameWithoutExtension(sFullPath)
            ' Set the data model type and display name.
            m_sDisplayName = IO.Path.GetFileNameWithoutExtension(sFullPath)
            ' ToLower makes the extension test case-insensitive, so ".SHP" also matches.
            If sFullPath.ToLower.EndsWith(".shp") Then
                m_FactoryType = ArcMap.GISDataStorageTypes.ShapeFile
                SetType()
            ElseIf sFullPath.ToLower.Contains(".mdb") Then
                m_FactoryType = ArcMap.GISDataStorageTypes.PersonalGeodatabase
                SetType()
            ElseIf IO.File.Exists(sFullPath) Then
                ' Assume it is a raster file. Should test rather than assume.
                m_FactoryType = GISDataStorageTypes.RasterFile
                m_Type = BasicGISTypes.Raster
            Else
                ' Last chance saloon will call FileInfo, see if the sFullPath
                ' is actually a folder => a folder based data so assume it is a raster.
                Dim sourceFolder As New IO.DirectoryInfo(sFullPath)
                If sourceFolder.Exists Then
                    ' assume it is a raster.
                    m_FactoryType = ArcMap.GISDataStorageTypes.RasterFile
                    m_Type = ArcMap.BasicGISTypes.Raster
                Else
                    Dim ex As New Exception("Unknown GIS data source type.")
                    ex.Data.Add("Full Path", sFullPath)
                    Throw ex
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' A null FileInfo raises NullReferenceException before the empty-path check runs.
    ''' </summary>
    Public Sub New(ByVal fiFullPath As IO.FileInfo)
        MyClass.New(fiFullPath.FullName)
    End Sub

    Public Sub New(ByVal sFolder As String, ByVal sFileName As String)
        MyClass.New(IO.Path.Combine(sFolder, sFileName))
    End Sub

    ''' <summary>
    ''' Layers that are neither raster nor feature layers set no fields, so every member and
    ''' ToString return Nothing or the default.
    ''' </summary>
    Public Sub New(ByVal pLayer As ILayer)
        If TypeOf pLayer Is IRasterLayer Then
            Dim pRasterLayer As IRasterLayer = pLayer
            m_sFullPath = pRasterLayer.FilePath
            m_sWorkspaceFolder = GIS.Features.GetWorkspacePath(pRasterLayer.FilePath)
            ' GetFileName keeps the extension, whereas the path constructor drops it. For
            ' "c:\data\dem.tif", DatasetName is "dem.tif" here but "dem" there.
            m_sDatasetName = IO.Path.GetFileName(pRasterLayer.FilePath)
            m_sDisplayName = pRasterLayer.Name
            m_Type = GIS.ArcMap.BasicGISTypes.Raster
            If ArcMap.IsPathAFileGeodatabase(m_sFullPath) Then
                m_FactoryType = ArcMap.GISDataStorageTypes.FileGeodatase
            Else
                m_FactoryType = ArcMap.GISDataStorageTypes.RasterFile
            End If
        ElseIf TypeOf pLayer Is IFeatureLayer Then
            Dim pFeatureLayer As IFeatureLayer = pLayer
            Dim pDataset As IDataset = pFeatureLayer.FeatureClass
            m_sWorkspaceFolder = pDataset.Workspace.PathName
            ' The way ESRI provides the data.
            ' 1. pDataset.BrowseName from the feature
            ' 2. Inspect the feature class to get the feature dataset.
            ' 3. Examine the workspace to see if it is a file geodatabase.

            m_sDatasetName = pDataset.BrowseName
            m_sDisplayName = pFeatureLayer.Name
            m_sFullPath = m_sWorkspaceFolder
            ' TypeOf on Nothing is False, so a feature class outside any feature dataset adds no
            ' extra path level. For example, "c:\data\a.gdb\fds\roads" compared with
            ' "c:\data\a.gdb\roads".
            If TypeOf pFeatureLayer.FeatureClass.FeatureDataset Is IFeatureDataset Then
                m_sFullPath = IO.Path.Combine(m_sFullPath, pFeatureLayer.FeatureClass.FeatureDataset.Name)
            End If
            m_sFullPath = IO.Path.Combine(m_sFullPath, pDataset.Name)

            If ArcMap.IsPathAFileGeodatabase(m_sFullPath) Then
                m_FactoryType = ArcMap.GISDataStorageTypes.FileGeodatase
            ElseIf pDataset.Workspace.Type = esriWorkspaceType.esriLocalDatabaseWorkspace Then
                m_FactoryType = ArcMap.GISDataStorageTypes.PersonalGeodatabase
            Else
                m_FactoryType = ArcMap.GISDataStorageTypes.ShapeFile
                ' A feature class outside a geodatabase is taken as a shapefile. For example,
                ' "c:\data\roads" becomes "c:\data\roads.shp".
                m_sFullPath = IO.Path.ChangeExtension(m_sFullPath, "shp")
            End If

            ' Other shape types leave m_Type at its default.
            Select Case pFeatureLayer.FeatureClass.ShapeType
                Case esriGeometryType.esriGeometryPoint, esriGeometryType.esriGeometryMultipoint
                    m_Type = ArcMap.BasicGISTypes.Point
                Case esriGeometryType.esriGeometryLine, esriGeometryType.esriGeometryPolyline
                    m_Type = ArcMap.BasicGISTypes.Line
                Case esriGeometryType.esriGeometryPolygon
                    m_Type = ArcMap.BasicGISTypes.Polygon
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The full path including extension, but without the workspace
    ''' for file geodatabases etc.
    ''' </summary>
    Public ReadOnly Property FullPath() As String
        Get
            Return m_sFullPath
        End Get
    End Property

    ''' <summary>
    ''' A name for the dataset. For instance when there are duplicate featuers
    ''' representing the same data in different projections. For shapefiles
    ''' this is the shapefile name, for a feature class it is the feature class name, for instance.
    ''' </summary>
    Public ReadOnly Property DatasetName() As String
        Get
            Return m_sDatasetName
        End Get
    End Property

    ''' <summary>
    ''' The path to the folder containing the data source. Actually the workspace
    ''' the workspace containing the folder,
    ''' For file and database features, shapefiles, coverages,
    ''' this should be the folder containing the data, for instance "c:\data".
    ''' For file geodatabases this should be the path and name of
    ''' the geodatabase with the master dataset. For instance "c:\data\master_data.gdb".
    ''' </summary>
    Public ReadOnly Property Folder() As String
        Get
            Return m_sWorkspaceFolder
        End Get
    End Property

    ''' <summary>
    ''' Used to easily get a read only IO.FileInfoo instance for the underlying file.
    ''' Assumes the full path is for a file. Not suitable to get the FileInfo object
    ''' for a shapefile in a feature geodatabase say.
    ''' </summary>
    Public ReadOnly Property FileInfo() As IO.FileInfo
        Get
            ' A new FileInfo is built on each call. For geodatabase datasets, the path points
            ' inside the geodatabase.
            Return New IO.FileInfo(m_sFullPath)
        End Get
    End Property

    Public ReadOnly Property Type() As GIS.ArcMap.BasicGISTypes
        Get
            Return m_Type
        End Get
    End Property

    Public ReadOnly Property WorkspaceType() As esriWorkspaceType
        Get
            Dim pWorkspace As IWorkspace = Workspace
            Return pWorkspace.Type
        End Get
    End Property

    Public ReadOnly Property Layer() As ILayer
        Get
            Dim pLayer As ILayer = Nothing

            Try
                If m_Type = ArcMap.BasicGISTypes.Raster Then
                    pLayer = Raster.GetRasterLayer(m_sFullPath)
                Else
                    Dim pFeatureWorkspace As IFeatureWorkspace = Workspace
                    Dim pFeatureClass As IFeatureClass = pFeatureWorkspace.OpenFeatureClass(m_sDatasetName)
                    Dim pFeatureLayer As IFeatureLayer = New FeatureLayer
                    pFeatureLayer.FeatureClass = pFeatureClass
                    pLayer = pFeatureLayer
                End If
                ' The name is applied for both branches. If no layer was produced, the resulting
                ' exception is caught and rewrapped below.
                pLayer.Name = m_sDisplayName
            Catch ex As Exception
                ' Only the message is passed on. The original exception and its stack trace are
                ' not attached.
                Throw New Exception("OBSARIA.GIS.GISDataSource.Layer(): " & ex.Message)
            End Try

            Return pLayer
        End Get
    End Property

    Public ReadOnly Property FeatureClass() As IFeatureClass
        Get
            Return GIS.Features.GetFeatureClass(m_sFullPath)
        End Get
    End Property

    Public ReadOnly Property Workspace() As IWorkspace
        Get
            ' The value stays Nothing when the raster folder is not a raster workspace.
            Workspace = Nothing
            Dim pWorkspaceFactory As IWorkspaceFactory
            Dim pDataset As IDataset
            Select Case m_FactoryType
                Case GIS.ArcMap.GISDataStorageTypes.RasterFile
                    pWorkspaceFactory = New RasterWorkspaceFactory
                    If TypeOf pWorkspaceFactory Is IWorkspaceFactory Then
                        If pWorkspaceFactory.IsWorkspace(m_sWorkspaceFolder) Then
                            Workspace = pWorkspaceFactory.OpenFromFile(m_sWorkspaceFolder, 0)
                        End If
                    End If
                Case GIS.ArcMap.GISDataStorageTypes.FileGeodatase
                    ' The geodatabase is opened from its folder, so a raster in it works as well.
                    pWorkspaceFactory = New FileGDBWorkspaceFactory
                    Workspace = pWorkspaceFactory.OpenFromFile(m_sWorkspaceFolder, 0)
                Case Else
                    ' For shapefiles, the workspace comes from the feature class, so it fails if
                    ' FeatureClass cannot open the full path.
                    pDataset = FeatureClass
                    Workspace = pDataset.Workspace
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Shape types other than point, line or polygon return the enum's default value.
    ''' </summary>
    Private Function GetVectorGeometryType(ByVal pFeatureClass As IFeatureClass) As GIS.ArcMap.BasicGISTypes
        If TypeOf pFeatureClass Is IFeatureClass Then
            Select Case pFeatureClass.ShapeType
                Case esriGeometryType.esriGeometryLine, esriGeometryType.esriGeometryPolyline
                    GetVectorGeometryType = BasicGISTypes.Line
                Case esriGeometryType.esriGeometryPoint, esriGeometryType.esriGeometryMultipoint
                    GetVectorGeometryType = BasicGISTypes.Point
                Case esriGeometryType.esriGeometryPolygon
                    GetVectorGeometryType = BasicGISTypes.Polygon
            End Select
        Else
            ' TypeOf on Nothing is False, so a null argument ends here.
            Throw New Exception("Invalid or null feature class")
        End If
    End Function

    ''' <summary>
    ''' Open the workspace, check if it is a file geodatabase. Then open the dataset (feature/
    ''' raster dataset etc.). If a shapefile then check the geometry
    ''' type.
    ''' </summary>
    Private Sub SetType()
        ' An empty folder or name leaves m_Type at its default and m_FactoryType as the
        ' constructor set it.
        If String.IsNullOrEmpty(m_sWorkspaceFolder) Then Exit Sub
        If String.IsNullOrEmpty(m_sDatasetName) Then Exit Sub

        Dim pFactory As IWorkspaceFactory2
        Dim pWorkspace2 As IWorkspace2

        If ArcMap.IsPathAFileGeodatabase(m_sWorkspaceFolder) OrElse m_FactoryType = ArcMap.GISDataStorageTypes.PersonalGeodatabase Then
            If m_FactoryType = ArcMap.GISDataStorageTypes.PersonalGeodatabase Then
                pFactory = New AccessWorkspaceFactory
            Else
                pFactory = New FileGDBWorkspaceFactory
                m_FactoryType = ArcMap.GISDataStorageTypes.FileGeodatase
            End If
            Try
                pWorkspace2 = pFactory.OpenFromFile(m_sWorkspaceFolder, 0)
                ' Feature classes are checked before rasters, so if both share the name, the
                ' feature class wins.
                If pWorkspace2.NameExists(esriDatasetType.esriDTFeatureClass, m_sDatasetName) Then
                    Dim pFeatureWorkspace As IFeatureWorkspace = pWorkspace2
                    Dim pFeatureClass As IFeatureClass = pFeatureWorkspace.OpenFeatureClass(m_sDatasetName)
                    m_Type = GetVectorGeometryType(pFeatureClass)
                ElseIf pWorkspace2.NameExists(esriDatasetType.esriDTRasterDataset, m_sDatasetName) Then
                    m_Type = BasicGISTypes.Raster
                End If
            Catch ex As Exception
                Throw New Exception("OBSARIA.GIS.GISDataSource.SetType()" & ex.Message)
            End Try
        Else
            Dim bFoundShapefile As Boolean = False
            ' Errors are swallowed so that a folder that is not a shapefile workspace falls
            ' through to the raster attempt below.
            Try
                pFactory = New ShapefileWorkspaceFactory
                pWorkspace2 = pFactory.OpenFromFile(m_sWorkspaceFolder, 0)
                If pWorkspace2.NameExists(esriDatasetType.esriDTFeatureClass, m_sDatasetName) Then
                    Dim pFeatureWorkspace As IFeatureWorkspace = pWorkspace2
                    Dim pFeatureClass As IFeatureClass = pFeatureWorkspace.OpenFeatureClass(m_sDatasetName)
                    Select Case pFeatureClass.ShapeType
                        Case esriGeometryType.esriGeometryPoint, esriGeometryType.esriGeometryMultipoint
                            m_Type = BasicGISTypes.Point
                            m_FactoryType = GISDataStorageTypes.ShapeFile
                            bFoundShapefile = True
                        Case esriGeometryType.esriGeometryLine, esriGeometryType.esriGeometryPolyline
                            m_Type = BasicGISTypes.Line
                            m_FactoryType = GISDataStorageTypes.ShapeFile
                            bFoundShapefile = True
                        Case esriGeometryType.esriGeometryPolygon
                            m_Type = BasicGISTypes.Polygon
                            m_FactoryType = GISDataStorageTypes.ShapeFile
                            bFoundShapefile = True
                    End Select
                End If
            Catch ex As Exception

            End Try
            ' This is also reached when the shapefile opened but its geometry is not point, line
            ' or polygon.
            If bFoundShapefile = False Then
                Try
                    pFactory = New RasterWorkspaceFactory
                    Dim pRasterWorkspace As IRasterWorkspace = pFactory.OpenFromFile(m_sWorkspaceFolder, 0)
                    ' The raster dataset is opened only to prove it exists. If it fails, the error
                    ' is swallowed and m_Type and m_FactoryType keep their earlier values.
                    Dim pRasterDataset = pRasterWorkspace.OpenRasterDataset(m_sDatasetName)
                    m_Type = BasicGISTypes.Raster
                    m_FactoryType = GISDataStorageTypes.RasterFile
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False for unprojected data, or when no raster or feature class can be opened. Errors
    ''' from Workspace propagate.
    ''' </summary>
    Public Function IsMetres() As Boolean
        Dim bIsMetres As Boolean = False
        Dim pGeodataset As IGeoDataset = Nothing

        If m_Type = BasicGISTypes.Raster Then
            Dim pRasterLayer As IRasterLayer = New RasterLayer
            pRasterLayer.CreateFromFilePath(m_sFullPath)
            If TypeOf pRasterLayer.Raster Is IRaster Then
                pGeodataset = pRasterLayer.Raster
            End If
        Else
            Dim pFeatureWorkspace As IFeatureWorkspace = Workspace
            If TypeOf pFeatureWorkspace Is IFeatureWorkspace Then
                Dim pFeatureClass As IFeatureClass = pFeatureWorkspace.OpenFeatureClass(m_sDatasetName)
                If TypeOf pFeatureClass Is IFeatureClass Then
                    pGeodataset = pFeatureClass
                End If
            End If
        End If
        If TypeOf pGeodataset Is IGeoDataset Then
            If TypeOf pGeodataset.SpatialReference Is IProjectedCoordinateSystem Then
                Dim pProjectedCoordinateSystem As IProjectedCoordinateSystem = pGeodataset.SpatialReference
                If TypeOf pProjectedCoordinateSystem.CoordinateUnit Is ILinearUnit Then
                    Dim pLinear As ILinearUnit = pProjectedCoordinateSystem.CoordinateUnit
                    ' The unit is recognised by its length in metres.
                    bIsMetres = (pLinear.MetersPerUnit = 1)
                End If
            End If
        End If
        Return bIsMetres
    End Function

    ''' <summary>
    ''' Returns False when the workspace cannot be opened or does not exist. Otherwise it searches
    ''' by name only.
    ''' </summary>
    Public Function Exists() As Boolean
        Dim pWorkspace As IWorkspace = Workspace
        If TypeOf pWorkspace Is IWorkspace Then
            If pWorkspace.Exists() = True Then
                Dim pDatasetName As IDatasetName
                Dim pEnumDatasetName As IEnumDatasetName
                Dim pDatasetType As esriDatasetType
                ' Rasters are searched among raster datasets. Every other type, including an
                ' undetermined one, is searched among feature classes.
                Select Case m_Type
                    Case BasicGISTypes.Raster
                        pDatasetType = esriDatasetType.esriDTRasterDataset
                    Case Else
                        pDatasetType = esriDatasetType.esriDTFeatureClass
                End Select

                pEnumDatasetName = pWorkspace.DatasetNames(pDatasetType)
                pDatasetName = pEnumDatasetName.Next
                Do While pDatasetName Is Nothing = False
                    ' A raster file in a folder is listed with its extension ("dem.tif").
                    If pDatasetName.Name = m_sDatasetName OrElse pDatasetName.Name = IO.Path.GetFileName(m_sFullPath) Then Return True
                    pDatasetName = pEnumDatasetName.Next
                Loop

                ' This second pass finds feature classes nested in feature datasets. It runs for
                ' every m_Type, rasters included.
                pEnumDatasetName = pWorkspace.DatasetNames(esriDatasetType.esriDTFeatureDataset)
                pDatasetName = pEnumDatasetName.Next
                ' The loop ends at the first entry that is not a feature dataset name, which
                ' includes the end of the enumeration.
                Do While TypeOf pDatasetName Is IFeatureDatasetName
                    Dim pEnumSubDatasetName As IEnumDatasetName = CType(pDatasetName, IFeatureDatasetName).FeatureClassNames
                    Dim pSubDatasetName As IDatasetName = pEnumSubDatasetName.Next
                    Do While pSubDatasetName Is Nothing = False
                        If pSubDatasetName.Name = m_sDatasetName Then Return True
                        pSubDatasetName = pEnumSubDatasetName.Next
                    Loop
                    pDatasetName = pEnumDatasetName.Next
                Loop
            End If
        End If
        Return False
    End Function

End Class
