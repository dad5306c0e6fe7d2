' Routes key presses on Panel1 to whichever drawing or dimensioning operation is in progress,
' using public mode flags and phase counters shared with the rest of Form1. Keys are tested in a
' fixed order: X and Y for keyboard point entry, C to cycle the variant of the current dimension
' or polygon, Backspace to step an operation back one phase, Escape to cancel, and W for
' DALSI_POHLAD. Each matched branch changes shared state, rebuilds any dimension graphics from
' KOTOVANIE_VSTUPNE_DATA and SKUTOCNY_YX_Z_PANELU, and usually exits at once so that a later
' branch cannot act on the state it just changed. The fields declared here hold the dimensioning
' mode flags, their computed graphics and ready flags, and the offset operation's phase and
' outputs.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When either of these two flags is True, the C, Backspace and Escape dimensioning branches
    ''' below are all skipped, so the dimension cannot change while the dimension value form is
    ''' flagged or shown.
    ''' </summary>
    Public FORMULAR_HODNOTA_KOTY As Boolean
    Public FORMULAR_HODNOTA_KOTY_FORMULAR_ZOBRAZENY As Boolean
    ''' <summary>
    ''' Each dimension mode has three parts: a flag saying it is active, a result holding graphics
    ''' built from KOTOVANIE_VSTUPNE_DATA and the panel position, and a _SPRACOVANY flag. That flag
    ''' is set True once the result is filled and False when the result is cleared.
    ''' </summary>
    Public KOTOVANIE_POLOMERU_KRUZNICE As Boolean
    Public KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK_SPRACOVANY As Boolean
    Public KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK As GRAFIKA_KOTY_POLOMEROVEJ
    Public KOTOVANIE_PRIEMERU_KRUZNICE As Boolean
    Public KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK As GRAFIKA_KOTY_PRIEMEROVEJ
    ''' <summary>
    ''' Input geometry of the current dimension. The single-entity modes read KRUZNICE(0), BODY(0)
    ''' or PRIAMKY(0). The two-circle and two-line modes also read the element at index 1.
    ''' </summary>
    Public KOTOVANIE_VSTUPNE_DATA As KOTOVANIE_VSTUPNE_DATA_STR
    Public KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK_SPRACOVANY As Boolean
    Public KOTOVANIE_UHLU_KRUZNICE As Boolean
    ''' <summary>
    ''' Variant of the arc dimension, cycled 0, 1, 2, 3 and back to 0 by the C key and passed to
    ''' KOTA_OBLUKOVA_GRAFIKA.
    ''' </summary>
    Public KOTOVANIE_UHLU_KRUZNICE_TYP As Integer
    Public KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK As GRAFIKA_KOTY_OBLUKOVEJ
    Public KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK_SPRACOVANY As Boolean
    Public KOTOVANIE_PRIAMKY As Boolean
    ''' <summary>
    ''' Variant of the line dimension, cycled 0 through 5 and back to 0 by the C key and passed to
    ''' KOTA_PRIAMKA_GRAFIKA.
    ''' </summary>
    Public KOTOVANIE_PRIAMKY_TYP As Integer
    Public KOTOVANIE_PRIAMKY_VYSLEDOK As GRAFIKA_KOTY_PRIAMKOVEJ
    Public KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY As Boolean
    Public KOTOVANIE_DVE_SUSTREDNE_KRUZNICE As Boolean
    Public KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDK As GRAFIKA_KOTY_DVE_K_SUSTREDNE
    Public KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDOK_SPRACOVANY As Boolean
    Public KOTOVANIE_DVE_PRIAMKY_UHOL As Boolean
    ''' <summary>
    ''' Alternates between 0 and 1 on each C press. At 0 the press builds
    ''' KOTA_DVE_PRIAMKY_UHLOVA_INVERZNA; at 1 it builds KOTA_DVE_PRIAMKY_UHLOVA_NORMALNA.
    ''' </summary>
    Public KOTOVANIE_DVE_PRIAMKY_UHOL_TYP As Integer
    Public KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK As GRAFIKA_KOTY_OBLUKOVEJ
    Public KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK_SPRACOVANY As Boolean
    ''' <summary>
    ''' Both are reset to False and -1 by Escape in every dimensioning mode handled in this file.
    ''' </summary>
    Public UPRAVA_KOTY_INDEX_UPRAVY As Integer
    Public UPRAVA_KOTY As Boolean
    ''' <summary>
    ''' Phase of the offset operation. Backspace at phase 1 returns it to 0 and clears both outputs
    ''' and the form's list box.
    ''' </summary>
    Public EKVIDISTANTA_FAZA As Integer
    Public EKVIDISTANTA_VYSTUP_LEFT As UNIVERZALNY_PROFIL_STR
    Public EKVIDISTANTA_VYSTUP_RIGHT As UNIVERZALNY_PROFIL_STR


#Region "PANEL KEYBOARD EVENTS"
    ''' <summary>
    ''' Branch order matters here. The dimensioning Escape and Backspace blocks come first and exit,
    ''' so they consume the key before the drawing-operation checks further down can see it.
    ''' </summary>
    Private Sub Panel1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Panel1.PreviewKeyDown
        ' X_ALEBO_Y_STLACENE marks that X or Y was pressed. X_BOOL tells which one: True for X, False
        ' for Y.
        Dim X_BOOL As Boolean = False
        Dim X_ALEBO_Y_STLACENE As Boolean = False
        If e.KeyCode = Keys.X Then
            X_BOOL = True
            X_ALEBO_Y_STLACENE = True
        End If
        If e.KeyCode = Keys.Y Then
            X_BOOL = False
            X_ALEBO_Y_STLACENE = True
        End If

        If X_ALEBO_Y_STLACENE = True Then

            ' Only point drawing mode uses X and Y, and X_BOOL tells
            ' ZAVED_INSTRUKCIU_DEFINOVANIE_BODU_KLAVESNICOU which key it was. Execution continues
            ' afterwards, but no later branch tests X or Y.
            If KRESLENIE_BODU = True Then

                ZAVED_INSTRUKCIU_DEFINOVANIE_BODU_KLAVESNICOU(X_BOOL)

            End If

        End If
        If e.KeyCode = Keys.C Then
            'KONTROLA PRECHADZANIA N ZE STREDU N UHOLNIKA NA HRANY
            If FORMULAR_N_UHOLNIK = True And FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = True Then
                If FORMULAR_N_UHOLNIK_TYP = 1 Then
                    FORMULAR_N_UHOLNIK_TYP = 2
                    FORMULAR_N_UHOLNIK_OBJEKT = N_HRAN(FORMULAR_N_UHOLNIK_STRED_BOD, FORMULAR_N_UHOLNIK_START_BOD, Form_n_hran.NumericUpDown1.Value, FORMULAR_N_UHOLNIK_TYP)
                    ' Without this exit, the next If would see type 2 and switch straight back to
                    ' 1 in the same key press.
                    Exit Sub
                End If
                If FORMULAR_N_UHOLNIK_TYP = 2 Then
                    FORMULAR_N_UHOLNIK_TYP = 1
                    FORMULAR_N_UHOLNIK_OBJEKT = N_HRAN(FORMULAR_N_UHOLNIK_STRED_BOD, FORMULAR_N_UHOLNIK_START_BOD, Form_n_hran.NumericUpDown1.Value, FORMULAR_N_UHOLNIK_TYP)
                    Exit Sub
                End If
            End If
            ' This guard is shared with the Backspace and Escape blocks: dimensioning must be
            ' active, and the dimension value form must be neither flagged nor shown.
            If KOTOVANIE = True And FORMULAR_HODNOTA_KOTY = False And FORMULAR_HODNOTA_KOTY_FORMULAR_ZOBRAZENY = False Then
                'zmena typu kreslenia kotovania polomeru kruznice
                If KOTOVANIE_POLOMERU_KRUZNICE = True Then
                    ' Radius and diameter dimensions of the same circle swap on each press. The
                    ' old result is dropped and the new one is computed from KRUZNICE(0) and the
                    ' current panel position.
                    KOTOVANIE_POLOMERU_KRUZNICE = False
                    KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = False
                    KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK = Nothing
                    KOTOVANIE_PRIEMERU_KRUZNICE = True
                    KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK = KOTA_PRIEMERU_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU)
                    KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
                    ' Exiting here is required. Otherwise the diameter check below would find its
                    ' flag just set and swap back to radius in the same press.
                    Exit Sub
                End If
                If KOTOVANIE_PRIEMERU_KRUZNICE = True Then
                    KOTOVANIE_PRIEMERU_KRUZNICE = False
                    KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = False
                    KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK = Nothing
                    KOTOVANIE_POLOMERU_KRUZNICE = True
                    KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK = KOTA_POLOMERU_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU)
                    KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
                    Exit Sub
                End If
                'zmena typu kreslenia kotovania uhlu kruznice
                If KOTOVANIE_UHLU_KRUZNICE = True Then
                    ' Example: at type 1 a press gives type 2. Without the Exit Sub after each
                    ' step, the following Ifs would chain 1 to 2 to 3 to 0 within one press.
                    If KOTOVANIE_UHLU_KRUZNICE_TYP = 0 Then
                        KOTOVANIE_UHLU_KRUZNICE_TYP = 1
                        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK = KOTA_OBLUKOVA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.BODY(0), KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_UHLU_KRUZNICE_TYP)
                        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    If KOTOVANIE_UHLU_KRUZNICE_TYP = 1 Then
                        KOTOVANIE_UHLU_KRUZNICE_TYP = 2
                        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK = KOTA_OBLUKOVA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.BODY(0), KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_UHLU_KRUZNICE_TYP)
                        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    If KOTOVANIE_UHLU_KRUZNICE_TYP = 2 Then
                        KOTOVANIE_UHLU_KRUZNICE_TYP = 3
                        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK = KOTA_OBLUKOVA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.BODY(0), KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_UHLU_KRUZNICE_TYP)
                        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    If KOTOVANIE_UHLU_KRUZNICE_TYP = 3 Then
                        KOTOVANIE_UHLU_KRUZNICE_TYP = 0
                        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK = KOTA_OBLUKOVA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.BODY(0), KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_UHLU_KRUZNICE_TYP)
                        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    ' This is reached only when the type is outside 0 to 3, and in that case
                    ' nothing is rebuilt.
                    Exit Sub
                End If
                'ZMENA TYPU KOTOVANIA PRIAMKY
                If KOTOVANIE_PRIAMKY = True Then
                    If KOTOVANIE_PRIAMKY_TYP = 0 Then
                        KOTOVANIE_PRIAMKY_TYP = 1
                        KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                        KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    If KOTOVANIE_PRIAMKY_TYP = 1 Then
                        KOTOVANIE_PRIAMKY_TYP = 2
                        KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                        KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    If KOTOVANIE_PRIAMKY_TYP = 2 Then
                        KOTOVANIE_PRIAMKY_TYP = 3
                        ' From variant 3 onward the line is passed through PREVRAT_PRIAMKU before
                        ' the graphics are built. Variant 0, reached from 5, uses the stored line
                        ' again.
                        KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(PREVRAT_PRIAMKU(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                        KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    If KOTOVANIE_PRIAMKY_TYP = 3 Then
                        KOTOVANIE_PRIAMKY_TYP = 4
                        KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(PREVRAT_PRIAMKU(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                        KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    If KOTOVANIE_PRIAMKY_TYP = 4 Then
                        KOTOVANIE_PRIAMKY_TYP = 5
                        KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(PREVRAT_PRIAMKU(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                        KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    If KOTOVANIE_PRIAMKY_TYP = 5 Then
                        KOTOVANIE_PRIAMKY_TYP = 0
                        KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                        KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY = True
                        Exit Sub
                    End If
                    Exit Sub
                End If
                ' The two circles swap places. Fresh copies are fetched from the KRUZNICA array by
                ' their IDs, then the dimension is rebuilt in the new order. No Exit Sub follows;
                ' the next check concerns the two-line mode.
                If KOTOVANIE_DVE_SUSTREDNE_KRUZNICE = True Then
                    Dim KRUZNICA_1_INDEX As Integer = INDEX_KRUZNICE_PODLA_ID(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0).ID)
                    Dim KRUZNICA_2_INDEX As Integer = INDEX_KRUZNICE_PODLA_ID(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(1).ID)
                    KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0) = KRUZNICA(KRUZNICA_2_INDEX)
                    KOTOVANIE_VSTUPNE_DATA.KRUZNICE(1) = KRUZNICA(KRUZNICA_1_INDEX)
                    KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDK = KOTA_DVE_SUSTREDNE_KRUZNICE(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), KOTOVANIE_VSTUPNE_DATA.KRUZNICE(1), SKUTOCNY_YX_Z_PANELU)
                    KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDOK_SPRACOVANY = True
                End If
                If KOTOVANIE_DVE_PRIAMKY_UHOL = True Then
                    'PRVA STRANA VERTIKALNA
                    If KOTOVANIE_DVE_PRIAMKY_UHOL_TYP = 0 Then
                        KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK = KOTA_DVE_PRIAMKY_UHLOVA_INVERZNA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), KOTOVANIE_VSTUPNE_DATA.PRIAMKY(1), SKUTOCNY_YX_Z_PANELU)
                        KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK_SPRACOVANY = True
                        KOTOVANIE_DVE_PRIAMKY_UHOL_TYP = 1
                        Exit Sub
                        'INVERZNA PRVA HORIZONTALNA
                    End If
                    If KOTOVANIE_DVE_PRIAMKY_UHOL_TYP = 1 Then
                        KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK = KOTA_DVE_PRIAMKY_UHLOVA_NORMALNA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), KOTOVANIE_VSTUPNE_DATA.PRIAMKY(1), SKUTOCNY_YX_Z_PANELU)
                        KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK_SPRACOVANY = True
                        KOTOVANIE_DVE_PRIAMKY_UHOL_TYP = 0
                        Exit Sub
                    End If
                End If
            End If
        End If


        ' Backspace in a two-entity dimension drops the second entity and returns to the
        ' single-entity dimension of the first one.
        If e.KeyCode = Keys.Back Then
            If KOTOVANIE = True And FORMULAR_HODNOTA_KOTY = False And FORMULAR_HODNOTA_KOTY_FORMULAR_ZOBRAZENY = False Then
                If KOTOVANIE_DVE_SUSTREDNE_KRUZNICE = True Then
                    ' ReDim Preserve to upper bound 0 keeps only KRUZNICE(0), so the radius
                    ' dimension below is built from the first circle picked.
                    ReDim Preserve KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0)
                    KOTOVANIE_DVE_SUSTREDNE_KRUZNICE = False
                    KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDK = Nothing
                    KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDOK_SPRACOVANY = False
                    KOTOVANIE_POLOMERU_KRUZNICE = True
                    KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK = KOTA_POLOMERU_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU)
                    KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
                    Exit Sub
                End If
                If KOTOVANIE_DVE_PRIAMKY_UHOL = True Then
                    ' The same applies to lines: only PRIAMKY(0) survives, and the single-line
                    ' dimension restarts at variant 0, matching the literal 0 passed below.
                    ReDim Preserve KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)
                    KOTOVANIE_DVE_PRIAMKY_UHOL = False
                    KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK = Nothing
                    KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK_SPRACOVANY = False
                    KOTOVANIE_PRIAMKY = True
                    KOTOVANIE_PRIAMKY_TYP = 0
                    KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), SKUTOCNY_YX_Z_PANELU, 0)
                    KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY = True
                    Exit Sub
                End If
            End If
        End If


        If e.KeyCode = Keys.Escape Then
            If KOTOVANIE = True And FORMULAR_HODNOTA_KOTY = False And FORMULAR_HODNOTA_KOTY_FORMULAR_ZOBRAZENY = False Then
                ' Every dimension mode cancels the same way, with ZRUS_INSTRUKCIU_HODNOTA_KOTY
                ' followed by resetting the edit flag and index. The first active mode found exits
                ' the handler.
                If KOTOVANIE_DVE_SUSTREDNE_KRUZNICE = True Then
                    ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    UPRAVA_KOTY = False
                    UPRAVA_KOTY_INDEX_UPRAVY = -1
                    Exit Sub
                End If
                If KOTOVANIE_DVE_PRIAMKY_UHOL = True Then
                    ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    UPRAVA_KOTY = False
                    UPRAVA_KOTY_INDEX_UPRAVY = -1
                    Exit Sub
                End If
                If KOTOVANIE_PRIAMKY = True Then
                    ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    UPRAVA_KOTY = False
                    UPRAVA_KOTY_INDEX_UPRAVY = -1
                    Exit Sub
                End If
                If KOTOVANIE_PRIEMERU_KRUZNICE = True Then
                    ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    UPRAVA_KOTY = False
                    UPRAVA_KOTY_INDEX_UPRAVY = -1
                    Exit Sub
                End If
                If KOTOVANIE_POLOMERU_KRUZNICE = True Then
                    ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    UPRAVA_KOTY = False
                    UPRAVA_KOTY_INDEX_UPRAVY = -1
                    Exit Sub
                End If
                If KOTOVANIE_UHLU_KRUZNICE = True Then
                    ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    UPRAVA_KOTY = False
                    UPRAVA_KOTY_INDEX_UPRAVY = -1
                    Exit Sub
                End If
            End If
        End If


        ' An unset array is replaced by an empty one here, so the .Length tests on it below do not
        ' fail on Nothing.
        If KRESLENIE_USECKY_NX_POLE Is Nothing Then
            ReDim Preserve KRESLENIE_USECKY_NX_POLE(-1)
        End If

        ' Escape while placing a point ends point mode and restores the tool icon. Pending
        ' instructions are cancelled only when the keyboard point form is both flagged and shown.
        If e.KeyCode = Keys.Escape And KRESLENIE_BODU = True Then 'bolo kliknute ESC a boli vlozene dva body
            KRESLENIE_BODU = False
            Panel_insert_point.BackgroundImage = IKONA_DRAW_POINT
            If FORMULAR_DEFINICA_BODU_KLAVESNICOU = True And FORMULAR_DEFINICA_BODU_KLAVESNICOU_FORMULAR_ZOBRAZENY = True Then
                ZRUS_VSETKY_INSTRUKCIE()
            End If
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape And FORMULAR_N_UHOLNIK = True Then 'bolo kliknute ESC a je vytvarana operacia n uholnik
            FORMULAR_N_UHOLNIK = False
            ZRUS_INSTRUKCIU_N_UHOLNIK()
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        ' Escape cancels polyline drawing only when at least one segment exists. It then cancels
        ' both the line instruction and the click-detection instruction.
        If e.KeyCode = Keys.Escape And KRESLENIE_USECKY_NX = True And KRESLENIE_USECKY_NX_POLE.Length > 0 Then 'bolo kliknute ESC a rozpracovane kreslenie na nx usecky
            ZRUS_INSTRUKCIU_KRESLI_USECKU()
            ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape And LINEARNE_POLE = True Then 'bolo kliknute ESC a rozpracovana operacia linearne pole

            ZRUS_INSTRUKCIU_LINEARNE_POLE()
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub

        End If

        If e.KeyCode = Keys.Escape And KRUHOVE_POLE = True Then 'bolo kliknute ESC a rozpracovaná operacia kruhove pole

            ZRUS_OPERACIU_KRUHOVE_POLE()
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub

        End If

        ' Backspace in phase 1 of mirroring returns to phase 0. It empties the point markers and
        ' every input and result array of the operation, so elements must be chosen again.
        If e.KeyCode = Keys.Back And ZRKADLENIE_PRVKOV = True And ZRKADLENIE_PRVKOV_UDALOST.FAZA = 1 Then 'BACKSPACE rozpracovana operacia zrkadlenie prvkov
            ReDim Preserve ZNACKA_BODU(-1)
            ZRKADLENIE_PRVKOV_UDALOST.FAZA = 0
            ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_BODY_ZRKADLENIA(-1)
            ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_PRIAMKY_ZRKADLENIA(-1)
            ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_KRUZNICE_ZRKADLENIA(-1)
            ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD(-1)
            ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA(-1)
            ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA(-1)
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        If e.KeyCode = Keys.Back And EKVIDISTANTA_FORMULAR_ZOBRAZENY = True And EKVIDISTANTA_FAZA = 1 Then 'BACKSPACE rozpracovana operacia ekvidistanta
            EKVIDISTANTA_FAZA = 0
            ' The list box on Form_ekvidistanta is cleared together with the two outputs, so
            ' nothing from the abandoned phase remains listed.
            Form_ekvidistanta.ListBox_formular_ekvidistanta.Items.Clear()
            EKVIDISTANTA_VYSTUP_LEFT = Nothing
            EKVIDISTANTA_VYSTUP_RIGHT = Nothing
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        ' This is the same reset as for mirroring, applied to the linear pattern's input and
        ' result arrays.
        If e.KeyCode = Keys.Back And LINEARNE_POLE = True And LINEARNE_POLE_UDALOST.FAZA = 1 Then 'BACKSPACE rozpracovana operacia linearne pole
            ReDim Preserve ZNACKA_BODU(-1)
            LINEARNE_POLE_UDALOST.FAZA = 0
            ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_BODY_LINEARNEHO_POLA(-1)
            ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_PRIAMKY_LINEARNEHO_POLA(-1)
            ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_KRUZNICE_LINEARNEHO_POLA(-1)
            ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(-1)
            ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(-1)
            ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(-1)
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        ' VRATENIE SA O KROK ZRAZENIE HRANY
        If e.KeyCode = Keys.Back And ZRAZENIE_HRANY = True And ZRAZENIE_HRANY_UDALOST.FAZA = 1 Then
            'vratenie sa z fazy 1 na faza 0
            ReDim Preserve ZNACKA_BODU(-1)
            ' Stepping from phase 1 clears both picked inputs. Stepping from phase 2, below,
            ' clears only P2_VSTUP, so the first pick is kept.
            ZRAZENIE_HRANY_UDALOST.FAZA = 0
            ZRAZENIE_HRANY_UDALOST.P1_VSTUP = Nothing
            ZRAZENIE_HRANY_UDALOST.P2_VSTUP = Nothing
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        If e.KeyCode = Keys.Back And ZRAZENIE_HRANY = True And ZRAZENIE_HRANY_UDALOST.FAZA = 2 Then
            'vratenie sa zo stavu fazy 2 do fazy 1
            ReDim Preserve ZNACKA_BODU(-1)
            ZRAZENIE_HRANY_UDALOST.FAZA = 1
            ZRAZENIE_HRANY_UDALOST.P2_VSTUP = Nothing
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        ' VRATENIE SA O KROK ZAOBLENIE HRANY F1
        If e.KeyCode = Keys.Back And ZAOBLENIE_HRANY = True And ZAOBLENIE_HRANY_UDALOST.FAZA = 1 Then
            'vratenie sa z fazy 1 na faza 0
            ReDim Preserve ZNACKA_BODU(-1)
            ' Rounding follows the same two-step scheme as chamfering: phase 1 to 0 clears both
            ' inputs, and phase 2 to 1 clears only the second.
            ZAOBLENIE_HRANY_UDALOST.FAZA = 0
            ZAOBLENIE_HRANY_UDALOST.P1_VSTUP = Nothing
            ZAOBLENIE_HRANY_UDALOST.P2_VSTUP = Nothing
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        If e.KeyCode = Keys.Back And ZAOBLENIE_HRANY = True And ZAOBLENIE_HRANY_UDALOST.FAZA = 2 Then
            'vratenie sa zo stavu fazy 2 do fazy 1
            ReDim Preserve ZNACKA_BODU(-1)
            ZAOBLENIE_HRANY_UDALOST.FAZA = 1
            ZAOBLENIE_HRANY_UDALOST.P2_VSTUP = Nothing
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        ' VRATENIE SA O KROK ZAOBLENIE HRANY F2
        If e.KeyCode = Keys.Back And ZAOBLENIE_HRANY_P_K = True And ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 1 Then
            'vratenie sa z fazy 1 na faza 0
            ReDim Preserve ZNACKA_BODU(-1)
            ' The circle-and-line rounding variant uses the same phases. Phase 1 to 0 clears
            ' C1_VSTUP and P1_VSTUP; phase 2 to 1 clears only P1_VSTUP.
            ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 0
            ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP = Nothing
            ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP = Nothing
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        If e.KeyCode = Keys.Back And ZAOBLENIE_HRANY_P_K = True And ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 2 Then
            'vratenie sa zo stavu fazy 2 do fazy 1
            ReDim Preserve ZNACKA_BODU(-1)
            ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 1
            ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP = Nothing
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        'VRATENIE SA O KROK OPERACIA ROZDELENIE KRUHOVE PRIAMKOVEHO OBLUKU
        If e.KeyCode = Keys.Back And ROZDELENIE_KRUZNIC = True And ROZDELENIE_KRUZNICE_FAZA = 1 Then
            'vratenie sa do fazy 0 definicie kruznice
            ReDim Preserve ZNACKA_BODU(-1)
            ' Returning to phase 0 of circle splitting discards the computed output along with the
            ' point markers.
            ROZDELENIE_KRUZNICE_FAZA = 0
            ROZDELENIE_KRUZNICE_VYSTUP = Nothing
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        ' Profile creation at phase 1 returns to phase 0 by emptying the list box, its selection,
        ' the PROFIL array and the point markers.
        If e.KeyCode = Keys.Back And TVORBA_UNIVERZALNEHO_PROFILU = True And TVORBA_UNIVERZALNEHO_PROFILU_FAZA = 1 Then
            'vratenie sa do fazy 0
            Form_PROFIL.ListBox1.Items.Clear()
            Form_PROFIL.ListBox1.SelectedIndex = -1
            ReDim Preserve PROFIL(-1)
            ReDim Preserve ZNACKA_BODU(-1)
            TVORBA_UNIVERZALNEHO_PROFILU_FAZA = 0
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        If e.KeyCode = Keys.Back And KRESLENIE_USECKY_NX = True And KRESLENIE_USECKY_NX_POLE.Length > 0 Then
            'vratenie osledneho vykreslenia usecky
            KRESLENIE_USECKY_NX = True
            If KRESLENIE_USECKY_NX_POLE.Length = -1 Then
                ReDim Preserve KRESLENIE_USECKY_NX_POLE(-1)
                AKTUALIZUJ_POHYB_MYSI()
                Exit Sub
            End If
            ' Drops the last segment. Example: with 3 segments the upper bound becomes 1, leaving
            ' 2; with 1 segment it becomes -1, an empty array.
            ReDim Preserve KRESLENIE_USECKY_NX_POLE(KRESLENIE_USECKY_NX_POLE.Length - 2)
            AKTUALIZUJ_POHYB_MYSI()
            Exit Sub
        End If

        'zrusenie prvej fazy vykreslenia kruznice
        If e.KeyCode = Keys.Escape And FAZA_KRESLENIA_KRUZNICE(0) = True Then
            PROCEDURA_ZRUS_KRESLENIE_KRUZNICE_IBA_KRUZNICU()
        End If

        If e.KeyCode = Keys.Back And FAZA_KRESLENIA_KRUZNICE(0) = True Then
            PROCEDURA_KRESLENIE_KRUZNICE_KROK_SPAT()
        End If


        If e.KeyCode = Keys.W Then
            ' W is ignored during the first phase of circle drawing; otherwise DALSI_POHLAD is
            ' called.
            If FAZA_KRESLENIA_KRUZNICE(0) = True Then Exit Sub
            DALSI_POHLAD()

        End If

    End Sub
#End Region

End Class
