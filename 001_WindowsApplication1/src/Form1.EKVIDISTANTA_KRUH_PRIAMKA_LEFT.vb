' Offsets a line L and an arc K that share a vertex by ODSADENIE and joins the two offset elements
' into one chained profile. It finds the shared vertex, shifts L sideways into L_E and shrinks or
' grows the radius of K into K_E, then tests whether L_E and the arc of K_E cross. When they
' cross, both are cut back to the tangent points of a corner arc of radius
' MINIMALNY_RADIUS_V_ROHU, or to their crossing point when that radius is zero. When they do not
' cross, a joining arc through three points bridges the gap between them. The result is an array
' of OBJEKTY_PROFILU in chain order, with the arc first and the line last, and it is empty when no
' usable shared vertex is found.
Option Strict Off
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System
Imports System.Security.AccessControl
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' START_P is only compared with the shared vertex and is not used in the geometry. A non-empty
    ''' result holds two or three items. A positive corner radius gives three in the crossing case,
    ''' a zero radius gives two, and the case where the corner arc has no room gives two. The
    ''' non-crossing case always gives three.
    ''' </summary>
    Public Function EKVIDISTANTA_KRUH_PRIAMKA_LEFT(ByVal L As USECKA, ByVal K As KRUH, ByVal START_P As B, ByVal ODSADENIE As Double, ByVal MINIMALNY_RADIUS_V_ROHU As Double) As OBJEKTY_PROFILU()
        ' KOMPLET starts as an empty array, so each early exit returns zero items rather than
        ' Nothing. Each branch then resizes it with ReDim Preserve to exactly the number of items
        ' it fills.
        Dim KOMPLET As OBJEKTY_PROFILU() = {}

        'AK SU BODY S OBOJSTRANNYMI EKVIDISTANTAMI  ROVNOBEZNE  - TAK SA NEASI PRUSECNIK PRIAMKY A OBLUKA.

        Dim K_E As KRUH
        Dim L_E As USECKA

        Dim PA_R As B = PARAMETER_L_X1Y1(L)
        Dim PB_R As B = PARAMETER_L_X2Y2(L)
        Dim PA_K As B = PARAMETER_C_START_P(K)
        Dim PB_K As B = PARAMETER_C_END_P(K)


        ' The shared vertex anchors all later geometry: the sideways shift of L, the angles taken
        ' from the centre of K and the distances in the non-crossing case are all measured from
        ' SPOLOCNY_BOD. When LEGITIMITA is False, the method ends here with the empty array.
        Dim SPOL_BOD_VRCHOL_EKV As SPOLOCNY_VRCHOL_EKV_PRVKOV_STR = SPOLOCNY_VRCHOL_EKV_PRVKOV(PA_R, PB_R, PA_K, PB_K, START_P)
        If (Not SPOL_BOD_VRCHOL_EKV.LEGITIMITA) Then Return KOMPLET

        ' This test on LEGITIMITA is always True, because the False case has already returned. If
        ' the shared vertex lies within 0.001 of START_P, no offset corner is built and the empty
        ' array is returned.
        If SPOL_BOD_VRCHOL_EKV.LEGITIMITA = True Then
            'ak sa spolocny bod rovna start_p a koniec p tak sa neresi ekvidistanta
            Dim ROVNE = BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, START_P, 0.001)
            If (ROVNE) Then Return KOMPLET

        End If

        'L je vestky , ak ho najdem tak je to zle 

        Dim POMOCNA_L1 As USECKA
        Dim P_B1 As B
        Dim P_B2 As B

        ' POMOCNA_L1 is L redrawn so that its first end is the shared vertex and its second end is
        ' the far end of L, picked with OPACNY_BOD_VYBERU_L. This fixes the direction that the
        ' sideways offset is measured from, whichever way L itself is stored.
        POMOCNA_L1.Nazov = "L1_PRE_EKV"
        POMOCNA_L1.X1 = SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD.X
        POMOCNA_L1.Y1 = SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD.Y
        POMOCNA_L1.X2 = OPACNY_BOD_VYBERU_L(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, L).X
        POMOCNA_L1.Y2 = OPACNY_BOD_VYBERU_L(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, L).Y

        ' Both ends of POMOCNA_L1 are moved by ODSADENIE at its direction angle plus 90 degrees,
        ' so L_E runs parallel to L at that distance on one fixed side. P_B2 is the moved copy of
        ' the shared vertex, and P_B1 is the moved copy of the far end.
        Dim UHOL_VEKTORA_POMOCNEJ_L1 As Double = uhol_vektora_v_rovine360(POMOCNA_L1)
        P_B1 = BOD_V_ROVINE(PARAMETER_L_X2Y2(POMOCNA_L1), ODSADENIE, UHOL_VEKTORA_POMOCNEJ_L1 + 90)
        P_B2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(POMOCNA_L1), ODSADENIE, UHOL_VEKTORA_POMOCNEJ_L1 + 90)
        L_E = PRIAMKA_Z_DVOCH_BODOV(P_B1, P_B2)

        L_E.FARBA = Color.Blue

        ' UHOL1 is the direction from the centre of K to the shared vertex. UHOL2 is the angle at
        ' that centre between the vertex and PARAMETER_C_CENTER_P(K). B_EK1 and B_EK2 are the two
        ' points on K reached by turning UHOL1 by plus and minus UHOL2. The code uses whichever of
        ' them lands on PARAMETER_C_CENTER_P(K) to decide whether the offset radius shrinks or
        ' grows.
        Dim UHOL1 As Double = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD)
        Dim UHOL2 As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, PARAMETER_C_CENTER_P(K), PARAMETER_C_STRED_KRUZNICE(K))

        Dim B_EK1 As B
        Dim B_EK2 As B
        B_EK1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UHOL1 + UHOL2)
        B_EK1.FARBA = Color.Blue
        B_EK2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UHOL1 - UHOL2)
        B_EK2.FARBA = Color.Gray



        Dim BOD_OSY As B = PARAMETER_C_CENTER_P(K)
        Dim JE_TOTO_BOD As Boolean = False
        ' Only a match on B_EK2 sets JE_TOTO_BOD. A match on B_EK1 leaves the flag at its initial
        ' False, and so does the case where neither point matches within 0.001, so K_E is grown in
        ' both of those cases.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_OSY, B_EK1, 0.001) Then JE_TOTO_BOD = False
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_OSY, B_EK2, 0.001) Then JE_TOTO_BOD = True

        ' K_E keeps the centre, start angle and sweep of K and changes only its radius by
        ' ODSADENIE. For example, K.Polomer 20 and ODSADENIE 2 give a radius of 18 on this branch
        ' and 22 on the other. Both branches set the same name, so only the radius tells them
        ' apart.
        If JE_TOTO_BOD Then
            K_E.nazov = "EKVIDISTANTA_K_RIGHT"
            K_E.X = K.X
            K_E.Y = K.Y
            K_E.START_UHOL = K.START_UHOL
            K_E.rozstupovy_uhol = K.rozstupovy_uhol
            K_E.Polomer = K.Polomer - ODSADENIE
            K_E.farba_ciary = Color.Blue
        Else
            K_E.nazov = "EKVIDISTANTA_K_RIGHT"
            K_E.X = K.X
            K_E.Y = K.Y
            K_E.START_UHOL = K.START_UHOL
            K_E.rozstupovy_uhol = K.rozstupovy_uhol
            K_E.Polomer = K.Polomer + ODSADENIE
            K_E.farba_ciary = Color.Blue
        End If

        ' TERAZ UROBIME PRUSECNIKY OBLUKA S USECKOU:
        Dim PS As PRIESECNIK_KRUZNICE_A_USECKY = PRIESECNIK_MYS_KRUH_PRIAMKA(K_E, L_E)

        'dalej ho vlozime do zoznamu bodov 
        Dim ZOZNAM_BODOV_L1K1L2 As B() = {}
        ' The two candidates are appended one at a time, growing the array by one slot each time,
        ' so the list holds exactly two entries before it is sorted.
        ReDim Preserve ZOZNAM_BODOV_L1K1L2(ZOZNAM_BODOV_L1K1L2.Length - 1 + 1)
        ZOZNAM_BODOV_L1K1L2(ZOZNAM_BODOV_L1K1L2.Length - 1) = PS.priesecnik_p1
        ReDim Preserve ZOZNAM_BODOV_L1K1L2(ZOZNAM_BODOV_L1K1L2.Length - 1 + 1)
        ZOZNAM_BODOV_L1K1L2(ZOZNAM_BODOV_L1K1L2.Length - 1) = PS.priesecnik_p2
        ' The list is ordered by distance from the shared vertex. After this sort, entry 0 is the
        ' point that the zero-radius branches use as the crossing of L_E and K_E.
        ZOZNAM_BODOV_L1K1L2 = BODY_TRIEDENIE_PODLA_VZDIALENOSTI_OD_BODU(ZOZNAM_BODOV_L1K1L2, SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, False)

        Dim B2 As B
        ' index starts at -1 and goes up by one for each candidate that lies both on L_E and on
        ' the arc of K_E, so it ends at -1, 0 or 1. Because And does not short-circuit, both tests
        ' run for every candidate.
        Dim index As Integer = -1
        For i As Integer = 0 To ZOZNAM_BODOV_L1K1L2.Length - 1
            B2 = ZOZNAM_BODOV_L1K1L2(i)
            If BOD_NA_PRIAMKE(B2, L_E).VERIFIKATOR = True And BOD_NA_OBLUKU_ARC(B2, K_E) Then
                index += 1
            End If
        Next

        Dim PRSE_L1K1_L2 As Boolean = False

        ' PRSE_L1K1_L2 is True when at least one candidate lies on both elements. True leads to
        ' cutting both elements back at a corner, and False leads to the joining arc of the second
        ' case.
        If index = -1 Then
            PRSE_L1K1_L2 = False
        Else
            PRSE_L1K1_L2 = True
        End If



        '1 PRIPAD AK PRIAMKA L1K1_L2 PRSIESLA OBOJSTRANNY OFSET oblukov



        '2 PRIPAD AK PRIAMKA L1K1_L2 PRSIESLA IBA 1 OBLUK 


        '1 PRIPAD 
        If PRSE_L1K1_L2 = True Then


            ' On this branch K_E has the smaller radius, K.Polomer minus ODSADENIE. The corner
            ' circle is therefore placed inside K_E, and the distance between the two centres is
            ' K_E.Polomer minus the corner radius.
            If JE_TOTO_BOD = True Then
                ' B3 and B4 turn the start of L_E by PAO-PAOK and PAO+PAOK at the distance to the
                ' arc centre. The one that lands on the centre shows on which side of L_E the
                ' centre lies. If both land there, B4 decides and STRED_JE_PRI_B3 is False.
                Dim PAO As Double = uhol_vektora_v_rovine360(L_E)
                Dim PAOK As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(L_E), PARAMETER_C_STRED_KRUZNICE(K_E), PARAMETER_L_X1Y1(L_E))
                Dim B3 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_E), DLZKA_USECKY(PARAMETER_L_X1Y1(L_E), PARAMETER_C_STRED_KRUZNICE(K_E)), PAO - PAOK)
                B3.FARBA = Color.Red

                Dim B4 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_E), DLZKA_USECKY(PARAMETER_L_X1Y1(L_E), PARAMETER_C_STRED_KRUZNICE(K_E)), PAO + PAOK)
                B4.FARBA = Color.Blue
                Dim STRED_JE_PRI_B3 As Boolean = False
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B3, PARAMETER_C_STRED_KRUZNICE(K_E), 0.001) Then STRED_JE_PRI_B3 = True
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B4, PARAMETER_C_STRED_KRUZNICE(K_E), 0.001) Then STRED_JE_PRI_B3 = False
                ' OPACNA_KOLMICA is the perpendicular between L_E and the centre of K_E, so DLZKA
                ' is the distance from that centre to the line. POMOCNY_POLOMER moves this
                ' distance by the corner radius, toward or away from the centre, according to the
                ' side found with B3 and B4. For example, DLZKA 5 and radius 1 give 4 when
                ' STRED_JE_PRI_B3 is True and 6 otherwise.
                Dim OPACNA_KOLMICA As USECKA = KOLMICA_DO_BODU(L_E, PARAMETER_C_STRED_KRUZNICE(K_E))
                Dim DLZKA As Double = DLZKA_USECKY(OPACNA_KOLMICA)

                Dim POMOCNY_POLOMER As Double
                If STRED_JE_PRI_B3 = True Then
                    POMOCNY_POLOMER = DLZKA - MINIMALNY_RADIUS_V_ROHU
                End If

                If STRED_JE_PRI_B3 = False Then
                    POMOCNY_POLOMER = DLZKA + MINIMALNY_RADIUS_V_ROHU
                End If


                ' VZDIALENOST_STREDOV is the distance the corner circle centre keeps from the
                ' centre of K_E. For example, K_E.Polomer 18 and a corner radius of 1 give 17.
                Dim VZDIALENOST_STREDOV = K_E.Polomer - MINIMALNY_RADIUS_V_ROHU
                ' Distance along L_E from the end of the perpendicular to the tangent point, by
                ' Pythagoras. For example, VZDIALENOST_STREDOV 10 and POMOCNY_POLOMER 6 give 8.
                ' Math.Sqrt returns NaN when POMOCNY_POLOMER exceeds VZDIALENOST_STREDOV.
                Dim POMOCNE_VZDIALENOST = Math.Sqrt(VZDIALENOST_STREDOV ^ 2 - POMOCNY_POLOMER ^ 2)

                ' NOVYBOD is the second end of the perpendicular and is the base from which the
                ' tangent point on the line is measured. For a positive radius, the tangent point
                ' lies POMOCNE_VZDIALENOST from NOVYBOD in the direction of L_E. For a zero
                ' radius, the sorted entry 0 is used directly.
                Dim NOVYBOD As B = PARAMETER_L_X2Y2(OPACNA_KOLMICA)
                NOVYBOD.FARBA = Color.Red
                Dim BOD_DOTYKU_NA_USECKE As B
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    BOD_DOTYKU_NA_USECKE = BOD_V_ROVINE(NOVYBOD, POMOCNE_VZDIALENOST, uhol_vektora_v_rovine360(L_E))
                    BOD_DOTYKU_NA_USECKE.FARBA = Color.Blue
                    BOD_DOTYKU_NA_USECKE.Popis = "BOD DOTYKU NA L"

                End If
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    BOD_DOTYKU_NA_USECKE = ZOZNAM_BODOV_L1K1L2(0)
                    BOD_DOTYKU_NA_USECKE.FARBA = Color.Blue
                    BOD_DOTYKU_NA_USECKE.Popis = "BOD DOTYKU NA L"
                End If

                Dim P2 = PARAMETER_L_X2Y2(OPACNA_KOLMICA)
                Dim P1 = PARAMETER_L_X1Y1(OPACNA_KOLMICA)

                ' B_DOT1 is the tangent point on the line moved by the corner radius at the
                ' direction of L_E minus 90 degrees, which is where the corner circle centre lies.
                ' With a zero radius, B_DOT1 coincides with the tangent point itself.
                Dim UHOL As Double = uhol_vektora_v_rovine360(L_E) - 90
                Dim B_DOT1 As B = BOD_V_ROVINE(BOD_DOTYKU_NA_USECKE, MINIMALNY_RADIUS_V_ROHU, UHOL)
                B_DOT1.FARBA = Color.Orange
                Dim BOD_DOTYKU_NA_OBLUKU As B

                ' The tangent point on the arc lies on K_E in the direction from its centre toward
                ' B_DOT1. This places the point where the corner circle and K_E touch on the line
                ' joining their two centres.
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    BOD_DOTYKU_NA_OBLUKU = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_E), K_E.Polomer, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), B_DOT1))
                    BOD_DOTYKU_NA_OBLUKU.FARBA = Color.GreenYellow
                    BOD_DOTYKU_NA_OBLUKU.Popis = "BOD DOTYKU NA K"
                End If
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    BOD_DOTYKU_NA_OBLUKU = ZOZNAM_BODOV_L1K1L2(0)
                    BOD_DOTYKU_NA_OBLUKU.FARBA = Color.GreenYellow
                    BOD_DOTYKU_NA_OBLUKU.Popis = "BOD DOTYKU NA K"
                End If


                ' When POMOCNY_POLOMER equals VZDIALENOST_STREDOV within 0.00001, the distance
                ' along the line is zero and no corner arc fits. The full K_E and L_E are then
                ' returned meeting at their common point.
                If DVE_HODNOTY_ROVNOST(POMOCNY_POLOMER, VZDIALENOST_STREDOV, 0.00001) = True Then
                    ReDim Preserve KOMPLET(0 To 1)
                    KOMPLET(0).JE_L = False
                    KOMPLET(0).JE_K = True
                    KOMPLET(0).K = K_E
                    ' SPOLOCNY_BOD looks for the shared end of the untrimmed L_E and K_E. K_E then
                    ' runs from its opposite end up to this point, and L_E runs from this point to
                    ' its opposite end.
                    Dim BOD_SPOLOCNY As B = SPOLOCNY_BOD(PARAMETER_L_X1Y1(L_E), PARAMETER_L_X2Y2(L_E), PARAMETER_C_START_P(K_E), PARAMETER_C_END_P(K_E)).BOD_SPOLOCNY
                    Dim OPACNY_BOD_K As B = OPACNY_BOD_VYBERU_K(BOD_SPOLOCNY, K_E)
                    KOMPLET(0).START_P = OPACNY_BOD_K
                    KOMPLET(0).END_P = BOD_SPOLOCNY
                    KOMPLET(0).NORMALA_RIGHT = NORMALA_C(K_E, 20, False)
                    KOMPLET(0).NORMALA_LEFT = NORMALA_C(K_E, 20, True)
                    KOMPLET(1).JE_L = True
                    KOMPLET(1).JE_K = False
                    KOMPLET(1).L = L_E
                    KOMPLET(1).START_P = BOD_SPOLOCNY
                    KOMPLET(1).END_P = OPACNY_BOD_VYBERU_L(BOD_SPOLOCNY, L_E)
                    KOMPLET(1).NORMALA_RIGHT = NORMALA_L(L_E, 20, True)
                    KOMPLET(1).NORMALA_LEFT = NORMALA_L(L_E, 20, False)


                    Return KOMPLET
                End If

                ' From here on L_E ends at the tangent point, because its second end is
                ' overwritten. KOMPLET(2) below therefore spans from the tangent point to the
                ' unchanged first end of L_E.
                L_E.X2 = BOD_DOTYKU_NA_USECKE.X
                L_E.Y2 = BOD_DOTYKU_NA_USECKE.Y

                ' START_PO_USECKE and KONIEC_PO_USECKE are the two ends of K_E pushed back out to
                ' radius K_E.Polomer plus ODSADENIE, which on this branch equals K.Polomer (for
                ' example, 18 plus 2 gives 20). Whichever of them matches the shared vertex
                ' supplies UholBodDotyku. If neither matches, the angle stays 0.
                Dim START_PO_USECKE As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_E), K_E.Polomer + ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), PARAMETER_C_START_P(K_E)))
                START_PO_USECKE.Popis = "PA"
                START_PO_USECKE.FARBA = Color.DarkBlue
                Dim KONIEC_PO_USECKE As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_E), K_E.Polomer + ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), PARAMETER_C_END_P(K_E)))
                KONIEC_PO_USECKE.Popis = "PB"
                KONIEC_PO_USECKE.FARBA = Color.DarkBlue
                Dim UholBodDotyku As Double = 0

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, START_PO_USECKE, 0.001) Then
                    UholBodDotyku = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), START_PO_USECKE)

                End If
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, KONIEC_PO_USECKE, 0.001) Then
                    UholBodDotyku = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), KONIEC_PO_USECKE)

                End If

                '16.08.2013 - previest pusvodnu elementu 
                Dim STARTP As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_E), K_E.Polomer, UholBodDotyku)

                STARTP.Popis = "START P_UPRAVENEJ"
                STARTP.FARBA = Color.Aqua

                ' STARTP is the end of K_E at UholBodDotyku, and opacneSTART is its other end.
                ' OBLUK_K is built from K_E with that other end as its start and the tangent point
                ' on the arc as its target, so it stops at the corner.
                Dim opacneSTART As B = OPACNY_BOD_VYBERU_K(STARTP, K_E)


                Dim OBLUK_K As KRUH = OBLUK_START_BODOM_A_CIELOVYM_BODOM(K_E, opacneSTART, BOD_DOTYKU_NA_OBLUKU)

                'pre pripad ked MINIMALNY RADIUS V ROHU je USPESNY 

                Dim POMOCNY_OBLUK_LEFT As KRUH
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    ' OSA_AA is the bisector at B_DOT1 of the angle between the two tangent
                    ' points. OSA_PRIESECNIK lies at the corner radius along that bisector, so it
                    ' sits on the corner circle between the two tangent points. OBLUK_TROMA_BODMI
                    ' then fits the corner arc through the tangent point on L_E, this middle point
                    ' and the tangent point on K_E.
                    Dim OSA_AA As USECKA = OSA_UHLA(B_DOT1, BOD_DOTYKU_NA_USECKE, BOD_DOTYKU_NA_OBLUKU)
                    Dim OSA_PRIESECNIK As B = BOD_V_ROVINE(B_DOT1, MINIMALNY_RADIUS_V_ROHU, uhol_vektora_v_rovine360(OSA_AA))

                    Dim POMOCNY_OBLUK_ARC_BODOM As VYSTUP_OBLUK_TROMA_BODMI

                    POMOCNY_OBLUK_ARC_BODOM = OBLUK_TROMA_BODMI(BOD_DOTYKU_NA_USECKE, OSA_PRIESECNIK, BOD_DOTYKU_NA_OBLUKU, 0.001)
                    POMOCNY_OBLUK_LEFT = POMOCNY_OBLUK_ARC_BODOM.K
                    POMOCNY_OBLUK_LEFT.farba_ciary = Color.Red

                End If


                ' For a zero radius, POMOCNY_OBLUK_LEFT is set to a full 360-degree circle of
                ' radius 0 at B_DOT1. The zero-radius return below lists only the main arc and the
                ' line.
                If MINIMALNY_RADIUS_V_ROHU = 0 Then

                    POMOCNY_OBLUK_LEFT.nazov = "POMOCNY OBLUK LEFT IN OUT=FALSE"
                    POMOCNY_OBLUK_LEFT.X = B_DOT1.X
                    POMOCNY_OBLUK_LEFT.Y = B_DOT1.Y
                    POMOCNY_OBLUK_LEFT.Polomer = MINIMALNY_RADIUS_V_ROHU
                    POMOCNY_OBLUK_LEFT.farba_ciary = Color.Red
                    POMOCNY_OBLUK_LEFT.START_UHOL = 0
                    POMOCNY_OBLUK_LEFT.rozstupovy_uhol = 360
                    POMOCNY_OBLUK_LEFT.farba_ciary = Color.Red

                End If
                ' The three items run arc, corner arc, line. OBLUK_K ends at the tangent point on
                ' the arc, the corner arc starts there and runs to its other end, and L_E runs
                ' from its cut end back to its first end, so consecutive items share their end
                ' points.
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    ReDim Preserve KOMPLET(0 To 2)
                    KOMPLET(0).JE_K = True
                    KOMPLET(0).JE_L = False
                    KOMPLET(0).K = OBLUK_K
                    KOMPLET(0).START_P = OPACNY_BOD_VYBERU_K(BOD_DOTYKU_NA_OBLUKU, OBLUK_K)
                    KOMPLET(0).END_P = BOD_DOTYKU_NA_OBLUKU
                    ' On this shrunk-radius branch, NORMALA_RIGHT of the main arc takes False and
                    ' NORMALA_LEFT takes True. The grown-radius branch swaps these flags, while
                    ' the line always takes True for its right normal.
                    KOMPLET(0).NORMALA_RIGHT = NORMALA_C(OBLUK_K, 20, False)
                    KOMPLET(0).NORMALA_LEFT = NORMALA_C(OBLUK_K, 20, True)

                    KOMPLET(1).JE_L = False
                    KOMPLET(1).JE_K = True
                    KOMPLET(1).K = POMOCNY_OBLUK_LEFT
                    KOMPLET(1).START_P = BOD_DOTYKU_NA_OBLUKU
                    KOMPLET(1).END_P = OPACNY_BOD_VYBERU_K(BOD_DOTYKU_NA_OBLUKU, POMOCNY_OBLUK_LEFT)

                    KOMPLET(1).NORMALA_RIGHT = NORMALA_C(POMOCNY_OBLUK_LEFT, 20, False)
                    KOMPLET(1).NORMALA_LEFT = NORMALA_C(POMOCNY_OBLUK_LEFT, 20, True)

                    KOMPLET(2).JE_L = True
                    KOMPLET(2).JE_K = False
                    KOMPLET(2).L = L_E
                    KOMPLET(2).START_P = PARAMETER_L_X2Y2(L_E)
                    KOMPLET(2).END_P = PARAMETER_L_X1Y1(L_E)
                    KOMPLET(2).NORMALA_RIGHT = NORMALA_L(L_E, 20, True)
                    KOMPLET(2).NORMALA_LEFT = NORMALA_L(L_E, 20, False)


                    Return KOMPLET
                End If
                ' With no corner radius, the arc and the line meet at the sorted crossing
                ' ZOZNAM_BODOV_L1K1L2(0). That point is both the end of OBLUK_K and the start of
                ' L_E.
                If MINIMALNY_RADIUS_V_ROHU = 0 Then


                    ReDim Preserve KOMPLET(0 To 1)
                    KOMPLET(0).JE_K = True
                    KOMPLET(0).JE_L = False
                    KOMPLET(0).K = OBLUK_K
                    KOMPLET(0).START_P = OPACNY_BOD_VYBERU_K(ZOZNAM_BODOV_L1K1L2(0), OBLUK_K)
                    KOMPLET(0).END_P = ZOZNAM_BODOV_L1K1L2(0)
                    KOMPLET(0).NORMALA_RIGHT = NORMALA_C(OBLUK_K, 20, False)
                    KOMPLET(0).NORMALA_LEFT = NORMALA_C(OBLUK_K, 20, True)
                    KOMPLET(1).JE_L = True
                    KOMPLET(1).JE_K = False
                    KOMPLET(1).L = L_E
                    KOMPLET(1).START_P = ZOZNAM_BODOV_L1K1L2(0)
                    KOMPLET(1).END_P = OPACNY_BOD_VYBERU_L(ZOZNAM_BODOV_L1K1L2(0), L_E)
                    KOMPLET(1).NORMALA_RIGHT = NORMALA_L(L_E, 20, True)
                    KOMPLET(1).NORMALA_LEFT = NORMALA_L(L_E, 20, False)

                    Return KOMPLET
                End If

            End If

            ' On this branch K_E has the larger radius, K.Polomer plus ODSADENIE. The corner
            ' circle therefore sits outside K_E, and the distance between the centres is
            ' K_E.Polomer plus the corner radius.
            If JE_TOTO_BOD = False Then
                Dim PAO As Double = uhol_vektora_v_rovine360(L_E)
                Dim PAOK As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(L_E), PARAMETER_C_STRED_KRUZNICE(K_E), PARAMETER_L_X1Y1(L_E))
                Dim B3 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_E), DLZKA_USECKY(PARAMETER_L_X1Y1(L_E), PARAMETER_C_STRED_KRUZNICE(K_E)), PAO - PAOK)
                B3.FARBA = Color.Red

                Dim B4 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_E), DLZKA_USECKY(PARAMETER_L_X1Y1(L_E), PARAMETER_C_STRED_KRUZNICE(K_E)), PAO + PAOK)
                B4.FARBA = Color.Blue
                Dim STRED_JE_PRI_B3 As Boolean = False
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B3, PARAMETER_C_STRED_KRUZNICE(K_E), 0.001) Then STRED_JE_PRI_B3 = True
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B4, PARAMETER_C_STRED_KRUZNICE(K_E), 0.001) Then STRED_JE_PRI_B3 = False
                Dim OPACNA_KOLMICA As USECKA = KOLMICA_DO_BODU(L_E, PARAMETER_C_STRED_KRUZNICE(K_E))
                Dim DLZKA As Double = DLZKA_USECKY(OPACNA_KOLMICA)

                Dim POMOCNY_POLOMER As Double
                If STRED_JE_PRI_B3 = True Then
                    POMOCNY_POLOMER = DLZKA - MINIMALNY_RADIUS_V_ROHU
                End If

                If STRED_JE_PRI_B3 = False Then
                    POMOCNY_POLOMER = DLZKA + MINIMALNY_RADIUS_V_ROHU
                End If


                ' For example, K_E.Polomer 12 and a corner radius of 1 give 13. With a
                ' POMOCNY_POLOMER of 5, the square root below then gives 12 as the distance along
                ' the line.
                Dim VZDIALENOST_STREDOV = K_E.Polomer + MINIMALNY_RADIUS_V_ROHU
                Dim POMOCNE_VZDIALENOST = Math.Sqrt(VZDIALENOST_STREDOV ^ 2 - POMOCNY_POLOMER ^ 2)

                Dim NOVYBOD As B = PARAMETER_L_X2Y2(OPACNA_KOLMICA)
                NOVYBOD.FARBA = Color.Red
                Dim BOD_DOTYKU_NA_USECKE As B
                ' Here the tangent point is measured from NOVYBOD against the direction of L_E, at
                ' the angle plus 180. This is the opposite way to the shrunk-radius branch.
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    BOD_DOTYKU_NA_USECKE = BOD_V_ROVINE(NOVYBOD, POMOCNE_VZDIALENOST, uhol_vektora_v_rovine360(L_E) + 180)
                    BOD_DOTYKU_NA_USECKE.FARBA = Color.Blue
                    BOD_DOTYKU_NA_USECKE.Popis = "BOD DOTYKU NA L"
                End If
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    ' With a zero corner radius, VZDIALENOST_STREDOV equals K_E.Polomer, so this
                    ' point is where L_E meets K_E.
                    BOD_DOTYKU_NA_USECKE = BOD_V_ROVINE(NOVYBOD, POMOCNE_VZDIALENOST, uhol_vektora_v_rovine360(L_E) + 180)
                    BOD_DOTYKU_NA_USECKE.FARBA = Color.Blue
                    BOD_DOTYKU_NA_USECKE.Popis = "BOD DOTYKU NA L"
                End If

                Dim P2 = PARAMETER_L_X2Y2(OPACNA_KOLMICA)
                Dim P1 = PARAMETER_L_X1Y1(OPACNA_KOLMICA)

                Dim UHOL As Double = uhol_vektora_v_rovine360(L_E) - 90
                Dim B_DOT1 As B = BOD_V_ROVINE(BOD_DOTYKU_NA_USECKE, MINIMALNY_RADIUS_V_ROHU, UHOL)
                B_DOT1.FARBA = Color.Orange
                Dim BOD_DOTYKU_NA_OBLUKU As B

                ' As on the other branch, the tangent point on the arc is taken on K_E toward
                ' B_DOT1 for a positive radius, and from sorted entry 0 for a zero radius.
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    BOD_DOTYKU_NA_OBLUKU = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_E), K_E.Polomer, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), B_DOT1))
                    BOD_DOTYKU_NA_OBLUKU.FARBA = Color.GreenYellow
                    BOD_DOTYKU_NA_OBLUKU.Popis = "BOD DOTYKU NA K"
                End If
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    BOD_DOTYKU_NA_OBLUKU = ZOZNAM_BODOV_L1K1L2(0)
                    BOD_DOTYKU_NA_OBLUKU.FARBA = Color.GreenYellow
                    BOD_DOTYKU_NA_OBLUKU.Popis = "BOD DOTYKU NA K"
                End If
                ' This is the same no-room fallback as on the shrunk-radius branch, except that
                ' the arc normals here take True for right and False for left.
                If DVE_HODNOTY_ROVNOST(POMOCNY_POLOMER, VZDIALENOST_STREDOV, 0.00001) = True Then
                    ReDim Preserve KOMPLET(0 To 1)
                    KOMPLET(0).JE_L = False
                    KOMPLET(0).JE_K = True
                    KOMPLET(0).K = K_E
                    Dim BOD_SPOLOCNY As B = SPOLOCNY_BOD(PARAMETER_L_X1Y1(L_E), PARAMETER_L_X2Y2(L_E), PARAMETER_C_START_P(K_E), PARAMETER_C_END_P(K_E)).BOD_SPOLOCNY
                    Dim OPACNY_BOD_K As B = OPACNY_BOD_VYBERU_K(BOD_SPOLOCNY, K_E)
                    KOMPLET(0).START_P = OPACNY_BOD_K
                    KOMPLET(0).END_P = BOD_SPOLOCNY
                    KOMPLET(0).NORMALA_RIGHT = NORMALA_C(K_E, 20, True)
                    KOMPLET(0).NORMALA_LEFT = NORMALA_C(K_E, 20, False)
                    KOMPLET(1).JE_L = True
                    KOMPLET(1).JE_K = False
                    KOMPLET(1).L = L_E
                    KOMPLET(1).START_P = BOD_SPOLOCNY
                    KOMPLET(1).END_P = OPACNY_BOD_VYBERU_L(BOD_SPOLOCNY, L_E)
                    KOMPLET(1).NORMALA_RIGHT = NORMALA_L(L_E, 20, True)
                    KOMPLET(1).NORMALA_LEFT = NORMALA_L(L_E, 20, False)


                    Return KOMPLET
                End If


                L_E.X2 = BOD_DOTYKU_NA_USECKE.X
                L_E.Y2 = BOD_DOTYKU_NA_USECKE.Y

                ' On this branch the ends of K_E are pulled in by ODSADENIE (for example, 22 minus
                ' 2 gives 20), so they land at the radius of K and can be compared with the shared
                ' vertex.
                Dim START_PO_USECKE As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_E), K_E.Polomer - ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), PARAMETER_C_START_P(K_E)))
                START_PO_USECKE.Popis = "PA"
                START_PO_USECKE.FARBA = Color.DarkBlue
                Dim KONIEC_PO_USECKE As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_E), K_E.Polomer - ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), PARAMETER_C_END_P(K_E)))
                KONIEC_PO_USECKE.Popis = "PB"
                KONIEC_PO_USECKE.FARBA = Color.DarkBlue
                Dim UholBodDotyku As Double = 0

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, START_PO_USECKE, 0.001) Then
                    UholBodDotyku = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), START_PO_USECKE)

                End If
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, KONIEC_PO_USECKE, 0.001) Then
                    UholBodDotyku = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), KONIEC_PO_USECKE)

                End If

                '16.08.2013 - previest pusvodnu elementu 
                Dim STARTP As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K_E), K_E.Polomer, UholBodDotyku)

                STARTP.Popis = "START P_UPRAVENEJ"
                STARTP.FARBA = Color.Aqua

                Dim opacneSTART As B = OPACNY_BOD_VYBERU_K(STARTP, K_E)

                ' OBLUK_K again runs on K_E from the end away from the shared vertex to the
                ' tangent point on the arc.
                Dim OBLUK_K As KRUH = OBLUK_START_BODOM_A_CIELOVYM_BODOM(K_E, opacneSTART, BOD_DOTYKU_NA_OBLUKU)

                'pre pripad ked MINIMALNY RADIUS V ROHU je USPESNY 
                Dim POMOCNY_OBLUK_LEFT As KRUH
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    Dim OSA_AA As USECKA = OSA_UHLA(B_DOT1, BOD_DOTYKU_NA_USECKE, BOD_DOTYKU_NA_OBLUKU)
                    Dim OSA_PRIESECNIK As B = BOD_V_ROVINE(B_DOT1, MINIMALNY_RADIUS_V_ROHU, uhol_vektora_v_rovine360(OSA_AA))

                    Dim POMOCNY_OBLUK_ARC_BODOM As VYSTUP_OBLUK_TROMA_BODMI

                    POMOCNY_OBLUK_ARC_BODOM = OBLUK_TROMA_BODMI(BOD_DOTYKU_NA_USECKE, OSA_PRIESECNIK, BOD_DOTYKU_NA_OBLUKU, 0.001)
                    POMOCNY_OBLUK_LEFT = POMOCNY_OBLUK_ARC_BODOM.K
                    POMOCNY_OBLUK_LEFT.farba_ciary = Color.Red

                End If
                If MINIMALNY_RADIUS_V_ROHU = 0 Then

                    POMOCNY_OBLUK_LEFT.nazov = "POMOCNY OBLUK LEFT IN OUT=FALSE"
                    POMOCNY_OBLUK_LEFT.X = B_DOT1.X
                    POMOCNY_OBLUK_LEFT.Y = B_DOT1.Y
                    POMOCNY_OBLUK_LEFT.Polomer = MINIMALNY_RADIUS_V_ROHU
                    POMOCNY_OBLUK_LEFT.farba_ciary = Color.Red
                    POMOCNY_OBLUK_LEFT.START_UHOL = 0
                    POMOCNY_OBLUK_LEFT.rozstupovy_uhol = 360
                    POMOCNY_OBLUK_LEFT.farba_ciary = Color.Red

                End If
                ' This is the same three-item chain as on the shrunk-radius branch. Only the
                ' normal flags of OBLUK_K differ.
                If MINIMALNY_RADIUS_V_ROHU > 0 Then
                    ReDim Preserve KOMPLET(0 To 2)

                    KOMPLET(0).JE_K = True
                    KOMPLET(0).JE_L = False
                    KOMPLET(0).K = OBLUK_K
                    KOMPLET(0).START_P = OPACNY_BOD_VYBERU_K(BOD_DOTYKU_NA_OBLUKU, OBLUK_K)
                    KOMPLET(0).END_P = BOD_DOTYKU_NA_OBLUKU
                    KOMPLET(0).NORMALA_RIGHT = NORMALA_C(OBLUK_K, 20, True)
                    KOMPLET(0).NORMALA_LEFT = NORMALA_C(OBLUK_K, 20, False)

                    KOMPLET(1).JE_L = False
                    KOMPLET(1).JE_K = True
                    KOMPLET(1).K = POMOCNY_OBLUK_LEFT
                    KOMPLET(1).START_P = BOD_DOTYKU_NA_OBLUKU
                    KOMPLET(1).END_P = OPACNY_BOD_VYBERU_K(BOD_DOTYKU_NA_OBLUKU, POMOCNY_OBLUK_LEFT)
                    KOMPLET(1).NORMALA_RIGHT = NORMALA_C(POMOCNY_OBLUK_LEFT, 20, False)
                    KOMPLET(1).NORMALA_LEFT = NORMALA_C(POMOCNY_OBLUK_LEFT, 20, True)

                    KOMPLET(2).JE_L = True
                    KOMPLET(2).JE_K = False
                    KOMPLET(2).L = L_E
                    KOMPLET(2).START_P = PARAMETER_L_X2Y2(L_E)
                    KOMPLET(2).END_P = PARAMETER_L_X1Y1(L_E)
                    KOMPLET(2).NORMALA_RIGHT = NORMALA_L(L_E, 20, True)
                    KOMPLET(2).NORMALA_LEFT = NORMALA_L(L_E, 20, False)

                    Return KOMPLET
                End If
                ' With zero radius this gives the same two-item chain meeting at sorted entry 0,
                ' again with the arc normal flags swapped.
                If MINIMALNY_RADIUS_V_ROHU = 0 Then


                    ReDim Preserve KOMPLET(0 To 1)
                    KOMPLET(0).JE_K = True
                    KOMPLET(0).JE_L = False
                    KOMPLET(0).K = OBLUK_K
                    KOMPLET(0).START_P = OPACNY_BOD_VYBERU_K(ZOZNAM_BODOV_L1K1L2(0), OBLUK_K)
                    KOMPLET(0).END_P = ZOZNAM_BODOV_L1K1L2(0)
                    KOMPLET(0).NORMALA_RIGHT = NORMALA_C(OBLUK_K, 20, True)
                    KOMPLET(0).NORMALA_LEFT = NORMALA_C(OBLUK_K, 20, False)
                    KOMPLET(1).JE_L = True
                    KOMPLET(1).JE_K = False
                    KOMPLET(1).L = L_E
                    KOMPLET(1).START_P = ZOZNAM_BODOV_L1K1L2(0)
                    KOMPLET(1).END_P = OPACNY_BOD_VYBERU_L(ZOZNAM_BODOV_L1K1L2(0), L_E)
                    KOMPLET(1).NORMALA_RIGHT = NORMALA_L(L_E, 20, True)
                    KOMPLET(1).NORMALA_LEFT = NORMALA_L(L_E, 20, False)

                    Return KOMPLET
                End If

            End If
            'END IF OD JEDLY_TOTO_BOD



        End If
        '2 PRIPAD AK OSE PRIAMKA ROVNOBEZNE

        If PRSE_L1K1_L2 = False Then
            ' When there is no crossing, K_E keeps both of its ends instead of being cut. A
            ' joining arc is inserted between the end of K_E near the vertex and the vertex end of
            ' L_E.
            Dim OBLUK_ROVN As KRUH
            Dim POM_BOD As B = PARAMETER_L_X2Y2(L_E)
            Dim BOD_PRUSECIK_B As B
            Dim POM_BOD2 As B

            ' POZOR PRECO TU VYSLA CHYBA PRI POUZITI OSY??
            Dim DLZKA As Double = DLZKA_USECKY(PARAMETER_C_STRED_KRUZNICE(K), SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD)
            ' UHOL is the direction from the centre of K to the shared vertex. POM_BOD1 and
            ' POM_BOD2_ lie in that direction at K.Polomer minus and plus ODSADENIE, the two radii
            ' that an end of K_E can have.
            Dim UHOL As Double = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD)
            Dim POM_BOD1 As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer - ODSADENIE, UHOL)
            POM_BOD1.FARBA = Color.Red
            Dim POM_BOD2_ As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer + ODSADENIE, UHOL)
            POM_BOD2_.FARBA = Color.Blue
            Dim PA_KE As B = PARAMETER_C_START_P(K_E)
            Dim PB_KE As B = PARAMETER_C_END_P(K_E)
            Dim BODY_DOTYKU As Boolean = False
            ' BODY_DOTYKU becomes True when POM_BOD1 matches an end of K_E and is reset to False
            ' when POM_BOD2_ does, so a match on the larger radius wins. When neither point
            ' matches, the flag stays False.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(POM_BOD1, PA_KE, 0.001) Or BODY_POROVNAJ_CI_SU_V_TOLERNACII(POM_BOD1, PB_KE, 0.001) = True Then BODY_DOTYKU = True
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(POM_BOD2_, PA_KE, 0.001) Or BODY_POROVNAJ_CI_SU_V_TOLERNACII(POM_BOD2_, PB_KE, 0.001) = True Then BODY_DOTYKU = False

            ' BOD_PRUSECIK_B is the end of K_E in the direction of the shared vertex, at K.Polomer
            ' plus ODSADENIE, and POM_BOD is the second end of L_E. UHOLs is the angle at the
            ' shared vertex between these two points.
            If BODY_DOTYKU = False Then
                Dim STRED As B = PARAMETER_C_STRED_KRUZNICE(K_E)
                Dim POLOMER_OBLUKU As Double = K.Polomer + ODSADENIE
                Dim UHOL_BODU = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD)
                BOD_PRUSECIK_B = BOD_V_ROVINE(STRED, POLOMER_OBLUKU, UHOL_BODU)
                POM_BOD = PARAMETER_L_X2Y2(L_E)
                Dim UHOLs As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(POM_BOD, BOD_PRUSECIK_B, SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD)
                Dim UHOL_SPOL As Double = uhol_vektora_v_rovine360(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, POM_BOD)
                ' POM_BOD2 lies ODSADENIE from the shared vertex, turned from the direction of
                ' POM_BOD by half of UHOLs. For example, UHOL_SPOL 30 and UHOLs 60 give a
                ' direction of 60. POM_BOD2 is the middle point of the joining arc that
                ' OBLUK_TROMA_BODMI fits through the three points.
                POM_BOD2 = BOD_V_ROVINE(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, ODSADENIE, UHOL_SPOL + (UHOLs / 2))
                POM_BOD2.FARBA = Color.Red

                Dim POMOCNY As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(POM_BOD, POM_BOD2, BOD_PRUSECIK_B, 0.001)

                OBLUK_ROVN = POMOCNY.K
                OBLUK_ROVN.farba_ciary = Color.Red



                ' The chain runs K_E from its far end to BOD_PRUSECIK_B, then the joining arc from
                ' BOD_PRUSECIK_B to POM_BOD, then L_E from POM_BOD back to its first end. The
                ' joining arc closes the gap between the two uncut offsets.
                ReDim Preserve KOMPLET(0 To 2)
                KOMPLET(0).JE_K = True
                KOMPLET(0).JE_L = False
                KOMPLET(0).K = K_E
                KOMPLET(0).START_P = OPACNY_BOD_VYBERU_K(BOD_PRUSECIK_B, K_E)
                KOMPLET(0).END_P = BOD_PRUSECIK_B
                KOMPLET(0).NORMALA_RIGHT = NORMALA_C(K_E, 20, True)
                KOMPLET(0).NORMALA_LEFT = NORMALA_C(K_E, 20, False)
                KOMPLET(1).JE_K = True
                KOMPLET(1).JE_L = False

                KOMPLET(1).K = OBLUK_ROVN
                KOMPLET(1).START_P = BOD_PRUSECIK_B

                KOMPLET(1).END_P = POM_BOD

                KOMPLET(1).NORMALA_RIGHT = NORMALA_C(OBLUK_ROVN, 20, True)
                KOMPLET(1).NORMALA_LEFT = NORMALA_C(OBLUK_ROVN, 20, False)

                KOMPLET(2).JE_L = True
                KOMPLET(2).JE_K = False

                KOMPLET(2).L = L_E

                KOMPLET(2).START_P = PARAMETER_L_X2Y2(L_E)
                KOMPLET(2).END_P = PARAMETER_L_X1Y1(L_E)
                KOMPLET(2).NORMALA_RIGHT = NORMALA_L(L_E, 20, True)
                KOMPLET(2).NORMALA_LEFT = NORMALA_L(L_E, 20, False)



            End If

            ' This repeats the construction for the smaller radius, with BOD_PRUSECIK_B taken at
            ' K.Polomer minus ODSADENIE. Only the normal flags of K_E change; the joining arc and
            ' the line keep theirs.
            If BODY_DOTYKU = True Then

                Dim STRED As B = PARAMETER_C_STRED_KRUZNICE(K_E)
                Dim POLOMER_OBLUKU As Double = K.Polomer - ODSADENIE
                Dim UHOL_BODU = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K_E), SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD)
                BOD_PRUSECIK_B = BOD_V_ROVINE(STRED, POLOMER_OBLUKU, UHOL_BODU)

                POM_BOD = PARAMETER_L_X2Y2(L_E)
                Dim UHOLs As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(POM_BOD, BOD_PRUSECIK_B, SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD)
                Dim UHOL_SPOL As Double = uhol_vektora_v_rovine360(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, POM_BOD)


                POM_BOD2 = BOD_V_ROVINE(SPOL_BOD_VRCHOL_EKV.SPOLOCNY_BOD, ODSADENIE, UHOL_SPOL + (UHOLs / 2))
                POM_BOD2.FARBA = Color.Red
                Dim POMOCNY As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(POM_BOD, POM_BOD2, BOD_PRUSECIK_B, 0.001)

                OBLUK_ROVN = POMOCNY.K

                OBLUK_ROVN.farba_ciary = Color.Red


                ReDim Preserve KOMPLET(0 To 2)
                KOMPLET(0).JE_K = True
                KOMPLET(0).JE_L = False
                KOMPLET(0).K = K_E
                KOMPLET(0).START_P = OPACNY_BOD_VYBERU_K(BOD_PRUSECIK_B, K_E)
                KOMPLET(0).END_P = BOD_PRUSECIK_B
                KOMPLET(0).NORMALA_RIGHT = NORMALA_C(K_E, 20, False)
                KOMPLET(0).NORMALA_LEFT = NORMALA_C(K_E, 20, True)
                KOMPLET(1).JE_K = True

                KOMPLET(1).JE_L = False
                KOMPLET(1).K = OBLUK_ROVN
                KOMPLET(1).START_P = BOD_PRUSECIK_B
                KOMPLET(1).END_P = POM_BOD

                KOMPLET(1).NORMALA_RIGHT = NORMALA_C(OBLUK_ROVN, 20, True)
                KOMPLET(1).NORMALA_LEFT = NORMALA_C(OBLUK_ROVN, 20, False)

                KOMPLET(2).JE_L = True
                KOMPLET(2).JE_K = False
                KOMPLET(2).L = L_E

                KOMPLET(2).START_P = PARAMETER_L_X2Y2(L_E)
                KOMPLET(2).END_P = PARAMETER_L_X1Y1(L_E)
                KOMPLET(2).NORMALA_RIGHT = NORMALA_L(L_E, 20, True)
                KOMPLET(2).NORMALA_LEFT = NORMALA_L(L_E, 20, False)
            End If
        End If
        'koniec IF L_K1_L2=FALSE tak usek nema prienik 

        Return KOMPLET

    End Function

End Class
