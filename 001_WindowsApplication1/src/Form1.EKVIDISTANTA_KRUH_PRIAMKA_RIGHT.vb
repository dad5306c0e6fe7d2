' Builds the offset contour of a corner where line segment L and arc K meet, and returns the
' pieces as an array of OBJEKTY_PROFILU records, each flagged JE_K or JE_L with start and end
' points and two normals. The common vertex found by SPOLOCNY_VRCHOL_EKV_PRVKOV drives every step.
' L is shifted by ODSADENIE to one side of its direction away from that vertex, K's radius is
' grown or shrunk by ODSADENIE, and the two offsets are intersected. If they meet, the pieces are
' trimmed and, when MINIMALNY_RADIUS_V_ROHU is above zero, joined by a fillet arc; if they do not
' meet, a bridging arc through three points closes the gap.
Option Strict Off
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takes L and K sharing a corner vertex, START_P to help locate it, the offset distance
    ''' ODSADENIE and the corner radius MINIMALNY_RADIUS_V_ROHU, and returns 0, 2 or 3 pieces
    ''' depending on the branch taken. A negative MINIMALNY_RADIUS_V_ROHU matches neither the &gt; 0
    ''' nor the = 0 tests. So when the offsets intersect, such a call ends with an empty array
    ''' unless the equal-magnitude shortcut returns first.
    ''' </summary>
    Public Function EKVIDISTANTA_KRUH_PRIAMKA_RIGHT(ByVal L As USECKA, ByVal K As KRUH, ByVal START_P As B, ByVal ODSADENIE As Double, ByVal MINIMALNY_RADIUS_V_ROHU As Double) As OBJEKTY_PROFILU()
        ' priesecnik kruznice a priamky 
        Dim vysledok_objekty(-1) As OBJEKTY_PROFILU
        ' Copy of L re-oriented so that X1Y1 is the common vertex and X2Y2 is L's other end,
        ' giving a direction that points away from the corner.
        Dim P_PARAMETER As USECKA

        Dim index_1 As Integer

        ' definicia priamok
        Dim L_TEMP_1_ARC_TEMP As USECKA

        Dim L_x1y1, L_x2y2 As B
        Dim K_START_P, K_END_P As B

        Dim ROVNOBEZNY_UHOL_K, rovnobezny_uhol_l As Double
        Dim ZORNA_HODNOTA_SKALARNYCH_SUCINOV As Double
        Dim BOD3_K As B
        Dim TEST_K As B
        Dim BOD4_K As B
        Dim EXISTUJE_V_KRUZNICI_K As Boolean
        Dim INDEX3 As Integer
        Dim BOD_K_DOTYKU As B
        Dim OBLUK_LEFT_IN_TEMP As KRUH
        Dim USECKA1_tempo As USECKA
        Dim BOD5_K As B
        Dim BOD6_K As B

        Dim B1_TEMPO As B
        Dim DLZKA_USECKY_RADIUS As Double
        Dim START_P_NA_K_EKV_POTENCIAL As B

        Dim SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA As SPOLOCNY_VRCHOL_EKV_PRVKOV_STR

        ' L's two endpoints and K's start and end points go, with START_P, into
        ' SPOLOCNY_VRCHOL_EKV_PRVKOV. Its SPOLOCNY_BOD becomes the corner vertex that every later
        ' step measures from.
        L_x1y1 = PARAMETER_L_X1Y1(L)
        L_x2y2 = PARAMETER_L_X2Y2(L)

        K_START_P = PARAMETER_C_START_P(K)
        K_END_P = PARAMETER_C_END_P(K)
        SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA = SPOLOCNY_VRCHOL_EKV_PRVKOV(L_x1y1, L_x2y2, K_START_P, K_END_P, START_P)
        ' Without a legitimate shared vertex there is nothing to offset, so the empty array is
        ' returned.
        If SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.LEGITIMITA = False Then
            Return vysledok_objekty
        End If
        ' test ci začiatocny bod je na K alebo nie 
        If SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.LEGITIMITA = True Then
            ' A shared vertex that coincides with START_P within 0.001 also returns the empty
            ' array. This test can only fire for a legitimate vertex, because the illegitimate
            ' case has already returned.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, START_P, 0.001) = True Then
                Return vysledok_objekty
            End If
        End If

        P_PARAMETER.Nazov = "L1_PRE_EKV"
        P_PARAMETER.X1 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD.X
        P_PARAMETER.Y1 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD.Y
        ' OPACNY_BOD_VYBERU_L is called once per coordinate with the same arguments. The point it
        ' returns for the vertex supplies the far end of P_PARAMETER.
        P_PARAMETER.X2 = OPACNY_BOD_VYBERU_L(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, L).X
        P_PARAMETER.Y2 = OPACNY_BOD_VYBERU_L(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, L).Y

        ' Direction angle of L measured outward from the vertex. The next step subtracts 90 from
        ' it to choose the offset side: for example, a direction of 0 shifts both endpoints toward
        ' angle -90.
        rovnobezny_uhol_l = uhol_vektora_v_rovine360(P_PARAMETER)


        ' nájdenie bodu dotyku
        L_TEMP_1_ARC_TEMP = PRIAMKA_Z_DVOCH_BODOV(BOD_V_ROVINE(PARAMETER_L_X2Y2(P_PARAMETER), ODSADENIE, rovnobezny_uhol_l - 90), BOD_V_ROVINE(PARAMETER_L_X1Y1(P_PARAMETER), ODSADENIE, rovnobezny_uhol_l - 90))
        L_TEMP_1_ARC_TEMP.FARBA = Color.Blue
        L_TEMP_1_ARC_TEMP.Hrubka_Ciary = 1

        ' ekv kh
        Dim K_EKV As New KRUH

        ' Side test for the arc. The angle from K's centre to the vertex, plus or minus the value
        ' from SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM (vertex, PARAMETER_C_CENTER_P(K),
        ' PARAMETER_C_STRED_KRUZNICE(K)), places BOD3_K and TEST_K on K's circle at radius
        ' K.Polomer.
        ROVNOBEZNY_UHOL_K = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD)
        ZORNA_HODNOTA_SKALARNYCH_SUCINOV = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, PARAMETER_C_CENTER_P(K), PARAMETER_C_STRED_KRUZNICE(K))
        BOD3_K = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, ROVNOBEZNY_UHOL_K + ZORNA_HODNOTA_SKALARNYCH_SUCINOV)
        BOD3_K.FARBA = Color.Blue
        TEST_K = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, ROVNOBEZNY_UHOL_K - ZORNA_HODNOTA_SKALARNYCH_SUCINOV)
        TEST_K.FARBA = Color.Gray


        ' Only a match of TEST_K with PARAMETER_C_CENTER_P(K) sets the flag True. A BOD3_K match,
        ' or no match at all, leaves it False, and if both match the later TEST_K check decides.
        EXISTUJE_V_KRUZNICI_K = False
        BOD4_K = PARAMETER_C_CENTER_P(K)
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD4_K, BOD3_K, 0.001) = True Then
            EXISTUJE_V_KRUZNICI_K = False
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD4_K, TEST_K, 0.001) = True Then
            EXISTUJE_V_KRUZNICI_K = True
        End If

        ' True grows the radius by ODSADENIE and False shrinks it; for example, K.Polomer 10 with
        ' ODSADENIE 2 gives 12 or 8. Centre, start angle and sweep are copied unchanged, so K_EKV
        ' is concentric with K and spans the same angles. In the False case, an ODSADENIE of
        ' K.Polomer or more yields a radius of zero or below.
        If EXISTUJE_V_KRUZNICI_K = True Then
            K_EKV.nazov = "EKVIDISTANTA_K_LEFT"
            K_EKV.X = K.X
            K_EKV.Y = K.Y
            K_EKV.START_UHOL = K.START_UHOL
            K_EKV.rozstupovy_uhol = K.rozstupovy_uhol
            K_EKV.Polomer = K.Polomer + ODSADENIE
            K_EKV.farba_ciary = Color.Blue
        Else
            K_EKV.nazov = "EKVIDISTANTA_K_LEFT"
            K_EKV.X = K.X
            K_EKV.Y = K.Y
            K_EKV.START_UHOL = K.START_UHOL
            K_EKV.rozstupovy_uhol = K.rozstupovy_uhol
            K_EKV.Polomer = K.Polomer - ODSADENIE
            K_EKV.farba_ciary = Color.Blue
        End If

        ' priesecnik medzi L a K_EKV
        Dim PRIESECNIK_MYS_KRUH_PRIAMKA_STRUKTURA As PRIESECNIK_KRUZNICE_A_USECKY = PRIESECNIK_MYS_KRUH_PRIAMKA(K_EKV, L_TEMP_1_ARC_TEMP)

        Dim BOD_DOTYKU(-1) As B

        ReDim Preserve BOD_DOTYKU(BOD_DOTYKU.Length - 1 + 1)
        BOD_DOTYKU(BOD_DOTYKU.Length - 1) = PRIESECNIK_MYS_KRUH_PRIAMKA_STRUKTURA.priesecnik_p1
        ReDim Preserve BOD_DOTYKU(BOD_DOTYKU.Length - 1 + 1)
        BOD_DOTYKU(BOD_DOTYKU.Length - 1) = PRIESECNIK_MYS_KRUH_PRIAMKA_STRUKTURA.priesecnik_p2

        ' Sorted by distance to the common vertex with the flag False. BOD_DOTYKU(0) in this order
        ' is the point used as the sharp-corner join when MINIMALNY_RADIUS_V_ROHU is 0, although
        ' the loop below does not record which entry passed its test.
        BOD_DOTYKU = BODY_TRIEDENIE_PODLA_VZDIALENOSTI_OD_BODU(BOD_DOTYKU, SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, False)
        ' index_1 counts validated candidates starting from -1. It stays -1 only if neither
        ' candidate lies both on the offset line per BOD_NA_PRIAMKE and on K_EKV per
        ' BOD_NA_OBLUKU_ARC.
        index_1 = -1

        For INDEX3 = 0 To BOD_DOTYKU.Length - 1
            BOD_K_DOTYKU = BOD_DOTYKU(INDEX3)

            ' VB's And does not short-circuit, so both helper calls run for every candidate even
            ' when the first returns False.
            If BOD_NA_PRIAMKE(BOD_K_DOTYKU, L_TEMP_1_ARC_TEMP).VERIFIKATOR = True And BOD_NA_OBLUKU_ARC(BOD_K_DOTYKU, K_EKV) = True Then
                index_1 += 1
            End If
        Next

        Dim BOD_PRIESECNIKA_JE_NA_PRIAMKE_L_A_OBLUKU_K_EKV As Boolean = False


        ' Reduces the count to a flag. Any validated point routes to the trim-and-fillet branch
        ' below; none routes to the bridging-arc branch at the end.
        If index_1 = -1 Then
            BOD_PRIESECNIKA_JE_NA_PRIAMKE_L_A_OBLUKU_K_EKV = False ' priesecnik neexistuje !
        Else
            BOD_PRIESECNIKA_JE_NA_PRIAMKE_L_A_OBLUKU_K_EKV = True  ' priesecnik existuje !
        End If

        If BOD_PRIESECNIKA_JE_NA_PRIAMKE_L_A_OBLUKU_K_EKV = True Then
            ' najdem body dotyku
            If EXISTUJE_V_KRUZNICI_K = False Then


                ' ROVNOBEZNA KRUZNICA A PRIAMKA
                ' hľadanie bodu dotyku
                Dim rovnobezny_uhol_temp_A As Double
                Dim skalarny_sucin_A As Double
                Dim test_podla_magnitudy_K_EKV_temp As Double
                Dim test_podla_magnitudy As Double
                Dim EXISTUJE_V_KRUZNICI_K_EKV As Boolean



                ' BOD5_K and BOD6_K take L_TEMP's X1Y1 as base and are placed at the distance to
                ' K_EKV's centre, at the line angle plus or minus the value returned for (X2Y2,
                ' centre, X1Y1). Whichever lands on the centre within 0.001 sets the side flag,
                ' and a BOD6_K match overrides a BOD5_K match.
                rovnobezny_uhol_temp_A = uhol_vektora_v_rovine360(L_TEMP_1_ARC_TEMP)
                skalarny_sucin_A = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP), PARAMETER_C_STRED_KRUZNICE(K_EKV), PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP))
                BOD5_K = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), DLZKA_USECKY(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), PARAMETER_C_STRED_KRUZNICE(K_EKV)), rovnobezny_uhol_temp_A + skalarny_sucin_A)
                BOD5_K.FARBA = Color.Red

                BOD6_K = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), DLZKA_USECKY(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), PARAMETER_C_STRED_KRUZNICE(K_EKV)), rovnobezny_uhol_temp_A - skalarny_sucin_A)
                BOD6_K.FARBA = Color.Blue


                EXISTUJE_V_KRUZNICI_K_EKV = False
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD5_K, PARAMETER_C_STRED_KRUZNICE(K_EKV), 0.001) = True Then
                    EXISTUJE_V_KRUZNICI_K_EKV = True
                End If
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD6_K, PARAMETER_C_STRED_KRUZNICE(K_EKV), 0.001) = True Then
                    EXISTUJE_V_KRUZNICI_K_EKV = False
                End If

                ' Perpendicular from the offset line to K_EKV's centre. Its length d is the
                ' centre's distance from the line, and its X2Y2 end B1_TEMPO is the base from
                ' which the tangent point is measured along the line.
                USECKA1_tempo = KOLMICA_DO_BODU(L_TEMP_1_ARC_TEMP, PARAMETER_C_STRED_KRUZNICE(K_EKV))
                DLZKA_USECKY_RADIUS = DLZKA_USECKY(USECKA1_tempo)


                ' The fillet centre sits r = MINIMALNY_RADIUS_V_ROHU off the line on the side
                ' chosen by the flag, so its perpendicular distance from K_EKV's centre becomes d
                ' - r or d + r.
                If EXISTUJE_V_KRUZNICI_K_EKV = True Then
                    test_podla_magnitudy_K_EKV_temp = DLZKA_USECKY_RADIUS - MINIMALNY_RADIUS_V_ROHU
                Else
                    test_podla_magnitudy_K_EKV_temp = DLZKA_USECKY_RADIUS + MINIMALNY_RADIUS_V_ROHU
                End If


                ' Inside the arc the fillet centre is R - r from K_EKV's centre, so velkost_c =
                ' sqrt((R - r)^2 - (d ∓ r)^2) is how far along the line the tangent point lies
                ' from B1_TEMPO. Example: R = 8, r = 1, d = 3 on the True side gives sqrt(49 - 4)
                ' ≈ 6.708. When d ∓ r exceeds R - r, the radicand is negative and Sqrt returns
                ' NaN.
                test_podla_magnitudy = K_EKV.Polomer - MINIMALNY_RADIUS_V_ROHU
                Dim velkost_c As Double = Sqrt((test_podla_magnitudy ^ 2) - (test_podla_magnitudy_K_EKV_temp ^ 2))


                B1_TEMPO = PARAMETER_L_X2Y2(USECKA1_tempo)
                B1_TEMPO.FARBA = Color.Red


                ' With r > 0, the tangent point on the line is B1_TEMPO moved velkost_c in the
                ' offset line's own direction. With r = 0 it is the sorted intersection
                ' BOD_DOTYKU(0) instead.
                Dim BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV = New B
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV = BOD_V_ROVINE(B1_TEMPO, velkost_c, uhol_vektora_v_rovine360(L_TEMP_1_ARC_TEMP))
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.FARBA = Color.Blue
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.Popis = "BOD DOTYKU NA L"
                End If
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV = BOD_DOTYKU(0)
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.FARBA = Color.Blue
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.Popis = "BOD DOTYKU NA L"

                End If

                Dim uhol1 As Double = 90
                Dim ROTOVANY_BOD_TEMP As B
                Dim uhol_rot_vektora As Double


                ' Fillet centre: the line tangent point moved r at the line direction + 90. With r
                ' = 0 this is the tangent point itself.
                uhol_rot_vektora = uhol_vektora_v_rovine360(L_TEMP_1_ARC_TEMP) + uhol1


                ROTOVANY_BOD_TEMP = BOD_V_ROVINE(BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV, MINIMALNY_RADIUS_V_ROHU, uhol_rot_vektora)
                ROTOVANY_BOD_TEMP.FARBA = Color.Orange


                ' Tangent point on the arc: the point on K_EKV's circle at radius R in the
                ' direction from its centre to the fillet centre. Arc centre, fillet centre and
                ' this point are therefore collinear.
                Dim B2_LEFT_K_EKV As New B
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    B2_LEFT_K_EKV = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_EKV), K_EKV.Polomer, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), ROTOVANY_BOD_TEMP))
                    B2_LEFT_K_EKV.FARBA = Color.GreenYellow
                    B2_LEFT_K_EKV.Popis = "BOD DOTYKU NA K"
                End If
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    B2_LEFT_K_EKV = BOD_DOTYKU(0)
                    B2_LEFT_K_EKV.FARBA = Color.GreenYellow
                    B2_LEFT_K_EKV.Popis = "BOD DOTYKU NA K"

                End If
                ' koniec najdenia bodu dotyku


                ' hladanie startu
                If DVE_HODNOTY_ROVNOST(test_podla_magnitudy_K_EKV_temp, test_podla_magnitudy, 0.00001) = True Then
                    ' vykreslenie v pripade ak udaj je rovnaky
                    ReDim Preserve vysledok_objekty(1)
                    vysledok_objekty(0).JE_L = False
                    vysledok_objekty(0).JE_K = True
                    vysledok_objekty(0).K = K_EKV


                    Dim SPOLOCNY_BOD_STRUCTURA As SPOLOCNY_BOD_STRUKTURA = SPOLOCNY_BOD(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP), PARAMETER_C_START_P(K_EKV), PARAMETER_C_END_P(K_EKV))
                    BOD3_K = SPOLOCNY_BOD_STRUCTURA.BOD_SPOLOCNY
                    ' K_EKV runs from its end opposite BOD3_K to BOD3_K, and the line then runs
                    ' from BOD3_K to its own opposite end, so the two pieces chain head to tail.
                    Dim START_P_TEMP = OPACNY_BOD_VYBERU_K(BOD3_K, K_EKV)
                    vysledok_objekty(0).START_P = START_P_TEMP

                    vysledok_objekty(0).END_P = BOD3_K
                    ' Normals are built with length 20. In this inner case the arc's right normal
                    ' passes True; the outer case below swaps the arc flags.
                    vysledok_objekty(0).NORMALA_RIGHT = NORMALA_C(K_EKV, 20, True)
                    vysledok_objekty(0).NORMALA_LEFT = NORMALA_C(K_EKV, 20, False)

                    vysledok_objekty(1).JE_L = True
                    vysledok_objekty(1).JE_K = False
                    vysledok_objekty(1).L = L_TEMP_1_ARC_TEMP
                    vysledok_objekty(1).START_P = BOD3_K
                    vysledok_objekty(1).END_P = OPACNY_BOD_VYBERU_L(BOD3_K, L_TEMP_1_ARC_TEMP)
                    vysledok_objekty(1).NORMALA_RIGHT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, True)
                    vysledok_objekty(1).NORMALA_LEFT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, False)

                    Return vysledok_objekty
                End If

                ' zmena hodnot v blizsku
                ' priprava na nahradenie objektu , ak je minimalny polomer>0 a nemaju  priesecnik v sebe 
                L_TEMP_1_ARC_TEMP.X2 = BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.X
                L_TEMP_1_ARC_TEMP.Y2 = BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.Y

                '---------------------------------------------------------------
                Dim PA_ekv_K_OUT As New B
                Dim PB_ekv_K_OUT As New B

                ' PA and PB lie at radius R + ODSADENIE, which equals K.Polomer for this shrunk
                ' arc, at the angles of K_EKV's start and end points. Whichever coincides with the
                ' original vertex within 0.001 identifies the corner end of the arc; if neither
                ' matches, the angle stays 0.
                PA_ekv_K_OUT = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_EKV), K_EKV.Polomer + ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), PARAMETER_C_START_P(K_EKV)))
                PA_ekv_K_OUT.Popis = "PA"
                PA_ekv_K_OUT.FARBA = Color.DarkBlue

                PB_ekv_K_OUT = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_EKV), K_EKV.Polomer + ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), PARAMETER_C_END_P(K_EKV)))
                PB_ekv_K_OUT.Popis = "PB"
                PB_ekv_K_OUT.FARBA = Color.DarkBlue


                Dim uhol_temp_K_EKV As Double = 0
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, PA_ekv_K_OUT, 0.001) = True Then
                    uhol_temp_K_EKV = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), PA_ekv_K_OUT)
                End If

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, PB_ekv_K_OUT, 0.001) = True Then
                    uhol_temp_K_EKV = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), PB_ekv_K_OUT)
                End If
                ' Corner end of K_EKV at radius R. Its opposite end is the fixed start of the
                ' trimmed arc KA_EKV_OUT, which runs from there to the arc tangent point
                ' B2_LEFT_K_EKV.
                START_P_NA_K_EKV_POTENCIAL = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_EKV), K_EKV.Polomer, uhol_temp_K_EKV)
                START_P_NA_K_EKV_POTENCIAL.Popis = "START P_UPRAVENEJ"
                START_P_NA_K_EKV_POTENCIAL.FARBA = Color.Aqua

                Dim START_P_NA_K_EKV_POTENCIAL_OPACNY As B
                START_P_NA_K_EKV_POTENCIAL_OPACNY = OPACNY_BOD_VYBERU_K(START_P_NA_K_EKV_POTENCIAL, K_EKV)

                Dim KA_EKV_OUT As KRUH

                KA_EKV_OUT = OBLUK_START_BODOM_A_CIELOVYM_BODOM(K_EKV, START_P_NA_K_EKV_POTENCIAL_OPACNY, B2_LEFT_K_EKV)

                Dim KB_EKV_OUT As New KRUH
                ' polomer > 0 
                If MINIMALNY_RADIUS_V_ROHU > 0 Then


                    Dim OSA_UHLA_TEMP_KB As USECKA
                    Dim PARAMETER_OBLUKU_KB As Double
                    Dim TROJBOD_KB_EKV As VYSTUP_OBLUK_TROMA_BODMI

                    Dim BODY_KB As B

                    ' Fillet arc. The point r from the fillet centre, along the direction of the
                    ' axis that OSA_UHLA returns for the fillet centre and the two tangent points,
                    ' is the arc's middle point. OBLUK_TROMA_BODMI then fits the arc through the
                    ' line tangent point, that middle point and the arc tangent point with
                    ' tolerance 0.001.
                    OSA_UHLA_TEMP_KB = OSA_UHLA(ROTOVANY_BOD_TEMP, BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV, B2_LEFT_K_EKV)
                    PARAMETER_OBLUKU_KB = uhol_vektora_v_rovine360(OSA_UHLA_TEMP_KB)
                    BODY_KB = BOD_V_ROVINE(ROTOVANY_BOD_TEMP, MINIMALNY_RADIUS_V_ROHU, PARAMETER_OBLUKU_KB)

                    TROJBOD_KB_EKV = OBLUK_TROMA_BODMI(BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV, BODY_KB, B2_LEFT_K_EKV, 0.001)
                    KB_EKV_OUT = TROJBOD_KB_EKV.K
                    KB_EKV_OUT.farba_ciary = Color.Red
                End If

                ' ak polomer je rovny kruhu
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    KB_EKV_OUT.nazov = "POMOCNY OBLUK LEFT IN OUT=FALSE"
                    KB_EKV_OUT.X = ROTOVANY_BOD_TEMP.X
                    KB_EKV_OUT.Y = ROTOVANY_BOD_TEMP.Y
                    KB_EKV_OUT.Polomer = MINIMALNY_RADIUS_V_ROHU
                    KB_EKV_OUT.farba_ciary = Color.Red
                    KB_EKV_OUT.START_UHOL = 0
                    KB_EKV_OUT.rozstupovy_uhol = 360
                    KB_EKV_OUT.farba_ciary = Color.Red
                End If

                ' Three pieces chained head to tail: the trimmed arc ending at B2_LEFT_K_EKV, the
                ' fillet from B2_LEFT_K_EKV to its other end, then the trimmed line from its
                ' tangent end X2Y2 back to X1Y1.
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    '-------------------------------------------------------------------
                    ReDim Preserve vysledok_objekty(2)
                    vysledok_objekty(0).JE_K = True
                    vysledok_objekty(0).JE_L = False
                    vysledok_objekty(0).K = KA_EKV_OUT
                    vysledok_objekty(0).START_P = OPACNY_BOD_VYBERU_K(B2_LEFT_K_EKV, KA_EKV_OUT)
                    vysledok_objekty(0).END_P = B2_LEFT_K_EKV
                    vysledok_objekty(0).NORMALA_RIGHT = NORMALA_C(KA_EKV_OUT, 20, True)
                    vysledok_objekty(0).NORMALA_LEFT = NORMALA_C(KA_EKV_OUT, 20, False)

                    vysledok_objekty(1).JE_L = False
                    vysledok_objekty(1).JE_K = True
                    vysledok_objekty(1).K = KB_EKV_OUT
                    vysledok_objekty(1).START_P = B2_LEFT_K_EKV
                    vysledok_objekty(1).END_P = OPACNY_BOD_VYBERU_K(B2_LEFT_K_EKV, KB_EKV_OUT)
                    vysledok_objekty(1).NORMALA_RIGHT = NORMALA_C(KB_EKV_OUT, 20, True)
                    vysledok_objekty(1).NORMALA_LEFT = NORMALA_C(KB_EKV_OUT, 20, False)

                    vysledok_objekty(2).JE_L = True
                    vysledok_objekty(2).JE_K = False
                    vysledok_objekty(2).L = L_TEMP_1_ARC_TEMP
                    vysledok_objekty(2).START_P = PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP)
                    vysledok_objekty(2).END_P = PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP)
                    vysledok_objekty(2).NORMALA_RIGHT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, True)
                    vysledok_objekty(2).NORMALA_LEFT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, False)

                    Return vysledok_objekty
                End If

                ' Sharp corner: the trimmed arc ends at BOD_DOTYKU(0), and the line starts there
                ' and runs to its opposite end. Both tangent points were set to that same point,
                ' so arc and line meet without a fillet.
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    ReDim Preserve vysledok_objekty(1)
                    vysledok_objekty(0).JE_K = True
                    vysledok_objekty(0).JE_L = False
                    vysledok_objekty(0).K = KA_EKV_OUT
                    vysledok_objekty(0).START_P = OPACNY_BOD_VYBERU_K(BOD_DOTYKU(0), KA_EKV_OUT)
                    vysledok_objekty(0).END_P = BOD_DOTYKU(0)
                    vysledok_objekty(0).NORMALA_RIGHT = NORMALA_C(KA_EKV_OUT, 20, True)
                    vysledok_objekty(0).NORMALA_LEFT = NORMALA_C(KA_EKV_OUT, 20, False)

                    vysledok_objekty(1).JE_L = True
                    vysledok_objekty(1).JE_K = False
                    vysledok_objekty(1).L = L_TEMP_1_ARC_TEMP
                    vysledok_objekty(1).START_P = BOD_DOTYKU(0)
                    vysledok_objekty(1).END_P = OPACNY_BOD_VYBERU_L(BOD_DOTYKU(0), L_TEMP_1_ARC_TEMP)
                    vysledok_objekty(1).NORMALA_RIGHT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, True)
                    vysledok_objekty(1).NORMALA_LEFT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, False)

                    Return vysledok_objekty
                End If

            End If


            ' KRUZNICA VONKAJSIA 
            If EXISTUJE_V_KRUZNICI_K = True Then

                Dim rovnobezny_uhol_temp_A As Double
                Dim skalarny_sucin_A As Double
                Dim test_podla_magnitudy_K_EKV_temp As Double
                Dim test_podla_magnitudy As Double
                Dim EXISTUJE_V_KRUZNICI_K_EKV As Boolean


                rovnobezny_uhol_temp_A = uhol_vektora_v_rovine360(L_TEMP_1_ARC_TEMP)
                skalarny_sucin_A = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP), PARAMETER_C_STRED_KRUZNICE(K_EKV), PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP))
                BOD5_K = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), DLZKA_USECKY(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), PARAMETER_C_STRED_KRUZNICE(K_EKV)), rovnobezny_uhol_temp_A + skalarny_sucin_A)
                BOD5_K.FARBA = Color.Yellow

                BOD6_K = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), DLZKA_USECKY(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), PARAMETER_C_STRED_KRUZNICE(K_EKV)), rovnobezny_uhol_temp_A - skalarny_sucin_A)
                BOD6_K.FARBA = Color.Orange
                ' EXISTUJE V KRUZNICI ?
                EXISTUJE_V_KRUZNICI_K_EKV = False
                ' Same side test as the inner case, with BOD6_K again overriding BOD5_K when both
                ' land on K_EKV's centre.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD5_K, PARAMETER_C_STRED_KRUZNICE(K_EKV), 0.001) = True Then
                    EXISTUJE_V_KRUZNICI_K_EKV = True
                End If
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD6_K, PARAMETER_C_STRED_KRUZNICE(K_EKV), 0.001) = True Then
                    EXISTUJE_V_KRUZNICI_K_EKV = False
                End If

                USECKA1_tempo = KOLMICA_DO_BODU(L_TEMP_1_ARC_TEMP, PARAMETER_C_STRED_KRUZNICE(K_EKV))
                DLZKA_USECKY_RADIUS = DLZKA_USECKY(USECKA1_tempo)

                If EXISTUJE_V_KRUZNICI_K_EKV = True Then
                    test_podla_magnitudy_K_EKV_temp = DLZKA_USECKY_RADIUS - MINIMALNY_RADIUS_V_ROHU
                Else
                    test_podla_magnitudy_K_EKV_temp = DLZKA_USECKY_RADIUS + MINIMALNY_RADIUS_V_ROHU
                End If

                ' External tangency: for example, R = 12, r = 1, d = 5 on the True side gives
                ' velkost_c = sqrt(169 - 16) ≈ 12.369.
                test_podla_magnitudy = K_EKV.Polomer + MINIMALNY_RADIUS_V_ROHU
                Dim velkost_c As Double = Sqrt((test_podla_magnitudy ^ 2) - (test_podla_magnitudy_K_EKV_temp ^ 2))


                B1_TEMPO = PARAMETER_L_X2Y2(USECKA1_tempo)
                B1_TEMPO.FARBA = Color.Red

                Dim BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV = New B
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    ' The +180 measures the tangent point against the offset line's direction, the
                    ' opposite way from the inner case.
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV = BOD_V_ROVINE(B1_TEMPO, velkost_c, uhol_vektora_v_rovine360(L_TEMP_1_ARC_TEMP) + 180)
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.FARBA = Color.Blue
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.Popis = "BOD DOTYKU NA L"
                End If
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV = BOD_DOTYKU(0)
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.FARBA = Color.Blue
                    BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.Popis = "BOD DOTYKU NA L"
                End If




                Dim uhol1 As Double = 90
                Dim ROTOVANY_BOD_TEMP As B
                Dim uhol_rot_vektora As Double

                uhol_rot_vektora = uhol_vektora_v_rovine360(L_TEMP_1_ARC_TEMP) + uhol1
                ROTOVANY_BOD_TEMP = BOD_V_ROVINE(BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV, MINIMALNY_RADIUS_V_ROHU, uhol_rot_vektora)
                ROTOVANY_BOD_TEMP.FARBA = Color.Orange

                Dim B2_LEFT_K_EKV As New B
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    B2_LEFT_K_EKV = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_EKV), K_EKV.Polomer, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), ROTOVANY_BOD_TEMP))
                    B2_LEFT_K_EKV.FARBA = Color.GreenYellow
                    B2_LEFT_K_EKV.Popis = "BOD DOTYKU NA K"
                End If
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    B2_LEFT_K_EKV = BOD_DOTYKU(0)
                    B2_LEFT_K_EKV.FARBA = Color.GreenYellow
                    B2_LEFT_K_EKV.Popis = "BOD DOTYKU NA K"
                End If

                ' hladanie startu
                If DVE_HODNOTY_ROVNOST(test_podla_magnitudy_K_EKV_temp, test_podla_magnitudy, 0.00001) = True Then
                    ' vykreslenie v pripade ak udaj je rovnaky
                    ReDim Preserve vysledok_objekty(1)
                    vysledok_objekty(0).JE_L = False
                    vysledok_objekty(0).JE_K = True
                    vysledok_objekty(0).K = K_EKV


                    Dim SPOLOCNY_BOD_STRUCTURA As SPOLOCNY_BOD_STRUKTURA = SPOLOCNY_BOD(PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP), PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP), PARAMETER_C_START_P(K_EKV), PARAMETER_C_END_P(K_EKV))
                    BOD3_K = SPOLOCNY_BOD_STRUCTURA.BOD_SPOLOCNY
                    Dim START_P_TEMP = OPACNY_BOD_VYBERU_K(BOD3_K, K_EKV)
                    vysledok_objekty(0).START_P = START_P_TEMP

                    vysledok_objekty(0).END_P = BOD3_K
                    ' The arc normal flags are swapped relative to the inner case (right passes
                    ' False), while the line normals keep the same flags.
                    vysledok_objekty(0).NORMALA_RIGHT = NORMALA_C(K_EKV, 20, False)
                    vysledok_objekty(0).NORMALA_LEFT = NORMALA_C(K_EKV, 20, True)

                    vysledok_objekty(1).JE_L = True
                    vysledok_objekty(1).JE_K = False
                    vysledok_objekty(1).L = L_TEMP_1_ARC_TEMP
                    vysledok_objekty(1).START_P = BOD3_K
                    vysledok_objekty(1).END_P = OPACNY_BOD_VYBERU_L(BOD3_K, L_TEMP_1_ARC_TEMP)
                    vysledok_objekty(1).NORMALA_RIGHT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, True)
                    vysledok_objekty(1).NORMALA_LEFT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, False)

                    Return vysledok_objekty
                End If

                ' zmena hodnot v blizsku
                ' priprava na nahradenie objektu , ak je minimalny polomer>0 a nemaju  priesecnik v sebe 
                L_TEMP_1_ARC_TEMP.X2 = BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.X
                L_TEMP_1_ARC_TEMP.Y2 = BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV.Y

                '---------------------------------------------------------------
                Dim PA_ekv_K_IN As New B
                Dim PB_ekv_K_IN As New B

                ' PA and PB at R - ODSADENIE, which equals K.Polomer for the grown arc, again
                ' recover which end of K_EKV sits at the original vertex.
                PA_ekv_K_IN = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_EKV), K_EKV.Polomer - ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), PARAMETER_C_START_P(K_EKV)))
                PA_ekv_K_IN.Popis = "PA"
                PA_ekv_K_IN.FARBA = Color.DarkBlue

                PB_ekv_K_IN = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_EKV), K_EKV.Polomer - ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), PARAMETER_C_END_P(K_EKV)))
                PB_ekv_K_IN.Popis = "PB"
                PB_ekv_K_IN.FARBA = Color.DarkBlue

                Dim uhol_temp_K_EKV As Double = 0
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, PA_ekv_K_IN, 0.001) = True Then
                    uhol_temp_K_EKV = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), PA_ekv_K_IN)
                End If

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, PB_ekv_K_IN, 0.001) = True Then
                    uhol_temp_K_EKV = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), PB_ekv_K_IN)
                End If
                START_P_NA_K_EKV_POTENCIAL = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_EKV), K_EKV.Polomer, uhol_temp_K_EKV)
                START_P_NA_K_EKV_POTENCIAL.Popis = "START P_UPRAVENEJ"
                START_P_NA_K_EKV_POTENCIAL.FARBA = Color.Aqua

                Dim START_P_NA_K_EKV_POTENCIAL_OPACNY As B
                START_P_NA_K_EKV_POTENCIAL_OPACNY = OPACNY_BOD_VYBERU_K(START_P_NA_K_EKV_POTENCIAL, K_EKV)

                Dim KA_EKV_OUT As KRUH

                ' The trimmed arc again runs from the end opposite the corner to the arc tangent
                ' point.
                KA_EKV_OUT = OBLUK_START_BODOM_A_CIELOVYM_BODOM(K_EKV, START_P_NA_K_EKV_POTENCIAL_OPACNY, B2_LEFT_K_EKV)

                Dim KB_EKV_OUT As New KRUH

                ' polomer je >0
                If MINIMALNY_RADIUS_V_ROHU > 0 Then

                    Dim OSA_UHLA_TEMP_KB As USECKA
                    Dim PARAMETER_OBLUKU_KB As Double
                    Dim TROJBOD_KB_EKV As VYSTUP_OBLUK_TROMA_BODMI

                    Dim BODY_KB As B

                    OSA_UHLA_TEMP_KB = OSA_UHLA(ROTOVANY_BOD_TEMP, BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV, B2_LEFT_K_EKV)
                    PARAMETER_OBLUKU_KB = uhol_vektora_v_rovine360(OSA_UHLA_TEMP_KB)
                    BODY_KB = BOD_V_ROVINE(ROTOVANY_BOD_TEMP, MINIMALNY_RADIUS_V_ROHU, PARAMETER_OBLUKU_KB)

                    TROJBOD_KB_EKV = OBLUK_TROMA_BODMI(BOD1_ROVNOBEZNEJ_KRUZNICE_LEFT_K_EKV, BODY_KB, B2_LEFT_K_EKV, 0.001)
                    KB_EKV_OUT = TROJBOD_KB_EKV.K
                    KB_EKV_OUT.farba_ciary = Color.Red
                End If

                ' polomer rovny nule
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    KB_EKV_OUT.nazov = "POMOCNY OBLUK LEFT IN OUT=FALSE"
                    KB_EKV_OUT.X = ROTOVANY_BOD_TEMP.X
                    KB_EKV_OUT.Y = ROTOVANY_BOD_TEMP.Y
                    KB_EKV_OUT.Polomer = MINIMALNY_RADIUS_V_ROHU
                    KB_EKV_OUT.farba_ciary = Color.Red
                    KB_EKV_OUT.START_UHOL = 0
                    KB_EKV_OUT.rozstupovy_uhol = 360
                    KB_EKV_OUT.farba_ciary = Color.Red
                End If

                ' vYKRESLENIE
                ' v pripade,ze  priesecnik nemaju
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    '-------------------------------------------------------------------
                    ReDim Preserve vysledok_objekty(2)
                    vysledok_objekty(0).JE_K = True
                    vysledok_objekty(0).JE_L = False
                    vysledok_objekty(0).K = KA_EKV_OUT
                    vysledok_objekty(0).START_P = OPACNY_BOD_VYBERU_K(B2_LEFT_K_EKV, KA_EKV_OUT)
                    vysledok_objekty(0).END_P = B2_LEFT_K_EKV
                    vysledok_objekty(0).NORMALA_RIGHT = NORMALA_C(KA_EKV_OUT, 20, False)
                    vysledok_objekty(0).NORMALA_LEFT = NORMALA_C(KA_EKV_OUT, 20, True)

                    vysledok_objekty(1).JE_L = False
                    vysledok_objekty(1).JE_K = True
                    vysledok_objekty(1).K = KB_EKV_OUT
                    vysledok_objekty(1).START_P = B2_LEFT_K_EKV
                    vysledok_objekty(1).END_P = OPACNY_BOD_VYBERU_K(B2_LEFT_K_EKV, KB_EKV_OUT)
                    vysledok_objekty(1).NORMALA_RIGHT = NORMALA_C(KB_EKV_OUT, 20, True)
                    vysledok_objekty(1).NORMALA_LEFT = NORMALA_C(KB_EKV_OUT, 20, False)

                    vysledok_objekty(2).JE_L = True
                    vysledok_objekty(2).JE_K = False
                    vysledok_objekty(2).L = L_TEMP_1_ARC_TEMP
                    vysledok_objekty(2).START_P = PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP)
                    vysledok_objekty(2).END_P = PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP)
                    vysledok_objekty(2).NORMALA_RIGHT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, True)
                    vysledok_objekty(2).NORMALA_LEFT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, False)

                    Return vysledok_objekty
                End If

                '------------------------------------------------------------------
                ' v pripade minimalneho polomera==o
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    ReDim Preserve vysledok_objekty(1)
                    vysledok_objekty(0).JE_K = True
                    vysledok_objekty(0).JE_L = False
                    vysledok_objekty(0).K = KA_EKV_OUT
                    vysledok_objekty(0).START_P = OPACNY_BOD_VYBERU_K(BOD_DOTYKU(0), KA_EKV_OUT)
                    vysledok_objekty(0).END_P = BOD_DOTYKU(0)
                    vysledok_objekty(0).NORMALA_RIGHT = NORMALA_C(KA_EKV_OUT, 20, False)
                    vysledok_objekty(0).NORMALA_LEFT = NORMALA_C(KA_EKV_OUT, 20, True)

                    vysledok_objekty(1).JE_L = True
                    vysledok_objekty(1).JE_K = False
                    vysledok_objekty(1).L = L_TEMP_1_ARC_TEMP
                    vysledok_objekty(1).START_P = BOD_DOTYKU(0)
                    vysledok_objekty(1).END_P = OPACNY_BOD_VYBERU_L(BOD_DOTYKU(0), L_TEMP_1_ARC_TEMP)
                    vysledok_objekty(1).NORMALA_RIGHT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, True)
                    vysledok_objekty(1).NORMALA_LEFT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, False)

                    Return vysledok_objekty
                End If

            End If

        End If

        ' No candidate lies on both offsets, so instead of trimming, the offset line and the
        ' offset arc are joined by a bridging arc.
        If BOD_PRIESECNIKA_JE_NA_PRIAMKE_L_A_OBLUKU_K_EKV = False Then
            ' ak bod sa nenachadza v obluku
            Dim BOD7_cvalovy_na_L As B
            Dim BOD8_V_KRUHU_K_EKV As B
            Dim K_PRIESECNIK_PAR_3 As B
            Dim k_eki As B
            Dim l_eki As B
            Dim Vzdialenost_start_do_stredu As Double

            Dim POLOMER As Double
            Dim UHOL_TEMP_TRI As Double

            Dim SKARALNY_SUCIN_EKV_KRUH_PRIAMKA As Double


            BOD7_cvalovy_na_L = PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP)
            BOD8_V_KRUHU_K_EKV = Nothing
            K_PRIESECNIK_PAR_3 = Nothing
            ' pomocna
            Vzdialenost_start_do_stredu = DLZKA_USECKY(PARAMETER_C_STRED_KRUZNICE(K), SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD)
            ' BOD3_K and BOD4_K sit at radii K.Polomer - ODSADENIE and K.Polomer + ODSADENIE, in
            ' the direction from K's centre to the vertex. Comparing them with K_EKV's start and
            ' end points re-derives which radius K_EKV received.
            UHOL_TEMP_TRI = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD)

            BOD3_K = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer - ODSADENIE, UHOL_TEMP_TRI)
            BOD3_K.FARBA = Color.Red
            BOD4_K = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer + ODSADENIE, UHOL_TEMP_TRI)
            BOD4_K.FARBA = Color.Blue

            k_eki = PARAMETER_C_START_P(K_EKV)  ' MOZE BYT POUZITY NA PRVY PARAMETER V PRIAMKE ALEBO AJ NA KRUHU
            l_eki = PARAMETER_C_END_P(K_EKV)     ' MOZE BYT POUZITY NA PRVY PARAMETER V PRIAMKE ALEBO AJ NA KRUHU

            ' Here True means K_EKV's corner end lies at K.Polomer - ODSADENIE. That is the
            ' opposite of the flag's first use, where True grew the radius. A BOD4_K match
            ' overrides a BOD3_K match.
            EXISTUJE_V_KRUZNICI_K = False
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD3_K, k_eki, 0.001) = True Or BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD3_K, l_eki, 0.001) = True Then
                EXISTUJE_V_KRUZNICI_K = True
            End If
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD4_K, k_eki, 0.001) = True Or BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD4_K, l_eki, 0.001) = True Then
                EXISTUJE_V_KRUZNICI_K = False
            End If


            ' Grown arc: BOD8_V_KRUHU_K_EKV is the corner end of K_EKV, at radius K.Polomer +
            ' ODSADENIE toward the vertex.
            If EXISTUJE_V_KRUZNICI_K = False Then

                ' definicia kruznice mimo ekvidistantu 
                k_eki = PARAMETER_C_STRED_KRUZNICE(K_EKV)
                POLOMER = K.Polomer + ODSADENIE
                UHOL_TEMP_TRI = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD)
                BOD8_V_KRUHU_K_EKV = BOD_V_ROVINE(k_eki, POLOMER, UHOL_TEMP_TRI)


                ' bod ktory zvera s okrajom aj bodom stredu uhol 90 stupnov
                l_eki = PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP)
                SKARALNY_SUCIN_EKV_KRUH_PRIAMKA = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(l_eki, BOD8_V_KRUHU_K_EKV, SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD)

                UHOL_TEMP_TRI = uhol_vektora_v_rovine360(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, l_eki)
                ' Middle point of the bridge: ODSADENIE from the vertex, turned from the direction
                ' toward l_eki by half the value returned for (l_eki, BOD8_V_KRUHU_K_EKV, vertex).
                ' For example, direction 0 and a value of 90 put it at -45.
                K_PRIESECNIK_PAR_3 = BOD_V_ROVINE(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, ODSADENIE, UHOL_TEMP_TRI - (SKARALNY_SUCIN_EKV_KRUH_PRIAMKA / 2))

                K_PRIESECNIK_PAR_3.FARBA = Color.Red

                ' Arc through l_eki, the middle point and BOD8_V_KRUHU_K_EKV with tolerance 0.001;
                ' only its K member is kept.
                OBLUK_LEFT_IN_TEMP = OBLUK_TROMA_BODMI(l_eki, K_PRIESECNIK_PAR_3, BOD8_V_KRUHU_K_EKV, 0.001).K
                OBLUK_LEFT_IN_TEMP.farba_ciary = Color.Red


                ' Pieces: the whole K_EKV ending at BOD8_V_KRUHU_K_EKV, the bridge from there to
                ' l_eki, then the untrimmed offset line from X2Y2 to X1Y1, chained head to tail.
                ReDim Preserve vysledok_objekty(2)
                vysledok_objekty(0).JE_K = True
                vysledok_objekty(0).JE_L = False
                vysledok_objekty(0).K = K_EKV
                vysledok_objekty(0).START_P = OPACNY_BOD_VYBERU_K(BOD8_V_KRUHU_K_EKV, K_EKV)
                vysledok_objekty(0).END_P = BOD8_V_KRUHU_K_EKV
                ' For the grown arc, the K_EKV right normal passes False, matching the outer
                ' fillet case.
                vysledok_objekty(0).NORMALA_RIGHT = NORMALA_C(K_EKV, 20, False)
                vysledok_objekty(0).NORMALA_LEFT = NORMALA_C(K_EKV, 20, True)

                vysledok_objekty(1).JE_K = True
                vysledok_objekty(1).JE_L = False
                vysledok_objekty(1).K = OBLUK_LEFT_IN_TEMP
                vysledok_objekty(1).START_P = BOD8_V_KRUHU_K_EKV
                vysledok_objekty(1).END_P = l_eki
                vysledok_objekty(1).NORMALA_RIGHT = NORMALA_C(OBLUK_LEFT_IN_TEMP, 20, False)
                vysledok_objekty(1).NORMALA_LEFT = NORMALA_C(OBLUK_LEFT_IN_TEMP, 20, True)

                vysledok_objekty(2).JE_L = True
                vysledok_objekty(2).JE_K = False
                vysledok_objekty(2).L = L_TEMP_1_ARC_TEMP
                vysledok_objekty(2).START_P = PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP)
                vysledok_objekty(2).END_P = PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP)
                vysledok_objekty(2).NORMALA_RIGHT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, True)
                vysledok_objekty(2).NORMALA_LEFT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, False)

                Return vysledok_objekty
            End If


            ' Shrunk arc: the same construction at radius K.Polomer - ODSADENIE. Only the K_EKV
            ' normal flags differ; the bridge and line normals are the same as in the grown case.
            If EXISTUJE_V_KRUZNICI_K = True Then
                ' definicia kruznice mimo ekvidistantu 
                k_eki = PARAMETER_C_STRED_KRUZNICE(K_EKV)
                POLOMER = K.Polomer - ODSADENIE
                UHOL_TEMP_TRI = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_EKV), SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD)
                BOD8_V_KRUHU_K_EKV = BOD_V_ROVINE(k_eki, POLOMER, UHOL_TEMP_TRI)


                ' bod ktory zvera s okrajom aj bodom stredu uhol 90 stupnov
                l_eki = PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP)
                SKARALNY_SUCIN_EKV_KRUH_PRIAMKA = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(l_eki, BOD8_V_KRUHU_K_EKV, SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD)

                UHOL_TEMP_TRI = uhol_vektora_v_rovine360(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, l_eki)

                K_PRIESECNIK_PAR_3 = BOD_V_ROVINE(SPOLOCNY_VRCHOL_EKV_PRVKOV_STRUKTURA.SPOLOCNY_BOD, ODSADENIE, UHOL_TEMP_TRI - (SKARALNY_SUCIN_EKV_KRUH_PRIAMKA / 2))
                K_PRIESECNIK_PAR_3.FARBA = Color.Red

                OBLUK_LEFT_IN_TEMP = OBLUK_TROMA_BODMI(l_eki, K_PRIESECNIK_PAR_3, BOD8_V_KRUHU_K_EKV, 0.001).K
                OBLUK_LEFT_IN_TEMP.farba_ciary = Color.Red


                ReDim Preserve vysledok_objekty(2)
                vysledok_objekty(0).JE_K = True
                vysledok_objekty(0).JE_L = False
                vysledok_objekty(0).K = K_EKV
                vysledok_objekty(0).START_P = OPACNY_BOD_VYBERU_K(BOD8_V_KRUHU_K_EKV, K_EKV)
                vysledok_objekty(0).END_P = BOD8_V_KRUHU_K_EKV
                vysledok_objekty(0).NORMALA_RIGHT = NORMALA_C(K_EKV, 20, True)
                vysledok_objekty(0).NORMALA_LEFT = NORMALA_C(K_EKV, 20, False)

                vysledok_objekty(1).JE_K = True
                vysledok_objekty(1).JE_L = False
                vysledok_objekty(1).K = OBLUK_LEFT_IN_TEMP
                vysledok_objekty(1).START_P = BOD8_V_KRUHU_K_EKV
                vysledok_objekty(1).END_P = l_eki
                vysledok_objekty(1).NORMALA_RIGHT = NORMALA_C(OBLUK_LEFT_IN_TEMP, 20, False)
                vysledok_objekty(1).NORMALA_LEFT = NORMALA_C(OBLUK_LEFT_IN_TEMP, 20, True)

                vysledok_objekty(2).JE_L = True
                vysledok_objekty(2).JE_K = False
                vysledok_objekty(2).L = L_TEMP_1_ARC_TEMP
                vysledok_objekty(2).START_P = PARAMETER_L_X2Y2(L_TEMP_1_ARC_TEMP)
                vysledok_objekty(2).END_P = PARAMETER_L_X1Y1(L_TEMP_1_ARC_TEMP)
                vysledok_objekty(2).NORMALA_RIGHT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, True)
                vysledok_objekty(2).NORMALA_LEFT = NORMALA_L(L_TEMP_1_ARC_TEMP, 20, False)

                Return vysledok_objekty

            End If

        End If


        ' Reached only when the offsets intersect, MINIMALNY_RADIUS_V_ROHU is negative and the
        ' equal-magnitude shortcut did not return; the array is still empty here.
        Return vysledok_objekty
    End Function




End Class
