' Stand-in for the ArcObjects namespace ESRI.ArcGIS.DataSourcesGDB: only the members this project calls.
' A file geodatabase is a *.gdb folder; an in-memory workspace lives as long as its objects.

Imports ESRI.ArcGIS.Geodatabase

Namespace ESRI.ArcGIS.DataSourcesGDB

    Public Class FileGDBWorkspaceFactory
        Implements IWorkspaceFactory2
        Public Function OpenFromFile(fileName As String, hWnd As Integer) As IWorkspace Implements IWorkspaceFactory.OpenFromFile
            If Not IsWorkspace(fileName) Then Throw New Runtime.InteropServices.COMException("Not a file geodatabase: " & fileName)
            Return New WorkspaceImpl(fileName, WorkspaceKind.FileGdb)
        End Function
        ''' <summary>True for an existing folder whose name ends in .gdb.</summary>
        Public Function IsWorkspace(fileName As String) As Boolean Implements IWorkspaceFactory.IsWorkspace
            If String.IsNullOrEmpty(fileName) Then Return False
            ' Only the .gdb name ending and the folder's existence are checked, so an empty folder
            ' named x.gdb passes here, though ArcObjects looks for a valid file geodatabase
            ' inside.
            Return fileName.TrimEnd("\"c, "/"c).EndsWith(".gdb", StringComparison.OrdinalIgnoreCase) AndAlso IO.Directory.Exists(fileName)
        End Function
        Public Function Create(parentDirectory As String, name As String, connectionProperties As esriSystem.IPropertySet, hWnd As Integer) As IWorkspaceName Implements IWorkspaceFactory.Create
            If Not name.EndsWith(".gdb", StringComparison.OrdinalIgnoreCase) Then name &= ".gdb"
            Dim p As String = IO.Path.Combine(parentDirectory, name)
            If IO.Directory.Exists(p) Then Throw New Runtime.InteropServices.COMException("The file geodatabase already exists: " & p)
            IO.Directory.CreateDirectory(p)
            Return New WorkspaceName With {.PathName = p, .Kind = WorkspaceKind.FileGdb, .WorkspaceFactoryProgID = "esriDataSourcesGDB.FileGDBWorkspaceFactory"}
        End Function
    End Class

    Public Class FileGDBWorkspaceFactoryClass
        Inherits FileGDBWorkspaceFactory
    End Class

    ''' <summary>Personal geodatabases are Access (.mdb) files, which this stand-in cannot read.</summary>
    Public Class AccessWorkspaceFactory
        Implements IWorkspaceFactory2
        Public Function OpenFromFile(fileName As String, hWnd As Integer) As IWorkspace Implements IWorkspaceFactory.OpenFromFile
            Throw New NotSupportedException("AccessWorkspaceFactory.OpenFromFile")
        End Function
        Public Function IsWorkspace(fileName As String) As Boolean Implements IWorkspaceFactory.IsWorkspace
            ' This returns False for every path, even an existing .mdb file, which ArcObjects
            ' would recognise as a personal geodatabase workspace.
            Return False
        End Function
        Public Function Create(parentDirectory As String, name As String, connectionProperties As esriSystem.IPropertySet, hWnd As Integer) As IWorkspaceName Implements IWorkspaceFactory.Create
            Throw New NotSupportedException("AccessWorkspaceFactory.Create")
        End Function
    End Class

    ''' <summary>Scratch workspaces held in memory only.</summary>
    Public Class InMemoryWorkspaceFactory
        Implements IWorkspaceFactory2
        Public Function OpenFromFile(fileName As String, hWnd As Integer) As IWorkspace Implements IWorkspaceFactory.OpenFromFile
            Throw New NotSupportedException("InMemoryWorkspaceFactory.OpenFromFile")
        End Function
        Public Function IsWorkspace(fileName As String) As Boolean Implements IWorkspaceFactory.IsWorkspace
            Return False
        End Function
        Public Function Create(parentDirectory As String, name As String, connectionProperties As esriSystem.IPropertySet, hWnd As Integer) As IWorkspaceName Implements IWorkspaceFactory.Create
            Return New WorkspaceName With {.PathName = name, .Kind = WorkspaceKind.InMemory, .Memory = New InMemoryStore(),
                                           .WorkspaceFactoryProgID = "esriDataSourcesGDB.InMemoryWorkspaceFactory"}
        End Function
    End Class

End Namespace
