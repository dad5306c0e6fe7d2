' Starts and cancels the main form's interactive tool modes, each paired with a small dialog
' window. A start routine raises the mode flag, sets its phase to 0 where the mode has one,
' switches the toolbar panel to its "on" icon, places and labels the dialog with translated
' strings, shows it and redraws through KRESLIC. A cancel routine closes the dialog if it is open,
' clears the mode and "dialog shown" flags, sets the phase to -1 where there is one, and empties
' the working arrays and points. All of this is shared state on Form1 that the dialogs and drawing
' code read. A start and its matching cancel must set and clear the same flags, or the form is
' left in a half-active mode.
Partial Public Class Form1
    Inherits Form
    ''' <summary>
    ''' Set True when the offset dialog is opened and False when the offset mode is cancelled.
    ''' </summary>
    Public EKVIDISTANTA_FORMULAR_ZOBRAZENY As Boolean
    ''' <summary>
    ''' Input profiles gathered for the offset operation; the cancel routine shrinks the array to
    ''' zero elements rather than setting it to Nothing.
    ''' </summary>
    Public EKVIDISTANTA_VSTUPNE_PROFILY() As UNIVERZALNY_PROFIL_STR


    ''' <summary>
    ''' Closes the profile dialog, clears its flags and icon, and discards the profile being built.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_TVORBA_UNIVERZALNEHO_PROFILU()

        ' Only a form listed in Application.OpenForms is closed, so the default instance is not
        ' touched when its window is not shown.
        If Application.OpenForms().OfType(Of Form_PROFIL).Any Then
            Form_PROFIL.Close()
        Else
        End If

        TVORBA_UNIVERZALNEHO_PROFILU = False
        Panel_PROFIL.BackgroundImage = IKONA_PROFIL_OFF
        FORMULAR_UNIVERZALNY_PROFIL_ZOBRAZENY = False

        ' ReDim Preserve with an upper bound of -1 leaves an empty array of Length 0, so later
        ' checks such as Length - 1 = -1 still work without a Nothing test.
        ReDim Preserve PROFIL(-1)

    End Sub

    ''' <summary>
    ''' Enters offset mode at phase 0 with no point markers and opens the offset dialog.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_EKVIDISTANTA()

        EKVIDISTANTA_OPERACIA = True
        EKVIDISTANTA_FORMULAR_ZOBRAZENY = True
        ' Removes point markers left over from an earlier tool so they are not drawn in the new
        ' mode.
        ReDim Preserve ZNACKA_BODU(-1)

        Panel_EKVIDISTANTA.BackgroundImage = IKONA_EKVIDISTANTA_ON
        ' The dialog's own type panel starts in its "off" state while the main toolbar panel shows
        ' "on".
        Form_ekvidistanta.Panel_ekv_type.BackgroundImage = IKONA_EKVIDISTANTA_OFF

        EKVIDISTANTA_FAZA = 0

        ' The dialog is placed 250 pixels below the main form's top-left corner; a main form at
        ' (100, 50) puts it at (100, 300).
        Dim myPoint As New Point
        myPoint.X = Me.Location.X
        myPoint.Y = (Me.Location.Y) + 250
        Form_ekvidistanta.Location = myPoint

        Form_ekvidistanta.Text = PREKLAD_EKVIDISTANTA
        Form_ekvidistanta.Label_min_r_in_edge.Text = PREKLAD_EKVIDISTANTA_LABEL_MIN_R_IN_EDGE
        Form_ekvidistanta.Label_text_nazov_ekv.Text = PREKLAD_EKVIDISTANTA_LABEL_NAZOV
        Form_ekvidistanta.TextBox_nazov.Text = PREKLAD_EKVIDISTANTA
        Form_ekvidistanta.Label_text_odsadit.Text = PREKLAD_EKVIDISTANTA_LABEL_ODSADENIE
        Form_ekvidistanta.Button_cancel.Text = PREKLAD_EKVIDISTANTA_BUTON_ZRUS
        Form_ekvidistanta.Button_ok.Text = PREKLAD_EKVIDISTANTA_BUTON_OK
        Form_ekvidistanta.CheckBox_RIGHT.Text = PREKLAD_EKVIDISTANTA_CHECK_BOX_SIDE1
        Form_ekvidistanta.CheckBox_LEFT.Text = PREKLAD_EKVIDISTANTA_CHECK_BOX_SIDE2
        Form_ekvidistanta.CheckBox_tvoriť_profily.Text = PREKLAD_EKVIDISTANTA_CHECK_BOX_VLOZIT_PROFILY
        Form_ekvidistanta.CheckBox_vlozit_usecky_a_obluky.Text = PREKLAD_EKVIDISTANTA_CHECK_BOX_VLOZIT_IBA_GEOMETRIU

        ' The redraw comes after Show so the viewport reflects the cleared markers and new mode.
        Form_ekvidistanta.Show()
        KRESLIC()

    End Sub
    Public Sub ZRUS_INSTRUKCIU_EKVIDISTANTA()
        If Application.OpenForms().OfType(Of Form_ekvidistanta).Any Then
            Form_ekvidistanta.Close()
        Else
        End If
        ' Phase -1 marks the offset mode as inactive, against 0 set on start.
        EKVIDISTANTA_FAZA = -1
        EKVIDISTANTA_OPERACIA = False
        EKVIDISTANTA_FORMULAR_ZOBRAZENY = False
        EKVIDISTANTA_VYSTUP_LEFT = Nothing
        EKVIDISTANTA_VYSTUP_RIGHT = Nothing
        ReDim Preserve EKVIDISTANTA_VSTUPNE_PROFILY(-1)
        Panel_EKVIDISTANTA.BackgroundImage = IKONA_EKVIDISTANTA_OFF
    End Sub

    ''' <summary>
    ''' Leaves sprite-saving mode, dropping its selected objects and its origin point.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_ULOZIT_SPRITE()
        If Application.OpenForms().OfType(Of Form_ulozit_sprite).Any Then
            Form_ulozit_sprite.Close()
        Else
        End If
        Panel_save_sprite.BackgroundImage = SAVE_SPRITE_OFF
        FORMULAR_ULOZIT_SPRITE = False
        FORMULAR_ULOZIT_SPRITE_FORMULAR_ZOBRAZENY = False

        ReDim Preserve FORMULAR_ULOZIT_SPRITE_OBJEKTY(-1)

        FORMULAR_ULOZIT_SPRITE_POCIATOK = Nothing
        FORMULAR_ULOZIT_SPRITE_POCIATOK_DEFINOVANY = False
    End Sub
    ''' <summary>
    ''' Leaves sprite-insert mode, dropping its objects and insertion origin.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_PRIPOJIT_SPRITE()
        If Application.OpenForms().OfType(Of Form_insert_sprite).Any Then
            Form_insert_sprite.Close()
        Else
        End If
        Panel_insert_sprite.BackgroundImage = ADD_SPRITE_OFF
        FORMULAR_PRIPOJIT_SPRITE = False
        FORMULAR_PRIPOJIT_SPRITE_FORMULAR_ZOBRAZENY = False


        ReDim Preserve FORMULAR_PRIPOJIT_SPRITE_OBJEKTY(-1)

        FORMULAR_PRIPOJIT_SPRITE_POCIATOK = Nothing
        FORMULAR_PRIPOJIT_SPRITE_POCIATOK_DEFINOVANY = False
    End Sub

    ''' <summary>
    ''' Leaves the mode that attaches a sprite to a profile and forgets the chosen profile name and
    ''' its "defined" flag.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_PRIPOJIT_SPRITE_NA_PROFIL()
        If Application.OpenForms().OfType(Of Form_sprite_on_profile).Any Then
            Form_sprite_on_profile.Close()
        Else
        End If

        Panel_sprite_to_profile.BackgroundImage = ADD_SPRITE_ON_PROFILE_OFF
        FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL = False
        FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_FORMULAR_ZOBRAZENY = False


        ReDim Preserve FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_OBJEKTY(-1)
        FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL = ""
        FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL_DEFINOVANY = False
    End Sub


    ''' <summary>
    ''' Closes the language dialog and clears its two flags.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_ZMENA_JAZYKA()
        If Application.OpenForms().OfType(Of Form_LANG).Any Then
            Form_LANG.Close()
        Else
        End If

        Panel_insert_sprite.BackgroundImage = ADD_SPRITE_OFF

        FORMULAR_VYBER_JAZYKA = False
        FORMULAR_VYBER_JAZYKA_ZOBRAZENY = False


    End Sub


    ''' <summary>
    ''' Closes the new-view dialog and redraws so the viewport drops any state tied to it.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_NOVY_POHLAD()
        If Application.OpenForms().OfType(Of Form_NOVY_POHLAD).Any Then
            Form_NOVY_POHLAD.Close()
        Else
        End If

        FORMULAR_POHLAD = False
        FORMULAR_POHLAD_FORMULAR_ZOBRAZENY = False
        KRESLIC()
    End Sub

    ''' <summary>
    ''' Drops the imported data prepared for the viewport preview and the "all prepared" flag, then
    ''' redraws without it.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_DXF_IMPORT()
        If Application.OpenForms().OfType(Of Form_dxf_import).Any Then
            Form_dxf_import.Close()
        Else
        End If
        FORMULAR_IMPORT_DXF = False
        FORMULAR_IMPORT_DXF_ZOBRAZENY = False
        FORMULAR_IMPORT_DXF_VSETKO_PRIPRAVENE = False
        ReDim Preserve FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(-1)
        KRESLIC()

    End Sub

    ''' <summary>
    ''' Enters zero-point definition at phase 0, with neither origin nor direction chosen, and opens
    ''' its dialog 200 pixels right of and 250 below the main form.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_DEFINICIA_NULOVEHO_BODU()

        DEFINICIA_NULOVEHO_BODU = True
        DEFINICIA_NULOVEHO_BODU_FAZA = 0

        Dim myPoint As New Point
        myPoint.X = Me.Location.X + 200
        myPoint.Y = (Me.Location.Y) + 250
        Form_NULOVY_BOD.Location = myPoint

        ReDim Preserve ZNACKA_BODU(-1)

        Panel_NUL_BOD.BackgroundImage = IKONA_NULOVY_BOD_ON
        Form_NULOVY_BOD.Panel1.BackgroundImage = DEF_NUL_POINT_POCIATOK_OFF
        Form_NULOVY_BOD.Panel2.BackgroundImage = DEF_NUL_POINT_SMER_OFF

        ' With at least one zero point, the suggested name comes from NOVY_NAZOV_NULOVEHO_BODU
        ' applied to the last one's name; with none, a translated default is shown.
        If (NULOVY_BOD.Length - 1) > -1 Then
            Form_NULOVY_BOD.TextBox1.Text = NOVY_NAZOV_NULOVEHO_BODU(NULOVY_BOD(NULOVY_BOD.Length - 1).NAZOV)
        Else
            Form_NULOVY_BOD.TextBox1.Text = PREKLAD_NULOVY_BOD_TEXT_BOX_UPNUTIE
        End If

        Form_NULOVY_BOD.Text = PREKLAD_NULOVY_BOD
        Form_NULOVY_BOD.Label_nazov.Text = PREKLAD_NULOVY_BOD_LABEL_NAZOV
        Form_NULOVY_BOD.Label_POCIATOK.Text = PREKLAD_NULOVY_BOD_LABEL_POCITOK
        Form_NULOVY_BOD.Label_SMER.Text = PREKLAD_NULOVY_BOD_LABEL_SMER
        Form_NULOVY_BOD.Button_ok.Text = PREKLAD_NULOVY_BOD_BUTTON_OK
        Form_NULOVY_BOD.Button_zrus.Text = PREKLAD_NULOVY_BOD_BUTTON_ZRUSIT
        Form_NULOVY_BOD.Show()
        ' The "shown" flag is raised only after the dialog has been opened.
        DEFINICIA_NULOVEHO_BODU_FORMULAR_ZOBRAZENY = True

        KRESLIC()

    End Sub

    ''' <summary>
    ''' Resets both steps of zero-point definition: origin, direction and the partially set
    ''' direction parameter, each with its "defined" flag.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_DEFINICIA_NULOVEHO_BODU()
        If Application.OpenForms().OfType(Of Form_NULOVY_BOD).Any Then
            Form_NULOVY_BOD.Close()
        Else
        End If
        Panel_NUL_BOD.BackgroundImage = IKONA_NULOVY_BOD_OFF

        DEFINICIA_NULOVEHO_BODU = False
        DEFINICIA_NULOVEHO_BODU_FAZA = -1
        DEFINICIA_NULOVEHO_BODU_POCIATOK_DEFINOVANY = False
        DEFINICIA_NULOVEHO_BODU_POCIATOK = Nothing
        DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY = False
        DEFINICIA_NULOVEHO_BODU_SMER = Nothing
        DEFINICIA_NULOVEHO_BODU_FORMULAR_ZOBRAZENY = False
        DEFINICIA_NULOVEHO_BODU_DOCASNY_PARAMETER_SMERU = Nothing
        DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY_CIASTOCNE = False

    End Sub

    ''' <summary>
    ''' Leaves click-detection mode: clears the picked point, the list-box points, the input text
    ''' and the point markers.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()
        If Application.OpenForms().OfType(Of Form_detekovane_klikom).Any Then
            Form_detekovane_klikom.Close()
        Else
        End If

        DEFINICIA_BODU_KLIKOM = False
        DEFINICIA_BODU_KLIKOM_FORMULAR_ZOBRAZENY = False
        DEFINICIA_BODU_KLIKOM_BOD_DEFINOVANY = False
        DEFINICIA_BODU_KLIKOM_BOD = Nothing
        ReDim Preserve DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(-1)
        ' The input text is reset to a fixed placeholder text, not cleared.
        DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "EMPTY STRING"
        ReDim Preserve ZNACKA_BODU(-1)
    End Sub

    ''' <summary>
    ''' Opens the stock (blank) dialog, which needs at least one zero point, and fills its lists
    ''' from the current zero points and profiles.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_POLOTOVAR()
        Panel_POLOTOVAR.BackgroundImage = TOOL_POLOTOVAR_ON

        ' Without a zero point the tool shows a message, restores the plain icon and returns
        ' before any dialog state is set.
        If (NULOVY_BOD.Length - 1) = -1 Then
            MsgBox(PREKLAD_FORMUALR_POLOTOAVAR_MSG_FUNKCIA_SA_NESPUSTI)
            Panel_POLOTOVAR.BackgroundImage = TOOL_POLOTOVAR
            Exit Sub
        End If

        Form_POLOTOVAR.ComboBox_NUL_BOD.Items.Clear()

        ' Items are added in array order, so combo index i matches NULOVY_BOD(i), and the same
        ' holds for profiles below.
        For i = 0 To NULOVY_BOD.Length - 1
            Form_POLOTOVAR.ComboBox_NUL_BOD.Items.Add(NULOVY_BOD(i).NAZOV)
        Next


        Form_POLOTOVAR.ComboBox_profily.Items.Clear()

        For i = 0 To UNIVERZALNY_PROFIL.Length - 1
            Form_POLOTOVAR.ComboBox_profily.Items.Add(UNIVERZALNY_PROFIL(i).NAZOV)
        Next


        Dim myPoint As New Point
        myPoint.X = Me.Location.X
        myPoint.Y = (Me.Location.Y) + 250
        Form_POLOTOVAR.Location = myPoint

        ' The "geometry only" option starts unchecked and enabled on each start.
        Form_POLOTOVAR.CheckBox_nevytvarat_polotovar_iba_geometriu.Checked = False
        Form_POLOTOVAR.CheckBox_nevytvarat_polotovar_iba_geometriu.Enabled = True

        FORMULAR_OPERACIA_POLOTOVAR = True
        FORMULAR_OPERACIA_POLOTOVAR_FORMULAR_ZOBRAZENY = True
        FORMULAR_OPERACIA_POLOTOVAR_UPRAVA = False
        FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = False

        ' Because of the early exit above, a zero point always exists at this point, so only the
        ' profile count decides the mode chosen below.
        Dim blID_POINT As Boolean = False
        If (NULOVY_BOD.Length - 1) = -1 Then
            blID_POINT = False
        End If

        If (NULOVY_BOD.Length - 1) > -1 Then
            blID_POINT = True
        End If


        ' SelectedIndex 0 is only set on a combo box that has items; setting it on an empty one
        ' throws ArgumentOutOfRangeException.
        If blID_POINT = True Then
            Form_POLOTOVAR.ComboBox_NUL_BOD.SelectedIndex = 0
        End If


        Dim blPROFIL As Boolean = False
        ' With no profiles, the profile-relative option, the profile list and both profile offsets
        ' are disabled.
        If (UNIVERZALNY_PROFIL.Length - 1) = -1 Then
            blPROFIL = False

            If (UNIVERZALNY_PROFIL.Length - 1) = -1 Then
                Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Enabled = False
                Form_POLOTOVAR.ComboBox_profily.Enabled = False
                Form_POLOTOVAR.NumericUpDown_profil_x.Enabled = False
                Form_POLOTOVAR.NumericUpDown_profil_y.Enabled = False
            Else
                Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Enabled = True
                Form_POLOTOVAR.ComboBox_profily.Enabled = True
                Form_POLOTOVAR.NumericUpDown_profil_x.Enabled = True
                Form_POLOTOVAR.NumericUpDown_profil_y.Enabled = True
            End If
        End If

        If (UNIVERZALNY_PROFIL.Length - 1) > -1 Then
            blPROFIL = True
        End If

        If blPROFIL = True Then
            Form_POLOTOVAR.ComboBox_profily.SelectedIndex = 0
        End If

        ' With a zero point and a profile the stock is placed relative to a profile; with no
        ' profile it falls back to incremental placement from the zero point.
        If (blID_POINT = True) And (blPROFIL = True) Then
            Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Checked = True
            ' The result flag is raised before AKTUALIZUJ_POLOTOVAR runs, so that call already
            ' sees it set.
            FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = True
            Form_POLOTOVAR.AKTUALIZUJ_POLOTOVAR()
        Else
            Form_POLOTOVAR.RadioButton_inkrementalne_ku_nul_bodu.Checked = True
            FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = True
            Form_POLOTOVAR.AKTUALIZUJ_POLOTOVAR()
        End If


        ' Labels are translated before the dialog is shown, then the viewport is redrawn.
        PREKLAD_POLOTOVAR()

        Form_POLOTOVAR.Show()


        KRESLIC()

    End Sub

    ''' <summary>
    ''' Leaves the stock tool and resets its edit state: no edited entry (index -1), no stored old
    ''' text, no point and no valid result.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_POLOTOVAR()
        If Application.OpenForms().OfType(Of Form_POLOTOVAR).Any Then
            Form_POLOTOVAR.Close()
        Else
        End If
        Panel_POLOTOVAR.BackgroundImage = TOOL_POLOTOVAR
        FORMULAR_OPERACIA_POLOTOVAR = False
        FORMULAR_OPERACIA_POLOTOVAR_FORMULAR_ZOBRAZENY = False
        FORMULAR_OPERACIA_POLOTOVAR_UPRAVA = False
        FORMULAR_OPERACIA_POLOTOVAR_UPRAVA_INDEX = -1
        FORMULAR_OPERACIA_POLOTOVAR_RETAZEC_STAREHO = ""
        FORMULAR_OPERACIA_POLOTOVAR_P = Nothing
        FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = False
    End Sub



End Class
