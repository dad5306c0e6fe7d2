' Cancels every pending drawing instruction, approximates four control points with a chain of
' lines and arcs, and adds such a chain to the sketch as separate line and circle geometry.
' ZRUS_VSETKY_INSTRUKCIE empties the shared marker arrays, runs each instruction's own cancel
' routine, and then redraws with KRESLIC. SPLINE returns an OBJEKTY_PROFILU array in path order.
' Each item is flagged either JE_L (a line in L) or JE_K (an arc in K), and carries its START_P
' and END_P. PRIPOJ_OBJEKTY_PROFILU_AKO_GEOMETRIU_DO_SKICE takes such an array, splits it by that
' flag, restyles and renames the pieces, and passes them to the sketch's line and circle
' collections.
Imports System.Math
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Public G2 As Graphics


    Public MINI_SIPKA() As MINI_SIPKA_STR
    Public ZNACKA_OBYCAJNA_SIPKA() As ZNACKA_OBYCAJNA_SIPKA_STR

    ''' <summary>
    ''' Set while a dimensioning instruction is active; ZRUS_INSTRUKCIU_KOTOVANIE clears it.
    ''' </summary>
    Public KOTOVANIE As Boolean

    Public Sub ZRUS_VSETKY_INSTRUKCIE()

        ' The wait cursor covers the whole run of cancel routines below and is put back just
        ' before the redraw.
        Me.Cursor = Cursors.WaitCursor

        VYNULUJ_VSETKY_DETEKOVANE_PRVKY()

        Casovac_zastavenia_mysi.Enabled = False '*******************************************************************************

        '---------------------------------------
        ReDim Preserve ZNACKA_BODU(-1)
        ' ReDim to upper bound -1 leaves these marker arrays empty (Length 0) rather than Nothing,
        ' so code that grows them with ReDim Preserve or reads Length keeps working after the
        ' reset.
        ReDim Preserve ZNACKA_OBYCAJNA_SIPKA(-1)
        ReDim Preserve MINI_SIPKA(-1)
        ReDim Preserve ZNACKA_SIPKA_VEKTORA(-1)
        '----------------------------------------
        ZRUS_INSTRUKCIU_NASTAVENIE_CIARY()
        ZRUS_INSTRUKCIU_KRESLENIE_BODU()
        ZRUS_INSTRUKCIU_KRESLI_USECKU()
        ZRUS_INSTRUKCIU_KRESLI_KRUZNICU()
        ZRUS_INSTRUKCIU_N_UHOLNIK()
        ZRUS_INSTRUKCIU_OBLUK_TROMA_BODMI()
        ZRUS_INSTRUKCIU_KRUZNICA_START_BODOM_A_STREDOM()
        ZRUS_INSTRUKCIU_ZAOBLENIE_DVOCH_PRIAMOK()
        ZRUS_INSTRUKCIU_ZRAZIT_HRANU()
        ZRUS_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH()
        ZRUS_INSTRUKCIU_ZAOBLI_KRUH_KRUH()
        ZRUS_INSTRUKCIU_ZRKADLENIE()
        ZRUS_INSTRUKCIU_KOLMICA()
        ZRUS_INSTRUKCIU_VKLADANIE_TEXTU()
        ZRUS_INSTRUKCIU_STRIHANIE_PRVKOV()
        ZRUS_INSTRUKCIU_LINEARNE_POLE()
        ZRUS_INSTRUKCIU_KRUHOVE_POLE()
        ZRUS_INSTRUKCIU_TVORBA_UNIVERZALNEHO_PROFILU()
        ZRUS_INSTRUKCIU_EKVIDISTANTA()
        ZRUS_INSTRUKCIU_DEFINICIA_NULOVEHO_BODU()

        ' The cancel routines run one after another, each clearing its own instruction's state,
        ' and the order here is the only sequencing between them.
        ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()

        ZRUS_INSTRUKCIU_POLOTOVAR()
        ZRUS_INSTRUKCIU_POSTUP()

        ZRUS_INSTRUKCIU_CNC_KOD()

        ZRUS_INSTRUKCIU_HYSTORIA_LIST()
        ZRUS_INSTRUKCIU_GRID_SETTING()

        ZRUS_INSTRUKCIU_SELEKTOVANIE_PRVKOV()
        ZRUS_INSTRUKCIU_ULOZIT_SPRITE()
        ZRUS_INSTRUKCIU_PRIPOJIT_SPRITE()
        ZRUS_INSTRUKCIU_PRIPOJIT_SPRITE_NA_PROFIL()

        ZRUS_INSTRUKCIU_ZMENA_JAZYKA()
        ZRUS_INSTRUKCIU_NOVY_POHLAD()

        ZRUS_INSTRUKCIU_DXF_IMPORT()

        ZRUS_INSTRUKCIU_REGISTRACIA()


        ZRUS_INSTRUKCIU_DEFINOVANIE_BODU_KLAVESNICOU()

        ZRUS_INSTRUKCIU_ZMENA_MIERKY()

        ZRUS_INSTRUKCIU_POSUNUTIE()

        ZRUS_INSTRUKCIU_KOTOVANIE()

        ZRUS_INSTRUKCIU_KVADRATURA()

        Me.Cursor = Cursors.Arrow


        ' The redraw runs only after all instruction state is cleared, so no leftover markers or
        ' previews are painted.
        Call KRESLIC()

    End Sub
    Public Sub ZRUS_INSTRUKCIU_KOTOVANIE()

        ' The form is closed only when an instance is already open, because referring to the
        ' default instance Form_KOTA_HODNOTA would otherwise create one just to close it.
        If Application.OpenForms.OfType(Of Form_KOTA_HODNOTA).Any Then
            Form_KOTA_HODNOTA.Close()
        Else

        End If

        KOTOVANIE = False

    End Sub





    Private Sub Panel1_CausesValidationChanged(sender As Object, e As EventArgs) Handles Panel1.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' TYP 0 rounds the polygon P1-P2-P3-P4 itself, TYP 1 rounds a polygon through points derived
    ''' from midpoints, and TYP 2 always returns the straight line P1-P4. Every degenerate case also
    ''' falls back to that single line, so callers always get at least one element.
    ''' </summary>
    Public Function SPLINE(P1 As B, P2 As B, P3 As B, P4 As B, TOLERANCIA As Double, TYP As Integer) As OBJEKTY_PROFILU()

        Dim REZULTAT(-1) As OBJEKTY_PROFILU

        Dim BY_SA As Boolean
        Dim VZDIALENOST_1_2, VZDIALENOST_2_3, VZDIALENOST_3_4 As Double
        Dim V(2) As USECKA

        Dim OBJEKT_L As OBJEKTY_PROFILU


        Dim L1_1, L1_2, L1_3, L2_1, L2_2, L2_3, L3_1, L3_2, L3_3 As USECKA

        Dim L1_1_strana_2 As USECKA
        Dim L2_3_strana_2 As USECKA


        Dim strana_A As USECKA
        Dim strana_L As B
        Dim Strana_B As USECKA
        Dim Strana_C As USECKA


        Dim K1 As KRUH
        Dim K1_T As B
        Dim K1_S As B
        Dim K1_Start_P As B
        Dim K1_End_P As B

        Dim K2 As KRUH
        Dim K2_T As B
        Dim K2_S As B
        Dim K2_Start_P As B
        Dim K2_End_P As B

        Dim U1 As USECKA
        Dim U2 As USECKA
        Dim U3 As USECKA
        Dim U4 As USECKA

        Dim DOBA_Fillet_1 As Double
        Dim DOBA_Fillet_2 As Double
        Dim DOBA_Fillet_3 As Double
        Dim R_zaoblenia As Double

        Dim P1_pre_ING, P2_pre_ING, P3_pre_ING, P4_pre_ING As B

        Dim JE_V_TOLERANCII_K1, JE_V_TOLERANCII_K2 As Boolean

        Dim Dist_vektorov_pre_zaoblenie_1 As Double
        Dim Dist_vektorov_pre_zaoblenie_2 As Double
        Dim ROH As ZAOBLENY_ROH

        Dim R_zaoblenia_2 As Double
        Dim DOBA_Fillet_3_2 As Double

        ' V(0), V(1) and V(2) are the three legs of the polygon that gets rounded, and every later
        ' step reads them. The end of V(0) is the start of V(1), and the end of V(1) is the start
        ' of V(2).
        If TYP = 0 Then

            V(0) = PRIAMKA_Z_DVOCH_BODOV(P1, P2)
            V(0).FARBA = Color.Black
            V(0).Hrubka_Ciary = 1
            V(0).Typ_Ciary = DashStyle.Solid

            V(1) = PRIAMKA_Z_DVOCH_BODOV(P2, P3)
            V(1).FARBA = Color.Black
            V(1).Hrubka_Ciary = 1
            V(1).Typ_Ciary = DashStyle.Solid


            V(2) = PRIAMKA_Z_DVOCH_BODOV(P3, P4)
            V(2).FARBA = Color.Black
            V(2).Hrubka_Ciary = 1
            V(2).Typ_Ciary = DashStyle.Solid

        End If

        ' G1, G2 and G4 are the midpoints of P1P2, P2P3 and P3P4 (G3 equals G2). D1 and D2 are the
        ' midpoints of G1G2 and G3G4. Example: P1=(0,0), P2=(0,4), P3=(4,4), P4=(4,0) give
        ' G1=(0,2), G2=(2,4), G4=(4,2), so D1=(1,3), D2=(3,3), and the polygon becomes
        ' (0,0)-(1,3)-(3,3)-(4,0).
        If TYP = 1 Then

            L1_1.Nazov = "KONSTRUKCNA_L1"
            L1_2.Nazov = "KONSTRUKCNA_L2"

            Dim G1 As B
            ' Inside this block, the local point G2 hides the form's Graphics field of the same
            ' name.
            Dim G2 As B
            Dim G3 As B
            Dim G4 As B

            G1 = PARAMETER_L_STRED_PRIAMKY(PRIAMKA_Z_DVOCH_BODOV(P1, P2))
            G2 = PARAMETER_L_STRED_PRIAMKY(PRIAMKA_Z_DVOCH_BODOV(P2, P3))

            L1_1 = PRIAMKA_Z_DVOCH_BODOV(G1, G2)

            G3 = PARAMETER_L_STRED_PRIAMKY(PRIAMKA_Z_DVOCH_BODOV(P2, P3))
            G4 = PARAMETER_L_STRED_PRIAMKY(PRIAMKA_Z_DVOCH_BODOV(P3, P4))

            L1_2 = PRIAMKA_Z_DVOCH_BODOV(G3, G4)

            Dim D1 As B
            Dim D2 As B


            D1 = PARAMETER_L_STRED_PRIAMKY(L1_1)
            D2 = PARAMETER_L_STRED_PRIAMKY(L1_2)


            V(0) = PRIAMKA_Z_DVOCH_BODOV(P1, D1)
            V(0).FARBA = Color.Black
            V(0).Hrubka_Ciary = 1
            V(0).Typ_Ciary = DashStyle.Solid


            V(1) = PRIAMKA_Z_DVOCH_BODOV(D1, D2)
            V(1).FARBA = Color.Black
            V(1).Hrubka_Ciary = 1
            V(1).Typ_Ciary = DashStyle.Solid


            V(2) = PRIAMKA_Z_DVOCH_BODOV(D2, P4)
            V(2).FARBA = Color.Black
            V(2).Hrubka_Ciary = 1
            V(2).Typ_Ciary = DashStyle.Solid

            '******************************************

        End If

        VZDIALENOST_1_2 = DLZKA_USECKY(V(0))
        VZDIALENOST_2_3 = DLZKA_USECKY(V(1))
        VZDIALENOST_3_4 = DLZKA_USECKY(V(2))

        ' BY_SA marks a degenerate input: a leg shorter than TOLERANCIA, or P1 and P4 closer than
        ' TOLERANCIA, where rounding would give no usable arcs.
        BY_SA = False

        '************************************************************************************************************************
        If VZDIALENOST_1_2 < TOLERANCIA Or VZDIALENOST_2_3 < TOLERANCIA Or VZDIALENOST_3_4 < TOLERANCIA Then BY_SA = True
        If DLZKA_USECKY(PRIAMKA_Z_DVOCH_BODOV(P1, P4)) < TOLERANCIA Then BY_SA = True

        If BY_SA = True Or TYP = 2 Then

            ReDim Preserve REZULTAT(0)
            REZULTAT(0).JE_K = False
            REZULTAT(0).JE_L = True

            REZULTAT(0).L = PRIAMKA_Z_DVOCH_BODOV(P1, P4)

            REZULTAT(0).START_P = P1
            REZULTAT(0).END_P = P4


            Return REZULTAT

        End If

        '****************************************************************************************************************************

        Dim VZ_KOL_D1 As Double
        Dim VZ_KOL_D2 As Double

        VZ_KOL_D1 = DLZKA_USECKY(KOLMICA_DO_BODU(PRIAMKA_Z_DVOCH_BODOV(P1, P4), P2))
        VZ_KOL_D2 = DLZKA_USECKY(KOLMICA_DO_BODU(PRIAMKA_Z_DVOCH_BODOV(P1, P4), P3))

        Dim PP(1) As Double

        ' PP holds the lengths of the KOLMICA_DO_BODU segments from the chord P1-P4 to P2 and to
        ' P3. If either is under TOLERANCIA, the control points are treated as collinear and the
        ' single chord line is returned.
        PP(0) = DLZKA_USECKY(KOLMICA_DO_BODU(PRIAMKA_Z_DVOCH_BODOV(P1, P4), P2))
        PP(1) = DLZKA_USECKY(KOLMICA_DO_BODU(PRIAMKA_Z_DVOCH_BODOV(P1, P4), P3))

        ' After the ascending sort, PP(0) is the smaller of the two distances.
        Array.Sort(PP)


        If PP(0) < TOLERANCIA Or PP(1) < TOLERANCIA Then

            ReDim Preserve REZULTAT(0)

            REZULTAT(0).JE_K = False
            REZULTAT(0).JE_L = True

            REZULTAT(0).L = PRIAMKA_Z_DVOCH_BODOV(P1, P4)

            REZULTAT(0).START_P = P1
            REZULTAT(0).END_P = P4

            Return REZULTAT

        End If

        '****************************************************************************************************************************
        If BY_SA = False Then

            strana_L = PARAMETER_L_STRED_PRIAMKY(V(1))

            '--
            DOBA_Fillet_1 = 0
            ' DOBA_Fillet_1 is min(length of V(0), half the length of V(1)). Capping it at half of
            ' V(1) keeps the two corners from overlapping on the shared middle leg. Example:
            ' V(0)=3 and V(1)=10 give 3, while V(0)=8 and V(1)=10 give 5. When the two are equal,
            ' both Ifs agree.
            If VZDIALENOST_2_3 / 2 >= VZDIALENOST_1_2 Then DOBA_Fillet_1 = VZDIALENOST_1_2
            If VZDIALENOST_2_3 / 2 <= VZDIALENOST_1_2 Then DOBA_Fillet_1 = VZDIALENOST_2_3 / 2

            U1 = KOLMICA(V(0), False, False, False, False, True, False, 20, DOBA_Fillet_1, 2)
            U2 = KOLMICA(V(1), False, False, False, True, False, False, 20, DOBA_Fillet_1, 2)


            '---------
            DOBA_Fillet_2 = 0

            ' DOBA_Fillet_2 follows the same rule for the second corner: min(length of V(2), half
            ' the length of V(1)).
            If VZDIALENOST_2_3 / 2 >= VZDIALENOST_3_4 Then DOBA_Fillet_2 = VZDIALENOST_3_4
            If VZDIALENOST_2_3 / 2 <= VZDIALENOST_3_4 Then DOBA_Fillet_2 = VZDIALENOST_2_3 / 2

            U3 = KOLMICA(V(1), False, False, False, False, True, False, 20, DOBA_Fillet_2, 2)
            U4 = KOLMICA(V(2), False, False, False, True, False, False, 20, DOBA_Fillet_2, 2)


            '******************************************

            P1_pre_ING = priesecnik(U1, U2)
            ' P1_pre_ING and P2_pre_ING are the intersections of the KOLMICA line pairs built for
            ' the first and second corner. They are used only to measure the distances passed to
            ' R_MEDZI_USECKAMI.
            P2_pre_ING = priesecnik(U3, U4)


            ' Both points start from the first corner (the end of V(0)) at distance DOBA_Fillet_1:
            ' P3_pre_ING uses the angle of reversed V(0), and P4_pre_ING uses the angle of V(1).
            ' They become the start and end of arc K1.
            P3_pre_ING = BOD_V_ROVINE(PARAMETER_L_X2Y2(V(0)), DOBA_Fillet_1, uhol_vektora_v_rovine360(PREVRAT_PRIAMKU(V(0))))
            P4_pre_ING = BOD_V_ROVINE(PARAMETER_L_X2Y2(V(0)), DOBA_Fillet_1, uhol_vektora_v_rovine360(V(1)))


            Dim P5_pre_ING As B
            Dim P6_pre_ING As B

            ' P5_pre_ING and P6_pre_ING are the matching points at the second corner (the end of
            ' V(1)) at distance DOBA_Fillet_2. They become the start and end of arc K2.
            P5_pre_ING = BOD_V_ROVINE(PARAMETER_L_X2Y2(V(1)), DOBA_Fillet_2, uhol_vektora_v_rovine360(PREVRAT_PRIAMKU(V(1))))
            P6_pre_ING = BOD_V_ROVINE(PARAMETER_L_X2Y2(V(1)), DOBA_Fillet_2, uhol_vektora_v_rovine360(V(2)))

            JE_V_TOLERANCII_K1 = False
            ' When P4_pre_ING and P5_pre_ING coincide within 0.001, the two arcs meet on V(1) and
            ' no straight piece is placed between them. Example: the square polygon
            ' (0,0)-(0,4)-(4,4)-(4,0) gives both fillet lengths 2, and both points land at (2,4).
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P4_pre_ING, P5_pre_ING, 0.001) = True Then JE_V_TOLERANCII_K1 = True

            Dist_vektorov_pre_zaoblenie_1 = DLZKA_USECKY(PRIAMKA_Z_DVOCH_BODOV(P1_pre_ING, P3_pre_ING))
            Dist_vektorov_pre_zaoblenie_2 = DLZKA_USECKY(PRIAMKA_Z_DVOCH_BODOV(P2_pre_ING, P5_pre_ING))

            ' Each corner's arc comes from R_MEDZI_USECKAMI on its two adjacent legs. The third
            ' argument is the distance from that corner's KOLMICA intersection to its first trim
            ' point, and only the C member of the returned ZAOBLENY_ROH is kept.
            ROH = R_MEDZI_USECKAMI(V(0), V(1), Dist_vektorov_pre_zaoblenie_1)
            K1 = ROH.C
            ROH = R_MEDZI_USECKAMI(V(1), V(2), Dist_vektorov_pre_zaoblenie_2)
            K2 = ROH.C

            '*********************************************************

            K1_Start_P = PARAMETER_C_START_P(K1)
            K1_End_P = PARAMETER_C_END_P(K1)
            K1_S = PARAMETER_C_STRED_KRUZNICE(K1)

            K2_Start_P = PARAMETER_C_START_P(K2)
            K2_End_P = PARAMETER_C_END_P(K2)
            K2_S = PARAMETER_C_STRED_KRUZNICE(K2)

            ' If any start, end or centre point of either arc fails LEGITIMITA_BODU, the whole
            ' result falls back to the single chord line instead of returning partial geometry.
            Dim CHECK_END As Boolean = True

            If LEGITIMITA_BODU(K1_Start_P) = False Then CHECK_END = False
            If LEGITIMITA_BODU(K1_End_P) = False Then CHECK_END = False
            If LEGITIMITA_BODU(K1_S) = False Then CHECK_END = False

            If LEGITIMITA_BODU(K2_Start_P) = False Then CHECK_END = False
            If LEGITIMITA_BODU(K2_End_P) = False Then CHECK_END = False
            If LEGITIMITA_BODU(K2_S) = False Then CHECK_END = False

            If CHECK_END = False Then

                ReDim Preserve REZULTAT(0)

                REZULTAT(0).JE_K = False
                REZULTAT(0).JE_L = True
                REZULTAT(0).L = PRIAMKA_Z_DVOCH_BODOV(P1, P4)
                REZULTAT(0).START_P = P1
                REZULTAT(0).END_P = P4

                Return REZULTAT


            End If

            ' Arcs that touch: an optional leading line, then K1 and K2 back to back, then an
            ' optional trailing line. This gives 2 to 4 elements.
            If JE_V_TOLERANCII_K1 = True Then


                ' The leading line is skipped when P3_pre_ING lies on the start of V(0), which
                ' happens when DOBA_Fillet_1 used the whole first leg.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X1Y1(V(0)), P3_pre_ING, 0.001) = True Then
                Else

                    ' ReDim to upper bound Length grows the array by one and keeps its contents,
                    ' so the index Length - 1 then refers to the new last slot.
                    ReDim Preserve REZULTAT(REZULTAT.Length - 1 + 1)
                    REZULTAT(REZULTAT.Length - 1).JE_L = True
                    REZULTAT(REZULTAT.Length - 1).JE_K = False
                    REZULTAT(REZULTAT.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(V(0)), P3_pre_ING)
                    REZULTAT(REZULTAT.Length - 1).START_P = PARAMETER_L_X1Y1(V(0))
                    REZULTAT(REZULTAT.Length - 1).END_P = P3_pre_ING
                End If

                ReDim Preserve REZULTAT(REZULTAT.Length - 1 + 1)

                REZULTAT(REZULTAT.Length - 1).JE_K = True
                REZULTAT(REZULTAT.Length - 1).JE_L = False
                REZULTAT(REZULTAT.Length - 1).K = K1
                REZULTAT(REZULTAT.Length - 1).START_P = P3_pre_ING
                REZULTAT(REZULTAT.Length - 1).END_P = P4_pre_ING


                ReDim Preserve REZULTAT(REZULTAT.Length - 1 + 1)

                REZULTAT(REZULTAT.Length - 1).JE_K = True
                REZULTAT(REZULTAT.Length - 1).JE_L = False
                REZULTAT(REZULTAT.Length - 1).K = K2
                REZULTAT(REZULTAT.Length - 1).START_P = P5_pre_ING
                REZULTAT(REZULTAT.Length - 1).END_P = P6_pre_ING

                ' The trailing line from P6_pre_ING to the end of V(2) is skipped when
                ' DOBA_Fillet_2 used the whole last leg. Example: the square case gives
                ' P6_pre_ING=(4,2), so the line (4,2)-(4,0) is added, for line, arc, arc, line.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2(V(2)), P6_pre_ING, 0.001) = True Then
                Else

                    ReDim Preserve REZULTAT(REZULTAT.Length - 1 + 1)
                    REZULTAT(REZULTAT.Length - 1).JE_L = True
                    REZULTAT(REZULTAT.Length - 1).JE_K = False
                    REZULTAT(REZULTAT.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(P6_pre_ING, PARAMETER_L_X2Y2(V(2)))
                    REZULTAT(REZULTAT.Length - 1).START_P = P6_pre_ING
                    REZULTAT(REZULTAT.Length - 1).END_P = PARAMETER_L_X2Y2(V(2))

                End If

            End If


            ' Separate arcs: the same sequence as above, plus a bridging line
            ' P4_pre_ING-P5_pre_ING along V(1) between the arcs. This gives 3 to 5 elements.
            If JE_V_TOLERANCII_K1 = False Then

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X1Y1(V(0)), P3_pre_ING, 0.001) = True Then

                Else


                    ReDim Preserve REZULTAT(REZULTAT.Length - 1 + 1)
                    REZULTAT(REZULTAT.Length - 1).JE_L = True
                    REZULTAT(REZULTAT.Length - 1).JE_K = False
                    REZULTAT(REZULTAT.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(V(0)), P3_pre_ING)
                    REZULTAT(REZULTAT.Length - 1).START_P = PARAMETER_L_X1Y1(V(0))
                    REZULTAT(REZULTAT.Length - 1).END_P = P3_pre_ING

                End If

                ReDim Preserve REZULTAT(REZULTAT.Length - 1 + 1)

                REZULTAT(REZULTAT.Length - 1).JE_K = True
                REZULTAT(REZULTAT.Length - 1).JE_L = False
                REZULTAT(REZULTAT.Length - 1).K = K1

                REZULTAT(REZULTAT.Length - 1).START_P = P3_pre_ING
                REZULTAT(REZULTAT.Length - 1).END_P = P4_pre_ING

                ReDim Preserve REZULTAT(REZULTAT.Length - 1 + 1)

                REZULTAT(REZULTAT.Length - 1).JE_L = True
                REZULTAT(REZULTAT.Length - 1).JE_K = False
                REZULTAT(REZULTAT.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(P4_pre_ING, P5_pre_ING)

                REZULTAT(REZULTAT.Length - 1).START_P = P4_pre_ING
                REZULTAT(REZULTAT.Length - 1).END_P = P5_pre_ING

                ReDim Preserve REZULTAT(REZULTAT.Length - 1 + 1)

                REZULTAT(REZULTAT.Length - 1).JE_K = True
                REZULTAT(REZULTAT.Length - 1).JE_L = False
                REZULTAT(REZULTAT.Length - 1).K = K2

                REZULTAT(REZULTAT.Length - 1).START_P = P5_pre_ING
                REZULTAT(REZULTAT.Length - 1).END_P = P6_pre_ING


                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2(V(2)), P6_pre_ING, 0.001) = True Then
                Else
                    ReDim Preserve REZULTAT(REZULTAT.Length - 1 + 1)
                    REZULTAT(REZULTAT.Length - 1).JE_L = True
                    REZULTAT(REZULTAT.Length - 1).JE_K = False
                    REZULTAT(REZULTAT.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(P6_pre_ING, PARAMETER_L_X2Y2(V(2)))
                    REZULTAT(REZULTAT.Length - 1).START_P = P6_pre_ING
                    REZULTAT(REZULTAT.Length - 1).END_P = PARAMETER_L_X2Y2(V(2))
                End If

            End If

        End If


        ' Elements are in path order from P1 to P4, and each element's END_P is the next element's
        ' START_P.
        Return REZULTAT


    End Function

    ''' <summary>
    ''' Each element with JE_L goes into the line array U and each with JE_K into the circle array
    ''' K. Both arrays are then handed to the PRIPOJ_* routines in a single call each.
    ''' </summary>
    Public Sub PRIPOJ_OBJEKTY_PROFILU_AKO_GEOMETRIU_DO_SKICE(X() As OBJEKTY_PROFILU, GROUP_STRING As String, GS_TYP As Integer, KOPIROVAT_VZHLAD As Boolean)

        Dim U(-1) As USECKA
        Dim K(-1) As KRUH
        Dim D As TYP_CIARY

        For I = 0 To X.Length - 1

            If X(I).JE_L = True Then
                ' D reads the element's own style before the copy. With KOPIROVAT_VZHLAD set, that
                ' style is written back unchanged; otherwise it is replaced by red, width 1,
                ' solid.
                D.FARBA = X(I).L.FARBA
                D.HRUBKA = X(I).L.Hrubka_Ciary
                D.STYL = X(I).L.Typ_Ciary

                ReDim Preserve U(U.Length - 1 + 1)
                U(U.Length - 1) = X(I).L

                If KOPIROVAT_VZHLAD = True Then
                    U(U.Length - 1).FARBA = D.FARBA
                    U(U.Length - 1).Hrubka_Ciary = D.HRUBKA
                    U(U.Length - 1).Typ_Ciary = D.STYL
                Else
                    U(U.Length - 1).FARBA = Color.Red
                    U(U.Length - 1).Hrubka_Ciary = 1
                    U(U.Length - 1).Typ_Ciary = DashStyle.Solid
                End If

                ' GS_TYP 0 prefixes the index to the existing name, 1 uses the index alone
                ' (converted to text), and 2 gives GROUP_STRING, a space and the index, for
                ' example "S 3". Any other value keeps the name copied from X.
                If GS_TYP = 0 Then U(U.Length - 1).Nazov = I & " " & X(I).L.Nazov
                If GS_TYP = 1 Then U(U.Length - 1).Nazov = I
                If GS_TYP = 2 Then U(U.Length - 1).Nazov = GROUP_STRING & " " & I

            End If

            If X(I).JE_K = True Then

                D.FARBA = X(I).K.farba_ciary
                D.HRUBKA = X(I).K.hrubka_ciary
                D.STYL = X(I).K.typ_ciary

                ReDim Preserve K(K.Length - 1 + 1)
                K(K.Length - 1) = X(I).K

                If KOPIROVAT_VZHLAD = True Then
                    K(K.Length - 1).farba_ciary = D.FARBA
                    K(K.Length - 1).hrubka_ciary = D.HRUBKA
                    K(K.Length - 1).typ_ciary = D.STYL
                Else
                    K(K.Length - 1).farba_ciary = Color.Red
                    K(K.Length - 1).hrubka_ciary = 1
                    K(K.Length - 1).typ_ciary = DashStyle.Solid
                End If

                If GS_TYP = 0 Then K(K.Length - 1).nazov = I & " " & X(I).K.nazov
                If GS_TYP = 1 Then K(K.Length - 1).nazov = I
                If GS_TYP = 2 Then K(K.Length - 1).nazov = GROUP_STRING & " " & I

            End If

        Next

        ' Both calls run even when U or K is empty, because both arrays start at Length 0 rather
        ' than Nothing.
        PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(U)
        PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(K)

    End Sub

End Class
