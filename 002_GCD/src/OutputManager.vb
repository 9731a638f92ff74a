''' <summary>
''' Where a DoD's outputs go: one folder per DoD name under the project's output folder (created as
''' needed), holding its rasters (default raster format) and histogram CSVs.
''' </summary>
Public Module OutputManager

    ''' <summary>The DoD's output folder, e.g. &lt;OutputDirectory&gt;\DoD1; created if missing.</summary>
    Public Function GetDoDOutputPath(ByVal sName As String) As String
        Dim sFolder As String = IO.Path.Combine(ProjectManager.ds.Project(0).OutputDirectory, sName)
        IO.Directory.CreateDirectory(sFolder)
        Return sFolder
    End Function

    Public Function GetDoDRawPath(ByVal sName As String) As String
        Return IO.Path.Combine(GetDoDOutputPath(sName), "raw" & GetDefaultRasterExtension())
    End Function

    Public Function GetDoDThresholdPath(ByVal sName As String) As String
        Return IO.Path.Combine(GetDoDOutputPath(sName), "thresholded" & GetDefaultRasterExtension())
    End Function

    Public Function GetPropagatedErrorPath(ByVal sName As String) As String
        Return IO.Path.Combine(GetDoDOutputPath(sName), "propagated_error" & GetDefaultRasterExtension())
    End Function

    Public Function GetCsvRawPath(ByVal sName As String) As String
        Return IO.Path.Combine(GetDoDOutputPath(sName), "raw.csv")
    End Function

    Public Function GetCsvThresholdPath(ByVal sName As String) As String
        Return IO.Path.Combine(GetDoDOutputPath(sName), "thresholded.csv")
    End Function

End Module
