Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.ArcMapUI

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
            Dim pDoc As IMxDocument = pApp.Document
            Dim pLayer As IRasterLayer = OBSARIA.GIS.Raster.Raster.GetRasterLayer(sFullPath)
            pLayer.Name = sLayerName

            If String.IsNullOrEmpty(sGroupLayer) Then
                pDoc.FocusMap.AddLayer(pLayer)
            Else
                Dim pGroup As IGroupLayer = Nothing
                For i As Integer = 0 To pDoc.FocusMap.LayerCount - 1
                    If TypeOf pDoc.FocusMap.Layer(i) Is IGroupLayer AndAlso pDoc.FocusMap.Layer(i).Name = sGroupLayer Then pGroup = pDoc.FocusMap.Layer(i)
                Next
                If pGroup Is Nothing Then
                    pGroup = New GroupLayer
                    pGroup.Name = sGroupLayer
                    pDoc.FocusMap.AddLayer(pGroup)
                End If
                pGroup.Add(pLayer)
            End If
            pDoc.UpdateContents()
        End Sub

    End Module
End Namespace
