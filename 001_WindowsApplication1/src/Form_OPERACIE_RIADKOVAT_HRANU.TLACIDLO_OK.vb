' Handles the OK button of a dialog that stores an operation with code 24 into the shared process
' data held on Form1. Depending on Form1's edit flag, it either appends a new entry to the
' operation array of the process selected in Form_POSTUP's combo box, or overwrites the entry at
' Form1's stored edit index. Control values go into the entry's parallel slot arrays: sixteen
' floating values, three switches, a name, the names of the profiles gathered in Form1's shared
' list, and three integers. A computed PROFILY value is then attached, the shared profile list is
' emptied, Form1 refreshes its process list box and the dialog closes.
Partial Public Class Form_OPERACIE_RIADKOVAT_HRANU
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validation runs first in each branch. A failed check shows a message and exits before
    ''' anything is written, so the dialog stays open with its inputs kept and Form1's list box is
    ''' not refreshed.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click


        ' Add mode. Form1's edit flag is not changed inside this handler, so only one of the two
        ' branches runs per click.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA = False Then
            ' Length - 1 = -1 means the shared list of added profiles is empty, and an operation
            ' without at least one profile is refused.
            If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_MSG_NIEJE_PROFIL)
                Exit Sub
            End If
            ' -1 means no strategy is chosen. The strategy later fills integer slot 2, so it is
            ' required before any data is touched.
            If ComboBox_strategia.SelectedIndex = -1 Then
                MsgBox("Chyba nieje zadany index")
                Exit Sub
            End If


            Dim VYSKY As Form1.VYSKY_HLBKY


            VYSKY.PREJAZD = NumericUpDown_prejazd.Value
            VYSKY.START_Z = NumericUpDown_start_hlbka.Value
            VYSKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
            VYSKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
            ' The target process is whatever is selected in the separate Form_POSTUP dialog when
            ' OK is pressed. If that selection changed while this dialog was open, the operation
            ' would be stored in a different process.
            Dim AKTUALNI_POSTUP As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

            ' Grows the operation array by one. With 3 entries (upper bound 2) the new upper bound
            ' is 3, and from here on Length - 1 = 3 addresses the new entry in every following
            ' statement. Reading .Length requires the array to be allocated, even if it is empty.
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1 + 1)

            ' The edit branch writes the same operation code 24 into the entry it overwrites.
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).OPERACIA = 24

            ' ReDim to -1 leaves an empty point array, so the new entry carries no points.
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).BODY(-1)


            ' Float slots are grown one index at a time. Each ReDim Preserve raises the upper
            ' bound to n while keeping earlier values, and slot n is assigned right after, so
            ' slots 0 to 15 result. The edit branch writes into this same fixed layout without
            ' resizing.
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0)


            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = NumericUpDown_ubytok_na_zaber.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = NumericUpDown_priemer_nastroja.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = NumericUpDown_radius_nastroja.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = NumericUpDown_drsnost.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8) = NumericUpDown_predlz_zaciatok.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9) = NumericUpDown_predlz_koniec.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10) = NumericUpDown_prejazd_cez_uzatvorenie.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11) = NumericUpDown_nabeh.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12) = NumericUpDown_pridavok_XY.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(13)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(13) = NumericUpDown_uhol_hrany.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(14)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(14) = NumericUpDown_dlzka_hrany.Value

            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(15)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(15) = NumericUpDown_najazd_na_bezpecne_Z.Value

            ' Three switches follow with the same grow-then-assign pattern: 0 from the first check
            ' box, 1 from the second, and 2 True only when the side A radio button is checked.
            ' Each pair of Ifs covers both states, so every switch slot receives a value.
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(0)

            If CheckBox_strma_stena_na_zaciatku.Checked = True Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(0) = True
            End If
            If CheckBox_strma_stena_na_zaciatku.Checked = False Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(0) = False
            End If
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(1)
            If CheckBox_rovinna_oblast_na_spodu.Checked = True Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(1) = True
            End If
            If CheckBox_rovinna_oblast_na_spodu.Checked = False Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(1) = False
            End If
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(2)

            If RadioButton_strana_A.Checked = True Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(2) = True
            End If
            If RadioButton_strana_A.Checked = False Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PREPINAC(2) = False
            End If
            ' The string array holds one entry, the operation name taken from the text box.
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).RETAZEC(0)

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text
            ' Profile names are copied, not the list items themselves. The array is emptied, then
            ' grown by one per item, so two added items leave it at length 2 holding their NAZOV
            ' values in list order.
            If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
                For II = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1
                    ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1 + 1)
                    Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(II).NAZOV
                Next
            Else
                ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            End If


            ' Integer slot 0 takes NumericUpDown_otacky's value. Slot 1 takes
            ' ComboBox_zaciatok_nabehu's selected index, which is not validated and is -1 when
            ' nothing is selected.
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(0)
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = NumericUpDown_otacky.Value
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(1)
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(1) = ComboBox_zaciatok_nabehu.SelectedIndex

            If ComboBox_strategia.SelectedIndex = -1 Then MsgBox("Chyba nieje zadany index")

            ' The strategy index is shifted by one: index 0, 1 or 2 stores 1, 2 or 3 in integer
            ' slot 2, the same result as SelectedIndex + 1 in the edit branch. Any other index
            ' leaves the integer array with only two slots.
            If ComboBox_strategia.SelectedIndex = 0 Then
                ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2)
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2) = 1
            End If
            If ComboBox_strategia.SelectedIndex = 1 Then
                ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2)
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2) = 2
            End If
            If ComboBox_strategia.SelectedIndex = 2 Then
                ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2)
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).CELE_CISLO(2) = 3
            End If
            ' PROFILY is assigned only after every slot is written and before the shared profile
            ' list is cleared.
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA.Length - 1).PROFILY = ULOZ_INSTRUKCIU_RIADKOVAT_HRANU_POSTUP()

            ' Emptying the shared list leaves it at length 0 for the next use of the dialog. The
            ' names it held are already stored in TVORIACE_PROFILY.
            ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(-1)

        End If



        ' Edit mode overwrites the operation at
        ' Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA_INDEX inside the process selected in
        ' Form_POSTUP, after the same two checks as add mode.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA = True Then

            If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_MSG_NIEJE_PROFIL)
                Exit Sub
            End If
            If ComboBox_strategia.SelectedIndex = -1 Then
                MsgBox("CHYBA VEBRU STRATEGIA")
                Exit Sub
            End If


            Dim AKTUALNI_POSTUP As Integer
            Dim INDEX_OPERACIE As Integer

            AKTUALNI_POSTUP = Form_POSTUP.ComboBox_POSTUP.SelectedIndex 'INDEX POSTUP OBSAHUJUCI OPERACIU KTORA SA UPRAVUJE
            INDEX_OPERACIE = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA_INDEX 'INDEX SPECIFICKEJ OPERACIE KTORA SA UPRAVUJE

            Dim VYSKY As Form1.VYSKY_HLBKY


            VYSKY.PREJAZD = NumericUpDown_prejazd.Value
            VYSKY.START_Z = NumericUpDown_start_hlbka.Value
            VYSKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
            VYSKY.Z_DO_ZABERU = 0.0R
            VYSKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
            ' Slot arrays are written in place without ReDim. The stored entry must therefore
            ' already have float slots up to 15, switches up to 2, a name slot and integer slots
            ' up to 2, as add mode creates them. A shorter array raises IndexOutOfRangeException.
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).OPERACIA = 24

            ' Points are cleared here as well, discarding any the stored entry held.
            ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).BODY(-1)


            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(2) = NumericUpDown_ubytok_na_zaber.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(3) = NumericUpDown_priemer_nastroja.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(4) = NumericUpDown_radius_nastroja.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(5) = NumericUpDown_drsnost.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(8) = NumericUpDown_predlz_zaciatok.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(9) = NumericUpDown_predlz_koniec.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(10) = NumericUpDown_prejazd_cez_uzatvorenie.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(11) = NumericUpDown_nabeh.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(12) = NumericUpDown_pridavok_XY.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(13) = NumericUpDown_uhol_hrany.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(14) = NumericUpDown_dlzka_hrany.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(15) = NumericUpDown_najazd_na_bezpecne_Z.Value

            If CheckBox_strma_stena_na_zaciatku.Checked = True Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC(0) = True
            End If
            If CheckBox_strma_stena_na_zaciatku.Checked = False Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC(0) = False
            End If
            If CheckBox_rovinna_oblast_na_spodu.Checked = True Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC(1) = True
            End If
            If CheckBox_rovinna_oblast_na_spodu.Checked = False Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC(1) = False
            End If
            If RadioButton_strana_A.Checked = True Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC(2) = True
            End If
            If RadioButton_strana_A.Checked = False Then
                Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC(2) = False
            End If
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).RETAZEC(0) = TextBox_nazov_operacie.Text
            ' Profile names are rebuilt from scratch rather than merged, so the stored list ends
            ' up equal to the dialog's current list, in the same order.
            If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY(-1)

                For i = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1
                    ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY.Length - 1 + 1)
                    Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY(Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(i).NAZOV
                Next
            Else
                ReDim Preserve Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY(-1)
            End If

            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).CELE_CISLO(0) = NumericUpDown_otacky.Value
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).CELE_CISLO(1) = ComboBox_zaciatok_nabehu.SelectedIndex
            If ComboBox_strategia.SelectedIndex = -1 Then MsgBox("CHYBA VEBRU STRATEGIA")
            ' Index 0 stores 1, 1 stores 2 and 2 stores 3, matching the explicit mapping in the
            ' add branch.
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).CELE_CISLO(2) = ComboBox_strategia.SelectedIndex + 1


            ' PROFILY is recomputed after the new values are in place, replacing the entry's
            ' previous value.
            Form1.POSTUP(AKTUALNI_POSTUP).OPERACIE_FREZA(INDEX_OPERACIE).PROFILY = ULOZ_INSTRUKCIU_RIADKOVAT_HRANU_POSTUP()

            ' The shared list is cleared after an edit too, so the next add or edit starts with no
            ' profiles.
            ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(-1)

        End If
        ' Runs after either branch, so the process list box shows the added or edited operation.
        ' Validation failures exit earlier and skip both this refresh and Close.
        Form1.OBNOV_LISTBOX_POSTUP()



        Close()

    End Sub
End Class
