Imports System.IO
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.DataSourcesGDB


Namespace FileGeodatabase
''' <summary>
''' Helpers to create, delete, name and browse for file geodatabases; errors in the create path are
''' thrown, while delete reports failure as False.
''' </summary>
Public Module FileGeodatabase
    ''' <summary>
    ''' Creates a file geodatabase at sFullPath.
    ''' </summary>
    ''' <param name="sFullPath">Path to the geodatabase to create.</param>
    ''' <param name="bReplace">Replace the original geodatabase if it exists.</param>
    ''' <param name="pWSResult">Returns the opened workspace.</param>
    Public Function CreateFileGdbWorkspace(ByVal sFullPath As String, ByRef pWSResult As IWorkspace, Optional ByVal bReplace As Boolean = False) As Boolean
        ' Null or empty paths are rejected before any file system or geodatabase work.
        If String.IsNullOrEmpty(sFullPath) Then
            Throw New Exception("Empty path passed.")
        End If

        ' Ensure the path has a correct extension
        sFullPath = Path.ChangeExtension(sFullPath, "gdb")

        ' The parent folder is never created here, so callers must make it first.
        Dim did As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(IO.Path.GetDirectoryName(sFullPath))
        If Not did.Exists Then
            Throw New Exception("OBSARIA.GIS.FileGeodatabase.CreateFileGdbWorkspace(): The containing directory must already exist " & did.FullName)
        End If

        ' Status flag to keep to result of each operation
        Dim bWorked As Boolean = True

        Dim wsf As IWorkspaceFactory = New FileGDBWorkspaceFactory()

        ' Check to see if the gdb already exists
        If wsf.IsWorkspace(sFullPath) Then

            ' Without bReplace an existing geodatabase is kept, False is returned and pWSResult is
            ' left unchanged.
            If bReplace Then
                ' Delete the gdb if it exists and replacement was requested.
                bWorked = FileGeodatabase.Delete(sFullPath)
            Else
                bWorked = False
            End If
        End If

        ' Create a gdb if no gdb exists, or if the old one was successfully deleted
        If bWorked = True Then
            Try
                Dim wsn As IWorkspaceName
                ' For example "C:\data\roads" becomes "roads.gdb" created inside "C:\data".
                wsn = wsf.Create(did.FullName, Path.GetFileName(sFullPath), Nothing, 0)


                ' The workspace is opened only when Create returned a workspace name.
                If TypeOf wsn Is IWorkspaceName Then
                    Dim n As IName = CType(wsn, IName)
                    pWSResult = CType(n.Open(), IWorkspace)
                    bWorked = TypeOf pWSResult Is IWorkspace

                End If
            Catch ex As Exception
                Throw New Exception("OBSARIA.GIS.FileGeodatabase.CreateFileGdbWorkspace(): Error creating file geodatabase " & did.FullName)
            End Try
        End If

        Return bWorked

    End Function

    ''' <summary>
    ''' Creates a file geodatabase at sFullPath.
    ''' </summary>
    ''' <param name="sFullPath">Path to the geodatabase to create.</param>
    ''' <param name="bReplace">Replace the original geodatabase if it exists.</param>
    Public Function CreateFileGdbWorkspace(ByVal sFullPath As String, Optional ByVal bReplace As Boolean = False) As Boolean
        ' The opened workspace is discarded, so callers only learn whether creation succeeded.
        Return CreateFileGdbWorkspace(sFullPath, Nothing, bReplace)
    End Function

    ''' <summary>
    ''' Delete a File Geodatabase.
    ''' </summary>
    ''' <param name="sFullPath">Path to the gdb.</param>
    Public Function Delete(ByVal sFullPath) As Boolean

        Dim bWorked As Boolean = True
        Try
            ' Removes the whole .gdb folder recursively; a locked or missing folder yields False
            ' instead of an exception.
            My.Computer.FileSystem.DeleteDirectory(sFullPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception
            bWorked = False
        End Try
        Return bWorked

    End Function


    ''' <summary>
    ''' For root "roads.shp" in "C:\data" the candidates are roads.gdb, then roads1.gdb, roads2.gdb
    ''' and so on, until one is not an existing geodatabase.
    ''' </summary>
    Public Function GetSafeName(ByVal sParentFolder As String, ByVal sRootName As String) As String

        ' Return "" if cannot find a safe name
        Dim sResult As String = String.Empty
        If Not String.IsNullOrEmpty(sParentFolder) Then

            ' Ensure the parent folder exists
            Dim pFolder As DirectoryInfo = New DirectoryInfo(sParentFolder)
            If pFolder.Exists Then

                ' Remove any bad characters
                sRootName = FileSystem.RemoveDangerousCharacters(sRootName)

                ' Strip any extension
                sRootName = Path.GetFileNameWithoutExtension(sRootName)

                ' Create an int to use as a name suffix
                Dim iSuffix As Integer

                ' Create a file geodatabase workspace factory to use for checking the existance of a file gdb
                Dim wsf As IWorkspaceFactory = New FileGDBWorkspaceFactory()

                Do
                    ' Append suffix to name
                    sResult = Path.Combine(sParentFolder, sRootName)
                    If iSuffix > 0 Then
                        sResult = sResult & iSuffix.ToString
                    End If

                    ' .gdb
                    sResult = sResult & ".gdb"

                    ' Increment suffix
                    iSuffix += 1


                Loop Until Not wsf.IsWorkspace(sResult) OrElse iSuffix >= 9999

            End If
        End If

        Return sResult
    End Function


    ''' <summary>
    ''' Returns the chosen geodatabase path, or an empty string when the dialog is cancelled.
    ''' </summary>
    Public Function BrowseOpenFileGDB(ByVal sTitle As String, ByRef sFolder As String, ByRef sFCName As String) As String

        ' Create a standard gxdialog
        Dim pGxDialog As IGxDialog = New GxDialogClass
        Dim pFilter As IGxObjectFilterCollection = pGxDialog
        pFilter.AddFilter(New GxFilterFileGeodatabases, True)

        ' Get the folder, and filename.
        sFolder = ""
        sFCName = ""
        Dim pEnumGx As IEnumGxObject = Nothing
        Dim pGxObj As IGxObject = Nothing
        pGxDialog.RememberLocation = True
        ' Single selection, so only the first enumerated item is read.
        pGxDialog.AllowMultiSelect = False
        pGxDialog.Title = sTitle
        Try
            ' Open the dialog and return the folder and file name.
            If pGxDialog.DoModalOpen(Nothing, pEnumGx) Then
                pGxObj = pEnumGx.Next
                Return pGxObj.FullName
            End If
        Catch ex As Exception
            ' The inputs are attached to the wrapper and the original error is kept as the inner
            ' exception.
            Dim exWrap As New Exception("Error browsing for File Geodatabase", ex)
            exWrap.Data.Add("sTitle", sTitle)
            exWrap.Data.Add("sFolder", sFolder)
            exWrap.Data.Add("sFCName", sFCName)
            Throw exWrap
        End Try

        Return String.Empty
    End Function
End Module
End Namespace
