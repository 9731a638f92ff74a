Option Explicit On
Option Compare Binary

Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.GeoAnalyst
Imports ESRI.ArcGIS.SpatialAnalyst
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.DataSourcesRaster
Imports OBSARIA.GIS.ArcMap
Imports OBSARIA.GIS.FileSystem
Imports OBSARIA.GIS.Shapefile
Imports ESRI.ArcGIS.Geoprocessor
Imports ESRI.ArcGIS.Geoprocessing
Imports ESRI.ArcGIS.Framework

Namespace Features

Public Module Features

#Region "Local variables"

    ''' <summary>
    ''' Field names that mark a polyline class as a cross-section store; see IsCrossSectionStore.
    ''' </summary>
    Private Const m_FieldXSLength As String = "XSLength"
    Private Const m_FieldName As String = "Name"
    Private Const m_FieldCreateDate As String = "CrtDate"

#End Region

#Region "Public methods"

    ''' <summary>
    '''   Displays a browse dialog box to locate a feature class. 
    ''' </summary>
    ''' <param name="sTitle">Title of browse dialog box</param>
    ''' <param name="sFolder">Folder containing found feature class or empty string if cancelled</param>
    ''' <param name="sFCName">Found feature class name or empty string if cancelled</param>
    ''' <param name="geomType">Type of feature class geometry desired</param>
    ''' <returns>Full path to feature class</returns>
    ''' <remarks>Output feature class can be specified to be a certain type
    ''' of geometry. Not the best to return three different items but can do if 
    ''' return path empty, need only test one parameter!</remarks>
    Public Function BrowseOpenLayer(ByVal sTitle As String, ByRef sFolder As String, _
                                ByRef sFCName As String, Optional geomType As ESRI.ArcGIS.Geometry.esriGeometryType = esriGeometryType.esriGeometryAny) As String

        ' Create a new dialog (GxDialog)
        Dim pGxDialog As IGxDialog = New GxDialogClass
        Dim pGxObjectFilterColl As IGxObjectFilterCollection = pGxDialog 'QI to GxObjectFilterCollection

        ' Set the filter on the dialog so we only see feature classes of the requested geometry
        Select Case geomType
            ' Point and multipoint share one filter. True makes the added filter the dialog's
            ' default.
            Case esriGeometryType.esriGeometryPoint, esriGeometryType.esriGeometryMultipoint
                pGxObjectFilterColl.AddFilter(New GxFilterPointFeatureClasses, True)
            Case esriGeometryType.esriGeometryPolyline, esriGeometryType.esriGeometryLine
                pGxObjectFilterColl.AddFilter(New GxFilterPolylineFeatureClasses, True)
            Case esriGeometryType.esriGeometryPolygon
                pGxObjectFilterColl.AddFilter(New GxFilterPolygonFeatureClasses, True)
            ' esriGeometryAny and any other type show every feature class.
            Case Else
                pGxObjectFilterColl.AddFilter(New GxFilterFeatureClasses, True)
        End Select

        ' Cleared before the dialog so a cancel leaves both outputs empty, matching the empty
        ' return.
        sFolder = "" : sFCName = ""
        Dim pEnumGxObj As IEnumGxObject = Nothing
        Dim pGxObject As IGxObject = Nothing

        ' Check some of the more commonly used dialog properties
        pGxDialog.RememberLocation = True
        pGxDialog.AllowMultiSelect = False
        pGxDialog.Title = sTitle

        ' Show the dialog
        Try
            ' DoModalOpen returns False on cancel, which falls through to String.Empty. Only the
            ' first selected object is read, which is why multi-select is off.
            If pGxDialog.DoModalOpen(0, pEnumGxObj) Then
                pGxObject = pEnumGxObj.Next
                ' The folder comes from the data source's workspace rather than from splitting the
                ' full name.
                Dim GData As New GISDataSource(pGxObject.FullName)
                sFCName = pGxObject.BaseName
                sFolder = GData.Workspace.PathName
                Return pGxObject.FullName
            End If
        Catch ex As System.Exception
            Throw New System.Exception("OBSARIA.GIS.Data.BrowseOpenRaster() There was an error reading the spatial data source: " & ex.Message)
        End Try

        Return String.Empty

    End Function

    ''' <summary>
    '''   Displays a browse dialog box to name a new feature class.
    ''' </summary>
    ''' <param name="sTitle">Title of browse dialog box</param>
    ''' <param name="sFolder">Folder the dialog starts in; the chosen folder, or empty string if cancelled</param>
    ''' <param name="sFCName">Chosen feature class name or empty string if cancelled</param>
    ''' <param name="sDefaultName">Name the dialog proposes</param>
    ''' <param name="geomType">Type of feature class geometry to be written</param>
    ''' <returns>Full path to the new feature class, or empty string if cancelled</returns>
    Public Function BrowseSaveLayer(ByVal sTitle As String, ByRef sFolder As String, ByRef sFCName As String, ByVal sDefaultName As String, _
                                    Optional geomType As ESRI.ArcGIS.Geometry.esriGeometryType = esriGeometryType.esriGeometryAny) As String

        Dim pGxDialog As IGxDialog = New GxDialogClass
        Dim pGxObjectFilterColl As IGxObjectFilterCollection = pGxDialog
        Select Case geomType
            Case esriGeometryType.esriGeometryPoint, esriGeometryType.esriGeometryMultipoint
                pGxObjectFilterColl.AddFilter(New GxFilterPointFeatureClasses, True)
            Case esriGeometryType.esriGeometryPolyline, esriGeometryType.esriGeometryLine
                pGxObjectFilterColl.AddFilter(New GxFilterPolylineFeatureClasses, True)
            Case esriGeometryType.esriGeometryPolygon
                pGxObjectFilterColl.AddFilter(New GxFilterPolygonFeatureClasses, True)
            Case Else
                pGxObjectFilterColl.AddFilter(New GxFilterFeatureClasses, True)
        End Select

        pGxDialog.RememberLocation = True
        pGxDialog.Title = sTitle
        pGxDialog.Name = sDefaultName
        pGxDialog.StartingLocation = sFolder
        sFolder = "" : sFCName = ""

        If pGxDialog.DoModalSave(0) Then
            sFolder = pGxDialog.FinalLocation.FullName
            sFCName = pGxDialog.Name
            Return System.IO.Path.Combine(sFolder, sFCName)
        End If
        Return String.Empty

    End Function

    ''' <summary>
    ''' Determines if feature class is in meters
    ''' </summary>
    ''' <param name="pFClass">Feature class</param>
    ''' <returns>Boolean result, empty spatial reference defaults to false</returns>
    ''' <remarks></remarks>
    Public Function IsFeatureClassInMetres(pFClass As ESRI.ArcGIS.Geodatabase.IFeatureClass) As Boolean

        ' False unless every check below passes.
        IsFeatureClassInMetres = False

        If TypeOf pFClass Is ESRI.ArcGIS.Geodatabase.IFeatureClass Then

            Dim pGeoDset As IGeoDataset = pFClass

            If TypeOf pGeoDset Is IGeoDataset Then
                ' Geographic or unknown coordinate systems fall through to False.
                If TypeOf (pGeoDset.SpatialReference) Is IProjectedCoordinateSystem Then
                    Dim pPCS As IProjectedCoordinateSystem = CType(pGeoDset.SpatialReference, IProjectedCoordinateSystem)
                    If TypeOf (pPCS) Is IProjectedCoordinateSystem Then
                        If TypeOf (pPCS.CoordinateUnit) Is ILinearUnit Then
                            Dim pLU As ILinearUnit = CType(pPCS.CoordinateUnit, ILinearUnit)
                            ' Any unit whose name contains "meter" in any case counts. A name
                            ' spelled "Metre" does not.
                            IsFeatureClassInMetres = pLU.Name.ToLower.Contains("meter")
                        End If
                    End If
                End If
            End If

        End If

    End Function

    ''' <summary>
    '''   Gets the spatial reference of a geodataset including feature classes and rasters.
    ''' </summary>
    ''' <param name="pGeoDataset">a geodataset (feature class, raster, other)</param>
    ''' <returns>The spatial reference or Nothing if the input is not a geodataset</returns>
    ''' <remarks>
    '''   http://help.arcgis.com/en/sdk/10.0/arcobjects_net/componenthelp/index.html#//00010000039n000000
    ''' </remarks>
    Public Function GetSpatialReference(ByRef pGeoDataset As IGeoDataset)

        ' Untyped return (Object). Nothing when the input is not a geodataset.
        If TypeOf (pGeoDataset) Is ESRI.ArcGIS.Geodatabase.IGeoDataset Then
            Return pGeoDataset.SpatialReference
        Else
            Return Nothing
        End If

    End Function

#Region "Features counts"

    ''' <summary>
    ''' Get number of features in feature class
    ''' </summary>
    ''' <param name="pFC">Feature class</param>
    ''' <returns>Feature count</returns>
    ''' <remarks></remarks>
    Public Function GetNumberOfFeatures(pFC As IFeatureClass) As Long
        ' A Nothing filter counts every feature.
        GetNumberOfFeatures = pFC.FeatureCount(Nothing)
    End Function

    ''' <summary>
    ''' Get number of features in feature class
    ''' </summary>
    ''' <param name="pFL">Feature class</param>
    ''' <returns>Feature count</returns>
    ''' <remarks></remarks>
    Public Function GetNumberOfFeatures(pFL As IFeatureLayer) As Long
        GetNumberOfFeatures = GetNumberOfFeatures(pFL.FeatureClass)
    End Function

    ''' <summary>
    ''' Gets the number of features in a shapefile
    ''' </summary>
    ''' <param name="sFilePath">file path of shapefile</param>
    ''' <returns>Feature count</returns>
    ''' <remarks></remarks>
    Public Function GetNumberOfFeatures(ByVal sFilePath As String) As Long

        ' Returns 0 when GetFeatureClass returns Nothing. An empty path still throws from
        ' GetFeatureClass.
        GetNumberOfFeatures = 0

        Dim pFC As ESRI.ArcGIS.Geodatabase.IFeatureClass
        pFC = GetFeatureClass(sFilePath)

        If TypeOf pFC Is ESRI.ArcGIS.Geodatabase.IFeatureClass Then _
            GetNumberOfFeatures = GetNumberOfFeatures(pFC)

    End Function

    ''' <summary>
    ''' Gets the number of features in a shapefile
    ''' </summary>
    ''' <param name="sFilePath">file path of shapefile</param>
    ''' <returns>Feature count</returns>
    ''' <remarks></remarks>
    Public Function GetFeatureCount(ByVal sFilePath As String, whereClause As String) As Integer

        ' Unlike GetNumberOfFeatures, this throws when the class cannot be opened.
        GetFeatureCount = 0

        Dim pFC As ESRI.ArcGIS.Geodatabase.IFeatureClass
        pFC = GetFeatureClass(sFilePath)

        If (TypeOf pFC Is ESRI.ArcGIS.Geodatabase.IFeatureClass) Then


            Dim pQF As IQueryFilter = New QueryFilter()
            ' The clause goes straight into the filter, so its syntax must suit the workspace. An
            ' empty clause counts every feature.
            pQF.WhereClause = whereClause
            GetFeatureCount = pFC.FeatureCount(pQF)


        Else
            Throw New Exception("Invalid featureclass.")
        End If


    End Function
#End Region

#Region "File Workspace"

    ''' <summary>
    ''' Gets an IWorkspace2 object from a path.
    ''' </summary>
    ''' <param name="sPath">Path to feature workspace</param>
    ''' <returns>IWorkspace2 object</returns>
    ''' <remarks>Presently supports shapefiles and file geodatabases</remarks>
    Public Function GetFeatureWorkspaceFromPath(sPath As String) As IWorkspace2

        If String.IsNullOrEmpty(sPath) Then
            Throw New System.Exception("Null or empty feature workspace path")
        End If

        Dim pWorkspaceFact As IWorkspaceFactory2
        ' OpenFromFile needs the workspace folder, not the class path, so GetWorkspacePath strips
        ' the class name. Any path without ".gdb" is opened as a shapefile folder.
        If OBSARIA.GIS.ArcMap.ArcMap.IsPathAFileGeodatabase(sPath) Then
            pWorkspaceFact = New FileGDBWorkspaceFactory
        Else
            pWorkspaceFact = New ShapefileWorkspaceFactory
        End If
        Dim sFolder As String = GetWorkspacePath(sPath)
        GetFeatureWorkspaceFromPath = CType(pWorkspaceFact.OpenFromFile(sFolder, 0), IWorkspace2)

    End Function

    ''' <summary>
    ''' Gets an IWorkspace object from a path.
    ''' </summary>
    ''' <param name="sPath">Path to feature workspace</param>
    ''' <returns>IWorkspace object</returns>
    ''' <remarks>
    ''' Presently supports shapefiles and file geodatabases
    ''' Same as GetFeatureWorkspaceFromPath but use raster workspace factories
    ''' </remarks>
    Public Function GetRasterWorkspaceFromPath(sPath As String) As IWorkspace

        GetRasterWorkspaceFromPath = Nothing

        If String.IsNullOrEmpty(sPath) Then
            Throw New System.Exception("Null or empty feature workspace path")
        End If

        Dim pWorkspaceFact As IWorkspaceFactory2
        If OBSARIA.GIS.ArcMap.ArcMap.IsPathAFileGeodatabase(sPath) Then
            pWorkspaceFact = New FileGDBWorkspaceFactory
        Else
            ' Paths without ".gdb" open as a raster folder workspace.
            pWorkspaceFact = New RasterWorkspaceFactory
        End If

        Dim sFolder As String = GetWorkspacePath(sPath)
        GetRasterWorkspaceFromPath = pWorkspaceFact.OpenFromFile(sFolder, 0)

    End Function
