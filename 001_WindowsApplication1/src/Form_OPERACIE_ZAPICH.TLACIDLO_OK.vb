' Saves this dialog's settings into the shared Form1.POSTUP data when OK is pressed. When
' Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA is False, it appends a new OPERACIA 30 entry to
' OPERACIE_FREZA of the procedure selected in Form_POSTUP.ComboBox_POSTUP. When it is True, it
' overwrites the entry at Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA_INDEX instead. Both paths first
' require at least one item in Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED and a passing
' Form1.LEGITIMITA_UROVNI_Z check, and they write nothing if either fails. Values are stored by
' slot number: 28 numbers in PLAVAJUCE_CISLO, 8 flags in PREPINAC, the name in RETAZEC(0), item
' names in TVORIACE_PROFILY and 6 integers in CELE_CISLO, so both paths must use the same slots.
' After a successful save the shared item list is emptied, Form1.OBNOV_LISTBOX_POSTUP is called
' and the dialog closes.
Partial Public Class Form_OPERACIE_ZAPICH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both branches follow the same order: guard on the item list, validate the heights, then
    ''' write. Every Exit Sub returns before OBNOV_LISTBOX_POSTUP and Me.Close, so rejected input
    ''' leaves the dialog open with the user's values and leaves Form1.POSTUP unchanged.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        ' False selects the append path; the block further down handles True. Neither block
        ' changes FORMULAR_OPERACIA_ZAPICH_UPRAVA, so exactly one of them runs per click.
        If Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA = False Then

            ' Length - 1 = -1 holds only when the array has Length 0, so at least one item must
            ' have been added before anything is stored.
            If Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                ' The message comes from Form1.PREKLAD_OPERACIA_ZAPICH_MSG_CHYBA_PROFIL, and the
                ' sub returns before any array is resized.
                MsgBox(Form1.PREKLAD_OPERACIA_ZAPICH_MSG_CHYBA_PROFIL)
                Exit Sub
            End If

            ' VYSKY_HLBKY_DAT is declared without New, and its fields are then assigned directly,
            ' so it behaves as a value-type record local to this click.
            Dim XX_LEGITIMITA As Form1.LEGITIMITA_UROVNI_Z_STR
            Dim VYSKY_HLBKY_DAT As Form1.VYSKY_HLBKY

            ' Only these five fields go to the check; the other numeric fields below are stored
            ' without any cross-check in this method.
            VYSKY_HLBKY_DAT.PREJAZD = NumericUpDown_prejazd.Value
            VYSKY_HLBKY_DAT.START_Z = NumericUpDown_start_z.Value
            VYSKY_HLBKY_DAT.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
            VYSKY_HLBKY_DAT.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
            VYSKY_HLBKY_DAT.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value

            ' The check runs before the first ReDim, so a failing verdict leaves POSTUP exactly as
            ' it was.
            XX_LEGITIMITA = Form1.LEGITIMITA_UROVNI_Z(VYSKY_HLBKY_DAT)
            If XX_LEGITIMITA.LEGITIMITA = True Then
            Else
                ' The text shown is RETAZEC_CHYBY from a second call of LEGITIMITA_UROVNI_Z with
                ' the same VYSKY_HLBKY_DAT, not a field of XX_LEGITIMITA.
                MsgBox(Form1.LEGITIMITA_UROVNI_Z(VYSKY_HLBKY_DAT).RETAZEC_CHYBY, MsgBoxStyle.Critical)
                Exit Sub
            End If

            'vloz operaciu planovania na koniec postupu
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1 + 1)
            ' This dialog writes 30 as the OPERACIA code on both the add and the edit path.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).OPERACIA = 30

            ' Upper bound 0 - 1 = -1 gives a zero-length BODY array, so the new operation starts
            ' with no points.
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).BODY(0 - 1)

            'vymedzenie mnozstva plavajucich cisel na kazdy parameter
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0)


            ' The new entry's arrays start out unallocated. Each ReDim Preserve to bound n grows
            ' PLAVAJUCE_CISLO to n + 1 slots just before slot n is written, ending at 28 slots
            ' (0..27). The edit path writes the same slot numbers without resizing, so any change
            ' to a slot here must be made there as well.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1)


            ' Slots 0, 1 and 2 carry the same values as PREJAZD, START_Z and CIELOVA_Z in the
            ' validated record.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = NumericUpDown_start_z.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3)


            ' Slot 3 holds UBYTOK_NA_ZABER and slot 5 holds Z_DO_ZABERU. The five validated
            ' heights therefore occupy slots 0, 1, 2, 3 and 5, with slot 4 in between taking a
            ' field that was not validated.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = NumericUpDown_priemer_nastroja.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = NumericUpDown_nabeh_Z_do_zaberu.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6)


            ' Slots 6 and 7 take two separate rate fields from their own controls, and each is
            ' copied without any check against the other.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8) = NumericUpDown_predlz_zaciatok.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9) = NumericUpDown_predlz_koniec.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10) = NumericUpDown_prejazd_cez_uzatvorenie.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11)


            ' Slots 11 to 14 and slots 15 to 18 form two parallel groups of four fields: uhol, R,
            ' dlzka and kolme_priblizenie. The first group is for nabeh and the second for vybeh,
            ' in the same order.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11) = NumericUpDown_uhol_nabehu.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12) = NumericUpDown_nabeh_R.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(13)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(13) = NumericUpDown_dlzka_nabehu.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(14)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(14) = NumericUpDown_kolme_priblizenie_nabeh.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(15)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(15) = NumericUpDown_uhol_vybehu.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(16)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(16) = NumericUpDown_vybeh_R.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(17)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(17) = NumericUpDown_dlzka_vybehu.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(18)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(18) = NumericUpDown_kolme_priblizenie_vybeh.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(19)


            ' Slot 19 is the numeric partner of the PREPINAC(5) radio button set further down; the
            ' two are stored independently.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(19) = NumericUpDown_kratky_prejazd.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(20)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(20) = NumericUpDown_minimany_r_vo_vnutry_rohu.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(21)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(21) = NumericUpDown_pridavok_XY.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(22)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(22) = NumericUpDown_vzdialenost_od_odmeriavaciej.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(23)


            ' Slots 23 to 27 are appended after the shared parameters, so adding a new field at
            ' the end keeps all existing indexes stable.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(23) = NumericUpDown_sirka_drazky.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(24)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(24) = NumericUpDown_pridavok_horny.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(25)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(25) = NumericUpDown_pridavok_dolny.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(26)


            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(26) = NumericUpDown_dlzka_ostria.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(27)


            ' After this write PLAVAJUCE_CISLO has Length 28. The edit path depends on that length
            ' when it assigns slots 0..27 directly.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(27) = NumericUpDown_odmeriavacia_z.Value

            'predtym kontrola ci je vstup pouzivany na specialnu definiciu TVR ak je na inom ako 0-vom riadku vymedzi preto
            'nehrozi ziadna kolizia
            'vymedzenie preto ze to su bitove operacie takze sa pouziva rovnaky priestor ZBYTOCNE
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(0)
            ' The paired If lines write the flag in both states, so PREPINAC(0) always receives a
            ' value rather than relying on the default from the ReDim.
            If CheckBox_susledne.Checked = True Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(0) = True 'primarny potrebny na vypocty
            If CheckBox_susledne.Checked = False Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(0) = False 'primarny potrebny na vypocty

            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(1)
            ' PREPINAC(1) follows the same pattern and mirrors CheckBox_s_korekciou exactly.
            If CheckBox_s_korekciou.Checked = True Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(1) = True
            If CheckBox_s_korekciou.Checked = False Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(1) = False

            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(2)
            ' PREPINAC(2) is not tied to any control and is stored as False on every save, on both
            ' paths.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(2) = False


            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(3)
            ' Sides A and B are stored as two separate flags, slots 3 and 4, each taken from its
            ' own radio button's Checked state rather than one combined value.
            If RadioButton_strana_A.Checked = True Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(3) = True
            If RadioButton_strana_A.Checked = False Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(3) = False

            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(4)
            If RadioButton_strana_B.Checked = True Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(4) = True
            If RadioButton_strana_B.Checked = False Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(4) = False

            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(5)
            ' PREPINAC(5) is True only when this radio button is checked; any other button in its
            ' group leaves it False.
            If RadioButton_kratky_prejazd_pracovnym_posuvom.Checked = True Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(5) = True
            If RadioButton_kratky_prejazd_pracovnym_posuvom.Checked = False Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(5) = False

            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(6)
            If CheckBox_rovnaky_nabeh_vybeh.Checked = True Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(6) = True
            If CheckBox_rovnaky_nabeh_vybeh.Checked = False Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(6) = False

            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(7)
            ' Only SelectedIndex 0 and 1 are mapped. With any other index, such as -1 when nothing
            ' is selected, neither line runs, and PREPINAC(7) keeps the False default that the
            ' ReDim just above created.
            If ComboBox_strategia.SelectedIndex = 0 Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(7) = True
            If ComboBox_strategia.SelectedIndex = 1 Then Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PREPINAC(7) = False


            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).RETAZEC(0)
            ' RETAZEC is sized to one slot and holds only the operation name typed by the user.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text

            If Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                ' TVORIACE_PROFILY is reset to an empty array and then grown by one per list item,
                ' so it ends with the same count and order as the shared list. For example, with
                ' two items the bound goes -1, 0, 1 and the names land at indexes 0 and 1.
                ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(0 - 1)

                For II = 0 To Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1

                    ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1 + 1)

                    ' Only the NAZOV of each item is copied into the operation, indexed by the
                    ' array's current last slot after the growth on the line above.
                    Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(II).NAZOV
                Next
            Else
                ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(0 - 1)
            End If

            'VYTVOR CELE ČÍSLO
            'otacky, register korekcie, zaciatok nabehu, typ nabehu, typ vybehu, typ definicie
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(0)
            ' CELE_CISLO is grown to 6 slots. Slots 0 and 1 take NumericUpDown values, while slots
            ' 2 to 5 take ComboBox SelectedIndex values, which are -1 when no entry is selected.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = NumericUpDown_otacky.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(1)
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(1) = NumericUpDown_register_korekcie.Value
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(2)
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(2) = ComboBox_zaciatok_nabehu.SelectedIndex
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(3)
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(3) = ComboBox_typ_nabehu.SelectedIndex
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(4)
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(4) = ComboBox_typ_vybehu.SelectedIndex
            ReDim Preserve Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(5)
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).CELE_CISLO(5) = ComboBox_typ_definicie.SelectedIndex
            ' PROFILY takes whatever ULOZ_INSTRUKCIU_ZAPICH_POSTUP returns. The call happens while
            ' FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED still holds the chosen items, before
            ' the next line empties that list.
            Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1).PROFILY = ULOZ_INSTRUKCIU_ZAPICH_POSTUP()
            ' Bound -1 leaves the shared list with Length 0. The next save therefore fails the
            ' guard at the top until items are added again.
            ReDim Preserve Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(0 - 1)

        End If

        ' Edit path: it overwrites the existing operation in place instead of appending, so the
        ' number of operations in the procedure does not change.
        If Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA = True Then

            Dim XX_LEGITIMITA As Form1.LEGITIMITA_UROVNI_Z_STR
            Dim VYSKY_HLBKY_DAT As Form1.VYSKY_HLBKY

            ' This is the same guard as on the add path. It runs before the height check, so an
            ' empty item list is reported first.
            If Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_ZAPICH_MSG_CHYBA_PROFIL)
                Exit Sub
            End If

            ' Both indexes are read once into locals. INDEX is the procedure selected in
            ' Form_POSTUP, and ZZ_INDEX is the operation being edited; every write below goes to
            ' POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX). Both must be valid indexes, or the first
            ' write fails.
            Dim INDEX As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            Dim ZZ_INDEX As Integer = Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA_INDEX

            ' The same five fields are packed and checked as on the add path, so the rule is the
            ' same for new and edited operations.
            VYSKY_HLBKY_DAT.PREJAZD = NumericUpDown_prejazd.Value
            VYSKY_HLBKY_DAT.START_Z = NumericUpDown_start_z.Value
            VYSKY_HLBKY_DAT.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
            VYSKY_HLBKY_DAT.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
            VYSKY_HLBKY_DAT.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value

            ' Validation again comes before any write, so a rejected edit leaves the stored
            ' operation unchanged.
            XX_LEGITIMITA = Form1.LEGITIMITA_UROVNI_Z(VYSKY_HLBKY_DAT)
            If XX_LEGITIMITA.LEGITIMITA = True Then
            Else
                MsgBox(Form1.LEGITIMITA_UROVNI_Z(VYSKY_HLBKY_DAT).RETAZEC_CHYBY, MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The type code is rewritten to 30 whatever value the entry held before.
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).OPERACIA = 30

            ' Shrinking BODY to zero length discards any points the edited operation had stored.
            ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).BODY(0 - 1)

            'prejazd
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value

            ' Unlike the add path, these writes are not preceded by ReDim. The entry must already
            ' have at least 28 PLAVAJUCE_CISLO slots, 8 PREPINAC, 1 RETAZEC and 6 CELE_CISLO,
            ' which the add path creates; otherwise these assignments go out of range.
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(1) = NumericUpDown_start_z.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value

            ' The slot numbers here mirror the add path one for one, so moving a field in one
            ' branch requires the same move in the other.
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(4) = NumericUpDown_priemer_nastroja.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(5) = NumericUpDown_nabeh_Z_do_zaberu.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(8) = NumericUpDown_predlz_zaciatok.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(9) = NumericUpDown_predlz_koniec.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(10) = NumericUpDown_prejazd_cez_uzatvorenie.Value

            ' Slots 11 to 18 repeat the nabeh and vybeh groups in the same order as on the add
            ' path.
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(11) = NumericUpDown_uhol_nabehu.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(12) = NumericUpDown_nabeh_R.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(13) = NumericUpDown_dlzka_nabehu.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(14) = NumericUpDown_kolme_priblizenie_nabeh.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(15) = NumericUpDown_uhol_vybehu.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(16) = NumericUpDown_vybeh_R.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(17) = NumericUpDown_dlzka_vybehu.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(18) = NumericUpDown_kolme_priblizenie_vybeh.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(19) = NumericUpDown_kratky_prejazd.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(20) = NumericUpDown_minimany_r_vo_vnutry_rohu.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(21) = NumericUpDown_pridavok_XY.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(22) = NumericUpDown_vzdialenost_od_odmeriavaciej.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(23) = NumericUpDown_sirka_drazky.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(24) = NumericUpDown_pridavok_horny.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(25) = NumericUpDown_pridavok_dolny.Value

            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(26) = NumericUpDown_dlzka_ostria.Value

            ' Slot 27 is the highest index written. An entry with fewer slots fails at the first
            ' index it lacks, after earlier slots have already been overwritten.
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PLAVAJUCE_CISLO(27) = NumericUpDown_odmeriavacia_z.Value

            ' Each flag is written in both states from the current controls, so the edited entry
            ' does not keep old switch values for slots 0, 1 and 3 to 6.
            If CheckBox_susledne.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(0) = True 'primarny potrebny na vypocty
            If CheckBox_susledne.Checked = False Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(0) = False 'primarny potrebny na vypocty

            If CheckBox_s_korekciou.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(1) = True
            If CheckBox_s_korekciou.Checked = False Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(1) = False

            ' As on the add path, slot 2 is forced to False whatever it held before.
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(2) = False


            If RadioButton_strana_A.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(3) = True
            If RadioButton_strana_A.Checked = False Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(3) = False

            If RadioButton_strana_B.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(4) = True
            If RadioButton_strana_B.Checked = False Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(4) = False

            If RadioButton_kratky_prejazd_pracovnym_posuvom.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(5) = True
            If RadioButton_kratky_prejazd_pracovnym_posuvom.Checked = False Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(5) = False

            If CheckBox_rovnaky_nabeh_vybeh.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(6) = True
            If CheckBox_rovnaky_nabeh_vybeh.Checked = False Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(6) = False

            ' If SelectedIndex is neither 0 nor 1, neither line runs. Here that means PREPINAC(7)
            ' keeps the value the operation had before editing, not the False that a fresh add
            ' would give.
            If ComboBox_strategia.SelectedIndex = 0 Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(7) = True
            If ComboBox_strategia.SelectedIndex = 1 Then Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PREPINAC(7) = False


            ' Only RETAZEC(0) is overwritten; any further RETAZEC slots the entry might have keep
            ' their values.
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).RETAZEC(0) = TextBox_nazov_operacie.Text

            If Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                ' TVORIACE_PROFILY is rebuilt from scratch, so profile names saved earlier are
                ' replaced by the current list, not merged with it.
                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).TVORIACE_PROFILY(0 - 1)
                For II = 0 To Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1

                    ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).TVORIACE_PROFILY(Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).TVORIACE_PROFILY.Length - 1 + 1)
                    ' Names are appended one by one in list order, exactly as on the add path.
                    Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).TVORIACE_PROFILY(Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(II).NAZOV
                Next
            Else
                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).TVORIACE_PROFILY(0 - 1)
            End If

            'VYTVOR CELE ČÍSLO
            'otacky, register korekcie, zaciatok nabehu, typ nabehu, typ vybehu, typ definicie
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).CELE_CISLO(0) = NumericUpDown_otacky.Value
            ' The remaining CELE_CISLO slots are overwritten in place and need the 6-slot size the
            ' add path creates. Slots 2 to 5 become -1 when a combo box has no selection.
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).CELE_CISLO(1) = NumericUpDown_register_korekcie.Value
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).CELE_CISLO(2) = ComboBox_zaciatok_nabehu.SelectedIndex
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).CELE_CISLO(3) = ComboBox_typ_nabehu.SelectedIndex
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).CELE_CISLO(4) = ComboBox_typ_vybehu.SelectedIndex
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).CELE_CISLO(5) = ComboBox_typ_definicie.SelectedIndex

            'ULOZ PROFIL NA VYREZANIE PLOCHY
            Form1.POSTUP(INDEX).OPERACIE_FREZA(ZZ_INDEX).PROFILY = ULOZ_INSTRUKCIU_ZAPICH_POSTUP()
            ' The shared list is emptied after ULOZ_INSTRUKCIU_ZAPICH_POSTUP has run, matching the
            ' add path, so both paths leave the same empty state.
            ReDim Preserve Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(0 - 1)

        End If

        ' Reached only when one of the two branches finished without Exit Sub.
        ' OBNOV_LISTBOX_POSTUP is called while the dialog is still open, before Me.Close.
        Form1.OBNOV_LISTBOX_POSTUP()
        ' Closing happens only after a successful save; every validation failure returns earlier
        ' and keeps the dialog on screen.
        Me.Close()
    End Sub


End Class
