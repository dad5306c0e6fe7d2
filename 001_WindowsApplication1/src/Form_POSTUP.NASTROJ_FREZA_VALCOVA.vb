' Opens and localizes the cylindrical-mill tool dialog, relabels two edge-operation dialogs in the
' current language, and switches this form's tool and operation panels when the thread-mill tool
' is picked. Every caption comes from a translated string field on Form1, which is copied into
' controls of the default instances of the other forms. Opening the tool dialog follows a fixed
' order: set the Form1 flags, refill the combo boxes, select their defaults, apply the
' translations and then show the form. The translation step reads the edit flag set just before
' it, which decides whether the description text box is reset.
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on a double-click of the milling-tool panel and prepares the tool dialog for a new tool
    ''' rather than for editing an existing one.
    ''' </summary>
    Private Sub Panel_nastroj_freza_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nastroj_freza.DoubleClick
        ' When this guard returns True, the handler leaves before it moves, flags or shows
        ' anything, so the dialog keeps its previous state.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
        ' The dialog is placed 200 px right and 150 px below this form's top-left corner; with
        ' this form at (100, 50) it opens at (300, 200), so it always appears over this window.
        Dim BOD As New Point
        BOD.X = Me.Location.X + 200
        BOD.Y = Me.Location.Y + 150
        Form_NASTROJ_FR_VAL.Location = BOD
        ' These three flags live on Form1 and are shared with other code; UPRAVA must be False
        ' before PREKLAD_NASTROJ_FREZA_VALCOVA runs, because that method checks it to decide
        ' whether to reset the description.
        Form1.FORMULAR_NASTROJ_FR_VAL = True
        Form1.FORMULAR_NASTROJ_FR_VAL_ZOBRAZENY = True
        Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA = False
        ' Clearing before adding keeps the lists from growing when the panel is double-clicked
        ' again, since the dialog instance and its items persist between openings.
        Form_NASTROJ_FR_VAL.ComboBox_OTACANIE_VRETENA.Items.Clear()
        Form_NASTROJ_FR_VAL.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOPREDU)
        Form_NASTROJ_FR_VAL.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOZADU)

        ' The four cooling choices are added in a fixed order, so their indexes are 0 to 3 and the
        ' SelectedIndex below depends on that order.
        Form_NASTROJ_FR_VAL.ComboBox_CHLADENIE.Items.Clear()
        Form_NASTROJ_FR_VAL.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_ZIADNE)
        Form_NASTROJ_FR_VAL.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VODA)
        Form_NASTROJ_FR_VAL.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VZDUCH)
        Form_NASTROJ_FR_VAL.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VNUTORNE)

        ' Selecting by index only works after the items above exist; index 0 here is the first
        ' spindle-direction string added.
        Form_NASTROJ_FR_VAL.ComboBox_OTACANIE_VRETENA.SelectedIndex = 0
        ' Index 1 picks the second cooling entry added above, PREKLAD_CHLADENIE_VODA, as the
        ' default for a new tool.
        Form_NASTROJ_FR_VAL.ComboBox_CHLADENIE.SelectedIndex = 1
        ' Translation comes after the combo boxes are filled and before Show, so the form never
        ' appears with stale captions.
        PREKLAD_NASTROJ_FREZA_VALCOVA()
        ' Show is non-modeless, so this handler returns at once and the dialog's own buttons
        ' handle the rest while the Form1 flags stay set.
        Form_NASTROJ_FR_VAL.Show()
    End Sub


    ''' <summary>
    ''' Copies the translated title, labels and button texts into the tool dialog; it can be called
    ''' again after a language change because every assignment overwrites the previous text.
    ''' </summary>
    Public Sub PREKLAD_NASTROJ_FREZA_VALCOVA()
        Form_NASTROJ_FR_VAL.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA
        Form_NASTROJ_FR_VAL.Label_nazov.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_NAZOV
        Form_NASTROJ_FR_VAL.Label_pozicia.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_POZICIA
        Form_NASTROJ_FR_VAL.Label_priemer.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_PRIEMER
        Form_NASTROJ_FR_VAL.Label_zmysel_otacania_vretena.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_SMER_VRETENA
        Form_NASTROJ_FR_VAL.Label_chladenie.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_CHLADENIE
        Form_NASTROJ_FR_VAL.Button_ok.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA_BUTTON_OK
        Form_NASTROJ_FR_VAL.Button_zrusit.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA_BUTTON_CANCEL
        Form_NASTROJ_FR_VAL.Label_radius.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_RADIUS
        ' On a fresh open the double-click handler has set UPRAVA to False, so execution continues
        ' and the description gets the default name; when the flag is True the text the user
        ' already has is left alone.
        If Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA = True Then Exit Sub 'nebude resetovat textbox málokedy mi treba upravovat nástroj
        Form_NASTROJ_FR_VAL.TextBox_popis.Text = Form1.PREKLAD_NASTROJ_FREZA_VALCOVA_TEXT_BOX_DEFAULT_NAZOV 'nebude resetovat textbox málokedy mi treba upravovat nástroj

    End Sub

    ''' <summary>
    ''' Writes the translated captions into the edge operation form's tabs, labels, check boxes,
    ''' radio buttons and buttons, overwriting whatever text those controls had.
    ''' </summary>
    Public Sub PREKLAD_OPERACIA_RIADKOVAT_HRANU()
        Form_OPERACIE_RIADKOVAT_HRANU.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU
        Form_OPERACIE_RIADKOVAT_HRANU.TabPage1.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_TABCONTROL_HLAVNE
        Form_OPERACIE_RIADKOVAT_HRANU.TabPage2.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_TABCONTROL_VYSKY_HLBKY
        Form_OPERACIE_RIADKOVAT_HRANU.TabPage3.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_TABCONTROL_NABEH_VYBEH
        Form_OPERACIE_RIADKOVAT_HRANU.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_RIADKOVAT_HRANU.Label_pridavok_XY.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PRIDAVOK_XY
        Form_OPERACIE_RIADKOVAT_HRANU.Label_priemer_nastroja.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PRIEMER_NASTROJA
        Form_OPERACIE_RIADKOVAT_HRANU.Label_zaoblenie_nastroja.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_ZAOBLENIE_NASTROJA
        Form_OPERACIE_RIADKOVAT_HRANU.Label_otacky.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_OTACKY
        Form_OPERACIE_RIADKOVAT_HRANU.Label_posuv.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_POSUV
        Form_OPERACIE_RIADKOVAT_HRANU.Label_prisuv.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PRISUV
        Form_OPERACIE_RIADKOVAT_HRANU.Label_startovacia_z.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_START_Z
        Form_OPERACIE_RIADKOVAT_HRANU.Label_cielova_z.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_CIELOVA_HLBKA
        Form_OPERACIE_RIADKOVAT_HRANU.Label_hlbka_zaberu.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_HLBKA_ZABERU
        Form_OPERACIE_RIADKOVAT_HRANU.Label_bezpecne_zarezanie.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_BEZPECNE_ZAREZANIE_Z
        Form_OPERACIE_RIADKOVAT_HRANU.Label_zaciatok_nabehu.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_MIESTO_STARTU
        Form_OPERACIE_RIADKOVAT_HRANU.Label_predlz_zaciatok.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PREDLZIT_ZACIATOK
        Form_OPERACIE_RIADKOVAT_HRANU.Label_predlz_koniec.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PREDLZIT_KONIEC
        Form_OPERACIE_RIADKOVAT_HRANU.Label_prejzd_cez_uzatvorenie.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PREJAZD_CEZ_UZATVORENIE
        Form_OPERACIE_RIADKOVAT_HRANU.Label_dlzka_nabehu.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_DLZKA_NABEHU
        Form_OPERACIE_RIADKOVAT_HRANU.Label_prejazd_z.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PREJAZD
        Form_OPERACIE_RIADKOVAT_HRANU.Label_strategia.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_STRATEGIA
        Form_OPERACIE_RIADKOVAT_HRANU.Label_dlzka_hrany.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_DLZKA_HRANY
        Form_OPERACIE_RIADKOVAT_HRANU.Label_uhol_hrany.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_UHOL_HRANY
        Form_OPERACIE_RIADKOVAT_HRANU.CheckBox_strma_stena_na_zaciatku.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_CHECKBOX_STRMA_STENA_NA_ZACIATKU
        Form_OPERACIE_RIADKOVAT_HRANU.CheckBox_rovinna_oblast_na_spodu.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_CHECKBOX_ROVINNA_OBLAST_NA_DNE
        Form_OPERACIE_RIADKOVAT_HRANU.RadioButton_strana_A.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_RADIOBUTTON_STRANA_A
        Form_OPERACIE_RIADKOVAT_HRANU.RadioButton_strana_B.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_RADIOBUTTON_STRANA_B
        Form_OPERACIE_RIADKOVAT_HRANU.Button_OK.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_BUTTON_OK
        Form_OPERACIE_RIADKOVAT_HRANU.Button_ZRUSIT.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_BUTTON_ZRUSIT
        ' These assignments replace existing entries rather than add new ones, so
        ' ComboBox_strategia must already hold at least three items; with fewer, the items indexer
        ' throws ArgumentOutOfRangeException.
        Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_strategia.Items(0) = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_COMBOBOX_SUSLEDNE
        Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_strategia.Items(1) = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_COMBOBOX_NESUSLEDNE
        Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_strategia.Items(2) = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_COMBOBOX_OPTIMALNE
        ' The operation name text box is reset to the translated default on every call, with no
        ' edit-flag check like the tool dialog has, so a name typed before a call is replaced.
        Form_OPERACIE_RIADKOVAT_HRANU.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_TEXTBOX_NAZOV_OPERACIE

    End Sub

    ''' <summary>
    ''' Does the same as the edge operation relabeling for the rounding operation form, which also
    ''' has a positive/negative check box.
    ''' </summary>
    Public Sub PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE()
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.TabPage1.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_TABCONTROL_HLAVNE
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.TabPage2.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_TABCONTROL_VYSKY_HLBKY
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.TabPage3.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_TABCONTROL_NABEH_VYBEH
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_pridavok_XY.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PRIDAVOK_XY
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_priemer_nastroja.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PRIEMER_NASTROJA
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_zaoblenie_nastroja.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_ZAOBLENIE_NASTROJA
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_otacky.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_OTACKY
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_posuv.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_POSUV
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_prisuv.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PRISUV
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_startovacia_z.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_START_Z
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_cielova_z.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_CIELOVA_HLBKA
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_hlbka_zaberu.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_HLBKA_ZABERU
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_nabeh_na_bezpecne_z.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_BEZPECNE_ZAREZANIE_Z
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_zaciatok_nabehu.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_MIESTO_STARTU
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_predlz_zaciatok.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PREDLZIT_ZACIATOK
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_predlz_koniec.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PREDLZIT_KONIEC
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_prejzd_cez_uzatvorenie.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PREJAZD_CEZ_UZATVORENIE
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_nabeh.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_DLZKA_NABEHU 'dlzka nabehu
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_prejazd_z.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PREJAZD
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_strategia.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_STRATEGIA
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Label_polomer_zaoblenia.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_DLZKA_HRANY 'polomer zaoblenia
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.CheckBox_POZITIVNY_NEGATIVNY.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_CHECKBOX_POZITIVNY_NEGATIVNY
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.CheckBox_strma_stena_na_zaciatku.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_CHECKBOX_STRMA_STENA_NA_ZACIATKU
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.CheckBox_rovinna_oblast_na_spodu.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_CHECKBOX_ROVINNA_OBLAST_NA_DNE
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.RadioButton_strana_A.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_RADIOBUTTON_STRANA_A
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.RadioButton_strana_B.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_RADIOBUTTON_STRANA_B
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Button_OK.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_BUTTON_OK
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Button_ZRUSIT.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_BUTTON_ZRUSIT
        ' As with the edge form, the three strategy entries are overwritten in place, and their
        ' order (0, 1, 2) must match the order the form's own code expects for the selected index.
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_strategia.Items(0) = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_COMBOBOX_SUSLEDNE
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_strategia.Items(1) = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_COMBOBOX_NESUSLEDNE
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_strategia.Items(2) = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_COMBOBOX_OPTIMALNE
        ' The operation name is unconditionally reset to the translated default here as well.
        Form_OPERACIE_RIADKOVAT_ZAOBLENIE.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_TEXTBOX_NAZOV_OPERACIE

    End Sub

    ''' <summary>
    ''' Runs on a single click, unlike the milling panel's double-click, and switches this form to
    ''' the thread-mill tool and its operation set.
    ''' </summary>
    Private Sub Panel_nastroj_FR_ZAV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nastroj_FR_ZAV.Click
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub

        ' Records the selected tool type as the literal code FR_ZAV, so any code that compares
        ' against this label must use exactly that spelling.
        Me.LabeL_TYP_NASTROJ.Text = "FR_ZAV"

        ' Every tool panel is given its plain image and only the thread-mill panel gets the _ON
        ' variant, so whichever tool was shown as chosen before is cleared.
        Me.Panel_nastroj_vrtak.BackgroundImage = Form1.TOOL_VR
        Me.Panel_nastroj_freza.BackgroundImage = Form1.TOOL_FR
        Me.Panel_nastroj_T_fr.BackgroundImage = Form1.TOOL_FR_T
        Me.Panel_nastroj_FR_ZAV.BackgroundImage = Form1.TOOL_FR_ZAV_ON
        Me.Panel_nastroj_POLOTOVAR.BackgroundImage = Form1.TOOL_POLOTOVAR
        Me.Label_operacie.Text = Form1.PREKLAD_FREZOVANIE_ZAVITU_GROUPBOX_OPERACIE_S_FREZOV_NA_ZAVITY
        ' The thread-mill tool offers one operation, so only the first operation panel gets an
        ' image.
        Me.Panel_OPERACIE1.BackgroundImage = Form1.POSTUP_OPERACIA_FREZOVAT_ZAVIT
        ' Panels two to six are cleared to Nothing, so images left by a previously chosen tool
        ' with more operations do not stay visible.
        Me.Panel_OPERACIE2.BackgroundImage = Nothing
        Me.Panel_OPERACIE3.BackgroundImage = Nothing
        Me.Panel_OPERACIE4.BackgroundImage = Nothing
        Me.Panel_OPERACIE5.BackgroundImage = Nothing
        Me.Panel_OPERACIE6.BackgroundImage = Nothing


    End Sub

End Class
