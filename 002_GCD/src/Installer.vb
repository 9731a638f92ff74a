' Custom installer that registers the add-in assembly with ArcGIS Desktop by running
' ESRIRegAsm.exe from the ArcGIS bin folder under Common Program Files. The RunInstaller attribute
' lets installation tools find the class. Install and Uninstall each call the base implementation
' first, then build the ESRIRegAsm command line.
Imports System.ComponentModel
Imports System.Configuration.Install

<RunInstaller(True)> Public Class Installer
    Inherits System.Configuration.Install.Installer

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'Installer overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent

    End Sub

    ''' <summary>
    ''' Wraps both the tool path and the assembly path in Chr(34) so spaces stay inside one
    ''' argument. If the tool has not exited within 15000 ms it is killed and waited on so ExitCode
    ''' can be read. A non-zero code or any exception is only shown in a message box, so the
    ''' installation itself is not failed.
    ''' </summary>
    Public Overrides Sub Install(ByVal stateSaver As System.Collections.IDictionary)
        MyBase.Install(stateSaver)
        Dim sArguments As String = ""
        Dim sRegAsm As String = ""
        Try
            sRegAsm = Chr(34) & System.Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles) & "\ArcGIS\bin\ESRIRegAsm.exe" & Chr(34)
            sArguments = Chr(34) & Me.GetType().Assembly.Location() & Chr(34) & " /p:Desktop /s"     'register the assembly using ESRIRegAsm.exe
            Dim Proc As New System.Diagnostics.Process()
            Proc.StartInfo.FileName = sRegAsm
            Proc.StartInfo.Arguments = sArguments
            Proc.Start()
            If Not Proc.WaitForExit(15000) Then
                Proc.Kill()
                Proc.WaitForExit()
            End If
            If Proc.ExitCode <> 0 Then
                MsgBox("Could not register assembly " & Me.GetType().Assembly.Location() & " with ArcGIS.")
            End If
            Proc.Close()
        Catch ex As Exception
            Dim errorMessage As String = sRegAsm & vbCrLf & sArguments & vbCrLf
            errorMessage += ex.Message
            MsgBox(errorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same command with /u in place of /s. An exception while building it is shown in a
    ''' message box and not rethrown.
    ''' </summary>
    Public Overrides Sub Uninstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.Uninstall(savedState)
        Dim sArguments As String = ""
        Dim sRegAsm As String = ""
        Try
            sRegAsm = Chr(34) & System.Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles) & "\ArcGIS\bin\ESRIRegAsm.exe" & Chr(34)
            sArguments = Chr(34) & Me.GetType().Assembly.Location() & Chr(34) & " /p:Desktop /u "
        Catch ex As Exception
            Dim errorMessage As String = sRegAsm & vbCrLf & sArguments & vbCrLf
            errorMessage += ex.Message
            MsgBox(errorMessage)
        End Try
    End Sub

End Class
