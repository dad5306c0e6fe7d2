' Collects the parameters of a wave groove operation from this form's controls and passes them,
' together with an input profile held in Form1, to Form1.DRAZKA_WAVE. There are two paths through
' that computation. OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP runs it only when a Form1 flag is set,
' stores the result in a shared Form1 field and redraws. ULOZ_INSTRUKCIU_DRAZKA_WAVE_POSTUP runs
' it unconditionally and hands the result back to its caller. The add-profile button fills and
' positions the shared profile list form before showing it.
Partial Public Class Form_OPERACIE_DRAZKA_WAVE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both Form1 flags are set before the list form is filled and shown, so they are already true
    ''' by the time that form is visible.
    ''' </summary>
    Private Sub Button_pridaj_profil_Click(sender As System.Object, e As System.EventArgs) Handles Button_pridaj_profil.Click

        Form1.FORMULAR_LIST_PROFILOV = True
        Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = True

        ' 1. doplnim itemy do combobox formulara list profilov
        Form_LIST_PROFILOV.ComboBox1.Items.Clear()

        Dim POCITADLO As Integer

        ' The combobox is cleared and then refilled from Form1.UNIVERZALNY_PROFIL on every click,
        ' so repeated clicks list each profile name once and never pile up duplicates. With a
        ' zero-length array the loop does not run and the list stays empty.
        For POCITADLO = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1 Step 1
            Form_LIST_PROFILOV.ComboBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(POCITADLO).NAZOV)
        Next

        ' 2. nastavim miesto formulara profilov
        Dim plocha_formulara_list_profilov As System.Drawing.Point

        ' Places the list form 200 pixels right of and 150 pixels below this form's top-left
        ' corner. For example, this form at (100, 50) puts the list at (300, 200).
        plocha_formulara_list_profilov.X = MyBase.Location.X + 200
        plocha_formulara_list_profilov.Y = MyBase.Location.Y + 150
        Form_LIST_PROFILOV.Location = plocha_formulara_list_profilov

        ' PREKLAD_LIST_PROFILOV runs on the list form before Show, so whatever it sets is in place
        ' when the form first appears.
        Form_LIST_PROFILOV.PREKLAD_LIST_PROFILOV()
        Form_LIST_PROFILOV.Show()

    End Sub

    ''' <summary>
    ''' With KeyPreview on, key events reach the form itself before the focused control sees them.
    ''' </summary>
    Private Sub Form_OPERACIE_DRAZKA_WAVE_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' podaktorych zariadeniach po zadani hodnoty maze pri spusteni kmitac_z a caka sa az sa da enter a tym sa potvrdi tato zmena
        KeyPreview = True

    End Sub

    ''' <summary>
    ''' This does nothing unless Form1 reports that the operation's values were already put into
    ''' this form. Otherwise it reads the controls, computes the groove from
    ''' Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED, writes the result to
    ''' Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_PROFILY_VYSTUP and redraws.
    ''' </summary>
    Public Sub OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
        If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_PREMENNE_DOSADENE_DO_FORMULARU = True Then
            Dim VYSTUPNE_RIADKY_PROFILU() As Form1.UNIVERZALNY_PROFIL_STR = {}
            Dim PROFIL_STRANY_BODY_LISTBOX() As Form1.UNIVERZALNY_PROFIL_STR = Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED

            Dim PRIEMER_NASTROJA As Double = CDbl(NumericUpDown_priemer_nastroja.Value)
            Dim PREDLZIT_ZACIATOK As Double = CDbl(NumericUpDown_predlzit_start.Value)
            Dim PREDLZIT_KONIEC As Double = CDbl(NumericUpDown_predlzit_koniec.Value)

            Dim STRANA_AAA As Boolean = False
            If RadioButton_strana_A.Checked = True Then
                STRANA_AAA = True
            Else
                STRANA_AAA = False
            End If

            Dim STRANA_BBB As Boolean = False
            If RadioButton_strana_B.Checked = True Then
                STRANA_BBB = True
            Else
                STRANA_BBB = False
            End If

            ' STRANA is True only when A is checked and B is not. It is False when B alone is
            ' checked, and it also stays at its default False if neither or both radio buttons are
            ' checked.
            Dim STRANA As Boolean = False

            If STRANA_AAA = True And STRANA_BBB = False Then
                STRANA = True
            End If
            If STRANA_AAA = False And STRANA_BBB = True Then
                STRANA = False
            End If

            Dim ZABER_AP As Double = CDbl(NumericUpDown_zaber_ap.Value)                           ' v mm, maximalny zaber priemeru nastroja pri orezavani naroja
            Dim ZABER_AP_SPIRALA As Double = CDbl(NumericUpDown_zaber_ap_spirala.Value)           ' hodnota sa berie ako koeficient. Nasobi sa s priemerom nastroja. pri nastaveni hodnoty 0.5 a nastroja o priemere 10 mm, bude uber 5 mm pri spirale

            Dim VELKOST_DRAZKY As Double = CDbl(NumericUpDown_sirka_drazky.Value)
            Dim SUSLEDNE_DRAZKY As Boolean = CheckBox_susledne.Checked

            Dim DRAZKA_PO_VYSKACH_HLBKACH As Form1.VYSKY_HLBKY                                    ' tento parameter sa nastavuje samostatne podla poctu suseclednych drazok
            ' The five depth and approach fields of the VYSKY_HLBKY structure are filled one by
            ' one from their own controls. Any field not assigned here keeps its default value.
            DRAZKA_PO_VYSKACH_HLBKACH.PREJAZD = CDbl(NumericUpDown_prejazd.Value)
            DRAZKA_PO_VYSKACH_HLBKACH.Z_DO_ZABERU = CDbl(NumericUpDown_nabeh_Z_do_zaberu.Value)
            DRAZKA_PO_VYSKACH_HLBKACH.START_Z = CDbl(NumericUpDown_start_hlbka.Value)
            DRAZKA_PO_VYSKACH_HLBKACH.CIELOVA_Z = CDbl(NumericUpDown_cielova_hlbka.Value)
            DRAZKA_PO_VYSKACH_HLBKACH.UBYTOK_NA_ZABER = CDbl(NumericUpDown_ubytok_na_zaber.Value)

            Dim VYBEH_POLOMER As Double = CDbl(NumericUpDown_vybeh_zo_zaberu.Value)

            Dim MEDZIZABER_V_ROHOCH As Boolean = CheckBox_medzizaber_v_rohoch.Checked

            Dim ZARIZNUT As Boolean = CheckBox_zarezanie.Checked
            Dim ZARIZNUT_UBER As Double = CDbl(NumericUpDown_hlbka_zaberu_spiraly.Value)
            Dim ZARIZNUT_PERCENTO_POLOMER_STROJA As Double = CDbl(NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Value)

            Dim PRIDAVOK_XY As Double = CDbl(NumericUpDown_pridavok_xy.Value)

            Dim POSUV_FRAZOVANIE As Double = CDbl(NumericUpDown_posuv.Value)
            Dim POSUV_PREJAZDU_KU_DALSIEMU_ZABERU As Double = CDbl(NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Value)
            Dim POSUV_NABEH_Z_DO_ZABERU As Double = CDbl(NumericUpDown_nabeh_do_zaberu.Value)

            Me.Cursor = Cursors.WaitCursor

            ' The arguments are matched by position, so their order must follow DRAZKA_WAVE's
            ' parameter list. Note that ZABER_AP_SPIRALA is passed after ZARIZNUT, not next to
            ' ZABER_AP. The same order is repeated in ULOZ_INSTRUKCIU_DRAZKA_WAVE_POSTUP.
            Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_PROFILY_VYSTUP = Form1.DRAZKA_WAVE(PROFIL_STRANY_BODY_LISTBOX, PRIEMER_NASTROJA, STRANA, PREDLZIT_ZACIATOK, PREDLZIT_KONIEC, DRAZKA_PO_VYSKACH_HLBKACH, ZABER_AP, VELKOST_DRAZKY, SUSLEDNE_DRAZKY, VYBEH_POLOMER, MEDZIZABER_V_ROHOCH, ZARIZNUT, ZABER_AP_SPIRALA, ZARIZNUT_UBER, ZARIZNUT_PERCENTO_POLOMER_STROJA, PRIDAVOK_XY, POSUV_FRAZOVANIE, POSUV_PREJAZDU_KU_DALSIEMU_ZABERU, POSUV_NABEH_Z_DO_ZABERU)

            ' nastavit kurzor
            Me.Cursor = Cursors.Arrow

            ' The listbox is refreshed and Form1.KRESLIC is called only after the shared output
            ' field has been replaced, so both show the new result.
            ListBox_drazka_wave_profily.Refresh()

            Form1.KRESLIC()

        End If

    End Sub

    ''' <summary>
    ''' Reads the same controls in the same way as OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP but does not
    ''' check the Form1 flag. The result is returned instead of being stored, and no listbox or
    ''' drawing is updated. Any change to how a parameter is read has to be made in both methods to
    ''' keep them giving the same result.
    ''' </summary>
    Public Function ULOZ_INSTRUKCIU_DRAZKA_WAVE_POSTUP() As Form1.UNIVERZALNY_PROFIL_STR()
        Dim VYSTUPNE_RIADKY_PROFILU() As Form1.UNIVERZALNY_PROFIL_STR = {}
        Dim PROFIL_STRANY_BODY_LISTBOX() As Form1.UNIVERZALNY_PROFIL_STR = Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED

        Dim PRIEMER_NASTROJA As Double = CDbl(NumericUpDown_priemer_nastroja.Value)
        Dim PREDLZIT_ZACIATOK As Double = CDbl(NumericUpDown_predlzit_start.Value)
        Dim PREDLZIT_KONIEC As Double = CDbl(NumericUpDown_predlzit_koniec.Value)

        Dim STRANA_AAA As Boolean = False
        If RadioButton_strana_A.Checked = True Then
            STRANA_AAA = True
        Else
            STRANA_AAA = False
        End If

        Dim STRANA_BBB As Boolean = False
        If RadioButton_strana_B.Checked = True Then
            STRANA_BBB = True
        Else
            STRANA_BBB = False
        End If

        Dim STRANA As Boolean = False

        ' Same side rule as in the refresh method: A alone gives True, and B alone, neither or
        ' both give False.
        If STRANA_AAA = True And STRANA_BBB = False Then
            STRANA = True
        End If
        If STRANA_AAA = False And STRANA_BBB = True Then
            STRANA = False
        End If

        Dim ZABER_AP As Double = CDbl(NumericUpDown_zaber_ap.Value)                           ' v mm, maximalny zaber priemeru nastroja pri orezavani naroja
        Dim ZABER_AP_SPIRALA As Double = CDbl(NumericUpDown_zaber_ap_spirala.Value)           ' hodnota sa berie ako koeficient. Nasobi sa s priemerom nastroja. pri nastaveni hodnoty 0.5 a nastroja o priemere 10 mm, bude uber 5 mm pri spirale

        Dim VELKOST_DRAZKY As Double = CDbl(NumericUpDown_sirka_drazky.Value)
        Dim SUSLEDNE_DRAZKY As Boolean = CheckBox_susledne.Checked

        Dim DRAZKA_PO_VYSKACH_HLBKACH As Form1.VYSKY_HLBKY                                    ' tento parameter sa nastavuje samostatne podla poctu suseclednych drazok
        DRAZKA_PO_VYSKACH_HLBKACH.PREJAZD = CDbl(NumericUpDown_prejazd.Value)
        DRAZKA_PO_VYSKACH_HLBKACH.Z_DO_ZABERU = CDbl(NumericUpDown_nabeh_Z_do_zaberu.Value)
        DRAZKA_PO_VYSKACH_HLBKACH.START_Z = CDbl(NumericUpDown_start_hlbka.Value)
        DRAZKA_PO_VYSKACH_HLBKACH.CIELOVA_Z = CDbl(NumericUpDown_cielova_hlbka.Value)
        DRAZKA_PO_VYSKACH_HLBKACH.UBYTOK_NA_ZABER = CDbl(NumericUpDown_ubytok_na_zaber.Value)

        Dim VYBEH_POLOMER As Double = CDbl(NumericUpDown_vybeh_zo_zaberu.Value)

        Dim MEDZIZABER_V_ROHOCH As Boolean = CheckBox_medzizaber_v_rohoch.Checked

        Dim ZARIZNUT As Boolean = CheckBox_zarezanie.Checked
        Dim ZARIZNUT_UBER As Double = CDbl(NumericUpDown_hlbka_zaberu_spiraly.Value)
        Dim ZARIZNUT_PERCENTO_POLOMER_STROJA As Double = CDbl(NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Value)

        Dim PRIDAVOK_XY As Double = CDbl(NumericUpDown_pridavok_xy.Value)

        Dim POSUV_FRAZOVANIE As Double = CDbl(NumericUpDown_posuv.Value)
        Dim POSUV_PREJAZDU_KU_DALSIEMU_ZABERU As Double = CDbl(NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Value)
        Dim POSUV_NABEH_Z_DO_ZABERU As Double = CDbl(NumericUpDown_nabeh_do_zaberu.Value)

        Me.Cursor = Cursors.WaitCursor

        ' Same positional argument order as the DRAZKA_WAVE call in
        ' OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP.
        VYSTUPNE_RIADKY_PROFILU = Form1.DRAZKA_WAVE(PROFIL_STRANY_BODY_LISTBOX, PRIEMER_NASTROJA, STRANA, PREDLZIT_ZACIATOK, PREDLZIT_KONIEC, DRAZKA_PO_VYSKACH_HLBKACH, ZABER_AP, VELKOST_DRAZKY, SUSLEDNE_DRAZKY, VYBEH_POLOMER, MEDZIZABER_V_ROHOCH, ZARIZNUT, ZABER_AP_SPIRALA, ZARIZNUT_UBER, ZARIZNUT_PERCENTO_POLOMER_STROJA, PRIDAVOK_XY, POSUV_FRAZOVANIE, POSUV_PREJAZDU_KU_DALSIEMU_ZABERU, POSUV_NABEH_Z_DO_ZABERU)

        ' nastavit kurzor
        Me.Cursor = Cursors.Arrow

        ' Returns the array produced by DRAZKA_WAVE; the empty array it was declared with is
        ' always replaced before this point.
        Return VYSTUPNE_RIADKY_PROFILU

    End Function
End Class
