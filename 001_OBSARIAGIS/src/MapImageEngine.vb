Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Output
Imports OBSARIA.GIS.Raster

''' <summary>
''' Builds a map document from MapLayer objects and exports its page layout as a JPEG.
''' </summary>
Public Class MapImageEngine

    ' Private members
    Private m_pArcMap As IApplication

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="pArcMap"></param>
    ''' <remarks></remarks>
    Public Sub New(pArcMap As IApplication)

        ' TypeOf on Nothing is False, so this also rejects a null application reference.
        If Not TypeOf (pArcMap) Is IApplication Then
            Throw New Exception("Invalid ArcMap pointer.")
        End If
        m_pArcMap = pArcMap

    End Sub

    ''' <summary>
    ''' Returns True on success. Every failure is thrown with both output paths added to the
    ''' exception's Data, so False is never returned.
    ''' </summary>
    Public Function GenerateMap(dLayers As Dictionary(Of Integer, MapLayer), sOutputImageFile As String, sOutputMXD As String) As Boolean

        Dim bRes As Boolean = False
        Dim m_pMxd As IMapDocument = Nothing

        Try

            ' Check for layers

            If dLayers.Count < 1 Then
                Throw New Exception("Empty dictionary passed. No map layers to be added.")
            End If

            ' Check non-existance of output files

            If System.IO.File.Exists(sOutputImageFile) Then
                ' Both paths are checked before the document is created, so neither existing
                ' file is replaced.
                Dim ex As New Exception("Output image file already exists")
                ex.Data.Add("Image File", sOutputImageFile)
                Throw ex
            End If

            If System.IO.File.Exists(sOutputMXD) Then
                Dim ex As New Exception("Output MXD file already exists")
                ex.Data.Add("MXD File", sOutputMXD)
                Throw ex
            End If

            ' Create new mxd
            m_pMxd = New MapDocumentClass()
            m_pMxd.New(sOutputMXD)
            Dim pMap As IMap = m_pMxd.Map(0)
            pMap.Name = "testmap"

            ' Add each layer from the dictionary
            Dim sLayer As MapLayer
            Dim iLayer As ILayer

            ' Layers are added in the dictionary's enumeration order, not sorted by key.
            For Each i In dLayers.Keys

                sLayer = dLayers(i)
                iLayer = sLayer.GetLayerAsILayer

                ' Add the layer to the map
                pMap.AddLayer(iLayer)

            Next

            ' In order to see the layer being added in Map/PageLayout do:
            ' Fix the extent of the data frame
            m_pMxd.PageLayout.ZoomToWhole()

            ' Now output the resulting image (of the layout) into file.
            ' One could also use ExportMap to export map .
            ' Refresh the active view (always more convenient)
            Dim pAV As IActiveView = m_pMxd.PageLayout
            ' The export draws the layout as it stands, so the zoom and refresh come first.
            pAV.Refresh()
            ' An image is written only when sOutputImageFile ends in lowercase ".jpg". Any other
            ' name, like an export exception, throws before the MXD is saved.
            If Not CreateHighResJPEGFromActiveView(pAV, sOutputImageFile) Then
                Throw New Exception("Output image file name must end in "".jpg""")
            End If

            ' Save current mxd doc
            m_pMxd.Save(True, True)

            bRes = True

        Catch ex2 As Exception
            ' Data.Add throws if the key already exists. These keys differ from those added
            ' above and in the exporters.
            ex2.Data.Add("sOutputImageFile", sOutputImageFile)
            ex2.Data.Add("sOutputMXD", sOutputMXD)
            Throw ex2
        Finally
            If m_pMxd IsNot Nothing Then
                m_pMxd.Close()
            End If
        End Try

        Return bRes

    End Function

    ''' <summary>
    ''' Exports at 96 dpi, so the image has the pixel size of the view's export frame. Returns
    ''' False without writing when activeView is Nothing or the name does not end in ".jpg",
    ''' compared case-sensitively.
    ''' </summary>
    Public Function CreateJPEGFromActiveView(ByVal activeView As IActiveView, ByVal pathFileName As String) As Boolean
        Try
            If activeView Is Nothing OrElse Not pathFileName.EndsWith(".jpg") Then
                Return False
            End If
            Dim exporter As IExport = New ExportJPEG()
            exporter.ExportFileName = pathFileName
            exporter.Resolution = 96

            'Screen coordinates of plot area
            Dim prect As tagRECT = activeView.ExportFrame

            'create an envelope the size of the plot area
            Dim env As IEnvelope = New Envelope()
            ' The frame is used as given, including any nonzero left or top offset.
            env.PutCoords(CDbl(prect.left), CDbl(prect.top), CDbl(prect.right), CDbl(prect.bottom))

            'set the output image size
            exporter.PixelBounds = env

            'start exporting
            Dim hdc As Integer = exporter.StartExporting()

            Try
                'export the whole plotarea (map, scalebar, legend, and other elements)
                activeView.Output(hdc, 96, prect, Nothing, Nothing)
            Finally
                'close the export file
                exporter.FinishExporting()

                'release the exporter object
                exporter.Cleanup()
            End Try
        Catch ex As Exception
            ex.Data.Add("pathFileName", pathFileName)
            Throw ex
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Same as CreateJPEGFromActiveView, but at 300 dpi with the frame scaled to match.
    ''' </summary>
    Public Function CreateHighResJPEGFromActiveView(activeView As IActiveView, pathFileName As String) As Boolean
        Try
            If activeView Is Nothing OrElse Not pathFileName.EndsWith(".jpg") Then
                Return False
            End If

            Dim jpegExporter As IExport = New ExportJPEG()
            jpegExporter.ExportFileName = pathFileName

            Dim defaultPageResolution As Integer = 96
            Dim resolution As Integer = 300
            jpegExporter.Resolution = resolution

            Dim exportArea As tagRECT
            exportArea.left = 0
            exportArea.top = 0
            ' The / operator yields a Double, so the factor is 300 / 96 = 3.125. A 1056 x 816
            ' frame becomes 3300 x 2550 pixels. The origin is fixed at 0,0 and only right and
            ' bottom are scaled.
            exportArea.right = CInt(activeView.ExportFrame.right * (resolution / defaultPageResolution))
            exportArea.bottom = CInt(activeView.ExportFrame.bottom * (resolution / defaultPageResolution))

            Dim env As IEnvelope = New Envelope()
            env.PutCoords(exportArea.left, exportArea.top, exportArea.right, exportArea.bottom)

            'set the output image size
            jpegExporter.PixelBounds = env

            Dim hdc As Integer = jpegExporter.StartExporting()
            ' Output takes a Short, and 300 fits.
            Try
                activeView.Output(hdc, CShort(jpegExporter.Resolution), exportArea, Nothing, Nothing)
            Finally
                jpegExporter.FinishExporting()

                jpegExporter.Cleanup()
            End Try
        Catch ex As Exception
            ex.Data.Add("pathFileName", pathFileName)
            Throw ex
        End Try

        Return True

    End Function

End Class
