' Saves this dialog's settings as a milling operation in the shared process data on Form1 when OK
' is clicked. A flag on Form1 decides the path: it either appends a new operation to the
' OPERACIE_FREZA array of the process chosen in Form_POSTUP, or overwrites the operation at an
' index Form1 supplies. Both paths fill the same slot layout: fifteen numbers in PLAVAJUCE_CISLO,
' four switches in PREPINAC, the name in RETAZEC(0), profile names in TVORIACE_PROFILY and three
' integers in CELE_CISLO. Both then store the result of ULOZ_INSTRUKCIU_RIADKOVAT_ZAOBLENIE_POSTUP
' as PROFILY. The profile list shared through Form1 must be filled before OK and is emptied after
' each save; then Form1's process list is refreshed and the dialog closes.
Partial Public Class Form_OPERACIE_RIADKOVAT_ZAOBLENIE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the input first, and each failed check shows a message and leaves with Exit Sub, so
    ''' nothing is written and the dialog stays open. Only one of the two branches below runs,
    ''' because the create branch never changes the UPRAVA flag that the edit branch tests.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        ' Create branch, taken when Form1 is not in edit mode.
        If False = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA Then

            ' Length - 1 = -1 is true only for an empty array, so at least one profile must have
            ' been added. The array must not be Nothing, since reading Length would then throw.
            If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_MSG_NIEJE_PROFIL)
                Exit Sub
            End If

            ' A strategy must be chosen, because its index is later turned into the code stored in
            ' CELE_CISLO(2).
            If ComboBox_strategia.SelectedIndex = -1 Then
                MsgBox("Chyba nieje zadany index")
                Exit Sub
            End If

            Dim _VYSKY_HLBKY As Form1.VYSKY_HLBKY
            _VYSKY_HLBKY.PREJAZD = Convert.ToDouble(NumericUpDown_prejazd.Value)
            _VYSKY_HLBKY.START_Z = Convert.ToDouble(NumericUpDown_start_hlbka.Value)
            _VYSKY_HLBKY.CIELOVA_Z = Convert.ToDouble(NumericUpDown_cielova_hlbka.Value)
            _VYSKY_HLBKY.UBYTOK_NA_ZABER = Convert.ToDouble(NumericUpDown_ubytok_na_zaber.Value)

            ' Selects the process in Form1.POSTUP by the row picked in Form_POSTUP's combo box.
            ' That combo box must have a selection, since -1 would be an out-of-range index.
            Dim index_POSTUP As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

            'VYTVORI NOVU OPERACIU
            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1 + 1)

            ' Operation code 25 is the same code the edit branch writes, so both paths tag the
            ' element the same way.
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).OPERACIA = 25

            ' An upper bound of -1 gives a zero-length BODY array, so this operation starts with
            ' no points.
            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).BODY(-1)

            ' Each of the following pairs grows PLAVAJUCE_CISLO by one slot and fills the new last
            ' slot, so the values land in order at indexes 0 to 14. The edit branch writes by
            ' these same indexes, so the order must not change.
            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = Convert.ToDouble(NumericUpDown_prejazd.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = Convert.ToDouble(NumericUpDown_start_hlbka.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = Convert.ToDouble(NumericUpDown_ubytok_na_zaber.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = Convert.ToDouble(NumericUpDown_priemer_nastroja.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = Convert.ToDouble(NumericUpDown_radius_nastroja.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = Convert.ToDouble(NumericUpDown_drsnost.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) = Convert.ToDouble(NumericUpDown_posuv.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7) = Convert.ToDouble(NumericUpDown_prisuv.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8) = Convert.ToDouble(NumericUpDown_predlz_zaciatok.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9) = Convert.ToDouble(NumericUpDown_predlz_koniec.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10) = Convert.ToDouble(NumericUpDown_prejazd_cez_uzatvorenie.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11) = Convert.ToDouble(NumericUpDown_nabeh.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(13 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12) = Convert.ToDouble(NumericUpDown_pridavok_XY.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(14 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(13) = Convert.ToDouble(NumericUpDown_polomer_zaoblenia.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(15 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(14) = Convert.ToDouble(NumericUpDown_najazd_na_bezpecne_Z.Value)

            ' PREPINAC is built the same way, one slot per switch, ending with four entries at
            ' indexes 0 to 3.
            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(1 - 1)
            ' The pair of Ifs copies the checkbox state, so PREPINAC(0) ends up equal to Checked.
            If CheckBox_strma_stena_na_zaciatku.Checked = True Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(0) = True
            If CheckBox_strma_stena_na_zaciatku.Checked = False Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(0) = False

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(2 - 1)
            If CheckBox_rovinna_oblast_na_spodu.Checked = True Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(1) = True
            If CheckBox_rovinna_oblast_na_spodu.Checked = False Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(1) = False

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(3 - 1)
            ' PREPINAC(2) is True only when side A is selected, and False for any other choice in
            ' the radio group.
            If RadioButton_strana_A.Checked = True Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(2) = True
            If RadioButton_strana_A.Checked = False Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(2) = False

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(4 - 1)
            ' PREPINAC(3) mirrors CheckBox_POZITIVNY_NEGATIVNY.
            If CheckBox_POZITIVNY_NEGATIVNY.Checked = True Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(3) = True
            If CheckBox_POZITIVNY_NEGATIVNY.Checked = False Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(3) = False

            ' RETAZEC gets one entry holding the operation name as typed, which may be empty.
            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).RETAZEC(1 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text

            ' The list was checked as non-empty at the start of the branch, so the loop always has
            ' at least one profile to copy.
            If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                ' TVORIACE_PROFILY is emptied first so it ends up listing exactly the added
                ' profiles, in list order, by their NAZOV.
                REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
                For i_GG As Integer = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1
                    REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1 + 1)
                    Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(i_GG).NAZOV
                Next
            Else
                REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            End If

            ' CELE_CISLO gets slot 0 here. Convert.ToInt32 on the Decimal value rounds to the
            ' nearest integer, with halves going to the even one (2.5 gives 2).
            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(1 - 1)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = Convert.ToInt32(NumericUpDown_otacky.Value)

            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2 - 1)
            ' Stores the raw SelectedIndex. No selection is not checked, so -1 would be stored.
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(1) = ComboBox_zaciatok_nabehu.SelectedIndex

            If ComboBox_strategia.SelectedIndex = -1 Then MsgBox("Chyba nieje zadany index")
            ' Strategy indexes 0, 1 and 2 become codes 1, 2 and 3 in a third slot, the same index
            ' + 1 mapping the edit branch uses. Only these three indexes add CELE_CISLO(2).
            If ComboBox_strategia.SelectedIndex = 0 Then
                REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(3 - 1)
                Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2) = 1 : End If
            If ComboBox_strategia.SelectedIndex = 1 Then
                REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(3 - 1)
                Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2) = 2 : End If
            If ComboBox_strategia.SelectedIndex = 2 Then
                REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(3 - 1)
                Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2) = 3 : End If

            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA.Length - 1).PROFILY = ULOZ_INSTRUKCIU_RIADKOVAT_ZAOBLENIE_POSTUP()

            ' Empties the shared list so the next use of the dialog starts with no profiles. The
            ' empty-list check would then block OK until new ones are added.
            REDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(-1)
        End If

        ' Edit branch: rewrites the existing operation in place instead of appending one.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA = True Then

            ' Same preconditions as the create branch: at least one added profile and a chosen
            ' strategy.
            If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_MSG_NIEJE_PROFIL)
                Exit Sub
            End If

            If ComboBox_strategia.SelectedIndex = -1 Then
                MsgBox("CHYBA VEBRU STRATEGIA")
                Exit Sub
            End If

            Dim index_POSTUP As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' Index of the operation being edited, set on Form1. It must point at an existing
            ' element of the selected process's OPERACIE_FREZA.
            Dim index_OPERACIE_FREZA As Integer = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA_INDEX

            Dim _VYSKY_HLBKY As Form1.VYSKY_HLBKY
            _VYSKY_HLBKY.PREJAZD = Convert.ToDouble(NumericUpDown_prejazd.Value)
            _VYSKY_HLBKY.START_Z = Convert.ToDouble(NumericUpDown_start_hlbka.Value)
            _VYSKY_HLBKY.CIELOVA_Z = Convert.ToDouble(NumericUpDown_cielova_hlbka.Value)
            _VYSKY_HLBKY.Z_DO_ZABERU = 0.0R
            _VYSKY_HLBKY.UBYTOK_NA_ZABER = Convert.ToDouble(NumericUpDown_ubytok_na_zaber.Value)

            ' Operation code is rewritten as 25, the same as on creation.
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).OPERACIA = 25

            ' Any points stored on the operation are discarded.
            REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).BODY(-1)

            ' These writes do not resize. They expect PLAVAJUCE_CISLO to hold at least 15 slots,
            ' as the create branch leaves it, and use the same index order so each value lands
            ' back in its original slot.
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(1 - 1) = Convert.ToDouble(NumericUpDown_prejazd.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(2 - 1) = Convert.ToDouble(NumericUpDown_start_hlbka.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(3 - 1) = Convert.ToDouble(NumericUpDown_ubytok_na_zaber.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(4 - 1) = Convert.ToDouble(NumericUpDown_priemer_nastroja.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(5 - 1) = Convert.ToDouble(NumericUpDown_radius_nastroja.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(6 - 1) = Convert.ToDouble(NumericUpDown_drsnost.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(7 - 1) = Convert.ToDouble(NumericUpDown_posuv.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(8 - 1) = Convert.ToDouble(NumericUpDown_prisuv.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(9 - 1) = Convert.ToDouble(NumericUpDown_predlz_zaciatok.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(10 - 1) = Convert.ToDouble(NumericUpDown_predlz_koniec.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(11 - 1) = Convert.ToDouble(NumericUpDown_prejazd_cez_uzatvorenie.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(12 - 1) = Convert.ToDouble(NumericUpDown_nabeh.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(13 - 1) = Convert.ToDouble(NumericUpDown_pridavok_XY.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(14 - 1) = Convert.ToDouble(NumericUpDown_polomer_zaoblenia.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PLAVAJUCE_CISLO(15 - 1) = Convert.ToDouble(NumericUpDown_najazd_na_bezpecne_Z.Value)

            ' PREPINAC is written by index 0 to 3 without resizing, so it needs the four slots
            ' made on creation. Each pair copies one control's state.
            If CheckBox_strma_stena_na_zaciatku.Checked = True Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PREPINAC(0) = True
            If CheckBox_strma_stena_na_zaciatku.Checked = False Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PREPINAC(0) = False
            If CheckBox_rovinna_oblast_na_spodu.Checked = True Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PREPINAC(1) = True
            If CheckBox_rovinna_oblast_na_spodu.Checked = False Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PREPINAC(1) = False
            If RadioButton_strana_A.Checked = True Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PREPINAC(2) = True
            If RadioButton_strana_A.Checked = False Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PREPINAC(2) = False
            If CheckBox_POZITIVNY_NEGATIVNY.Checked = True Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PREPINAC(3) = True
            If CheckBox_POZITIVNY_NEGATIVNY.Checked = False Then Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PREPINAC(3) = False

            ' Overwrites the name in RETAZEC(0), which must already exist.
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).RETAZEC(0) = TextBox_nazov_operacie.Text

            ' The old profile list is dropped and rebuilt from the added list, so the edit
            ' replaces the profiles rather than merging with them.
            If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).TVORIACE_PROFILY(-1)

                For COUNTER As Integer = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1
                    ' Same grow-by-one step as in the create branch: each pass appends one NAZOV
                    ' at the new last index.
                    REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).TVORIACE_PROFILY(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).TVORIACE_PROFILY.Length - 1 + 1)
                    Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).TVORIACE_PROFILY(Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(COUNTER).NAZOV
                Next
            Else
                REDim Preserve Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).TVORIACE_PROFILY(-1)
            End If

            ' Integer slots 0 and 1 are rewritten in place, with the same rounding and raw index
            ' as on creation.
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).CELE_CISLO(1 - 1) = Convert.ToInt32(NumericUpDown_otacky.Value)
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).CELE_CISLO(2 - 1) = ComboBox_zaciatok_nabehu.SelectedIndex
            If ComboBox_strategia.SelectedIndex = -1 Then MsgBox("CHYBA VEBRU STRATEGIA")
            ' Index + 1 gives codes 1 to 3 for indexes 0 to 2, matching the create branch. This
            ' write needs CELE_CISLO to already have a third slot.
            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).CELE_CISLO(2) = ComboBox_strategia.SelectedIndex + 1

            Form1.POSTUP(index_POSTUP).OPERACIE_FREZA(index_OPERACIE_FREZA).PROFILY = ULOZ_INSTRUKCIU_RIADKOVAT_ZAOBLENIE_POSTUP()

            ' Empties the shared list, as the create branch does, so stale profiles do not carry
            ' into the next save.
            REDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(-1)

        End If

        ' Runs after either branch, so Form1's process list shows the new or changed operation.
        Form1.OBNOV_LISTBOX_POSTUP()

        ' This is reached only after a save, since the early exits above keep the dialog open.
        Me.Close()

    End Sub

End Class
