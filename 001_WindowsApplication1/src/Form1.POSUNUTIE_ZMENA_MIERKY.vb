' Starts and cancels three interactive editing tools on the main form (two-line fillet, move and
' scale) and fills the quadrature dialog with localized texts. Each start routine does the same
' steps. It clears the shared point markers and the tool's output arrays, resets the tool's flags,
' places its dialog at the main form's left edge 250 pixels lower, sets the translated captions
' and shows the dialog. The move and scale cancel routines close their dialog only if it is open,
' then return the same flags and arrays to the empty state.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Fills the quadrature dialog's captions from the PREKLAD_ string variables without showing
    ''' the dialog.
    ''' </summary>
    Sub PREKLAD_KVADRATURA()

        Form_KVADRATURA.Text = PREKLAD_KVADRATURA_FRM
        Form_KVADRATURA.GroupBox1.Text = PREKLAD_KVADRATURA_GROUPBOX_OBJEKTY
        Form_KVADRATURA.Label_definuj.Text = PREKLAD_KVADRATURA_LABEL_DEFINUJ

        ' The list is cleared before it is refilled, so a repeated call replaces the items instead
        ' of appending duplicates. The add order fixes each string's index, here 0 and 1.
        Form_KVADRATURA.ComboBox_typ_objektu.Items.Clear()
        Form_KVADRATURA.ComboBox_typ_objektu.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OBJEKT_ITEM_0)
        Form_KVADRATURA.ComboBox_typ_objektu.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OBJEKT_ITEM_1)

        Form_KVADRATURA.Label_nazov.Text = PREKLAD_KVADRATURA_LABEL_NAZOV
        ' This overwrites any name already typed in the box with the default text.
        Form_KVADRATURA.TextBox_nazov.Text = PREKLAD_KVADRATURA_TEXT_BOX_NAZOV
        Form_KVADRATURA.Label_sirka.Text = PREKLAD_KVADRATURA_LABEL_SIRKA
        Form_KVADRATURA.Label_vyska.Text = PREKLAD_KVADRATURA_LABEL_VYSKA
        Form_KVADRATURA.Label_mnozstvo.Text = PREKLAD_KVADRATURA_LABEL_MNOZSTVO
        Form_KVADRATURA.Label_farba.Text = PREKLAD_KVADRATURA_LABEL_FARBA
        Form_KVADRATURA.Button_pridat.Text = PREKLAD_KVADRATURA_BUTTON
        Form_KVADRATURA.Button_mahodna_farba.Text = PREKLAD_KVADRATURA_BUTTON_NAHODNA_FARBA
        Form_KVADRATURA.Label_maximalna_vzdialenost_vert_rezu.Text = PREKLAD_KVADRATURA_LABEL_MAX_L_VERTIKALNY_REZ
        Form_KVADRATURA.Label_maximalna_vzdialenost_hor_rezu.Text = PREKLAD_KVADRATURA_LABEL_MAX_L_HORIZONTALNY_REZ

        Form_KVADRATURA.Label_algoritmus.Text = PREKLAD_KVADRATURA_LABEL_ALGORITMUS
        Form_KVADRATURA.Label_operatory.Text = PREKLAD_KVADRATURA_LABEL_PREVEDENIE
        Form_KVADRATURA.Label_polotovary.Text = PREKLAD_KVADRATURA_LABEL_POLOTOVARY
        Form_KVADRATURA.Label_diely.Text = PREKLAD_KVADRATURA_LABEL_DIELY

        ' Four strategy entries get indexes 0 to 3 in this order.
        Form_KVADRATURA.ComboBox_strategia.Items.Clear()
        Form_KVADRATURA.ComboBox_strategia.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_ALGORITMUS_ITEM0)
        Form_KVADRATURA.ComboBox_strategia.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_ALGORITMUS_ITEM1)
        Form_KVADRATURA.ComboBox_strategia.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_ALGORITMUS_ITEM2)
        Form_KVADRATURA.ComboBox_strategia.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_ALGORITMUS_ITEM3)

        ' Ten operator entries, ITEM00 to ITEM09, get indexes 0 to 9 in this order.
        Form_KVADRATURA.ComboBox_operatory.Items.Clear()
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM00)
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM01)
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM02)
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM03)
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM04)
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM05)
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM06)
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM07)
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM08)
        Form_KVADRATURA.ComboBox_operatory.Items.Add(PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM09)


        Form_KVADRATURA.Button_ok.Text = PREKLAD_KVADRATURA_BUTTON_OK
        Form_KVADRATURA.Button_zrusit.Text = PREKLAD_KVADRATURA_BUTTON_ZRUSIT




    End Sub


    ''' <summary>
    ''' Activates the two-line fillet tool by turning on its flag, resetting its shared event record
    ''' and opening the fillet dialog.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_ZAOBLENIE_DVOCH_PRIAMOK()
        ZAOBLENIE_HRANY = True
        ' ReDim Preserve to upper bound -1 leaves a zero-length array, so point markers left by an
        ' earlier tool are dropped.
        ReDim Preserve ZNACKA_BODU(-1)


        ' The main toolbar icon switches to its ON image while the dialog's own panel gets the OFF
        ' image.
        Panel_RADIUS_TWO_LINES.BackgroundImage = IKONA_RADIUS_TWO_LINES_ON
        Form_zaobli_hranu.Panel1.BackgroundImage = IKONA_RADIUS_TWO_LINES_OFF


        ' Phase 0, with no input lines, no output points or centre, REALNE False and size 0, so
        ' nothing from a previous fillet carries over.
        ZAOBLENIE_HRANY_UDALOST.FAZA = 0

        ZAOBLENIE_HRANY_UDALOST.P1_VSTUP = Nothing
        ZAOBLENIE_HRANY_UDALOST.P2_VSTUP = Nothing

        ZAOBLENIE_HRANY_UDALOST.P1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_UDALOST.P2_VYSTUP = Nothing

        ZAOBLENIE_HRANY_UDALOST.C_VYSTUP = Nothing


        ZAOBLENIE_HRANY_UDALOST.REALNE = False
        ZAOBLENIE_HRANY_UDALOST.VELKOST = 0



        ' The dialog is placed at the main form's left edge, 250 pixels below its top. For
        ' example, a main form at (100, 50) puts the dialog at (100, 300).
        Dim BOD As New Point
        BOD.X = Me.Location.X
        BOD.Y = Me.Location.Y + 250
        Form_zaobli_hranu.Location = BOD

        Form_zaobli_hranu.Text = PREKLAD_ZAOBLIT_HRANU
        Form_zaobli_hranu.Label_text_polomer.Text = PREKLAD_ZAOBLIT_HRANU_LABEL_RADIUS
        Form_zaobli_hranu.Button_zrusit.Text = PREKLAD_ZAOBLIT_HRANU_BUTTON_ZRUSIT
        Form_zaobli_hranu.Button_ok.Text = PREKLAD_ZAOBLIT_HRANU_BUTTON_OK
        Form_zaobli_hranu.Show()

        ' Runs after the state reset and Show, so KRESLIC sees the cleared markers and the fresh
        ' event record.
        KRESLIC()
    End Sub


    ''' <summary>
    ''' Activates the move tool. The origin and target are cleared and flagged neither defined nor
    ''' being defined, so both must be picked again.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_POSUNUTIE()
        FORMULAR_POSUNUTIE = True
        FORMULAR_POSUNUTIE_ZOBRAZENY = True
        FORMULAR_POSUNUTIE_POCIATOK = Nothing
        FORMULAR_POSUNUTIE_POCIATOK_DEFINOVANY = False
        FORMULAR_POSUNUTIE_POCIATOK_DEFINUJ = False
        FORMULAR_POSUNUTIE_CIEL = Nothing
        FORMULAR_POSUNUTIE_CIEL_DEFINOVANY = False
        FORMULAR_POSUNUTIE_CIEL_DEFINUJ = False
        Panel_move.BackgroundImage = MOVE_ICON_ON


        ' These become zero-length arrays, so earlier move results and the list of selected object
        ' IDs are discarded.
        ReDim Preserve FORMULAR_POSUNUTIE_VYSTUP_BOD(-1)
        ReDim Preserve FORMULAR_POSUNUTIE_VYSTUP_USECKA(-1)
        ReDim Preserve FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(-1)
        ReDim Preserve FORMULAR_POSUNUTIE_OBJEKTY_ID(-1)

        Dim BOD As New Point
        BOD.X = Me.Location.X
        BOD.Y = Me.Location.Y + 250
        Form_POSUN.Location = BOD
        ' Both point panels start with the not-captured icon, matching the undefined origin and
        ' target.
        Form_POSUN.Panel_pociatok.BackgroundImage = IKONA_ZACHYT_BOD_NOT
        Form_POSUN.Panel_ciel.BackgroundImage = IKONA_ZACHYT_BOD_NOT


        Form_POSUN.Text = PREKLAD_POSUNUTIE
        Form_POSUN.Label_pociatok.Text = PREKLAD_POSUNUTIE_LABEL_POCIATOK_POSUNUTIA
        Form_POSUN.Label_ciel.Text = PREKLAD_POSUNUTIE_LABEL_CIEL_POSUNUTIA
        Form_POSUN.Label_rotacia.Text = PREKLAD_POSUNUTIE_LABEL_ROTACIA
        Form_POSUN.Label_mierka.Text = PREKLAD_POSUNUTIE_LABEL_MIERKA
        Form_POSUN.Label_objekty.Text = PREKLAD_POSUNUTIE_LABEL_OBJEKTY
        Form_POSUN.Label_pridat_geometriu_s_nazvom.Text = PREKLAD_POSUNUTIE_LABEL_PRIDAT_VSETKU_GEOM_PODLA_NAZVU
        Form_POSUN.Label_nozov_novej_geometrie.Text = PREKLAD_POSUNUTIE_LABEL_NAZOV_GEOMETRIE
        Form_POSUN.CheckBox_odstranit_tvoriace_prvky.Text = PREKLAD_POSUNUTIE_CHECKBOX_ODSTRANIT_GEOM_S_NAZVOM
        Form_POSUN.Button_OK.Text = PREKLAD_POSUNUTIE_BUTTON_OK
        Form_POSUN.Button_zrusit.Text = PREKLAD_POSUNUTIE_BUTTON_ZRUSIT

        Form_POSUN.Show()

        KRESLIC()

    End Sub



    ''' <summary>
    ''' Cancels the move tool by undoing what ZAVED_INSTRUKCIU_POSUNUTIE set, and also clears the
    ''' shared point markers and restores the OFF icon.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_POSUNUTIE()
        ' OpenForms is checked first because referencing a default-instance form that is not open
        ' would create a new one just to close it.
        If Application.OpenForms().OfType(Of Form_POSUN).Any Then
            Form_POSUN.Close()

        Else

        End If

        ' Point markers are emptied here too, since the move tool may have added some while it was
        ' active.
        ReDim Preserve ZNACKA_BODU(-1)
        Panel_move.BackgroundImage = MOVE_ICON_OFF
        FORMULAR_POSUNUTIE = False
        FORMULAR_POSUNUTIE_ZOBRAZENY = False
        FORMULAR_POSUNUTIE_POCIATOK = Nothing
        FORMULAR_POSUNUTIE_POCIATOK_DEFINOVANY = False
        FORMULAR_POSUNUTIE_POCIATOK_DEFINUJ = False
        FORMULAR_POSUNUTIE_CIEL = Nothing
        FORMULAR_POSUNUTIE_CIEL_DEFINOVANY = False
        FORMULAR_POSUNUTIE_CIEL_DEFINUJ = False

        ReDim Preserve FORMULAR_POSUNUTIE_VYSTUP_BOD(-1)
        ReDim Preserve FORMULAR_POSUNUTIE_VYSTUP_USECKA(-1)
        ReDim Preserve FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(-1)
        ReDim Preserve FORMULAR_POSUNUTIE_OBJEKTY_ID(-1)

        ' KRESLIC is called last, after all move state is cleared.
        KRESLIC()
    End Sub

    ''' <summary>
    ''' Activates the scale tool. Unlike the move tool, the reference point is not left empty. It
    ''' starts at (0, 0), is shown in the X and Y labels and is flagged defined at once.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_ZMENA_MIERKY()
        ReDim Preserve ZNACKA_BODU(-1)
        Panel_SCALE.BackgroundImage = SCALE_ICON_ON

        'definovať intrukciu ako aktívnu 

        FORMULAR_ZMENA_MIERKY = True
        ' Both the active flag and the shown flag are set before the dialog is filled.
        FORMULAR_ZMENA_MIERKY_FORMULAR_ZOBRAZENY = True
        FORMULAR_ZMENA_MIERKY_POCIATOK = BOD_PAREMETRAMI_XY(0, 0)
        ' This stays False while the controls below are filled and is set True just before Show,
        ' so it tells whether the dialog's texts are in place.
        FORMULAR_ZMENA_MIERKY_DATA_DOSADENE_DO_FORMUARU = False

        ' The scale results and the list of object IDs start as zero-length arrays.
        ReDim Preserve FORMULAR_ZMENA_MIERKY_VYSTUP_BOD(-1)
        ReDim Preserve FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(-1)
        ReDim Preserve FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(-1)
        ReDim Preserve FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(-1)

        Dim BOD As New Point
        BOD.X = Me.Location.X
        BOD.Y = Me.Location.Y + 250
        Form_SCALE.Location = BOD

        ' The coordinates reach the label text through implicit conversion, so the labels read 0
        ' and 0 after each activation.
        Form_SCALE.Label_X.Text = FORMULAR_ZMENA_MIERKY_POCIATOK.X
        Form_SCALE.Label_Y.Text = FORMULAR_ZMENA_MIERKY_POCIATOK.Y
        FORMULAR_ZMENA_MIERKY_POCIATOK_DEFINOVANY = True

        ' Lime green marks the reference-point button together with the point already flagged
        ' defined.
        Form_SCALE.Button_definuj_bod.BackColor = Color.LimeGreen

        Form_SCALE.Text = PREKLAD_ZMENA_MIERKY_FORM_NAME
        Form_SCALE.Label_mierka.Text = PREKLAD_ZMENA_MIERKY_LABEL_MIERKA
        Form_SCALE.Button_definuj_bod.Text = PREKLAD_ZMENA_MIERKY_BUTTON_DEFINUJ_REF_BOD
        Form_SCALE.Label_objekty.Text = PREKLAD_ZMENA_MIERKY_LABEL_OBJEKTY
        Form_SCALE.Button_zrus.Text = PREKLAD_ZMENA_MIERKY_BUTTON_ZRUSIT
        Form_SCALE.Button_ok.Text = PREKLAD_ZMENA_MIERKY_BUTTON_POTVRDIT
        Form_SCALE.Label_nozov_novej_geometrie.Text = PREKLAD_ZMENA_MIERKY_LABEL_NAZOV_NOVEJ_GEOMETRIE
        ' The new-geometry name is reset to the default text on every activation.
        Form_SCALE.TextBox_geometria.Text = PREKLAD_ZMENA_MIERKY_TEXTBOX_DEFAULT_NAME
        Form_SCALE.CheckBox_odstranit_tvoriace_prvky.Text = PREKLAD_ZMENA_MIERKY_CHECKBOX_ODSTRANIT_TVORIACE_PRVKY
        Form_SCALE.Label_pridat_geometriu_s_nazvom.Text = PREKLAD_ZMENA_MIERKY_LABEL_PRIDAT_VSETKU_GEOMETRIU_S_NAZVOM
        Form_SCALE.Button_pridat.Text = PREKLAD_ZMENA_MIERKY_BUTTON_PRIDAT

        FORMULAR_ZMENA_MIERKY_DATA_DOSADENE_DO_FORMUARU = True

        Form_SCALE.Show()


        KRESLIC()


    End Sub


    ''' <summary>
    ''' Cancels the scale tool. It closes the dialog only if it is open, restores the OFF icon,
    ''' clears the point markers and resets the flags and output arrays.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_ZMENA_MIERKY()
        If Application.OpenForms().OfType(Of Form_SCALE).Any Then
            Form_SCALE.Close()
        Else

        End If

        ReDim Preserve ZNACKA_BODU(-1)
        Panel_SCALE.BackgroundImage = SCALE_ICON_OFF
        'definovať intrukciu ako neaktívnu

        FORMULAR_ZMENA_MIERKY = False
        FORMULAR_ZMENA_MIERKY_FORMULAR_ZOBRAZENY = False
        ' The origin is set to Nothing, not back to (0, 0). The next activation assigns (0, 0)
        ' again before using it.
        FORMULAR_ZMENA_MIERKY_POCIATOK = Nothing
        FORMULAR_ZMENA_MIERKY_POCIATOK_DEFINOVANY = False
        FORMULAR_ZMENA_MIERKY_DATA_DOSADENE_DO_FORMUARU = False

        ' These become zero-length arrays, so the scale results and the object ID list from this
        ' session are discarded.
        ReDim Preserve FORMULAR_ZMENA_MIERKY_VYSTUP_BOD(-1)
        ReDim Preserve FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(-1)
        ReDim Preserve FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(-1)
        ReDim Preserve FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(-1)

    End Sub





End Class
