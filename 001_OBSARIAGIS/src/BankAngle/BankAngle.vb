' Computes the mean and standard deviation of bank slope, in degrees, for a band around topo
' points whose DESCRIPTION is 'tb'. Those points are buffered, clipped to the bankfull polygon and
' dissolved, and the wetted polygon is erased from the result, leaving a zone between the wetted
' and bankfull edges. A slope raster from the DEM is scaled by 100 and made integer, then
' summarised over that zone into a table in a new file geodatabase. The first row of that table
' gives both results. Intermediate outputs go to temporary paths from WorkspaceManager.
Option Explicit On
Option Strict On

Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.DataSourcesGDB
Imports OBSARIA.GIS.GP.DataManagement
Imports OBSARIA.GIS.GP.Analysis
Imports OBSARIA.GIS.GP.SpatialAnalyst
Imports OBSARIA.GIS.FileGeodatabase.FileGeodatabase
Imports OBSARIA.GIS.Table.Table
Imports OBSARIA.GIS.Features.Features
Imports OBSARIA.GIS.Raster.Raster

Namespace BankAngle
Public Module BankAngle

    ''' <summary>
    ''' Calculates the bank angle given the provided parameters.
    ''' </summary>
    ''' <param name="sDEM">DEM raster path</param>
    ''' <param name="sTopoPoints">Topo points feature class path</param>
    ''' <param name="sBankfullPolygon">Bankful polygon feature class path</param>
    ''' <param name="sWettedPolygon">Wetted polygon feature class path</param>
    ''' <param name="dBufferDistance">Buffer distance</param>
    ''' <param name="fMean">Calculated mean bank angle</param>
    ''' <param name="fSTD">Calculated standard deviation of bank angle</param>
    Public Sub CalculateBankAngle(ByVal sDEM As String, _
                                    ByVal sTopoPoints As String, _
                                    ByVal sBankfullPolygon As String, _
                                    ByVal sWettedPolygon As String, _
                                    ByVal dBufferDistance As Double, _
                                    ByRef fMean As Double, _
                                    ByRef fSTD As Double)

        ' Each path must be non-empty and the buffer distance positive; any other value throws
        ' before any geoprocessing runs or any temporary output is created.
        If String.IsNullOrEmpty(sDEM) Then
            Throw New Exception("sDEM is null or empty string.")
        End If

        If String.IsNullOrEmpty(sTopoPoints) Then
            Throw New Exception("sTopoPoints is null or empty string.")
        End If

        If String.IsNullOrEmpty(sBankfullPolygon) Then
            Throw New Exception("sBoundingPolygon is null or empty string.")
        End If

        If String.IsNullOrEmpty(sWettedPolygon) Then
            Throw New Exception("sWettedPolygon is null or empty string.")
        End If

        If dBufferDistance <= 0 Then
            Throw New Exception("dBufferDistance is less than or equal to zero.")
        End If

        ' A random layer name keeps this feature layer from clashing with layers made by earlier
        ' calls, and the selection on it limits the copy to 'tb' points only.
        Dim sRandomLayer As String = WorkspaceManager.GetRandomString(8, True)
        MakeFeatureLayer(sTopoPoints, sRandomLayer)
        SelectLayerByAttribute(sRandomLayer, "DESCRIPTION = 'tb'", "NEW_SELECTION")
        Dim sPoints As String = WorkspaceManager.GetTempShapeFile("bankpts")
        CopyFeatures(sRandomLayer, sPoints)

        Dim sBuffer As String = WorkspaceManager.GetTempShapeFile("bankbuf")
        ' The "ALL" option merges overlapping buffers, so neighbouring points give one shape
        ' rather than stacked circles.
        Buffer(sPoints, sBuffer, dBufferDistance, "FULL", "ROUND", "ALL")

        Dim sClip As String = WorkspaceManager.GetTempShapeFile("clip")
        Clip_analysis(sBuffer, sBankfullPolygon, sClip)

        Dim sDissolve As String = WorkspaceManager.GetTempShapeFile("dissolve")
        ' Clipping can split the merged buffer into parts, and dissolving rejoins them, so the
        ' zonal table below is read from its first row only.
        Dissolve(sClip, sDissolve)

        Dim sErase As String = WorkspaceManager.GetTempShapeFile("erase")
        ' Erasing the wetted area leaves only the strip between the water edge and the bankfull
        ' boundary, so slopes inside the wetted area stay out of the statistics.
        Erase_analysis(sDissolve, sWettedPolygon, sErase)

        Dim sSlope As String = WorkspaceManager.GetTempRaster("slope")
        Slope(sDEM, sSlope, "DEGREE", "")

        Dim sSlope100 As String = WorkspaceManager.GetTempRaster("slope100")
        ' Slope is scaled by 100 before the integer conversion so that two decimals survive. For
        ' example, 23.456 degrees becomes 2345.6 and then an integer near 2345, and the division
        ' by 100 at the end returns a mean of 2345 as 23.45 degrees.
        Times(sSlope, "100", sSlope100)

        Dim sIntSlope As String = WorkspaceManager.GetTempRaster("intslope")
        Int_sa(sSlope100, sIntSlope)

        ' Statistics are computed on the integer raster before it is used as the value raster for
        ' the zonal statistics.
        Dim dRasterDataset As IRasterDataset = GetRasterDataset(sIntSlope)
        Dim dRaster As IRaster = dRasterDataset.CreateDefaultRaster()
        CalculateStatistics(CType(dRaster, IRasterBandCollection))

        ' A new file geodatabase under the workspace path holds the statistics table. It is opened
        ' through a file geodatabase factory so that a table name can be chosen within it.
        Dim sStatsFileGDB As String = FileGeodatabase.GetSafeName(WorkspaceManager.WorkspacePath, "angle")
        CreateFileGdbWorkspace(sStatsFileGDB, False)
        Dim dFileGDBWorkspaceFactory As IWorkspaceFactory = New FileGDBWorkspaceFactoryClass()
        Dim dWorkspace As IWorkspace = dFileGDBWorkspaceFactory.OpenFromFile(sStatsFileGDB, 0)
        Dim sStatsTable As String = Table.GetSafeName(dWorkspace, "zonestats")
        Dim sFullStatsTable As String = System.IO.Path.Combine(sStatsFileGDB, sStatsTable)
        ' Zones come from the FID of the erased polygon, and "ALL" requests every statistic,
        ' including the MEAN and STD fields looked up next.
        ZonalStatisticsAsTable(sErase, "FID", sIntSlope, sFullStatsTable, "ALL", True)

        Dim dTable As ITable = Table.Open(CType(GetFeatureWorkspaceFromPath(sFullStatsTable), IWorkspace), IO.Path.GetFileNameWithoutExtension(sFullStatsTable))
        ' A missing field throws with the table path in the exception's Data, so the output that
        ' failed can be found and inspected.
        Dim iMeanField As Integer = dTable.FindField("MEAN")
        If (iMeanField < 0) Then

            Dim ex As New Exception("Failed to find MEAN field in statistics table")
            ex.Data.Add("Table", sFullStatsTable)
            Throw ex

        End If

        Dim iSTDField As Integer = dTable.FindField("STD")
        If (iSTDField < 0) Then

            Dim ex As New Exception("Failed to find STD field in statistics table")
            ex.Data.Add("Table", sFullStatsTable)
            Throw ex

        End If

        ' Only the first row is read, and the cursor and table COM objects are released straight
        ' afterwards to drop their hold on the geodatabase.
        Dim dCursor As ICursor = dTable.Search(Nothing, True)
        Dim dRow As IRow = dCursor.NextRow()

        Dim dMean As Double = CType(dRow.Value(iMeanField), Double)
        Dim dSTD As Double = CType(dRow.Value(iSTDField), Double)
        System.Runtime.InteropServices.Marshal.ReleaseComObject(dCursor)
        System.Runtime.InteropServices.Marshal.ReleaseComObject(dTable)

        ' Both results are divided by 100 to undo the earlier scaling; the standard deviation
        ' scales by the same factor as the mean.
        fMean = dMean / 100.0
        fSTD = dSTD / 100.0

    End Sub

End Module
End Namespace
