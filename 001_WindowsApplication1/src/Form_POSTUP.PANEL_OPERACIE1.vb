' Opens the dialog for a new machining operation when the operations panel is double-clicked,
' picking it by the tool-type code shown in LabeL_TYP_NASTROJ. Each branch places its dialog
' relative to this form, marks the operation as new rather than edited through shared flags on
' Form1, empties that dialog's item array, sets translated captions through a PREKLAD_ method and
' only then calls Show. The milling branches first copy tool data such as the diameter from
' POSTUP_PREDOSLI_NASTROJ, taken at the selected process-list entry or at the last one when
' nothing is selected. PREKLAD_OPERACIA_ZAVITOVAT reads the tapping edit flag, so that flag has to
' be set before it is called.
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Nothing happens when PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA returns True. The
    ''' five tool-type checks below are separate Ifs, but the label holds one text, so at most one
    ''' branch runs. An unrecognised code only sets and then restores the cursor.
    ''' </summary>
    Private Sub Panel_OPERACIE1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE1.DoubleClick
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then
            'formular operacie je otvoreny
        Else
            ' The wait cursor is restored at the end of the handler. Each early Exit Sub below
            ' restores it itself, because it would otherwise stay set.
            Me.Cursor = Cursors.WaitCursor

            ''''''''''''''''''''''''''''''' ''''V R T A N I E ''''''''''''''''''' '''''''''''''''''''''

            If LabeL_TYP_NASTROJ.Text = "VR" Then

                ' The offset is from this form's current location, e.g. a form at (100, 80) puts
                ' the dialog at (300, 230). Every branch uses the same offset.
                Dim fomular_pozicia As New Point
                fomular_pozicia.X = Me.Location.X + 200
                fomular_pozicia.Y = Me.Location.Y + 150
                Form_OPERACIE_NAVRTAT.Location = fomular_pozicia


                ''''''''' nastavenie potrebnych premennych ''''''''''''''''
                Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE = True
                ' Marks the drilling dialog as shown and as creating a new operation, since UPRAVA
                ' is False, rather than editing an existing one.
                Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_FORMULAR_ZOBRAZENY = True
                Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA = False
                ' ReDim Preserve with upper bound -1 leaves a zero-length array, which drops any
                ' entries left from an earlier use of this dialog.
                ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(-1)

                'ZOBRAZENIE PRISLUSNYCH PANELOV A ICONS
                If Form_OPERACIE_NAVRTAT.CheckBox_casova_vydrz.Checked = True Then
                    Form_OPERACIE_NAVRTAT.NumericUpDown_casova_vydrz.Enabled = True
                    Form_OPERACIE_NAVRTAT.NumericUpDown_casova_vydrz.Value = 1000
                End If
                ' In both checkbox states the dwell value is reset to 1000. Only Enabled follows
                ' the checkbox, so the number can be changed only while dwell is ticked.
                If Form_OPERACIE_NAVRTAT.CheckBox_casova_vydrz.Checked = False Then
                    Form_OPERACIE_NAVRTAT.NumericUpDown_casova_vydrz.Enabled = False
                    Form_OPERACIE_NAVRTAT.NumericUpDown_casova_vydrz.Value = 1000
                End If


                ' Captions are set before Show, so the dialog opens already translated.
                PREKLAD_OPERACIA_NAVRTAT()
                Form_OPERACIE_NAVRTAT.Show()


            End If

            ''''''''''''''''''''''''''' ''''''''''Z A V I T O V A N I E '''''''''''' ''''''''''''''' '


            If LabeL_TYP_NASTROJ.Text = "ZAV" Then

                Dim fomular_pozicia As New Point
                fomular_pozicia.X = Me.Location.X + 200
                fomular_pozicia.Y = Me.Location.Y + 150
                Form_OPERACIE_ZAVITOVAT.Location = fomular_pozicia


                ''''''''' nastavenie potrebnych premennych ''''''''''''''''
                Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE = True
                Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_FORMULAR_ZOBRAZENY = True
                ' UPRAVA must be False before PREKLAD_OPERACIA_ZAVITOVAT runs below. That method
                ' checks this flag to decide whether to overwrite the operation name with the
                ' default.
                Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA = False
                ' Empties the tapping item array in the same way as for drilling, with an upper
                ' bound of -1.
                ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(-1)


                PREKLAD_OPERACIA_ZAVITOVAT()
                Form_OPERACIE_ZAVITOVAT.Show()

            End If


            If LabeL_TYP_NASTROJ.Text = "FR_VAL" Then

                Dim fomular_pozicia As New Point
                fomular_pozicia.X = Me.Location.X + 200
                fomular_pozicia.Y = Me.Location.Y + 150
                Form_OPERACIE_FREZOVAT_ROVINU.Location = fomular_pozicia

                'nastavenie priemeru postupového nástroja
                If ListBox_POSTUP.Items.Count = 0 Then
                    ' With an empty process list there is no entry to copy the tool diameter from,
                    ' so the dialog is not opened.
                    MsgBox("Nieje frézovací nástroj!")
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
                If ListBox_POSTUP.SelectedIndex = -1 Then
                    ' With nothing selected, the last list entry supplies the diameter, e.g. 4
                    ' items gives index 3. A stored value of -1 is skipped and the dialog keeps
                    ' its current diameter. POSTUP_PREDOSLI_NASTROJ is expected to have an entry
                    ' for every list item.
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_FREZOVAT_ROVINU.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO
                End If

                If ListBox_POSTUP.SelectedIndex <> -1 Then
                    ' With a selection, the entry at the selected index is used, e.g. index 1
                    ' reads POSTUP_PREDOSLI_NASTROJ(1).
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_FREZOVAT_ROVINU.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO
                End If

                ''''''''' nastavenie potrebnych premennych ''''''''''''''''
                Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU = True
                Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_FORMULAR_ZOBRAZENY = True
                Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA = False
                ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(-1)

                PREKLAD_OPERACIA_FREZOVAT_ROVINU()

                ' Set only after PREKLAD_OPERACIA_FREZOVAT_ROVINU has run, marking that the dialog
                ' fields are filled before the form is shown.
                Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_PREMENNE_DOSADENE_DO_FORMULARU = True

                Form_OPERACIE_FREZOVAT_ROVINU.Show()

            End If

            If LabeL_TYP_NASTROJ.Text = "FR_ZAV" Then
                ' Emptied before the dialog is first touched: creating it already recomputes the
                ' preview from this array.
                ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(-1)

                Dim fomular_pozicia As New Point
                fomular_pozicia.X = Me.Location.X + 200
                fomular_pozicia.Y = Me.Location.Y + 150
                Form_OPERACIE_FR_ZAVIT.Location = fomular_pozicia

                'nastavenie priemeru postupového nástroja
                If ListBox_POSTUP.Items.Count = 0 Then
                    MsgBox("Nieje frézovací nástroj!")
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
                If ListBox_POSTUP.SelectedIndex = -1 Then
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_FR_ZAVIT.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO
                    ' The pitch count is copied without the -1 check that guards the diameter.
                    Form_OPERACIE_FR_ZAVIT.NumericUpDown_pocet_stupani_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRE_ZAVITOVU_POCET_STUPANI_PLATKU
                End If

                If ListBox_POSTUP.SelectedIndex <> -1 Then
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_FR_ZAVIT.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO
                    ' The pitch count is copied from the selected entry here, and from the last
                    ' entry when nothing is selected.
                    Form_OPERACIE_FR_ZAVIT.NumericUpDown_pocet_stupani_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRE_ZAVITOVU_POCET_STUPANI_PLATKU
                End If

                ' In this branch translation runs before the shared flags are set, while the other
                ' branches set the flags first.
                PREKLAD_OPERACIA_FREZOVAT_ZAVIT()

                ''''''''' nastavenie potrebnych premennych ''''''''''''''''
                Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT = True
                Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_FORMULAR_ZOBRAZENY = True
                Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA = False

                Form_OPERACIE_FR_ZAVIT.Show()

            End If

            ''''''''''''''''''''''''' Z A P I C H       T-      F R E Z Y''''''''''''''''''''''''''''''''''

            If LabeL_TYP_NASTROJ.Text = "FR_T" Then
                Dim fomular_pozicia As New Point
                fomular_pozicia.X = Me.Location.X + 200
                fomular_pozicia.Y = Me.Location.Y + 150
                Form_OPERACIE_ZAPICH.Location = fomular_pozicia

                'nastavenie priemeru postupového nástroja
                If ListBox_POSTUP.Items.Count = 0 Then
                    ' This branch takes its message text from Form1's translated strings instead
                    ' of a fixed literal.
                    MsgBox(Form1.PREKLAD_OPERACIA_ZAPICH_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If

                If ListBox_POSTUP.SelectedIndex = -1 Then
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_ZAPICH.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO
                    ' The T-cutter edge height is copied every time, with no -1 check.
                    Form_OPERACIE_ZAPICH.NumericUpDown_dlzka_ostria.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).VYSKA_OSTRIA_T_FREZY
                End If


                If ListBox_POSTUP.SelectedIndex <> -1 Then
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_ZAPICH.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO
                    ' This is the same copy as above, but from the entry at the selected index.
                    Form_OPERACIE_ZAPICH.NumericUpDown_dlzka_ostria.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).VYSKA_OSTRIA_T_FREZY
                End If

                Form1.FORMULAR_OPERACIA_ZAPICH = True
                Form1.FORMULAR_OPERACIA_ZAPICH_FORMULAR_ZOBRAZENY = True
                Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA = False
                ' Empties the item array before the combo boxes are rebuilt.
                ReDim Preserve Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(-1)

                ' Each list is cleared before it is refilled, so repeated openings don't pile up
                ' duplicate entries. The run-in and run-out lists share the same three translated
                ' texts.
                Form_OPERACIE_ZAPICH.ComboBox_typ_nabehu.Items.Clear()
                Form_OPERACIE_ZAPICH.ComboBox_typ_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NABEH_ZIADEN)
                Form_OPERACIE_ZAPICH.ComboBox_typ_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NABEH_PLYNULO)
                Form_OPERACIE_ZAPICH.ComboBox_typ_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NABEH_KOLMICOU)
                Form_OPERACIE_ZAPICH.ComboBox_typ_vybehu.Items.Clear()
                Form_OPERACIE_ZAPICH.ComboBox_typ_vybehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NABEH_ZIADEN)
                Form_OPERACIE_ZAPICH.ComboBox_typ_vybehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NABEH_PLYNULO)
                Form_OPERACIE_ZAPICH.ComboBox_typ_vybehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NABEH_KOLMICOU)

                Form_OPERACIE_ZAPICH.ComboBox_zaciatok_nabehu.Items.Clear()
                Form_OPERACIE_ZAPICH.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_ZACIATOK_NA_ZACIATKU)
                Form_OPERACIE_ZAPICH.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJDLHSIOM)
                Form_OPERACIE_ZAPICH.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJKRATSIOM)
                Form_OPERACIE_ZAPICH.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJDLHSIEJ_PRIAMKE)
                Form_OPERACIE_ZAPICH.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJDLHSIOM_OBLUKU)
                Form_OPERACIE_ZAPICH.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJKRATSIEJ_PRIAMKE)
                Form_OPERACIE_ZAPICH.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJKRATSIOM_OBLUKU)

                Form_OPERACIE_ZAPICH.ComboBox_strategia.Items.Clear()
                Form_OPERACIE_ZAPICH.ComboBox_strategia.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_STRATEGIA_KAZDY_PROFIL_NARAZ)
                Form_OPERACIE_ZAPICH.ComboBox_strategia.Items.Add(Form1.PREKLAD_OPERACIA_ZAPICH_COMBOBOX_STRATEGIA_CO_ZABER_TO_PROFIL)

                ' Index 1 is the second entry added: the PLYNULO text for run-in and run-out, and
                ' NA_NAJDLHSIOM for the start point. Strategy index 0 is KAZDY_PROFIL_NARAZ. These
                ' defaults depend on the order of the Add calls above. ComboBox_typ_definicie is
                ' not filled here, so it must already hold at least one item.
                Form_OPERACIE_ZAPICH.ComboBox_typ_nabehu.SelectedIndex = 1
                Form_OPERACIE_ZAPICH.ComboBox_typ_vybehu.SelectedIndex = 1
                Form_OPERACIE_ZAPICH.ComboBox_strategia.SelectedIndex = 0
                Form_OPERACIE_ZAPICH.ComboBox_zaciatok_nabehu.SelectedIndex = 1
                Form_OPERACIE_ZAPICH.ComboBox_typ_definicie.SelectedIndex = 0

                PREKLAD_OPERACIA_ZAPICH()
                ' Set after the captions are translated and before Show, as in the face-milling
                ' branch.
                Form1.FORMULAR_OPERACIA_ZAPICH_PREMENNE_DOSADENE_DO_FORMULARU = True
                Form_OPERACIE_ZAPICH.Show()


            End If

            ' Reached in every branch that doesn't exit early, including when no tool code
            ' matches.
            Me.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Copies every caption of the tapping dialog from translated strings on Form1. For a new
    ''' operation it then replaces the operation-name text with the translated default. When
    ''' FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA is True it returns before that step, so a name
    ''' being edited is kept.
    ''' </summary>
    Public Sub PREKLAD_OPERACIA_ZAVITOVAT()

        Form_OPERACIE_ZAVITOVAT.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT
        Form_OPERACIE_ZAVITOVAT.Label_definicia_stupania.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_DEFINICIA_STUPANIA
        Form_OPERACIE_ZAVITOVAT.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_ZAVITOVAT.Label_prejazd.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_ROVINA_PREJAZDU
        Form_OPERACIE_ZAVITOVAT.Label_nabeh.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_ROVINA_REFERENCNA
        Form_OPERACIE_ZAVITOVAT.Label_cielova_hlbka.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_CIELOVA_HLBKA
        Form_OPERACIE_ZAVITOVAT.Label_odmeriavacia_rovina.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_ODMERIAVACIA_ROVINA
        Form_OPERACIE_ZAVITOVAT.CheckBox_casova_vydrz.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_CHECKBOX_S_CAS_VYDROV_NA_DNE
        Form_OPERACIE_ZAVITOVAT.Label_otacky.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_OTACKY
        Form_OPERACIE_ZAVITOVAT.Label_posuv.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_POSUV
        Form_OPERACIE_ZAVITOVAT.Label_stupanie.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_STUPANIE
        Form_OPERACIE_ZAVITOVAT.GroupBox_typ_prejazdu.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_GROUP_BOX_NAVRATOVA_ROVINA
        Form_OPERACIE_ZAVITOVAT.RadioButton_navrat_na_prejazd.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_RADIOBUTTON_PREJAZD_V_ROVINE_PREJAZDU
        Form_OPERACIE_ZAVITOVAT.RadioButton_navrat_na_nabeh.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_RADIOBUTTON_PREJAZD_V_ROVINE_REFERENCNEJ
        Form_OPERACIE_ZAVITOVAT.Label_zavit.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_LABEL_OTVORY
        Form_OPERACIE_ZAVITOVAT.Button_zrusit.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_BUTTON_ZRUSIT
        Form_OPERACIE_ZAVITOVAT.Button_ok.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_BUTTON_OK
        Form_OPERACIE_ZAVITOVAT.RadioButton_posuvom.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_RADIOBUTTON_POSUVOM
        Form_OPERACIE_ZAVITOVAT.RadioButton_stupanim.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_RADIOBUTTON_STUPANIM

        If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA = True Then
            Exit Sub
        End If

        Form_OPERACIE_ZAVITOVAT.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_ZAVITOVAT_TEXTBOX_NAZOV_OPERACIE

    End Sub


End Class
