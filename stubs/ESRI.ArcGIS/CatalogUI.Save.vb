' Stand-in for the ArcObjects namespaces ESRI.ArcGIS.Catalog and CatalogUI, the part about naming a new dataset with the
' catalog dialog (IGxDialog.DoModalSave): only the members this project calls. The dialog is a Windows Forms save-file
' dialog showing the filters' patterns. The rest of IGxDialog is in Catalog.vb, of GxDialog in CatalogUI.vb.
Imports ESRI.ArcGIS.Catalog

Namespace ESRI.ArcGIS.Catalog
    Partial Public Interface IGxDialog
        Property Name As String
        Property StartingLocation As Object
        ReadOnly Property FinalLocation As IGxObject
        Function DoModalSave(parentWindow As Integer) As Boolean
    End Interface
End Namespace

Namespace ESRI.ArcGIS.CatalogUI
    Partial Public Class GxDialog
        Public Property Name As String = "" Implements IGxDialog.Name
        Public Property StartingLocation As Object Implements IGxDialog.StartingLocation
        Public ReadOnly Property FinalLocation As IGxObject Implements IGxDialog.FinalLocation

        ''' <summary>Asks for the folder and name of a new dataset; Name and FinalLocation hold the answer.</summary>
        Public Function DoModalSave(parentWindow As Integer) As Boolean Implements IGxDialog.DoModalSave
            ' No overwrite prompt: saving onto an existing dataset is the caller's matter.
            Using d As New Windows.Forms.SaveFileDialog() With {.OverwritePrompt = False}
                d.Title = Title
                d.FileName = Name
                d.Filter = String.Join("|", _filters.Select(Function(f) f.Description & " (" & f.Patterns & ")|" & f.Patterns)) &
                           If(_filters.Count > 0, "|", "") & "All files (*.*)|*.*"
                d.FilterIndex = _default + 1
                Dim start As String = If(StartingLocation, "").ToString()
                d.InitialDirectory = If(IO.Directory.Exists(start), start, If(RememberLocation AndAlso IO.Directory.Exists(s_lastFolder), s_lastFolder, Environment.CurrentDirectory))
                If d.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
                Dim picked As String = CatalogPath(d.FileName)
                s_lastFolder = IO.Path.GetDirectoryName(picked)
                _FinalLocation = New GxFileObject(s_lastFolder)
                Name = IO.Path.GetFileName(picked)
            End Using
            Return True
        End Function
    End Class
End Namespace
