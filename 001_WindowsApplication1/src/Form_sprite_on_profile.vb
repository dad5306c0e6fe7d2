''' <summary>
''' Places a sprite repeatedly along a profile. ComboBox_profily lists Form1.UNIVERZALNY_PROFIL in
''' order and ListBox1 the files of the SPRITES folder (ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE_NA_PROFIL
''' fills both and sets the captions and the first choices of the combo boxes). The placed copies
''' are kept in Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_OBJEKTY, which Form1 draws; Ok adds them
''' to the drawing.
''' </summary>
Public Class Form_sprite_on_profile

    ''' <summary>
    ''' The chosen sprite in its own coordinates, as Form_insert_sprite.NACITAJ_SPRITE reads it.
    ''' </summary>
    Dim SPRITE_OBJEKTY() As Form1.OBJEKTY_PROFILU = {}

    Private Sub ComboBox_profily_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_profily.SelectedIndexChanged
        If ComboBox_profily.SelectedIndex = -1 Then
            Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL = ""
            Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL_DEFINOVANY = False
        Else
            Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL = ComboBox_profily.SelectedItem
            Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL_DEFINOVANY = True
        End If
        AKTUALIZUJ_SPRITE_NA_PROFIL()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        SPRITE_OBJEKTY = {}
        If ListBox1.SelectedIndex <> -1 Then SPRITE_OBJEKTY = Form_insert_sprite.NACITAJ_SPRITE(ListBox1.SelectedItem)
        AKTUALIZUJ_SPRITE_NA_PROFIL()
    End Sub

    Private Sub HODNOTA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_pocet.ValueChanged, NumericUpDown_rozstup.ValueChanged, NumericUpDown_dalsi_rozstup_v_percentach.ValueChanged, NumericUpDown_uhol1.ValueChanged, NumericUpDown_uhol2.ValueChanged, NumericUpDown_mierka1.ValueChanged, NumericUpDown_mierka2.ValueChanged, ComboBox_umiestnenie.SelectedIndexChanged, ComboBox_pozicia_startu.SelectedIndexChanged, ComboBox_aplikacia_uhla.SelectedIndexChanged, ComboBox_aplikacia_mierky.SelectedIndexChanged, CheckBox_kazdy_druhy_zrkadlit.CheckedChanged
        AKTUALIZUJ_SPRITE_NA_PROFIL()
    End Sub

    ''' <summary>
    ''' The copies stand at distances along the profile, from its start or from its end: the first
    ''' at 0 and each next one a spacing further, where each spacing is the previous one times the
    ''' percentage. By spacing the first spacing is the given one; by count it is the one that
    ''' brings the last copy to the other end. There are at most Počet copies and none passes the
    ''' end. Angle 1 is the angle of every copy, or is added to the direction of the profile at the
    ''' copy, or runs to angle 2 from the first copy to the last; the scale is scale 1, runs to
    ''' scale 2, or is scale 1 and scale 2 in turn. With the check box every second copy is
    ''' mirrored about the sprite's X axis. Each copy takes the geometry name.
    ''' </summary>
    Public Sub AKTUALIZUJ_SPRITE_NA_PROFIL()
        ReDim Preserve Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_OBJEKTY(-1)

        If Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL_DEFINOVANY And SPRITE_OBJEKTY.Length > 0 Then
            Dim PROFIL As Form1.UNIVERZALNY_PROFIL_STR = Form1.UNIVERZALNY_PROFIL(ComboBox_profily.SelectedIndex)
            Dim DLZKA As Double = Form1.DLZKA_PROFILU(PROFIL)
            Dim POCET As Integer = NumericUpDown_pocet.Value
            Dim KVOCIENT As Double = NumericUpDown_dalsi_rozstup_v_percentach.Value / 100
            Dim ROZSTUP As Double = NumericUpDown_rozstup.Value
            If ComboBox_umiestnenie.SelectedIndex = 0 And POCET > 1 Then
                Dim SUCET As Double = 0
                For I = 0 To POCET - 2
                    SUCET = SUCET + KVOCIENT ^ I
                Next
                ROZSTUP = DLZKA / SUCET
            End If

            Dim VZDIALENOSTI As New List(Of Double)
            Dim S As Double = 0
            ' A copy within 0.001 of the end stands exactly at the end.
            Do While VZDIALENOSTI.Count < POCET And S <= DLZKA + 0.001
                If S > DLZKA - 0.001 Then S = DLZKA
                VZDIALENOSTI.Add(S)
                S = S + ROZSTUP
                ROZSTUP = ROZSTUP * KVOCIENT
            Loop

            Dim OS_X As New Form1.USECKA With {.X2 = 1}
            Dim VYSLEDOK As New List(Of Form1.OBJEKTY_PROFILU)
            For I = 0 To VZDIALENOSTI.Count - 1
                Dim PODIEL As Double = 0
                If VZDIALENOSTI.Count > 1 Then PODIEL = I / (VZDIALENOSTI.Count - 1)
                Dim VZDIALENOST As Double = VZDIALENOSTI(I)
                Dim SMER_PROFILU As Double = -90
                If ComboBox_pozicia_startu.SelectedIndex = 1 Then
                    VZDIALENOST = DLZKA - VZDIALENOST
                    SMER_PROFILU = 90
                End If
                ' The left normal of the profile points 90 degrees left of its direction.
                Dim BOD As Form1.BOD_NA_PROFILE_VYSLEDOK = Form1.BOD_NA_PROFILE(PROFIL, VZDIALENOST)
                SMER_PROFILU = SMER_PROFILU + Form1.uhol_vektora_v_rovine360(BOD.NORMALOVY_VEKTOR_LEFT)

                Dim UHOL As Double = NumericUpDown_uhol1.Value
                If ComboBox_aplikacia_uhla.SelectedIndex = 1 Then UHOL = UHOL + SMER_PROFILU
                If ComboBox_aplikacia_uhla.SelectedIndex = 2 Then UHOL = UHOL + (NumericUpDown_uhol2.Value - UHOL) * PODIEL
                Dim MIERKA As Double = NumericUpDown_mierka1.Value
                If ComboBox_aplikacia_mierky.SelectedIndex = 1 Then MIERKA = MIERKA + (NumericUpDown_mierka2.Value - MIERKA) * PODIEL
                If ComboBox_aplikacia_mierky.SelectedIndex = 2 And I Mod 2 = 1 Then MIERKA = NumericUpDown_mierka2.Value

                Dim OBJEKTY() As Form1.OBJEKTY_PROFILU = SPRITE_OBJEKTY.ToArray()
                If CheckBox_kazdy_druhy_zrkadlit.Checked And I Mod 2 = 1 Then
                    For J = 0 To OBJEKTY.Length - 1
                        If OBJEKTY(J).JE_L Then OBJEKTY(J).L = Form1.ZRKADLOVA_PRIAMKA(OBJEKTY(J).L, OS_X)
                        If OBJEKTY(J).JE_K Then OBJEKTY(J).K = Form1.ZRKADLOVY_KRUH(OBJEKTY(J).K, OS_X)
                    Next
                End If

                Dim NUL_BOD As Form1.POCIATOK_FREZOVANIA
                NUL_BOD.POCIATOK = BOD.P
                NUL_BOD.SMER = Form1.BOD_V_ROVINE(BOD.P, 20, UHOL)
                For Each O As Form1.OBJEKTY_PROFILU In Form_insert_sprite.UMIESTNI_SPRITE(OBJEKTY, NUL_BOD, MIERKA)
                    O.L.Nazov = TextBox_nazov_geometrie.Text
                    O.K.nazov = TextBox_nazov_geometrie.Text
                    VYSLEDOK.Add(O)
                Next
            Next
            Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_OBJEKTY = VYSLEDOK.ToArray()
        End If

        Form1.KRESLIC()
    End Sub

    Private Sub NumericUpDown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pocet.KeyPress, NumericUpDown_rozstup.KeyPress, NumericUpDown_dalsi_rozstup_v_percentach.KeyPress, NumericUpDown_uhol1.KeyPress, NumericUpDown_uhol2.KeyPress, NumericUpDown_mierka1.KeyPress, NumericUpDown_mierka2.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub TextBox_nazov_geometrie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_geometrie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    ''' <summary>
    ''' The copies are placed once more, so they take the geometry name as it is now. Without a
    ''' profile and a sprite there is nothing to add.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        AKTUALIZUJ_SPRITE_NA_PROFIL()
        If Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_OBJEKTY.Length = 0 Then
            MsgBox(Form1.PREKLAD_SPRITE_NA_PROFIL_MSG)
            Exit Sub
        End If
        Form_insert_sprite.PRIPOJ_SPRITE(Form1.FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_OBJEKTY, "Skriatok na profil")
        Me.Close()
    End Sub

    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after Ok, Cancel and the title-bar button alike.
    ''' </summary>
    Private Sub Form_sprite_on_profile_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
