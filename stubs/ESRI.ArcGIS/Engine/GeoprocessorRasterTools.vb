' Stand-in for the ArcObjects geoprocessing tools this project runs on rasters, as the Geoprocessor stand-in's
' runners: SpatialAnalystTools.SingleOutputMapAlgebra (the raster calculator, evaluated by StandIn.MapAlgebra)
' and DataManagementTools.Delete (whatever dataset lies at the path).
' Relative paths are taken in the geoprocessor's "workspace" environment, as the tools do.
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.StandIn

Namespace ESRI.ArcGIS.Geoprocessor

    Friend Module GeoprocessorRasterTools

        Private Function Workspace(gp As Geoprocessor) As String
            Return TryCast(gp.GetEnvironmentValue("workspace"), String)
        End Function

        Private Function PathParameter(gp As Geoprocessor, value As Object, parameter As String) As String
            If value Is Nothing OrElse String.IsNullOrWhiteSpace(CStr(value)) Then
                Throw New ArgumentException("ERROR 000735: " & parameter & ": Value is required")
            End If
            Return RasterObjects.InFolder(CStr(value), Workspace(gp))
        End Function

        ''' <summary>Writes a tool's output raster, replacing one of that name.</summary>
        Private Sub WriteOutput(grid As RasterGrid, path As String)
            If RasterGrid.Exists(path) Then RasterGrid.Delete(path)
            grid.Save(path)
        End Sub

        ''' <summary>
        ''' The raster calculator: rasters are the quoted paths in the expression (relative ones in the
        ''' workspace); the result lies on the first raster's grid and is written to out_raster.
        ''' </summary>
        Friend Function RunMapAlgebra(tool As Object, gp As Geoprocessor) As Object
            Dim t = CType(tool, SpatialAnalystTools.SingleOutputMapAlgebra)
            If t.expression_string Is Nothing OrElse String.IsNullOrWhiteSpace(CStr(t.expression_string)) Then
                Throw New ArgumentException("ERROR 000735: Input expression: Value is required")
            End If
            Dim expression = CStr(t.expression_string)
            Dim outPath = PathParameter(gp, t.out_raster, "Output raster")

            ' Quoted names that are relative paths of rasters in the workspace are bound to those rasters.
            Dim bindings As New Dictionary(Of String, RasterGrid)(StringComparer.OrdinalIgnoreCase)
            Dim ws = Workspace(gp)
            If Not String.IsNullOrEmpty(ws) Then
                For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(expression, """([^""]+)""")
                    Dim name = m.Groups(1).Value
                    If bindings.ContainsKey(name) OrElse IO.Path.IsPathRooted(RasterGrid.NormalisePath(name)) Then Continue For
                    Dim p = RasterObjects.InFolder(name, ws)
                    If RasterGrid.Exists(p) Then bindings(name) = RasterGrid.Load(p)
                Next
            End If

            WriteOutput(MapAlgebra.Evaluate(expression, bindings), outPath)
            Return outPath
        End Function

        Private ReadOnly ShapefileParts As String() = {".shp", ".shx", ".dbf", ".prj", ".cpg", ".sbn", ".sbx", ".shp.xml"}

        ''' <summary>
        ''' Deletes the dataset at in_data: a raster file (.tif/.tiff/.img, or a raster name in a *.gdb) with its
        ''' .prj, a shapefile with its side files, a folder (a *.gdb too) with its content, or any other file.
        ''' </summary>
        Friend Function RunDelete(tool As Object, gp As Geoprocessor) As Object
            Dim t = CType(tool, DataManagementTools.Delete)
            Dim path = PathParameter(gp, t.in_data, "Input data element")
            Dim rasterFile = RasterGrid.ResolvePath(path)
            If {".tif", ".tiff", ".img"}.Contains(IO.Path.GetExtension(rasterFile).ToLowerInvariant()) AndAlso IO.File.Exists(rasterFile) Then
                RasterGrid.Delete(rasterFile)
                Return path
            End If

            Dim shapeBase = If(path.EndsWith(".shp", StringComparison.OrdinalIgnoreCase), path.Substring(0, path.Length - 4), path)
            If IO.File.Exists(shapeBase & ".shp") Then
                For Each ext In ShapefileParts
                    If IO.File.Exists(shapeBase & ext) Then IO.File.Delete(shapeBase & ext)
                Next
                Return path
            End If

            If IO.Directory.Exists(path) Then
                IO.Directory.Delete(path, True)
            ElseIf IO.File.Exists(path) Then
                IO.File.Delete(path)
            Else
                Throw New IO.FileNotFoundException("ERROR 000732: Input Data Element: Dataset " & CStr(t.in_data) & " does not exist or is not supported", path)
            End If
            Return path
        End Function

    End Module

End Namespace
