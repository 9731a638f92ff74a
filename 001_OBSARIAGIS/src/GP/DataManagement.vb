Namespace GP
''' <summary>
''' Wrappers of the data management geoprocessing tools. Each public method checks its arguments,
''' then configures one tool and runs it on a new Geoprocessor whose workspace is
''' WorkspaceManager.WorkspacePath. On failure it adds its parameters to the exception's Data and
''' rethrows.
''' </summary>
Public Module DataManagement

    ''' <summary>
    ''' Deletes a dataset (a raster, a feature class, a table...) with all its files.
    ''' </summary>
    Public Sub Delete(sPath As String)

        ' checks
        If String.IsNullOrEmpty(sPath) Then
            Throw New System.Exception("sPath is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim tool As New ESRI.ArcGIS.DataManagementTools.Delete

        tool.in_data = sPath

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
            ex.Data.Add("sPath", sPath)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Copies a raster to a new raster; the output's extension gives its format. bViewResults adds
    ''' the output to the map.
    ''' </summary>
    Public Sub CopyRaster(sInRaster As String, sOutRaster As String, bViewResults As Boolean)

        ' checks
        If String.IsNullOrEmpty(sInRaster) Then
            Throw New System.Exception("sInRaster is null or empty string.")
        End If
        If String.IsNullOrEmpty(sOutRaster) Then
            Throw New System.Exception("sOutRaster is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim tool As New ESRI.ArcGIS.DataManagementTools.CopyRaster

        tool.in_raster = sInRaster
        tool.out_rasterdataset = sOutRaster

        ' set environment
        gp.SetEnvironmentValue("workspace", WorkspaceManager.WorkspacePath)
        gp.TemporaryMapLayers = False
        gp.AddOutputsToMap = bViewResults
        gp.ClearMessages()

        ' execute gp
        Try
            gp.Execute(tool, Nothing)
            Helpers.ProcessGPExceptions(gp)
        Catch ex As Exception
            ex.Data.Add("sInRaster", sInRaster)
            ex.Data.Add("sOutRaster", sOutRaster)
            Throw ex
        End Try
    End Sub

End Module
End Namespace
