' Builds straight cross sections perpendicular to a longitudinal polyline and clips them to a
' bounding polygon. GenerateSeedPoints places points at a fixed interval along the first polyline
' of a feature class and returns a temporary point shapefile. CreateCrossSections takes such a
' seed point path and runs a chain of steps in which each step consumes the path returned by the
' one before: 2D cross sections, station points, elevation and depth, then 3D lines. The input
' paths, extension distance, format string and mode come from the inherited properties that the
' constructors set.
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports OBSARIA.GIS.ArcMap
Imports OBSARIA.GIS.FileGeodatabase
Imports OBSARIA.GIS.GP
Imports OBSARIA.GIS.Features
Imports OBSARIA.GIS.Geometry
Imports OBSARIA.GIS.ShapeFile
Imports System.IO
Imports System.Runtime.InteropServices

Namespace CrossSections

    Public Class CrossSectionLayout
        Inherits CrossSectionLayoutProperties

        ' When creating the auxiliary table of cross section values, long strings are truncated by the layout toolbox GP tool.
        ' Make this length explicit so we can control the truncation process.
        Const m_nStringFieldLength = 255

        ''' <summary>
        ''' Minimum distance added to each end of a cross section before clipping. With
        ''' ExtensionDistance 20 each end grows by 50; with 80 it grows by 80.
        ''' </summary>
        Const m_nInitialExtension As Double = 50

#Region "Constructors"
        ''' <summary>
        ''' Builds from data source objects without a depth raster, and fixes the metric format to
        ''' "#0.00".
        ''' </summary>
        Sub New(inLongitudinalLine As GISDataSource, inBoundingPolygon As GISDataSource, inDEM As GISDataSource, out3DCrossSections As String, fStationInterval As Double, fExtensionDistance As Double, bInterpolate As Boolean, sCrossSectionRootName As String)
            CommonInitialization(inLongitudinalLine.FullPath, inBoundingPolygon.FullPath, inDEM.FullPath, String.Empty, out3DCrossSections, fStationInterval, fExtensionDistance, bInterpolate, "#0.00", sCrossSectionRootName)
        End Sub

        ''' <summary>
        ''' Builds from paths with a depth raster, no extra extension, interpolation on and an empty
        ''' root name.
        ''' </summary>
        Sub New(inLongitudinalLine As String, inBoundingPolygon As String, inDEM As String, inDepthRaster As String, out3DCrossSections As String, fStationInterval As Double, sMetricFormatString As String)
            CommonInitialization(inLongitudinalLine, inBoundingPolygon, inDEM, inDepthRaster, out3DCrossSections, fStationInterval, 0, True, sMetricFormatString, "")
        End Sub

#End Region

