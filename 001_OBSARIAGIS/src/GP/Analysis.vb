Imports System.Runtime.InteropServices.Marshal
Imports ESRI.ArcGIS.geodatabase
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.Geoprocessor
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.DataManagementTools

Imports System.IO



Namespace GP
''' <summary>
''' Each public method checks its arguments, then configures one ArcGIS tool and runs it on a new
''' Geoprocessor whose workspace is WorkspaceManager.WorkspacePath. On failure it adds its
''' parameters to the exception's Data and rethrows.
''' </summary>
Public Module Analysis
#Region "joins"

    ''' <summary>
    ''' Joins the attributes of joinFeatures onto targetFeatures by location and writes the result
    ''' to outFeatures. Both inputs must be existing files, and outFeatures only needs to be
    ''' non-null.
    ''' </summary>
    Public Sub SpatialJoin_Analysis(targetFeatures As FileInfo, joinFeatures As FileInfo, outFeatures As FileInfo, Optional joinOperation As String = "JOIN_ONE_TO_ONE", Optional joinType As Boolean = True)

        ' checks
        If TypeOf targetFeatures Is FileInfo Then
            ' FileInfo.Exists is false for directories and for paths inside a file geodatabase, so
            ' only inputs that are plain files on disk, such as shapefiles, pass here.
            If Not targetFeatures.Exists Then
                Throw New System.Exception("Target Features do not exist.")
            End If
        Else
            Throw New System.Exception("Invalid target features.")
        End If
        If TypeOf joinFeatures Is FileInfo Then
            If Not joinFeatures.Exists Then
                Throw New System.Exception("Join Features do not exist.")
            End If
        Else
            Throw New System.Exception("Invalid join features.")
        End If
        If Not TypeOf outFeatures Is FileInfo Then
            Throw New System.Exception("Invalid out features.")
        End If
        If String.IsNullOrEmpty(joinOperation) Then
            Throw New System.Exception("Invalid join operation")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim sj As New ESRI.ArcGIS.AnalysisTools.SpatialJoin
        sj.target_features = targetFeatures.FullName
        sj.join_features = joinFeatures.FullName
        sj.out_feature_class = outFeatures.FullName
        sj.join_operation = joinOperation
        sj.join_type = joinType

        ' set environment
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        ' No output or temporary layers are added to the map for this run.
        gp.AddOutputsToMap = False
        ' Clearing here means the messages examined after Execute come only from this call.
        gp.ClearMessages()

        ' execute gp
        Try
            ' Nothing is passed as the cancel tracker, so this run cannot be cancelled from here.
            gp.Execute(sj, Nothing)
            ' Whatever ProcessGPExceptions throws is also caught below and gets the parameters
            ' attached.
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ' Data.Add requires each key to be new on this exception; a key already present throws
            ' ArgumentException from inside the handler.
            ex.Data.Add("targetfeatures", targetFeatures.FullName)
            ex.Data.Add("joinfeatures", joinFeatures.FullName)
            ex.Data.Add("outfeatures", outFeatures.FullName)
            ex.Data.Add("joinoperation", joinOperation)
            ex.Data.Add("jointype", joinType.ToString)
            Throw ex
        End Try
    End Sub
#End Region


