' Keeps the operation's output profiles in step with the form. Most change handlers here call
' OBNOV_INSTRUKCIU_ZAPICH_POSTUP. That method reads every setting, passes them with the profile
' list in Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED to Form1.PROFILOVANIE_Z_PROFILU,
' stores the returned array in Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP, then refreshes the
' list box and calls Form1.KRESLIC. The entry-type and same-entry-exit handlers also enable or
' disable the matching input fields, and the field COMBO_BOX_VYBEH_OLD_VALUE remembers the
' exit-type choice while that choice follows the entry type. Nothing is computed while
' Form1.FORMULAR_OPERACIA_ZAPICH_PREMENNE_DOSADENE_DO_FORMULARU is False, and code that assigns
' SelectedIndex raises change events again, so one user action can recompute more than once.
Partial Public Class Form_OPERACIE_ZAPICH
    Inherits System.Windows.Forms.Form


    Private Sub CheckBox_susledne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_susledne.CheckedChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    ''' <summary>
    ''' Rebuilds the output from scratch on each call, so the result depends only on the controls'
    ''' current values and Form1's profile list. It first corrects the correction-mode controls, and
    ''' only then reads the entry and exit types, so the values passed to PROFILOVANIE_Z_PROFILU
    ''' already include those corrections.
    ''' </summary>
    Sub OBNOV_INSTRUKCIU_ZAPICH_POSTUP()

        ' While this Form1 flag is False the method returns at once, so control changes only
        ' adjust the controls and produce no output. Handlers such as the entry-type one still set
        ' enable states before calling here.
        If Form1.FORMULAR_OPERACIA_ZAPICH_PREMENNE_DOSADENE_DO_FORMULARU = False Then
            Exit Sub
        End If

        Dim UNIVERZALNY_PROFIL_PRIJMY((-1)) As Form1.UNIVERZALNY_PROFIL_STR
        Dim ZOZNAM_PROFILOV As Form1.UNIVERZALNY_PROFIL_STR() = Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED
        ' NumericUpDown.Value is Decimal; each value is converted to Double implicitly here.
        Dim PRIEMER_NASTROJA As Double = NumericUpDown_priemer_nastroja.Value
        Dim PREDLZ_ZACIATOK As Double = NumericUpDown_predlz_zaciatok.Value
        Dim PREDLZ_KONIEC As Double = NumericUpDown_predlz_koniec.Value
        Dim PREJAZD_CEZ_UZATVORENIE As Double = NumericUpDown_prejazd_cez_uzatvorenie.Value
        Dim MINIMANY_R_VO_VNUTRY_ROHU As Double = NumericUpDown_minimany_r_vo_vnutry_rohu.Value
        Dim PRIDAVOK_XY As Double = NumericUpDown_pridavok_XY.Value

        Dim SUSLEDNE_NAVIAC As Boolean
        If CheckBox_susledne.Checked = True Then
            SUSLEDNE_NAVIAC = True
        Else : SUSLEDNE_NAVIAC = False
        End If

        Dim S_KOREKCIOU As Boolean
        If CheckBox_s_korekciou.Checked = True Then
            S_KOREKCIOU = True
        Else : S_KOREKCIOU = False
        End If

        ' With correction on, the XY allowance field is disabled and the correction register is
        ' enabled; with correction off it is the other way round. Only strategies 0 and 1 are
        ' handled, and both get the same layout, so any other selection (including -1) leaves the
        ' enable states as they were.
        If CheckBox_s_korekciou.Checked = True Then
            If ComboBox_strategia.SelectedIndex = 0 Then
                NumericUpDown_pridavok_XY.Enabled = False
                Label_pridavok_XY.Enabled = False
                NumericUpDown_register_korekcie.Enabled = True
                Label_register_korekcie.Enabled = True
            End If

            If ComboBox_strategia.SelectedIndex = 1 Then
                NumericUpDown_pridavok_XY.Enabled = False
                Label_pridavok_XY.Enabled = False
                NumericUpDown_register_korekcie.Enabled = True
                Label_register_korekcie.Enabled = True
            End If

            ' Entry type 0 is not allowed with correction, so it is forced to 1. This assignment
            ' raises the entry combo's SelectedIndexChanged, whose handler calls this method
            ' again: a full nested recompute runs first, and then this call continues and computes
            ' once more.
            If ComboBox_typ_nabehu.SelectedIndex = 0 Then
                ComboBox_typ_nabehu.SelectedIndex = 1
            End If
            ' The remembered exit type is also raised from 0 to 1, so unchecking the
            ' same-entry-exit box later cannot bring back type 0 while correction is on.
            If COMBO_BOX_VYBEH_OLD_VALUE = 0 Then
                COMBO_BOX_VYBEH_OLD_VALUE = 1
            End If
            ' Checked after the entry combo has been set, so it also covers an exit type that the
            ' nested entry-type handler has just copied.
            If ComboBox_typ_vybehu.SelectedIndex = 0 Then
                ComboBox_typ_vybehu.SelectedIndex = 1
            End If
        Else
            If ComboBox_strategia.SelectedIndex = 0 Then
                NumericUpDown_pridavok_XY.Enabled = True
                Label_pridavok_XY.Enabled = True
                NumericUpDown_register_korekcie.Enabled = False
                Label_register_korekcie.Enabled = False
            End If
            If ComboBox_strategia.SelectedIndex = 1 Then
                NumericUpDown_pridavok_XY.Enabled = True
                Label_pridavok_XY.Enabled = True
                NumericUpDown_register_korekcie.Enabled = False
                Label_register_korekcie.Enabled = False
            End If
        End If

        Dim STRANA_A As Boolean
        If RadioButton_strana_A.Checked = True Then
            STRANA_A = True
        Else : STRANA_A = False
        End If

        Dim STRANA_B As Boolean
        If RadioButton_strana_B.Checked = True Then
            STRANA_B = True
        Else : STRANA_B = False
        End If
        Dim BOOL_STRANA_A_B As Boolean = False

        ' The result is True only when A is checked and B is not. B alone, or neither button
        ' checked, both leave False, so having neither checked is treated like side B.
        If STRANA_A = True And STRANA_B = False Then
            BOOL_STRANA_A_B = True
        End If
        If STRANA_A = False And STRANA_B = True Then
            BOOL_STRANA_A_B = False
        End If

        ' This form always passes False here.
        Dim OBIEHAJ_ZBYTOK_NA_ZOSTUPE As Boolean = False
        '<PARAMETRE_NABEH>
        Dim NABEH_PARAMETRE As Form1.NABEH
        ' Filled field by field from the lead-in controls. The values are read even when entry
        ' type 0 or 2 has disabled those controls, because Enabled does not change Value.
        NABEH_PARAMETRE.UHOL_NABEH = NumericUpDown_uhol_nabehu.Value
        NABEH_PARAMETRE.POLOMER_OBLUKU_NABEH = NumericUpDown_nabeh_R.Value
        NABEH_PARAMETRE.DLZKA_NABEH = NumericUpDown_dlzka_nabehu.Value
        NABEH_PARAMETRE.KOLME_PRIBLIZENIE_NABEH = NumericUpDown_kolme_priblizenie_nabeh.Value
        '</PARAMETRE_NABEH>

        '<PARAMETRE_VYBEH>
        Dim VYBEH_PARAMETRE As Form1.VYBEH
        VYBEH_PARAMETRE.UHOL_VYBEH = NumericUpDown_uhol_vybehu.Value
        VYBEH_PARAMETRE.POLOMER_OBLUKU_VYBEH = NumericUpDown_vybeh_R.Value
        VYBEH_PARAMETRE.DLZKA_VYBEH = NumericUpDown_dlzka_vybehu.Value
        VYBEH_PARAMETRE.KOLME_PRIBLIZENIE_VYBEH = NumericUpDown_kolme_priblizenie_vybeh.Value
        '</PARAMETRE_VYBEH>

        Dim VYSKY_HLBKY As Form1.VYSKY_HLBKY
        VYSKY_HLBKY.PREJAZD = NumericUpDown_prejazd.Value
        VYSKY_HLBKY.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
        VYSKY_HLBKY.START_Z = NumericUpDown_odmeriavacia_z.Value
        VYSKY_HLBKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
        VYSKY_HLBKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value

        Dim NABEH_VYBEH_TYP As Form1.NABEH_VYBEH_TYP
        ' Read after the correction block above, so a forced change from 0 to 1 is already seen
        ' here.
        NABEH_VYBEH_TYP.TYP_NABEH = ComboBox_typ_nabehu.SelectedIndex
        NABEH_VYBEH_TYP.TYP_VYBEH = ComboBox_typ_vybehu.SelectedIndex

        Dim ROVNAKY_NABEH_VYBEH As Boolean = CheckBox_rovnaky_nabeh_vybeh.Checked
        Dim ZACIATOK_NABEHU As Integer = ComboBox_zaciatok_nabehu.SelectedIndex

        ' The wait cursor covers only the synchronous call on the UI thread; the form does not
        ' respond until it returns.
        Me.Cursor = Cursors.WaitCursor
        ' The returned array replaces the previous output in Form1 as a whole.
        Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP = Form1.PROFILOVANIE_Z_PROFILU(ZOZNAM_PROFILOV, _
                                                                                     PRIEMER_NASTROJA, _
                                                                                     PREDLZ_ZACIATOK, _
                                                                                     PREDLZ_KONIEC, _
                                                                                     PREJAZD_CEZ_UZATVORENIE, _
                                                                                     SUSLEDNE_NAVIAC, _
                                                                                     S_KOREKCIOU, _
                                                                                     BOOL_STRANA_A_B, _
                                                                                     NABEH_PARAMETRE, _
                                                                                     VYBEH_PARAMETRE, _
                                                                                     MINIMANY_R_VO_VNUTRY_ROHU, _
                                                                                     PRIDAVOK_XY, _
                                                                                     OBIEHAJ_ZBYTOK_NA_ZOSTUPE, _
                                                                                     VYSKY_HLBKY, _
                                                                                     NABEH_VYBEH_TYP, _
                                                                                     ROVNAKY_NABEH_VYBEH, _
                                                                                     ZACIATOK_NABEHU)
        Me.Cursor = Cursors.Arrow

        ' Refresh only repaints the list box with the items it already has; it does not reload
        ' them.
        ListBox_zapich_profily.Refresh()

        ' Called only after the new output has been stored in Form1.
        Call Form1.KRESLIC()


    End Sub

    ''' <summary>
    ''' Sets both Form1 flags, then refills the picker's combo with the NAZOV of every entry in
    ''' Form1.UNIVERZALNY_PROFIL in array order, so combo index i matches array index i. It places
    ''' the picker 200 px right and 150 px down from this form's corner and shows it modelessly, so
    ''' this method returns straight away.
    ''' </summary>
    Private Sub Button_pridaj_profil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pridaj_profil.Click
        Form1.FORMULAR_LIST_PROFILOV = True
        Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = True
        Form_LIST_PROFILOV.ComboBox1.Items.Clear()
        For i As Integer = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
            Form_LIST_PROFILOV.ComboBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(i).NAZOV)
        Next

        Dim POZ As New Point
        POZ.X = Me.Location.X + 200
        POZ.Y = Me.Location.Y + 150
        Form_LIST_PROFILOV.Location = POZ
        Form_LIST_PROFILOV.PREKLAD_LIST_PROFILOV()
        Form_LIST_PROFILOV.Show()


    End Sub

    Private Sub NumericUpDown_register_korekcie_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_register_korekcie.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub ComboBox_strategia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_strategia.SelectedIndexChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub RadioButton_strana_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_A.CheckedChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub RadioButton_strana_B_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_B.CheckedChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub CheckBox_s_korekciou_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_s_korekciou.CheckedChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_pridavok_XY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_pridavok_XY.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()

    End Sub

    Private Sub NumericUpDown_priemer_nastroja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    ''' <summary>
    ''' The prejazd, odmeriavacia_z and nabeh_Z_do_zaberu fields go through AKTUALIZUJ_VYSKU instead
    ''' of calling the recompute directly.
    ''' </summary>
    Private Sub NumericUpDown_prejazd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd.ValueChanged
        Call AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub NumericUpDown_odmeriavacia_z_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_odmeriavacia_z.ValueChanged
        Call AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_nabeh_Z_do_zaberu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh_Z_do_zaberu.ValueChanged
        Call AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub ComboBox_zaciatok_nabehu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_zaciatok_nabehu.SelectedIndexChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    ''' <summary>
    ''' Enables the entry fields that apply to the chosen type: index 0 disables all four, 1 enables
    ''' all four, and 2 enables only the segment length. Any other index leaves them unchanged.
    ''' </summary>
    Private Sub ComboBox_typ_nabehu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_typ_nabehu.SelectedIndexChanged
        ' With correction on, type 0 is refused with a message and reset to 1. That assignment
        ' enters this handler again with index 1, which sets the fields and recomputes; this call
        ' then continues with index 1 and recomputes again.
        If CheckBox_s_korekciou.Checked = True And ComboBox_typ_nabehu.SelectedIndex = 0 Then
            MsgBox(Form1.PREKLAD_OPERACIA_ZAPICH_MSG_PRI_REZIME_BEZ_KOREKCIE_NIEJE_MOZNA_VOLBA_BEZ_NABEHU)
            ComboBox_typ_nabehu.SelectedIndex = 1
        End If

        If ComboBox_typ_nabehu.SelectedIndex = 0 Then
            Label_nabeh_uhol.Enabled = False
            Label_nabeh_R.Enabled = False
            Label_nabeh_dlzka_usecky.Enabled = False
            Label_nabeh_kolme_priblizenie.Enabled = False
            NumericUpDown_uhol_nabehu.Enabled = False
            NumericUpDown_nabeh_R.Enabled = False
            NumericUpDown_dlzka_nabehu.Enabled = False
            NumericUpDown_kolme_priblizenie_nabeh.Enabled = False
        End If

        If ComboBox_typ_nabehu.SelectedIndex = 1 Then
            Label_nabeh_uhol.Enabled = True
            Label_nabeh_R.Enabled = True
            Label_nabeh_dlzka_usecky.Enabled = True
            Label_nabeh_kolme_priblizenie.Enabled = True
            NumericUpDown_uhol_nabehu.Enabled = True
            NumericUpDown_nabeh_R.Enabled = True
            NumericUpDown_dlzka_nabehu.Enabled = True
            NumericUpDown_kolme_priblizenie_nabeh.Enabled = True
        End If

        If ComboBox_typ_nabehu.SelectedIndex = 2 Then
            Label_nabeh_uhol.Enabled = False
            Label_nabeh_R.Enabled = False
            Label_nabeh_dlzka_usecky.Enabled = True
            Label_nabeh_kolme_priblizenie.Enabled = False
            NumericUpDown_uhol_nabehu.Enabled = False
            NumericUpDown_nabeh_R.Enabled = False
            NumericUpDown_dlzka_nabehu.Enabled = True
            NumericUpDown_kolme_priblizenie_nabeh.Enabled = False
        End If


        ' When entry and exit are the same, the exit combo follows the entry type, and the
        ' remembered exit value is overwritten as well. Unchecking later therefore restores this
        ' type, not the user's earlier exit choice.
        If CheckBox_rovnaky_nabeh_vybeh.Checked = True Then

            ComboBox_typ_vybehu.SelectedIndex = ComboBox_typ_nabehu.SelectedIndex
            COMBO_BOX_VYBEH_OLD_VALUE = ComboBox_typ_nabehu.SelectedIndex
        End If

        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()

    End Sub

    ''' <summary>
    ''' Checking saves the current exit type before the entry type overwrites it, and disables the
    ''' exit combo and all four exit fields. Unchecking enables the combo again and restores the
    ''' saved type.
    ''' </summary>
    Private Sub CheckBox_rovnaky_nabeh_vybeh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_rovnaky_nabeh_vybeh.CheckedChanged

        If CheckBox_rovnaky_nabeh_vybeh.Checked = True Then

            ComboBox_typ_vybehu.Enabled = False

            COMBO_BOX_VYBEH_OLD_VALUE = ComboBox_typ_vybehu.SelectedIndex


            Label_vybeh_uhol.Enabled = False
            Label_vybeh_R.Enabled = False
            Label_vybeh_dlzka_usecky.Enabled = False
            Label_vybeh_kolme_piblizenie.Enabled = False
            NumericUpDown_uhol_vybehu.Enabled = False
            NumericUpDown_vybeh_R.Enabled = False
            NumericUpDown_dlzka_vybehu.Enabled = False
            NumericUpDown_kolme_priblizenie_vybeh.Enabled = False

            ComboBox_typ_vybehu.SelectedIndex = ComboBox_typ_nabehu.SelectedIndex

        End If

        If CheckBox_rovnaky_nabeh_vybeh.Checked = False Then
            ' Clearing to -1 first makes the next assignment a real index change, so
            ' SelectedIndexChanged fires even when the saved value equals the current one.
            ComboBox_typ_vybehu.SelectedIndex = -1
            ComboBox_typ_vybehu.Enabled = True
            ' -1 means no exit type was selected when the box was checked, so it falls back to 1.
            ' Example: checking with nothing selected saves -1, and unchecking then selects 1.
            If COMBO_BOX_VYBEH_OLD_VALUE = -1 Then
                COMBO_BOX_VYBEH_OLD_VALUE = 1
            End If
            ComboBox_typ_vybehu.SelectedIndex = COMBO_BOX_VYBEH_OLD_VALUE
        End If

        ' Runs after both branches, so each toggle recomputes, subject to the Form1 flag.
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_uhol_nabehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_nabehu.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_nabeh_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh_R.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_dlzka_nabehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka_nabehu.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_kolme_priblizenie_nabeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kolme_priblizenie_nabeh.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_uhol_vybehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_vybehu.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_vybeh_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_vybeh_R.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_dlzka_vybehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka_vybehu.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_kolme_priblizenie_vybeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kolme_priblizenie_vybeh.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_predlz_zaciatok_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlz_zaciatok.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_predlz_koniec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlz_koniec.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_prejazd_cez_uzatvorenie_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd_cez_uzatvorenie.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub NumericUpDown_minimany_r_vo_vnutry_rohu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_minimany_r_vo_vnutry_rohu.ValueChanged
        Call OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
    End Sub

    Private Sub Form_OPERACIE_ZAPICH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With KeyPreview on, the form's key events fire before those of the focused control.
        Me.KeyPreview = True
    End Sub
End Class