#Region "API Methods"
        ''' <summary>
        ''' The seed point path is usually the output of GenerateSeedPoints. If bUseFileGDBWorkspace
        ''' is set and the file geodatabase cannot be created, an exception carrying the attempted
        ''' path is thrown before any cross section is built.
        ''' </summary>
        Public Sub CreateCrossSections(sSeedPoints As String, Optional bUseFileGDBWorkspace As Boolean = True)
            Dim sWorkspacePath As String = WorkspaceManager.WorkspacePath
            If bUseFileGDBWorkspace Then
                Dim sTempFileGDB As String = GIS.FileGeodatabase.FileGeodatabase.GetSafeName(WorkspaceManager.WorkspacePath, "CrossSection")
                If GIS.FileGeodatabase.FileGeodatabase.CreateFileGdbWorkspace(sTempFileGDB, False) Then
                    sWorkspacePath = sTempFileGDB
                Else
                    Dim ex1 As New Exception("Failed to create cross section file geodatabase for temporary layers.")
                    ex1.Data.Add("Temp File GDB Path", sTempFileGDB)
                    Throw ex1
                End If
            End If

            ' Order matters: each call reads the dataset written by the previous call, and the
            ' last call writes OutCrossSections.
            Dim s2DCrossSections As String = Create2DCrossSections(sSeedPoints)
            Dim s2DStationPoints As String = Create2DStationPoints(s2DCrossSections)
            Dim sStationPointsWithZandM As String = GetElevationAndDepth(s2DStationPoints)
            ConvertPointsTo3DLines(sStationPointsWithZandM, m_nStringFieldLength)

            ' Measurements are captured after the GP tool completes so that we can adjust the length and option lines must be drawn.
            If Mode = CrossSectionLayoutProperties.RBTMode.UserInterface Then
                ' Metrics are computed only in UserInterface mode, after the 3D lines exist, so
                ' they read the finished output.
                CrossSectionMeasurements.GenerateCrossSectionMetrics(BoundingPolygon, OutCrossSections, ExtensionDistance, MetricStringformat, m_nStringFieldLength)
            End If
        End Sub

        ''' <summary>
        ''' For each seed point, projects it onto the longitudinal line and takes the normal there.
        ''' Each normal is extended at both ends and written with its station to a temporary
        ''' shapefile. The result is clipped to BoundingPolygon, split into single parts, and only
        ''' the parts touching a seed point are kept. Returns the path of that shapefile.
        ''' </summary>
        Private Function Create2DCrossSections(sSeedPoints As String) As String
            Dim pSeedPoint As IPoint = New ESRI.ArcGIS.Geometry.Point
            Dim pLongitudinalPolyline As IPolyline

            Dim dFromDistance As Double, dOffset As Double, bRightSide As Boolean
            Dim fiDistance, fiSeq As Integer
            Dim pLine As ILine = New ESRI.ArcGIS.Geometry.Line
            Dim pTargetCrossSectionsFeatureBuffer As IFeatureBuffer
            Dim pTargetCrossSectionsFeatureClass, pSeedPointsFC As IFeatureClass
            Dim pTargetCrossSectionsCursor As IFeatureCursor
            Dim pTargetCrossSectionsFeature As IFeature

            Dim pSourceCrossSectionsGeometry As IGeometry
            Dim pCrossSectionPolyline, pLongitudinalCurve As IPolyline

            ' pSeedPointsFC first holds the longitudinal line feature class. It is reassigned to
            ' the seed points later in the method.
            pSeedPointsFC = OBSARIA.GIS.Features.Features.GetFeatureClass(LongitudinalLine)
            ' Validate inputs.
            If Not TypeOf pSeedPointsFC Is IFeatureClass Then
                Dim ex As New Exception("Unable to open polyline feature class.")
                ex.Data.Add("sPolylinePath", LongitudinalLine)
                Throw ex
            End If

            ' Assume the longitudinal polyline is a single part for now!!!
            pSourceCrossSectionsGeometry = OBSARIA.GIS.Features.Features.GetFirstGeometry(pSeedPointsFC)
            ' DirectCast throws if the first geometry is not a polyline. Only that first feature
            ' is used.
            pLongitudinalPolyline = DirectCast(pSourceCrossSectionsGeometry, IPolyline)
            pLongitudinalCurve = pLongitudinalPolyline

            ' Create the temporary feature class to store the cross sections.
            Dim sTempCrossSections As String = WorkspaceManager.GetTempShapeFile("lines")
            pTargetCrossSectionsFeatureClass = OBSARIA.GIS.Features.Features.CreateFeatureClass(sTempCrossSections, esriGeometryType.esriGeometryPolyline, False, OBSARIA.GIS.Features.Features.GetSpatialReference(pSeedPointsFC), Nothing)
            fiSeq = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(pTargetCrossSectionsFeatureClass, "Seq", esriFieldType.esriFieldTypeInteger, 0)
            fiDistance = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(pTargetCrossSectionsFeatureClass, "Distance", esriFieldType.esriFieldTypeDouble, 0)
            ' A buffered insert cursor is used, so rows reach disk only at the Flush further down.
            pTargetCrossSectionsCursor = pTargetCrossSectionsFeatureClass.Insert(True)
            pTargetCrossSectionsFeatureBuffer = pTargetCrossSectionsFeatureClass.CreateFeatureBuffer()
            ' One feature buffer is reused for every insert. Its shape and values are overwritten
            ' on each pass.
            pTargetCrossSectionsFeature = pTargetCrossSectionsFeatureBuffer

            ' Loop through the layers in the starting points input and locate the perpendicular normals in the longitudinal polyline.
            Dim pSeedPointCursor As IFeatureCursor
            Dim pSeedPointFeature As IFeature

            pSeedPointsFC = OBSARIA.GIS.Features.Features.GetFeatureClass(sSeedPoints)

            pSeedPointCursor = pSeedPointsFC.Search(Nothing, True)
            pSeedPointFeature = pSeedPointCursor.NextFeature()

            ' i rises only when a row is inserted, so Seq runs 1, 2, 3 with no gaps.
            Dim i As Integer = 1
            While TypeOf pSeedPointFeature Is IFeature
                ' For each seed point, locate the point perpendicular normal to this location on the longitudinal polyline, and then draw the cross section.
                pLongitudinalPolyline.QueryPointAndDistance(esriSegmentExtension.esriExtendTangents, pSeedPointFeature.Shape, False, pSeedPoint, dFromDistance, dOffset, bRightSide)

                If TypeOf pSeedPoint Is IPoint Then
                    ' Query the normal of the the line a very short distance from the starting point to the "from" point on the longitudinal line.
                    pLongitudinalPolyline.QueryNormal(esriSegmentExtension.esriExtendTangents, dFromDistance, False, 0.1, pLine)

                    pLine = OBSARIA.GIS.Features.Features.ExtendLineByLength(pLine, OBSARIA.GIS.ArcMap.ArcMap.EndEnum.eFrom, System.Math.Max(m_nInitialExtension, ExtensionDistance))
                    pLine = OBSARIA.GIS.Features.Features.ExtendLineByLength(pLine, OBSARIA.GIS.ArcMap.ArcMap.EndEnum.eTo, System.Math.Max(m_nInitialExtension, ExtensionDistance))

                    pCrossSectionPolyline = New ESRI.ArcGIS.Geometry.Polyline
                    pCrossSectionPolyline.FromPoint = pLine.FromPoint
                    pCrossSectionPolyline.ToPoint = pLine.ToPoint

                    ' Add the feature to the output collection.
                    pTargetCrossSectionsFeature.Shape = pCrossSectionPolyline
                    ' Distance holds the station along the longitudinal line, not the length of
                    ' the cross section.
                    pTargetCrossSectionsFeature.Value(fiDistance) = dFromDistance
                    pTargetCrossSectionsFeature.Value(fiSeq) = i
                    pTargetCrossSectionsCursor.InsertFeature(pTargetCrossSectionsFeatureBuffer)
                    i += 1
                End If
                pSeedPointFeature = pSeedPointCursor.NextFeature
            End While
            Marshal.ReleaseComObject(pSeedPointCursor)
            pSeedPointCursor = Nothing
            ' The flush and release must happen before Clip_analysis reads the shapefile;
            ' otherwise buffered rows may be missing.
            pTargetCrossSectionsCursor.Flush()
            Marshal.ReleaseComObject(pTargetCrossSectionsCursor)
            Marshal.ReleaseComObject(pTargetCrossSectionsFeatureBuffer)
            Marshal.ReleaseComObject(pTargetCrossSectionsFeatureClass)
            pTargetCrossSectionsCursor = Nothing
            pTargetCrossSectionsFeatureBuffer = Nothing
            pTargetCrossSectionsFeatureClass = Nothing

            Dim sClippedCrossSections As String = WorkspaceManager.GetTempShapeFile("xsClip")
            ' A cross section that crosses the polygon boundary several times comes out multipart
            ' here.
            OBSARIA.GIS.GP.Analysis.Clip_analysis(sTempCrossSections, BoundingPolygon, sClippedCrossSections)

            ' Prior experience shows that this tool can yield self intersecting polylines in certain cases.
            Dim sSingleCrossSections As String = WorkspaceManager.GetTempShapeFile("xsSingle")
            ' Each piece becomes its own feature, so the unwanted pieces can be dropped one by
            ' one.
            OBSARIA.GIS.GP.DataManagement.MultipartToSinglePart(sClippedCrossSections, sSingleCrossSections)

            ' A random 8-character layer name keeps this layer from colliding with existing layer
            ' names.
            Dim sSingleCrossSectionsLayer As String = WorkspaceManager.GetRandomString(8, True)
            OBSARIA.GIS.GP.DataManagement.MakeFeatureLayer(sSingleCrossSections, sSingleCrossSectionsLayer)

            ' Selects the pieces within 0.000001 of any seed point. The selection is then switched
            ' and deleted, so only those pieces remain in the shapefile.
            OBSARIA.GIS.GP.DataManagement.SelectLayerByLocation(sSingleCrossSectionsLayer, "WITHIN_A_DISTANCE", sSeedPoints, "0.000001", Nothing)
            OBSARIA.GIS.GP.DataManagement.SelectLayerByLocation(sSingleCrossSectionsLayer, Nothing, Nothing, Nothing, "SWITCH_SELECTION")
            OBSARIA.GIS.GP.DataManagement.DeleteFeatures(sSingleCrossSectionsLayer)

            Return sSingleCrossSections
        End Function

#End Region

#Region "Static Methods"

        ''' <summary>
        ''' Stops after nLimitNumber points.
        ''' </summary>
        Public Shared Function GenerateSeedPoints(gisLongitudinalLine As GISDataSource, fInterval As Double, pStartPoint As IPoint, nLimitNumber As Integer) As String
            Return GenerateSeedPoints(gisLongitudinalLine.FullPath, fInterval, pStartPoint, nLimitNumber, 0)
        End Function

        ''' <summary>
        ''' Stops once a station lies more than fLimitDistance from the start station.
        ''' </summary>
        Public Shared Function GenerateSeedPoints(gisLongitudinalLine As GISDataSource, fInterval As Double, pStartPoint As IPoint, fLimitDistance As Double) As String
            Return GenerateSeedPoints(gisLongitudinalLine.FullPath, fInterval, pStartPoint, 0, fLimitDistance)
        End Function

        ''' <summary>
        ''' Starts at the line's from point with no count or distance limit.
        ''' </summary>
        Public Shared Function GenerateSeedPoints(sPolylinePath As String, fInterval As Double) As String
            Return GenerateSeedPoints(sPolylinePath, fInterval, Nothing, 0, 0)
        End Function

        ''' <summary>
        ''' Walks the first polyline from a start station in steps of fInterval and writes each
        ''' point with its Seq and station Distance to a temporary shapefile. A positive
        ''' nLimitNumber takes precedence over fDistanceLimit.
        ''' </summary>
        Private Shared Function GenerateSeedPoints(sPolylinePath As String, fInterval As Double, pStartPoint As IPoint, nLimitNumber As Integer, fDistanceLimit As Double) As String
            Dim pSourceFC As IFeatureClass = OBSARIA.GIS.Features.Features.GetFeatureClass(sPolylinePath)

            ' Validate inputs.
            If Not TypeOf pSourceFC Is IFeatureClass Then
                Dim ex As New Exception("Unable to open polyline feature class.")
                ex.Data.Add("sPolylinePath", sPolylinePath)
                Throw ex
            End If

            Dim csGeometry As IGeometry = OBSARIA.GIS.Features.Features.GetFirstGeometry(pSourceFC)
            Dim pPolyline As IPolyline = DirectCast(csGeometry, IPolyline)
            Dim pCurve As ICurve = pPolyline

            Dim pSeedPoint As IPoint = New ESRI.ArcGIS.Geometry.Point

            Dim dDistance, dFromDistance As Double
            ' With a start point, the start station is its projection on the line. Without one, it
            ' is the from point at station 0. dDistance keeps the start station for the distance
            ' limit.
            If TypeOf pStartPoint Is IPoint Then
                Dim dOffset As Double, bRightSide As Boolean
                pCurve.QueryPointAndDistance(esriSegmentExtension.esriExtendTangents, pStartPoint, False, pSeedPoint, dDistance, dOffset, bRightSide)
                dFromDistance = dDistance
            Else
                pSeedPoint = pCurve.FromPoint
                dDistance = 0
                dFromDistance = 0
            End If

            ' Create the temporary feature class.
            Dim sTempRootLayer As String = WorkspaceManager.GetTempShapeFile("root")
            ' The temporary path is split into a file name and a folder because CreateNewShapeFile
            ' takes them separately.
            Dim pTempFC As IFeatureClass = OBSARIA.GIS.Features.Features.CreateNewShapeFile(System.IO.Path.GetFileName(sTempRootLayer), System.IO.Path.GetDirectoryName(sTempRootLayer), esriGeometryType.esriGeometryPoint, False, OBSARIA.GIS.Features.Features.GetSpatialReference(pSourceFC), Nothing)
            Dim fiSeq As Integer = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(pTempFC, "Seq", esriFieldType.esriFieldTypeInteger, 0)
            Dim fiDistance As Integer = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(pTempFC, "Distance", esriFieldType.esriFieldTypeDouble, 0)
            Dim pTempFCursor As IFeatureCursor = pTempFC.Insert(True)
            Dim pTempFCBuffer As IFeatureBuffer = pTempFC.CreateFeatureBuffer()
            Dim pTempFeature As IFeature = pTempFCBuffer

            Dim bInRange As Boolean = True
            Dim i As Integer = 1
            ' The first point is always written. Example: length 100, interval 30, no limits
            ' writes stations 0, 30, 60 and 90, then stops at 120. A point exactly at the end is
            ' never written.
            While bInRange
                ' Append the seed point to the output feature class. (Dont' test the boundaries of the polygon)
                If TypeOf pSeedPoint Is IPoint Then
                    pTempFeature.Shape = pSeedPoint
                    pTempFeature.Value(fiDistance) = dFromDistance
                    pTempFeature.Value(fiSeq) = i
                    pTempFCursor.InsertFeature(pTempFCBuffer)
                End If
                i += 1

                ' Advance to the next point, and set the range flag.
                dFromDistance += fInterval
                ' QueryPoint without extension overwrites pSeedPoint in place for the next pass.
                pCurve.QueryPoint(esriSegmentExtension.esriNoExtension, dFromDistance, False, pSeedPoint)

                ' A negative interval walks backwards. For example, start 50 and interval -20
                ' writes 50, 30 and 10, then stops at -10.
                If dFromDistance <= 0 Then bInRange = False
                If dFromDistance >= pCurve.Length Then bInRange = False
                If nLimitNumber > 0 Then ' A limit number wins.
                    ' After each write i is one ahead, so with nLimitNumber 3 the loop stops after
                    ' the third point.
                    If i > nLimitNumber Then bInRange = False
                Else
                    If fDistanceLimit > 0 Then
                        ' Example: start 50, interval 20, limit 40 writes 50, 70 and 90. It stops
                        ' at 110 because the difference of 60 exceeds 40, while 90 is kept since
                        ' 40 is not greater than 40.
                        If Math.Abs(dFromDistance - dDistance) > fDistanceLimit Then bInRange = False
                    End If
                End If
            End While
            ' Flushes the buffered inserts before releasing, so the returned shapefile contains
            ' every point.
            pTempFCursor.Flush()
            Marshal.ReleaseComObject(pTempFCursor)
            Marshal.ReleaseComObject(pTempFCBuffer)
            Marshal.ReleaseComObject(pTempFC)
            pTempFCursor = Nothing
            pTempFCBuffer = Nothing
            pTempFC = Nothing

            Return sTempRootLayer
        End Function

#End Region

    End Class
End Namespace
