''' <summary>
''' Places a sprite repeatedly along a profile. ComboBox_profily lists Form1.UNIVERZALNY_PROFIL in
''' order and ListBox1 the files of the SPRITES folder (ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE_NA_PROFIL
''' fills both and sets the captions and the first choices of the combo boxes).
''' </summary>
Public Class Form_sprite_on_profile

    Private Sub ComboBox_profily_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_profily.SelectedIndexChanged
        If ComboBox_profily.SelectedIndex = -1 Then
            Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL = ""
            Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL_DEFINOVANY = False
        Else
            Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL = ComboBox_profily.SelectedItem
            Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL_DEFINOVANY = True
        End If
    End Sub

    Private Sub NumericUpDown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pocet.KeyPress, NumericUpDown_rozstup.KeyPress, NumericUpDown_dalsi_rozstup_v_percentach.KeyPress, NumericUpDown_uhol1.KeyPress, NumericUpDown_uhol2.KeyPress, NumericUpDown_mierka1.KeyPress, NumericUpDown_mierka2.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub TextBox_nazov_geometrie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_geometrie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after Cancel and the title-bar button alike.
    ''' </summary>
    Private Sub Form_sprite_on_profile_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
