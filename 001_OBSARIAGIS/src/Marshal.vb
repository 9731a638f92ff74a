''' <summary>
''' Releases COM objects for the library's own calls to Marshal.ReleaseComObject: only what the
''' runtime reports as a COM object is released; any other object is left to the garbage collector.
''' </summary>
Friend Module Marshal

    Public Function ReleaseComObject(o As Object) As Integer
        If o IsNot Nothing AndAlso Global.System.Runtime.InteropServices.Marshal.IsComObject(o) Then
            Return Global.System.Runtime.InteropServices.Marshal.ReleaseComObject(o)
        End If
        Return 0
    End Function

End Module
