' Answers the windows that an action opens. Under Mono a MessageBox or a file dialog is a Form in
' Application.OpenForms while it is open, and a Timer started before the action runs inside its loop.
Friend Module Dialogs

    ' Hands each form that opens during action, in turn, to the next answer. On a failed answer, or
    ' after ten seconds, every form that opened is closed, so a broken test fails instead of hanging.
    Friend Sub Answer(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim seen As New List(Of Form)()
        Dim answered As Integer = 0
        Dim fault As Exception = Nothing
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    If fault Is Nothing AndAlso watch.Elapsed.TotalSeconds > 10 Then fault = New TimeoutException("still running after ten seconds, with " & answered & " windows answered")
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If before.Contains(f) Then Continue For
                        If fault IsNot Nothing Then
                            If f.Modal Then f.DialogResult = DialogResult.Cancel Else f.Dispose()
                        ElseIf f.Visible AndAlso Not seen.Contains(f) Then
                            seen.Add(f)
                            If answered = answers.Length Then
                                fault = New InvalidOperationException("unexpected window " & f.Text)
                            Else
                                ' Posted, so that a window the answer opens gets the Timer too.
                                Dim answer As Action(Of Form) = answers(answered)
                                answered += 1
                                f.BeginInvoke(New MethodInvoker(
                                    Sub()
                                        Try
                                            answer(f)
                                        Catch ex As Exception
                                            fault = ex
                                        End Try
                                    End Sub))
                            End If
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        If fault IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fault).Throw()
        Assert.Equal(answers.Length, answered)
    End Sub

    Friend Function MessageText(ByVal box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
    End Function

    Friend Sub Click(ByVal box As Form, ByVal button As String)
        box.Controls.OfType(Of Button)().Single(Function(b) b.Text = button).PerformClick()
    End Sub

    ' Types the path into the file dialog's name box and presses its Open button. Mono's dialog starts
    ' on the Desktop when its last folder is gone, and opens no typed path while that folder is missing.
    Friend Sub ChooseFile(ByVal dialog As Form, ByVal path As String)
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop, Environment.SpecialFolderOption.DoNotVerify))
        Descendants(dialog).OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        dialog.AcceptButton.PerformClick()
    End Sub

    Private Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function
End Module
