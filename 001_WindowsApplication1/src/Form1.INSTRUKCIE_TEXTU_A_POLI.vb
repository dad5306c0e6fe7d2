' Starts and cancels Form1's drawing modes: text insertion, trimming, linear array, circular array
' and profile creation. Apart from trimming, each start routine raises its mode flag, shows the
' "on" panel icon, resets that mode's shared state to fixed defaults, fills a helper form's
' captions from the PREKLAD_ strings, and shows that form without blocking. The matching cancel
' routine closes the helper form if it is open, lowers the flag, restores the "off" icon and
' resets the state again. Four of the five start routines end by calling KRESLIC, and none of the
' cancel routines do. Two more routines empty the trim arrays and the detection arrays.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to True once Form_PROFIL has been shown by
    ''' ZAVED_INSTRUKCIU_TVORBA_UNIVERZALNEHO_PROFILU; nothing in this part sets it back to False.
    ''' </summary>
    Public FORMULAR_UNIVERZALNY_PROFIL_ZOBRAZENY As Boolean


    Sub ZAVED_INSTRUKCIU_VKLADANIE_TEXTU()

        VKLADANIE_TEXTU = True
        ' ReDim to an upper bound of -1 leaves a zero-length array rather than Nothing, so code
        ' reading .Length or looping over it sees no items instead of failing.
        ReDim VKLADANIE_TEXTU_VYSTUP(-1)
        VKLADANIE_TEXTU_FORM_ZOBRAZENY = True
        VKLADANIE_TEXTU_BOD_DEFINOVANY = False
        ' Kym pouzivatel pismo nezvoli, plati predvolene pismo dialogu pisma (Load formulara cita jeho nazov).
        If VKLADANIE_TEXTU_FONT Is Nothing Then VKLADANIE_TEXTU_FONT = Form_geometria_z_textu.FontDialog1.Font
        ' VKLADANIE_TEXTU_TEXT is not cleared by ZRUS_INSTRUKCIU_VKLADANIE_TEXTU, so the text box
        ' shows whatever text that variable held when the mode was last used.
        Form_geometria_z_textu.TextBox_vkladany_text.Text = VKLADANIE_TEXTU_TEXT

        Panel_DRAW_TEXT.BackgroundImage = IKONA_DRAW_TEXT_ON

        Form_geometria_z_textu.Text = PREKLAD_GEOMETRIA_Z_TEXTU
        Form_geometria_z_textu.Label_typ_pisma.Text = PREKLAD_GEOMETRIA_Z_TEXTU_PISMO
        Form_geometria_z_textu.Label_vkladany_text.Text = PREKLAD_GEOMETRIA_Z_TEXTU_VKLADANY_TEXT
        Form_geometria_z_textu.Label_bod.Text = PREKLAD_GEOMETRIA_Z_TEXTU_BOD
        Form_geometria_z_textu.Button_vyber_bod.Text = PREKLAD_GEOMETRIA_Z_TEXTU_SKICA_VYBER_BOD
        Form_geometria_z_textu.Button_ok.Text = PREKLAD_GEOMETRIA_Z_TEXTU_BUTTON_OK
        Form_geometria_z_textu.Button_zrusit.Text = PREKLAD_GEOMETRIA_Z_TEXTU_BUTTON_ZRUS
        Form_geometria_z_textu.CheckBox_na_profil.Text = PREKLAD_GEOMETRIA_Z_TEXTU_CHECKBOX_APLIKOVAT_NA_PROFIL
        Form_geometria_z_textu.Label_strana.Text = PREKLAD_GEOMETRIA_Z_TEXTU_STRANA
        Form_geometria_z_textu.Label_typ_spline.Text = PREKLAD_GEOMETRIA_Z_TEXTU_TYP_SPLINE
        Form_geometria_z_textu.Label_minimalna_l_bodov_obluku.Text = PREKLAD_GEOMETRIA_Z_TEXTU_MINIMALNA_VZDIALENOST_TVORIACICH_BODOV_OBLUKU
        Form_geometria_z_textu.Button_aktualizuj_nahlad.Text = PREKLAD_GEOMETRIA_Z_TEXTU_BUTTON_AKTUALIZOVAT_NAHLAD
        Form_geometria_z_textu.CheckBox_na_vystupe_iba_geometriu.Text = PREKLAD_GEOMETRIA_Z_TEXTU_CHECKBOX_TVORIT_GEOMETRIU
        Form_geometria_z_textu.CheckBox_na_vystupe_iba_profil.Text = PREKLAD_GEOMETRIA_Z_TEXTU_CHECKBOX_TVORIT_PROFIL
        Form_geometria_z_textu.Label_nazov_geometrie.Text = PREKLAD_GEOMETRIA_Z_TEXTU_LABEL_NAZOV_GEOMETRIE
        Form_geometria_z_textu.Label_nazov_profilu.Text = PREKLAD_GEOMETRIA_Z_TEXTU_LABEL_NAZOV_PROFILU

        ' The list is cleared before the two side captions are added, so starting the mode again
        ' does not stack duplicate entries.
        Form_geometria_z_textu.ComboBox_strana.Items.Clear()
        Form_geometria_z_textu.ComboBox_strana.Items.Add(PREKLAD_GEOMETRIA_Z_TEXTU_SIDE_A)
        Form_geometria_z_textu.ComboBox_strana.Items.Add(PREKLAD_GEOMETRIA_Z_TEXTU_SIDE_B)
        Form_geometria_z_textu.ComboBox_strana.SelectedIndex = 0

        ' The combo box must already hold at least two items, or setting index 1 throws
        ' ArgumentOutOfRangeException.
        Form_geometria_z_textu.ComboBox_spline_typ.SelectedIndex = 1 '1 = typ B bez bodu zaciatocneho urcenia, bodu tangencialneho
        Form_geometria_z_textu.ComboBox_strana.SelectedIndex = 0 'zvoleny je povodny kontrolovany vektor spline bodov - A vektor, B - zaporny A vektor

        ' This preview image matches spline index 1 chosen above; changing one without the other
        ' would leave the picture out of step with the selection.
        Form_geometria_z_textu.Panel1.BackgroundImage = SPLINE_TYPE_B

        ' The helper form's top-left corner is placed at the main form's left edge, 250 pixels
        ' below its top; for example, a main form at (100, 80) puts the helper at (100, 330).
        Dim BOD_FORMY As Point
        BOD_FORMY = New Point
        BOD_FORMY.X = Location.X
        BOD_FORMY.Y = Location.Y + 250

        Form_geometria_z_textu.Location = New Point(BOD_FORMY)

        ' Show is non-modal, so this routine carries on to KRESLIC at once and the main form keeps
        ' taking input while the helper is open.
        Form_geometria_z_textu.Show()

        KRESLIC()

    End Sub

    Sub ZRUS_INSTRUKCIU_VKLADANIE_TEXTU()

        ' Referring to the default form instance when none is open would create a new form just to
        ' close it, so the OpenForms check closes only a form that is actually open.
        If (Application.OpenForms.OfType(Of Form_geometria_z_textu).Any) Then
            Form_geometria_z_textu.Close()
        Else

        End If

        ' Everything the insertion built is reset here, but VKLADANIE_TEXTU_TEXT and
        ' VKLADANIE_TEXTU_FONT are kept for the next start.
        VKLADANIE_TEXTU = False
        VKLADANIE_TEXTU_FORM_ZOBRAZENY = False
        VKLADANIE_TEXTU_BOD = New B
        VKLADANIE_TEXTU_BOD_DEFINOVANY = False
        VKLADANIE_TEXTU_NAHLAD_HOTOVO = False

        VKLADANIE_TEXTU_PROFIL = New UNIVERZALNY_PROFIL_STR
        VKLADANIE_TEXTU_PROFIL_DEFINOVANY = False

        ReDim VKLADANIE_TEXTU_POLE_BODOV(-1)
        ReDim VKLADANIE_TEXTU_VYSTUP(-1)

        Panel_DRAW_TEXT.BackgroundImage = IKONA_DRAW_TEXT_OFF

    End Sub

    Sub ZAVED_INSTRUKCIU_STRIHANIE_PRVKOV()

        STRIHANIE_PRVKOV = True
        Panel_CUTTING.BackgroundImage = IKONA_CUTT_SELECT
        KRESLIC()

    End Sub

    ''' <summary>
    ''' Only the flag and icon change; data gathered by a trim stays until VYNULUJ_STRIHANIE_PRVKOV
    ''' is called.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_STRIHANIE_PRVKOV()

        STRIHANIE_PRVKOV = False
        Panel_CUTTING.BackgroundImage = IKONA_CUTT_DESELECT

    End Sub

    ''' <summary>
    ''' Empties what one trim in OREZ_PRVKY gathered, so the next click starts clean. The trim
    ''' mode itself stays on, and the point markers in ZNACKA_BODU that show the result are kept.
    ''' </summary>
    Sub VYNULUJ_STRIHANIE_PRVKOV()

        ' Assigning Nothing resets each variable to its type's default value.
        STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK = Nothing
        STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK_K = Nothing
        STRIHANIE_VYSEC = Nothing
        ' Preserve keeps no elements when the new upper bound is -1, so every array below ends up
        ' empty.
        ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_LEFT_B_STRIHANIE_PRIAMKA(-1)
        ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_RIGHT_B_STRIHANIE_PRIAMKA(-1)
        ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_KONCOVE_BODY(-1)
        ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_K_BODY(-1)
        ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_U_BODY(-1)
        ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_K_BODY(-1)
        ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_U_BODY(-1)
        ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_KRUZNICA(-1)
        ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_PRIAMKA(-1)
        ReDim Preserve STRIHANIE_VYSEC_KRUH(-1)
        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(-1)
        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(-1)

    End Sub

    Sub ZAVED_INSTRUKCIU_LINEARNE_POLE()

        ' Phase 0 marks the mode as just started, while the cancel routine sets it to -1.
        LINEARNE_POLE = True
        Panel_LINEAR_ARRAY.BackgroundImage = IKONA_LINEAR_ARRAY_ON

        LINEARNE_POLE_UDALOST.FAZA = 0
        ' Exactly one of the two direction flags is True, with A to B as the default.
        LINEARNE_POLE_UDALOST.SMER_A_DO_B = True
        LINEARNE_POLE_UDALOST.SMER_B_DO_A = False
        ' Defaults on each start are a spacing of 20.0 and a count of 2.
        LINEARNE_POLE_UDALOST.ROZSTUP_PRVKOV = 20.0
        LINEARNE_POLE_UDALOST.POCET_OPAKOVANI = 2
        ' Every start resets VEKTOR_POLA to the segment from (30, 30) to (40, 60) under the name
        ' "Empty".
        LINEARNE_POLE_UDALOST.VEKTOR_POLA.Nazov = "Empty"
        LINEARNE_POLE_UDALOST.VEKTOR_POLA.X1 = 30.0
        LINEARNE_POLE_UDALOST.VEKTOR_POLA.Y1 = 30.0
        LINEARNE_POLE_UDALOST.VEKTOR_POLA.X2 = 40.0
        LINEARNE_POLE_UDALOST.VEKTOR_POLA.Y2 = 60.0
        ' All input and result lists are emptied, so nothing from an earlier array carries over.
        ReDim LINEARNE_POLE_UDALOST.VSTUPNE_BODY_LINEARNEHO_POLA(-1)
        ReDim LINEARNE_POLE_UDALOST.VSTUPNE_PRIAMKY_LINEARNEHO_POLA(-1)
        ReDim LINEARNE_POLE_UDALOST.VSTUPNE_KRUZNICE_LINEARNEHO_POLA(-1)
        ReDim LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(-1)
        ReDim LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(-1)
        ReDim LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(-1)

        Dim BOD_FORMY As Point
        BOD_FORMY = New Point
        BOD_FORMY.X = Location.X
        BOD_FORMY.Y = Location.Y + 250

        Form2_linearne_pole.Location = New Point(BOD_FORMY)

        Form2_linearne_pole.Text = PREKLAD_LINEARNE_POLE
        Form2_linearne_pole.Label_text_rozstup.Text = PREKLAD_LINEARNE_POLE_ROZSTUP
        Form2_linearne_pole.Label_text_mnozstvo.Text = PREKLAD_LINEARNE_POLE_MNOZSTVO
        Form2_linearne_pole.Button_ZRUSIT.Text = PREKLAD_LINEARNE_POLE_TLACIDLO_ZRUSIT
        Form2_linearne_pole.Button_OK.Text = PREKLAD_LINEARNE_POLE_TLACIDLO_OK
        Form2_linearne_pole.Panel1.BackgroundImage = IKONA_LINERNE_POLE_RIGHT
        Form2_linearne_pole.Show()

        KRESLIC()

    End Sub

    Sub ZRUS_INSTRUKCIU_LINEARNE_POLE()

        If (Application.OpenForms.OfType(Of Form2_linearne_pole).Any) Then
            Form2_linearne_pole.Close()
        Else

        End If

        LINEARNE_POLE = False
        Panel_LINEAR_ARRAY.BackgroundImage = IKONA_LINEAR_ARRAY_OFF

        ' VEKTOR_POLA is not reset here; instead SMEROVY_VEKTOR_DEFINOVANY is cleared, and the
        ' start routine does not touch that flag.
        LINEARNE_POLE_UDALOST.FAZA = -1
        LINEARNE_POLE_UDALOST.SMER_A_DO_B = True
        LINEARNE_POLE_UDALOST.SMER_B_DO_A = False
        LINEARNE_POLE_UDALOST.ROZSTUP_PRVKOV = 20.0
        LINEARNE_POLE_UDALOST.POCET_OPAKOVANI = 2
        ReDim LINEARNE_POLE_UDALOST.VSTUPNE_BODY_LINEARNEHO_POLA(-1)
        ReDim LINEARNE_POLE_UDALOST.VSTUPNE_PRIAMKY_LINEARNEHO_POLA(-1)
        ReDim LINEARNE_POLE_UDALOST.VSTUPNE_KRUZNICE_LINEARNEHO_POLA(-1)

        ReDim LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(-1)
        ReDim LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(-1)
        ReDim LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(-1)
        LINEARNE_POLE_UDALOST.SMEROVY_VEKTOR_DEFINOVANY = False

    End Sub

    Sub ZAVED_INSTRUKCIU_KRUHOVE_POLE()

        KRUHOVE_POLE = True
        Panel_KRUHOVE_POLE.BackgroundImage = IKONA_CIRCLE_ARRAY_ON

        ' Uses the same defaults as the linear array: phase 0, direction A to B, spacing 20.0 and
        ' count 2.
        KRUHOVE_POLE_UDALOST.FAZA = 0
        KRUHOVE_POLE_UDALOST.SMER_A_DO_B = True
        KRUHOVE_POLE_UDALOST.SMER_B_DO_A = False
        KRUHOVE_POLE_UDALOST.ROZSTUP_PRVKOV = 20.0
        KRUHOVE_POLE_UDALOST.POCET_OPAKOVANI = 2
        ' A fresh KRUH together with KRUZNICA_DEFINOVANA = False records that no circle has been
        ' picked for the array yet.
        KRUHOVE_POLE_UDALOST.KRUZNICA_POLA = New KRUH
        KRUHOVE_POLE_UDALOST.KRUZNICA_DEFINOVANA = False

        ReDim KRUHOVE_POLE_UDALOST.VSTUPNE_BODY_KRUHOVEHO_POLA(-1)
        ReDim KRUHOVE_POLE_UDALOST.VSTUPNE_PRIAMKY_KRUHOVEHO_POLA(-1)
        ReDim KRUHOVE_POLE_UDALOST.VSTUPNE_KRUZNICE_KRUHOVEHO_POLA(-1)

        ReDim KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD(-1)
        ReDim KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA(-1)
        ReDim KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA(-1)

        Dim BOD_FORMY As Point
        BOD_FORMY = New Point
        BOD_FORMY.X = Location.X
        BOD_FORMY.Y = Location.Y + 250

        Form2_kruhove_pole.Location = New Point(BOD_FORMY)

        Form2_kruhove_pole.Text = PREKLAD_KRUHOVE_POLE
        Form2_kruhove_pole.Label_text_mnozstvo.Text = PREKLAD_KRUHOVE_POLE_MNOZSTVO
        Form2_kruhove_pole.Label_text_rozstup.Text = PREKLAD_KRUHOVE_POLE_ROZSTUP
        Form2_kruhove_pole.Button_OK.Text = PREKLAD_KRUHOVE_POLE_TLACIDLO_OK
        Form2_kruhove_pole.Button_ZRUSIT.Text = PREKLAD_KRUHOVE_POLE_TLACIDLO_ZRUS
        Form2_kruhove_pole.Panel1.BackgroundImage = IKONA_KRUHOVE_POLE_RIGHT

        Form2_kruhove_pole.Show()

    End Sub
    Sub ZRUS_INSTRUKCIU_KRUHOVE_POLE()

        If (Application.OpenForms.OfType(Of Form2_kruhove_pole).Any) Then
            Form2_kruhove_pole.Close()
        Else

        End If

        KRUHOVE_POLE = False
        Panel_KRUHOVE_POLE.BackgroundImage = IKONA_CIRCLE_ARRAY_OFF

        ' Phase -1 marks the mode as inactive, and the remaining fields return to the same
        ' defaults the start routine uses.
        KRUHOVE_POLE_UDALOST.FAZA = -1
        KRUHOVE_POLE_UDALOST.SMER_A_DO_B = True
        KRUHOVE_POLE_UDALOST.SMER_B_DO_A = False
        KRUHOVE_POLE_UDALOST.ROZSTUP_PRVKOV = 20.0
        KRUHOVE_POLE_UDALOST.POCET_OPAKOVANI = 2
        KRUHOVE_POLE_UDALOST.KRUZNICA_POLA = New KRUH
        KRUHOVE_POLE_UDALOST.KRUZNICA_DEFINOVANA = False

        ReDim KRUHOVE_POLE_UDALOST.VSTUPNE_BODY_KRUHOVEHO_POLA(-1)
        ReDim KRUHOVE_POLE_UDALOST.VSTUPNE_PRIAMKY_KRUHOVEHO_POLA(-1)
        ReDim KRUHOVE_POLE_UDALOST.VSTUPNE_KRUZNICE_KRUHOVEHO_POLA(-1)

        ReDim KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD(-1)
        ReDim KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA(-1)
        ReDim KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA(-1)

    End Sub

    ''' <summary>
    ''' Empties all eight detection and intersection arrays to zero length, leaving no detected item
    ''' or intersection behind.
    ''' </summary>
    Sub VYNULUJ_VSETKY_DETEKOVANE_PRVKY()

        ReDim DETEKOVANE_BODY_DETEKCIA(-1)
        ReDim DETEKOVANE_USECKY_DETEKCIA(-1)
        ReDim DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX(-1)
        ReDim DETEKOVANE_KRUZNICE_DETEKCIA(-1)
        ReDim DETEKOVANE_BODY_KOT_DETEKCIA(-1)
        ReDim PRIESECNIKI_DETEKOVANE(-1)
        ReDim PRIESECNIKI_DETEKOVANE_KRUZNICE(-1)
        ReDim PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY(-1)

    End Sub

    Sub ZAVED_INSTRUKCIU_TVORBA_UNIVERZALNEHO_PROFILU()

        TVORBA_UNIVERZALNEHO_PROFILU = True
        TVORBA_UNIVERZALNEHO_PROFILU_FAZA = 0

        ' Point markers left by an earlier operation are removed before a new profile begins.
        ReDim ZNACKA_BODU(-1)

        Panel_PROFIL.BackgroundImage = IKONA_PROFIL_ON

        Dim NAZOV_PROFIL_AUTO As String

        ' Length - 1 = -1 means the profile array is empty, so the first name is PROFIL001.
        ' Otherwise NOVY_NAZOV_PROFILU builds a name from the last profile's NAZOV. The array must
        ' exist, even if empty, because reading .Length on Nothing throws.
        If (UNIVERZALNY_PROFIL.Length - 1) = -1 Then
            NAZOV_PROFIL_AUTO = "PROFIL001"
        Else
            NAZOV_PROFIL_AUTO = NOVY_NAZOV_PROFILU(UNIVERZALNY_PROFIL(UNIVERZALNY_PROFIL.Length - 1).NAZOV)
        End If

        Form_PROFIL.Panel2.BackgroundImage = IKONA_PROFIL_SELECT
        Form_PROFIL.TextBox_nazov_pre_profil.Text = NAZOV_PROFIL_AUTO
        Form_PROFIL.Text = PREKLAD_PROFIL
        Form_PROFIL.Label_vyber_profil.Text = PREKLAD_PROFIL_VYBER_START_PROFILU
        Form_PROFIL.Label_nazov.Text = PREKLAD_PROFIL_NAZOV_PROFILU
        Form_PROFIL.Button_ok.Text = PREKLAD_PROFIL_TLAC_OK
        Form_PROFIL.Button_zrus.Text = PREKLAD_PROFIL_TLAC_ZRUS
        Form_PROFIL.CheckBox_profili_podla_nazvu.Text = PREKLAD_PROFIL_CHECK_BOX_AUTOMATICKY_Z_NAZVU

        Dim BOD_FORMY As Point
        BOD_FORMY = New Point
        BOD_FORMY.X = Location.X
        BOD_FORMY.Y = Location.Y + 250

        Form_PROFIL.Location = New Point(BOD_FORMY)

        Form_PROFIL.Show()

        ' The flag is set only after Show returns, so it is True only once the form is on screen.
        FORMULAR_UNIVERZALNY_PROFIL_ZOBRAZENY = True
        KRESLIC()

    End Sub


End Class
