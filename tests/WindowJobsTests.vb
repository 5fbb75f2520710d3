Imports VBNET_Gmail

' The window's jobs as a person clicks them; every modal window is answered by the test.
Public Class WindowJobsTests

    ' Starts the program as its users do; acts on its Form1 once it is up, and returns when it ends.
    Private Sub RunProgram(withForm1 As Action(Of Form1))
        ' Set before Main, because Main runs the message loop itself; the answer is called from
        ' inside that loop once Form1 is visible.
        AnswerWhenOpen(Function(f) TypeOf f Is Form1, Sub(f) withForm1(DirectCast(f, Form1)))
        ' Returns only after the application ends, so withForm1 must close Form1 or end the
        ' program, or the test never finishes.
        VBNET_Gmail.My.MyApplication.Main(New String() {})
    End Sub

    <Fact>
    Public Sub StartOpensForm1WithOrigem()
        Dim title As String = Nothing, origem As String = Nothing
        RunProgram(
            Sub(form)
                title = form.Text
                origem = form.txtOrigem.Text
                form.Close()
            End Sub)
        Assert.Equal("Usando Gmail", title)
        Assert.Equal("lanvevio@yahoo.com", origem)
    End Sub

    <Fact>
    Public Sub ProcurarAddsEachPickedFileAndCancelAddsNothing()
        Dim form = NewForm1()
        Dim first = NewFile("first.txt", "1"), second = NewFile("second.txt", "2")
        ' Nothing presses Cancel, so only the two picked paths should be listed.
        For Each answer In {first, second, Nothing}
            ClickAndPickFile(form.btnProcurar, answer)
        Next
        ' Full paths, in the order they were picked.
        Assert.Equal({first, second}, form.lstAnexos.Items.Cast(Of String)())
        form.Close()
    End Sub

    <Fact>
    Public Sub ImagemPutsThePickedPathInLogo()
        Dim form = NewForm1()
        Dim logo = NewFile("logo.png", "png")
        ClickAndPickFile(form.btnImagem, logo)
        Assert.Equal(logo, form.txtImagemLogo.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub VisualizarOpensForm2WithTheMessage()
        Dim form = NewForm1()
        Dim logo = NewFile("preview.png", "png")
        ClickAndPickFile(form.btnImagem, logo)
        form.txtTitulo.Text = "Reuniao de sexta"
        form.txtMensagem.Text = "Segue a pauta."
        Dim title As String = Nothing, documento As String = Nothing
        ' Armed before the click so the answer catches Form2 as soon as it is visible; it reads
        ' the window and then closes it.
        AnswerWhenOpen(Function(f) TypeOf f Is Form2,
            Sub(f)
                title = f.Text
                ' Documento is read before Close, while the window still exists.
                documento = DirectCast(f, Form2).Documento
                f.Close()
            End Sub)
        form.btnVisualizar.PerformClick()
        Assert.Equal("Visualização Email para : Lanvevio", title)
        ' The picked logo path must appear verbatim as the image's src attribute.
        For Each part In {"Reuniao de sexta", "Segue a pauta.", "src=""" & logo & """", "lanvevio@yahoo.com"}
            Assert.Contains(part, documento)
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub EncerrarEndsTheProgramOnlyWhenConfirmed()
        Dim asked As String = Nothing, openAfterNo As Boolean, endedAfterYes As Boolean
        RunProgram(
            Sub(form)
                ' The first box is answered No, and the form must still be visible afterwards.
                Dim shown = AnswerMessageBox("No")
                form.Button1.PerformClick()
                asked = shown()
                openAfterNo = form.Visible
                ' The second box is answered Yes; its text is not read, because only the first
                ' box's text is checked.
                AnswerMessageBox("Yes")
                form.Button1.PerformClick()
                ' IsDisposed is true only if Encerrar really closed the form; otherwise it is
                ' closed here so that Main can return.
                endedAfterYes = form.IsDisposed
                If Not endedAfterYes Then form.Close()
            End Sub)
        ' Caption and message joined by ": ", as AnswerMessageBox builds them.
        Assert.Equal("Encerrar: Confirma o encerramento da aplicação", asked)
        Assert.True(openAfterNo)
        Assert.True(endedAfterYes)
    End Sub
End Class
