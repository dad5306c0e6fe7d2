''' <summary>
''' Uprava kroku postupu dvojklikom v zozname: otvori dialog nastroja alebo operacie kroku tak, ako
''' ho otvara jeho panel, prepne ho do upravy (FORMULAR_*_UPRAVA, _UPRAVA_INDEX) a naplni ho
''' hodnotami kroku; OK dialogu zapise krok na jeho miesto. Polotovar (100) otvori Form_POLOTOVAR.
''' </summary>
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Double-clicking a step opens the dialog that matches its OPERACIA code and loads the step's
    ''' values into it. Codes 1 to 5 are tools, 100 is stock material, and every other code goes to
    ''' UPRAV_OPERACIU. The list box index is used directly as the OPERACIE_FREZA index, just as in
    ''' POSTUP_PREDOSLI_NASTROJ, so the list rows and the array must stay in the same order.
    ''' </summary>
    Private Sub ListBox_POSTUP_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_POSTUP.DoubleClick
        ' A True result ends the handler before anything is opened. UPRAV_OPERACIU calls the same
        ' check again after it opens a panel.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
        Dim INDEX As Integer = ListBox_POSTUP.SelectedIndex
        ' A double click with no row selected has no step to edit.
        If INDEX = -1 Then Exit Sub
        ' The step is read from the plan chosen in ComboBox_POSTUP, so that combo box must have a
        ' selection.
        Dim O As Form1.FREZOVACIE_OPERACIE = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(INDEX)

        Select Case O.OPERACIA
            Case 1
                ' The panel handler runs first, as it does when a tool is added. The edit flag and
                ' index are set after it returns, and then NAPLN_NASTROJ writes the step's own
                ' name and values over whatever the handler put in the fields.
                Panel_nastroj_vrtak_DoubleClick(sender, e)
                Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA = True
                Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX = INDEX
                NAPLN_NASTROJ(O, Form_NASTROJ_VRTAK.TextBox_popis, Form_NASTROJ_VRTAK.NumericUpDown_POZICIA, Form_NASTROJ_VRTAK.NumericUpDown_PRIEMER, Form_NASTROJ_VRTAK.ComboBox_OTACANIE_VRETENA, Form_NASTROJ_VRTAK.ComboBox_CHLADENIE)
            Case 2
                Panel_nastroj_freza_DoubleClick(sender, e)
                Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA = True
                Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX = INDEX
                NAPLN_NASTROJ(O, Form_NASTROJ_FR_VAL.TextBox_popis, Form_NASTROJ_FR_VAL.NumericUpDown_POZICIA, Form_NASTROJ_FR_VAL.NumericUpDown_PRIEMER, Form_NASTROJ_FR_VAL.ComboBox_OTACANIE_VRETENA, Form_NASTROJ_FR_VAL.ComboBox_CHLADENIE)
                ' Code 2 keeps its radius in PLAVAJUCE_CISLO(1), the same slot
                ' POSTUP_PREDOSLI_NASTROJ reads. CDec is needed because NumericUpDown.Value is a
                ' Decimal, and a value outside the control's Minimum and Maximum raises
                ' ArgumentOutOfRangeException.
                Form_NASTROJ_FR_VAL.NumericUpDown_radius.Value = CDec(O.PLAVAJUCE_CISLO(1))
            Case 3
                Panel_nastroj_T_fr_DoubleClick(sender, e)
                Form1.FORMULAR_NASTROJ_FR_T_UPRAVA = True
                Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX = INDEX
                NAPLN_NASTROJ(O, Form_NASTROJ_FR_T.TextBox_popis, Form_NASTROJ_FR_T.NumericUpDown_POZICIA, Form_NASTROJ_FR_T.NumericUpDown_PRIEMER, Form_NASTROJ_FR_T.ComboBox_OTACANIE_VRETENA, Form_NASTROJ_FR_T.ComboBox_CHLADENIE)
                ' For code 3, slot 1 fills the shank field and slot 2 the edge length.
                ' POSTUP_PREDOSLI_NASTROJ reads that same slot 2 as VYSKA_OSTRIA_T_FREZY.
                Form_NASTROJ_FR_T.NumericUpDown_PRIEMER_STOPKY.Value = CDec(O.PLAVAJUCE_CISLO(1))
                Form_NASTROJ_FR_T.NumericUpDown_DLZKA_OSTRIA.Value = CDec(O.PLAVAJUCE_CISLO(2))
            Case 4
                Panel_nastroj_FR_ZAV_DoubleClick(sender, e)
                Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA = True
                Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX = INDEX
                NAPLN_NASTROJ(O, Form_NASTROJ_FR_ZAV.TextBox_popis, Form_NASTROJ_FR_ZAV.NumericUpDown_POZICIA, Form_NASTROJ_FR_ZAV.NumericUpDown_PRIEMER, Form_NASTROJ_FR_ZAV.ComboBox_OTACANIE_VRETENA, Form_NASTROJ_FR_ZAV.ComboBox_CHLADENIE)
                ' CELE_CISLO(1) is the slot POSTUP_PREDOSLI_NASTROJ returns as
                ' PRE_ZAVITOVU_POCET_STUPANI_PLATKU for code 4.
                Form_NASTROJ_FR_ZAV.NumericUpDown_POCET_ZAVITOV.Value = O.CELE_CISLO(1)
                Form_NASTROJ_FR_ZAV.NumericUpDown_priemer_stopky.Value = CDec(O.PLAVAJUCE_CISLO(1))
            Case 5
                Panel_nastroj_ZAVITNIK_DoubleClick(sender, e)
                Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA = True
                Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA_INDEX = INDEX
                NAPLN_NASTROJ(O, Form_NASTROJ_ZAVITNIK.TextBox_popis, Form_NASTROJ_ZAVITNIK.NumericUpDown_POZICIA, Form_NASTROJ_ZAVITNIK.NumericUpDown_PRIEMER, Form_NASTROJ_ZAVITNIK.ComboBox_OTACANIE_VRETENA, Form_NASTROJ_ZAVITNIK.ComboBox_CHLADENIE)
            Case 100
                ' A stock step is found by comparing its RETAZEC(0) with each stock's
                ' NAZOV_POLOTOVARU. If no name matches, nothing opens. There is no Exit For, so
                ' UPRAV_POLOTOVAR is called once for each matching stock.
                For I As Integer = 0 To Form1.POLOTOVAR.Length - 1
                    If Form1.POLOTOVAR(I).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU = O.RETAZEC(0) Then Form_LIST_POLOTOVAROV.UPRAV_POLOTOVAR(I, Me.Location)
                Next
            Case Else
                ' Every code not listed above goes here, including codes that UPRAV_OPERACIU
                ' itself does not list.
                UPRAV_OPERACIU(O, INDEX, sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Operacia sa otvara panelom operacie pri zvolenom nastroji kroku (ako pri vkladani); ak sa
    ''' dialog otvoril, prepne sa do upravy a naplni hodnotami kroku v poradi slotov jeho OK.
    ''' </summary>
    Private Sub UPRAV_OPERACIU(ByVal O As Form1.FREZOVACIE_OPERACIE, ByVal INDEX As Integer, ByVal sender As Object, ByVal e As System.EventArgs)
        ' The first Select chooses the tool panel for the code. Codes 20 to 25, and any unlisted
        ' code, use the end-mill panel. The tool must be chosen first because operation panels
        ' check the tool type: Panel_OPERACIE4_DoubleClick, for example, opens its dialog only
        ' when Label_TYP_NASTROJ.Text is FR_VAL.
        Select Case O.OPERACIA
            Case 10, 11 : Panel_nastroj_vrtak_Click(sender, e)
            Case 12 : Panel_nastroj_ZAVITNIK_Click(sender, e)
            Case 30 : Panel_nastroj_T_fr_Click(sender, e)
            Case 40 : Panel_nastroj_FR_ZAV_Click(sender, e)
            Case Else : Panel_nastroj_freza_Click(sender, e)
        End Select
        ' The second Select opens the operation panel. Codes 11 and 21 share panel 2, which
        ' matches the VR and FR_VAL hints in Panel_OPERACIE2_MouseEnter. Codes 10, 12, 20, 30 and
        ' 40 reach panel 1 through Case Else.
        Select Case O.OPERACIA
            Case 11, 21 : Panel_OPERACIE2_DoubleClick(sender, e)
            Case 22 : Panel_OPERACIE3_DoubleClick(sender, e)
            Case 23 : Panel_OPERACIE4_DoubleClick(sender, e)
            Case 24 : Panel_OPERACIE5_DoubleClick(sender, e)
            Case 25 : Panel_OPERACIE6_DoubleClick(sender, e)
            Case Else : Panel_OPERACIE1_DoubleClick(sender, e)
        End Select
        ' panel dialog neotvoril (napr. predosly nastroj nie je freza)
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = False Then Exit Sub

        ' Each branch sets its edit flag after the panel has run. This order matters:
        ' Panel_OPERACIE4_DoubleClick sets FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA to False, so
        ' setting it True any earlier would be undone.
        Select Case O.OPERACIA
            Case 10
                Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA = True
                Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX = INDEX
                With Form_OPERACIE_NAVRTAT
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    ' PREPINAC(0) True checks return to the clearance plane, and False checks
                    ' return to the approach plane.
                    NAPLN_PREPINAC(.RadioButton_navrat_na_prejazd, .RadioButton_navrat_na_nabeh, O.PREPINAC(0))
                    .CheckBox_casova_vydrz.Checked = O.PREPINAC(1)
                    .NumericUpDown_otacky_s.Value = O.CELE_CISLO(0)
                    ' The controls are listed in slot order, so PLAVAJUCE_CISLO(0) goes to
                    ' prejazd, (1) to nabeh, and so on up to (5) for the dwell time.
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_nabeh, .NumericUpDown_startovacia_rovina, .NumericUpDown_cielova_hlbka, .NumericUpDown_posuv_f, .NumericUpDown_casova_vydrz}, O.PLAVAJUCE_CISLO)
                    ' ToArray gives the dialog its own array, so adding or removing points there
                    ' does not resize the step's BODY. The list box refresh runs only after this
                    ' array is set.
                    Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B = O.BODY.ToArray()
                    .OBNOV_LIST_BOX_NAVRTAVANIE()
                End With
            Case 11
                Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA = True
                Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX = INDEX
                With Form_OPERACIE_DEGRESIVNE_VRTAT
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    NAPLN_PREPINAC(.RadioButton_navrat_na_prejazd, .RadioButton_navrat_na_nabeh, O.PREPINAC(0))
                    .NumericUpDown_otacky_s.Value = O.CELE_CISLO(0)
                    ' Slot meanings are set per code. Here slot 1 is the measuring plane, while
                    ' for code 10 it is the approach.
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_odmeriavacia_rovina, .NumericUpDown_cielova_hlbka, .NumericUpDown_nabeh, .NumericUpDown_ubytok_na_zaber, .NumericUpDown_posuv_f}, O.PLAVAJUCE_CISLO)
                    Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B = O.BODY.ToArray()
                    .OBNOV_LIST_BOX_DEGRESIVNE_VRTAT()
                End With
            Case 12
                Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA = True
                Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX = INDEX
                With Form_OPERACIE_ZAVITOVAT
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    NAPLN_PREPINAC(.RadioButton_navrat_na_prejazd, .RadioButton_navrat_na_nabeh, O.PREPINAC(0))
                    .CheckBox_casova_vydrz.Checked = O.PREPINAC(1)
                    ' PREPINAC(2) chooses between the feed and pitch radio buttons. True selects
                    ' feed.
                    NAPLN_PREPINAC(.RadioButton_posuvom, .RadioButton_stupanim, O.PREPINAC(2))
                    .NumericUpDown_otacky_s.Value = O.CELE_CISLO(0)
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_odmeriavacia_rovina, .NumericUpDown_cielova_hlbka, .NumericUpDown_nabeh, .NumericUpDown_posuv_f, .NumericUpDown_casova_vydrz, .NumericUpDown_stupanie_p}, O.PLAVAJUCE_CISLO)
                    Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B = O.BODY.ToArray()
                    .OBNOV_LIST_BOX_ZAVITOVAT()
                End With
            Case 20
                Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA = True
                Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA_INDEX = INDEX
                ' This flag stays False while the controls and profile list are filled. It is set
                ' True only when all of them hold the step's values, just before the OBNOV refresh
                ' call.
                Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_PREMENNE_DOSADENE_DO_FORMULARU = False
                With Form_OPERACIE_FREZOVAT_ROVINU
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    .CheckBox_optimalne.Checked = O.PREPINAC(0)
                    .CheckBox_zony.Checked = O.PREPINAC(1)
                    .CheckBox_napojenie_plynulo.Checked = O.PREPINAC(2)
                    .NumericUpDown_otacky_s.Value = O.CELE_CISLO(0)
                    ' Thirteen controls are passed, so PLAVAJUCE_CISLO slots 0 to 12 are read.
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_start_hlbka, .NumericUpDown_cielova_hlbka, .NumericUpDown_ubytok_na_zaber, .NumericUpDown_priemer_nastroja, .NumericUpDown_roztec_riadkov_percenta, .NumericUpDown_uhol_riadkov, .NumericUpDown_kratky_prejazd, .NumericUpDown_nabeh, .NumericUpDown_vybeh, .NumericUpDown_posuv_f, .NumericUpDown_nabeh_Z_do_zaberu, .NumericUpDown_prisuv}, O.PLAVAJUCE_CISLO)
                    ' This resolves the step's profile names into the Form1 profile array for this
                    ' dialog and into its list box.
                    NAPLN_PROFILY(O.TVORIACE_PROFILY, Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED, .ListBox_profily)
                    Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_PREMENNE_DOSADENE_DO_FORMULARU = True
                    .OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
                End With
            Case 21
                Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA = True
                Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA_INDEX = INDEX
                Form1.FORMULAR_OPERACIA_PROFILOVAT_PREMENNE_DOSADENE_DO_FORMULARU = False
                With Form_OPERACIE_PROFILOVAT
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    .CheckBox_susledne.Checked = O.PREPINAC(0)
                    .CheckBox_s_korekciou.Checked = O.PREPINAC(1)
                    .CheckBox_po_spirale.Checked = O.PREPINAC(2)
                    NAPLN_PREPINAC(.RadioButton_strana_A, .RadioButton_strana_B, O.PREPINAC(3))
                    NAPLN_PREPINAC(.RadioButton_kratky_prejazd_pracovnym_posuvom, .RadioButton_kratky_prejazd_rychloposuvom, O.PREPINAC(5))
                    .CheckBox_rovnaky_nabeh_vybeh.Checked = O.PREPINAC(6)
                    ' PREPINAC(7) True selects strategy 0, and False selects strategy 1.
                    If O.PREPINAC(7) = True Then .ComboBox_strategia.SelectedIndex = 0 Else .ComboBox_strategia.SelectedIndex = 1
                    .NumericUpDown_otacky.Value = O.CELE_CISLO(0)
                    .NumericUpDown_register_korekcie.Value = O.CELE_CISLO(1)
                    ' The stored integer is used directly as SelectedIndex. A value beyond the
                    ' item count raises ArgumentOutOfRangeException, and -1 leaves nothing
                    ' selected.
                    .ComboBox_zaciatok_nabehu.SelectedIndex = O.CELE_CISLO(2)
                    .ComboBox_typ_nabehu.SelectedIndex = O.CELE_CISLO(3)
                    .ComboBox_typ_vybehu.SelectedIndex = O.CELE_CISLO(4)
                    ' Twenty-two controls are passed, which reads slots 0 to 21.
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_start_hlbka, .NumericUpDown_cielova_hlbka, .NumericUpDown_ubytok_na_zaber, .NumericUpDown_priemer_nastroja, .NumericUpDown_nabeh_Z_do_zaberu, .NumericUpDown_posuv, .NumericUpDown_prisuv, .NumericUpDown_predlz_zaciatok, .NumericUpDown_predlz_koniec, .NumericUpDown_prejazd_cez_uzatvorenie, .NumericUpDown_uhol_nabehu, .NumericUpDown_nabeh_R, .NumericUpDown_dlzka_nabehu, .NumericUpDown_kolme_priblizenie_nabeh, .NumericUpDown_uhol_vybehu, .NumericUpDown_vybeh_R, .NumericUpDown_dlzka_vybehu, .NumericUpDown_kolme_priblizenie_vybeh, .NumericUpDown_kratky_prejazd, .NumericUpDown_minimany_r_vo_vnutry_rohu, .NumericUpDown_pridavok_XY}, O.PLAVAJUCE_CISLO)
                    NAPLN_PROFILY(O.TVORIACE_PROFILY, Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED, .ListBox_profilovanie_profily)
                    Form1.FORMULAR_OPERACIA_PROFILOVAT_PREMENNE_DOSADENE_DO_FORMULARU = True
                    .OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
                End With
            Case 22
                Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA = True
                Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA_INDEX = INDEX
                Form1.FORMULAR_OPERACIA_DRAZKA_PREMENNE_DOSADENE_DO_FORMULARU = False
                With Form_OPERACIE_DRAZKA
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    ' Here the spindle speed is CELE_CISLO(1), because slot 0 holds the variant.
                    ' Code 21 keeps speed in slot 0.
                    NAPLN_PREPINAC(.RadioButton_strana_A, .RadioButton_strana_B, O.PREPINAC(0))
                    .ComboBox_prevedenie.SelectedIndex = O.CELE_CISLO(0)
                    .NumericUpDown_otacky.Value = O.CELE_CISLO(1)
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_start_hlbka, .NumericUpDown_cielova_hlbka, .NumericUpDown_ubytok_na_zaber, .NumericUpDown_nabeh_Z_do_zaberu, .NumericUpDown_priemer_nastroja, .NumericUpDown_posuv, .NumericUpDown_prisuv, .NumericUpDown_predlzit_start, .NumericUpDown_predlzit_koniec, .NumericUpDown_posuv_spat}, O.PLAVAJUCE_CISLO)
                    NAPLN_PROFILY(O.TVORIACE_PROFILY, Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED, .ListBox_drazka_profily)
                    Form1.FORMULAR_OPERACIA_DRAZKA_PREMENNE_DOSADENE_DO_FORMULARU = True
                    .OBNOV_INSTRUKCIU_DRAZKA_POSTUP()
                End With
            Case 23
                Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA = True
                Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA_INDEX = INDEX
                Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_PREMENNE_DOSADENE_DO_FORMULARU = False
                With Form_OPERACIE_DRAZKA_WAVE
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    NAPLN_PREPINAC(.RadioButton_strana_A, .RadioButton_strana_B, O.PREPINAC(0))
                    .CheckBox_zarezanie.Checked = O.PREPINAC(1)
                    .CheckBox_susledne.Checked = O.PREPINAC(2)
                    .CheckBox_medzizaber_v_rohoch.Checked = O.PREPINAC(3)
                    .CheckBox_ucelene_zony.Checked = O.PREPINAC(4)
                    .NumericUpDown_otacky.Value = O.CELE_CISLO(0)
                    ' Slot 5 overwrites the tool diameter that Panel_OPERACIE4_DoubleClick copied
                    ' from the previous tool. The step's stored diameter wins.
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_start_hlbka, .NumericUpDown_cielova_hlbka, .NumericUpDown_ubytok_na_zaber, .NumericUpDown_nabeh_Z_do_zaberu, .NumericUpDown_priemer_nastroja, .NumericUpDown_posuv, .NumericUpDown_prisuv, .NumericUpDown_predlzit_start, .NumericUpDown_predlzit_koniec, .NumericUpDown_sirka_drazky, .NumericUpDown_zaber_ap, .NumericUpDown_vybeh_zo_zaberu, .NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu, .NumericUpDown_hlbka_zaberu_spiraly, .NumericUpDown_zaber_ap_spirala, .NumericUpDown_percento_polomeru_nastroja_pre_zarezanie, .NumericUpDown_pridavok_xy, .NumericUpDown_nabeh_do_zaberu}, O.PLAVAJUCE_CISLO)
                    ' Panel_OPERACIE4_DoubleClick emptied this array. NAPLN_PROFILY replaces it
                    ' with the step's resolved profiles.
                    NAPLN_PROFILY(O.TVORIACE_PROFILY, Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED, .ListBox_drazka_wave_profily)
                    Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_PREMENNE_DOSADENE_DO_FORMULARU = True
                    .OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
                End With
            Case 24
                Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA = True
                Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA_INDEX = INDEX
                Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PREMENNE_DOSADENE_DO_FORMULARU = False
                With Form_OPERACIE_RIADKOVAT_HRANU
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    .CheckBox_strma_stena_na_zaciatku.Checked = O.PREPINAC(0)
                    .CheckBox_rovinna_oblast_na_spodu.Checked = O.PREPINAC(1)
                    NAPLN_PREPINAC(.RadioButton_strana_A, .RadioButton_strana_B, O.PREPINAC(2))
                    .NumericUpDown_otacky.Value = O.CELE_CISLO(0)
                    .ComboBox_zaciatok_nabehu.SelectedIndex = O.CELE_CISLO(1)
                    ' The strategy is stored one higher than the combo index. A stored 1 selects
                    ' item 0 and a stored 2 selects item 1, while a stored 0 gives -1, which
                    ' leaves nothing selected.
                    .ComboBox_strategia.SelectedIndex = O.CELE_CISLO(2) - 1
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_start_hlbka, .NumericUpDown_ubytok_na_zaber, .NumericUpDown_priemer_nastroja, .NumericUpDown_radius_nastroja, .NumericUpDown_drsnost, .NumericUpDown_posuv, .NumericUpDown_prisuv, .NumericUpDown_predlz_zaciatok, .NumericUpDown_predlz_koniec, .NumericUpDown_prejazd_cez_uzatvorenie, .NumericUpDown_nabeh, .NumericUpDown_pridavok_XY, .NumericUpDown_uhol_hrany, .NumericUpDown_dlzka_hrany, .NumericUpDown_najazd_na_bezpecne_Z}, O.PLAVAJUCE_CISLO)
                    NAPLN_PROFILY(O.TVORIACE_PROFILY, Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED, .ListBox_riadkovat_hranu_profily)
                    Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PREMENNE_DOSADENE_DO_FORMULARU = True
                    .OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
                End With
            Case 25
                Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA = True
                Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA_INDEX = INDEX
                Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PREMENNE_DOSADENE_DO_FORMULARU = False
                With Form_OPERACIE_RIADKOVAT_ZAOBLENIE
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    .CheckBox_strma_stena_na_zaciatku.Checked = O.PREPINAC(0)
                    .CheckBox_rovinna_oblast_na_spodu.Checked = O.PREPINAC(1)
                    NAPLN_PREPINAC(.RadioButton_strana_A, .RadioButton_strana_B, O.PREPINAC(2))
                    ' Code 25 reads the same switches as code 24 plus PREPINAC(3).
                    .CheckBox_POZITIVNY_NEGATIVNY.Checked = O.PREPINAC(3)
                    .NumericUpDown_otacky.Value = O.CELE_CISLO(0)
                    .ComboBox_zaciatok_nabehu.SelectedIndex = O.CELE_CISLO(1)
                    .ComboBox_strategia.SelectedIndex = O.CELE_CISLO(2) - 1
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_start_hlbka, .NumericUpDown_ubytok_na_zaber, .NumericUpDown_priemer_nastroja, .NumericUpDown_radius_nastroja, .NumericUpDown_drsnost, .NumericUpDown_posuv, .NumericUpDown_prisuv, .NumericUpDown_predlz_zaciatok, .NumericUpDown_predlz_koniec, .NumericUpDown_prejazd_cez_uzatvorenie, .NumericUpDown_nabeh, .NumericUpDown_pridavok_XY, .NumericUpDown_polomer_zaoblenia, .NumericUpDown_najazd_na_bezpecne_Z}, O.PLAVAJUCE_CISLO)
                    NAPLN_PROFILY(O.TVORIACE_PROFILY, Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED, .ListBox_riadkovat_zaoblenie_profily)
                    Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PREMENNE_DOSADENE_DO_FORMULARU = True
                    .OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
                End With
            Case 30
                Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA = True
                Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA_INDEX = INDEX
                Form1.FORMULAR_OPERACIA_ZAPICH_PREMENNE_DOSADENE_DO_FORMULARU = False
                With Form_OPERACIE_ZAPICH
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    .CheckBox_susledne.Checked = O.PREPINAC(0)
                    .CheckBox_s_korekciou.Checked = O.PREPINAC(1)
                    ' Unlike code 21, this code does not read PREPINAC(2). Neither code reads
                    ' PREPINAC(4).
                    NAPLN_PREPINAC(.RadioButton_strana_A, .RadioButton_strana_B, O.PREPINAC(3))
                    NAPLN_PREPINAC(.RadioButton_kratky_prejazd_pracovnym_posuvom, .RadioButton_kratky_prejazd_rychloposuvom, O.PREPINAC(5))
                    .CheckBox_rovnaky_nabeh_vybeh.Checked = O.PREPINAC(6)
                    If O.PREPINAC(7) = True Then .ComboBox_strategia.SelectedIndex = 0 Else .ComboBox_strategia.SelectedIndex = 1
                    .NumericUpDown_otacky.Value = O.CELE_CISLO(0)
                    .NumericUpDown_register_korekcie.Value = O.CELE_CISLO(1)
                    .ComboBox_zaciatok_nabehu.SelectedIndex = O.CELE_CISLO(2)
                    .ComboBox_typ_nabehu.SelectedIndex = O.CELE_CISLO(3)
                    .ComboBox_typ_vybehu.SelectedIndex = O.CELE_CISLO(4)
                    .ComboBox_typ_definicie.SelectedIndex = O.CELE_CISLO(5)
                    ' Twenty-eight controls are passed, which reads slots 0 to 27.
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_start_z, .NumericUpDown_cielova_hlbka, .NumericUpDown_ubytok_na_zaber, .NumericUpDown_priemer_nastroja, .NumericUpDown_nabeh_Z_do_zaberu, .NumericUpDown_posuv, .NumericUpDown_prisuv, .NumericUpDown_predlz_zaciatok, .NumericUpDown_predlz_koniec, .NumericUpDown_prejazd_cez_uzatvorenie, .NumericUpDown_uhol_nabehu, .NumericUpDown_nabeh_R, .NumericUpDown_dlzka_nabehu, .NumericUpDown_kolme_priblizenie_nabeh, .NumericUpDown_uhol_vybehu, .NumericUpDown_vybeh_R, .NumericUpDown_dlzka_vybehu, .NumericUpDown_kolme_priblizenie_vybeh, .NumericUpDown_kratky_prejazd, .NumericUpDown_minimany_r_vo_vnutry_rohu, .NumericUpDown_pridavok_XY, .NumericUpDown_vzdialenost_od_odmeriavaciej, .NumericUpDown_sirka_drazky, .NumericUpDown_pridavok_horny, .NumericUpDown_pridavok_dolny, .NumericUpDown_dlzka_ostria, .NumericUpDown_odmeriavacia_z}, O.PLAVAJUCE_CISLO)
                    NAPLN_PROFILY(O.TVORIACE_PROFILY, Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED, .ListBox_zapich_profily)
                    Form1.FORMULAR_OPERACIA_ZAPICH_PREMENNE_DOSADENE_DO_FORMULARU = True
                    .OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
                End With
            Case 40
                Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA = True
                Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA_INDEX = INDEX
                ' This branch has no PREMENNE_DOSADENE flag, and BODY goes into the
                ' LISTBOX_ITEMS_ADDED array instead of a profile list.
                With Form_OPERACIE_FR_ZAVIT
                    .TextBox_nazov_operacie.Text = O.RETAZEC(0)
                    NAPLN_PREPINAC(.RadioButton_pravy, .RadioButton_lavy, O.PREPINAC(0))
                    NAPLN_PREPINAC(.RadioButton_vnutorny, .RadioButton_vonkajsi, O.PREPINAC(1))
                    .CheckBox_s_korekciou.Checked = O.PREPINAC(2)
                    ' The stored switch is inverted. A stored False shows the start-from-bottom
                    ' box as checked.
                    .CheckBox_zacat_zo_spodu.Checked = Not O.PREPINAC(3)
                    .NumericUpDown_otacky.Value = O.CELE_CISLO(0)
                    .NumericUpDown_register_korekcie.Value = O.CELE_CISLO(1)
                    .NumericUpDown_pocet_stupani_nastroja.Value = O.CELE_CISLO(2)
                    NAPLN_CISLA({ .NumericUpDown_prejazd, .NumericUpDown_start_hlbka, .NumericUpDown_cielova_hlbka, .NumericUpDown_priemer_nastroja, .NumericUpDown_posuv, .NumericUpDown_posuv_zarezania_xy, .NumericUpDown_velky_priemer, .NumericUpDown_maly_priemer, .NumericUpDown_stupanie, .NumericUpDown_nabeh_do_zaberu, .NumericUpDown_start_uhol, .NumericUpDown_posuv_v_Z_na_dalsi_zaber}, O.PLAVAJUCE_CISLO)
                    Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED = O.BODY.ToArray()
                    .OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' These five slots fill the fields that every tool dialog shares: RETAZEC(0) is the name,
    ''' CELE_CISLO(0) the position, PLAVAJUCE_CISLO(0) the diameter (the slot
    ''' POSTUP_PREDOSLI_NASTROJ returns as PRIEMER_PREDOSLEHO), and PREPINAC(0) the spindle
    ''' direction.
    ''' </summary>
    Private Sub NAPLN_NASTROJ(ByVal O As Form1.FREZOVACIE_OPERACIE, ByVal POPIS As TextBox, ByVal POZICIA As NumericUpDown, ByVal PRIEMER As NumericUpDown, ByVal OTACANIE As ComboBox, ByVal CHLADENIE As ComboBox)
        POPIS.Text = O.RETAZEC(0)
        POZICIA.Value = O.CELE_CISLO(0)
        PRIEMER.Value = CDec(O.PLAVAJUCE_CISLO(0))
        ' PREPINAC(0) True selects direction item 0, and False selects item 1.
        If O.PREPINAC(0) = True Then OTACANIE.SelectedIndex = 0 Else OTACANIE.SelectedIndex = 1
        ' poradie v zozname: 0 ziadne, 1 voda, 2 vzduch, 3 vnutorne
        If O.CHLADENIE.ZIADNE = True Then CHLADENIE.SelectedIndex = 0
        ' These checks run in sequence, so the last True flag wins. For example, VODA and VNUTORNE
        ' both True give index 3. With every flag False, the combo box keeps its current
        ' selection.
        If O.CHLADENIE.VODA = True Then CHLADENIE.SelectedIndex = 1
        If O.CHLADENIE.VZDUCH = True Then CHLADENIE.SelectedIndex = 2
        If O.CHLADENIE.VNUTORNE = True Then CHLADENIE.SelectedIndex = 3
    End Sub

    ''' <summary>
    ''' PRVKY(I) dostane HODNOTY(I), rovnake poradie ako sloty PLAVAJUCE_CISLO v OK dialogu.
    ''' </summary>
    Private Sub NAPLN_CISLA(ByVal PRVKY() As NumericUpDown, ByVal HODNOTY() As Double)
        ' The loop count comes from PRVKY, so HODNOTY must have at least that many entries, or
        ' IndexOutOfRangeException is raised. Extra slots are ignored. For example, code 10 passes
        ' six controls and reads slots 0 to 5.
        For I As Integer = 0 To PRVKY.Length - 1
            PRVKY(I).Value = CDec(HODNOTY(I))
        Next
    End Sub

    Private Sub NAPLN_PREPINAC(ByVal ANO As RadioButton, ByVal NIE As RadioButton, ByVal HODNOTA As Boolean)
        ' True checks ANO and False checks NIE. For example, PREPINAC(0) True on code 10 checks
        ' RadioButton_navrat_na_prejazd.
        If HODNOTA = True Then ANO.Checked = True Else NIE.Checked = True
    End Sub

    ''' <summary>
    ''' Profily kroku (TVORIACE_PROFILY, nazvy) z Form1.UNIVERZALNY_PROFIL do zoznamu dialogu.
    ''' </summary>
    Private Sub NAPLN_PROFILY(ByVal NAZVY() As String, ByRef ZOZNAM() As Form1.UNIVERZALNY_PROFIL_STR, ByVal LISTBOX As ListBox)
        ' An upper bound of -1 starts the array empty. A step with no profile names therefore ends
        ' with an empty array and an empty list box.
        Dim PROFILY(-1) As Form1.UNIVERZALNY_PROFIL_STR
        ' Profiles are added in NAZVY order. A name with no match in Form1.UNIVERZALNY_PROFIL is
        ' skipped, so the result can be shorter than NAZVY. A name listed twice is added twice.
        For Each NAZOV As String In NAZVY
            For Each PROFIL As Form1.UNIVERZALNY_PROFIL_STR In Form1.UNIVERZALNY_PROFIL
                If PROFIL.NAZOV = NAZOV Then
                    ' The new upper bound equals the old length, so the array grows by exactly
                    ' one. For example, 2 entries become 3, and the new profile goes in the last
                    ' slot. Exit For keeps only the first profile with that name.
                    ReDim Preserve PROFILY(PROFILY.Length - 1 + 1)
                    PROFILY(PROFILY.Length - 1) = PROFIL
                    Exit For
                End If
            Next
        Next
        ' Because ZOZNAM is ByRef, the caller's Form1 array variable itself is replaced with the
        ' resolved profiles.
        ZOZNAM = PROFILY
        ' The list box is cleared and refilled from the same PROFILY array, so each row lines up
        ' with the array entry at the same index.
        LISTBOX.Items.Clear()
        For Each PROFIL As Form1.UNIVERZALNY_PROFIL_STR In PROFILY
            LISTBOX.Items.Add(PROFIL.NAZOV)
        Next
    End Sub

End Class
