Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Framework
Imports System.Runtime.InteropServices


Namespace Thalweg
''' <summary>
''' Traces a thalweg between the two ends of a surveyed reach, using a least-cost path over a
''' DEM-derived cost surface.
''' </summary>
Public Module Thalweg

#Region "Public methods."

    ' ********************************************************************
    ' Public Sub CreateThalweg
    '
    ' inDEMPath: the DEM pathname. The DEM must be 2m resolution. 
    ' inWatersEdgePoints: the waters edge points feature class. This feature class 
    '                     must contain a field called "DESCRIPTIO" or "DESCRIPTION" that stores 
    '                     the "Left Bank" and "Right Bank" descriptions.
    ' outThalwegPath: the output Thalweg feature class.
    ' fPoolWeight: the ratio that represents the downstream gradient.
    '
    ' The adjusted DEM is computed by taking the power function of ( DEM - MIN(DEM))
    '
    ' Given an upstream point to a downstream outflow point the path distance
    ' is calculated from the adjusted DEM. The upstream and downstream using
    ' this path and adjusted DEM.
    ' ********************************************************************
    Public Sub CreateThalweg(ByVal inDEMPath As String, ByVal inWatersEdgePoints As String, ByVal outThalwegPath As String, _
        Optional ByVal fPoolWeight As Double = 10, Optional ByVal fSmoothingTolerance As Double = 1)

        If String.IsNullOrEmpty(inDEMPath) = True Then
            Throw New System.Exception("inDEMPath is null or empty string.")
        End If

        If String.IsNullOrEmpty(inWatersEdgePoints) = True Then
            Throw New System.Exception("inWatersEdgePoints is null or empty string.")
        End If

        If String.IsNullOrEmpty(outThalwegPath) = True Then
            Throw New System.Exception("outThalwegPath is null or empty string.")
        End If

        ' fPoolWeight is the base of the cost power. A weight of 1 gives every cell the same cost,
        ' and a weight between 0 and 1 makes higher cells cheaper than lower ones.
        If fPoolWeight <= 0 Then
            Throw New System.Exception("Thalweg.CreateThalweg(): The pool weight " + fPoolWeight.ToString() + " must be greater than zero.")
        End If

        ' The tolerance is passed unchanged to the PAEK smoothing, so it is in the map units of
        ' the output.
        If fSmoothingTolerance <= 0 Then
            Throw New System.Exception("Thalweg.CreateThalweg(): The smooth tolerance " & fSmoothingTolerance & " is in the map data units and must be greater than zero.")
        End If

        Try
            Create(inDEMPath, inWatersEdgePoints, outThalwegPath, fPoolWeight, fSmoothingTolerance)
        Catch ex As System.Exception
            ex.Data.Add("inDEMPath", inDEMPath)
            ex.Data.Add("outThalwegPath", outThalwegPath)
            ex.Data.Add("fPoolWeight", fPoolWeight)
            ex.Data.Add("fSmoothingTolerance", fSmoothingTolerance)
            ' Create may already have attached this key. Exception.Data.Add rejects a duplicate
            ' key.
            If (ex.Data.Contains("inWatersEdgePoints") = False) Then
                ex.Data.Add("inWatersEdgePoints", inWatersEdgePoints)
            End If
            Throw ex
        End Try

    End Sub

#End Region

