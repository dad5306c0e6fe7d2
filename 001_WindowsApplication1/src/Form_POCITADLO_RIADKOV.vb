''' <summary>
''' A form class whose Load handler takes no action.
''' </summary>
Public Class Form_POCITADLO_RIADKOV
    Private Sub Form_POCITADLO_RIADKOV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
