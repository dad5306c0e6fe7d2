' Builds the right-hand offset profile of a corner where a line segment L meets an arc K,
' returning an array of OBJEKTY_PROFILU pieces. Each piece is flagged as a line (JE_L) or an arc
' (JE_K) and carries start and end points plus right and left normals. Everything hangs on the
' common vertex that SPOLOCNY_VRCHOL_EKV_PRVKOV finds: the segment from START_P to that vertex is
' shifted sideways to give the offset line EK_L, and K is grown or shrunk by the offset to give
' the offset arc EK_K. If EK_L and EK_K really cross, the line is trimmed and joined to the arc in
' one of three ways: directly at an intersection when the corner radius is zero, through a tangent
' fillet of MINIMALNY_RADIUS_V_ROHU, or as a plain tangency. If they miss each other, an extra
' three-point arc bridges the gap around the vertex, and an empty array comes back when the vertex
' is invalid or equals START_P.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns zero, two or three pieces, ordered from the line side to the arc side. When the
    ''' array is non-empty, piece 0 is the offset line and the last piece is an arc taken from EK_K.
    ''' In the crossing branch only corner radii of zero or more reach a return; a negative radius
    ''' falls through to the final Return with the empty array.
    ''' </summary>
    Function EKVIDISTANTA_PRIAMKA_KRUH_RIGHT(ByVal L As USECKA, ByVal K As KRUH, ByVal START_P As B, ByVal ODSADENIE As Double, ByVal MINIMALNY_RADIUS_V_ROHU As Double) As OBJEKTY_PROFILU()

        ' The fillet circle; it is filled only in the crossing branch and reset to its default
        ' before use there.
        Dim EK_K, pomocny_KRUH_na_vyplnenie_rohu_profilu As KRUH
        Dim EK_L, PARAMETER_useky1_X1Y1 As USECKA
        Dim L1, L2, END_P As B
        Dim VAL_BOD_NA_K As Boolean
        ' OPACNY_BOD_START_K and OPACNY_BOD_END_L hold K's start and end points respectively,
        ' whatever their names suggest.
        Dim B_NA_EKVIDISTANTE_L, B_NA_EKVIDISTANTE_K, Bod_dotyku_na_L_2, Bod_dotyku_na_k_2, oblouk_3_body_bod_2, OPACNY_BOD_START_K, OPACNY_BOD_END_L As B
        Dim PRIESECNIK As PRIESECNIK_KRUZNICE_A_USECKY
        Dim B_NA_PRIESECNIKU() As B
        Dim pocet_priesecnikov_REAL As Integer
        Dim uhol_start_p_U_na_euq_L_od_stredu_kruznice_K_RIGHT, Vzdialenost_useky_L_od_stredu_K, polomer_pokial_kruh_L_pretina_K As Double
        Dim EKV_PROFIL() As OBJEKTY_PROFILU


        ' The two ends of L and the two ends of K are the four endpoints passed, together with
        ' START_P, to SPOLOCNY_VRCHOL_EKV_PRVKOV to find the vertex the elements share.
        L1 = PARAMETER_L_X1Y1(L)
        L2 = PARAMETER_L_X2Y2(L)
        OPACNY_BOD_START_K = PARAMETER_C_START_P(K)
        OPACNY_BOD_END_L = PARAMETER_C_END_P(K)


        Dim PARAMETER_EK_KRUHU_RIGHT = SPOLOCNY_VRCHOL_EKV_PRVKOV(L1, L2, OPACNY_BOD_START_K, OPACNY_BOD_END_L, START_P)

        ' ReDim Preserve to upper bound -1 yields a zero-length array, so every early return hands
        ' back an empty array rather than Nothing and callers can test Length.
        ReDim Preserve EKV_PROFIL(-1)


        ' Without a valid common vertex there is nothing to offset.
        If PARAMETER_EK_KRUHU_RIGHT.LEGITIMITA = False Then
            Return EKV_PROFIL
        End If

        If PARAMETER_EK_KRUHU_RIGHT.LEGITIMITA = True Then
            ' A vertex equal to START_P within 0.001 would make the helper segment from START_P to
            ' the vertex zero-length, so the function stops here with an empty array.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, START_P, 0.001) = True Then Return EKV_PROFIL
        End If


        ' The helper segment runs from START_P to the common vertex, and its direction angle fixes
        ' which side the offset goes to.
        PARAMETER_useky1_X1Y1.Nazov = "L1_PRE_EKV"
        PARAMETER_useky1_X1Y1.X1 = START_P.X
        PARAMETER_useky1_X1Y1.Y1 = START_P.Y
        PARAMETER_useky1_X1Y1.X2 = PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD.X
        PARAMETER_useky1_X1Y1.Y2 = PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD.Y

        uhol_start_p_U_na_euq_L_od_stredu_kruznice_K_RIGHT = uhol_vektora_v_rovine360(PARAMETER_useky1_X1Y1)


        ' Both ends are moved ODSADENIE at the segment angle minus 90 degrees, so EK_L is parallel
        ' to the helper segment on one fixed side. Example: a helper direction of 0 degrees shifts
        ' both ends at -90 degrees. END_P therefore lies ODSADENIE away from the vertex.
        B_NA_EKVIDISTANTE_L = BOD_V_ROVINE(PARAMETER_L_X1Y1(PARAMETER_useky1_X1Y1), ODSADENIE, uhol_start_p_U_na_euq_L_od_stredu_kruznice_K_RIGHT - 90)
        END_P = BOD_V_ROVINE(PARAMETER_L_X2Y2(PARAMETER_useky1_X1Y1), ODSADENIE, uhol_start_p_U_na_euq_L_od_stredu_kruznice_K_RIGHT - 90)

        ' EK_L runs from the shifted START_P to the shifted vertex. Its X2Y2 end is the one the
        ' later steps trim to a tangent point or join with the bridging arc.
        EK_L = PRIAMKA_Z_DVOCH_BODOV(B_NA_EKVIDISTANTE_L, END_P)
        EK_L.FARBA = System.Drawing.Color.Blue
        '======================================================================================================================================================

        Vzdialenost_useky_L_od_stredu_K = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD)
        ' The value stored just above in Vzdialenost_useky_L_od_stredu_K is the angle from K's
        ' centre to the vertex, despite its name. This second value comes from
        ' SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM taken around the centre. It is used as an angular
        ' offset, since the next lines add it to and subtract it from that angle.
        polomer_pokial_kruh_L_pretina_K = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, PARAMETER_C_CENTER_P(K), PARAMETER_C_STRED_KRUZNICE(K))
        ' Two probe points sit on K's radius at the vertex angle plus and minus that offset.
        ' Whichever lands on PARAMETER_C_CENTER_P(K) shows on which turning side of the vertex
        ' that point of K lies.
        B_NA_EKVIDISTANTE_K = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, Vzdialenost_useky_L_od_stredu_K + polomer_pokial_kruh_L_pretina_K)
        B_NA_EKVIDISTANTE_K.FARBA = System.Drawing.Color.Blue

        Bod_dotyku_na_k_2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, Vzdialenost_useky_L_od_stredu_K - polomer_pokial_kruh_L_pretina_K)
        Bod_dotyku_na_k_2.FARBA = System.Drawing.Color.Gray

        VAL_BOD_NA_K = False

        ' A match of the plus probe leaves the flag false. If both probes match, the following
        ' check at the minus probe wins.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_CENTER_P(K), B_NA_EKVIDISTANTE_K, 0.001) = True Then VAL_BOD_NA_K = False

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_CENTER_P(K), Bod_dotyku_na_k_2, 0.001) = True Then VAL_BOD_NA_K = True

        ' The flag picks whether EK_K is K shrunk by ODSADENIE (true) or grown by it (false);
        ' centre, start angle and sweep stay K's own. Example: K radius 50 and offset 5 gives 45
        ' when true and 55 when false.
        If VAL_BOD_NA_K = True Then
            EK_K.nazov = "EKVIDISTANTA_K_RIGHT"
            EK_K.X = K.X
            EK_K.Y = K.Y
            EK_K.START_UHOL = K.START_UHOL
            EK_K.rozstupovy_uhol = K.rozstupovy_uhol
            EK_K.Polomer = K.Polomer - ODSADENIE
            EK_K.farba_ciary = System.Drawing.Color.Blue
        Else
            EK_K.nazov = "EKVIDISTANTA_K_RIGHT"
            EK_K.X = K.X
            EK_K.Y = K.Y
            EK_K.START_UHOL = K.START_UHOL
            EK_K.rozstupovy_uhol = K.rozstupovy_uhol
            EK_K.Polomer = K.Polomer + ODSADENIE
            EK_K.farba_ciary = System.Drawing.Color.Blue
        End If


        ' Intersections of EK_K with EK_L. The loop below rechecks each one against the actual
        ' segment and arc, so a returned point lying off either element is not counted.
        PRIESECNIK = PRIESECNIK_MYS_KRUH_PRIAMKA(EK_K, EK_L)


        ' The array is rebuilt to hold exactly the two points of PRIESECNIK, in that order. Both
        ' are stored even when fewer of them are real.
        ReDim Preserve B_NA_PRIESECNIKU(-1)
        ReDim Preserve B_NA_PRIESECNIKU(B_NA_PRIESECNIKU.Length - 1 + 1)
        B_NA_PRIESECNIKU(B_NA_PRIESECNIKU.Length - 1) = PRIESECNIK.priesecnik_p1
        ReDim Preserve B_NA_PRIESECNIKU(B_NA_PRIESECNIKU.Length - 1 + 1)
        B_NA_PRIESECNIKU(B_NA_PRIESECNIKU.Length - 1) = PRIESECNIK.priesecnik_p2
        ' Sorted by distance from the common vertex; index 0 is the point the zero-radius branches
        ' use as the junction of line and arc.
        B_NA_PRIESECNIKU = BODY_TRIEDENIE_PODLA_VZDIALENOSTI_OD_BODU(B_NA_PRIESECNIKU, PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, False)

        ' The counter starts at -1, so a value still at -1 after the loop means no real
        ' intersection and 0 or more means at least one.
        pocet_priesecnikov_REAL = -1

        For POCITADLO_INDEX_CYKLUS1_FOR As Integer = 0 To B_NA_PRIESECNIKU.Length - 1

            Dim PRIESECY As B = B_NA_PRIESECNIKU(POCITADLO_INDEX_CYKLUS1_FOR)
            Dim BOD_A As BOD_NA_L = BOD_NA_PRIAMKE(PRIESECY, EK_L)

            ' A point counts only if BOD_NA_PRIAMKE verifies it on segment EK_L and
            ' BOD_NA_OBLUKU_ARC accepts it on arc EK_K.
            If BOD_A.VERIFIKATOR = True And BOD_NA_OBLUKU_ARC(PRIESECY, EK_K) = True Then pocet_priesecnikov_REAL = pocet_priesecnikov_REAL + 1

        Next

        ' KOLIZIA_REAL selects between the trimming branches (offset line and offset arc cross)
        ' and the bridging branch (they do not).
        Dim KOLIZIA_REAL As Boolean = False

        If pocet_priesecnikov_REAL = -1 Then
            KOLIZIA_REAL = False
        Else
            KOLIZIA_REAL = True
        End If

        '=================================================================================================================================================
        '                                        KONIEC ZISTENIA KOLIZIE A REALNOSTI PRIESECNIKOV S USECKOU L AJ OBLOUKOM K
        '=================================================================================================================================================

        Dim apg, apb As Double
        ' apg and apb are shared by both crossing sub-branches. apg is the distance, perpendicular
        ' to EK_L, from the arc centre to the line on which the fillet centre must lie. apb is how
        ' far along EK_L the line's tangent point sits from the foot of the perpendicular.
        Dim oblouk_trima_bodmi As VYSTUP_OBLUK_TROMA_BODMI

        If KOLIZIA_REAL = True Then '======================================================================================================================

            ' Shrunken-arc branch: the fillet touches EK_K from inside, so its centre is R - r
            ' from the arc centre.
            If VAL_BOD_NA_K = True Then '----------------------------------------------------------------------------------------------------------------

                Dim VZDIALENOST_USEKA_K_od_stredu_obluku_K, SKALARNY_SUCIN_s_L2, UHOL_B_BOD_NA_L_VALID As Double
                Dim VE_POMOCNA As USECKA
                Dim x2y2_L As B
                Dim B_NA_L_S_VALID As Boolean
                Dim BOD_ZASAHU_NA_L_BODY_VIACERE_ZAKRYVA_OBLUK, BOD_ZASAHU_NA_L_2 As B

                ' Two test points are placed at the centre's distance from EK_L's start, rotated
                ' by minus and plus the SKALARNY_SUCIN angle from EK_L's direction. The one that
                ' lands on the arc centre tells on which side of EK_L the centre lies.
                UHOL_B_BOD_NA_L_VALID = uhol_vektora_v_rovine360(EK_L)
                SKALARNY_SUCIN_s_L2 = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(EK_L), PARAMETER_C_STRED_KRUZNICE(EK_K), PARAMETER_L_X1Y1(EK_L))
                BOD_ZASAHU_NA_L_BODY_VIACERE_ZAKRYVA_OBLUK = BOD_V_ROVINE(PARAMETER_L_X1Y1(EK_L), DLZKA_USECKY(PARAMETER_L_X1Y1(EK_L), PARAMETER_C_STRED_KRUZNICE(EK_K)), UHOL_B_BOD_NA_L_VALID - SKALARNY_SUCIN_s_L2)
                BOD_ZASAHU_NA_L_BODY_VIACERE_ZAKRYVA_OBLUK.FARBA = System.Drawing.Color.Red
                BOD_ZASAHU_NA_L_2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(EK_L), DLZKA_USECKY(PARAMETER_L_X1Y1(EK_L), PARAMETER_C_STRED_KRUZNICE(EK_K)), UHOL_B_BOD_NA_L_VALID + SKALARNY_SUCIN_s_L2)
                BOD_ZASAHU_NA_L_2.FARBA = System.Drawing.Color.Blue

                B_NA_L_S_VALID = False
                ' Only a match of the minus-rotated point sets the flag true, and a match of the
                ' plus-rotated point overrides it.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_ZASAHU_NA_L_BODY_VIACERE_ZAKRYVA_OBLUK, PARAMETER_C_STRED_KRUZNICE(EK_K), 0.001) = True Then B_NA_L_S_VALID = True
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_ZASAHU_NA_L_2, PARAMETER_C_STRED_KRUZNICE(EK_K), 0.001) = True Then B_NA_L_S_VALID = False

                ' KOLMICA_DO_BODU gives a perpendicular between EK_L and the arc centre. Its
                ' length is the line-to-centre distance, and its X2Y2 end serves as the base point
                ' on EK_L for apb.
                VE_POMOCNA = KOLMICA_DO_BODU(EK_L, PARAMETER_C_STRED_KRUZNICE(EK_K))
                VZDIALENOST_USEKA_K_od_stredu_obluku_K = DLZKA_USECKY(VE_POMOCNA)

                ' The fillet centre lies r from EK_L on the offset side, so its distance from the
                ' arc centre across the line is the line distance minus r when the centre is on
                ' the tested side and plus r otherwise.
                If B_NA_L_S_VALID = True Then apg = VZDIALENOST_USEKA_K_od_stredu_obluku_K - MINIMALNY_RADIUS_V_ROHU

                If B_NA_L_S_VALID = False Then apg = VZDIALENOST_USEKA_K_od_stredu_obluku_K + MINIMALNY_RADIUS_V_ROHU


                ' Pythagoras in the triangle formed by the arc centre, the foot point and the
                ' fillet centre, with hypotenuse R - r and one leg apg. Example: R = 45, r = 5,
                ' line distance 30, flag true gives apg = 25 and apb = sqrt(40² - 25²) = sqrt(975)
                ' ≈ 31.22. If apg exceeds R - r the square root argument is negative and Math.Sqrt
                ' returns NaN.
                apb = Math.Sqrt(Math.Pow(EK_K.Polomer - MINIMALNY_RADIUS_V_ROHU, 2) - Math.Pow(apg, 2))
                x2y2_L = PARAMETER_L_X2Y2(VE_POMOCNA)

                x2y2_L.FARBA = System.Drawing.Color.Red

                ' With a corner radius, the line's tangent point is the foot point moved apb
                ' forward along EK_L's direction.
                If MINIMALNY_RADIUS_V_ROHU > 0 Then

                    Bod_dotyku_na_L_2 = BOD_V_ROVINE(x2y2_L, apb, uhol_vektora_v_rovine360(EK_L))

                    Bod_dotyku_na_L_2.FARBA = System.Drawing.Color.Blue
                    Bod_dotyku_na_L_2.Popis = "BOD DOTYKU NA L"

                End If


                ' With zero radius no fillet is built, so the line ends directly at the first
                ' sorted intersection.
                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    Bod_dotyku_na_L_2 = B_NA_PRIESECNIKU(0)
                    Bod_dotyku_na_L_2.FARBA = System.Drawing.Color.Blue
                    Bod_dotyku_na_L_2.Popis = "BOD DOTYKU NA L"
                End If

                Dim bod_kolmice_x2y2 As B
                Dim bod_kolmice_x1y1 As B
                Dim UHOL_KOLMICE_start_p_C As Double
                Dim POMOCNA_KOLMICA As B
                Dim bod_dotyku_K As B

                bod_kolmice_x2y2 = PARAMETER_L_X2Y2(VE_POMOCNA)
                bod_kolmice_x1y1 = PARAMETER_L_X1Y1(VE_POMOCNA)

                ' Angle minus 90 is the same side used to shift EK_L, so POMOCNA_KOLMICA is the
                ' fillet centre, r from the line tangent point; with r = 0 it coincides with that
                ' point.
                UHOL_KOLMICE_start_p_C = uhol_vektora_v_rovine360(EK_L) - 90

                POMOCNA_KOLMICA = BOD_V_ROVINE(Bod_dotyku_na_L_2, MINIMALNY_RADIUS_V_ROHU, UHOL_KOLMICE_start_p_C)
                POMOCNA_KOLMICA.FARBA = System.Drawing.Color.Orange

                If MINIMALNY_RADIUS_V_ROHU > 0 Then


                    ' A fillet touching EK_K does so on the ray from the arc centre through the
                    ' fillet centre, so the K tangent point is taken at radius R along that ray.
                    bod_dotyku_K = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(EK_K), EK_K.Polomer, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), POMOCNA_KOLMICA))

                    bod_dotyku_K.FARBA = System.Drawing.Color.GreenYellow
                    bod_dotyku_K.Popis = "BOD DOTYKU NA K"

                End If

                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    ' With zero radius the arc starts at the same intersection where the line
                    ' ends, so the two pieces meet exactly.
                    bod_dotyku_K = B_NA_PRIESECNIKU(0)
                    bod_dotyku_K.FARBA = System.Drawing.Color.GreenYellow
                    bod_dotyku_K.Popis = "BOD DOTYKU NA K"
                End If

                '-----------------------------------------------------------------------------------------------------------------------------------------


                If DVE_HODNOTY_ROVNOST(apg, EK_K.Polomer - MINIMALNY_RADIUS_V_ROHU, 0.00001) = True Then

                    ' Taken when apg equals R - r within 0.00001, meaning apb is zero and the
                    ' offset line already touches the offset arc. Example: R = 45, r = 5, centre
                    ' at distance 45 on the tested side gives apg = 40 = R - r. Two untrimmed
                    ' pieces are returned, meeting at the point EK_L and EK_K share.
                    ReDim Preserve EKV_PROFIL(1)


                    EKV_PROFIL(0).JE_L = True
                    EKV_PROFIL(0).JE_K = False

                    EKV_PROFIL(0).L = EK_L


                    ' SPOLOCNY_BOD finds the endpoint EK_L and EK_K have in common. The line runs
                    ' from its other end to that point, and the arc runs from that point to its
                    ' own other end, keeping the line-then-arc order.
                    Dim SPOLOCNY_BOD_STRUKTURA_PARAMETER = SPOLOCNY_BOD(PARAMETER_L_X1Y1(EK_L), PARAMETER_L_X2Y2(EK_L), PARAMETER_C_START_P(EK_K), PARAMETER_C_END_P(EK_K))
                    Dim stred_TANGENTY, KONIEC_TANGENTY As B

                    stred_TANGENTY = SPOLOCNY_BOD_STRUKTURA_PARAMETER.BOD_SPOLOCNY
                    KONIEC_TANGENTY = OPACNY_BOD_VYBERU_L(stred_TANGENTY, EK_L)

                    EKV_PROFIL(0).START_P = KONIEC_TANGENTY
                    EKV_PROFIL(0).END_P = stred_TANGENTY

                    EKV_PROFIL(0).NORMALA_RIGHT = NORMALA_L(EK_L, 20, False)
                    EKV_PROFIL(0).NORMALA_LEFT = NORMALA_L(EK_L, 20, True)

                    EKV_PROFIL(1).JE_L = False
                    EKV_PROFIL(1).JE_K = True

                    EKV_PROFIL(1).K = EK_K

                    EKV_PROFIL(1).START_P = stred_TANGENTY

                    EKV_PROFIL(1).END_P = OPACNY_BOD_VYBERU_K(stred_TANGENTY, EK_K)

                    ' This sub-branch takes the arc normals with True for right and False for
                    ' left; the grown-arc branch swaps these arguments.
                    EKV_PROFIL(1).NORMALA_RIGHT = NORMALA_C(EK_K, 20, True)
                    EKV_PROFIL(1).NORMALA_LEFT = NORMALA_C(EK_K, 20, False)


                    Return EKV_PROFIL

                Else

                    ' Otherwise EK_L is cut back so its X2Y2 end is the line tangent point, and
                    ' every later piece builds on this shortened line.
                    EK_L.X2 = Bod_dotyku_na_L_2.X
                    EK_L.Y2 = Bod_dotyku_na_L_2.Y

                End If

                ''==============================================================================================================================================
                '' ========== EKVIDISTANTA KRUHU ===============================================================================================================
                ''==============================================================================================================================================

                Dim BOD_try_A, BOD_try_B, oblouk_3_body_start As B
                ' Probe points are placed at EK_K's radius plus ODSADENIE, which here is K's own
                ' radius (45 + 5 = 50 in the example), at the angles of EK_K's start and end.
                ' Whichever coincides with the common vertex gives the angle of the corner end of
                ' the arc. If neither matches, BOD_try_C stays 0.
                Dim BOD_try_C As Double

                BOD_try_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(EK_K), EK_K.Polomer + ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), PARAMETER_C_START_P(EK_K)))
                BOD_try_A.Popis = "PA"
                BOD_try_A.FARBA = System.Drawing.Color.DarkBlue
                BOD_try_B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(EK_K), EK_K.Polomer + ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), PARAMETER_C_END_P(EK_K)))
                BOD_try_B.Popis = "PB"
                BOD_try_B.FARBA = System.Drawing.Color.DarkBlue

                BOD_try_C = 0

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, BOD_try_A, 0.001) = True Then BOD_try_C = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), BOD_try_A)
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, BOD_try_B, 0.001) = True Then BOD_try_C = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), BOD_try_B)

                ' The same angle taken on EK_K. Its opposite end, oblouk_3_body_bod_2, is the far
                ' end of the arc away from the corner.
                oblouk_3_body_start = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(EK_K), EK_K.Polomer, BOD_try_C)
                oblouk_3_body_start.Popis = "START P_UPRAVENEJ"
                oblouk_3_body_start.FARBA = System.Drawing.Color.Aqua

                oblouk_3_body_bod_2 = OPACNY_BOD_VYBERU_K(oblouk_3_body_start, EK_K)

                Dim OBLOUK_START_OD_EK_K As KRUH
                Dim OSA_UHLA_L_K_POMOCNA As USECKA
                Dim PRVY_BOD_By_K As B

                ' The kept part of EK_K runs between that far end and the K tangent point, so the
                ' portion past the fillet is dropped.
                OBLOUK_START_OD_EK_K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(EK_K, oblouk_3_body_bod_2, bod_dotyku_K)
                pomocny_KRUH_na_vyplnenie_rohu_profilu = Nothing

                If MINIMALNY_RADIUS_V_ROHU > 0 Then

                    ' The fillet passes through three points: the line tangent point, a point r
                    ' from the fillet centre along the bisector of the angle between the two
                    ' tangent points, and the K tangent point. OBLUK_TROMA_BODMI, with tolerance
                    ' 0.001, turns them into an arc.
                    OSA_UHLA_L_K_POMOCNA = OSA_UHLA(POMOCNA_KOLMICA, Bod_dotyku_na_L_2, bod_dotyku_K)

                    PRVY_BOD_By_K = BOD_V_ROVINE(POMOCNA_KOLMICA, MINIMALNY_RADIUS_V_ROHU, uhol_vektora_v_rovine360(OSA_UHLA_L_K_POMOCNA))

                    oblouk_trima_bodmi = OBLUK_TROMA_BODMI(Bod_dotyku_na_L_2, PRVY_BOD_By_K, bod_dotyku_K, 0.001)

                    pomocny_KRUH_na_vyplnenie_rohu_profilu = oblouk_trima_bodmi.K

                    pomocny_KRUH_na_vyplnenie_rohu_profilu.farba_ciary = System.Drawing.Color.Red
                End If


                ' For zero radius a full circle of radius 0 at the tangent point is stored
                ' instead; the zero-radius return below does not place it in the profile.
                If MINIMALNY_RADIUS_V_ROHU = 0 Then

                    pomocny_KRUH_na_vyplnenie_rohu_profilu.nazov = "POMOCNY OBLUK LEFT IN OUT=FALSE"
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.X = POMOCNA_KOLMICA.X
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.Y = POMOCNA_KOLMICA.Y
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.Polomer = MINIMALNY_RADIUS_V_ROHU
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.farba_ciary = System.Drawing.Color.Red
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.START_UHOL = 0
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.rozstupovy_uhol = 360
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.farba_ciary = System.Drawing.Color.Red

                End If

                ' Three pieces: EK_L from its start to the line tangent point, the fillet between
                ' the two tangent points, then the trimmed EK_K from the K tangent point to its
                ' other end. Each piece starts where the previous one ends.
                If MINIMALNY_RADIUS_V_ROHU > 0 Then

                    ReDim Preserve EKV_PROFIL(2)


                    EKV_PROFIL(0).JE_L = True
                    EKV_PROFIL(0).JE_K = False

                    EKV_PROFIL(0).L = EK_L
                    EKV_PROFIL(0).START_P = PARAMETER_L_X1Y1(EK_L)
                    EKV_PROFIL(0).END_P = Bod_dotyku_na_L_2

                    EKV_PROFIL(0).NORMALA_RIGHT = NORMALA_L(EK_L, 20, False)
                    EKV_PROFIL(0).NORMALA_LEFT = NORMALA_L(EK_L, 20, True)

                    EKV_PROFIL(1).JE_L = False
                    EKV_PROFIL(1).JE_K = True

                    EKV_PROFIL(1).K = pomocny_KRUH_na_vyplnenie_rohu_profilu

                    EKV_PROFIL(1).START_P = Bod_dotyku_na_L_2
                    EKV_PROFIL(1).END_P = bod_dotyku_K

                    EKV_PROFIL(1).NORMALA_RIGHT = NORMALA_C(pomocny_KRUH_na_vyplnenie_rohu_profilu, 20, True)
                    EKV_PROFIL(1).NORMALA_LEFT = NORMALA_C(pomocny_KRUH_na_vyplnenie_rohu_profilu, 20, False)

                    EKV_PROFIL(2).JE_L = False
                    EKV_PROFIL(2).JE_K = True

                    EKV_PROFIL(2).K = OBLOUK_START_OD_EK_K
                    EKV_PROFIL(2).START_P = bod_dotyku_K
                    EKV_PROFIL(2).END_P = OPACNY_BOD_VYBERU_K(bod_dotyku_K, OBLOUK_START_OD_EK_K)

                    EKV_PROFIL(2).NORMALA_RIGHT = NORMALA_C(OBLOUK_START_OD_EK_K, 20, True)
                    EKV_PROFIL(2).NORMALA_LEFT = NORMALA_C(OBLOUK_START_OD_EK_K, 20, False)

                    Return EKV_PROFIL

                End If


                ' Two pieces joined at the first sorted intersection: the line up to it and the
                ' trimmed arc from it.
                If MINIMALNY_RADIUS_V_ROHU = 0 Then

                    ReDim Preserve EKV_PROFIL(1)

                    EKV_PROFIL(0).JE_L = True
                    EKV_PROFIL(0).JE_K = False

                    EKV_PROFIL(0).L = EK_L
                    EKV_PROFIL(0).START_P = PARAMETER_L_X1Y1(EK_L)
                    EKV_PROFIL(0).END_P = B_NA_PRIESECNIKU(0)

                    EKV_PROFIL(0).NORMALA_RIGHT = NORMALA_L(EK_L, 20, False)
                    EKV_PROFIL(0).NORMALA_LEFT = NORMALA_L(EK_L, 20, True)

                    EKV_PROFIL(1).JE_L = False
                    EKV_PROFIL(1).JE_K = True

                    EKV_PROFIL(1).K = OBLOUK_START_OD_EK_K
                    EKV_PROFIL(1).START_P = B_NA_PRIESECNIKU(0)

                    EKV_PROFIL(1).END_P = OPACNY_BOD_VYBERU_K(B_NA_PRIESECNIKU(0), OBLOUK_START_OD_EK_K)

                    EKV_PROFIL(1).NORMALA_RIGHT = NORMALA_C(OBLOUK_START_OD_EK_K, 20, True)
                    EKV_PROFIL(1).NORMALA_LEFT = NORMALA_C(OBLOUK_START_OD_EK_K, 20, False)

                    Return EKV_PROFIL

                End If

            End If

            ' Grown-arc branch: the fillet touches EK_K from outside, so its centre is R + r from
            ' the arc centre. The steps otherwise follow the branch above.
            If VAL_BOD_NA_K = False Then '----------------------------------------------------------------------------------------------------------------

                Dim VZDIALENOST_USEKA_K_od_stredu_obluku_K, SKALARNY_SUCIN_s_L2, UHOL_B_BOD_NA_L_VALID As Double
                Dim VE_POMOCNA As USECKA
                Dim x2y2_L As B
                Dim B_NA_L_S_VALID As Boolean
                Dim BOD_ZASAHU_NA_L_BODY_VIACERE_ZAKRYVA_OBLUK, BOD_ZASAHU_NA_L_2 As B

                UHOL_B_BOD_NA_L_VALID = uhol_vektora_v_rovine360(EK_L)
                SKALARNY_SUCIN_s_L2 = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PARAMETER_L_X2Y2(EK_L), PARAMETER_C_STRED_KRUZNICE(EK_K), PARAMETER_L_X1Y1(EK_L))
                BOD_ZASAHU_NA_L_BODY_VIACERE_ZAKRYVA_OBLUK = BOD_V_ROVINE(PARAMETER_L_X1Y1(EK_L), DLZKA_USECKY(PARAMETER_L_X1Y1(EK_L), PARAMETER_C_STRED_KRUZNICE(EK_K)), UHOL_B_BOD_NA_L_VALID - SKALARNY_SUCIN_s_L2)
                BOD_ZASAHU_NA_L_BODY_VIACERE_ZAKRYVA_OBLUK.FARBA = System.Drawing.Color.Red
                BOD_ZASAHU_NA_L_2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(EK_L), DLZKA_USECKY(PARAMETER_L_X1Y1(EK_L), PARAMETER_C_STRED_KRUZNICE(EK_K)), UHOL_B_BOD_NA_L_VALID + SKALARNY_SUCIN_s_L2)
                BOD_ZASAHU_NA_L_2.FARBA = System.Drawing.Color.Blue

                B_NA_L_S_VALID = False
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_ZASAHU_NA_L_BODY_VIACERE_ZAKRYVA_OBLUK, PARAMETER_C_STRED_KRUZNICE(EK_K), 0.001) = True Then B_NA_L_S_VALID = True
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_ZASAHU_NA_L_2, PARAMETER_C_STRED_KRUZNICE(EK_K), 0.001) = True Then B_NA_L_S_VALID = False

                VE_POMOCNA = KOLMICA_DO_BODU(EK_L, PARAMETER_C_STRED_KRUZNICE(EK_K))
                VZDIALENOST_USEKA_K_od_stredu_obluku_K = DLZKA_USECKY(VE_POMOCNA)

                If B_NA_L_S_VALID = True Then apg = VZDIALENOST_USEKA_K_od_stredu_obluku_K - MINIMALNY_RADIUS_V_ROHU

                If B_NA_L_S_VALID = False Then apg = VZDIALENOST_USEKA_K_od_stredu_obluku_K + MINIMALNY_RADIUS_V_ROHU


                ' Example: R = 55, r = 5, line distance 30, centre not on the tested side gives
                ' apg = 35 and apb = sqrt(60² - 35²) = sqrt(2375) ≈ 48.73.
                apb = Math.Sqrt(Math.Pow(EK_K.Polomer + MINIMALNY_RADIUS_V_ROHU, 2) - Math.Pow(apg, 2))
                x2y2_L = PARAMETER_L_X2Y2(VE_POMOCNA)

                x2y2_L.FARBA = System.Drawing.Color.Red

                If MINIMALNY_RADIUS_V_ROHU > 0 Then

                    ' Here the tangent point is moved backwards along EK_L, at its direction plus
                    ' 180 degrees.
                    Bod_dotyku_na_L_2 = BOD_V_ROVINE(x2y2_L, apb, uhol_vektora_v_rovine360(EK_L) + 180)

                    Bod_dotyku_na_L_2.FARBA = System.Drawing.Color.Blue
                    Bod_dotyku_na_L_2.Popis = "BOD DOTYKU NA L"

                End If


                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    ' Even with zero radius the line end is placed by apb, which for r = 0 is half
                    ' the chord EK_L cuts from EK_K. The K tangent point and the returned
                    ' junction, however, use the first sorted intersection.
                    Bod_dotyku_na_L_2 = BOD_V_ROVINE(x2y2_L, apb, uhol_vektora_v_rovine360(EK_L) + 180)
                    Bod_dotyku_na_L_2.FARBA = System.Drawing.Color.Blue
                    Bod_dotyku_na_L_2.Popis = "BOD DOTYKU NA L"
                End If

                Dim bod_kolmice_x2y2 As B
                Dim bod_kolmice_x1y1 As B
                Dim UHOL_KOLMICE_start_p_C As Double
                Dim POMOCNA_KOLMICA As B
                Dim bod_dotyku_K As B

                bod_kolmice_x2y2 = PARAMETER_L_X2Y2(VE_POMOCNA)
                bod_kolmice_x1y1 = PARAMETER_L_X1Y1(VE_POMOCNA)

                UHOL_KOLMICE_start_p_C = uhol_vektora_v_rovine360(EK_L) - 90

                POMOCNA_KOLMICA = BOD_V_ROVINE(Bod_dotyku_na_L_2, MINIMALNY_RADIUS_V_ROHU, UHOL_KOLMICE_start_p_C)
                POMOCNA_KOLMICA.FARBA = System.Drawing.Color.Orange

                If MINIMALNY_RADIUS_V_ROHU > 0 Then


                    bod_dotyku_K = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(EK_K), EK_K.Polomer, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), POMOCNA_KOLMICA))

                    bod_dotyku_K.FARBA = System.Drawing.Color.GreenYellow
                    bod_dotyku_K.Popis = "BOD DOTYKU NA K"

                End If

                If MINIMALNY_RADIUS_V_ROHU = 0 Then
                    ' With zero radius the K tangent point is the first sorted intersection, as in
                    ' the shrunken branch.
                    bod_dotyku_K = B_NA_PRIESECNIKU(0)
                    bod_dotyku_K.FARBA = System.Drawing.Color.GreenYellow
                    bod_dotyku_K.Popis = "BOD DOTYKU NA K"
                End If


                '-----------------------------------------------------------------------------------------------------------------------------------------

                If DVE_HODNOTY_ROVNOST(apg, EK_K.Polomer + MINIMALNY_RADIUS_V_ROHU, 0.00001) = True Then

                    ' Tangency for the grown arc: apg equals R + r within 0.00001, so apb is zero
                    ' and two untrimmed pieces are returned.
                    ReDim Preserve EKV_PROFIL(1)


                    EKV_PROFIL(0).JE_L = True
                    EKV_PROFIL(0).JE_K = False

                    EKV_PROFIL(0).L = EK_L


                    Dim SPOLOCNY_BOD_STRUKTURA_PARAMETER = SPOLOCNY_BOD(PARAMETER_L_X1Y1(EK_L), PARAMETER_L_X2Y2(EK_L), PARAMETER_C_START_P(EK_K), PARAMETER_C_END_P(EK_K))
                    Dim stred_TANGENTY, KONIEC_TANGENTY As B

                    stred_TANGENTY = SPOLOCNY_BOD_STRUKTURA_PARAMETER.BOD_SPOLOCNY
                    KONIEC_TANGENTY = OPACNY_BOD_VYBERU_L(stred_TANGENTY, EK_L)

                    EKV_PROFIL(0).START_P = KONIEC_TANGENTY
                    EKV_PROFIL(0).END_P = stred_TANGENTY

                    EKV_PROFIL(0).NORMALA_RIGHT = NORMALA_L(EK_L, 20, False)
                    EKV_PROFIL(0).NORMALA_LEFT = NORMALA_L(EK_L, 20, True)

                    EKV_PROFIL(1).JE_L = False
                    EKV_PROFIL(1).JE_K = True

                    EKV_PROFIL(1).K = EK_K

                    EKV_PROFIL(1).START_P = stred_TANGENTY

                    EKV_PROFIL(1).END_P = OPACNY_BOD_VYBERU_K(stred_TANGENTY, EK_K)

                    ' The arc normal arguments are swapped relative to the shrunken-arc tangency
                    ' case.
                    EKV_PROFIL(1).NORMALA_RIGHT = NORMALA_C(EK_K, 20, False)
                    EKV_PROFIL(1).NORMALA_LEFT = NORMALA_C(EK_K, 20, True)

                    Return EKV_PROFIL

                Else

                    ' EK_L is shortened to end at the line tangent point before the arc pieces are
                    ' built.
                    EK_L.X2 = Bod_dotyku_na_L_2.X
                    EK_L.Y2 = Bod_dotyku_na_L_2.Y

                End If


                ''==============================================================================================================================================
                '' ========== EKVIDISTANTA KRUHU ===============================================================================================================
                ''==============================================================================================================================================

                Dim BOD_try_A, BOD_try_B, oblouk_3_body_start As B
                Dim BOD_try_C As Double

                ' Probe radius is EK_K minus ODSADENIE, which again equals K's own radius (55 - 5
                ' = 50 in the example), so the probes sit on K at EK_K's end angles.
                BOD_try_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(EK_K), EK_K.Polomer - ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), PARAMETER_C_START_P(EK_K)))
                BOD_try_A.Popis = "PA"
                BOD_try_A.FARBA = System.Drawing.Color.DarkBlue
                BOD_try_B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(EK_K), EK_K.Polomer - ODSADENIE, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), PARAMETER_C_END_P(EK_K)))
                BOD_try_B.Popis = "PB"
                BOD_try_B.FARBA = System.Drawing.Color.DarkBlue

                BOD_try_C = 0


                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, BOD_try_A, 0.001) = True Then BOD_try_C = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), BOD_try_A)
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, BOD_try_B, 0.001) = True Then BOD_try_C = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), BOD_try_B)


                oblouk_3_body_start = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(EK_K), EK_K.Polomer, BOD_try_C)
                oblouk_3_body_start.Popis = "START P_UPRAVENEJ"
                oblouk_3_body_start.FARBA = System.Drawing.Color.Aqua

                oblouk_3_body_bod_2 = OPACNY_BOD_VYBERU_K(oblouk_3_body_start, EK_K)

                Dim OBLOUK_START_OD_EK_K As KRUH
                Dim OSA_UHLA_L_K_POMOCNA As USECKA
                Dim PRVY_BOD_By_K As B

                ' The trimmed arc runs from EK_K's far end to the K tangent point, as in the
                ' shrunken branch.
                OBLOUK_START_OD_EK_K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(EK_K, oblouk_3_body_bod_2, bod_dotyku_K)
                pomocny_KRUH_na_vyplnenie_rohu_profilu = Nothing

                If MINIMALNY_RADIUS_V_ROHU > 0 Then

                    ' The fillet is built from three points, exactly as in the shrunken branch.
                    OSA_UHLA_L_K_POMOCNA = OSA_UHLA(POMOCNA_KOLMICA, Bod_dotyku_na_L_2, bod_dotyku_K)

                    PRVY_BOD_By_K = BOD_V_ROVINE(POMOCNA_KOLMICA, MINIMALNY_RADIUS_V_ROHU, uhol_vektora_v_rovine360(OSA_UHLA_L_K_POMOCNA))

                    oblouk_trima_bodmi = OBLUK_TROMA_BODMI(Bod_dotyku_na_L_2, PRVY_BOD_By_K, bod_dotyku_K, 0.001)

                    pomocny_KRUH_na_vyplnenie_rohu_profilu = oblouk_trima_bodmi.K

                    pomocny_KRUH_na_vyplnenie_rohu_profilu.farba_ciary = System.Drawing.Color.Red
                End If


                If MINIMALNY_RADIUS_V_ROHU = 0 Then

                    pomocny_KRUH_na_vyplnenie_rohu_profilu.nazov = "POMOCNY OBLUK LEFT IN OUT=FALSE"
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.X = POMOCNA_KOLMICA.X
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.Y = POMOCNA_KOLMICA.Y
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.Polomer = MINIMALNY_RADIUS_V_ROHU
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.farba_ciary = System.Drawing.Color.Red
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.START_UHOL = 0
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.rozstupovy_uhol = 360
                    pomocny_KRUH_na_vyplnenie_rohu_profilu.farba_ciary = System.Drawing.Color.Red

                End If


                ' Same three-piece layout as the shrunken branch; only the normal arguments of the
                ' trimmed arc are swapped.
                If MINIMALNY_RADIUS_V_ROHU > 0 Then

                    ReDim Preserve EKV_PROFIL(2)


                    EKV_PROFIL(0).JE_L = True
                    EKV_PROFIL(0).JE_K = False

                    EKV_PROFIL(0).L = EK_L
                    EKV_PROFIL(0).START_P = PARAMETER_L_X1Y1(EK_L)
                    EKV_PROFIL(0).END_P = Bod_dotyku_na_L_2

                    EKV_PROFIL(0).NORMALA_RIGHT = NORMALA_L(EK_L, 20, False)
                    EKV_PROFIL(0).NORMALA_LEFT = NORMALA_L(EK_L, 20, True)

                    EKV_PROFIL(1).JE_L = False
                    EKV_PROFIL(1).JE_K = True

                    EKV_PROFIL(1).K = pomocny_KRUH_na_vyplnenie_rohu_profilu

                    EKV_PROFIL(1).START_P = Bod_dotyku_na_L_2
                    EKV_PROFIL(1).END_P = bod_dotyku_K

                    EKV_PROFIL(1).NORMALA_RIGHT = NORMALA_C(pomocny_KRUH_na_vyplnenie_rohu_profilu, 20, True)
                    EKV_PROFIL(1).NORMALA_LEFT = NORMALA_C(pomocny_KRUH_na_vyplnenie_rohu_profilu, 20, False)

                    EKV_PROFIL(2).JE_L = False
                    EKV_PROFIL(2).JE_K = True

                    EKV_PROFIL(2).K = OBLOUK_START_OD_EK_K
                    EKV_PROFIL(2).START_P = bod_dotyku_K
                    EKV_PROFIL(2).END_P = OPACNY_BOD_VYBERU_K(bod_dotyku_K, OBLOUK_START_OD_EK_K)

                    EKV_PROFIL(2).NORMALA_RIGHT = NORMALA_C(OBLOUK_START_OD_EK_K, 20, False)
                    EKV_PROFIL(2).NORMALA_LEFT = NORMALA_C(OBLOUK_START_OD_EK_K, 20, True)

                    Return EKV_PROFIL

                End If


                ' Zero-radius two-piece result with the same layout as the shrunken branch, arc
                ' normals swapped.
                If MINIMALNY_RADIUS_V_ROHU = 0 Then

                    ReDim Preserve EKV_PROFIL(1)

                    EKV_PROFIL(0).JE_L = True
                    EKV_PROFIL(0).JE_K = False

                    EKV_PROFIL(0).L = EK_L
                    EKV_PROFIL(0).START_P = PARAMETER_L_X1Y1(EK_L)
                    EKV_PROFIL(0).END_P = B_NA_PRIESECNIKU(0)

                    EKV_PROFIL(0).NORMALA_RIGHT = NORMALA_L(EK_L, 20, False)
                    EKV_PROFIL(0).NORMALA_LEFT = NORMALA_L(EK_L, 20, True)

                    EKV_PROFIL(1).JE_L = False
                    EKV_PROFIL(1).JE_K = True

                    EKV_PROFIL(1).K = OBLOUK_START_OD_EK_K
                    EKV_PROFIL(1).START_P = B_NA_PRIESECNIKU(0)

                    EKV_PROFIL(1).END_P = OPACNY_BOD_VYBERU_K(B_NA_PRIESECNIKU(0), OBLOUK_START_OD_EK_K)

                    EKV_PROFIL(1).NORMALA_RIGHT = NORMALA_C(OBLOUK_START_OD_EK_K, 20, False)
                    EKV_PROFIL(1).NORMALA_LEFT = NORMALA_C(OBLOUK_START_OD_EK_K, 20, True)

                    Return EKV_PROFIL
                End If

            End If

        End If '======================================================================================================================

        '=================================================================================================================================================
        '=========================================================+++++ POKIAL NE-KOLIZNE +++============================================================
        '=================================================================================================================================================

        If KOLIZIA_REAL = False Then

            ' Non-crossing branch: EK_L is kept whole and a three-point arc joins its X2Y2 end to
            ' EK_K. This branch has no return of its own and ends at the final Return.
            Dim Oblouk_3_body As KRUH
            Dim END_P_upravene_KONIEC, marker12_v_BODE_X2Y2_useky_L, POMOCNA_KOLMICA_POKIAL_NEKOLIZIA As B
            Dim VZDIALENOST_useky_L_od_stredu_KRUHU_K, UHOL_useky_L_od_stredu_KRUHU_K As Double


            Oblouk_3_body = Nothing
            marker12_v_BODE_X2Y2_useky_L = PARAMETER_L_X2Y2(EK_L)
            END_P_upravene_KONIEC = Nothing
            POMOCNA_KOLMICA_POKIAL_NEKOLIZIA = Nothing
            ' Distance and angle from K's centre to the common vertex; the angle places the probe
            ' points below.
            VZDIALENOST_useky_L_od_stredu_KRUHU_K = DLZKA_USECKY(PARAMETER_C_STRED_KRUZNICE(K), PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD)
            UHOL_useky_L_od_stredu_KRUHU_K = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD)

            ' Poloha_B1_if and Poloha_B2_if are the vertex direction taken at K's radius minus and
            ' plus the offset. Comparing them with EK_K's end points shows which way EK_K was
            ' offset.
            Dim Poloha_B1_if = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer - ODSADENIE, UHOL_useky_L_od_stredu_KRUHU_K)
            Poloha_B1_if.FARBA = System.Drawing.Color.Red
            Dim Poloha_B2_if = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer + ODSADENIE, UHOL_useky_L_od_stredu_KRUHU_K)
            Poloha_B2_if.FARBA = System.Drawing.Color.Blue

            Dim START_P_KRUHU_K, END_P_KRUHU_K As B
            Dim STAV_ZAMENY_START_END_P_likvidacia As Boolean

            START_P_KRUHU_K = PARAMETER_C_START_P(EK_K)
            END_P_KRUHU_K = PARAMETER_C_END_P(EK_K)
            STAV_ZAMENY_START_END_P_likvidacia = False

            ' A match of B1 sets the flag and a match of B2 clears it, with B2 winning if both
            ' match. With no match the flag stays false and the grown radius is used.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(Poloha_B1_if, START_P_KRUHU_K, 0.001) = True Or
                       BODY_POROVNAJ_CI_SU_V_TOLERNACII(Poloha_B1_if, END_P_KRUHU_K, 0.001) = True Then STAV_ZAMENY_START_END_P_likvidacia = True

            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(Poloha_B2_if, START_P_KRUHU_K, 0.001) = True Or
                       BODY_POROVNAJ_CI_SU_V_TOLERNACII(Poloha_B2_if, END_P_KRUHU_K, 0.001) = True Then STAV_ZAMENY_START_END_P_likvidacia = False


            ' Flag false: the bridging arc ends on the vertex ray at K's radius plus the offset.
            If STAV_ZAMENY_START_END_P_likvidacia = False Then

                Dim STRED_EK_K As B
                Dim POLOMER_POSUNUTY, UHOL_SPOLOCNEHO_BODU, SKALARNY_SUCIN_OSI, UHOL_OSI As Double

                STRED_EK_K = PARAMETER_C_STRED_KRUZNICE(EK_K)
                POLOMER_POSUNUTY = K.Polomer + ODSADENIE
                UHOL_SPOLOCNEHO_BODU = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD)
                ' Example: K radius 50, offset 5, vertex on K gives an end at radius 55, which is
                ' 5 from the vertex, the same distance at which EK_L's X2Y2 end was placed.
                END_P_upravene_KONIEC = BOD_V_ROVINE(STRED_EK_K, POLOMER_POSUNUTY, UHOL_SPOLOCNEHO_BODU)
                marker12_v_BODE_X2Y2_useky_L = PARAMETER_L_X2Y2(EK_L)
                SKALARNY_SUCIN_OSI = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(marker12_v_BODE_X2Y2_useky_L, END_P_upravene_KONIEC, PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD)
                UHOL_OSI = uhol_vektora_v_rovine360(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, marker12_v_BODE_X2Y2_useky_L)
                ' The middle point is ODSADENIE from the vertex at UHOL_OSI plus half of
                ' SKALARNY_SUCIN_OSI, halfway in angle between the directions to the line end and
                ' the arc end. When both ends also lie ODSADENIE from the vertex, all three points
                ' share it as centre.
                POMOCNA_KOLMICA_POKIAL_NEKOLIZIA = BOD_V_ROVINE(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, ODSADENIE, UHOL_OSI + SKALARNY_SUCIN_OSI / 2)
                POMOCNA_KOLMICA_POKIAL_NEKOLIZIA.FARBA = System.Drawing.Color.Red

                ' The bridging arc is fitted through the line end, the middle point and the arc
                ' end with tolerance 0.001.
                oblouk_trima_bodmi = OBLUK_TROMA_BODMI(marker12_v_BODE_X2Y2_useky_L, POMOCNA_KOLMICA_POKIAL_NEKOLIZIA, END_P_upravene_KONIEC, 0.001)
                Oblouk_3_body = oblouk_trima_bodmi.K
                Oblouk_3_body.farba_ciary = System.Drawing.Color.Red

                ' Three pieces: the full EK_L, the bridge from EK_L's X2Y2 end to the bridge's
                ' other end, and EK_K from there to its own other end.
                ReDim Preserve EKV_PROFIL(2)

                EKV_PROFIL(0).JE_L = True
                EKV_PROFIL(0).JE_K = False
                EKV_PROFIL(0).L = EK_L
                EKV_PROFIL(0).START_P = PARAMETER_L_X1Y1(EK_L)
                EKV_PROFIL(0).END_P = PARAMETER_L_X2Y2(EK_L)
                EKV_PROFIL(0).NORMALA_RIGHT = NORMALA_L(EK_L, 20, False)
                EKV_PROFIL(0).NORMALA_LEFT = NORMALA_L(EK_L, 20, True)

                EKV_PROFIL(1).JE_L = False
                EKV_PROFIL(1).JE_K = True
                EKV_PROFIL(1).K = Oblouk_3_body
                EKV_PROFIL(1).START_P = PARAMETER_L_X2Y2(EK_L)
                EKV_PROFIL(1).END_P = OPACNY_BOD_VYBERU_K(PARAMETER_L_X2Y2(EK_L), Oblouk_3_body)
                EKV_PROFIL(1).NORMALA_RIGHT = NORMALA_C(Oblouk_3_body, 20, False)
                EKV_PROFIL(1).NORMALA_LEFT = NORMALA_C(Oblouk_3_body, 20, True)

                EKV_PROFIL(2).JE_L = False
                EKV_PROFIL(2).JE_K = True
                EKV_PROFIL(2).K = EK_K
                ' Piece 2 starts where the bridge ends, found on the bridge by
                ' OPACNY_BOD_VYBERU_K, and runs to EK_K's opposite end.
                EKV_PROFIL(2).START_P = OPACNY_BOD_VYBERU_K(PARAMETER_L_X2Y2(EK_L), Oblouk_3_body)
                EKV_PROFIL(2).END_P = OPACNY_BOD_VYBERU_K(EKV_PROFIL(2).START_P, EK_K)
                EKV_PROFIL(2).NORMALA_RIGHT = NORMALA_C(EK_K, 20, False)
                EKV_PROFIL(2).NORMALA_LEFT = NORMALA_C(EK_K, 20, True)

            End If

            ' Flag true: the same construction, with the bridge ending at K's radius minus the
            ' offset.
            If STAV_ZAMENY_START_END_P_likvidacia = True Then

                Dim STRED_EK_K As B
                Dim POLOMER_POSUNUTY, UHOL_SPOLOCNEHO_BODU, SKALARNY_SUCIN_OSI, UHOL_OSI As Double

                STRED_EK_K = PARAMETER_C_STRED_KRUZNICE(EK_K)
                ' Example: K radius 50 and offset 5 gives 45, again 5 from a vertex lying on K.
                POLOMER_POSUNUTY = K.Polomer - ODSADENIE
                UHOL_SPOLOCNEHO_BODU = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(EK_K), PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD)
                END_P_upravene_KONIEC = BOD_V_ROVINE(STRED_EK_K, POLOMER_POSUNUTY, UHOL_SPOLOCNEHO_BODU)
                marker12_v_BODE_X2Y2_useky_L = PARAMETER_L_X2Y2(EK_L)
                SKALARNY_SUCIN_OSI = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(marker12_v_BODE_X2Y2_useky_L, END_P_upravene_KONIEC, PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD)
                UHOL_OSI = uhol_vektora_v_rovine360(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, marker12_v_BODE_X2Y2_useky_L)
                POMOCNA_KOLMICA_POKIAL_NEKOLIZIA = BOD_V_ROVINE(PARAMETER_EK_KRUHU_RIGHT.SPOLOCNY_BOD, ODSADENIE, UHOL_OSI + SKALARNY_SUCIN_OSI / 2)
                POMOCNA_KOLMICA_POKIAL_NEKOLIZIA.FARBA = System.Drawing.Color.Red

                oblouk_trima_bodmi = OBLUK_TROMA_BODMI(marker12_v_BODE_X2Y2_useky_L, POMOCNA_KOLMICA_POKIAL_NEKOLIZIA, END_P_upravene_KONIEC, 0.001)
                Oblouk_3_body = oblouk_trima_bodmi.K
                Oblouk_3_body.farba_ciary = System.Drawing.Color.Red

                ReDim Preserve EKV_PROFIL(2)

                EKV_PROFIL(0).JE_L = True
                EKV_PROFIL(0).JE_K = False
                EKV_PROFIL(0).L = EK_L
                EKV_PROFIL(0).START_P = PARAMETER_L_X1Y1(EK_L)
                EKV_PROFIL(0).END_P = PARAMETER_L_X2Y2(EK_L)
                EKV_PROFIL(0).NORMALA_RIGHT = NORMALA_L(EK_L, 20, False)
                EKV_PROFIL(0).NORMALA_LEFT = NORMALA_L(EK_L, 20, True)

                EKV_PROFIL(1).JE_L = False
                EKV_PROFIL(1).JE_K = True
                EKV_PROFIL(1).K = Oblouk_3_body
                EKV_PROFIL(1).START_P = PARAMETER_L_X2Y2(EK_L)
                EKV_PROFIL(1).END_P = OPACNY_BOD_VYBERU_K(PARAMETER_L_X2Y2(EK_L), Oblouk_3_body)
                EKV_PROFIL(1).NORMALA_RIGHT = NORMALA_C(Oblouk_3_body, 20, False)
                EKV_PROFIL(1).NORMALA_LEFT = NORMALA_C(Oblouk_3_body, 20, True)

                EKV_PROFIL(2).JE_L = False
                EKV_PROFIL(2).JE_K = True
                EKV_PROFIL(2).K = EK_K
                EKV_PROFIL(2).START_P = OPACNY_BOD_VYBERU_K(PARAMETER_L_X2Y2(EK_L), Oblouk_3_body)
                EKV_PROFIL(2).END_P = OPACNY_BOD_VYBERU_K(EKV_PROFIL(2).START_P, EK_K)
                ' EK_K normal arguments are swapped relative to the flag-false case.
                EKV_PROFIL(2).NORMALA_RIGHT = NORMALA_C(EK_K, 20, True)
                EKV_PROFIL(2).NORMALA_LEFT = NORMALA_C(EK_K, 20, False)

            End If

        End If

        ' Reached from the non-crossing branch with three pieces, or with the empty array when a
        ' crossing was found but no crossing return ran, as with a negative corner radius.
        Return EKV_PROFIL

    End Function

End Class
