' Builds a spiral between an inner and an outer diameter around STRED as a chain of circular arcs,
' and returns its points, lines, arcs and profile objects in one SPIRALA_VYSTUP. Points are placed
' turn by turn with equal angle and radius steps. Arcs are fitted through overlapping triples of
' those points, and the first arc that reaches the outer radius is trimmed so that BODY and
' KRUZNICE end there. Quarter arcs on the inner radius start at START_ANGLE, quarter arcs on the
' outer radius start at the trimmed end point, and the caller's three flags choose which of these
' groups replace KRUZNICE. That final list is linked into profile objects through the points
' neighbouring arcs share, so the order of steps matters: trimming needs the arcs, the outer
' quarters need KONCOVY_BOD, and the chain needs the final KRUZNICE.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Management

Partial Public Class Form1
    Inherits Form

    'SPIRALA -----------------------------------------------------------------------------------------
    '-----------------------------------

    Function SPIRALA(ByVal STRED As B, ByVal MIN_D As Double, ByVal MAX_D As Double, ByVal START_ANGLE As Double, ByVal SEGMENTOV_NA_OBEH As Integer, ByVal ROZSTUP As Double, ByVal SMER_HOD_RUC As Boolean, VLOZIT_VNUTORNE_K As Boolean, VLOZIT_SPIRALU As Boolean, VLOZIT_VONKAJSIE_K As Boolean) As SPIRALA_VYSTUP

        'treba definovat stred kruznice, start_angle, min_d a max_d, smer_hod_ruc
        '(start_angle>360 => chyba)
        '(min_d>max_d => chyba)

        '2. tvorba zoznamu kruznic. Toto je na zaklade celkoveho ROZSTUPU.

        Dim TMP_MIN_D As Double
        Dim TMP_MAX_D As Double
        Dim SKUTOCNY_ROZDIEL_D As Double   'rozdiel polomerov, ktory nemusi presne sediet s celkovym ROZSTUPOM

        ' Both input checks only show a message box and execution continues. An inverted diameter
        ' pair therefore still reaches the spacing check below, where a negative radial span
        ' returns early with LEGITIMITA = False.
        If MAX_D <= MIN_D Then MsgBox("Neplatny vstup do funkcie spirala!" & System.Environment.NewLine & System.Environment.NewLine _
                                      & "MAX_D=: " & MAX_D & " <= MIN_D=:" & MIN_D)
        If START_ANGLE > 360 Then MsgBox("Chyba startovacieho uhlu. Nesmie biť vačší ako 360st.")

        ' LEGITIMITA starts True and only the failure paths below clear it; the caller gets the
        ' object back even when it is False.
        Dim SPIRALA_OBJEKT As New SPIRALA_VYSTUP
        SPIRALA_OBJEKT.LEGITIMITA = True
        SPIRALA_OBJEKT.STARTOVACI_BOD = Nothing
        SPIRALA_OBJEKT.KONCOVY_BOD = Nothing
        'reset objekty
        ReDim Preserve SPIRALA_OBJEKT.OBJEKTY(-1)
        ' ReDim Preserve with an upper bound of -1 leaves an empty array, while an upper bound of
        ' 3 gives the four quarter-arc slots filled in step 7.
        ReDim Preserve SPIRALA_OBJEKT.KRUZNICE_INTERNE(3)
        ReDim Preserve SPIRALA_OBJEKT.KRUZNICE_EXTERNE(3)
        'vytvorenie zaciatkoveho a koncoveho priemeru spirali

        Dim VNUTORNY_PRIEMER As KRUH
        ' The inner and outer reference circles are full 360° circles at the center; the outer one
        ' is also the circle the last spiral arc is cut against.
        VNUTORNY_PRIEMER.nazov = "VNUTORNA_KRUZNICA"
        VNUTORNY_PRIEMER.X = STRED.X
        VNUTORNY_PRIEMER.Y = STRED.Y
        VNUTORNY_PRIEMER.Polomer = (MIN_D / 2)
        VNUTORNY_PRIEMER.START_UHOL = 0
        VNUTORNY_PRIEMER.rozstupovy_uhol = 360
        SPIRALA_OBJEKT.VNUTORNY_PRIEMER = VNUTORNY_PRIEMER

        Dim VONKAJSI_PRIEMER As KRUH
        VONKAJSI_PRIEMER.nazov = "VONKAJSIA_KRUZNICA"
        VONKAJSI_PRIEMER.X = STRED.X
        VONKAJSI_PRIEMER.Y = STRED.Y
        VONKAJSI_PRIEMER.Polomer = (MAX_D / 2)
        VONKAJSI_PRIEMER.START_UHOL = 0
        VONKAJSI_PRIEMER.rozstupovy_uhol = 360
        SPIRALA_OBJEKT.VONKAJSI_PRIEMER = VONKAJSI_PRIEMER

        ReDim Preserve SPIRALA_OBJEKT.BODY(-1)
        ReDim Preserve SPIRALA_OBJEKT.USECKY(-1)
        ReDim Preserve SPIRALA_OBJEKT.KRUZNICE(-1)


        ' From here on every distance is a radius, half of the given diameter. Example: MIN_D = 10
        ' and MAX_D = 30 give 5 and 15, a radial span of 10.
        TMP_MIN_D = MIN_D / 2
        TMP_MAX_D = MAX_D / 2

        SKUTOCNY_ROZDIEL_D = TMP_MAX_D - TMP_MIN_D

        ' A spacing wider than the span is clamped to the span, so at least one full turn fits
        ' between the two radii. With a negative span the function returns at once with empty
        ' BODY, USECKY and KRUZNICE. A span of exactly zero matches neither inner branch and keeps
        ' ROZSTUP as given.
        If ROZSTUP > SKUTOCNY_ROZDIEL_D Then 'oprava rozstupu 
            'Stale ostavaju body, usecky a kruzice = 0 pocet
            ReDim Preserve SPIRALA_OBJEKT.BODY(-1)
            ReDim Preserve SPIRALA_OBJEKT.USECKY(-1)
            ReDim Preserve SPIRALA_OBJEKT.KRUZNICE(-1)
            If SKUTOCNY_ROZDIEL_D > 0 Then
                SPIRALA_OBJEKT.LEGITIMITA = True
                ROZSTUP = SKUTOCNY_ROZDIEL_D
            End If
            If SKUTOCNY_ROZDIEL_D < 0 Then
                SPIRALA_OBJEKT.LEGITIMITA = False
                Return SPIRALA_OBJEKT 'ukonci funkciu!
            End If
        End If

        ' Counts the whole turns that fit in the span, plus one. Example: span 10 and ROZSTUP 4
        ' give Truncate(2.5) + 1 = 3. The point loop then runs RADIUS from 0 to 3, making four
        ' turns, and overshoots the outer radius; the end-point search trims that overshoot later.
        Dim POCET_KRUZNIC As Integer = Truncate(SKUTOCNY_ROZDIEL_D / ROZSTUP) + 1

        '-------------------------------------------------------------------
        '4.KRok.Body. Vygenerujeme si riadiace body, z ktorych budu neskor generovane kruznice. Stred je totozny.
        'Body sa neurcuju pre lubovolne rozmiestnenie, ale po uhloch.

        Dim STEJNE_MED_UHLAMI As Double
        ' Each turn is split into twice SEGMENTOV_NA_OBEH steps, and angle and radius each advance
        ' by an equal share per step. Example: SEGMENTOV_NA_OBEH = 4 gives 8 steps of 45° and of
        ' ROZSTUP / 8, so one full turn adds exactly ROZSTUP to the radius.
        Dim STEJNE_MED_OBVODMI As Double

        'medzi uhlami bude tolko uhlov, kolko predpisanych SEGMENTOV
        STEJNE_MED_UHLAMI = 360 / (SEGMENTOV_NA_OBEH * 2)

        ' a medzi obvodmi tolko, kolko je z ROZSTUPU
        STEJNE_MED_OBVODMI = ROZSTUP / (SEGMENTOV_NA_OBEH * 2)


        ' UHLY holds each step's angle within one turn, starting at START_ANGLE. Clockwise
        ' (SMER_HOD_RUC = True) subtracts and otherwise adds. With 45° steps from 0, clockwise
        ' gives 0, -45, ... -315, and the next turn's first point at 0 continues the sequence as
        ' -360.
        Dim UHLY(((SEGMENTOV_NA_OBEH * 2) - 1)) As Double
        UHLY(0) = START_ANGLE
        For L = 0 To UHLY.Length - 1

            If L = 0 Then
            ElseIf L > 0 Then
                'Pamatat na SMER_HOD_RUC
                If SMER_HOD_RUC = True Then UHLY(L) = UHLY(L - 1) - STEJNE_MED_UHLAMI
                If SMER_HOD_RUC = False Then UHLY(L) = UHLY(L - 1) + STEJNE_MED_UHLAMI
            End If

        Next


        ' OBVODMI holds each step's radial offset inside one turn: 0, ROZSTUP/8, ... 7·ROZSTUP/8
        ' for eight steps. The empty L = 0 branch in both loops exists because index 0 is set
        ' before the loop starts.
        Dim OBVODMI(((SEGMENTOV_NA_OBEH * 2) - 1)) As Double
        OBVODMI(0) = 0
        For L = 0 To OBVODMI.Length - 1

            If L = 0 Then
            ElseIf L > 0 Then
                OBVODMI(L) = OBVODMI(L - 1) + STEJNE_MED_OBVODMI
            End If
        Next


        '-------------------------------------------------------------------------------
        'Teraz generovanie podla OBVODMI, uhlami atd....


        For RADIUS = 0 To POCET_KRUZNIC

            For L = 0 To UHLY.Length - 1

                ' A point's radius is inner radius + step offset + completed turns × ROZSTUP, so
                ' the radius grows linearly with angle. Example with inner radius 5, ROZSTUP 4 and
                ' eight steps: turn 0 step 7 lies at 5 + 3.5 = 8.5 and turn 1 step 0 at 9, the
                ' same 0.5 increment. BODY ends with (POCET_KRUZNIC + 1) × steps points, 32 in the
                ' example.
                ReDim Preserve SPIRALA_OBJEKT.BODY(SPIRALA_OBJEKT.BODY.Length - 1 + 1)

                SPIRALA_OBJEKT.BODY(SPIRALA_OBJEKT.BODY.Length - 1).X = STRED.X + COS_ALFA_ZMENENY(UHLY(L), (OBVODMI(L) + TMP_MIN_D) + ((RADIUS) * ROZSTUP))
                SPIRALA_OBJEKT.BODY(SPIRALA_OBJEKT.BODY.Length - 1).Y = STRED.Y + SIN_ALFA_ZMENENY(UHLY(L), (OBVODMI(L) + TMP_MIN_D) + ((RADIUS) * ROZSTUP))
            Next
        Next

        '-------------------------------------------------------------------
        '5. Krok spojenie bodov USECKAMI + START bod!
        Dim COLOR1 As TYP_CIARY
        COLOR1.FARBA = System.Drawing.Color.Black
        COLOR1.HRUBKA = 1
        COLOR1.STYL = DashStyle.Solid
        COLOR1.NAZOV = ""

        ' This polyline through the untrimmed points is replaced near the end by one built from
        ' the trimmed BODY. STARTOVACI_BOD is the first point, at START_ANGLE on the inner radius.
        SPIRALA_OBJEKT.USECKY = PRIAMKY_Z_BODOV(SPIRALA_OBJEKT.BODY, "", COLOR1, False)
        SPIRALA_OBJEKT.STARTOVACI_BOD = SPIRALA_OBJEKT.BODY(0)


        ' BODY.Length - 1 is the last index, so this flags fewer than three points, the minimum
        ' for one arc. The function still goes on afterwards.
        If SPIRALA_OBJEKT.BODY.Length - 1 < 2 Then
            MsgBox("Málo bodov pre špirálu!")
            SPIRALA_OBJEKT.LEGITIMITA = False
        End If

        '6. Krok! Vytvorenie z bodov KRUZNICU! 

        '--We find all linearly closest points center for three points

        Dim TMP_KRUZY() As KRUH
        ReDim TMP_KRUZY(-1)
        Dim PORADIE_K As Integer
        Dim VYSTUP_KRUH As VYSTUP_OBLUK_TROMA_BODMI
        PORADIE_K = -1

        ' Arcs are fitted to overlapping triples 0-1-2, 2-3-4 and so on, so neighbouring arcs
        ' share an end point. The step of 2 gives floor((n - 1) / 2) arcs for n points, 15 for 32.
        ' A triple whose result is not legitimate is left out, and every later arc then sits one
        ' index lower in KRUZNICE.
        For counter = 0 To SPIRALA_OBJEKT.BODY.Length - 3 Step 2
            PORADIE_K = PORADIE_K + 1
            VYSTUP_KRUH = OBLUK_TROMA_BODMI(SPIRALA_OBJEKT.BODY(counter), SPIRALA_OBJEKT.BODY(counter + 1), SPIRALA_OBJEKT.BODY(counter + 2), 0.001)
            VYSTUP_KRUH.K.nazov = "SPIRALA" & " & " & "K: " & "N" & PORADIE_K
            If VYSTUP_KRUH.LEGITIMITA = True Then
                ReDim Preserve TMP_KRUZY(TMP_KRUZY.Length - 1 + 1)
                TMP_KRUZY(TMP_KRUZY.Length - 1) = VYSTUP_KRUH.K
            Else
                ' A failed triple only clears LEGITIMITA; the remaining triples are still
                ' processed.
                MsgBox("Chyba legitimity kruznice troma bodmi! Cyklus spirala.")
                SPIRALA_OBJEKT.LEGITIMITA = False
            End If
        Next
        SPIRALA_OBJEKT.KRUZNICE = TMP_KRUZY

        '----------------------------------------
        'Vyriesienie KONCOVEHO bodu!
        Dim VNUTORNA_K_INDEX As Integer = -1
        ' VNUTORNA_K_INDEX counts triples in the same order as the arc loop, so it points at the
        ' arc built from the triple under test as long as every triple produced an arc.
        ' VONKAJSIA_K_INDEX receives the BODY index of that triple's first point, and POZNAMKA_KU
        ' records which case ended the search.
        Dim VONKAJSIA_K_INDEX As Integer = -1
        Dim POZNAMKA_KU As String = ""
        Dim P1 As B
        Dim P2 As B
        Dim P3 As B
        Dim RADIUS1 As Double
        Dim RADIUS2 As Double
        Dim RADIUS3 As Double

        ' Walks the triples outward and stops at the first one that reaches the outer radius,
        ' testing P1, then P2, then P3 against TMP_MAX_D with a 0.0001 tolerance. ROVNY marks a
        ' point lying on the outer circle. NE-ROVNY marks a point beyond it, where the end point
        ' is instead the crossing of the triple's arc with VONKAJSI_PRIEMER.
        For counter = 0 To SPIRALA_OBJEKT.BODY.Length - 3 Step 2

            VNUTORNA_K_INDEX = VNUTORNA_K_INDEX + 1

            P1 = SPIRALA_OBJEKT.BODY(counter)
            P2 = SPIRALA_OBJEKT.BODY(counter + 1)
            P3 = SPIRALA_OBJEKT.BODY(counter + 2)

            RADIUS1 = DLZKA_USECKY(STRED, P1)
            RADIUS2 = DLZKA_USECKY(STRED, P2)
            RADIUS3 = DLZKA_USECKY(STRED, P3)

            ' P1 is the previous triple's P3, and if it lay on the outer circle the previous
            ' iteration would already have exited. So only the first triple can reach this branch,
            ' and it is merely reported after the loop.
            If DVE_HODNOTY_ROVNOST(RADIUS1, TMP_MAX_D, 0.0001) = True Then
                POZNAMKA_KU = "ROVNY1"
                Exit For
            ElseIf DVE_HODNOTY_ROVNOST(RADIUS2, TMP_MAX_D, 0.0001) = True Or RADIUS2 > TMP_MAX_D Then

                If DVE_HODNOTY_ROVNOST(RADIUS2, TMP_MAX_D, 0.0001) = True Then
                    'ROVNY END_POINT
                    SPIRALA_OBJEKT.KONCOVY_BOD = P2
                    VONKAJSIA_K_INDEX = counter
                    POZNAMKA_KU = "ROVNY2"
                    Exit For
                Else
                    ' P2 lies beyond the outer radius, so the crossing of this triple's arc with
                    ' the outer circle becomes the end point. If exactly one intersection result
                    ' is real, that one is used. If both are, they must coincide within 0.001 and
                    ' the first is kept. If neither is real, nothing exits here and the P3 test
                    ' below still runs.
                    POZNAMKA_KU = "NE-ROVNY2"
                    'NEROVNY END POINT
                    Dim T1 As B
                    Dim T2 As B
                    Dim L1 As Boolean
                    Dim L2 As Boolean
                    L1 = False
                    L2 = False

                    If PRIESECNIK_KRUH_KRUH(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), VONKAJSI_PRIEMER).SKUTOCNE_SA_PRETINAJU_KK1 = True Then
                        T1 = PRIESECNIK_KRUH_KRUH(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), VONKAJSI_PRIEMER).KK1
                        L1 = True
                    End If
                    If PRIESECNIK_KRUH_KRUH(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), VONKAJSI_PRIEMER).SKUTOCNE_SA_PRETINAJU_KK2 = True Then
                        T2 = PRIESECNIK_KRUH_KRUH(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), VONKAJSI_PRIEMER).KK2
                        L2 = True
                    End If

                    If L1 = True And L2 = False Then
                        SPIRALA_OBJEKT.KONCOVY_BOD = T1
                        VONKAJSIA_K_INDEX = counter
                        Exit For
                    End If
                    If L2 = True And L1 = False Then
                        SPIRALA_OBJEKT.KONCOVY_BOD = T2
                        VONKAJSIA_K_INDEX = counter
                        Exit For
                    End If

                    'obe true => zaokruhli na body.
                    If L1 = True And L2 = True Then
                        SPIRALA_OBJEKT.KONCOVY_BOD = T1
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(T1, T2, 0.001) = False Then
                            MsgBox("Chyba! Body musia ležať na sebe")
                        End If
                        VONKAJSIA_K_INDEX = counter
                        Exit For
                    End If
                End If

            End If

            ' Same test for P3. It is reached only when P1 and P2 stayed inside or no crossing was
            ' accepted for P2; here the two crossings must coincide within 0.0001.
            If DVE_HODNOTY_ROVNOST(RADIUS3, TMP_MAX_D, 0.0001) = True Or RADIUS3 > TMP_MAX_D Then

                'rovny alebo vacsi ako VONKAJSI_POLOMER => ROZDIEL!! 

                If DVE_HODNOTY_ROVNOST(RADIUS3, TMP_MAX_D, 0.0001) = True Then
                    'ROVNY END_POINT
                    SPIRALA_OBJEKT.KONCOVY_BOD = P3
                    VONKAJSIA_K_INDEX = counter
                    POZNAMKA_KU = "ROVNY3"
                    Exit For
                Else
                    POZNAMKA_KU = "NE-ROVNY3"

                    'NEROVNY END POINT
                    Dim T1 As B
                    Dim T2 As B
                    Dim L1 As Boolean
                    Dim L2 As Boolean
                    L1 = False
                    L2 = False

                    If PRIESECNIK_KRUH_KRUH(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), VONKAJSI_PRIEMER).SKUTOCNE_SA_PRETINAJU_KK1 = True Then
                        T1 = PRIESECNIK_KRUH_KRUH(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), VONKAJSI_PRIEMER).KK1
                        L1 = True
                    End If
                    If PRIESECNIK_KRUH_KRUH(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), VONKAJSI_PRIEMER).SKUTOCNE_SA_PRETINAJU_KK2 = True Then
                        T2 = PRIESECNIK_KRUH_KRUH(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), VONKAJSI_PRIEMER).KK2
                        L2 = True
                    End If

                    If L1 = True And L2 = False Then
                        SPIRALA_OBJEKT.KONCOVY_BOD = T1
                        VONKAJSIA_K_INDEX = counter
                        Exit For
                    End If
                    If L2 = True And L1 = False Then
                        SPIRALA_OBJEKT.KONCOVY_BOD = T2
                        VONKAJSIA_K_INDEX = counter
                        Exit For
                    End If

                    'obe true => zaokruhli na body.
                    If L1 = True And L2 = True Then
                        SPIRALA_OBJEKT.KONCOVY_BOD = T1
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(T1, T2, 0.0001) = False Then
                            MsgBox("Chyba! Body musia ležať na sebe")
                        End If
                        VONKAJSIA_K_INDEX = counter
                        Exit For
                    End If

                End If
            End If
        Next

        ' After the search, BODY and KRUZNICE are cut back to the arc that reaches the outer
        ' circle. The ROVNY1 case only shows messages and leaves both arrays untouched.
        If POZNAMKA_KU = "ROVNY1" Then
            MsgBox("ROVNY1")
            MsgBox("NEOSETRENY PRIPAD DOROB!")
        End If

        ' P2 lies on the outer circle, but the arc would continue to P3 beyond it. The arc is
        ' rebuilt from its own first point around the same center, sweeping the angle between that
        ' point and KONCOVY_BOD in the old arc's turning sense. KRUZNICE then keeps indices 0 to
        ' VNUTORNA_K_INDEX, and BODY keeps points up to P2.
        If POZNAMKA_KU = "ROVNY2" Then
            'Kruznica sa prepocita od bodu BODY(VONKAJSIA_K_INDEX) po koncovy bod
            Dim ANGLES As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), SPIRALA_OBJEKT.KONCOVY_BOD, PARAMETER_C_STRED_KRUZNICE(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX)))
            Dim OPACNY_BOD_TMP As B = OPACNY_BOD_VYBERU_K(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX))
            Dim T1 As Boolean = INTERPOLACIA_SMER_HOD_RUC(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), OPACNY_BOD_TMP).V_SMERE_HOD_RUC
            SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX) = KRUZNICA_START_BODOM_A_STREDOM(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), PARAMETER_C_STRED_KRUZNICE(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX)), False, T1, ANGLES)
            ReDim Preserve SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX + 1 - 1)
            'REDIM SKRATENIE BODOV!
            ReDim Preserve SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX + 1)
            'KONIEC
        End If
        ' P3 lies exactly on the outer circle, so the arc already ends there and only the arrays
        ' are cut, BODY up to P3 at counter + 2.
        If POZNAMKA_KU = "ROVNY3" Then
            ReDim Preserve SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX + 1 - 1)
            'REDIM SKRATENIE BODOV!
            ReDim Preserve SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX + 2)
            'KONIEC
        End If
        ' Works as ROVNY2 does, but the end point is a computed crossing rather than a stored
        ' point. The rebuilt arc's far end therefore overwrites P2 in BODY before BODY is cut
        ' after it, so the polyline ends where the arc ends.
        If POZNAMKA_KU = "NE-ROVNY2" Then
            Dim ANGLES As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), SPIRALA_OBJEKT.KONCOVY_BOD, PARAMETER_C_STRED_KRUZNICE(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX)))
            Dim OPACNY_BOD_TMP As B = OPACNY_BOD_VYBERU_K(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX))
            Dim T1 As Boolean = INTERPOLACIA_SMER_HOD_RUC(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), OPACNY_BOD_TMP).V_SMERE_HOD_RUC
            SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX) = KRUZNICA_START_BODOM_A_STREDOM(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), PARAMETER_C_STRED_KRUZNICE(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX)), False, T1, ANGLES)
            ReDim Preserve SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX + 1 - 1)
            Dim KONCOVY_BOD_TMP2 As B
            KONCOVY_BOD_TMP2 = OPACNY_BOD_VYBERU_K(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX))
            SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX + 1) = KONCOVY_BOD_TMP2
            'REDIM SKRATENIE BODOV!
            ReDim Preserve SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX + 1)
            'KONIEC
        End If

        ' Same as NE-ROVNY2, except the crossing was found while testing P3. The arc's far end
        ' overwrites P3 at counter + 2, and BODY keeps all three points of the last triple.
        If POZNAMKA_KU = "NE-ROVNY3" Then

            Dim ANGLES As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), SPIRALA_OBJEKT.KONCOVY_BOD, PARAMETER_C_STRED_KRUZNICE(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX)))
            Dim OPACNY_BOD_TMP As B = OPACNY_BOD_VYBERU_K(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX))
            Dim T1 As Boolean = INTERPOLACIA_SMER_HOD_RUC(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX), SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), OPACNY_BOD_TMP).V_SMERE_HOD_RUC
            SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX) = KRUZNICA_START_BODOM_A_STREDOM(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), PARAMETER_C_STRED_KRUZNICE(SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX)), False, T1, ANGLES)
            ReDim Preserve SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX + 1 - 1)

            Dim KONCOVY_BOD_TMP2 As B
            KONCOVY_BOD_TMP2 = OPACNY_BOD_VYBERU_K(SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX), SPIRALA_OBJEKT.KRUZNICE(VNUTORNA_K_INDEX))
            SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX + 2) = KONCOVY_BOD_TMP2

            'REDIM SKRATENIE BODOV!
            ReDim Preserve SPIRALA_OBJEKT.BODY(VONKAJSIA_K_INDEX + 2)
            'KONIEC

        End If

        '----------------------------------------------------------
        '7. Krok. Vnutorna a vonkajsia kruznica po stvrtinach.

        Dim VNUTORNA_KRUZNICA(3) As B 'body na vnutornom polomere

        ' Start points of the four inner quarters step 90° from START_ANGLE in the spiral's own
        ' direction. The first of them has the same angle and radius as BODY(0), the spiral start.
        If SMER_HOD_RUC = True Then
            For I = 0 To VNUTORNA_KRUZNICA.Length - 1
                VNUTORNA_KRUZNICA(I).X = STRED.X + COS_ALFA_ZMENENY(START_ANGLE - (I * 90), TMP_MIN_D)
                VNUTORNA_KRUZNICA(I).Y = STRED.Y + SIN_ALFA_ZMENENY(START_ANGLE - (I * 90), TMP_MIN_D)
            Next
        End If

        If SMER_HOD_RUC = False Then
            For I = 0 To VNUTORNA_KRUZNICA.Length - 1
                VNUTORNA_KRUZNICA(I).X = STRED.X + COS_ALFA_ZMENENY(START_ANGLE + (I * 90), TMP_MIN_D)
                VNUTORNA_KRUZNICA(I).Y = STRED.Y + SIN_ALFA_ZMENENY(START_ANGLE + (I * 90), TMP_MIN_D)
            Next
        End If

        ' Each quarter is a 90° arc that starts at one of these points and turns in SMER_HOD_RUC's
        ' sense, so together they cover the inner circle; nazov receives the index 0 to 3.
        For i = 0 To SPIRALA_OBJEKT.KRUZNICE_INTERNE.Length - 1
            SPIRALA_OBJEKT.KRUZNICE_INTERNE(i) = KRUZNICA_START_BODOM_A_STREDOM(VNUTORNA_KRUZNICA(i), STRED, False, SMER_HOD_RUC, 90)
            SPIRALA_OBJEKT.KRUZNICE_INTERNE(i).nazov = i
        Next

        '*********************************************************************
        'Vonkajsia kruznica zacina v koncovom bode spiraly.

        Dim VONKAJSIA_KRUZNICA2(3) As B 'body na vonkajsom polomere

        ' The outer quarters start at the angle of KONCOVY_BOD, so the first outer arc begins
        ' where the trimmed spiral ends.
        Dim VONKAJSI_UHOL As Double = uhol_vektora_v_rovine360(STRED, SPIRALA_OBJEKT.KONCOVY_BOD)

        'fixny RADIUS = TMP_MAX_D
        If SMER_HOD_RUC = True Then
            For I = 0 To VONKAJSIA_KRUZNICA2.Length - 1
                VONKAJSIA_KRUZNICA2(I).X = STRED.X + COS_ALFA_ZMENENY(VONKAJSI_UHOL - (I * 90), TMP_MAX_D)
                VONKAJSIA_KRUZNICA2(I).Y = STRED.Y + SIN_ALFA_ZMENENY(VONKAJSI_UHOL - (I * 90), TMP_MAX_D)
            Next
        End If
        If SMER_HOD_RUC = False Then
            For I = 0 To VONKAJSIA_KRUZNICA2.Length - 1
                VONKAJSIA_KRUZNICA2(I).X = STRED.X + COS_ALFA_ZMENENY(VONKAJSI_UHOL + (I * 90), TMP_MAX_D)
                VONKAJSIA_KRUZNICA2(I).Y = STRED.Y + SIN_ALFA_ZMENENY(VONKAJSI_UHOL + (I * 90), TMP_MAX_D)
            Next
        End If

        '**********************************************************************************************************
        '*********End of Generating Points!
        '**********************************************************************************************************


        For i = 0 To SPIRALA_OBJEKT.KRUZNICE_INTERNE.Length - 1
            SPIRALA_OBJEKT.KRUZNICE_EXTERNE(i) = KRUZNICA_START_BODOM_A_STREDOM(VONKAJSIA_KRUZNICA2(i), STRED, False, SMER_HOD_RUC, 90)
            SPIRALA_OBJEKT.KRUZNICE_EXTERNE(i).nazov = i
        Next

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim ZBERNE_KRUZNICE(-1) As KRUH

        'pouzivatel rozhodne ktore kruznice vlozi
        'Vnutorne
        If VLOZIT_VNUTORNE_K = True Then
            ' The flags decide which groups enter the output. Their order, inner quarters then
            ' spiral arcs then outer quarters, is the order the profile chain below walks. Every
            ' copy is restyled green and solid with thickness 0.
            For i = 0 To SPIRALA_OBJEKT.KRUZNICE_INTERNE.Length - 1
                ReDim Preserve ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1 + 1)
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1) = SPIRALA_OBJEKT.KRUZNICE_INTERNE(i)
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1).farba_ciary = System.Drawing.Color.Green
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1).typ_ciary = DashStyle.Solid
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1).hrubka_ciary = 0
            Next
        End If

        If VLOZIT_SPIRALU = True Then
            For i = 0 To SPIRALA_OBJEKT.KRUZNICE.Length - 1
                ReDim Preserve ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1 + 1)
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1) = SPIRALA_OBJEKT.KRUZNICE(i)
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1).farba_ciary = System.Drawing.Color.Green
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1).typ_ciary = DashStyle.Solid
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1).hrubka_ciary = 0

            Next
        End If
        If VLOZIT_VONKAJSIE_K = True Then
            For i = 0 To SPIRALA_OBJEKT.KRUZNICE_EXTERNE.Length - 1
                ReDim Preserve ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1 + 1)
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1) = SPIRALA_OBJEKT.KRUZNICE_EXTERNE(i)
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1).farba_ciary = System.Drawing.Color.Green
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1).typ_ciary = DashStyle.Solid
                ZBERNE_KRUZNICE(ZBERNE_KRUZNICE.Length - 1).hrubka_ciary = 0

            Next
        End If

        ' KRUZNICE now holds only the selected arcs, replacing the spiral-only list; with no flag
        ' set it is empty.
        SPIRALA_OBJEKT.KRUZNICE = ZBERNE_KRUZNICE


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim COLOR2 As TYP_CIARY
        COLOR2.FARBA = System.Drawing.Color.Black
        COLOR2.HRUBKA = 1
        COLOR2.STYL = DashStyle.Solid
        COLOR2.NAZOV = ""

        ' The polyline is rebuilt from the trimmed BODY, replacing the one made before trimming.
        SPIRALA_OBJEKT.USECKY = PRIAMKY_Z_BODOV(SPIRALA_OBJEKT.BODY, "", COLOR2, False)


        '*****************************
        'OBJEKTY PROFILU PRE SPIRALU
        '*****************************
        'Kazda kruznica sa vlozi ako objekt profilu so startovym a koncovym bodom,
        'ktore sa urcia zo spolocneho bodu so susednou kruznicou.

        Dim CASOVE_OBJEKTY2(-1) As OBJEKTY_PROFILU

        ' Turns KRUZNICE into a chain of profile objects whose ends come from the point each arc
        ' shares with its neighbour, as found by SPOLOCNY_BOD. The chain is walked in array order.
        ' A missing shared point only raises a message, and the object is still added.
        For I = 0 To SPIRALA_OBJEKT.KRUZNICE.Length - 1

            ' The first arc is paired with the second, so this branch needs at least two arcs in
            ' KRUZNICE. Its start is the arc's other end and its end is the shared point;
            ' START_P_USED = False marks the free start of the chain.
            If I = 0 Then

                Dim SBS_TMP As SPOLOCNY_BOD_STRUKTURA
                SBS_TMP = Nothing
                Dim A_ZAC As B, A_KON As B
                Dim B_ZAC As B, B_KON As B

                A_ZAC = PARAMETER_C_START_P(SPIRALA_OBJEKT.KRUZNICE(I))
                A_KON = PARAMETER_C_END_P(SPIRALA_OBJEKT.KRUZNICE(I))
                B_ZAC = PARAMETER_C_START_P(SPIRALA_OBJEKT.KRUZNICE(I + 1))
                B_KON = PARAMETER_C_END_P(SPIRALA_OBJEKT.KRUZNICE(I + 1))
                SBS_TMP = SPOLOCNY_BOD(A_ZAC, A_KON, B_ZAC, B_KON)

                If SBS_TMP.JE = False Then MsgBox("Chyba nieje spolocny vrchol [funkcia spirala]!")
                Dim T1 As B
                T1 = OPACNY_BOD_VYBERU_K(SBS_TMP.BOD_SPOLOCNY, SPIRALA_OBJEKT.KRUZNICE(I))

                ReDim Preserve CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1 + 1)
                CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).JE_L = False
                CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).JE_K = True
                CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).K = SPIRALA_OBJEKT.KRUZNICE(I)
                CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).START_P = T1
                CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).END_P = SBS_TMP.BOD_SPOLOCNY
                CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).START_P_USED = False
                CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).END_P_USED = True

            Else
                ' Middle arcs are compared with the previous object's stored ends rather than its
                ' raw arc ends, which carries the chosen direction forward. The shared point
                ' becomes this arc's start, and its far end becomes the link to the next arc.
                If I > 0 And I < SPIRALA_OBJEKT.KRUZNICE.Length - 1 Then
                    Dim SBS2 As SPOLOCNY_BOD_STRUKTURA
                    SBS2 = Nothing
                    Dim A_ZAC As B, A_KON As B
                    Dim B_ZAC As B, B_KON As B

                    'UZ MAME OBJEKTY_PROFILU

                    A_ZAC = CASOVE_OBJEKTY2(I - 1).START_P
                    A_KON = CASOVE_OBJEKTY2(I - 1).END_P
                    B_ZAC = PARAMETER_C_START_P(SPIRALA_OBJEKT.KRUZNICE(I))
                    B_KON = PARAMETER_C_END_P(SPIRALA_OBJEKT.KRUZNICE(I))
                    SBS2 = SPOLOCNY_BOD(A_ZAC, A_KON, B_ZAC, B_KON)

                    If SBS2.JE = False Then MsgBox("Chyba nieje spolocny vrchol [funkcia spirala]!")
                    Dim T1 As B
                    T1 = OPACNY_BOD_VYBERU_K(SBS2.BOD_SPOLOCNY, SPIRALA_OBJEKT.KRUZNICE(I))

                    ReDim Preserve CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1 + 1)
                    CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).JE_L = False
                    CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).JE_K = True
                    CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).K = SPIRALA_OBJEKT.KRUZNICE(I)
                    CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).START_P = SBS2.BOD_SPOLOCNY
                    CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).END_P = T1
                    CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).START_P_USED = True
                    CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).END_P_USED = True

                Else
                    ' The last arc mirrors the first, with END_P_USED = False marking the free end
                    ' of the chain.
                    If I = SPIRALA_OBJEKT.KRUZNICE.Length - 1 Then

                        Dim SBS3 As SPOLOCNY_BOD_STRUKTURA
                        SBS3 = Nothing
                        Dim KON_ZAC As B, KON_KON As B
                        Dim DRU_ZAC As B, DRU_KON As B

                        KON_ZAC = CASOVE_OBJEKTY2(I - 1).START_P
                        KON_KON = CASOVE_OBJEKTY2(I - 1).END_P
                        DRU_ZAC = PARAMETER_C_START_P(SPIRALA_OBJEKT.KRUZNICE(I))
                        DRU_KON = PARAMETER_C_END_P(SPIRALA_OBJEKT.KRUZNICE(I))
                        SBS3 = SPOLOCNY_BOD(KON_ZAC, KON_KON, DRU_ZAC, DRU_KON)

                        If SBS3.JE = False Then MsgBox("Chyba nieje spolocny vrchol [funkcia spirala]!")
                        Dim T1 As B
                        T1 = OPACNY_BOD_VYBERU_K(SBS3.BOD_SPOLOCNY, SPIRALA_OBJEKT.KRUZNICE(I))

                        ReDim Preserve CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1 + 1)
                        CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).JE_L = False
                        CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).JE_K = True
                        CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).K = SPIRALA_OBJEKT.KRUZNICE(I)
                        CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).START_P = SBS3.BOD_SPOLOCNY
                        CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).END_P = T1
                        CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).START_P_USED = True
                        CASOVE_OBJEKTY2(CASOVE_OBJEKTY2.Length - 1).END_P_USED = False
                    End If
                End If
            End If
            '**********************************

        Next

        SPIRALA_OBJEKT.OBJEKTY = CASOVE_OBJEKTY2

        ' Every path past the early exit ends here, with LEGITIMITA recording any check that
        ' failed in the steps above.
        Return SPIRALA_OBJEKT

    End Function


End Class
