Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Handles the tree slider, tool cursor, dimension previews, panning and drawing previews on
    ''' each mouse move, then redraws.
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove

        ' Kurzor nad jazdcom stromu (Panel1_MouseDown podla toho zacne tahat jazdec) a cas od
        ' zastavenia mysi pre zachytavanie magnetom plynie od tohto pohybu; casovac zastavi
        ' ZRUS_VSETKY_INSTRUKCIE a bez magnetu sa zastavi sam.
        POSUVNIK_STROMU_MYS_NA_POSUVNIKU = POSUVNIK_STROMU.Contains(e.X, e.Y)
        CASOVAC_CAS_OD_ZASTAVENIA_MYSI = 0
        Casovac_zastavenia_mysi.Start()

        '####################  P O S U V N I K ###############################################################################

        'IF-y zistujú či: 1 - či je kurzor pod jazdcom stromu
        '                 2 - či je kurzor nad posuvnikom
        '                 3 - či je kurzor nad jazdcom stromu
        '                 4 - či je y-súradnica nad horným okrajom posuvníka
        '=================================================================

        'VAR1 = ([JAZDEC Y-POZICIA]  > [AKTUALNA Y-POZICIA KURZORU]) & ([JAZDEC Y-POZICIA]  > 0) & (A.X < MYS.X)
        'VAR2 = ([JAZDEC X-POZICIA]  + A.Width) > [AKTUALNA X-POZICIA KURZORU]
        '####### PODMIENKA IF [     1    ] & [     2     ] & [     3     ] & [    4    ]
        If (POSUVNIK_STROMU.Location.Y > e.Y And POSUVNIK_STROMU.Location.Y > 0 And POSUVNIK_STROMU.Location.X < e.X) And (POSUVNIK_STROMU.Location.X + POSUVNIK_STROMU.Width > e.X) Then
            '=================================================================
            'STVOREC JAZDCA STROMU (-100,-100) je na pozícií tak aby sa nezobrazoval
            '=================================================================
            POSUVNIK_STROMU_STVOREC_PLUS = New Rectangle(New Point(0, 0), New Size(18, POSUVNIK_STROMU.Location.Y))
        Else
            ' The plus rectangle is built only for a cursor above the slider's top edge and within
            ' its width, and it then spans from the panel top down to the slider. Example: slider
            ' at (0,120) with width 18 and cursor (5,50) give the rectangle at (0,0) with size 18
            ' x 120. Any other cursor, and a slider sitting at Y 0, leave the rectangle parked off
            ' the panel.
            POSUVNIK_STROMU_STVOREC_PLUS = New Rectangle(New System.Drawing.Point(-100, -100), New Size(20, 20))
        End If

        'upraví veľkosť posuvníka závislý od kurzoru -> Avšak veľkosť je obmedzená 0 až panel1.height

        'Ak je kurzor y-osi pod hornou hranou posuvníka (Má zmysel "plustovať")
        If POSUVNIK_STROMU.Location.Y + 10 < e.Y And (POSUVNIK_STROMU.Location.Y < Panel1.Height) And POSUVNIK_STROMU.Location.X < e.X And (POSUVNIK_STROMU.Location.X + POSUVNIK_STROMU.Width > e.X) Then
            '=================================================================
            'STVOREC JAZDCA STROMU (-100,-100) je na pozícií tak aby sa nezobrazoval
            '=================================================================
            POSUVNIK_STROMU_STVOREC_MINUS = New Rectangle(New Point(0, POSUVNIK_STROMU.Location.Y + 10), New Size(18, Panel1.Height - POSUVNIK_STROMU.Location.Y - 10))
        Else
            ' The minus rectangle needs the cursor more than 10 pixels below the slider top, so
            ' the band from Y to Y + 10 lights neither rectangle. Example: panel height 400,
            ' slider Y 120 and cursor (5,200) give the rectangle at (0,130) with size 18 x 270,
            ' reaching the panel bottom.
            POSUVNIK_STROMU_STVOREC_MINUS = New Rectangle(New System.Drawing.Point(-100, -100), New Size(20, 20))
        End If

        ' While the slider is held, its Y follows the cursor, clamped to the range 0 to Height -
        ' 10, and the percentage stays in the range 0 to 100. Panel1_MouseClick clears the held
        ' flag on a right click. Until then, the MYS update and the whole drawing block further
        ' down are skipped.
        If POSUVNIK_STROMU_MYS_STLACENA = True Then

            ' A negative Y comes from a cursor that has left the panel above it during a drag. The
            ' slider then pins at the top with 0 percent.
            If e.Y < 0 Then
                POSUVNIK_STROMU_PERCENTUALNA_Y = 0
                POSUVNIK_STROMU.Location = New Point(POSUVNIK_STROMU.Location.X, 0)
            Else

                ' Near the bottom the slider is held at Height - 10. Example: Height 410 and e.Y
                ' 405 give Y 400, and 400 / 400 * 100 = 100 percent.
                If e.Y + 10 > Panel1.Height Then
                    POSUVNIK_STROMU.Location = New Point(POSUVNIK_STROMU.Location.X, Panel1.Height - 10)
                    POSUVNIK_STROMU_PERCENTUALNA_Y = POSUVNIK_STROMU.Location.Y / (Panel1.Height - 10) * 100
                Else
                    POSUVNIK_STROMU.Location = New Point(POSUVNIK_STROMU.X, e.Y)
                    ' The percentage is measured against Height - 10, not Height. Example: Height
                    ' 410, e.Y 200 gives 200 / 400 * 100 = 50.
                    POSUVNIK_STROMU_PERCENTUALNA_Y = POSUVNIK_STROMU.Location.Y / (Panel1.Height - 10) * 100
                End If

            End If

        Else


        End If

        '=================================================================
        'ZMENA KURZORA PODĽA ŠTATÚ AKTÍVNEHO PRVKU

        If KRESLENIE_BODU = True Then
            ' The hotspot is the centre of the bitmap, so the clicked point sits under the middle
            ' of the icon, not its corner.
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_CURSOR_DRAW_POINT, IKONA_CURSOR_DRAW_POINT.Width / 2, IKONA_CURSOR_DRAW_POINT.Height / 2)

        ElseIf KRESLENIE_KRUZNICE = True Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_CURSOR_DRAW_CIRCLE, IKONA_CURSOR_DRAW_CIRCLE.Width / 2, IKONA_CURSOR_DRAW_CIRCLE.Height / 2)


        ElseIf KRESLENIE_USECKY_NX = True Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_CURSOR_DRAW_LINE, IKONA_CURSOR_DRAW_LINE.Width / 2, IKONA_CURSOR_DRAW_LINE.Height / 2)

        ElseIf ZRKADLENIE_PRVKOV = True And ZRKADLENIE_PRVKOV_UDALOST.FAZA = 0 Then
            ' The mirror tool shows one cursor while its axis is still to be picked (FAZA 0), and
            ' another once KLIK_NASTROJA stores the axis line and sets FAZA 1. The ElseIf tests
            ' run in order and the first true one sets the cursor, so the point, circle and line
            ' drawing tools win over every phase-based tool.
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_MIROR1, IKONA_MIROR1.Width / 2, IKONA_MIROR1.Height / 2)

        ElseIf ZRKADLENIE_PRVKOV = True And ZRKADLENIE_PRVKOV_UDALOST.FAZA = 1 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_MIROR2, IKONA_MIROR2.Width / 2, IKONA_MIROR2.Height / 2)


        ElseIf LINEARNE_POLE = True And LINEARNE_POLE_UDALOST.FAZA = 0 Then
            ' Linear array: FAZA 0 while KLIK_NASTROJA waits for the direction line, and FAZA 1
            ' once it accepts the elements to copy.
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_LINERNE_POLE_CURSOR_1, IKONA_LINERNE_POLE_CURSOR_1.Width / 2, IKONA_LINERNE_POLE_CURSOR_1.Height / 2)

        ElseIf LINEARNE_POLE = True And LINEARNE_POLE_UDALOST.FAZA = 1 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_LINERNE_POLE_CURSOR_2, IKONA_LINERNE_POLE_CURSOR_2.Width / 2, IKONA_LINERNE_POLE_CURSOR_2.Height / 2)


        ElseIf KRUHOVE_POLE = True And KRUHOVE_POLE_UDALOST.FAZA = 0 Then
            ' Circular array: FAZA 0 until KLIK_NASTROJA stores a clicked arc as KRUZNICA_POLA,
            ' then FAZA 1 while elements are added.
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_KRUHOVE_POLE_CURSOR_1, IKONA_KRUHOVE_POLE_CURSOR_1.Width / 2, IKONA_KRUHOVE_POLE_CURSOR_1.Height / 2)

        ElseIf KRUHOVE_POLE = True And KRUHOVE_POLE_UDALOST.FAZA = 1 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_KRUHOVE_POLE_CURSOR_2, IKONA_KRUHOVE_POLE_CURSOR_2.Width / 2, IKONA_KRUHOVE_POLE_CURSOR_2.Height / 2)

        ElseIf ZRAZENIE_HRANY = True And ZRAZENIE_HRANY_UDALOST.FAZA = 0 Then
            ' Chamfer phase 0 waits for the first line. Its phase 1 test comes after the
            ' dimensioning test, so while both tools are flagged, phase 1 shows the dimension
            ' cursor.
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(KURZOR_ZRAZ_HRANU_STEP1, KURZOR_ZRAZ_HRANU_STEP1.Width / 2, KURZOR_ZRAZ_HRANU_STEP1.Height / 2)

        ElseIf KOTOVANIE = True And FORMULAR_HODNOTA_KOTY = False And FORMULAR_HODNOTA_KOTY_FORMULAR_ZOBRAZENY = False Then
            ' The dimension cursor is shown only while neither flag of the dimension-value form is
            ' set. With either flag set, the chain falls through to the chamfer phase 1 test or
            ' the arrow.
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(KURZOR_KOTOVANIE, KURZOR_KOTOVANIE.Width / 2, KURZOR_KOTOVANIE.Height / 2)


        ElseIf ZRAZENIE_HRANY = True And ZRAZENIE_HRANY_UDALOST.FAZA = 1 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(KURZOR_ZRAZ_HRANU_STEP2, KURZOR_ZRAZ_HRANU_STEP2.Width / 2, KURZOR_ZRAZ_HRANU_STEP2.Height / 2)

        Else
            ' Any state not matched above gets the arrow. Examples are chamfer FAZA 2 after both
            ' lines are picked, or an array tool in a phase other than 0 or 1.
            Me.Cursor = Cursors.Arrow
        End If

        ' This event's e.X and e.Y are copied into MYS here, and only when not rotating and not
        ' dragging the slider. So this drawing point and every dimension preview below follow
        ' the cursor of this move.
        If ROTACIA_ROTOVANIE = False And POSUVNIK_STROMU_MYS_STLACENA = False Then
            MYS.X = e.X
            MYS.Y = e.Y
        End If
        ' The drawing point is taken from MYS, so during rotation or a slider drag it stays at the
        ' last ordinary position. SURADNICA_MYS_OD_BODU_P0 is called three times with the same
        ' MYS, S and current view, and these calls supply X, Y and Popis.
        SKUTOCNY_YX_Z_PANELU = VLOZ_BOD_X_Y_F(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y, Color.Red, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Popis)
        ' The grid variant is built from the same converted coordinates. While GRID_LOCKING is on,
        ' it is used instead of the raw point by the polyline end and polygon start below, and by
        ' the point and polyline tools in KLIK_NASTROJA.
        SKUTOCNY_YX_Z_PANELU_GRID = VLOZ_BOD_X_Y_F_GRID(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y, Color.Red, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Popis)
        'PRI ZOBRAZENOM FORMULARI PRE DEFINOVANIE KÓTY A AKTIVNOM CHECKBOX-e "SLEDOVANIA MYSI"
        'DOJDE K ZAKTUALIZOVANIU KÓTY V PRIPADE POMOCOU MYSI
        'AK JE AKTIVNE SLEDOVANIE MYSI


        'FORMULAR KOTA LIBOVOLNE 2 BODY
        If FORMULAR_KOTOVACI_PRVOK_DVA_BODY = True And FORMULAR_KOTOVACI_PRVOK_DVA_BODY_FORMULAR_ZOBRAZENY = True Then
            ' The placement follows the mouse only while the form's checkbox is ticked. The
            ' DEFINOVANY flag is set so the form treats the placement as given before it
            ' refreshes.
            If Form_KOTA_DVA_BODY.CheckBox_pozicia_mysi.Checked = True Then
                ' Without the ticked checkbox the placement comes from a click instead. While the
                ' form's UMIESTNENIE_KOTY_DEFINUJ flag is set, KONTEXT_BODU_KLIKOM returns the
                ' placement context for this form.
                FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_BOD = SKUTOCNY_YX_Z_PANELU
                FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINOVANY = True
                Form_KOTA_DVA_BODY.AKTUALIZUJ_KOTU()
            End If
        End If

        'FORMULAR KOTA PRIAMKA
        If FORMULAR_KOTOVACI_PRVOK_PRIAMKA = True And FORMULAR_KOTOVACI_PRVOK_PRIAMKA_FORMULAR_ZOBRAZENY = True Then
            ' Each dimension form block is tested on its own. So every form that is flagged
            ' active, is shown and has its checkbox ticked gets the same cursor point and is
            ' refreshed during one move.
            If Form_KOTA_PRIAMKA.CheckBox_pozicia_mysi.Checked = True Then
                FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD = SKUTOCNY_YX_Z_PANELU
                FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINOVANY = True
                Form_KOTA_PRIAMKA.AKTUALIZUJ_KOTU()
            End If
        End If

        'FORMULAR KOTA DVE SUSTREDNE KRUZNICE
        If FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE = True And FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_FORMULAR_ZOBRAZENY = True Then
            If Form_KOTA_DVE_SUSTREDNE_KRUZNICE.CheckBox_pozicia_mysi.Checked = True Then
                FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_BOD = SKUTOCNY_YX_Z_PANELU
                FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINOVANY = True
                Form_KOTA_DVE_SUSTREDNE_KRUZNICE.AKTUALIZUJ_KOTU()
            End If
        End If

        'FORMULAR KOTA UHLOVA DVE PRIAMKY
        If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL = True And FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_FORMULAR_ZOBRAZENY = True Then
            If Form_KOTA_DVE_PRIAMKY_UHOL.CheckBox_pozicia_mysi.Checked = True Then
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_BOD = SKUTOCNY_YX_Z_PANELU
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = True
                Form_KOTA_DVE_PRIAMKY_UHOL.AKTUALIZUJ_KOTU()
            End If
        End If

        'FORMULAR KOTA DVE PRIAMKY SPECIALNA
        If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL = True And FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_FORMULAR_ZOBRAZENY Then
            If Form_KOTA_DVE_PRIAMKY_SPECIALNA.CheckBox_pozicia_mysi.Checked = True Then
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_BOD = SKUTOCNY_YX_Z_PANELU
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = True
                Form_KOTA_DVE_PRIAMKY_SPECIALNA.AKTUALIZUJ_KOTU()
            End If
        End If


        'FORMULAR KOTA OBLUKOVA KRUZNICA
        If FORMULAR_KOTOVACI_PRVOK_OBLUKOVY = True And FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_FORMULAR_ZOBRAZENY = True Then
            If Form_KOTA_OBLUKOVA_KRUZNICA.CheckBox_pozicia_mysi.Checked = True Then
                FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_BOD = SKUTOCNY_YX_Z_PANELU
                FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINOVANY = True
                Form_KOTA_OBLUKOVA_KRUZNICA.AKTUALIZUJ_KOTU()
            End If
        End If


        'FORMULAR KÓTA POLOMEROVÁ
        If FORMULAR_KOTOVACI_PRVOK_POLOMER = True And FORMULAR_KOTOVACI_PRVOK_POLOMER_FORMULAR_ZOBRAZENY = True Then
            If Form_KOTA_POLOMEROVA.CheckBox_pozicia_mysi.Checked = True Then
                FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_BOD = SKUTOCNY_YX_Z_PANELU
                FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINOVANY = True
                Form_KOTA_POLOMEROVA.AKTUALIZUJ_KOTU()
            End If
        End If


        'FORMULAR KÓTA PRIEMEROVÁ
        If FORMULAR_KOTOVACI_PRVOK_PRIEMER = True And FORMULAR_KOTOVACI_PRVOK_PRIEMER_FORMULAR_ZOBRAZENY = True Then
            If Form_KOTA_PRIEMEROVA.CheckBox_pozicia_mysi.Checked = True Then
                FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_BOD = SKUTOCNY_YX_Z_PANELU
                FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINOVANY = True
                Form_KOTA_PRIEMEROVA.AKTUALIZUJ_KOTU()
            End If
        End If

        'Aktualizuje kótu polomeru a priemeru kružnice
        If KOTOVANIE = True Then

            ' Radius and diameter modes read KRUZNICE(0), so a circle must be stored in
            ' KOTOVANIE_VSTUPNE_DATA before either flag is switched on. Indexing an empty
            ' collection throws.
            If KOTOVANIE_POLOMERU_KRUZNICE = True Then
                ' The dimension is recomputed from the first stored circle and the current point
                ' on each move. The processed flag marks that a fresh result is ready.
                KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK = KOTA_POLOMERU_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU)
                ' The result is computed from SKUTOCNY_YX_Z_PANELU directly. BODY(0) then receives
                ' the same point, so the stored input matches the result just made.
                KOTOVANIE_VSTUPNE_DATA.BODY(0) = SKUTOCNY_YX_Z_PANELU
                KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
            End If

            ' Diameter mode follows the radius pattern. The two flags are tested separately, so
            ' with both on, both results are computed from the same circle and point.
            If KOTOVANIE_PRIEMERU_KRUZNICE = True Then
                KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK = KOTA_PRIEMERU_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU)
                KOTOVANIE_VSTUPNE_DATA.BODY(0) = SKUTOCNY_YX_Z_PANELU
                KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
            End If

        End If

        'Aktualizuje oblúkovú kótu kružnice
        If KOTOVANIE = True Then

            If KOTOVANIE_UHLU_KRUZNICE = True Then
                ' BODY(0) is an input to the arc dimension and must keep its earlier point. That
                ' is why the cursor point goes into BODY(1) here, while the other dimension modes
                ' overwrite BODY(0).
                KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK = KOTA_OBLUKOVA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.BODY(0), KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_UHLU_KRUZNICE_TYP)
                KOTOVANIE_VSTUPNE_DATA.BODY(1) = SKUTOCNY_YX_Z_PANELU
                KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
            End If

        End If

        'Aktualizuje kótu dvoch sústredných kružníc
        If KOTOVANIE = True Then

            ' Two concentric circles read KRUZNICE(0) and KRUZNICE(1), so both must be stored
            ' before this flag is set.
            If KOTOVANIE_DVE_SUSTREDNE_KRUZNICE = True Then
                KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDK = KOTA_DVE_SUSTREDNE_KRUZNICE(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), KOTOVANIE_VSTUPNE_DATA.KRUZNICE(1), SKUTOCNY_YX_Z_PANELU)
                KOTOVANIE_VSTUPNE_DATA.BODY(0) = SKUTOCNY_YX_Z_PANELU
                KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDOK_SPRACOVANY = True
            End If

        End If

        'Aktualizuje kótu priamok
        If KOTOVANIE = True Then

            'kótovanie priamky
            If KOTOVANIE_PRIAMKY = True Then

                ' Types 0 to 2 dimension the line as stored. Types 3 to 5 use the PREVRAT_PRIAMKU
                ' result instead. Any other type leaves the previous result in place, but BODY(0)
                ' and the processed flag are still set.
                If KOTOVANIE_PRIAMKY_TYP = 0 Then
                    KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                End If

                If KOTOVANIE_PRIAMKY_TYP = 1 Then
                    KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                End If

                If KOTOVANIE_PRIAMKY_TYP = 2 Then
                    KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                End If


                If KOTOVANIE_PRIAMKY_TYP = 3 Then
                    KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(PREVRAT_PRIAMKU(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                End If

                If KOTOVANIE_PRIAMKY_TYP = 4 Then
                    KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(PREVRAT_PRIAMKU(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                End If

                If KOTOVANIE_PRIAMKY_TYP = 5 Then
                    KOTOVANIE_PRIAMKY_VYSLEDOK = KOTA_PRIAMKA_GRAFIKA(PREVRAT_PRIAMKU(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)), SKUTOCNY_YX_Z_PANELU, KOTOVANIE_PRIAMKY_TYP)
                End If

                KOTOVANIE_VSTUPNE_DATA.BODY(0) = SKUTOCNY_YX_Z_PANELU
                KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY = True
            End If


        End If

        If KOTOVANIE = True Then

            If KOTOVANIE_DVE_PRIAMKY_UHOL = True Then
                ' The angle dimension reads PRIAMKY(0) and PRIAMKY(1), so both lines must be
                ' stored before this flag is on.
                KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK = KOTA_DVE_PRIAMKY_UHLOVA_SPECIALNA(KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0), KOTOVANIE_VSTUPNE_DATA.PRIAMKY(1), SKUTOCNY_YX_Z_PANELU)
                ' The angle type is taken from the result on every move, so it can change as the
                ' cursor crosses to another side of the two lines.
                KOTOVANIE_DVE_PRIAMKY_UHOL_TYP = KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK.TYP
                KOTOVANIE_VSTUPNE_DATA.BODY(0) = SKUTOCNY_YX_Z_PANELU
                KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK_SPRACOVANY = True
            End If

        End If

        'MEMO- predtým to bolo obsiahnuté v Panel1_MouseClick !!!


        If ROTACIA_ROTOVANIE = False And POSUVNIK_STROMU_MYS_STLACENA = False Then

            ' Everything from here to the circle calls is skipped while rotating or while the tree
            ' slider is held. In those states the pan offset, line end and polygon preview stay
            ' frozen.
            MYS.X = e.X
            MYS.Y = e.Y

            ' STVOREC_GRIDU_LOKALIZACIA is called on every ordinary move, after MYS holds this
            ' event's coordinates. Panel1_Click makes the same call before it builds its grid
            ' point.
            STVOREC_GRIDU_LOKALIZACIA()

            'ak je myš aktívna a stláčam pravé tlačítko myši, dojde k posuvu skicy
            If MYS.PRAVE_TLACITKO_STLAC = True Then
                ' The offset is rebuilt from the values stored when panning started, so repeated
                ' moves do not add up. X moves with the mouse, and Y moves against it. Example:
                ' start offset 50 at panel 100, mouse now 130. X_Posun becomes 50 + 30 = 80, and
                ' Y_Posun becomes 50 - 30 = 20.
                POHLAD(INDEX_POHLADU).X_Posun = MYS.X_POSLEDNY_POS_BOD0 + (MYS.X_POSLEDNY_PANEL - MYS.X) * -1
                POHLAD(INDEX_POHLADU).Y_Posun = MYS.Y_POSLEDNY_POS_BOD0 - (MYS.Y_POSLEDNY_PANEL - MYS.Y) * -1

                'POSUN SKICY

                'Nastaví aj zmenu kurzora na ruku s prstom,
                MYS.POSUVAM_SKICU = True
                ' This overrides the tool cursor chosen above for this event only. The next move
                ' picks the tool cursor again and then replaces it again while panning.
                Me.Cursor = Cursors.Hand
            End If

            ' PRAVE_TLACITKO_STLAC is raised by a right click in Panel1_MouseClick. While it stays
            ' set, each ordinary move both pans the view above and sets this mirror flag, because
            ' both tests read it.
            If ZRKADLENIE_PRVKOV = True And MYS.PRAVE_TLACITKO_STLAC = True Then
                MYS.POSUVAM_ZRKADLENIE = True
            End If


            'ak užívateľ stlačil tlačítko nad možnosťou linerányn pole
            If LINEARNE_POLE = True And MYS.PRAVE_TLACITKO_STLAC = True Then
                ' The linear array flag follows the same pattern: this handler sets it, and this
                ' handler never clears it.
                MYS.POSUVAM_LINEARNE_POLE = True
            End If

            'Príprava funkcie na zaoblenie hrany P_K
            If ZAOBLENIE_HRANY_P_K = True And MYS.PRAVE_TLACITKO_STLAC = True Then
                ' The arc-line fillet flag likewise is raised only after a right click and only
                ' while that tool is active.
                MYS.POSUVAM_ZAOBLENIE_KRUH_PRIAMKA = True
            End If


            '################################ K R E S L E N I E   P R I A M K A  ###################################
            '=====================================================================================================
            'upraví súradnicu 2 úsečky

            If KRESLENIE_USECKY_NX = True Then

                ' The polyline flag uses the same right-button test as panning, so a pan during
                ' polyline drawing also raises it.
                If MYS.PRAVE_TLACITKO_STLAC = True Then
                    MYS.POSUVAM_KRESLENIE_PRIAMKA = True
                End If

                ' Only the last segment follows the cursor, and earlier segments keep their end
                ' points. This check skips the update when the array has no elements.
                If KRESLENIE_USECKY_NX_POLE.Length - 1 >= 0 Then

                    'GRID je zapnutý
                    If GRID_LOCKING = True Then
                        ' With grid locking on, the end point snaps to the grid point. Otherwise
                        ' it takes the raw converted point.
                        KRESLENIE_USECKY_NX_POLE(KRESLENIE_USECKY_NX_POLE.Length - 1).X2 = SKUTOCNY_YX_Z_PANELU_GRID.X
                        KRESLENIE_USECKY_NX_POLE(KRESLENIE_USECKY_NX_POLE.Length - 1).Y2 = SKUTOCNY_YX_Z_PANELU_GRID.Y
                    End If

                    'PRE VYPNUTÝ GRID
                    If GRID_LOCKING = False Then
                        KRESLENIE_USECKY_NX_POLE(KRESLENIE_USECKY_NX_POLE.Length - 1).X2 = SKUTOCNY_YX_Z_PANELU.X
                        KRESLENIE_USECKY_NX_POLE(KRESLENIE_USECKY_NX_POLE.Length - 1).Y2 = SKUTOCNY_YX_Z_PANELU.Y
                    End If

                End If

            End If


            If FORMULAR_N_UHOLNIK = True And FORMULAR_N_UHOLNIK_ZOBRAZENY = True Then

                ' The polygon preview exists only after its centre is fixed. The cursor then
                ' supplies the start vertex, and the polygon is rebuilt on every move with the
                ' current side count from Form_n_hran.
                If FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = True Then

                    ' POMOCNY_N_UHOLNIK_BOD only passes the chosen point on. Both grid branches
                    ' set the start point, its flag and the polygon the same way and differ only
                    ' in the source point.
                    Dim POMOCNY_N_UHOLNIK_BOD As B

                    'zapnutý GRID
                    If GRID_LOCKING = True Then

                        POMOCNY_N_UHOLNIK_BOD = SKUTOCNY_YX_Z_PANELU_GRID
                        FORMULAR_N_UHOLNIK_START_BOD = POMOCNY_N_UHOLNIK_BOD
                        ' The start point counts as defined after the first move with a fixed
                        ' centre, and every later move overwrites it.
                        FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = True

                        ' NumericUpDown1.Value is a Decimal and is passed as the side count
                        ' together with FORMULAR_N_UHOLNIK_TYP. The stored polygon is replaced by
                        ' the N_HRAN result on each move.
                        FORMULAR_N_UHOLNIK_OBJEKT = N_HRAN(FORMULAR_N_UHOLNIK_STRED_BOD, FORMULAR_N_UHOLNIK_START_BOD, Form_n_hran.NumericUpDown1.Value, FORMULAR_N_UHOLNIK_TYP)
                    End If

                    'Vypnutý GRID
                    If GRID_LOCKING = False Then

                        POMOCNY_N_UHOLNIK_BOD = SKUTOCNY_YX_Z_PANELU
                        FORMULAR_N_UHOLNIK_START_BOD = POMOCNY_N_UHOLNIK_BOD
                        FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = True

                        FORMULAR_N_UHOLNIK_OBJEKT = N_HRAN(FORMULAR_N_UHOLNIK_STRED_BOD, FORMULAR_N_UHOLNIK_START_BOD, Form_n_hran.NumericUpDown1.Value, FORMULAR_N_UHOLNIK_TYP)
                    End If

                End If

            End If

            ' Both circle steps are called on every move that reaches this block, whatever the
            ' active tool is.
            KRESLENIE_KRUZNICE_PRVY_KLIK()
            KRESLENIE_KRUZNICE_DRUHY_KLIK()

        End If

        ' The slider and the view are refreshed last, so that they see every state change made
        ' above, including during a slider drag.
        AKTUALIZUJ_POSUVNIK_STROMU()

        KRESLIC()

    End Sub

    ''' <summary>
    ''' MouseClick fires after the button is released, so a right click switches the flag on rather
    ''' than holding it. Both branches set PRAVE_TLACITKO_STLAC. A right click during a slider drag
    ''' also ends the drag. This handler never clears the flag.
    ''' </summary>
    Private Sub Panel1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseClick
        'MEMO- premiestnil som sem !!!
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Ending the drag here lets Panel1_MouseMove update MYS and run its drawing block
            ' again on the next move.
            If POSUVNIK_STROMU_MYS_STLACENA = True Then
                POSUVNIK_STROMU_MYS_STLACENA = False
                MYS.PRAVE_TLACITKO_STLAC = True
            Else
                ' Outside a drag the same flag is raised. The panning, mirror, array, fillet and
                ' polyline tests in Panel1_MouseMove then start to act on each move.
                MYS.PRAVE_TLACITKO_STLAC = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the midpoint with scale 1 and zero offsets. Example: segment (0,0) to (4,6) gives
    ''' (2,3).
    ''' </summary>
    Function STREDOVY_BOD(L As USECKA) As B
        'vráti stredový bod z objektu úsečky, (dĺžky x - y)

        Dim O As B

        O.X = (L.X1 + L.X2) / 2
        O.Y = (L.Y1 + L.Y2) / 2
        O.Mierka = 1.0
        ' Popis and FARBA are fixed values and are not taken from the segment, so a caller that
        ' shows or stores this point has to set its own label and colour.
        O.Popis = "xxx"
        O.FARBA = Color.Red
        O.X_Posun = 0.0
        O.Y_Posun = 0.0

        Return O

    End Function

    ''' <summary>
    ''' Wraps to the first view after the last one. Example: with 3 views, index 2 goes to 0. An
    ''' empty POHLAD also yields 0.
    ''' </summary>
    Sub DALSI_POHLAD()
        'prepne na ďalší ortogonálny pohľad
        If INDEX_POHLADU + 1 > POHLAD.Length - 1 Then
            INDEX_POHLADU = 0
        Else
            INDEX_POHLADU = INDEX_POHLADU + 1
        End If


        ' INDEX_POHLADU selects the view that every cursor conversion in Panel1_MouseMove and
        ' Panel1_Click passes to SURADNICA_MYS_OD_BODU_P0. After this switch the same pixel maps
        ' into the new view, and the redraw shows it at once.
        KRESLIC()
    End Sub

    Private Sub Form1_KeyPress(sender As Object, e As KeyPressEventArgs)

    End Sub
