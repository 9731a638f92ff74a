' Stand-in for the ArcObjects namespace ESRI.ArcGIS.Output: only the members this project calls.

Imports ESRI.ArcGIS.Geometry

Namespace ESRI.ArcGIS.Output

    Public Interface IExport
        Property ExportFileName As String
        Property Resolution As Double
        Property PixelBounds As IEnvelope
        Function StartExporting() As Integer
        Sub FinishExporting()
        Sub Cleanup()
    End Interface

    Public Class ExportJPEG
        Implements IExport
        Public Property ExportFileName As String = "" Implements IExport.ExportFileName
        Public Property Resolution As Double = 96 Implements IExport.Resolution
        Public Property PixelBounds As IEnvelope Implements IExport.PixelBounds
        ''' <summary>
        ''' Throws here, as FinishExporting does; ArcObjects returns a device context and writes the
        ''' file on finishing.
        ''' </summary>
        Public Function StartExporting() As Integer Implements IExport.StartExporting
            Throw New NotSupportedException("IExport.StartExporting")
        End Function
        Public Sub FinishExporting() Implements IExport.FinishExporting
            Throw New NotSupportedException("IExport.FinishExporting")
        End Sub
        Public Sub Cleanup() Implements IExport.Cleanup
        End Sub
    End Class

End Namespace
