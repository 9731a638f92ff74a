Namespace ArcMap
    ''' <summary>
    ''' Types and helpers shared by the GIS code: data types, storage types and unit names.
    ''' </summary>
    Public Module ArcMap

        ''' <summary>The basic kinds of GIS data.</summary>
        Public Enum BasicGISTypes
            Point
            Line
            Polygon
            Raster
            esriBasicGISFeatureLayer
        End Enum

        ''' <summary>How a dataset is stored.</summary>
        Public Enum GISDataStorageTypes
            RasterFile
            ShapeFile
            FileGeodatase
            PersonalGeodatabase
        End Enum

        ''' <summary>An end of a line.</summary>
        Public Enum EndEnum
            eFrom
            eTo
        End Enum

        ''' <summary>The kinds of raster layer the add-in symbolizes.</summary>
        Public Enum RasterLayerTypes
            DEM
            Slope
            Density
            ErrorSurface
            DoD
            ObjectFilteredPoints
            PointQuality
        End Enum

        ''' <summary>
        ''' True if the path is a file geodatabase or lies inside one, i.e. one of its folders ends in
        ''' ".gdb": "C:\data\survey.gdb" and "C:\data\survey.gdb\dem" both give True.
        ''' </summary>
        Public Function IsPathAFileGeodatabase(sPath As String) As Boolean
            If String.IsNullOrEmpty(sPath) Then Return False
            For Each sPart As String In sPath.Split(New Char() {"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)
                If sPart.EndsWith(".gdb", StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' The name of a linear unit: its full name ("Meter"), or with bAbbreviate its abbreviation
        ''' ("m"), followed by the power for areas (2) or volumes (3): "m²", "m³". An unknown unit gives "".
        ''' </summary>
        Public Function GetLinearUnitsAsString(pLinearUnit As ESRI.ArcGIS.Geometry.ILinearUnit, bAbbreviate As Boolean, nPower As Integer) As String
            If pLinearUnit Is Nothing Then Return String.Empty

            Dim sName As String = pLinearUnit.Name
            If bAbbreviate Then
                Select Case sName.ToLowerInvariant().Replace("_", " ")
                    Case "meter", "meters", "metre", "metres" : sName = "m"
                    Case "kilometer", "kilometers", "kilometre", "kilometres" : sName = "km"
                    Case "centimeter", "centimeters", "centimetre", "centimetres" : sName = "cm"
                    Case "millimeter", "millimeters", "millimetre", "millimetres" : sName = "mm"
                    Case "foot", "feet", "foot us", "foot intl" : sName = "ft"
                    Case "yard", "yards", "yard us" : sName = "yd"
                    Case "mile", "miles", "mile us", "statute mile" : sName = "mi"
                    Case "inch", "inches" : sName = "in"
                End Select
            End If

            Select Case nPower
                Case 2 : sName &= ChrW(&HB2)
                Case 3 : sName &= ChrW(&HB3)
                Case Is > 3 : sName &= "^" & nPower.ToString()
            End Select
            Return sName
        End Function

        ''' <summary>Which feature classes of the map FillComboFromMap offers: all, or only those holding features.</summary>
        Public Enum eShapeFileStore
            AddAll
            AddOnlyWithPoints
        End Enum

        ''' <summary>True if the ArcInfo licence level is available, as the licence manager answers.</summary>
        Public Function ArcInfoIsAvailable() As Boolean
            Dim pAoInitialize As ESRI.ArcGIS.esriSystem.IAoInitialize = New ESRI.ArcGIS.esriSystem.AoInitialize
            Return pAoInitialize.IsProductCodeAvailable(ESRI.ArcGIS.esriSystem.esriLicenseProductCode.esriLicenseProductCodeArcInfo) = ESRI.ArcGIS.esriSystem.esriLicenseStatus.esriLicenseAvailable
        End Function

        ''' <summary>
        ''' The name of the units the focus map shows distances in ("Meters", or with bAbbreviate "m").
        ''' </summary>
        Public Function GetArcMapDisplayUnitsAsString(pApp As ESRI.ArcGIS.Framework.IApplication, bAbbreviate As Boolean) As String
            Select Case CType(pApp.Document, ESRI.ArcGIS.ArcMapUI.IMxDocument).FocusMap.DistanceUnits
                Case ESRI.ArcGIS.esriSystem.esriUnits.esriMeters : Return If(bAbbreviate, "m", "Meters")
                Case ESRI.ArcGIS.esriSystem.esriUnits.esriFeet : Return If(bAbbreviate, "ft", "Feet")
                Case ESRI.ArcGIS.esriSystem.esriUnits.esriKilometers : Return If(bAbbreviate, "km", "Kilometers")
                Case ESRI.ArcGIS.esriSystem.esriUnits.esriDecimalDegrees : Return If(bAbbreviate, "dd", "Decimal Degrees")
            End Select
            Return "Unknown Units"
        End Function

        ''' <summary>
        ''' Adds to the combo box a GISDataSource for each layer of the focus map whose feature class has the
        ''' geometry type (with AddOnlyWithPoints only those holding features); bClear empties the combo first.
        ''' </summary>
        Public Sub FillComboFromMap(cbo As System.Windows.Forms.ComboBox, pApp As ESRI.ArcGIS.Framework.IApplication, eType As ESRI.ArcGIS.Geometry.esriGeometryType, bClear As Boolean, eStore As eShapeFileStore)
            If bClear Then cbo.Items.Clear()
            Dim pMap As ESRI.ArcGIS.Carto.IMap = CType(pApp.Document, ESRI.ArcGIS.ArcMapUI.IMxDocument).FocusMap
            For i As Integer = 0 To pMap.LayerCount - 1
                Dim pFL = TryCast(pMap.Layer(i), ESRI.ArcGIS.Carto.IFeatureLayer)
                If pFL Is Nothing OrElse pFL.FeatureClass Is Nothing OrElse pFL.FeatureClass.ShapeType <> eType Then Continue For
                If eStore = eShapeFileStore.AddOnlyWithPoints AndAlso pFL.FeatureClass.FeatureCount(Nothing) = 0 Then Continue For
                cbo.Items.Add(New GISDataSource(pFL))
            Next
        End Sub

        ''' <summary>Adds the data source to the focus map unless a layer of the map already shows it.</summary>
        Public Sub AddToMap(pApp As ESRI.ArcGIS.Framework.IApplication, pData As GISDataSource)
            Dim pMap As ESRI.ArcGIS.Carto.IMap = CType(pApp.Document, ESRI.ArcGIS.ArcMapUI.IMxDocument).FocusMap
            For i As Integer = 0 To pMap.LayerCount - 1
                If String.Compare(New GISDataSource(pMap.Layer(i)).FullPath, pData.FullPath, True) = 0 Then Return
            Next
            AddToMap(pApp, pData.FullPath, pData.ToString(), pData.Type, "", "", False)
        End Sub

        ''' <summary>
        ''' Adds the dataset at sPath to the focus map as a layer named sName, inside the group layer sGroupLayer
        ''' (made when missing) unless that is empty; bReplace first removes the map's layers of that name.
        ''' No caller passes a layer file (sSymbology), so the layer keeps its default symbology.
        ''' </summary>
        Public Sub AddToMap(pApp As ESRI.ArcGIS.Framework.IApplication, sPath As String, sName As String, eType As BasicGISTypes, sGroupLayer As String, sSymbology As String, bReplace As Boolean)
            Dim pMxDoc = CType(pApp.Document, ESRI.ArcGIS.ArcMapUI.IMxDocument)
            Dim pLayer As ESRI.ArcGIS.Carto.ILayer = New GISDataSource(sPath).Layer
            pLayer.Name = sName
            For i As Integer = pMxDoc.FocusMap.LayerCount - 1 To 0 Step -1
                If bReplace AndAlso pMxDoc.FocusMap.Layer(i).Name = sName Then pMxDoc.FocusMap.DeleteLayer(pMxDoc.FocusMap.Layer(i))
            Next
            If String.IsNullOrEmpty(sGroupLayer) Then
                pMxDoc.FocusMap.AddLayer(pLayer)
            Else
                Dim pGroup As ESRI.ArcGIS.Carto.IGroupLayer = Nothing
                For i As Integer = 0 To pMxDoc.FocusMap.LayerCount - 1
                    If TypeOf pMxDoc.FocusMap.Layer(i) Is ESRI.ArcGIS.Carto.IGroupLayer AndAlso pMxDoc.FocusMap.Layer(i).Name = sGroupLayer Then pGroup = pMxDoc.FocusMap.Layer(i)
                Next
                If pGroup Is Nothing Then
                    pGroup = New ESRI.ArcGIS.Carto.GroupLayer With {.Name = sGroupLayer}
                    pMxDoc.FocusMap.AddLayer(pGroup)
                End If
                pGroup.Add(pLayer)
            End If
            pMxDoc.UpdateContents()
            pMxDoc.ActiveView.Refresh()
        End Sub

    End Module
End Namespace
