Imports System.Windows.Forms

Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.Geometry

Public Class DoDHistogramForm

    Dim m_pApp As IApplication
    Dim pMap As IMap
    Public _filepath As String

    Public Sub New(ByRef pApp As IApplication, ByVal filepath As String)
        InitializeComponent()

        m_pApp = pApp
        ' Throws if the application's document is not an IMxDocument, so the form only opens
        ' inside ArcMap.
        Dim pMxDoc As IMxDocument = DirectCast(m_pApp.Document, IMxDocument)
        pMap = pMxDoc.FocusMap
        _filepath = filepath
    End Sub

    Private Sub DoDHistogramForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Name = _filepath

        ' A null or empty path leaves the picture box blank. Otherwise the histogram CSV is read
        ' when the form loads and its volume histogram drawn into the picture.
        If Not String.IsNullOrEmpty(_filepath) Then
            Dim zg As New ZedGraph.ZedGraphControl With {.Size = pbHistogram.Size}
            Dim viewer As New DoDHistogramViewerClass(zg, "")
            viewer.Hist1 = New StatsDataClass(_filepath, _filepath).ThresholdedVolumeHist
            viewer.refresh()
            pbHistogram.Image = zg.GetImage()
        End If
    End Sub
End Class
