' Stand-in for the ArcObjects namespace ESRI.ArcGIS.DataSourcesRaster: only the members this project calls.

Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry

Namespace ESRI.ArcGIS.DataSourcesRaster

    Public Interface IRasterWorkspace
        Function OpenRasterDataset(name As String) As IRasterDataset
    End Interface

    Public Interface IRaster2
        ReadOnly Property AttributeTable As ITable
    End Interface

    Public Interface IRasterProps
        ''' <summary>Height, Width and Extent are settable: a raster saved after setting them is resampled onto that grid.</summary>
        Property Height As Integer
        Property Width As Integer
        Property Extent As IEnvelope
        ReadOnly Property SpatialReference As ISpatialReference
        Function MeanCellSize() As IPnt
    End Interface

    Public Interface IRasterBandCollection
        ReadOnly Property Count As Integer
        ReadOnly Property Bands As IEnumRasterBand
        ReadOnly Property Item(index As Integer) As IRasterBand
        Function SaveAs(name As String, workspace As IWorkspace, format As String) As IDataset
    End Interface

    Public Interface IEnumRasterBand
        Function [Next]() As IRasterBand
    End Interface

    Public Interface IRasterBand
        Sub HasStatistics(ByRef hasStats As Boolean)
        ReadOnly Property Statistics As IRasterStatistics
        Sub ComputeStatsAndHist()
        ReadOnly Property Bandname As String
    End Interface

    Public Interface IRasterStatistics
        Sub Recalculate()
        ReadOnly Property Minimum As Double
        ReadOnly Property Maximum As Double
    End Interface

    Public Interface IRasterSurface
        WriteOnly Property RasterBand As IRasterBand
    End Interface

    ''' <summary>Opens a folder of raster files as a workspace.</summary>
    Public Class RasterWorkspaceFactory
        Implements IWorkspaceFactory2
        Public Function OpenFromFile(fileName As String, hWnd As Integer) As IWorkspace Implements IWorkspaceFactory.OpenFromFile
            If Not IsWorkspace(fileName) Then Throw New Runtime.InteropServices.COMException("Not a raster workspace: " & fileName)
            Return New WorkspaceImpl(fileName, WorkspaceKind.Raster)
        End Function
        Public Function IsWorkspace(fileName As String) As Boolean Implements IWorkspaceFactory.IsWorkspace
            Return Not String.IsNullOrEmpty(fileName) AndAlso IO.Directory.Exists(fileName)
        End Function
        Public Function Create(parentDirectory As String, name As String, connectionProperties As esriSystem.IPropertySet, hWnd As Integer) As IWorkspaceName Implements IWorkspaceFactory.Create
            ' Create always throws NotSupportedException in this stub, whereas ArcObjects'
            ' RasterWorkspaceFactory creates the folder and returns its workspace name.
            Throw New NotSupportedException("RasterWorkspaceFactory.Create")
        End Function
    End Class

    Public Class RasterSurface
        Implements IRasterSurface, ISurface
        Public WriteOnly Property RasterBand As IRasterBand Implements IRasterSurface.RasterBand
            Set(value As IRasterBand)
                _band = value
            End Set
        End Property
        Private _band As IRasterBand
        ''' <summary>
        ''' All three ISurface measures throw NotSupportedException in this stub, whereas ArcObjects
        ''' computes them from the band given through RasterBand.
        ''' </summary>
        Public Function GetVolume(referenceHeight As Double, type As esriPlaneReferenceType) As Double Implements ISurface.GetVolume
            Throw New NotSupportedException("ISurface.GetVolume")
        End Function
        Public Function GetSurfaceArea(referenceHeight As Double, type As esriPlaneReferenceType) As Double Implements ISurface.GetSurfaceArea
            Throw New NotSupportedException("ISurface.GetSurfaceArea")
        End Function
        Public Function GetProjectedArea(referenceHeight As Double, type As esriPlaneReferenceType) As Double Implements ISurface.GetProjectedArea
            Throw New NotSupportedException("ISurface.GetProjectedArea")
        End Function
    End Class

End Namespace
