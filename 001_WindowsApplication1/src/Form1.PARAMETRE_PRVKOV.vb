' Computes points on arcs and segments: the start, end, middle and center of an arc, and the end
' points of a segment. It also splits an arc into chords, points or smaller arcs, reverses
' segments, builds offset arcs and arcs from a vector, and tests whether points coincide.
' PARAMETER_C_ROZBIT_NA_PRVKY uses PARAMETER_C_START_P, PARAMETER_C_END_P and
' PARAMETER_C_CENTER_P, and all of them measure the vector angle as 360 - START_UHOL plus a share
' of rozstupovy_uhol. The ROZDELENIE_KRUZNIC* fields hold the arc-division mode: the menu handler
' turns it on at phase 0, and ZRUS_ROZDELENIE_OBLUKU turns it off and empties
' ROZDELENIE_KRUZNICE_VYSTUP. The ZAOBLENIE_HRANY_*_VYPLN_POLIA_VYSTUPOV subs make eight calls
' each, and the matching VYBER_NAJLEPSI_* functions then scan the ZAOBLENIE_*_VYSLEDOK arrays.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Eight slots, indices 0 to 7, one per flag combination tried by
    ''' ZAOBLENIE_HRANY_PK_VYPLN_POLIA_VYSTUPOV; VYBER_NAJLEPSI_ZAOBLENIE_HRANY_PK scans every slot.
    ''' </summary>
    Public ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(7) As KRUH_PRIAMKA_ZAOBLENIE_VYSLEDOK
    Public ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE As ZAOBLENIE_V_LISTBOXE
    ''' <summary>
    ''' Eight slots, indices 0 to 7, matching the eight KRUH_KRUH_ZAOBLENIE calls;
    ''' VYBER_NAJLEPSI_ZAOBLENIE_HRANY_KK scans every slot.
    ''' </summary>
    Public ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7) As KRUH_KRUH_ZAOBLENIE_VYSLEDOK

    ''' <summary>
    ''' Arc-division mode flag: set True by the menu handler and False by ZRUS_ROZDELENIE_OBLUKU.
    ''' </summary>
    Public ROZDELENIE_KRUZNIC As Boolean
    Public ROZDELENIE_KRUZNICE_FORMULAR_VIDITELNY As Boolean
    ''' <summary>
    ''' Phase of the division mode: 0 when the mode starts, -1 after ZRUS_ROZDELENIE_OBLUKU.
    ''' </summary>
    Public ROZDELENIE_KRUZNICE_FAZA As Integer
    ''' <summary>
    ''' Index of the arc chosen for division; ZRUS_ROZDELENIE_OBLUKU resets it to -1, meaning none.
    ''' </summary>
    Public ROZDELENIE_KRUZNICE_KRUZNICA_INDEX As Integer
    ''' <summary>
    ''' Output of the division; ZRUS_ROZDELENIE_OBLUKU empties all three of its arrays.
    ''' </summary>
    Public ROZDELENIE_KRUZNICE_VYSTUP As VYSTUP_ROZDELENIA_OBLUKU
    ''' <summary>
    ''' Shown as the panel background when the division form opens.
    ''' </summary>
    Public IKONA_SELECT_CIRCLE As Bitmap


    ''' <summary>
    ''' TYP selects the kind of output: 0 gives Pocet chords, 1 gives Pocet points and 2 gives Pocet
    ''' smaller arcs. Only the arrays and SU_* flag for the chosen TYP are filled; the other two
    ''' stay empty and False. Any other TYP returns all three arrays empty.
    ''' </summary>
    Public Function PARAMETER_C_ROZBIT_NA_PRVKY(ByVal K As KRUH, ByVal Pocet As Integer, ByVal TYP As Integer) As VYSTUP_ROZDELENIA_OBLUKU

        Dim VYSTUP As New VYSTUP_ROZDELENIA_OBLUKU
        ' Every array starts with length 0, so callers get empty arrays rather than unset ones for
        ' the kinds not produced.
        ReDim Preserve VYSTUP.BODY(-1)
        ReDim Preserve VYSTUP.PRIAMKY(-1)
        ReDim Preserve VYSTUP.KRUZNICE(-1)
        VYSTUP.SU_BODY = False
        VYSTUP.SU_PRIAMKY = False
        VYSTUP.SU_KRUZNICE = False


        Dim i As Integer
        Dim j As Integer
        Dim X As Integer
        Dim ROZSTUPOVY_UHOL As Double
        Dim BOD As B

        If TYP = 0 Then 'ROZDEL NA PRIAMKY

            'SPECIALNY PRIPAD ROZDEL KRUZNICU POUZE POLOVICU
            If Pocet = 1 Then
                ' This only warns: with a full 360-degree span the start and end points coincide,
                ' so the single chord still built below has zero length.
                If K.rozstupovy_uhol = 360 Then MsgBox("Nulová dlžka priamky! Start K leži na konci K.")
                VYSTUP.SU_PRIAMKY = True


                ' A single chord joins the start and end points, both taken from the
                ' origin-snapping getters.
                ReDim Preserve VYSTUP.PRIAMKY(0)
                VYSTUP.PRIAMKY(0).X1 = PARAMETER_C_START_P(K).X
                VYSTUP.PRIAMKY(0).Y1 = PARAMETER_C_START_P(K).Y
                VYSTUP.PRIAMKY(0).X2 = PARAMETER_C_END_P(K).X
                VYSTUP.PRIAMKY(0).Y2 = PARAMETER_C_END_P(K).Y
                VYSTUP.PRIAMKY(0).Nazov = ("rozbity_obluk_na_usecku")
                VYSTUP.PRIAMKY(0).FARBA = K.farba_ciary
                VYSTUP.PRIAMKY(0).Hrubka_Ciary = K.hrubka_ciary
                VYSTUP.PRIAMKY(0).FARBA = K.farba_ciary
                VYSTUP.PRIAMKY(0).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()


            End If

            If Pocet = 2 Then
                VYSTUP.SU_PRIAMKY = True


                ' Two chords meet at PARAMETER_C_CENTER_P, the middle point on the arc, so the
                ' pair runs start, middle, end.
                ReDim Preserve VYSTUP.PRIAMKY(1)
                VYSTUP.PRIAMKY(0).X1 = PARAMETER_C_START_P(K).X
                VYSTUP.PRIAMKY(0).Y1 = PARAMETER_C_START_P(K).Y
                VYSTUP.PRIAMKY(0).X2 = PARAMETER_C_CENTER_P(K).X
                VYSTUP.PRIAMKY(0).Y2 = PARAMETER_C_CENTER_P(K).Y
                VYSTUP.PRIAMKY(0).Nazov = ("rozbity_obluk_na_usecku")
                VYSTUP.PRIAMKY(0).FARBA = K.farba_ciary
                VYSTUP.PRIAMKY(0).Hrubka_Ciary = K.hrubka_ciary
                VYSTUP.PRIAMKY(0).FARBA = K.farba_ciary
                VYSTUP.PRIAMKY(0).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()

                VYSTUP.PRIAMKY(1).X1 = PARAMETER_C_CENTER_P(K).X
                VYSTUP.PRIAMKY(1).Y1 = PARAMETER_C_CENTER_P(K).Y
                VYSTUP.PRIAMKY(1).X2 = PARAMETER_C_END_P(K).X
                VYSTUP.PRIAMKY(1).Y2 = PARAMETER_C_END_P(K).Y
                VYSTUP.PRIAMKY(1).Nazov = ("rozbity_obluk_na_usecku")
                VYSTUP.PRIAMKY(1).FARBA = K.farba_ciary
                VYSTUP.PRIAMKY(1).Hrubka_Ciary = K.hrubka_ciary
                VYSTUP.PRIAMKY(1).FARBA = K.farba_ciary
                VYSTUP.PRIAMKY(1).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()

            End If

            If Pocet > 2 Then

                ' Upper bound Pocet - 1 gives exactly Pocet chords.
                ReDim Preserve VYSTUP.PRIAMKY(Pocet - 1)


                'Kruznica sa rozbije na X ciarovych segmentov
                VYSTUP.SU_PRIAMKY = True
                'PRVA PRIAMKA
                For i = 0 To VYSTUP.PRIAMKY.Length - 1
                    If i = 0 Then
                        VYSTUP.PRIAMKY(i).X1 = PARAMETER_C_START_P(K).X
                        VYSTUP.PRIAMKY(i).Y1 = PARAMETER_C_START_P(K).Y
                        ' Chord i ends at vector angle 360 - START_UHOL + step * (i + 1), with
                        ' step = rozstupovy_uhol / Pocet. Example: START_UHOL 90, rozstupovy_uhol
                        ' 180, Pocet 4 gives step 45 and end angles 315, 360, 405 and 450. The
                        ' last one equals the end angle of PARAMETER_C_END_P, but it is computed
                        ' here without the origin snap.
                        VYSTUP.PRIAMKY(i).X2 = K.X + COS_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol / Pocet * (i + 1), K.Polomer)
                        VYSTUP.PRIAMKY(i).Y2 = K.Y + SIN_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol / Pocet * (i + 1), K.Polomer)
                        VYSTUP.PRIAMKY(i).Nazov = "rozbity_obluk_na_usecku " & CStr(i)
                        VYSTUP.PRIAMKY(i).FARBA = K.farba_ciary
                        VYSTUP.PRIAMKY(i).Hrubka_Ciary = K.hrubka_ciary
                        VYSTUP.PRIAMKY(i).FARBA = K.farba_ciary
                        VYSTUP.PRIAMKY(i).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
                    ElseIf i > 0 Then
                        ' Each chord starts at the exact end of the previous one, so the chain has
                        ' no gaps.
                        VYSTUP.PRIAMKY(i).X1 = VYSTUP.PRIAMKY(i - 1).X2
                        VYSTUP.PRIAMKY(i).Y1 = VYSTUP.PRIAMKY(i - 1).Y2
                        VYSTUP.PRIAMKY(i).X2 = K.X + COS_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol / Pocet * (i + 1), K.Polomer)
                        VYSTUP.PRIAMKY(i).Y2 = K.Y + SIN_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol / Pocet * (i + 1), K.Polomer)
                        VYSTUP.PRIAMKY(i).Nazov = "rozbity_obluk_na_usecku " & CStr(i)
                        VYSTUP.PRIAMKY(i).FARBA = K.farba_ciary
                        VYSTUP.PRIAMKY(i).Hrubka_Ciary = K.hrubka_ciary
                        VYSTUP.PRIAMKY(i).FARBA = K.farba_ciary
                        VYSTUP.PRIAMKY(i).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
                    Else

                    End If
                Next

            End If

            ' Set for every TYP 0 call, whatever the value of Pocet.
            VYSTUP.SU_PRIAMKY = True
        End If


        If TYP = 1 Then


            ' One point per equal sub-arc; Pocet 0 leaves the array empty.
            ReDim Preserve VYSTUP.BODY(Pocet - 1)

            For i = 0 To VYSTUP.BODY.Length - 1

                ' Points sit at the middle of each sub-arc: 360 - START_UHOL + step / 2 + step *
                ' i. Example: START_UHOL 90, rozstupovy_uhol 180, Pocet 3 gives step 60 and angles
                ' 300, 360 and 420. The arc's own end points are never produced, and Pocet 1 gives
                ' only the arc's middle.
                VYSTUP.BODY(i).X = K.X + COS_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol / Pocet / 2 + K.rozstupovy_uhol / Pocet * i, K.Polomer)
                VYSTUP.BODY(i).Y = K.Y + SIN_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol / Pocet / 2 + K.rozstupovy_uhol / Pocet * i, K.Polomer)
                VYSTUP.BODY(i).Popis = "ROZDELENA K BOD:[" & CStr(i) & "]"
                VYSTUP.BODY(i).Uhol = 0
                VYSTUP.BODY(i).X_Posun = 0
                VYSTUP.BODY(i).Y_Posun = 0

                VYSTUP.BODY(i).FARBA = Color.Red
                VYSTUP.BODY(i).TREEVIEW = False
                VYSTUP.BODY(i).KOTVA = False
                VYSTUP.BODY(i).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
                VYSTUP.BODY(i).Mierka = 1

                ' Set inside the loop, so it stays False when Pocet is 0 and the loop never runs.
                VYSTUP.SU_BODY = True

            Next

        End If


        'Ak TYP=2 rozbitie na kruznice
        If TYP = 2 Then


            ReDim Preserve VYSTUP.KRUZNICE(Pocet - 1)

            X = 0
            For i = 0 To VYSTUP.KRUZNICE.Length - 1

                ' X always equals i + 1 here, so it counts the sub-arcs reached so far.
                X = X + 1

                ' With Pocet 1 the single piece is the original arc copied whole, including its
                ' ID, name and colours, and the loop ends at once.
                If (Pocet - 1) = 0 Then
                    ReDim Preserve VYSTUP.KRUZNICE(0)
                    VYSTUP.KRUZNICE(0) = K
                    Exit For
                End If

                VYSTUP.KRUZNICE(i).nazov = "rozdelena_k :" & CStr(i)

                VYSTUP.KRUZNICE(i).X = K.X
                VYSTUP.KRUZNICE(i).Y = K.Y
                VYSTUP.KRUZNICE(i).Polomer = K.Polomer

                ' Each sub-arc spans the same share of the original span, so the pieces together
                ' cover it exactly.
                ROZSTUPOVY_UHOL = K.rozstupovy_uhol / Pocet

                ' The test asks whether the end of piece i passes vector angle 360. Each piece
                ' steps START_UHOL back by i * step, and only this branch wraps a negative value
                ' by adding 360. Example: START_UHOL 30, span 90, Pocet 3 gives starts 30, 0 and
                ' -30, which wraps to 330.
                If (360 - K.START_UHOL + X * ROZSTUPOVY_UHOL) >= 360 Then
                    VYSTUP.KRUZNICE(i).START_UHOL = K.START_UHOL - i * ROZSTUPOVY_UHOL

                    If VYSTUP.KRUZNICE(i).START_UHOL < 0 Then
                        VYSTUP.KRUZNICE(i).START_UHOL = 360 + VYSTUP.KRUZNICE(i).START_UHOL

                    End If

                Else
                    ' No wrap is needed here: the test failing means START_UHOL > (i + 1) * step,
                    ' so START_UHOL - i * step stays positive. Example: START_UHOL 300, span 20,
                    ' Pocet 2 gives 300 and 290.
                    VYSTUP.KRUZNICE(i).START_UHOL = K.START_UHOL - i * ROZSTUPOVY_UHOL

                End If

                VYSTUP.KRUZNICE(i).rozstupovy_uhol = K.rozstupovy_uhol / Pocet

                ' Each piece gets its own random colour and an ID, line width 1 and a solid line
                ' style, instead of the source arc's appearance.
                VYSTUP.KRUZNICE(i).farba_ciary = Color.FromArgb(GENERUJ_NAHODNE_CISLO_0_DO_255(), GENERUJ_NAHODNE_CISLO_0_DO_255(), GENERUJ_NAHODNE_CISLO_0_DO_255)
                VYSTUP.KRUZNICE(i).hrubka_ciary = 1
                VYSTUP.KRUZNICE(i).typ_ciary = DashStyle.Solid
                VYSTUP.KRUZNICE(i).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()

            Next

            VYSTUP.SU_KRUZNICE = True

        End If


        PARAMETER_C_ROZBIT_NA_PRVKY = VYSTUP

    End Function

    Private Sub RozdeliťToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles RozdeliťToolStripMenuItem1.Click


        ' The division form shows the selection icon; then the mode flags are set before the
        ' redraw call, so KRESLIC sees the mode already active.
        Form_rozdelit_obluk.Panel1.BackgroundImage = IKONA_SELECT_CIRCLE
        Form_rozdelit_obluk.Show()
        ROZDELENIE_KRUZNIC = True
        ROZDELENIE_KRUZNICE_FORMULAR_VIDITELNY = True
        'ROZDELENIE_KRUZNICE_TYP=0 ==> PRIAMKY
        'ROZDELENIE_KRUZNICE_TYP=1 ==> BODY
        ROZDELENIE_KRUZNICE_FAZA = 0   '0=SELECT_TARGET AKO OBLUK ?
        KRESLIC()

    End Sub

    ''' <summary>
    ''' Returns the division mode to idle: flag off, phase and index at -1, form marked hidden and
    ''' all output arrays emptied.
    ''' </summary>
    Public Sub ZRUS_ROZDELENIE_OBLUKU()

        ROZDELENIE_KRUZNIC = False
        ROZDELENIE_KRUZNICE_FAZA = -1
        ROZDELENIE_KRUZNICE_FORMULAR_VIDITELNY = False
        ROZDELENIE_KRUZNICE_KRUZNICA_INDEX = -1
        ReDim Preserve ROZDELENIE_KRUZNICE_VYSTUP.PRIAMKY(-1)
        ReDim Preserve ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE(-1)
        ReDim Preserve ROZDELENIE_KRUZNICE_VYSTUP.BODY(-1)

    End Sub

    Public Function GENERUJ_NAHODNE_CISLO_0_DO_255() As Integer

        ' Rnd() is below 1, so 255 * Rnd() is below 255 and the result ranges from 0 to 254.
        GENERUJ_NAHODNE_CISLO_0_DO_255 = CInt(Int(255 * Rnd()))

    End Function

    ''' <summary>
    ''' An eight-digit ID for a new point, line or arc, from 10000000 to 99999999.
    ''' </summary>
    Public Function GENEROVANE_NAHODNE_OSEMIESTNE_CISLO() As Integer

        GENEROVANE_NAHODNE_OSEMIESTNE_CISLO = CInt(Int(90000000 * Rnd())) + 10000000

    End Function

    ''' <summary>
    ''' The end points are swapped through the temporaries X and Y. The value returned is whatever
    ''' KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID yields when given the original line and the swapped one.
    ''' </summary>
    Public Function PREVRAT_PRIAMKU(ByVal L As USECKA) As USECKA

        PREVRAT_PRIAMKU.Nazov = "PREVRATENA"

        Dim X As Double
        Dim Y As Double

        X = L.X1
        Y = L.Y1
        PREVRAT_PRIAMKU.X1 = L.X2
        PREVRAT_PRIAMKU.Y1 = L.Y2
        PREVRAT_PRIAMKU.X2 = X
        PREVRAT_PRIAMKU.Y2 = Y

        'farba, hrubka a podobne atrinbuty

        PREVRAT_PRIAMKU = KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID(L, PREVRAT_PRIAMKU)

    End Function

    ''' <summary>
    ''' Returns a new array in reverse order; for example [a, b, c] gives [c, b, a]. An empty input
    ''' gives an empty result, because both loops run from 0 to -1.
    ''' </summary>
    Public Function PREVRAT_POLE_PRIAMOK(ByVal X() As USECKA) As USECKA()

        ReDim Preserve PREVRAT_POLE_PRIAMOK(X.Length - 1)
        Dim D(X.Length - 1) As USECKA
        Dim i As Integer
        Dim j As Integer

        'vytvor kopiu pola

        For i = 0 To X.Length - 1
            ' Elements are copied into D first, and the result is then filled from D back to
            ' front.
            D(i) = X(i)
        Next

        'prevert kopiu pola do vysledneho pola
        For i = 0 To PREVRAT_POLE_PRIAMOK.Length - 1
            PREVRAT_POLE_PRIAMOK.SetValue(D(D.Length - 1 - i), i)
        Next

    End Function

    ''' <summary>
    ''' Returns a copy of the arc with the same center, start angle and span, and a radius changed
    ''' by ODSADENIE. IN_OUT True shrinks the radius and False grows it: Polomer 10 with ODSADENIE 2
    ''' gives 8 or 12. No lower bound is applied, so an offset of 12 with IN_OUT True gives -2. The
    ''' result is drawn red, solid, width 1, and is not anchored.
    ''' </summary>
    Public Function EKVIDISTANTA_KRUH(ByVal K As KRUH, ByVal ODSADENIE As Double, ByVal IN_OUT As Boolean) As KRUH

        'IN_OUT PLUS
        'OUT_IN MINUS

        Dim POLOMER_PLUS_ODSADENIE As Double
        Dim POLOMER_MINUS_ODSADENIE As Double

        POLOMER_MINUS_ODSADENIE = K.Polomer - ODSADENIE
        POLOMER_PLUS_ODSADENIE = K.Polomer + ODSADENIE

        EKVIDISTANTA_KRUH.nazov = "EKV_K"
        EKVIDISTANTA_KRUH.X = K.X
        EKVIDISTANTA_KRUH.Y = K.Y

        EKVIDISTANTA_KRUH.START_UHOL = K.START_UHOL
        EKVIDISTANTA_KRUH.rozstupovy_uhol = K.rozstupovy_uhol

        If IN_OUT = True Then
            EKVIDISTANTA_KRUH.Polomer = POLOMER_MINUS_ODSADENIE
        Else
            EKVIDISTANTA_KRUH.Polomer = POLOMER_PLUS_ODSADENIE
        End If
        EKVIDISTANTA_KRUH.typ_ciary = DashStyle.Solid
        EKVIDISTANTA_KRUH.TREEVIEW = False
        EKVIDISTANTA_KRUH.KOTVA = False
        EKVIDISTANTA_KRUH.farba_ciary = Color.Red
        EKVIDISTANTA_KRUH.hrubka_ciary = 1

    End Function

    Public Sub ZAOBLENIE_HRANY_PK_VYPLN_POLIA_VYSTUPOV(ByVal K As KRUH, ByVal L As USECKA, ByVal R As Double)

        'Pole KRUH_PRIAMKA_ZAOBLENIE_VYSLEDOK musi ukazovat na nulove rozmery

        KRUH_PRIAMKA_ZAOBLENIE(K, L, R, False, False, False)
        ' The eight calls cover every combination of the three Boolean flags, the same count as
        ' the eight slots of ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK.
        KRUH_PRIAMKA_ZAOBLENIE(K, L, R, False, False, True)
        KRUH_PRIAMKA_ZAOBLENIE(K, L, R, False, True, True)
        KRUH_PRIAMKA_ZAOBLENIE(K, L, R, False, True, False)

        KRUH_PRIAMKA_ZAOBLENIE(K, L, R, True, True, True)
        KRUH_PRIAMKA_ZAOBLENIE(K, L, R, True, True, False)
        KRUH_PRIAMKA_ZAOBLENIE(K, L, R, True, False, True)
        KRUH_PRIAMKA_ZAOBLENIE(K, L, R, True, False, False)

    End Sub

    ''' <summary>
    ''' Returns every slot index whose five validity flags are all True, in ascending order, and
    ''' does no ranking. Example: if only slots 2 and 5 pass, the result is {2, 5}; if none pass, it
    ''' is an empty array.
    ''' </summary>
    Public Function VYBER_NAJLEPSI_ZAOBLENIE_HRANY_PK() As Integer()

        'Pouzivane pole KRUH_PRIAMKA_ZAOBLENIE_VYSLEDOK

        ReDim VYBER_NAJLEPSI_ZAOBLENIE_HRANY_PK(-1)
        Dim i As Integer
        Dim k As Integer = 0


        'porovnanie vyslednych zaobleni
        For i = 0 To ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK.Length - 1


            ' Naplnenie pola VYBER_NAJLEPSI_ZAOBLENIE_HRANY_PK(0 , 1 Atd.

            If ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(i).FUNKCIA_LEGITIMNA And ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(i).VYSLEDNA_UPRAVENA_PRIAMKA_LEGITIMITA And ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(i).VYSLEDNA_KRUZNICA_KRUZNICA_KP_LEGITIMITA And ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(i).BOD_NA_PRIAMKE And ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(i).BOD_NA_OBLUKU Then

                ' Length - 1 + 1 equals the old length, so the array grows by exactly one element
                ' and the new index goes into that last slot.
                ReDim Preserve VYBER_NAJLEPSI_ZAOBLENIE_HRANY_PK(VYBER_NAJLEPSI_ZAOBLENIE_HRANY_PK.Length - 1 + 1)
                VYBER_NAJLEPSI_ZAOBLENIE_HRANY_PK.SetValue(i, VYBER_NAJLEPSI_ZAOBLENIE_HRANY_PK.Length - 1)

            End If

        Next


        Return VYBER_NAJLEPSI_ZAOBLENIE_HRANY_PK

    End Function

    ''' <summary>
    ''' Same eight flag combinations as the PK variant, here applied to two arcs.
    ''' </summary>
    Public Sub ZAOBLENIE_HRANY_KK_VYPLN_POLIA_VYSTUPOV(ByVal K1 As KRUH, ByVal K2 As KRUH, ByVal R As Double)

        'Pole KRUH_PRIAMKA_ZAOBLENIE_VYSLEDOK musi ukazovat na nulove rozmery

        KRUH_KRUH_ZAOBLENIE(K1, K2, R, False, False, False)
        KRUH_KRUH_ZAOBLENIE(K1, K2, R, False, False, True)
        KRUH_KRUH_ZAOBLENIE(K1, K2, R, False, True, True)
        KRUH_KRUH_ZAOBLENIE(K1, K2, R, False, True, False)
        KRUH_KRUH_ZAOBLENIE(K1, K2, R, True, True, True)
        KRUH_KRUH_ZAOBLENIE(K1, K2, R, True, True, False)
        KRUH_KRUH_ZAOBLENIE(K1, K2, R, True, False, True)
        KRUH_KRUH_ZAOBLENIE(K1, K2, R, True, False, False)

    End Sub
    ''' <summary>
    ''' Keeps each index in ZAOBLENIE_KRUH_KRUH_VYSLEDOK that has all five checks True:
    ''' FUNKCIA_LEGITIMNA, both BOD_NA_OBLUKU flags, the triangle-angle check and the result-circle
    ''' check. The array grows by one each time in the same way as in the PK variant. An empty array
    ''' means no candidate passed.
    ''' </summary>
    Public Function VYBER_NAJLEPSI_ZAOBLENIE_HRANY_KK() As Integer()


        'Pouzivane pole KRUH_KRUH_ZAOBLENIE_VYSLEDOK


        ReDim VYBER_NAJLEPSI_ZAOBLENIE_HRANY_KK(-1)
        Dim i As Integer
        Dim k As Integer = 0
        Dim FUNKCIA_LEGITIMNA As Boolean
        Dim BOD_NA_OBLUKU1 As Boolean
        Dim BOD_NA_OBLUKU2 As Boolean
        Dim UHLY_V_TROJUHOLNIKU_LEGITIMNITA As Boolean
        Dim VYSLEDNA_KRUZNICA_LEGITIMITA As Boolean

        'porovnanie vyslednych zaobleni
        For i = 0 To ZAOBLENIE_KRUH_KRUH_VYSLEDOK.Length - 1

            FUNKCIA_LEGITIMNA = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(i).FUNKCIA_LEGITIMNA
            BOD_NA_OBLUKU1 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(i).BOD_NA_OBLUKU1
            BOD_NA_OBLUKU2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(i).BOD_NA_OBLUKU2
            UHLY_V_TROJUHOLNIKU_LEGITIMNITA = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(i).UHLY_V_TROJUHOLNIKU_LEGITIMNITA
            VYSLEDNA_KRUZNICA_LEGITIMITA = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(i).VYSLEDNA_KRUZNICA_LEGITIMITA

            If FUNKCIA_LEGITIMNA And BOD_NA_OBLUKU1 And BOD_NA_OBLUKU2 And UHLY_V_TROJUHOLNIKU_LEGITIMNITA And VYSLEDNA_KRUZNICA_LEGITIMITA Then

                ReDim Preserve VYBER_NAJLEPSI_ZAOBLENIE_HRANY_KK(VYBER_NAJLEPSI_ZAOBLENIE_HRANY_KK.Length - 1 + 1)
                VYBER_NAJLEPSI_ZAOBLENIE_HRANY_KK.SetValue(i, VYBER_NAJLEPSI_ZAOBLENIE_HRANY_KK.Length - 1)
            End If

        Next


        Return VYBER_NAJLEPSI_ZAOBLENIE_HRANY_KK

    End Function

    ''' <summary>
    ''' Returns the line's first end point and snaps it to exactly (0, 0) when it lies within
    ''' 0.00001 of the origin. PARAMETER_L_X2Y2 and PARAMETER_C_STRED_KRUZNICE repeat the same
    ''' pattern.
    ''' </summary>
    Public Function PARAMETER_L_X1Y1(ByVal L As USECKA) As B


        PARAMETER_L_X1Y1.Popis = "X1Y1_POIN"
        PARAMETER_L_X1Y1.X = L.X1
        PARAMETER_L_X1Y1.Y = L.Y1

        '*************************************************************
        '*************************************************************
        'VLOZENIE FILTRA JA PRE BOD, KTORY JE MOZNY EDITOVAT STL+LB
        '*************************************************************
        '*************************************************************

        'POROVNAJ, CI BOD ROVNAJ EDITOVANY BOD, AK ANO, NULUJ

        Dim BOD_EXCLUSION As New B
        BOD_EXCLUSION.Popis = ""
        BOD_EXCLUSION.X = 0
        BOD_EXCLUSION.Y = 0

        ' Comparing against an all-zero point with tolerance 0.00001 removes tiny rounding residue
        ' near the origin.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X1Y1, BOD_EXCLUSION, 0.00001) Then
            PARAMETER_L_X1Y1.X = 0
            PARAMETER_L_X1Y1.Y = 0
        End If

    End Function

    Public Function PARAMETER_L_X2Y2(ByVal L As USECKA) As B

        PARAMETER_L_X2Y2.Popis = "X2Y2_POIN"
        PARAMETER_L_X2Y2.X = L.X2
        PARAMETER_L_X2Y2.Y = L.Y2

        '*************************************************************
        '*************************************************************
        'VLOZENIE FILTRA JA PRE BOD, KTORY JE MOZNY EDITOVAT STL+LB
        '*************************************************************
        '*************************************************************

        'POROVNAJ, CI BOD ROVNAJ EDITOVANY BOD, AK ANO, NULUJ

        Dim BOD_EXCLUSION As New B
        BOD_EXCLUSION.Popis = ""
        BOD_EXCLUSION.X = 0
        BOD_EXCLUSION.Y = 0

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2, BOD_EXCLUSION, 0.00001) Then
            PARAMETER_L_X2Y2.X = 0
            PARAMETER_L_X2Y2.Y = 0
        End If


    End Function

    ''' <summary>
    ''' Returns the circle's center (X, Y) itself, not a point on the arc, with the same origin
    ''' snap.
    ''' </summary>
    Public Function PARAMETER_C_STRED_KRUZNICE(ByVal K As KRUH) As B

        PARAMETER_C_STRED_KRUZNICE.Popis = "STRED_C"
        PARAMETER_C_STRED_KRUZNICE.X = K.X
        PARAMETER_C_STRED_KRUZNICE.Y = K.Y

        '*************************************************************
        '*************************************************************
        'VLOZENIE FILTRA JA PRE BOD, KTORY JE MOZNY EDITOVAT STL+LB
        '*************************************************************
        '*************************************************************

        'POROVNAJ, CI BOD ROVNAJ EDITOVANY BOD, AK ANO, NULUJ

        Dim BOD_EXCLUSION As New B
        BOD_EXCLUSION.Popis = ""
        BOD_EXCLUSION.X = 0
        BOD_EXCLUSION.Y = 0

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_STRED_KRUZNICE, BOD_EXCLUSION, 0.00001) Then
            PARAMETER_C_STRED_KRUZNICE.X = 0
            PARAMETER_C_STRED_KRUZNICE.Y = 0
        End If


    End Function

    ''' <summary>
    ''' The arc starts at the vector angle 360 - START_UHOL and runs counterclockwise by
    ''' rozstupovy_uhol, as in BOD_NA_OBLUKU_ARC and PARAMETER_C_ROZBIT_NA_PRVKY. Example: center
    ''' (0,0), Polomer 10, START_UHOL 90 gives the start (0,-10). The same origin snap as
    ''' PARAMETER_L_X1Y1 is applied.
    ''' </summary>
    Public Function PARAMETER_C_START_P(ByVal K As KRUH) As B

        PARAMETER_C_START_P.Popis = "START_C"
        PARAMETER_C_START_P.X = K.X + COS_ALFA_ZMENENY(360 - K.START_UHOL, K.Polomer)
        PARAMETER_C_START_P.Y = K.Y + SIN_ALFA_ZMENENY(360 - K.START_UHOL, K.Polomer)

        'POROVNAJ, CI BOD ROVNAJ EDITOVANY BOD, AK ANO, NULUJ
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P, New B, 0.00001) Then
            PARAMETER_C_START_P.X = 0
            PARAMETER_C_START_P.Y = 0
        End If

    End Function

    ''' <summary>
    ''' The end point lies rozstupovy_uhol past the start. Example: START_UHOL 90 and
    ''' rozstupovy_uhol 180 give the vector angle 450, the same direction as 90.
    ''' </summary>
    Public Function PARAMETER_C_END_P(ByVal K As KRUH) As B

        PARAMETER_C_END_P.Popis = "END_C"
        PARAMETER_C_END_P.X = K.X + COS_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol, K.Polomer)
        PARAMETER_C_END_P.Y = K.Y + SIN_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol, K.Polomer)

        'POROVNAJ, CI BOD ROVNAJ EDITOVANY BOD, AK ANO, NULUJ
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P, New B, 0.00001) Then
            PARAMETER_C_END_P.X = 0
            PARAMETER_C_END_P.Y = 0
        End If

    End Function

    ''' <summary>
    ''' The middle of the arc, half of rozstupovy_uhol past the start, on the arc itself (the
    ''' center of the circle is PARAMETER_C_STRED_KRUZNICE).
    ''' </summary>
    Public Function PARAMETER_C_CENTER_P(ByVal K As KRUH) As B

        PARAMETER_C_CENTER_P.Popis = "CENTER_C"
        PARAMETER_C_CENTER_P.X = K.X + COS_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol / 2, K.Polomer)
        PARAMETER_C_CENTER_P.Y = K.Y + SIN_ALFA_ZMENENY(360 - K.START_UHOL + K.rozstupovy_uhol / 2, K.Polomer)

        'POROVNAJ, CI BOD ROVNAJ EDITOVANY BOD, AK ANO, NULUJ
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_CENTER_P, New B, 0.00001) Then
            PARAMETER_C_CENTER_P.X = 0
            PARAMETER_C_CENTER_P.Y = 0
        End If

    End Function

    Private Sub Button23_Click_1(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button24_Click_1(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' True when A or B lies within TOLERANCIA of either end of the arc. The ends come from the
    ''' snapping getters, so a point near the origin is compared against exact zeros.
    ''' </summary>
    Public Function JEDEN_Z_DVOCH_BODOV_NA_BODOCH_K(ByVal JEDEN_Z_BODOV_A As B, ByVal JEDEN_Z_BODOV_B As B, ByVal NA_BODOCH_K As KRUH, ByVal TOLERANCIA As Double) As Boolean
        'FUNKCIA ZISTI CI BOD JEDEN Z DVOCH BODOV JE IDENTICKY S JEDNYM ZO ZADANYCH BODOV K
        JEDEN_Z_DVOCH_BODOV_NA_BODOCH_K = False

        Dim BOD_KRUZNICE_START As B = PARAMETER_C_START_P(NA_BODOCH_K)
        Dim BOD_KRUZNICE_END As B = PARAMETER_C_END_P(NA_BODOCH_K)

        Dim BOD_A_IDENTICKY_SO_START_K As Boolean
        BOD_A_IDENTICKY_SO_START_K = False

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(JEDEN_Z_BODOV_A, BOD_KRUZNICE_START, TOLERANCIA) Then
            BOD_A_IDENTICKY_SO_START_K = True
        End If

        Dim BOD_B_IDENTICKY_SO_START_K As Boolean

        BOD_B_IDENTICKY_SO_START_K = False

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(JEDEN_Z_BODOV_B, BOD_KRUZNICE_START, TOLERANCIA) Then
            BOD_B_IDENTICKY_SO_START_K = True
        End If

        Dim BOD_A_IDENTICKY_SO_END_K As Boolean

        BOD_A_IDENTICKY_SO_END_K = False

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(JEDEN_Z_BODOV_A, BOD_KRUZNICE_END, TOLERANCIA) Then
            BOD_A_IDENTICKY_SO_END_K = True
        End If

        Dim BOD_B_IDENTICKY_SO_END_K As Boolean

        BOD_B_IDENTICKY_SO_END_K = False
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(JEDEN_Z_BODOV_B, BOD_KRUZNICE_END, TOLERANCIA) Then
            BOD_B_IDENTICKY_SO_END_K = True
        End If

        If BOD_A_IDENTICKY_SO_START_K Or BOD_B_IDENTICKY_SO_START_K Or BOD_A_IDENTICKY_SO_END_K Or BOD_B_IDENTICKY_SO_END_K Then
            JEDEN_Z_DVOCH_BODOV_NA_BODOCH_K = True
        End If

    End Function

    ''' <summary>
    ''' Same four-way test against two given points instead of an arc's ends, with the tolerance
    ''' fixed at 0.001.
    ''' </summary>
    Public Function JEDEN_Z_DVOCH_BODOV_NA_JEDNOM_Z_DVOCH_BODOV(ByVal JEDEN_Z_BODOV_A As B, ByVal JEDEN_Z_BODOV_B As B, ByVal NA_BODE_A As B, ByVal ALBO_NA_BODE_B As B) As Boolean
        'FUNKCIA ZISTI CI BOD JEDEN Z DVOCH BODOV JE IDENTICKY S JEDNYM ZO ZADANYCH BODOV K
        JEDEN_Z_DVOCH_BODOV_NA_JEDNOM_Z_DVOCH_BODOV = False

        Dim BOD_A_IDENTICKY_SO_START_K As Boolean
        BOD_A_IDENTICKY_SO_START_K = False

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(JEDEN_Z_BODOV_A, NA_BODE_A, 0.001) Then
            BOD_A_IDENTICKY_SO_START_K = True
        End If

        Dim BOD_B_IDENTICKY_SO_START_K As Boolean

        BOD_B_IDENTICKY_SO_START_K = False

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(JEDEN_Z_BODOV_B, NA_BODE_A, 0.001) Then
            BOD_B_IDENTICKY_SO_START_K = True
        End If

        Dim BOD_A_IDENTICKY_SO_END_K As Boolean

        BOD_A_IDENTICKY_SO_END_K = False

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(JEDEN_Z_BODOV_A, ALBO_NA_BODE_B, 0.001) Then
            BOD_A_IDENTICKY_SO_END_K = True
        End If

        Dim BOD_B_IDENTICKY_SO_END_K As Boolean

        BOD_B_IDENTICKY_SO_END_K = False
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(JEDEN_Z_BODOV_B, ALBO_NA_BODE_B, 0.001) Then
            BOD_B_IDENTICKY_SO_END_K = True
        End If

        If BOD_A_IDENTICKY_SO_START_K Or BOD_B_IDENTICKY_SO_START_K Or BOD_A_IDENTICKY_SO_END_K Or BOD_B_IDENTICKY_SO_END_K Then
            JEDEN_Z_DVOCH_BODOV_NA_JEDNOM_Z_DVOCH_BODOV = True
        End If

    End Function

    ''' <summary>
    ''' Builds an arc centered on L's second point with radius R and span ROZSTUPOVY_UHOL. Its start
    ''' is set so that the span lies evenly around the angle uhol_vektora_v_rovine360 gives for L.
    ''' </summary>
    Public Function OBLUK_Z_VEKTORA(ByVal L As USECKA, ByVal R As Double, ByVal ROZSTUPOVY_UHOL As Double) As KRUH

        'FUNKCIA UTVORI KRUH KONICAJUCI HRANY 

        '1. / PODMIENKA PRE PRIAMKU X2Y2 ZISKA STRED 

        OBLUK_Z_VEKTORA.nazov = "OBLUK_Z_VEKTORA"

        Dim ALFA As Double
        Dim DLZKA_L As Double = DLZKA_USECKY(L.X1, L.Y1, L.X2, L.Y2)
        Dim VELKOST_START_UHOLU As Double
        Dim ALFA_L As Double
        Dim UHOL As Double


        'VELKOST START ULGU
        ALFA_L = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
        ' The start vector angle, 360 - ALFA, equals ALFA_L - span / 2, so the arc runs from
        ' ALFA_L - span / 2 to ALFA_L + span / 2. Example: ALFA_L 90 and span 60 give ALFA 300,
        ' which runs from 60 to 120.
        ALFA = 360 - ALFA_L + ROZSTUPOVY_UHOL / 2

        ' One subtraction is enough when ALFA_L is in [0, 360) and the span is at most 360, since
        ' ALFA then stays at or below 540. Example: ALFA_L 10 and span 60 give 380, which becomes
        ' 20.
        If ALFA > 360 Then ALFA = ALFA - 360
        If ALFA = 360 Then ALFA = 0


        OBLUK_Z_VEKTORA.X = L.X2
        OBLUK_Z_VEKTORA.Y = L.Y2
        OBLUK_Z_VEKTORA.START_UHOL = ALFA
        OBLUK_Z_VEKTORA.rozstupovy_uhol = ROZSTUPOVY_UHOL
        OBLUK_Z_VEKTORA.Polomer = R
        OBLUK_Z_VEKTORA.hrubka_ciary = 1
        OBLUK_Z_VEKTORA.typ_ciary = DashStyle.Solid
        OBLUK_Z_VEKTORA.farba_ciary = Color.Red

        'KONTROLA PRED ZAROVNANIM
        If DLZKA_L = 0 Then
            ' These checks only show messages; the arc is still returned unchanged.
            MsgBox("CHYBNÝ VSTUPNÝ VEKTOR - USECKA NULOVEJ DLZKY - NIEJE MOZNE VYTVORIT OBLUK")
        End If


        'KONTROLA , CI POUZITA USECKA MA V X2Y2 BOD STREDU SPRAVNE OTACAJUCEJ SA KRUZNICE
        Dim DLZKA_STREDU_OD_START_P As Double = DLZKA_USECKY(L.X2, L.Y2, PARAMETER_C_START_P(OBLUK_Z_VEKTORA).X, PARAMETER_C_START_P(OBLUK_Z_VEKTORA).Y)
        Dim DLZKA_STREDU_OD_END_P As Double = DLZKA_USECKY(L.X2, L.Y2, PARAMETER_C_END_P(OBLUK_Z_VEKTORA).X, PARAMETER_C_END_P(OBLUK_Z_VEKTORA).Y)
        ' Start and end both lie at radius R from (X2, Y2), so these distances should match within
        ' 0.001.
        Dim ROVNAKE_DVA_BODY_AJ_VEKTOROM As Boolean = DVE_HODNOTY_ROVNOST(DLZKA_STREDU_OD_START_P, DLZKA_STREDU_OD_END_P, 0.001)

        If Not ROVNAKE_DVA_BODY_AJ_VEKTOROM Then MsgBox("CHYBA !!! BOD X2 A Y2 PRIAMKY NIEJE STREDOM KRUZNICE")

        If ALFA < 0 Then MsgBox("CHYBNY START UHOL")          'KONTROLA FUNKCNOSTI
        If OBLUK_Z_VEKTORA.START_UHOL < 0 Then MsgBox("Chyba zaporny start uhol vyslednej kruznice")          'KONTROLA FUNKCNOSTI
        If OBLUK_Z_VEKTORA.START_UHOL >= 360 Then MsgBox("Chyba  start uhol vyslednej kruznice je vacsi alebo rovny 360")          'KONTROLA FUNKCNOSTI
        If OBLUK_Z_VEKTORA.rozstupovy_uhol > 360 Then MsgBox("Chybný rozstupový uhol nemoze bit vacsi ako 360")
        If OBLUK_Z_VEKTORA.rozstupovy_uhol <= 0 Then MsgBox("Chybný rozstupový uhol nemoze bit nulovy a ani mensi ako 0")

    End Function

    ''' <summary>
    ''' True when BOD lies within 0.001 of the arc's start or end point.
    ''' </summary>
    Function JEDEN_BOD_NA_BODOCH_K(ByVal BOD As B, ByVal K As KRUH) As Boolean

        JEDEN_BOD_NA_BODOCH_K = False

        Dim Z_START As B = PARAMETER_C_START_P(K)
        Dim Z_END As B = PARAMETER_C_END_P(K)

        Dim BOD_IDENTICKY_SO_START As Boolean
        Dim BOD_IDENTICKY_SO_END As Boolean

        BOD_IDENTICKY_SO_START = False
        BOD_IDENTICKY_SO_END = False

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(Z_START, BOD, 0.001) Then BOD_IDENTICKY_SO_START = True
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(Z_END, BOD, 0.001) Then BOD_IDENTICKY_SO_END = True

        If BOD_IDENTICKY_SO_START Or BOD_IDENTICKY_SO_END Then JEDEN_BOD_NA_BODOCH_K = True


    End Function
    Public Function KOLMICA_DO_BODU(ByVal L As USECKA, ByVal BOD As B) As USECKA

        KOLMICA_DO_BODU.Nazov = "KOLMICA_KU_BODU"

        ' BOD reaches KOLMICA only through this shared field, so the field must be set before the
        ' call.
        KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD = BOD
        ' The result comes entirely from KOLMICA, called with five False flags, one True flag and
        ' three zero values.
        KOLMICA_DO_BODU = KOLMICA(L, _
                                         False, _
                                         False, _
                                         False, _
                                         False, _
                                         False, True, _
                                         0, _
                                         0, _
                                         0)

    End Function

    ''' <summary>
    ''' Returns the index of the last point within 0.001 of HLADAJ_B, or -1 when none matches or
    ''' POLE is empty.
    ''' </summary>
    Public Function HLADAJ_BOD(ByVal POLE() As B, ByVal HLADAJ_B As B) As Integer

        Dim NAJDENY_INDEX As Integer = -1
        ' Starting at -1 makes the count 0 after one match, so a value above 0 means two or more
        ' matches. Example: matches at indices 1 and 4 give a count of 1, show the message and
        ' return 4.
        Dim POCET_ROVNAKYCH As Integer = -1

        For i = 0 To POLE.Length - 1

            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(POLE(i), HLADAJ_B, 0.001) Then
                POCET_ROVNAKYCH = POCET_ROVNAKYCH + 1
                NAJDENY_INDEX = i
            End If

        Next

        If POCET_ROVNAKYCH > 0 Then MsgBox("CHYBA !!! - ZLY VYSLEDOK JE VIAC AKO 1 NAJDENY PRVOK !!!")

        Return NAJDENY_INDEX
    End Function

End Class