#Region "Private methods."

    ''' <summary>
    ''' The steps run in order. Thiessen lines are built, then bank-separating lines are marked and
    ''' counted, then the end flow points are found, and then the least-cost path is traced.
    ''' </summary>
    Private Sub Create(ByVal inDEMPath As String, ByVal inWatersEdgePoints As String, ByVal outThalwegPath As String, _
                ByVal fPoolWeight As Double, ByVal fSmoothingTolerance As Double)

        Dim pFp2D As IFeatureClass = OBSARIA.GIS.Features.Features.GetFeatureClass(inWatersEdgePoints)
        Dim fieldWatersEdgeDescription As Integer

        If TypeOf pFp2D Is IFeatureClass = False Then
            Dim ex As New System.Exception("Unable to open waters edge point feature class")
            ex.Data.Add("inWatersEdgePoints", inWatersEdgePoints)
            Throw ex
        End If

        ' Shapefile field names are limited to 10 characters, so "DESCRIPTION" is stored as
        ' "DESCRIPTIO" in shapefiles. The shorter name is tried first for that reason.
        fieldWatersEdgeDescription = pFp2D.FindField("DESCRIPTIO")
        If fieldWatersEdgeDescription < 0 Then
            fieldWatersEdgeDescription = pFp2D.FindField("DESCRIPTION")
            If fieldWatersEdgeDescription < 0 Then
                Throw New System.Exception("Thalweg.CreateThalweg(): The waters edge ShapeFile must contain a description field called 'DESCRIPTIO' or 'DESCRIPTION' that contains the left bank and right bank information.")
            End If
        End If

        '*********************************************************************
        ' Create thiessen polygons from the waters edge points to the polylines
        '*********************************************************************
        Dim spolys As String = WorkspaceManager.GetTempShapeFile("TPoly")
        ' Each Thiessen polygon contains the area closer to its point than to any other waters
        ' edge point.
        GP.Analysis.Thiessen(inWatersEdgePoints, spolys)
        Dim pFpolys As IFeatureClass = OBSARIA.GIS.Features.Features.GetFeatureClass(spolys)
        Errors.Errors.UpdateStatus("Generate Thiessen Polygons.", True, 1, Nothing)

        Dim pLines As String = WorkspaceManager.GetTempShapeFile("Tline")
        ' Each shared Thiessen edge becomes one line carrying LEFT_FID and RIGHT_FID, the polygons
        ' on either side. An edge lies midway between two waters edge points, so these lines act
        ' as a centreline wherever the two points are on opposite banks.
        GP.DataManagement.PolygonToLine(spolys, pLines)
        Dim pFLines As IFeatureClass = OBSARIA.GIS.Features.Features.GetFeatureClass(pLines)
        Errors.Errors.UpdateStatus("Thiessen polygons converted to lines.", True, 1, Nothing)

        ' Keep defaults to 0, so only segments marked below are picked up by the Keep = 1 and Keep
        ' > 0 tests.
        Dim nKeepCenterLineSegment As Integer = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(pFLines, "Keep", esriFieldType.esriFieldTypeInteger, 0)
        If nKeepCenterLineSegment < 0 Then
            Throw New System.Exception("Thalweg.CreateThalweg(): Unable to create the field 'Keep' in the thiessen polyline ShapeFile.")
        End If

        ' With recycling True the same feature object is reused by each NextFeature call. pFLine
        ' is only valid until the next call.
        Dim pfcur As IFeatureCursor = pFLines.Update(Nothing, True)
        Dim pFLine As IFeature = pfcur.NextFeature
        Dim nRightLeftBankCounter As Integer = 0

        ' Mark the centerline segments that separate points of different banks.
        Do Until TypeOf pFLine Is IFeature = False

            ' Extracting the points joined by this thiessen center line
            ' segment to check which bank they belong to.
            Dim pLeftPointFeature As IFeature = Nothing
            Dim pRightPointFeature As IFeature = Nothing

            ' Lines on the outer edge of the Thiessen set have no polygon on one side. They get
            ' Nothing here and are skipped by the check below.
            pLeftPointFeature = GetThiessenPointFeature(pFLine, "LEFT_FID", pFLines, pFp2D, pFpolys)
            pRightPointFeature = GetThiessenPointFeature(pFLine, "RIGHT_FID", pFLines, pFp2D, pFpolys)

            ' If the joined points are in different banks with respect to fish's upstream movement, 
            ' then the center line segment is useful later in the Thalweg.
            If (TypeOf pLeftPointFeature Is IFeature = True) And _
               (TypeOf pRightPointFeature Is IFeature = True) Then

                ' The condition for different banks is specified in the description fields of each of the points.
                ' A Thalweg region is between a left bank and a right bank consecutively.
                ' A Left bank followed by a left bank or a right bank followed by a right bank 
                ' doesn't constitute a Thalweg region. In other words a Thalweg region should 
                ' have one left bank point and one right bank point.
                If pLeftPointFeature.Value(fieldWatersEdgeDescription) <> pRightPointFeature.Value(fieldWatersEdgeDescription) Then
                    ' Any difference between the two description values counts as a bank change;
                    ' the values are not checked against the literal left and right bank labels.
                    ' Unmarked segments keep the field default of 0.
                    pFLine.Value(nKeepCenterLineSegment) = 1
                    pfcur.UpdateFeature(pFLine)
                    nRightLeftBankCounter += 1
                End If
            End If

            pFLine = pfcur.NextFeature()
        Loop

        ' At least three separating segments are required. Two or fewer throw.
        If nRightLeftBankCounter > 2 Then
            Errors.Errors.UpdateStatus(nRightLeftBankCounter.ToString("#,##0") + " Thiessen lines identified that separate the banks.", True, 1, Nothing)
        Else
            Throw New System.Exception("Thalweg.CreateThalweg(): Only 2 thiessen lines were identified that separate the left and right banks.")
        End If

        ' Cursoring thru the center line segments that touch different banks.
        Dim qf As IQueryFilter = New QueryFilter
        Dim fish As Integer
        ' GetNumberOfTouchingCentrelineFeatures counts any Keep value above zero. Counts already
        ' written back in this pass (2, 3, ...) therefore still mark a segment as kept for its
        ' neighbours, so the result does not depend on visiting order.
        qf.WhereClause = "Keep = 1"
        Marshal.ReleaseComObject(pfcur)
        pfcur = pFLines.Update(qf, False)
        pFLine = pfcur.NextFeature()

        Do Until TypeOf pFLine Is IFeature = False
            ' Finding the number of useful center line segments connected
            ' to this centre line segment in a different bank which is similar 
            ' to the number of fish in the middle of a race. So we 
            ' call the number of such center line segments as
            ' "fish" for a particular center line segment.
            fish = GetNumberOfTouchingCentrelineFeatures(pFLine, pFLines, nKeepCenterLineSegment)

            ' A count of 1 means the segment touches no other kept segment. It keeps its value of
            ' 1 and is never picked as a chain end.
            If fish > 1 Then
                ' Assign the number of fishes to the fish field.
                pFLine.Value(nKeepCenterLineSegment) = fish
                pfcur.UpdateFeature(pFLine)
            End If
            pFLine = pfcur.NextFeature()
        Loop

        ' *******************************************
        ' Extract the DEM flow points over the lines.
        ' *******************************************
        Dim pInStart As IPoint
        Dim pOutStart As IPoint

        pInStart = New Point
        pOutStart = New Point

        Call GetFlowPoints(inDEMPath, pFLines, pFp2D, pFpolys, pInStart, pOutStart)

        ' The inflow and outflow points are written without Z, so their heights come from the DEM
        ' in the later steps.
        Dim sInPointFilePath As String = WritePointToNewShapeFile(pInStart, "inflow", False)
        Dim sOutPointFilePath As String = WritePointToNewShapeFile(pOutStart, "outflow", False)
        Errors.Errors.UpdateStatus("3D inflow and outflow points written to separate ShapeFiles.", True, 1, Nothing)

        ' ***************************************************************
        ' Create the Thalweg from the inflow and outflow points.
        ' ***************************************************************
        Call CreateThalweg(inDEMPath, sInPointFilePath, sOutPointFilePath, fPoolWeight, fSmoothingTolerance, outThalwegPath)

    End Sub

    Private Function GetNumberOfTouchingCentrelineFeatures(ByVal pLine As IFeature, ByVal pflines As IFeatureClass, _
                          ByVal nKeepField As Integer) As Integer

        ' *******************************************************************************
        ' Counts the kept centerline segments (Keep > 0) that touch the given
        ' centerline segment.
        ' *******************************************************************************

        If TypeOf pLine Is IFeature = False Then
            Throw New Exception("pLine: Invalid feature.")
        End If

        If TypeOf pflines Is IFeatureClass = False Then
            Throw New Exception("pflines: Invalid feature class.")
        End If

        If nKeepField < 0 Then
            Throw New Exception("nKeepField is less than zero.")
        End If

        Dim nFish As Integer
        Dim pSpatFilter As ISpatialFilter
        Dim pTopo As ITopologicalOperator
        Dim pGeom As IGeometry
        Dim pDatSet As IDataset
        Dim pfcur As IFeatureCursor = Nothing
        Dim pF As IFeature

        pSpatFilter = New SpatialFilter
        pGeom = pLine.ShapeCopy
        pTopo = pLine.ShapeCopy
        ' The 0.01 map-unit buffer catches segments that share only an endpoint, which might not
        ' intersect exactly because of coordinate precision. It also always catches the segment
        ' itself.
        pSpatFilter.Geometry = pTopo.Buffer(0.01)
        pDatSet = pflines
        pSpatFilter.GeometryField = pflines.ShapeFieldName
        pSpatFilter.SpatialRel = esriSpatialRelEnum.esriSpatialRelIntersects
        pSpatFilter.SubFields = "Keep"
        nFish = 0
        pfcur = pflines.Search(pSpatFilter, True)
        pF = pfcur.NextFeature

        Do Until TypeOf pF Is IFeature = False
            If pF.Value(nKeepField) > 0 Then
                nFish += 1
            End If
            pF = pfcur.NextFeature
        Loop

        Marshal.ReleaseComObject(pfcur)
        pfcur = Nothing

        Return nFish

    End Function

    ' *******************************************************************************
    ' Write points to a new Shapefile. The file path used is the workspace 
    ' variable and a base name specified by sRootName.
    ' *******************************************************************************
    Public Function WritePointToNewShapeFile(ByVal pPoint As IPoint, ByVal sRootName As String, _
                                               Optional ByVal bIs3D As Boolean = False) As String

        If TypeOf pPoint Is IPoint = False Then
            Throw New System.Exception("pPoint: Invalid feature class.")
        End If

        If String.IsNullOrEmpty(sRootName) = True Then
            Throw New System.Exception("sRootName is null or empty string.")
        End If

        Dim sShapeFileName As String
        Dim pFClassNewShapeFile As IFeatureClass

        ' This changes the caller's point object itself. With bIs3D False the Z value is not
        ' written to the shapefile; CreateThalweg reads heights from the DEM again.
        DirectCast(pPoint, IZAware).ZAware = bIs3D
        sShapeFileName = WorkspaceManager.GetTempShapeFile(sRootName)
        pFClassNewShapeFile = Features.Features.CreateNewShapeFile(System.IO.Path.GetFileName(sShapeFileName), System.IO.Path.GetDirectoryName(sShapeFileName), _
                                                                    esriGeometryType.esriGeometryPoint, False, pPoint.SpatialReference, Nothing)

        If TypeOf (pPoint) Is IPoint Then
            Dim pFeatBuff As IFeatureBuffer
            Dim pFCursor As IFeatureCursor
            Dim pF As IFeature

            pFeatBuff = pFClassNewShapeFile.CreateFeatureBuffer()
            pF = pFeatBuff

            pFCursor = pFClassNewShapeFile.Insert(True)
            pF.Shape = pPoint
            pFCursor.InsertFeature(pFeatBuff)
            pFCursor.Flush()

            ' Note: This cleanup is paramount. Otherwise lock files hang around causing
            ' perplexing errors to be triggered thru ArcObjects.
            Marshal.ReleaseComObject(pFCursor)
            Marshal.ReleaseComObject(pFeatBuff)
            Marshal.ReleaseComObject(pFClassNewShapeFile)

            pFCursor = Nothing
            pFeatBuff = Nothing
            pFClassNewShapeFile = Nothing
        Else
            Throw New System.Exception("Thalweg.WritePointToNewShapeFile(): Empty point passed.")
        End If

        Return sShapeFileName

    End Function

    ''' <summary>
    ''' Returns the waters edge point on the given side (LEFT_FID or RIGHT_FID) of a Thiessen line.
    ''' It returns Nothing when the field, the polygon or the point cannot be found.
    ''' </summary>
    Public Function GetThiessenPointFeature(ByVal pLine As IFeature, ByVal sFieldName As String, _
        ByVal pFLines As IFeatureClass, ByVal pfPoints As IFeatureClass, ByVal pfPolys As IFeatureClass) As IFeature

        If TypeOf pLine Is IFeature = False Then
            Throw New System.Exception("pLine: Invalid feature class.")
        End If

        If String.IsNullOrEmpty(sFieldName) = True Then
            Throw New System.Exception("sFieldName is null or empty string.")
        End If

        If TypeOf pFLines Is IFeatureClass = False Then
            Throw New System.Exception("pFLines: Invalid feature class.")
        End If

        If TypeOf pfPoints Is IFeatureClass = False Then
            Throw New System.Exception("pfPoints: Invalid feature class.")
        End If

        If TypeOf pfPolys Is IFeatureClass = False Then
            Throw New System.Exception("pfPolys: Invalid feature class.")
        End If

        Dim pPolyF As IFeature = Nothing
        Dim pPointF As IFeature = Nothing
        Dim pThiessenPointFeature As IFeature = Nothing
        Dim nFieldIndex As Integer = 0

        ' Assuming the both the featureclasses and feature
        ' imported are in same projection system which can
        ' be seen in their corresponding arc documents
        ' This assumption is clearly stated in input file conditions while executing
        ' this tool.
        If TypeOf pFLines Is IFeatureClass Then

            nFieldIndex = pFLines.FindField(sFieldName)
            If nFieldIndex > 0 Then

                ' Thiessen polygons basically hold the information
                ' of the point they are associated with. So we query for
                ' the point features from polygon feature class which will be
                ' useful in knowing which features are associated with
                ' which points and help us in getting the information required.
                Dim nPolyId As Integer = pLine.Value(nFieldIndex)
                ' A negative id means there is no polygon on that side, as on the outer boundary
                ' of the Thiessen set. Nothing is returned in that case.
                If nPolyId >= 0 Then
                    pPolyF = pfPolys.GetFeature(nPolyId)

                    If TypeOf pPolyF Is IFeature Then
                        Dim findex = pfPolys.FindField("Input_FID")
                        If findex > 0 Then

                            ' Input_FID links a Thiessen polygon to the id of the point that
                            ' generated it. The lookup needs pfPoints to be the same point class
                            ' the polygons were built from.
                            Dim nPointId As Integer = pPolyF.Value(findex)
                            If nPointId >= 0 Then
                                pPointF = pfPoints.GetFeature(nPointId)
                                If TypeOf pPointF Is IFeature Then
                                    pThiessenPointFeature = pPointF
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Return pThiessenPointFeature

    End Function

    ' *******************************************************************************
    ' Get the lowest DEM point along the line between the left and right
    ' bank points of a race start line, as a 3D point.
    ' *******************************************************************************
    Private Function GetFlowPointsExtracted(ByVal sDEM As String, ByVal pFLines As IFeatureClass, ByVal pFPoints As IFeatureClass, _
        ByVal pfPolys As IFeatureClass, ByVal pSpatRef As ISpatialReference, ByVal pLine As IFeature) As IPoint

        Dim pFLeftPoint As IFeature = Nothing
        Dim pFRightPoint As IFeature = Nothing
        Dim sEndLine As String
        Dim sEndPoints As String
        Dim sEndPoly As String
        Dim dMin As Double
        Dim nZVal As Integer
        Dim pf As IFeature
        Dim pfcur As IFeatureCursor
        Dim pQF As IQueryFilter
        Dim pFC As IFeatureClass
        Dim pZA As IZAware
        Dim pPoint As IPoint

        pFLeftPoint = GetThiessenPointFeature(pLine, "LEFT_FID", pFLines, pFPoints, pfPolys)
        pFRightPoint = GetThiessenPointFeature(pLine, "RIGHT_FID", pFLines, pFPoints, pfPolys)
        sEndLine = WorkspaceManager.GetTempShapeFile("line")
        sEndLine = CreateEndLine(sEndLine, pSpatRef, pFLeftPoint, pFRightPoint)

        sEndPoly = WorkspaceManager.GetTempShapeFile("endpts2D")
        sEndPoints = LineToPoints(sEndPoly, sEndLine, 0.05) ' A point every 5 cm along the race start width.

        Dim sEndPoints3D As String

        sEndPoints3D = WorkspaceManager.GetTempShapeFile("extr3D")
        GP.SpatialAnalyst.ExtractValuesToPoints(sEndPoints, sDEM, sEndPoints3D, True)
        pFC = OBSARIA.GIS.Features.Features.GetFeatureClass(sEndPoints3D)
        nZVal = pFC.FindField("RASTERVALU")
        dMin = Double.MaxValue
        pPoint = New Point
        pZA = pPoint
        pZA.ZAware = True
        pQF = New QueryFilter
        ' ExtractValuesToPoints writes -9999 for samples on NoData cells or outside the raster.
        ' Excluding them stops those samples from being taken as the minimum.
        pQF.WhereClause = """" + "RASTERVALU" + """" + " <> -9999"
        pfcur = pFC.Search(pQF, True)
        pf = pfcur.NextFeature

        Do Until TypeOf pf Is IFeature = False
            Dim nZ As Object = pf.Value(nZVal)
            ' The strict comparison keeps the first of several equally low samples. If every
            ' sample is excluded, the empty Z-aware point created above is returned.
            If (dMin > nZ) Then
                dMin = nZ
                pPoint = pf.ShapeCopy
                pPoint.Z = dMin
                pPoint.SpatialReference = pSpatRef
            End If
            pf = pfcur.NextFeature
        Loop

        Marshal.ReleaseComObject(pfcur)
        Marshal.ReleaseComObject(pFC)
        pfcur = Nothing
        pFC = Nothing

        Return pPoint

    End Function

    ''' <summary>
    ''' Finds the two chain-end separator lines and the lowest DEM point across each end. It returns
    ''' them through pIn and pOut, ordered by height.
    ''' </summary>
    Private Sub GetFlowPoints(ByVal sDEM As String, ByVal pFLines As IFeatureClass, ByVal pFPoints As IFeatureClass, _
            ByVal pfPolys As IFeatureClass, ByRef pIn As IPoint, ByRef pOut As IPoint)

        Dim pSpatRef As ISpatialReference
        Dim pfcur As IFeatureCursor
        Dim pFeature1, pFeature2 As IFeature
        Dim pPointRace1, pPointRace2 As IPoint
        Dim pQF As IQueryFilter

        pSpatRef = OBSARIA.GIS.Features.Features.GetSpatialReference(pFLines)
        pQF = New QueryFilter
        ' The touching count includes the segment itself, because its own buffer intersects it. A
        ' value of 2 means the segment touches exactly one other kept segment, so it is an end of
        ' the chain of bank separators. Only the first two such segments returned are used, as the
        ' two ends of the reach.
        pQF.WhereClause = "Keep = 2"
        pfcur = pFLines.Search(pQF, False)
        pFeature1 = pfcur.NextFeature
        pFeature2 = pfcur.NextFeature

        pPointRace1 = GetFlowPointsExtracted(sDEM, pFLines, pFPoints, pfPolys, pSpatRef, pFeature1)
        pPointRace2 = GetFlowPointsExtracted(sDEM, pFLines, pFPoints, pfPolys, pSpatRef, pFeature2)

        ' The end with the higher bed becomes the inflow. When both heights are equal, pPointRace2
        ' becomes the inflow.
        If (pPointRace1.Z > pPointRace2.Z) Then
            pIn = pPointRace1
            pOut = pPointRace2
        Else
            pIn = pPointRace2
            pOut = pPointRace1
        End If

    End Sub

    ' *******************************************************************************
    ' At the data start cross section, produce a line between the left and right banks 
    ' identified with the use of the thiessens created from the river centerline edge 
    ' waters edge points.
    ' *******************************************************************************
    Private Function CreateEndLine(ByVal sline As String, ByVal pSpatRef As ISpatialReference, _
                                    ByVal pFLeftPoint As IFeature, ByVal pFRightPoint As IFeature) As String

        Dim pFClass As IFeatureClass
        Dim pFCur As IFeatureCursor
        Dim pFBuff As IFeatureBuffer
        Dim pF As IFeature
        Dim PL As IPolyline

        pFClass = Features.Features.CreateFeatureClass(sline, esriGeometryType.esriGeometryPolyline, False, pSpatRef, Nothing)
        pFCur = pFClass.Insert(True)
        pFBuff = pFClass.CreateFeatureBuffer
        pF = pFBuff

        If TypeOf pFLeftPoint Is IFeature = False Then
            Throw New System.Exception("pFLeftPoint: Invalid feature.")
        End If

        If TypeOf pFRightPoint Is IFeature = False Then
            Throw New System.Exception("pFRightPoint: Invalid feature.")
        End If

        PL = New Polyline
        Dim pLeftPoint As IPoint = pFLeftPoint.Shape
        Dim pRightPoint As IPoint = pFRightPoint.Shape

        If TypeOf pLeftPoint Is IPoint = False Then
            Throw New System.Exception("pointOne: Invalid point.")
        End If

        If TypeOf pRightPoint Is IPoint = False Then
            Throw New System.Exception("pointTwo: Invalid point.")
        End If

        ' The line always runs from the left-side point to the right-side point of the separator.
        PL.FromPoint = pLeftPoint
        PL.ToPoint = pRightPoint
        pF.Shape = PL
        pFCur.InsertFeature(pFBuff)
        pFCur.Flush()

        ' Note: This cleanup is paramount. Otherwise lock files hang around causing
        ' perplexing errors to be triggered thru ArcObjects.
        Marshal.ReleaseComObject(pFCur)
        Marshal.ReleaseComObject(pFBuff)
        Marshal.ReleaseComObject(pFClass)

        pFCur = Nothing
        pFBuff = Nothing
        pFClass = Nothing

        Return sline

    End Function

    ' *******************************************************************************
    ' Write a point every fStationInterval along each line of sLine, plus the
    ' end point of each line, to the new point feature class sPoints.
    ' *******************************************************************************
    Private Function LineToPoints(ByVal sPoints As String, ByVal sLine As String, ByVal fStationInterval As Double) As String

        ' 2D cross section feature class path does not exist or is null. Decide the action and raise an error accordingly.
        If String.IsNullOrEmpty(sLine) = True Then
            Throw New System.Exception("Null or empty 2D cross section featureclass")
        End If

        ' Returns the 2D cross section feature class; Decide the action and raise the error accordingly.
        Dim pFC As IFeatureClass = Features.Features.GetFeatureClass(sLine)
        If TypeOf pFC Is IFeatureClass = False Then
            Dim ex As New System.Exception("Unable to open cross 2D section feature class")
            ex.Data.Add("2D Cross Sections ", sLine)
            Throw ex
        End If

        ' Station separation is less than or equal to zero; Decide the action and raise the error accordingly.
        If fStationInterval <= 0 Then
            Dim ex As New Exception("Station Separation is less than or equal to zero.")
            ex.Data.Add("fStationInterval", fStationInterval)
            Throw ex
        End If

        Dim fStationLength As Double
        Dim pSpatRef As ISpatialReference
        Dim pFClass3D As IFeatureClass
        Dim pFBuffer As IFeatureBuffer
        Dim pFCursor As IFeatureCursor
        Dim pFeat As IFeature
        Dim pPL As IPolyline
        Dim pQFIn As IQueryFilter
        Dim pFCin As IFeatureCursor
        Dim pFin As IFeature
        Dim pCurve As ICurve
        Dim pPoint As IPoint

        pSpatRef = Features.Features.GetSpatialReference(pFC)
        pFClass3D = Features.Features.CreateFeatureClass(sPoints, esriGeometryType.esriGeometryPoint, False, pSpatRef, Nothing)
        pFBuffer = pFClass3D.CreateFeatureBuffer()
        pFCursor = pFClass3D.Insert(True)
        pFeat = pFBuffer
        pQFIn = Nothing

        ' Search all the features with a null filter.
        pFCin = pFC.Search(pQFIn, True)
        pFin = pFCin.NextFeature

        Do Until pFin Is Nothing

            pPL = pFin.Shape
            pCurve = pPL
            fStationLength = 0
            pPoint = New Point
            ' Sampling stops before the full length, and the end point is added after the loop. A
            ' 0.12 line at 0.05 spacing gives stations 0, 0.05 and 0.10, then the end at 0.12. A
            ' zero-length line yields only its end point.
            Do Until fStationLength >= pCurve.Length

                pCurve.QueryPoint(esriSegmentExtension.esriNoExtension, fStationLength, False, pPoint)
                If TypeOf pPoint Is IPoint Then
                    pFeat.Shape = pPoint
                    pFCursor.InsertFeature(pFeat)
                End If
                fStationLength += fStationInterval
            Loop

            ' Just in case the Stationing falls short of the endpoint add it in.
            pFeat.Shape = pPL.ToPoint
            pFCursor.InsertFeature(pFeat)
            pFin = pFCin.NextFeature
        Loop

        Marshal.ReleaseComObject(pFCursor)
        Marshal.ReleaseComObject(pFBuffer)
        Marshal.ReleaseComObject(pFClass3D)

        pFCursor = Nothing
        pFBuffer = Nothing
        pFClass3D = Nothing

        Return sPoints

    End Function

    ' *******************************************************************************
    ' Compute the least cost path from the inflow point to the outflow point over
    ' the adjusted DEM and write it as a smoothed polyline to outThalwegPath.
    ' *******************************************************************************
    Public Sub CreateThalweg(ByVal sDEMPath As String, ByVal sinFlow As String, ByVal sOutflow As String, _
        ByVal fPoolWeight As Double, ByVal fSmoothingTolerance As Double, ByVal outThalwegPath As String)

        Dim sBacklink As String
        Dim fiCPath As System.IO.FileInfo
        Dim sCostExpression As String
        Dim fiCost As System.IO.FileInfo
        Dim pDEM As IRasterDataset
        Dim sPathDist As String
        Dim dMinimum As Double
        Dim fiPath As System.IO.FileInfo
        Dim pCostGeoDataset As IGeoDataset
        Dim fiPolyline As System.IO.FileInfo
        Dim pCostRaster As IRaster
        Dim pCostDataset As IRasterDataset

        Dim sInFlowPoints As String = WorkspaceManager.GetTempShapeFile("point")
        GP.SpatialAnalyst.ExtractValuesToPoints(sinFlow, sDEMPath, sInFlowPoints, True)
        Dim sOutFlowPoints As String = WorkspaceManager.GetTempShapeFile("point")
        GP.SpatialAnalyst.ExtractValuesToPoints(sOutflow, sDEMPath, sOutFlowPoints, True)

        pDEM = OBSARIA.GIS.Raster.Raster.GetRasterDataset(sDEMPath)
        ' The minimum is taken over the whole DEM, so the cost exponent is at least 1 on every
        ' valid cell.
        dMinimum = OBSARIA.GIS.Raster.Raster.GetMinimum(pDEM)
        Errors.Errors.UpdateStatus("DEM minimum value: " & dMinimum.ToString("#,##0.#") & "m.", True, 1, Nothing)

        ' Each cell costs fPoolWeight raised to its height above the DEM minimum plus one. The
        ' lowest cell therefore costs fPoolWeight rather than 1. With a weight of 10 and a minimum
        ' of 100, a cell at 100 costs 10 and a cell at 102 costs 10^3 = 1000. Each metre of height
        ' multiplies the cost by the weight, so the path keeps to the deepest cells.
        sCostExpression = "POW(" & fPoolWeight & ", [R1] + 1 - " & dMinimum.ToString() & ")"
        sPathDist = WorkspaceManager.GetTempRaster("PathDist")
        sBacklink = WorkspaceManager.GetTempRaster("Backlink")
        fiPath = New System.IO.FileInfo(WorkspaceManager.GetTempRaster("Path"))
        fiCost = New System.IO.FileInfo(WorkspaceManager.GetTempRaster("cost"))
        fiPolyline = New System.IO.FileInfo(WorkspaceManager.GetTempShapeFile("Polyline"))
        fiCPath = New System.IO.FileInfo(WorkspaceManager.GetTempRaster("CPath"))

        pCostGeoDataset = OBSARIA.GIS.Raster.Raster.CalculateMapAlgebra(sCostExpression, pDEM)
        OBSARIA.GIS.Raster.Raster.SaveRaster(pCostGeoDataset, fiCost.DirectoryName, fiCost.Name, True)
        Errors.Errors.UpdateStatus("DEM map algebra complete.", True, 1, Nothing)

        pCostDataset = OBSARIA.GIS.Raster.Raster.GetRasterDataset(fiCost.FullName)
        pCostRaster = pCostDataset.CreateDefaultRaster()
        OBSARIA.GIS.Raster.Raster.CalculateStatistics(pCostRaster)
        Errors.Errors.UpdateStatus("DEM statistics calculated.", True, 1, Nothing)

        ' The outflow point is the source of the accumulated cost surface. CostPath then walks the
        ' backlink raster from the inflow point, so the traced route runs from inflow down to
        ' outflow.
        GP.SpatialAnalyst.PathDistance(sOutflow, fiCost.FullName, sPathDist, sBacklink)
        GP.SpatialAnalyst.CostPath(sinFlow, sPathDist, sBacklink, fiPath.FullName)
        Errors.Errors.UpdateStatus("Distance and path calculated.", True, 1, Nothing)

        GP.SpatialAnalyst.Con_sa(fiPath, Nothing, fiCPath, Nothing)
        Errors.Errors.UpdateStatus("Conditional operational on path completed.", True, 1, Nothing)

        GP.Conversion.RasterToPolyline(fiCPath, fiPolyline)
        Errors.Errors.UpdateStatus("Raster path converted to vector.", True, 1, Nothing)

        ' PAEK smoothing uses fSmoothingTolerance in map units. The status message reports it in
        ' metres, which assumes a metre-based projection.
        GP.DataManagement.SmoothLine(fiPolyline, New System.IO.FileInfo(outThalwegPath), CStr(fSmoothingTolerance), "PAEK")
        Errors.Errors.UpdateStatus("Thalweg smoothed to " & fSmoothingTolerance.ToString() & "m.", True, 1, Nothing)

    End Sub

#End Region

End Module

End Namespace
