' Stand-in for the ArcObjects namespace ESRI.ArcGIS.DataSourcesFile: only the members this project calls.
' A shapefile workspace is a folder.

Imports ESRI.ArcGIS.Geodatabase

Namespace ESRI.ArcGIS.DataSourcesFile

    Public Class ShapefileWorkspaceFactory
        Implements IWorkspaceFactory2
        Public Function OpenFromFile(fileName As String, hWnd As Integer) As IWorkspace Implements IWorkspaceFactory.OpenFromFile
            If Not IsWorkspace(fileName) Then Throw New Runtime.InteropServices.COMException("Not a shapefile workspace: " & fileName)
            Return New WorkspaceImpl(fileName, WorkspaceKind.Folder)
        End Function
        Public Function IsWorkspace(fileName As String) As Boolean Implements IWorkspaceFactory.IsWorkspace
            Return Not String.IsNullOrEmpty(fileName) AndAlso IO.Directory.Exists(fileName)
        End Function
        Public Function Create(parentDirectory As String, name As String, connectionProperties As esriSystem.IPropertySet, hWnd As Integer) As IWorkspaceName Implements IWorkspaceFactory.Create
            Dim p As String = IO.Path.Combine(parentDirectory, name)
            IO.Directory.CreateDirectory(p)
            Return New WorkspaceName With {.PathName = p, .WorkspaceFactoryProgID = "esriDataSourcesFile.ShapefileWorkspaceFactory"}
        End Function
    End Class

    Public Class ShapefileWorkspaceFactoryClass
        Inherits ShapefileWorkspaceFactory
    End Class

    ''' <summary>A TIN workspace is a folder holding TIN datasets.</summary>
    Public Class TinWorkspaceFactory
        Implements IWorkspaceFactory2
        Public Function OpenFromFile(fileName As String, hWnd As Integer) As IWorkspace Implements IWorkspaceFactory.OpenFromFile
            If Not IsWorkspace(fileName) Then Throw New Runtime.InteropServices.COMException("Not a TIN workspace: " & fileName)
            Return New WorkspaceImpl(fileName, WorkspaceKind.Tin)
        End Function
        Public Function IsWorkspace(fileName As String) As Boolean Implements IWorkspaceFactory.IsWorkspace
            Return Not String.IsNullOrEmpty(fileName) AndAlso IO.Directory.Exists(fileName)
        End Function
        Public Function Create(parentDirectory As String, name As String, connectionProperties As esriSystem.IPropertySet, hWnd As Integer) As IWorkspaceName Implements IWorkspaceFactory.Create
            ' Create always throws NotSupportedException in this stub, whereas ArcObjects'
            ' TinWorkspaceFactory creates a new TIN workspace folder.
            Throw New NotSupportedException("TinWorkspaceFactory.Create")
        End Function
    End Class

End Namespace
