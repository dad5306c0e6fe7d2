' Puts the main form into one of four drawing tools: chamfering an edge between two lines, drawing
' a regular polygon, saving elements as a sprite, and inserting a stored sprite. Each ZAVED_
' routine follows the same steps. It swaps a toolbar panel to its "on" bitmap and raises the
' tool's flags. It clears the points or objects collected in a previous session and copies the
' PREKLAD_ strings into the companion window's captions. Finally it places that window 250 pixels
' below the main form's top-left corner, shows it and calls KRESLIC. ZRUS_INSTRUKCIU_ZRAZIT_HRANU
' reverses the chamfer setup, and the bitmaps and strings must be loaded before any ZAVED_ routine
' runs.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caption strings for the tool windows. They are copied into titles, labels and buttons each
    ''' time a window is opened, so a changed value shows only at the next opening.
    ''' </summary>
    Public PREKLAD_ZRAZIT_HRANU, PREKLAD_ZRAZIT_HRANU_LABEL_UHOL_ZRAZENIA, PREKLAD_ZRAZIT_HRANU_LABEL_DLZKA1, PREKLAD_ZRAZIT_HRANU_LABEL_DLZKA2, PREKLAD_ZRAZIT_HRANU_BUTTON_ZRUSIT, PREKLAD_ZRAZIT_HRANU_BUTTON_OK, PREKLAD_N_UHOLNIK, PREKLAD_N_UHOLNIK_POCET_HRAN, PREKLAD_N_UHOLNIK_CHECKBOX_VLOZIT_VNUTORNY_OBLUK, PREKLAD_N_UHOLNIK_CHECKBOX_VLOZIT_VONKAJSI_OBLUK, PREKLAD_N_UHOLNIK_BUTTON_ZRUS, PREKLAD_ULOZIT_SPRITE_FORMULAR_NAZOV, PREKLAD_ULOZIT_SPRITE_LABEL_Z_BODU, PREKLAD_ULOZIT_SPRITE_LABEL_TVORIACE_PRVKY, PREKLAD_ULOZIT_SPRITE_LABEL_NAZOV_SKRIATKA, PREKLAD_ULOZIT_SPRITE_BUTTON_SAVE, PREKLAD_ULOZIT_SPRITE_BUTTON_ZRUSIT, PREKLAD_NACITAJ_SPRITE_FORMULAR_NAZOV, PREKLAD_NACITAJ_SPRITE_LABEL_SELECT_POINT, PREKLAD_NACITAJ_SPRITE_LABEL_SPRITE_LIST, PREKLAD_NACITAJ_SPRITE_LABEL_UHOL, PREKLAD_NACITAJ_SPRITE_LABEL_MIERKA, PREKLAD_NACITAJ_SPRITE_LABEL_INKREMENT, PREKLAD_NACITAJ_SPRITE_BUTTON_OK, PREKLAD_NACITAJ_SPRITE_BUTTON_ZRUSIT As String
    ''' <summary>
    ''' Message and prompt strings for the same tools. This file declares them but reads none of
    ''' them.
    ''' </summary>
    Public PREKLAD_NACITAJ_SPRITE_MSG_NIEJE_SPRITE As String
    Public PREKLAD_N_UHOLNIK_KRELSENIE_ALTERANTIVNA_DEFINICIA As String
    Public PREKLAD_N_UHOLNIK_KRESLENIE_VYBER_STRED As String
    Public PREKLAD_N_UHOLNIK_KRESLENIE_VYBER_STRED_BOD_STRANY As String
    Public PREKLAD_N_UHOLNIK_KRESLENIE_VYBER_VRCHOL As String
    Public PREKLAD_ULOZIT_SPRITE_MSG_NIESU_VSTUPNE_OBJEKTY As String
    Public PREKLAD_ULOZIT_SPRITE_MSG_SUBOR_UZ_EXISTUJE As String
    Public PREKLAD_ZRAZIT_HRANU_MSG_ROVNOBEZNE_USECKY As String
    Public PREKLAD_ZRAZIT_HRANU_SKICA_P1_DEFINOVANA As String
    Public PREKLAD_ZRAZIT_HRANU_SKICA_P1_NEDEFINOVANA As String
    Public PREKLAD_ZRAZIT_HRANU_SKICA_P2_DEFINOVANA As String
    Public PREKLAD_ZRAZIT_HRANU_SKICA_P2_NEDEFINOVANA As String
    Public PREKLAD_ZRAZIT_HRANU_SKICA_VYBER_PRIAMKY_PRE_ZRAZENIE As String
    Public PREKLAD_ZRAZIT_HRANU_VYSLEDOK_ZRAZENIA As String

    ''' <summary>
    ''' ZAVED_INSTRUKCIU_ULOZIT_SPRITE sets both flags to True, and nothing in this file sets them
    ''' back to False.
    ''' </summary>
    Public FORMULAR_ULOZIT_SPRITE, FORMULAR_ULOZIT_SPRITE_FORMULAR_ZOBRAZENY As Boolean
    ''' <summary>
    ''' Origin and collected objects for saving a sprite. Each opening of the save window resets
    ''' them, so nothing carries over between sessions.
    ''' </summary>
    Public FORMULAR_ULOZIT_SPRITE_POCIATOK As POCIATOK_FREZOVANIA
    Public FORMULAR_ULOZIT_SPRITE_POCIATOK_DEFINOVANY As Boolean
    Public FORMULAR_ULOZIT_SPRITE_OBJEKTY() As OBJEKTY_PROFILU

    ''' <summary>
    ''' Same state as the save-sprite fields, used for inserting a sprite and reset by
    ''' ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE.
    ''' </summary>
    Public FORMULAR_PRIPOJIT_SPRITE, FORMULAR_PRIPOJIT_SPRITE_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_PRIPOJIT_SPRITE_POCIATOK As POCIATOK_FREZOVANIA
    Public FORMULAR_PRIPOJIT_SPRITE_POCIATOK_DEFINOVANY As Boolean
    Public FORMULAR_PRIPOJIT_SPRITE_OBJEKTY() As OBJEKTY_PROFILU

    ''' <summary>
    ''' Icons assigned as panel BackgroundImage by the routines below. A field still Nothing at that
    ''' moment leaves the panel without an image.
    ''' </summary>
    Public ADD_SPRITE_ON, SAVE_SPRITE_ON, DRAW_N_HRAN_ON, DRAW_N_TYPE1_ON, DRAW_N_TYPE2_OFF, IKONA_DRAW_LINE_CHAMFER_LINES_OFF, IKONA_DRAW_LINE_CHAMFER_LINES_ON, IKONA_ZRAZIT_HRANU_1, IKONA_ZRAZIT_HRANU_1_CHECKED, IKONA_ZRAZIT_HRANU_2, IKONA_ZRAZIT_HRANU_2_CHECKED, IKONA_ZRAZIT_HRANU_3, IKONA_ZRAZIT_HRANU_3_CHECKED, IKONA_ZRAZIT_HRANU_4, IKONA_ZRAZIT_HRANU_4_CHECKED, IKONA_ZRAZIT_HRANU_5, IKONA_ZRAZIT_HRANU_5_CHECKED, IKONA_ZRAZIT_HRANU_6, IKONA_ZRAZIT_HRANU_6_CHECKED, IKONA_ZRAZIT_HRANU_7, IKONA_ZRAZIT_HRANU_7_CHECKED, IKONA_ZRAZ_HRANU_PREVRATIT As Bitmap
    Public ADD_SPRITE_OFF As Bitmap
    Public ADD_SPRITE_ON_PROFILE_OFF As Bitmap
    Public ADD_SPRITE_ON_PROFILE_ON As Bitmap
    Public DRAW_N_TYPE1_OFF As Bitmap
    Public DRAW_N_TYPE2_ON As Bitmap
    Public SAVE_SPRITE_OFF As Bitmap

    ''' <summary>
    ''' Enters chamfer mode. It raises ZRAZENIE_HRANY, starts at phase 0, wipes every input and
    ''' result of the previous chamfer and marks the current edge type among the seven type panels.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_ZRAZIT_HRANU()
        ZRAZENIE_HRANY = True   'aktivuj vkladanie

        ' ReDim Preserve to an upper bound of -1 leaves ZNACKA_BODU as an empty array of length 0,
        ' not Nothing, so loops over it from 0 to Length-1 simply do not run.
        ReDim Preserve Me.ZNACKA_BODU(-1)
        Me.Panel_zkosit_hrany.BackgroundImage = IKONA_DRAW_LINE_CHAMFER_LINES_ON
        ' Phase 0 marks a fresh chamfer, and ZRUS_INSTRUKCIU_ZRAZIT_HRANU sets -1 for the inactive
        ' state.
        ZRAZENIE_HRANY_UDALOST.FAZA = 0

        ' Both selected input lines and both computed outputs are cleared together with REALNE,
        ' UHOL and VELKOST. TYP_HRANY is deliberately left alone, so the edge type chosen last
        ' time is kept.
        Me.ZRAZENIE_HRANY_UDALOST.P1_VSTUP = Nothing
        Me.ZRAZENIE_HRANY_UDALOST.P2_VSTUP = Nothing
        Me.ZRAZENIE_HRANY_UDALOST.P1_VYSTUP = Nothing
        Me.ZRAZENIE_HRANY_UDALOST.P2_VYSTUP = Nothing
        Me.ZRAZENIE_HRANY_UDALOST.REALNE = False
        Me.ZRAZENIE_HRANY_UDALOST.UHOL = 0
        Me.ZRAZENIE_HRANY_UDALOST.VELKOST = 0
        ' PRAVA is folded into DEFAULT_PRAVA before the icons are chosen. For example, a stored
        ' PRAVA ends up as DEFAULT_PRAVA and shows panel 1 checked.
        If Me.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = STRANA.PRAVA Then Me.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = STRANA.DEFAULT_PRAVA
        ' Exactly one panel gets its checked icon per type: DEFAULT_PRAVA→1, LAVA→2, RADENA→3,
        ' OBLUK→4, ZAKRIVENA→5, KRUHOVA_LAVA→6, NATIAHNUTA→7. Any other value matches no block and
        ' leaves the panel images as they were.
        If Me.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = STRANA.DEFAULT_PRAVA Then
            Form_zraz_hranu.Panel_1.BackgroundImage = IKONA_ZRAZIT_HRANU_1_CHECKED
            Form_zraz_hranu.Panel_2.BackgroundImage = IKONA_ZRAZIT_HRANU_2
            Form_zraz_hranu.Panel_3.BackgroundImage = IKONA_ZRAZIT_HRANU_3
            Form_zraz_hranu.Panel_4.BackgroundImage = IKONA_ZRAZIT_HRANU_4
            Form_zraz_hranu.Panel_5.BackgroundImage = IKONA_ZRAZIT_HRANU_5
            Form_zraz_hranu.Panel_6.BackgroundImage = IKONA_ZRAZIT_HRANU_6
            Form_zraz_hranu.Panel_7.BackgroundImage = IKONA_ZRAZIT_HRANU_7
            Form_zraz_hranu.Panel_OTOC_SMER_HRANA.BackgroundImage = IKONA_ZRAZ_HRANU_PREVRATIT
        End If

        If Me.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = STRANA.RADENA Then
            Form_zraz_hranu.Panel_1.BackgroundImage = IKONA_ZRAZIT_HRANU_1
            Form_zraz_hranu.Panel_2.BackgroundImage = IKONA_ZRAZIT_HRANU_2
            Form_zraz_hranu.Panel_3.BackgroundImage = IKONA_ZRAZIT_HRANU_3_CHECKED
            Form_zraz_hranu.Panel_4.BackgroundImage = IKONA_ZRAZIT_HRANU_4
            Form_zraz_hranu.Panel_5.BackgroundImage = IKONA_ZRAZIT_HRANU_5
            Form_zraz_hranu.Panel_6.BackgroundImage = IKONA_ZRAZIT_HRANU_6
            Form_zraz_hranu.Panel_7.BackgroundImage = IKONA_ZRAZIT_HRANU_7
            Form_zraz_hranu.Panel_OTOC_SMER_HRANA.BackgroundImage = IKONA_ZRAZ_HRANU_PREVRATIT
        End If

        If Me.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = STRANA.LAVA Then
            Form_zraz_hranu.Panel_1.BackgroundImage = IKONA_ZRAZIT_HRANU_1
            Form_zraz_hranu.Panel_2.BackgroundImage = IKONA_ZRAZIT_HRANU_2_CHECKED
            Form_zraz_hranu.Panel_3.BackgroundImage = IKONA_ZRAZIT_HRANU_3
            Form_zraz_hranu.Panel_4.BackgroundImage = IKONA_ZRAZIT_HRANU_4
            Form_zraz_hranu.Panel_5.BackgroundImage = IKONA_ZRAZIT_HRANU_5
            Form_zraz_hranu.Panel_6.BackgroundImage = IKONA_ZRAZIT_HRANU_6
            Form_zraz_hranu.Panel_7.BackgroundImage = IKONA_ZRAZIT_HRANU_7
            Form_zraz_hranu.Panel_OTOC_SMER_HRANA.BackgroundImage = IKONA_ZRAZ_HRANU_PREVRATIT
        End If

        If Me.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = STRANA.KRUHOVA_LAVA Then
            Form_zraz_hranu.Panel_1.BackgroundImage = IKONA_ZRAZIT_HRANU_1
            Form_zraz_hranu.Panel_2.BackgroundImage = IKONA_ZRAZIT_HRANU_2
            Form_zraz_hranu.Panel_3.BackgroundImage = IKONA_ZRAZIT_HRANU_3
            Form_zraz_hranu.Panel_4.BackgroundImage = IKONA_ZRAZIT_HRANU_4
            Form_zraz_hranu.Panel_5.BackgroundImage = IKONA_ZRAZIT_HRANU_5
            Form_zraz_hranu.Panel_6.BackgroundImage = IKONA_ZRAZIT_HRANU_6_CHECKED
            Form_zraz_hranu.Panel_7.BackgroundImage = IKONA_ZRAZIT_HRANU_7
            Form_zraz_hranu.Panel_OTOC_SMER_HRANA.BackgroundImage = IKONA_ZRAZ_HRANU_PREVRATIT
        End If

        If Me.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = STRANA.OBLUK Then
            Form_zraz_hranu.Panel_1.BackgroundImage = IKONA_ZRAZIT_HRANU_1
            Form_zraz_hranu.Panel_2.BackgroundImage = IKONA_ZRAZIT_HRANU_2
            Form_zraz_hranu.Panel_3.BackgroundImage = IKONA_ZRAZIT_HRANU_3
            Form_zraz_hranu.Panel_4.BackgroundImage = IKONA_ZRAZIT_HRANU_4_CHECKED
            Form_zraz_hranu.Panel_5.BackgroundImage = IKONA_ZRAZIT_HRANU_5
            Form_zraz_hranu.Panel_6.BackgroundImage = IKONA_ZRAZIT_HRANU_6
            Form_zraz_hranu.Panel_7.BackgroundImage = IKONA_ZRAZIT_HRANU_7
            Form_zraz_hranu.Panel_OTOC_SMER_HRANA.BackgroundImage = IKONA_ZRAZ_HRANU_PREVRATIT
        End If
        If Me.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = STRANA.NATIAHNUTA Then
            Form_zraz_hranu.Panel_1.BackgroundImage = IKONA_ZRAZIT_HRANU_1
            Form_zraz_hranu.Panel_2.BackgroundImage = IKONA_ZRAZIT_HRANU_2
            Form_zraz_hranu.Panel_3.BackgroundImage = IKONA_ZRAZIT_HRANU_3
            Form_zraz_hranu.Panel_4.BackgroundImage = IKONA_ZRAZIT_HRANU_4
            Form_zraz_hranu.Panel_5.BackgroundImage = IKONA_ZRAZIT_HRANU_5
            Form_zraz_hranu.Panel_6.BackgroundImage = IKONA_ZRAZIT_HRANU_6
            Form_zraz_hranu.Panel_7.BackgroundImage = IKONA_ZRAZIT_HRANU_7_CHECKED
            Form_zraz_hranu.Panel_OTOC_SMER_HRANA.BackgroundImage = IKONA_ZRAZ_HRANU_PREVRATIT
        End If
        If Me.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = STRANA.ZAKRIVENA Then
            Form_zraz_hranu.Panel_1.BackgroundImage = IKONA_ZRAZIT_HRANU_1
            Form_zraz_hranu.Panel_2.BackgroundImage = IKONA_ZRAZIT_HRANU_2
            Form_zraz_hranu.Panel_3.BackgroundImage = IKONA_ZRAZIT_HRANU_3
            Form_zraz_hranu.Panel_4.BackgroundImage = IKONA_ZRAZIT_HRANU_4
            Form_zraz_hranu.Panel_5.BackgroundImage = IKONA_ZRAZIT_HRANU_5_CHECKED
            Form_zraz_hranu.Panel_6.BackgroundImage = IKONA_ZRAZIT_HRANU_6
            Form_zraz_hranu.Panel_7.BackgroundImage = IKONA_ZRAZIT_HRANU_7
            Form_zraz_hranu.Panel_OTOC_SMER_HRANA.BackgroundImage = IKONA_ZRAZ_HRANU_PREVRATIT
        End If
        ' Captions are refreshed on every entry, so a change to the PREKLAD_ strings appears the
        ' next time the window opens.
        Form_zraz_hranu.Text = PREKLAD_ZRAZIT_HRANU
        Form_zraz_hranu.Label_text_uhol.Text = PREKLAD_ZRAZIT_HRANU_LABEL_UHOL_ZRAZENIA
        Form_zraz_hranu.Label_text_dlzka1.Text = PREKLAD_ZRAZIT_HRANU_LABEL_DLZKA1
        Form_zraz_hranu.Label_text_dlzka2.Text = PREKLAD_ZRAZIT_HRANU_LABEL_DLZKA2

        Form_zraz_hranu.Button_cancel.Text = PREKLAD_ZRAZIT_HRANU_BUTTON_ZRUSIT
        Form_zraz_hranu.Button_ok.Text = PREKLAD_ZRAZIT_HRANU_BUTTON_OK

        ' The tool window keeps the main form's X and sits 250 pixels lower. A main form at (100,
        ' 40) puts the window at (100, 290).
        Dim POZICIA As New Point
        POZICIA.X = Me.Location.X
        POZICIA.Y = Me.Location.Y + 250
        Form_zraz_hranu.Location = POZICIA
        Form_zraz_hranu.Show()
        ' KRESLIC is called only after all chamfer state has been reset, so it sees the fresh
        ' values.
        KRESLIC()

    End Sub

    ''' <summary>
    ''' Leaves chamfer mode and resets the same state as on entry, except that FAZA becomes -1
    ''' instead of 0.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_ZRAZIT_HRANU()
        ' The window is closed only when an instance of that type is open. This avoids touching
        ' the default instance when none is showing.
        If Application.OpenForms.OfType(Of Form_zraz_hranu).Any Then
            Form_zraz_hranu.Close()
        Else

        End If
        ZRAZENIE_HRANY = False
        Me.Panel_zkosit_hrany.BackgroundImage = IKONA_DRAW_LINE_CHAMFER_LINES_OFF
        ZRAZENIE_HRANY_UDALOST.FAZA = -1

        ' TYP_HRANY is not reset here either, so the next ZAVED_INSTRUKCIU_ZRAZIT_HRANU still sees
        ' the last chosen type.
        Me.ZRAZENIE_HRANY_UDALOST.P1_VSTUP = Nothing
        Me.ZRAZENIE_HRANY_UDALOST.P2_VSTUP = Nothing
        Me.ZRAZENIE_HRANY_UDALOST.P1_VYSTUP = Nothing
        Me.ZRAZENIE_HRANY_UDALOST.P2_VYSTUP = Nothing
        Me.ZRAZENIE_HRANY_UDALOST.UHOL = 0
        Me.ZRAZENIE_HRANY_UDALOST.VELKOST = 0
        Me.ZRAZENIE_HRANY_UDALOST.REALNE = False

    End Sub

    ''' <summary>
    ''' Enters polygon mode. It sets the mode flags, clears the legitimacy flag and every collected
    ''' point and line, and always restarts with variant 1.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_N_UHOLNIK()

        Me.Panel_n_uholnik.BackgroundImage = DRAW_N_HRAN_ON

        FORMULAR_N_UHOLNIK = True
        FORMULAR_N_UHOLNIK_ZOBRAZENY = True
        FORMULAR_N_UHOLNIK_LEGITIMITA = False

        ' Empties the collected object array to length 0 rather than Nothing.
        ReDim Preserve FORMULAR_N_UHOLNIK_OBJEKT(-1)
        ' Each point or line is cleared together with its *_DEFINOVANY flag, so a value is never
        ' reported as defined while holding the default value.
        FORMULAR_N_UHOLNIK_STRED_BOD = Nothing
        FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = False
        FORMULAR_N_UHOLNIK_START_BOD = Nothing
        FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = False
        FORMULAR_N_UHOLNIK_USECKA_START = Nothing
        FORMULAR_N_UHOLNIK_USECKA_START_DEFINOVANA = False


        ' The variant is forced back to 1 with matching icons on both type panels. Unlike the
        ' chamfer edge type, the polygon variant is not remembered between sessions.
        FORMULAR_N_UHOLNIK_TYP = 1
        Form_n_hran.Panel_N_HRAN_TYP1.BackgroundImage = DRAW_N_TYPE1_ON
        Form_n_hran.Panel_N_HRAN_TYP2.BackgroundImage = Me.DRAW_N_TYPE2_OFF

        Form_n_hran.CheckBox_interna_k.Text = PREKLAD_N_UHOLNIK_CHECKBOX_VLOZIT_VNUTORNY_OBLUK
        Form_n_hran.CheckBox_externa_k.Text = PREKLAD_N_UHOLNIK_CHECKBOX_VLOZIT_VONKAJSI_OBLUK
        Form_n_hran.Label_pocet_vrcholov.Text = PREKLAD_N_UHOLNIK_POCET_HRAN

        Form_n_hran.Button1.Text = PREKLAD_N_UHOLNIK_BUTTON_ZRUS

        Form_n_hran.Text = PREKLAD_N_UHOLNIK


        Dim POZICIA As New Point
        POZICIA.X = Me.Location.X
        POZICIA.Y = Me.Location.Y + 250
        Form_n_hran.Location = POZICIA
        Form_n_hran.Show()
        KRESLIC()


    End Sub

    ''' <summary>
    ''' Enters save-sprite mode. It clears the stored origin and objects, lists every NULOVY_BOD
    ''' name as a possible origin and selects the first.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_ULOZIT_SPRITE()

        Me.Panel_save_sprite.BackgroundImage = SAVE_SPRITE_ON

        FORMULAR_ULOZIT_SPRITE = True
        FORMULAR_ULOZIT_SPRITE_FORMULAR_ZOBRAZENY = True

        ReDim Preserve FORMULAR_ULOZIT_SPRITE_OBJEKTY(-1)
        FORMULAR_ULOZIT_SPRITE_POCIATOK = Nothing
        FORMULAR_ULOZIT_SPRITE_POCIATOK_DEFINOVANY = False

        Form_ulozit_sprite.ComboBox1.Items.Clear()

        ' Names are added in array order, so combo index C matches NULOVY_BOD(C). NULOVY_BOD must
        ' be an array, even if empty.
        For C = 0 To Me.NULOVY_BOD.Length - 1
            Form_ulozit_sprite.ComboBox1.Items.Add(NULOVY_BOD(C).NAZOV)
        Next C

        ' Count - 1 = -1 means the list is empty. In that case a fixed message is shown instead of
        ' a PREKLAD_ string, nothing is selected and the window still opens.
        If Form_ulozit_sprite.ComboBox1.Items.Count - 1 = -1 Then
            MsgBox("Nieje žiaden počiatok")
        Else
            ' Selecting index 0 defaults the origin to NULOVY_BOD(0).
            Form_ulozit_sprite.ComboBox1.SelectedIndex = 0
        End If

        Form_ulozit_sprite.Label_podla_pociatku.Text = PREKLAD_ULOZIT_SPRITE_LABEL_Z_BODU
        Form_ulozit_sprite.Label_tvoriace_prvky.Text = PREKLAD_ULOZIT_SPRITE_LABEL_TVORIACE_PRVKY
        Form_ulozit_sprite.Label_sprite_name.Text = PREKLAD_ULOZIT_SPRITE_LABEL_NAZOV_SKRIATKA
        Form_ulozit_sprite.Button_ok.Text = PREKLAD_ULOZIT_SPRITE_BUTTON_SAVE

        Form_ulozit_sprite.Button_zrusit.Text = PREKLAD_ULOZIT_SPRITE_BUTTON_ZRUSIT

        Form_ulozit_sprite.Text = PREKLAD_ULOZIT_SPRITE_FORMULAR_NAZOV

        Dim POZICIA As New Point
        POZICIA.X = Me.Location.X
        POZICIA.Y = Me.Location.Y + 250
        Form_ulozit_sprite.Location = POZICIA
        Form_ulozit_sprite.Show()
        KRESLIC()


    End Sub

    ''' <summary>
    ''' Enters insert-sprite mode. It clears the stored origin and objects and lists the files found
    ''' in the SILEXDATA\SPRITES folder under the application's startup directory.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE()

        Me.Panel_insert_sprite.BackgroundImage = ADD_SPRITE_ON


        FORMULAR_PRIPOJIT_SPRITE = True
        FORMULAR_PRIPOJIT_SPRITE_FORMULAR_ZOBRAZENY = True

        ReDim Preserve FORMULAR_PRIPOJIT_SPRITE_OBJEKTY(-1)
        FORMULAR_PRIPOJIT_SPRITE_POCIATOK = Nothing
        FORMULAR_PRIPOJIT_SPRITE_POCIATOK_DEFINOVANY = False


        Form_insert_sprite.ListBox1.Items.Clear()

        ' The path is built with Path.DirectorySeparatorChar instead of a literal separator. The
        ' folder must exist, or Directory.GetFiles throws DirectoryNotFoundException.
        Dim SPRITE_PATH As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "SPRITES"
        ' Directory.GetFiles returns full paths of top-level files only, in no guaranteed order.
        ' Path.GetFileName reduces each to its name with extension, so the list holds names, not
        ' paths.
        Dim PROFILE_FILE_NAMES() As String = Directory.GetFiles(SPRITE_PATH)
        For C = 0 To PROFILE_FILE_NAMES.Length - 1
            Form_insert_sprite.ListBox1.Items.Add(Path.GetFileName(PROFILE_FILE_NAMES(C)))
        Next

        Form_insert_sprite.Text = PREKLAD_NACITAJ_SPRITE_FORMULAR_NAZOV
        Form_insert_sprite.Label_vybe_bod.Text = PREKLAD_NACITAJ_SPRITE_LABEL_SELECT_POINT
        Form_insert_sprite.Label_sprite_list.Text = PREKLAD_NACITAJ_SPRITE_LABEL_SPRITE_LIST
        Form_insert_sprite.Label_uhol.Text = PREKLAD_NACITAJ_SPRITE_LABEL_UHOL
        Form_insert_sprite.Label_mierka.Text = PREKLAD_NACITAJ_SPRITE_LABEL_MIERKA
        Form_insert_sprite.Label_inkrement.Text = PREKLAD_NACITAJ_SPRITE_LABEL_INKREMENT

        Form_insert_sprite.Button_ok.Text = PREKLAD_NACITAJ_SPRITE_BUTTON_OK
        Form_insert_sprite.Button_zrusit.Text = PREKLAD_NACITAJ_SPRITE_BUTTON_ZRUSIT


        ' Uses the same placement as the other tool windows: the main form's X and 250 pixels
        ' below its top.
        Dim POZICIA As New Point
        POZICIA.X = Me.Location.X
        POZICIA.Y = Me.Location.Y + 250
        Form_insert_sprite.Location = POZICIA
        Form_insert_sprite.Show()
        KRESLIC()


    End Sub

End Class
