Namespace GP
''' <summary>
''' Wrappers of the spatial analyst geoprocessing tools. Each public method checks its arguments,
''' then configures one tool and runs it on a new Geoprocessor whose workspace is
''' WorkspaceManager.WorkspacePath. On failure it adds its parameters to the exception's Data and
''' rethrows.
''' </summary>
Public Module SpatialAnalyst

    ''' <summary>
    ''' Evaluates a map algebra expression, in which rasters are named by their quoted paths, e.g.
    ''' Abs("C:\data\dod.tif"), and writes the result to sOutRaster. sInData optionally lists the
    ''' input rasters.
    ''' </summary>
    Public Sub Raster_Calculator(sExpression As String, sOutRaster As String, sInData As String)

        ' checks
        If String.IsNullOrEmpty(sExpression) Then
            Throw New System.Exception("sExpression is null or empty string.")
        End If
        If String.IsNullOrEmpty(sOutRaster) Then
            Throw New System.Exception("sOutRaster is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim tool As New ESRI.ArcGIS.SpatialAnalystTools.SingleOutputMapAlgebra

        tool.expression_string = sExpression
        tool.out_raster = sOutRaster
        If Not String.IsNullOrEmpty(sInData) Then
            tool.in_data = sInData
        End If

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
            ex.Data.Add("sExpression", sExpression)
            ex.Data.Add("sOutRaster", sOutRaster)
            ex.Data.Add("sInData", sInData)
            Throw ex
        End Try
    End Sub

End Module
End Namespace
