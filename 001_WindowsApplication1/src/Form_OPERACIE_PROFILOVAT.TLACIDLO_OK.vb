' Builds or rewrites one profiling operation inside the procedure selected in Form_POSTUP, using
' this dialog's controls, and stores it in the shared Form1.POSTUP data.
' Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA chooses the branch: False appends a new element to
' OPERACIE_FREZA, and True overwrites the element at
' Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA_INDEX. Both branches need at least one entry in
' Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED and a depth set accepted by
' Form1.LEGITIMITA_UROVNI_Z before they write anything. Each branch then fills the same numeric,
' switch, text and integer slots, copies the profile names, fills PROFILY and empties the shared
' profile list. A rejected input exits and leaves the dialog open. On success the procedure list
' box is refreshed and the dialog closes.
Partial Public Class Form_OPERACIE_PROFILOVAT
    Inherits Form

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        ' Add branch, used when the dialog was not opened for editing. The edit branch below is a
        ' separate If that tests the same flag, so the two branches are meant to be exclusive
        ' through that flag alone.
        If Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA = False Then '******************************************************************************PRIDANIE OPERACIE
            ' Length - 1 = -1 means the shared list of chosen profiles is empty. An operation is
            ' never stored without at least one profile, and the dialog stays open so the user can
            ' add one.
            If Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_PROFILOVAT_MSG_CHYBA_PROFIL)
                Exit Sub
            Else
                ' Five of the dialog's depth values are packed into a VYSKY_HLBKY record so
                ' Form1.LEGITIMITA_UROVNI_Z can check them together. This happens before any
                ' write, so a rejected set leaves POSTUP unchanged.
                Dim Z As New Form1.VYSKY_HLBKY()
                Z.PREJAZD = NumericUpDown_prejazd.Value
                Z.START_Z = NumericUpDown_start_hlbka.Value
                Z.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
                Z.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
                Z.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
                Dim _legitimita_hlbok = Form1.LEGITIMITA_UROVNI_Z(Z)
                ' The True case has an empty body and falls through to the writes. Only the Else
                ' path reports and returns.
                If _legitimita_hlbok.LEGITIMITA = True Then
                Else
                    _legitimita_hlbok = Form1.LEGITIMITA_UROVNI_Z(Z)
                    ' The error text comes from the RETAZEC_CHYBY field of the validation result
                    ' and is shown as a critical message box. Exit Sub keeps the form open with
                    ' the user's entries intact.
                    MsgBox(_legitimita_hlbok.RETAZEC_CHYBY, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                '________________________
                Dim index_postup = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
                ' Grows OPERACIE_FREZA by one and keeps the existing operations. For example, with
                ' three operations (indices 0 to 2) the upper bound becomes 3, and every later
                ' Length - 1 in this branch refers to the new element at index 3. The index comes
                ' from ComboBox_POSTUP.SelectedIndex, so a procedure must be selected there.
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1 + 1)
                ' Both branches store the same OPERACIA value, so an edited operation keeps the
                ' same operation code as a newly added one.
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).OPERACIA = 21
                ' ReDim with upper bound -1 gives BODY a zero-length array instead of leaving it
                ' Nothing. No point data is stored for this operation.
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).BODY(-1)
                'nemusim natahovat polygon pretoze hned ked user nastavil polygon zobrazil sa mu v simulacii 
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0)
                ' Each ReDim Preserve just before an assignment raises the upper bound to the
                ' index that is about to be written. PLAVAJUCE_CISLO therefore grows one slot at a
                ' time, from 1 to 22 elements, with slot n always holding the same control's
                ' value. The edit branch relies on this fixed slot layout.
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4)
                ' Slot 4 holds the tool diameter control. It is not part of the VYSKY_HLBKY check,
                ' so its value is stored without validation here.
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = NumericUpDown_priemer_nastroja.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = NumericUpDown_nabeh_Z_do_zaberu.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8)
                ' Slots 8 to 10 take the lengthening and closure-overrun values. Slots 11 to 14
                ' describe the lead-in and slots 15 to 18 mirror them for the lead-out, in
                ' matching order.
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8) = NumericUpDown_predlz_zaciatok.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9) = NumericUpDown_predlz_koniec.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10) = NumericUpDown_prejazd_cez_uzatvorenie.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11) = NumericUpDown_uhol_nabehu.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12) = NumericUpDown_nabeh_R.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(13)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(13) = NumericUpDown_dlzka_nabehu.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(14)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(14) = NumericUpDown_kolme_priblizenie_nabeh.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(15)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(15) = NumericUpDown_uhol_vybehu.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(16)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(16) = NumericUpDown_vybeh_R.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(17)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(17) = NumericUpDown_dlzka_vybehu.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(18)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(18) = NumericUpDown_kolme_priblizenie_vybeh.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(19)
                ' Slots 19 and 20 hold the short traverse value and the minimum inner corner
                ' radius. Slot 20 is filled from a control whose name is spelled minimany.
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(19) = NumericUpDown_kratky_prejazd.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(20)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(20) = NumericUpDown_minimany_r_vo_vnutry_rohu.Value
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(21)
                ' Slot 21, the XY allowance, is the last numeric slot. PLAVAJUCE_CISLO ends with
                ' 22 elements.
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(21) = NumericUpDown_pridavok_XY.Value
                '----------------
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(0)
                ' Each checkbox state is copied into its PREPINAC slot as a Boolean. The paired
                ' True and False tests cover both states, so the slot always ends up equal to
                ' Checked.
                If CheckBox_susledne.Checked = True Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(0) = True
                If CheckBox_susledne.Checked = False Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(0) = False
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(1)
                If CheckBox_s_korekciou.Checked = True Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(1) = True
                If CheckBox_s_korekciou.Checked = False Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(1) = False
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(2)
                If CheckBox_po_spirale.Checked = True Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(2) = True
                If CheckBox_po_spirale.Checked = False Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(2) = False
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(3)
                ' The two side radio buttons are stored in separate slots 3 and 4. If neither is
                ' checked, both slots hold False.
                If RadioButton_strana_A.Checked = True Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(3) = True
                If RadioButton_strana_A.Checked = False Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(3) = False
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(4)
                If RadioButton_strana_B.Checked = True Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(4) = True
                If RadioButton_strana_B.Checked = False Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(4) = False
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(5)
                ' Slot 5 records only whether the short-traverse-at-working-feed radio button is
                ' checked. It does not record which alternative was chosen.
                If RadioButton_kratky_prejazd_pracovnym_posuvom.Checked = True Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(5) = True
                If RadioButton_kratky_prejazd_pracovnym_posuvom.Checked = False Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(5) = False
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(6)
                If CheckBox_rovnaky_nabeh_vybeh.Checked = True Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(6) = True
                If CheckBox_rovnaky_nabeh_vybeh.Checked = False Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(6) = False
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(7)
                ' Strategy index 0 maps to True and index 1 maps to False. For any other index
                ' neither line runs, so the freshly grown slot keeps the Boolean default, False.
                If ComboBox_strategia.SelectedIndex = 0 Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(7) = True
                If ComboBox_strategia.SelectedIndex = 1 Then Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PREPINAC(7) = False
                '------------
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).RETAZEC(0)
                ' RETAZEC has one element, which holds the operation name typed by the user. An
                ' empty text box is stored as is.
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text
                '------------
                If Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                    ' TVORIACE_PROFILY is first reset to zero length and then grown one name per
                    ' list entry. For example, two chosen profiles give a length-2 array in list
                    ' order.
                    ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
                    For i = 0 To Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1
                        ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1 + 1)
                        ' Only the NAZOV field of each chosen profile is kept here, so the
                        ' operation refers to its profiles by name.
                        Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(i).NAZOV
                    Next
                Else
                    ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
                End If
                '------------
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(0)
                ' CELE_CISLO slots 0 and 1 come from the spindle speed and correction register
                ' controls. Slots 2 to 4 store combo box indexes instead of item text.
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = NumericUpDown_otacky.Value
                '-------
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(1)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(1) = NumericUpDown_register_korekcie.Value
                '-------
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(2)
                ' SelectedIndex is stored as is, so -1 is saved when the combo box has no
                ' selection. Any reader of CELE_CISLO(2) to (4) must accept that value.
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(2) = ComboBox_zaciatok_nabehu.SelectedIndex
                '-----------------
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(3)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(3) = ComboBox_typ_nabehu.SelectedIndex
                ReDim Preserve Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(4)
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).CELE_CISLO(4) = ComboBox_typ_vybehu.SelectedIndex
                '-----------------
                'POSTUP
                Form1.POSTUP(index_postup).OPERACIE_FREZA(Form1.POSTUP(index_postup).OPERACIE_FREZA.Length - 1).PROFILY = ULOZ_INSTRUKCIU_PROFILOVANIE_POSTUP()
                ' Empties the shared profile list so the next time the dialog opens it starts with
                ' no profiles. This runs only after the names were copied into TVORIACE_PROFILY
                ' above. Clearing it earlier would leave the copy loop nothing to copy.
                ReDim Preserve Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(-1)
            End If
        End If
        '----------------------------------------------------------------------------------------------------END PRIDANIE OPERACIE
        If Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA = True Then
            Dim _index_postup As Integer
            Dim _index_operacie As Integer
            ' Same empty-profile-list guard as the add branch. The edit leaves the existing
            ' operation unchanged when it fails.
            If Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_OPERACIA_PROFILOVAT_MSG_CHYBA_PROFIL)
                Exit Sub
            Else
                _index_postup = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
                ' The target operation is chosen by the shared edit index set before the dialog
                ' opened, not by this form. It must name an existing element of OPERACIE_FREZA in
                ' the selected procedure.
                _index_operacie = Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA_INDEX
                ' Same depth validation as the add branch, also done before any overwrite.
                Dim Z As New Form1.VYSKY_HLBKY()
                Z.PREJAZD = NumericUpDown_prejazd.Value
                Z.START_Z = NumericUpDown_start_hlbka.Value
                Z.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
                Z.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
                Z.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
                Dim _legitimita_hlbok = Form1.LEGITIMITA_UROVNI_Z(Z)
                If _legitimita_hlbok.LEGITIMITA = True Then
                Else
                    _legitimita_hlbok = Form1.LEGITIMITA_UROVNI_Z(Z)
                    MsgBox(_legitimita_hlbok.RETAZEC_CHYBY, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                '________________________
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).OPERACIA = 21
                ' BODY is reset to a zero-length array on edit as well, so any point data the
                ' operation held is dropped.
                ReDim Preserve Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).BODY(-1)
                ' Slot indexes match the add branch one to one. Changing the mapping in one branch
                ' without the other would make edited and new operations read differently.
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(4) = NumericUpDown_priemer_nastroja.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(5) = NumericUpDown_nabeh_Z_do_zaberu.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(8) = NumericUpDown_predlz_zaciatok.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(9) = NumericUpDown_predlz_koniec.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(10) = NumericUpDown_prejazd_cez_uzatvorenie.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(11) = NumericUpDown_uhol_nabehu.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(12) = NumericUpDown_nabeh_R.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(13) = NumericUpDown_dlzka_nabehu.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(14) = NumericUpDown_kolme_priblizenie_nabeh.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(15) = NumericUpDown_uhol_vybehu.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(16) = NumericUpDown_vybeh_R.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(17) = NumericUpDown_dlzka_vybehu.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(18) = NumericUpDown_kolme_priblizenie_vybeh.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(19) = NumericUpDown_kratky_prejazd.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(20) = NumericUpDown_minimany_r_vo_vnutry_rohu.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PLAVAJUCE_CISLO(21) = NumericUpDown_pridavok_XY.Value
                '----------
                If CheckBox_susledne.Checked = True Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(0) = True
                If CheckBox_susledne.Checked = False Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(0) = False
                If CheckBox_s_korekciou.Checked = True Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(1) = True
                If CheckBox_s_korekciou.Checked = False Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(1) = False
                If CheckBox_po_spirale.Checked = True Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(2) = True
                If CheckBox_po_spirale.Checked = False Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(2) = False
                If RadioButton_strana_A.Checked = True Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(3) = True
                If RadioButton_strana_A.Checked = False Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(3) = False
                If RadioButton_strana_B.Checked = True Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(4) = True
                If RadioButton_strana_B.Checked = False Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(4) = False
                If RadioButton_kratky_prejazd_pracovnym_posuvom.Checked = True Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(5) = True
                If RadioButton_kratky_prejazd_pracovnym_posuvom.Checked = False Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(5) = False
                If CheckBox_rovnaky_nabeh_vybeh.Checked = True Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(6) = True
                If CheckBox_rovnaky_nabeh_vybeh.Checked = False Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(6) = False
                ' When the strategy combo box index is neither 0 nor 1, neither line runs and
                ' PREPINAC(7) keeps its previously stored value rather than a default.
                If ComboBox_strategia.SelectedIndex = 0 Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(7) = True
                If ComboBox_strategia.SelectedIndex = 1 Then Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PREPINAC(7) = False
                '------------
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).RETAZEC(0) = TextBox_nazov_operacie.Text
                '------------
                If Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                    ' The profile names are rebuilt from scratch, so profiles removed in the
                    ' dialog disappear from the operation instead of being merged with the old
                    ' list.
                    ReDim Preserve Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).TVORIACE_PROFILY(-1)
                    For i = 0 To Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1
                        ReDim Preserve Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).TVORIACE_PROFILY(Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).TVORIACE_PROFILY.Length - 1 + 1)
                        Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).TVORIACE_PROFILY(Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(i).NAZOV
                    Next
                Else
                    ReDim Preserve Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).TVORIACE_PROFILY(-1)
                End If
                '------------
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).CELE_CISLO(0) = NumericUpDown_otacky.Value
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).CELE_CISLO(1) = NumericUpDown_register_korekcie.Value
                ' Combo box indexes overwrite the stored ones directly, including -1 when nothing
                ' is selected.
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).CELE_CISLO(2) = ComboBox_zaciatok_nabehu.SelectedIndex
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).CELE_CISLO(3) = ComboBox_typ_nabehu.SelectedIndex
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).CELE_CISLO(4) = ComboBox_typ_vybehu.SelectedIndex
                'POSTUP
                Form1.POSTUP(_index_postup).OPERACIE_FREZA(_index_operacie).PROFILY = ULOZ_INSTRUKCIU_PROFILOVANIE_POSTUP()
                ' The shared list is cleared after use here too, so the next add or edit starts
                ' empty.
                ReDim Preserve Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(-1)
            End If
        End If
        ' Both branches reach this point only after a successful save. The procedure list is
        ' refreshed before the dialog closes, so the change shows immediately.
        Form1.OBNOV_LISTBOX_POSTUP()
        Me.Close()
    End Sub
End Class
