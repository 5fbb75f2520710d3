''' <summary>
''' Preview window: callers set Documento before showing it, and on load that HTML string is
''' rendered in the browser control.
''' </summary>
Public Class Form2

    Private _documento As String

    Public Property Documento() As String
        Get
            Return _documento
        End Get
        Set(ByVal value As String)
            _documento = value
        End Set
    End Property

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        webBrowser1.DocumentText = Documento
    End Sub
End Class