#End Region

#Region "Extraction by interpolation or points"

    ''' <summary>
    '''     Create a temporary point feature class containing the from and to
    ''' points of the cross section line.
    ''' </summary>
    ''' <param name="pIntersectLine"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertLineToFeatureclass(ByRef SpatialReferenceLayer As ILayer, pIntersectLine As IPolyline) As IFeatureClass

        ' The new class is built from SpatialReferenceLayer; InterpolatePoints passes the DEM
        ' layer.
        ConvertLineToFeatureclass = OBSARIA.GIS.ShapeFile.ShapeFile.CreateTempShapefileInMemory(SpatialReferenceLayer)

        Dim pFeatureBuffer As IFeatureBuffer = ConvertLineToFeatureclass.CreateFeatureBuffer()

        Dim pFeatureCursor As IFeatureCursor
        Dim pFeature As IFeature

        'Add start point 
        pFeatureCursor = ConvertLineToFeatureclass.Insert(True)
        pFeature = pFeatureBuffer
        pFeature.Shape = pIntersectLine.FromPoint
        pFeatureCursor.InsertFeature(pFeatureBuffer)

        'Add end point 
        pFeatureCursor.Flush()
        Marshal.ReleaseComObject(pFeatureCursor)
        pFeatureCursor = ConvertLineToFeatureclass.Insert(True)
        pFeature = pFeatureBuffer
        pFeature.Shape = pIntersectLine.ToPoint
        pFeatureCursor.InsertFeature(pFeatureBuffer)

        'Flush and release
        pFeatureCursor.Flush()
        Marshal.ReleaseComObject(pFeature)
        Marshal.ReleaseComObject(pFeatureBuffer)
        Marshal.ReleaseComObject(pFeatureCursor)

        'Clear COM referneces
        pFeature = Nothing
        pFeatureBuffer = Nothing
        pFeatureCursor = Nothing

    End Function

    ''' <summary>
    ''' Convert points to feature class
    ''' </summary>
    ''' <param name="pIntersectLine">Input list pf points</param>
    ''' <returns>Feature class containing the points</returns>
    ''' <remarks></remarks>
    Public Function ConvertPointsToFeatureclass(ByRef SpatialReferenceLayer As ILayer, pIntersectLine As IPointCollection) As IFeatureClass

        ConvertPointsToFeatureclass = OBSARIA.GIS.ShapeFile.ShapeFile.CreateTempShapefileInMemory(SpatialReferenceLayer)

        Dim pFeatureBuffer As IFeatureBuffer = ConvertPointsToFeatureclass.CreateFeatureBuffer()
        Dim pFeatureCursor As IFeatureCursor = Nothing
        Dim pFeature As IFeature = Nothing, pPoint As IPoint = Nothing

        Dim inx As Integer
        ' The insert cursor is opened once before the loop, and at least one point is required
        ' before the releases below.
        pFeatureCursor = ConvertPointsToFeatureclass.Insert(True)
        For inx = 0 To pIntersectLine.PointCount - 1 Step 1
            pPoint = pIntersectLine.Point(inx)

            'Add point 
            pFeature = pFeatureBuffer
            pFeature.Shape = pPoint
            pFeatureCursor.InsertFeature(pFeatureBuffer)

        Next

        pFeatureCursor.Flush()
        Marshal.ReleaseComObject(pFeatureCursor)
        Marshal.ReleaseComObject(pFeature)
        Marshal.ReleaseComObject(pFeatureBuffer)
        Marshal.ReleaseComObject(pPoint)

        pFeatureCursor = Nothing
        pFeatureBuffer = Nothing

    End Function

    ''' <summary>
    ''' Samples the DEM at the start and end points of the line and returns one value per extracted
    ''' point, in the order the search cursor yields them.
    ''' </summary>
    Public Function InterpolatePoints(pRLDEM As ESRI.ArcGIS.Carto.IRasterLayer, pIntersectLine As ESRI.ArcGIS.Geometry.IPolyline) As List(Of Double)

        InterpolatePoints = New List(Of Double)

        'Convert line into points
        Dim pFCPoints As ESRI.ArcGIS.Geodatabase.IFeatureClass = ConvertLineToFeatureclass(pRLDEM, pIntersectLine)

        'use copied raster 
        Dim pRasterExtractionOp As IExtractionOp2 = New RasterExtractionOp
        Dim pGDSPoints As ESRI.ArcGIS.Geodatabase.IGeoDataset = pFCPoints

        'Make sure the extents aren't empty
        Dim pEnvelope As IEnvelope = pGDSPoints.Extent
        Dim pRAgeometry As IRasterAnalysisEnvironment = Nothing
        ' ExtractValuesToPoints needs an analysis extent with area. Two end points sharing an X or
        ' a Y collapse the extent to zero width or height. Example: a line from (500, 100) to
        ' (500, 300) has width 0. Expand(1, 1, False) adds 1 map unit on every side, giving X
        ' 499–501 and Y 99–301.
        If (pEnvelope.Height = 0 Or pEnvelope.Width = 0) Then
            pRAgeometry = pRasterExtractionOp
            pEnvelope.Expand(1, 1, False)
            pRAgeometry.SetExtent(esriRasterEnvSettingEnum.esriRasterEnvValue, pEnvelope)
        End If

        'Extract Raster value to points
        Dim pRDataset As IDataset = pFCPoints
        Dim pRaster As ESRI.ArcGIS.Geodatabase.IRaster = pRLDEM.Raster
        ' True asks for a value interpolated at the exact point location rather than the enclosing
        ' cell's value. False skips copying the raster's attributes. The values land in a field
        ' named RASTERVALU.
        Dim pRasterPointsGDS As IGeoDataset = pRasterExtractionOp.ExtractValuesToPoints(pGDSPoints, pRaster, True, False)

        'Delete extracted points
        pRDataset.Delete()

        'Get collection of extracted values and return it
        Dim pFCPointsExtracted As ESRI.ArcGIS.Geodatabase.IFeatureClass = pRasterPointsGDS
        Dim pCursor As IFeatureCursor = pFCPointsExtracted.Search(Nothing, True)
        Dim pFeature As IFeature
        ' FindField gives -1 when RASTERVALU is absent, and reading Value(-1) then throws.
        Dim lFID As Integer = pFCPointsExtracted.FindField("RASTERVALU")
        Dim dTmpVal As Double
        pFeature = pCursor.NextFeature()
        Do Until pFeature Is Nothing
            dTmpVal = CType(pFeature.Value(lFID), Double)
            InterpolatePoints.Add(dTmpVal)
            Marshal.ReleaseComObject(pFeature)
            pFeature = pCursor.NextFeature()
        Loop

        Dim pRDatasetExtracted As IDataset = pFCPointsExtracted
        ' The extracted class is deleted after its values are read, so neither temporary dataset
        ' survives the call.
        pRDatasetExtracted.Delete()

        Marshal.ReleaseComObject(pFCPoints)
        Marshal.ReleaseComObject(pRasterExtractionOp)
        Marshal.ReleaseComObject(pGDSPoints)
        Marshal.ReleaseComObject(pEnvelope)
        Marshal.ReleaseComObject(pRasterPointsGDS)
        Marshal.ReleaseComObject(pCursor)
        Marshal.ReleaseComObject(pFCPointsExtracted)
        Marshal.ReleaseComObject(pRaster)
        If Not pRAgeometry Is Nothing Then
            Marshal.ReleaseComObject(pRAgeometry)
        End If

        pFCPoints = Nothing
        pRasterExtractionOp = Nothing
        pGDSPoints = Nothing
        pEnvelope = Nothing
        pRasterPointsGDS = Nothing
        pCursor = Nothing
        pFCPointsExtracted = Nothing
        pFeature = Nothing
        pRAgeometry = Nothing

    End Function

#End Region

    ''' <summary>
    ''' See if field exists in Layer object.
    '''   Since FieldExists is 'reserved' keyword, must use textual string
    '''   to donate field name.
    ''' </summary>
    ''' <param name="sFieldName">Field to test for existence in Layer's fields</param>
    ''' <param name="pLayer">Input Layer object</param>
    ''' <returns>True of field name in layer's table</returns>
    ''' <remarks></remarks>
    Public Function FieldExists(ByVal sFieldName As String, ByVal pLayer As IFeatureLayer) As Object

        'https://forums.esri.com/Thread.asp?c=185&f=1948&t=144366
        Dim bFieldExists As Boolean = (pLayer.FeatureClass.FindField(sFieldName) >= 0)
        FieldExists = bFieldExists

    End Function


    ''' <summary>
    ''' Creates an in-memory feature workspace
    ''' </summary>
    ''' <returns>A feature workspace</returns>
    ''' <remarks></remarks>
    Public Function GetInMemoryFeatureWorkspace() As IFeatureWorkspace

        Dim workspaceFactory As IWorkspaceFactory
        workspaceFactory = New InMemoryWorkspaceFactory

        'From the workspace factory, get the new memory workspace's name object
        Dim workspaceName As IWorkspaceName
        ' In-memory workspaces need no folder, so the path argument is empty.
        workspaceName = workspaceFactory.Create("", "MInMemoryWorkspace", Nothing, 0)

        'Open a reference to the workspace with an IName interface
        Dim name As IName = CType(workspaceName, IName)
        Dim workspace As IWorkspace = CType(name.Open, IWorkspace)

        'Get the workspace's IFeatureWorkspace interface
        GetInMemoryFeatureWorkspace = CType(workspace, IFeatureWorkspace)

        'Clean up and free memory
        Marshal.ReleaseComObject(workspaceFactory)
        Marshal.ReleaseComObject(workspaceName)

    End Function


    Public Function CreateContourFromRaster(pLayer As ESRI.ArcGIS.Carto.ILayer, dTreshold As Double) As ESRI.ArcGIS.Geodatabase.IFeatureClass

        'Create a contour at the threshold value
        Dim pSurfaceOp As ISurfaceOp = New RasterSurfaceOp()
        Dim pGeoDS As IGeoDataset
        ' Levels go in an array wrapped as Object because ContourList takes a variant array.
        Dim pContourLev(0) As Double 'pContourLev as object as we convert double array to object array below
        pContourLev(0) = dTreshold
        Dim pContourLevObj As Object = pContourLev

        ' pLayer must be an IRasterLayer or this cast throws.
        pGeoDS = CType(pLayer, IRasterLayer).Raster
        Return CType(pSurfaceOp.ContourList(CType(pGeoDS, IGeoDataset), pContourLevObj), IFeatureClass)

    End Function

#End Region

#Region "Crop to extents using save as then clip"
    ''' <summary>
    ''' Clip output featureclass from input feature class using a clip
    ''' feature class
    ''' </summary>
    ''' <param name="sInputFolder">Folder contain feature class to clip</param>
    ''' <param name="sInputFilename">Name of feature class to clip</param>
    ''' <param name="sClipFolder">Folder containing featureclass to use as the clip feature</param>
    ''' <param name="sClipFilename">Filename containing featureclass to use as the clip feature</param>
    ''' <param name="sOutputFolder">Output folder for output feature class</param>
    ''' <param name="sOutputFilename">Output filename for output feature class</param>
    ''' <remarks>Overwrites file if it exists!</remarks>
    Public Sub Clip(ByVal sInputFolder As String, ByVal sInputFilename As String, ByVal sClipFolder As String, _
                        ByVal sClipFilename As String, ByVal sOutputFolder As String, ByVal sOutputFilename As String)

        'Must dim depenendant variables to a local 
        '  variable then use them in the clip function. Getting the property directly
        '  in the clip IAsset variable hides or causes the error!


        Dim pIFL As ESRI.ArcGIS.Geodatabase.IFeatureClass = GetFeatureClass(System.IO.Path.Combine(sInputFolder, sInputFilename))

        'Feature class to clip 'Clip feature - get as table to keep selected 
        Dim pTable As ESRI.ArcGIS.Geodatabase.ITable = CType(GetFeatureClass(System.IO.Path.Combine(sClipFolder, sClipFilename)), ESRI.ArcGIS.Geodatabase.ITable)

        ' Set the FeatureClassName - Clip output 
        Dim pDSName As IDatasetName, pFeatClassName As IFeatureClassName = New FeatureClassName
        With pFeatClassName
            .FeatureType = ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTSimple
            .ShapeFieldName = "Shape"
            .ShapeType = pIFL.ShapeType
        End With
        Dim pWSName As IWorkspaceName = New WorkspaceName
        ' The output is always a shapefile in sOutputFolder, whatever the input workspace.
        pWSName.WorkspaceFactoryProgID = "esriCore.ShapeFileWorkspaceFactory.1"
        pWSName.PathName = sOutputFolder

        pDSName = pFeatClassName
        pDSName.Name = sOutputFilename
        pDSName.WorkspaceName = pWSName

        Dim fClusterTolerance As Double = 0
        Dim pGP As IBasicGeoprocessor
        pGP = New BasicGeoprocessor

        Dim pIFCReturned As IFeatureClass

        ' Both False arguments use every row of the input and the clip table, not just selected
        ' sets. The result is written through pFeatClassName.
        pIFCReturned = pGP.Clip(CType(pIFL, ITable), False, pTable, False, fClusterTolerance, pFeatClassName)

    End Sub

