' Wraps ArcObjects raster work behind helpers that take paths or objects. They check that a raster
' exists, open its workspace, dataset, layer or IRaster, save, copy and delete rasters, and read
' cell size, extent, units and statistics. Others convert rasters to polygons or lines and run
' reclass, shrink and map algebra. Path-based calls follow one chain: GetRasterWorkspace picks a
' file geodatabase or folder factory, GetRasterDataset opens the dataset there, GetRasterLayer
' wraps it in a layer, and GetRaster or GetCellSize read from that layer. The module keeps no
' state of its own, but the map algebra overloads and GetSafeCopy write into
' WorkspaceManager.WorkspacePath, and SetupRasterAnalysisWorkspace replaces the default analysis
' environment for operators created after it. Most failures are rethrown with the offending paths
' or names added to the exception's Data.
Imports System.IO
Imports ESRI.ArcGIS
Imports ESRI.ArcGIS.ArcCatalog
Imports ESRI.ArcGIS.ArcCatalogUI
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Analyst3D
Imports ESRI.ArcGIS.GeoAnalyst
Imports ESRI.ArcGIS.SpatialAnalyst
Imports ESRI.ArcGIS.System
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Catalog
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic
Imports System.Math

Namespace Raster

    ''' <summary>
    ''' Holds no fields, so every helper works only from its arguments and the external workspace
    ''' path; workspaces, datasets and layers are opened afresh on each call rather than cached.
    ''' </summary>
    Public Module Raster

        ''' <summary>
        ''' Determine whether a raster dataset exists within a directory or workspace
        ''' </summary>
        ''' <param name="sFolder">The path to a directory or workspace</param>
        ''' <param name="sFile">
        ''' The name of the raster dataset or file, which must be addressable by a
        ''' workspace. 
        ''' </param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function RasterExists(ByVal sFolder As String, ByVal sFile As String) As Boolean
            ' Example: a folder ending in rasters and sFile dem.tif combine to rasters\dem.tif,
            ' which the single-path overload then splits again into a workspace and the search
            ' name dem.tif.
            Dim sFullPath As String

            ' Stitch together the directory and file name
            sFullPath = System.IO.Path.Combine(sFolder, sFile)
            RasterExists = RasterExists(sFullPath)

        End Function

        ''' <summary>
        ''' Determine whether a raster dataset exists
        ''' </summary>
        ''' <param name="sFullPath">
        ''' The full path to a raster dataset or the workspace containing the raster dataset
        ''' </param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function RasterExists(ByVal sFullPath As String) As Boolean

            ' Opens the workspace that holds the path, enumerates its raster dataset names and
            ' compares each with the last path element. It returns True on the first match and
            ' False once the enumeration ends. The name is compared with its extension, so dem.tif
            ' matches a listed dem.tif but not a listed dem.
            Dim pEnumDSname As IEnumDatasetName = Nothing
            Dim pWS As IWorkspace = Nothing
            Dim pDSname As IDatasetName = Nothing
            Dim sDSFullPath As String = String.Empty
            Dim sSearchName As String = String.Empty

            ' Check the input argument
            If String.IsNullOrEmpty(sFullPath) = True Then
                Throw New ArgumentNullException("sFullPath", _
                            "Feature class path is null or empty")
            End If

            ' Create a workspace object
            Try
                ' Workspace resolution is delegated to Features.GetRasterWorkspaceFromPath; any
                ' failure there is wrapped so the caller sees, in Data, the path that could not be
                ' opened.
                pWS = OBSARIA.GIS.Features.Features.GetRasterWorkspaceFromPath(sFullPath)
            Catch ex As Exception
                Dim newEx As New Exception("Unable to open raster workspace from path", ex)
                newEx.Data.Add("sFullPath", sFullPath)
                Throw newEx
            End Try

            ' Get list of datasets in the workspace
            Try
                pEnumDSname = pWS.DatasetNames(esriDatasetType.esriDTRasterDataset)
                pDSname = pEnumDSname.Next

                ' The search name is the last element of the full path, such as a GRID folder name
                ' or a file name with its extension.
                sDSFullPath = sFullPath

                ' Make a search string
                sSearchName = System.IO.Path.GetFileName(sDSFullPath)

                ' Loop over the workspace raster datasets
                Do While Not pDSname Is Nothing

                    ' ToLower on both sides makes the match case-insensitive, so DEM.TIF and
                    ' dem.tif count as the same dataset.
                    If pDSname.Name.ToLower = sSearchName.ToLower Then
                        RasterExists = True
                        Exit Function
                    End If

                    ' Get the next raster dataset
                    pDSname = pEnumDSname.Next
                Loop

            Catch ex As Exception
                Dim newEx As New Exception("Error looping over datasets in raster workspace", ex)
                newEx.Data.Add("sFullPath", sFullPath)
                ' The enumerator's current name is added to Data only when the failure happened
                ' while a dataset name was in hand.
                If TypeOf (pDSname) Is IDatasetName Then
                    newEx.Data.Add("Dataset Name", pDSname.ToString)
                End If

                Throw newEx
            End Try


            ' Reached only when the enumeration ran out without a match.
            RasterExists = False

        End Function

        ''' <summary>
        ''' Answers the same question as RasterExists but asks the workspace directly through
        ''' IWorkspace2.NameExists instead of walking the dataset names itself.
        ''' </summary>
        Public Function Exists(ByVal sFullPath As String) As Boolean
            Dim ws As IWorkspace = Nothing
            Dim ws2 As IWorkspace2 = Nothing

            Try
                ws = OBSARIA.GIS.Features.Features.GetRasterWorkspaceFromPath(sFullPath)

            Catch ex As Exception
                Dim newEx As New Exception("Unable to open raster workspace from path", ex)
                newEx.Data.Add("sFullPath", sFullPath)
                Throw newEx

            End Try

            ws2 = ws
            ' As in RasterExists, the lookup here uses the name with its extension. The
            ' workspace must implement IWorkspace2, or the assignment above fails with a cast
            ' error.
            Exists = ws2.NameExists(esriDatasetType.esriDTRasterDataset, _
                                    System.IO.Path.GetFileName(sFullPath))

        End Function

        ''' <summary>
        ''' Determine whether a raster dataset exists
        ''' </summary>
        ''' <param name="fiFullPath">
        ''' The full path to a raster dataset
        ''' </param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function RasterExists(ByVal fiFullPath As System.IO.FileInfo) As Boolean

            ' Delegates to the string overload with the FileInfo's FullName, which is always an
            ' absolute path.
            RasterExists = RasterExists(fiFullPath.FullName)

        End Function

        ''' <summary>
        ''' Reclassifies raster dataset values. In this version no classifications are
        ''' supported; only NoData cells are remapped to zero.
        ''' </summary>
        ''' <param name="pInput">IGeoDataset raster data set object</param>
        ''' <returns>IGeoDataset raster dataset object</returns>
        ''' <remarks>TESTED</remarks>
        Public Function ReClassify(ByVal pInput As ESRI.ArcGIS.Geodatabase.IGeoDataset) As ESRI.ArcGIS.Geodatabase.IGeoDataset

            ' Runs a reclass whose remap has no value ranges, only a NoData rule, so every NoData
            ' cell becomes 0. The final True argument of ReclassByRemap keeps values missing from
            ' the remap, so all other cells keep their values. Example: cells 12.5, NoData, 13.0
            ' come back as 12.5, 0, 13.0.
            Dim pReclassOp As IReclassOp
            Dim pRemap As IRemap
            Dim pNumRemap As INumberRemap
            ' Verify that the input is a raster dataset
            If TypeOf pInput Is IGeoDataset = False Then
                Throw New ArgumentException("Invalid geo dataset object", "pInput")
            End If

            ' Instantiate a reclass operator
            pReclassOp = New ESRI.ArcGIS.GeoAnalyst.RasterReclassOp

            ' Instantiate a remap object
            pNumRemap = New ESRI.ArcGIS.GeoAnalyst.NumberRemap
            ' The NumberRemap is used through its IRemap face only to set NoDataTo; no ranges are
            ' added through INumberRemap.
            pRemap = pNumRemap

            ' Replace NoData with 0
            pRemap.NoDataTo = 0

            Try
                ' Reclassify
                ReClassify = pReclassOp.ReclassByRemap(pInput, pRemap, True)

            Catch ex As Exception
                ' The operator error is wrapped, so the caller gets a fixed message with the
                ' ArcObjects exception as InnerException.
                Throw New Exception("Error reclassifying raster", ex)
            End Try


        End Function

        ''' <summary>
        ''' Get the elevation of a DEM or DSM at a point location
        ''' </summary>
        ''' <param name="pRLayer">An IRasterLayer containing elevations</param>
        ''' <param name="pPoint">An IPoint in the same coordinate system as the raster</param>
        ''' <returns></returns>
        ''' <remarks>TESTED</remarks>
        Public Function GetElevationAtPoint(ByVal pRLayer As IRasterLayer, ByVal pPoint As IPoint) As Double

            ' Runs the layer's IIdentify at the point and reads the first identify result; the
            ' cell value is taken from the IRasterIdentifyObj Name text and converted with CDbl.
            ' The result stays 0 when nothing is returned, when the first element is not a raster
            ' identify object, or when the Name text is not numeric, so 0 cannot be told apart
            ' from a real elevation of 0.
            Dim pId As IIdentify
            Dim pArray As IArray
            Dim pRasterId As IRasterIdentifyObj = Nothing

            ' Check parameters
            If TypeOf pRLayer Is IRasterLayer = False Then
                Throw New ArgumentException("Invalid or null raster layer argument", "pRLayer")
            ElseIf TypeOf pPoint Is IPoint = False Then
                Throw New ArgumentException("Invalid or null point argument", "pPoint")
            End If

            ' Initialize
            GetElevationAtPoint = 0

            ' Query the elevation
            pId = pRLayer
            ' A Nothing result fails the TypeOf IArray check below and leaves the default 0.
            pArray = pId.Identify(pPoint)

            ' Process result if we have one
            If TypeOf pArray Is IArray Then

                If TypeOf pArray.Element(0) Is IRasterIdentifyObj Then

                    pRasterId = pArray.Element(0)

                    ' IsNumeric screens out non-numeric Name text, for which the default 0 is
                    ' kept. Example: Name 245.7 yields 245.7.
                    If IsNumeric(pRasterId.Name) Then
                        GetElevationAtPoint = CDbl(pRasterId.Name.ToString)

                    End If
                End If

            End If

            ' Release COM objects
            If Not pRasterId Is Nothing Then ReleaseComObject(pRasterId)
            ' The identify array and its element are released because this call created them. pId
            ' is the same object as the caller's layer, so it is only set to Nothing and never
            ' released.
            If Not pArray Is Nothing Then ReleaseComObject(pArray)

            ' Set objects to nothing
            ' Released earlier in the function
            pId = Nothing
            pArray = Nothing
            pRasterId = Nothing

            Exit Function

        End Function

        ''' <summary>
        ''' This sub-function creates a browse dialog to selection a raster file
        ''' It has been tested successfully with a number of different raster types,
        ''' incuding GRIDs
        ''' </summary>
        ''' <param name="sTitle">Dialog title</param>
        ''' <param name="sFolder">Optionally accepts the path to the input or output raster, defaults to Nothing</param>
        ''' <param name="sName">Optionally accepts the name of the input or output raster, defaults to Nothing</param>
        ''' <returns>The full path to the selected or desired file</returns>
        Public Function BrowseOpenRaster(ByVal sTitle As String, _
                                   Optional ByRef sFolder As String = Nothing, _
                                   Optional ByRef sName As String = Nothing) As String

            ' Shows a modal catalog dialog limited to raster datasets and returns the chosen
            ' dataset's full catalog path, or an empty string when the dialog is cancelled. The
            ' ByRef arguments report the selection back: sName receives the dataset name and
            ' sFolder the parent directory of that full path.
            Dim oGxDialog As IGxDialog
            Dim oGxFilter As IGxObjectFilter
            Dim oGxFilterCol As IGxObjectFilterCollection
            Dim pEnum As IEnumGxObject
            Dim pGxObject As IGxObject

            ' Initialize objects
            oGxDialog = New ESRI.ArcGIS.CatalogUI.GxDialog
            oGxFilter = New ESRI.ArcGIS.Catalog.GxFilterRasterDatasets
            oGxFilterCol = Nothing
            pEnum = Nothing
            pGxObject = Nothing

            ' Reset the arguments to empty strings when they hold a value
            If TypeOf sFolder Is String Then sFolder = ""
            ' Like sFolder on the line before, sName is cleared before the dialog opens, so a
            ' cancel leaves it empty rather than holding the caller's earlier value; a Nothing
            ' argument fails the TypeOf String test and stays Nothing.
            If TypeOf sName Is String Then sName = ""

            ' Set up the filters for the different types of rasters
            oGxFilterCol = oGxDialog

            ' Draw rasters only
            oGxFilterCol.AddFilter(oGxFilter, True)

            ' RememberLocation reopens the dialog where the user last browsed, and with single
            ' selection pEnum.Next below yields the one chosen object.
            oGxDialog.RememberLocation = True
            oGxDialog.AllowMultiSelect = False
            oGxDialog.Title = sTitle

            Try
                If oGxDialog.DoModalOpen(0, pEnum) = True Then
                    ' Example: a chosen object with FullName ...\data\dem.tif sets sName to
                    ' dem.tif and sFolder to ...\data; for a raster inside a file geodatabase,
                    ' sFolder becomes the .gdb folder.
                    pGxObject = pEnum.Next

                    ' Store the path to the raster btw., while we're here
                    Dim fiFile As FileInfo = New FileInfo(pGxObject.FullName)

                    ' Send back the file name
                    sName = pGxObject.Name

                    ' Update the repository folder
                    sFolder = fiFile.Directory.FullName
                    Return pGxObject.FullName
                End If

            Catch ex As Exception
                ' The caller's arguments are attached to the original exception before it is
                ' rethrown.
                ex.Data.Add("Title", sTitle)
                ex.Data.Add("Folder", sFolder)
                ex.Data.Add("Name", sName)
                Throw ex

            End Try

            ' Reached when the dialog is dismissed without a selection.
            Return String.Empty

        End Function

        ''' <summary>
        ''' Creates a browse dialog to choose the location and name of an output raster
        ''' </summary>
        ''' <param name="sTitle">Dialog title</param>
        ''' <returns>The full path to the desired file, or an empty string when cancelled</returns>
        Public Function BrowseSaveRaster(ByVal sTitle As String) As String

            ' Shows a modal save dialog filtered to raster datasets and returns the destination
            ' location joined with the name the user typed; nothing is created on disk here.
            Dim oGxDialog As IGxDialog = New ESRI.ArcGIS.CatalogUI.GxDialog
            Dim oGxFilterCol As IGxObjectFilterCollection = oGxDialog

            ' Offer rasters only
            oGxFilterCol.AddFilter(New ESRI.ArcGIS.Catalog.GxFilterRasterDatasets, True)

            oGxDialog.RememberLocation = True
            oGxDialog.Title = sTitle

            Try
                If oGxDialog.DoModalSave(0) = True Then
                    ' FinalLocation is the catalog location the user navigated to, so for a file
                    ' geodatabase the result is a path inside the .gdb; the typed name is used as
                    ' is, with no extension added.
                    Return System.IO.Path.Combine(oGxDialog.FinalLocation.FullName, oGxDialog.Name)
                End If

            Catch ex As Exception
                ex.Data.Add("Title", sTitle)
                Throw ex

            End Try

            Return String.Empty

        End Function

        ''' <summary>
        ''' Chooses the factory by path: paths that ArcMap.IsPathAFileGeodatabase accepts open with
        ''' FileGDBWorkspaceFactory, all others with RasterWorkspaceFactory. The path is first
        ''' reduced by Features.GetWorkspacePath and the result is opened with OpenFromFile, so
        ''' callers can pass either a workspace or a dataset path inside it.
        ''' </summary>
        Public Function GetRasterWorkspace(ByVal sPath As String) As IWorkspace
            If String.IsNullOrEmpty(sPath) Then
                Throw New ArgumentNullException("sRasterPath", _
                    "Invalid or empty raster or raster workspace path")
            End If

            Dim pWsFact As IWorkspaceFactory2 = Nothing
            Dim pWs As IWorkspace = Nothing
            Dim sRasterWorkspace As String = Nothing

            Try

                If String.IsNullOrEmpty(sPath) = False Then

                    If OBSARIA.GIS.ArcMap.ArcMap.IsPathAFileGeodatabase(sPath) Then
                        pWsFact = New FileGDBWorkspaceFactory

                    Else
                        pWsFact = New RasterWorkspaceFactory

                    End If

                    If TypeOf (pWsFact) Is IWorkspaceFactory2 Then

                        sRasterWorkspace = OBSARIA.GIS.Features.Features.GetWorkspacePath(sPath)

                        ' The second OpenFromFile argument is the parent window handle; 0 means
                        ' none.
                        pWs = pWsFact.OpenFromFile(sRasterWorkspace, 0)

                    End If

                End If

            Catch ex As Exception
                ' Failures keep their original exception, with the input path added to Data.
                ex.Data.Add("sPath", sPath)
                Throw ex

            End Try

            Return pWs

        End Function

        ''' <summary>
        ''' Open a raster dataset from the workspace path and dataset name
        ''' </summary>
        ''' <param name="sWorkspace">The path to the raster workspace</param>
        ''' <param name="sDataset">The name of the raster dataset</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function OpenRasterDataset(ByVal sWorkspace As String, ByVal sDataset As String) As IGeoDataset

            ' Recombines the workspace and dataset name into one path and goes through
            ' GetRasterDataset, so the workspace kind is chosen by the path rules of
            ' GetRasterWorkspace.
            Return GetRasterDataset(System.IO.Path.Combine(sWorkspace, sDataset))

        End Function

        ''' <summary>
        ''' Opens the dataset named by the last path element from the workspace that
        ''' GetRasterWorkspace resolves for the path. Returns Nothing when the workspace implements
        ''' neither raster workspace interface checked below.
        ''' </summary>
        Public Function GetRasterDataset(ByVal sRasterPath As String) As IRasterDataset
            If String.IsNullOrEmpty(sRasterPath) Then

                Throw New ArgumentNullException("sRasterPath", _
                    "Invalid or empty raster path")
            End If

            Dim pRD As IRasterDataset = Nothing
            Dim pWs As IWorkspace

            Try
                If String.IsNullOrEmpty(sRasterPath) = False Then

                    pWs = GetRasterWorkspace(sRasterPath)

                    ' File geodatabase workspaces report esriLocalDatabaseWorkspace and open
                    ' rasters through IRasterWorkspaceEx; folder workspaces use IRasterWorkspace.
                    If pWs.Type = esriWorkspaceType.esriLocalDatabaseWorkspace Then

                        If TypeOf pWs Is IRasterWorkspaceEx Then

                            Dim pRWsEx As IRasterWorkspaceEx = pWs
                            ' Example: ...\proj.gdb\dem opens the dataset dem in the proj.gdb
                            ' workspace.
                            pRD = pRWsEx.OpenRasterDataset(System.IO.Path.GetFileName(sRasterPath))

                        End If
                    Else
                        If TypeOf pWs Is IRasterWorkspace Then

                            Dim pRWs As IRasterWorkspace = pWs
                            Try
                                ' In a folder workspace an open failure is absorbed and pRD stays
                                ' Nothing, so a missing raster yields Nothing; GetRasterLayer and
                                ' DeleteRaster test for Nothing instead of catching.
                                pRD = pRWs.OpenRasterDataset(System.IO.Path.GetFileName(sRasterPath))

                            Catch ex As Exception

                            End Try


                        End If

                    End If

                End If

            Catch ex As Exception
                ' Errors from resolving the workspace, or from the geodatabase branch, reach the
                ' caller with the path in Data.
                ex.Data.Add("Raster Path", sRasterPath)
                Throw ex

            End Try

            Return pRD

        End Function

        ''' <summary>
        ''' Opens the dataset through GetRasterDataset and wraps it in a new RasterLayer via the
        ''' dataset overload. When the dataset cannot be opened, the TypeOf test skips layer
        ''' creation and Nothing is returned.
        ''' </summary>
        Public Function GetRasterLayer(ByVal sRasterPath As String) As IRasterLayer
            If String.IsNullOrEmpty(sRasterPath) Then
                Throw New ArgumentNullException("sRasterPath", _
                    "Invalid or null raster path")
            End If

            Dim pRDUsed As IRasterDataset
            Dim pLayer As IRasterLayer = Nothing

            Try
                pRDUsed = GetRasterDataset(sRasterPath)

                If TypeOf pRDUsed Is IRasterDataset Then
                    pLayer = GetRasterLayer(pRDUsed)
                End If

                If Not pRDUsed Is Nothing Then

                    ' The dataset's runtime wrapper is released once the layer has been built from
                    ' it, since this method created it and does not hand it back.
                    ReleaseComObject(pRDUsed)
                    pRDUsed = Nothing

                End If

            Catch ex As Exception
                ex.Data.Add("Raster Path", sRasterPath)
                Throw ex

            End Try

            Return pLayer

        End Function

        ''' <summary>
        ''' Creates a new RasterLayer bound to the given dataset; the TypeOf guard rejects Nothing
        ''' with an ArgumentException.
        ''' </summary>
        Public Function GetRasterLayer(ByVal pRasterDataset As IRasterDataset) As IRasterLayer
            ' Check arguments
            If TypeOf pRasterDataset Is IRasterDataset = False Then
                Throw New ArgumentException("Invalid or null raster dataset argument", _
                                                        "pRasterDataset")
            End If

            Dim pLayer As IRasterLayer = Nothing

            Try
                ' Find raster types and handle accordingly
                If TypeOf pRasterDataset Is IRasterDataset Then

                    pLayer = New RasterLayer
                    pLayer.CreateFromDataset(pRasterDataset)

                End If

            Catch ex As Exception
                ' CompleteName identifies the dataset in the error Data.
                ex.Data.Add("Raster dataset name", pRasterDataset.CompleteName)
                Throw ex

            End Try

            Return pLayer

        End Function

        ''' <summary>
        ''' Returns the IRaster of a layer opened from the path, or Nothing when GetRasterLayer
        ''' could not open the dataset.
        ''' </summary>
        Public Function GetRaster(ByVal sRasterPath As String) As IRaster

            Dim pRaster As IRaster = Nothing

            Dim pRLayer As IRasterLayer = GetRasterLayer(sRasterPath)

            If TypeOf pRLayer Is IRasterLayer Then
                pRaster = pRLayer.Raster

            End If

            Return pRaster

        End Function

        ''' <summary>
        ''' Validates both parts, then returns the dataset opened from their combination through its
        ''' IDataset face, which supports operations such as Delete.
        ''' </summary>
        Public Function GetRaster(ByVal sPath As String, ByVal sName As String) As IDataset


            ' Check arguments
            If String.IsNullOrEmpty(sPath) _
                Then Throw New ArgumentNullException("sPath", _
                    "Invalid or empty raster workspace path")

            If String.IsNullOrEmpty(sName) _
                Then Throw New ArgumentNullException("sName", _
                    "Invalid or null raster name")

            Return GetRasterDataset(System.IO.Path.Combine(sPath, sName))

        End Function

        ''' <summary>
        ''' Writes the raster into the workspace of sFolder under sFilename, with the output format
        ''' taken from the name's extension. Steps run in this order: check the arguments, look for
        ''' an existing raster of the same name, choose the format, delete or refuse an existing
        ''' dataset, then SaveAs.
        ''' </summary>
        Public Sub SaveRaster(ByVal pRaster As IRasterBandCollection, _
                              ByVal sFolder As String, ByVal sFilename As String, _
                              Optional ByVal bReplace As Boolean = False)

            Dim bExists As Boolean = False
            Dim sExt As String
            Dim sType As String
            Dim pDSName As IDatasetName
            Dim pWs As IWorkspace
            Dim pDS As IDataset

            ' Basic argument checks
            If TypeOf pRaster Is IRasterBandCollection = False Then

                Throw New ArgumentException("Invalid raster band collection", "pRaster")

            End If

            ' The folder must already exist; no directory is created here, unlike
            ' SetupRasterAnalysisWorkspace.
            If Directory.Exists(sFolder) = False Then
                Throw New ArgumentOutOfRangeException("sFolder", sFolder, _
                            "Intended raster output workspace does not exist")
            End If

            If String.IsNullOrEmpty(sFilename) Then
                Throw New ArgumentNullException("sFileName", "Null or empty raster name")
            End If

            Try
                ' The full output path is passed so that GetRasterWorkspace resolves the workspace
                ' that will hold it; the dataset itself need not exist yet.
                pWs = GetRasterWorkspace(System.IO.Path.Combine(sFolder, sFilename))

                Dim pEnumDS As IEnumDatasetName
                pEnumDS = pWs.DatasetNames(esriDatasetType.esriDTRasterDataset)

                pDSName = pEnumDS.Next

                Do While TypeOf pDSName Is IDatasetName

                    ' Case-insensitive comparison against the name as given, extension included,
                    ' so an existing Out.TIF blocks out.tif.
                    If pDSName.Name.ToLower = sFilename.ToLower Then
                        bExists = True
                        Exit Do
                    End If

                    pDSName = pEnumDS.Next
                Loop

            Catch ex As Exception
                Dim newEx As New Exception("Error opening raster workspace and looping over existing dataset names", ex)
                newEx.Data.Add("Raster Band", pRaster.GetType.ToString)
                newEx.Data.Add("Folder", sFolder)
                newEx.Data.Add("FileName", sFilename)
                newEx.Data.Add("Replace", bReplace.ToString)
                Throw newEx
            End Try

            sExt = System.IO.Path.GetExtension(sFilename)

            If String.IsNullOrEmpty(sExt) Then
                ' Example: dem gives GRID, dem.tif gives TIFF and dem.img gives IMAGINE Image. The
                ' Select below compares case-sensitively, so any other suffix, including .TIF in
                ' capitals, throws before anything is deleted.
                sType = "GRID"

            Else

                Select Case sExt

                    Case ".tif"
                        sType = "TIFF"

                    Case ".img"
                        sType = "IMAGINE Image"

                    Case Else
                        Throw New Exception("Raster.SaveRaster(): Invalid raster format extension (" & _
                                        sExt & ")")

                End Select

            End If

            ' With bReplace the existing dataset is deleted after the format is chosen and before
            ' the new raster is written. Without bReplace an existing name is an error.
            If bExists Then
                ' bExists is set only after a matching name was read, so pDSName then holds a
                ' dataset name; the existing dataset is reopened by its path and deleted.
                If bReplace AndAlso TypeOf pDSName Is IDatasetName Then
                    pDS = GetRasterDataset(System.IO.Path.Combine(sFolder, sFilename))

                    Try
                        pDS.Delete()

                    Catch ex As Exception
                        ex.Data.Add("Folder", sFolder)
                        ex.Data.Add("FileName", sFilename)
                        Throw ex

                    End Try

                Else
                    ' Without bReplace the call fails and the existing raster is left untouched.
                    Dim ex As New Exception("Cannot save raster because a raster already exists with the same name.")
                    ex.Data.Add("Raster Band", pRaster.GetType.ToString)
                    ex.Data.Add("Folder", sFolder)
                    ex.Data.Add("File Name", sFilename)
                    ex.Data.Add("Replace", bReplace.ToString)
                    Throw ex
                End If

            End If

            Try
                Dim pOutRasterBands As IRasterBandCollection
                ' SaveAs writes into pWs with the format string chosen above; the returned band
                ' collection of the new dataset is released because nothing is returned to the
                ' caller.
                pOutRasterBands = pRaster.SaveAs(sFilename, pWs, sType)
                If Not pOutRasterBands Is Nothing Then
                    ReleaseComObject(pOutRasterBands)
                    pOutRasterBands = Nothing
                End If

            Catch ex As Exception
                ex.Data.Add("File Name", sFilename)
                ex.Data.Add("Workspace", pWs.PathName)
                ex.Data.Add("Raster Type", sType)
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Deletes the dataset opened from the file's full path. When GetRasterDataset returns
        ''' Nothing, as for a folder raster it cannot open, nothing happens and no error is raised.
        ''' </summary>
        Public Sub DeleteRaster(ByVal RasterFile As FileInfo)

            ' Check if the location file argument is empty
            If TypeOf (RasterFile) Is FileInfo = False Then
                Throw New ArgumentNullException("Raster File", "Raster file argument is null")

            End If

            Try
                Dim pDS As IDataset = Nothing
                pDS = GetRasterDataset(RasterFile.FullName)

                If Not pDS Is Nothing Then
                    pDS.Delete()

                End If


            Catch ex As Exception
                ex.Data.Add("Raster File", RasterFile.FullName)
                Throw ex

            End Try

        End Sub

        ''' <summary>
        ''' Deletes each raster that GetRastersInDirectory lists, with one geoprocessing Delete per
        ''' path, in enumeration order.
        ''' </summary>
        Public Sub DeleteRastersInDirectory(ByVal directory As String)

            ' Check arguments
            If String.IsNullOrEmpty(directory) Then
                Throw New ArgumentNullException("Raster File", "Raster file argument is null")
            ElseIf IO.Directory.Exists(directory) = False Then
                Throw New ArgumentOutOfRangeException("Directory", directory, _
                    "The argument directory does not exist")

            End If

            ' Loop over raster files in the directory and delete each one
            Dim raster As String = Nothing
            ' raster is declared outside the loop so that the catch can report which path was
            ' being deleted; rasters deleted before a failure stay deleted.
            Try
                For Each raster In GetRastersInDirectory(directory)
                    OBSARIA.GIS.GP.DataManagement.Delete(raster)
                Next

            Catch ex As Exception
                ex.Data.Add("Directory", directory)
                If Not String.IsNullOrEmpty(raster) Then
                    ex.Data.Add("Raster", raster)
                End If

                Throw ex

            End Try

        End Sub

        ''' <summary>
        ''' Opens the directory as a raster workspace and lists the full path of each raster band
        ''' dataset name it enumerates, skipping names whose extension is .png. The extension test
        ''' is case-sensitive, so .PNG names are kept; an empty directory yields an empty list.
        ''' </summary>
        Public Function GetRastersInDirectory(ByVal directory As String) As List(Of String)

            ' Check arguments
            If String.IsNullOrEmpty(directory) Then
                Throw New ArgumentNullException("Raster File", "Raster file argument is null")
            ElseIf IO.Directory.Exists(directory) = False Then
                Throw New ArgumentOutOfRangeException("Directory", directory, _
                    "The argument directory does not exist")

            End If

            ' Open the current workspace
            Dim enumDS As IEnumDatasetName = Nothing
            Dim ws As IWorkspace = Nothing
            Dim dsName As IDatasetName = Nothing
            Dim listRasters As New List(Of String)
            Dim workspaceFactory As IWorkspaceFactory2 = New RasterWorkspaceFactory

            ' Open the workspace factory
            ws = workspaceFactory.OpenFromFile(directory, 0)

            enumDS = ws.DatasetNames(esriDatasetType.esriDTRasterBand)
            dsName = enumDS.Next
            Do While TypeOf (dsName) Is IDatasetName
                Dim rasterName As String = dsName.Name
                ' The folder part comes from the dataset name's own workspace name. Example:
                ' hillshade.png is skipped, while dem.tif becomes that workspace path joined with
                ' dem.tif.
                Dim rasterPath As String = dsName.WorkspaceName.PathName
                Dim fullPath As String = System.IO.Path.Combine(rasterPath, rasterName)
                Dim extension As String = System.IO.Path.GetExtension(rasterName)

                ' Skip png files
                If extension <> ".png" Then
                    listRasters.Add(fullPath)

                End If

                dsName = enumDS.Next
            Loop

            Return listRasters

        End Function

        ''' <summary>
        ''' Derives the cell size as extent height divided by the row count. Example: an extent 500
        ''' units tall over 250 rows gives 2.0.
        ''' </summary>
        Public Function GetCellSize(ByVal pRaster As IRaster) As Double

            Dim pRasterProps As IRasterProps
            Dim dCellSize As Double

            If TypeOf pRaster Is IRaster = False Then
                Throw New ArgumentNullException("pRaster", "Argument raster is null")

            End If

            Dim dHeightExtent As Double
            Dim nHeight As Integer

            ' We can assume dCellSizeX and dCellSizeY are squares; as we enforce squares
            ' when loading DEMs into the display
            pRasterProps = pRaster

            nHeight = pRasterProps.Height
            dHeightExtent = pRasterProps.Extent.Height

            ' The division runs before the checks. With Double arithmetic a zero row count gives
            ' infinity or NaN instead of raising, and the nHeight test below then rejects it.
            dCellSize = dHeightExtent / nHeight

            If nHeight <= 0 Then
                Throw New ArgumentOutOfRangeException("Height", nHeight, _
                            "Invalid raster height.")
            ElseIf dHeightExtent <= 0.0 Then
                Throw New ArgumentOutOfRangeException("Height Extent", dHeightExtent, _
                            "Invalid Height Extent")
            ElseIf dCellSize <= 0.0 Then
                ' With both inputs positive the quotient is positive, so this branch is a final
                ' guard; its exception carries all three values in Data.
                Dim newEx As New Exception("Invalid DEM raster resolution.")
                newEx.Data.Add("Cell Size", dCellSize)
                newEx.Data.Add("Height", nHeight)
                newEx.Data.Add("Height Extent", dHeightExtent)
                Throw newEx
            End If

            Return dCellSize

        End Function

        ''' <summary>
        ''' Opens the raster as a layer through GetRasterLayer and measures the layer's IRaster with
        ''' the overload above.
        ''' </summary>
        Public Function GetCellSize(ByVal inRaster As String) As Double

            If String.IsNullOrEmpty(inRaster) Then
                Throw New ArgumentNullException("inRaster",
                                                "Null or invalid argument raster")
            End If

            Dim pRLayer As IRasterLayer = GetRasterLayer(inRaster)

            Return GetCellSize(pRLayer.Raster)

        End Function

        ''' <summary>
        ''' Builds a path, in the workspace implied by sInputPath, whose name no raster band dataset
        ''' there already uses. The base name comes from sRootName, else from the input path, else
        ''' the fixed text GCD. From the second attempt on a counter is appended, so dem, dem1, dem2
        ''' and so on are tried. In a folder workspace the extension for eType is added; in a file
        ''' geodatabase any extension is removed.
        ''' </summary>
        Public Function GetNewSafeNameRaster(ByVal sInputPath As String, _
                                    ByVal eType As RasterTypes, _
                                    Optional ByVal sRootName As String = "", _
                                    Optional ByVal nMax As Byte = 0) As String
            If String.IsNullOrEmpty(sInputPath) Then
                Throw New ArgumentNullException("InputPath", "Null or empty input path. Expecting raster or workspace path.")
            End If

            If nMax < 0 Then
                Throw New ArgumentOutOfRangeException("Max", nMax, _
                                "Invalid max length. Must be greater than or equal to zero.")
            End If

            Dim bIsFileGDB As Boolean = OBSARIA.GIS.ArcMap.ArcMap.IsPathAFileGeodatabase(sInputPath)

            Dim pEnumDS As IEnumDatasetName
            Dim pDSName As IDatasetName
            Dim pWs As IWorkspace
            Dim nCounter As Integer
            Dim bExists As Boolean
            Dim iDot As Integer
            Dim iPos As Integer = sInputPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
            Dim sExt As String = Nothing
            Dim sCleanName As String
            Dim sExtension As String
            Dim sWsPath As String
            Dim sSafeName As String
            Dim pWsFact As IWorkspaceFactory2

            If bIsFileGDB Then
                pWsFact = New FileGDBWorkspaceFactory

                ' For a file geodatabase the workspace is the path up to and including .gdb, and
                ' the base name is the last path element. Example: ...\proj.gdb\dem gives
                ' workspace ...\proj.gdb and name dem; passing the .gdb itself gives name
                ' proj.gdb, whose extension is stripped later.
                iDot = sInputPath.IndexOf(".gdb")
                sWsPath = sInputPath.Substring(0, iDot + 4)

                sExtension = sInputPath.Substring(iPos + 1)

            Else
                pWsFact = New RasterWorkspaceFactory

                ' For folders an existing directory is itself the workspace, otherwise its parent
                ' is. Example: ...\out\dem.tif gives workspace ...\out and base name dem; an
                ' existing ...\out gives workspace ...\out and base name out.
                Dim diArg As New IO.DirectoryInfo(sInputPath)

                If diArg.Exists Then
                    sWsPath = sInputPath
                Else
                    sWsPath = System.IO.Path.GetDirectoryName(sInputPath)
                End If

                If String.IsNullOrEmpty(sRootName) Then
                    sExtension = System.IO.Path.GetFileNameWithoutExtension(sInputPath)

                Else
                    ' A given root name replaces any name taken from the path.
                    sExtension = String.Empty

                End If

            End If

            ' Important for catching Apostrophies
            sSafeName = ""

            If TypeOf (pWsFact) Is IWorkspaceFactory2 = False Then
                Dim nEx As New Exception("Invalid workspace factory")
                nEx.Data.Add("sInputPath", sInputPath)
                nEx.Data.Add("sRootName", sRootName)
                nEx.Data.Add("nMax", nMax)
                nEx.Data.Add("Workspace Path", sWsPath)

                Throw nEx

            End If

            ' The workspace is opened once and reused for every attempt in the loop.
            pWs = pWsFact.OpenFromFile(sWsPath, 0)

            If TypeOf (pWs) Is IWorkspace = False Then
                Dim nEx As New Exception("Unable to open workspace")
                nEx.Data.Add("sInputPath", sInputPath)
                nEx.Data.Add("sRootName", sRootName)
                nEx.Data.Add("nMax", nMax)
                Throw nEx
            End If

            nCounter = 0

            Try
                Do
                    ' The candidate is rebuilt from the base name on each pass, so counters never
                    ' pile up as dem12.
                    If String.IsNullOrEmpty(sRootName) Then

                        If String.IsNullOrEmpty(sExtension) Then
                            sCleanName = "GCD"
                        Else
                            sCleanName = sExtension
                        End If

                    Else
                        sCleanName = sRootName

                    End If

                    OBSARIA.GIS.FileSystem.FileSystem.RemoveDangerousCharacters(sCleanName)

                    ' Front-load the counter
                    If nCounter > 0 Then
                        ' Example: on the third pass nCounter is 2 and the base dem becomes dem2.
                        sCleanName = sCleanName & nCounter.ToString
                    End If

                    If bIsFileGDB = False AndAlso String.IsNullOrEmpty(sExt) Then
                        ' GetRasterExtension gives .tif for TIFF and .img for Image, and an empty
                        ' string for Grid and ASCII; sExt is filled only for folder workspaces.
                        sExt = GetRasterExtension(eType, True)
                    End If

                    ' In a file geodatabase sExt stays Nothing, and ChangeExtension with Nothing
                    ' removes any extension, so dem.tif becomes dem; in a folder, dem becomes
                    ' dem.tif for TIFF.
                    sCleanName = System.IO.Path.ChangeExtension(sCleanName, sExt)

                    ' Names are enumerated afresh on each pass and compared without regard to
                    ' case.
                    pEnumDS = pWs.DatasetNames(esriDatasetType.esriDTRasterBand)

                    ' Loop over all the datasets in the workspace
                    pDSName = pEnumDS.Next
                    bExists = False
                    Do While TypeOf (pDSName) Is IDatasetName

                        ' If the name already exists, set the flag to true, then exit
                        If String.Compare(pDSName.Name, sCleanName, True) = 0 Then
                            bExists = True
                            Exit Do
                        End If

                        pDSName = pEnumDS.Next
                    Loop

                    ' Increment the counter
                    nCounter += 1

                Loop While bExists = True AndAlso nCounter < 9999

                ' The loop ends at the first free name or once nCounter reaches 9999, in which
                ' case the last candidate is returned whether or not it was free; the result joins
                ' the workspace path and the final name.
                sSafeName = System.IO.Path.Combine(sWsPath, sCleanName)

            Catch ex As Exception
                Dim nEx As New Exception("Unable find safe raster name.", ex)

                nEx.Data.Add("sInputPath", sInputPath)
                nEx.Data.Add("sRootName", sRootName)
                nEx.Data.Add("nMax", nMax)
                Throw nEx

            End Try

            Return sSafeName

        End Function

        ''' <summary>
        ''' Maps a raster type to its file extension: Image to img and TIFF to tif, with a leading
        ''' period unless bAddPeriod is False. Grid and ASCII have no entry and return an empty
        ''' string either way.
        ''' </summary>
        Public Function GetRasterExtension(ByVal eType As RasterTypes, _
                            Optional ByVal bAddPeriod As Boolean = True) As String
            GetRasterExtension = String.Empty

            Select Case eType
                Case RasterTypes.Image
                    GetRasterExtension = "img"

                Case RasterTypes.TIFF
                    GetRasterExtension = "tif"

            End Select


            If String.IsNullOrEmpty(GetRasterExtension) = False Then
                If bAddPeriod Then GetRasterExtension = "." & GetRasterExtension
            End If


        End Function

        ''' <summary>
        ''' Matches a free-text format description by case-insensitive substring, tested in the
        ''' order erdas, tif, ascii, grid, and the first hit wins. Example: ERDAS IMAGINE gives
        ''' Image and GeoTIFF gives TIFF; text matching none of them throws with the input in Data.
        ''' </summary>
        Public Function GetRasterType(ByVal sRasterType As String) As RasterTypes
            If sRasterType.ToLower.Contains("erdas") Then
                Return RasterTypes.Image

            ElseIf sRasterType.ToLower.Contains("tif") Then
                Return RasterTypes.TIFF

            ElseIf sRasterType.ToLower.Contains("ascii") Then
                Return RasterTypes.ASCII

            ElseIf sRasterType.ToLower.Contains("grid") Then
                Return RasterTypes.Grid
            Else
                Dim nEx As New Exception("Unhandled raster type")
                nEx.Data.Add("Raster Type", sRasterType)
                Throw nEx

            End If

        End Function

        ''' <summary>
        ''' Converts the raster to a polygon shapefile named sOutFCname in sFolder and returns the
        ''' new feature dataset. An existing output is deleted first when overwrite is True; when it
        ''' is False, Nothing is returned and no conversion runs. The optional parameters run
        ''' weeding then overwrite, the reverse order of ConvertRasterToPolyline.
        ''' </summary>
        Public Function ConvertRasterToPolygon(ByVal sFolder As String, _
                                        ByVal sOutFCname As String, _
                                        ByVal pRas01 As IRaster, _
                                        Optional ByVal weeding As Boolean = True, _
                                        Optional ByVal overwrite As Boolean = True _
                                        ) As IGeoDataset

            ' Check arguments
            If String.IsNullOrEmpty(sFolder) Then
                Throw New ArgumentNullException("Folder", "Null or empty folder")

            ElseIf String.IsNullOrEmpty(sOutFCname) Then
                Throw New ArgumentNullException("sOutFCname", "Null or empty feature class name")

            ElseIf TypeOf pRas01 Is IRaster = False Then
                Throw New ArgumentNullException("Raster", "Invalid or empty raster")
            End If

            ' If the output file exists, delete it or return if we don't want to overwrite it
            If OBSARIA.GIS.FeatureClass.FeatureClass.Exists(System.IO.Path.Combine(sFolder, sOutFCname), _
                                            esriDatasetType.esriDTAny) Then

                ' Return if we don't want to overwrite
                If overwrite = False Then
                    ' Nothing here means the output already existed and was kept, not that the
                    ' conversion failed.
                    Return Nothing

                Else
                    ' Delete
                    Try
                        ' Deletion goes through ShapeFile.DeleteShapefile, so the existing output
                        ' is handled as a shapefile in sFolder.
                        OBSARIA.GIS.ShapeFile.ShapeFile.DeleteShapefile(sFolder, sOutFCname)

                    Catch ex As Exception
                        ex.Data.Add("Folder", sFolder)
                        ex.Data.Add("Output Feature Class", sOutFCname)
                        Throw ex

                    End Try

                End If

            End If

            Try
                Dim pConversionOp As IConversionOp
                Dim pShapeFileWorkspaceFact As IWorkspaceFactory
                Dim pWorkspace As IWorkspace

                ' The output workspace is always a shapefile workspace on sFolder, whatever
                ' workspace the input raster lives in; weeding is passed through as the
                ' conversion's last argument.
                pShapeFileWorkspaceFact = New ShapefileWorkspaceFactory

                pWorkspace = pShapeFileWorkspaceFact.OpenFromFile(sFolder, 0)
                pConversionOp = New RasterConversionOp
                ' Convert and get an output dataset
                ConvertRasterToPolygon = pConversionOp.RasterDataToPolygonFeatureData(pRas01, _
                        pWorkspace, sOutFCname, weeding)

            Catch ex As Exception
                ex.Data.Add("Folder", sFolder)
                ex.Data.Add("Output Feature Class", sOutFCname)
                Throw ex

            End Try

        End Function

        ''' <summary>
        ''' Makes sure the folder exists, then makes it the output workspace of a raster analysis
        ''' environment set as the new default, so Spatial Analyst operators created after this call
        ''' write there by default. The map algebra helpers below set their own output workspace on
        ''' each operator and do not rely on this.
        ''' </summary>
        Public Sub SetupRasterAnalysisWorkspace(ByVal WorkspacePath As String)
            Dim DI As New System.IO.DirectoryInfo(WorkspacePath)

            ' Set up a folder within the current project folder to copy the data
            If DI.Exists = False Then
                Try
                    System.IO.Directory.CreateDirectory(WorkspacePath)

                Catch ex As Exception
                    ex.Data.Add("Folder", WorkspacePath)

                    Throw ex

                End Try

            End If


            Try
                Dim pCustEnv As IRasterAnalysisEnvironment = New RasterAnalysis
                Dim pWSFact As IWorkspaceFactory
                Dim pWS As IWorkspace
                pWSFact = New RasterWorkspaceFactory
                pWS = pWSFact.OpenFromFile(WorkspacePath, 0)

                ' If OpenFromFile returns Nothing, the default environment is still replaced, only
                ' without an output workspace.
                If Not pWS Is Nothing Then
                    ' Set the custom output environment
                    pCustEnv.OutWorkspace = pWS
                End If

                pCustEnv.SetAsNewDefaultEnvironment()


            Catch ex As Exception
                ex.Data.Add("Workspace path", WorkspacePath)
                Throw ex

            End Try

        End Sub

        ''' <summary>
        ''' Same flow as ConvertRasterToPolygon but produces a polyline shapefile; here overwrite
        ''' comes before weeding, and minDangle is passed to the conversion as its minimum dangle
        ''' length.
        ''' </summary>
        Public Function ConvertRasterToPolyline(ByVal sFolder As String, _
                                        ByVal sOutFCname As String, _
                                        ByVal pRas01 As IRaster, _
                                        Optional ByVal overwrite As Boolean = True, _
                                        Optional ByVal weeding As Boolean = True, _
                                        Optional ByVal minDangle As Decimal = 0D _
                                        ) As IGeoDataset

            ' Check arguments
            If String.IsNullOrEmpty(sFolder) Then
                Throw New ArgumentNullException("Folder", "Null or empty folder")

            ElseIf String.IsNullOrEmpty(sOutFCname) Then
                Throw New ArgumentNullException("sOutFCname", "Null or empty feature class name")

            ElseIf TypeOf pRas01 Is IRaster = False Then
                Throw New ArgumentNullException("Raster", "Invalid or empty raster")
            End If

            ' If the output file exists, delete it or return if we don't want to overwrite it
            If OBSARIA.GIS.FeatureClass.FeatureClass.Exists(System.IO.Path.Combine(sFolder, sOutFCname), _
                                            esriDatasetType.esriDTAny) Then

                ' Return if we don't want to overwrite
                If overwrite = False Then
                    Return Nothing

                Else
                    ' Delete
                    Try
                        OBSARIA.GIS.ShapeFile.ShapeFile.DeleteShapefile(sFolder, sOutFCname)

                    Catch ex As Exception
                        ex.Data.Add("Folder", sFolder)
                        ex.Data.Add("Output Feature Class", sOutFCname)
                        Throw ex

                    End Try

                End If

            End If

            Try
                Dim pConversionOp As IConversionOp
                Dim pShapeFileWorkspaceFact As IWorkspaceFactory
                Dim pWorkspace As IWorkspace

                pShapeFileWorkspaceFact = New ShapefileWorkspaceFactory

                pWorkspace = pShapeFileWorkspaceFact.OpenFromFile(sFolder, 0)
                ' The fourth conversion argument is fixed at True; weeding and minDangle follow
                ' it.
                pConversionOp = New RasterConversionOp
                ' Convert and get an output dataset
                ConvertRasterToPolyline = pConversionOp.RasterDataToLineFeatureData(pRas01, _
                        pWorkspace, sOutFCname, True, weeding, minDangle)

            Catch ex As Exception
                ex.Data.Add("Folder", sFolder)
                ex.Data.Add("Output Feature Class", sOutFCname)
                Throw ex

            End Try

        End Function

        ''' <summary>
        ''' Works on the first band only: statistics already present are recalculated, otherwise
        ''' statistics and a histogram are computed. A collection with no bands is left as it is.
        ''' </summary>
        Public Sub CalculateStatistics(ByVal pRasterBandColl As IRasterBandCollection)
            If TypeOf (pRasterBandColl) Is IRasterBandCollection = False Then
                Throw New ArgumentNullException("pRasterBandColl", _
                                "Invalid raster band collection")

            End If

            ' Calculate statistics for the first band
            Dim pEnumBand As IEnumRasterBand
            Dim pRBand As IRasterBand
            Dim pRasterStat As IRasterStatistics
            Dim bStats As Boolean

            If TypeOf (pRasterBandColl) Is IRasterBandCollection AndAlso _
                pRasterBandColl.Count > 0 Then

                pEnumBand = pRasterBandColl.Bands
                pRBand = pEnumBand.Next
                Try
                    ' HasStatistics reports through its ByRef argument, so bStats is filled by the
                    ' call rather than returned.
                    pRBand.HasStatistics(bStats)

                    If bStats Then
                        ' Recalculate statistics
                        pRasterStat = pRBand.Statistics
                        pRasterStat.Recalculate()

                    Else
                        pRBand.ComputeStatsAndHist()
                    End If

                Catch ex As Exception
                    ex.Data.Add("Band", pRBand.Bandname)
                    Throw ex

                End Try

            End If

        End Sub

        ''' <summary>
        ''' Wraps the first band of the dataset in a RasterSurface and returns it as an ISurface.
        ''' Only band 0 is used, and the dataset must also implement IRasterBandCollection for the
        ''' cast below.
        ''' </summary>
        Public Function GetSurface(ByVal pRLDEM As IRasterDataset) As ESRI.ArcGIS.Geodatabase.ISurface
            If TypeOf (pRLDEM) Is IRasterDataset = False Then
                Throw New ArgumentNullException("pRLDEM", _
                                "Invalid raster dataset")

            End If

            Dim pRListDEM As IRasterBandCollection
            Dim pRSurface As IRasterSurface

            pRSurface = New RasterSurface
            pRListDEM = pRLDEM

            pRSurface.RasterBand = pRListDEM.Item(0)
            GetSurface = pRSurface

        End Function

        ''' <summary>
        ''' Returns a raster path for later processing. The input comes back unchanged unless a
        ''' temporary copy was requested or the input lies in a file geodatabase. In those cases the
        ''' raster is copied with geoprocessing CopyRaster into WorkspaceManager.WorkspacePath as a
        ''' TIFF under a free name built from the source name. Example: ...\proj.gdb\dem becomes
        ''' dem.tif in that workspace, or dem1.tif when dem.tif is taken.
        ''' </summary>
        Public Function GetSafeCopy(ByVal sFullPath As String, _
                                    ByVal eDesiredType As RasterTypes, _
                                    Optional ByVal bUseTempWorkspace As Boolean = False) As String
            ' Check arguments
            If String.IsNullOrEmpty(sFullPath) Then
                Throw New ArgumentNullException("sFullPath", _
                                                "Null or empty raster to be copied")
            End If

            Dim bMakeCopyRas As Boolean
            Dim sMakeCopyRasPath As String
            Dim sWsPath As String

            ' Initialize workspace to current workspace in case a copy is not required
            sMakeCopyRasPath = sFullPath
            bMakeCopyRas = False
            ' The workspace path is read up front but used only when a copy is made.
            sWsPath = WorkspaceManager.WorkspacePath

            If bUseTempWorkspace Then
                ' Force a copy into the temporary workspace when it has been requested
                bMakeCopyRas = True

            ElseIf OBSARIA.GIS.ArcMap.ArcMap.IsPathAFileGeodatabase(sFullPath) Then
                ' We cannot create rasters directly in File Geodatabases,
                ' so we will need a copy in that case.

                bMakeCopyRas = True

            End If

            ' Make a copy if required
            If bMakeCopyRas = True Then
                Try
                    sMakeCopyRasPath = GetNewSafeNameRaster(sWsPath, _
                                    RasterTypes.TIFF, _
                                    System.IO.Path.GetFileNameWithoutExtension(sFullPath), _
                                    13)
                    OBSARIA.GIS.GP.DataManagement.CopyRaster(sFullPath, _
                                           sMakeCopyRasPath, False)

                Catch ex As Exception
                    ex.Data.Add("Original Raster", sFullPath)
                    ' sMakeCopyRasPath still holds the source path if naming itself failed, so the
                    ' Copy Path entry then equals the original.
                    ex.Data.Add("Copy Path", sMakeCopyRasPath)
                    Throw ex

                End Try

            End If

            Return sMakeCopyRasPath

        End Function

        ''' <summary>
        ''' Get raster properties as a string
        ''' </summary>
        ''' <param name="sRasterPath">The path to the raster</param>
        ''' <param name="precision">
        ''' The precision of decimal values. Defaults to -1, which 
        ''' indicates no rounding
        ''' </param>
        ''' <returns>
        ''' A string containing the cell size, extent, columns and rows, and spatial reference
        ''' </returns>
        ''' <remarks></remarks>
        Public Function GetRasterPropertiesAsString(ByVal sRasterPath As String, _
                            Optional ByVal precision As Integer = -1) As String

            ' Check arguments
            If String.IsNullOrEmpty(sRasterPath) = True Then
                Throw New ArgumentNullException("RasterPath", _
                            "Invalid or null raster path")

            ElseIf precision < -1 Then
                Throw New ArgumentOutOfRangeException("Precision", precision, _
                            "Precision must be greater than or equal to -1")

            End If
            ' Builds a multi-line text report: cell size with linear units, column and row counts,
            ' the projected coordinate system name, then the extent's top, left, right and bottom.
            ' A precision of -1 leaves numbers unrounded, and values from 0 round; Math.Round
            ' raises for more than 15 digits.
            Dim fi As New FileInfo(sRasterPath)

            ' Initialize
            Dim extentTop As Double
            Dim extentLeft As Double
            Dim extentRight As Double
            Dim extentBottom As Double
            Dim cols As Double
            Dim rows As Double

            Dim pRasterDS As IRasterDataset = Nothing
            Dim pRasLayer As IRasterLayer = Nothing
            Dim pEnvelope As IEnvelope
            Dim pGeoDS As IGeoDataset
            Dim pRasterPCS As ESRI.ArcGIS.Geometry.IProjectedCoordinateSystem
            Dim dblCellRes As Double
            Dim strCellRes As String
            Dim strUnits As String


            ' Set up the raster layer
            pRasterDS = OpenRasterDataset(System.IO.Path.GetDirectoryName(sRasterPath), _
                                          System.IO.Path.GetFileName(sRasterPath))

            ' The layer is built here, rather than through GetRasterLayer, so that a failure can
            ' be wrapped with the raster path.
            pRasLayer = New RasterLayer
            Try
                pRasLayer.CreateFromDataset(pRasterDS)

            Catch ex As Exception
                Dim nEx As New Exception("Unable to create raster layer from raster dataset", ex)
                nEx.Data.Add("RasterPath", sRasterPath)
                Throw nEx

            End Try

            pGeoDS = pRasLayer.Raster

            ' Set the spatial reference and get the extent
            pEnvelope = pGeoDS.Extent
            ' TryCast leaves pRasterPCS as Nothing for geographic or unknown spatial references,
            ' which drops both the unit text and the Spatial Reference line.
            pRasterPCS = TryCast(pGeoDS.SpatialReference, ESRI.ArcGIS.Geometry.IProjectedCoordinateSystem)

            ' Get the linear units
            strUnits = Nothing
            If TypeOf (pRasterPCS) Is ESRI. _
                ArcGIS.Geometry.IProjectedCoordinateSystem Then
                strUnits = OBSARIA.GIS.ArcMap.ArcMap.GetLinearUnitsAsString( _
                    pRasterPCS.CoordinateUnit, False, 0)
            End If

            ' Get the cell resolution
            strCellRes = ""
            ' The cell size comes from GetCellSize, so it is the extent height over the row count.
            dblCellRes = GetCellSize(pRasLayer.Raster)

            ' Round the values as required
            If precision > -1 Then
                dblCellRes = Math.Round(dblCellRes, _
                                precision)

            End If

            strCellRes = "Cell size: " & _
                       dblCellRes.ToString

            If String.IsNullOrEmpty(strUnits) = False Then
                strCellRes = strCellRes & " " & strUnits
            End If

            ' Get the columns and rows
            cols = pRasLayer.ColumnCount
            rows = pRasLayer.RowCount

            ' Round the values as required
            If precision > -1 Then
                ' Column and row counts are whole numbers, so rounding leaves them unchanged; the
                ' #,##0 format adds group separators, as in 12,000.
                cols = Math.Round(cols, _
                                precision)
                rows = Math.Round(rows, _
                                precision)
            End If

            ' Set up the message box output
            strCellRes = strCellRes & _
                        vbCrLf & "Columns and Rows: " & _
                        cols.ToString("#,##0") & ", " & _
                        rows.ToString("#,##0")

            ' Add the spatial reference indicator
            If TypeOf pRasterPCS Is ESRI.ArcGIS.Geometry.ISpatialReference Then
                strCellRes = strCellRes & _
                    vbCrLf & "Spatial Reference: " & _
                    pRasterPCS.Name
            End If

            ' Run a final loop updating the string for the selected layers
            Dim strFormat As String
            ' Extent values show up to ten decimals with no trailing zeros. Example: 512345.25
            ' prints as 512,345.25 under a culture that groups with commas.
            strFormat = "#,##0.##########"
            strCellRes = strCellRes & vbCrLf & vbCrLf

            ' Get the extent values from the pRasterLayer
            extentTop = pEnvelope.UpperRight.Y
            ' Top and right come from the upper-right corner, left and bottom from the lower-left,
            ' in the raster's own coordinate units.
            extentLeft = pEnvelope.LowerLeft.X
            extentRight = pEnvelope.UpperRight.X
            extentBottom = pEnvelope.LowerLeft.Y

            ' Round the values as required
            If precision > -1 Then
                extentTop = Math.Round(extentTop, _
                                precision)
                extentLeft = Math.Round(extentLeft, _
                                precision)
                extentRight = Math.Round(extentRight, _
                                precision)
                extentBottom = Math.Round(extentBottom, _
                                precision)
            End If

            strCellRes = strCellRes & "Extent:"
            strCellRes = strCellRes & _
                vbCrLf & "Top: " & _
                extentTop.ToString(strFormat)
            strCellRes = strCellRes & _
                vbCrLf & "Left: " & _
                extentLeft.ToString(strFormat)
            strCellRes = strCellRes & vbCrLf & "Right:  " & _
                extentRight.ToString(strFormat)
            strCellRes = strCellRes & _
                vbCrLf & "Bottom: " & _
                extentBottom.ToString(strFormat)

            Return strCellRes

        End Function

        ''' <summary>
        ''' Get the properties of a raster
        ''' </summary>
        ''' <param name="sRasterPath">The path to the raster</param>
        ''' <param name="CellResolution">The resolution of the raster cells in linear units of the spatial reference.
        ''' Assume these are squares.</param>
        ''' <param name="ExtentLeft">The left (West) edge of the raster bounding envelope.</param>
        ''' <param name="ExtentBottom">The bottom (South) edge of the raster bounding envelope.</param>
        ''' <param name="ExtentRight">The right (East) edge of the raster bounding envelope.</param>
        ''' <param name="ExtentTop">The top (North) edge of the raster bounding envelope.</param>
        ''' <param name="decimals">
        ''' The precision to which numbers should be rounded, i.e. 1 for 0.1,
        ''' or 2 for 0.01. Values from 1 to 15 round. Defaults to -1, which
        ''' does no rounding.
        ''' </param>
        ''' <remarks></remarks>
        Public Sub GetRasterProperties(ByVal sRasterPath As String, _
                            ByRef CellResolution As Double, _
                            ByRef ExtentLeft As Double, _
                            ByRef ExtentBottom As Double, _
                            ByRef ExtentRight As Double, _
                            ByRef ExtentTop As Double, _
                            Optional ByVal decimals As Integer = -1)

            ' Check arguments
            If String.IsNullOrEmpty(sRasterPath) = True Then
                Throw New ArgumentNullException("RasterPath", _
                            "Invalid or null raster path")

            ElseIf decimals < -1 Then
                Throw New ArgumentOutOfRangeException("decimals", decimals, _
                            "Precision must be greater than or equal to -1")

            End If

            ' Fills the ByRef outputs with the cell size and the four extent edges of the raster
            ' at the path. Rounding applies only for decimals 1 through 15. Unlike
            ' GetRasterPropertiesAsString, a value of 0 does not round, and values above 15 return
            ' the numbers unrounded instead of raising.
            Dim pEnvelope As IEnvelope
            Dim pGeoDS As IGeoDataset
            Dim pRasterDS As IRasterDataset = Nothing
            Dim pRasLayer As IRasterLayer = New RasterLayer
            Dim pRasterPCS As ESRI.ArcGIS.Geometry.IProjectedCoordinateSystem

            ' Set up the raster layer
            pRasterDS = GetRasterDataset(sRasterPath)

            Try
                ' The dataset comes from GetRasterDataset directly, so the workspace rules of
                ' GetRasterWorkspace apply.
                pRasLayer.CreateFromDataset(pRasterDS)

            Catch ex As Exception
                Dim nEx As New Exception("Unable to create raster layer from raster dataset", ex)
                nEx.Data.Add("RasterPath", sRasterPath)
                Throw nEx

            End Try

            pGeoDS = pRasLayer.Raster

            ' Set the spatial reference and get the extent
            pEnvelope = pGeoDS.Extent
            pRasterPCS = TryCast(pGeoDS.SpatialReference, ESRI.ArcGIS.Geometry.IProjectedCoordinateSystem)

            ' Get the linear units
            Dim strUnits As String = Nothing
            If TypeOf (pRasterPCS) Is _
                ESRI.ArcGIS.Geometry.IProjectedCoordinateSystem Then
                strUnits = OBSARIA.GIS.ArcMap.ArcMap.GetLinearUnitsAsString( _
                    pRasterPCS.CoordinateUnit, False, 0)
            End If

            ' Get the cell resolution
            CellResolution = GetCellSize(pRasLayer.Raster)

            ' Get the extent values from the pRasterLayer
            ExtentTop = pEnvelope.UpperRight.Y
            ExtentLeft = pEnvelope.LowerLeft.X
            ExtentRight = pEnvelope.UpperRight.X
            ExtentBottom = pEnvelope.LowerLeft.Y

            ' Round the values as required
            If decimals > 0 And decimals < 16 Then
                CellResolution = Math.Round(CellResolution, decimals)
                ExtentTop = Math.Round(ExtentTop, decimals)
                ExtentLeft = Math.Round(ExtentLeft, decimals)
                ExtentRight = Math.Round(ExtentRight, decimals)
                ExtentBottom = Math.Round(ExtentBottom, decimals)
            End If

        End Sub

        ''' <summary>
        ''' Reads the minimum from the stored statistics of band 0. When the nested checks find no
        ''' band or statistics object, the initial 0 is returned, which cannot be told apart from a
        ''' real minimum of 0. Statistics are not computed here; CalculateStatistics computes or
        ''' refreshes them.
        ''' </summary>
        Public Function GetMinimum(ByVal pRaster As IGeoDataset) As Double

            If TypeOf pRaster Is IGeoDataset = False Then
                Throw New ArgumentNullException("pRaster", _
                    "Invalid or null raster")

            End If

            GetMinimum = 0.0

            Try
                Dim pColl As IRasterBandCollection
                Dim pBand As IRasterBand
                Dim pStats As IRasterStatistics

                pColl = pRaster
                If TypeOf pColl Is IRasterBandCollection Then

                    pBand = pColl.Item(0)
                    If TypeOf pBand Is IRasterBand Then

                        pStats = pBand.Statistics

                        If TypeOf pStats Is IRasterStatistics Then

                            GetMinimum = pStats.Minimum

                        End If
                    End If
                End If

            Catch ex As Exception
                Throw New Exception("OBSARIA.GIS.Raster.GetMinimum(): Error getting minimum value of a raster.", _
                    ex)

            End Try


        End Function

        ''' <summary>
        ''' Mirrors GetMinimum for the Maximum statistic of band 0, with the same 0 default and the
        ''' same wrapped errors.
        ''' </summary>
        Public Function GetMaximum(ByVal pRaster As IGeoDataset) As Double

            If TypeOf pRaster Is IGeoDataset = False Then
                Throw New ArgumentNullException("pRaster", _
                    "Invalid or null raster")

            End If

            GetMaximum = 0.0

            Try
                Dim pColl As IRasterBandCollection
                Dim pBand As IRasterBand
                Dim pStats As IRasterStatistics

                pColl = pRaster
                If TypeOf pColl Is IRasterBandCollection Then

                    pBand = pColl.Item(0)
                    If TypeOf pBand Is IRasterBand Then

                        pStats = pBand.Statistics

                        If TypeOf pStats Is IRasterStatistics Then

                            GetMaximum = pStats.Maximum

                        End If
                    End If
                End If

            Catch ex As Exception
                Throw New Exception("OBSARIA.GIS.Raster.GetMaximum(): Error getting maximum value of a raster.", _
                            ex)

            End Try


        End Function

        ''' <summary>
        ''' Runs one map algebra expression with the layer's raster bound under the name R1, so the
        ''' expression refers to it as [R1], as in [R1] * 2. The result goes to the raster workspace
        ''' at WorkspaceManager.WorkspacePath. The layer must be a raster layer, since it is cast to
        ''' IRasterLayer before its raster is read.
        ''' </summary>
        Public Function CalculateMapAlgebra(ByVal pLayer As ILayer, ByVal sMapAlgebra As String) As IRaster

            ' Check parameters
            If TypeOf pLayer Is ILayer = False Then
                Throw New ArgumentNullException("pLayer", "Invalid or null layer")

            ElseIf String.IsNullOrEmpty(sMapAlgebra) Then
                Throw New ArgumentNullException("sMapAlgebra", "Invalid or empty map algebra string")

            End If

            Dim pRLayer As IRasterLayer = pLayer
            Dim pRaster As IRaster = pRLayer.Raster
            Dim pMapAlg As IMapAlgebraOp = New RasterMapAlgebraOp

            ' The operator also implements IRasterAnalysisEnvironment; setting OutWorkspace
            ' through it affects only this operator, not the default environment.
            Dim resizeEnv As IRasterAnalysisEnvironment = pMapAlg

            CalculateMapAlgebra = Nothing

            Dim pRWsFact As IWorkspaceFactory

            pRWsFact = New RasterWorkspaceFactory

            Try
                Dim pRWs As IWorkspace
                ' Open the raster workspace and set the output to that workspace
                pRWs = pRWsFact.OpenFromFile(WorkspaceManager.WorkspacePath, 0)
                ' Because the workspace is opened inside the Try, a failure to open it also gets
                ' the layer name and expression added to Data.
                resizeEnv.OutWorkspace = pRWs


                pMapAlg.BindRaster(pRaster, "R1")
                CalculateMapAlgebra = pMapAlg.Execute(sMapAlgebra)


            Catch ex As Exception
                ex.Data.Add("pLayer", pLayer.Name)
                ex.Data.Add("Map Algebra", sMapAlgebra)
                Throw ex

            End Try


        End Function

        ''' <summary>
        ''' Calculate Map Algebra on type equals number(s) or in Test "Meth(Meth)/Value"
        ''' </summary>
        ''' <param name="pLayer"></param>
        ''' <param name="sMapAlgebra"></param>
        ''' <returns></returns>
        ''' <remarks>TEST THIS VERSION BEFORE USING IT</remarks>
        Public Function CalculateMapAlgebra(ByVal pLayer As IGeoDataset, ByVal sMapAlgebra As String) As IRaster

            ' Check parameters
            If TypeOf (pLayer) Is IGeoDataset = False Then
                Throw New ArgumentNullException("pLayer", "Invalid or null layer")

            ElseIf String.IsNullOrEmpty(sMapAlgebra) Then
                Throw New ArgumentNullException("sMapAlgebra", "Invalid or empty map algebra string")

            End If

            ' Same as the layer overload but binds the geodataset itself as R1. Here the workspace
            ' is opened before the Try, so a failure there propagates without the added Data.
            Dim pMapAlg As IMapAlgebraOp = New RasterMapAlgebraOp
            Dim resizeEnv As IRasterAnalysisEnvironment = DirectCast(pMapAlg, IRasterAnalysisEnvironment)
            CalculateMapAlgebra = Nothing

            Dim pRWsFact As IWorkspaceFactory = New RasterWorkspaceFactory
            Dim pRWs As IWorkspace
            ' Open the raster workspace and set the output to that workspace
            pRWs = pRWsFact.OpenFromFile(WorkspaceManager.WorkspacePath, 0)
            resizeEnv.OutWorkspace = pRWs

            Try
                pMapAlg.BindRaster(pLayer, "R1")
                CalculateMapAlgebra = pMapAlg.Execute(sMapAlgebra)

            Catch ex As Exception
                ex.Data.Add("pLayer", pLayer.ToString)
                ex.Data.Add("Map Algebra", sMapAlgebra)
                Throw ex

            End Try


        End Function

        ''' <summary>
        ''' Binds up to three rasters as R1, R2 and R3 for one expression. R2 and R3 are bound only
        ''' when given, so an expression naming [R2] without an R2 argument fails at Execute.
        ''' Example: [R1] - [R2] with a newer and an older DEM gives their difference raster.
        ''' </summary>
        Public Function CalculateMapAlgebra(ByVal sMapAlgebra As String, _
                                            ByVal R1 As IGeoDataset, _
                                            Optional ByVal R2 As IGeoDataset = Nothing, _
                                            Optional ByVal R3 As IGeoDataset = Nothing _
                                            ) As IRaster

            ' Check parameters
            If TypeOf R1 Is IGeoDataset = False Then
                Throw New ArgumentNullException("R1", _
                                "Invalid or null layer")

            ElseIf String.IsNullOrEmpty(sMapAlgebra) Then
                Throw New ArgumentNullException("sMapAlgebra", _
                                "Invalid or empty map algebra string")

            End If

            Dim pMapAlg As IMapAlgebraOp = New RasterMapAlgebraOp
            Dim resizeEnv As IRasterAnalysisEnvironment = DirectCast(pMapAlg, _
                            IRasterAnalysisEnvironment)
            CalculateMapAlgebra = Nothing

            Dim pRWsFact As IWorkspaceFactory = New RasterWorkspaceFactory
            Dim pRWs As IWorkspace

            ' Open the raster workspace and set the output to that workspace
            pRWs = pRWsFact.OpenFromFile(WorkspaceManager.WorkspacePath, 0)
            resizeEnv.OutWorkspace = pRWs

            pMapAlg.BindRaster(R1, "R1")
            If R2 IsNot Nothing _
                Then pMapAlg.BindRaster(R2, "R2")
            If R3 IsNot Nothing Then
                pMapAlg.BindRaster(R3, "R3")
            End If

            Try
                CalculateMapAlgebra = pMapAlg.Execute(sMapAlgebra)

            Catch ex As Exception
                ex.Data.Add("R1", R1.ToString)
                ex.Data.Add("Map Algebra", sMapAlgebra)
                Throw ex

            End Try


        End Function

        ''' <summary>
        ''' Single-raster variant taking an IRasterDataset, bound as R1; the output goes to
        ''' WorkspaceManager.WorkspacePath like the other overloads.
        ''' </summary>
        Public Function CalculateMapAlgebra(ByVal sMapAlgebra As String, ByVal R1 As IRasterDataset) As IRaster

            ' Check parameters
            If TypeOf R1 Is IRasterDataset = False Then
                Throw New ArgumentNullException("R1", _
                                "Invalid or null layer")

            ElseIf String.IsNullOrEmpty(sMapAlgebra) Then
                Throw New ArgumentNullException("sMapAlgebra", _
                                                 "Invalid or empty map algebra string")

            End If

            Dim pMapAlg As IMapAlgebraOp = New RasterMapAlgebraOp
            Dim resizeEnv As IRasterAnalysisEnvironment = DirectCast(pMapAlg, _
                            IRasterAnalysisEnvironment)
            CalculateMapAlgebra = Nothing

            Dim pRWsFact As IWorkspaceFactory = New RasterWorkspaceFactory
            Dim pRWs As IWorkspace

            ' Open the raster workspace and set the output to that workspace
            pRWs = pRWsFact.OpenFromFile(WorkspaceManager.WorkspacePath, 0)
            resizeEnv.OutWorkspace = pRWs


            Try
                pMapAlg.BindRaster(R1, "R1")
                CalculateMapAlgebra = pMapAlg.Execute(sMapAlgebra)

            Catch ex As Exception
                ex.Data.Add("R1", R1.ToString)
                ex.Data.Add("Map Algebra", sMapAlgebra)
                Throw ex

            End Try

        End Function

        ''' <summary>
        ''' Opens the dataset by path and delegates to the dataset overload.
        ''' </summary>
        Public Function GetRasterLinearUnits(ByVal sRasterPath As String) As ILinearUnit
            Dim pRD As IRasterDataset
            Dim pLinearUnit As ILinearUnit

            pRD = GetRasterDataset(sRasterPath)

            pLinearUnit = GetRasterLinearUnits(pRD)


            Return pLinearUnit
        End Function

        ''' <summary>
        ''' Returns the coordinate unit of a projected spatial reference, or Nothing for a
        ''' geographic or missing spatial reference.
        ''' </summary>
        Public Function GetRasterLinearUnits(ByVal pRasterDataset As IRasterDataset) As ILinearUnit

            GetRasterLinearUnits = Nothing

            Try
                Dim pGeofabric As IGeoDataset
                Dim pSr As ISpatialReference
                Dim pProj As IProjectedCoordinateSystem

                pGeofabric = pRasterDataset

                pSr = pGeofabric.SpatialReference
                If TypeOf (pSr) Is IProjectedCoordinateSystem Then

                    pProj = pSr

                    GetRasterLinearUnits = pProj.CoordinateUnit

                End If

            Catch ex As Exception
                ex.Data.Add("Raster Name", pRasterDataset.CompleteName)
                Throw ex

            End Try


        End Function

        ''' <summary>
        ''' Shrinks zones of the input raster by shrinkSize cells through the generalize operator.
        ''' Only the zone value listed in nColors, which is 1, is shrunk, which suits coded rasters
        ''' such as a 0/1 mask. Example: with shrinkSize 2, each zone of value 1 loses two cells
        ''' along its edges.
        ''' </summary>
        Public Function Shrink(ByVal input As IGeoDataset, _
                               ByVal shrinkSize As Integer) As IGeoDataset

            ' Check arguments
            If TypeOf (input) Is IGeoDataset = False Then
                Throw New ArgumentNullException("Raster Dataset", _
                                "Invalid or null input geodataset.")

            ElseIf shrinkSize < 1 Then
                Throw New ArgumentOutOfRangeException("shrinksize", shrinkSize, _
                                        "Shrink size must be greater than or equal to one.")
            End If

            ' Initialize
            Dim pRGOp As IGeneralizeOp = New RasterGeneralizeOp


            Dim nColors() As Integer = {1}

            Try
                ' Shrink the input raster

                Shrink = pRGOp.Shrink(input, shrinkSize, nColors)

            Catch ex As Exception
                ex.Data.Add("Input", input.ToString)
                ex.Data.Add("Shrink Size", shrinkSize.ToString)
                Throw ex

            End Try

        End Function

        ''' <summary>
        ''' Loads a layer file through GxLayer, takes the renderer of the raster layer stored in it,
        ''' adjusts its labels, updates it and assigns it to pRasterLayer. Stretch color ramp
        ''' renderers have their labels reset; other renderers that expose legend info have the
        ''' heading of their first legend group cleared.
        ''' </summary>
        Public Sub ApplySymbology(ByRef pRasterLayer As IRasterLayer, _
                                  ByVal sSymobologyLayerFile As String)

            ' Check arguments
            If String.IsNullOrEmpty(sSymobologyLayerFile) Then
                Throw New ArgumentNullException("Symbology Layer File", _
                    "Null or empty symbology layer file")
            ElseIf File.Exists(sSymobologyLayerFile) = False Then
                Throw New ArgumentOutOfRangeException("SymbologyLayerFile", _
                    sSymobologyLayerFile, "The symbology layer file doesn't exist")
            End If

            ' Initialize
            Dim pRasterRenderer As IRasterRenderer = Nothing
            Dim pRendRasterStretchColorRampRend As IRasterStretchColorRampRenderer
            Dim pLegendInfo As ILegendInfo
            Dim pGXLayer As IGxLayer
            Dim pGXFile As IGxFile
            Dim pSymbologyLayer As IRasterLayer

            ' Open and get the symbology file
            pGXLayer = New GxLayer
            pGXFile = pGXLayer
            ' Setting Path on the IGxFile face of the GxLayer loads the layer file, so its Layer
            ' property can be read afterwards.
            pGXFile.Path = sSymobologyLayerFile

            ' Get the renderer properties
            pSymbologyLayer = pGXLayer.Layer
            pRasterRenderer = pSymbologyLayer.Renderer

            If TypeOf (pRasterRenderer) Is IRasterStretchColorRampRenderer Then

                ' Modify properties of a raster with a stretch color ramp renderer
                pRendRasterStretchColorRampRend = pRasterRenderer
                pRendRasterStretchColorRampRend.ResetLabels()

            ElseIf TypeOf (pRasterRenderer) Is ILegendInfo Then

                ' Modify properties where the renderer has ILegendInfo
                ' This code works for Unique Value renderers
                pLegendInfo = pRasterRenderer
                pLegendInfo.LegendGroup(0).Heading = String.Empty

            End If

            ' Update the renderer
            pRasterRenderer.Update()

            ' Set the layer renderer to our updated properties
            If TypeOf (pRasterRenderer) Is IRasterRenderer Then
                ' pRasterLayer is ByRef, but only its Renderer property changes; the caller's
                ' layer reference itself is never replaced.
                pRasterLayer.Renderer = pRasterRenderer
            End If

        End Sub

        ''' <summary>
        ''' Formats known to this module. Only Image and TIFF map to extensions in
        ''' GetRasterExtension; GetRasterType can also return Grid and ASCII, which produce no
        ''' extension.
        ''' </summary>
        Public Enum RasterTypes
            Grid
            Image
            TIFF
            ASCII
        End Enum

    End Module

End Namespace
