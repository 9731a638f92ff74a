Namespace GP
Partial Public Class ShapefileProcessor

    ''' <summary>
    ''' Runs a NearTool: each input point is written to the output as its nearest point on the curve.
    ''' </summary>
    Public Class Near
        Inherits ToolRunner
    End Class

End Class
End Namespace
