Namespace GP
''' <summary>
''' Wrappers of the conversion geoprocessing tools. Each public method checks its arguments, then
''' configures one tool and runs it on a new Geoprocessor whose workspace is
''' WorkspaceManager.WorkspacePath. On failure it adds its parameters to the exception's Data and
''' rethrows.
''' </summary>
Public Module Conversion

    ''' <summary>
    ''' Exports a feature class to a shapefile in sOutputFolder named after the feature class:
    ''' C:\data\a.gdb\coast gives sOutputFolder\coast.shp.
    ''' </summary>
    Public Sub FeatureClassToShapeFile(sInFeatureClass As String, sOutputFolder As String)

        ' checks
        If String.IsNullOrEmpty(sInFeatureClass) Then
            Throw New System.Exception("sInFeatureClass is null or empty string.")
        End If
        If String.IsNullOrEmpty(sOutputFolder) Then
            Throw New System.Exception("sOutputFolder is null or empty string.")
        End If

        ' settup tool
        Dim gp As New ESRI.ArcGIS.Geoprocessor.Geoprocessor
        Dim tool As New ESRI.ArcGIS.ConversionTools.FeatureClassToShapefile

        tool.Input_Features = sInFeatureClass
        tool.Output_Folder = sOutputFolder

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
            ex.Data.Add("sInFeatureClass", sInFeatureClass)
            ex.Data.Add("sOutputFolder", sOutputFolder)
            Throw ex
        End Try
    End Sub

End Module
End Namespace
