''' <summary>
''' Saves the elements picked in the drawing (FORMULAR_ULOZIT_SPRITE_OBJEKTY) as a sprite relative
''' to a zero point. ComboBox1 lists Form1.NULOVY_BOD in order (ZAVED_INSTRUKCIU_ULOZIT_SPRITE
''' fills it and selects the first one).
''' </summary>
Public Class Form_ulozit_sprite

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex = -1 Then
            Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK = Nothing
            Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK_DEFINOVANY = False
        Else
            Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK = Form1.NULOVY_BOD(ComboBox1.SelectedIndex)
            Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK_DEFINOVANY = True
        End If
    End Sub

    Private Sub TextBox_nazov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after Cancel and the title-bar button alike.
    ''' </summary>
    Private Sub Form_ulozit_sprite_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
