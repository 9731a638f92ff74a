Namespace ArcMap.StatusBar
    ''' <summary>The host's status line.</summary>
    Public Module StatusBar

        ''' <summary>Shows sText in the first pane of the host's status bar ("" clears it).</summary>
        Public Sub SetStatus(pApp As ESRI.ArcGIS.Framework.IApplication, sText As String)
            pApp.StatusBar.Message(0) = sText
        End Sub

    End Module
End Namespace
