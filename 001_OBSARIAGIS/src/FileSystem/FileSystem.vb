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

        ''' <summary>
        ''' The path shortened to at most nMaxLength characters for a message: the start and the file
        ''' name are kept and the middle is replaced by "...".
        ''' </summary>
        Public Function TrimFilename(sPath As String, nMaxLength As Integer) As String
            If String.IsNullOrEmpty(sPath) OrElse sPath.Length <= nMaxLength Then Return sPath
            Dim sName As String = IO.Path.GetFileName(sPath)
            Dim nStart As Integer = Math.Max(nMaxLength - sName.Length - 4, 0)
            Dim sTrimmed As String = sPath.Substring(0, nStart) & "..." & IO.Path.DirectorySeparatorChar & sName
            Return If(sTrimmed.Length <= nMaxLength, sTrimmed, "..." & sName.Substring(sName.Length - nMaxLength + 3))
        End Function

    End Module
End Namespace
