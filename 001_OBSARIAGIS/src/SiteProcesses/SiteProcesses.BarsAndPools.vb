Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry

Namespace SiteProcesses
Partial Public Module SiteProcesses


    ''' <summary>Identifies bar areas where the site DEM lies above the water surface DEM within the extent of the polygon.</summary>
    ''' <param name="strSiteDEMPath">Path to DEM of the site.</param>
    ''' <param name="strWaterDEMPath">Path to DEM of the water.</param>
    ''' <param name="strPolygonPath">Path to polygon feature class defining the extent.</param>
    ''' <param name="strOutputPath">Path to the bar raster output.</param>
    ''' <remarks></remarks>
    Public Sub CalculateBars(ByVal strSiteDEMPath As String, ByVal strWaterDEMPath As String, ByVal strPolygonPath As String, ByVal strOutputPath As String)

        If String.IsNullOrEmpty(strSiteDEMPath) Then
            Throw New Exception("strSiteDEMPath is null or empty string.")
        End If

        If String.IsNullOrEmpty(strWaterDEMPath) Then
            Throw New Exception("strWaterDEMPath is null or empty string.")
        End If

        If String.IsNullOrEmpty(strPolygonPath) Then
            Throw New Exception("strPolygonPath is null or empty string.")
        End If

        Dim fWorkspace As IFeatureWorkspace = Features.Features.GetFeatureWorkspaceFromPath(strPolygonPath)

        If TypeOf fWorkspace Is IFeatureWorkspace Then

            Dim fClass As IFeatureClass = fWorkspace.OpenFeatureClass(IO.Path.GetFileNameWithoutExtension(strPolygonPath))

            If TypeOf fClass Is IFeatureClass Then

                ' An empty class leaves feat as Nothing, and the next line throws. Only the first
                ' polygon's envelope sets the clip extent.
                Dim fCursor As IFeatureCursor = fClass.Search(Nothing, True)
                Dim feat As IFeature = fCursor.NextFeature
                Dim env As IEnvelope = feat.Shape.Envelope
                System.Runtime.InteropServices.Marshal.ReleaseComObject(fCursor)
                Dim sClipExtent As String = ""
                ' The extent is XMin YMin XMax YMax separated by spaces, the form the Clip tool
                ' takes.
                sClipExtent &= env.XMin & " " & env.YMin & " " & env.XMax & " " & env.YMax

                Dim sBarJctExtent As String = WorkspaceManager.GetTempRaster("clipbar")
                OBSARIA.GIS.GP.DataManagement.Clip_management(strSiteDEMPath, sClipExtent, sBarJctExtent, strPolygonPath, 0, True)

                Dim sRasMinRast As New IO.FileInfo(WorkspaceManager.GetTempRaster("min"))
                OBSARIA.GIS.GP.SpatialAnalyst.Minus(sBarJctExtent, strWaterDEMPath, sRasMinRast)
                Dim sRasMin As String = sRasMinRast.FullName

                Dim sWaterConField As String = WorkspaceManager.GetTempRaster("watercon")
                Dim sRasMinConRast As New IO.FileInfo(sWaterConField)
                ' Keeps cells where the bed is above the water surface, holding their height above
                ' it.
                OBSARIA.GIS.GP.SpatialAnalyst.Con_sa(sRasMin, sRasMin, sRasMinConRast, "Value > 0")

                Dim sWaterIntField As String = WorkspaceManager.GetTempRaster("waterint")
                ' Region Group needs integer input. Truncation groups cells into whole-unit height
                ' bands, so a bar with parts 0.3 and 1.2 above water splits into two regions.
                OBSARIA.GIS.GP.SpatialAnalyst.Int_sa(sWaterConField, sWaterIntField)

                Dim sRegion As String = WorkspaceManager.GetTempRaster("region")
                ' FOUR connects cells only through shared edges, and WITHIN joins only cells with
                ' the same value.
                OBSARIA.GIS.GP.SpatialAnalyst.RegionGroup_sa(sWaterIntField, sRegion, "FOUR", "WITHIN", True)

                Dim sZonal As String = WorkspaceManager.GetTempRaster("conreg")
                OBSARIA.GIS.GP.SpatialAnalyst.ZonalGeometry(sRegion, "VALUE", sZonal, "AREA")

                Dim sOutput As String = strOutputPath
                Dim sOutCon As New IO.FileInfo(sOutput)
                ' Regions of one square map unit or less are dropped. The remaining cells keep
                ' their height above water.
                OBSARIA.GIS.GP.SpatialAnalyst.Con_sa(sZonal, sWaterConField, sOutCon, "VALUE > 1")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Identifies pool areas where the site DEM lies below the mean elevation of the polygon zone.
    ''' </summary>
    ''' <param name="strSiteDEMPath">Path to DEM of the site.</param>
    ''' <param name="strWaterDEMPath">Path to DEM of the water.</param>
    ''' <param name="strPolygonPath">Path to pool polygon feature class.</param>
    ''' <param name="strOutputPath">Path to the pool raster output.</param>
    ''' <remarks></remarks>
    Public Sub CalculatePools(ByVal strSiteDEMPath As String, ByVal strWaterDEMPath As String, ByVal strPolygonPath As String, ByVal strOutputPath As String)

        If String.IsNullOrEmpty(strSiteDEMPath) Then
            Throw New Exception("strSiteDEMPath is null or empty string.")
        End If

        If String.IsNullOrEmpty(strWaterDEMPath) Then
            Throw New Exception("strWaterDEMPath is null or empty string.")
        End If

        If String.IsNullOrEmpty(strPolygonPath) Then
            Throw New Exception("strPolygonPath is null or empty string.")
        End If

        Dim fWorkspace As IFeatureWorkspace = Features.Features.GetFeatureWorkspaceFromPath(strPolygonPath)

        If TypeOf fWorkspace Is IFeatureWorkspace Then

            Dim fClass As IFeatureClass = fWorkspace.OpenFeatureClass(IO.Path.GetFileNameWithoutExtension(strPolygonPath))

            If TypeOf fClass Is IFeatureClass Then

                Dim fCursor As IFeatureCursor = fClass.Search(Nothing, True)
                Dim feat As IFeature = fCursor.NextFeature
                Dim env As IEnvelope = feat.Shape.Envelope
                System.Runtime.InteropServices.Marshal.ReleaseComObject(fCursor)
                Dim sClipExtent As String = ""
                sClipExtent &= env.XMin & " " & env.YMin & " " & env.XMax & " " & env.YMax

                Dim sBarJctExtent As String = WorkspaceManager.GetTempRaster("clipbar")
                OBSARIA.GIS.GP.DataManagement.Clip_management(strSiteDEMPath, sClipExtent, sBarJctExtent, strPolygonPath, 0, True)

                Dim sZonalMean As String = WorkspaceManager.GetTempRaster("zoneavg")
                ' This is the mean of the clipped DEM for each ObjectID zone.
                OBSARIA.GIS.GP.SpatialAnalyst.ZonalStatistics(strPolygonPath, "ObjectID", sBarJctExtent, sZonalMean, "MEAN", True)

                Dim sMinPool As String = WorkspaceManager.GetTempRaster("minpool")
                Dim sRasMinPool As New IO.FileInfo(sMinPool)
                OBSARIA.GIS.GP.SpatialAnalyst.Minus(sBarJctExtent, sZonalMean, sRasMinPool)
                Dim sMinPoolSource As String = sRasMinPool.FullName

                Dim sPlPoolCon As String = strOutputPath
                Dim sRasPlPoolCon As New IO.FileInfo(sPlPoolCon)
                ' Cells below their zone's mean are kept with their negative offset. For example,
                ' a 99.2 cell in a zone averaging 99.6 keeps -0.4.
                OBSARIA.GIS.GP.SpatialAnalyst.Con_sa(sMinPoolSource, sMinPoolSource, sRasPlPoolCon, "Value < 0")

            End If

        End If

    End Sub

    ''' <summary>Given the detrended raster, creates a shrunken raster (by default one cell) and clips
    ''' the centerline feature class to that shriniking area.</summary>
    ''' <param name="inRaster">Path to detrended DEM.</param>
    ''' <param name="inLineFile">Path to centerline.</param>
    ''' <param name="outLineFile">Path to the clipped centerline output.</param>
    ''' <param name="nCellBuffer">Number of cells to shrink the raster by.</param>
    ''' <remarks></remarks>
    Public Sub ClipLineToShrunkenRaster(ByVal inRaster As String, ByVal inLineFile As String, ByVal outLineFile As String, Optional ByVal nCellBuffer As Integer = 1)

        If nCellBuffer <= 0 Then
            Throw New Exception("Buffer must be greater than zero.")
        End If

        ' Get shrunken detrended DEM layer.
        Dim sDetrendDEMExtent As String
        Dim sRexDetrND As String = WorkspaceManager.GetTempRaster("rex")
        ' Cells at or below zero and cells with no data drop out, so the extent covers only where
        ' the detrended DEM is positive.
        OBSARIA.GIS.GP.SpatialAnalyst.Con_sa(inRaster, "1", New IO.FileInfo(sRexDetrND), "Value > 0")

        Dim sshrdetrend As String = WorkspaceManager.GetTempRaster("shrink")
        Dim sshrink_field As String = "1"
        ' Shrink pulls that extent in by nCellBuffer cells on every side.
        GP.SpatialAnalyst.Shrink_sa(sRexDetrND, sshrdetrend, nCellBuffer, sshrink_field)

        sDetrendDEMExtent = WorkspaceManager.GetTempShapeFile("detrExtent")
        ' NO_SIMPLIFY keeps the polygon on cell edges. The clipped line then ends at least
        ' nCellBuffer cells inside the positive area, so values sampled along it come from cells
        ' with data.
        GP.Conversion.RasterToPolygon_conversion(New IO.FileInfo(sshrdetrend), New IO.FileInfo(sDetrendDEMExtent), "NO_SIMPLIFY")

        ' Clip centerline to new extent
        GP.Analysis.Clip_analysis(inLineFile, sDetrendDEMExtent, outLineFile)

    End Sub

End Module
End Namespace