#End Region

#Region "Use ArcGIS Intersect to create intersection point features"

    ''' <summary>
    ''' Intersect 1 point feature class with a polyline feature class to create an intersection
    ''' point feature class
    ''' </summary>
    ''' <param name="sInputFolder">First point feature class feature path folder</param>
    ''' <param name="sInputFilename">First point feature class feature path filename</param>
    ''' <param name="sIntersectFolder">First polyline feature class feature path folder</param>
    ''' <param name="sIntersectFilename">First polyline feature class feature path filename</param>
    ''' <param name="sOutputFolder">Output point feature class feature path folder</param>
    ''' <param name="sOutputFilename">Output point feature class feature path filename</param>
    ''' <remarks>The default Joined Attributes parameter of ALL is used but it
    ''' only returns the FID of each feature class plus one field from the spatial
    ''' reference feature. The FID's are used as foreign key IDs for the stations
    ''' and observations. Input output pathnames are used to enable running in batch
    ''' mode over many subdirectories.</remarks>
    Public Sub Intersect(ByVal sInputFolder As String, ByVal sInputFilename As String, _
                         ByVal sIntersectFolder As String, ByVal sIntersectFilename As String,
                         ByVal sOutputFolder As String, ByVal sOutputFilename As String)

        'The sInput and sIntersect pathnames and filenames are to full feature classes not just shapefiles.
        'Only the SpatRef feature names need to have their extension removed.

        sInputFilename = System.IO.Path.ChangeExtension(sInputFilename, "shp")
        ' The extension is replaced or added. "Stations" becomes "Stations.shp" and "lines.dbf"
        ' becomes "lines.shp".
        sIntersectFilename = System.IO.Path.ChangeExtension(sIntersectFilename, "shp")

        'Geoprocessors rule
        Dim pIntersectTool As New ESRI.ArcGIS.AnalysisTools.Intersect
        ' Each input is quoted with its folder and ranked "#". Example:
        ' 'D:\xs\Stations.shp' #;'D:\xs\Lines.shp' #.
        pIntersectTool.in_features = "'" & sInputFolder & "\" & sInputFilename & "' #;'" & sIntersectFolder & "\" & _
                     sIntersectFilename & "' #"
        pIntersectTool.out_feature_class = System.IO.Path.Combine(sOutputFolder, sOutputFilename)
        ' POINT writes the intersection points rather than the inputs' geometry type.
        pIntersectTool.output_type = "POINT"

        'Execute the tool. De-events it so the event queue processeing of the GUI 
        '  does not process a second copy of its events and overlay the first processing!
        Dim GP As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        GP.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath) 'Must have if output is not workspace
        GP.TemporaryMapLayers = False
        GP.AddOutputsToMap = False
        ' Clears old messages so those left after Execute come from this run only.
        GP.ClearMessages()
        GP.Execute(pIntersectTool, Nothing)

    End Sub

#End Region

#Region "Selection"

    ''' <summary>
    ''' Gets the closest feature from a referencing point.
    ''' Can supply a layer to look within or not and allows
    ''' the user to set a tolerance to use to create a search
    ''' rectangle about the reference point.
    ''' </summary>
    ''' <param name="fTolerance">Tolerance distance to use to create search rectangle</param>
    ''' <param name="pMap">ArcMap IMap object</param>
    ''' <param name="pSearchPt">Referencing point to search for closest feature</param>
    ''' <returns>Feature or Nothing</returns>
    ''' <remarks></remarks>
    Public Sub GetClosestFeature(ByRef pMap As IMap, ByRef pSearchPt As ESRI.ArcGIS.Geometry.IPoint,
                                 ByRef pFeatureClosest As IFeature, fTolerance As Double,
                          Optional pSearchLayer As IGeoFeatureLayer = Nothing)

        ' Instantiate a collection to hold all query filter results.
        Dim FeatureList As Collection = New Collection
        pFeatureClosest = Nothing

        If pSearchLayer Is Nothing Then

            'Iterate through features with supplied tolerance
            'to find the closest point feature.
            Dim pID As New UID
            ' True makes the enumeration descend into group layers too.
            pID.Value = "{E156D7E5-22AF-11D3-9F99-00C04F6BC78E}" 'IFeatureLayer

            'Get the enumerator and look for the line layer
            Dim pEnumLayer As IEnumLayer = pMap.Layers(pID, True)

            'Loop through all feature layers
            Dim pFeatureLayer As IGeoFeatureLayer
            Dim pLayer As ILayer = pEnumLayer.Next
            Do While Not pLayer Is Nothing

                ' Every feature layer found must also be an IGeoFeatureLayer or this cast throws.
                pFeatureLayer = CType(pLayer, IGeoFeatureLayer)

                ' Only interested in those that are selectable and visible
                If pFeatureLayer.Selectable = True And pFeatureLayer.Visible = True And Not pFeatureLayer.FeatureClass Is Nothing Then
                    GetClosestFeatureInLayer(fTolerance, pMap, pSearchPt, FeatureList, pFeatureClosest, pFeatureLayer)
                End If

                pLayer = pEnumLayer.Next
            Loop

        Else
            GetClosestFeatureInLayer(fTolerance, pMap, pSearchPt, FeatureList, pFeatureClosest, pSearchLayer)
        End If

        'Determine closest feature.  If nothing is returned on the map than just
        'return the closest point.  If we get a collection of stuff from a given layer
        'then we want to return one feature.
        GetClosestFeatureInCollection(fTolerance, FeatureList, pSearchPt, pFeatureClosest)

    End Sub

    ' Retrieves the closest feature from a provided layer and adds them to a
    ' provided collection of features.
    Private Sub GetClosestFeatureInLayer(searchDist As Double, ByRef pMap As IMap,
                                         ByRef pSearchPt As ESRI.ArcGIS.Geometry.IPoint,
                                         ByRef pSelected As Collection, ByRef pFeatureClosest As IFeature,
                                         pGeoLayer As IGeoFeatureLayer)

        'Search for features and display them in the map 
        Dim pIdentify As IFeatureIdentifyObj
        Dim pFeature As IFeature

        'Create an envelope to define the search area. The SearchPoint is 
        'specified by a user clicking on the screen, so convert the pixel tolerence 
        'to map units by converting the pixels to the current map extent.
        Dim pSearchTolEnv As IEnvelope = pSearchPt.Envelope
        pSearchTolEnv.Width = searchDist
        pSearchTolEnv.Height = searchDist
        pSearchTolEnv.CenterAt(pSearchPt)

        'Use this envelope to do our spatial query.  Return the results
        'as an enumIdentifyObject. 
        Dim pIdentify2 As IIdentify2 = pGeoLayer
        ' Identify returns Nothing when no feature falls in the envelope, hence the check below.
        Dim pIdentifyArray As IArray = pIdentify2.Identify(pSearchTolEnv, Nothing)

        If Not pIdentifyArray Is Nothing Then
            Dim i As Long
            For i = 0 To pIdentifyArray.Count - 1

                'Now you can get the feature from each enumIdentifyObject one at a time
                'you can cast it to IFeatureIdentifyObj to get the features
                Dim pRowIdentObj As IRowIdentifyObject
                If TypeOf pIdentifyArray.Element(i) Is ESRI.ArcGIS.Carto.IFeatureIdentifyObj Then

                    pIdentify = CType(pIdentifyArray.Element(i), ESRI.ArcGIS.Carto.IFeatureIdentifyObj)

                    pRowIdentObj = CType(pIdentify, ESRI.ArcGIS.Carto.IRowIdentifyObject)
                    pFeature = CType(pRowIdentObj.Row, IFeature)
                    pSelected.Add(pFeature)

                End If

            Next
            ' Rows have already been copied into the collection, so the identify array can be
            ' emptied.
            pIdentifyArray.RemoveAll()
        End If

    End Sub

    ' Retrieves the closest feature from a collection of features.
    Private Sub GetClosestFeatureInCollection(searchDist As Double, searchCollection As Collection,
                                                pPoint As ESRI.ArcGIS.Geometry.IPoint,
                                                 ByRef pFeature As IFeature)
        Dim pFClosestPoint As IFeature = Nothing
        Dim pFClosestLine As IFeature = Nothing
        Dim pFClosestPolygon As IFeature = Nothing

        If searchCollection.Count < 1 Then Exit Sub

        ' -1 means no candidate yet. The first candidate seeds the minimum at its own distance
        ' plus 1 so the test below accepts it. Example: a first point at 3.2 sets the minimum to
        ' 4.2, then 3.2 < 4.2 makes it the closest.
        Dim minPointDist As Double = -1
        Dim minLineDist As Double = -1
        Dim minPolyDist As Double = -1
        Dim minIgnoreDist As Double = -1
        Dim tempDist As Double

        Dim index As Long
        Dim feat As IFeature = Nothing
        Dim featGeo As ESRI.ArcGIS.Geometry.IGeometry

        Dim pProxDistIgnoreGeo As ESRI.ArcGIS.Geometry.IProximityOperator
        ' Distances are measured from the search point. ReturnDistance is 0 when the point lies on
        ' a geometry or inside a polygon.
        pProxDistIgnoreGeo = pPoint

        For index = 1 To searchCollection.Count
            feat = CType(searchCollection.Item(index), IFeature)
            featGeo = feat.Shape

            tempDist = pProxDistIgnoreGeo.ReturnDistance(featGeo)
            ' Strict less-than, so a feature exactly searchDist away goes to the ignored branch.
            If tempDist < searchDist Then
                ' We only want to unsure that the 
                ' we find the closest feature in a valid class.
                Select Case featGeo.GeometryType
                    Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPoint
                        If minPointDist < 0 Then
                            minPointDist = tempDist + 1.0#
                        End If
                        If tempDist < minPointDist Then
                            minPointDist = tempDist
                            pFClosestPoint = feat
                        End If
                    Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolyline
                        If minLineDist < 0 Then
                            minLineDist = tempDist + 1.0#
                        End If
                        If tempDist < minLineDist Then
                            minLineDist = tempDist
                            pFClosestLine = feat
                        End If

                    Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolygon
                        If minPolyDist < 0 Then
                            minPolyDist = tempDist + 1.0#
                        End If
                        If tempDist < minPolyDist Then
                            minPolyDist = tempDist
                            pFClosestPolygon = feat
                        End If
                    Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryMultipoint
                    Case Else
                End Select
            Else
                If minIgnoreDist < 0 Then
                    minIgnoreDist = tempDist + 1.0#
                End If
                If tempDist < minIgnoreDist Then
                    minIgnoreDist = tempDist
                    ' This writes straight to the ByRef output. It holds the nearest feature
                    ' beyond tolerance, and it stays only when no point, line or polygon lay
                    ' within tolerance.
                    pFeature = feat
                End If
            End If
        Next

        ' Geometry type outranks distance here: any point within tolerance wins over a nearer
        ' line, and any line wins over a nearer polygon. Multipoints never win.
        If Not pFClosestPoint Is Nothing Then
            pFeature = pFClosestPoint
        ElseIf Not pFClosestLine Is Nothing Then
            pFeature = pFClosestLine
        ElseIf Not pFClosestPolygon Is Nothing Then
            pFeature = pFClosestPolygon
        Else
            Exit Sub
        End If

    End Sub

