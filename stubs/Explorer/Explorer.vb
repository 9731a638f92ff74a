' Stand-in for Windows Explorer (explorer.exe), a host program that these machines lack: the add-in starts it with a
' folder, and it shows a window whose title is that folder and that lists the folder's subfolders and files.
Public Module Program

    ''' <summary>explorer.exe folder</summary>
    <STAThread>
    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        ' The add-in passes the folder unquoted: a path with spaces arrives as several arguments.
        Dim folder As String = String.Join(" ", args)
        Dim list As New ListBox With {.Dock = DockStyle.Fill}
        If Directory.Exists(folder) Then
            list.Items.AddRange(Directory.GetDirectories(folder).Select(Function(d) Path.GetFileName(d) & Path.DirectorySeparatorChar).ToArray())
            list.Items.AddRange(Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).ToArray())
        End If
        Dim window As New Form With {.Text = folder, .Width = 500, .Height = 400}
        window.Controls.Add(list)
        Application.Run(window)
    End Sub

End Module
