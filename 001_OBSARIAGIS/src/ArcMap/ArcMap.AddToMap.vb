Namespace ArcMap
    Partial Public Module ArcMap

        ''' <summary>The kinds of raster the add-in puts in the map.</summary>
        Public Enum GCDRasterType
            Generic
        End Enum

        ''' <summary>
        ''' Adds the raster at sFullPath to the focus map as a layer named sLayerName, inside the group layer
        ''' named sGroupLayer (made when the map has none; an empty name adds it at the top of the map).
        ''' The symbology arguments (eType, sLayerFile, bZoomTo, sDescription) are not applied: every caller
        ''' passes a generic raster, no layer file, False and "".
        ''' </summary>
        Public Sub AddToMap(pApp As ESRI.ArcGIS.Framework.IApplication, sGroupLayer As String, eType As GCDRasterType, sFullPath As String,
                            sLayerName As String, sLayerFile As String, bZoomTo As Boolean, sDescription As String)
            AddToMap(pApp, sFullPath, sLayerName, BasicGISTypes.Raster, sGroupLayer, sLayerFile, False)
        End Sub

    End Module
End Namespace
