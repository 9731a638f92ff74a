Namespace FileSystem
    ''' <summary>
    ''' File and name helpers.
    ''' </summary>
    Public Module FileSystem

        ''' <summary>
        ''' True if the file sFileName exists in the folder sFolder.
        ''' </summary>
        Public Function FileExists(sFolder As String, sFileName As String) As Boolean
            If String.IsNullOrEmpty(sFolder) OrElse String.IsNullOrEmpty(sFileName) Then Return False
            Return IO.File.Exists(IO.Path.Combine(sFolder, sFileName))
        End Function

        ''' <summary>
        ''' True if the file sPath exists.
        ''' </summary>
        Public Function FileExists(sPath As String) As Boolean
            If String.IsNullOrEmpty(sPath) Then Return False
            Return IO.File.Exists(sPath)
        End Function

        ''' <summary>
        ''' The name without the characters a dataset name cannot hold: only letters, digits, the
        ''' underscore and the period (before an extension) are kept. "my dem-2.tif" gives "mydem2.tif".
        ''' </summary>
        Public Function RemoveDangerousCharacters(sName As String) As String
            If String.IsNullOrEmpty(sName) Then Return sName
            Dim sb As New Text.StringBuilder(sName.Length)
            For Each c As Char In sName
                If Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c Then sb.Append(c)
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' The file name of a path without its folder and extension: "C:\data\roads.shp" gives "roads".
        ''' </summary>
        Public Function GetBaseName(sFullPath As String) As String
            If String.IsNullOrEmpty(sFullPath) Then Return String.Empty
            Return IO.Path.GetFileNameWithoutExtension(sFullPath.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar))
        End Function

    End Module
End Namespace
