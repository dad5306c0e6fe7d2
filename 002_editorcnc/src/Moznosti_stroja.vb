' Partial Windows Forms form whose Load handler runs no code when shown.
Partial Public Class Moznosti_stroja
    Inherits System.Windows.Forms.Form

    Private Sub Moznosti_stroja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
