' Pairs a folder with a file name in two public fields, without any logic.
Namespace FileSystem
Public Class FileHelperClass
    Public Folder As String
    Public Filename As String

End Class
End Namespace
