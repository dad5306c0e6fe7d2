''' <summary>
''' Windows Forms form class; its Load handler is empty, so loading runs no custom code.
''' </summary>
Public Class Form_POMOCNE

    Private Sub Form_POMOCNE_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
