' Handles clicks and double-clicks on Form_POSTUP's tool and operation panels, and fills dialog
' captions from string fields on Form1. Each handler first calls
' PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA and stops when it returns True. Single-click
' handlers record the chosen tool kind in LabeL_TYP_NASTROJ and swap panel images. Double-click
' handlers prepare a dialog and show it. Preparing a dialog means setting shared Form1 flags,
' refilling its combo boxes and calling the matching PREKLAD_ routine before Show, which reads
' those flags.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

#Region "degresivne vrtanie"
    ''' <summary>
    ''' Copies Form1 string fields onto the captions of Form_OPERACIE_DEGRESIVNE_VRTAT's labels,
    ''' group box, radio buttons and buttons.
    ''' </summary>
    Public Sub PREKLAD_OPERACIA_DEGRESIVNE_VRTAT()
        Form_OPERACIE_DEGRESIVNE_VRTAT.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT
        Form_OPERACIE_DEGRESIVNE_VRTAT.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_DEGRESIVNE_VRTAT.Label_prejazd.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_ROVINA_PREJAZDU
        Form_OPERACIE_DEGRESIVNE_VRTAT.Label_odmeriavacia_rovina.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_ODMERIAVACIA_ROVINA
        Form_OPERACIE_DEGRESIVNE_VRTAT.Label_nabeh.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_ROVINA_REFERENCNA
        Form_OPERACIE_DEGRESIVNE_VRTAT.Label_cielova_hlbka.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_CIELOVA_HLBKA
        Form_OPERACIE_DEGRESIVNE_VRTAT.Label_hlbka_zaberu.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_HLBKA_ZABERU
        Form_OPERACIE_DEGRESIVNE_VRTAT.GroupBox_rovina_prejazdu.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_GROUP_BOX_NAVRATOVA_ROVINA

        Form_OPERACIE_DEGRESIVNE_VRTAT.RadioButton_navrat_na_prejazd.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_RADIOBUTTON_PREJAZD_V_ROVINE_PREJAZDU
        Form_OPERACIE_DEGRESIVNE_VRTAT.RadioButton_navrat_na_nabeh.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_RADIOBUTTON_PREJAZD_V_ROVINE_REFERENCNEJ
        Form_OPERACIE_DEGRESIVNE_VRTAT.Label_otacky.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_OTACKY
        Form_OPERACIE_DEGRESIVNE_VRTAT.Label_posuv.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_POSUV
        Form_OPERACIE_DEGRESIVNE_VRTAT.Label_otvory.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_OTVORY

        Form_OPERACIE_DEGRESIVNE_VRTAT.Button_ok.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_BUTTON_OK
        Form_OPERACIE_DEGRESIVNE_VRTAT.Button_zrusit.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_BUTTON_ZRUSIT
        If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA = True Then

        Else
            ' The name box is filled only when
            ' FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA is not True. With the flag
            ' set, this routine leaves whatever text the box already holds.
            Form_OPERACIE_DEGRESIVNE_VRTAT.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_TEXTBOX_NAZOV_OPERACIE



        End If

    End Sub

