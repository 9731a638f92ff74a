Imports System.Windows.Forms
Imports ESRI.ArcGIS.esriSystem
Imports GCD

''' <summary>
''' Checks the project lifecycle through the add-in's commands: creating a project writes its XML
''' file and shows its name, a fresh host reopens it with its fields and extra rows intact, Close
''' clears the current project and disables its commands, and an empty name is refused. The first
''' test starts two hosts one after the other, so the second must load the project from the saved
''' file through Open.
''' </summary>
Public Class ProjectTests

    Private Shared Function Extension(host As HostDriver) As GCDExtension
        ' Looks up the add-in's extension by its GUID and casts it, so tests can read its current
        ' project state.
        Return CType(host.App.FindExtensionByCLSID(New UIDClass With {.Value = CommandAndToolbarConsts.Extension_GUID}), GCDExtension)
    End Function

    <Fact>
    Public Sub NewProjectIsSavedShownAndOpenedAgain()
        Using t As New TempFolder
            Dim folder As String = t.Child("reach")
            ' The XML file name is the project name with its space removed.
            Dim xml As String = Path.Combine(folder, "UpperReach.xml")
            Using host As New HostDriver
                Assert.Empty(NewProject(host, folder, "Upper Reach"))
                Assert.True(File.Exists(xml))
                Assert.Equal("Upper Reach", Extension(host).CurrentProjectUserControl.txtCurrentProject.Text)
                Assert.True(host.App.FindCommand("Close").Enabled)
                ' A row another form adds and saves.
                ProjectManager.ds.DoDTable.AddDoDTableRow("DoD1", "2006", "2004", "")
                ' Saving here checks that rows added after creation reach the file and are still
                ' there after the reopen checked below.
                ProjectManager.save()
            End Using
            Using host As New HostDriver
                Assert.False(Extension(host).IsCurrentProject())
                ' Open shows a file dialog, which is answered with the XML path.
                Assert.True(host.Click("Open...", Sub(f) HostDriver.ChooseFile(f, xml)))
                Assert.Equal("Upper Reach", Extension(host).CurrentProjectName)
                Assert.Equal("Upper Reach", Extension(host).CurrentProjectUserControl.txtCurrentProject.Text)
                Dim project As ProjectDS.ProjectRow = ProjectManager.ds.Project.Single()
                Assert.Equal({"Reach survey", folder, folder}, {project.Description, project.OutputDirectory, project.XMLDirectory})
                ' The stored GCDVersion is the version of the add-in assembly.
                Assert.Equal(GetType(GCDExtension).Assembly.GetName().Version.ToString(), project.GCDVersion)
                Assert.Equal("DoD1", ProjectManager.ds.DoDTable.Single().Name)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CloseLeavesNoProjectAndDisablesItsCommands()
        Using t As New TempFolder, host As New HostDriver
            Assert.Empty(NewProject(host, t.Path, "Lower Reach"))
            ' Any form that Close opens is dismissed.
            Assert.True(host.Click("Close", Sub(f) f.Close()))
            Assert.False(Extension(host).IsCurrentProject())
            Assert.Equal("", Extension(host).CurrentProjectUserControl.txtCurrentProject.Text)
            Assert.Equal(0, ProjectManager.ds.Project.Count)
            Assert.False(host.App.FindCommand("Close").Enabled)
            ' Closing leaves the saved project file on disk.
            Assert.True(File.Exists(t.Child("LowerReach.xml")))
        End Using
    End Sub

    <Fact>
    Public Sub EmptyNameShowsTheMessageAndCreatesNothing()
        Using t As New TempFolder, host As New HostDriver
            Dim folder As String = t.Child("nothing")
            ' NewProject returns the messages shown; an empty name gives only errProjectName, and
            ' no project folder is created.
            Assert.Equal({Global.GCD.My.Resources.Resources.errProjectName}, NewProject(host, folder, ""))
            Assert.False(Directory.Exists(folder))
            Assert.False(Extension(host).IsCurrentProject())
            Assert.Equal(0, ProjectManager.ds.Project.Count)
        End Using
    End Sub

End Class
