' Copies translated captions, held as string members of Form1, onto the controls of two operation
' dialogs: Form_OPERACIE_ZAPICH and Form_OPERACIE_PROFILOVAT. Each method sets, in order, the
' window title, five tab captions, the labels, check boxes, radio buttons, one group box and four
' buttons. Last, it fills the operation-name text box with a default name, unless the matching
' Form1 flag is True. The two methods touch different dialogs and never call each other, so either
' can run alone. Form1's strings must already hold the wanted language's texts before a call,
' since each one is only read and copied.
Imports System.Drawing.Drawing2D
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing.Imaging

Partial Public Class Form_POSTUP
    Inherits Form

    ''' <summary>
    ''' Fills the grooving dialog's captions from Form1's PREKLAD_OPERACIA_ZAPICH_* strings. It adds
    ''' no text of its own, so an empty source string leaves an empty caption. Calling it again
    ''' after a language change overwrites every caption it sets.
    ''' </summary>
    Public Sub PREKLAD_OPERACIA_ZAPICH()
        'Settujeme preklad vzniknutej instrukcie zapichovanie 
        Form_OPERACIE_ZAPICH.Text = Form1.PREKLAD_OPERACIA_ZAPICH
        ' TabPage1 to TabPage5 get their captions by position. If the tabs are reordered in the
        ' designer, the texts will follow the page objects, not the visible order.
        Form_OPERACIE_ZAPICH.TabPage1.Text = Form1.PREKLAD_OPERACIA_ZAPICH_TABCONTROL_HLAVNE
        Form_OPERACIE_ZAPICH.TabPage2.Text = Form1.PREKLAD_OPERACIA_ZAPICH_TABCONTROL_NABEH_VYBEH
        Form_OPERACIE_ZAPICH.TabPage3.Text = Form1.PREKLAD_OPERACIA_ZAPICH_TABCONTROL_VYSKY_HLBKY
        Form_OPERACIE_ZAPICH.TabPage4.Text = Form1.PREKLAD_OPERACIA_ZAPICH_TABCONTROL_DRAHA_BEZ_KOREKCIE
        Form_OPERACIE_ZAPICH.TabPage5.Text = Form1.PREKLAD_OPERACIA_ZAPICH_TABCONTROL_PREJAZD

        ' Each label takes exactly one Form1 string, and the assignments do not depend on one
        ' another, so new labels can be added anywhere in this block.
        Form_OPERACIE_ZAPICH.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_ZAPICH.Label_strategia.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_STRATEGIA
        Form_OPERACIE_ZAPICH.Label_register_korekcie.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_REGISTER_KOREKCIE
        Form_OPERACIE_ZAPICH.Label_pridavok_XY.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_PRIDAVOK_XY
        Form_OPERACIE_ZAPICH.Label_priemer_nastroja.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_PRIEMER_NASTROJA
        Form_OPERACIE_ZAPICH.Label_otacky.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_OTACKY_VRETENA
        Form_OPERACIE_ZAPICH.Label_posuv.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_POSUV
        Form_OPERACIE_ZAPICH.Label_prisuv.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_POSUV_Z
        Form_OPERACIE_ZAPICH.Label_prejazd.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_PREJAZDOVA_ROVINA_Z
        Form_OPERACIE_ZAPICH.Label_start_z.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_STARTOVACIA_ROVINA
        Form_OPERACIE_ZAPICH.Label_cielova_z.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_CIELOVA_HLBKA
        Form_OPERACIE_ZAPICH.Label_hlbka_zaberu.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_HLBKA_ZABERU
        Form_OPERACIE_ZAPICH.Label_z_do_zaberu.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_BEZPECNE_ZAREZANIE_Z
        Form_OPERACIE_ZAPICH.Label_zaciatok_nabehu.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_MIESTO_ZACIATOK_CYKLU
        Form_OPERACIE_ZAPICH.Label_typ_nabehu.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_TYP_NABEHU
        Form_OPERACIE_ZAPICH.Label_typ_vybehu.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_TYP_VYBEHU
        Form_OPERACIE_ZAPICH.Label_nabeh.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_DRAHA_NABEH
        Form_OPERACIE_ZAPICH.Label_vybeh.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_DRAHA_VYBEH
        Form_OPERACIE_ZAPICH.Label_nabeh_uhol.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_UHOL
        ' The run-out angle label reuses the run-in angle string, so both labels always show the
        ' same text. Editing that one Form1 member changes both.
        Form_OPERACIE_ZAPICH.Label_vybeh_uhol.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_UHOL
        Form_OPERACIE_ZAPICH.Label_nabeh_R.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_POLOMER
        ' As with the angle, the run-out radius label shares the run-in radius string.
        Form_OPERACIE_ZAPICH.Label_vybeh_R.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_POLOMER
        Form_OPERACIE_ZAPICH.Label_nabeh_dlzka_usecky.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_DLZKA
        ' The run-out segment-length label likewise takes the run-in length string.
        Form_OPERACIE_ZAPICH.Label_vybeh_dlzka_usecky.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_DLZKA
        Form_OPERACIE_ZAPICH.Label_nabeh_kolme_priblizenie.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_KOLME_PRIBLIZENIE
        ' The run-out perpendicular-approach label shares the run-in string too. This completes
        ' four run-in/run-out pairs that each read one source.
        Form_OPERACIE_ZAPICH.Label_vybeh_kolme_piblizenie.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_KOLME_PRIBLIZENIE
        Form_OPERACIE_ZAPICH.Label_predlz_zaciatok.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_PREDLZIT_START
        Form_OPERACIE_ZAPICH.Label_predlz_koniec.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_PREDLZIT_KONIEC
        Form_OPERACIE_ZAPICH.Label_prejazd_cez_uzatvorenie.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_PREJAZD_CEZ_UZATVORENIE
        Form_OPERACIE_ZAPICH.Label_minimalne_r_v_rohu.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_MINIMALNY_RADIUS_V_ROHU
        Form_OPERACIE_ZAPICH.Label_kratky_prejazd_do_vzdialenosti.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_KRATKY_PREJAZD_DO_VZDIALENOSTI
        'nove 
        Form_OPERACIE_ZAPICH.Label_typ_definicie_hlbky.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_TYP_DEFINICIE_VYSOK
        ' This group covers the depth-definition, measuring-plane, groove-width, top and bottom
        ' allowance, and edge-length labels. Their Form1 source names differ slightly from the
        ' label names, so match them by the pairs written here.
        Form_OPERACIE_ZAPICH.Label_odmeriavacia_z.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_ODMERIAVECIA_Z
        Form_OPERACIE_ZAPICH.Label_vzialenost_od_odmeiavaciej.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_VZDIALENOST_OD_ODMERIAVACIEJ
        Form_OPERACIE_ZAPICH.Label_sirka_drazky.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_SIRKA_DRAZKY
        Form_OPERACIE_ZAPICH.Label_pridavok_horny.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_PRIDAVOK_HORNY
        Form_OPERACIE_ZAPICH.Label_pridavok_dolny.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_PRIDAVOK_DOLNY
        Form_OPERACIE_ZAPICH.Label_dlzka_ostria.Text = Form1.PREKLAD_OPERACIA_ZAPICH_LABEL_DLZKA_OSTRIA


        ' Check box captions are set here, while their checked state is left untouched.
        Form_OPERACIE_ZAPICH.CheckBox_susledne.Text = Form1.PREKLAD_OPERACIA_ZAPICH_CHECKBOX_SUSLEDNE
        Form_OPERACIE_ZAPICH.CheckBox_s_korekciou.Text = Form1.PREKLAD_OPERACIA_ZAPICH_CHECKBOX_S_KOREKCIOU
        Form_OPERACIE_ZAPICH.CheckBox_rovnaky_nabeh_vybeh.Text = Form1.PREKLAD_OPERACIA_ZAPICH_CHECKBOX_ROVNAKY_NABEH_VYBEH

        ' Only the Text of the radio buttons changes, so whichever side or traverse mode is
        ' currently selected stays selected.
        Form_OPERACIE_ZAPICH.RadioButton_strana_A.Text = Form1.PREKLAD_OPERACIA_ZAPICH_RADIOBUTON_STRANA_A
        Form_OPERACIE_ZAPICH.RadioButton_strana_B.Text = Form1.PREKLAD_OPERACIA_ZAPICH_RADIOBUTON_STRANA_B
        Form_OPERACIE_ZAPICH.RadioButton_kratky_prejazd_pracovnym_posuvom.Text = Form1.PREKLAD_OPERACIA_ZAPICH_RADIOBUTON_PRACOVNYM_POSUVOM
        Form_OPERACIE_ZAPICH.RadioButton_kratky_prejazd_rychloposuvom.Text = Form1.PREKLAD_OPERACIA_ZAPICH_RADIOBUTON_RYCHLOPOSUVOM

        ' The group box caption is set separately from the two radio buttons it titles.
        Form_OPERACIE_ZAPICH.GroupBox_typ_kratkeho_prejazdu.Text = Form1.PREKLAD_OPERACIA_ZAPICH_GROUPBOX_TYP_KRATKEHO_PREJAZDU

        ' All four buttons are renamed, including OK and cancel. DialogResult and click handling
        ' are not touched.
        Form_OPERACIE_ZAPICH.Button_pridaj_profil.Text = Form1.PREKLAD_OPERACIA_ZAPICH_BUTTTON_PRIDAT_PROFIL
        Form_OPERACIE_ZAPICH.Button_zmazaz.Text = Form1.PREKLAD_OPERACIA_ZAPICH_BUTTTON_ZAMAZAT_PROFIL
        Form_OPERACIE_ZAPICH.Button_OK.Text = Form1.PREKLAD_OPERACIA_ZAPICH_BUTTTON_OK
        Form_OPERACIE_ZAPICH.Button_ZRUSIT.Text = Form1.PREKLAD_OPERACIA_ZAPICH_BUTTTON_ZRUSIT

        ' Everything above runs in every case, so captions are translated even when the flag is
        ' True. The Exit Sub skips only the name-text-box line below. It has to stay after all
        ' caption assignments, because moving it earlier would leave those captions untranslated
        ' whenever the flag is True.
        If Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA = True Then Exit Sub
        ' Overwrites any name already typed with the translated default name. This happens only
        ' when FORMULAR_OPERACIA_ZAPICH_UPRAVA is not True.
        Form_OPERACIE_ZAPICH.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_ZAPICH_TEXTBOX_NAZOV_INSTRUKCIE

    End Sub

    ''' <summary>
    ''' Does the same for the profiling dialog, using Form1's PREKLAD_OPERACIA_PROFILOVAT_* strings.
    ''' It differs from the grooving method in its control set: there is an extra spiral check box,
    ''' some label names differ, and the depth, width and allowance labels are absent.
    ''' </summary>
    Public Sub PREKLAD_OPERACIA_PROFILOVAT()
        'Settujeme preklad vzniknutej instrukcie profilovanie 
        Form_OPERACIE_PROFILOVAT.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT
        ' The five tab pages again get their captions by position, using the profiling strings
        ' rather than the grooving ones.
        Form_OPERACIE_PROFILOVAT.TabPage1.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_HLAVNE
        Form_OPERACIE_PROFILOVAT.TabPage2.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_NABEH_VYBEH
        Form_OPERACIE_PROFILOVAT.TabPage3.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_VYSKY_HLBKY
        Form_OPERACIE_PROFILOVAT.TabPage4.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_DRAHA_BEZ_KOREKCIE
        Form_OPERACIE_PROFILOVAT.TabPage5.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_PREJAZD

        Form_OPERACIE_PROFILOVAT.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_PROFILOVAT.Label_strategia.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_STRATEGIA
        Form_OPERACIE_PROFILOVAT.Label_register_korekcie.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_REGISTER_KOREKCIE
        Form_OPERACIE_PROFILOVAT.Label_pridavok_XY.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_PRIDAVOK_XY
        Form_OPERACIE_PROFILOVAT.Label_priemer_nastroja.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_PRIEMER_NASTROJA
        Form_OPERACIE_PROFILOVAT.Label_otacky.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_OTACKY_VRETENA
        Form_OPERACIE_PROFILOVAT.Label_posuv.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_POSUV
        Form_OPERACIE_PROFILOVAT.Label_prisuv.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_POSUV_Z
        ' This dialog's labels for the traverse plane, start plane, path and corner radius have
        ' names that differ from their grooving counterparts. Code shared between the two methods
        ' therefore cannot be copied without renaming.
        Form_OPERACIE_PROFILOVAT.Label_prejazd_z.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_PREJAZDOVA_ROVINA_Z
        Form_OPERACIE_PROFILOVAT.Label_startovacia_z.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_STARTOVACIA_ROVINA
        Form_OPERACIE_PROFILOVAT.Label_cielova_z.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_CIELOVA_HLBKA
        Form_OPERACIE_PROFILOVAT.Label_hlbka_zaberu.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_HLBKA_ZABERU
        Form_OPERACIE_PROFILOVAT.Label_z_do_zaberu.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_BEZPECNE_ZAREZANIE_Z
        Form_OPERACIE_PROFILOVAT.Label_zaciatok_nabehu.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_MIESTO_ZACIATOK_CYKLU
        Form_OPERACIE_PROFILOVAT.Label_typ_nabehu.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_TYP_NABEHU
        Form_OPERACIE_PROFILOVAT.Label_typ_vybehu.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_TYP_VYBEHU
        Form_OPERACIE_PROFILOVAT.Label_draha_nabeh.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_DRAHA_NABEH
        Form_OPERACIE_PROFILOVAT.Label_draha_vybeh.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_DRAHA_VYBEH
        Form_OPERACIE_PROFILOVAT.Label_nabeh_uhol.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_UHOL
        ' The run-out labels for angle, radius, segment length and perpendicular approach reuse
        ' the run-in strings here as well. Each of the four pairs shows one shared text.
        Form_OPERACIE_PROFILOVAT.Label_vybeh_uhol.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_UHOL
        Form_OPERACIE_PROFILOVAT.Label_nabeh_R.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_POLOMER
        Form_OPERACIE_PROFILOVAT.Label_vybeh_R.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_POLOMER
        Form_OPERACIE_PROFILOVAT.Label_nabeh_dlzka_usecky.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_DLZKA
        Form_OPERACIE_PROFILOVAT.Label_vybeh_dlzka_usecky.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_DLZKA
        Form_OPERACIE_PROFILOVAT.Label_nabeh_kolme_priblizenie.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_KOLME_PRIBLIZENIE
        Form_OPERACIE_PROFILOVAT.Label_vybeh_kolme_priblizenie.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_KOLME_PRIBLIZENIE
        Form_OPERACIE_PROFILOVAT.Label_predlz_zaciatok.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_PREDLZIT_START
        Form_OPERACIE_PROFILOVAT.Label_predlz_koniec.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_PREDLZIT_KONIEC
        ' This label's name is spelled differently from the grooving dialog's
        ' Label_prejazd_cez_uzatvorenie, and it must be referenced exactly as it stands.
        Form_OPERACIE_PROFILOVAT.Label_prejzd_cez_uzatvorenie.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_PREJAZD_CEZ_UZATVORENIE
        Form_OPERACIE_PROFILOVAT.Label_minimalny_radius_v_rohu.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_MINIMALNY_RADIUS_V_ROHU
        Form_OPERACIE_PROFILOVAT.Label_kratky_prejazd_do_vzdialenosti.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_LABEL_KRATKY_PREJAZD_DO_VZDIALENOSTI

        Form_OPERACIE_PROFILOVAT.CheckBox_susledne.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_CHECKBOX_SUSLEDNE
        Form_OPERACIE_PROFILOVAT.CheckBox_s_korekciou.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_CHECKBOX_S_KOREKCIOU
        ' The spiral check box exists only in this method. It is the only caption here with no
        ' equivalent in the grooving method.
        Form_OPERACIE_PROFILOVAT.CheckBox_po_spirale.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_CHECKBOX_POSPIRALE
        Form_OPERACIE_PROFILOVAT.CheckBox_rovnaky_nabeh_vybeh.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_CHECKBOX_ROVNAKY_NABEH_VYBEH

        Form_OPERACIE_PROFILOVAT.RadioButton_strana_A.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_RADIOBUTON_STRANA_A
        Form_OPERACIE_PROFILOVAT.RadioButton_strana_B.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_RADIOBUTON_STRANA_B
        Form_OPERACIE_PROFILOVAT.RadioButton_kratky_prejazd_pracovnym_posuvom.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_RADIOBUTON_PRACOVNYM_POSUVOM
        Form_OPERACIE_PROFILOVAT.RadioButton_kratky_prejazd_rychloposuvom.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_RADIOBUTON_RYCHLOPOSUVOM

        Form_OPERACIE_PROFILOVAT.GroupBox_typ_kratkeho_prejazdu.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_GROUPBOX_TYP_KRATKEHO_PREJAZDU

        Form_OPERACIE_PROFILOVAT.Button_pridaj_profil.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_BUTTTON_PRIDAT_PROFIL
        Form_OPERACIE_PROFILOVAT.Button_zmazaz.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_BUTTTON_ZAMAZAT_PROFIL
        Form_OPERACIE_PROFILOVAT.Button_OK.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_BUTTTON_OK
        Form_OPERACIE_PROFILOVAT.Button_ZRUSIT.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_BUTTTON_ZRUSIT

        ' This mirrors the grooving method, with the same rule. When
        ' FORMULAR_OPERACIA_PROFILOVAT_UPRAVA is True, all captions are still translated, but the
        ' name text box keeps its current content.
        If Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA = True Then Exit Sub
        ' Runs only when the flag is not True, replacing the text box content with the translated
        ' default instruction name.
        Form_OPERACIE_PROFILOVAT.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_PROFILOVAT_TEXTBOX_NAZOV_INSTRUKCIE

    End Sub

End Class