#Region " aggregate polygon "
    ''' <summary>
    ''' It aggregates input polygons to create polygons that have smooth, straightened, and orthogonal edges, merging adjacent features if necessary. Input features with small polygons closer together than the aggregation distance will be merged, if each of these smaller polygons is within the minimum area and minimum hole size specified.
    ''' </summary>
    ''' <param name="inFeatures">The input polygon features.</param>
    ''' <param name="outFeatures">The new output feature class of aggregated polygons.</param>
    ''' <param name="aggregationDistance">All input polygons that are closer than this distance will be grouped together with a line connecting the group to visually show the aggregation relationship. This line represents the shortest distance between the source polygons. The grouped polygons are then aggregated together to create a single feature that is an orthogonal rectangular or circular shape. Orthogonal rectangular shapes are used to aggregate and square groups of rectangles, while circular shapes are used to aggregate groups that are generally circular.</param>
    ''' <param name="minArea">Input polygons that have been smoothed or straightened could get unwanted small features adjacent to the main polygon. For this reason, the minimum area allows you to control and eliminate these extraneous smaller features that are not orthogonally straightened. This is the preferred method of cleaning up these smaller, unwanted polygons rather than generalizing the data prior to smoothing and straightening since that could have a detrimental effect on your data.</param>
    ''' <param name="minHoleSize">The minimum hole size allows you to fill in holes that are smaller than the minimum hole size.</param>
    ''' <param name="orthogonality">There are three orthogonality options: Orthogonal - This option is the default and applies both smoothing and straightening. Sometimes, one or more corner vertices are not removed during smoothing and result in an orthogonal vertex or a straight line that is not at 90-degree angles. Therefore, it is always recommended that you apply this option. Not Straightened - This option smooths out the input line(s) using a curve-fitting technique, handles minimum area and minimum hole options, but the output polygon will be smoothed overall and the vertices will not be precisely placed at 90-degree angles. Diagonals - This option is only available whenan orthogonal orthogonality specified, otherwise this parameter is disabled. There are cases where you might want to maintain the corner bends of the polygon that might otherwise be removed using an orthogonal option. This is often the case when there are minor differences on the corners that you know are there and are relevant to your data.</param>
    Public Sub AggregatePolygons(inFeatures As String, outFeatures As String, aggregationDistance As String, minArea As String, minHoleSize As String, orthogonality As String)

        ' These checks reject only null or empty text, so the values' content is validated by the
        ' tool itself.
        If String.IsNullOrEmpty(inFeatures) = True Then
            Throw New System.Exception("Invalid or null input features")
        End If
        If String.IsNullOrEmpty(outFeatures) = True Then
            Throw New System.Exception("Invalid or null output features")
        End If
        If String.IsNullOrEmpty(aggregationDistance) = True Then
            Throw New System.Exception("Invalid or null aggregation distance")
        End If
        If String.IsNullOrEmpty(minArea) = True Then
            Throw New System.Exception("Invalid or null minimum area")
        End If
        If String.IsNullOrEmpty(minHoleSize) = True Then
            Throw New System.Exception("Invalid or null minimum hole size")
        End If
        If String.IsNullOrEmpty(orthogonality) = True Then
            Throw New System.Exception("Invalid or null orthogonality option")
        End If

        ' settup tool
        Dim g As New ESRI.ArcGIS.CartographyTools.AggregatePolygons
        ' These strings are passed to the tool unparsed, and a distance or area may carry its unit
        ' in the text, e.g. "10 Meters". A malformed value fails only at Execute, not in the
        ' checks above.
        g.in_features = inFeatures
        g.out_feature_class = outFeatures
        g.aggregation_distance = aggregationDistance
        g.minimum_area = minArea
        g.minimum_hole_size = minHoleSize
        g.orthogonality_option = orthogonality
        g.out_table = Nothing

        ' set environment
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = False
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(g, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ex.Data.Add("in_features", inFeatures)
            ex.Data.Add("out_features", outFeatures)
            ex.Data.Add("aggregation_distance", aggregationDistance)
            ex.Data.Add("minimum_area", minArea)
            ex.Data.Add("minimum_hole_size", minHoleSize)
            ex.Data.Add("orthogonality_option", orthogonality)
            Throw ex
        End Try

        ' The aggregate polygon tool seems be automoticcally creating a out_table.dbf sort of table, which needs to be deleted. 
        If g.out_table IsNot Nothing Then
            ' File.Delete does not throw when the file is absent, so the .xml file is deleted
            ' whether or not it was written. This block runs only after a successful run, because
            ' a failure rethrows above.
            File.Delete(g.out_table)
            File.Delete(g.out_table & ".xml")
        End If

    End Sub
#End Region

#Region "summary statistics"

    ''' <summary>
    ''' Builds a near table between two existing feature files. outTable is a path or name, and a
    ''' relative name resolves against the workspace. searchRadius is passed as text, e.g. "50".
    ''' </summary>
    Public Sub NearTable(inFeatures As FileInfo, nearFeatures As FileInfo, outTable As String, Optional searchRadius As String = "50", Optional location As Boolean = False, Optional angle As Boolean = False, Optional closest As Boolean = True,
                         Optional count As Long = 3)

        ' checks
        If TypeOf inFeatures Is FileInfo Then
            If Not inFeatures.Exists Then
                Throw New System.Exception("Input features do not exist.")
            End If
        Else
            Throw New System.Exception("Invalid input features.")
        End If
        If TypeOf nearFeatures Is FileInfo Then
            If Not nearFeatures.Exists Then
                Throw New System.Exception("Near features do not exist.")
            End If
        Else
            Throw New System.Exception("Invalid near features.")
        End If
        If String.IsNullOrEmpty(outTable) Then
            Throw New System.Exception("outtable is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim st As New ESRI.ArcGIS.AnalysisTools.GenerateNearTable
        st.in_features = inFeatures.FullName
        st.near_features = nearFeatures.FullName
        st.out_table = outTable
        st.search_radius = searchRadius
        st.location = CStr(location)
        st.angle = CStr(angle)
        ' CStr turns the Boolean into the text "True" or "False", which is what the tool receives
        ' as its closest option.
        st.closest = CStr(closest)
        ' CInt narrows the Long count, so a value above 2,147,483,647 throws OverflowException
        ' before the tool runs.
        st.closest_count = CInt(count)

        ' set environment
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = False
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(st, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ex.Data.Add("in_features", inFeatures.FullName)
            ex.Data.Add("near_features", nearFeatures.FullName)
            ex.Data.Add("out_table", outTable)
            ex.Data.Add("search_radius", searchRadius)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Computes summary statistics of inTable into outTable. All four strings must be non-empty or
    ''' an exception is thrown before any tool is created.
    ''' </summary>
    Public Sub SummaryStats(inTable As String, outTable As String, fieldCalcs As String, Optional caseField As String = "NEAR_DIST")

        ' checks
        If String.IsNullOrEmpty(inTable) Then
            Throw New System.Exception("intable is null or empty string.")
        End If
        If String.IsNullOrEmpty(outTable) Then
            Throw New System.Exception("outtable is null or empty string.")
        End If
        If String.IsNullOrEmpty(fieldCalcs) Then
            Throw New System.Exception("fieldcalcs is null or empty string.")
        End If
        If String.IsNullOrEmpty(caseField) Then
            Throw New System.Exception("casefield is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim st As New ESRI.ArcGIS.AnalysisTools.Statistics
        st.in_table = inTable
        st.out_table = outTable
        ' statistics_fields takes "field statistic" pairs separated by semicolons, e.g. "NEAR_DIST
        ' MIN;NEAR_DIST MAX".
        st.statistics_fields = fieldCalcs
        st.case_field = caseField

        ' set environment
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = False
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(st, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ex.Data.Add("in_table", inTable)
            ex.Data.Add("out_table", outTable)
            ex.Data.Add("fieldcalcs", fieldCalcs)
            ex.Data.Add("case_field", caseField)
            Throw ex
        End Try
    End Sub
#End Region

#Region "buffer"

    ''' <summary>
    ''' Buffers inFeatures into outFC. Every option string must be non-empty, and bufferDistance
    ''' must be zero or greater.
    ''' </summary>
    Public Sub Buffer(sFolder As String, bufferDistance As Double, inFeatures As String, outFC As String, lineSide As String, lineEndType As String, dissolve As String)

        ' checks
        If String.IsNullOrEmpty(sFolder) Then
            Throw New System.Exception("sFolder is null or empty string.")
        End If
        If String.IsNullOrEmpty(inFeatures) Then
            Throw New System.Exception("in_features is null or empty string.")
        End If
        If String.IsNullOrEmpty(outFC) Then
            Throw New System.Exception("out_feature_class is null or empty string.")
        End If
        If String.IsNullOrEmpty(lineSide) Then
            Throw New System.Exception("line_side is null or empty string.")
        End If
        If String.IsNullOrEmpty(lineEndType) Then
            Throw New System.Exception("line_end_type is null or empty string.")
        End If
        If String.IsNullOrEmpty(dissolve) Then
            Throw New System.Exception("dissolve_option is null or empty string.")
        End If
        ' Zero passes this check, and only a negative distance is rejected.
        If (bufferDistance < 0) Then
            Throw New System.Exception("bufferDistance is less than zero.")
        End If

        ' settup tool
        Dim bt As New ESRI.ArcGIS.AnalysisTools.Buffer
        bt.in_features = inFeatures
        bt.out_feature_class = outFC
        ' A bare number carries no unit, so the tool applies the linear unit of the input's
        ' coordinate system.
        bt.buffer_distance_or_field = bufferDistance
        bt.line_side = lineSide
        bt.line_end_type = lineEndType
        bt.dissolve_option = dissolve

        ' set environment
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = False
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(bt, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception

            ex.Data.Add("in_features", inFeatures)
            ex.Data.Add("out_feature_class", outFC)
            ex.Data.Add("bufferDistance", bufferDistance.ToString)
            ex.Data.Add("line_side", lineSide)
            ex.Data.Add("line_end_type", lineEndType)
            ex.Data.Add("dissolve_option", dissolve)
            Throw ex
        End Try
    End Sub
#End Region

#Region "smooth"

    ''' <summary>
    ''' Smooths polygons into a feature class under sFolder. Every option string must be non-empty,
    ''' and the tolerance must be zero or greater.
    ''' </summary>
    Public Sub SmoothPolygon(sFolder As String, smoothTolerance As Double, inFeatures As String, outFC As String, algorithm As String, endPointOption As String, errorOption As String)

        ' checks
        If String.IsNullOrEmpty(sFolder) Then
            Throw New System.Exception("sFolder is null or empty string.")
        End If
        If String.IsNullOrEmpty(inFeatures) Then
            Throw New System.Exception("in_features is null or empty string.")
        End If
        If String.IsNullOrEmpty(outFC) Then
            Throw New System.Exception("out_feature_class is null or empty string.")
        End If
        If String.IsNullOrEmpty(algorithm) Then
            Throw New System.Exception("algorithm is null or empty string.")
        End If
        If String.IsNullOrEmpty(endPointOption) Then
            Throw New System.Exception("endpoint_option is null or empty string.")
        End If
        If String.IsNullOrEmpty(errorOption) Then
            Throw New System.Exception("error_option is null or empty string.")
        End If
        ' Zero passes this check, and only a negative tolerance is rejected.
        If (smoothTolerance < 0) Then
            Throw New System.Exception("smoothTolerance is less than zero.")
        End If

        ' settup tool
        Dim sp As New ESRI.ArcGIS.CartographyTools.SmoothPolygon
        sp.in_features = inFeatures
        ' Path.Combine returns outFC unchanged when it is already rooted, e.g. "D:\out\s.shp".
        ' Otherwise "C:\work" and "s.shp" give "C:\work\s.shp".
        sp.out_feature_class = Path.Combine(sFolder, outFC)
        sp.algorithm = algorithm
        sp.tolerance = smoothTolerance
        sp.endpoint_option = endPointOption
        sp.error_option = errorOption

        ' set environment
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        ' Unlike the other operations in this module, this one adds the smoothed output to the
        ' map.
        gp.AddOutputsToMap = True
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(sp, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception

            ex.Data.Add("in_features", inFeatures)
            ex.Data.Add("out_feature_class", outFC)
            ex.Data.Add("algorithm", algorithm)
            ex.Data.Add("smoothTolerance", smoothTolerance.ToString)
            ex.Data.Add("endpoint_option", endPointOption)
            ex.Data.Add("error_option", errorOption)
            Throw ex
        End Try
    End Sub
#End Region

#Region "dissolve"

    ''' <summary>
    ''' Input and output paths are each built from a folder and a file name, and none of the four
    ''' may be empty.
    ''' </summary>
    Public Sub Dissolve(sInputFolder As String, sInputFilename As String, sOutputFolder As String, sOutputFilename As String)

        ' checks
        If String.IsNullOrEmpty(sInputFolder) Then
            Throw New System.Exception("sInputFolder is null or empty string.")
        End If
        If String.IsNullOrEmpty(sInputFilename) Then
            Throw New System.Exception("sInputFilename is null or empty string.")
        End If
        If String.IsNullOrEmpty(sOutputFolder) Then
            Throw New System.Exception("sOutputFolder is null or empty string.")
        End If
        If String.IsNullOrEmpty(sOutputFilename) Then
            Throw New System.Exception("sOutputFilename is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim tool As New ESRI.ArcGIS.DataManagementTools.Dissolve

        Dim sInFeatures As String = Path.Combine(sInputFolder, sInputFilename)
        Dim bViewResults As Boolean = False
        tool.in_features = sInFeatures
        ' No dissolve field is given, so all input features are merged into a single output
        ' feature.
        tool.out_feature_class = Path.Combine(sOutputFolder, sOutputFilename)

        ' set environment
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = False
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(tool, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception

            ex.Data.Add("sInputFolder", sInputFolder)
            ex.Data.Add("sInputFilename", sInputFilename)
            ex.Data.Add("sOutputFolder", sOutputFolder)
            ex.Data.Add("sOutputFilename", sOutputFilename)
            Throw ex
        End Try
    End Sub
#End Region

#Region "near"

    ''' <summary>
    ''' Finds, for each input point, the nearest location on the curve features and writes the
    ''' results to outPoints.
    ''' </summary>
    Public Sub Near(inPoints As FileInfo, inCurve As FileInfo, outPoints As FileInfo)

        ' checks
        If Not TypeOf inPoints Is FileInfo Then
            Throw New System.Exception("Invalid input features.")
        End If
        If Not TypeOf inCurve Is FileInfo Then
            Throw New System.Exception("Invalid curve features.")
        End If
        If Not TypeOf outPoints Is FileInfo Then
            Throw New System.Exception("Invalid output points.")
        End If

        Dim inCurveShp As FileInfo = inCurve

        ' If inCurve is in a file geodatabase, then it needs to be converted to a shapefile
        If ArcMap.ArcMap.IsPathAFileGeodatabase(inCurve.FullName) = True Then
            Conversion.FeatureClassToShapeFile(inCurve.FullName, WorkspaceManager.WorkspacePath)
            ' The exported shapefile is looked for under the feature class name, e.g.
            ' C:\data\a.gdb\coast becomes WorkspacePath\coast.shp. ChangeExtension appends .shp
            ' because the name carries no extension.
            Dim curvePath As String = Path.Combine(WorkspaceManager.WorkspacePath, Path.GetFileNameWithoutExtension(inCurve.FullName))
            curvePath = Path.ChangeExtension(curvePath, "shp")
            inCurveShp = New FileInfo(curvePath)
        End If

        ' settup tool
        Dim sp As New ShapefileProcessor.Near
        Dim sptool As New ShapefileProcessor.NearTool
        sptool.in_points = inPoints
        sptool.in_curve = inCurveShp
        sptool.out_points = outPoints

        ' execute gp
        Try
            ' This tool does not run through the geoprocessor, so no workspace environment applies
            ' and no GP messages are examined. Only exceptions thrown by Execute reach the
            ' handler.
            sp.Execute(sptool)
        Catch ex As Exception
            ex.Data.Add("sInFeatures", inPoints.FullName)
            ' The path recorded is the curve as passed in, not the exported shapefile.
            ex.Data.Add("incurve", inCurve.FullName)
            ex.Data.Add("outpoints", outPoints.FullName)
            Throw ex
        End Try
    End Sub

#End Region

#Region "clip"

    Public Sub Clip_analysis(inFeatures As String, clipFeatures As String, outFeatures As String)

        ' checks
        If String.IsNullOrEmpty(inFeatures) Then
            Throw New System.Exception("sInFeatures is null or empty string.")
        End If
        If String.IsNullOrEmpty(clipFeatures) Then
            Throw New System.Exception("sClipFeatures is null or empty string.")
        End If
        If String.IsNullOrEmpty(outFeatures) Then
            Throw New System.Exception("sOutFeatures is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim ct As New ESRI.ArcGIS.AnalysisTools.Clip()

        ct.in_features = inFeatures
        ' The output keeps only the parts of inFeatures that fall inside clipFeatures.
        ct.clip_features = clipFeatures
        ct.out_feature_class = outFeatures

        ' set environment
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = False
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(ct, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ex.Data.Add("sInFeatures", inFeatures)
            ex.Data.Add("sClipFeatures", clipFeatures)
            ex.Data.Add("sOutFeatures", outFeatures)
            Throw ex
        End Try
    End Sub
#End Region

#Region " create thiessen polygons "
    Public Sub Thiessen(inFeatures As String, outFeatures As String)

        ' checks
        If String.IsNullOrEmpty(inFeatures) = True Then
            Throw New System.Exception("Invalid or null input features")
        End If
        If String.IsNullOrEmpty(outFeatures) = True Then
            Throw New System.Exception("Invalid or null output features")
        End If

        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim ctp As New ESRI.ArcGIS.AnalysisTools.CreateThiessenPolygons
        ' TemporaryMapLayers and AddOutputsToMap are not set here, so the geoprocessor's own
        ' defaults apply.
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)

        ctp.in_features = inFeatures
        ctp.out_feature_class = outFeatures
        Try
            gp.ClearMessages()
            gp.Execute(ctp, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ex.Data.Add("sInFeatures", inFeatures)
            ex.Data.Add("sOutFeatures", outFeatures)
            Throw ex
        End Try

    End Sub
#End Region

#Region "buffer"

    ''' <summary>
    ''' makes geoprocessing process with buffer
    ''' </summary>
    ''' <param name="inFeatures">in  feature class</param>
    ''' <param name="outFeatures">out feature class</param>
    ''' <param name="distance">buffer distance</param>
    Public Sub Buffer(inFeatures As String, outFeatures As String, distance As Double, Optional lineSide As String = "FULL", Optional lineEndType As String = "ROUND", Optional dissolve As String = "NONE")

        'checks
        If String.IsNullOrEmpty(inFeatures) Then
            Throw New System.Exception("inFeatures is null or empty string.")
        End If
        If String.IsNullOrEmpty(outFeatures) Then
            Throw New System.Exception("outFeatures is null or empty string.")
        End If
        ' Zero is rejected here as well, so the distance must be strictly positive.
        If (distance <= 0) Then
            Throw New System.Exception("distance is less than zero.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim bt As New ESRI.ArcGIS.AnalysisTools.Buffer()
        bt.in_features = inFeatures
        bt.out_feature_class = outFeatures
        bt.buffer_distance_or_field = distance
        bt.line_side = lineSide
        bt.line_end_type = lineEndType
        bt.dissolve_option = dissolve

        ' set environment
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = False
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(bt, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ex.Data.Add("inFeatures", inFeatures)
            ex.Data.Add("outFeatures", outFeatures)
            ex.Data.Add("distance", distance.ToString)
            Throw ex
        End Try
    End Sub
#End Region

#Region "intersect"

    ''' <summary>
    ''' Intersects the listed inputs, and the output holds only areas common to them.
    ''' </summary>
    Public Sub Intersect(inFeatures As String, outFeatures As String)

        ' checks
        If String.IsNullOrEmpty(inFeatures) Then
            Throw New System.Exception("inFeatures is null or empty string.")
        End If
        If String.IsNullOrEmpty(outFeatures) Then
            Throw New System.Exception("outFeatures is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor()
        Dim ip As New ESRI.ArcGIS.AnalysisTools.Intersect()
        ' All inputs go in this one string as a semicolon-separated list, e.g.
        ' "roads.shp;parcels.shp".
        ip.in_features = inFeatures
        ip.out_feature_class = outFeatures

        ' set environment
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = False
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(ip, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ex.Data.Add("inFeatures", inFeatures)
            ex.Data.Add("outFeatures", outFeatures)
            Throw ex
        End Try
    End Sub

#End Region

#Region " Erase "
    ''' <summary>
    ''' Removes from inFeatures every part covered by eraseFeatures, and none of the three paths may
    ''' be empty.
    ''' </summary>
    Public Sub Erase_analysis(inFeatures As String, eraseFeatures As String, outFeatures As String)

        ' checks
        If String.IsNullOrEmpty(inFeatures) Then
            Throw New System.Exception("inFeatures is null or empty string.")
        End If
        If String.IsNullOrEmpty(eraseFeatures) Then
            Throw New System.Exception("eraseFeatures is null or empty string.")
        End If
        If String.IsNullOrEmpty(outFeatures) Then
            Throw New System.Exception("outFeatures is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor()
        Dim et As New ESRI.ArcGIS.AnalysisTools.Erase()
        et.in_features = inFeatures
        et.out_feature_class = outFeatures
        ' Argument order matters here, because the output keeps the parts of inFeatures that lie
        ' outside eraseFeatures. Swapping the two gives a different result.
        et.erase_features = eraseFeatures

        ' set environment
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = False
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(et, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ex.Data.Add("inFeatures", inFeatures)
            ex.Data.Add("eraseFeatures", eraseFeatures)
            ex.Data.Add("outFeatures", outFeatures)
            Throw ex
        End Try
    End Sub
#End Region

End Module
End Namespace
