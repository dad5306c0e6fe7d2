' Turns the values on this dialog into one operation record inside the process data shared through
' Form1, either appending a new record or overwriting the one chosen for editing. The OK handler
' first requires at least one entry in Form1's added-profile list and a set of Z levels that
' Form1.LEGITIMITA_UROVNI_Z accepts; either failure shows a message and returns with the data and
' the dialog untouched. The target process is the row selected in Form_POSTUP's combo box, so that
' selection and Form1's edit flag and edit index must be set before OK is pressed. After saving,
' the shared profile list is emptied, Form1.OBNOV_LISTBOX_POSTUP is called and the dialog closes.
Partial Public Class Form_OPERACIE_DRAZKA_WAVE
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both branches below write the same record layout: OPERACIA, an empty BODY array, 19
    ''' PLAVAJUCE_CISLO values, 1 CELE_CISLO value, 5 PREPINAC switches, 1 RETAZEC string, the
    ''' TVORIACE_PROFILY names and PROFILY. Any control added here has to be written in both
    ''' branches at the same slot, or edited records and new ones will disagree.
    ''' </summary>
    Private Sub Button_OK_Click(sender As System.Object, e As System.EventArgs) Handles Button_OK.Click

        ' The add and edit paths are two separate If blocks keyed on the same flag, tested first
        ' as False and then as True. So for a given flag value only one of them does its work, and
        ' both fall through to the shared refresh and close at the end.
        If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA = False Then
            ' Length - 1 = -1 means the added-profile list is empty. An operation needs at least
            ' one profile, so OK is refused while the dialog stays open. The test reads Length, so
            ' the list must already exist as an array, even an empty one.
            If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_CHYBA_PROFIL)
                Exit Sub
            End If

            ' VYSKY gathers only the five Z-related inputs that the level check needs. The other
            ' inputs on the form are not validated here.
            Dim VYSKY As Form1.VYSKY_HLBKY
            VYSKY.PREJAZD = NumericUpDown_prejazd.Value
            VYSKY.START_Z = NumericUpDown_start_hlbka.Value
            VYSKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
            VYSKY.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
            VYSKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
            ' Validation runs before anything in Form1.POSTUP is touched. When it fails, no partly
            ' built operation is left behind.
            Dim LEGIT As Form1.LEGITIMITA_UROVNI_Z_STR = Form1.LEGITIMITA_UROVNI_Z(VYSKY)
            ' The empty Then branch is the accepted case, and execution simply continues to the
            ' save below.
            If LEGIT.LEGITIMITA = True Then

            Else
                LEGIT = Form1.LEGITIMITA_UROVNI_Z(VYSKY)
                ' RETAZEC_CHYBY carries the text explaining why the Z levels were rejected. It is
                ' shown as a critical message, and the early exit keeps the dialog open so the
                ' values can be corrected.
                MsgBox(LEGIT.RETAZEC_CHYBY, vbCritical)
                Exit Sub
            End If

            ' SelectedIndex addresses Form1.POSTUP directly. A process therefore has to be
            ' selected in Form_POSTUP, because with no selection the index is -1 and the array
            ' access that follows cannot succeed.
            Dim I As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

            ' This grows the operation list by one slot. For example, with 3 existing operations
            ' the upper bound becomes 3, so the array holds 4 entries and the new record sits at
            ' index 3. From here on, OPERACIE_FREZA.Length - 1 always points at that new record.
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1 + 1)
            '        -4----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).OPERACIA = 23

            '        -0----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).BODY(-1 + 0)


            '        -1----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 1)
            ' Each numeric value is appended by first extending PLAVAJUCE_CISLO to the next upper
            ' bound and then filling the new last slot. After the 19th step the array has indexes
            ' 0 to 18. Index 0 holds the value from NumericUpDown_prejazd.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value

            '        -2----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 2)
            ' Index 1 holds the start depth. Slots 0 to 4 carry the same five inputs that were
            ' validated above, but not in the field order of VYSKY.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value

            '        -3----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 3)
            ' Index 2 holds the target depth. The edit branch writes this same slot in place.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value

            '        -4----------------------------------------------------------------------------------------------------------------------------------

            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 4)
            ' Index 3 holds NumericUpDown_ubytok_na_zaber and index 4 holds
            ' NumericUpDown_nabeh_Z_do_zaberu. This order is reversed compared with VYSKY, so
            ' anything reading the array must use these indexes, not the VYSKY order.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value

            '        -5----------------------------------------------------------------------------------------------------------------------------------

            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 5)
            ' Index 4 completes the Z-level group. The slots from here on are not covered by the
            ' level check.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = NumericUpDown_nabeh_Z_do_zaberu.Value


            '        -6----------------------------------------------------------------------------------------------------------------------------------

            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 6)
            ' Index 5 holds the tool diameter control's value.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = NumericUpDown_priemer_nastroja.Value


            '        -7----------------------------------------------------------------------------------------------------------------------------------

            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 7)
            ' Index 6 holds NumericUpDown_posuv.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value

            '        -8----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 8)
            ' Index 7 holds NumericUpDown_prisuv.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value
            '        -9----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 9)
            ' Indexes 8 and 9 hold the two extension values, start first and then end.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8) = NumericUpDown_predlzit_start.Value
            '        -10----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 10)
            ' Index 9 holds the end extension.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9) = NumericUpDown_predlzit_koniec.Value
            '        -11----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 11)
            ' Index 10 holds NumericUpDown_sirka_drazky.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10) = NumericUpDown_sirka_drazky.Value
            '        -12----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 12)
            ' Index 11 holds NumericUpDown_zaber_ap. The spiral counterpart of this value is
            ' stored separately at index 15.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11) = NumericUpDown_zaber_ap.Value
            '        -13----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 13)
            ' Index 12 holds NumericUpDown_vybeh_zo_zaberu.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12) = NumericUpDown_vybeh_zo_zaberu.Value
            '        -14----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 14)
            ' Index 13 holds the feed used when moving across to the next pass.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(13) = NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Value
            '        -15----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 15)
            ' Indexes 14 and 15 hold the spiral depth and the spiral ap value.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(14) = NumericUpDown_hlbka_zaberu_spiraly.Value
            '        -16----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 16)
            ' Index 15 holds NumericUpDown_zaber_ap_spirala.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(15) = NumericUpDown_zaber_ap_spirala.Value
            '        -17----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 17)
            ' Index 16 holds the percentage of tool radius entered for zarezanie. It is stored as
            ' typed, with no conversion.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(16) = NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Value
            '        -18----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 18)
            ' Index 17 holds NumericUpDown_pridavok_xy.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(17) = NumericUpDown_pridavok_xy.Value

            '        -19----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1 + 19)
            ' Index 18 is the last floating slot, so a saved record carries exactly 19 values. The
            ' edit branch assumes this size and never resizes the array.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(18) = NumericUpDown_nabeh_do_zaberu.Value

            '        -0----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).CELE_CISLO(-1 + 1)
            ' CELE_CISLO holds a single entry at index 0, the value from NumericUpDown_otacky.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = NumericUpDown_otacky.Value

            '        -1----------------------------------------------------------------------------------------------------------------------------------

            Dim A_B As Boolean = False


            ' If neither radio button is checked, A_B keeps its initial False, so a new record
            ' defaults to the same value as side B.
            If RadioButton_strana_A.Checked = True Then A_B = True
            ' This test comes after the one for A. If both buttons were somehow checked, the B
            ' assignment would win.
            If RadioButton_strana_B.Checked = True Then A_B = False
            ' PREPINAC is grown slot by slot, like PLAVAJUCE_CISLO. Index 0 holds the side choice:
            ' True for A, False for B.
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(-1 + 1)
            ' Storing the side in PREPINAC(0) matches the edit branch, which rewrites the same
            ' slot.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(0) = A_B

            'CHECKBOX byť začiatok


            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(-1 + 2)
            ' Index 1 holds the CheckBox_zarezanie state.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(1) = CheckBox_zarezanie.Checked


            ' Index 2 holds the CheckBox_susledne state.
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(-1 + 3)
            ' The checkbox states are copied directly, so unchecked is stored as False and not
            ' left at the array default.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(2) = CheckBox_susledne.Checked

            ' Index 3 holds CheckBox_medzizaber_v_rohoch.
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(-1 + 4)
            ' The checkbox state is copied as-is into slot 3.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(3) = CheckBox_medzizaber_v_rohoch.Checked

            ' Index 4 is the last switch, so a saved record has exactly 5 PREPINAC entries.
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(-1 + 5)
            ' The edit branch relies on this fifth slot already existing.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(4) = CheckBox_ucelene_zony.Checked


            'CHECKBOX byť stop




            '        -0----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).RETAZEC(-1 + 1)
            ' RETAZEC holds one entry, the operation name exactly as typed. No check is made for
            ' an empty name.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text


            If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                ' The name list is cleared before being refilled. For a freshly added record it
                ' starts empty regardless.
                ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
                ' The names are copied in list order. For example, with two profiles added,
                ' TVORIACE_PROFILY ends with two entries at indexes 0 and 1, holding their NAZOV
                ' values.
                For N As Integer = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1
                    ' The array grows by one per name, and the new name goes into the new last
                    ' slot.
                    ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1 + 1)
                    Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(N).NAZOV
                Next
            Else
                ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            End If

            ' PROFILY receives whatever the form's ULOZ_INSTRUKCIU_DRAZKA_WAVE_POSTUP returns. It
            ' is assigned after the names have been copied and before the shared list is cleared.
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PROFILY = ULOZ_INSTRUKCIU_DRAZKA_WAVE_POSTUP()

            ' The shared profile list is emptied only after the loop above has copied the names.
            ' Clearing it any earlier would leave TVORIACE_PROFILY empty. Clearing it here means
            ' the next time the dialog opens, it starts with no profiles.
            ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(-1)
            ' MINI_SIPKA is reset here on the add path only. The edit path below leaves it as it
            ' is.
            ReDim Preserve Form1.MINI_SIPKA(-1)

        End If

        '--------------------------------------------------------------------------------------------------------------------------------ÚPRAVA OPERÁCIE 

        If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA Then

            ' The edit path repeats the profile requirement. An existing operation cannot be saved
            ' with its profile list emptied.
            If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                ' This is the same message the add path uses. The early exit keeps the record and
                ' the dialog unchanged.
                MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_CHYBA_PROFIL)
                ' Returning here skips both the refresh and the close at the end of the handler.
                Exit Sub
            End If

            ' The process is chosen the same way as when adding. The selection must still point at
            ' the process that owns the operation being edited.
            Dim I As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex


            ' J is the index of the record being edited within that process. It must be a valid
            ' index in OPERACIE_FREZA. The assignments that follow write in place, without ReDim,
            ' so the record must already have the slot sizes an add creates: 19 floating values, 1
            ' integer, 5 switches and 1 string.
            Dim J As Integer = Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA_INDEX

            '--------------------------------AK UPRAVUJEM OPERACIU A


            Dim VYSKY As Form1.VYSKY_HLBKY
            ' The same five Z inputs are validated as on the add path, and this happens before any
            ' field of record J is overwritten.
            VYSKY.PREJAZD = NumericUpDown_prejazd.Value
            VYSKY.START_Z = NumericUpDown_start_hlbka.Value
            VYSKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
            VYSKY.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
            VYSKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
            ' If the check fails, record J keeps all of its previous values, because nothing has
            ' been written to it yet.
            Dim LEGIT As Form1.LEGITIMITA_UROVNI_Z_STR = Form1.LEGITIMITA_UROVNI_Z(VYSKY)
            ' The empty Then branch means the levels were accepted, and the overwrite proceeds.
            If LEGIT.LEGITIMITA = True Then

            Else
                ' The failing result is produced again only to obtain its message text.
                LEGIT = Form1.LEGITIMITA_UROVNI_Z(VYSKY)
                ' The critical message explains the rejection, and the dialog stays open for
                ' correction.
                MsgBox(LEGIT.RETAZEC_CHYBY, vbCritical)
                ' This exit leaves record J unchanged and the dialog open.
                Exit Sub
            End If

            '        -4----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 23
            '        -0----------------------------------------------------------------------------------------------------------------------------------
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(J).BODY(-1 + 0)
            '        -1----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
            '        -2----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
            '        -3----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
            '        -4----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value
            '        -5----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(4) = NumericUpDown_nabeh_Z_do_zaberu.Value

            '        -6----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(5) = NumericUpDown_priemer_nastroja.Value
            '        -7----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value
            '        -8----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value
            '        -9----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(8) = NumericUpDown_predlzit_start.Value
            '        -10----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(9) = NumericUpDown_predlzit_koniec.Value
            '        -11----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(10) = NumericUpDown_sirka_drazky.Value
            '        -12----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(11) = NumericUpDown_zaber_ap.Value
            '        -13----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(12) = NumericUpDown_vybeh_zo_zaberu.Value
            '        -14----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(13) = NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Value
            '        -15----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(14) = NumericUpDown_hlbka_zaberu_spiraly.Value
            '        -16----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(15) = NumericUpDown_zaber_ap_spirala.Value
            '        -17----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(16) = NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Value
            '        -18----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(17) = NumericUpDown_pridavok_xy.Value
            '        -19----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).PLAVAJUCE_CISLO(18) = NumericUpDown_nabeh_do_zaberu.Value
            '        -0----------------------------------------------------------------------------------------------------------------------------------

            Form1.POSTUP(I).OPERACIE_FREZA(J).CELE_CISLO(0) = NumericUpDown_otacky.Value
            '        -1----------------------------------------------------------------------------------------------------------------------------------

            If RadioButton_strana_A.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(0) = True
            ' Unlike the add path, PREPINAC(0) is only written when one of the radio buttons is
            ' checked. With neither checked, the side value already stored in record J is kept.
            If RadioButton_strana_B.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(0) = False

            ' Each pair of lines copies the checkbox state into its switch slot. Together they
            ' give the same result as a direct assignment of Checked.
            If CheckBox_zarezanie.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(1) = True
            ' The False case is written explicitly, so clearing the box also clears the stored
            ' switch.
            If CheckBox_zarezanie.Checked = False Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(1) = False

            ' Slot 2 follows the CheckBox_susledne state.
            If CheckBox_susledne.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(2) = True
            ' Unchecking the box resets slot 2 to False.
            If CheckBox_susledne.Checked = False Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(2) = False

            ' Slot 3 follows CheckBox_medzizaber_v_rohoch.
            If CheckBox_medzizaber_v_rohoch.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(3) = True
            ' Unchecking the box resets slot 3 to False.
            If CheckBox_medzizaber_v_rohoch.Checked = False Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(3) = False

            ' Slot 4 follows CheckBox_ucelene_zony.
            If CheckBox_ucelene_zony.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(4) = True
            ' This writes the last switch slot, which must already exist on record J.
            If CheckBox_ucelene_zony.Checked = False Then Form1.POSTUP(I).OPERACIE_FREZA(J).PREPINAC(4) = False


            'CHECKBOX byť stop




            '        -0----------------------------------------------------------------------------------------------------------------------------------
            Form1.POSTUP(I).OPERACIE_FREZA(J).RETAZEC(0) = TextBox_nazov_operacie.Text


            ' The record's profile names are rebuilt from scratch, not merged. Names removed in
            ' the dialog therefore disappear from the record.
            If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                ' Shrinking the array to upper bound -1 drops every old name before the current
                ' list is appended.
                ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(J).TVORIACE_PROFILY(-1)

                ' The loop copies the names in list order, the same way as on the add path.
                For N As Integer = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1
                    ' The array grows by one slot for each name appended.
                    ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(J).TVORIACE_PROFILY(Form1.POSTUP(I).OPERACIE_FREZA(J).TVORIACE_PROFILY.Length - 1 + 1)
                    ' Each profile's NAZOV is stored in the new last slot, keeping the list order.
                    Form1.POSTUP(I).OPERACIE_FREZA(J).TVORIACE_PROFILY(Form1.POSTUP(I).OPERACIE_FREZA(J).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(N).NAZOV
                Next
            Else
                ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(J).TVORIACE_PROFILY(-1)

            End If


            ' PROFILY is recomputed from the dialog's current state, replacing whatever record J
            ' held before.
            Form1.POSTUP(I).OPERACIE_FREZA(J).PROFILY = ULOZ_INSTRUKCIU_DRAZKA_WAVE_POSTUP()


            ' Only the profile list is emptied on the edit path. MINI_SIPKA is not reset here,
            ' unlike on the add path.
            ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(-1)

        End If

        ' This is reached only after a successful add or edit. Every validation failure returns
        ' before this point.
        Form1.OBNOV_LISTBOX_POSTUP()

        ' The dialog closes only on success. Refused input always leaves it open.
        Me.Close()


    End Sub

End Class
