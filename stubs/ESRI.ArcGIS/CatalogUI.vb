' Stand-in for the ArcObjects namespace ESRI.ArcGIS.CatalogUI: only the members this project calls.
' (IGxDialog and IGxObjectFilterCollection are declared in Catalog.vb, where every caller sees them.)
' The catalog browse dialog is a Windows Forms open-file, save-file (or folder) dialog showing the filters' patterns.

Imports ESRI.ArcGIS.Catalog

Namespace ESRI.ArcGIS.CatalogUI

    Partial Public Class GxDialog
        Implements IGxDialog, IGxObjectFilterCollection
        Public Property RememberLocation As Boolean Implements IGxDialog.RememberLocation
        Public Property AllowMultiSelect As Boolean Implements IGxDialog.AllowMultiSelect
        Public Property Title As String = "" Implements IGxDialog.Title
        Private ReadOnly _filters As New List(Of GxFilterBase)
        Private _default As Integer
        Private Shared s_lastFolder As String

        Public Sub AddFilter(filter As IGxObjectFilter, isDefault As Boolean) Implements IGxObjectFilterCollection.AddFilter
            Dim f = TryCast(filter, GxFilterBase)
            If f Is Nothing Then Throw New NotSupportedException("IGxObjectFilterCollection.AddFilter(" & filter.GetType().Name & ")")
            If isDefault Then _default = _filters.Count
            _filters.Add(f)
        End Sub

        Public Function DoModalOpen(parentWindow As Integer, ByRef selection As IEnumGxObject) As Boolean Implements IGxDialog.DoModalOpen
            Dim picked As New List(Of String)
            If _filters.Count > 0 AndAlso _filters(_default).PicksFolder Then
                Using d As New Windows.Forms.FolderBrowserDialog()
                    d.Description = Title
                    If RememberLocation AndAlso s_lastFolder IsNot Nothing Then d.SelectedPath = s_lastFolder
                    If d.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
                    picked.Add(d.SelectedPath)
                End Using
            Else
                Using d As New Windows.Forms.OpenFileDialog()
                    d.Title = Title
                    d.Multiselect = AllowMultiSelect
                    d.Filter = String.Join("|", _filters.Select(Function(f) f.Description & " (" & f.Patterns & ")|" & f.Patterns)) &
                               If(_filters.Count > 0, "|", "") & "All files (*.*)|*.*"
                    d.FilterIndex = _default + 1
                    ' Always an existing folder: Mono's dialog otherwise starts in its own last folder or ~/Desktop and stops on a message when that is gone.
                    d.InitialDirectory = If(RememberLocation AndAlso IO.Directory.Exists(s_lastFolder), s_lastFolder, Environment.CurrentDirectory)
                    If d.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
                    picked.AddRange(d.FileNames.Select(AddressOf CatalogPath))
                End Using
            End If
            If picked.Count = 0 Then Return False
            s_lastFolder = IO.Path.GetDirectoryName(picked(0))
            selection = New EnumGxObject(picked.Select(Function(p) CType(New GxFileObject(p), IGxObject)))
            Return True
        End Function

        ''' <summary>The catalog path of a picked file: a dataset inside a *.gdb folder is named without its
        ''' file's extension (x.gdb/roads.shp is the feature class x.gdb/roads); any other file keeps its name.</summary>
        Friend Shared Function CatalogPath(file As String) As String
            Dim folder As String = IO.Path.GetDirectoryName(file)
            If folder Is Nothing OrElse Not folder.EndsWith(".gdb", StringComparison.OrdinalIgnoreCase) Then Return file
            Return IO.Path.Combine(folder, IO.Path.GetFileNameWithoutExtension(file))
        End Function
    End Class

    Public Class GxDialogClass
        Inherits GxDialog
    End Class

End Namespace
