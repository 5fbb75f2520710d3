' Windows form that sends an email over authenticated SMTP with optional attachments and an
' optional embedded logo, and previews the message as HTML in Form2. The browse handlers fill the
' attachment list and the shared path field, which the send and preview handlers read later. Each
' send builds a fresh message and disposes it afterward.
Imports System.Text
Imports System.Net.Mail
Imports System.Net
Public Class Form1
    ''' <summary>
    ''' Reassigned on every send and disposed in that same handler's Finally block.
    ''' </summary>
    Dim mail As MailMessage
    ''' <summary>
    ''' Full path of the logo picked in btnImagem_Click; while unset, embedding is skipped and the
    ''' preview image source is empty.
    ''' </summary>
    Dim path As String
    Private Sub btnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviar.Click

        Dim SmtpServer As New SmtpClient()
        ' The account name and password come from application configuration keys, not from the
        ' form.
        SmtpServer.Credentials = New Net.NetworkCredential(ConfigurationManager.AppSettings("GmailUser"), ConfigurationManager.AppSettings("GmailPassword"))
        ' Port 587 with EnableSsl makes the client upgrade the plain connection with STARTTLS
        ' before authenticating.
        SmtpServer.Port = 587
        SmtpServer.Host = "smtp.gmail.com"
        SmtpServer.EnableSsl = True

        ' Created before Try so the Finally block can always dispose it.
        mail = New MailMessage()
        Dim arrayemails As String() = txtDestino.Text.Split(",")

        ' Any failure below, such as an empty or malformed address, is shown in a message box
        ' instead of propagating.
        Try

            '/ define o endereco de origem (From)
            mail.From = New MailAddress("xyz@gmail.com", "Lanvevio.net", System.Text.Encoding.UTF8)

            ' percorre o array com os emails
            ' e adiciona no objeto 
            ' Nota: poderia também definir via CC e BCC.

            Dim destinatario As Byte
            For destinatario = 0 To arrayemails.Length - 1
                mail.To.Add(arrayemails(destinatario))
            Next

            mail.Subject = txtTitulo.Text
            mail.Body = txtMensagem.Text

            '/ adiciona os anexos                
            If lstAnexos.Items.Count <> 0 Then
                Dim i As Byte
                For i = 0 To lstAnexos.Items.Count - 1
                    mail.Attachments.Add(New Attachment(lstAnexos.Items(i)))
                Next
            End If

            ' embedando imagem
            If path <> Nothing Then
                Dim vImage As New LinkedResource(path)
                ' Must match the cid:Logo reference in vBody so mail clients show the image inline
                ' rather than as a separate file.
                vImage.ContentId = "Logo"

                Dim vBody As String = "<html><body><table border=2><tr width=100%><td><img src=cid:Logo alt=companyname /></td>" & "<td>http://www.lanvevio.net</td></tr></table><hr/></body></html>"
                ' The HTML view repeats the typed message after the logo table, and clients that
                ' render it show this instead of the plain Body.
                Dim vHTML As AlternateView = AlternateView.CreateAlternateViewFromString(vBody & txtMensagem.Text, Nothing, "text/html")

                vHTML.LinkedResources.Add(vImage)

                ' define a imagem como um html
                mail.AlternateViews.Add(vHTML)
            End If

            ' define como email HTML
            mail.IsBodyHtml = True

            ' define as opções de entrega para OnSuccess(envio OK), 
            ' OnFailure(erro durante o envio NOK) 
            mail.DeliveryNotificationOptions = DeliveryNotificationOptions.OnFailure

            ' define o email para resposta  
            mail.ReplyToList.Add(txtDestino.Text)

            ' envia o email
            SmtpServer.Send(mail)

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closes the attached files and the connection, sent or not.
            mail.Dispose()
            SmtpServer.Dispose()
        End Try

    End Sub

    Private Sub btnProcurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcurar.Click
        Dim ofd As New OpenFileDialog
        If ofd.ShowDialog() = DialogResult.OK Then
            ' Only the path is stored; the file is opened later, when the send handler builds each
            ' Attachment.
            lstAnexos.Items.Add(ofd.FileName)
        End If
    End Sub

    Private Sub btnImagem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImagem.Click
        Dim opfd As New OpenFileDialog
        If opfd.ShowDialog = DialogResult.OK Then
            path = opfd.FileName
            txtImagemLogo.Text = opfd.FileName
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtOrigem.Text = "lanvevio@yahoo.com"


    End Sub

    Private Sub btnVisualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizar.Click
        Dim frm As New Form2

        ' The preview points img at the local file path instead of a cid reference, so the browser
        ' control loads it from disk.
        frm.Documento = "<html><body>" & txtTitulo.Text & "<br/></b><hr/> <br/><blockquote>" & txtMensagem.Text _
        & "</blockquote><br/><div style=""width:100%""><hr/><table border=1 style=""width:100%""><tr><td width=30%>" & _
        "<img style=""width: 180px; height: 170px"" src=""" & path & """ alt=""" & txtOrigem.Text & """ /></td><td>" & _
        "<font size=5>" & txtOrigem.Text & "</font><br/><b><br/>Lanvevio.net </b><hr/> <br/>http://www.lanvevio.net</td></tr></table>" & _
        "<font color=""teal"">" & txtOrigem.Text & "</font>"


        frm.Text = "Visualização Email para : Lanvevio"
        frm.ShowDialog()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show("Confirma o encerramento da aplicação", "Encerrar", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            Application.Exit()
        End If
    End Sub
End Class
