' Finds crossing points between segments (USECKA), between circles or arcs (KRUH), and between a
' circle and a segment, returning them as B points whose Popis names both shapes. Segment pairs
' are tested by PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV. Circle pairs go through PRIESECNIK_KRUZNICE,
' which solves the triangle formed by the two centres and a crossing, and then through
' PRIESECNIK_KRUH_KRUH, which adds the arc tests. A circle and a segment go through
' PRIESECNIK_MYS_KRUH_PRIAMKA, which projects the centre onto the line. PRIES_MYS, PRIES_MYS_K and
' PRIES_MYS_KRUH_PRIAMKA collect results into arrays grown by ReDim Preserve; the last two keep a
' point only when L_BOD_A_MYS_POS, given the point and SKUTOCNY_YX_Z_PANELU's X and Y, sets
' JUMPER. Every tolerance in the file is 0.001.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "PRIES X= MYS X"

    Private Sub Form1_Click(sender As Object, e As EventArgs)
    End Sub
#End Region

    ''' <summary>
    ''' Collects every true crossing among the segments. A pair is skipped when it is parallel
    ''' within 0.001, or when any endpoint of one matches any endpoint of the other within 0.001, so
    ''' segments joined at a vertex never report that vertex.
    ''' </summary>
    Public Function PRIES_MYS(X() As USECKA) As B()
        ' A bound of -1 gives an array of length 0, so it can be grown from Length and returned as
        ' is when nothing is found.
        Dim _PRIES(-1) As B
        ' At least two segments are needed for a pair; with zero or one, the empty array is
        ' returned.
        If X.Length - 1 > 0 Then
            Dim POSLEDNY As Integer = X.Length - 1
            Dim ZACIATOK As Integer = 1
            ' ZACIATOK starts at 1 and rises by one after each C, so D always runs from C+1. Each
            ' unordered pair is therefore visited once and no segment meets itself. With 3
            ' segments the pairs are (0,1), (0,2) and (1,2).
            For C As Integer = 0 To POSLEDNY
                For D As Integer = ZACIATOK To POSLEDNY
                    If ROVNOBEZNOST(X(C), X(D), 0.001) = False Then
                        Dim p1S = PARAMETER_L_X1Y1(X(C))
                        Dim p2S = PARAMETER_L_X2Y2(X(C))
                        Dim p1M = PARAMETER_L_X1Y1(X(D))
                        Dim p2M = PARAMETER_L_X2Y2(X(D))
                        ' Four endpoint comparisons, nested so that a True from any of them drops
                        ' the pair before the costlier crossing test.
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(p1S, p1M, 0.001) = False Then
                            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(p1S, p2M, 0.001) = False Then
                                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(p2S, p1M, 0.001) = False Then
                                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(p2S, p2M, 0.001) = False Then
                                        ' This repeats the parallel test and also requires the
                                        ' crossing to lie on both segments, ends included.
                                        Dim PP As PRIESECNIK_PRIAM_PRIAM_STRIHANIE = PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(X(C), X(D))
                                        If PP.SKUTOCNE_SA_PRETINAJU = True Then
                                            ' ReDim to the old Length adds exactly one slot, which
                                            ' is then UBound: length 0 becomes 1, length 1 becomes
                                            ' 2.
                                            ReDim Preserve _PRIES(_PRIES.Length)
                                            _PRIES(UBound(_PRIES)) = priesecnik(X(C), X(D))
                                            ' Popis is overwritten after the point is stored,
                                            ' giving the form "[name of C];[name of D]".
                                            _PRIES(UBound(_PRIES)).Popis = "[" & X(C).Nazov & "];[" & X(D).Nazov & "]"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                ZACIATOK = ZACIATOK + 1
            Next
        End If
        Return _PRIES
    End Function

    ''' <summary>
    ''' Meets two segments. SKUTOCNE_SA_PRETINAJU is True only when the crossing of the two lines
    ''' lies on both segments, ends included. Parallel or identical segments give False.
    ''' </summary>
    Public Function PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(ByVal L1 As USECKA, ByVal L2 As USECKA) As PRIESECNIK_PRIAM_PRIAM_STRIHANIE
        ' The function name acts as the result, so clearing the flag first makes the parallel exit
        ' below return False with PRIESECNIK_P_P left at its default.
        PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV.SKUTOCNE_SA_PRETINAJU = False
        If ROVNOBEZNOST(L1, L2, 0.001) = True Then Exit Function

        PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV.PRIESECNIK_P_P = priesecnik(L1, L2)
        ' If LEGITIMITA_BODU rejects the point, the flag stays False but PRIESECNIK_P_P still
        ' holds the computed crossing.
        If LEGITIMITA_BODU(PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV.PRIESECNIK_P_P) = True Then
            ' VB's And does not short-circuit, so both BOD_NA_PRIAMKE calls always run. Both
            ' VERIFIKATOR values must be True.
            If BOD_NA_PRIAMKE(PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV.PRIESECNIK_P_P, L1).VERIFIKATOR = True And BOD_NA_PRIAMKE(PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV.PRIESECNIK_P_P, L2).VERIFIKATOR = True Then
                PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV.SKUTOCNE_SA_PRETINAJU = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Picks one of four cases from the centre distance DLZKA and the two radii: outer touch (DLZKA
    ''' ≈ sum), inner touch (smaller radius + DLZKA ≈ larger), two crossings (difference &lt; DLZKA
    ''' &lt; sum) or none. Angles are in degrees, as the +90 and +180 offsets and the conversions in
    ''' the helpers show. Flags not set by any branch keep their default False.
    ''' </summary>
    Public Function PRIESECNIK_KRUZNICE(K1 As KRUH, K2 As KRUH) As PRIESECNIK_KRUZNICE_DVA_BODY
        Dim POC = 0
        Dim B_STRED_TETIVI As B
        Dim B1 As B
        Dim B2 As B
        ' These defaults are what the caller receives when no branch fills the points: the
        ' midpoint and B1 and B2 all stay at (0,0).
        With B_STRED_TETIVI
            .X = 0
            .Y = 0
            .X_Posun = 0
            .Y_Posun = 0
            .Popis = "STRED TETIVI"
            .FARBA = Color.Red
            .Mierka = 1
            .Uhol = 0
        End With
        With B1
            .X = 0
            .Y = 0
            .X_Posun = 0
            .Y_Posun = 0
            .Popis = K1.nazov
            .FARBA = Color.Red
            .Mierka = 1
            .Uhol = 0
        End With
        With B2
            .X = 0
            .Y = 0
            .X_Posun = 0
            .Y_Posun = 0
            .Popis = K2.nazov
            .FARBA = Color.Red
            .Mierka = 1
            .Uhol = 0
        End With

        '-----------------------------------------------U1 UHOL--------------------------------------------------------
        'RADIUS 1 ZLAVA
        Dim DLZKA As Double
        ' The distance between the centres, side STRANA_A of the triangle whose other sides are
        ' the two radii.
        DLZKA = DLZKA_USECKY(K1.X, K1.Y, K2.X, K2.Y)

        Dim MENSI_POLOMER As Double
        Dim VACSI_POLOMER As Double
        Dim U1 As Double
        Dim MENSIA_KRUZNICA As KRUH
        Dim VACSIA_KRUZNICA As KRUH
        ' Outer touch: the single point lies K1.Polomer from K1's centre, in the direction of K2's
        ' centre.
        If DVE_HODNOTY_ROVNOST(DLZKA, K1.Polomer + K2.Polomer, 0.001) = True Then
            PRIESECNIK_KRUZNICE.EXISTUJE_PRIESECNIK = True
            PRIESECNIK_KRUZNICE.EXISTUJE_IBA_JEDEN_PRIESECNIK = True
            PRIESECNIK_KRUZNICE.EXISTUJU_DVA_PRIESECNIKY = False
            PRIESECNIK_KRUZNICE.B1_UHOL_KU_B2 = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
            PRIESECNIK_KRUZNICE.STRANA_A = DLZKA
            PRIESECNIK_KRUZNICE.STRANA_B = K1.Polomer
            PRIESECNIK_KRUZNICE.STRANA_C = K2.Polomer
            B1.X = K1.X + COS_ALFA_ZMENENY(PRIESECNIK_KRUZNICE.B1_UHOL_KU_B2, K1.Polomer)
            B1.Y = K1.Y + SIN_ALFA_ZMENENY(PRIESECNIK_KRUZNICE.B1_UHOL_KU_B2, K1.Polomer)
            B1.Popis = "[" & K1.nazov & "];[" & K2.nazov & "]"
            B1.X_Posun = 0
            B1.Y_Posun = 0
            B1.Mierka = 1
            B1.Uhol = 0
            B1.FARBA = Color.Black

            ' With one point only, B2 is reset to (0,0); PRIESECNIK_KRUH_KRUH then copies B1 into
            ' KK2.
            B2.X = 0
            B2.Y = 0
            B2.Popis = K2.nazov
            B2.X_Posun = 0
            B2.Y_Posun = 0
            B2.Mierka = 1
            B2.Uhol = 0
            B2.FARBA = Color.Black
        Else
            ' With equal radii K2 is taken as the smaller.
            If K1.Polomer < K2.Polomer Then
                MENSI_POLOMER = K1.Polomer
                VACSI_POLOMER = K2.Polomer
                MENSIA_KRUZNICA = K1
                VACSIA_KRUZNICA = K2
            Else
                MENSI_POLOMER = K2.Polomer
                VACSI_POLOMER = K1.Polomer
                MENSIA_KRUZNICA = K2
                VACSIA_KRUZNICA = K1
            End If
            ' Inner touch. Example: the larger circle r=5 at (0,0) and the smaller r=2 at (3,0)
            ' give 2+3=5, so one point at (5,0). Identical circles also pass this test, since
            ' DLZKA is 0 and the radii are equal. This branch leaves B1_UHOL_KU_B2 and STRANA_A to
            ' STRANA_C unset.
            If DVE_HODNOTY_ROVNOST(MENSI_POLOMER + DLZKA, VACSI_POLOMER, 0.001) = True Then
                'JEDEN BOD LEBO SU VEDLA SEBA---------------------------------------------------------
                PRIESECNIK_KRUZNICE.EXISTUJE_PRIESECNIK = True
                PRIESECNIK_KRUZNICE.EXISTUJE_IBA_JEDEN_PRIESECNIK = True
                PRIESECNIK_KRUZNICE.EXISTUJU_DVA_PRIESECNIKY = False
                U1 = uhol_vektora_v_rovine360(VACSIA_KRUZNICA.X, VACSIA_KRUZNICA.Y, MENSIA_KRUZNICA.X, MENSIA_KRUZNICA.Y)
                ' The point is measured from the larger centre toward the smaller one, at
                ' DLZKA + MENSI_POLOMER, which by the test above equals the larger radius.
                B1.X = VACSIA_KRUZNICA.X + COS_ALFA_ZMENENY(U1, DLZKA + MENSI_POLOMER)
                B1.Y = VACSIA_KRUZNICA.Y + SIN_ALFA_ZMENENY(U1, DLZKA + MENSI_POLOMER)
                B1.Popis = "[" & K1.nazov & "];[" & K2.nazov & "]"
                B1.X_Posun = 0
                B1.Y_Posun = 0
                B1.Mierka = 1
                B1.Uhol = 0
                B1.FARBA = Color.Black

                B2.X = 0
                B2.Y = 0
                B2.Popis = K2.nazov
                B2.X_Posun = 0
                B2.Y_Posun = 0
                B2.Mierka = 1
                B2.Uhol = 0
                B2.FARBA = Color.Black
            ElseIf DLZKA < K1.Polomer + K2.Polomer And DLZKA > VACSI_POLOMER - MENSI_POLOMER Then
                PRIESECNIK_KRUZNICE.EXISTUJE_PRIESECNIK = True
                PRIESECNIK_KRUZNICE.EXISTUJE_IBA_JEDEN_PRIESECNIK = False
                PRIESECNIK_KRUZNICE.EXISTUJU_DVA_PRIESECNIKY = True
                PRIESECNIK_KRUZNICE.B1_UHOL_KU_B2 = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
                PRIESECNIK_KRUZNICE.STRANA_A = DLZKA
                PRIESECNIK_KRUZNICE.STRANA_B = K1.Polomer
                PRIESECNIK_KRUZNICE.STRANA_C = K2.Polomer
                ' UHOL1 is the angle at K1's centre between the centre line and a crossing.
                ' Example: radii 5 and 5 with DLZKA 8 give acos(64/80) = 36.87 degrees.
                PRIESECNIK_KRUZNICE.UHOL1 = UHOL1_TROJUHOLNIKA(K1.Polomer, K2.Polomer, DLZKA)
                ' VYSKA is used below as the distance of each crossing from the chord midpoint,
                ' off the centre line.
                PRIESECNIK_KRUZNICE.VYSKA = VYSKA_TROJUHOLNIKA_2K(PRIESECNIK_KRUZNICE.UHOL1, K1.Polomer)
                PRIESECNIK_KRUZNICE.TRETI_UHOL_PP = TRETI_UHOL_PRAVOUHLEHO_TROJUHOLNIKA(PRIESECNIK_KRUZNICE.UHOL1)
                ' 90 - UHOL1 fed into a sine gives K1.Polomer·cos(UHOL1), the distance from K1's
                ' centre to the chord midpoint along the centre line. In the example,
                ' 5·sin(53.13°) = 4, half of 8 as expected for equal radii.
                PRIESECNIK_KRUZNICE.OD_K1_VZDIALENOST = K1_VZDIALENOST(PRIESECNIK_KRUZNICE.TRETI_UHOL_PP, K1.Polomer)
                '...................................STRED TETIVY A VZDIALENOST===................................................................
                B_STRED_TETIVI.X = K1.X + COS_ALFA_ZMENENY(PRIESECNIK_KRUZNICE.B1_UHOL_KU_B2, PRIESECNIK_KRUZNICE.OD_K1_VZDIALENOST)
                B_STRED_TETIVI.Y = K1.Y + SIN_ALFA_ZMENENY(PRIESECNIK_KRUZNICE.B1_UHOL_KU_B2, PRIESECNIK_KRUZNICE.OD_K1_VZDIALENOST)
                B_STRED_TETIVI.Popis = "TETIVA"
                B_STRED_TETIVI.X_Posun = 0
                B_STRED_TETIVI.Y_Posun = 0
                B_STRED_TETIVI.Mierka = 1
                B_STRED_TETIVI.Uhol = 0
                B_STRED_TETIVI.FARBA = Color.Black
                '...............................................................................................................................
                '------------------------uhol pre prvy bod------------------------------------
                PRIESECNIK_KRUZNICE.UHOL_A_BODU_PO_K1_STRED = uhol_vektora_v_rovine360(B_STRED_TETIVI.X, B_STRED_TETIVI.Y, K1.X, K1.Y) + 90
                '----------------------------------------------------------------------
                B1.X = B_STRED_TETIVI.X + COS_ALFA_ZMENENY(PRIESECNIK_KRUZNICE.UHOL_A_BODU_PO_K1_STRED, PRIESECNIK_KRUZNICE.VYSKA)
                ' B1 sits VYSKA from the chord midpoint, at the angle from the midpoint toward
                ' K1's centre plus 90, which is perpendicular to the centre line. B2 adds a
                ' further 180 for the opposite side. When UHOL1 exceeds 90, OD_K1_VZDIALENOST is
                ' negative and the midpoint falls behind K1; the two points then only swap.
                B1.Y = B_STRED_TETIVI.Y + SIN_ALFA_ZMENENY(PRIESECNIK_KRUZNICE.UHOL_A_BODU_PO_K1_STRED, PRIESECNIK_KRUZNICE.VYSKA)
                B1.Popis = "[" & K1.nazov & "];[" & K2.nazov & "]"
                B1.X_Posun = 0
                B1.Y_Posun = 0
                B1.Mierka = 1
                B1.Uhol = 0
                B1.FARBA = Color.Black
                '------------------------uhol pre druhy bod------------------------------------
                B2.X = B_STRED_TETIVI.X + COS_ALFA_ZMENENY(PRIESECNIK_KRUZNICE.UHOL_A_BODU_PO_K1_STRED + 180, PRIESECNIK_KRUZNICE.VYSKA)
                B2.Y = B_STRED_TETIVI.Y + SIN_ALFA_ZMENENY(PRIESECNIK_KRUZNICE.UHOL_A_BODU_PO_K1_STRED + 180, PRIESECNIK_KRUZNICE.VYSKA)
                B2.Popis = "[" & K1.nazov & "];[" & K2.nazov & "]"
                B2.X_Posun = 0
                B2.Y_Posun = 0
                B2.Mierka = 1
                B2.Uhol = 0
                B2.FARBA = Color.Black
                '-------------------------------------------------------------------------------
            End If
        End If
        ' This runs after the branches: a centre distance beyond the radius sum, outside the
        ' tangency tolerance, clears all three flags.
        If DLZKA > K1.Polomer + K2.Polomer And DVE_HODNOTY_ROVNOST(DLZKA, K1.Polomer + K2.Polomer, 0.001) = False Then
            PRIESECNIK_KRUZNICE.EXISTUJE_PRIESECNIK = False
            PRIESECNIK_KRUZNICE.EXISTUJE_IBA_JEDEN_PRIESECNIK = False
            PRIESECNIK_KRUZNICE.EXISTUJU_DVA_PRIESECNIKY = False
        End If

        ' The points are copied into the result last, so the flag clearing above never changes
        ' them.
        PRIESECNIK_KRUZNICE.B_STRED_TETIVI = B_STRED_TETIVI
        PRIESECNIK_KRUZNICE.B1 = B1
        PRIESECNIK_KRUZNICE.B2 = B2
    End Function

    ''' <summary>
    ''' The crossings of the full circles from PRIESECNIK_KRUZNICE, each flagged True only when it
    ''' also lies on both drawn arcs. A touching pair gives one point: KK2 then repeats KK1 with
    ''' its flag False. One circle inside the other gives (0,0) points and the same circle twice
    ''' NaN points; both flags are then False.
    ''' </summary>
    Public Function PRIESECNIK_KRUH_KRUH(ByVal K1 As KRUH, ByVal K2 As KRUH) As PRIESECNIK_KRUH_KRUH_STRIHANIE
        Dim PK As PRIESECNIK_KRUZNICE_DVA_BODY = PRIESECNIK_KRUZNICE(K1, K2)

        PRIESECNIK_KRUH_KRUH.KK1 = PK.B1
        PRIESECNIK_KRUH_KRUH.KK2 = PK.B2
        If PK.EXISTUJU_DVA_PRIESECNIKY = False Then PRIESECNIK_KRUH_KRUH.KK2 = PK.B1

        ' The arc tests run even on the default or NaN points, because And does not short-circuit;
        ' the existence flags still force False in those cases. A touching point counts for KK1
        ' through EXISTUJE_PRIESECNIK.
        PRIESECNIK_KRUH_KRUH.SKUTOCNE_SA_PRETINAJU_KK1 = PK.EXISTUJE_PRIESECNIK And BOD_NA_OBLUKU_ARC(PK.B1, K1) And BOD_NA_OBLUKU_ARC(PK.B1, K2)
        PRIESECNIK_KRUH_KRUH.SKUTOCNE_SA_PRETINAJU_KK2 = PK.EXISTUJU_DVA_PRIESECNIKY And BOD_NA_OBLUKU_ARC(PK.B2, K1) And BOD_NA_OBLUKU_ARC(PK.B2, K2)
    End Function

    ''' <summary>
    ''' Law of cosines with K2_POLOMER as the side opposite the angle; Math.Acos gives 0 to 180
    ''' degrees. The only caller reaches this in the two-crossing branch, where DLZKA is above 0, so
    ''' the divisor is non-zero.
    ''' </summary>
    Function UHOL1_TROJUHOLNIKA(ByVal K1_POLOMER As Double, ByVal K2_POLOMER As Double, ByVal DLZKA As Double) As Double
        'COSA=(B*B+C*C-A*A)/(2*B*C)
        Dim CITATEL As Double = (DLZKA ^ 2 + K1_POLOMER ^ 2 - K2_POLOMER ^ 2)
        Dim DELITEL As Double
        DELITEL = (2 * DLZKA * K1_POLOMER)
        Return Math.Acos((CITATEL) / DELITEL) * (180 / Math.PI)
    End Function

    ''' <summary>
    ''' The parameters have no As clause, so they are Object and are passed as they are to
    ''' SIN_ALFA_ZMENENY.
    ''' </summary>
    Function VYSKA_TROJUHOLNIKA_2K(ByVal UHOL, ByVal X) As Double
        'SIN(UHOL*PI/180)=SV
        Return SIN_ALFA_ZMENENY(UHOL, X)
    End Function

    ''' <summary>
    ''' Returns the other acute angle of a right triangle. Example: 36.87 gives 53.13. Acos never
    ''' yields a negative, so the sign flip does not act on the path from UHOL1_TROJUHOLNIKA.
    ''' </summary>
    Function TRETI_UHOL_PRAVOUHLEHO_TROJUHOLNIKA(ByVal UHOL As Double) As Double
        If UHOL < 0 Then
            UHOL = UHOL * -1
        End If
        Return 90 - UHOL
    End Function

    ''' <summary>
    ''' Returns POLOMER_KRUZNICE·sin(UHOL degrees), with Object as the declared return type. Given
    ''' 90 - UHOL1 it equals the radius times cos(UHOL1).
    ''' </summary>
    Function K1_VZDIALENOST(ByVal UHOL As Double, ByVal POLOMER_KRUZNICE As Double)

        'SIN(UHOL*PI/180)=VYSKA/K1.POLOMER
        Return POLOMER_KRUZNICE * Math.Sin(UHOL / 180 * Math.PI)
    End Function

    '...... ...            POSTOPNE PUSTANIE USECIEK PROTI SEBE POMOCOU MYSI------------------------------
    Public Function PRIES_MYS_K(x() As KRUH) As B()
        ' Only x(0) is met with each other circle; circles after x(0) are never met with one
        ' another. Every point kept must lie on x(C)'s arc, while x(0)'s arc is not tested.
        Dim _PRIES(-1) As B
        If x.Length - 1 > 0 Then
            For C = 0 To x.Length - 1
                ' Skipping C = 0 keeps x(0) from meeting itself, which would enter the inner-touch
                ' branch with DLZKA 0.
                If C <> 0 Then 'ZACINAJ OD DRUHEJ PRVKY 

                    ' With all three flags False (apart, nested or concentric) nothing is added.
                    If PRIESECNIK_KRUZNICE(x(0), x(C)).EXISTUJE_PRIESECNIK = False And PRIESECNIK_KRUZNICE(x(0), x(C)).EXISTUJE_IBA_JEDEN_PRIESECNIK = False And PRIESECNIK_KRUZNICE(x(0), x(C)).EXISTUJU_DVA_PRIESECNIKY = False Then

                    ElseIf PRIESECNIK_KRUZNICE(x(0), x(C)).EXISTUJE_PRIESECNIK = True And PRIESECNIK_KRUZNICE(x(0), x(C)).EXISTUJE_IBA_JEDEN_PRIESECNIK = True And PRIESECNIK_KRUZNICE(x(0), x(C)).EXISTUJU_DVA_PRIESECNIKY = False Then

                        ' The touching point is kept when it lies on x(C)'s arc and
                        ' L_BOD_A_MYS_POS sets JUMPER for it.
                        If BOD_NA_OBLUKU_ARC(PRIESECNIK_KRUZNICE(x(0), x(C)).B1, x(C)) = True And L_BOD_A_MYS_POS(PRIESECNIK_KRUZNICE(x(0), x(C)).B1.X, PRIESECNIK_KRUZNICE(x(0), x(C)).B1.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER = True Then 'ak je bod v oblulku ARC tak bod vykresluje
                            ReDim Preserve _PRIES(_PRIES.Length)
                            _PRIES(UBound(_PRIES)) = PRIESECNIK_KRUZNICE(x(0), x(C)).B1
                        End If
                    ElseIf PRIESECNIK_KRUZNICE(x(0), x(C)).EXISTUJE_PRIESECNIK = True And PRIESECNIK_KRUZNICE(x(0), x(C)).EXISTUJE_IBA_JEDEN_PRIESECNIK = False And PRIESECNIK_KRUZNICE(x(0), x(C)).EXISTUJU_DVA_PRIESECNIKY = True Then
                        ' The three blocks below split on which points pass the pointer test, so
                        ' at most one of them adds anything. When both pass, the two points are
                        ' added together only if both lie on x(C)'s arc; if only one does, neither
                        ' is added.
                        If L_BOD_A_MYS_POS(PRIESECNIK_KRUZNICE(x(0), x(C)).B1.X, PRIESECNIK_KRUZNICE(x(0), x(C)).B1.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER = True And L_BOD_A_MYS_POS(PRIESECNIK_KRUZNICE(x(0), x(C)).B2.X, PRIESECNIK_KRUZNICE(x(0), x(C)).B2.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER = True Then
                            If BOD_NA_OBLUKU_ARC(PRIESECNIK_KRUZNICE(x(0), x(C)).B1, x(C)) = True And BOD_NA_OBLUKU_ARC(PRIESECNIK_KRUZNICE(x(0), x(C)).B2, x(C)) = True Then
                                ' Growing by two makes the new slots UBound-1 and UBound; for
                                ' example, length 1 becomes 3, filled at indices 1 and 2.
                                ReDim Preserve _PRIES(_PRIES.Length + 1)
                                _PRIES(UBound(_PRIES) - 1) = PRIESECNIK_KRUZNICE(x(0), x(C)).B1
                                _PRIES(UBound(_PRIES) - 0) = PRIESECNIK_KRUZNICE(x(0), x(C)).B2
                            End If
                        End If
                        ' Only B1 passes the pointer test, so only B1 is added, if it lies on
                        ' x(C)'s arc.
                        If L_BOD_A_MYS_POS(PRIESECNIK_KRUZNICE(x(0), x(C)).B1.X, PRIESECNIK_KRUZNICE(x(0), x(C)).B1.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER = True And L_BOD_A_MYS_POS(PRIESECNIK_KRUZNICE(x(0), x(C)).B2.X, PRIESECNIK_KRUZNICE(x(0), x(C)).B2.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER = False Then
                            If BOD_NA_OBLUKU_ARC(PRIESECNIK_KRUZNICE(x(0), x(C)).B1, x(C)) = True Then
                                ReDim Preserve _PRIES(_PRIES.Length)
                                _PRIES(UBound(_PRIES)) = PRIESECNIK_KRUZNICE(x(0), x(C)).B1
                            End If
                        End If
                        ' The mirror case: only B2 passes the pointer test.
                        If L_BOD_A_MYS_POS(PRIESECNIK_KRUZNICE(x(0), x(C)).B1.X, PRIESECNIK_KRUZNICE(x(0), x(C)).B1.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER = False And L_BOD_A_MYS_POS(PRIESECNIK_KRUZNICE(x(0), x(C)).B2.X, PRIESECNIK_KRUZNICE(x(0), x(C)).B2.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER = True Then
                            If BOD_NA_OBLUKU_ARC(PRIESECNIK_KRUZNICE(x(0), x(C)).B2, x(C)) = True Then
                                ReDim Preserve _PRIES(_PRIES.Length)
                                _PRIES(UBound(_PRIES)) = PRIESECNIK_KRUZNICE(x(0), x(C)).B2
                            End If
                        End If

                    End If
                End If
            Next
        End If
        Return _PRIES
    End Function

    ''' <summary>
    ''' Meets the full circle of K with the line through L. priesecnik_p1 and priesecnik_p2 lie
    ''' abs_p1 and abs_p2 along L from its start, abs_p1 the smaller. p1_ok and p2_ok tell that the
    ''' point lies on the segment L, p1_je_na_obluku and p2_je_na_obluku that it lies on the drawn
    ''' arc of K. A line passing more than 0.001 off the circle sets priesecniky_neexistuju_urcite,
    ''' and both points are then the foot of the perpendicular from the centre. A touching line
    ''' gives one point: p2 repeats p1 with p2_ok False. Example: K at (0,0) with Polomer 5 and L
    ''' from (-10,3) to (10,3) give (-4,3) and (4,3).
    ''' </summary>
    Public Function PRIESECNIK_MYS_KRUH_PRIAMKA(ByVal K As KRUH, ByVal L As USECKA) As PRIESECNIK_KRUZNICE_A_USECKY
        Dim PK As PRIESECNIK_KRUZNICE_A_USECKY
        PK.START_BOD = PARAMETER_L_X1Y1(L)
        PK.END_BOD = PARAMETER_L_X2Y2(L)
        PK.DLZKA_K_STRED_A_START_BOD_USECKA_P1 = DLZKA_USECKY(K.X, K.Y, L.X1, L.Y1)
        PK.DLZKA_K_STRED_A_START_BOD_USECKA_P2 = DLZKA_USECKY(K.X, K.Y, L.X2, L.Y2)
        PK.DLZKA_P1_P2 = DLZKA_USECKY(L)
        PK.uhol_priamka_od_p1 = uhol_vektora_v_rovine360(L)
        PK.uhol_priamka_od_p2 = PK.uhol_priamka_od_p1

        ' PATA is the distance along L from its start to the foot of the perpendicular from the
        ' centre, vyska the distance of the centre from the line. A zero-length L makes both NaN,
        ' which counts as no crossing.
        Dim PATA As Double = ((K.X - L.X1) * (L.X2 - L.X1) + (K.Y - L.Y1) * (L.Y2 - L.Y1)) / PK.DLZKA_P1_P2
        ' Projection and cross product over the segment length. In the summary example, the length
        ' is 20, PATA = (10·20 + (−3)·0)/20 = 10 and vyska = |10·0 − (−3)·20|/20 = 3.
        PK.vyska_kp1 = Math.Abs((K.X - L.X1) * (L.Y2 - L.Y1) - (K.Y - L.Y1) * (L.X2 - L.X1)) / PK.DLZKA_P1_P2
        PK.vyska_kp2 = PK.vyska_kp1
        ' A line up to 0.001 beyond the radius still counts as touching. Abs lets a negative
        ' Polomer act by its size.
        PK.priesecniky_neexistuju_urcite = Not (PK.vyska_kp1 <= Math.Abs(K.Polomer) + 0.001)

        Dim POLOVICA_TETIVY As Double = 0
        ' Max with 0 keeps Sqrt from NaN when vyska is just over the radius but inside the
        ' tolerance; the half chord is then 0 and both points coincide. In the example, √(25−9) =
        ' 4.
        If PK.priesecniky_neexistuju_urcite = False Then POLOVICA_TETIVY = Math.Sqrt(Math.Max(K.Polomer ^ 2 - PK.vyska_kp1 ^ 2, 0))
        ' POLOVICA_TETIVY is never negative, so abs_p1 ≤ abs_p2 always holds. Values below 0 or
        ' above DLZKA_P1_P2 mean a point beyond the segment's ends, which BOD_NA_PRIAMKE then
        ' rejects. In the example they are 6 and 14, giving x = −10 + 20·6/20 = −4.
        PK.abs_p1 = PATA - POLOVICA_TETIVY
        PK.abs_p2 = PATA + POLOVICA_TETIVY

        PK.priesecnik_p1.X = L.X1 + (L.X2 - L.X1) * PK.abs_p1 / PK.DLZKA_P1_P2
        PK.priesecnik_p1.Y = L.Y1 + (L.Y2 - L.Y1) * PK.abs_p1 / PK.DLZKA_P1_P2
        PK.priesecnik_p1.Popis = "[" & K.nazov & "];[" & L.Nazov & "]"
        PK.priesecnik_p2.X = L.X1 + (L.X2 - L.X1) * PK.abs_p2 / PK.DLZKA_P1_P2
        PK.priesecnik_p2.Y = L.Y1 + (L.Y2 - L.Y1) * PK.abs_p2 / PK.DLZKA_P1_P2
        PK.priesecnik_p2.Popis = PK.priesecnik_p1.Popis

        ' Only a zero-length L makes these True, since only then is the divisor 0.
        PK.p1_is_nan = Double.IsNaN(PK.priesecnik_p1.X) Or Double.IsNaN(PK.priesecnik_p1.Y)
        PK.p2_is_nan = Double.IsNaN(PK.priesecnik_p2.X) Or Double.IsNaN(PK.priesecnik_p2.Y)
        PK.p1_ok = PK.priesecniky_neexistuju_urcite = False And BOD_NA_PRIAMKE(PK.priesecnik_p1, L).VERIFIKATOR
        PK.p2_ok = PK.priesecniky_neexistuju_urcite = False And POLOVICA_TETIVY > 0 And BOD_NA_PRIAMKE(PK.priesecnik_p2, L).VERIFIKATOR
        ' The arc flags ignore whether the crossing exists; callers combine them with p1_ok and
        ' p2_ok.
        PK.p1_je_na_obluku = BOD_NA_OBLUKU_ARC(PK.priesecnik_p1, K)
        PK.p2_je_na_obluku = BOD_NA_OBLUKU_ARC(PK.priesecnik_p2, K)

        Return PK
    End Function

    ''' <summary>
    ''' Meets every arc of x with every segment of L. As in PRIES_MYS_K, a point is kept only when
    ''' it lies on the segment and on the drawn arc and is near the pointer. The names are joined
    ''' as they come; the caller has already put them in brackets.
    ''' </summary>
    Public Function PRIES_MYS_KRUH_PRIAMKA(x() As KRUH, L() As USECKA) As B()
        ' Every circle is met with every segment, with no pair skipped, so empty inputs return the
        ' empty array.
        Dim _PRIES(-1) As B
        For C = 0 To x.Length - 1
            For D = 0 To L.Length - 1
                Dim PK As PRIESECNIK_KRUZNICE_A_USECKY = PRIESECNIK_MYS_KRUH_PRIAMKA(x(C), L(D))
                ' The two points are tested independently, so a pair can add zero, one or two
                ' points. A touching line adds at most p1, because p2_ok is then False.
                If PK.p1_ok = True And PK.p1_je_na_obluku = True And L_BOD_A_MYS_POS(PK.priesecnik_p1.X, PK.priesecnik_p1.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER = True Then
                    ReDim Preserve _PRIES(_PRIES.Length)
                    _PRIES(UBound(_PRIES)) = PK.priesecnik_p1
                    ' The Popis set by PRIESECNIK_MYS_KRUH_PRIAMKA is replaced with the two names
                    ' joined by ";".
                    _PRIES(UBound(_PRIES)).Popis = x(C).nazov & ";" & L(D).Nazov
                End If
                If PK.p2_ok = True And PK.p2_je_na_obluku = True And L_BOD_A_MYS_POS(PK.priesecnik_p2.X, PK.priesecnik_p2.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER = True Then
                    ReDim Preserve _PRIES(_PRIES.Length)
                    _PRIES(UBound(_PRIES)) = PK.priesecnik_p2
                    _PRIES(UBound(_PRIES)).Popis = x(C).nazov & ";" & L(D).Nazov
                End If
            Next
        Next
        Return _PRIES
    End Function

End Class
