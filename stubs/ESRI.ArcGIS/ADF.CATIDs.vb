' Stand-in for the ArcObjects namespace ESRI.ArcGIS.ADF.CATIDs: only the component categories this project registers
' with. Register(regKey)/Unregister(regKey) take the key "HKEY_CLASSES_ROOT\CLSID\{guid}" and record that CLSID under
' the category, so the host stand-in can ask which classes each category holds (as ArcMap reads the registry).
Namespace ESRI.ArcGIS.ADF.CATIDs

    ''' <summary>The CLSIDs registered per category, in registration order.</summary>
    Public NotInheritable Class ComponentCategoryRegistry
        Private Shared ReadOnly s_categories As New Dictionary(Of String, List(Of Guid))(StringComparer.Ordinal)

        Private Sub New()
        End Sub

        ''' <summary>The CLSID at the end of a key such as "HKEY_CLASSES_ROOT\CLSID\{guid}".</summary>
        Public Shared Function ClsidFromKey(regKey As String) As Guid
            Return New Guid(regKey.Substring(regKey.LastIndexOf("\"c) + 1).Trim())
        End Function

        Public Shared Sub Register(category As String, regKey As String)
            Dim clsid As Guid = ClsidFromKey(regKey)
            SyncLock s_categories
                Dim members As List(Of Guid) = Nothing
                If Not s_categories.TryGetValue(category, members) Then
                    members = New List(Of Guid)
                    s_categories.Add(category, members)
                End If
                If Not members.Contains(clsid) Then members.Add(clsid)
            End SyncLock
        End Sub

        Public Shared Sub Unregister(category As String, regKey As String)
            Dim clsid As Guid = ClsidFromKey(regKey)
            SyncLock s_categories
                Dim members As List(Of Guid) = Nothing
                If s_categories.TryGetValue(category, members) Then members.Remove(clsid)
            End SyncLock
        End Sub

        Public Shared Function Members(category As String) As Guid()
            SyncLock s_categories
                Dim list As List(Of Guid) = Nothing
                If s_categories.TryGetValue(category, list) Then Return list.ToArray()
                Return New Guid() {}
            End SyncLock
        End Function
    End Class

    ''' <summary>A component category named by its class: Register/Unregister record the key's CLSID under it.</summary>
    Public MustInherit Class ComponentCategory(Of T)
        Public Shared Sub Register(regKey As String)
            ComponentCategoryRegistry.Register(GetType(T).Name, regKey)
        End Sub
        Public Shared Sub Unregister(regKey As String)
            ComponentCategoryRegistry.Unregister(GetType(T).Name, regKey)
        End Sub
        Public Shared ReadOnly Property Classes As Guid()
            Get
                Return ComponentCategoryRegistry.Members(GetType(T).Name)
            End Get
        End Property
    End Class

    ''' <summary>Commands (buttons, menu items, tool controls).</summary>
    Public NotInheritable Class MxCommands
        Inherits ComponentCategory(Of MxCommands)
    End Class

    ''' <summary>Command bars (toolbars and menus).</summary>
    Public NotInheritable Class MxCommandBars
        Inherits ComponentCategory(Of MxCommandBars)
    End Class

    ''' <summary>Application extensions, created and started when the application starts.</summary>
    Public NotInheritable Class MxExtension
        Inherits ComponentCategory(Of MxExtension)
    End Class

    ''' <summary>Dockable window definitions, created by IDockableWindowManager.GetDockableWindow.</summary>
    Public NotInheritable Class MxDockableWindows
        Inherits ComponentCategory(Of MxDockableWindows)
    End Class

End Namespace
