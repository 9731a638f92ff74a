' Holds a data source path, a table-of-contents name and an optional layer file, all checked for
' emptiness in the constructors, and builds ArcGIS layers from them on demand. GetLayerAsILayer
' first asks whether the source exists as a raster. If it does, it builds a raster layer and
' applies the layer file's symbology. Otherwise it opens the source as a feature class inside a
' new feature layer. GetFeatureLayer always takes the feature route, and each call creates a fresh
' layer object.
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports OBSARIA.GIS.Features
Imports OBSARIA.GIS.Raster

Public Class MapLayer

    ' Properties

    Private m_sSource As String
    Public ReadOnly Property Source() As String
        Get
            Return m_sSource
        End Get
    End Property

    ''' <summary>
    ''' Stays Nothing when the two-argument constructor is used, so GetLayerAsILayer then skips
    ''' symbology.
    ''' </summary>
    Private m_sLayerFile As String
    Public ReadOnly Property LayerFile() As String
        Get
            Return m_sLayerFile
        End Get
    End Property

    Private m_sTOCName As String
    Public ReadOnly Property TOCName() As String
        Get
            Return m_sTOCName
        End Get
    End Property

    ' Constructor
    Public Sub New(sSource As String, sTOCName As String)

        ' Constructor

        If String.IsNullOrEmpty(sSource) Then
            Throw New Exception("Empty of null source.")
        End If

        If String.IsNullOrEmpty(sTOCName) Then
            Throw New Exception("Empty of null TOC name.")
        End If

        m_sSource = sSource
        m_sTOCName = sTOCName

    End Sub

    ''' <summary>
    ''' Makes the same checks as the two-argument constructor, plus a non-empty layer file, and any
    ''' empty argument throws before a field is set.
    ''' </summary>
    Public Sub New(sSource As String, sTOCName As String, sLayerFile As String)

        ' Constructor

        If String.IsNullOrEmpty(sSource) Then
            Throw New Exception("Empty of null source.")
        End If

        If String.IsNullOrEmpty(sTOCName) Then
            Throw New Exception("Empty of null TOC name.")
        End If

        If String.IsNullOrEmpty(sLayerFile) Then
            Throw New Exception("Empty of null layer file name.")
        End If

        m_sSource = sSource
        m_sTOCName = sTOCName
        m_sLayerFile = sLayerFile

    End Sub


    Public Function GetFeatureLayer() As IFeatureLayer

        ' Returns the source as a feature layer

        Dim pFC As IFeatureClass = Features.Features.GetFeatureClass(m_sSource)

        Dim pFL As IFeatureLayer = New FeatureLayerClass
        pFL.Name = m_sTOCName
        pFL.FeatureClass = pFC

        Return pFL

    End Function

    Public Function GetLayerAsILayer() As ILayer

        ' Returns the map layer as Ilayer

        Dim pLayer As ILayer = Nothing

        ' The raster test comes first, so a source that Raster.Exists accepts is never opened as a
        ' feature class.
        If Raster.Raster.Exists(m_sSource) Then

            ' It's a raster file
            Dim pRL As IRasterLayer
            pRL = Raster.Raster.GetRasterLayer(m_sSource)

            ' The layer file is applied only on the raster branch.
            If Not String.IsNullOrEmpty(LayerFile) Then
                Raster.Raster.ApplySymbology(pRL, LayerFile)
            End If

            pLayer = pRL
            pLayer.Name = m_sTOCName

        Else

            ' It's a feature file
            Dim pFC As IFeatureClass = Features.Features.GetFeatureClass(m_sSource)

            Dim pFL As IFeatureLayer = New FeatureLayerClass
            pFL.Name = m_sTOCName
            pFL.FeatureClass = pFC

            pLayer = pFL

        End If

        Return pLayer

    End Function

End Class
