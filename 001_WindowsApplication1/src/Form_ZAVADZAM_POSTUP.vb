''' <summary>
''' Windows Forms form class whose empty Load handler adds no behaviour when the form loads.
''' </summary>
Public Class Form_ZAVADZAM_POSTUP

    Private Sub Form_ZAVADZAM_POSTUP_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
