' Shared helpers for the GCD ArcMap add-in. They find the GCD extension by a fixed class ID to
' query or close its current project, and turn the DefaultRasterFormat setting into a file
' extension or raster type. They also build symbology layer file paths, remove map layers whose
' workspace is a given folder, and report exceptions with version details. RemoveLayersfromTOC
' walks the top-level layers and passes each group layer to RemoveLayersfromGroupLayer, which
' recurses into nested groups; both release the COM references they finish with.
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.DataSourcesFile


Module HelperFunctions

#Region "GCD specific"

    ''' <summary>
    ''' Returns False when the extension is not loaded or is not a GCDExtension. Otherwise the call
    ''' goes through Object, so it is late-bound and resolved at run time.
    ''' </summary>
    Public Function IsCurrentProject(pApp As IApplication) As Boolean
        Dim ret As Boolean
        Dim pExtension As IExtension
        Dim pUID As New UIDClass()
        'Set the extension GUIDs
        pUID.Value = "{075cc730-026f-46e6-a0f6-f9a58a722b60}"

        'Get the extension from ArcMap
        pExtension = pApp.FindExtensionByCLSID(pUID)

        If TypeOf pExtension Is GCDExtension Then
            Return CObj(pExtension).IsCurrentProject()
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Does nothing when no GCDExtension is found under this class ID.
    ''' </summary>
    Public Sub CloseCurrentProject(pApp As IApplication)
        Dim pExtension As IExtension
        Dim pUID As New UIDClass()
        'Set the extension GUIDs
        pUID.Value = "{075cc730-026f-46e6-a0f6-f9a58a722b60}"

        'Get the extension from ArcMap
        pExtension = pApp.FindExtensionByCLSID(pUID)

        If TypeOf pExtension Is GCDExtension Then
            Dim gcdExt As GCDExtension = pExtension
            gcdExt.CloseCurrentProject()
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when the GCD extension is not loaded.
    ''' </summary>
    Public Function GetCurrentProjectName(pApp As IApplication) As String
        Dim ret As String = ""
        Dim pExtension As IExtension
        Dim pUID As New UIDClass()
        'Set the extension GUIDs
        pUID.Value = "{075cc730-026f-46e6-a0f6-f9a58a722b60}"

        'Get the extension from ArcMap
        pExtension = pApp.FindExtensionByCLSID(pUID)

        'Return project name
        If TypeOf pExtension Is GCDExtension Then
            Dim gcdExt As GCDExtension = pExtension
            Return gcdExt.CurrentProjectName
        End If
        Return ret

    End Function


