Namespace FeatureClass
    ''' <summary>
    ''' Feature class helpers.
    ''' </summary>
    Public Module FeatureClass

        ''' <summary>
        ''' True if a dataset of the given type exists at the path: a shapefile path
        ''' ("C:\data\roads.shp" or "C:\data\roads") or a file geodatabase path ("C:\data\x.gdb\roads").
        ''' False when the workspace does not exist.
        ''' </summary>
        Public Function Exists(sPath As String, eType As ESRI.ArcGIS.Geodatabase.esriDatasetType) As Boolean
            If String.IsNullOrEmpty(sPath) Then Return False

            Dim sWorkspace As String = Features.Features.GetWorkspacePath(sPath)
            Dim pFactory As ESRI.ArcGIS.Geodatabase.IWorkspaceFactory
            Dim sName As String
            If ArcMap.ArcMap.IsPathAFileGeodatabase(sPath) Then
                pFactory = New ESRI.ArcGIS.DataSourcesGDB.FileGDBWorkspaceFactory
                sName = IO.Path.GetFileName(sPath)
            Else
                pFactory = New ESRI.ArcGIS.DataSourcesFile.ShapefileWorkspaceFactory
                sName = IO.Path.GetFileNameWithoutExtension(sPath)
            End If

            If String.IsNullOrEmpty(sWorkspace) OrElse Not pFactory.IsWorkspace(sWorkspace) Then Return False
            Dim pWorkspace As ESRI.ArcGIS.Geodatabase.IWorkspace2 = pFactory.OpenFromFile(sWorkspace, 0)
            Return pWorkspace.NameExists(eType, sName)
        End Function

    End Module
End Namespace