#End Region
#Region "OPERACIA DRAZKA"
    ''' <summary>
    ''' Opens Form_OPERACIE_DRAZKA for a new operation, but only while LabeL_TYP_NASTROJ reads
    ''' "FR_VAL". With any other tool kind, such as "ZAV" or "POLOTOVAR" set by the click handlers
    ''' below, the double-click does nothing beyond the cursor change.
    ''' </summary>
    Private Sub Panel_OPERACIE3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE3.DoubleClick
        Dim UMIESTNENIE_FORMULARU As New Point

        Dim aktivna_operacia As Boolean
        ' The guard runs before the wait cursor is set, so an early exit here leaves the cursor
        ' untouched.
        aktivna_operacia = PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA()
        If aktivna_operacia = True Then Exit Sub
        ' Every path after this point falls through to the Arrow reset at the end, because no Exit
        ' Sub follows.
        Me.Cursor = Cursors.WaitCursor
        If LabeL_TYP_NASTROJ.Text = "FR_VAL" Then
            ' Places the dialog 200 right and 150 down from this form, e.g. a form at (100, 50)
            ' puts the dialog at (300, 200).
            UMIESTNENIE_FORMULARU.X = Me.Location.X + 200
            UMIESTNENIE_FORMULARU.Y = Me.Location.Y + 150
            Form_OPERACIE_DRAZKA.Location = New Point(UMIESTNENIE_FORMULARU)
            If ListBox_POSTUP.Items.Count = 0 Then
                MsgBox("Nieje frézovací nástroj!")
            Else


                ' Pre-fills the tool diameter from POSTUP_PREDOSLI_NASTROJ. With nothing selected,
                ' it uses the entry at the last list index, so 3 items read index 2. A stored
                ' value of -1 leaves the NumericUpDown unchanged. AndAlso skips the array read
                ' whenever the first test fails.
                If ListBox_POSTUP.SelectedIndex = -1 AndAlso POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_DRAZKA.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO
                ' Exclusive with the line above: with row 1 selected, the entry at index 1
                ' supplies the diameter.
                If ListBox_POSTUP.SelectedIndex <> -1 AndAlso POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_DRAZKA.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO

                Form1.FORMULAR_OPERACIA_DRAZKA = True
                Form1.FORMULAR_OPERACIA_DRAZKA_FORMULAR_ZOBRAZENY = True
                ' UPRAVA = False must be set before PREKLAD_OPERACIA_DRAZKA runs, since that
                ' routine reads it to decide whether to overwrite the operation name.
                Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA = False
                ' ReDim Preserve with upper bound -1 leaves a zero-length array.
                ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(-1)
                ' The list is cleared before adding, so repeated double-clicks do not pile up
                ' duplicate entries. The five entries are added in a fixed order, and index 0 then
                ' selects the first one.
                Form_OPERACIE_DRAZKA.ComboBox_prevedenie.Items.Clear()
                Form_OPERACIE_DRAZKA.ComboBox_prevedenie.Items.Add(Form1.PREKLAD_OPERACIA_DRAZKA_COMBOBOX_OBYCAJNE)
                Form_OPERACIE_DRAZKA.ComboBox_prevedenie.Items.Add(Form1.PREKLAD_OPERACIA_DRAZKA_COMBOBOX_PO_SPIRALE)
                Form_OPERACIE_DRAZKA.ComboBox_prevedenie.Items.Add(Form1.PREKLAD_OPERACIA_DRAZKA_COMBOBOX_ZIG_ZAG_PLYNULO)
                Form_OPERACIE_DRAZKA.ComboBox_prevedenie.Items.Add(Form1.PREKLAD_OPERACIA_DRAZKA_COMBOBOX_ZIG_ZAG_ZAREZAT_START_A_KONIEC)
                Form_OPERACIE_DRAZKA.ComboBox_prevedenie.Items.Add(Form1.PREKLAD_OPERACIA_DRAZKA_COMBOBOX_TAM_NORMALNE_SPAT_POSUVOM2)
                Form_OPERACIE_DRAZKA.ComboBox_prevedenie.SelectedIndex = 0
                Form1.FORMULAR_OPERACIA_DRAZKA_PREMENNE_DOSADENE_DO_FORMULARU = True
                ' Captions are filled after the flags and combo items are set, and before the
                ' dialog is shown.
                PREKLAD_OPERACIA_DRAZKA()
                Form_OPERACIE_DRAZKA.Show()
            End If

        End If
        Me.Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Copies Form1 string fields onto the captions of Form_OPERACIE_DRAZKA's tabs, labels, radio
    ''' buttons and buttons.
    ''' </summary>
    Public Sub PREKLAD_OPERACIA_DRAZKA()
        Form_OPERACIE_DRAZKA.Text = Form1.PREKLAD_OPERACIA_DRAZKA
        Form_OPERACIE_DRAZKA.TabPage1.Text = Form1.PREKLAD_OPERACIA_DRAZKA_TABCONTROL_HLAVNE
        Form_OPERACIE_DRAZKA.TabPage2.Text = Form1.PREKLAD_OPERACIA_DRAZKA_TABCONTROL_VYSKY_A_HLBKY
        Form_OPERACIE_DRAZKA.TabPage3.Text = Form1.PREKLAD_OPERACIA_DRAZKA_TABCONTROL_STARTY_A_KONCE
        Form_OPERACIE_DRAZKA.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_DRAZKA.Label_profily.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_PROFILY
        Form_OPERACIE_DRAZKA.Label_prevedenie.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_STRATEGIA
        Form_OPERACIE_DRAZKA.Label_priemer_nastroja.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_PRIEMER_NASTROJA
        Form_OPERACIE_DRAZKA.Label_otacky.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_OTACKY
        Form_OPERACIE_DRAZKA.Label_posuv.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_POSUV
        Form_OPERACIE_DRAZKA.Label_prisuv.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_PRISUV
        Form_OPERACIE_DRAZKA.Label_posuv_spat.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_POSUV_SPAT
        Form_OPERACIE_DRAZKA.Label_prejazd.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_PREJAZD
        Form_OPERACIE_DRAZKA.Label_startovacia_z.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_STARTOVACIA_Z
        Form_OPERACIE_DRAZKA.Label_cielova_z.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_CIELOVA_Z
        Form_OPERACIE_DRAZKA.Label_hlbka_zaberu.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_HLBKA_ZABERU
        Form_OPERACIE_DRAZKA.Label_z_do_zaberu.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_Z_DO_ZABERU
        Form_OPERACIE_DRAZKA.Label_predlz_start.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_PREDLZIT_START
        Form_OPERACIE_DRAZKA.Label_predlz_koniec.Text = Form1.PREKLAD_OPERACIA_DRAZKA_LABEL_PREDLZIT_KONIEC

        Form_OPERACIE_DRAZKA.RadioButton_strana_A.Text = Form1.PREKLAD_OPERACIA_DRAZKA_RADIOBUTTON_STRANA_A
        Form_OPERACIE_DRAZKA.RadioButton_strana_B.Text = Form1.PREKLAD_OPERACIA_DRAZKA_RADIOBUTTON_STRANA_B

        Form_OPERACIE_DRAZKA.Button_pridaj_profil.Text = Form1.PREKLAD_OPERACIA_DRAZKA_BUTTON_PRIDAJ_PROFIL
        Form_OPERACIE_DRAZKA.Button_zmazat.Text = Form1.PREKLAD_OPERACIA_DRAZKA_BUTTON_ZMAZ_PROFIL
        Form_OPERACIE_DRAZKA.Button_OK.Text = Form1.PREKLAD_OPERACIA_DRAZKA_BUTTON_OK
        Form_OPERACIE_DRAZKA.Button_ZRUSIT.Text = Form1.PREKLAD_OPERACIA_DRAZKA_BUTTON_ZRUSIT

        ' In edit mode the name box is left as it is. Otherwise it gets the text from
        ' PREKLAD_OPERACIA_DRAZKA_TEXTBOX_NAZOV_OPERACIE.
        If Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA = True Then
        Else
            Form_OPERACIE_DRAZKA.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_DRAZKA_TEXTBOX_NAZOV_OPERACIE
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Closes this form, then calls Form1.HLAVNY_FORMULAR_DO_POPREDIA. Nothing happens if the guard
    ''' reports True.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        Dim aktivna_operacia As Boolean
        aktivna_operacia = PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA()
        If aktivna_operacia = True Then Exit Sub
        Me.Close()
        Form1.HLAVNY_FORMULAR_DO_POPREDIA()
    End Sub

    ''' <summary>
    ''' Offers the list of entries in Form1.POLOTOVAR for the procedure chosen in ComboBox_POSTUP.
    ''' It refuses when the procedure already has an OPERACIE_FREZA entry with OPERACIA code 100. It
    ''' also refuses, with a different message, when POLOTOVAR is empty.
    ''' </summary>
    Private Sub Panel_nastroj_POLOTOVAR_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nastroj_POLOTOVAR.DoubleClick
        Dim aktivna_operacia As Boolean
        Dim j As Integer
        Dim UMIESTNENIE_FORMULARU As New Point
        aktivna_operacia = PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA()
        If aktivna_operacia = True Then Exit Sub
        Dim pocitadlo_cyklov As Integer
        With Form1
            ' With a zero-length OPERACIE_FREZA the loop runs 0 To -1 and does no passes.
            For pocitadlo_cyklov = 0 To .POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1
                If .POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(pocitadlo_cyklov).OPERACIA = 100 Then
                    MsgBox(Form1.PREKLAD_FORMUALR_POLOTOAVAR_MSG_V_POSTUPE_UZ_JE_POLOTOVAR)
                    ' Stops at the first entry with code 100, so one such entry per procedure is
                    ' enough to block the dialog.
                    Exit Sub
                End If
            Next

            ' Length - 1 = -1 holds exactly when the array has no elements.
            If .POLOTOVAR.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_FORMUALR_POLOTOAVAR_MSG_NIEJE_ZIADEN_POLOTOVAR)
            Else
                ' The combo is cleared first, so its item indexes match POLOTOVAR indexes one to
                ' one.
                Form_LIST_POLOTOVAROV.ComboBox1.Items.Clear()
                For j = 0 To .POLOTOVAR.Length - 1
                    Form_LIST_POLOTOVAROV.ComboBox1.Items.Add(.POLOTOVAR(j).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU)
                Next
                UMIESTNENIE_FORMULARU.X = Me.Location.X + 200
                UMIESTNENIE_FORMULARU.Y = Me.Location.Y + 150
                Form_LIST_POLOTOVAROV.Location = New Point(UMIESTNENIE_FORMULARU)
                Form1.FORMULAR_LIST_POLOTOVAROV_FORMULAR_ZOBRAZENY = True
                ' This string is stored on Form1 alongside the shown flag, before the dialog
                ' opens.
                Form1.FORMULAR_LIST_POLOTOVAROV_RETAZEC_VSTUPU = "NOVY_POLOTOVAR_DO_POSTUPU"
                ' Preselects the last entry, e.g. with 4 entries in POLOTOVAR, index 3.
                Form_LIST_POLOTOVAROV.ComboBox1.SelectedIndex = .POLOTOVAR.Length - 1
                Form_LIST_POLOTOVAROV.Show()
            End If

        End With
    End Sub

    ''' <summary>
    ''' Records "ZAV" as the tool kind. Every tool panel gets its plain image except this one, which
    ''' gets the ON image. Only Panel_OPERACIE1 gets an operation image, and the other five
    ''' operation panels are blanked. A WinForms double-click raises Click first, so this also runs
    ''' before the DoubleClick handler below.
    ''' </summary>
    Private Sub Panel_nastroj_ZAVITNIK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nastroj_ZAVITNIK.Click
        Dim aktivna_operacia As Boolean
        aktivna_operacia = PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA()
        If aktivna_operacia = True Then Exit Sub
        LabeL_TYP_NASTROJ.Text = "ZAV"
        Me.Panel_nastroj_vrtak.BackgroundImage = Form1.TOOL_VR
        Me.Panel_nastroj_ZAVITNIK.BackgroundImage = Form1.TOOL_ZAVITNIK_ON
        Me.Panel_nastroj_freza.BackgroundImage = Form1.TOOL_FR
        Me.Panel_nastroj_T_fr.BackgroundImage = Form1.TOOL_FR_T
        Me.Panel_nastroj_FR_ZAV.BackgroundImage = Form1.TOOL_FR_ZAV
        Me.Panel_nastroj_POLOTOVAR.BackgroundImage = Form1.TOOL_POLOTOVAR
        Me.Panel_OPERACIE1.BackgroundImage = Form1.VRTANIE_THREAD_ON_FRAME1
        Me.Panel_OPERACIE2.BackgroundImage = Nothing
        Me.Panel_OPERACIE3.BackgroundImage = Nothing
        Me.Panel_OPERACIE4.BackgroundImage = Nothing
        Me.Panel_OPERACIE5.BackgroundImage = Nothing
        Me.Panel_OPERACIE6.BackgroundImage = Nothing
        Me.Label_operacie.Text = Form1.PREKLAD_ZAVITOVE_OPERACIE_GROUP_BOX
    End Sub

    Private Sub Form_POSTUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs only the guard and performs no other action.
    ''' </summary>
    Private Sub Panel_OPERACIE1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE1.Click
        Dim aktivna_operacia As Boolean
        aktivna_operacia = PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA()
        If aktivna_operacia = True Then Exit Sub


    End Sub

    ''' <summary>
    ''' Records "POLOTOVAR" as the tool kind and highlights only this panel. It blanks all six
    ''' operation panels and empties Label_operacie. This handler runs on the first click of a
    ''' double-click too, before Panel_nastroj_POLOTOVAR_DoubleClick.
    ''' </summary>
    Private Sub Panel_nastroj_POLOTOVAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nastroj_POLOTOVAR.Click
        Dim aktivna_operacia As Boolean
        aktivna_operacia = PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA()
        If aktivna_operacia = True Then Exit Sub
        LabeL_TYP_NASTROJ.Text = "POLOTOVAR"
        Me.Panel_nastroj_vrtak.BackgroundImage = Form1.TOOL_VR
        Me.Panel_nastroj_ZAVITNIK.BackgroundImage = Form1.TOOL_ZAVITNIK
        Me.Panel_nastroj_freza.BackgroundImage = Form1.TOOL_FR
        Me.Panel_nastroj_T_fr.BackgroundImage = Form1.TOOL_FR_T
        Me.Panel_nastroj_FR_ZAV.BackgroundImage = Form1.TOOL_FR_ZAV
        Me.Panel_nastroj_POLOTOVAR.BackgroundImage = Form1.TOOL_POLOTOVAR_ON
        Me.Panel_OPERACIE1.BackgroundImage = Nothing
        Me.Panel_OPERACIE2.BackgroundImage = Nothing
        Me.Panel_OPERACIE3.BackgroundImage = Nothing
        Me.Panel_OPERACIE4.BackgroundImage = Nothing
        Me.Panel_OPERACIE5.BackgroundImage = Nothing
        Me.Panel_OPERACIE6.BackgroundImage = Nothing
        Me.Label_operacie.Text = ""
    End Sub

    ''' <summary>
    ''' Opens Form_NASTROJ_ZAVITNIK in new-tool mode (UPRAVA = False), placed 200 right and 150 down
    ''' from this form.
    ''' </summary>
    Private Sub Panel_nastroj_ZAVITNIK_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nastroj_ZAVITNIK.DoubleClick
        Dim aktivna_operacia As Boolean
        aktivna_operacia = PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA()
        If aktivna_operacia = True Then Exit Sub

        Dim UMIESTNENIE_FORMULARU As New Point
        UMIESTNENIE_FORMULARU.X = Me.Location.X + 200
        UMIESTNENIE_FORMULARU.Y = Me.Location.Y + 150
        Form_NASTROJ_ZAVITNIK.Location = New Point(UMIESTNENIE_FORMULARU)
        Form1.FORMULAR_NASTROJ_ZAVITNIK = True
        Form1.FORMULAR_NASTROJ_ZAVITNIK_ZOBRAZENY = True
        Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA = False
        ' Both combo boxes are cleared before filling, so their indexes stay fixed: spindle index
        ' 0 is the first of two entries, and coolant index 1 is the second of four.
        Form_NASTROJ_ZAVITNIK.ComboBox_OTACANIE_VRETENA.Items.Clear()
        Form_NASTROJ_ZAVITNIK.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOPREDU)
        Form_NASTROJ_ZAVITNIK.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOZADU)
        Form_NASTROJ_ZAVITNIK.ComboBox_CHLADENIE.Items.Clear()
        Form_NASTROJ_ZAVITNIK.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_ZIADNE)
        Form_NASTROJ_ZAVITNIK.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VODA)
        Form_NASTROJ_ZAVITNIK.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VZDUCH)
        Form_NASTROJ_ZAVITNIK.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VNUTORNE)
        Form_NASTROJ_ZAVITNIK.ComboBox_OTACANIE_VRETENA.SelectedIndex = 0
        Form_NASTROJ_ZAVITNIK.ComboBox_CHLADENIE.SelectedIndex = 1
        ' PREKLAD_NASTROJ_ZAVITNIK runs after the flags and combo items are set and before the
        ' dialog is shown.
        PREKLAD_NASTROJ_ZAVITNIK()
        Form_NASTROJ_ZAVITNIK.Show()
    End Sub


End Class
