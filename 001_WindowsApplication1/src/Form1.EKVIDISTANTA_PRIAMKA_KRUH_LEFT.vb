' Builds the left-hand offset of a profile corner formed by segment L and arc K, and returns the
' offset pieces as an OBJEKTY_PROFILU array. The shared vertex of L and K is found first. A
' segment from START_P to that vertex is shifted by ODSADENIE, and myK0, a copy of K with the same
' X, Y and angles, gets its Polomer grown or shrunk by ODSADENIE. Whether the two offsets cross
' decides the output: line plus myK0, line plus corner arc myK1 plus trimmed arc K_up, or line
' plus a three-point bridging arc plus myK0. An empty array means no offset was produced.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' START_P picks which end of L the offset line starts from, ODSADENIE is the offset distance,
    ''' and MINIMALNY_RADIUS_V_ROHU is the radius of the corner arc inserted where the offsets
    ''' cross. Only the values &gt; 0 and = 0 have their own branches. With any other value, the
    ''' crossing case reaches the final return with POLE_PRVKOV still empty.
    ''' </summary>
    Public Function EKVIDISTANTA_PRIAMKA_KRUH_LEFT(ByVal L As USECKA, ByVal K As KRUH, ByVal START_P As B, ByVal ODSADENIE As Double, ByVal MINIMALNY_RADIUS_V_ROHU As Double) As OBJEKTY_PROFILU()

        Dim B1, B2 As B
        Dim myK0 As KRUH
        Dim je_dovnutra As Boolean
        Dim priesecniky As PRIESECNIK_KRUZNICE_A_USECKY
        Dim priesecniky_ As B()
        Dim Pb As B
        Dim spolocny_vrchol_struktura As SPOLOCNY_VRCHOL_EKV_PRVKOV_STR
        Dim uhol_p1 As Double
        Dim legitimita As Boolean
        ' Upper bound -1 gives a zero-length array, so every early Return hands back an empty
        ' result. Later ReDim Preserve calls set the final size: 2 elements for bound 1, 3
        ' elements for bound 2.
        Dim POLE_PRVKOV(-1) As OBJEKTY_PROFILU

        '–––––––––––––––––––––––––––––––––––––– M256 –––––––––––––––––––––––––––––––––––––––––
        '–––––––––––––––––––––––––––––––––––– M256 –––––––––––––––––––––––––––––––––––––––––
        '–––––––––––––––––––––––––––––––––––– M256 –––––––––––––––––––––––––––––––––––––––––
        Dim bod_l1_x1y1 As B = PARAMETER_L_X1Y1(L)
        ' The four end points of L and K are passed together with START_P so
        ' SPOLOCNY_VRCHOL_EKV_PRVKOV can find the vertex the two elements share.
        Dim bod_l1_x2y2 As B = PARAMETER_L_X2Y2(L)
        Dim bod_c_zaciatku As B = PARAMETER_C_START_P(K)
        Dim bod_c_konca As B = PARAMETER_C_END_P(K)

        ' The returned structure supplies LEGITIMITA, which gates the whole computation, and
        ' SPOLOCNY_BOD, which is used from here on as the corner vertex.
        spolocny_vrchol_struktura = SPOLOCNY_VRCHOL_EKV_PRVKOV(bod_l1_x1y1, bod_l1_x2y2, bod_c_zaciatku, bod_c_konca, START_P)

        legitimita = spolocny_vrchol_struktura.LEGITIMITA

        ' Without a legitimate shared vertex nothing is offset and the empty array is returned.
        If Not legitimita Then
            Return POLE_PRVKOV
        Else
            If legitimita Then
                ' If the shared vertex coincides with START_P within 0.001, the segment built
                ' below would have zero length and no direction. The empty array is returned
                ' instead.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(spolocny_vrchol_struktura.SPOLOCNY_BOD, START_P, 0.001) Then
                    Return POLE_PRVKOV
                End If
            End If

            ' The offset is taken from this segment, which runs from START_P to the shared vertex,
            ' and not from L as given. Its X2Y2 end is therefore always the corner.
            Dim myL0new As New USECKA
            With myL0new
                .Nazov = "L1_PRE_EKV"
                .X1 = START_P.X
                .Y1 = START_P.Y
                .X2 = spolocny_vrchol_struktura.SPOLOCNY_BOD.X
                .Y2 = spolocny_vrchol_struktura.SPOLOCNY_BOD.Y
            End With

            ' The segment's direction feeds both the sideways shift below and the later placement
            ' of points along the offset line.
            uhol_p1 = uhol_vektora_v_rovine360(myL0new)

            ' Both ends are moved by ODSADENIE at the segment angle plus 90. The offset line
            ' therefore stays parallel to myL0new and lies on the side given by that +90 turn.
            Dim pomb3 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(myL0new), ODSADENIE, uhol_p1 + 90)
            Dim pomb4 As B = BOD_V_ROVINE(PARAMETER_L_X2Y2(myL0new), ODSADENIE, uhol_p1 + 90)
            Dim myL0ekv As USECKA = PRIAMKA_Z_DVOCH_BODOV(pomb3, pomb4)
            myL0ekv.FARBA = Color.Blue
            myL0ekv.Hrubka_Ciary = 1
            ' myK0 is cleared here and gets all its fields in one of the two With blocks below.
            myK0 = Nothing

            ' The direction from K's centre to the shared vertex is rotated by plus and minus the
            ' angle from SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM. This gives two candidate points B1
            ' and B2 on K's circle.
            Dim uhol_vektora_c1_bod1 As Double = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), spolocny_vrchol_struktura.SPOLOCNY_BOD)
            Dim skalarny_sucin_uhol As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(spolocny_vrchol_struktura.SPOLOCNY_BOD, PARAMETER_C_CENTER_P(K), PARAMETER_C_STRED_KRUZNICE(K))
            B1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, uhol_vektora_c1_bod1 + skalarny_sucin_uhol)
            B1.FARBA = Color.Blue
            B2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, uhol_vektora_c1_bod1 - skalarny_sucin_uhol)
            B2.FARBA = Color.Gray
            Dim bod_center As B = PARAMETER_C_CENTER_P(K)
            ' je_dovnutra is decided by which candidate lands on PARAMETER_C_CENTER_P(K) within
            ' 0.001. A B1 match leaves False, and a B2 match sets True. If both match, the B2 test
            ' runs last and wins. If neither matches, the value stays False.
            je_dovnutra = False
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(bod_center, B1, 0.001) Then je_dovnutra = False
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(bod_center, B2, 0.001) Then je_dovnutra = True
            ' The same side test sets the direction of the radius change. For K.Polomer = 10 and
            ' ODSADENIE = 2, myK0.Polomer is 12 when je_dovnutra is True and 8 otherwise.
            If je_dovnutra = True Then
                With myK0
                    .nazov = "EKVIDISTANTA_K_LEFT"
                    .X = K.X
                    .Y = K.Y
                    .START_UHOL = K.START_UHOL
                    .rozstupovy_uhol = K.rozstupovy_uhol
                    .Polomer = K.Polomer + ODSADENIE
                    .farba_ciary = Color.Blue
                End With
            Else
                With myK0
                    .nazov = "EKVIDISTANTA_K_LEFT"
                    .X = K.X
                    .Y = K.Y
                    .START_UHOL = K.START_UHOL
                    .rozstupovy_uhol = K.rozstupovy_uhol
                    .Polomer = K.Polomer - ODSADENIE
                    .farba_ciary = Color.Blue
                End With

            End If

            ' Both results of the circle/line intersection are put into a two-element array, so
            ' they can be sorted and filtered together.
            priesecniky = PRIESECNIK_MYS_KRUH_PRIAMKA(myK0, myL0ekv)
            ReDim priesecniky_(-1)
            ReDim Preserve priesecniky_(priesecniky_.Length - 1 + 1)
            priesecniky_(priesecniky_.Length - 1) = priesecniky.priesecnik_p1
            ReDim Preserve priesecniky_(priesecniky_.Length - 1 + 1)
            priesecniky_(priesecniky_.Length - 1) = priesecniky.priesecnik_p2

            ' The sort is keyed on distance from the shared vertex. Element 0 of the sorted array
            ' is the intersection used later as the corner point when MINIMALNY_RADIUS_V_ROHU is
            ' 0.
            priesecniky_ = BODY_TRIEDENIE_PODLA_VZDIALENOSTI_OD_BODU(priesecniky_, spolocny_vrchol_struktura.SPOLOCNY_BOD, False)
            '-----------------------------------------------------------------------------------
            Dim index As Integer = -1
            ' index counts the intersections that lie both on the finite offset line and on myK0's
            ' arc. Only whether it rose above -1 matters: a point on the infinite circle but off
            ' the arc does not count.
            For i = 0 To priesecniky_.Length - 1
                Pb = priesecniky_(i)

                If BOD_NA_PRIAMKE(Pb, myL0ekv).VERIFIKATOR _
                And BOD_NA_OBLUKU_ARC(Pb, myK0) Then
                    index = index + 1
                End If
            Next
            Dim priesecnik_existuje As Boolean = False
            If index = -1 Then
                priesecnik_existuje = False
            Else
                priesecnik_existuje = True
            End If

            ' Crossing case. The branch that runs is picked by je_dovnutra. Each branch ends in a
            ' Return for MINIMALNY_RADIUS_V_ROHU > 0 or = 0.
            If priesecnik_existuje Then
                If Not je_dovnutra Then
                    ' Rotating the offset line's direction by plus and minus the angle at its X1Y1
                    ' end gives two points Bc1 and Bc2. Each lies at the distance of the arc
                    ' centre. Whichever coincides with myK0's centre tells on which side of the
                    ' line the centre lies.
                    Dim uhol_L_vektora As Double = uhol_vektora_v_rovine360(myL0ekv)
                    Dim skalarny_sucin_L_vektora As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(myL0ekv), PARAMETER_C_STRED_KRUZNICE(myK0), PARAMETER_L_X1Y1(myL0ekv))
                    Dim Bc1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(myL0ekv), DLZKA_USECKY(PARAMETER_L_X1Y1(myL0ekv), PARAMETER_C_STRED_KRUZNICE(myK0)), uhol_L_vektora + skalarny_sucin_L_vektora)
                    Bc1.FARBA = Color.Red
                    Dim Bc2 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(myL0ekv), DLZKA_USECKY(PARAMETER_L_X1Y1(myL0ekv), PARAMETER_C_STRED_KRUZNICE(myK0)), uhol_L_vektora - skalarny_sucin_L_vektora)
                    Bc2.FARBA = Color.Blue
                    Dim je_dovnutra_L As Boolean = False
                    ' Bc2 is tested after Bc1, so a Bc2 match overrides a Bc1 match. If neither
                    ' matches, je_dovnutra_L stays False.
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(Bc1, PARAMETER_C_STRED_KRUZNICE(myK0), 0.001) Then je_dovnutra_L = True
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(Bc2, PARAMETER_C_STRED_KRUZNICE(myK0), 0.001) Then je_dovnutra_L = False
                    ' kolm_L_dlzka is the length of the perpendicular from the offset line toward
                    ' myK0's centre. Its X2Y2 end Kc is the base from which the corner-arc contact
                    ' on the line is measured.
                    Dim Kolm_L As USECKA = KOLMICA_DO_BODU(myL0ekv, PARAMETER_C_STRED_KRUZNICE(myK0))
                    Dim kolm_L_dlzka As Double = DLZKA_USECKY(Kolm_L)
                    Dim Delta_u As Double
                    ' The corner arc's centre is offset by MINIMALNY_RADIUS_V_ROHU from the line,
                    ' toward or away from the circle centre. That offset shortens or lengthens the
                    ' perpendicular leg accordingly.
                    If je_dovnutra_L Then
                        Delta_u = kolm_L_dlzka - MINIMALNY_RADIUS_V_ROHU
                    End If
                    If Not je_dovnutra_L Then
                        Delta_u = kolm_L_dlzka + MINIMALNY_RADIUS_V_ROHU
                    End If

                    ' Pythagoras gives R_kruh, with var_1 as the hypotenuse and Delta_u as one
                    ' leg. For kolm_L_dlzka = 5, radius 1 and je_dovnutra_L True, Delta_u = 4.
                    ' With myK0.Polomer = 8, var_1 = 7 and R_kruh = Sqrt(49 - 16) ≈ 5.745.
                    Dim var_1 As Double = myK0.Polomer - MINIMALNY_RADIUS_V_ROHU
                    Dim R_kruh = Sqrt(var_1 ^ 2 - Delta_u ^ 2)

                    Dim Kc As B = PARAMETER_L_X2Y2(Kolm_L)
                    Kc.FARBA = Color.Red
                    Dim Bod_dotyku_na_L As B
                    ' With a positive radius, the contact on the line lies R_kruh from Kc along
                    ' the offset line's own direction. With radius 0, the sorted intersection
                    ' point is used directly.
                    If MINIMALNY_RADIUS_V_ROHU > 0 Then
                        Bod_dotyku_na_L = BOD_V_ROVINE(Kc, R_kruh, uhol_vektora_v_rovine360(myL0ekv))
                        Bod_dotyku_na_L.FARBA = Color.Blue
                        Bod_dotyku_na_L.Popis = "BOD DOTYKU NA L"
                    End If
                    If MINIMALNY_RADIUS_V_ROHU = 0 Then
                        Bod_dotyku_na_L = priesecniky_(0)
                        Bod_dotyku_na_L.FARBA = Color.Blue
                        Bod_dotyku_na_L.Popis = "BOD DOTYKU NA L"
                    End If

                    Dim Kc_zaciatok As B = PARAMETER_L_X2Y2(Kolm_L)
                    Dim Kc_koniec As B = PARAMETER_L_X1Y1(Kolm_L)
                    ' Bcd_P is the contact point moved MINIMALNY_RADIUS_V_ROHU at the line angle
                    ' plus 90, the same turn used for the offset. For radius 0 it coincides with
                    ' the contact point.
                    Dim uhol_kolm_dt_Kc As Double = uhol_vektora_v_rovine360(myL0ekv) + 90
                    Dim Bcd_P As B = BOD_V_ROVINE(Bod_dotyku_na_L, MINIMALNY_RADIUS_V_ROHU, uhol_kolm_dt_Kc)
                    Bcd_P.FARBA = Color.Orange

                    Dim Bod_dotyku_na_K As B
                    If MINIMALNY_RADIUS_V_ROHU > 0 Then
                        ' The contact on myK0 is taken on myK0's circle in the direction from its
                        ' centre toward Bcd_P.
                        Bod_dotyku_na_K = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(myK0), myK0.Polomer, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), Bcd_P))
                        Bod_dotyku_na_K.FARBA = Color.GreenYellow
                        Bod_dotyku_na_K.Popis = "BOD DOTYKU NA K"
                    End If
                    If MINIMALNY_RADIUS_V_ROHU = 0 Then
                        Bod_dotyku_na_K = priesecniky_(0)
                        Bod_dotyku_na_K.FARBA = Color.GreenYellow
                        Bod_dotyku_na_K.Popis = "BOD DOTYKU NA K"
                    End If
                    ' Delta_u equal to var_1 within 0.00001 makes R_kruh zero. That case skips the
                    ' corner arc and returns the offset line followed by myK0, split at their
                    ' common point.
                    If DVE_HODNOTY_ROVNOST(Delta_u, var_1, 0.00001) Then
                        ReDim Preserve POLE_PRVKOV(1)
                        POLE_PRVKOV(0).JE_L = True
                        POLE_PRVKOV(0).JE_K = False
                        POLE_PRVKOV(0).L = myL0ekv

                        ' SPOLOCNY_BOD finds where the offset line and myK0 meet. The line element
                        ' runs from its other end to that point, and the arc element starts there.
                        Dim SP_BOD_STR_LK As SPOLOCNY_BOD_STRUKTURA = SPOLOCNY_BOD(PARAMETER_L_X1Y1(myL0ekv), PARAMETER_L_X2Y2(myL0ekv), PARAMETER_C_START_P(myK0), PARAMETER_C_END_P(myK0))
                        Dim BOD_SP_LK As B = SP_BOD_STR_LK.BOD_SPOLOCNY
                        Dim OPACNY_BOD_L As B = OPACNY_BOD_VYBERU_L(BOD_SP_LK, myL0ekv)
                        POLE_PRVKOV(0).START_P = OPACNY_BOD_L
                        POLE_PRVKOV(0).END_P = BOD_SP_LK
                        ' Both normals come from the same call with the argument 20, and only the
                        ' Boolean differs. The right/left pairing here differs from the one the
                        ' je_dovnutra branch uses for arc elements.
                        POLE_PRVKOV(0).NORMALA_RIGHT = NORMALA_L(myL0ekv, 20, False)
                        POLE_PRVKOV(0).NORMALA_LEFT = NORMALA_L(myL0ekv, 20, True)

                        POLE_PRVKOV(1).JE_L = False
                        POLE_PRVKOV(1).JE_K = True
                        POLE_PRVKOV(1).K = myK0
                        POLE_PRVKOV(1).START_P = BOD_SP_LK
                        POLE_PRVKOV(1).END_P = OPACNY_BOD_VYBERU_K(BOD_SP_LK, myK0)
                        POLE_PRVKOV(1).NORMALA_RIGHT = NORMALA_C(myK0, 20, False)
                        POLE_PRVKOV(1).NORMALA_LEFT = NORMALA_C(myK0, 20, True)

                        Return POLE_PRVKOV
                    Else
                        ' The offset line is cut back so it ends at the corner-arc contact point.
                        ' Element 0 below reads its X1Y1 from this trimmed line.
                        myL0ekv.X2 = Bod_dotyku_na_L.X
                        myL0ekv.Y2 = Bod_dotyku_na_L.Y


                        ' Here myK0.Polomer + ODSADENIE equals K.Polomer, so PA and P_B lie on K's
                        ' circle in the directions of myK0's start and end. Whichever matches the
                        ' shared vertex gives the direction of the arc end at the corner.
                        Dim PA As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(myK0), myK0.Polomer + ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), PARAMETER_C_START_P(myK0)))
                        PA.Popis = "PA"
                        PA.FARBA = Color.DarkBlue
                        Dim P_B As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(myK0), myK0.Polomer + ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), PARAMETER_C_END_P(myK0)))
                        P_B.Popis = "PB"
                        P_B.FARBA = Color.DarkBlue

                        Dim uhol_OC_novy As Double = 0

                        ' If neither PA nor P_B matches, uhol_OC_novy stays 0. If both match, P_B
                        ' wins because it is tested second.
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(spolocny_vrchol_struktura.SPOLOCNY_BOD, PA, 0.001) Then
                            uhol_OC_novy = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), PA)
                        End If
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(spolocny_vrchol_struktura.SPOLOCNY_BOD, P_B, 0.001) Then
                            uhol_OC_novy = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), P_B)
                        End If

                        ' P_up is myK0's end nearest the corner. R_up, its opposite end, is where
                        ' the trimmed arc K_up begins, and K_up runs from there to the contact
                        ' point on myK0.
                        Dim P_up As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(myK0), myK0.Polomer, uhol_OC_novy)
                        P_up.Popis = "START P_UPRAVENEJ"
                        P_up.FARBA = Color.Aqua

                        Dim R_up As B = OPACNY_BOD_VYBERU_K(P_up, myK0)

                        Dim K_up As KRUH = OBLUK_START_BODOM_A_CIELOVYM_BODOM(myK0, R_up, Bod_dotyku_na_K)

                        Dim myK1 As KRUH
                        Dim B_kolm__up_spojnica As USECKA
                        Dim KolmBs As B
                        Dim vystup As VYSTUP_OBLUK_TROMA_BODMI
                        ' The corner arc myK1 passes through both contact points and a third point
                        ' KolmBs. KolmBs lies MINIMALNY_RADIUS_V_ROHU from Bcd_P along the segment
                        ' returned by OSA_UHLA for Bcd_P and the two contacts.
                        If MINIMALNY_RADIUS_V_ROHU > 0 Then
                            B_kolm__up_spojnica = OSA_UHLA(Bcd_P, Bod_dotyku_na_L, Bod_dotyku_na_K)
                            KolmBs = BOD_V_ROVINE(Bcd_P, MINIMALNY_RADIUS_V_ROHU, uhol_vektora_v_rovine360(B_kolm__up_spojnica))
                            vystup = OBLUK_TROMA_BODMI(Bod_dotyku_na_L, KolmBs, Bod_dotyku_na_K, 0.001)
                            myK1 = vystup.K
                            myK1.farba_ciary = Color.Red
                        End If
                        ' With radius 0, myK1 only gets a full-circle description at Bcd_P. It is
                        ' not put into the zero-radius result below.
                        If MINIMALNY_RADIUS_V_ROHU = 0 Then

                            myK1.nazov = "POMOCNY OBLUK LEFT IN OUT=FALSE"
                            myK1.X = Bcd_P.X
                            myK1.Y = Bcd_P.Y
                            myK1.Polomer = MINIMALNY_RADIUS_V_ROHU
                            myK1.farba_ciary = Color.Red
                            myK1.START_UHOL = 0
                            myK1.rozstupovy_uhol = 360
                            myK1.farba_ciary = Color.Red
                        End If


                        ' Three elements are returned: the trimmed line up to the contact on L,
                        ' corner arc myK1 between the two contacts, and K_up from the contact on
                        ' myK0 to its far end.
                        If MINIMALNY_RADIUS_V_ROHU > 0 Then
                            ReDim Preserve POLE_PRVKOV(2)
                            POLE_PRVKOV(0).JE_L = True
                            POLE_PRVKOV(0).JE_K = False
                            POLE_PRVKOV(0).L = myL0ekv
                            POLE_PRVKOV(0).START_P = PARAMETER_L_X1Y1(myL0ekv)
                            POLE_PRVKOV(0).END_P = Bod_dotyku_na_L
                            POLE_PRVKOV(0).NORMALA_RIGHT = NORMALA_L(myL0ekv, 20, False)
                            POLE_PRVKOV(0).NORMALA_LEFT = NORMALA_L(myL0ekv, 20, True)

                            POLE_PRVKOV(1).JE_L = False
                            POLE_PRVKOV(1).JE_K = True
                            POLE_PRVKOV(1).K = myK1
                            POLE_PRVKOV(1).START_P = Bod_dotyku_na_L
                            POLE_PRVKOV(1).END_P = Bod_dotyku_na_K
                            POLE_PRVKOV(1).NORMALA_RIGHT = NORMALA_C(myK1, 20, False)
                            POLE_PRVKOV(1).NORMALA_LEFT = NORMALA_C(myK1, 20, True)

                            POLE_PRVKOV(2).JE_L = False
                            POLE_PRVKOV(2).JE_K = True
                            POLE_PRVKOV(2).K = K_up
                            POLE_PRVKOV(2).START_P = Bod_dotyku_na_K
                            POLE_PRVKOV(2).END_P = OPACNY_BOD_VYBERU_K(Bod_dotyku_na_K, K_up)
                            POLE_PRVKOV(2).NORMALA_RIGHT = NORMALA_C(K_up, 20, False)
                            POLE_PRVKOV(2).NORMALA_LEFT = NORMALA_C(K_up, 20, True)

                            Return POLE_PRVKOV
                        End If
                        ' With no corner radius, the line ends at the sorted intersection point
                        ' and K_up continues from that same point. The result has two elements.
                        If MINIMALNY_RADIUS_V_ROHU = 0 Then
                            ReDim Preserve POLE_PRVKOV(1)
                            POLE_PRVKOV(0).JE_L = True
                            POLE_PRVKOV(0).JE_K = False
                            POLE_PRVKOV(0).L = myL0ekv
                            POLE_PRVKOV(0).START_P = PARAMETER_L_X1Y1(myL0ekv)
                            POLE_PRVKOV(0).END_P = priesecniky_(0)
                            POLE_PRVKOV(0).NORMALA_RIGHT = NORMALA_L(myL0ekv, 20, False)
                            POLE_PRVKOV(0).NORMALA_LEFT = NORMALA_L(myL0ekv, 20, True)

                            POLE_PRVKOV(1).JE_L = False
                            POLE_PRVKOV(1).JE_K = True
                            POLE_PRVKOV(1).K = K_up
                            POLE_PRVKOV(1).START_P = priesecniky_(0)
                            POLE_PRVKOV(1).END_P = OPACNY_BOD_VYBERU_K(priesecniky_(0), K_up)
                            POLE_PRVKOV(1).NORMALA_RIGHT = NORMALA_C(K_up, 20, False)
                            POLE_PRVKOV(1).NORMALA_LEFT = NORMALA_C(K_up, 20, True)

                            Return POLE_PRVKOV
                        End If
                    End If
                End If
                ' Mirror of the branch above for je_dovnutra True. It differs in the sign used for
                ' var_1, in the +180 direction used to place the contact on the line, and in
                ' swapped normals on arc elements.
                If je_dovnutra Then

                    Dim uhol_L_vektora As Double = uhol_vektora_v_rovine360(myL0ekv)
                    Dim skalarny_sucin_L_vektora As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(myL0ekv), PARAMETER_C_STRED_KRUZNICE(myK0), PARAMETER_L_X1Y1(myL0ekv))
                    Dim Bc1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(myL0ekv), DLZKA_USECKY(PARAMETER_L_X1Y1(myL0ekv), PARAMETER_C_STRED_KRUZNICE(myK0)), uhol_L_vektora + skalarny_sucin_L_vektora)
                    Bc1.FARBA = Color.Yellow
                    Dim Bc2 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(myL0ekv), DLZKA_USECKY(PARAMETER_L_X1Y1(myL0ekv), PARAMETER_C_STRED_KRUZNICE(myK0)), uhol_L_vektora - skalarny_sucin_L_vektora)
                    Bc2.FARBA = Color.Orange
                    Dim je_dovnutra_L As Boolean = False
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(Bc1, PARAMETER_C_STRED_KRUZNICE(myK0), 0.001) Then je_dovnutra_L = True
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(Bc2, PARAMETER_C_STRED_KRUZNICE(myK0), 0.001) Then je_dovnutra_L = False
                    Dim Kolm_L As USECKA = KOLMICA_DO_BODU(myL0ekv, PARAMETER_C_STRED_KRUZNICE(myK0))
                    Dim kolm_L_dlzka As Double = DLZKA_USECKY(Kolm_L)
                    Dim Delta_u As Double
                    If je_dovnutra_L Then
                        Delta_u = kolm_L_dlzka - MINIMALNY_RADIUS_V_ROHU
                    End If
                    If Not je_dovnutra_L Then
                        Delta_u = kolm_L_dlzka + MINIMALNY_RADIUS_V_ROHU
                    End If

                    ' With je_dovnutra True, myK0 is the grown circle, so the hypotenuse is its
                    ' Polomer plus the corner radius rather than minus it.
                    Dim var_1 As Double = myK0.Polomer + MINIMALNY_RADIUS_V_ROHU
                    Dim R_kruh = Sqrt(var_1 ^ 2 - Delta_u ^ 2)

                    Dim Kc As B = PARAMETER_L_X2Y2(Kolm_L)
                    Kc.FARBA = Color.Red
                    Dim Bod_dotyku_na_L As B
                    If MINIMALNY_RADIUS_V_ROHU > 0 Then
                        ' The +180 places the contact on the line on the opposite side of Kc from
                        ' the branch above, that is, against the offset line's direction.
                        Bod_dotyku_na_L = BOD_V_ROVINE(Kc, R_kruh, uhol_vektora_v_rovine360(myL0ekv) + 180)
                        Bod_dotyku_na_L.FARBA = Color.Blue
                        Bod_dotyku_na_L.Popis = "BOD DOTYKU NA L"
                    End If
                    If MINIMALNY_RADIUS_V_ROHU = 0 Then
                        Bod_dotyku_na_L = priesecniky_(0)
                        Bod_dotyku_na_L.FARBA = Color.Blue
                        Bod_dotyku_na_L.Popis = "BOD DOTYKU NA L"
                    End If

                    Dim Kc_zaciatok As B = PARAMETER_L_X2Y2(Kolm_L)
                    Dim Kc_koniec As B = PARAMETER_L_X1Y1(Kolm_L)
                    Dim uhol_kolm_dt_Kc As Double = uhol_vektora_v_rovine360(myL0ekv) + 90
                    Dim Bcd_P As B = BOD_V_ROVINE(Bod_dotyku_na_L, MINIMALNY_RADIUS_V_ROHU, uhol_kolm_dt_Kc)
                    Bcd_P.FARBA = Color.Orange

                    Dim Bod_dotyku_na_K As B
                    If MINIMALNY_RADIUS_V_ROHU > 0 Then
                        Bod_dotyku_na_K = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(myK0), myK0.Polomer, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), Bcd_P))
                        Bod_dotyku_na_K.FARBA = Color.GreenYellow
                        Bod_dotyku_na_K.Popis = "BOD DOTYKU NA K"
                    End If
                    If MINIMALNY_RADIUS_V_ROHU = 0 Then
                        Bod_dotyku_na_K = priesecniky_(0)
                        Bod_dotyku_na_K.FARBA = Color.GreenYellow
                        Bod_dotyku_na_K.Popis = "BOD DOTYKU NA K"
                    End If
                    If DVE_HODNOTY_ROVNOST(Delta_u, var_1, 0.00001) Then
                        ReDim Preserve POLE_PRVKOV(1)
                        POLE_PRVKOV(0).JE_L = True
                        POLE_PRVKOV(0).JE_K = False
                        POLE_PRVKOV(0).L = myL0ekv

                        Dim SP_BOD_STR_LK As SPOLOCNY_BOD_STRUKTURA = SPOLOCNY_BOD(PARAMETER_L_X1Y1(myL0ekv), PARAMETER_L_X2Y2(myL0ekv), PARAMETER_C_START_P(myK0), PARAMETER_C_END_P(myK0))
                        Dim BOD_SP_LK As B = SP_BOD_STR_LK.BOD_SPOLOCNY

                        Dim OPACNY_BOD_L As B = OPACNY_BOD_VYBERU_L(BOD_SP_LK, myL0ekv)
                        POLE_PRVKOV(0).START_P = OPACNY_BOD_L
                        POLE_PRVKOV(0).END_P = BOD_SP_LK

                        POLE_PRVKOV(0).NORMALA_RIGHT = NORMALA_L(myL0ekv, 20, False)
                        POLE_PRVKOV(0).NORMALA_LEFT = NORMALA_L(myL0ekv, 20, True)

                        POLE_PRVKOV(1).JE_L = False
                        POLE_PRVKOV(1).JE_K = True
                        POLE_PRVKOV(1).K = myK0
                        POLE_PRVKOV(1).START_P = BOD_SP_LK
                        POLE_PRVKOV(1).END_P = OPACNY_BOD_VYBERU_K(BOD_SP_LK, myK0)
                        ' True and False are swapped compared with the other branch, so left and
                        ' right normals of the arc follow the opposite side here.
                        POLE_PRVKOV(1).NORMALA_RIGHT = NORMALA_C(myK0, 20, True)
                        POLE_PRVKOV(1).NORMALA_LEFT = NORMALA_C(myK0, 20, False)

                        Return POLE_PRVKOV
                    Else
                        myL0ekv.X2 = Bod_dotyku_na_L.X
                        myL0ekv.Y2 = Bod_dotyku_na_L.Y


                        ' myK0.Polomer - ODSADENIE equals K.Polomer in this branch, so PA and P_B
                        ' again lie on K's own circle and can be matched against the shared
                        ' vertex.
                        Dim PA As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(myK0), myK0.Polomer - ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), PARAMETER_C_START_P(myK0)))
                        PA.Popis = "PA"
                        PA.FARBA = Color.DarkBlue
                        Dim P_B As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(myK0), myK0.Polomer - ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), PARAMETER_C_END_P(myK0)))
                        P_B.Popis = "PB"
                        P_B.FARBA = Color.DarkBlue

                        Dim uhol_OC_novy As Double = 0

                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(spolocny_vrchol_struktura.SPOLOCNY_BOD, PA, 0.001) Then
                            uhol_OC_novy = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), PA)
                        End If
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(spolocny_vrchol_struktura.SPOLOCNY_BOD, P_B, 0.001) Then
                            uhol_OC_novy = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), P_B)
                        End If

                        Dim P_up As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(myK0), myK0.Polomer, uhol_OC_novy)
                        P_up.Popis = "START P_UPRAVENEJ"
                        P_up.FARBA = Color.Aqua

                        Dim R_up As B = OPACNY_BOD_VYBERU_K(P_up, myK0)

                        Dim K_up As KRUH = OBLUK_START_BODOM_A_CIELOVYM_BODOM(myK0, R_up, Bod_dotyku_na_K)

                        Dim myK1 As KRUH
                        Dim B_kolm__up_spojnica As USECKA
                        Dim KolmBs As B
                        Dim vystup As VYSTUP_OBLUK_TROMA_BODMI
                        If MINIMALNY_RADIUS_V_ROHU > 0 Then
                            B_kolm__up_spojnica = OSA_UHLA(Bcd_P, Bod_dotyku_na_L, Bod_dotyku_na_K)
                            KolmBs = BOD_V_ROVINE(Bcd_P, MINIMALNY_RADIUS_V_ROHU, uhol_vektora_v_rovine360(B_kolm__up_spojnica))
                            vystup = OBLUK_TROMA_BODMI(Bod_dotyku_na_L, KolmBs, Bod_dotyku_na_K, 0.001)
                            myK1 = vystup.K
                            myK1.farba_ciary = Color.Red
                        End If
                        If MINIMALNY_RADIUS_V_ROHU = 0 Then

                            myK1.nazov = "POMOCNY OBLUK LEFT IN OUT=FALSE"
                            myK1.X = Bcd_P.X
                            myK1.Y = Bcd_P.Y
                            myK1.Polomer = MINIMALNY_RADIUS_V_ROHU
                            myK1.farba_ciary = Color.Red
                            myK1.START_UHOL = 0
                            myK1.rozstupovy_uhol = 360
                            myK1.farba_ciary = Color.Red

                        End If

                        If MINIMALNY_RADIUS_V_ROHU > 0 Then
                            ReDim Preserve POLE_PRVKOV(2)
                            POLE_PRVKOV(0).JE_L = True
                            POLE_PRVKOV(0).JE_K = False
                            POLE_PRVKOV(0).L = myL0ekv
                            POLE_PRVKOV(0).START_P = PARAMETER_L_X1Y1(myL0ekv)
                            POLE_PRVKOV(0).END_P = Bod_dotyku_na_L
                            POLE_PRVKOV(0).NORMALA_RIGHT = NORMALA_L(myL0ekv, 20, False)
                            POLE_PRVKOV(0).NORMALA_LEFT = NORMALA_L(myL0ekv, 20, True)

                            POLE_PRVKOV(1).JE_L = False
                            POLE_PRVKOV(1).JE_K = True
                            POLE_PRVKOV(1).K = myK1
                            POLE_PRVKOV(1).START_P = Bod_dotyku_na_L
                            POLE_PRVKOV(1).END_P = Bod_dotyku_na_K
                            POLE_PRVKOV(1).NORMALA_RIGHT = NORMALA_C(myK1, 20, False)
                            POLE_PRVKOV(1).NORMALA_LEFT = NORMALA_C(myK1, 20, True)

                            POLE_PRVKOV(2).JE_L = False
                            POLE_PRVKOV(2).JE_K = True
                            POLE_PRVKOV(2).K = K_up
                            POLE_PRVKOV(2).START_P = Bod_dotyku_na_K
                            POLE_PRVKOV(2).END_P = OPACNY_BOD_VYBERU_K(Bod_dotyku_na_K, K_up)
                            ' The same normal swap applies to K_up here, while the corner arc myK1
                            ' keeps the other branch's pairing.
                            POLE_PRVKOV(2).NORMALA_RIGHT = NORMALA_C(K_up, 20, True)
                            POLE_PRVKOV(2).NORMALA_LEFT = NORMALA_C(K_up, 20, False)

                            Return POLE_PRVKOV
                        End If
                        If MINIMALNY_RADIUS_V_ROHU = 0 Then
                            ReDim Preserve POLE_PRVKOV(1)
                            POLE_PRVKOV(0).JE_L = True
                            POLE_PRVKOV(0).JE_K = False
                            POLE_PRVKOV(0).L = myL0ekv
                            POLE_PRVKOV(0).START_P = PARAMETER_L_X1Y1(myL0ekv)
                            POLE_PRVKOV(0).END_P = priesecniky_(0)
                            POLE_PRVKOV(0).NORMALA_RIGHT = NORMALA_L(myL0ekv, 20, False)
                            POLE_PRVKOV(0).NORMALA_LEFT = NORMALA_L(myL0ekv, 20, True)

                            POLE_PRVKOV(1).JE_L = False
                            POLE_PRVKOV(1).JE_K = True
                            POLE_PRVKOV(1).K = K_up
                            POLE_PRVKOV(1).START_P = priesecniky_(0)
                            POLE_PRVKOV(1).END_P = OPACNY_BOD_VYBERU_K(priesecniky_(0), K_up)
                            POLE_PRVKOV(1).NORMALA_RIGHT = NORMALA_C(K_up, 20, True)
                            POLE_PRVKOV(1).NORMALA_LEFT = NORMALA_C(K_up, 20, False)

                            Return POLE_PRVKOV
                        End If

                    End If
                End If
            End If


            ' No-crossing case. The offset line is kept whole, and a three-point arc bridges from
            ' its end to myK0.
            If Not priesecnik_existuje Then
                Dim novy_kruh As KRUH = Nothing
                Dim bod_koniec As B = PARAMETER_L_X2Y2(myL0ekv)
                Dim Bod_dotyku_na_L As B = Nothing
                Dim Bod_S As B = Nothing
                ' KS2 and KS lie on the ray from K's centre through the shared vertex, at
                ' K.Polomer minus and plus ODSADENIE. They are compared with myK0's ends to find
                ' which radius change myK0 actually got.
                Dim KP As Double = DLZKA_USECKY(PARAMETER_C_STRED_KRUZNICE(K), spolocny_vrchol_struktura.SPOLOCNY_BOD)
                Dim uhol_KP As Double = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), spolocny_vrchol_struktura.SPOLOCNY_BOD)
                Dim KS2 As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer - ODSADENIE, uhol_KP)
                KS2.FARBA = Color.Red
                Dim KS As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer + ODSADENIE, uhol_KP)
                KS.FARBA = Color.Blue
                Dim KBeg As B = PARAMETER_C_START_P(myK0)
                Dim KEnd As B = PARAMETER_C_END_P(myK0)
                Dim Je_na_oblouku As Boolean = False

                ' A KS2 match sets Je_na_oblouku, and a KS match clears it. Because the KS test
                ' comes second, a match on both leaves it False.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KS2, KBeg, 0.001) Or BODY_POROVNAJ_CI_SU_V_TOLERNACII(KS2, KEnd, 0.001) Then
                    Je_na_oblouku = True
                End If


                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KS, KBeg, 0.001) Or BODY_POROVNAJ_CI_SU_V_TOLERNACII(KS, KEnd, 0.001) Then
                    Je_na_oblouku = False
                End If


                ' The bridging arc runs through three points: the end of the offset line, Bod_S,
                ' and a point on the ray through the shared vertex. That point sits at radius
                ' K.Polomer + ODSADENIE here and K.Polomer - ODSADENIE in the other branch.
                If Not Je_na_oblouku Then

                    Dim B1Kz = PARAMETER_C_STRED_KRUZNICE(myK0)
                    Dim R1 = K.Polomer + ODSADENIE
                    Dim uhol_Bs As Double = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), spolocny_vrchol_struktura.SPOLOCNY_BOD)
                    Bod_dotyku_na_L = BOD_V_ROVINE(B1Kz, R1, uhol_Bs)
                    bod_koniec = PARAMETER_L_X2Y2(myL0ekv)
                    Dim skalarny_sucin_L_vektora As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(bod_koniec, Bod_dotyku_na_L, spolocny_vrchol_struktura.SPOLOCNY_BOD)
                    Dim uhol_L_vektora As Double = uhol_vektora_v_rovine360(spolocny_vrchol_struktura.SPOLOCNY_BOD, bod_koniec)
                    ' Bod_S lies ODSADENIE from the shared vertex, turned from the direction
                    ' toward the line end by half the angle between that end and the ray point.
                    ' For an angle of 90 it sits at 45, between the two.
                    Bod_S = BOD_V_ROVINE(spolocny_vrchol_struktura.SPOLOCNY_BOD, ODSADENIE, uhol_L_vektora - skalarny_sucin_L_vektora / 2)
                    Bod_S.FARBA = Color.Red
                    Dim vystup_symetralovy_R_kruh As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(bod_koniec, Bod_S, Bod_dotyku_na_L, 0.001)

                    novy_kruh = vystup_symetralovy_R_kruh.K
                    novy_kruh.farba_ciary = Color.Red
                    ' Three elements: the whole offset line, the bridging arc starting at the line
                    ' end, and myK0 starting at the bridging arc's far end.
                    ReDim Preserve POLE_PRVKOV(2)
                    POLE_PRVKOV(0).JE_L = True
                    POLE_PRVKOV(0).JE_K = False
                    POLE_PRVKOV(0).L = myL0ekv
                    POLE_PRVKOV(0).START_P = PARAMETER_L_X1Y1(myL0ekv)
                    POLE_PRVKOV(0).END_P = PARAMETER_L_X2Y2(myL0ekv)
                    POLE_PRVKOV(0).NORMALA_RIGHT = NORMALA_L(myL0ekv, 20, False)
                    POLE_PRVKOV(0).NORMALA_LEFT = NORMALA_L(myL0ekv, 20, True)

                    POLE_PRVKOV(1).JE_L = False
                    POLE_PRVKOV(1).JE_K = True
                    POLE_PRVKOV(1).K = novy_kruh
                    POLE_PRVKOV(1).START_P = PARAMETER_L_X2Y2(myL0ekv)
                    POLE_PRVKOV(1).END_P = OPACNY_BOD_VYBERU_K(PARAMETER_L_X2Y2(myL0ekv), novy_kruh)
                    POLE_PRVKOV(1).NORMALA_RIGHT = NORMALA_C(novy_kruh, 20, True)
                    POLE_PRVKOV(1).NORMALA_LEFT = NORMALA_C(novy_kruh, 20, False)

                    POLE_PRVKOV(2).JE_L = False
                    POLE_PRVKOV(2).JE_K = True
                    POLE_PRVKOV(2).K = myK0
                    POLE_PRVKOV(2).START_P = OPACNY_BOD_VYBERU_K(PARAMETER_L_X2Y2(myL0ekv), novy_kruh)
                    ' The end of myK0 is chosen as the end opposite its start, so the sequence
                    ' continues away from the corner.
                    POLE_PRVKOV(2).END_P = OPACNY_BOD_VYBERU_K(POLE_PRVKOV(2).START_P, myK0)
                    POLE_PRVKOV(2).NORMALA_RIGHT = NORMALA_C(myK0, 20, True)
                    POLE_PRVKOV(2).NORMALA_LEFT = NORMALA_C(myK0, 20, False)

                    Return POLE_PRVKOV
                End If

                ' Same construction with the smaller radius K.Polomer - ODSADENIE. It differs only
                ' in that and in the swapped normals of myK0.
                If Je_na_oblouku Then
                    Dim B1Kz = PARAMETER_C_STRED_KRUZNICE(myK0)
                    Dim R1 = K.Polomer - ODSADENIE
                    Dim uhol_Bs As Double = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(myK0), spolocny_vrchol_struktura.SPOLOCNY_BOD)
                    Bod_dotyku_na_L = BOD_V_ROVINE(B1Kz, R1, uhol_Bs)
                    bod_koniec = PARAMETER_L_X2Y2(myL0ekv)
                    Dim skalarny_sucin_L_vektora As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(bod_koniec, Bod_dotyku_na_L, spolocny_vrchol_struktura.SPOLOCNY_BOD)
                    Dim uhol_L_vektora As Double = uhol_vektora_v_rovine360(spolocny_vrchol_struktura.SPOLOCNY_BOD, bod_koniec)
                    Bod_S = BOD_V_ROVINE(spolocny_vrchol_struktura.SPOLOCNY_BOD, ODSADENIE, uhol_L_vektora - skalarny_sucin_L_vektora / 2)
                    Bod_S.FARBA = Color.Red
                    Dim vystup_symetralovy_R_kruh As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(bod_koniec, Bod_S, Bod_dotyku_na_L, 0.001)

                    novy_kruh = vystup_symetralovy_R_kruh.K
                    novy_kruh.farba_ciary = Color.Red
                    ReDim Preserve POLE_PRVKOV(2)
                    POLE_PRVKOV(0).JE_L = True
                    POLE_PRVKOV(0).JE_K = False
                    POLE_PRVKOV(0).L = myL0ekv
                    POLE_PRVKOV(0).START_P = PARAMETER_L_X1Y1(myL0ekv)
                    POLE_PRVKOV(0).END_P = PARAMETER_L_X2Y2(myL0ekv)
                    POLE_PRVKOV(0).NORMALA_RIGHT = NORMALA_L(myL0ekv, 20, False)
                    POLE_PRVKOV(0).NORMALA_LEFT = NORMALA_L(myL0ekv, 20, True)

                    POLE_PRVKOV(1).JE_L = False
                    POLE_PRVKOV(1).JE_K = True
                    POLE_PRVKOV(1).K = novy_kruh
                    POLE_PRVKOV(1).START_P = PARAMETER_L_X2Y2(myL0ekv)
                    POLE_PRVKOV(1).END_P = OPACNY_BOD_VYBERU_K(PARAMETER_L_X2Y2(myL0ekv), novy_kruh)
                    POLE_PRVKOV(1).NORMALA_RIGHT = NORMALA_C(novy_kruh, 20, True)
                    POLE_PRVKOV(1).NORMALA_LEFT = NORMALA_C(novy_kruh, 20, False)

                    POLE_PRVKOV(2).JE_L = False
                    POLE_PRVKOV(2).JE_K = True
                    POLE_PRVKOV(2).K = myK0
                    POLE_PRVKOV(2).START_P = OPACNY_BOD_VYBERU_K(PARAMETER_L_X2Y2(myL0ekv), novy_kruh)
                    POLE_PRVKOV(2).END_P = OPACNY_BOD_VYBERU_K(POLE_PRVKOV(2).START_P, myK0)
                    POLE_PRVKOV(2).NORMALA_RIGHT = NORMALA_C(myK0, 20, False)
                    POLE_PRVKOV(2).NORMALA_LEFT = NORMALA_C(myK0, 20, True)

                    Return POLE_PRVKOV

                End If

            End If
            ' Reached only when no branch above returned, for example in the crossing case with a
            ' negative MINIMALNY_RADIUS_V_ROHU. POLE_PRVKOV is still empty there.
            Return POLE_PRVKOV
        End If

    End Function

End Class
