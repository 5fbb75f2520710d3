Imports VBNET_Gmail

' Enviar Email, through the stand-in that stubs/with-smtp-stub puts in the place of smtp.gmail.com.
Public Class SendTests

    ''' <summary>
    ''' Holds what the error box showed during the last Send: its caption, ": " and its message, or
    ''' Nothing when no box came.
    ''' </summary>
    Private errorShown As String

    ' Clicks Enviar Email, answering the error box if one comes; returns the messages that reached
    ' the stand-in.
    Private Function Send(form As Form1) As String()
        Dim mailDir = Environment.GetEnvironmentVariable("SMTP_STUB_MAIL_DIR")
        ' Snapshot of files already in the mail folder, so the Except below returns only the
        ' messages this click wrote and not earlier tests' mail.
        Dim before = Directory.GetFiles(mailDir)
        ' Armed before the click, because PerformClick does not return while a modal box is open;
        ' the timer ticks inside that box's loop and presses OK.
        Dim shown = AnswerMessageBox("OK")
        form.btnEnviar.PerformClick()
        errorShown = shown()
        ' Disposes the timer if no box came, so it cannot press OK on a later test's box.
        StopAnswering()
        Return Directory.GetFiles(mailDir).Except(before).Select(AddressOf File.ReadAllText).ToArray()
    End Function

    ''' <summary>
    ''' The checks look for each attached file's and the logo's bytes in the message in this Base64
    ''' form.
    ''' </summary>
    Private Function Base64(file As String) As String
        Return Convert.ToBase64String(IO.File.ReadAllBytes(file))
    End Function

    <Fact>
    Public Sub EnviarSendsEverythingToEveryRecipient()
        Dim form = NewForm1()
        form.txtDestino.Text = "ana@example.com, bruno@example.org"
        form.txtTitulo.Text = "Reuniao de sexta"
        form.txtMensagem.Text = "Segue a pauta."
        Dim pauta = NewFile("pauta.txt", "1. orcamento"), ata = NewFile("ata.txt", "2. ata anterior")
        Dim logo = NewFile("marca.png", "logo")
        For Each anexo In {pauta, ata}
            ClickAndPickFile(form.btnProcurar, anexo)
        Next
        ClickAndPickFile(form.btnImagem, logo)

        ' Single: both recipients share one message rather than one message each.
        Dim message = Assert.Single(Send(form))
        For Each part In {"From: ""Lanvevio.net"" <xyz@gmail.com>", "To: ana@example.com, bruno@example.org",
                          "Reply-To: ana@example.com, bruno@example.org", "Subject: Reuniao de sexta",
                          "Segue a pauta.", "filename=pauta.txt", Base64(pauta), "filename=ata.txt", Base64(ata),
                          "content-ID: <Logo>", Base64(logo), "cid:Logo"}
            ' Case is ignored so header spellings such as "content-ID" still match.
            Assert.Contains(part, message, StringComparison.OrdinalIgnoreCase)
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub EnviarWithoutLogoSendsTheTypedBody()
        Dim form = NewForm1()
        form.txtDestino.Text = "ana@example.com"
        form.txtMensagem.Text = "Sem logo, so o texto."
        Assert.Contains("Sem logo, so o texto.", Assert.Single(Send(form)))
        form.Close()
    End Sub

    <Fact>
    Public Sub EnviarWithoutDestinoShowsTheErrorAndSendsNothing()
        Dim form = NewForm1()
        ' With no Destino typed, no file reaches the folder and the box names an
        ' ArgumentException.
        Assert.Empty(Send(form))
        Assert.Contains("ArgumentException", errorShown)
        form.Close()
    End Sub
End Class
