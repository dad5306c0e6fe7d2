' Lets the user edit the settings of an operation and turns them into a generated profile array.
' ULOZ_INSTRUKCIU_ZAPICH_POSTUP reads the numeric, check box, radio button and combo box controls
' into plain values and Form1 parameter groups. It passes them, with the profile array shared
' through Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED, to Form1.PROFILOVANIE_Z_PROFILU and
' returns what that call produces. ListBox_zapich_profily shows the names from that shared array
' by position, so every change to the array must be followed by a rebuild of the list. The other
' handlers filter keystrokes through Form1 helpers, switch the run-out inputs on or off by type,
' and call AKTUALIZUJ_VYSKU or OBNOV_INSTRUKCIU_ZAPICH_POSTUP to refresh dependent state.
Partial Public Class Form_OPERACIE_ZAPICH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds nothing itself: it only snapshots the current control values at call time and returns
    ''' Form1.PROFILOVANIE_Z_PROFILU's result unchanged, so callers see whatever that routine
    ''' returns for the given profiles and settings.
    ''' </summary>
    Function ULOZ_INSTRUKCIU_ZAPICH_POSTUP() As Form1.UNIVERZALNY_PROFIL_STR()
        ' Uses the shared array by reference, so it contains exactly the profiles currently listed
        ' in ListBox_zapich_profily, in the same order, as kept by Button_zmazaz_Click.
        Dim ZOZNAM_PROFILOV() As Form1.UNIVERZALNY_PROFIL_STR = Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED

        ' NumericUpDown.Value is Decimal; CDbl converts each value to Double because the
        ' parameters passed to PROFILOVANIE_Z_PROFILU are declared as Double.
        Dim PRIEMER_NASTROJA As Double = CDbl(Me.NumericUpDown_priemer_nastroja.Value)
        Dim PREDLZ_ZACIATOK As Double = CDbl(Me.NumericUpDown_predlz_zaciatok.Value)
        Dim PREDLZ_KONIEC As Double = CDbl(Me.NumericUpDown_predlz_koniec.Value)
        Dim PREJAZD_CEZ_UZATVORENIE As Double = CDbl(Me.NumericUpDown_prejazd_cez_uzatvorenie.Value)
        Dim MINIMALNY_POLOMER_OBLUKU_V_ROHU As Double = CDbl(Me.NumericUpDown_minimany_r_vo_vnutry_rohu.Value)
        Dim PRIDAVOK_XY As Double = CDbl(Me.NumericUpDown_pridavok_XY.Value)
        
        ' The If/Else blocks below copy each check box or radio button state into a Boolean, so a
        ' value is True exactly when its control is checked.
        Dim SUSLEDNE_NAVIAC As Boolean = False
        If Me.CheckBox_susledne.Checked = True Then
            SUSLEDNE_NAVIAC = True
        Else
            SUSLEDNE_NAVIAC = False
        End If

        Dim S_KOREKCIOU As Boolean = False
        If Me.CheckBox_s_korekciou.Checked = True Then
            S_KOREKCIOU = True
        Else
            S_KOREKCIOU = False
        End If

        Dim STRANA_A As Boolean = False
        If Me.RadioButton_strana_A.Checked = True Then
            STRANA_A = True
        Else
            STRANA_A = False
        End If

        Dim STRANA_B As Boolean = False
        If Me.RadioButton_strana_B.Checked = True Then
            STRANA_B = True
        Else
            STRANA_B = False
        End If

        ' Collapses the two radio buttons into one flag: True only when A is checked and B is not.
        ' In every other combination, including neither checked, neither If fires and the flag
        ' stays False, the same as choosing B.
        Dim NAST_STRANA As Boolean = False
        If STRANA_A = True And STRANA_B = False Then NAST_STRANA = True
        If STRANA_A = False And STRANA_B = True Then NAST_STRANA = False

        ' Always False on this path; no control on this form feeds it.
        Dim NAST_NABEH_LEN_PRI_PRVOM_ZAUJACI As Boolean = False

        ' Lead-in values are grouped here and run-out values in VYBEH_PARAMETRE below. The run-out
        ' fields are read even when ComboBox_typ_vybehu has disabled their inputs, so disabled
        ' inputs still pass their last value.
        Dim NABEH_PARAMETRE As Form1.NABEH
        NABEH_PARAMETRE.UHOL_NABEH = CDbl(Me.NumericUpDown_uhol_nabehu.Value)
        NABEH_PARAMETRE.POLOMER_OBLUKU_NABEH = CDbl(Me.NumericUpDown_nabeh_R.Value)
        NABEH_PARAMETRE.DLZKA_NABEH = CDbl(Me.NumericUpDown_dlzka_nabehu.Value)
        NABEH_PARAMETRE.KOLME_PRIBLIZENIE_NABEH = CDbl(Me.NumericUpDown_kolme_priblizenie_nabeh.Value)

        Dim VYBEH_PARAMETRE As Form1.VYBEH
        VYBEH_PARAMETRE.UHOL_VYBEH = CDbl(Me.NumericUpDown_uhol_vybehu.Value)
        VYBEH_PARAMETRE.POLOMER_OBLUKU_VYBEH = CDbl(Me.NumericUpDown_vybeh_R.Value)
        VYBEH_PARAMETRE.DLZKA_VYBEH = CDbl(Me.NumericUpDown_dlzka_vybehu.Value)
        VYBEH_PARAMETRE.KOLME_PRIBLIZENIE_VYBEH = CDbl(Me.NumericUpDown_kolme_priblizenie_vybeh.Value)

        ' Gathers the Z-related inputs into one group; the same start, target and step controls
        ' also trigger AKTUALIZUJ_VYSKU where they have a ValueChanged handler.
        Dim VYSKY_HLBKY As Form1.VYSKY_HLBKY
        VYSKY_HLBKY.PREJAZD = CDbl(Me.NumericUpDown_prejazd.Value)
        VYSKY_HLBKY.Z_DO_ZABERU = CDbl(Me.NumericUpDown_nabeh_Z_do_zaberu.Value)
        VYSKY_HLBKY.START_Z = CDbl(Me.NumericUpDown_start_z.Value)
        VYSKY_HLBKY.CIELOVA_Z = CDbl(Me.NumericUpDown_cielova_hlbka.Value)
        VYSKY_HLBKY.UBYTOK_NA_ZABER = CDbl(Me.NumericUpDown_ubytok_na_zaber.Value)

        Dim NABEH_VYBEH_TYP As Form1.NABEH_VYBEH_TYP
        ' The raw SelectedIndex values are passed, so their meaning depends on the item order in
        ' each combo box; -1 (no selection) is passed through unchanged.
        NABEH_VYBEH_TYP.TYP_NABEH = Me.ComboBox_typ_nabehu.SelectedIndex
        NABEH_VYBEH_TYP.TYP_VYBEH = Me.ComboBox_typ_vybehu.SelectedIndex

        Dim ROVNAKY_NABEH_VYBEH As Boolean = Me.CheckBox_rovnaky_nabeh_vybeh.Checked
        ' Passed as a combo box index, not a Boolean, so every entry of ComboBox_zaciatok_nabehu
        ' is a distinct choice for PROFILOVANIE_Z_PROFILU.
        Dim ZACIATOK_NABEHU As Integer = Me.ComboBox_zaciatok_nabehu.SelectedIndex

        ' Argument order must match the PROFILOVANIE_Z_PROFILU signature exactly; several
        ' neighbours share the type Double or Boolean, so swapping two would still compile but
        ' feed wrong values.
        Return Form1.PROFILOVANIE_Z_PROFILU(ZOZNAM_PROFILOV, PRIEMER_NASTROJA, PREDLZ_ZACIATOK, PREDLZ_KONIEC, PREJAZD_CEZ_UZATVORENIE, SUSLEDNE_NAVIAC, S_KOREKCIOU, NAST_STRANA, NABEH_PARAMETRE, VYBEH_PARAMETRE, MINIMALNY_POLOMER_OBLUKU_V_ROHU, PRIDAVOK_XY, NAST_NABEH_LEN_PRI_PRVOM_ZAUJACI, VYSKY_HLBKY, NABEH_VYBEH_TYP, ROVNAKY_NABEH_VYBEH, ZACIATOK_NABEHU)
    End Function


    ''' <summary>
    ''' Changing the definition type, the step value or the tab all run the same AKTUALIZUJ_VYSKU
    ''' refresh.
    ''' </summary>
    Private Sub ComboBox_typ_definicie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_typ_definicie.SelectedIndexChanged
        AKTUALIZUJ_VYSKU()
    End Sub

    ''' <summary>
    ''' Each numeric KeyPress handler hands its event args to the shared Form1 filter. Because e is
    ''' ByVal, assigning the result changes only the local variable; any effect on the keystroke has
    ''' to come from the helper acting on the KeyPressEventArgs object it receives.
    ''' </summary>
    Private Sub NumericUpDown_pridavok_XY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pridavok_XY.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_priemer_nastroja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_nastroja.KeyPress

    End Sub

    Private Sub NumericUpDown_posuv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_prisuv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prisuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_vzdialenost_od_odmeriavaciej_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_vzdialenost_od_odmeriavaciej.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_sirka_drazky_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_sirka_drazky.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_pridavok_horny_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pridavok_horny.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_pridavok_dolny_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pridavok_dolny.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_prejazd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_odmeriavacia_z_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_odmeriavacia_z.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_start_z_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_z.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ubytok_na_zaber.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_Z_do_zaberu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_Z_do_zaberu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_uhol_nabehu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_nabehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_R_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_R.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_dlzka_nabehu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka_nabehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_kolme_priblizenie_nabeh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kolme_priblizenie_nabeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_uhol_vybehu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_vybehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_vybeh_R_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_vybeh_R.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_dlzka_vybehu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka_vybehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_kolme_priblizenie_vybeh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kolme_priblizenie_vybeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_predlz_zaciatok_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlz_zaciatok.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_predlz_koniec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlz_koniec.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_prejazd_cez_uzatvorenie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd_cez_uzatvorenie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_minimany_r_vo_vnutry_rohu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_minimany_r_vo_vnutry_rohu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_kratky_prejazd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kratky_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Of the three Z inputs with ValueChanged handlers, only this one triggers AKTUALIZUJ_VYSKU;
    ''' the start and target handlers below are empty.
    ''' </summary>
    Private Sub NumericUpDown_ubytok_na_zaber_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ubytok_na_zaber.ValueChanged
        AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub NumericUpDown_start_z_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_start_z.ValueChanged

    End Sub

    Private Sub NumericUpDown_cielova_hlbka_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged

    End Sub

    Private Sub Form_OPERACIE_ZAPICH_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    ''' <summary>
    ''' Switching tabs refreshes as well, so values shown on the newly selected tab reflect the
    ''' current inputs.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        AKTUALIZUJ_VYSKU()

    End Sub

    ''' <summary>
    ''' Keeps the run-out inputs consistent with the chosen run-out type and then refreshes through
    ''' OBNOV_INSTRUKCIU_ZAPICH_POSTUP.
    ''' </summary>
    Private Sub ComboBox_typ_vybehu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_typ_vybehu.SelectedIndexChanged
        ' While the combo box is disabled, index changes skip both the check and the enabling
        ' logic, so the run-out inputs keep whatever state they had.
        If ComboBox_typ_vybehu.Enabled = False Then Exit Sub


        ' With S_KOREKCIOU mode checked, index 0 is refused. Setting SelectedIndex to 1 re-raises
        ' this event: the nested call enables all four run-out inputs and calls
        ' OBNOV_INSTRUKCIU_ZAPICH_POSTUP. The outer call then continues with index 1, enables them
        ' again and calls OBNOV a second time.
        If CheckBox_s_korekciou.Checked = True And ComboBox_typ_vybehu.SelectedIndex = 0 Then
            MsgBox(Form1.PREKLAD_OPERACIA_ZAPICH_MSG_PRI_REZIME_BEZ_KOREKCIE_NIEJE_MOZNA_VOLBA_BEZ_NABEHU)

            ComboBox_typ_vybehu.SelectedIndex = 1
        End If

        ' Index 0 disables all four run-out labels and inputs, index 1 enables all four, and index
        ' 2 enables only the length pair. Any other index, including -1, leaves their state
        ' unchanged.
        If ComboBox_typ_vybehu.SelectedIndex = 0 Then
            Label_vybeh_uhol.Enabled = False
            Label_vybeh_R.Enabled = False
            Label_vybeh_dlzka_usecky.Enabled = False
            Label_vybeh_kolme_piblizenie.Enabled = False

            NumericUpDown_uhol_vybehu.Enabled = False
            NumericUpDown_vybeh_R.Enabled = False
            NumericUpDown_dlzka_vybehu.Enabled = False
            NumericUpDown_kolme_priblizenie_vybeh.Enabled = False
        End If

        If ComboBox_typ_vybehu.SelectedIndex = 1 Then
            Label_vybeh_uhol.Enabled = True
            Label_vybeh_R.Enabled = True
            Label_vybeh_dlzka_usecky.Enabled = True
            Label_vybeh_kolme_piblizenie.Enabled = True

            NumericUpDown_uhol_vybehu.Enabled = True
            NumericUpDown_vybeh_R.Enabled = True
            NumericUpDown_dlzka_vybehu.Enabled = True
            NumericUpDown_kolme_priblizenie_vybeh.Enabled = True
        End If

        If ComboBox_typ_vybehu.SelectedIndex = 2 Then
            Label_vybeh_uhol.Enabled = False
            Label_vybeh_R.Enabled = False
            Label_vybeh_dlzka_usecky.Enabled = True
            Label_vybeh_kolme_piblizenie.Enabled = False

            NumericUpDown_uhol_vybehu.Enabled = False
            NumericUpDown_vybeh_R.Enabled = False
            NumericUpDown_dlzka_vybehu.Enabled = True
            NumericUpDown_kolme_priblizenie_vybeh.Enabled = False
        End If

        ' Runs after the enabling above, so the refresh sees the input states that match the new
        ' type.
        OBNOV_INSTRUKCIU_ZAPICH_POSTUP()

    End Sub

    ''' <summary>
    ''' Text input uses the separate text-box variant of the Form1 key filter rather than the
    ''' numeric one.
    ''' </summary>
    Private Sub TextBox_nazov_operacie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_operacie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)

    End Sub

    ''' <summary>
    ''' Deletes the selected profile from the shared array, then rebuilds the list box from that
    ''' array so item i of the list is again profile i.
    ''' </summary>
    Private Sub Button_zmazaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zmazaz.Click
        If Me.ListBox_zapich_profily.SelectedIndex <> -1 Then
            ' VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE takes an array of indices; a one-element array
            ' removes only the selected profile. For example, deleting index 1 from three profiles
            ' leaves the former indices 0 and 2.
            Dim vymaz_indexe(0) As Integer
            vymaz_indexe(0) = Me.ListBox_zapich_profily.SelectedIndex
            ' The returned array replaces the shared one, which ULOZ_INSTRUKCIU_ZAPICH_POSTUP
            ' later reads as the profile list.
            Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED = Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED, vymaz_indexe)

            ' The list box is cleared and refilled rather than having one item removed, so it
            ' always mirrors the array even if the delete changed more than that index. The
            ' rebuild leaves no item selected.
            Me.ListBox_zapich_profily.Items.Clear()

            For i As Integer = 0 To Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1
                Me.ListBox_zapich_profily.Items.Add(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(i).NAZOV)
            Next
            ' Refreshes only after both the array and the list box are updated.
            OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
        Else
            MsgBox(Form1.PREKLAD_OPERACIA_ZAPICH_MSG_VYBER_PROFIL_PRE_ZMAZANIE)
        End If

    End Sub

    ''' <summary>
    ''' Escape closes the form the same way whatever control is focused, as far as the form receives
    ''' the key.
    ''' </summary>
    Private Sub Form_OPERACIE_ZAPICH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