#Region "Lavy klik na vykres"

    ''' <summary>
    ''' Lavy klik na vykres: najprv strom pri lavom okraji, inak cesta vyberu aktivneho nastroja.
    ''' Prave tlacidlo potvrdzuje a rusi v Panel1_MouseUp. Pred vyberom sa poloha kurzora prepocita
    ''' ako v Panel1_MouseMove a DETEKUJ_BODY najde body, prvky a priesecniky pod kurzorom.
    ''' </summary>
    Private Sub Panel1_Click(sender As Object, e As EventArgs) Handles Panel1.Click
        ' The Click event's EventArgs is a MouseEventArgs when the mouse raised it. Otherwise KLIK
        ' is Nothing, and the position comes from Control.MousePosition converted into panel
        ' coordinates.
        Dim KLIK As MouseEventArgs = TryCast(e, MouseEventArgs)
        Dim P As Point = Panel1.PointToClient(Control.MousePosition)
        If KLIK IsNot Nothing Then
            ' Only the left button reaches the tools. Other buttons return here, and the right
            ' button is handled in Panel1_MouseClick.
            If KLIK.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
            P = KLIK.Location
        End If
        ' A click on the slider, or any click during a slider drag, goes no further and never
        ' reaches the drawing.
        If POSUVNIK_STROMU_MYS_STLACENA Or POSUVNIK_STROMU.Contains(P) Then Exit Sub
        ' The tree takes priority over the tools. When KLIK_NA_STROM finds a row under P, it has
        ' already toggled or opened it and redrawn.
        If KLIK_NA_STROM(P) Then Exit Sub

        ' MYS is set from the click point itself. So the conversion below uses the clicked pixel
        ' even when Panel1_MouseMove skipped its MYS update during rotation.
        MYS.X = P.X
        MYS.Y = P.Y
        SKUTOCNY_YX_Z_PANELU = VLOZ_BOD_X_Y_F(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y, Color.Red, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Popis)
        STVOREC_GRIDU_LOKALIZACIA()
        SKUTOCNY_YX_Z_PANELU_GRID = VLOZ_BOD_X_Y_F_GRID(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y, Color.Red, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Popis)
        ' DETEKUJ_BODY runs once the raw and grid points are ready. The KLIKNUTA_ and KLIKNUTY_
        ' helpers used by KLIK_NASTROJA read the detection arrays, so the tool step comes after
        ' it.
        DETEKUJ_BODY()

        KLIK_NASTROJA()
        ' The drawing is refreshed once, after the tool has changed its state.
        KRESLIC()
    End Sub

    ''' <summary>
    ''' Panel strihania zapne nastroj strihania ako polozka kontextoveho menu; druhy klik ho zrusi.
    ''' </summary>
    Private Sub Panel_CUTTING_Click(sender As Object, e As EventArgs) Handles Panel_CUTTING.Click
        If STRIHANIE_PRVKOV = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ' ZRUS_VSETKY_INSTRUKCIE runs in both branches, so switching cutting on first ends
            ' whatever tool was active.
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_STRIHANIE_PRVKOV()
        End If
    End Sub

    ''' <summary>
    ''' Index usecky pod kurzorom (najprv zasah tela usecky), alebo -1.
    ''' </summary>
    Function KLIKNUTA_USECKA() As Integer
        ' A detection whose point lies on the segment wins at once, and otherwise the first
        ' detection is kept. Example: index 4 (not on the line) then 7 (on it) returns 7. Index 4
        ' and 9, neither on the line, return 4. No detections return -1.
        Dim I As Integer = -1
        For Each D As ZACHYTENA_USECKA In DETEKOVANE_USECKY_DETEKCIA
            If D.ZACHYTENA_USECKA_BOD_NA_PRIAMKE Then Return D.ZACHYTENA_USECKA_INDEX
            If I = -1 Then I = D.ZACHYTENA_USECKA_INDEX
        Next
        Return I
    End Function

    ''' <summary>
    ''' Index obluka pod kurzorom (najprv zasah obluka), alebo -1.
    ''' </summary>
    Function KLIKNUTA_KRUZNICA() As Integer
        ' Arcs follow the same rule: a detection on the radius wins, and otherwise the first one
        ' is kept. Example: index 2 off the radius then 5 on it returns 5.
        Dim I As Integer = -1
        For Each D As ZACHYTENY_OBLUK In DETEKOVANE_KRUZNICE_DETEKCIA
            If D.ZACHYTENY_OBLUK_ZACHYTENY_POLOMER Then Return D.ZACHYTENY_OBLUK_INDEX
            If I = -1 Then I = D.ZACHYTENY_OBLUK_INDEX
        Next
        Return I
    End Function

    Function KLIKNUTY_BOD() As Integer
        ' Points have no preference rule. The first detection's index is taken, and an empty
        ' detection array gives -1.
        If DETEKOVANE_BODY_DETEKCIA.Length > 0 Then Return DETEKOVANE_BODY_DETEKCIA(0).ZACHYTENY_BOD_INDEX
        Return -1
    End Function

    ''' <summary>
    ''' Bod kliku pre nastroje bez vyberoveho formulara: prvy zachyteny bod z DETEKUJ_KLIKOM, inak
    ''' bod roviny (na gride pri GRID_LOCKING).
    ''' </summary>
    Function BOD_KLIKU() As B
        ' DETEKUJ_KLIKOM returns the plane point first and captured points after it. Two or more
        ' entries return the first captured point, and one entry returns the plane point. An empty
        ' result would make BODY(0) throw.
        Dim BODY() As B = DETEKUJ_KLIKOM()
        If BODY.Length > 1 Then Return BODY(1)
        Return BODY(0)
    End Function

    ''' <summary>
    ''' Profily, ktorych prvok je pod kurzorom.
    ''' </summary>
    Function KLIKNUTE_PROFILY() As UNIVERZALNY_PROFIL_STR()
        ' Each profile is added at most once. The first of its objects under the cursor adds it,
        ' and Exit For leaves only the inner loop, so the outer loop goes on with the next
        ' profile.
        Dim V As New List(Of UNIVERZALNY_PROFIL_STR)
        For i = 0 To UNIVERZALNY_PROFIL.Length - 1
            For Each O As OBJEKTY_PROFILU In UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV
                Dim ZASAH As Boolean = False
                ' A line object counts as hit when the segment test catches the raw cursor point,
                ' not the grid point.
                If O.JE_L Then ZASAH = L_USECKA_A_MYS_POS(O.L, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE
                ' An arc object needs both results of the circle test to be true, and the test
                ' runs twice with the same input. For an object with both flags set, this arc
                ' result decides.
                If O.JE_K Then ZASAH = L_KRUZNICA_A_MYS_POS(O.K, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).POINT_IN_A_CYRCLE_ZACHYTENY And L_KRUZNICA_A_MYS_POS(O.K, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).POINT_IS_IN_A_CYCRLE
                If ZASAH Then V.Add(UNIVERZALNY_PROFIL(i)) : Exit For
            Next
        Next
        Return V.ToArray()
    End Function

    ''' <summary>
    ''' The element is returned together with its index in PRIAMKA. Mirroring, arrays and fillets
    ''' use that index to reject a repeated pick.
    ''' </summary>
    Function PRIAMKA_A_INDEX_Z(ByVal I As Integer) As PRIAMKA_A_INDEX
        PRIAMKA_A_INDEX_Z.PRIAMKA = PRIAMKA(I)
        PRIAMKA_A_INDEX_Z.INDEX_V_POLY_USECIEK = I
    End Function

    ''' <summary>
    ''' Arcs are paired the same way, with their index in KRUZNICA.
    ''' </summary>
    Function KRUH_A_INDEX_Z(ByVal I As Integer) As KRUH_A_INDEX
        KRUH_A_INDEX_Z.KRUZNICA = KRUZNICA(I)
        KRUH_A_INDEX_Z.INDEX_V_POLY_KRUZNIC = I
    End Function

    ''' <summary>
    ''' Retazec vstupu Form_detekovane_klikom pre nastroj, ktory prave ziada bod, alebo "".
    ''' </summary>
    Function KONTEXT_BODU_KLIKOM() As String
        ' The tests run in a fixed order and the first match wins. For example, with both the grid
        ' setting and the move tool waiting for a point, UMIESTNENIE_GRIDU_BOD is returned and the
        ' move tool gets nothing from this click.
        If FORMULAR_DEFINICA_BODU_KLAVESNICOU And FORMULAR_DEFINICA_BODU_DEFINICIA_POCIATKU Then Return "REDEFINE_REFERENE_POIN_ON_MANUAL_DEFINE"
        If FORMULAR_GRID_SETTING And FORMULAR_GRID_SETTING_BOD_DEFINUJ Then Return "UMIESTNENIE_GRIDU_BOD"
        If FORMULAR_ZMENA_MIERKY And FORMULAR_ZMENA_MIERKY_FORMULAR_ZOBRAZENY And Not FORMULAR_ZMENA_MIERKY_POCIATOK_DEFINOVANY Then Return "REFERENCNY_BOD_ZMENY_MIERKY"
        If FORMULAR_POSUNUTIE And FORMULAR_POSUNUTIE_POCIATOK_DEFINUJ Then Return "FORM_POSUNUTIE_POCIATOK"
        If FORMULAR_POSUNUTIE And FORMULAR_POSUNUTIE_CIEL_DEFINUJ Then Return "FORM_POSUNUTIE_CIEL"
        If DEFINICIA_NULOVEHO_BODU And DEFINICIA_NULOVEHO_BODU_FAZA < 2 Then Return "NUL_BOD_POCIATOK"
        If FORMULAR_C_START_BODOM_A_STREDOM And Not FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY Then Return "KRUZNICA_START_BODOM_A_STREDOM"
        If FORMULAR_SPIRALA And Not FORMULAR_SPIRALA_START_BOD_DEFINOVANY Then Return "STRED_DRAHA_SPIRALA"
        ' The three-point circle returns its stored context string as it stands. An empty value
        ' skips this test.
        If FORMULAR_C_TROMA_BODMI_NA_OBLUKU And FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD <> "" Then Return FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD
        If FORMULAR_ZAREZANIE_PO_SROBOVICI And Not FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY Then Return "STRED_ZAREZANIE_PO_SROBOVICI_Z"
        If FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST And Not FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY Then Return "STRED_ZAREZANIE_PO_SROBOVICI_Z_A_ROZIST"
        ' These four operation contexts are returned whenever their form flag is on, with no
        ' defined-point flag to check.
        If FORMULAR_OPERACIA_FREZOVAT_ZAVIT Then Return "STRED_ZAVITU_OPERACIA_FREZOVAT_ZAVIT"
        If FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE Then Return "NAVRTAVANIE"
        If FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER Then Return "VRTANIE"
        If FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE Then Return "ZAVITOVANIE"
        If FORMULAR_KOTOVACI_PRVOK_DVA_BODY And FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINUJ Then Return "KOTA_PRIAMKOVA_PRIMARNY"
        If FORMULAR_KOTOVACI_PRVOK_DVA_BODY And FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINUJ Then Return "KOTA_PRIAMKOVA_SEKUNDARNY"
        If FORMULAR_KOTOVACI_PRVOK_DVA_BODY And FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINUJ Then Return "KOTA_PRIAMKOVA_UMIESTNENIE_KOTY"
        If FORMULAR_KOTOVACI_PRVOK_OBLUKOVY And FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINUJ Then Return "KOTA_OBLUKOVA_START_BOD"
        If FORMULAR_KOTOVACI_PRVOK_OBLUKOVY And FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINUJ Then Return "KOTA_OBLUKOVA_UMIESTNENIE_KOTY"
        If FORMULAR_KOTOVACI_PRVOK_POLOMER And FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINUJ Then Return "KOTA_POLOMEROVA_UMIESTNENIE_BOD"
        If FORMULAR_KOTOVACI_PRVOK_PRIEMER And FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINUJ Then Return "KOTA_PRIEMEROVA_UMIESTNENIE_BOD"
        If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL And FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINUJ Then Return "KOTA_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY"
        If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL And FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINUJ Then Return "KOTA_DVE_PRIAMKY_UHOL_SPEC_UMIESTNENIE_KOTY"
        If FORMULAR_KOTOVACI_PRVOK_PRIAMKA And FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINUJ Then Return "KOTA_PRIAMKA_UMIESTNENIE_KOTY"
        If FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE And FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINUJ Then Return "KOTA_DVE_SUSTREDNE_K_UMIESTNENIE_KOTY"
        If FORMULAR_PRIPOJIT_SPRITE Then Return "VKLADANIE_SPRITE"
        ' The polygon asks for its centre first, and for its start vertex once the centre is
        ' defined. This matches the preview in Panel1_MouseMove, which starts only after the
        ' centre is fixed.
        If FORMULAR_N_UHOLNIK Then
            If FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY Then Return "KRESLENIE_N_UHOLNIK_KROK2"
            Return "KRESLENIE_N_UHOLNIK_KROK1"
        End If
        ' An empty string tells KLIK_NASTROJA that no tool is waiting for a point, so it goes on
        ' to element picking.
        Return ""
    End Function

    ''' <summary>
    ''' Lavy klik do vykresu pre aktivny nastroj: body idu cez vyberovy formular
    ''' Form_detekovane_klikom (PRIPRAV_FORMULAR_DETEKOVANE_KLIKOM), prvky sa beru z DETEKUJ_BODY.
    ''' </summary>
    Public Sub KLIK_NASTROJA()
        ' Blocks are tested from top to bottom, and every block that takes the click ends with
        ' Exit Sub, so one click acts for at most one tool. Point drawing, the polyline and the
        ' arc come first, then point contexts, then the dimension forms, then the remaining tools.
        Dim I As Integer

        ' kreslenie bodu: novy bod v style referencnej ciary (pri zadani bodu klavesnicou ide klik
        ' na referencny bod dialogu)
        If KRESLENIE_BODU And Not FORMULAR_DEFINICA_BODU_KLAVESNICOU Then
            Dim NOVY(0) As B
            ' IIf evaluates both points and returns Object, which is converted back to B on
            ' assignment. The grid point is chosen while GRID_LOCKING is on.
            NOVY(0) = IIf(GRID_LOCKING, SKUTOCNY_YX_Z_PANELU_GRID, SKUTOCNY_YX_Z_PANELU)
            NOVY(0).Popis = REFERENCNA_CIARA.NAZOV
            NOVY(0).FARBA = REFERENCNA_CIARA.FARBA
            ' PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV takes an array, so the single point is
            ' wrapped in a one-element array.
            PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(NOVY)
            PROCEDURA_VYTVOR_HYSTORIU(PREKLAD_KRESLENIE_BODU_NAZOV_INSTRUKCIE)
            Exit Sub
        End If

        ' retazec useciek: novy vrchol zacina dalsiu usecku a konci predoslu
        If KRESLENIE_USECKY_NX Then
            Dim P As B = IIf(GRID_LOCKING, SKUTOCNY_YX_Z_PANELU_GRID, SKUTOCNY_YX_Z_PANELU)
            ' ReDim Preserve with the current length as the upper bound adds one segment. Example:
            ' two segments give upper bound 2, so index 2 is the new one. It starts and ends at P,
            ' and Panel1_MouseMove then moves only its end with the cursor.
            ReDim Preserve KRESLENIE_USECKY_NX_POLE(KRESLENIE_USECKY_NX_POLE.Length)
            With KRESLENIE_USECKY_NX_POLE(KRESLENIE_USECKY_NX_POLE.Length - 1)
                .X1 = P.X : .Y1 = P.Y : .X2 = P.X : .Y2 = P.Y
            End With
            KRESLENIE_USEKCY_NX_NAKRESLENA = True
            ' The new vertex then goes through Form_detekovane_klikom with the polyline context,
            ' as the other point inputs do.
            PRIPRAV_FORMULAR_DETEKOVANE_KLIKOM("KRESLENIE_USECKY_NX")
            Exit Sub
        End If

        ' obluk klikmi: stred, polomer so zaciatkom, koniec (vlozi obluk)
        If KRESLENIE_KRUZNICE Then
            ' The arc takes three clicks, counted in KRESLENIE_KRUZNICE_POCITADLO_KLIKOV. The
            ' count goes 0 to 1 to start, 1 to 2 to fix the radius, and the click at 2 inserts the
            ' arc. Between clicks, Panel1_MouseMove calls both KRESLENIE_KRUZNICE_ steps on every
            ' ordinary move.
            If KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 0 Then
                FAZA_KRESLENIA_KRUZNICE(0) = True
                KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 1
                PRIPRAV_FORMULAR_DETEKOVANE_KLIKOM("KRESLENIE_KRUZNICE_KROK1")
            ElseIf KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 1 Then
                ' The second click is ignored until KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK1
                ' is set, so the counter stays at 1.
                If KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK1 = False Then Exit Sub
                KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 2
                KRESLENIE_KRUZNICE_DEFINOVANY_RADIUS = True
                ' stvrtiny, cez ktore prechadza rozstup, sleduje PROCEDURA_VERIFIKACIE_2 od tohto kliku
                ReDim KRESLENIE_KRUZNICE_KONTROLNY_SUCET(3)
                PRIPRAV_FORMULAR_DETEKOVANE_KLIKOM("KRESLENIE_KRUZNICE_KROK2")
            ElseIf KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 2 And KRESLENIE_KRUZNICE_KRESLENIE_OK Then
                Dim K(0) As KRUH
                ' The arc comes from KRESLENY_OBLUK and takes its name, colour, thickness and line
                ' style from the reference line before it is appended with an ID.
                ' PROCEDURA_ZRUS_KRESLENIE_KRUZNICE_IBA_KRUZNICU runs last.
                K(0) = KRESLENY_OBLUK()
                K(0).nazov = REFERENCNA_CIARA.NAZOV
                K(0).farba_ciary = REFERENCNA_CIARA.FARBA
                K(0).hrubka_ciary = REFERENCNA_CIARA.HRUBKA
                K(0).typ_ciary = REFERENCNA_CIARA.STYL
                PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(K)
                PROCEDURA_VYTVOR_HYSTORIU(PREKLAD_KRESLENIE_K_VLOZIT_KRUZNICU)
                PROCEDURA_ZRUS_KRESLENIE_KRUZNICE_IBA_KRUZNICU()
            End If
            Exit Sub
        End If

        ' body pre nastroje a dialogy cez vyberovy formular
        Dim KONTEXT As String = KONTEXT_BODU_KLIKOM()
        ' Every context from KONTEXT_BODU_KLIKOM is handled by the same form, and element picking
        ' below is skipped for that click.
        If KONTEXT <> "" Then
            PRIPRAV_FORMULAR_DETEKOVANE_KLIKOM(KONTEXT)
            Exit Sub
        End If

        ' prvky pre dialogy kot
        I = KLIKNUTA_USECKA()
        ' A line under the cursor is offered to the dimension forms that wait for a line, and only
        ' the first match takes it. If none waits, the click goes on to the arc test and the
        ' tools, even though a line was detected.
        If I <> -1 Then
            If FORMULAR_KOTOVACI_PRVOK_PRIAMKA And FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L = PRIAMKA(I)
                FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINOVANY = True
                ' The DEFINUJ flag is cleared once the line is stored. So the next click on a line
                ' goes to the next waiting input instead of replacing this one.
                FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINUJ = False
                Form_KOTA_PRIAMKA.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
            If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL And FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L = PRIAMKA(I)
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINOVANY = True
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINUJ = False
                Form_KOTA_DVE_PRIAMKY_UHOL.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
            If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL And FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L = PRIAMKA(I)
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINOVANA = True
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINUJ = False
                Form_KOTA_DVE_PRIAMKY_UHOL.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
            If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL And FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L = PRIAMKA(I)
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINOVANY = True
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINUJ = False
                Form_KOTA_DVE_PRIAMKY_SPECIALNA.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
            If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL And FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L = PRIAMKA(I)
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINOVANA = True
                FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINUJ = False
                Form_KOTA_DVE_PRIAMKY_SPECIALNA.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
        End If
        ' Arcs are offered the same way to the radius, diameter, arc and concentric forms. For the
        ' concentric pair, primary is filled before secondary.
        I = KLIKNUTA_KRUZNICA()
        If I <> -1 Then
            If FORMULAR_KOTOVACI_PRVOK_POLOMER And FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA = KRUZNICA(I)
                FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINOVANA = True
                FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINUJ = False
                Form_KOTA_POLOMEROVA.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
            If FORMULAR_KOTOVACI_PRVOK_PRIEMER And FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA = KRUZNICA(I)
                FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINOVANA = True
                FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINUJ = False
                Form_KOTA_PRIEMEROVA.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
            If FORMULAR_KOTOVACI_PRVOK_OBLUKOVY And FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA = KRUZNICA(I)
                FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINOVANA = True
                FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINUJ = False
                Form_KOTA_OBLUKOVA_KRUZNICA.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
            If FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE And FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K = KRUZNICA(I)
                FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINOVANY = True
                FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINUJ = False
                Form_KOTA_DVE_SUSTREDNE_KRUZNICE.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
            If FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE And FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINUJ Then
                FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K = KRUZNICA(I)
                FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINOVANY = True
                FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINUJ = False
                Form_KOTA_DVE_SUSTREDNE_KRUZNICE.AKTUALIZUJ_KOTU()
                Exit Sub
            End If
        End If

        ' vyber a mazanie: klik prida alebo odoberie prvok z vyberu
        If SELEKTOVANIE_PRVKOV Then
            ' Arrays left as Nothing are replaced with empty ones so PREPNI_VO_VYBERE can call
            ' Contains on them. A click toggles one element only: a point if one is detected, else
            ' a line, else an arc.
            With SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU
                If .BOD Is Nothing Then .BOD = New Integer() {}
                If .PRIAMKA Is Nothing Then .PRIAMKA = New Integer() {}
                If .KRUZNICA Is Nothing Then .KRUZNICA = New Integer() {}
                If KLIKNUTY_BOD() <> -1 Then
                    .BOD = PREPNI_VO_VYBERE(.BOD, KLIKNUTY_BOD())
                ElseIf KLIKNUTA_USECKA() <> -1 Then
                    .PRIAMKA = PREPNI_VO_VYBERE(.PRIAMKA, KLIKNUTA_USECKA())
                ElseIf KLIKNUTA_KRUZNICA() <> -1 Then
                    .KRUZNICA = PREPNI_VO_VYBERE(.KRUZNICA, KLIKNUTA_KRUZNICA())
                End If
            End With
            Exit Sub
        End If

        ' strihanie: usecka alebo obluk sa ostrihá k najblizsim priesecnikom okolo kliku
        If STRIHANIE_PRVKOV Then
            ' Lines are tried before arcs. A detected line is cut even if an arc is under the
            ' cursor too, and with neither the click is dropped.
            Dim X As New SELEKTOVANY_PRVOK_PRE_OREZANIE
            I = KLIKNUTA_USECKA()
            If I <> -1 Then
                ' bod kliku je pata kolmice z mysi na usecku (ako pri obluku bod na kruznici)
                STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK = PARAMETER_L_X2Y2(KOLMICA_DO_BODU(PRIAMKA(I), SKUTOCNY_YX_Z_PANELU))
                ' OREZ_PRVKY potrebuje klik medzi koncami usecky: klik na jej koniec alebo za nim nestriha
                With PRIAMKA(I)
                    ' T is the cursor's projection onto the segment as a fraction of its length.
                    ' Example: segment (0,0)-(10,0) and cursor (3,2) give T = 30 / 100 = 0.3, so
                    ' the cut goes ahead. Cursor (10,1) gives T = 1, and the click is dropped. A
                    ' zero-length segment gives 0 / 0 = NaN, both comparisons fail, and the click
                    ' is dropped.
                    Dim T As Double = ((SKUTOCNY_YX_Z_PANELU.X - .X1) * (.X2 - .X1) + (SKUTOCNY_YX_Z_PANELU.Y - .Y1) * (.Y2 - .Y1)) / ((.X2 - .X1) ^ 2 + (.Y2 - .Y1) ^ 2)
                    If Not (T > 0.000001 And T < 0.999999) Then Exit Sub
                End With
                X.VYBRANA_STRIHANA_PRIAMKA_BOLEAN = True
                X.VYBRANA_STRIHANA_PRIAMKA_INDEX = I
            Else
                I = KLIKNUTA_KRUZNICA()
                If I = -1 Then Exit Sub
                X.VYBRANA_STRIHANA_KRUZNICA_BOLEAN = True
                X.VYBRANA_STRIHANA_KRUZNICA_INDEX = I
            End If
            ' OREZ_PRVKY receives only the kind and index of the chosen element. The detections
            ' are cleared after it and before the history entry.
            OREZ_PRVKY(X)
            VYNULUJ_VSETKY_DETEKOVANE_PRVKY()
            PROCEDURA_VYTVOR_HYSTORIU(PREKLAD_STRIHANIE_PRVKOV_NOVY_VYSLEDOK_STRIHANIA)
            Exit Sub
        End If

        ' zrkadlenie: os, potom prvky
        If ZRKADLENIE_PRVKOV Then
            ' FAZA 0 takes the axis from a clicked line, and other clicks are ignored. In FAZA 1
            ' each new point, line or arc is stored with its index, and its mirror image goes into
            ' the matching result array, so both arrays grow together. Example: the third line
            ' added sits at index 2 in both line arrays.
            With ZRKADLENIE_PRVKOV_UDALOST
                If .FAZA = 0 Then
                    I = KLIKNUTA_USECKA()
                    If I = -1 Then Exit Sub
                    .OSA_ZRKADLENIA = PRIAMKA(I)
                    .FAZA = 1
                ElseIf .FAZA = 1 Then
                    If KLIKNUTY_BOD() <> -1 Then
                        I = KLIKNUTY_BOD()
                        ' A repeated pick of the same index is ignored. Any needs the input arrays
                        ' to exist, so they must be empty arrays, not Nothing, when phase 1
                        ' starts.
                        If .VSTUPNE_BODY_ZRKADLENIA.Any(Function(X) X.INDEX_V_POLY_BODOV = I) Then Exit Sub
                        ReDim Preserve .VSTUPNE_BODY_ZRKADLENIA(.VSTUPNE_BODY_ZRKADLENIA.Length)
                        .VSTUPNE_BODY_ZRKADLENIA(.VSTUPNE_BODY_ZRKADLENIA.Length - 1).POINT = BOD(I)
                        .VSTUPNE_BODY_ZRKADLENIA(.VSTUPNE_BODY_ZRKADLENIA.Length - 1).INDEX_V_POLY_BODOV = I
                        ReDim Preserve .VYSLEDOK_ZRKADLENIA_BOD(.VYSLEDOK_ZRKADLENIA_BOD.Length)
                        .VYSLEDOK_ZRKADLENIA_BOD(.VYSLEDOK_ZRKADLENIA_BOD.Length - 1) = ZRKADLOVY_BOD(BOD(I), .OSA_ZRKADLENIA)
                    ElseIf KLIKNUTA_USECKA() <> -1 Then
                        I = KLIKNUTA_USECKA()
                        If .VSTUPNE_PRIAMKY_ZRKADLENIA.Any(Function(X) X.INDEX_V_POLY_USECIEK = I) Then Exit Sub
                        ReDim Preserve .VSTUPNE_PRIAMKY_ZRKADLENIA(.VSTUPNE_PRIAMKY_ZRKADLENIA.Length)
                        .VSTUPNE_PRIAMKY_ZRKADLENIA(.VSTUPNE_PRIAMKY_ZRKADLENIA.Length - 1) = PRIAMKA_A_INDEX_Z(I)
                        ReDim Preserve .VYSLEDOK_ZRKADLENIA_PRIAMKA(.VYSLEDOK_ZRKADLENIA_PRIAMKA.Length)
                        .VYSLEDOK_ZRKADLENIA_PRIAMKA(.VYSLEDOK_ZRKADLENIA_PRIAMKA.Length - 1) = ZRKADLOVA_PRIAMKA(PRIAMKA(I), .OSA_ZRKADLENIA)
                    ElseIf KLIKNUTA_KRUZNICA() <> -1 Then
                        I = KLIKNUTA_KRUZNICA()
                        If .VSTUPNE_KRUZNICE_ZRKADLENIA.Any(Function(X) X.INDEX_V_POLY_KRUZNIC = I) Then Exit Sub
                        ReDim Preserve .VSTUPNE_KRUZNICE_ZRKADLENIA(.VSTUPNE_KRUZNICE_ZRKADLENIA.Length)
                        .VSTUPNE_KRUZNICE_ZRKADLENIA(.VSTUPNE_KRUZNICE_ZRKADLENIA.Length - 1) = KRUH_A_INDEX_Z(I)
                        ReDim Preserve .VYSLEDOK_ZRKADLENIA_KRUZNICA(.VYSLEDOK_ZRKADLENIA_KRUZNICA.Length)
                        .VYSLEDOK_ZRKADLENIA_KRUZNICA(.VYSLEDOK_ZRKADLENIA_KRUZNICA.Length - 1) = ZRKADLOVY_KRUH(KRUZNICA(I), .OSA_ZRKADLENIA)
                    End If
                End If
            End With
            Exit Sub
        End If

        ' linearne pole: smer (usecka), potom prvky
        If LINEARNE_POLE Then
            ' After either phase, LINAERNE_POLE_AKTUALIZUJ recomputes the array from the spacing
            ' and count on Form2_linearne_pole. A phase 1 click on empty space exits before that.
            With LINEARNE_POLE_UDALOST
                If .FAZA = 0 Then
                    I = KLIKNUTA_USECKA()
                    If I = -1 Then Exit Sub
                    .VEKTOR_POLA = PRIAMKA(I)
                    .SMEROVY_VEKTOR_DEFINOVANY = True
                    .FAZA = 1
                ElseIf .FAZA = 1 Then
                    If Not PRIDAJ_VSTUP_POLA(.VSTUPNE_BODY_LINEARNEHO_POLA, .VSTUPNE_PRIAMKY_LINEARNEHO_POLA, .VSTUPNE_KRUZNICE_LINEARNEHO_POLA) Then Exit Sub
                End If
            End With
            LINAERNE_POLE_AKTUALIZUJ(Form2_linearne_pole.NumericUpDown_ROZSTUP.Value, Form2_linearne_pole.NumericUpDown_MNOZSTVO.Value)
            Exit Sub
        End If

        ' kruhove pole: kruznica, potom prvky
        If KRUHOVE_POLE Then
            ' The circular array uses a clicked arc as its circle. Its count is converted with
            ' Convert.ToInt32, which rounds a Decimal to the nearest whole number, with halves
            ' going to even.
            With KRUHOVE_POLE_UDALOST
                If .FAZA = 0 Then
                    I = KLIKNUTA_KRUZNICA()
                    If I = -1 Then Exit Sub
                    .KRUZNICA_POLA = KRUZNICA(I)
                    .KRUZNICA_DEFINOVANA = True
                    .FAZA = 1
                ElseIf .FAZA = 1 Then
                    If Not PRIDAJ_VSTUP_POLA(.VSTUPNE_BODY_KRUHOVEHO_POLA, .VSTUPNE_PRIAMKY_KRUHOVEHO_POLA, .VSTUPNE_KRUZNICE_KRUHOVEHO_POLA) Then Exit Sub
                End If
            End With
            KRUHOVE_POLE_AKTUALIZUJ(Form2_kruhove_pole.NumericUpDown_ROZSTUP.Value, Convert.ToInt32(Form2_kruhove_pole.NumericUpDown_MNOZSTVO.Value))
            Exit Sub
        End If

        ' zaoblenie dvoch useciek a zrazenie hrany: dve usecky
        If ZAOBLENIE_HRANY Or ZRAZENIE_HRANY Then
            ' Fillet and chamfer share the pick, and a line must be under the cursor or the click
            ' is ignored. The second line must have a different index from the first, so clicking
            ' the first line again leaves FAZA at 1. In FAZA 2 further clicks change nothing.
            I = KLIKNUTA_USECKA()
            If I = -1 Then Exit Sub
            If ZAOBLENIE_HRANY Then
                With ZAOBLENIE_HRANY_UDALOST
                    If .FAZA = 0 Then
                        .P1_VSTUP = PRIAMKA_A_INDEX_Z(I) : .FAZA = 1
                    ElseIf .FAZA = 1 And I <> .P1_VSTUP.INDEX_V_POLY_USECIEK Then
                        .P2_VSTUP = PRIAMKA_A_INDEX_Z(I) : .FAZA = 2
                        ' The form is asked to recompute as soon as both lines are stored.
                        Form_zaobli_hranu.ZMENN_ZAOBLI_HRANU()
                    End If
                End With
            Else
                With ZRAZENIE_HRANY_UDALOST
                    If .FAZA = 0 Then
                        .P1_VSTUP = PRIAMKA_A_INDEX_Z(I) : .FAZA = 1
                    ElseIf .FAZA = 1 And I <> .P1_VSTUP.INDEX_V_POLY_USECIEK Then
                        .P2_VSTUP = PRIAMKA_A_INDEX_Z(I) : .FAZA = 2
                        Form_zraz_hranu.ZMENN_ZRAZ_HRANU()
                    End If
                End With
            End If
            Exit Sub
        End If

        ' zaoblenie obluk - usecka: najprv obluk, potom usecka
        If ZAOBLENIE_HRANY_P_K Then
            ' The arc must come first and the line second, and a click on the wrong kind in either
            ' phase does nothing. The variant flag is reset before the form computes the fillet.
            With ZAOBLENIE_HRANY_P_K_UDALOST
                If .FAZA = 0 And KLIKNUTA_KRUZNICA() <> -1 Then
                    .C1_VSTUP = KRUH_A_INDEX_Z(KLIKNUTA_KRUZNICA()) : .FAZA = 1
                ElseIf .FAZA = 1 And KLIKNUTA_USECKA() <> -1 Then
                    .P1_VSTUP = PRIAMKA_A_INDEX_Z(KLIKNUTA_USECKA()) : .FAZA = 2
                    ZAOBLENIE_HRANY_P_K_UZ_DEFINOVANY_VARIANT = False
                    Form_zaobli_piamka_kruh.ZMENN_ZAOBLI_HRANU_PK()
                End If
            End With
            Exit Sub
        End If

        ' zaoblenie obluk - obluk
        If ZAOBLENIE_HRANY_K_K Then
            ' Both picks are arcs here, so the second must differ from the first by its index in
            ' KRUZNICA.
            I = KLIKNUTA_KRUZNICA()
            If I = -1 Then Exit Sub
            With ZAOBLENIE_HRANY_K_K_UDALOST
                If .FAZA = 0 Then
                    .C1_VSTUP = KRUH_A_INDEX_Z(I) : .FAZA = 1
                ElseIf .FAZA = 1 And I <> .C1_VSTUP.INDEX_V_POLY_KRUZNIC Then
                    .C2_VSTUP = KRUH_A_INDEX_Z(I) : .FAZA = 2
                    ZAOBLENIE_HRANY_K_K_UZ_DEFINOVANY_VARIANT = False
                    Form_zaobli_kruh_kruh.ZMENN_ZAOBLI_HRANU_KK()
                End If
            End With
            Exit Sub
        End If

        ' kolmica na usecku: usecka, pripadne bod
        If KOLMICA_NA_PRIAMKU Then
            ' The point is taken only in the mode relative to a point, after a line is chosen and
            ' while no point is chosen yet. Otherwise a line under the cursor is chosen, replacing
            ' any earlier line. The form refresh runs after every click, even one that picked
            ' nothing.
            If KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU And KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU_SELEKTOVANA And Not KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD_SELEKTOVNY Then
                KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD = BOD_KLIKU()
                KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD_SELEKTOVNY = True
                ' The text boxes show three decimals, while the stored point keeps full precision.
                Form_kolmica_na_priamku.sur_x_value.Text = FormatNumber(KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD.X, 3)
                Form_kolmica_na_priamku.sur_y_value.Text = FormatNumber(KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD.Y, 3)
            ElseIf KLIKNUTA_USECKA() <> -1 Then
                KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU = PRIAMKA(KLIKNUTA_USECKA())
                KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU_SELEKTOVANA = True
                Form_kolmica_na_priamku.Button_vyber_priamku.BackColor = Color.LimeGreen
            End If
            Form_kolmica_na_priamku.AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
            Exit Sub
        End If

        ' porovnanie dvoch bodov
        If ZACHYTAVANIE_BODU_PRE_POROVNANIE_A Or ZACHYTAVANIE_BODU_PRE_POROVNANIE_B Then
            ' Point A is served before B. Each capture clears its own waiting flag, so one click
            ' fills one point, and the comparison is refreshed after each.
            If ZACHYTAVANIE_BODU_PRE_POROVNANIE_A Then
                ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD = BOD_KLIKU()
                ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD_ZACHYTENY = True
                ZACHYTAVANIE_BODU_PRE_POROVNANIE_A = False
                Form_porovnaj_body.Panel_bod_A.BackgroundImage = IKONA_ZACHYT_BOD_OK
            Else
                ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD = BOD_KLIKU()
                ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD_ZACHYTENY = True
                ZACHYTAVANIE_BODU_PRE_POROVNANIE_B = False
                Form_porovnaj_body.Panel_bod_B.BackgroundImage = IKONA_ZACHYT_BOD_OK
            End If
            POROVNAJ_DVA_BODY_FORMULAR()
            Exit Sub
        End If

        ' rozdelenie obluka a usecky
        If ROZDELENIE_KRUZNIC And ROZDELENIE_KRUZNICE_FAZA <> 1 Then
            ' Picking is accepted in every phase except 1. A pick sets phase 1, so later clicks
            ' fall through to the next blocks until the phase is no longer 1.
            I = KLIKNUTA_KRUZNICA()
            If I = -1 Then Exit Sub
            ROZDELENIE_KRUZNICE_KRUZNICA_INDEX = I
            ROZDELENIE_KRUZNICE_FAZA = 1
            Form_rozdelit_obluk.AKTUALIZUJ_INSTRUKCIU_ROZDEL_OBLUK()
            Exit Sub
        End If
        ' Line division follows the same phase rule, but no form is refreshed on this click.
        If ROZDELENIE_PRIAMOK And ROZDELENIE_PRIAMOK_FAZA <> 1 Then
            I = KLIKNUTA_USECKA()
            If I = -1 Then Exit Sub
            ROZDELENIE_PRIAMOK_PRIAMKA_INDEX = I
            ROZDELENIE_PRIAMOK_FAZA = 1
            Exit Sub
        End If

        ' obluk vektorom (useckou), predlzenie usecky a obluka, obluk do bodu
        If FORMULAR_KRUZNICA_PRIAMKOV And Not FORMULAR_KRUZNICA_PRIAMKOV_USECKA_DEFINOVANA Then
            ' Only the first line is taken. Once the line flag is set this block is skipped, and
            ' clicks go on to the later blocks.
            I = KLIKNUTA_USECKA()
            If I = -1 Then Exit Sub
            FORMULAR_KRUZNICA_PRIAMKOV_USECKA = PRIAMKA(I)
            FORMULAR_KRUZNICA_PRIAMKOV_USECKA_DEFINOVANA = True
            Form_obluk_useckou.PROCEDURA_OBNOV_KRUZNICA_PRIAMKOV()
            Exit Sub
        End If
        ' The line comes first and then the point. Once both are defined, a click only refreshes
        ' the form.
        If FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU Then
            If Not FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA_DEFINOVANA Then
                I = KLIKNUTA_USECKA()
                If I = -1 Then Exit Sub
                FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA = PRIAMKA(I)
                FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA_DEFINOVANA = True
            ElseIf Not FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD_DEFINOVANY Then
                FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD = BOD_KLIKU()
                FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD_DEFINOVANY = True
            End If
            Form_predlz_priamku_od_bodu.AKTUALIZUJ_PREDLZENIE_PRIAMKY()
            Exit Sub
        End If
        ' The arc extension follows the same order: arc first, then the point through BOD_KLIKU.
        If FORMULAR_PREDLZENIE_OBLUKU_OD_BODU Then
            If Not FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA_DEFINOVANA Then
                I = KLIKNUTA_KRUZNICA()
                If I = -1 Then Exit Sub
                FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA = KRUZNICA(I)
                FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA_DEFINOVANA = True
            ElseIf Not FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD_DEFINOVANY Then
                FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD = BOD_KLIKU()
                FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD_DEFINOVANY = True
            End If
            Form_predlzit_obluk_od_bodu.AKTUALIZUJ_PREDLZENIE_OBLUKU()
            Exit Sub
        End If
        ' The waiting flag decides which input a click fills, tested as arc, then start point,
        ' then target point, and each flag is cleared once filled. The form is refreshed even when
        ' no flag was set, but not after a missed arc pick.
        If FORMULAR_OBLUK_DO_BODU Then
            If FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINUJ Then
                I = KLIKNUTA_KRUZNICA()
                If I = -1 Then Exit Sub
                FORMULAR_OBLUK_DO_BODU_OBLUK = KRUZNICA(I)
                FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINOVANY = True
                FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINUJ = False
            ElseIf FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINUJ Then
                FORMULAR_OBLUK_DO_BODU_START_BOD = BOD_KLIKU()
                FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINOVANY = True
                FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINUJ = False
            ElseIf FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINUJ Then
                FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD = BOD_KLIKU()
                FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINOVANY = True
                FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINUJ = False
            End If
            Form_OBLUK_DO_BODU.AKTUALIZUJ_OBLUK_DO_BODU()
            Exit Sub
        End If

        ' drahy: riadky medzi useckami, napojenie dvoch riadkov, objekt wave
        If FORMULAR_RIADKY_MEDZI_USECKAMI And (FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_1 Or FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_2) Then
            ' The clicked line is wrapped in a one-element array. When both inputs wait, the first
            ' is filled before the second.
            I = KLIKNUTA_USECKA()
            If I = -1 Then Exit Sub
            If FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_1 Then
                FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_1 = {PRIAMKA(I)}
                FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_1 = False
            Else
                FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_2 = {PRIAMKA(I)}
                FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_2 = False
            End If
            Form_RIADKY_MEDZI_USECKAMI.AKTUALIZUJ_RIADKY_MEDZI_USECKAMI()
            Exit Sub
        End If
        If FORMULAR_DVA_RIADKY_NAPOJENIE And (FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINUJEM Or FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINUJEM) Then
            I = KLIKNUTA_USECKA()
            If I = -1 Then Exit Sub
            If FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINUJEM Then
                FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1 = PRIAMKA(I)
                FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_INDEX = I
                FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINOVANA = True
                FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINUJEM = False
                ' The label shows the line as text from RETAZEC_PRIAMKY, and the index is stored
                ' beside the line.
                Form_dva_riadky_napojenie.Label_L1_text.Text = RETAZEC_PRIAMKY(PRIAMKA(I))
            Else
                FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2 = PRIAMKA(I)
                FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_INDEX = I
                FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA = True
                FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINUJEM = False
                Form_dva_riadky_napojenie.label_L2_text.Text = RETAZEC_PRIAMKY(PRIAMKA(I))
            End If
            Form_dva_riadky_napojenie.AKTUALIZUJ_NAPOJENIE_RIADKOV()
            Exit Sub
        End If
        ' The wave input line is taken once. Its end points are shown with three decimals before
        ' the instruction is refreshed.
        If FORMULAR_OBJEKT_WAVE And Not FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA Then
            I = KLIKNUTA_USECKA()
            If I = -1 Then Exit Sub
            FORMULAR_OBJEKT_WAVE_VSTUPNA_L = PRIAMKA(I)
            FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA = True
            Form_objekt_wave.Label_X1.Text = FormatNumber(PRIAMKA(I).X1, 3)
            Form_objekt_wave.Label_Y1.Text = FormatNumber(PRIAMKA(I).Y1, 3)
            Form_objekt_wave.Label_X2.Text = FormatNumber(PRIAMKA(I).X2, 3)
            Form_objekt_wave.Label_Y2.Text = FormatNumber(PRIAMKA(I).Y2, 3)
            Form_objekt_wave.OBNOV_INSTRUKCIU_OBJEKT_WAVE()
            Exit Sub
        End If

        ' ekvidistanty dvojic prvkov: prvky a startovaci bod (profil prida az tlacidlo Aktualizuj)
        If EKVIDISTANTA_PRIAMKA_PRIAMKA Then
            ' Inputs are filled in order: first line, second line, start point. A click that
            ' misses lines can still set the start point while that input waits, even if a line
            ' input waits too. The profile is not built here, and the Exit Sub keeps later tools
            ' from seeing the click.
            If EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINUJ And KLIKNUTA_USECKA() <> -1 Then
                EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1 = PRIAMKA(KLIKNUTA_USECKA()) : EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINOVANA = True : EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINUJ = False
            ElseIf EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINUJ And KLIKNUTA_USECKA() <> -1 Then
                EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2 = PRIAMKA(KLIKNUTA_USECKA()) : EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINOVANA = True : EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINUJ = False
            ElseIf EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINUJ Then
                EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD = BOD_KLIKU() : EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINOVANY = True : EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINUJ = False
            End If
            Exit Sub
        End If
        ' The line-arc pair works the same way: the line first, then the arc, then the start
        ' point.
        If EKVIDISTANTA_PRIAMKA_KRUH Then
            If EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINUJ And KLIKNUTA_USECKA() <> -1 Then
                EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1 = PRIAMKA(KLIKNUTA_USECKA()) : EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINOVANA = True : EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINUJ = False
            ElseIf EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINUJ And KLIKNUTA_KRUZNICA() <> -1 Then
                EKVIDISTANTA_PRIAMKA_KRUH__KRUH2 = KRUZNICA(KLIKNUTA_KRUZNICA()) : EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINOVANA = True : EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINUJ = False
            ElseIf EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINUJ Then
                EKVIDISTANTA_PRIAMKA_KRUH__START_BOD = BOD_KLIKU() : EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINOVANY = True : EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINUJ = False
            End If
            Exit Sub
        End If
        ' The arc-line pair has the arc first and the line second.
        If EKVIDISTANTA_KRUH_PRIAMKA Then
            If EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINUJ And KLIKNUTA_KRUZNICA() <> -1 Then
                EKVIDISTANTA_KRUH_PRIAMKA__KRUH1 = KRUZNICA(KLIKNUTA_KRUZNICA()) : EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINOVANA = True : EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINUJ = False
            ElseIf EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINUJ And KLIKNUTA_USECKA() <> -1 Then
                EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2 = PRIAMKA(KLIKNUTA_USECKA()) : EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINOVANA = True : EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINUJ = False
            ElseIf EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINUJ Then
                EKVIDISTANTA_KRUH_PRIAMKA__START_BOD = BOD_KLIKU() : EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINOVANY = True : EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINUJ = False
            End If
            Exit Sub
        End If
        ' Two arcs are picked in turn. The same arc may be picked for both, since no index check
        ' is made.
        If EKVIDISTANTA_KRUH_KRUH Then
            If EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINUJ And KLIKNUTA_KRUZNICA() <> -1 Then
                EKVIDISTANTA_KRUH_KRUH__KRUH1 = KRUZNICA(KLIKNUTA_KRUZNICA()) : EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINOVANY = True : EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINUJ = False
            ElseIf EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINUJ And KLIKNUTA_KRUZNICA() <> -1 Then
                EKVIDISTANTA_KRUH_KRUH__KRUH2 = KRUZNICA(KLIKNUTA_KRUZNICA()) : EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINOVANY = True : EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINUJ = False
            ElseIf EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINUJ Then
                EKVIDISTANTA_KRUH_KRUH__START_BOD = BOD_KLIKU() : EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINOVANY = True : EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINUJ = False
            End If
            Exit Sub
        End If

        ' ekvidistanta profilov: profily pod kurzorom do zoznamu formulara
        If EKVIDISTANTA_OPERACIA And EKVIDISTANTA_FAZA = 0 Then
            ' The first click that finds profiles stores them, fills the list box with their names
            ' and moves to phase 1. A click that finds none changes nothing.
            Dim PROFILY() As UNIVERZALNY_PROFIL_STR = KLIKNUTE_PROFILY()
            If PROFILY.Length = 0 Then Exit Sub
            EKVIDISTANTA_VSTUPNE_PROFILY = PROFILY
            Form_ekvidistanta.ListBox_formular_ekvidistanta.Items.Clear()
            For j = 0 To PROFILY.Length - 1
                Form_ekvidistanta.ListBox_formular_ekvidistanta.Items.Add(PROFILY(j).NAZOV)
            Next
            EKVIDISTANTA_FAZA = 1
            Exit Sub
        End If

        ' tvorba profilu: prvok pod kurzorom je zaciatok, DETEKCIA_UZLOV najde profily
        If TVORBA_UNIVERZALNEHO_PROFILU And TVORBA_UNIVERZALNEHO_PROFILU_FAZA = 0 Then
            ' The unused index stays -1. The start point is the element end nearer the cursor, and
            ' ties go to the first end. Example: line (0,0)-(10,0) and cursor (4,1) give distances
            ' of about 4.12 and 6.08, so (0,0) is used.
            Dim START As New PROFIL_START
            START.K_INDEX = -1
            START.L_INDEX = -1
            If KLIKNUTA_USECKA() <> -1 Then
                START.JE_L = True
                START.L_INDEX = KLIKNUTA_USECKA()
                START.BOD_BLIZSIE_KU_MYSI = IIf(DLZKA_USECKY(SKUTOCNY_YX_Z_PANELU, PARAMETER_L_X1Y1(PRIAMKA(START.L_INDEX))) <= DLZKA_USECKY(SKUTOCNY_YX_Z_PANELU, PARAMETER_L_X2Y2(PRIAMKA(START.L_INDEX))), PARAMETER_L_X1Y1(PRIAMKA(START.L_INDEX)), PARAMETER_L_X2Y2(PRIAMKA(START.L_INDEX)))
            ElseIf KLIKNUTA_KRUZNICA() <> -1 Then
                START.JE_K = True
                START.K_INDEX = KLIKNUTA_KRUZNICA()
                START.BOD_BLIZSIE_KU_MYSI = IIf(DLZKA_USECKY(SKUTOCNY_YX_Z_PANELU, PARAMETER_C_START_P(KRUZNICA(START.K_INDEX))) <= DLZKA_USECKY(SKUTOCNY_YX_Z_PANELU, PARAMETER_C_END_P(KRUZNICA(START.K_INDEX))), PARAMETER_C_START_P(KRUZNICA(START.K_INDEX)), PARAMETER_C_END_P(KRUZNICA(START.K_INDEX)))
            Else
                Exit Sub
            End If
            ' DETEKCIA_UZLOV works from the start element through the current lines and arcs. The
            ' list box shows profile indices, not names.
            PROFIL = DETEKCIA_UZLOV(START, PRIAMKA, KRUZNICA)
            Form_PROFIL.ListBox1.Items.Clear()
            For j = 0 To PROFIL.Length - 1
                Form_PROFIL.ListBox1.Items.Add(j)
            Next
            TVORBA_UNIVERZALNEHO_PROFILU_FAZA = 1
            Exit Sub
        End If

        ' kalkulacie nabehu a vybehu: prvok, potom startovaci bod
        If VLASTNOSTI_INTERPOLACIE_PRIAMKY Then
            ' The element comes first and the start point second. After both are set, a click only
            ' refreshes the form.
            If Not VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA_DEFINOVANA Then
                I = KLIKNUTA_USECKA()
                If I = -1 Then Exit Sub
                VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA = PRIAMKA(I)
                VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA_DEFINOVANA = True
            ElseIf Not VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD_DEFINOVANY Then
                ' startovaci bod je detegovany bod prvku, nie volny bod roviny
                If DETEKUJ_KLIKOM().Length < 2 Then Exit Sub
                VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD = BOD_KLIKU()
                VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD_DEFINOVANY = True
            End If
            ' The form's ValueChanged handler is called directly, with the form as sender, so it
            ' recomputes with the new inputs without any value changing.
            Form_interpolacia_priamka.NumericUpDown_R_nastroj_ValueChanged(Form_interpolacia_priamka, EventArgs.Empty)
            Exit Sub
        End If
        If VLASTNOSTI_INTERPOLACIE_OBLUKU Then
            If Not VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK_DEFINOVANY Then
                I = KLIKNUTA_KRUZNICA()
                If I = -1 Then Exit Sub
                VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK = KRUZNICA(I)
                VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK_DEFINOVANY = True
            ElseIf Not VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD_DEFINOVANY Then
                ' startovaci bod je detegovany bod prvku, nie volny bod roviny
                If DETEKUJ_KLIKOM().Length < 2 Then Exit Sub
                VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD = BOD_KLIKU()
                VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD_DEFINOVANY = True
            End If
            Form_vlastnosti_interpolacie_menej_ako_360.NumericUpDown_R_nastroj_ValueChanged(Form_vlastnosti_interpolacie_menej_ako_360, EventArgs.Empty)
            Exit Sub
        End If
        ' The full circle is taken once, and after that this block is skipped.
        If VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360 And Not VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA_DEFINOVANA Then
            I = KLIKNUTA_KRUZNICA()
            If I = -1 Then Exit Sub
            VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA = KRUZNICA(I)
            VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA_DEFINOVANA = True
            Form_vlastnosti_interpolacie_rovnych_360.AKTUALIZUJ_INTERPOLACIU_360()
            Exit Sub
        End If
        ' The normal line is taken once, and then the form's handler is called directly as above.
        If NABEHOVE_PARAMETRE_Z_NORMALY And Not NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA_DEFINOVANA Then
            I = KLIKNUTA_USECKA()
            If I = -1 Then Exit Sub
            NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA = PRIAMKA(I)
            NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA_DEFINOVANA = True
            ' faza 1: normala je zvolena, OBNOV_NABEH_VYBEH pocita nahlad
            NABEHOVE_PARAMETRE_Z_NORMALY_FAZA = 1
            Form_nabeh_vybeh_normala.NumericUpDown_R_nastroj_ValueChanged(Form_nabeh_vybeh_normala, EventArgs.Empty)
            Exit Sub
        End If

        ' text do geometrie: bod vlozenia
        If VKLADANIE_TEXTU And Not VKLADANIE_TEXTU_BOD_DEFINOVANY Then
            ' The text point is taken once. Its coordinates reach the labels through ToString, so
            ' unlike the three-decimal fields elsewhere they show full precision.
            VKLADANIE_TEXTU_BOD = BOD_KLIKU()
            VKLADANIE_TEXTU_BOD_DEFINOVANY = True
            Form_geometria_z_textu.Label_bod_x.Text = VKLADANIE_TEXTU_BOD.X.ToString
            Form_geometria_z_textu.Label_bod_y.Text = VKLADANIE_TEXTU_BOD.Y.ToString
            Form_geometria_z_textu.AKTUALIZUJ_NAHLAD()
            Exit Sub
        End If

        ' ulozenie skriatka: prvky, ktore ho tvoria
        If FORMULAR_ULOZIT_SPRITE Then
            ' A line is tried before an arc. The object keeps the element with its start and end
            ' points.
            Dim O As New OBJEKTY_PROFILU
            If KLIKNUTA_USECKA() <> -1 Then
                O.JE_L = True
                O.L = PRIAMKA(KLIKNUTA_USECKA())
                O.START_P = PARAMETER_L_X1Y1(O.L)
                O.END_P = PARAMETER_L_X2Y2(O.L)
            ElseIf KLIKNUTA_KRUZNICA() <> -1 Then
                O.JE_K = True
                O.K = KRUZNICA(KLIKNUTA_KRUZNICA())
                O.START_P = PARAMETER_C_START_P(O.K)
                O.END_P = PARAMETER_C_END_P(O.K)
            Else
                Exit Sub
            End If
            ' prvok kliknuty znova uz v skriatkovi je
            If FORMULAR_ULOZIT_SPRITE_OBJEKTY.Contains(O) Then Exit Sub
            ' ReDim Preserve adds one slot at the end. Example: three stored objects give upper
            ' bound 3, and the new one goes to index 3.
            ReDim Preserve FORMULAR_ULOZIT_SPRITE_OBJEKTY(FORMULAR_ULOZIT_SPRITE_OBJEKTY.Length)
            FORMULAR_ULOZIT_SPRITE_OBJEKTY(FORMULAR_ULOZIT_SPRITE_OBJEKTY.Length - 1) = O
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Prida index do zoznamu vybranych prvkov, alebo ho z neho odoberie, ak v nom uz je.
    ''' </summary>
    Function PREPNI_VO_VYBERE(ByVal X() As Integer, ByVal INDEX As Integer) As Integer()
        ' Where drops every copy of INDEX and keeps the rest in order, and Concat appends at the
        ' end. Example: {2, 5} with 5 gives {2}, and {2} with 5 gives {2, 5}. Both return a new
        ' array and leave X as it was.
        If X.Contains(INDEX) Then Return X.Where(Function(Q) Q <> INDEX).ToArray()
        Return X.Concat({INDEX}).ToArray()
    End Function

    ''' <summary>
    ''' Prida prvok pod kurzorom (bod, usecku alebo obluk) do vstupov linearneho alebo kruhoveho
    ''' pola, ak v nich este nie je; False, ak pod kurzorom nie je ziaden prvok.
    ''' </summary>
    Function PRIDAJ_VSTUP_POLA(ByRef B_I() As BOD_A_INDEX, ByRef L_I() As PRIAMKA_A_INDEX, ByRef K_I() As KRUH_A_INDEX) As Boolean
        ' Points are tried first, then lines, then arcs, one element per click. ByRef lets ReDim
        ' Preserve replace the caller's arrays. A repeated index returns True without adding, so
        ' the caller still recomputes.
        Dim I As Integer = KLIKNUTY_BOD()
        If I <> -1 Then
            If B_I.Any(Function(X) X.INDEX_V_POLY_BODOV = I) Then Return True
            ReDim Preserve B_I(B_I.Length)
            B_I(B_I.Length - 1).POINT = BOD(I)
            B_I(B_I.Length - 1).INDEX_V_POLY_BODOV = I
            Return True
        End If
        I = KLIKNUTA_USECKA()
        If I <> -1 Then
            If L_I.Any(Function(X) X.INDEX_V_POLY_USECIEK = I) Then Return True
            ReDim Preserve L_I(L_I.Length)
            L_I(L_I.Length - 1) = PRIAMKA_A_INDEX_Z(I)
            Return True
        End If
        I = KLIKNUTA_KRUZNICA()
        If I <> -1 Then
            If K_I.Any(Function(X) X.INDEX_V_POLY_KRUZNIC = I) Then Return True
            ReDim Preserve K_I(K_I.Length)
            K_I(K_I.Length - 1) = KRUH_A_INDEX_Z(I)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Klik na strom: znak +/- rozbali alebo zbali uzol, klik na bod, usecku alebo obluk otvori
    ''' jeho nastavenie. True, ak klik padol na strom.
    ''' </summary>
    Public Function KLIK_NA_STROM(ByVal P As Point) As Boolean
        ' The first node whose row contains P takes the click. Group rows of type 0, 4 and 6
        ' toggle wherever they are clicked. Element rows of type 1 to 3 toggle only on their sign
        ' and open their settings elsewhere on the row.
        For Each U As UZOL_STROMU In STROM_UZLY
            If U.OBDLZNIK.Contains(P) Then
                Dim ZNAK As Boolean = U.ZNAK.Contains(P) Or U.TYP = 0 Or U.TYP = 4 Or U.TYP = 6
                If ZNAK Then
                    Dim ROZBALENY As Boolean
                    Select Case U.TYP
                        Case 1 : BOD(U.INDEX).TREEVIEW = Not BOD(U.INDEX).TREEVIEW : ROZBALENY = BOD(U.INDEX).TREEVIEW
                        Case 2 : PRIAMKA(U.INDEX).TREEVIEW = Not PRIAMKA(U.INDEX).TREEVIEW : ROZBALENY = PRIAMKA(U.INDEX).TREEVIEW
                        Case 3 : KRUZNICA(U.INDEX).TREEVIEW = Not KRUZNICA(U.INDEX).TREEVIEW : ROZBALENY = KRUZNICA(U.INDEX).TREEVIEW
                        ' Group nodes keep their open state as keys in STROM_ROZBALENE, while
                        ' element nodes keep it in the element's own TREEVIEW field.
                        Case 0, 4, 6
                            ROZBALENY = Not STROM_ROZBALENE.Contains(U.KLUC)
                            If ROZBALENY Then STROM_ROZBALENE.Add(U.KLUC) Else STROM_ROZBALENE.Remove(U.KLUC)
                        ' Any other node type whose sign is hit takes the click without toggling
                        ' or redrawing.
                        Case Else
                            Return True
                    End Select
                    ' The slider is told whether a node opened or closed, and the current scroll
                    ' increment is saved as the old one before the slider is refreshed below.
                    POSUVNIK_STROMU_PRAVE_SOM_ROZBALIL_PRVOK = ROZBALENY
                    POSUVNIK_STROMU_PRAVE_SOM_ZABALIL_PRVOK = Not ROZBALENY
                    POSUVNIK_STARY_INKREMENT_POSUNUTIA_Y = INKREMENT_POSUNUTIA_STROMU
                Else
                    ' Other node types do nothing here, but they still redraw and report the click
                    ' as taken.
                    If U.TYP = 1 Then OTVOR_NASTAVENIE_BODU(U.INDEX)
                    If U.TYP = 2 Then OTVOR_NASTAVENIE_USECKY(U.INDEX)
                    If U.TYP = 3 Then OTVOR_NASTAVENIE_KRUZNICE(U.INDEX)
                End If
                ' The drawing is made before and after the slider update, so the final picture
                ' shows the slider after the toggle.
                KRESLIC()
                AKTUALIZUJ_POSUVNIK_STROMU()
                KRESLIC()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Otvori zive nastavenie bodu BOD(INDEX): formular sa naplni a az potom sa zapisy povolia.
    ''' </summary>
    Public Sub OTVOR_NASTAVENIE_BODU(ByVal INDEX As Integer)
        FORMULAR_BOD_SETTING_DOSADENE_HODNOTY_DO_FORMULARU = False
        With Form_bod_setting
            .PREKLAD_BOD_SETTING()
            .Label_INDEX.Text = INDEX
            .Label_id.Text = BOD(INDEX).ID
            .TextBox_NAZOV.Text = BOD(INDEX).Popis
            ' NumericUpDown.Value throws ArgumentOutOfRangeException for a value outside the
            ' control's Minimum and Maximum, so the coordinates must fit the form's ranges.
            .NumericUpDown_X.Value = BOD(INDEX).X
            .NumericUpDown_Y.Value = BOD(INDEX).Y
            ' FromArgb with 255 shows the colour fully opaque, whatever alpha it carries.
            .Panel_FARBA.BackColor = Color.FromArgb(255, BOD(INDEX).FARBA)
            .Label_color_r.Text = BOD(INDEX).FARBA.R
            .Label_color_g.Text = BOD(INDEX).FARBA.G
            .Label_color_b.Text = BOD(INDEX).FARBA.B
            ' Index 0 is shown when KOTVA is True, and index 1 otherwise.
            .ListBox_kotva.SelectedIndex = IIf(BOD(INDEX).KOTVA, 0, 1)
        End With
        FORMULAR_BOD_SETTING = True
        FORMULAR_BOD_SETTING_ZOBRAZENY = True
        FORMULAR_BOD_SETTING_DOSADENE_HODNOTY_DO_FORMULARU = True
        TREENODE_VYBRANY_RVOK_JUMPER = True
        Form_bod_setting.Show()
        Form_bod_setting.BringToFront()
    End Sub

    Public Sub OTVOR_NASTAVENIE_USECKY(ByVal INDEX As Integer)
        ' The shown flag is kept False while the controls are filled and set True afterwards, in
        ' the same order the point form uses for its flag.
        FORMULAR_USECKA_SETTING_ZOBRAZENY = False
        With Form_usecka_seting
            ' The style list is filled once. DashStyle names come in value order with Custom last,
            ' so skipping Custom leaves Solid to DashDotDot at indices 0 to 4, which match the
            ' Typ_Ciary values.
            If .ComboBox1_TYP_CIARY.Items.Count = 0 Then
                ' Owner drawing is switched on only at this first fill and only for this form; the
                ' arc form leaves its draw mode as it is.
                .ComboBox1_TYP_CIARY.DrawMode = DrawMode.OwnerDrawFixed
                For Each item In [Enum].GetNames(GetType(DashStyle))
                    If item <> "Custom" Then .ComboBox1_TYP_CIARY.Items.Add(item)
                Next
            End If
            .label_index.Text = INDEX
            .Label_id.Text = PRIAMKA(INDEX).ID
            .TextBox_NAZOV.Text = PRIAMKA(INDEX).Nazov
            .NumericUpDown_X1.Value = PRIAMKA(INDEX).X1
            .NumericUpDown_Y1.Value = PRIAMKA(INDEX).Y1
            .NumericUpDown_X2.Value = PRIAMKA(INDEX).X2
            .NumericUpDown_Y2.Value = PRIAMKA(INDEX).Y2
            ' Math.Max keeps the length at no less than the control's Minimum, so a zero-length
            ' segment does not set a value below range.
            .NumericUpDown_DLZKA.Value = Math.Max(.NumericUpDown_DLZKA.Minimum, CDec(DLZKA_USECKY(PRIAMKA(INDEX))))
            ' A zero-length segment has no direction, so the angle control keeps its previous
            ' value.
            If DLZKA_USECKY(PRIAMKA(INDEX)) > 0 Then .NumericUpDown_UHOL_V_ROVINE.Value = uhol_vektora_v_rovine360(PRIAMKA(INDEX))
            ' Thickness is shown as at least 1, even when it is stored as 0 or less.
            .NumericUpDown_hrubka_ciary.Value = Math.Max(1, PRIAMKA(INDEX).Hrubka_Ciary)
            .Panel_FARBA.BackColor = Color.FromArgb(255, PRIAMKA(INDEX).FARBA)
            .Label_color_r.Text = PRIAMKA(INDEX).FARBA.R
            .Label_color_g.Text = PRIAMKA(INDEX).FARBA.G
            .Label_color_b.Text = PRIAMKA(INDEX).FARBA.B
            .ComboBox1_TYP_CIARY.SelectedIndex = PRIAMKA(INDEX).Typ_Ciary
            .ListBox_kotva.SelectedIndex = IIf(PRIAMKA(INDEX).KOTVA, 0, 1)
        End With
        FORMULAR_USECKA_SETTING_ZOBRAZENY = True
        TREENODE_VYBRANY_RVOK_JUMPER = True
        Form_usecka_seting.Show()
        Form_usecka_seting.BringToFront()
    End Sub

    Public Sub OTVOR_NASTAVENIE_KRUZNICE(ByVal INDEX As Integer)
        ' The arc form follows the same fill order: shown flag False, controls filled, then True.
        FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False
        With Form_kruznica_setting
            If .ComboBox1_TYP_CIARY.Items.Count = 0 Then
                For Each item In [Enum].GetNames(GetType(DashStyle))
                    If item <> "Custom" Then .ComboBox1_TYP_CIARY.Items.Add(item)
                Next
            End If
            ' KRUZNICA_SETTING_PREKLAD runs after the style list exists and before the values are
            ' filled.
            .KRUZNICA_SETTING_PREKLAD()
            .label_index.Text = INDEX
            .Label_id.Text = KRUZNICA(INDEX).ID
            .TextBox_NAZOV.Text = KRUZNICA(INDEX).nazov
            .NumericUpDown_X.Value = KRUZNICA(INDEX).X
            .NumericUpDown_Y.Value = KRUZNICA(INDEX).Y
            .NumericUpDown_Polomer.Value = KRUZNICA(INDEX).Polomer
            .NumericUpDown_StartUhol.Value = KRUZNICA(INDEX).START_UHOL
            .NumericUpDown_RozstupUhol.Value = KRUZNICA(INDEX).rozstupovy_uhol
            ' The length field is computed by DLZKA_OBLUKU from the arc each time the form opens.
            .NumericUpDown_dlzka.Value = DLZKA_OBLUKU(KRUZNICA(INDEX))
            .NumericUpDown_hrubka_ciary.Value = Math.Max(1, KRUZNICA(INDEX).hrubka_ciary)
            .Panel_FARBA.BackColor = Color.FromArgb(255, KRUZNICA(INDEX).farba_ciary)
            .Label_color_r.Text = KRUZNICA(INDEX).farba_ciary.R
            .Label_color_g.Text = KRUZNICA(INDEX).farba_ciary.G
            .Label_color_b.Text = KRUZNICA(INDEX).farba_ciary.B
            .ComboBox1_TYP_CIARY.SelectedIndex = KRUZNICA(INDEX).typ_ciary
            .ListBox_kotva.SelectedIndex = IIf(KRUZNICA(INDEX).KOTVA, 0, 1)
        End With
        FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = True
        TREENODE_VYBRANY_RVOK_JUMPER = True
        Form_kruznica_setting.Show()
        Form_kruznica_setting.BringToFront()
    End Sub

#End Region

End Class