#End Region

#Region "Features and feature classes"

    ''' <summary>
    ''' Check if feature class is a cross section line store.
    ''' Does this by testing for XSlength field
    ''' </summary>
    ''' <param name="pFC">Feature class</param>
    ''' <returns>True if feature class is cross section line store</returns>
    ''' <remarks>Tests for 3d as well as Z field</remarks>
    Public Function IsCrossSectionStore(pFC As IFeatureClass) As Boolean

        ' See if can find field in feature class
        'returns -1 if not found, no value if found.
        'Allow for possibility it is in metres but measures values are derived from feet coordinates!
        Try
            ' All checks must pass: polyline, Z-aware, projected in metres, and XSLength, Name and
            ' StatSep fields present. Any exception, such as IsShapefile3D finding no Shape field,
            ' gives False.
            If pFC.ShapeType = esriGeometryType.esriGeometryPolyline Then
                If IsShapefile3D(pFC) Then
                    If IsFeatureClassInMetres(pFC) Then
                        If pFC.FindField(m_FieldXSLength) >= 0 And (pFC.FindField(m_FieldName) >= 0) And (pFC.FindField("StatSep") >= 0) Then
                            Return True
                        End If
                    End If
                End If
            End If
        Catch ex As System.Exception
            'Do nothing
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Test if feature class is 3D or not
    ''' </summary>
    ''' <param name="pFClass">Feature class to test</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsShapefile3D(pFClass As ESRI.ArcGIS.Geodatabase.IFeatureClass) As Boolean
        Dim bShapefile3D As Boolean = False

        'Ensure passed object is a feature class

        If Not (TypeOf pFClass Is ESRI.ArcGIS.Geodatabase.IFeatureClass) Then
            Throw New System.Exception("Invalid feature class")
        End If

        ' Get geometry field and then related properties
        Dim lShapeFld As Integer = pFClass.FindField("Shape")

        If lShapeFld < 0 Then
            Throw New System.Exception("Cannot find Shape field")
        Else
            bShapefile3D = pFClass.Fields.Field(lShapeFld).GeometryDef.HasZ
        End If

        Return bShapefile3D

    End Function

    Public Function CreateNewShapeFile(sFileName As String, sFolder As String, eType As esriGeometryType, b3D As Boolean, _
                                       pSpatRef As ISpatialReference,
                                       Optional pInputFields As IFields2 = Nothing) As IFeatureClass

        Dim pFClass As IFeatureClass = Nothing

        Try
            ' FileInfo.Name drops any directory in sFileName, so the file always goes into
            ' sFolder. Example: "D:\a\pts.shp" with sFolder "E:\out" writes "pts.shp" in E:\out.
            Dim fiName As New System.IO.FileInfo(sFileName)
            sFileName = fiName.Name

            'Open the shapefile workspace
            Dim pWorkspaceFact As IWorkspaceFactory = New ShapefileWorkspaceFactory
            Dim pFeatWorkspace As IFeatureWorkspace = pWorkspaceFact.OpenFromFile(sFolder, 0)

            Dim geometryDef As IGeometryDef
            geometryDef = New GeometryDef
            Dim geometryDefEdit As IGeometryDefEdit = geometryDef
            geometryDefEdit.GeometryType = eType
            geometryDefEdit.HasZ = b3D
            geometryDefEdit.SpatialReference = pSpatRef

            'Add field - preset Shape field
            Dim pField As IField
            pField = New Field
            Dim pFieldScratch As IFieldEdit = pField
            ' The Shape field is always added first and the caller's fields after it. A second
            ' field named Shape in pInputFields would duplicate it.
            pFieldScratch.Name = "Shape"
            pFieldScratch.Type = esriFieldType.esriFieldTypeGeometry
            pFieldScratch.GeometryDef = geometryDef

            'Add preset field - if there is one
            Dim pFields As IFields2
            pFields = New Fields
            Dim pFieldsEdit As IFieldsEdit = pFields
            pFieldsEdit.AddField(pField)

            If Not (pInputFields Is Nothing) Then
                Dim inx As Integer
                For inx = 0 To pInputFields.FieldCount - 1 Step 1
                    Dim pFld As IField = pInputFields.Field(inx)
                    pFieldsEdit.AddField(pFld)
                Next
            End If

            'Delete shapefile if we are going to overwrite it
            If OBSARIA.GIS.FileSystem.FileSystem.FileExists(sFolder, sFileName) Then OBSARIA.GIS.ShapeFile.ShapeFile.DeleteShapefile(sFolder, sFileName)

            'Creates a new shapeFILE - not a feature class!
            CreateNewShapeFile = pFeatWorkspace.CreateFeatureClass(sFileName, pFields, _
                                                    Nothing, Nothing, esriFeatureType.esriFTSimple, _
                                                    "Shape", "")

            Marshal.ReleaseComObject(pFields)

        Catch ex As System.Exception
            ' Only the inner error's message is carried into the new exception.
            Throw New Exception("OBSARIA.GIS.Features.CreateNewShapeFile(): Error " & ex.Message)
        End Try

    End Function

    Public Function CreateFeatureClass(outFeatureClass As String, eType As esriGeometryType, b3D As Boolean, _
                                       pSpatRef As ISpatialReference,
                                       Optional pInputFields As IFields2 = Nothing) As IFeatureClass

        'could be a shapefile or featureclass path name, check blank path
        If String.IsNullOrEmpty(outFeatureClass) Then Throw New System.Exception("Null or empty feature class name")
        ' TypeOf is False for Nothing, so a missing spatial reference throws here.
        If Not (TypeOf (pSpatRef) Is ESRI.ArcGIS.Geometry.ISpatialReference) Then Throw New System.Exception("Invalid or null spatial reference")


        ' Get feature class if it exists and delete it
        '    Again to convert from pathname to geodatabase path name need more code
        '    from Arcobjects developmt site
        Dim pFClass As IFeatureClass = Nothing, pWorkspaceFact As IWorkspaceFactory, pFeatWorkspace As IFeatureWorkspace
        ' Only shapefile outputs are deleted first. For a file geodatabase path an existing class
        ' of the same name is left in place.
        If OBSARIA.GIS.ArcMap.ArcMap.IsPathAFileGeodatabase(outFeatureClass) Then
            pWorkspaceFact = New FileGDBWorkspaceFactory
        Else
            pWorkspaceFact = New ShapefileWorkspaceFactory
            ' The existence test uses the full path, so a shapefile path should include its .shp
            ' extension.
            If OBSARIA.GIS.FileSystem.FileSystem.FileExists(outFeatureClass) Then
                OBSARIA.GIS.ShapeFile.ShapeFile.DeleteShapefile(outFeatureClass)
            End If
        End If

        ' Opened outside the Try, so workspace errors propagate with their own message rather than
        ' the generic one below.
        pFeatWorkspace = pWorkspaceFact.OpenFromFile(GetWorkspacePath(outFeatureClass), 0)

        Try

            Dim geometryDef As IGeometryDef
            geometryDef = New GeometryDef
            Dim geometryDefEdit As IGeometryDefEdit = geometryDef
            geometryDefEdit.GeometryType = eType
            geometryDefEdit.HasZ = b3D
            geometryDefEdit.SpatialReference = pSpatRef

            'Add field - preset Shape field
            Dim pField As IField
            pField = New Field
            Dim pFieldScratch As IFieldEdit = pField
            pFieldScratch.Name = "Shape"
            pFieldScratch.Type = esriFieldType.esriFieldTypeGeometry
            pFieldScratch.GeometryDef = geometryDef

            'Add preset field - if there is one
            Dim pFields As IFields2
            pFields = New Fields
            Dim pFieldsEdit As IFieldsEdit = pFields
            pFieldsEdit.AddField(pField)

            If Not (pInputFields Is Nothing) Then
                Dim inx As Integer
                For inx = 0 To pInputFields.FieldCount - 1 Step 1
                    Dim pFld As IField = pInputFields.Field(inx)
                    pFieldsEdit.AddField(pFld)
                Next
            End If

            'Create the feature class on disk
            pFClass = pFeatWorkspace.CreateFeatureClass(System.IO.Path.GetFileNameWithoutExtension(outFeatureClass), pFields, _
                                                    Nothing, Nothing, esriFeatureType.esriFTSimple, _
                                                    "Shape", "")


            Marshal.ReleaseComObject(pFields)

        Catch ex As System.Exception
            ' The inner exception is not attached; the inputs are recorded in Data instead.
            Dim exout As New Exception("Error creating new feature class")
            exout.Data.Add("outFeatureClass", outFeatureClass)
            exout.Data.Add("eType", eType.ToString)
            exout.Data.Add("b3D", b3D.ToString)
            Throw exout
        End Try

        Return pFClass
    End Function


    ''' <summary>
    ''' Selects or highlights a given feature in a feature layer.
    ''' You must already have the object ID as this method increases the
    ''' speed compared to cycling through the features in a FeatureClass.
    ''' Calling this method will cause the SelectionChanged event
    ''' to be fired which you can use to refresh the UI for the user.
    ''' </summary>
    ''' <param name="pGeoLayer">Feature layer containing features</param>
    ''' <param name="nOID">ID of feature to find</param>
    ''' <remarks></remarks>
    Public Sub SelectFeature(pGeoLayer As IGeoFeatureLayer, nOID As Long)

        ' The layer stays selectable after the call.
        pGeoLayer.Selectable = True

        Dim pQf As IQueryFilter
        Dim pFeatureSel As IFeatureSelection

        ' New Filter for selecting features
        pQf = New QueryFilterClass

        ' filter to return only the feature with right OID
        pQf.WhereClause = """" & pGeoLayer.FeatureClass.OIDFieldName _
                        & """ = " & CStr(nOID)
        pFeatureSel = pGeoLayer
        ' New replaces the current selection, and True stops after the first match.
        pFeatureSel.SelectFeatures(pQf, esriSelectionResultEnum.esriSelectionResultNew, True)

    End Sub

    ''' <summary>
    ''' Calculate distance between points
    ''' </summary>
    ''' <param name="pA">Point A</param>
    ''' <param name="pB">Point B</param>
    ''' <returns>Horizontal distance between 2 points pA and pB</returns>
    ''' <remarks>
    '''    https://en.wikipedia.org/wiki/Distance
    ''' </remarks>
    Public Function GetHorizDistance(pA As IPoint, pB As IPoint)

        ' Z is ignored. Example: (0, 0) to (3, 4) gives 5.
        Return Math.Sqrt((pA.X - pB.X) ^ 2 + (pA.Y - pB.Y) ^ 2)

    End Function

    ''' <summary>
    ''' Returns 3D distance between 2 points
    ''' </summary>
    ''' <param name="pA">Point A</param>
    ''' <param name="pB">Point B</param>
    ''' <returns>3D distance between 2 points pA and pB</returns>
    ''' <remarks></remarks>
    Public Function Get3DDistance(pA As IPoint, pB As IPoint)

        ' A point without Z values has Z = NaN, which makes the result NaN.
        Return Math.Sqrt((pA.X - pB.X) ^ 2 + (pA.Y - pB.Y) ^ 2 + (pA.Z - pB.Z) ^ 2)

    End Function

    ''' <summary>
    ''' Searches iteratively through all polylines in a feature class to
    ''' find the longest one and returns that polyline.  The longest polyline
    ''' is deleted from the feature class so the process can be re-run to
    ''' give the nth longest polyline.
    ''' </summary>
    ''' <param name="pFClass">Feature class containing polylines</param>
    ''' <returns>Longest polyline in the feature class</returns>
    ''' <remarks></remarks>
    Public Function GetLongestLine(ByVal pFClass As IFeatureClass) As IPolyline

        Dim dTempLength As Double = 0
        Dim dMaxLength As Double = 0

        GetLongestLine = Nothing

        Dim pClone As IClone
        Dim pFeatCursor As IFeatureCursor
        Dim pFeature As IFeature
        Dim pPolyline As IPolyline = Nothing
        Dim lSaveIndex As Integer = 0

        ' With a recycling cursor the shape object is reused on each NextFeature, so the longest
        ' line is kept as a clone, not by reference.
        pFeatCursor = pFClass.Search(Nothing, True)
        pFeature = pFeatCursor.NextFeature
        While Not pFeature Is Nothing
            pPolyline = CType(pFeature.Shape, IPolyline)
            dTempLength = pPolyline.Length
            'Check whether the current polyline is longer than the longest from previous
            'iterations through the list
            If dTempLength > dMaxLength Then
                dMaxLength = dTempLength
                pClone = CType(pPolyline, IClone)
                GetLongestLine = CType(pClone.Clone, IPolyline)
                lSaveIndex = pFeature.OID
            End If
            pFeature = pFeatCursor.NextFeature
        End While

        'Remove the longest polyline from the feature class so that next
        'time this procedure is called, it finds the second longest polyline.
        If Not GetLongestLine Is Nothing Then pFClass.GetFeature(lSaveIndex).Delete()

    End Function

    ''' <summary>
    ''' Searches iteratively through all polylines in a feature class to
    ''' find the closest one to a point and returns that polyline.  The
    ''' closest polyline is deleted from the feature class.
    ''' </summary>
    ''' <param name="pFClass">Feature class containing polylines</param>
    ''' <returns>The polylines in the feature class closest to the point and 
    '''  Nothing if no polylines in the feature class are close enough to the point</returns>
    ''' <remarks></remarks>
    Public Function GetClosestLine(ByVal pPoint As IPoint, ByVal pFClass As IFeatureClass) As IPolyline

        Dim dDistToFirstPoint As Double = 0
        Dim dDistToSecondPoint As Double = 0
        Dim dDistToLine As Double = 0
        ' Positive infinity makes the first line always become the candidate.
        Dim dMinDist As Double = Double.PositiveInfinity

        GetClosestLine = Nothing

        Dim pClone As IClone
        Dim pFeatCursor As IFeatureCursor
        Dim pFeature As IFeature
        Dim pPolyline As IPolyline = Nothing
        Dim lSaveIndex As Integer

        pFeatCursor = pFClass.Search(Nothing, True)
        pFeature = pFeatCursor.NextFeature
        While Not pFeature Is Nothing
            pPolyline = CType(pFeature.Shape, IPolyline)
            ' Only the two end points are measured, not the nearest point on the line's body.
            dDistToFirstPoint = GetHorizDistance(pPoint, pPolyline.FromPoint)
            dDistToSecondPoint = GetHorizDistance(pPoint, pPolyline.ToPoint)
            '*** I want to return if the house is to the left
            '*** or right of the polyline so reverse orientation if necessary
            If (dDistToSecondPoint < dDistToFirstPoint) Then
                ' This reverses only the recycled in-memory shape; nothing is stored. The clone
                ' below therefore starts at the end nearest the point.
                pPolyline.ReverseOrientation()
                dDistToLine = dDistToSecondPoint
            Else
                dDistToLine = dDistToFirstPoint
            End If
            If (dDistToLine < dMinDist) Then
                dMinDist = dDistToLine
                pClone = CType(pPolyline, IClone)
                GetClosestLine = CType(pClone.Clone, IPolyline)
                lSaveIndex = pFeature.OID
            End If
            pFeature = pFeatCursor.NextFeature
        End While

        ' If closes between house and polyline is more than 60 metres then we've
        ' not found the polyline that corresponds to the house.
        If dMinDist > 60 Then
            Return Nothing
        End If

        ' The closest feature is deleted only after the 60-unit test above, so a line too far
        ' away stays in the class.
        pFClass.GetFeature(lSaveIndex).Delete()

    End Function

    ''' <summary>
    ''' Given a polyline this method finds a smiliar polygon
    ''' </summary>
    ''' <param name="pPolyline">Starting polyline to compare to polygon</param>
    ''' <returns>New polygon tested to find a similar polgyon.</returns>
    ''' <remarks>You can test your new polygon aginst the your stored polygons in a feature class
    '''   with the IsPointIn method below. </remarks>
    Public Function PolylineToPolygon(ByRef pPolyline As IPolyline) As IGeometryCollection

        'Polyline and polygon copied but paths and rings are still polylines - need path for polygon
        Dim pPointColl As IPointCollection = pPolyline
        PolylineToPolygon = New Polygon
        Dim pComClone As IClone = pPolyline
        ' Cloned so the input polyline is untouched. Each path's segments are copied into a Ring.
        Dim pGeoColl As IGeometryCollection = CType(pComClone.Clone, IGeometryCollection)
        For lIndex As Long = 0 To (pGeoColl.GeometryCount - 1)
            Dim pPathClass As ISegmentCollection = New Ring
            pPathClass.AddSegmentCollection(CType(pGeoColl.Geometry(CType(lIndex, Integer)), ISegmentCollection))
            PolylineToPolygon.AddGeometry(pPathClass)
        Next lIndex
        Dim pPolygon As IPolygon = PolylineToPolygon

        'Complete paths to polygon - paths are polylines not segment collections.
        'Polyline and polygons copied in clone
        pPolygon.SimplifyPreserveFromTo()

        Return PolylineToPolygon

    End Function

    ''' <summary>
    ''' Tests is a point is inside a polygon
    ''' </summary>
    ''' <param name="pPolygon">Input polygon</param>
    ''' <param name="pPoint">Input point tested to be within polygon</param>
    ''' <returns>True if point is within teh polygon</returns>
    ''' <remarks>At leaast one side of the polygon crosses the point at the poltgon's ends</remarks>
    Public Function IsPointIn(pPolygon As IPolygon, pPoint As IPoint) As Boolean

        'Answers if point is within the polygon
        'Boundary is a polyline that cuts through
        'the polygon. If the polyline has weird shape
        'then neighboring points from 2 polgyons can
        'be detected as being within the polyline
        Dim pRon As IRelationalOperator = pPolygon
        ' Contains is False for a point lying exactly on the boundary.
        Return pRon.Contains(pPoint)

    End Function

    ''' <summary>
    ''' Orients the line in the target feature to be in the
    ''' same direction as the line in the template feature.
    ''' This is done by comparing the locations of the
    ''' "from" and "to" points in the target and template
    ''' features.
    ''' </summary>
    ''' <param name="targetfile">File containing the profile to
    ''' be correctly oriented relative to the template file.</param>
    ''' <param name="templatefile">File containing a profile with
    ''' the correct orientation relative to the target file</param>
    ''' <remarks></remarks>
    Public Sub OrientLine(ByVal targetfile As System.IO.FileInfo, _
                            ByVal templatefile As System.IO.FileInfo)

        'Get feature class "from" and "to" points from both target and template features

        Dim pFeatureClass As ESRI.ArcGIS.Geodatabase.IFeatureClass
        Dim pFeature As ESRI.ArcGIS.Geodatabase.IFeature
        Dim pFeatureCursor As ESRI.ArcGIS.Geodatabase.IFeatureCursor


        ' Only the first feature of each file is read, so each file should hold one polyline.
        pFeatureClass = GetFeatureClass(targetfile.FullName)
        pFeatureCursor = pFeatureClass.Search(Nothing, True)
        pFeature = pFeatureCursor.NextFeature
        Dim pTargetPolyline As ESRI.ArcGIS.Geometry.IPolyline = _
                                pFeature.ShapeCopy
        Dim pTargetFromPoint As ESRI.ArcGIS.Geometry.IPoint = pTargetPolyline.FromPoint

        Dim pFeatureClassTemplate As ESRI.ArcGIS.Geodatabase.IFeatureClass
        Dim pFeatureTemplate As ESRI.ArcGIS.Geodatabase.IFeature
        Dim pFeatureCursorTemplate As ESRI.ArcGIS.Geodatabase.IFeatureCursor

        pFeatureClassTemplate = GetFeatureClass(templatefile.FullName)
        pFeatureCursorTemplate = pFeatureClassTemplate.Search(Nothing, True)
        pFeatureTemplate = pFeatureCursorTemplate.NextFeature
        Dim pTemplatePolyline As ESRI.ArcGIS.Geometry.IPolyline = _
                                pFeatureTemplate.ShapeCopy
        Dim pTemplateFromPoint As ESRI.ArcGIS.Geometry.IPoint = pTemplatePolyline.FromPoint
        Dim pTemplateToPoint As ESRI.ArcGIS.Geometry.IPoint = pTemplatePolyline.ToPoint

        'Measure distance from target "from" point to template features "from" and "to" points.

        Dim dDistToFrom As Double = GetHorizDistance(pTargetFromPoint, pTemplateFromPoint)
        ' Only the target's from point is compared. Example: 2 from the template's to point and 50
        ' from its from point means the target is reversed.
        Dim dDistToTo As Double = GetHorizDistance(pTargetFromPoint, pTemplateToPoint)


        'Reverse cross section orientation if 
        '   -The "from" point of the target line is closer to the "to" point
        '    of the template line than it is to the "from" point of the template line

        If dDistToTo < dDistToFrom Then
            pTargetPolyline.ReverseOrientation()
            pFeature.Shape = pTargetPolyline
            ' The change is written back only when the line was reversed.
            pFeature.Store()
        End If

        Marshal.ReleaseComObject(pFeatureCursor)
        Marshal.ReleaseComObject(pFeatureCursorTemplate)


    End Sub

    Public Sub ReverseOrientation(ByVal targetfile As System.IO.FileInfo)

        Dim pFeatureClass As ESRI.ArcGIS.Geodatabase.IFeatureClass
        Dim pFeature As ESRI.ArcGIS.Geodatabase.IFeature
        Dim pFeatureCursor As ESRI.ArcGIS.Geodatabase.IFeatureCursor

        pFeatureClass = GetFeatureClass(targetfile.FullName)
        pFeatureCursor = pFeatureClass.Search(Nothing, True)
        pFeature = pFeatureCursor.NextFeature
        Dim pTargetPolyline As ESRI.ArcGIS.Geometry.IPolyline = _
                                pFeature.ShapeCopy
        ' Reverses the first feature unconditionally.
        pTargetPolyline.ReverseOrientation()
        pFeature.Shape = pTargetPolyline
        pFeature.Store()

    End Sub

    Public Function ExtendLineByLength(pLine As ILine, eEnd As OBSARIA.GIS.ArcMap.ArcMap.EndEnum, fLength As Double) As ILine

        ' Zero or negative lengths throw, with the value kept in Data.
        If (fLength <= 0) Then
            Dim Msg As New System.Exception("Invalid cross section extension distance")
            Msg.Data.Add("Extension distance", fLength)
            Throw Msg
        End If

        'Extend home side of bank by percentage of side of bank width
        '   Tested and working as at 2013-05-01
        Dim pNewPoint As IPoint = New ESRI.ArcGIS.Geometry.Point

        If (eEnd = OBSARIA.GIS.ArcMap.ArcMap.EndEnum.eFrom) Then
            ' Angle is the direction from From to To in radians. Subtracting moves beyond From and
            ' adding moves beyond To. Example: (0, 0)–(10, 0) extended by 5 gives From (-5, 0) or
            ' To (15, 0).
            pNewPoint.X = pLine.FromPoint.X - Math.Cos(pLine.Angle) * fLength
            pNewPoint.Y = pLine.FromPoint.Y - Math.Sin(pLine.Angle) * fLength
            pLine.FromPoint = pNewPoint
        Else
            pNewPoint.X = pLine.ToPoint.X + Math.Cos(pLine.Angle) * fLength
            pNewPoint.Y = pLine.ToPoint.Y + Math.Sin(pLine.Angle) * fLength
            pLine.ToPoint = pNewPoint
        End If

        Marshal.ReleaseComObject(pNewPoint)
        pNewPoint = Nothing

        ' The input line is changed in place and also returned.
        Return pLine

    End Function

    ''' <summary>
    ''' Converts a polygon into a polyline by converting each polygon ring
    '''   in the polygonto a polyline included as a part of the new polyline.
    ''' </summary>
    ''' <param name="pPolygon">Input polygon</param>
    ''' <returns>Polyline of old polygon rings</returns>
    ''' <remarks>See also the polyline to polygon method which reverses
    '''   this method.</remarks>
    Public Function PolygonToPolyline(ByRef pPolygon As IPolygon) As IGeometryCollection

        'Input polygon convert to output polyline
        Dim pInputPolyline As IGeometryCollection
        PolygonToPolyline = New Polyline
        Dim pComClone As IClone = pPolygon
        ' Cloned so the input polygon is untouched. Each ring becomes one path of the new
        ' polyline.
        pInputPolyline = CType(pComClone.Clone, IGeometryCollection)
        For lIndex As Long = 0 To (pInputPolyline.GeometryCount - 1)
            Dim pPathClass As ISegmentCollection = New ESRI.ArcGIS.Geometry.Path
            pPathClass.AddSegmentCollection(CType(pInputPolyline.Geometry(CType(lIndex, Integer)), ISegmentCollection))
            PolygonToPolyline.AddGeometry(pPathClass)
        Next lIndex
        Dim pOutputPolyline As IPolyline = PolygonToPolyline

    End Function


    ''' <summary>
    ''' Get the first geometry from the first polygon
    '''    This can be adjusted to loop thorugh all the polygons
    ''' </summary>
    ''' <param name="pLayer">Input layer with possible polygon geometries</param>
    ''' <returns>The geometry of the first feature in the layer</returns>
    ''' <remarks></remarks>
    Public Function GetFirstGeometry(pLayer As IFeatureLayer) As IGeometry

        GetFirstGeometry = Nothing
        ' A layer that is not a feature layer gives Nothing.
        If TypeOf (pLayer) Is IFeatureLayer Then
            GetFirstGeometry = GetFirstGeometry(pLayer.FeatureClass)
        End If

    End Function

    ''' <summary>
    ''' Get the first geometry from the first polygon
    ''' </summary>
    ''' <param name="pFeatureClass">Feature class containing geometries</param>
    ''' <returns>First geometry of first feature in feature class</returns>
    ''' <remarks></remarks>
    Public Function GetFirstGeometry(pFeatureClass As IFeatureClass) As IGeometry

        'Get the geometry of teh first feature in the first class for testing input house polygon!
        Dim pFeaturePoly As IFeatureCursor = pFeatureClass.Search(Nothing, True)
        Dim pFeature As IFeature = pFeaturePoly.NextFeature

        ' An empty feature class gives Nothing.
        If pFeature Is Nothing Then Return Nothing

        Return pFeature.Shape

    End Function

    ''' <summary>
    ''' Adds the input geometry to the input feature class
    ''' </summary>
    ''' <param name="pGeometry">Geometry to add</param>
    ''' <param name="pFeatureClass">Feature class to add it to</param>
    ''' <returns>Feature </returns>
    ''' <remarks></remarks>
    Public Function AddGeometry(pGeometry As IGeometry, pFeatureClass As IFeatureClass) As IFeature

        Dim pFeature As IFeature
        ' Each call stores one row at once, with no buffering.
        pFeature = pFeatureClass.CreateFeature

        pFeature.Shape() = pGeometry
        pFeature.Store()

        Return pFeature

    End Function

    ''' <summary>
    ''' Gets the length of the first polyline in a feature class.
    ''' Presently limited to return length of the first polyline!
    ''' </summary>
    ''' <param name="pFeatureClass">Feature class containing a polyline feature </param>
    ''' <returns>Length of polyline feature</returns>
    ''' <remarks></remarks>
    Public Function GetPolylineLength(pFeatureClass As IFeatureClass) As Double

        'If the input feature class contains a polyline feature return its length
        GetPolylineLength = 0
        If TypeOf (pFeatureClass) Is IFeatureClass Then
            Dim pFeatureCursor As IFeatureCursor = pFeatureClass.Search(Nothing, False)
            If TypeOf (pFeatureCursor) Is IFeatureCursor Then
                Dim pFeature As IFeature = pFeatureCursor.NextFeature()
                If pFeature Is Nothing Then Return 0
                Dim pPolyLine As IPolyline = pFeature.Shape
                If TypeOf pPolyLine Is IPolyline Then
                    GetPolylineLength = pPolyLine.Length
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Gets the length of the first polyline in a feature class.
    ''' Presently limited to return length of the first polyline!
    ''' </summary>
    ''' <param name="sPolylinePath">Path to feature class conatiing a polyline </param>
    ''' <returns>Length of polyline feature</returns>
    ''' <remarks></remarks>
    Public Function GetPolylineLength(sPolylinePath As String) As Double

        'If the input feature class contains a polyline feature return its length
        Dim pFeatureWorkspace As IFeatureWorkspace = GetFeatureWorkspaceFromPath(sPolylinePath)
        If TypeOf (pFeatureWorkspace) Is IFeatureWorkspace Then
            ' The class is opened by file name without extension. If no class is opened the
            ' function returns 0.
            Dim pFeatureClass As IFeatureClass = pFeatureWorkspace.OpenFeatureClass(System.IO.Path.GetFileNameWithoutExtension(sPolylinePath))
            If TypeOf pFeatureClass Is IFeatureClass Then
                Return GetPolylineLength(pFeatureClass)
            End If
        End If

    End Function

    ''' <summary>
    ''' Converts a line featureclass to a points featureclass
    ''' where points are a uniform distance apart except the first one
    ''' </summary>
    ''' <param name="sLineFeatureClass">Path to some feature class containing a polyline</param>
    ''' <param name="sIntervalPoints">Path to output featureclass containing points at interval uniform
    ''' distances from start to finish of the input polyline</param>
    ''' <param name="fStepDistance">Uniform distance between consecutive any points 
    ''' (por points 2 to 2nd last point)</param>
    ''' <returns>Number of point features in output feature class</returns>
    ''' <remarks></remarks>
    Public Function LineToPointsAtInterval(ByVal sLineFeatureClass As String, ByVal sIntervalPoints As String, fStepDistance As Double) As Integer

        ' Nothing converts to 0 for an Integer result, so a zero or negative step returns 0 and
        ' creates no output.
        If (fStepDistance <= 0) Then Return Nothing

        Dim fTmpInterval As Double = 0, lIndexSeq As Integer = 0

        Const s_SeqFieldName = "Seq"
        Dim lSeqField As Integer

        Dim lNumPoints As Integer = 0


        Dim pFeatureClassPolyline As IFeatureClass = Nothing
        Dim pFeatureClassPointsInterval As IFeatureClass = Nothing 'sICSPColl in shapefile and pFeatureClassICSPColl in geodatabase

        'Cursors
        Dim pCursor As IFeatureCursor
        Dim pFeature As IFeature
        Dim pFeatureBuffer As IFeatureBuffer

        'Open line feature class for reading and set to first feature
        Dim pPolyline As IPolyline = Nothing
        pFeatureClassPolyline = GetFeatureClass(sLineFeatureClass)
        If (TypeOf (pFeatureClassPolyline) Is IFeatureClass) Then
            'Get spatial reference of feature class
            Dim pSpatReference As ISpatialReference
            pSpatReference = GetSpatialReference(pFeatureClassPolyline)
            If (TypeOf pSpatReference Is ISpatialReference) Then
                ' Create or assign interval points feature class for appending
                pFeatureClassPointsInterval = CreateNewShapeFile(System.IO.Path.GetFileName(sIntervalPoints), System.IO.Path.GetDirectoryName(sIntervalPoints), esriGeometryType.esriGeometryPoint, True, pSpatReference)
            End If

            'Read first polyline - assume only 1
            Dim pFetureCursorPolyline As IFeatureCursor = pFeatureClassPolyline.Search(Nothing, True)
            If (TypeOf (pFetureCursorPolyline) Is IFeatureCursor) Then
                ' Only the first feature is read, and it must be a polyline for pCurve to be set.
                Dim pFeaturePolyline As IFeature = pFetureCursorPolyline.NextFeature
                If (TypeOf (pFeaturePolyline) Is IFeature AndAlso TypeOf (pFeaturePolyline.Shape) Is IPolyline) Then
                    pPolyline = pFeaturePolyline.Shape
                End If
            End If
        End If

        ' If we don't have a ICSP feature class and a polyline then Return
        If (Not TypeOf (pFeatureClassPointsInterval) Is IFeatureClass) OrElse pPolyline Is Nothing Then Return 0

        'Add sequence field for points
        lSeqField = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(pFeatureClassPointsInterval, s_SeqFieldName, esriFieldType.esriFieldTypeInteger, 0)
        ' AddField returns the new field's index. Index 0 is the FID field, so any value of 0 or
        ' less counts as failure.
        If (lSeqField <= 0) Then Return 0

        'Create and keep open for efficiency insert cursor
        Dim pCurve As ICurve = pPolyline
        pFeatureBuffer = pFeatureClassPointsInterval.CreateFeatureBuffer
        lIndexSeq = 1
        ' One buffered insert cursor serves every point. Rows may not reach the file until Flush
        ' below.
        pCursor = pFeatureClassPointsInterval.Insert(True)
        pFeature = pFeatureBuffer
        Dim pTmpPoint As IPoint
        Dim pZAware As IZAware
        pTmpPoint = pCurve.FromPoint()
        pZAware = pTmpPoint
        pZAware.ZAware = True
        ' The output is created Z-aware (True above), so every point needs a Z. It is forced to 0,
        ' not taken from the line.
        pTmpPoint.Z = 0
        pFeature.Shape = CType(pTmpPoint, IGeometry)
        ' Each point gets the next Seq. Example: length 25 and step 10 give points at 0 (Seq 1),
        ' 10 (Seq 2), 20 (Seq 3) and the end at 25 (Seq 4).
        pFeature.Value(lSeqField) = CType(lIndexSeq, Object)
        pCursor.InsertFeature(pFeatureBuffer)
        lIndexSeq += 1
        fTmpInterval = fStepDistance
        Dim pPoint As IPoint = New ESRI.ArcGIS.Geometry.Point
        ' Strict less-than keeps the end point from being written twice. Example: length 20 and
        ' step 10 give 0, 10 and the end at 20, not a second point at 20.
        Do While fTmpInterval < pCurve.Length
            ' False means fTmpInterval is a distance along the curve in map units, not a ratio.
            ' pPoint is refilled in place each pass.
            pCurve.QueryPoint(esriSegmentExtension.esriNoExtension, fTmpInterval, False, pPoint)
            If TypeOf (pPoint) Is IPoint Then
                Dim pPointZAware As IZAware = pPoint
                pPointZAware.ZAware = True
                pPoint.Z = 0
                pFeature.Shape = CType(pPoint, IGeometry)
                pFeature.Value(lSeqField) = CType(lIndexSeq, Object)
                pCursor.InsertFeature(pFeatureBuffer)
                lIndexSeq += 1
            End If
            fTmpInterval += fStepDistance
        Loop
        pTmpPoint = pCurve.ToPoint()
        pZAware = pTmpPoint
        pZAware.ZAware = True
        pTmpPoint.Z = 0
        If (fStepDistance = 0) Then lIndexSeq = lIndexSeq + 1
        pFeature.Shape = CType(pTmpPoint, IGeometry)
        pFeature.Value(lSeqField) = CType(lIndexSeq, Object)
        pCursor.InsertFeature(pFeatureBuffer)

        pCursor.Flush()

        ' The count is read back from the class rather than tallied while inserting.
        lNumPoints = pFeatureClassPointsInterval.FeatureCount(Nothing)


        Marshal.ReleaseComObject(pCursor) : pCursor = Nothing
        Marshal.ReleaseComObject(pFeatureBuffer) : pFeatureBuffer = Nothing

        Marshal.ReleaseComObject(pFeatureClassPointsInterval)
        pFeatureClassPointsInterval = Nothing


        Return lNumPoints

    End Function

    ''' <summary>
    ''' Converts a line feature class to a feature class containing
    ''' 2 points, the from and to points of the input line respectively.
    ''' </summary>
    ''' <param name="sLineFeatureClass">Path to some feature class containing a polyline</param>
    ''' <param name="sEndPoints">Path to output featureclass containing 2 points</param>
    ''' <returns>Number of point features in output (2)</returns>
    ''' <remarks>Overwrites file if it exists 
    '''    Returns 0 if operation fails or does not return poisitive one on success</remarks>
    Public Function LineToEndPoints(ByVal sLineFeatureClass As String, ByVal sEndPoints As String) As Integer

        LineToEndPoints = 0

        Dim lIndexSeq As Integer = 0

        Const s_SeqFieldName = "Seq"
        Dim lSeqField As Integer

        Dim lNumPoints As Integer = 0


        Dim pFeatureClassPolyline As IFeatureClass = Nothing
        Dim pFeatureClassPoints As IFeatureClass = Nothing 'sICSPColl in shapefile and pFeatureClassICSPColl in geodatabase

        'Cursors
        Dim pCursor As IFeatureCursor
        Dim pFeature As IFeature
        Dim pFeatureBuffer As IFeatureBuffer

        'Open line feature class for reading and set to first feature
        Dim pPolyline As IPolyline = Nothing
        pFeatureClassPolyline = GetFeatureClass(sLineFeatureClass)
        If (TypeOf (pFeatureClassPolyline) Is IFeatureClass) Then
            'Get spatial reference of feature class
            Dim pSpatReference As ISpatialReference
            pSpatReference = GetSpatialReference(pFeatureClassPolyline)
            If (TypeOf pSpatReference Is ISpatialReference) Then
                ' Create or assign end points feature class for appending
                pFeatureClassPoints = CreateNewShapeFile(System.IO.Path.GetFileName(sEndPoints), System.IO.Path.GetDirectoryName(sEndPoints), esriGeometryType.esriGeometryPoint, True, pSpatReference)
            End If

            'Read first polyline - assume only 1
            Dim pFetureCursorPolyline As IFeatureCursor = pFeatureClassPolyline.Search(Nothing, True)
            If (TypeOf (pFetureCursorPolyline) Is IFeatureCursor) Then
                Dim pFeaturePolyline As IFeature = pFetureCursorPolyline.NextFeature
                If (TypeOf (pFeaturePolyline) Is IFeature AndAlso TypeOf (pFeaturePolyline.Shape) Is IPolyline) Then
                    pPolyline = pFeaturePolyline.Shape
                End If
            End If
        End If

        ' If we don't have a ICSP feature class and a polyline then Return
        If (Not TypeOf (pFeatureClassPoints) Is IFeatureClass) OrElse pPolyline Is Nothing Then Return 0

        'Add sequence field for points
        lSeqField = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(pFeatureClassPoints, s_SeqFieldName, esriFieldType.esriFieldTypeInteger, 0)
        If (lSeqField <= 0) Then Return 0

        'Create and keep open for efficiency insert cursor
        Dim pCurve As ICurve = pPolyline
        pFeatureBuffer = pFeatureClassPoints.CreateFeatureBuffer
        lIndexSeq = 1
        pCursor = pFeatureClassPoints.Insert(True)
        pFeature = pFeatureBuffer
        Dim pTmpPoint As IPoint
        Dim pZAware As IZAware
        pTmpPoint = pCurve.FromPoint()
        pZAware = pTmpPoint
        pZAware.ZAware = True
        pTmpPoint.Z = 0
        pFeature.Shape = CType(pTmpPoint, IGeometry)
        pFeature.Value(lSeqField) = CType(lIndexSeq, Object)
        pCursor.InsertFeature(pFeatureBuffer)


        pTmpPoint = pCurve.ToPoint()
        pZAware = pTmpPoint
        pZAware.ZAware = True
        pTmpPoint.Z = 0
        pFeature.Shape = CType(pTmpPoint, IGeometry)
        ' The end point gets Seq 2 and the start point Seq 1, so a successful call returns 2.
        pFeature.Value(lSeqField) = CType(lIndexSeq + 1, Object)
        pCursor.InsertFeature(pFeatureBuffer)

        pCursor.Flush()

        lNumPoints = pFeatureClassPoints.FeatureCount(Nothing)


        Marshal.ReleaseComObject(pCursor) : pCursor = Nothing
        Marshal.ReleaseComObject(pFeatureBuffer) : pFeatureBuffer = Nothing

        Marshal.ReleaseComObject(pFeatureClassPoints)
        pFeatureClassPoints = Nothing


        Return lNumPoints

    End Function

    ''' <summary>
    ''' Gets a reference to a feature class. Will only work for 
    ''' shapefiles and geodatabases
    ''' </summary>
    ''' <param name="sSource">Path to feature class</param>
    ''' <returns>A reference to a feature class interface, returns Nothing
    ''' if no feature class whose source was passed.</returns>
    ''' <remarks></remarks>
    Public Function GetFeatureClass(sSource As String) As IFeatureClass

        GetFeatureClass = Nothing

        'Must pass an 'address' I mean a feature class name!
        If String.IsNullOrEmpty(sSource) Then
            Throw New System.Exception("Null or empty feature class name passed")
        End If

        'Get workspace name and then class name
        Dim pWorkspaceFact As IWorkspaceFactory
        Dim sWorkspace As String = GetWorkspacePath(sSource)
        '  IsWorkspace method is not pointing at the file or geodatabase directory!
        If OBSARIA.GIS.ArcMap.ArcMap.IsPathAFileGeodatabase(sSource) Then
            pWorkspaceFact = New FileGDBWorkspaceFactory
        Else
            pWorkspaceFact = New ShapefileWorkspaceFactory
        End If

        If Not (TypeOf pWorkspaceFact Is IWorkspaceFactory) Then
            Dim Msg As New System.Exception("Empty workspace factory.")
            Msg.Data.Add("Source", sSource)
            Throw Msg
        End If

        ' A path whose workspace does not exist returns Nothing instead of throwing.
        If Not pWorkspaceFact.IsWorkspace(sWorkspace) Then Return Nothing


        'The problem is that the path is not "being a workspace" since
        '   it is a feature workspace!
        Dim pWorkspace As IWorkspace = pWorkspaceFact.OpenFromFile(sWorkspace, 0)

        If Not (TypeOf pWorkspace Is IWorkspace) Then
            Dim Msg As New System.Exception("Error opening workspace.")
            Msg.Data.Add("Source", sSource)
            Throw Msg
        End If

        If Not (TypeOf pWorkspace Is IFeatureWorkspace) Then
            Dim Msg As New System.Exception("The workspace is not a feature workspace.")
            Msg.Data.Add("Source", sSource)
            Throw Msg
        End If

        Dim pFeatureWorkspace As IFeatureWorkspace = CType(pWorkspace, IFeatureWorkspace)
        ' The last path element is passed unchanged: "lines.shp" for a shapefile, "Lines" for a
        ' class inside a .gdb.
        GetFeatureClass = pFeatureWorkspace.OpenFeatureClass(System.IO.Path.GetFileName(sSource))


    End Function

    ''' <summary>
    ''' Gets a workspace path from a string that
    ''' could be at that folder or a feature class path or
    ''' feature class filename.
    ''' </summary>
    ''' <param name="sPath">Path to genuine workspace or something 
    ''' that could be a genuine workspace path</param>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Function GetWorkspacePath(sPath As String) As String

        GetWorkspacePath = String.Empty
        If Not String.IsNullOrEmpty(sPath) Then
            ' ".gdb" marks a file geodatabase, and everything up to and including it is the
            ' workspace. Example: "D:\w\a.gdb\Lines" gives "D:\w\a.gdb", and "D:\w\x.shp" gives
            ' "D:\w". The match is case-sensitive.
            Dim n As Integer = sPath.LastIndexOf(".gdb")
            If (n > 0) Then
                GetWorkspacePath = sPath.Substring(0, n + 4)
            Else
                ' A plain folder path yields its parent folder, so callers pass a file or class
                ' path, not the workspace folder.
                GetWorkspacePath = System.IO.Path.GetDirectoryName(sPath)
            End If
        End If

    End Function

#End Region

End Module

End Namespace
