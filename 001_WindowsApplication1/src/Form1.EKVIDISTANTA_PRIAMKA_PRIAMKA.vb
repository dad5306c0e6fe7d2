' Builds the offset path around a corner made of two line segments, on either the left or the
' right side of the direction of travel, and holds the state used by the line-circle offset tool.
' Each builder first rebuilds the segments so they run from the start point through their shared
' vertex. It then shifts both segments by the offset distance and uses the point where the shifted
' lines cross to decide how to close the corner: trim both lines to that point, insert a fillet
' arc of the requested radius, or insert an arc of the offset radius centred on the vertex. The
' result is an array of line and arc profile objects in path order, holding zero, two or three
' elements. The menu handler resets the shared line-circle fields, leaves only the start-point
' flag set to True, and opens that tool's form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The mode flag and the form-shown flag for the line-circle offset tool. Both are set to True
    ''' only by the menu handler at the end of this class.
    ''' </summary>
    Public EKVIDISTANTA_PRIAMKA_KRUH As Boolean
    Public EKVIDISTANTA_PRIAMKA_KRUH_FORMULAR_ZOBRAZENY As Boolean
    Public EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1 As USECKA
    ''' <summary>
    ''' The input line, circle and start point each have a value field, a "defined" flag and a
    ''' "define now" flag. The handler clears all of them before the tool's form opens.
    ''' </summary>
    Public EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINOVANA As Boolean
    Public EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINUJ
    Public EKVIDISTANTA_PRIAMKA_KRUH__KRUH2 As KRUH
    Public EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINOVANA As Boolean
    Public EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINUJ
    Public EKVIDISTANTA_PRIAMKA_KRUH__START_BOD As B
    Public EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINOVANY
    Public EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINUJ
    ''' <summary>
    ''' The result arrays for the two offset sides. The handler empties them to zero length, so
    ''' readers get an empty array rather than Nothing.
    ''' </summary>
    Public EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_RIGHT() As OBJEKTY_PROFILU
    Public EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_LEFT() As OBJEKTY_PROFILU

    ''' <summary>
    ''' Offsets the corner to the left of travel from START_P. It computes the shared vertex, shifts
    ''' both segments by ODSADENIE, intersects the shifted lines, and then either trims, fillets
    ''' with MINIMALNY_RADIUS_V_ROHU, or wraps an arc of radius ODSADENIE around the vertex.
    ''' </summary>
    Public Function EKVIDISTANTA_PRIAMKA_PRIAMKA_LEFT(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal START_P As B, ByVal ODSADENIE As Double, ByVal MINIMALNY_RADIUS_V_ROHU As Double) As OBJEKTY_PROFILU()
        'VRACA LAVU kolekciu (kolekcia.left) 

        'NA LEFT STRANE OD
        ' OBJEKTOV  OD START_BOD PO KONIEC
        ' L1 -> L2 -> L3 ....
        ' L1 JR -> L2 JL -> l3 JL .....

        Dim l1_prva_pol_ As B = PARAMETER_L_X1Y1(L1)
        Dim l1_druha_pol_ As B = PARAMETER_L_X2Y2(L1)

        ' The raw endpoints of both segments are passed on, so the input segments do not need to
        ' be oriented toward the vertex.
        Dim l2_prva_pol_ As B = PARAMETER_L_X1Y1(L2)
        Dim l2_druha_pol_ As B = PARAMETER_L_X2Y2(L2)

        ' Starts as a zero-length array, so each early exit returns an empty result and never
        ' Nothing.
        Dim objekty_profilu_(-1) As OBJEKTY_PROFILU
        ' Finds the vertex that the two segments share, taking START_P into account. LEGITIMITA
        ' reports whether that lookup succeeded.
        Dim SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_ As SPOLOCNY_VRCHOL_EKV_PRVKOV_STR = SPOLOCNY_VRCHOL_EKV_PRVKOV(l1_prva_pol_, l1_druha_pol_, _
                                                                                                           l2_prva_pol_, l2_druha_pol_, START_P)

        ' If no shared vertex is found, there is nothing to offset and the result is empty.
        If SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.LEGITIMITA = False Then
            Return objekty_profilu_
        End If

        If SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.LEGITIMITA = True Then
            ' A vertex that coincides with START_P within 0.001 would give the first segment zero
            ' length and no direction, so the result is empty here too.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, START_P, 0.001) = True Then
                Return objekty_profilu_
            End If

        End If

        Dim L1_PRE_EKV As USECKA

        ' The first segment is rebuilt from START_P to the vertex, so its direction angle always
        ' points toward the corner, whatever the orientation of L1. The offset side depends on
        ' that direction.
        L1_PRE_EKV.Nazov = "L1_PRE_EKV"
        L1_PRE_EKV.X1 = START_P.X
        L1_PRE_EKV.Y1 = START_P.Y
        L1_PRE_EKV.X2 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD.X
        L1_PRE_EKV.Y2 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD.Y

        Dim L2_PRE_EKV As USECKA

        L2_PRE_EKV.Nazov = "L2_PRE_EKV"
        L2_PRE_EKV.X1 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD.X
        L2_PRE_EKV.Y1 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD.Y

        ' The second segment runs from the vertex to the end of L2 that is not the vertex. This
        ' keeps the direction of travel continuous through the corner.
        Dim opacny_bod As B = OPACNY_BOD_VYBERU_L(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, L2)

        L2_PRE_EKV.X2 = opacny_bod.X
        L2_PRE_EKV.Y2 = opacny_bod.Y

        '========================================================

        Dim uhol_l1_ As Double = uhol_vektora_v_rovine360(L1_PRE_EKV)

        ' Adding 90 degrees to the travel direction moves both endpoints to the left by ODSADENIE.
        ' For example, a segment from (0,0) to (10,0) has direction 0, so each end moves 2 units
        ' in direction 90 when ODSADENIE is 2, which gives a parallel segment 2 units away.
        Dim START_BOD_L1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L1_PRE_EKV), ODSADENIE, uhol_l1_ + 90)
        Dim K_BOD_L1 As B = BOD_V_ROVINE(PARAMETER_L_X2Y2(L1_PRE_EKV), ODSADENIE, uhol_l1_ + 90)
        Dim EKVIDISTANTA_PRIAMKA_PRE_L1_ As USECKA = PRIAMKA_Z_DVOCH_BODOV(START_BOD_L1, K_BOD_L1)

        Dim uhol_l2_ As Double = uhol_vektora_v_rovine360(L2_PRE_EKV)

        ' The second segment is shifted the same way, using its own direction, so both shifted
        ' segments lie on the same side of the path.
        Dim START_BOD_L2 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L2_PRE_EKV), ODSADENIE, uhol_l2_ + 90)
        Dim K_BOD_L2 As B = BOD_V_ROVINE(PARAMETER_L_X2Y2(L2_PRE_EKV), ODSADENIE, uhol_l2_ + 90)
        Dim EKVIDISTANTA_PRIAMKA_PRE_L2_ As USECKA = PRIAMKA_Z_DVOCH_BODOV(START_BOD_L2, K_BOD_L2)


        Dim vystup_left As VYSTUP_OBLUK_TROMA_BODMI

        Dim ASYMPTOTA As USECKA
        ' The crossing of the two shifted lines. On an inside corner it is the sharp corner of the
        ' offset path; on an outside corner it lies across the vertex.
        Dim priesecnik_ As B = priesecnik(EKVIDISTANTA_PRIAMKA_PRE_L1_, EKVIDISTANTA_PRIAMKA_PRE_L2_)
        priesecnik_.FARBA = Color.Red

        ' The angle bisector at the vertex, between the path start and the far end of the second
        ' segment, is cut to the distance from the vertex to the crossing point. ASYMPTOTA
        ' therefore ends exactly on the crossing only if the crossing lies along that bisector
        ' ray.
        Dim UHOL_LX1Y1_ As USECKA = OSA_UHLA(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, PARAMETER_L_X1Y1(L1_PRE_EKV), PARAMETER_L_X2Y2(L2_PRE_EKV))
        Dim dlzka_ As Double = DLZKA_USECKY(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, priesecnik_)
        ASYMPTOTA = UPRAV_DLZKU_PRIAMKY_OD_LX1Y1(UHOL_LX1Y1_, dlzka_)

        ' True means the crossing point lies on the bisector ray, so the shifted lines meet and
        ' the corner is trimmed or filleted. False means the shifted lines fall apart, and the gap
        ' is closed with an arc around the vertex.
        Dim SMER_ASYMETRIE_MA_BYT_SPLNENY As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2(ASYMPTOTA), priesecnik_, 0.001)

        '=========================================================
        ' AKO TRI HLAVNE PRVKY
        Dim TANGENCIALNY_BOD_1 As New B
        Dim TANGENCIALNY_BOD_2 As New B

        Dim TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1 As New B
        Dim TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2 As New B

        Dim OBLUK_1 As New KRUH


        ' A minimum radius of exactly 0.0 asks for a sharp two-line corner. Any other value,
        ' including tiny or negative ones, asks for a fillet arc.
        Dim PODMIENKA_JEDNOPRVKOVEHO_LOMU As Boolean = False
        If MINIMALNY_RADIUS_V_ROHU = 0.0 Then
            PODMIENKA_JEDNOPRVKOVEHO_LOMU = True
        Else
            PODMIENKA_JEDNOPRVKOVEHO_LOMU = False
        End If

        ' Parallel input segments have no usable crossing. Both shifted lines are returned
        ' untrimmed as two line elements, and the crossing and fillet values computed above are
        ' not used.
        If ROVNOBEZNOST(L1, L2, 0.001) = True Then

            ' Resizing the empty array to index 1 gives two elements. The fields are then set one
            ' by one, which requires OBJEKTY_PROFILU to be a value type.
            ReDim Preserve objekty_profilu_(1)

            objekty_profilu_(0).JE_L = True
            objekty_profilu_(0).JE_K = False
            ' Each element stores the line, its start and end points, and left and right normals.
            ' All four normals are built with the same second argument, 10.
            objekty_profilu_(0).L = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_), PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_))

            objekty_profilu_(0).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_)
            objekty_profilu_(0).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)

            objekty_profilu_(0).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, True)
            objekty_profilu_(0).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, False)


            objekty_profilu_(1).JE_L = True
            objekty_profilu_(1).JE_K = False
            objekty_profilu_(1).L = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_), PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_))

            objekty_profilu_(1).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
            objekty_profilu_(1).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_)

            objekty_profilu_(1).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, True)
            objekty_profilu_(1).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, False)


            Return objekty_profilu_
        End If


        If SMER_ASYMETRIE_MA_BYT_SPLNENY = True Then

            ' The result is used as an angle in degrees between the directions from the crossing
            ' point to the ends of the two shifted lines.
            Dim suciu_vektorov_ As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_), PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_), priesecnik_)
            ' The tangent length is R·tan(α/2). For example, α = 90 and R = 5 give tan(45°)·5 = 5,
            ' and α = 60 gives about 2.89. A radius of 0 gives 0, so both tangent points collapse
            ' onto the crossing.
            Dim tangenciely_dopravok_ As Double = Math.Tan(suciu_vektorov_ / 2 * Math.PI / 180) * MINIMALNY_RADIUS_V_ROHU

            'TANGENCIALNY_BOD_1
            Dim uhol1 As Double = uhol_vektora_v_rovine360(priesecnik_, PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_))
            ' The first tangent point is placed that tangent length from the crossing, back toward
            ' the start of the first shifted line.
            TANGENCIALNY_BOD_1 = BOD_V_ROVINE(priesecnik_, tangenciely_dopravok_, uhol1)
            TANGENCIALNY_BOD_1.FARBA = Color.Blue

            'TANGENCIALNY_BOD_2
            Dim uhol2 As Double = uhol_vektora_v_rovine360(priesecnik_, PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_))
            ' The second tangent point is placed the same distance from the crossing, forward
            ' toward the end of the second shifted line.
            TANGENCIALNY_BOD_2 = BOD_V_ROVINE(priesecnik_, tangenciely_dopravok_, uhol2)
            TANGENCIALNY_BOD_2.FARBA = Color.Red

            ' The code uses this value as the distance from the crossing to the fillet centre
            ' along ASYMPTOTA. The check further down compares the arc centre with the point at
            ' this distance.
            Dim vzdialenost_medzi_tangencialnymi_bodmi_ As Double = F_ABS(tangenciely_dopravok_, MINIMALNY_RADIUS_V_ROHU)

            Dim smerovy_uhol_pre_vypocet_stredu_oblouka As Double = uhol_vektora_v_rovine360(ASYMPTOTA)
            ' Point 1 is the expected arc centre. Point 2 lies R short of it on the same ray,
            ' which is where the fillet crosses the bisector, so it serves as the middle point of
            ' the arc.
            TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1 = BOD_V_ROVINE(priesecnik_, vzdialenost_medzi_tangencialnymi_bodmi_, smerovy_uhol_pre_vypocet_stredu_oblouka)
            TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2 = BOD_V_ROVINE(priesecnik_, vzdialenost_medzi_tangencialnymi_bodmi_ - MINIMALNY_RADIUS_V_ROHU, smerovy_uhol_pre_vypocet_stredu_oblouka)


            ' For a sharp corner, the first line ends and the second line begins exactly at the
            ' crossing.
            If PODMIENKA_JEDNOPRVKOVEHO_LOMU = True Then
                EKVIDISTANTA_PRIAMKA_PRE_L1_.X2 = priesecnik_.X
                EKVIDISTANTA_PRIAMKA_PRE_L1_.Y2 = priesecnik_.Y
                EKVIDISTANTA_PRIAMKA_PRE_L2_.X1 = priesecnik_.X
                EKVIDISTANTA_PRIAMKA_PRE_L2_.Y1 = priesecnik_.Y

            End If


            If PODMIENKA_JEDNOPRVKOVEHO_LOMU = False Then
                ' The fillet is the circle through the first tangent point, the bisector point and
                ' the second tangent point, built with tolerance 0.001.
                vystup_left = OBLUK_TROMA_BODMI(TANGENCIALNY_BOD_1, TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2, TANGENCIALNY_BOD_2, 0.001)

                OBLUK_1 = vystup_left.K
                OBLUK_1.farba_ciary = Color.Red

                ' If the fitted centre misses the expected centre by more than 0.001, a message
                ' box is shown, but the arc is still used.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1, PARAMETER_C_STRED_KRUZNICE(OBLUK_1), 0.001) = False Then
                    MsgBox("Stred zaoblenia nieje v kontrolnom bode")
                End If

                ' The lines are trimmed to the fillet, so the first line stops at tangent point 1
                ' and the second starts at tangent point 2. This joins the path at the arc ends.
                EKVIDISTANTA_PRIAMKA_PRE_L1_.X2 = TANGENCIALNY_BOD_1.X
                EKVIDISTANTA_PRIAMKA_PRE_L1_.Y2 = TANGENCIALNY_BOD_1.Y

                EKVIDISTANTA_PRIAMKA_PRE_L2_.X1 = TANGENCIALNY_BOD_2.X
                EKVIDISTANTA_PRIAMKA_PRE_L2_.Y1 = TANGENCIALNY_BOD_2.Y

            End If

            If PODMIENKA_JEDNOPRVKOVEHO_LOMU = True Then
                ' For a sharp corner the output is two lines meeting at the crossing point.
                ReDim Preserve objekty_profilu_(1)

                objekty_profilu_(0).JE_L = True
                objekty_profilu_(0).JE_K = False
                objekty_profilu_(0).L = EKVIDISTANTA_PRIAMKA_PRE_L1_
                objekty_profilu_(0).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_)
                objekty_profilu_(0).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)

                objekty_profilu_(0).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, True)
                objekty_profilu_(0).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, False)


                objekty_profilu_(1).JE_L = True
                objekty_profilu_(1).JE_K = False
                objekty_profilu_(1).L = EKVIDISTANTA_PRIAMKA_PRE_L2_
                objekty_profilu_(1).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
                objekty_profilu_(1).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_)

                objekty_profilu_(1).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, True)
                objekty_profilu_(1).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, False)

            End If

            If PODMIENKA_JEDNOPRVKOVEHO_LOMU = False Then

                ' For a fillet the output is line, arc, line, in path order, so the end of each
                ' element is the start of the next.
                ReDim Preserve objekty_profilu_(2)

                objekty_profilu_(0).JE_L = True
                objekty_profilu_(0).JE_K = False
                objekty_profilu_(0).L = EKVIDISTANTA_PRIAMKA_PRE_L1_
                objekty_profilu_(0).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_)
                objekty_profilu_(0).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)

                objekty_profilu_(0).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, True)
                objekty_profilu_(0).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, False)


                objekty_profilu_(1).JE_L = False
                objekty_profilu_(1).JE_K = True
                objekty_profilu_(1).K = OBLUK_1
                objekty_profilu_(1).START_P = TANGENCIALNY_BOD_1
                objekty_profilu_(1).END_P = TANGENCIALNY_BOD_2

                ' For the arc, the left normal uses True and the right normal uses False. This
                ' branch on the LEFT side shares that mapping with the lines.
                objekty_profilu_(1).NORMALA_LEFT = NORMALA_C(OBLUK_1, 10, True)
                objekty_profilu_(1).NORMALA_RIGHT = NORMALA_C(OBLUK_1, 10, False)


                objekty_profilu_(2).JE_L = True
                objekty_profilu_(2).JE_K = False
                objekty_profilu_(2).L = EKVIDISTANTA_PRIAMKA_PRE_L2_
                objekty_profilu_(2).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
                objekty_profilu_(2).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_)

                objekty_profilu_(2).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, True)
                objekty_profilu_(2).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, False)


            End If


        End If

        ' Outside corner: the shifted lines do not meet, so they keep their ends and an arc
        ' bridges the gap. MINIMALNY_RADIUS_V_ROHU does not affect this branch.
        If SMER_ASYMETRIE_MA_BYT_SPLNENY = False Then

            ' ZISTIM POZICIu STRU NEDOTAPU
            'PRIESECNIK PRI NS JE SPRAVNY
            TANGENCIALNY_BOD_1 = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)
            TANGENCIALNY_BOD_1.FARBA = Color.Blue

            TANGENCIALNY_BOD_2 = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
            TANGENCIALNY_BOD_2.FARBA = Color.Red

            'BOD STREDU JE NA ASYMPTOTE V /_ (SPOLOCNY_BOD, bod linie 1, string2)
            TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2 = BOD_V_ROVINE(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, ODSADENIE, uhol_vektora_v_rovine360(ASYMPTOTA) + 180)


            ' The expected centre is the vertex itself. For example, with ODSADENIE 2 the arc has
            ' radius 2 around the vertex.
            TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD


            ' The three points all lie on the circle of radius ODSADENIE around the vertex, so the
            ' arc found through them has that radius.
            vystup_left = OBLUK_TROMA_BODMI(TANGENCIALNY_BOD_1, TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2, TANGENCIALNY_BOD_2, 0.001)


            OBLUK_1 = vystup_left.K
            OBLUK_1.farba_ciary = Color.Red

            ' The same centre check as in the fillet case. A mismatch only shows a message box.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1, PARAMETER_C_STRED_KRUZNICE(OBLUK_1), 0.001) = False Then
                MsgBox("Stred zaoblenia nieje v kontrolnom bode")
            End If


            ' These assignments keep the line ends where they already are, because the tangent
            ' points were taken from those ends.
            EKVIDISTANTA_PRIAMKA_PRE_L1_.X2 = TANGENCIALNY_BOD_1.X
            EKVIDISTANTA_PRIAMKA_PRE_L1_.Y2 = TANGENCIALNY_BOD_1.Y

            EKVIDISTANTA_PRIAMKA_PRE_L2_.X1 = TANGENCIALNY_BOD_2.X
            EKVIDISTANTA_PRIAMKA_PRE_L2_.Y1 = TANGENCIALNY_BOD_2.Y

            '====================================
            ReDim Preserve objekty_profilu_(2)

            ' The output is three elements in path order: the first shifted line, the bridging
            ' arc, and the second shifted line.
            objekty_profilu_(0).JE_L = True
            objekty_profilu_(0).JE_K = False
            objekty_profilu_(0).L = EKVIDISTANTA_PRIAMKA_PRE_L1_
            objekty_profilu_(0).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_)
            objekty_profilu_(0).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)

            objekty_profilu_(0).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, True)
            objekty_profilu_(0).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, False)


            objekty_profilu_(1).JE_L = False
            objekty_profilu_(1).JE_K = True
            objekty_profilu_(1).K = OBLUK_1
            objekty_profilu_(1).START_P = TANGENCIALNY_BOD_1
            objekty_profilu_(1).END_P = TANGENCIALNY_BOD_2

            ' On this outside-corner arc the normal flags are swapped compared with the fillet:
            ' the left normal uses False and the right normal uses True.
            objekty_profilu_(1).NORMALA_LEFT = NORMALA_C(OBLUK_1, 10, False)
            objekty_profilu_(1).NORMALA_RIGHT = NORMALA_C(OBLUK_1, 10, True)


            objekty_profilu_(2).JE_L = True
            objekty_profilu_(2).JE_K = False
            objekty_profilu_(2).L = EKVIDISTANTA_PRIAMKA_PRE_L2_
            objekty_profilu_(2).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
            objekty_profilu_(2).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_)

            objekty_profilu_(2).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, True)
            objekty_profilu_(2).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, False)


        End If
        ' Reached only by the inside-corner and outside-corner branches, which have each filled
        ' two or three elements by this point.
        Return objekty_profilu_

    End Function

    ''' <summary>
    ''' Mirror of the LEFT function: offsets use the direction angle minus 90. It also differs in
    ''' the arc normal flags of both branches.
    ''' </summary>
    Public Function EKVIDISTANTA_PRIAMKA_PRIAMKA_RIGHT(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal START_P As B, ByVal ODSADENIE As Double, ByVal MINIMALNY_RADIUS_V_ROHU As Double) As OBJEKTY_PROFILU()
        ' OBJEKTOV  OD START_BOD PO KONIEC
        ' L1 -> L2 -> L3 ....

        Dim l1_prva_pol_ As B = PARAMETER_L_X1Y1(L1)
        Dim l1_druha_pol_ As B = PARAMETER_L_X2Y2(L1)

        Dim l2_prva_pol_ As B = PARAMETER_L_X1Y1(L2)
        Dim l2_druha_pol_ As B = PARAMETER_L_X2Y2(L2)

        ' As in the LEFT function, an empty array is returned on every early exit.
        Dim objekty_profilu_(-1) As OBJEKTY_PROFILU
        Dim SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_ As SPOLOCNY_VRCHOL_EKV_PRVKOV_STR = SPOLOCNY_VRCHOL_EKV_PRVKOV(l1_prva_pol_, l1_druha_pol_, _
                                                                                                           l2_prva_pol_, l2_druha_pol_, START_P)


        ' There is no shared vertex, so there is no corner to offset.
        If SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.LEGITIMITA = False Then
            Return objekty_profilu_
        End If
        If SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.LEGITIMITA = True Then
            ' A vertex at START_P would give the first rebuilt segment zero length.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, START_P, 0.001) = True Then
                Return objekty_profilu_
            End If

        End If


        ' The segments are rebuilt from START_P through the vertex to the far end of L2, the same
        ' as for the left side, so the travel direction is the same.
        Dim L1_PRE_EKV As USECKA

        L1_PRE_EKV.Nazov = "L1_PRE_EKV"
        L1_PRE_EKV.X1 = START_P.X
        L1_PRE_EKV.Y1 = START_P.Y
        L1_PRE_EKV.X2 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD.X
        L1_PRE_EKV.Y2 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD.Y

        Dim L2_PRE_EKV As USECKA

        L2_PRE_EKV.Nazov = "L2_PRE_EKV"
        L2_PRE_EKV.X1 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD.X
        L2_PRE_EKV.Y1 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD.Y

        Dim opacny_bod As B = OPACNY_BOD_VYBERU_L(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, L2)

        L2_PRE_EKV.X2 = opacny_bod.X
        L2_PRE_EKV.Y2 = opacny_bod.Y

        Dim uhol_l1_ As Double = uhol_vektora_v_rovine360(L1_PRE_EKV)

        ' Subtracting 90 degrees moves both points to the right. For a segment from (0,0) to
        ' (10,0) with ODSADENIE 2, each end moves 2 units in direction -90.
        Dim START_BOD_L1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L1_PRE_EKV), ODSADENIE, uhol_l1_ - 90)
        Dim K_BOD_L1 As B = BOD_V_ROVINE(PARAMETER_L_X2Y2(L1_PRE_EKV), ODSADENIE, uhol_l1_ - 90)
        Dim EKVIDISTANTA_PRIAMKA_PRE_L1_ As USECKA = PRIAMKA_Z_DVOCH_BODOV(START_BOD_L1, K_BOD_L1)

        Dim uhol_l2_ As Double = uhol_vektora_v_rovine360(L2_PRE_EKV)

        Dim START_BOD_L2 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L2_PRE_EKV), ODSADENIE, uhol_l2_ - 90)
        Dim K_BOD_L2 As B = BOD_V_ROVINE(PARAMETER_L_X2Y2(L2_PRE_EKV), ODSADENIE, uhol_l2_ - 90)
        Dim EKVIDISTANTA_PRIAMKA_PRE_L2_ As USECKA = PRIAMKA_Z_DVOCH_BODOV(START_BOD_L2, K_BOD_L2)

        Dim vystup_left As VYSTUP_OBLUK_TROMA_BODMI

        Dim ASYMPTOTA As USECKA
        ' The crossing of the right-side shifted lines. The same bisector test decides whether the
        ' corner is inside or outside on this side.
        Dim priesecnik_ As B = priesecnik(EKVIDISTANTA_PRIAMKA_PRE_L1_, EKVIDISTANTA_PRIAMKA_PRE_L2_)
        priesecnik_.FARBA = Color.Red

        Dim UHOL_LX1Y1_ As USECKA = OSA_UHLA(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, PARAMETER_L_X1Y1(L1_PRE_EKV), PARAMETER_L_X2Y2(L2_PRE_EKV))
        Dim dlzka_ As Double = DLZKA_USECKY(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, priesecnik_)
        ASYMPTOTA = UPRAV_DLZKU_PRIAMKY_OD_LX1Y1(UHOL_LX1Y1_, dlzka_)

        ' For a given corner, this test usually comes out opposite to the LEFT result, because the
        ' two sides lie on opposite sides of the vertex.
        Dim SMER_ASYMETRIE_MA_BYT_SPLNENY As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2(ASYMPTOTA), priesecnik_, 0.001)

        '=========================================================
        ' AKO TRI HLAVNE PRVKY
        Dim TANGENCIALNY_BOD_1 As New B
        Dim TANGENCIALNY_BOD_2 As New B

        Dim TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1 As New B
        Dim TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2 As New B

        Dim OBLUK_1 As New KRUH


        Dim PODMIENKA_JEDNOPRVKOVEHO_LOMU As Boolean = False
        ' Exact comparison, as in the LEFT function: only a radius of exactly 0.0 gives the
        ' two-line corner.
        If MINIMALNY_RADIUS_V_ROHU = 0.0 Then
            PODMIENKA_JEDNOPRVKOVEHO_LOMU = True
        Else
            PODMIENKA_JEDNOPRVKOVEHO_LOMU = False
        End If

        ' Parallel segments give the two right-shifted lines untrimmed, with the same layout as
        ' the left result.
        If ROVNOBEZNOST(L1, L2, 0.001) = True Then

            ReDim Preserve objekty_profilu_(1)

            objekty_profilu_(0).JE_L = True
            objekty_profilu_(0).JE_K = False
            objekty_profilu_(0).L = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_), PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_))

            objekty_profilu_(0).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_)
            objekty_profilu_(0).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)

            objekty_profilu_(0).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, True)
            objekty_profilu_(0).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, False)


            objekty_profilu_(1).JE_L = True
            objekty_profilu_(1).JE_K = False
            objekty_profilu_(1).L = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_), PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_))

            objekty_profilu_(1).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
            objekty_profilu_(1).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_)

            objekty_profilu_(1).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, True)
            objekty_profilu_(1).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, False)


            Return objekty_profilu_
        End If


        If SMER_ASYMETRIE_MA_BYT_SPLNENY = True Then

            Dim suciu_vektorov_ As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_), PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_), priesecnik_)
            ' The same tangent length as for the left side, R·tan(α/2), where α is in degrees.
            Dim tangenciely_dopravok_ As Double = Math.Tan(suciu_vektorov_ / 2 * Math.PI / 180) * MINIMALNY_RADIUS_V_ROHU

            'TANGENCIALNY_BOD_1
            Dim uhol1 As Double = uhol_vektora_v_rovine360(priesecnik_, PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_))
            TANGENCIALNY_BOD_1 = BOD_V_ROVINE(priesecnik_, tangenciely_dopravok_, uhol1)
            TANGENCIALNY_BOD_1.FARBA = Color.Blue

            'TANGENCIALNY_BOD_2
            Dim uhol2 As Double = uhol_vektora_v_rovine360(priesecnik_, PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_))
            TANGENCIALNY_BOD_2 = BOD_V_ROVINE(priesecnik_, tangenciely_dopravok_, uhol2)
            TANGENCIALNY_BOD_2.FARBA = Color.Red

            ' This is the distance to the expected fillet centre along ASYMPTOTA. Point 2 below
            ' lies R closer to the crossing.
            Dim vzdialenost_medzi_tangencialnymi_bodmi_ As Double = F_ABS(tangenciely_dopravok_, MINIMALNY_RADIUS_V_ROHU)

            Dim smerovy_uhol_pre_vypocet_stredu_oblouka As Double = uhol_vektora_v_rovine360(ASYMPTOTA)
            TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1 = BOD_V_ROVINE(priesecnik_, vzdialenost_medzi_tangencialnymi_bodmi_, smerovy_uhol_pre_vypocet_stredu_oblouka)
            TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2 = BOD_V_ROVINE(priesecnik_, vzdialenost_medzi_tangencialnymi_bodmi_ - MINIMALNY_RADIUS_V_ROHU, smerovy_uhol_pre_vypocet_stredu_oblouka)


            If PODMIENKA_JEDNOPRVKOVEHO_LOMU = True Then
                EKVIDISTANTA_PRIAMKA_PRE_L1_.X2 = priesecnik_.X
                EKVIDISTANTA_PRIAMKA_PRE_L1_.Y2 = priesecnik_.Y
                EKVIDISTANTA_PRIAMKA_PRE_L2_.X1 = priesecnik_.X
                EKVIDISTANTA_PRIAMKA_PRE_L2_.Y1 = priesecnik_.Y

            End If

            If PODMIENKA_JEDNOPRVKOVEHO_LOMU = False Then
                ' The fillet is fitted through the two tangent points and the bisector point.
                vystup_left = OBLUK_TROMA_BODMI(TANGENCIALNY_BOD_1, TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2, TANGENCIALNY_BOD_2, 0.001)

                OBLUK_1 = vystup_left.K
                OBLUK_1.farba_ciary = Color.Red

                ' A centre that misses the expected point within 0.001 only triggers a message
                ' box.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1, PARAMETER_C_STRED_KRUZNICE(OBLUK_1), 0.001) = False Then
                    MsgBox("Stred zaoblenia nieje v kontrolnom bode")
                End If

                EKVIDISTANTA_PRIAMKA_PRE_L1_.X2 = TANGENCIALNY_BOD_1.X
                EKVIDISTANTA_PRIAMKA_PRE_L1_.Y2 = TANGENCIALNY_BOD_1.Y

                EKVIDISTANTA_PRIAMKA_PRE_L2_.X1 = TANGENCIALNY_BOD_2.X
                EKVIDISTANTA_PRIAMKA_PRE_L2_.Y1 = TANGENCIALNY_BOD_2.Y


            End If


            If PODMIENKA_JEDNOPRVKOVEHO_LOMU = True Then
                ReDim Preserve objekty_profilu_(1)

                objekty_profilu_(0).JE_L = True
                objekty_profilu_(0).JE_K = False
                objekty_profilu_(0).L = EKVIDISTANTA_PRIAMKA_PRE_L1_
                objekty_profilu_(0).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_)
                objekty_profilu_(0).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)

                objekty_profilu_(0).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, True)
                objekty_profilu_(0).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, False)


                objekty_profilu_(1).JE_L = True
                objekty_profilu_(1).JE_K = False
                objekty_profilu_(1).L = EKVIDISTANTA_PRIAMKA_PRE_L2_
                objekty_profilu_(1).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
                objekty_profilu_(1).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_)

                objekty_profilu_(1).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, True)
                objekty_profilu_(1).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, False)

            End If

            If PODMIENKA_JEDNOPRVKOVEHO_LOMU = False Then

                ' Line, fillet arc, line. Their start and end points chain at the tangent points.
                ReDim Preserve objekty_profilu_(2)

                objekty_profilu_(0).JE_L = True
                objekty_profilu_(0).JE_K = False
                objekty_profilu_(0).L = EKVIDISTANTA_PRIAMKA_PRE_L1_
                objekty_profilu_(0).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_)
                objekty_profilu_(0).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)

                objekty_profilu_(0).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, True)
                objekty_profilu_(0).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, False)


                objekty_profilu_(1).JE_L = False
                objekty_profilu_(1).JE_K = True
                objekty_profilu_(1).K = OBLUK_1
                objekty_profilu_(1).START_P = TANGENCIALNY_BOD_1
                objekty_profilu_(1).END_P = TANGENCIALNY_BOD_2

                ' On the right-side fillet the arc normal flags are swapped, False for left and
                ' True for right, while the lines keep True for left.
                objekty_profilu_(1).NORMALA_LEFT = NORMALA_C(OBLUK_1, 10, False)
                objekty_profilu_(1).NORMALA_RIGHT = NORMALA_C(OBLUK_1, 10, True)


                objekty_profilu_(2).JE_L = True
                objekty_profilu_(2).JE_K = False
                objekty_profilu_(2).L = EKVIDISTANTA_PRIAMKA_PRE_L2_
                objekty_profilu_(2).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
                objekty_profilu_(2).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_)

                objekty_profilu_(2).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, True)
                objekty_profilu_(2).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, False)


            End If

        End If

        ' Outside corner on the right side: the gap between the line ends is bridged by an arc of
        ' radius ODSADENIE centred on the vertex.
        If SMER_ASYMETRIE_MA_BYT_SPLNENY = False Then

            ' ZISTIM POZICIu STRU NEDOTAPU
            'PRIESECNIK PRI NS JE SPRAVNY
            TANGENCIALNY_BOD_1 = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)
            TANGENCIALNY_BOD_1.FARBA = Color.Blue

            TANGENCIALNY_BOD_2 = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
            TANGENCIALNY_BOD_2.FARBA = Color.Red

            'BOD STREDU JE NA ASYMPTOTE V /_ (SPOLOCNY_BOD, bod linie 1, string2)
            TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2 = BOD_V_ROVINE(SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD, ODSADENIE, uhol_vektora_v_rovine360(ASYMPTOTA) + 180)


            TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1 = SPOLOCNY_VRCHOL_EKV_PRVKOV_STR_.SPOLOCNY_BOD


            ' The arc through the two line ends and that middle point is centred on the vertex.
            vystup_left = OBLUK_TROMA_BODMI(TANGENCIALNY_BOD_1, TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_2, TANGENCIALNY_BOD_2, 0.001)


            OBLUK_1 = vystup_left.K
            OBLUK_1.farba_ciary = Color.Red

            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(TANGENCIALNY_BOD_PRE_VYPOCET_STREDU_OBLOUKA_1, PARAMETER_C_STRED_KRUZNICE(OBLUK_1), 0.001) = False Then
                MsgBox("Stred zaoblenia nieje v kontrolnom bode")
            End If


            EKVIDISTANTA_PRIAMKA_PRE_L1_.X2 = TANGENCIALNY_BOD_1.X
            EKVIDISTANTA_PRIAMKA_PRE_L1_.Y2 = TANGENCIALNY_BOD_1.Y

            EKVIDISTANTA_PRIAMKA_PRE_L2_.X1 = TANGENCIALNY_BOD_2.X
            EKVIDISTANTA_PRIAMKA_PRE_L2_.Y1 = TANGENCIALNY_BOD_2.Y
            '====================================
            ReDim Preserve objekty_profilu_(2)

            objekty_profilu_(0).JE_L = True
            objekty_profilu_(0).JE_K = False
            objekty_profilu_(0).L = EKVIDISTANTA_PRIAMKA_PRE_L1_
            objekty_profilu_(0).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L1_)
            objekty_profilu_(0).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L1_)

            objekty_profilu_(0).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, True)
            objekty_profilu_(0).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L1_, 10, False)


            objekty_profilu_(1).JE_L = False
            objekty_profilu_(1).JE_K = True
            objekty_profilu_(1).K = OBLUK_1
            objekty_profilu_(1).START_P = TANGENCIALNY_BOD_1
            objekty_profilu_(1).END_P = TANGENCIALNY_BOD_2

            ' Here the arc uses True for left and False for right, the reverse of the right-side
            ' fillet branch above.
            objekty_profilu_(1).NORMALA_LEFT = NORMALA_C(OBLUK_1, 10, True)
            objekty_profilu_(1).NORMALA_RIGHT = NORMALA_C(OBLUK_1, 10, False)


            objekty_profilu_(2).JE_L = True
            objekty_profilu_(2).JE_K = False
            objekty_profilu_(2).L = EKVIDISTANTA_PRIAMKA_PRE_L2_
            objekty_profilu_(2).START_P = PARAMETER_L_X1Y1(EKVIDISTANTA_PRIAMKA_PRE_L2_)
            objekty_profilu_(2).END_P = PARAMETER_L_X2Y2(EKVIDISTANTA_PRIAMKA_PRE_L2_)

            objekty_profilu_(2).NORMALA_LEFT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, True)
            objekty_profilu_(2).NORMALA_RIGHT = NORMALA_L(EKVIDISTANTA_PRIAMKA_PRE_L2_, 10, False)

        End If
        ' Returns two or three elements, or stays empty only through the early exits above.
        Return objekty_profilu_

    End Function

    ''' <summary>
    ''' Starts the line-circle offset tool: it turns on the mode, clears every input, and opens the
    ''' tool's form.
    ''' </summary>
    Private Sub PriamkaKruhToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PriamkaKruhToolStripMenuItem.Click
        EKVIDISTANTA_PRIAMKA_KRUH = True
        EKVIDISTANTA_PRIAMKA_KRUH_FORMULAR_ZOBRAZENY = True

        ' Assigning Nothing resets each input to its default value, and the matching "defined" and
        ' "define now" flags are set to False.
        EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1 = Nothing
        EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINOVANA = False
        EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINUJ = False

        EKVIDISTANTA_PRIAMKA_KRUH__KRUH2 = Nothing
        EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINOVANA = False
        EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINUJ = False

        EKVIDISTANTA_PRIAMKA_KRUH__START_BOD = Nothing
        EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINOVANY = False
        ' The start point is the only input marked to be defined next, so picking begins with the
        ' start point.
        EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINUJ = True


        ' Resizing to -1 leaves both result arrays with zero length, so no results from an earlier
        ' run remain.
        ReDim Preserve EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_LEFT(-1)
        ReDim Preserve EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_RIGHT(-1)

        ' The form is opened only after all the state is reset, so it sees fresh inputs.
        Form_EKVIDISTANTA__PRIAMKA_KRUH.Show()

    End Sub

End Class
