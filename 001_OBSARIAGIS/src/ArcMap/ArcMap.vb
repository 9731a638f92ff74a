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

        ''' <summary>
        ''' The name of the focus map's display units: the linear unit of its first raster layer (the
        ''' layer that gives the map its spatial reference), e.g. "Meter", or "m" with bAbbreviate; ""
        ''' when the map has no such layer.
        ''' </summary>
        Public Function GetArcMapDisplayUnitsAsString(pApp As ESRI.ArcGIS.Framework.IApplication, bAbbreviate As Boolean) As String
            Dim pMap As ESRI.ArcGIS.Carto.IMap = CType(pApp.Document, ESRI.ArcGIS.ArcMapUI.IMxDocument).FocusMap
            For i As Integer = 0 To pMap.LayerCount - 1
                If TypeOf pMap.Layer(i) Is ESRI.ArcGIS.Carto.IRasterLayer Then
                    Return GetLinearUnitsAsString(Raster.Raster.GetRasterLinearUnits(CType(pMap.Layer(i), ESRI.ArcGIS.Carto.IRasterLayer).FilePath), bAbbreviate, 1)
                End If
            Next
            Return String.Empty
        End Function

    End Module
End Namespace
