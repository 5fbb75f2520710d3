<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnProcurar = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lstAnexos = New System.Windows.Forms.ListBox()
        Me.btnEnviar = New System.Windows.Forms.Button()
        Me.txtMensagem = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOrigem = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDestino = New System.Windows.Forms.TextBox()
        Me.btnImagem = New System.Windows.Forms.Button()
        Me.txtImagemLogo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnVisualizar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnProcurar
        '
        Me.btnProcurar.Location = New System.Drawing.Point(472, 135)
        Me.btnProcurar.Name = "btnProcurar"
        Me.btnProcurar.Size = New System.Drawing.Size(74, 36)
        Me.btnProcurar.TabIndex = 22
        Me.btnProcurar.Text = "Procurar"
        Me.btnProcurar.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Anexos :"
        '
        'lstAnexos
        '
        Me.lstAnexos.FormattingEnabled = True
        Me.lstAnexos.Location = New System.Drawing.Point(73, 124)
        Me.lstAnexos.Name = "lstAnexos"
        Me.lstAnexos.Size = New System.Drawing.Size(393, 69)
        Me.lstAnexos.TabIndex = 20
        '
        'btnEnviar
        '
        Me.btnEnviar.Location = New System.Drawing.Point(34, 543)
        Me.btnEnviar.Name = "btnEnviar"
        Me.btnEnviar.Size = New System.Drawing.Size(143, 29)
        Me.btnEnviar.TabIndex = 19
        Me.btnEnviar.Text = "Enviar Email"
        Me.btnEnviar.UseVisualStyleBackColor = True
        '
        'txtMensagem
        '
        Me.txtMensagem.Location = New System.Drawing.Point(34, 246)
        Me.txtMensagem.Multiline = True
        Me.txtMensagem.Name = "txtMensagem"
        Me.txtMensagem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMensagem.Size = New System.Drawing.Size(512, 291)
        Me.txtMensagem.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Assunto :"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(70, 98)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(476, 20)
        Me.txtTitulo.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Origem :"
        '
        'txtOrigem
        '
        Me.txtOrigem.Location = New System.Drawing.Point(70, 60)
        Me.txtOrigem.Name = "txtOrigem"
        Me.txtOrigem.ReadOnly = True
        Me.txtOrigem.Size = New System.Drawing.Size(476, 20)
        Me.txtOrigem.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Destino :"
        '
        'txtDestino
        '
        Me.txtDestino.Location = New System.Drawing.Point(70, 25)
        Me.txtDestino.Name = "txtDestino"
        Me.txtDestino.Size = New System.Drawing.Size(476, 20)
        Me.txtDestino.TabIndex = 12
        '
        'btnImagem
        '
        Me.btnImagem.Location = New System.Drawing.Point(472, 207)
        Me.btnImagem.Name = "btnImagem"
        Me.btnImagem.Size = New System.Drawing.Size(74, 25)
        Me.btnImagem.TabIndex = 26
        Me.btnImagem.Text = "Imagem"
        Me.btnImagem.UseVisualStyleBackColor = True
        '
        'txtImagemLogo
        '
        Me.txtImagemLogo.Location = New System.Drawing.Point(73, 209)
        Me.txtImagemLogo.Name = "txtImagemLogo"
        Me.txtImagemLogo.Size = New System.Drawing.Size(393, 20)
        Me.txtImagemLogo.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Logo:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(422, 544)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 28)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "Encerrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnVisualizar
        '
        Me.btnVisualizar.Location = New System.Drawing.Point(247, 543)
        Me.btnVisualizar.Name = "btnVisualizar"
        Me.btnVisualizar.Size = New System.Drawing.Size(115, 29)
        Me.btnVisualizar.TabIndex = 28
        Me.btnVisualizar.Text = "Visualizar"
        Me.btnVisualizar.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(575, 578)
        Me.Controls.Add(Me.btnVisualizar)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnImagem)
        Me.Controls.Add(Me.txtImagemLogo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnProcurar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lstAnexos)
        Me.Controls.Add(Me.btnEnviar)
        Me.Controls.Add(Me.txtMensagem)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtOrigem)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDestino)
        Me.Name = "Form1"
        Me.Text = "Usando Gmail"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnProcurar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstAnexos As System.Windows.Forms.ListBox
    Friend WithEvents btnEnviar As System.Windows.Forms.Button
    Friend WithEvents txtMensagem As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDestino As System.Windows.Forms.TextBox
    Friend WithEvents btnImagem As System.Windows.Forms.Button
    Friend WithEvents txtImagemLogo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnVisualizar As System.Windows.Forms.Button

End Class
