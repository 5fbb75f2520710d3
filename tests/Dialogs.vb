' Answers the modal windows that a click opens: a Windows Forms timer, started before the click,
' waits for the window among Application.OpenForms and hands it to the answer.
Friend Module Dialogs

    Private ReadOnly waiting As New List(Of Timer)

    Public Sub AnswerWhenOpen(found As Func(Of Form, Boolean), answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        waiting.Add(timer)
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Visible AndAlso found(f) Then
                        waiting.Remove(timer)
                        timer.Dispose()
                        answer(f)
                        Return
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    ' Drops the answers whose window never came, so that they can't answer another test's.
    Public Sub StopAnswering()
        waiting.ForEach(Sub(timer) timer.Dispose())
        waiting.Clear()
    End Sub

    Public Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub ClickButton(form As Form, text As String)
        AllControls(form).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ' Clicks a button that opens the file dialog and answers it with fileName (Nothing: Cancel).
    ' Mono's open-file dialog: its file-name box is the plain ComboBox level with "File name:".
    Public Sub ClickAndPickFile(button As Button, fileName As String)
        AnswerWhenOpen(Function(f) f.Text = "Open",
            Sub(f)
                If fileName Is Nothing Then ClickButton(f, "Cancel") : Return
                Dim label = AllControls(f).OfType(Of Label)().First(Function(l) l.Text = "File name:")
                AllControls(f).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso
                    Math.Abs(c.Top - label.Top) < 10 AndAlso c.Parent Is label.Parent).Text = fileName
                ClickButton(f, "Open")
            End Sub)
        button.PerformClick()
    End Sub

    ' Answers the next message box with the button named answer; returns what it showed.
    Public Function AnswerMessageBox(answer As String) As Func(Of String)
        Dim shown As String = Nothing
        AnswerWhenOpen(Function(f) f.GetType().Name = "MessageBoxForm",
            Sub(f)
                shown = f.Text & ": " & CStr(f.GetType().GetField("msgbox_text",
                    Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                ClickButton(f, answer)
            End Sub)
        Return Function() shown
    End Function

    Public Function NewForm1() As VBNET_Gmail.Form1
        Dim form As New VBNET_Gmail.Form1
        form.Show()
        Return form
    End Function

    Public Function NewFile(name As String, content As String) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "vbnetgmail-tests")
        Directory.CreateDirectory(folder)
        Dim file = Path.Combine(folder, name)
        IO.File.WriteAllText(file, content)
        Return file
    End Function
End Module
