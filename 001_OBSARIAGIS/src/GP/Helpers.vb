' Wraps ArcGIS geoprocessing tools, Spatial Analyst map algebra and generalize operators, and
' surface measurements so that each needs only one call. The geoprocessor-based routines share one
' pattern: build a tool object, point the workspace environment at WorkspaceManager.WorkspacePath
' where set, keep outputs off the map, clear old messages, execute, then call ProcessGPExceptions.
' On failure they attach their inputs to the exception's Data. The focal routines save the input
' to a temporary raster first so the tool can take a path, and they reopen the tool's output as a
' geodataset.
Imports System.Math
Imports ESRI.ArcGIS.SpatialAnalystTools
Imports ESRI.ArcGIS.Geoprocessing
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.Geoprocessor
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.EditingTools
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.GeoAnalyst

Imports OBSARIA.GIS.Raster

Namespace GP
    Public Module Helpers

#Region "Helpers"
        ''' <summary>
        ''' Joins every message of the last run into one string, one per line. It throws that string
        ''' only when the highest severity is above 1: errors (2) throw, while informative (0) and
        ''' warning (1) runs return normally and their text is dropped.
        ''' </summary>
        Public Sub ProcessGPExceptions(ByVal GP As ESRI.ArcGIS.Geoprocessor.Geoprocessor)
            'Code to display any error or warning messages that come from the GP
            'tool when a custom error has been provided.
            'GP is the Geoprocessor object
            If TypeOf GP IsNot ESRI.ArcGIS.Geoprocessor.Geoprocessor Then
                Throw New Exception("Invalid Geoprocessor")
            End If

            Dim sMessages As String = ""

            For i = 0 To GP.MessageCount - 1
                sMessages += GP.GetMessage(i) & vbCrLf
            Next

            If GP.MaxSeverity > 1 Then
                Throw New Exception(sMessages)
            End If
        End Sub

        ''' <summary>
        ''' Probes the workspace for a name that no dataset of any type uses and returns it joined
        ''' to the workspace path. Example: if "obsaria" and "obsaria1" exist, the first pass tries
        ''' "obsaria" with i=0, the second "obsaria1", and the third "obsaria2", which is free, so
        ''' the result is the workspace path plus "obsaria2".
        ''' </summary>
        Public Function GetUniqueDatasetName(ByVal pWorkspace As IWorkspace, Optional ByVal sRootName As String = "") As String
            'Get a unique name for any dataset
            'sRootName: The dataset root name
            If TypeOf pWorkspace IsNot IWorkspace Then
                Throw New Exception("Invalid workspace")
            End If

            Dim i As Integer
            Dim pWorkspace2 As IWorkspace2
            Dim sSuffix As Object

            ' NameExists is on IWorkspace2, so the workspace passed in must also implement that
            ' interface.
            pWorkspace2 = pWorkspace

            ' A missing or empty root falls back to "obsaria".
            If String.IsNullOrEmpty(sRootName) Then sRootName = "obsaria"

            Do
                sSuffix = sRootName
                ' The first probe uses the bare root; numbers start at 1 from the second probe.
                If i > 0 Then
                    sSuffix &= i.ToString
                End If

                ' The counter caps the search: after "root9998" is built, i becomes 9999 and the
                ' loop ends, returning that name whether or not it is taken.
                i += 1
            Loop While pWorkspace2.NameExists(esriDatasetType.esriDTAny, sSuffix) And i < 9999

            ' The returned value is a full path, not the bare dataset name that was checked.
            sSuffix = System.IO.Path.Combine(pWorkspace.PathName, sSuffix)

            Return sSuffix
        End Function
#End Region

#Region "Raster Helpers"

        ''' <summary>
        ''' Combines two error rasters in quadrature: each cell becomes the square root of the sum
        ''' of their squares. For example, cells of 3 and 4 give 5. Each name is wrapped in double
        ''' quotes in the expression so the calculator reads it as a raster reference.
        ''' </summary>
        Public Sub CalculatePropagatedError(sErrorRasterOne As String, sErrorRasterTwo As String, sOutRasterName As String)
            Dim sExpression As String

            If String.IsNullOrEmpty(sErrorRasterOne) Then
                Throw New Exception("sErrorRasterOne is null or empty string.")
            End If
            If String.IsNullOrEmpty(sErrorRasterTwo) Then
                Throw New Exception("sErrorRasterTwo is null or empty string.")
            End If
            If String.IsNullOrEmpty(sOutRasterName) Then
                Throw New Exception("sOutRasterName is null or empty string.")
            End If

            sExpression = "SquareRoot(Square(""" & sErrorRasterOne & """) + Square(""" & sErrorRasterTwo & """))"
            Call SpatialAnalyst.Raster_Calculator(sExpression, sOutRasterName, "")
        End Sub

        ''' <summary>
        ''' Keeps a DoD cell's own signed value only where its absolute value exceeds the threshold
        ''' raster's cell. Con has no false branch, so other cells become NoData. For example, -0.3
        ''' against a threshold of 0.2 stays -0.3, and 0.1 against 0.2 becomes NoData.
        ''' </summary>
        Public Sub ThresholdRaster(sDoDRaster As String, sThresholdRaster As String, sOutRaster As String)
            Dim sExpression As String

            If String.IsNullOrEmpty(sDoDRaster) Then
                Throw New Exception("sDoDRaster is null or empty string.")
            End If
            If String.IsNullOrEmpty(sThresholdRaster) Then
                Throw New Exception("sThresholdRaster is null or empty string.")
            End If
            If String.IsNullOrEmpty(sOutRaster) Then
                Throw New Exception("sOutRaster is null or empty string.")
            End If

            sExpression = "Con(Abs(""" & sDoDRaster & """) > """ & sThresholdRaster & """, """ & sDoDRaster & """)"
            Call SpatialAnalyst.Raster_Calculator(sExpression, sOutRaster, "")
        End Sub

        ''' <summary>
        ''' Runs the Focal Statistics tool over a square window of size by size cells. The statistic
        ''' enum is turned into the tool's keyword, and any enum value not listed throws before the
        ''' tool runs. A size below 1 is rejected because the window needs at least one cell.
        ''' </summary>
        Public Function FocalStatistics(orig As IGeoDataset, opp As esriGeoAnalysisStatisticsEnum, size As Integer) As IGeoDataset
            ' creates a temporary raster from your datasource, performs a focal statistic,
            ' and returns the new focal statistic raster opened via OBSARIARaster.openRasterDataset

            Dim sInput, sOutput, stat As String

            If TypeOf orig IsNot IGeoDataset Then
                Throw New Exception("Invalid geodataset")
            End If
            If size < 1 Then
                Throw New Exception("Size is less than one.")
            End If

            sInput = WorkspaceManager.GetTempRaster("orig")
            sOutput = WorkspaceManager.GetTempRaster("stats")

            ' The tool takes a path string, so the input must be written to disk first; the
            ' temporary path is split into directory and file name for SaveRaster.
            OBSARIA.GIS.Raster.Raster.SaveRaster(orig, System.IO.Path.GetDirectoryName(sInput), System.IO.Path.GetFileName(sInput), True)

            Dim GP As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
            Dim fs As New ESRI.ArcGIS.SpatialAnalystTools.FocalStatistics

            fs.in_raster = sInput
            ' For example, size 3 gives "RECTANGLE 3 3 CELL", a 3 by 3 cell window.
            fs.neighborhood = "RECTANGLE " & size & " " & size & " CELL"

            Select Case opp
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMean
                    stat = "MEAN"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMajority
                    stat = "MAJORITY"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMaximum
                    stat = "MAXIMUM"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMedian
                    stat = "MEDIAN"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMinimum
                    stat = "MINIMUM"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMinority
                    stat = "MINORITY"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsRange
                    stat = "RANGE"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsStd
                    stat = "STD"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsSum
                    stat = "SUM"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsVariety
                    stat = "VARIETY"
                Case Else
                    Throw New Exception("Unknown esriGeoAnalysisStatisticsEnum type")
            End Select

            fs.statistics_type = stat
            fs.out_raster = sOutput
            ' The tool resolves paths against this workspace environment, the same one
            ' WorkspaceManager builds its temporary names in.
            GP.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)

            GP.TemporaryMapLayers = False
            GP.AddOutputsToMap = False
            GP.ClearMessages()

            Try
                GP.Execute(fs, Nothing)
                ProcessGPExceptions(GP)
            Catch ex As Exception
                ' Attaches the input's ToString text so a failure can be traced to its source.
                ex.Data.Add("orig", orig.ToString)
                Throw ex
            End Try

            ' The result is read back from the temporary output path, so the caller gets a
            ' geodataset rather than a path.
            FocalStatistics = OBSARIA.GIS.Raster.Raster.OpenRasterDataset(System.IO.Path.GetDirectoryName(sOutput), System.IO.Path.GetFileName(sOutput))
        End Function

        ''' <summary>
        ''' Same flow as FocalStatistics, but with a circular neighbourhood whose radius is size
        ''' cells.
        ''' </summary>
        Public Function FocalStatisticsCircle(orig As IGeoDataset, opp As esriGeoAnalysisStatisticsEnum, size As Integer) As IGeoDataset
            ' creates a temporary raster from your datasource, performs a focal statistic,
            ' and returns the new focal statistic raster opened via OBSARIARaster.openRasterDataset

            Dim sInput, sOutput, stat As String

            If TypeOf orig IsNot IGeoDataset Then
                Throw New Exception("Invalid geodataset")
            End If
            If size < 1 Then
                Throw New Exception("Size is less than one.")
            End If

            sInput = WorkspaceManager.GetTempRaster("orig")
            sOutput = WorkspaceManager.GetTempRaster("stats")

            OBSARIA.GIS.Raster.Raster.SaveRaster(orig, System.IO.Path.GetDirectoryName(sInput), System.IO.Path.GetFileName(sInput), True)

            Dim GP As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
            Dim fs As New ESRI.ArcGIS.SpatialAnalystTools.FocalStatistics

            fs.in_raster = sInput
            ' For example, size 2 gives "Circle 2 CELL", a circle with a radius of two cells.
            fs.neighborhood = "Circle " & size & " CELL"

            Select Case opp
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMean
                    stat = "MEAN"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMajority
                    stat = "MAJORITY"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMaximum
                    stat = "MAXIMUM"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMedian
                    stat = "MEDIAN"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMinimum
                    stat = "MINIMUM"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsMinority
                    stat = "MINORITY"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsRange
                    stat = "RANGE"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsStd
                    stat = "STD"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsSum
                    stat = "SUM"
                Case esriGeoAnalysisStatisticsEnum.esriGeoAnalysisStatsVariety
                    stat = "VARIETY"
                Case Else
                    Throw New Exception("Unknown esriGeoAnalysisStatisticsEnum type")
            End Select

            fs.statistics_type = stat
            fs.out_raster = sOutput
            GP.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)

            GP.TemporaryMapLayers = False
            GP.AddOutputsToMap = False
            GP.ClearMessages()

            Try
                GP.Execute(fs, Nothing)
                ProcessGPExceptions(GP)
            Catch ex As Exception
                ex.Data.Add("orig", orig.ToString)
                Throw ex
            End Try

            FocalStatisticsCircle = OBSARIA.GIS.Raster.Raster.OpenRasterDataset(System.IO.Path.GetDirectoryName(sOutput), System.IO.Path.GetFileName(sOutput))
        End Function

        ''' <summary>
        ''' Grows the zones whose value is 1 outward by expandSize cells with the Spatial Analyst
        ''' generalize operator. Other values are not listed in the zone array, so they are not
        ''' grown. On failure it stores the operator's output workspace path under "Parameters" in
        ''' the exception's Data.
        ''' </summary>
        Public Function Expand(input As IGeoDataset, expandSize As Integer) As IGeoDataset

            If TypeOf input IsNot IGeoDataset Then
                Throw New Exception("Invalid input geodataset.")
            End If
            If expandSize < 1 Then
                Throw New Exception("Expand size is less than one.")
            End If

            Dim collapseGDS, output As IGeoDataset
            Dim iGeneralizeOp As ESRI.ArcGIS.SpatialAnalyst.IGeneralizeOp
            Dim zoneArray(0) As Integer
            Try
                collapseGDS = Nothing
                iGeneralizeOp = New ESRI.ArcGIS.SpatialAnalyst.RasterGeneralizeOpClass
                zoneArray(0) = 1
                output = iGeneralizeOp.Expand(input, expandSize, zoneArray)

            Catch ex As Exception
                ' Reads the output workspace through the analysis environment interface of the
                ' same operator, so the reported path is the one Expand was writing to.
                Dim environ As IRasterAnalysisEnvironment = iGeneralizeOp

                Dim ht As New Hashtable

                ht.Add("workspace path", environ.OutWorkspace.PathName)

                ex.Data.Item("Parameters") = ht
                ' A bare Throw rethrows with the original stack trace.
                Throw
            End Try

            Return output
        End Function

        ''' <summary>
        ''' Counterpart of Expand: shrinks the cells of value 1 by shrinkSize cells through the same
        ''' generalize operator, with no added error context.
        ''' </summary>
        Public Function Shrink(input As IGeoDataset, shrinkSize As Integer) As IGeoDataset
            Dim zoneArray(0) As Integer

            If TypeOf input IsNot IGeoDataset Then
                Throw New Exception("Invalid input geodataset.")
            End If
            If shrinkSize < 1 Then
                Throw New Exception("Shrink size is less than one.")
            End If

            Dim iGeneralizeOp As ESRI.ArcGIS.SpatialAnalyst.IGeneralizeOp = New ESRI.ArcGIS.SpatialAnalyst.RasterGeneralizeOpClass
            zoneArray(0) = 1

            Shrink = iGeneralizeOp.Shrink(input, shrinkSize, zoneArray)
        End Function

        ''' <summary>
        ''' Gives each connected group of equal-valued cells its own number. By default diagonal
        ''' neighbours connect (eight-way); passing False limits this to the four edge neighbours.
        ''' The two fixed arguments group cells within zones and add no link field.
        ''' </summary>
        Public Function CalculateRegionGroup(pInputDataset As IGeoDataset, Optional excludedValue As Object = Nothing, _
                                             Optional useDiagonalNeighbours As Boolean = True) As IGeoDataset

            If TypeOf pInputDataset IsNot IGeoDataset Then
                Throw New Exception("Invalid input geodataset.")
            End If

            Dim iOpp As ESRI.ArcGIS.SpatialAnalyst.IGeneralizeOp = New ESRI.ArcGIS.SpatialAnalyst.RasterGeneralizeOpClass

            ' With no excluded value, Reflection.Missing.Value is passed so the COM call treats
            ' that optional argument as omitted rather than receiving Nothing.
            If excludedValue Is Nothing Then
                CalculateRegionGroup = iOpp.RegionGroup(pInputDataset, useDiagonalNeighbours, True, False, Reflection.Missing.Value)
            Else
                CalculateRegionGroup = iOpp.RegionGroup(pInputDataset, useDiagonalNeighbours, True, False, excludedValue)
            End If

        End Function


        ''' <summary>
        ''' Scans the raster attribute table and returns the VALUE with the largest COUNT, skipping
        ''' excludedValue. The comparison is strict, so on a tie the earlier row wins. If no row has
        ''' a positive count, the result is 0. Example: rows (VALUE 1, COUNT 40), (2, 90), (3, 90)
        ''' return 2; with excludedValue 2 they return 3.
        ''' </summary>
        Public Function GetMaxCount(pOutputRaster As IGeoDataset, Optional excludedValue As Integer = -1) As Integer
            If TypeOf pOutputRaster IsNot IGeoDataset Then
                Throw New Exception("Invalid output raster geodataset.")
            End If

            Try
                Dim countField As Integer = 0
                Dim valueField As Integer = 0
                Dim maxArea As Double = 0
                Dim GroupNumberWithMaxArea As Integer = 0
                Dim tmpValue As Double = 0
                Dim tmpGroupNum As Integer = 0

                ' The raster must implement IRaster2 and carry an attribute table with COUNT and
                ' VALUE fields.
                Dim pR2 As ESRI.ArcGIS.DataSourcesRaster.IRaster2 = pOutputRaster
                Dim pTable As ITable = pR2.AttributeTable
                countField = pTable.FindField("COUNT")
                valueField = pTable.FindField("VALUE")

                Dim pCursor As ICursor = pTable.Search(Nothing, False)
                Dim pRow As IRow = pCursor.NextRow
                Do Until pRow Is Nothing
                    tmpValue = pRow.Value(countField)
                    tmpGroupNum = pRow.Value(valueField)

                    If tmpValue > maxArea And Not tmpGroupNum = excludedValue Then
                        maxArea = tmpValue
                        GroupNumberWithMaxArea = tmpGroupNum
                    End If
                    pRow = pCursor.NextRow
                Loop
                ' The cursor is released as soon as the scan ends; an exception inside the loop
                ' skips this release.
                Marshal.ReleaseComObject(pCursor)

                GetMaxCount = GroupNumberWithMaxArea

            Catch ex As Exception
                ' Rethrows the exception unchanged.
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Divides the volume below referenceHeight by the projected area below the same plane,
        ''' which gives the mean depth under that plane. For example, a volume of 500 over an area
        ''' of 250 gives 2. Where no surface lies below the plane, Double division yields NaN or
        ''' Infinity instead of throwing.
        ''' </summary>
        Public Function Calculate3DAreaVolume(pSurface As ISurface, referenceHeight As Double) As Double
            If TypeOf pSurface IsNot ISurface Then
                Throw New Exception("Invalid input surface.")
            End If

            If referenceHeight < 0 Then
                Throw New Exception("Reference height is less than zero.")
            End If

            Dim lakeVolume, lakeArea As Double

            lakeVolume = pSurface.GetVolume(referenceHeight, esriPlaneReferenceType.esriPlaneReferenceBelow)
            lakeArea = pSurface.GetProjectedArea(referenceHeight, esriPlaneReferenceType.esriPlaneReferenceBelow)

            Return lakeVolume / lakeArea

        End Function

        ''' <summary>
        ''' Runs Simplify Line with the bend-simplify algorithm and a tolerance of five cell sizes.
        ''' The input path is the workspace argument joined to InputFile, while OutputFile is handed
        ''' over as given, so a bare name resolves against the geoprocessor workspace from
        ''' WorkspaceManager. A cell size of 0 passes the check and gives a tolerance of 0.
        ''' </summary>
        Public Sub SimplifyLine(InputFile As String, OutputFile As String, workspace As String, cellSize As Double)
            ' Simplify Line - arcmap tool should make this easier

            If String.IsNullOrEmpty(InputFile) Then
                Throw New Exception("InputFile is null or empty string.")
            End If
            If String.IsNullOrEmpty(OutputFile) Then
                Throw New Exception("OutputFile is null or empty string.")
            End If
            If String.IsNullOrEmpty(workspace) Then
                Throw New Exception("workspace is null or empty string.")
            End If
            If cellSize < 0 Then
                Throw New Exception("Cell size is less than zero.")
            End If

            Dim GP As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
            Dim sl As New ESRI.ArcGIS.CartographyTools.SimplifyLine
            Dim tolerance As Double

            GP.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
            GP.TemporaryMapLayers = False
            GP.AddOutputsToMap = False
            sl.algorithm = "BEND_SIMPLIFY"
            'What is the tolerance for simplifying a shoreline? (set at 5 times cell size)
            tolerance = cellSize * 5
            sl.tolerance = tolerance
            ' The workspace argument only builds this input path; it is not the geoprocessor's
            ' workspace environment.
            sl.in_features = workspace & "\" & InputFile 'LineLayer
            sl.out_feature_class = OutputFile

            GP.ClearMessages()

            Try
                GP.Execute(sl, Nothing)
                ProcessGPExceptions(GP)
            Catch ex As Exception
                ex.Data.Add("InputFile", InputFile)
                ex.Data.Add("OutputFile", OutputFile)
                ex.Data.Add("workspace", workspace)
                ex.Data.Add("cellSize", cellSize.ToString)
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Runs Simplify Polygon with the caller's tolerance and algorithm keyword; POINT_REMOVE is
        ''' the default. The keyword is not checked here, so an unknown value surfaces as a tool
        ''' error through ProcessGPExceptions. The whole setup is inside the Try, so even a failure
        ''' while setting the environment carries the input values.
        ''' </summary>
        Public Sub SimplifyPolygon(InputFile As String, OutputFile As String, tolerance As Double, Optional algorithm As String = "POINT_REMOVE")
            ' Simplify polygon - arcmap tool should make this easier

            If String.IsNullOrEmpty(InputFile) Then
                Throw New Exception("InputFile is null or empty string.")
            End If
            If String.IsNullOrEmpty(OutputFile) Then
                Throw New Exception("OutputFile is null or empty string.")
            End If
            If tolerance < 0 Then
                Throw New Exception("Tolerance is less than zero.")
            End If

            Dim GP As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
            Dim sp As New ESRI.ArcGIS.CartographyTools.SimplifyPolygon

            Try
                GP.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
                GP.TemporaryMapLayers = False
                GP.AddOutputsToMap = False
                sp.algorithm = algorithm
                sp.tolerance = tolerance
                sp.in_features = InputFile
                sp.out_feature_class = OutputFile
                GP.ClearMessages()
                GP.Execute(sp, Nothing)
                ProcessGPExceptions(GP)
            Catch ex As Exception
                ex.Data.Add("InputFile", InputFile)
                ex.Data.Add("OutputFile", OutputFile)
                ex.Data.Add("tolerance", tolerance.ToString)
                ex.Data.Add("algorithm", algorithm)
                Throw ex
            End Try
        End Sub

#End Region

    End Module

End Namespace
