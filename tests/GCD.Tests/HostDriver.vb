Imports System.Reflection
Imports System.Windows.Forms
Imports ArcMap

''' <summary>
''' Test plumbing: the host stand-in started with the add-in (GCD.dll beside the tests) and its main window shown, and a
''' driver for the dialogs a command opens: while the command runs, a timer hands each form that opens to an answer
''' (fill its fields, click its buttons; a message box is a form too, whose text MessageText reads).
''' </summary>
Public NotInheritable Class HostDriver
    Implements IDisposable

    Public Shared ReadOnly AddInPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GCD.dll")

    Public ReadOnly App As HostApplication
    Public ReadOnly Window As MainWindow

    Public Sub New()
        App = HostApplication.Start(AddInPath)
        Window = App.CreateMainWindow()
        Window.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a command as the user does (only if enabled; returns whether it ran); each form that opens
    ''' meanwhile goes to answer (see Answer).</summary>
    Public Function Click(command As String, answer As Action(Of Form)) As Boolean
        Dim clicked As Boolean
        HostDriver.Answer(Sub() clicked = App.ClickCommand(command), answer)
        Return clicked
    End Function

    ''' <summary>Runs action (a click); each form that opens meanwhile goes to answer. A dialog still open after 30 s
    ''' is closed and the run fails.</summary>
    Public Shared Sub Answer(action As Action, answer As Action(Of Form))
        Dim before As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim seen As New HashSet(Of Form)(before)
        Dim started As Date = Now
        Dim failure As Exception = Nothing
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If (Now - started).TotalSeconds > 30 AndAlso f.Modal Then
                            failure = If(failure, New TimeoutException("Left open: " & f.Text))
                            f.Close()
                        ElseIf f.Visible AndAlso seen.Add(f) Then
                            f.BeginInvoke(New Action(Sub()
                                                         Try
                                                             answer(f)
                                                         Catch ex As Exception
                                                             failure = If(failure, ex)
                                                             f.Close()
                                                         End Try
                                                     End Sub))
                        End If
                    Next
                End Sub
            timer.Start()
            action()
            timer.Stop()
        End Using
        ' A dialog that is closed but not disposed would be disposed by its finalizer, which Mono's forms do not survive.
        For Each f As Form In seen.Except(before).Except(Application.OpenForms.Cast(Of Form)()).ToList()
            f.Dispose()
        Next
        Application.DoEvents()
        If failure IsNot Nothing Then Throw New Exception("Dialog answer failed: " & failure.Message, failure)
    End Sub

    ''' <summary>The message of a message box form (Mono's MessageBoxForm); Nothing for any other form.</summary>
    Public Shared Function MessageText(form As Form) As String
        Dim field As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, Nothing, CStr(field.GetValue(form)))
    End Function

    ''' <summary>Answers Mono's open/save file dialog form with a file name. The dialog first gets half a second to
    ''' finish the thumbnails of the image files it lists: their thread calls back into it, and a dialog closed
    ''' meanwhile waits for that thread for ever.</summary>
    Public Shared Sub ChooseFile(form As Form, fileName As String)
        Dim thumbnailsDone As Date = Now.AddMilliseconds(500)
        Do While Now < thumbnailsDone
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        form.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = fileName
        form.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
    End Sub

    ''' <summary>The control of a form with this name (searched in all its children).</summary>
    Public Shared Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Close()
        Window.Dispose()
        App.Shutdown()
    End Sub
End Class
