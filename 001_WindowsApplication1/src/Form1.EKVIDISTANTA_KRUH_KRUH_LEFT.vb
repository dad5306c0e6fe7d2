' Builds an offset profile for a corner where two circular arcs meet, and turns one profile object
' into text. EKVIDISTANTA_KRUH_KRUH_LEFT finds the vertex shared by K1 and K2. It then moves each
' arc's radius in or out by the offset, choosing the direction from that arc's clockwise sense.
' After that it picks one of three joins: trim both offset arcs at their intersection, optionally
' rounded with a fillet found from a side-side-side triangle; bridge a gap with an arc centred on
' the original vertex; or join the arcs directly when their ends already meet. The result is an
' array of OBJEKTY_PROFILU ordered K1 arc, optional transition arc, K2 arc, and any rejected input
' gives an empty array. RETAZEC_OBJEKTU_PROFILU prints one such object as labelled lines.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the pieces that make up the offset of the K1–K2 corner at distance ODSADENIE.
    ''' MINIMALNY_RADIUS_V_ROHU selects the join: zero trims sharply at the intersection, a positive
    ''' value inserts a fillet of that radius, and a negative value, in the intersecting case, falls
    ''' through to the empty result at the end. START_P is the point the common vertex must differ
    ''' from. Every early exit returns a zero-length array rather than Nothing.
    ''' </summary>
    Function EKVIDISTANTA_KRUH_KRUH_LEFT(ByVal K1 As KRUH, ByVal K2 As KRUH, ByVal START_P As B, ByVal ODSADENIE As Double, ByVal MINIMALNY_RADIUS_V_ROHU As Double) As OBJEKTY_PROFILU()
        Dim ROZSIRENE_K1, ROZSIRENE_K2 As KRUH
        Dim START_P_K1, END_P_K1, START_P_K2, END_P_K2, SPOLOCNY_EKV, SPOLOCNY_EKV_P, K1_B, K2_B, VYMENA As B
        Dim i As Integer
        Dim VYSLEDOK_PRIESECNIK As PRIESECNIK_KRUH_KRUH_STRIHANIE
        Dim VYSLEDOK_BODY_TRIEDENE(), K1_SPRAVNY, K2_SPRAVNY As B
        Dim KRUH_RIGHT_PRIAMA, KRUH_LEFT_PRIAMA As Boolean
        Dim SMER_K1, SMER_K2 As SMER_HOD_RUC
        Dim EKV_K1, EKV_K2, VZDIALENOST_EKV_PRIESECNIK_START_p As USECKA
        Dim VYSLEDOK_SPOLOCNY_VRCHOL_EKV As SPOLOCNY_VRCHOL_EKV_PRVKOV_STR
        Dim VYSLEDOK_SPOLOCNY_BOD As SPOLOCNY_BOD_STRUKTURA
        Dim TANGENTA_SPOL_1, TANGENTA_SPOL_2, PRIESECNIK_T1_T2 As B
        Dim VZDIALNOST_EKV_PRIESECNIK_START_p, VZDIALENOST_K1_NOVY_VRCHOL, VZDIALENOST_K2_NOVY_VRCHOL As Double
        Dim VYSLEDOK_TROJUHOLNIK As TROJUHOLNIK_SSS
        Dim UHOL_SPOLOC_VRCHOL_START_P, UHOL_SPOLOC_VRCHOL_K1, UHOL_SPOLOC_VRCHOL_K2 As Double
        Dim JE_V_TOLERANCII_GAMA As Boolean
        Dim RADIUS_USECKA_1, RADIUS_USECKA_2, PRIESECNIK_RADIUS_EKV As USECKA
        Dim PRECHODOVY_KRUH As KRUH
        Dim TEST_MOZNOSTI_RIESENIA As Integer
        Dim DOPLNENI_PRVOK As Boolean
        Dim VZDIALENOST_KONCOVEHO_BODU_EKV_PRIESECNIK_SUCIN As Double
        Dim NOVY_B1 As B
        Dim NOVY_B2 As B
        Dim NOVY_BOD_SPOLOCNY_VRCHOL_EKV As B

        ' Declared with upper bound -1, so it starts empty; each early Return hands back this
        ' zero-length array, and callers can test Length = 0.
        Dim VYSTUPNE_OBJEKTY(-1) As OBJEKTY_PROFILU


        ' The endpoints of both arcs are needed to locate the vertex they share, so they are read
        ' first.
        START_P_K1 = PARAMETER_C_START_P(K1)
        END_P_K1 = PARAMETER_C_END_P(K1)

        START_P_K2 = PARAMETER_C_START_P(K2)
        END_P_K2 = PARAMETER_C_END_P(K2)

        ' The shared vertex is searched among the four endpoints with START_P as the reference;
        ' LEGITIMITA is False when no shared vertex is found.
        VYSLEDOK_SPOLOCNY_VRCHOL_EKV = SPOLOCNY_VRCHOL_EKV_PRVKOV(START_P_K1, END_P_K1, START_P_K2, END_P_K2, START_P)


        If VYSLEDOK_SPOLOCNY_VRCHOL_EKV.LEGITIMITA = False Then
            Return VYSTUPNE_OBJEKTY
        End If


        If VYSLEDOK_SPOLOCNY_VRCHOL_EKV.LEGITIMITA = True Then
            ' If the shared vertex is START_P itself, within 0.001, there is no corner to offset
            ' here and the result is empty.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD, START_P, 1 / 1000) = True Then
                Return VYSTUPNE_OBJEKTY
            End If
        End If


        ' Each direction is measured starting at the shared vertex and running toward the arc's
        ' other end, so for K1 it follows the arc away from the corner. That is why K1 and K2 use
        ' mirrored radius rules below.
        SMER_K1 = INTERPOLACIA_SMER_HOD_RUC(K1, VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD, OPACNY_BOD_VYBERU_K(VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD, K1))
        SMER_K2 = INTERPOLACIA_SMER_HOD_RUC(K2, VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD, OPACNY_BOD_VYBERU_K(VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD, K2))

        With ROZSIRENE_K1
            .nazov = "EKV_K1" ' vstavany identifikator kruznice EKV_K1
            ' The offset arc keeps the centre, start angle and sweep of K1; only the radius
            ' changes, so it stays concentric with the original.
            .X = PARAMETER_C_STRED_KRUZNICE(K1).X ' naplna hodnotu x-suradnice zo struktury bod de facto z klasickeho kruhu
            .Y = PARAMETER_C_STRED_KRUZNICE(K1).Y ' naplna hodnotu y-suradnice zo struktury bod de facto z klasickeho kruhu
            .START_UHOL = K1.START_UHOL
            .rozstupovy_uhol = K1.rozstupovy_uhol


            .hrubka_ciary = 1
            ' prepojenie kruhu s fiktivnym profilom a jeho ciarou
            .farba_ciary = Color.Red
            .typ_ciary = DashStyle.Solid

            ' KRUH_RIGHT_PRIAMA records whether K1's offset circle was shrunk (True) or grown
            ' (False). That choice later decides the sign of the triangle side and which way the
            ' normals point.
            KRUH_RIGHT_PRIAMA = False

            If SMER_K1.V_SMERE_HOD_RUC = True Then 'test zachovania ci smer hodinovych ruciciek u objektou K1 bol zachovaný  v pripade ze ano tak posunieme smerom k nemu-smerom do stredu a  inak naopak
                ' Clockwise K1 moves inward. Example: radius 50 with offset 5 gives 45; radius 4
                ' with offset 5 gives -1, which is rejected with a message and an empty result.
                VZDIALENOST_K1_NOVY_VRCHOL = K1.Polomer - ODSADENIE

                If VZDIALENOST_K1_NOVY_VRCHOL <= 0 Then 'detekujeme  zapornu vzdialenost  nove vytvoreneho polomeru ktory by bol ciastocne v zapornej casti suradnicovej sustavy
                    MsgBox("nerealne riesenie pretoze polomer nesmie bit mensi ako 0")
                    ' prerusenie behu funkcie pretoze zaporna vzdialenost je nezmyselna
                    Return VYSTUPNE_OBJEKTY
                Else
                    ROZSIRENE_K1.Polomer = VZDIALENOST_K1_NOVY_VRCHOL
                    KRUH_RIGHT_PRIAMA = True
                End If

            End If

            If SMER_K1.V_SMERE_HOD_RUC = False Then
                ' Counter-clockwise K1 moves outward, e.g. 50 + 5 = 55; growing can never give a
                ' non-positive radius, so no check is needed.
                ROZSIRENE_K1.Polomer = K1.Polomer + ODSADENIE
                KRUH_RIGHT_PRIAMA = False
            End If


        End With

        ' parametry V DRUHEJ kruznice
        With ROZSIRENE_K2
            .nazov = "EKV_K2" ' vstavany identifikator kruznice EKV_K2
            .X = PARAMETER_C_STRED_KRUZNICE(K2).X ' naplna hodnotu x-suradnice zo struktury bod de facto z klasickeho kruhu
            .Y = PARAMETER_C_STRED_KRUZNICE(K2).Y ' naplna hodnotu y-suradnice zo struktury bod de facto z klasickeho kruhu
            .START_UHOL = K2.START_UHOL
            .rozstupovy_uhol = K2.rozstupovy_uhol

            .hrubka_ciary = 1
            ' prepojenie kruhu s fiktivnym profilom a jeho ciarou
            .farba_ciary = Color.Blue
            .typ_ciary = DashStyle.Solid


            ' KRUH_LEFT_PRIAMA plays the same role for K2, but with the opposite rule: clockwise
            ' K2 grows and counter-clockwise K2 shrinks, because its direction was taken from the
            ' same shared vertex.
            KRUH_LEFT_PRIAMA = False

            If SMER_K2.V_SMERE_HOD_RUC = True Then 'test zachovania ci smer hodinovych ruciciek u objektu K2 bol zachovaný  v pripade ze ano tak posunieme smerom od neho-smerom von z kruznice a  inak naopak
                ROZSIRENE_K2.Polomer = K2.Polomer + ODSADENIE
                KRUH_LEFT_PRIAMA = False
            End If

            If SMER_K2.V_SMERE_HOD_RUC = False Then
                ' Counter-clockwise K2 shrinks by the offset; a result of zero or less aborts with
                ' a message, exactly as for K1.
                VZDIALENOST_K2_NOVY_VRCHOL = K2.Polomer - ODSADENIE

                If VZDIALENOST_K2_NOVY_VRCHOL <= 0 Then 'detekujeme  zapornu vzdialenost  nove vytvoreneho polomeru ktory by bol ciastocne v zapornej casti suradnicovej sustavy
                    MsgBox("nerealne riesenie pretoze polomer nesmie bit mensi ako 0")
                    ' prerusenie behu funkcie pretoze zaporna vzdialenost je nezmyselna
                    Return VYSTUPNE_OBJEKTY
                Else
                    ROZSIRENE_K2.Polomer = VZDIALENOST_K2_NOVY_VRCHOL
                    KRUH_LEFT_PRIAMA = True
                End If

            End If
        End With

        ' priamka spajajuca stredy DVOCH KRUZNIC
        VZDIALENOST_EKV_PRIESECNIK_START_p = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), PARAMETER_C_STRED_KRUZNICE(K2))
        ' This centre-to-centre segment is the base side of the triangle whose third vertex is the
        ' fillet centre (or, with zero fillet radius, the intersection of the offset circles).
        VZDIALENOST_EKV_PRIESECNIK_START_p.FARBA = Color.Gray
        VZDIALENOST_EKV_PRIESECNIK_START_p.Hrubka_Ciary = 1
        VZDIALENOST_EKV_PRIESECNIK_START_p.Typ_Ciary = DashStyle.Solid
        ' zistenie uhlu vektora spojnice dvoch stredov tohto vektora
        UHOL_SPOLOC_VRCHOL_START_P = uhol_vektora_v_rovine360(VZDIALENOST_EKV_PRIESECNIK_START_p)
        'zistenie vzdialenosti dvoch stredov ejich vzdialenost je stranou a
        VZDIALNOST_EKV_PRIESECNIK_START_p = DLZKA_USECKY(VZDIALENOST_EKV_PRIESECNIK_START_p)

        ' zaistenie existencie vrcholov TRIANGULA

        'strana b
        VZDIALENOST_K1_NOVY_VRCHOL = 0
        ' The fillet centre must be one fillet radius away from the offset circle, on the side the
        ' offset moved. A shrunk circle puts it inside, at radius minus fillet; a grown circle
        ' puts it outside, at radius plus fillet. Example: 45 - 2 = 43, or 55 + 2 = 57. A
        ' non-positive inner distance means the fillet cannot fit, and the result is empty.
        If KRUH_RIGHT_PRIAMA = True Then
            VZDIALENOST_K1_NOVY_VRCHOL = ROZSIRENE_K1.Polomer - MINIMALNY_RADIUS_V_ROHU
            If VZDIALENOST_K1_NOVY_VRCHOL <= 0 Then
                Return VYSTUPNE_OBJEKTY
            End If
        End If

        If KRUH_RIGHT_PRIAMA = False Then
            VZDIALENOST_K1_NOVY_VRCHOL = ROZSIRENE_K1.Polomer + MINIMALNY_RADIUS_V_ROHU
        End If

        'strana c
        VZDIALENOST_K2_NOVY_VRCHOL = 0

        ' The same distance rule is applied to K2, using KRUH_LEFT_PRIAMA.
        If KRUH_LEFT_PRIAMA = True Then
            VZDIALENOST_K2_NOVY_VRCHOL = ROZSIRENE_K2.Polomer - MINIMALNY_RADIUS_V_ROHU
            If VZDIALENOST_K2_NOVY_VRCHOL <= 0 Then
                Return VYSTUPNE_OBJEKTY
            End If
        End If

        If KRUH_LEFT_PRIAMA = False Then
            VZDIALENOST_K2_NOVY_VRCHOL = ROZSIRENE_K2.Polomer + MINIMALNY_RADIUS_V_ROHU
        End If

        ' zistenie uhlu epistavacej sa o vzdialenost usecku spajajucu stredy oboch kruhov 
        VYSLEDOK_TROJUHOLNIK = TROJUHOLNIK_STRANA_STRANA_STRANA(VZDIALNOST_EKV_PRIESECNIK_START_p, VZDIALENOST_K1_NOVY_VRCHOL, VZDIALENOST_K2_NOVY_VRCHOL)


        ''priprava premennych ktore treba vyprazdnit
        EKV_K1 = New USECKA
        ' These are reset before the branches so that a branch that does not assign them still
        ' starts from empty structures.
        EKV_K2 = New USECKA
        SPOLOCNY_EKV = New B
        SPOLOCNY_EKV_P = New B
        PRIESECNIK_T1_T2 = New B
        PRECHODOVY_KRUH = New KRUH


        ' paralelne najdenie prieniku a ekvidistanty ak takyto existuje
        VYSLEDOK_SPOLOCNY_BOD = SPOLOCNY_BOD(PARAMETER_C_START_P(ROZSIRENE_K1), PARAMETER_C_END_P(ROZSIRENE_K1), PARAMETER_C_START_P(ROZSIRENE_K2), PARAMETER_C_END_P(ROZSIRENE_K2))

        ' BETA is compared to zero with a tolerance of 0.00001 and the result is kept in
        ' JE_V_TOLERANCII_GAMA.
        JE_V_TOLERANCII_GAMA = DVE_HODNOTY_ROVNOST(0, VYSLEDOK_TROJUHOLNIK.BETA, 0.00001)

        ' najdenie potencionalneho oblucha
        UHOL_SPOLOC_VRCHOL_K1 = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K1), VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD)
        ' These angles point from each centre through the original shared vertex. Moving along
        ' them by the offset radius gives the corner's image on each offset circle.
        UHOL_SPOLOC_VRCHOL_K2 = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K2), VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD)


        ' najdenie bodov na ekvidistantach
        '*************************************************************
        ' hodnota kt.sa premiet do USECKY
        '*************************************************************

        NOVY_B1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), ROZSIRENE_K1.Polomer, UHOL_SPOLOC_VRCHOL_K1)
        NOVY_B1.FARBA = Color.Yellow
        NOVY_B2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), ROZSIRENE_K2.Polomer, UHOL_SPOLOC_VRCHOL_K2)
        NOVY_B2.FARBA = Color.YellowGreen

        ' K1_SPRAVNY and K2_SPRAVNY are the far ends of the offset arcs, away from the corner.
        ' They stay as the outer endpoints of the output in every branch.
        K1_SPRAVNY = OPACNY_BOD_VYBERU_K(NOVY_B1, ROZSIRENE_K1)
        K2_SPRAVNY = OPACNY_BOD_VYBERU_K(NOVY_B2, ROZSIRENE_K2)


        ' The two intersection points of the full offset circles become the candidate sharp
        ' corner; a fillet, if any, is fitted near them.
        VYSLEDOK_PRIESECNIK = PRIESECNIK_KRUH_KRUH(ROZSIRENE_K1, ROZSIRENE_K2)

        Dim BODY_POVODN(-1) As B

        ' The array is grown one slot at a time from empty, so it always ends with exactly two
        ' entries, KK1 then KK2.
        ReDim Preserve BODY_POVODN(BODY_POVODN.Length - 1 + 1)
        BODY_POVODN(BODY_POVODN.Length - 1) = VYSLEDOK_PRIESECNIK.KK1
        ReDim Preserve BODY_POVODN(BODY_POVODN.Length - 1 + 1)
        BODY_POVODN(BODY_POVODN.Length - 1) = VYSLEDOK_PRIESECNIK.KK2

        Dim IND_PRIESECNIKOV As Integer = -1
        Dim V_KRUHOCH As Boolean = False
        ' The candidates are ordered by their distance from the original shared vertex; entry 0 is
        ' the one later used as the sharp joint.
        VYSLEDOK_BODY_TRIEDENE = BODY_TRIEDENIE_PODLA_VZDIALENOSTI_OD_BODU(BODY_POVODN, VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD, False)


        For Each OBJEKT As B In VYSLEDOK_BODY_TRIEDENE

            ' An intersection counts only if it lies on both offset arcs, not just on their full
            ' circles. IND_PRIESECNIKOV stays -1 when neither point qualifies.
            If BOD_NA_OBLUKU_ARC(OBJEKT, ROZSIRENE_K1) And BOD_NA_OBLUKU_ARC(OBJEKT, ROZSIRENE_K2) Then
                IND_PRIESECNIKOV = IND_PRIESECNIKOV + 1
            End If

        Next


        V_KRUHOCH = False

        If IND_PRIESECNIKOV = -1 Then
            V_KRUHOCH = False
        Else
            V_KRUHOCH = True
        End If


        ' First case: the offset arcs do not share an endpoint but cross each other, so they are
        ' trimmed at the crossing or joined by a fillet.
        If VYSLEDOK_SPOLOCNY_BOD.JE = False And V_KRUHOCH = True Then

            ' The ray from K1's centre toward the fillet centre is the centre line turned by GAMA.
            ' Across the four cases the sign is + when the two arcs turn in opposite senses and -
            ' when they turn the same way.
            If SMER_K1.V_SMERE_HOD_RUC = True And SMER_K2.V_SMERE_HOD_RUC = False Then
                EKV_K1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), VZDIALENOST_K1_NOVY_VRCHOL, UHOL_SPOLOC_VRCHOL_START_P + VYSLEDOK_TROJUHOLNIK.GAMA))
                EKV_K1.FARBA = Color.Pink

            End If

            If SMER_K1.V_SMERE_HOD_RUC = True And SMER_K2.V_SMERE_HOD_RUC = True Then
                EKV_K1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), VZDIALENOST_K1_NOVY_VRCHOL, UHOL_SPOLOC_VRCHOL_START_P - VYSLEDOK_TROJUHOLNIK.GAMA))
                EKV_K1.FARBA = Color.Pink

            End If

            If SMER_K1.V_SMERE_HOD_RUC = False And SMER_K2.V_SMERE_HOD_RUC = False Then
                EKV_K1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), VZDIALENOST_K1_NOVY_VRCHOL, UHOL_SPOLOC_VRCHOL_START_P - VYSLEDOK_TROJUHOLNIK.GAMA))
                EKV_K1.FARBA = Color.Pink

            End If

            If SMER_K1.V_SMERE_HOD_RUC = False And SMER_K2.V_SMERE_HOD_RUC = True Then
                EKV_K1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), VZDIALENOST_K1_NOVY_VRCHOL, UHOL_SPOLOC_VRCHOL_START_P + VYSLEDOK_TROJUHOLNIK.GAMA))
                EKV_K1.FARBA = Color.Pink

            End If

            If SMER_K1.V_SMERE_HOD_RUC = True And SMER_K2.V_SMERE_HOD_RUC = False Then
                ' For K2 the base direction is the centre line plus 180, i.e. pointing from K2
                ' back toward K1. It is turned by BETA, with signs opposite to those used for K1
                ' in the same direction case.
                EKV_K2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K2), BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), VZDIALENOST_K2_NOVY_VRCHOL, UHOL_SPOLOC_VRCHOL_START_P + 180 - VYSLEDOK_TROJUHOLNIK.BETA))
                EKV_K2.FARBA = Color.Purple

            End If

            If SMER_K1.V_SMERE_HOD_RUC = True And SMER_K2.V_SMERE_HOD_RUC = True Then
                EKV_K2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K2), BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), VZDIALENOST_K2_NOVY_VRCHOL, UHOL_SPOLOC_VRCHOL_START_P + 180 + VYSLEDOK_TROJUHOLNIK.BETA))
                EKV_K2.FARBA = Color.Purple

            End If


            If SMER_K1.V_SMERE_HOD_RUC = False And SMER_K2.V_SMERE_HOD_RUC = False Then
                EKV_K2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K2), BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), VZDIALENOST_K2_NOVY_VRCHOL, UHOL_SPOLOC_VRCHOL_START_P + 180 + VYSLEDOK_TROJUHOLNIK.BETA))
                EKV_K2.FARBA = Color.Purple

            End If


            If SMER_K1.V_SMERE_HOD_RUC = False And SMER_K2.V_SMERE_HOD_RUC = True Then
                EKV_K2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K2), BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), VZDIALENOST_K2_NOVY_VRCHOL, UHOL_SPOLOC_VRCHOL_START_P + 180 - VYSLEDOK_TROJUHOLNIK.BETA))
                EKV_K2.FARBA = Color.Purple

            End If


            ' hodnota ktorá sa zistuje ako suradnica bodu
            K1_B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), ROZSIRENE_K1.Polomer, uhol_vektora_v_rovine360(EKV_K1))
            K1_B.FARBA = Color.Red
            K2_B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), ROZSIRENE_K2.Polomer, uhol_vektora_v_rovine360(EKV_K2))
            K2_B.FARBA = Color.Blue

            ' SPOLOCNY_EKV_P = taktiez sposlocny ekvypotencini bod pri ktorom maju byt ekvidistantne prvky zvarene s trojuholnika
            PRIESECNIK_T1_T2 = priesecnik(EKV_K1, EKV_K2)
            PRIESECNIK_T1_T2.FARBA = Color.LightSkyBlue

            ' The dot product of the two tangent points, measured from the fillet centre, is
            ' passed on to KRUZNICA_START_BODOM_A_STREDOM as its last argument.
            VZDIALENOST_KONCOVEHO_BODU_EKV_PRIESECNIK_SUCIN = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(K1_B, K2_B, PRIESECNIK_T1_T2)


            ' With no fillet, both arcs are cut at the nearest valid intersection. K1 runs from
            ' its far end to that point, K2 from that point to its far end, and two objects are
            ' returned.
            If MINIMALNY_RADIUS_V_ROHU = 0 Then
                ROZSIRENE_K1 = OBLUK_START_BODOM_A_CIELOVYM_BODOM(ROZSIRENE_K1, K1_SPRAVNY, VYSLEDOK_BODY_TRIEDENE(0))
                ROZSIRENE_K2 = OBLUK_START_BODOM_A_CIELOVYM_BODOM(ROZSIRENE_K2, K2_SPRAVNY, VYSLEDOK_BODY_TRIEDENE(0))
                ReDim Preserve VYSTUPNE_OBJEKTY(1)
                VYSTUPNE_OBJEKTY(0).JE_K = True
                VYSTUPNE_OBJEKTY(0).JE_L = False
                VYSTUPNE_OBJEKTY(0).K = ROZSIRENE_K1
                VYSTUPNE_OBJEKTY(0).START_P = K1_SPRAVNY
                VYSTUPNE_OBJEKTY(0).END_P = VYSLEDOK_BODY_TRIEDENE(0)

                ' A shrunk arc gets NORMALA_C(False) as its right normal and NORMALA_C(True) as
                ' its left; a grown arc gets them swapped. This way each side label stays on the
                ' same side of the profile whichever way the offset moved.
                If KRUH_RIGHT_PRIAMA = True Then
                    VYSTUPNE_OBJEKTY(0).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K1, 20, False)
                    VYSTUPNE_OBJEKTY(0).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K1, 20, True)
                End If

                If KRUH_RIGHT_PRIAMA = False Then
                    VYSTUPNE_OBJEKTY(0).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K1, 20, True)
                    VYSTUPNE_OBJEKTY(0).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K1, 20, False)
                End If

                VYSTUPNE_OBJEKTY(1).JE_K = True
                VYSTUPNE_OBJEKTY(1).JE_L = False
                VYSTUPNE_OBJEKTY(1).K = ROZSIRENE_K2
                VYSTUPNE_OBJEKTY(1).START_P = VYSLEDOK_BODY_TRIEDENE(0)
                VYSTUPNE_OBJEKTY(1).END_P = K2_SPRAVNY

                If KRUH_LEFT_PRIAMA = True Then
                    VYSTUPNE_OBJEKTY(1).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K2, 20, False)
                    VYSTUPNE_OBJEKTY(1).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K2, 20, True)
                End If

                If KRUH_LEFT_PRIAMA = False Then
                    VYSTUPNE_OBJEKTY(1).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K2, 20, True)
                    VYSTUPNE_OBJEKTY(1).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K2, 20, False)
                End If


                Return VYSTUPNE_OBJEKTY
            End If

            ' hodnota ktorá sa zistuje ako suradnica bodu
            If MINIMALNY_RADIUS_V_ROHU > 0 Then
                ' The fillet circle is defined by its start tangent point K1_B and centre
                ' PRIESECNIK_T1_T2. The offset arcs are trimmed to end and begin at the tangent
                ' points, so the three pieces connect end to end.
                PRECHODOVY_KRUH = KRUZNICA_START_BODOM_A_STREDOM(K1_B, PRIESECNIK_T1_T2, False, False, VZDIALENOST_KONCOVEHO_BODU_EKV_PRIESECNIK_SUCIN)
                PRECHODOVY_KRUH.farba_ciary = Color.Red
                ROZSIRENE_K1 = OBLUK_START_BODOM_A_CIELOVYM_BODOM(ROZSIRENE_K1, K1_SPRAVNY, K1_B)
                ROZSIRENE_K2 = OBLUK_START_BODOM_A_CIELOVYM_BODOM(ROZSIRENE_K2, K2_SPRAVNY, K2_B)
                ReDim Preserve VYSTUPNE_OBJEKTY(2)
                VYSTUPNE_OBJEKTY(0).JE_K = True
                VYSTUPNE_OBJEKTY(0).JE_L = False
                VYSTUPNE_OBJEKTY(0).K = ROZSIRENE_K1
                VYSTUPNE_OBJEKTY(0).START_P = K1_SPRAVNY
                VYSTUPNE_OBJEKTY(0).END_P = K1_B

                If KRUH_RIGHT_PRIAMA = True Then
                    VYSTUPNE_OBJEKTY(0).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K1, 20, False)
                    VYSTUPNE_OBJEKTY(0).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K1, 20, True)
                End If

                If KRUH_RIGHT_PRIAMA = False Then
                    VYSTUPNE_OBJEKTY(0).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K1, 20, True)
                    VYSTUPNE_OBJEKTY(0).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K1, 20, False)
                End If

                VYSTUPNE_OBJEKTY(1).JE_K = True
                VYSTUPNE_OBJEKTY(1).JE_L = False
                ' The fillet arc runs from K1_B to K2_B, and its normals are fixed (right False,
                ' left True) regardless of the offset direction.
                VYSTUPNE_OBJEKTY(1).K = PRECHODOVY_KRUH
                VYSTUPNE_OBJEKTY(1).START_P = K1_B
                VYSTUPNE_OBJEKTY(1).END_P = K2_B
                VYSTUPNE_OBJEKTY(1).NORMALA_RIGHT = NORMALA_C(PRECHODOVY_KRUH, 20, False)
                VYSTUPNE_OBJEKTY(1).NORMALA_LEFT = NORMALA_C(PRECHODOVY_KRUH, 20, True)


                VYSTUPNE_OBJEKTY(2).JE_K = True
                VYSTUPNE_OBJEKTY(2).JE_L = False
                VYSTUPNE_OBJEKTY(2).K = ROZSIRENE_K2
                VYSTUPNE_OBJEKTY(2).START_P = K2_B
                VYSTUPNE_OBJEKTY(2).END_P = K2_SPRAVNY

                If KRUH_LEFT_PRIAMA = True Then
                    VYSTUPNE_OBJEKTY(2).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K2, 20, False)
                    VYSTUPNE_OBJEKTY(2).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K2, 20, True)
                End If

                If KRUH_LEFT_PRIAMA = False Then
                    VYSTUPNE_OBJEKTY(2).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K2, 20, True)
                    VYSTUPNE_OBJEKTY(2).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K2, 20, False)
                End If


                Return VYSTUPNE_OBJEKTY
            End If

        End If


        ' Second case: the offset arcs neither share an endpoint nor cross, which leaves a gap
        ' between NOVY_B1 and NOVY_B2. It is closed by an arc centred on the original shared
        ' vertex; its radius equals ODSADENIE, since both points lie that far from the vertex
        ' along their radii.
        If VYSLEDOK_SPOLOCNY_BOD.JE = False And V_KRUHOCH = False Then

            ' najdenie suradnic BODU_B v ktorom treba ukoncit KRUZNICU KTORCA SA  S TRIAGULA
            K1_B = NOVY_B1
            K1_B.FARBA = Color.Red
            K2_B = NOVY_B2
            K2_B.FARBA = Color.Red

            PRIESECNIK_T1_T2 = VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD

            VZDIALENOST_KONCOVEHO_BODU_EKV_PRIESECNIK_SUCIN = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(K1_B, K2_B, PRIESECNIK_T1_T2)

            ' Here the fourth flag is True, unlike the fillet call, and the bridging arc's normals
            ' below are the reverse of the fillet's.
            PRECHODOVY_KRUH = KRUZNICA_START_BODOM_A_STREDOM(K1_B, PRIESECNIK_T1_T2, False, True, VZDIALENOST_KONCOVEHO_BODU_EKV_PRIESECNIK_SUCIN)
            PRECHODOVY_KRUH.farba_ciary = Color.Red


            ReDim Preserve VYSTUPNE_OBJEKTY(2)
            VYSTUPNE_OBJEKTY(0).JE_K = True
            VYSTUPNE_OBJEKTY(0).JE_L = False
            ' In this branch the offset arc objects are not trimmed with
            ' OBLUK_START_BODOM_A_CIELOVYM_BODOM; their extent is given only by START_P and END_P.
            VYSTUPNE_OBJEKTY(0).K = ROZSIRENE_K1
            VYSTUPNE_OBJEKTY(0).START_P = K1_SPRAVNY
            VYSTUPNE_OBJEKTY(0).END_P = NOVY_B1

            If KRUH_RIGHT_PRIAMA = True Then
                VYSTUPNE_OBJEKTY(0).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K1, 20, False)
                VYSTUPNE_OBJEKTY(0).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K1, 20, True)
            End If

            If KRUH_RIGHT_PRIAMA = False Then
                VYSTUPNE_OBJEKTY(0).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K1, 20, True)
                VYSTUPNE_OBJEKTY(0).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K1, 20, False)
            End If


            VYSTUPNE_OBJEKTY(1).JE_K = True
            VYSTUPNE_OBJEKTY(1).JE_L = False
            VYSTUPNE_OBJEKTY(1).K = PRECHODOVY_KRUH
            VYSTUPNE_OBJEKTY(1).START_P = NOVY_B1
            VYSTUPNE_OBJEKTY(1).END_P = NOVY_B2
            VYSTUPNE_OBJEKTY(1).NORMALA_RIGHT = NORMALA_C(PRECHODOVY_KRUH, 20, True)
            VYSTUPNE_OBJEKTY(1).NORMALA_LEFT = NORMALA_C(PRECHODOVY_KRUH, 20, False)


            VYSTUPNE_OBJEKTY(2).JE_K = True
            VYSTUPNE_OBJEKTY(2).JE_L = False
            VYSTUPNE_OBJEKTY(2).K = ROZSIRENE_K2
            VYSTUPNE_OBJEKTY(2).START_P = NOVY_B2
            VYSTUPNE_OBJEKTY(2).END_P = K2_SPRAVNY


            If KRUH_LEFT_PRIAMA = True Then
                VYSTUPNE_OBJEKTY(2).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K2, 20, False)
                VYSTUPNE_OBJEKTY(2).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K2, 20, True)
            End If

            If KRUH_LEFT_PRIAMA = False Then
                VYSTUPNE_OBJEKTY(2).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K2, 20, True)
                VYSTUPNE_OBJEKTY(2).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K2, 20, False)
            End If

            Return VYSTUPNE_OBJEKTY
        End If


        ' Third case: the offset arcs already share an endpoint, so only the two arcs are
        ' returned, meeting at NOVY_B1 and NOVY_B2 with no transition piece.
        If VYSLEDOK_SPOLOCNY_BOD.JE = True Then

            ' najdenie suradnic BODU_B v ktorom treba ukoncit KRUZNICU KTORCA SA  S TRIAGULA
            K1_B = OPACNY_BOD_VYBERU_K(VYSLEDOK_SPOLOCNY_BOD.BOD_SPOLOCNY, ROZSIRENE_K1)
            K2_B = OPACNY_BOD_VYBERU_K(VYSLEDOK_SPOLOCNY_BOD.BOD_SPOLOCNY, ROZSIRENE_K2)

            PRIESECNIK_T1_T2 = VYSLEDOK_SPOLOCNY_VRCHOL_EKV.SPOLOCNY_BOD
            VZDIALENOST_KONCOVEHO_BODU_EKV_PRIESECNIK_SUCIN = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(K1_B, K2_B, PRIESECNIK_T1_T2)

            ReDim Preserve VYSTUPNE_OBJEKTY(1)
            VYSTUPNE_OBJEKTY(0).JE_K = True
            VYSTUPNE_OBJEKTY(0).JE_L = False
            VYSTUPNE_OBJEKTY(0).K = ROZSIRENE_K1
            VYSTUPNE_OBJEKTY(0).START_P = K1_SPRAVNY
            VYSTUPNE_OBJEKTY(0).END_P = NOVY_B1

            If KRUH_RIGHT_PRIAMA = True Then
                VYSTUPNE_OBJEKTY(0).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K1, 20, False)
                VYSTUPNE_OBJEKTY(0).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K1, 20, True)
            End If

            If KRUH_RIGHT_PRIAMA = False Then
                VYSTUPNE_OBJEKTY(0).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K1, 20, True)
                VYSTUPNE_OBJEKTY(0).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K1, 20, False)
            End If

            VYSTUPNE_OBJEKTY(1).JE_K = True
            VYSTUPNE_OBJEKTY(1).JE_L = False
            VYSTUPNE_OBJEKTY(1).K = ROZSIRENE_K2
            VYSTUPNE_OBJEKTY(1).START_P = NOVY_B2
            VYSTUPNE_OBJEKTY(1).END_P = K2_SPRAVNY


            If KRUH_LEFT_PRIAMA = True Then
                VYSTUPNE_OBJEKTY(1).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K2, 20, False)
                VYSTUPNE_OBJEKTY(1).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K2, 20, True)
            End If

            If KRUH_LEFT_PRIAMA = False Then
                VYSTUPNE_OBJEKTY(1).NORMALA_RIGHT = NORMALA_C(ROZSIRENE_K2, 20, True)
                VYSTUPNE_OBJEKTY(1).NORMALA_LEFT = NORMALA_C(ROZSIRENE_K2, 20, False)
            End If

            Return VYSTUPNE_OBJEKTY
        End If


        ' Reached only when the arcs cross but the fillet radius is negative, since none of the
        ' returns above fired; the array is still empty here.
        Return VYSTUPNE_OBJEKTY


    End Function
    ''' <summary>
    ''' Returns eight lines of the form NAME=value, each ending with the platform newline, in a
    ''' fixed order: JE_L, JE_K, START_P, END_P, ST_USED, END_USED, NORMALA_LEFT, NORMALA_RIGHT.
    ''' Points and normals are formatted by RETAZEC_BODU and RETAZEC_PRIAMKY, and booleans by
    ''' ToString.
    ''' </summary>
    Function RETAZEC_OBJEKTU_PROFILU(ByVal OP As OBJEKTY_PROFILU) As String
        Dim JE_L_RETAZEC As String
        Dim JE_K_RETAZEC As String
        Dim ST_POINT_RETAZEC As String
        Dim END_POINT_RETAZEC As String
        Dim LEFT_NORMALA_RETAZEC As String
        Dim RIGHT_NORMALA_RETAZEC As String
        Dim ST_USED_RETAZEC As String
        Dim END_USED_RETAZEC As String

        JE_L_RETAZEC = "JE_L=" & OP.JE_L.ToString & System.Environment.NewLine
        JE_K_RETAZEC = "JE_K=" & OP.JE_K.ToString & System.Environment.NewLine
        ST_POINT_RETAZEC = "START_P=" & RETAZEC_BODU(OP.START_P) & System.Environment.NewLine
        END_POINT_RETAZEC = "END_P=" & RETAZEC_BODU(OP.END_P) & System.Environment.NewLine
        ST_USED_RETAZEC = "ST_USED=" & OP.START_P_USED.ToString & System.Environment.NewLine
        END_USED_RETAZEC = "END_USED=" & OP.END_P_USED.ToString & System.Environment.NewLine
        ' The left normal is printed before the right one, the reverse of the order in which
        ' EKVIDISTANTA_KRUH_KRUH_LEFT assigns them; readers of this text should go by the labels,
        ' not by position.
        LEFT_NORMALA_RETAZEC = "NORMALA_LEFT=" & RETAZEC_PRIAMKY(OP.NORMALA_LEFT) & System.Environment.NewLine
        RIGHT_NORMALA_RETAZEC = "NORMALA_RIGHT=" & RETAZEC_PRIAMKY(OP.NORMALA_RIGHT) & System.Environment.NewLine

        Return JE_L_RETAZEC & JE_K_RETAZEC & ST_POINT_RETAZEC & END_POINT_RETAZEC & ST_USED_RETAZEC & END_USED_RETAZEC & LEFT_NORMALA_RETAZEC & RIGHT_NORMALA_RETAZEC

    End Function

End Class
