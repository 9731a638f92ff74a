' Keeps the ArcMap application passed in by its command and caches the document's focus map for
' the form's later use.
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry

Public Class MultiPolygonsForm
    Private m_pArcMap As IApplication
    Private pMap As IMap

    Public Sub New(ByRef pApp As IApplication)
        MyBase.New()
        InitializeComponent()
        m_pArcMap = pApp
        Dim pDoc As IMxDocument
        pDoc = CType(m_pArcMap.Document, IMxDocument)
        ' Read once here, so pMap stays the map that was active when the dialog opened.
        pMap = pDoc.FocusMap
    End Sub

    Private Sub MultiPolygonsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
