Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.DataSourcesGDB

Namespace SiteProcesses
''' <summary>
''' Site-scale channel metrics. Elevation inputs are raster paths and vector inputs are feature
''' class paths. Results go either to the caller's XML writer or to temporary outputs from
''' WorkspaceManager.
''' </summary>
Public Module SiteProcesses

    ''' <summary>
    ''' Calculates the area, volume and percent of the wetted area for each habitat unit of the site
    ''' and summarizes these metrics by tier 1 and tier 2 designation.
    ''' </summary>
    ''' <param name="sDEMPath">Path to site DEM.</param>
    ''' <param name="sWaterSurfaceDEM">Path to water surface DEM.</param>
    ''' <param name="sOriginalHabitatPolys">Habitat polygon feature class path.</param>
    ''' <param name="sWettedPolygon">Wetted polygon feature class path.</param>
    ''' <param name="xmlSurvey">XML element for site survey</param>
    ''' <param name="xmlOutput">XML text writer for output file.</param>
    ''' <param name="fsitelength">Wetted site length.</param>
    ''' <param name="fWettedArea">Wetted polygon area.</param>
    ''' <param name="sStringFormat">String format for output data.</param>
    ''' <param name="sClippedHabitatUnits">Clipped habitat units for spatial summary.</param>
    ''' <remarks></remarks>
    Public Sub CalculateHabitatUnitMetrics(ByVal sDEMPath As String, ByVal sWaterSurfaceDEM As String, _
                                           ByVal sOriginalHabitatPolys As String, ByVal sWettedPolygon As String, _
                                           ByVal xmlSurvey As Xml.XmlNode, ByVal xmlOutput As Xml.XmlTextWriter, _
                                           ByVal fsitelength As Double, ByVal fWettedArea As Double, _
                                           ByVal sStringFormat As String, ByVal sClippedHabitatUnits As String)

        ' Every path is checked before any temporary geodatabase or raster is created, so a bad
        ' argument fails early.
        If String.IsNullOrEmpty(sDEMPath) Then
            Throw New Exception("sDEMPath is null or empty string.")
        End If

        If String.IsNullOrEmpty(sWaterSurfaceDEM) Then
            Throw New Exception("sWaterExtentDEM is null or empty string.")
        End If

        If String.IsNullOrEmpty(sOriginalHabitatPolys) Then
            Throw New Exception("sHabitatPolys is null or empty string.")
        End If

        If String.IsNullOrEmpty(sWettedPolygon) Then
            Throw New Exception("sWettedPolygon is null or empty string.")
        End If

        ' Site length and wetted area divide the per-tier area-per-length and every percent of
        ' wetted area. Zero or negative values are rejected here rather than turning into infinity
        ' or NaN in the XML.
        If fsitelength <= 0 Then
            Dim ex As New Exception("Invalid Site Length")
            ex.Data.Add("SiteLength", fsitelength)
            Throw ex
        End If

        If fWettedArea <= 0 Then
            Dim ex As New Exception("Invalid Site wetted area")
            ex.Data.Add("WettedArea", fWettedArea)
            Throw ex
        End If

        ' The parameter is already typed as XmlTextWriter, so this test fails only when the writer
        ' is Nothing.
        If Not TypeOf xmlOutput Is Xml.XmlTextWriter Then
            Throw New Exception("Invalid output XML file.")
        End If

        ' dUnits starts as Nothing. If loading leaves it that way, the check below throws.
        Dim dUnits As Dictionary(Of Integer, ChannelUnit) = Nothing
        ChannelUnit.LoadChannelUnits(xmlSurvey, dUnits)

        If TypeOf dUnits Is Dictionary(Of Integer, ChannelUnit) Then
            ' An empty set of units returns without writing the habitat_units or habitat_summary
            ' elements.
            If dUnits.Count < 1 Then Return
        Else
            Throw New Exception("Invalid or null dictionary of channel units.")
        End If

        ' Does a bunch of stuff related to metrics for individual units
        IndividualHabitatMetrics(sDEMPath, sWaterSurfaceDEM, sOriginalHabitatPolys, sWettedPolygon, dUnits, xmlOutput, _
                                 fWettedArea, sStringFormat, sClippedHabitatUnits)

        ' Summarizes metrics across tiers 1 & 2
        SummaryHabitatMetrics(dUnits, fsitelength, fWettedArea, xmlOutput, sStringFormat)

    End Sub

    ''' <summary>Calculate Area, Volume, and Percent of the Wetted Area for each habitat unit</summary>
    ''' <param name="sDEMPath">Path to DEM.</param>
    ''' <param name="sWaterSurfaceDEM">Path to water surface DEM.</param>
    ''' <param name="sOriginalHabitatPolys">Path to polygon layer of habitat units.</param>
    ''' <param name="sWettedPolygonArea">Path to polygon coverage wetted area.</param>
    ''' <param name="dUnits">Dictionary of channel units.</param>
    ''' <param name="m_OutputFile">XML file output.</param>
    ''' <param name="fWettedArea">Site area wetted.</param>
    ''' <param name="sClippedHabitatUnits">Path to clipped habitat units.</param>
    ''' <remarks></remarks>
    Private Sub IndividualHabitatMetrics(ByVal sDEMPath As String, ByVal sWaterSurfaceDEM As String, _
                                         ByVal sOriginalHabitatPolys As String, ByVal sWettedPolygonArea As String, _
                                         ByVal dUnits As Dictionary(Of Integer, ChannelUnit), ByVal m_OutputFile As Xml.XmlTextWriter, _
                                         ByVal fWettedArea As Double, ByVal sStringFormat As String, _
                                         ByVal sClippedHabitatUnits As String)


        ' SummaryHabitatMetrics sums the Area and Volume this method sets on dUnits, so this
        ' method must run first. The temporary geodatabase receives the zonal statistics table and
        ' the joined copy of the units.
        Dim sTempGDB As String = FileGeodatabase.FileGeodatabase.GetSafeName(WorkspaceManager.WorkspacePath, "Hab")
        FileGeodatabase.FileGeodatabase.CreateFileGdbWorkspace(sTempGDB, False)
        ' Clipped units go to the caller's path rather than the temporary geodatabase, so they
        ' outlive this call. Because of the clip to the wetted polygon, every area below counts
        ' only the wetted part of a unit.
        Dim sHabPolys As String = sClippedHabitatUnits
        OBSARIA.GIS.GP.Analysis.Clip_analysis(sOriginalHabitatPolys, sWettedPolygonArea, sHabPolys)

        Dim fcHab As IFeatureClass = OBSARIA.GIS.Features.Features.GetFeatureClass(sHabPolys)
        If Not TypeOf fcHab Is IFeatureClass Then
            Dim ex As New Exception("Failed to copy habitat polygons to temporary workspace and open as feature class.")
            ex.Data.Add("sOriginalHabitatPolys", sOriginalHabitatPolys)
            ex.Data.Add("sHabPolys", sHabPolys)
            Throw ex
        End If

        ' This must run before the join and copy below, which search the copied class for a field
        ' made of the alias name plus _Area.
        Bankfull.Bankfull.CalculatePolygonAreas(sHabPolys)

        Dim nTier1, nTier2 As Integer

        ' Add Tier 1 Field
        nTier1 = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(fcHab, "Tier1", esriFieldType.esriFieldTypeString, 100)
        ' AddField reports failure with a negative index. Both tier fields are 100-character
        ' strings.
        If nTier1 < 0 Then
            Dim ex As New Exception("Failed to add Tier 1 field to temporary habitat polygon feature class.")
            ex.Data.Add("sHabPolys", sHabPolys)
            Throw ex
        End If

        ' Add Tier 2 Field
        nTier2 = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(fcHab, "Tier2", esriFieldType.esriFieldTypeString, 100)
        If nTier2 < 0 Then
            Dim ex As New Exception("Failed to add Tier 2 field to temporary habitat polygon feature class.")
            ex.Data.Add("sHabPolys", sHabPolys)
            Throw ex
        End If

        ' Find Unit_Number field
        Dim nUnitNumIndex As Integer = fcHab.FindField("Unit_Number")
        If nUnitNumIndex < 0 Then
            Dim ex As New Exception("Failed to find field 'Unit_Number' in habitat polygon feature class.")
            ex.Data.Add("sHabPolys", sHabPolys)
            Throw ex
        End If

        ' Populate the tier 1 and tier 2 fields of the temp habitat polygon feature class.
        Dim cursor As IFeatureCursor = fcHab.Update(Nothing, True)
        Dim feature As IFeature = cursor.NextFeature
        Dim nUnitNumber As Integer
        Do While TypeOf feature Is IFeature
            ' Polygons whose Unit_Number is not an integer, or is not a loaded unit, are passed
            ' over and keep unset tier fields.
            If Integer.TryParse(feature.Value(nUnitNumIndex), nUnitNumber) Then
                If dUnits.ContainsKey(nUnitNumber) Then
                    feature.Value(nTier1) = dUnits.Item(nUnitNumber).Tier1
                    feature.Value(nTier2) = dUnits.Item(nUnitNumber).Tier2
                    cursor.UpdateFeature(feature)
                End If
            End If
            feature = cursor.NextFeature
        Loop

        ' Flush commits the buffered updates before the cursor is released. The geoprocessing
        ' tools below open the class by path and read the tier fields from it.
        cursor.Flush()
        Runtime.InteropServices.Marshal.ReleaseComObject(cursor)
        cursor = Nothing

        Dim rasterLayer As IRasterLayer = Raster.Raster.GetRasterLayer(sDEMPath)
        ' Cell area comes from the DEM, with the side rounded to two decimals and the area to
        ' five. For example, a 0.123 side becomes 0.12 and gives 0.0144. Volumes below hold only
        ' while the volume raster shares this cell size.
        Dim cellsize As Double = Math.Round(Raster.Raster.GetCellSize(rasterLayer.Raster), 2)
        Dim areaPerPixel As Double = Math.Round(Math.Pow(cellsize, 2), 5)

        ' Calculate the volume.
        Dim sVolumeRaster As String = WorkspaceManager.GetTempRaster("HabVol")
        ' Water surface goes first and DEM second, so the raster holds water depth wherever the
        ' surface lies above the bed.
        GetVolumeRaster(sWaterSurfaceDEM, sDEMPath, sVolumeRaster)
        ' The table holds one row per Unit_Number with the sum of depths over its cells. That sum
        ' is not yet a volume; the loop below scales it by the cell area.
        Dim sHabitatVolumeTable As String = RasterVolumeByPolygon(sVolumeRaster, sHabPolys, "Unit_Number", sTempGDB)

        ' Tabulate the areas.
        Dim sLayerName As String = WorkspaceManager.GetRandomString(8, True)
        Dim fLayer As IFeatureLayer = New FeatureLayerClass()
        fLayer.FeatureClass = fcHab
        fLayer.Name = sLayerName
        Dim sTabHab As String = OBSARIA.GIS.ShapeFile.ShapeFile.GetNewSafeNameFeatureClass(sTempGDB, "THab", 0)
        ' The join exists only on the layer, so CopyFeatures is what writes it out. Copied joined
        ' fields are named with their source table as a prefix, which is why the lookups below use
        ' the alias prefix.
        OBSARIA.GIS.GP.DataManagement.MakeFeatureLayer(sHabPolys, sLayerName)
        OBSARIA.GIS.GP.DataManagement.AddJoin_management(sLayerName, "Unit_Number", sHabitatVolumeTable, "Unit_Number", False)
        OBSARIA.GIS.GP.DataManagement.CopyFeatures(sLayerName, sTabHab)

        Dim fcTab As IFeatureClass = OBSARIA.GIS.Features.Features.GetFeatureClass(sTabHab)

        Dim fVolume As Double
        Dim nAreaIndex, nVolumeIndex, nUnitNumberIndex, nTier1Index, nTier2Index As Integer

        ' The volume field is looked up as stats_SUM, which matches only while the statistics
        ' table is named stats.
        m_OutputFile.WriteStartElement("habitat_units")

        ' Find field containing area.
        nAreaIndex = fcTab.FindField(fcHab.AliasName & "_Area")

        ' Find field containing volume.
        nVolumeIndex = fcTab.FindField("stats_SUM")

        ' Find field containing unit number.
        nUnitNumberIndex = fcTab.FindField(fcHab.AliasName & "_Unit_Number")

        ' Find field containing tier1 designation.
        nTier1Index = fcTab.FindField(fcHab.AliasName & "_Tier1")

        ' Find field containing tier2 designation.
        nTier2Index = fcTab.FindField(fcHab.AliasName & "_Tier2")

        ' One unit element is written per copied polygon, in cursor order.
        cursor = fcTab.Search(Nothing, True)
        feature = cursor.NextFeature
        Do While TypeOf feature Is IFeature
            m_OutputFile.WriteStartElement("unit")

            ' Get unit number.
            m_OutputFile.WriteElementString("unit_number", CStr(feature.Value(nUnitNumberIndex)))

            ' Record tier1 designation.
            m_OutputFile.WriteElementString("tier1", CStr(feature.Value(nTier1Index)))

            ' Record tier2 designation.
            m_OutputFile.WriteElementString("tier2", CStr(feature.Value(nTier2Index)))

            ' Calculate area.
            Dim fArea As Double = CDbl(feature.Value(nAreaIndex))
            ' Each copied unit number must be a key in dUnits, or Item throws. If two polygons
            ' share a number, both are written, but the later one's area and volume replace the
            ' earlier one's on the unit.
            dUnits.Item(CInt(feature.Value(nUnitNumberIndex))).Area = fArea
            m_OutputFile.WriteElementString("area", fArea.ToString(sStringFormat))

            ' Record volume.
            fVolume = CDbl(feature.Value(nVolumeIndex) * areaPerPixel)
            ' For example, a depth sum of 250 over cells of 0.01 square units gives a volume of
            ' 2.5 cubic units.
            dUnits.Item(CInt(feature.Value(nUnitNumberIndex))).Volume = fVolume
            m_OutputFile.WriteElementString("volume", fVolume.ToString(sStringFormat))

            ' Calculate percentage of wetted area.
            Dim fPercent As Double = 100.0 * fArea / fWettedArea
            ' For example, a unit of 12.5 square units in a wetted area of 250 gives 5.
            m_OutputFile.WriteElementString("percent", fPercent.ToString(sStringFormat))

            m_OutputFile.WriteEndElement()

            feature = cursor.NextFeature
        Loop

        Runtime.InteropServices.Marshal.ReleaseComObject(cursor)
        cursor = Nothing

        m_OutputFile.WriteEndElement()

    End Sub

    ''' <summary>Summarize Habitat metrics for each fine and broad scale habitat 'tier'</summary>
    ''' <param name="dUnits">Dictionary of channel units.</param>
    ''' <param name="fSiteLength">Site Length</param>
    ''' <param name="fWettedArea">Site Wetted Area</param>
    ''' <param name="xmlOutput">XML output file.</param>
    ''' <remarks></remarks>
    Private Sub SummaryHabitatMetrics(ByVal dUnits As Dictionary(Of Integer, ChannelUnit), _
                                     ByVal fSiteLength As Double, ByVal fWettedArea As Double, _
                                     ByVal xmlOutput As Xml.XmlTextWriter, ByVal sStringFormat As String)

        Dim dict_Area, dict_Volume, dict_count As Dictionary(Of String, Double)
        Dim sName As String, chnl As ChannelUnit
        Dim fArea, ffrequency, fpercent As Double

        xmlOutput.WriteStartElement("habitat_summary")

        ' Start a loop
        For nTier As Integer = 1 To 2
            ' Look at the designations of this tier.
            xmlOutput.WriteStartElement("tier" & nTier.ToString())
            ' Fresh dictionaries for each tier keep tier 1 totals out of tier 2.
            dict_Area = New Dictionary(Of String, Double)
            dict_Volume = New Dictionary(Of String, Double)
            dict_count = New Dictionary(Of String, Double)

            ' Every unit in dUnits is counted. This includes units no polygon matched in
            ' IndividualHabitatMetrics, which contribute whatever Area and Volume they were loaded
            ' with.
            For Each chnl In dUnits.Values
                If nTier = 1 Then
                    sName = chnl.Tier1
                Else
                    sName = chnl.Tier2
                End If
                If dict_Area.ContainsKey(sName) Then
                    dict_Area(sName) += chnl.Area
                    dict_Volume(sName) += chnl.Volume
                    dict_count(sName) += 1
                Else
                    dict_Area.Add(sName, chnl.Area)
                    dict_Volume.Add(sName, chnl.Volume)
                    ' Count is held as a Double and written without the number format, so three
                    ' units appear as 3.
                    dict_count.Add(sName, 1.0)
                End If
            Next

            For Each sName In dict_Area.Keys
                ' Write out the 'unit' element
                xmlOutput.WriteStartElement("unit")
                ' Write out the unit name
                xmlOutput.WriteElementString("name", sName)
                ' Write out the unit area
                fArea = dict_Area.Item(sName)
                xmlOutput.WriteElementString("area", fArea.ToString(sStringFormat))
                ' Write out the unit volume
                xmlOutput.WriteElementString("volume", dict_Volume.Item(sName).ToString(sStringFormat))
                ' Write out the number of units
                xmlOutput.WriteElementString("Count", dict_count.Item(sName).ToString)
                ' Calculate frequency/Length and write
                ffrequency = dict_Area.Item(sName) / fSiteLength
                ' This is area per site length: 40 square units over a 100-unit site gives 0.4.
                ' XML names are case-sensitive, so readers must match these element names exactly
                ' as spelled and capitalised.
                xmlOutput.WriteElementString("Frequnecy", ffrequency.ToString(sStringFormat))
                ' Calculate percentage of wetted area.
                fpercent = 100.0 * fArea / fWettedArea
                xmlOutput.WriteElementString("Percent", fpercent.ToString(sStringFormat))
                xmlOutput.WriteEndElement()
            Next
            xmlOutput.WriteEndElement()
        Next

        xmlOutput.WriteEndElement()

    End Sub

    ''' <summary>
    ''' Given a DEM and the negative surface, produce a depth raster (raster is set to null where the surface does not overly it).
    ''' </summary>
    ''' <param name="sRasterOne">Path to raster one.</param>
    ''' <param name="sRasterTwo">Path to raster two.</param>
    ''' <param name="sDepthRaster">Path to output depth raster.</param>
    ''' <remarks>Made generic so it can be used for other purposes other than getting volumes.</remarks>
    Public Sub GetVolumeRaster(ByVal sRasterOne As String, ByVal sRasterTwo As String, ByVal sDepthRaster As String)

        ' The result is sRasterOne minus sRasterTwo. sDepthRaster is not checked here, and Nothing
        ' makes the FileInfo constructor below throw.
        If String.IsNullOrEmpty(sRasterOne) Then
            Throw New Exception("sRasterOne is null or empty string.")
        End If
        If String.IsNullOrEmpty(sRasterTwo) Then
            Throw New Exception("sRasterTwo is null or empty string.")
        End If

        Dim sZRelief As String = WorkspaceManager.GetTempRaster("test")
        ' The argument order sets the sign, so pass the upper surface first to get depths.
        OBSARIA.GIS.GP.SpatialAnalyst.Minus(sRasterOne, sRasterTwo, sZRelief)

        ' Only cells with a positive difference are kept and the rest get no value. Zonal sums
        ' downstream therefore add up positive depths only.
        OBSARIA.GIS.GP.SpatialAnalyst.Con_sa(sZRelief, sZRelief, New IO.FileInfo(sDepthRaster), "Value > 0")

    End Sub

    ''' <summary>Given a volume raster and a polygon feature class, calculate the volume of each zone designated by the polygon..</summary>
    ''' <param name="sRaster">Source raster.</param>
    ''' <param name="sPolygon">Polygon feature class of mask.</param>
    ''' <param name="sVolumeColumn">Column identifier containing unique value for each polygon zone.</param>
    ''' <returns>Returns path to statistic table.</returns>
    ''' <remarks></remarks>
    Public Function RasterVolumeByPolygon(ByVal sRaster As String, ByVal sPolygon As String, _
                                        ByVal sVolumeColumn As String, ByVal sTempWS As String) As String

        ' The table written holds the sum of raster values per zone in its SUM field. Callers
        ' multiply that sum by the cell area to get a volume.
        If String.IsNullOrEmpty(sRaster) Then
            Throw New Exception("sRaster is null or empty string.")
        End If
        If String.IsNullOrEmpty(sPolygon) Then
            Throw New Exception("sPolygon is null or empty string.")
        End If
        If String.IsNullOrEmpty(sVolumeColumn) Then
            Throw New Exception("sVolumeColumn is null or empty string.")
        End If
        If String.IsNullOrEmpty(sTempWS) Then
            Throw New Exception("sTempWS is null or empty string.")
        End If

        Dim rastLayer As IRasterLayer = Raster.Raster.GetRasterLayer(sRaster)
        Dim cellsize As Double = Raster.Raster.GetCellSize(rastLayer.Raster)

        Dim areaPerPixel As Double = cellsize * cellsize

        ' Calculate the volume.
        Dim sTempDir As String = WorkspaceManager.WorkspacePath
        Dim fact As IWorkspaceFactory = New FileGDBWorkspaceFactoryClass
        ' sTempWS must be an existing file geodatabase, since it is opened with the file
        ' geodatabase factory.
        Dim ws As IWorkspace = fact.OpenFromFile(sTempWS, 0)
        ' A safe name keeps repeated calls on one workspace from overwriting an earlier table.
        Dim sStatTable As String = OBSARIA.GIS.Table.Table.GetSafeName(ws, "stats")
        Dim sStatTablePath As String = IO.Path.Combine(sTempWS, sStatTable)
        GP.SpatialAnalyst.ZonalStatisticsAsTable(sPolygon, sVolumeColumn, sRaster, sStatTablePath, "SUM", True)

        RasterVolumeByPolygon = sStatTablePath

    End Function

    ''' <summary>Calculate the volume of water above a DEM of defined extent.</summary>
    ''' <param name="sRaster1">Path to first raster.</param>
    ''' <param name="sRaster2">Path to second raster.</param>
    ''' <param name="sPolygonMask">Path to polygon coverage that defines extent of rasters.</param>
    ''' <param name="sVolumeColumn">Name of column in polygon mask coverage that represents the volume.</param>
    ''' <param name="sWorkspace">Path to temp output workspace.</param>
    ''' <returns>Returns the positive volume.  If one or more errors are incurred, the function returns 0.</returns>
    ''' <remarks>Because a field cant be added to a .tif file, raster volume tables cannot be normalized and hence population a summary
    ''' volume column with no join cannot occur.</remarks>
    Public Function GetPositiveVolume(ByVal sRaster1 As String, ByVal sRaster2 As String, ByVal sPolygonMask As String, _
                                      ByVal sVolumeColumn As String, ByVal sWorkspace As String) As Double

        ' Returns 0 when the temporary geodatabase cannot be created, because the function then
        ' ends without setting a value.
        Dim sTempWorkspace As String, sVolumeRaster As String, sStatisticsTable As String
        sVolumeRaster = WorkspaceManager.GetTempRaster("Vol")
        ' Call GetPositiveRaster
        GetVolumeRaster(sRaster1, sRaster2, sVolumeRaster)

        sTempWorkspace = FileGeodatabase.FileGeodatabase.GetSafeName(sWorkspace, "SiteVolume")
        If FileGeodatabase.FileGeodatabase.CreateFileGdbWorkspace(sTempWorkspace, False) Then

            ' The cell size comes from sRaster1 unrounded, unlike in IndividualHabitatMetrics, so
            ' the two results can differ slightly for the same raster.
            Dim rasterLayer As IRasterLayer = Raster.Raster.GetRasterLayer(sRaster1)
            Dim cellsize As Double = Raster.Raster.GetCellSize(rasterLayer.Raster)
            Dim areaPerPixel As Double = cellsize * cellsize

            sStatisticsTable = RasterVolumeByPolygon(sVolumeRaster, sPolygonMask, sVolumeColumn, sTempWorkspace)

            ' Convert the pixel volume to an actual volume.
            Dim tbl As ITable = OBSARIA.GIS.Table.Table.Open(Features.Features.GetFeatureWorkspaceFromPath(sStatisticsTable), System.IO.Path.GetFileNameWithoutExtension(sStatisticsTable))

            ' Calculate and record the site volume.
            Dim nVolumeFieldIndex As Integer = tbl.FindField("SUM")
            If nVolumeFieldIndex < 0 Then
                Dim ex As New Exception("Failed to find Sum field in statistics table")
                ex.Data.Add("Table", sStatisticsTable)
                Throw ex
            End If

            ' Only the first row is read, so the mask is expected to define a single zone. An
            ' empty table leaves row as Nothing, and the next line throws.
            Dim cursor As ICursor = tbl.Search(Nothing, True)
            Dim row As IRow = cursor.NextRow
            Dim fPositiveVolume As Double = row.Value(nVolumeFieldIndex) * areaPerPixel
            Runtime.InteropServices.Marshal.ReleaseComObject(cursor)
            cursor = Nothing
            ' Return the volume.
            Return fPositiveVolume


        End If


    End Function

    ''' <summary>Given a polygon feature class, return its area.</summary>
    ''' <param name="sPolygonPath">Path to polygon feature class.</param>
    ''' <returns>Returns area of polygon or 0 if no polygon is found.</returns>
    ''' <remarks>
    ''' Opens the polygon feature class and obtains the area of the resultant polygon.  If
    ''' this polygon does not exist 0.0 is returned.
    ''' </remarks>
    Public Function PolygonArea(ByVal sPolygonPath As String) As Double

        If String.IsNullOrEmpty(sPolygonPath) Then
            Throw New Exception("sPolygonPath is null or empty string.")
        End If

        Dim fc As IFeatureClass = Features.Features.GetFeatureClass(sPolygonPath)

        If Not TypeOf fc Is IFeatureClass Then
            Dim ex As New Exception("Unable to open bounding polygon class")
            ex.Data.Add("PolygonPath", sPolygonPath)
            Throw ex
        End If

        ' Get the first feature from the feature class (should be one and only one polygon)
        Dim fCursor As IFeatureCursor = fc.Search(Nothing, True)
        ' Only the first feature is measured, and an empty class returns 0. ShapeCopy leaves the
        ' stored geometry untouched. The area is in the square units of the class's spatial
        ' reference.
        Dim feat As IFeature = fCursor.NextFeature
        If feat Is Nothing Then Return 0
        Dim ipgon As IPolygon = feat.ShapeCopy
        Dim area As IArea = ipgon

        PolygonArea = area.Area

    End Function

    ''' <summary>
    ''' Adds a new field to the feature class for the length of each feature.
    ''' </summary>
    ''' <param name="sPolylinePath">Feature class of polyline.</param>
    Public Sub CalcMultiplePolylineLengths(ByVal sPolylinePath As String)

        If String.IsNullOrEmpty(sPolylinePath) Then
            Throw New Exception("sPolylinePath is null or empty string.")
        End If

        ' Open the polyline feature class.
        Dim fcPolylines As IFeatureClass
        fcPolylines = OBSARIA.GIS.Features.Features.GetFeatureClass(sPolylinePath)
        If Not TypeOf fcPolylines Is IFeatureClass Then
            Dim ex As New Exception("Unable to open polyline feature class")
            ex.Data.Add("PolylinePath", sPolylinePath)
            Throw ex
        End If

        ' Add a 'width' field.
        Dim iIndex As Integer
        ' Each line's length is stored in the field named Width, which WidthProfile later reads by
        ' that name.
        iIndex = OBSARIA.GIS.ShapeFile.ShapeFile.AddField(fcPolylines, "Width", esriFieldType.esriFieldTypeDouble, 0)

        ' Populate the field.
        Dim fCursor As IFeatureCursor = fcPolylines.Update(Nothing, False)
        Dim feat As IFeature = fCursor.NextFeature
        Dim pLine As IPolyline
        Do Until feat Is Nothing
            pLine = feat.Shape
            ' Features without a polyline shape keep their previous value.
            If TypeOf pLine Is IPolyline Then
                feat.Value(iIndex) = pLine.Length
                fCursor.UpdateFeature(feat)
            End If

            feat = fCursor.NextFeature
        Loop

        ' Clean up
        fCursor.Flush()
        ' Flush has already pushed the buffered updates to the table before the cursor and class
        ' are released.
        System.Runtime.InteropServices.Marshal.ReleaseComObject(fCursor)
        System.Runtime.InteropServices.Marshal.ReleaseComObject(fcPolylines)
        fCursor = Nothing
        fcPolylines = Nothing

    End Sub

    ''' <summary>
    ''' Given a feature class of points representing values that vary along the x-axis
    ''' on a cartesian plane calculate the gradient (slope) of the y-axis.
    ''' </summary>
    ''' <param name="sRootPoints">The feature class containing points with values that vary along the x-axis.</param>
    ''' <param name="nInterval">
    ''' The interval between points along the x-axis.  Input points are assumed to be evenly spaced.
    ''' </param>
    ''' <returns>Output gradient for each location.</returns>
    Public Function GradientProfile(ByVal sRootPoints As String, ByVal nInterval As Double) As Dictionary(Of Double, Double)

        If String.IsNullOrEmpty(sRootPoints) Then
            Throw New Exception("sRootPoints is null or empty string.")
        End If

        If nInterval < 0 Then
            Throw New Exception("nInterval is less than zero.")
        End If

        Dim tmpDict As New Dictionary(Of Double, Double)
        Dim fClass As IFeatureClass
        Dim x As Double

        Dim fWorkspace As IFeatureWorkspace = Features.Features.GetFeatureWorkspaceFromPath(sRootPoints)
        x = 0

        If TypeOf fWorkspace Is IFeatureWorkspace Then

            ' Open the feature class of dem values at the thalweg channel units.
            fClass = fWorkspace.OpenFeatureClass(IO.Path.GetFileNameWithoutExtension(sRootPoints))

            If TypeOf fClass Is IFeatureClass Then

                Dim nFeatureCount As Integer
                nFeatureCount = fClass.FeatureCount(Nothing)

                ' Locate a field containing DEM values.
                Dim nDEMFieldIndex As Integer
                ' RASTERVALU is the field Extract Values to Points writes. Without it, the result
                ' is empty.
                nDEMFieldIndex = fClass.FindField("RASTERVALU")
                If nDEMFieldIndex < 0 Then Return tmpDict

                ' Create dictionary containing x-axis scalar values matched up with y-axis scalar values.
                Dim nCount, n As Integer
                Dim fCursor As IFeatureCursor
                Dim feat As IFeature
                Dim nDEM, forward, backward As Double
                Dim qFilter As IQueryFilter

                nCount = 0
                n = 1

                ' Loop through all thalweg unit transect points in order.
                Dim tmpDemDict As New Dictionary(Of Integer, Double)
                ' Points are fetched by Seq from 1 to the feature count, so Seq must run from 1 to
                ' N without gaps. A missing Seq reuses the previous point's elevation.
                Do Until n = nFeatureCount + 1

                    qFilter = New QueryFilterClass
                    ' The field name is wrapped in double quotes, as the shapefile and file
                    ' geodatabase SQL dialect expects.
                    qFilter.WhereClause = """Seq"" = " & CStr(n)

                    fCursor = fClass.Search(qFilter, True)

                    If TypeOf fCursor Is IFeatureCursor Then
                        feat = fCursor.NextFeature

                        If TypeOf feat Is IFeature Then
                            nDEM = CDbl(feat.Value(nDEMFieldIndex))
                        End If
                        tmpDemDict.Add(n, nDEM)
                        n += 1
                    End If

                Loop

                For Each n In tmpDemDict.Keys

                    If tmpDemDict.ContainsKey(n - 1) AndAlso tmpDemDict.ContainsKey(n + 1) Then
                        backward = tmpDemDict.Item(n - 1)
                        forward = tmpDemDict.Item(n + 1)

                        ' This is a central difference at point n, keyed by its station (n - 1) *
                        ' interval, with Seq 1 at 0. A positive value means elevation falls toward
                        ' higher Seq. For example, interval 2 and elevations 10.4, 10.3, 10.0 give
                        ' key 2 with (10.4 - 10.0) / 4 = 0.1. The first and last points get no
                        ' entry.
                        tmpDict.Add((n - 1) * nInterval, (backward - forward) / (2 * nInterval))
                    End If

                Next

            End If

        End If

        Return tmpDict

    End Function

    ''' <summary>Calculates the slope over site.</summary>
    ''' <param name="sPolyline">Path to root polylines that represent site and length should be associated.</param>
    ''' <param name="sDEM">Path to site demarcated DEM.</param>
    ''' <param name="dLength">Length of site.</param>
    ''' <returns>Single value representing slope fall over site.</returns>
    ''' <remarks></remarks>
    Public Function SiteGradient(ByVal sPolyline As String, ByVal sDEM As String, ByVal dLength As Double) As Double

        If String.IsNullOrEmpty(sPolyline) Then
            Throw New Exception("sPolyline is null or empty string.")
        End If

        If String.IsNullOrEmpty(sDEM) Then
            Throw New Exception("sDEM is null or empty string.")
        End If

        If dLength < 0 Then
            Throw New Exception("dLength is less than zero.")
        End If

        Dim dSiteLength As Double = dLength
        Dim dBreachPtCurrent As Double


        Dim sRootEndsShapeFile As String = WorkspaceManager.GetTempShapeFile("ends")
        ' The polyline is expected to be one line, so only the first two end points are read.
        GP.DataManagement.FeatureVerticesToPoints(sPolyline, sRootEndsShapeFile, "BOTH_ENDS")

        Dim sExRootEnds As String = WorkspaceManager.GetTempShapeFile("exends")
        ' Extract Values to Points writes -9999 into RASTERVALU where the DEM has no data.
        GP.SpatialAnalyst.ExtractValuesToPoints(sRootEndsShapeFile, sDEM, sExRootEnds, True)

        Dim fWorkspace As IFeatureWorkspace = Features.Features.GetFeatureWorkspaceFromPath(sExRootEnds)
        dBreachPtCurrent = 0

        If TypeOf fWorkspace Is IFeatureWorkspace Then

            Dim fClass As IFeatureClass = fWorkspace.OpenFeatureClass(IO.Path.GetFileNameWithoutExtension(sExRootEnds))

            If TypeOf fClass Is IFeatureClass Then

                Dim nDEMFieldIndex As Integer = fClass.FindField("RASTERVALU")

                ' Exit Function returns the default of 0.
                If nDEMFieldIndex < 0 Then Exit Function

                Dim fCursor As IFeatureCursor = fClass.Search(Nothing, True)
                Dim ptDEM1, ptDEM2, ptDEMHigher, ptDEMLower As Double
                If TypeOf fCursor Is IFeatureCursor Then

                    Dim feat As IFeature = fCursor.NextFeature

                    If TypeOf feat Is IFeature Then
                        ptDEM1 = feat.Value(nDEMFieldIndex)
                    End If

                    feat = fCursor.NextFeature

                    If TypeOf feat Is IFeature Then
                        ptDEM2 = feat.Value(nDEMFieldIndex)
                    End If

                    ' The ends are ordered by elevation, not position, so the result is the
                    ' absolute fall whatever the line's direction.
                    If ptDEM1 > ptDEM2 Then
                        ptDEMHigher = ptDEM1
                        ptDEMLower = ptDEM2
                    Else
                        ptDEMHigher = ptDEM2
                        ptDEMLower = ptDEM1
                    End If

                End If

                ' Elevations of zero or below, including the -9999 marker, or a zero length give
                ' 0. For example, ends at 101.2 and 100.7 over 250 give 0.002.
                If ptDEMLower > 0 And ptDEMHigher > 0 And dSiteLength > 0 Then
                    dBreachPtCurrent = (ptDEMHigher - ptDEMLower) / dSiteLength

                End If

            End If

        End If

        Return dBreachPtCurrent

    End Function

    ''' <summary>
    ''' Given a feature class of points representing values that vary along the x-axis
    ''' on a cartesian plane calculate the gradient (slope) of the y-axis.
    ''' </summary>
    ''' <param name="sRootPoints">The feature class containing values that vary along the x-axis.</param>
    ''' <param name="dLength">Length of the site.</param>
    ''' <returns>Output gradient for each location.</returns>
    Public Function SiteGradient2(ByVal sRootPoints As String, ByVal dLength As Double) As Double

        If String.IsNullOrEmpty(sRootPoints) Then
            Throw New Exception("sRootPoints is null or empty string.")
        End If

        If dLength < 0 Then
            Throw New Exception("dLength is less than zero.")
        End If

        Dim dSiteLength As Double = dLength
        Dim fClass As IFeatureClass
        Dim dBreachPtCurrent As Double = 0


        Dim fWorkspace As IFeatureWorkspace = Features.Features.GetFeatureWorkspaceFromPath(sRootPoints)

        If TypeOf fWorkspace Is IFeatureWorkspace Then

            ' Open the feature class of dem values at the thalweg channel units.
            fClass = fWorkspace.OpenFeatureClass(IO.Path.GetFileNameWithoutExtension(sRootPoints))

            If TypeOf fClass Is IFeatureClass Then

                ' Locate a field containing DEM values.
                Dim nDEMFieldIndex As Integer = fClass.FindField("RASTERVALU")

                If nDEMFieldIndex < 0 Then Exit Function

                Dim fCursor As IFeatureCursor
                Dim feat As IFeature
                Dim dLast, dFirst As Double
                Dim qFilter As IQueryFilter

                ' Seq 1 and the maximum Seq are used as the two ends. Unlike SiteGradient, the
                ' sign is kept, and the result is positive when Seq 1 is higher.
                qFilter = New QueryFilterClass
                qFilter.WhereClause = """Seq"" = 1"

                fCursor = fClass.Search(qFilter, True)

                If TypeOf fCursor Is IFeatureCursor Then
                    feat = fCursor.NextFeature

                    If TypeOf feat Is IFeature Then
                        dFirst = CDbl(feat.Value(nDEMFieldIndex))
                    End If

                End If

                ' The maximum Seq is taken over all points, so gaps in Seq do not affect which
                ' point is last.
                fCursor = fClass.Search(Nothing, False)

                If TypeOf fCursor Is IFeatureCursor Then

                    Dim dStats As IDataStatistics
                    dStats = New DataStatisticsClass
                    dStats.Field = "Seq"
                    dStats.Cursor = fCursor
                    Dim results As IStatisticsResults
                    results = dStats.Statistics()
                    Dim nCount As Integer = CInt(results.Maximum)

                    qFilter.WhereClause = """Seq"" =" & CStr(nCount)

                    fCursor = fClass.Search(qFilter, True)

                    If TypeOf fCursor Is IFeatureCursor Then
                        feat = fCursor.NextFeature

                        If TypeOf feat Is IFeature Then
                            dLast = CDbl(feat.Value(nDEMFieldIndex))

                        End If

                    End If


                End If


                ' Non-positive elevations or a zero length give 0. For example, 101.2 at Seq 1 and
                ' 100.7 at the last Seq over 250 give 0.002.
                If dLast > 0 And dFirst > 0 And dSiteLength > 0 Then
                    dBreachPtCurrent = (dFirst - dLast) / dSiteLength

                Else
                    dBreachPtCurrent = 0
                End If

            End If

        End If

        Return dBreachPtCurrent

    End Function

    ''' <summary>Calculates sinuosity over site.</summary>
    ''' <param name="sPolylinePath">Path to polyline feature class.  Must be simple, dissolved and single features with length attribute.</param>
    ''' <returns>Single value representing sinuosity.</returns>
    ''' <remarks></remarks>
    Function Sinuosity(ByVal sPolylinePath As String) As Double

        If String.IsNullOrEmpty(sPolylinePath) Then
            Throw New Exception("sPolylinePath is null or empty string.")
        End If

        ' Get the length of the original channel feature class (to serve as denominator).
        Dim dstart_length As Double = Features.Features.GetPolylineLength(sPolylinePath)

        ' Convert the original channel polyline to endpoints.
        Dim sEndPtsFeat As String = WorkspaceManager.GetTempShapeFile("endpts")
        ' The end-point count must be exactly 2, meaning one unbroken line. Any other count leaves
        ' sinuosity at 0.
        Dim nNoEndPts As Integer = Features.Features.LineToEndPoints(sPolylinePath, sEndPtsFeat)

        ' Convert the endpoints to a straight line connecting the endpoints.
        Dim str_line_feat As String = WorkspaceManager.GetTempShapeFile("strght")

        Dim dStraightLineLength As Double = 0
        Dim dSinuosity As Double = 0

        If nNoEndPts = 2 Then
            GP.DataManagement.PointsToLine(sEndPtsFeat, str_line_feat)
            ' Get the length of the straighter channel feature class (to serve as numerator).
            Dim fWorkspace As IFeatureWorkspace = Features.Features.GetFeatureWorkspaceFromPath(str_line_feat)
            If TypeOf fWorkspace Is IFeatureWorkspace Then
                Dim fClass As IFeatureClass = fWorkspace.OpenFeatureClass(IO.Path.GetFileNameWithoutExtension(str_line_feat))
                If TypeOf fClass Is IFeatureClass Then
                    dStraightLineLength = Features.Features.GetPolylineLength(fClass)
                End If
            End If
        End If

        ' Sinuosity is channel length over straight end-to-end length. For example, 1320 along a
        ' channel whose ends are 1100 apart gives 1.2. If either length is zero, the result is 0.
        If dstart_length > 0 AndAlso dStraightLineLength > 0 Then
            ' Calculate sinuosity.
            dSinuosity = dstart_length / dStraightLineLength

        End If

        Return dSinuosity

    End Function

    ''' <summary>
    ''' Given a feature class of points representing values that vary along the x-axis
    ''' on a cartesian plane, returns a dictionary of values that are coupled as key 
    ''' value pairs where the dictionary key variable represents the change in x and the
    ''' value represents the change in y of the key.
    ''' </summary>
    ''' <param name="sRootPoints">The feature class containing values that vary along the x-axis.</param>
    ''' <returns></returns>
    Public Function LongitudinalProfile(ByVal sRootPoints As String) As Dictionary(Of Double, Double)

        If String.IsNullOrEmpty(sRootPoints) Then
            Throw New Exception("sRootPoints is null or empty string.")
        End If

        Dim tmpDict As New Dictionary(Of Double, Double)

        Dim fWorkspace As IFeatureWorkspace = Features.Features.GetFeatureWorkspaceFromPath(sRootPoints)

        If TypeOf fWorkspace Is IFeatureWorkspace Then

            ' Open the feature class of dem values at the thalweg channel units.
            Dim fClass As IFeatureClass = fWorkspace.OpenFeatureClass(IO.Path.GetFileNameWithoutExtension(sRootPoints))

            If TypeOf fClass Is IFeatureClass Then

                Dim nFeatureCount, nDEMFieldIndex, nDistanceFieldIndex As Integer

                nFeatureCount = fClass.FeatureCount(Nothing)

                ' Locate a field containing DEM values.
                nDEMFieldIndex = fClass.FindField("RASTERVALU")
                nDistanceFieldIndex = fClass.FindField("Distance")

                ' Create dictionary containing x-axis scalar values matched up with y-axis scalar values.
                If nDEMFieldIndex >= 0 And nDistanceFieldIndex >= 0 Then

                    Dim nDEM, nDistance As Double
                    Dim nCount,
                        n As Integer
                    Dim fCursor As IFeatureCursor
                    Dim feat As IFeature
                    Dim qFilter As IQueryFilter
                    nCount = 0
                    ' The dictionary fills in Seq order, keyed by Distance. A repeated distance
                    ' makes Add throw, and so does a missing Seq, because it repeats the previous
                    ' point's distance.
                    n = 1

                    ' Loop through all thalweg unit transect points in order.
                    Do Until n = nFeatureCount + 1
                        qFilter = New QueryFilterClass
                        qFilter.WhereClause = """Seq"" = " & CStr(n)

                        fCursor = fClass.Search(qFilter, True)

                        If TypeOf fCursor Is IFeatureCursor Then
                            feat = fCursor.NextFeature

                            If TypeOf feat Is IFeature Then
                                nDEM = CDbl(feat.Value(nDEMFieldIndex))
                                nDistance = CDbl(feat.Value(nDistanceFieldIndex))
                            End If
                            tmpDict.Add(nDistance, nDEM)
                            n += 1
                        End If
                    Loop

                End If

            End If

        End If

        Return tmpDict

    End Function

    ''' <summary>Given a polyline feature class return a dictionary where the key is cross section stationing.</summary>
    ''' <param name="inFeatureClass">Feature class to use in profile creation.</param>
    ''' <param name="sAttributeName">Attribute to use to create profile.</param>
    ''' <returns>Returns a dictionary of stationing and attribute.</returns>
    ''' <remarks></remarks>
    Public Function GetProfileFromFeatureClassAttribute(ByVal inFeatureClass As String, ByVal sAttributeName As String) As Dictionary(Of Double, Double)

        If String.IsNullOrEmpty(inFeatureClass) Then
            Throw New Exception("Null or empty feature class")
        End If

        Dim fc As IFeatureClass = Features.Features.GetFeatureClass(inFeatureClass)
        If Not TypeOf fc Is IFeatureClass Then
            Dim exh As New Exception("Unable to open  feature class")
            exh.Data.Add("Feature Class", inFeatureClass)
            Throw exh
        End If

        ' Find the field of interest.
        Dim iAttIndex As Integer = fc.FindField(sAttributeName)
        If iAttIndex < 0 Then
            Dim exh As New Exception("Unable to find field in feature class")
            exh.Data.Add("Feature Class", inFeatureClass)
            exh.Data.Add("Field", sAttributeName)
            Throw exh
        End If
        Dim iDistIndex As Integer = fc.FindField("Distance")
        If iDistIndex < 0 Then
            Dim exh As New Exception("Unable to find distance field in feature class")
            exh.Data.Add("Feature Class", inFeatureClass)
            exh.Data.Add("Field", "Distance")
            Throw exh
        End If

        ' Retrieve the data of interest.  Because multiple points may be associated with a single station only
        ' composite points can be used.
        Dim dProfile As New Dictionary(Of Double, Double)
        ' Rows come in cursor order, not Seq order. Rows with a null station or value are skipped,
        ' and when a station repeats, only its first value is kept.
        Dim fCursor As IFeatureCursor = fc.Search(Nothing, True)
        Dim feat As IFeature = fCursor.NextFeature
        Dim nStation, nVal As Double
        Do Until feat Is Nothing
            If IsDBNull(feat.Value(iDistIndex)) OrElse IsDBNull(feat.Value(iAttIndex)) Then

            Else
                nStation = CDbl(feat.Value(iDistIndex))
                nVal = CDbl(feat.Value(iAttIndex))
                If dProfile.ContainsKey(nStation) Then

                Else
                    dProfile.Add(nStation, nVal)
                End If
            End If

            feat = fCursor.NextFeature
        Loop

        Return dProfile

    End Function

    ''' <summary>Gets the width at each stationing point from the provided polylines.</summary>
    ''' <param name="sCrossSectionPath">Path to polylines with width variables.</param>
    ''' <returns>Dictionary of points and their associated width.</returns>
    ''' <remarks></remarks>
    Public Function WidthProfile(ByVal sCrossSectionPath As String) As Dictionary(Of Double, Double)

        If String.IsNullOrEmpty(sCrossSectionPath) Then
            Throw New Exception("sCrossSectionPath is null or empty string.")
        End If

        Dim tmpDict As New Dictionary(Of Double, Double)

        Dim fWorkspace As IFeatureWorkspace = Features.Features.GetFeatureWorkspaceFromPath(sCrossSectionPath)
        If TypeOf fWorkspace Is IFeatureWorkspace Then
            ' Open the feature class of points along a thalweg channel unit.
            Dim fClass As IFeatureClass = fWorkspace.OpenFeatureClass(IO.Path.GetFileNameWithoutExtension(sCrossSectionPath))
            If TypeOf fClass Is IFeatureClass Then

                Dim nFeatureCount As Integer = fClass.FeatureCount(Nothing)
                ' Width is the length field written by CalcMultiplePolylineLengths. Both fields
                ' must exist, or the result is empty.
                Dim nWidthFieldIndex = fClass.FindField("Width")
                Dim nDistanceFieldIndex = fClass.FindField("Distance")

                ' Create dictionary containing x-axis scalar values matched up with y-axis scalar values.
                If nWidthFieldIndex >= 0 And nDistanceFieldIndex >= 0 Then
                    Dim nWidth As Double = 0
                    Dim nDistance As Double = 0
                    Dim nCount,
                        n As Integer
                    Dim fCursor As IFeatureCursor
                    Dim feat As IFeature
                    Dim qFilter As IQueryFilter
                    nCount = 0
                    n = 1

                    ' Loop through all thalweg unit transect points in order.
                    Do Until n = nFeatureCount + 1

                        qFilter = New QueryFilterClass
                        qFilter.WhereClause = """Seq"" = " & CStr(n)
                        fCursor = fClass.Search(qFilter, True)
                        If TypeOf fCursor Is IFeatureCursor Then
                            feat = fCursor.NextFeature

                            ' A missing Seq is skipped here, unlike in LongitudinalProfile. A
                            ' repeated distance still makes Add throw.
                            If TypeOf feat Is IFeature Then
                                nDistance = feat.Value(nDistanceFieldIndex)
                                nWidth = feat.Value(nWidthFieldIndex)
                                tmpDict.Add(nDistance, nWidth)
                            End If
                            n += 1
                        End If
                    Loop
                End If
            End If
        End If

        Return tmpDict

    End Function
End Module
End Namespace
