' Collects the settings of the profiling operation from this dialog's controls and passes them to
' Form1.PROFILOVANIE_Z_PROFILU, together with the profiles the user has chosen, which are stored
' on Form1 in FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED. Nearly every value or check change
' calls OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP. Key presses in the numeric fields go through
' Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN. The owner-drawn list box keeps one
' row per entry of the input array and reads FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP at the
' same index to draw status icons, so both arrays must stay in step with the rows. Closing the
' dialog resets all of this state on Form1 and redraws.
Imports WindowsApplication1.Form1
Partial Public Class Form_OPERACIE_PROFILOVAT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears every piece of Form1 state that belongs to this dialog, so a later opening starts
    ''' with no profiles, no edit in progress and no values marked as already filled in. The arrays
    ''' are set to empty arrays rather than Nothing, so code that loops to Length - 1 runs zero
    ''' times instead of failing.
    ''' </summary>
    Private Sub Form_OPERACIE_PROFILOVAT_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_OPERACIA_PROFILOVAT = False
        Form1.FORMULAR_OPERACIA_PROFILOVAT_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED = New UNIVERZALNY_PROFIL_STR() {}
        Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP = New UNIVERZALNY_PROFIL_STR() {}
        Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA = False
        ' -1 marks that no list entry is being edited, the same value ListBox.SelectedIndex uses
        ' for no selection.
        Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA_INDEX = -1
        Form1.FORMULAR_OPERACIA_PROFILOVAT_PREMENNE_DOSADENE_DO_FORMULARU = False
        ' The point markers and small arrows are emptied before KRESLIC, so the redraw no longer
        ' shows anything this dialog added to the drawing.
        Form1.MINI_SIPKA = New MINI_SIPKA_STR() {}
        Form1.ZNACKA_BODU = New Form1.ZNACKA_OBYCAJNA() {}
        Form1.KRESLIC()
    End Sub

    Private Sub Button_ZRUSIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZRUSIT.Click
        ' Close raises FormClosing, so cancelling goes through the same reset of Form1 state as
        ' closing the window any other way.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads every setting on the form at the moment of the call and forwards them in one call to
    ''' Form1.PROFILOVANIE_Z_PROFILU. The result is returned unchanged: one UNIVERZALNY_PROFIL_STR
    ''' per computed profile, in whatever form that function builds it. Nothing here checks the
    ''' values, so any range limits come only from the Minimum and Maximum of the NumericUpDown
    ''' controls.
    ''' </summary>
    Public Function ULOZ_INSTRUKCIU_PROFILOVANIE_POSTUP() As UNIVERZALNY_PROFIL_STR()
        ' PROFIL refers to the same array object held on Form1, not a copy of it.
        Dim PROFIL() As UNIVERZALNY_PROFIL_STR = Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED
        ' NumericUpDown.Value is a Decimal and widens to Double on assignment.
        Dim PRIEMER_NASTROJA As Double = Me.NumericUpDown_priemer_nastroja.Value
        Dim PREDLZENIE_ZACIATOK As Double
        Dim PREDLZENIE_KONIEC As Double
        Dim PREJAZD_CEZ_UZATVORENIE As Double
        Dim MINI_R_VO_VNUTRY_ROHU As Double
        Dim PRIDAVOK_NA_STRANU_AB As Double
        Dim SUSLEDNE_PROFILOVANIE As Boolean = False
        If CheckBox_susledne.Checked = True Then
            SUSLEDNE_PROFILOVANIE = True
        Else
            SUSLEDNE_PROFILOVANIE = False
        End If
        Dim UVAZOVAT_KOREKCIU_PRE_PLOCHY As Boolean
        If CheckBox_s_korekciou.Checked = True Then
            UVAZOVAT_KOREKCIU_PRE_PLOCHY = True
        Else
            UVAZOVAT_KOREKCIU_PRE_PLOCHY = False
        End If
        Dim PROFILOVANIE_STRANA_A_AKTIVNA As Boolean
        If RadioButton_strana_A.Checked = True Then
            PROFILOVANIE_STRANA_A_AKTIVNA = True
        Else
            PROFILOVANIE_STRANA_A_AKTIVNA = False
        End If
        Dim PROFILOVANIE_STRANA_B_AKTIVNA As Boolean
        If RadioButton_strana_B.Checked = True Then
            PROFILOVANIE_STRANA_B_AKTIVNA = True
        Else
            PROFILOVANIE_STRANA_B_AKTIVNA = False
        End If
        ' STRANA_A is True only when A is checked and B is not. When both or neither are checked
        ' it stays False, the same result as choosing side B.
        Dim STRANA_A As Boolean
        STRANA_A = False
        If PROFILOVANIE_STRANA_A_AKTIVNA = True And PROFILOVANIE_STRANA_B_AKTIVNA = False Then
            STRANA_A = True
        End If
        If PROFILOVANIE_STRANA_A_AKTIVNA = False And PROFILOVANIE_STRANA_B_AKTIVNA = True Then
            STRANA_A = False
        End If
        Dim PROFILOVAT_PO_SPIRALE As Boolean
        If CheckBox_po_spirale.Checked = True Then
            PROFILOVAT_PO_SPIRALE = True
        Else
            PROFILOVAT_PO_SPIRALE = False
        End If
        ' The lead-in values are grouped into one NABEH structure, so a single argument carries
        ' angle, arc radius, length and perpendicular approach.
        Dim NABEH As New NABEH
        With NABEH
            .UHOL_NABEH = Me.NumericUpDown_uhol_nabehu.Value
            .POLOMER_OBLUKU_NABEH = Me.NumericUpDown_nabeh_R.Value
            .DLZKA_NABEH = Me.NumericUpDown_dlzka_nabehu.Value
            .KOLME_PRIBLIZENIE_NABEH = Me.NumericUpDown_kolme_priblizenie_nabeh.Value
        End With
        Dim VYBEH As New VYBEH
        With VYBEH
            .UHOL_VYBEH = Me.NumericUpDown_uhol_vybehu.Value
            .POLOMER_OBLUKU_VYBEH = Me.NumericUpDown_vybeh_R.Value
            .DLZKA_VYBEH = Me.NumericUpDown_dlzka_vybehu.Value
            .KOLME_PRIBLIZENIE_VYBEH = Me.NumericUpDown_kolme_priblizenie_vybeh.Value
        End With
        ' The heights and depths go into one VYSKY_HLBKY: clearance, approach Z before the cut,
        ' start depth, target depth and the decrement per pass.
        Dim VYSKY As New VYSKY_HLBKY
        With VYSKY
            .PREJAZD = Me.NumericUpDown_prejazd.Value
            .Z_DO_ZABERU = Me.NumericUpDown_nabeh_Z_do_zaberu.Value
            .START_Z = Me.NumericUpDown_start_hlbka.Value
            .CIELOVA_Z = Me.NumericUpDown_cielova_hlbka.Value
            .UBYTOK_NA_ZABER = Me.NumericUpDown_ubytok_na_zaber.Value
        End With
        Dim TYPY_NABEHU_VYBEHU As New NABEH_VYBEH_TYP()
        With TYPY_NABEHU_VYBEHU
            ' SelectedIndex is -1 when the combo box has no selection, and that value is passed on
            ' as it is.
            .TYP_NABEH = ComboBox_typ_nabehu.SelectedIndex
            .TYP_VYBEH = ComboBox_typ_vybehu.SelectedIndex
        End With
        Dim ROVNAKY_NABEH_VYBEH As Boolean
        If CheckBox_rovnaky_nabeh_vybeh.Checked = True Then
            ROVNAKY_NABEH_VYBEH = True
        Else
            ROVNAKY_NABEH_VYBEH = False
        End If
        ' Like the lead-in and lead-out types, this start position is passed as a raw combo index,
        ' so reordering the combo items changes what each index means to the callee.
        Dim ZACIATOK_NABEHU_INDEX As Integer = ComboBox_zaciatok_nabehu.SelectedIndex

        PREDLZENIE_ZACIATOK = Me.NumericUpDown_predlz_zaciatok.Value
        PREDLZENIE_KONIEC = Me.NumericUpDown_predlz_koniec.Value
        PREJAZD_CEZ_UZATVORENIE = Me.NumericUpDown_prejazd_cez_uzatvorenie.Value
        MINI_R_VO_VNUTRY_ROHU = Me.NumericUpDown_minimany_r_vo_vnutry_rohu.Value
        PRIDAVOK_NA_STRANU_AB = Me.NumericUpDown_pridavok_XY.Value

        ' The 17 arguments are positional. Several neighbouring ones share a type (Double or
        ' Boolean), so swapping two of them would still compile, and the order must follow the
        ' parameter list of PROFILOVANIE_Z_PROFILU.
        Return Form1.PROFILOVANIE_Z_PROFILU(PROFIL, PRIEMER_NASTROJA, PREDLZENIE_ZACIATOK, PREDLZENIE_KONIEC, PREJAZD_CEZ_UZATVORENIE, SUSLEDNE_PROFILOVANIE, UVAZOVAT_KOREKCIU_PRE_PLOCHY, STRANA_A, NABEH, VYBEH, MINI_R_VO_VNUTRY_ROHU, PRIDAVOK_NA_STRANU_AB, PROFILOVAT_PO_SPIRALE, VYSKY, TYPY_NABEHU_VYBEHU, ROVNAKY_NABEH_VYBEH, ZACIATOK_NABEHU_INDEX)
    End Function

    ''' <summary>
    ''' ValueChanged also fires when code sets Value, not only on user edits, so filling the form
    ''' programmatically calls OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP once for each control changed.
    ''' </summary>
    Private Sub NumericUpDown_uhol_nabehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_nabehu.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_nabeh_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh_R.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_dlzka_nabehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka_nabehu.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_kolme_priblizenie_nabeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kolme_priblizenie_nabeh.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub

    Private Sub NumericUpDown_uhol_vybehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_vybehu.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_vybeh_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_vybeh_R.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_dlzka_vybehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka_vybehu.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_kolme_priblizenie_vybeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kolme_priblizenie_vybeh.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub

    ''' <summary>
    ''' The start and end extensions and the overrun past the closing point each go straight to the
    ''' profiling call, so any change to them calls OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP.
    ''' </summary>
    Private Sub NumericUpDown_predlz_zaciatok_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlz_zaciatok.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_predlz_koniec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlz_koniec.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_prejazd_cez_uzatvorenie_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd_cez_uzatvorenie.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    ''' <summary>
    ''' Each of these check boxes supplies a Boolean argument to the profiling call, so toggling one
    ''' calls OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP.
    ''' </summary>
    Private Sub CheckBox_susledne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_susledne.CheckedChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub CheckBox_s_korekciou_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_s_korekciou.CheckedChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub CheckBox_po_spirale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_po_spirale.CheckedChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires whenever A's Checked state flips in either direction, so moving onto
    ''' side A or away from it calls OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP.
    ''' </summary>
    Private Sub RadioButton_strana_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_A.CheckedChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub RadioButton_strana_B_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_B.CheckedChanged
    End Sub

    Private Sub NumericUpDown_minimany_r_vo_vnutry_rohu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_minimany_r_vo_vnutry_rohu.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    ''' <summary>
    ''' The tool diameter feeds both the profiling call and the arc check in DrawItem, where half of
    ''' it is used as the radius.
    ''' </summary>
    Private Sub NumericUpDown_priemer_nastroja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_pridavok_XY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_pridavok_XY.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub

    ''' <summary>
    ''' Deletes the selected profile from the input array, then rebuilds the list box from that
    ''' array, so row i again shows entry i.
    ''' </summary>
    Private Sub Button_zmazaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zmazaz.Click
        If ListBox_profilovanie_profily.SelectedIndex <> -1 Then
            ' VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE takes an array of indices, so the single selected
            ' index is wrapped in a one-element array.
            Dim INDEX(0) As Integer
            INDEX(0) = ListBox_profilovanie_profily.SelectedIndex
            Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED = Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED, INDEX)
            ' The list is rebuilt from scratch rather than by removing one row, so it cannot drift
            ' from the array that the function returned.
            ListBox_profilovanie_profily.Items.Clear()
            For i As Integer = 0 To Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1
                ListBox_profilovanie_profily.Items.Add(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(i).NAZOV)
            Next
            ' Rows for removed or shifted entries only get valid data in PROFILY_VYSTUP after this
            ' call. Until then the guard in DrawItem skips rows past the end of that array.
            OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
        Else
            ' With no selection nothing is deleted, and the user is shown a translated message
            ' instead.
            MsgBox(Form1.PREKLAD_OPERACIA_PROFILOVAT_MSG_VYBER_PROFIL_PRE_ZMAZANIE)
        End If
    End Sub
    Private Sub NumericUpDown_register_korekcie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_register_korekcie.KeyPress
        ' e is passed ByVal, so any filtering reaches the control only through changes the helper
        ' makes on the KeyPressEventArgs object it receives.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_pridavok_XY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pridavok_XY.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_priemer_nastroja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_nastroja.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_otacky_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_otacky.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_posuv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_prisuv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prisuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_prejazd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_start_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_hlbka.KeyPress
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
    Private Sub NumericUpDown_kratky_prejazd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kratky_prejazd.KeyPress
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

    ''' <summary>
    ''' The height and depth fields feed VYSKY_HLBKY in ULOZ_INSTRUKCIU_PROFILOVANIE_POSTUP, so each
    ''' change calls OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP.
    ''' </summary>
    Private Sub NumericUpDown_prejazd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_start_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_start_hlbka.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_ubytok_na_zaber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ubytok_na_zaber.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_nabeh_Z_do_zaberu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh_Z_do_zaberu.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub
    Private Sub NumericUpDown_kratky_prejazd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kratky_prejazd.ValueChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub

    ''' <summary>
    ''' Draws one owner-drawn row as fixed columns: the open or closed profile icon at x+1 (26 by
    ''' 15), then three 15 by 15 checks at x+28, x+45 and x+62, then the name at x+79. Each column
    ''' starts 2 pixels after the previous image ends, for example 28 + 15 + 2 = 45 and 62 + 15 + 2
    ''' = 79. The row needs both the input profile and the computed output at the same index.
    ''' </summary>
    Private Sub ListBox_profilovanie_profily_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_profilovanie_profily.DrawItem
        ' Index is -1 when the list box asks for drawing while it has no items.
        If e.Index = -1 Then Return
        ' Mono kresli zoznam uz pri Items.Add, skor nez sa drahy prepocitaju; riadok bez drahy sa
        ' nakresli pri Refresh po OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP.
        If Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP Is Nothing OrElse e.Index > Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP.Length - 1 Then Return
        ' The background is painted first, so the selection highlight sits under the icons and
        ' text and does not cover them.
        e.DrawBackground()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias 'zapnut antialiasing ... nastavuje kvalitu grafiky

        ' The name is taken from the input array rather than from Items, which relies on rows and
        ' array entries being in step, as Button_zmazaz_Click keeps them.
        Dim POLOZKA As String = Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(e.Index).NAZOV

        ' The START_P_USED flag of the first element picks the open-profile branch here or the
        ' closed-profile branch below. The two Ifs test opposite values of one Boolean, so only
        ' one of them runs. POLE_OBJEKTOV must have at least one element.
        If Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(e.Index).POLE_OBJEKTOV(0).START_P_USED = False Then
            e.Graphics.DrawImage(Form1.PROFIL_NEUZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)
            ' The continuity check is made on the computed output profile, and it uses the variant
            ' for open profiles.
            If Form1.KONTROLA_NAVAZNOSTI_BODOV_NA_NEUZAVRETOM_PROFILE(Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP(e.Index)) = True Then
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_NEUZATVORENEHO_OK, e.Bounds.X + 28, e.Bounds.Y + 1, 15, 15)
            Else
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_NEUZATVORENEHO_NOT_OK, e.Bounds.X + 28, e.Bounds.Y + 1, 15, 15)
            End If
            ' The tool radius is half the diameter, for example 10 gives 5. The side is read
            ' straight from RadioButton_strana_A.Checked, unlike the STRANA_A logic in
            ' ULOZ_INSTRUKCIU_PROFILOVANIE_POSTUP.
            If Form1.LEGITIMITA_OBLUKOV_KOREKCIE(Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP(e.Index), Me.NumericUpDown_priemer_nastroja.Value / 2, Me.CheckBox_s_korekciou.Checked, Me.RadioButton_strana_A.Checked) = True Then
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_OK, e.Bounds.X + 45, e.Bounds.Y + 1, 15, 15)
            Else
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_NOT_OK, e.Bounds.X + 45, e.Bounds.Y + 1, 15, 15)
            End If
            ' This check compares the input profile with its computed output, so it needs both
            ' arrays to hold an entry at e.Index.
            If Form1.KONTROLA_POCTU_A_STAVU_PROFILOV_V_PROFILOVANI(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(e.Index), Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP(e.Index)) = True Then
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_POCET_N_OK, e.Bounds.X + 62, e.Bounds.Y + 1, 15, 15)
            Else
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_POCET_N_NOT_OK, e.Bounds.X + 62, e.Bounds.Y + 1, 15, 15)
            End If
        End If

        ' The closed branch draws the same three check columns, but its continuity check uses the
        ' variant for closed profiles and closed-profile icons.
        If Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(e.Index).POLE_OBJEKTOV(0).START_P_USED = True Then
            e.Graphics.DrawImage(Form1.PROFIL_UZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)
            If Form1.KONTROLA_NAVAZNOSTI_BODOV_NA_UZAVRETOM_PROFILE(Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP(e.Index)) = True Then
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_UZATVORENEHO_OK, e.Bounds.X + 28, e.Bounds.Y + 1, 15, 15)
            Else
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_UZATVORENEHO_NOT_OK, e.Bounds.X + 28, e.Bounds.Y + 1, 15, 15)
            End If
            If Form1.LEGITIMITA_OBLUKOV_KOREKCIE(Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP(e.Index), Me.NumericUpDown_priemer_nastroja.Value / 2, Me.CheckBox_s_korekciou.Checked, Me.RadioButton_strana_A.Checked) = True Then
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_OK, e.Bounds.X + 45, e.Bounds.Y + 1, 15, 15)
            Else
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_NOT_OK, e.Bounds.X + 45, e.Bounds.Y + 1, 15, 15)
            End If
            If Form1.KONTROLA_POCTU_A_STAVU_PROFILOV_V_PROFILOVANI(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(e.Index), Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP(e.Index)) = True Then
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_POCET_N_OK, e.Bounds.X + 62, e.Bounds.Y + 1, 15, 15)
            Else
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_POCET_N_NOT_OK, e.Bounds.X + 62, e.Bounds.Y + 1, 15, 15)
            End If

        End If
        ' A new font is created for each row and disposed by Using when the text has been drawn.
        Using PISMO As New Font("Courier New", 10)
            ' The text is always black, including on a selected row's highlight.
            e.Graphics.DrawString(POLOZKA, PISMO, Brushes.Black, e.Bounds.X + 79, e.Bounds.Y + 1)
        End Using
    End Sub
End Class