#End Region
#Region "Raster"
    ''' <summary>
    ''' Returns the default raster extension as defined in the settings file
    ''' </summary>
    Public Function GetDefaultRasterExtension(Optional bAddPeriod As Boolean = True) As String
        ' An empty setting falls back to tif. Otherwise "image" is tested before "tif", so a
        ' setting containing both gives img, and a setting with neither returns an empty string
        ' even when bAddPeriod is True. Example: "GeoTIFF" lowers to "geotiff", matches "tif" and
        ' gives ".tif", or "tif" when bAddPeriod is False.
        Dim sRaster As String = String.Empty

        Dim sSetting As String = My.Settings.DefaultRasterFormat.ToLower
        If String.IsNullOrEmpty(sSetting) Then
            If bAddPeriod Then sRaster = "."
            sRaster += "tif"
            Return sRaster
        End If

        If sSetting.ToLower.Contains("image") Then
            If bAddPeriod Then sRaster = "."
            sRaster += "img"
        ElseIf sSetting.ToLower.Contains("tif") Then
            If bAddPeriod Then sRaster = "."
            sRaster += "tif"
        Else
            sSetting = String.Empty
        End If
        Return sRaster

    End Function

    ''' <summary>
    ''' Returns the default raster type as defined in the settings file
    ''' </summary>
    Public Function GetDefaultRasterType() As OBSARIA.GIS.Raster.Raster.RasterTypes

        ' Uses the same matching order as GetDefaultRasterExtension, so the two stay in step. A
        ' setting matching neither word returns Nothing, which for an enum is its zero value, not
        ' an error.
        Dim sSetting As String = My.Settings.DefaultRasterFormat.ToLower
        If String.IsNullOrEmpty(sSetting) Then
            Return OBSARIA.GIS.Raster.Raster.RasterTypes.TIFF
        End If

        If sSetting.ToLower.Contains("image") Then
            Return OBSARIA.GIS.Raster.Raster.RasterTypes.Image
        ElseIf sSetting.ToLower.Contains("tif") Then
            Return OBSARIA.GIS.Raster.Raster.RasterTypes.TIFF
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns the symbology layer file path for the specified raster layer type
    ''' </summary>
    Public Function GetSymbologyLayerFile(Optional ByVal lyrType As OBSARIA.GIS.ArcMap.ArcMap.RasterLayerTypes = OBSARIA.GIS.ArcMap.ArcMap.RasterLayerTypes.Slope) As String

        ' The result is the AppData folder, then GCD\Resources\LayerFiles\, then a file name
        ' chosen by layer type; for DEM it ends with the SymbologyDEM setting. The separator check
        ' avoids a doubled separator before GCD.
        Dim sDir As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
        If Not sDir.EndsWith(IO.Path.DirectorySeparatorChar) Then sDir &= IO.Path.DirectorySeparatorChar
        sDir &= "GCD\"
        sDir = IO.Path.Combine(sDir, "Resources")

        Dim sLayer As String = IO.Path.Combine(sDir, "LayerFiles") & IO.Path.DirectorySeparatorChar
        ' If reading a setting throws, the exception is swallowed and just the LayerFiles folder
        ' path, with its trailing separator, is returned.
        Try
            Select Case lyrType
                Case OBSARIA.GIS.ArcMap.ArcMap.RasterLayerTypes.DEM
                    sLayer += My.Settings.SymbologyDEM
                Case OBSARIA.GIS.ArcMap.ArcMap.RasterLayerTypes.Slope
                    sLayer += My.Settings.SymbologySlope
                Case OBSARIA.GIS.ArcMap.ArcMap.RasterLayerTypes.Density
                    sLayer += My.Settings.SymbologyPointDensity
                Case OBSARIA.GIS.ArcMap.ArcMap.RasterLayerTypes.ErrorSurface
                    sLayer += My.Settings.SymbologyError
                Case OBSARIA.GIS.ArcMap.ArcMap.RasterLayerTypes.DoD
                    sLayer += My.Settings.SymbologyDoD
                Case OBSARIA.GIS.ArcMap.ArcMap.RasterLayerTypes.ObjectFilteredPoints, OBSARIA.GIS.ArcMap.ArcMap.RasterLayerTypes.PointQuality
                    sLayer += "Point_Quality.lyr"
                Case Else
                    sLayer += My.Settings.SymbologyDefault
            End Select
        Catch ex As Exception

        End Try
        Return sLayer

    End Function
#End Region

    ''' <summary>
    ''' Deletes top-level layers whose workspace path equals directory, compared case-insensitively,
    ''' and recurses into group layers. Layers that do not expose a dataset fail the cast and are
    ''' skipped.
    ''' </summary>
    Public Sub RemoveLayersfromTOC(ByRef application As IApplication, directory As String)

        Dim doc As IMxDocument
        Dim map As IMap
        Dim layer As ILayer
        Dim dataset As IDataset
        Dim layers As IMapLayers

        doc = application.Document
        map = doc.FocusMap
        layers = map
        Try
            ' Walks backwards so deleting layer i does not shift the indexes of layers still to be
            ' visited.
            For i As Integer = map.LayerCount - 1 To 0 Step -1
                layer = map.Layer(i)
                If Not TypeOf layer Is IGroupLayer Then
                    Try
                        dataset = layer
                        If LCase(directory) = LCase(dataset.Workspace.PathName) Then map.DeleteLayer(layer)
                    Catch

                    End Try
                Else
                    Dim groupLayer As IGroupLayer
                    groupLayer = layer
                    ' The callee releases the group layer and, through ByRef, sets groupLayer to
                    ' Nothing. Copying that into layer keeps the release below from running a
                    ' second time on the same reference.
                    RemoveLayersfromGroupLayer(groupLayer, directory)
                    layer = groupLayer
                End If
                If Not layer Is Nothing Then
                    Marshal.ReleaseComObject(layer)
                    layer = Nothing
                End If
            Next

            ' Refreshes the table of contents and the map display so removed layers disappear. Any
            ' exception raised earlier in this Try silently ends the whole pass.
            doc.UpdateContents()
            doc.ActiveView.Refresh()
            Dim contentsView As IContentsView = doc.CurrentContentsView
            contentsView.Refresh(Nothing)

            If Not doc Is Nothing Then Marshal.ReleaseComObject(doc)
            doc = Nothing
            If Not contentsView Is Nothing Then Marshal.ReleaseComObject(contentsView)
            contentsView = Nothing
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Collects matches first and deletes them after the loop, because deleting while indexing
    ''' through the composite layer would skip the layer after each one removed. At the end it
    ''' releases the group layer and sets the caller's variable to Nothing.
    ''' </summary>
    Public Sub RemoveLayersfromGroupLayer(ByRef pGroupLayer As IGroupLayer, directory As String)

        Dim layer As ILayer
        Dim dataset As IDataset
        Dim layers As ICompositeLayer
        Dim thisDir As String
        Dim list_deleteLayers As New List(Of ILayer)

        layers = pGroupLayer

        For i As Integer = 1 To layers.Count
            layer = layers.Layer(i - 1)

            If Not TypeOf layer Is IGroupLayer Then
                Try
                    dataset = layer
                    thisDir = LCase(dataset.Workspace.PathName)
                    ' Trims a trailing separator, so a workspace path "c:\data\" matches a
                    ' directory "C:\Data". The directory argument is only lowercased, so it has to
                    ' be passed without a trailing separator.
                    If (thisDir.EndsWith(IO.Path.DirectorySeparatorChar)) Then thisDir = thisDir.Substring(0, thisDir.Length - 1)

                    If LCase(directory) = thisDir Then list_deleteLayers.Add(layer)
                Catch

                End Try

            Else
                ' Nested groups are handled recursively, and the recursive call releases the
                ' nested group's COM reference itself.
                RemoveLayersfromGroupLayer(layer, directory)

            End If

        Next

        For Each lyr As ILayer In list_deleteLayers
            pGroupLayer.Delete(lyr)
            If Not lyr Is Nothing Then
                Marshal.ReleaseComObject(lyr)
                lyr = Nothing
            End If

        Next

        If Not pGroupLayer Is Nothing Then
            Marshal.ReleaseComObject(pGroupLayer)
            pGroupLayer = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Adds the tool version, the host process file version and the temp workspace path to the
    ''' report. A failure while gathering them is ignored, so the original exception is still passed
    ''' on with whatever text was built.
    ''' </summary>
    Public Sub HandleExceptionTool(theException As Exception, Optional UIMessage As String = "")
        Dim sMessage As String = String.Empty
        Try
            sMessage = "Tool: " & My.Resources.idsApplicationShort & " version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & vbCrLf
            sMessage &= "ArcMap: " & Process.GetCurrentProcess().MainModule.FileVersionInfo.FileVersion & vbCrLf
            If TypeOf OBSARIA.GIS.WorkspaceManager.WorkspacePath Is String Then
                sMessage &= My.Resources.idsApplicationShort & " Temp workspace: " & OBSARIA.GIS.WorkspaceManager.WorkspacePath
            End If
        Catch ex As Exception

        End Try
        OBSARIA.GIS.ExceptionHandling.ExceptionHandling.HandleException(theException, UIMessage, sMessage)
    End Sub

End Module
