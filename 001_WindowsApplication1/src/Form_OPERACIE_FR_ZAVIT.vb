''' <summary>
''' Edits one operation for the procedure selected in Form_POSTUP, working on center points and
''' preview data kept in shared fields of Form1. The user adjusts the controls, and
''' OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT runs after each change. It redraws two circles around every
''' center point, packs the control values into a PARAMETRE_ZAVITU, and stores the result of
''' Form1.FREZOVANIE_ZAVITU for Form1.KRESLIC to draw. Button_OK either appends a new operation
''' record or overwrites the one at Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA_INDEX, depending
''' on Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA. In that record, PLAVAJUCE_CISLO, PREPINAC,
''' RETAZEC and CELE_CISLO have fixed slot layouts. Every way of closing the form ends in the
''' FormClosing handler, which resets the shared Form1 fields and redraws.
''' </summary>
Public Class Form_OPERACIE_FR_ZAVIT
    Private Sub Button_ZRUSIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZRUSIT.Click
        ' Closing here discards all edits, because the FormClosing handler below empties the
        ' shared point list and preview profiles without writing anything into Form1.POSTUP.
        Close()
    End Sub


    ''' <summary>
    ''' Runs on every close path: the cancel button, Escape in the KeyDown handler, and Me.Close at
    ''' the end of Button_OK. Form1's flags and arrays are therefore always back in their idle state
    ''' when the form goes away, whether or not an operation was saved.
    ''' </summary>
    Private Sub Form_OPERACIE_FR_ZAVIT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT = False
        Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_FORMULAR_ZOBRAZENY = False
        ' Shrinking to index -1 leaves an empty array of length 0 rather than Nothing. The
        ' ".Length - 1 = -1" tests in Button_OK and Button1_Click and the For loop in
        ' OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT can then read it without a null check.
        ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(-1)
        Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA = False
        ' Emptying the computed profiles removes the preview from the next Form1.KRESLIC drawing.
        ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_PROFILY_VYSTUP(-1)
        ' Sets the edit index back to 0 together with the UPRAVA flag above, so a later edit
        ' session starts from the values its opener sets.
        Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA_INDEX = 0
        ' MINI_SIPKA is cleared together with the point list, both here and after either branch of
        ' Button_OK.
        ReDim Preserve Form1.MINI_SIPKA(-1)
        ' Redraws only after all shared arrays have been reset, so the drawing reflects the
        ' emptied state.
        Form1.KRESLIC()
    End Sub

    Private Sub Form_OPERACIE_FR_ZAVIT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With KeyPreview on, the form's KeyDown handler sees Escape even while a NumericUpDown or
        ' the text box has focus, so Escape always closes the form.
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Rebuilds the whole preview from scratch. The list box and both circle arrays are refilled
    ''' from Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED, the profiles are
    ''' recomputed, and Form1 redraws. Nearly every ValueChanged and CheckedChanged handler calls
    ''' it, and so does Button1_Click after a deletion, so any control change is reflected
    ''' immediately.
    ''' </summary>
    Public Sub OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()


        ' The list is refilled in the same order as the point array, so list index i always
        ' denotes point i. Button1_Click relies on this when it deletes by SelectedIndex.
        ListBox_stredove_body.Items.Clear()

        ' Both circle arrays are emptied first, so after the loop each one holds exactly one
        ' circle per center point, at the same index as that point.
        ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VNUTORNY_PRIEMER(-1)
        ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VONKAJSI_PRIEMER(-1)


        Dim VYSTUPNE_PROFILY() As Form1.UNIVERZALNY_PROFIL_STR = Nothing
        Dim ZAVIT_PARAMETRE As Form1.PARAMETRE_ZAVITU
        Dim STREDOVE_BODY() As Form1.B
        ' For each center point a list line is added with three decimals. For example, a point at
        ' X=12.5, Y=-3 becomes "X:12.500 Y:-3.000", with separators taken from the current
        ' culture. With no points the loop body never runs, both circle arrays stay empty, and
        ' FREZOVANIE_ZAVITU below is still called with an empty array.
        For i = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED.Length - 1
            ListBox_stredove_body.Items.Add("X:" & FormatNumber(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(i).X, 3) & " Y:" & FormatNumber(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(i).Y, 3))

            ' ReDim Preserve to the current Length grows the array by exactly one slot while
            ' keeping the earlier circles. The new slot is at Length - 1 and is filled on the line
            ' after the style block.
            ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VNUTORNY_PRIEMER(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VNUTORNY_PRIEMER.Length)

            ' Both circles share colour, width and name and differ only in dash style. The small
            ' circle is solid when RadioButton_vnutorny is checked and dashed otherwise, and the
            ' large circle is the opposite, so exactly one circle per point is solid.
            Dim KRUH_VNUTOR As Form1.TYP_CIARY = Nothing

            If RadioButton_vnutorny.Checked = True Then
                KRUH_VNUTOR.FARBA = Color.Blue
                KRUH_VNUTOR.HRUBKA = 2
                KRUH_VNUTOR.NAZOV = "CIARA"
                KRUH_VNUTOR.STYL = Drawing.Drawing2D.DashStyle.Solid
            End If
            If RadioButton_vnutorny.Checked = False Then
                KRUH_VNUTOR.FARBA = Color.Blue
                KRUH_VNUTOR.HRUBKA = 2
                KRUH_VNUTOR.NAZOV = "CIARA"
                KRUH_VNUTOR.STYL = Drawing.Drawing2D.DashStyle.Dash
            End If

            ' The radius is half the control value. For example, NumericUpDown_maly_priemer = 8.5
            ' gives a circle of radius 4.25 centred on point i.
            Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VNUTORNY_PRIEMER(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VNUTORNY_PRIEMER.Length - 1) = Form1.KRUZNICA_360_STUPNOV_V_BODE(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(i), NumericUpDown_maly_priemer.Value / 2, KRUH_VNUTOR)

            ' Same one-slot growth as above, so the large-circle array stays index-aligned with
            ' the small-circle array and the points.
            ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VONKAJSI_PRIEMER(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VONKAJSI_PRIEMER.Length)

            Dim KRUH_VONKA As Form1.TYP_CIARY = Nothing

            If RadioButton_vnutorny.Checked = True Then
                KRUH_VONKA.FARBA = Color.Blue
                KRUH_VONKA.HRUBKA = 2
                KRUH_VONKA.NAZOV = "CIARA"
                KRUH_VONKA.STYL = Drawing.Drawing2D.DashStyle.Dash
            End If

            If RadioButton_vnutorny.Checked = False Then
                KRUH_VONKA.FARBA = Color.Blue
                KRUH_VONKA.HRUBKA = 2
                KRUH_VONKA.NAZOV = "CIARA"
                KRUH_VONKA.STYL = Drawing.Drawing2D.DashStyle.Solid
            End If

            ' The large circle uses half of NumericUpDown_velky_priemer. For example, 10 gives
            ' radius 5 around the same point as the small circle.
            Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VONKAJSI_PRIEMER(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VONKAJSI_PRIEMER.Length - 1) = Form1.KRUZNICA_360_STUPNOV_V_BODE(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(i), NumericUpDown_velky_priemer.Value / 2, KRUH_VONKA)

        Next

        ' These parameter assignments match those in ULOZ_INSTRUKCIU_FREZOVAT_ZAVIT_POSTUP line
        ' for line. Keep both in step, or the preview would differ from the profiles saved by
        ' Button_OK.
        ZAVIT_PARAMETRE.VELKY_PRIEMER = NumericUpDown_velky_priemer.Value
        ZAVIT_PARAMETRE.MALY_PRIEMER = NumericUpDown_maly_priemer.Value
        ZAVIT_PARAMETRE.STUPANIE = NumericUpDown_stupanie.Value
        ZAVIT_PARAMETRE.PREJAZD = NumericUpDown_prejazd.Value
        ZAVIT_PARAMETRE.START_Z = NumericUpDown_start_hlbka.Value
        ZAVIT_PARAMETRE.CIEL_Z = NumericUpDown_cielova_hlbka.Value
        ZAVIT_PARAMETRE.PRAVY = RadioButton_pravy.Checked
        ZAVIT_PARAMETRE.VNUTORNY = RadioButton_vnutorny.Checked
        ZAVIT_PARAMETRE.BEZPECNA_VZDIALENOST_NABEH = NumericUpDown_nabeh_do_zaberu.Value
        ' ZHORA_NA_DOL is the inverse of the check box: checked gives False and unchecked gives
        ' True. PREPINAC(3) in Button_OK stores the same inverted value.
        If CheckBox_zacat_zo_spodu.Checked = True Then
            ZAVIT_PARAMETRE.ZHORA_NA_DOL = False
        Else
            ZAVIT_PARAMETRE.ZHORA_NA_DOL = True
        End If
        ZAVIT_PARAMETRE.START_UHOL = NumericUpDown_start_uhol.Value
        ZAVIT_PARAMETRE.S_KOREKCIOU = CheckBox_s_korekciou.Checked
        ZAVIT_PARAMETRE.REGISTER_KOREKCIE = NumericUpDown_register_korekcie.Value
        ZAVIT_PARAMETRE.PRIEMER_NASTROJA = NumericUpDown_priemer_nastroja.Value
        ZAVIT_PARAMETRE.POCET_STUPANI_NASTROJA = NumericUpDown_pocet_stupani_nastroja.Value
        ZAVIT_PARAMETRE.POSUV_PRACOVNY = NumericUpDown_posuv.Value
        ZAVIT_PARAMETRE.POSUV_ZAREZANIA_XY = NumericUpDown_posuv_zarezania_xy.Value
        ZAVIT_PARAMETRE.POSUV_NA_DALSI_ZABER = NumericUpDown_posuv_v_Z_na_dalsi_zaber.Value
        ' Array assignment copies only the reference, so FREZOVANIE_ZAVITU receives the very array
        ' held in Form1, not a snapshot.
        STREDOVE_BODY = Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED

        ' The wait cursor is shown only for the duration of the profile computation and switched
        ' back to the arrow right after it returns.
        Me.Cursor = Cursors.WaitCursor
        VYSTUPNE_PROFILY = Form1.FREZOVANIE_ZAVITU(STREDOVE_BODY, ZAVIT_PARAMETRE)
        Me.Cursor = Cursors.Arrow

        ' Storing the result in Form1 is what makes it visible: KRESLIC draws from this field, and
        ' the FormClosing handler empties it again.
        Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_PROFILY_VYSTUP = VYSTUPNE_PROFILY

        Form1.KRESLIC()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Each input that affects the geometry recomputes the preview in the same way, through
    ''' OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_vnutorny.CheckedChanged

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_pravy.CheckedChanged

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    Private Sub NumericUpDown_velky_priemer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_velky_priemer.ValueChanged

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    Private Sub NumericUpDown_maly_priemer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_maly_priemer.ValueChanged

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_stupanie.ValueChanged

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    ''' <summary>
    ''' The correction register input is editable only while the correction box is checked. Its
    ''' value is still written to CELE_CISLO(1) by Button_OK in either state, and PREPINAC(2)
    ''' records whether it applies.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_s_korekciou.CheckedChanged

        If CheckBox_s_korekciou.Checked = True Then
            NumericUpDown_register_korekcie.Enabled = True
        Else
            NumericUpDown_register_korekcie.Enabled = False
        End If

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_zacat_zo_spodu.CheckedChanged

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    Private Sub NumericUpDown_prejazd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd.ValueChanged

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    Private Sub NumericUpDown_start_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_start_hlbka.ValueChanged

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged

        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()

    End Sub

    ''' <summary>
    ''' Both branches require at least one center point, and both clear the point list only after
    ''' the profiles have been computed from it. Afterwards the procedure list in Form1 is refreshed
    ''' and the form closes, which triggers the FormClosing reset.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        '===================================================================================================================
        '   PRIDANIE INSTRUKCIE =============================================================================================

        If Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA = False Then
            ' An empty point array has Length 0, so Length - 1 equals -1. The message is shown and
            ' the handler returns with the form still open, so nothing is appended.
            If Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_MSG_NIEJE_SURADNICA)
                Exit Sub
            End If
            ' The operation goes into whichever procedure is currently selected in Form_POSTUP's
            ' combo box.
            Dim ZAPIS_DO_POSTUPU As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

            ' Appends one empty slot to OPERACIE_FREZA. Every following write targets that new
            ' last element through OPERACIE_FREZA.Length - 1.
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length)

            ' Operation code 40 is written into the record, in both this add branch and the edit
            ' branch.
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).OPERACIA = 40
            ' BODY receives a reference to the current point array. The ReDim Preserve further
            ' down allocates a new empty array for the Form1 field, so BODY keeps these points.
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).BODY = Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED

            ' Starts the new record with an empty TVORIACE_PROFILY array; this handler writes no
            ' values into it.
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            ' PLAVAJUCE_CISLO is grown one slot at a time to 12 entries, indices 0 to 11. The
            ' layout is: 0 prejazd, 1 start_hlbka, 2 cielova_hlbka, 3 priemer_nastroja, 4 posuv, 5
            ' posuv_zarezania_xy, 6 velky_priemer, 7 maly_priemer, 8 stupanie, 9 nabeh_do_zaberu,
            ' 10 start_uhol and 11 posuv_v_Z_na_dalsi_zaber. The edit branch writes the same
            ' indices without resizing.
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = NumericUpDown_priemer_nastroja.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = NumericUpDown_posuv.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = NumericUpDown_posuv_zarezania_xy.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) = NumericUpDown_velky_priemer.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7) = NumericUpDown_maly_priemer.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8) = NumericUpDown_stupanie.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9) = NumericUpDown_nabeh_do_zaberu.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10) = NumericUpDown_start_uhol.Value
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12 - 1)

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11) = NumericUpDown_posuv_v_Z_na_dalsi_zaber.Value
            ' PREPINAC gets four flags: 0 is RadioButton_pravy, 1 is RadioButton_vnutorny, 2 is
            ' CheckBox_s_korekciou, and 3 is the inverse of CheckBox_zacat_zo_spodu.
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(1 - 1)

            If RadioButton_pravy.Checked = True Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(1 - 1) = True
            If RadioButton_pravy.Checked = False Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(1 - 1) = False

            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(2 - 1)

            If RadioButton_vnutorny.Checked = True Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(2 - 1) = True
            If RadioButton_vnutorny.Checked = False Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(2 - 1) = False

            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(3 - 1)

            If CheckBox_s_korekciou.Checked = True Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(3 - 1) = True
            If CheckBox_s_korekciou.Checked = False Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(3 - 1) = False

            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(4 - 1)

            ' Inverted on purpose, matching ZHORA_NA_DOL in the parameter struct: an unchecked box
            ' stores True.
            If CheckBox_zacat_zo_spodu.Checked = False Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(4 - 1) = True
            If CheckBox_zacat_zo_spodu.Checked = True Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(4 - 1) = False


            ' RETAZEC holds a single string, the operation name from TextBox_nazov_operacie.
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).RETAZEC(1 - 1)
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text

            ' CELE_CISLO gets three entries: 0 is otacky, 1 is register_korekcie and 2 is
            ' pocet_stupani_nastroja.
            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(1 - 1)
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = NumericUpDown_otacky.Value

            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(2 - 1)
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(1) = NumericUpDown_register_korekcie.Value

            ReDim Preserve Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(3 - 1)
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(2) = NumericUpDown_pocet_stupani_nastroja.Value

            '   TVORIACE PROFILY ULOZENIE DO POSTUPU
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA.Length - 1).PROFILY = ULOZ_INSTRUKCIU_FREZOVAT_ZAVIT_POSTUP()

            ' This must come after the PROFILY line above, because
            ' ULOZ_INSTRUKCIU_FREZOVAT_ZAVIT_POSTUP reads the points from this same Form1 field.
            ' Clearing first would compute the stored profiles from an empty array.
            ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(-1)
            ReDim Preserve Form1.MINI_SIPKA(-1)

            '   PRIDANIE INSTRUKCIE =============================================================================================
            '===================================================================================================================

        End If

        '===================================================================================================================
        '   UPRAVA INSTRUKCIE =============================================================================================

        If Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA = True Then

            ' Same empty-array guard as in the add branch; returning here leaves the existing
            ' operation unchanged.
            If Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_MSG_NIEJE_SURADNICA)
                Exit Sub
            End If

            Dim ZAPIS_DO_POSTUPU As Integer
            Dim ZAPIS_DO_OPERACIE As Integer

            ZAPIS_DO_POSTUPU = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' The record to overwrite is chosen by Form1's edit index, within the procedure
            ' currently selected in Form_POSTUP.
            ZAPIS_DO_OPERACIE = Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA_INDEX

            ' The existing record is overwritten in place with no ReDim. This requires the array
            ' sizes the add branch creates: 12 PLAVAJUCE_CISLO, 4 PREPINAC, 1 RETAZEC and 3
            ' CELE_CISLO slots, at the same indices.
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).OPERACIA = 40
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).BODY = Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(3) = NumericUpDown_priemer_nastroja.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(4) = NumericUpDown_posuv.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(5) = NumericUpDown_posuv_zarezania_xy.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(6) = NumericUpDown_velky_priemer.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(7) = NumericUpDown_maly_priemer.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(8) = NumericUpDown_stupanie.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(9) = NumericUpDown_nabeh_do_zaberu.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(10) = NumericUpDown_start_uhol.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PLAVAJUCE_CISLO(11) = NumericUpDown_posuv_v_Z_na_dalsi_zaber.Value

            If RadioButton_pravy.Checked = True Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PREPINAC(0) = True
            If RadioButton_pravy.Checked = False Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PREPINAC(0) = False

            If RadioButton_vnutorny.Checked = True Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PREPINAC(1) = True
            If RadioButton_vnutorny.Checked = False Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PREPINAC(1) = False


            If CheckBox_s_korekciou.Checked = True Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PREPINAC(2) = True
            If CheckBox_s_korekciou.Checked = False Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PREPINAC(2) = False

            ' The same inversion as in the add branch: a checked box stores False in PREPINAC(3).
            If CheckBox_zacat_zo_spodu.Checked = True Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PREPINAC(3) = False
            If CheckBox_zacat_zo_spodu.Checked = False Then Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PREPINAC(3) = True

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).RETAZEC(0) = TextBox_nazov_operacie.Text

            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).CELE_CISLO(0) = NumericUpDown_otacky.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).CELE_CISLO(1) = NumericUpDown_register_korekcie.Value
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).CELE_CISLO(2) = NumericUpDown_pocet_stupani_nastroja.Value

            '   TVORIACE PROFILY ULOZENIE DO POSTUPU
            Form1.POSTUP(ZAPIS_DO_POSTUPU).OPERACIE_FREZA(ZAPIS_DO_OPERACIE).PROFILY = ULOZ_INSTRUKCIU_FREZOVAT_ZAVIT_POSTUP()

            ' As in the add branch, the points are cleared only after the PROFILY assignment above
            ' has read them.
            ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(-1)
            ReDim Preserve Form1.MINI_SIPKA(-1)

        End If

        ' Refreshes Form1's procedure list so the new or changed operation appears before this
        ' form closes.
        Form1.OBNOV_LISTBOX_POSTUP()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the same parameter struct as OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT and returns the profiles
    ''' for Button_OK to store. It does not touch the list box, the circle arrays, the preview field
    ''' or the drawing.
    ''' </summary>
    Public Function ULOZ_INSTRUKCIU_FREZOVAT_ZAVIT_POSTUP() As Form1.UNIVERZALNY_PROFIL_STR()

        Dim VYSTUPNE_PROFILY() As Form1.UNIVERZALNY_PROFIL_STR = Nothing

        Dim ZAVIT_PARAMETRE As Form1.PARAMETRE_ZAVITU
        Dim STREDOVE_BODY() As Form1.B

        ' Starts as an empty array; the result of FREZOVANIE_ZAVITU then replaces it wholesale.
        ReDim VYSTUPNE_PROFILY(-1)

        ZAVIT_PARAMETRE.VELKY_PRIEMER = NumericUpDown_velky_priemer.Value
        ZAVIT_PARAMETRE.MALY_PRIEMER = NumericUpDown_maly_priemer.Value
        ZAVIT_PARAMETRE.STUPANIE = NumericUpDown_stupanie.Value
        ZAVIT_PARAMETRE.PREJAZD = NumericUpDown_prejazd.Value
        ZAVIT_PARAMETRE.START_Z = NumericUpDown_start_hlbka.Value
        ZAVIT_PARAMETRE.CIEL_Z = NumericUpDown_cielova_hlbka.Value
        ZAVIT_PARAMETRE.PRAVY = RadioButton_pravy.Checked
        ZAVIT_PARAMETRE.VNUTORNY = RadioButton_vnutorny.Checked
        ZAVIT_PARAMETRE.BEZPECNA_VZDIALENOST_NABEH = NumericUpDown_nabeh_do_zaberu.Value
        If CheckBox_zacat_zo_spodu.Checked = True Then
            ZAVIT_PARAMETRE.ZHORA_NA_DOL = False
        Else
            ZAVIT_PARAMETRE.ZHORA_NA_DOL = True
        End If
        ZAVIT_PARAMETRE.START_UHOL = NumericUpDown_start_uhol.Value
        ZAVIT_PARAMETRE.S_KOREKCIOU = CheckBox_s_korekciou.Checked
        ZAVIT_PARAMETRE.REGISTER_KOREKCIE = NumericUpDown_register_korekcie.Value
        ZAVIT_PARAMETRE.PRIEMER_NASTROJA = NumericUpDown_priemer_nastroja.Value
        ZAVIT_PARAMETRE.POCET_STUPANI_NASTROJA = NumericUpDown_pocet_stupani_nastroja.Value
        ZAVIT_PARAMETRE.POSUV_PRACOVNY = NumericUpDown_posuv.Value
        ZAVIT_PARAMETRE.POSUV_ZAREZANIA_XY = NumericUpDown_posuv_zarezania_xy.Value
        ZAVIT_PARAMETRE.POSUV_NA_DALSI_ZABER = NumericUpDown_posuv_v_Z_na_dalsi_zaber.Value
        ' Reads the points from Form1 at call time, so callers must invoke this before clearing
        ' FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED.
        STREDOVE_BODY = Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED

        Me.Cursor = Cursors.WaitCursor
        VYSTUPNE_PROFILY = Form1.FREZOVANIE_ZAVITU(STREDOVE_BODY, ZAVIT_PARAMETRE)
        Me.Cursor = Cursors.Arrow

        Return VYSTUPNE_PROFILY

    End Function

    ''' <summary>
    ''' The tool-related and feed inputs also trigger a full preview rebuild.
    ''' </summary>
    Private Sub NumericUpDown_pocet_stupani_nastroja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_pocet_stupani_nastroja.ValueChanged
        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()
    End Sub

    Private Sub NumericUpDown_posuv_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_posuv.ValueChanged
        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()
    End Sub

    Private Sub NumericUpDown_start_uhol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_start_uhol.ValueChanged
        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()
    End Sub

    Private Sub NumericUpDown_priemer_nastroja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged

    End Sub

    Private Sub NumericUpDown_posuv_zarezania_xy_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_posuv_zarezania_xy.ValueChanged
        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()
    End Sub

    Private Sub NumericUpDown_posuv_v_Z_na_dalsi_zaber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_posuv_v_Z_na_dalsi_zaber.ValueChanged
        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()
    End Sub

    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_posuv_z_na_dalsi_zaber.Click

    End Sub

    ''' <summary>
    ''' Each keystroke is passed to Form1's shared NumericUpDown key routine. Reassigning the ByVal
    ''' parameter e only changes the local variable, so any effect on the key comes from what that
    ''' routine does to the args object it receives.
    ''' </summary>
    Private Sub NumericUpDown_velky_priemer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_velky_priemer.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_maly_priemer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_maly_priemer.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_stupanie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_stupanie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_register_korekcie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_register_korekcie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_prejazd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_start_hlbka_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_start_uhol_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_uhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_do_zaberu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_do_zaberu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_posuv_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_posuv_zarezania_xy_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv_zarezania_xy.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_posuv_v_Z_na_dalsi_zaber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv_v_Z_na_dalsi_zaber.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' The name text box goes through Form1's separate text-box key routine, not the numeric one.
    ''' </summary>
    Private Sub TextBox_nazov_operacie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_operacie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub NumericUpDown_nabeh_do_zaberu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh_do_zaberu.ValueChanged
        ' A change to nabeh_do_zaberu also rebuilds the preview through
        ' OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT.
        OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()
    End Sub

    ''' <summary>
    ''' Deletes the center point selected in the list box. With no points it returns silently; with
    ''' points but no selection it shows a message and returns.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then Exit Sub
        If ListBox_stredove_body.SelectedIndex = -1 Then
            MsgBox(Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_MSG_NIEJE_VYBER_PRE_ZMAZANIE)
            Exit Sub
        Else
            ' Because list index i corresponds to point i, SelectedIndex can be passed directly as
            ' the array index. The array returned by VYMAZ_BOD_NA_INDEXE replaces the stored
            ' points.
            Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED = Form1.VYMAZ_BOD_NA_INDEXE(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED, (ListBox_stredove_body.SelectedIndex))

            ' The list is refilled from the shortened array, and then
            ' OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT recomputes the circles and profiles for the
            ' remaining points and redraws.
            ListBox_stredove_body.Items.Clear()
            For i = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED.Length - 1
                ListBox_stredove_body.Items.Add("X:" & FormatNumber(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(i).X, 3) & " Y:" & FormatNumber(Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(i).Y, 3))
            Next
            OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()
        End If
    End Sub

    Private Sub Form_OPERACIE_FR_ZAVIT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the same close path as the cancel button, so unsaved edits are
        ' discarded and the shared state is reset.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
