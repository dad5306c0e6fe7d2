Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Handles the tree slider, tool cursor, dimension previews, panning and drawing previews on
    ''' each mouse move, then redraws.
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove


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
            POSUVNIK_STROMU_STVOREC_MINUS = New Rectangle(New System.Drawing.Point(-100, -100), New Size(20, 20))
        End If

        If POSUVNIK_STROMU_MYS_STLACENA = True Then

            If POSUVNIK_STROMU.Location.Y < 0 Then
                POSUVNIK_STROMU_PERCENTUALNA_Y = 0
                POSUVNIK_STROMU.Location = New Point(POSUVNIK_STROMU.Location.X, 0)
            Else

                If POSUVNIK_STROMU.Location.Y + 10 > Panel1.Height Then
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
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_MIROR1, IKONA_MIROR1.Width / 2, IKONA_MIROR1.Height / 2)

        ElseIf ZRKADLENIE_PRVKOV = True And ZRKADLENIE_PRVKOV_UDALOST.FAZA = 1 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_MIROR2, IKONA_MIROR2.Width / 2, IKONA_MIROR2.Height / 2)


        ElseIf LINEARNE_POLE = True And LINEARNE_POLE_UDALOST.FAZA = 0 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_LINERNE_POLE_CURSOR_1, IKONA_LINERNE_POLE_CURSOR_1.Width / 2, IKONA_LINERNE_POLE_CURSOR_1.Height / 2)

        ElseIf LINEARNE_POLE = True And LINEARNE_POLE_UDALOST.FAZA = 1 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_LINERNE_POLE_CURSOR_2, IKONA_LINERNE_POLE_CURSOR_2.Width / 2, IKONA_LINERNE_POLE_CURSOR_2.Height / 2)


        ElseIf KRUHOVE_POLE = True And KRUHOVE_POLE_UDALOST.FAZA = 0 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_KRUHOVE_POLE_CURSOR_1, IKONA_KRUHOVE_POLE_CURSOR_1.Width / 2, IKONA_KRUHOVE_POLE_CURSOR_1.Height / 2)

        ElseIf KRUHOVE_POLE = True And KRUHOVE_POLE_UDALOST.FAZA = 1 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(IKONA_KRUHOVE_POLE_CURSOR_2, IKONA_KRUHOVE_POLE_CURSOR_2.Width / 2, IKONA_KRUHOVE_POLE_CURSOR_2.Height / 2)

        ElseIf ZRAZENIE_HRANY = True And ZRAZENIE_HRANY_UDALOST.FAZA = 0 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(KURZOR_ZRAZ_HRANU_STEP1, KURZOR_ZRAZ_HRANU_STEP1.Width / 2, KURZOR_ZRAZ_HRANU_STEP1.Height / 2)

        ElseIf KOTOVANIE = True And FORMULAR_HODNOTA_KOTY = False And FORMULAR_HODNOTA_KOTY_FORMULAR_ZOBRAZENY = False Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(KURZOR_KOTOVANIE, KURZOR_KOTOVANIE.Width / 2, KURZOR_KOTOVANIE.Height / 2)


        ElseIf ZRAZENIE_HRANY = True And ZRAZENIE_HRANY_UDALOST.FAZA = 1 Then
            Me.Cursor = CursorHelpers.CursorFromBitmapWithHotspot(KURZOR_ZRAZ_HRANU_STEP2, KURZOR_ZRAZ_HRANU_STEP2.Width / 2, KURZOR_ZRAZ_HRANU_STEP2.Height / 2)

        Else
            Me.Cursor = Cursors.Arrow
        End If

        ' MYS still holds the coordinates stored by an earlier event at this point. This event's
        ' e.X and e.Y are copied into MYS only further down, and only when not rotating and not
        ' dragging the slider. So this drawing point and every dimension preview below trail the
        ' cursor by one move.
        SKUTOCNY_YX_Z_PANELU = VLOZ_BOD_X_Y_F(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y, Color.Red, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Popis)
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
                FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_BOD = SKUTOCNY_YX_Z_PANELU
                FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINOVANY = True
                Form_KOTA_DVA_BODY.AKTUALIZUJ_KOTU()
            End If
        End If

        'FORMULAR KOTA PRIAMKA
        If FORMULAR_KOTOVACI_PRVOK_PRIAMKA = True And FORMULAR_KOTOVACI_PRVOK_PRIAMKA_FORMULAR_ZOBRAZENY = True Then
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

            If KOTOVANIE_POLOMERU_KRUZNICE = True Then
                ' The dimension is recomputed from the first stored circle and the current point
                ' on each move. The processed flag marks that a fresh result is ready.
                KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK = KOTA_POLOMERU_GRAFIKA(KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0), SKUTOCNY_YX_Z_PANELU)
                KOTOVANIE_VSTUPNE_DATA.BODY(0) = SKUTOCNY_YX_Z_PANELU
                KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = True
            End If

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

            If ZRKADLENIE_PRVKOV = True And MYS.PRAVE_TLACITKO_STLAC = True Then
                MYS.POSUVAM_ZRKADLENIE = True
            End If


            'ak užívateľ stlačil tlačítko nad možnosťou linerányn pole
            If LINEARNE_POLE = True And MYS.PRAVE_TLACITKO_STLAC = True Then
                MYS.POSUVAM_LINEARNE_POLE = True
            End If

            'Príprava funkcie na zaoblenie hrany P_K
            If ZAOBLENIE_HRANY_P_K = True And MYS.PRAVE_TLACITKO_STLAC = True Then
                MYS.POSUVAM_ZAOBLENIE_KRUH_PRIAMKA = True
            End If


            '################################ K R E S L E N I E   P R I A M K A  ###################################
            '=====================================================================================================
            'upraví súradnicu 2 úsečky

            If KRESLENIE_USECKY_NX = True Then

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

                    Dim POMOCNY_N_UHOLNIK_BOD As B

                    'zapnutý GRID
                    If GRID_LOCKING = True Then

                        POMOCNY_N_UHOLNIK_BOD = SKUTOCNY_YX_Z_PANELU_GRID
                        FORMULAR_N_UHOLNIK_START_BOD = POMOCNY_N_UHOLNIK_BOD
                        FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = True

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
            If POSUVNIK_STROMU_MYS_STLACENA = True Then
                POSUVNIK_STROMU_MYS_STLACENA = False
                MYS.PRAVE_TLACITKO_STLAC = True
            Else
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

        Dim X1 As Double = L.X1
        Dim X2 As Double = L.X2
        Dim Y1 As Double = L.Y1
        Dim Y2 As Double = L.Y2


        O.X = (X1 + X2) / 2
        O.Y = (Y1 + Y2) / 2
        O.Mierka = 1.0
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


        KRESLIC()
    End Sub

    Private Sub Form1_KeyPress(sender As Object, e As KeyPressEventArgs)

    End Sub
End Class
