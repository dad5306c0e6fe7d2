' Copies caption text held in Form1 fields onto the controls of two dialogs, Form_NASTROJ_ZAVITNIK
' and Form_OPERACIE_DRAZKA_WAVE, and shows hover hints for the tool and operation panels of this
' form. POSTUP_PREDOSLI_NASTROJ scans the OPERACIE_FREZA entries of the process chosen in
' ComboBox_POSTUP backwards from a list position and reports the nearest entry with a recognised
' OPERACIA code. The Panel_OPERACIE4 double-click handler uses that result to pre-fill the tool
' diameter. It then sets the Form1 flags, applies captions through PREKLAD_OPERACIA_DRAZKA_WAVE
' and only then shows the dialog. The Form1 UPRAVA flags are shared state: they decide whether the
' caption routines also overwrite the default name field.
Imports System.Math
Imports System.IO.Ports
Imports System.Drawing.Graphics
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets every label, button and window caption of Form_NASTROJ_ZAVITNIK from Form1 fields. It
    ''' writes the default name into TextBox_popis only when FORMULAR_NASTROJ_ZAVITNIK_UPRAVA is
    ''' False.
    ''' </summary>
    Public Sub PREKLAD_NASTROJ_ZAVITNIK()
        Form_NASTROJ_ZAVITNIK.Text = Form1.PREKLAD_NASTROJ_ZAVITNIK
        Form_NASTROJ_ZAVITNIK.Label_nazov.Text = Form1.PREKLAD_NASTROJ_ZAVITNIK_LABEL_NAZOV
        Form_NASTROJ_ZAVITNIK.Label_pozicia.Text = Form1.PREKLAD_NASTROJ_ZAVITNIK_LABEL_POZICIA
        Form_NASTROJ_ZAVITNIK.Label_priemer.Text = Form1.PREKLAD_NASTROJ_ZAVITNIK_LABEL_PRIEMER
        Form_NASTROJ_ZAVITNIK.Label_zmysel_otacania_vretena.Text = Form1.PREKLAD_NASTROJ_ZAVITNIK_LABEL_SMER_VRETENA
        Form_NASTROJ_ZAVITNIK.Label_chladenie.Text = Form1.PREKLAD_NASTROJ_ZAVITNIK_LABEL_CHLADENIE
        Form_NASTROJ_ZAVITNIK.Button_ok.Text = Form1.PREKLAD_NASTROJ_ZAVITNIK_BUTTON_OK
        Form_NASTROJ_ZAVITNIK.Button_zrusit.Text = Form1.PREKLAD_NASTROJ_ZAVITNIK_BUTTON_CANCEL
        ' When an existing entry is being edited, leave before the name box so the text already
        ' loaded into it is kept; captions above are refreshed in both cases.
        If Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA = True Then Exit Sub

        Form_NASTROJ_ZAVITNIK.TextBox_popis.Text = Form1.PREKLAD_NASTROJ_ZAVITNIK_TEXT_BOX_DEFAULT_NAZOV


    End Sub


    ''' <summary>
    ''' Acts only when IGNORUJ_VYBER_LISTBOX is set. That flag is a one-shot request to undo the new
    ''' selection and return to POSLEDNY_SELEKTOVANY_INDEX_LISTBOX_POSTUP; with the flag clear, the
    ''' handler does nothing.
    ''' </summary>
    Private Sub ListBox_POSTUP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_POSTUP.SelectedIndexChanged

        If IGNORUJ_VYBER_LISTBOX = True Then
            ' Cleared first, so the request is honoured once per setting of the flag.
            IGNORUJ_VYBER_LISTBOX = False
            ' The handler is detached while SelectedIndex is set from code, so that assignment
            ' raises no nested call here, and it is re-attached right after.
            RemoveHandler ListBox_POSTUP.SelectedIndexChanged, AddressOf ListBox_POSTUP_SelectedIndexChanged
            ListBox_POSTUP.SelectedIndex = POSLEDNY_SELEKTOVANY_INDEX_LISTBOX_POSTUP
            AddHandler ListBox_POSTUP.SelectedIndexChanged, AddressOf ListBox_POSTUP_SelectedIndexChanged
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Result type of POSTUP_PREDOSLI_NASTROJ. ZNAK_PREDOSLEHO is the OPERACIA code of the entry
    ''' found (1, 2, 3, 4, 5 or 100), or -1 if none matched; INDEX_V_LISTBOXE is that entry's index,
    ''' or -1.
    ''' </summary>
    Public Structure PREDOSLI_NASTROJ

        Dim ZNAK_PREDOSLEHO As Integer
        Dim INDEX_V_LISTBOXE As Integer
        ''' <summary>
        ''' Stays -1 when nothing matched or when the match has code 100; callers only use the value
        ''' when it differs from -1.
        ''' </summary>
        Dim PRIEMER_PREDOSLEHO As Double
        ''' <summary>
        ''' Filled only for code 2; the function gives it no default, so otherwise it keeps the
        ''' structure's zero.
        ''' </summary>
        Dim RADIUS_PREDOSLEHO As Double
        ''' <summary>
        ''' Defaults to 1 and is overwritten from CELE_CISLO(1) only for code 4.
        ''' </summary>
        Dim PRE_ZAVITOVU_POCET_STUPANI_PLATKU As Integer
        ''' <summary>
        ''' Defaults to 2.0 and is overwritten from PLAVAJUCE_CISLO(2) only for code 3.
        ''' </summary>
        Dim VYSKA_OSTRIA_T_FREZY As Double

    End Structure

    ''' <summary>
    ''' Returns the first entry at or below INDEX whose OPERACIA code is recognised, checking INDEX
    ''' itself first, so an entry that carries a code is its own match. Unrecognised codes are
    ''' skipped. If nothing matches, or INDEX is negative so the loop never runs, the defaults set
    ''' below are returned.
    ''' </summary>
    Public Function POSTUP_PREDOSLI_NASTROJ(ByVal INDEX As Integer) As PREDOSLI_NASTROJ

        Dim PREDCHADZAJUCI_NASTROJ As PREDOSLI_NASTROJ
        ' These defaults are the "not found" answer and are returned unchanged when the loop ends
        ' without Exit For.
        PREDCHADZAJUCI_NASTROJ.ZNAK_PREDOSLEHO = -1
        PREDCHADZAJUCI_NASTROJ.INDEX_V_LISTBOXE = -1
        PREDCHADZAJUCI_NASTROJ.PRIEMER_PREDOSLEHO = -1
        PREDCHADZAJUCI_NASTROJ.PRE_ZAVITOVU_POCET_STUPANI_PLATKU = 1
        PREDCHADZAJUCI_NASTROJ.VYSKA_OSTRIA_T_FREZY = 2.0

        ' The counter climbs from -INDEX to 0, so I * -1 walks downward. For example, INDEX = 3
        ' gives I = -3, -2, -1, 0 and visits entries 3, 2, 1, 0 in that order.
        For I As Integer = -1 * INDEX To 0

            ' Codes 1 and 5 take only the diameter from PLAVAJUCE_CISLO(0). Code 2 also takes
            ' PLAVAJUCE_CISLO(1) as radius, code 3 also takes PLAVAJUCE_CISLO(2), and code 4 also
            ' takes CELE_CISLO(1).
            If (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).OPERACIA = 1) Then

                With PREDCHADZAJUCI_NASTROJ
                    .ZNAK_PREDOSLEHO = 1
                    .INDEX_V_LISTBOXE = I * -1
                    .PRIEMER_PREDOSLEHO = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).PLAVAJUCE_CISLO(0)
                End With
                ' The first match ends the search, so older entries are never looked at.
                Exit For

            ElseIf (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).OPERACIA = 2) Then

                With PREDCHADZAJUCI_NASTROJ
                    .ZNAK_PREDOSLEHO = 2
                    .INDEX_V_LISTBOXE = I * -1
                    .PRIEMER_PREDOSLEHO = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).PLAVAJUCE_CISLO(0)
                    .RADIUS_PREDOSLEHO = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).PLAVAJUCE_CISLO(1)
                End With
                Exit For

            ElseIf (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).OPERACIA = 3) Then

                With PREDCHADZAJUCI_NASTROJ
                    .ZNAK_PREDOSLEHO = 3
                    .INDEX_V_LISTBOXE = I * -1
                    .PRIEMER_PREDOSLEHO = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).PLAVAJUCE_CISLO(0)
                    .VYSKA_OSTRIA_T_FREZY = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).PLAVAJUCE_CISLO(2)
                End With
                Exit For

            ElseIf (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).OPERACIA = 4) Then

                With PREDCHADZAJUCI_NASTROJ
                    .ZNAK_PREDOSLEHO = 4
                    .INDEX_V_LISTBOXE = I * -1
                    .PRIEMER_PREDOSLEHO = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).PLAVAJUCE_CISLO(0)
                    .PRE_ZAVITOVU_POCET_STUPANI_PLATKU = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).CELE_CISLO(1)
                End With
                Exit For

            ElseIf (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).OPERACIA = 100) Then

                ' Code 100 also ends the search but reports diameter -1, so callers do not
                ' pre-fill a diameter, even if an earlier entry has one.
                With PREDCHADZAJUCI_NASTROJ
                    .ZNAK_PREDOSLEHO = 100
                    .INDEX_V_LISTBOXE = I * -1
                    .PRIEMER_PREDOSLEHO = -1
                End With
                Exit For

            ElseIf (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).OPERACIA = 5) Then

                With PREDCHADZAJUCI_NASTROJ
                    .ZNAK_PREDOSLEHO = 5
                    .INDEX_V_LISTBOXE = I * -1
                    .PRIEMER_PREDOSLEHO = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I * -1).PLAVAJUCE_CISLO(0)
                End With
                Exit For

            End If

        Next


        Return PREDCHADZAJUCI_NASTROJ

    End Function

    Private Sub ListBox_POSTUP_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_POSTUP.DockChanged

    End Sub


    ''' <summary>
    ''' Opens the wave-groove dialog, but only when this form's tool type label reads "FR_VAL"; for
    ''' other types only the cursor flickers.
    ''' </summary>
    Private Sub Panel_OPERACIE4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE4.DoubleClick

        ' When the guard returns True, nothing is changed, not even the cursor.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub

        ' The wait cursor is put back to Arrow on the empty-list exit and at the end.
        Me.Cursor = Cursors.WaitCursor

        If Label_TYP_NASTROJ.Text = "FR_VAL" Then


            Dim PREDOSLY_NASTROJ As PREDOSLI_NASTROJ
            Dim ZAREZKA_POZICIA As Point = New Point

            ' Places the dialog 200 px right and 150 px down from this form's top-left corner; a
            ' form at (100, 50) puts it at (300, 200).
            ZAREZKA_POZICIA.X = Me.Location.X + 200
            ZAREZKA_POZICIA.Y = Me.Location.Y + 150
            Form_OPERACIE_DRAZKA_WAVE.Location = New Point(ZAREZKA_POZICIA)



            ' With no rows there is nothing to scan, so the user is told and the dialog is not
            ' opened.
            If ListBox_POSTUP.Items.Count = 0 Then
                MsgBox("Nieje frézovací nástroj!")
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If


            ' With no selection, the search starts at the last row; five rows give start index 4.
            ' The list position is used directly as an OPERACIE_FREZA index.
            If ListBox_POSTUP.SelectedIndex = -1 Then
                PREDOSLY_NASTROJ = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1)
                ' The Double diameter is converted to the Decimal Value. NumericUpDown raises
                ' ArgumentOutOfRangeException if it falls outside Minimum..Maximum.
                If PREDOSLY_NASTROJ.PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_DRAZKA_WAVE.NumericUpDown_priemer_nastroja.Value = PREDOSLY_NASTROJ.PRIEMER_PREDOSLEHO
            End If

            ' With a selection, the search starts at the selected row. This and the block above
            ' are exclusive, since nothing in between changes the list selection.
            If ListBox_POSTUP.SelectedIndex <> -1 Then
                PREDOSLY_NASTROJ = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex)
                If PREDOSLY_NASTROJ.PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_DRAZKA_WAVE.NumericUpDown_priemer_nastroja.Value = PREDOSLY_NASTROJ.PRIEMER_PREDOSLEHO
            End If

            ' These flags are set before the caption routine and Show. UPRAVA = False marks a new
            ' operation, so the routine also writes the default operation name.
            Form1.FORMULAR_OPERACIA_DRAZKA_WAVE = True
            Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_FORMULAR_ZOBRAZENY = True 'Aby sa nezacyklil zapis zapis a zobrazenie formulara, na koniec rozume zmen na false.
            Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA = False

            ' ReDim to upper bound -1 leaves the array with zero elements, dropping any items
            ' recorded by an earlier opening of the dialog.
            ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(-1)
            Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_PREMENNE_DOSADENE_DO_FORMULARU = True

            ' Captions are applied before Show, so the dialog first appears already labelled.
            PREKLAD_OPERACIA_DRAZKA_WAVE()
            Form_OPERACIE_DRAZKA_WAVE.Show()

        End If

        Me.Cursor = Cursors.Arrow


    End Sub

    ''' <summary>
    ''' Sets the window, tab, label, check box, radio button and button captions of
    ''' Form_OPERACIE_DRAZKA_WAVE from Form1 fields. The operation name box is reset to its default
    ''' only when not editing.
    ''' </summary>
    Public Sub PREKLAD_OPERACIA_DRAZKA_WAVE()

        Form_OPERACIE_DRAZKA_WAVE.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE
        Form_OPERACIE_DRAZKA_WAVE.TabPage1.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_TABCONTROL_HLAVNE
        Form_OPERACIE_DRAZKA_WAVE.TabPage2.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_TABCONTROL_VYSKY_A_HLBKY
        Form_OPERACIE_DRAZKA_WAVE.TabPage3.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_TABCONTROL_STARTY_A_KONCE
        Form_OPERACIE_DRAZKA_WAVE.TabPage4.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_TABCONTROL_PARMATRE_DRAHY

        Form_OPERACIE_DRAZKA_WAVE.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PARMATRE_DRAHY
        Form_OPERACIE_DRAZKA_WAVE.Label_profily.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PROFILY
        Form_OPERACIE_DRAZKA_WAVE.Label_pridavok_xy.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PRIDAVOK_XY
        Form_OPERACIE_DRAZKA_WAVE.Label_sirka_drazky.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_SIRKA_DRAZKY
        Form_OPERACIE_DRAZKA_WAVE.Label_zaber_ap.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_ZABER_AP
        Form_OPERACIE_DRAZKA_WAVE.Label_zarezanie_hlbka_zaberu.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_STUPANIE_SPIRALY
        Form_OPERACIE_DRAZKA_WAVE.Label_zarezanie_ap.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_ZABER_AP_SPIRALY
        Form_OPERACIE_DRAZKA_WAVE.Label_zarezanie_percento_polomeru.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PERCENTO_POLOMERU_PRE_ZAREZANIE
        Form_OPERACIE_DRAZKA_WAVE.Label_priemer_nastroja.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PRIEMER_NASTROJA
        Form_OPERACIE_DRAZKA_WAVE.Label_otacky.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_OTACKY_VRETENA
        Form_OPERACIE_DRAZKA_WAVE.Label_posuv.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_POSUV
        Form_OPERACIE_DRAZKA_WAVE.Label_prisuv.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PRISUV
        Form_OPERACIE_DRAZKA_WAVE.Label_prejazd.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PREJAZD
        Form_OPERACIE_DRAZKA_WAVE.Label_startovacia_z.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_STARTOVACIA_Z
        Form_OPERACIE_DRAZKA_WAVE.Label_cielova_z.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_CIELOVA_Z
        Form_OPERACIE_DRAZKA_WAVE.Label_hlbka_zaberu.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_HLBKA_ZABERU
        Form_OPERACIE_DRAZKA_WAVE.Label_z_do_zaberu.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_BEZPECNE_ZAREZANIE_Z
        Form_OPERACIE_DRAZKA_WAVE.Label_predlzit_start.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PREDLZIT_START
        Form_OPERACIE_DRAZKA_WAVE.Label_predlzit_koniec.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PREDLZIT_KONIEC
        Form_OPERACIE_DRAZKA_WAVE.Label_posuv_prejazdu_ku_dalsiemu.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_POSUV_KU_DALSIEMU_ZABERU
        Form_OPERACIE_DRAZKA_WAVE.Label_nabeh_polomer.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_POLOMER_NABEHU
        Form_OPERACIE_DRAZKA_WAVE.Label_vybeh_polomer.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_POLOMER_VYBEHU

        Form_OPERACIE_DRAZKA_WAVE.CheckBox_susledne.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_CHECKBOX_SUSLEDNE
        Form_OPERACIE_DRAZKA_WAVE.CheckBox_ucelene_zony.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_CHECKBOX_UCELIT_NA_ZONY
        Form_OPERACIE_DRAZKA_WAVE.CheckBox_medzizaber_v_rohoch.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_CHECKBOX_MEDZIZABER_V_SPOJNICIACH
        Form_OPERACIE_DRAZKA_WAVE.CheckBox_zarezanie.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_CHECKBOX_NA_ZACIATKU_ZAREZAT_PO_SPIRALE
        Form_OPERACIE_DRAZKA_WAVE.GroupBox_zarezanie.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_GROUPBOX_SPIRALOVE_ZAREZANIE

        Form_OPERACIE_DRAZKA_WAVE.RadioButton_strana_A.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_RADIOBUTTON_STRANA_A
        Form_OPERACIE_DRAZKA_WAVE.RadioButton_strana_B.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_RADIOBUTTON_STRANA_B

        Form_OPERACIE_DRAZKA_WAVE.Button_pridaj_profil.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_BUTTON_PRIDAJ_PROFIL
        Form_OPERACIE_DRAZKA_WAVE.Button_zmazat.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_BUTTON_ZMAZ_PROFIL
        Form_OPERACIE_DRAZKA_WAVE.Button_OK.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_BUTTON_OK
        Form_OPERACIE_DRAZKA_WAVE.Button_ZRUSIT.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_BUTTON_ZRUSIT

        ' In edit mode, return here so the name already loaded for the operation survives.
        If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA = True Then Exit Sub
        Form_OPERACIE_DRAZKA_WAVE.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_TEXTBOX_NAZOV_OPERACIE

    End Sub

    ''' <summary>
    ''' Each tool panel shows its hint in Label_komentar_nastroj on mouse enter; the matching
    ''' MouseLeave handlers below clear it to an empty string.
    ''' </summary>
    Private Sub Panel_nastroj_vrtak_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_vrtak.MouseEnter
        Label_komentar_nastroj.Text = Form1.PREKLAD_POSTUP_TOOL_VRTAK
    End Sub

    Private Sub Panel_nastroj_ZAVITNIK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_ZAVITNIK.MouseEnter
        Label_komentar_nastroj.Text = Form1.PREKLAD_POSTUP_TOOL_ZAVITNIK
    End Sub

    Private Sub Panel_nastroj_freza_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_freza.MouseEnter
        Label_komentar_nastroj.Text = Form1.PREKLAD_POSTUP_TOOL_FREZA_VAL
    End Sub

    Private Sub Panel_nastroj_T_fr_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_T_fr.MouseEnter
        Label_komentar_nastroj.Text = Form1.PREKLAD_POSTUP_TOOL_FREZA_NA_T
    End Sub

    Private Sub Panel_nastroj_FR_ZAV_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_FR_ZAV.MouseEnter
        Label_komentar_nastroj.Text = Form1.PREKLAD_POSTUP_TOOL_ZAVITOVA_FREZA
    End Sub

    Private Sub Panel_nastroj_POLOTOVAR_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_POLOTOVAR.MouseEnter
        Label_komentar_nastroj.Text = Form1.PREKLAD_POSTUP_TOOL_POLOTOVAR
    End Sub

    ''' <summary>
    ''' The hint depends on the type code in Label_TYP_NASTROJ: panel 1 has text for five codes,
    ''' panel 2 for "FR_VAL" and "VR", and panels 3 and 4 only for "FR_VAL". For any other code the
    ''' label is left as it was.
    ''' </summary>
    Private Sub Panel_OPERACIE1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE1.MouseEnter

        If Label_TYP_NASTROJ.Text = "FR_ZAV" Then Label_operacie_komentar.Text = Form1.PREKLAD_FREZOVANIE_ZAVITU_SPIRALOVE_FREZOVANIE
        If Label_TYP_NASTROJ.Text = "FR_VAL" Then Label_operacie_komentar.Text = Form1.PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_ROVINNA
        If Label_TYP_NASTROJ.Text = "FR_T" Then Label_operacie_komentar.Text = Form1.PREKLAD_FREZOVANIE_T_FREZOV_PROFILOVANIE
        If Label_TYP_NASTROJ.Text = "VR" Then Label_operacie_komentar.Text = Form1.PREKLAD_VRTACIE_OPERACIE_NAVRTAVANIE
        If Label_TYP_NASTROJ.Text = "ZAV" Then Label_operacie_komentar.Text = Form1.PREKLAD_ZAVITOVE_OPERACIE_STANDARTNY_ZAV_CYKLUS


    End Sub

    Private Sub Panel_OPERACIE2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE2.MouseEnter

        If Label_TYP_NASTROJ.Text = "FR_VAL" Then Label_operacie_komentar.Text = Form1.PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_PROFILOVANIE
        If Label_TYP_NASTROJ.Text = "VR" Then Label_operacie_komentar.Text = Form1.PREKLAD_VRTACIE_OPERACIE_VRTANIE

    End Sub

    Private Sub Panel_OPERACIE3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE3.MouseEnter
        If Label_TYP_NASTROJ.Text = "FR_VAL" Then Label_operacie_komentar.Text = Form1.PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_DRAZKA_OBYC
    End Sub

    Private Sub Panel_OPERACIE4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE4.MouseEnter

        If Label_TYP_NASTROJ.Text = "FR_VAL" Then Label_operacie_komentar.Text = Form1.PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_DRAZKA_WAVE
    End Sub

    ''' <summary>
    ''' Leaving any operation panel empties the hint, so a panel with no text for the current type
    ''' shows nothing.
    ''' </summary>
    Private Sub Panel_OPERACIE1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE1.MouseLeave
        Label_operacie_komentar.Text = ""
    End Sub

    Private Sub Panel_OPERACIE2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE2.MouseLeave
        Label_operacie_komentar.Text = ""
    End Sub

    Private Sub Panel_OPERACIE3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE3.MouseLeave
        Label_operacie_komentar.Text = ""
    End Sub

    Private Sub Panel_OPERACIE4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE4.MouseLeave
        Label_operacie_komentar.Text = ""
    End Sub

    Private Sub Panel_nastroj_vrtak_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_vrtak.MouseLeave
        Label_komentar_nastroj.Text = ""
    End Sub

    Private Sub Panel_nastroj_ZAVITNIK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_ZAVITNIK.MouseLeave
        Label_komentar_nastroj.Text = ""
    End Sub

    Private Sub Panel_nastroj_freza_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_freza.MouseLeave
        Label_komentar_nastroj.Text = ""
    End Sub

    Private Sub Panel_nastroj_T_fr_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_T_fr.MouseLeave
        Label_komentar_nastroj.Text = ""
    End Sub

    Private Sub Panel_nastroj_POLOTOVAR_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_POLOTOVAR.MouseLeave
        Label_komentar_nastroj.Text = ""
    End Sub

    Private Sub Panel_nastroj_FR_ZAV_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_FR_ZAV.MouseLeave
        Label_komentar_nastroj.Text = ""
    End Sub

    ''' <summary>
    ''' A click on the form background only runs the guard procedure; whatever it returns, nothing
    ''' else follows.
    ''' </summary>
    Private Sub Form_POSTUP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
    End Sub

End Class
