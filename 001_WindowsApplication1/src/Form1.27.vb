Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the lead-in and lead-out geometry for arc K on the outer (OUT) and inner (IN) side,
    ''' and picks the G02/G03 direction for each rounded corner and for K itself. START_P is
    ''' expected to lie within 0.001 of one end of K, and that end is where machining starts. Cutter
    ''' compensation (G41/G42) is chosen only for the two start sides; the end sides get no
    ''' compensation code here. Every inconsistency is reported with a MsgBox only, and RET is
    ''' always returned, so callers cannot assume the result is consistent after a message was
    ''' shown.
    ''' </summary>
    Public Function TYP_INTERPOLACIE_MENSI_AKO_360(ByVal K As KRUH, ByVal START_P As B, ByVal NABEH As NABEH, ByVal VYBEH As VYBEH, ByVal POLOMER_NASTROJA As Double) As INTERPOLACIA
        Dim RET As INTERPOLACIA
        RET.PRIMAL_C_SMER_HOD_RUC = False
        RET.PRIMAL_C_PROTISMER_HOD_RUC = False
        RET.START_P = New B
        RET.END_P = New B
        RET.PRIAMKA_START_IN = New USECKA
        RET.PRIAMKA_END_IN = New USECKA
        RET.PRIAMKA_START_OUT = New USECKA
        RET.PRIAMKA_END_OUT = New USECKA
        RET.KOLMICA_START_OUT = New USECKA
        RET.KOLMICA_END_OUT = New USECKA
        RET.KOLMICA_START_IN = New USECKA
        RET.KOLMICA_END_IN = New USECKA
        RET.INTERSEKCIA = New B
        RET.TROJUHOLNIK_NABEH_START_A_OUT = New USECKA
        RET.TROJUHOLNIK_NABEH_START_B_OUT = New USECKA
        RET.TROJUHOLNIK_NABEH_START_C_OUT = New USECKA
        RET.TROJUHOLNIK_NABEH_END_A_OUT = New USECKA
        RET.TROJUHOLNIK_NABEH_END_B_OUT = New USECKA
        RET.TROJUHOLNIK_NABEH_END_C_OUT = New USECKA
        RET.TROJUHOLNIK_NABEH_START_A_IN = New USECKA
        RET.TROJUHOLNIK_NABEH_START_B_IN = New USECKA
        RET.TROJUHOLNIK_NABEH_START_C_IN = New USECKA
        RET.TROJUHOLNIK_NABEH_END_A_IN = New USECKA
        RET.TROJUHOLNIK_NABEH_END_B_IN = New USECKA
        RET.TROJUHOLNIK_NABEH_END_C_IN = New USECKA


        RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_START = New B
        RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_END = New B
        RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_START = New B
        RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_END = New B

        RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START = New USECKA
        RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END = New USECKA
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START = New USECKA
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END = New USECKA
        RET.K_NABEH_OUT_START = New KRUH
        RET.K_NABEH_OUT_END = New KRUH
        RET.K_NABEH_IN_START = New KRUH
        RET.K_NABEH_IN_END = New KRUH
        RET.L_NABEH_START_OUT = New USECKA
        RET.L_NABEH_END_OUT = New USECKA
        RET.L_NABEH_START_IN = New USECKA
        RET.L_NABEH_END_IN = New USECKA

        RET.L_KOLME_PRIBLIZENIE_START_OUT = New USECKA
        RET.L_KOLME_PRIBLIZENIE_END_OUT = New USECKA
        RET.L_KOLME_PRIBLIZENIE_START_IN = New USECKA
        RET.L_KOLME_PRIBLIZENIE_END_IN = New USECKA

        RET.GRAFIKA_NASTROJ_START_OUT = New KRUH
        RET.GRAFIKA_NASTROJ_END_OUT = New KRUH
        RET.GRAFIKA_NASTROJ_START_IN = New KRUH
        RET.GRAFIKA_NASTROJ_END_IN = New KRUH

        RET.K_NABEH_START_OUT_P = New B
        RET.K_NABEH_END_OUT_P = New B
        RET.K_NABEH_START_IN_P = New B
        RET.K_NABEH_END_IN_P = New B

        RET.K_VYBEH_START_OUT_P = New B
        RET.K_VYBEH_END_OUT_P = New B
        RET.K_VYBEH_START_IN_P = New B
        RET.K_VYBEH_END_IN_P = New B

        RET.KOLMICA_KOREKCIA_START_OUT_RIGHT = New USECKA
        RET.KOLMICA_KOREKCIA_START_OUT_LEFT = New USECKA
        RET.KOLMICA_KOREKCIA_START_IN_RIGHT = New USECKA
        RET.KOLMICA_KOREKCIA_START_IN_LEFT = New USECKA

        ' The G-code strings stay Nothing when no direction is decided below, while the
        ' compensation fields start as "".
        RET.INTERPOLACIA_NABEH_OUT_NORMAL = Nothing
        RET.INTERPOLACIA_VYBEH_OUT_NORMAL = Nothing
        RET.INTERPOLACIA_NABEH_IN_NORMAL = Nothing
        RET.INTERPOLACIA_VYBEH_IN_NORMAL = Nothing
        RET.INTERPOLACIA_PRIMAL_C = Nothing

        RET.KOREKCIA_START_OUT = ""
        RET.KOREKCIA_START_IN = ""
        ' ReDim to -1 leaves zero-length arrays, so Length is 0 until they are refilled near the
        ' end.
        ReDim Preserve RET.BODY_PLUS(-1)
        ReDim Preserve RET.BODY_MINUS(-1)
        ReDim Preserve RET.BODY_NA_OBLUKU(-1)


        Dim B_BOD_KOREKCIE_OUT_START As B
        Dim B_BOD_KOREKCIE_IN_START As B
        Dim B_BOD_NABEH_START_OUT As B
        Dim B_BOD_NABEH_START_IN As B
        Dim P_1 As USECKA
        Dim P_2 As USECKA
        Dim P_3 As USECKA
        Dim P_4 As USECKA
        Dim U_5 As USECKA
        Dim U_6 As USECKA
        Dim KOLMICA_L_NABEH As USECKA
        Dim KOLMICA_L_VYBEH As USECKA
        Dim C_ALFA As Double
        Dim MY_ALFA As Double
        Dim CC As Double
        Dim FD As Double
        Dim PP As Double

        Dim PF As Double
        Dim RE As Double
        Dim UHOL_KOLMICY_1_START As Double
        Dim UHOL_KOLMICA_2_START As Double
        Dim UHOL_KOLMICA_1_START As Double
        Dim UHOL_KOLMICA_3_END As Double
        Dim MM As Integer
        Dim DLZKA_KONTROLNEJ_USECKY As Double
        Dim KOLMICA_L_NABEH_KOREKCIA_START_OUT_RIGHT As USECKA
        Dim KOLMICA_L_NABEH_KOREKCIA_START_OUT_LEFT As USECKA

        Dim KOLMICA_L_NABEH_KOREKCIA_START_IN_RIGHT As USECKA
        Dim KOLMICA_L_NABEH_KOREKCIA_START_IN_LEFT As USECKA

        Dim KONTROLNY_BOD_RIGHT_KOREKCIA_START_OUT As B
        Dim KONTROLNY_BOD_LEFT_KOREKCIA_START_OUT As B

        Dim KONTROLNY_BOD_RIGHT_KOREKCIA_START_IN As B
        Dim KONTROLNY_BOD_LEFT_KOREKCIA_START_IN As B

        Dim NN As Integer
        Dim PR As B
        Dim NA_ALFA As Double
        Dim DZ_STRANA_A As Double
        Dim TR_A_GAMA As Double
        Dim UHOL_VEKTORA_STR_UHOL_START_IN_OUT As Double
        Dim UHOL_VEKTORA_STR_UHOL_END_IN_OUT As Double
        Dim UHOL_PRICHOD_NA_KOLMICA_NABEH As Double
        Dim VY_ALFA As Double
        Dim DZ_END_STRANA_A As Double
        Dim TR_GAMA_END As Double
        Dim UHOL_VEKTORA_END_UHOL_START_IN_OUT As Double
        Dim UHOL_VEKTORA_END_UHOL_END_IN_OUT As Double
        Dim UHOL_PRICHOD_NA_KOLMICA_VYBEH As Double
        Dim DK_ALFA As Double
        Dim DK_STAR_GAMA As Double
        Dim UHOL_VEKTORA_STR_UHOL_START_IN_IN As Double
        Dim UHOL_VEKTORA_STR_UHOL_END_IN_IN As Double
        Dim UHOL_PRICHOD_NA_KOLMICA_NABEH_IN As Double
        Dim JB As Double
        Dim JC As Double
        Dim PC As Double
        Dim UHOL_VEKTORA_END_UHOL_START_IN_IN As Double
        Dim UHOL_VEKTORA_END_UHOL_END_IN_IN As Double
        Dim NO As Double
        Dim UHOL_PRICHOD_NA_KOLMICA_VYBEH_IN As Double
        Dim BV As B

        Dim START_OUT_ZAOBLENY_ROH As ZAOBLENY_ROH
        Dim START_IN_ZAOBLENY_ROH As ZAOBLENY_ROH

        Dim END_OUT_ZAOBLENY_ROH As ZAOBLENY_ROH
        Dim END_IN_ZAOBLENY_ROH As ZAOBLENY_ROH

        Dim INT_SMER_HOD_RUC_K_NABEH_OUT_START As SMER_HOD_RUC
        Dim INT_SMER_HOD_RUC_K_NABEH_OUT_END As SMER_HOD_RUC
        Dim INT_SMER_HOD_RUC_K_NABEH_IN_START As SMER_HOD_RUC
        Dim INT_SMER_HOD_RUC_K_VYBEH_IN_END As SMER_HOD_RUC
        Dim VSTUPNY_PARAMETER_START_POCET_BODOV As Integer
        Dim VYSTUP_ROZDELENIA_OBLUKU As VYSTUP_ROZDELENIA_OBLUKU

        Dim NEZMEN_AB As B = PARAMETER_C_START_P(K)
        Dim KM As B = PARAMETER_C_END_P(K)
        Dim POCET_BODOV As Integer
        Dim ROZSTUPOVY_UHOL_PO_BODE As Double
        Dim NP As Integer
        Dim OO As Integer
        Dim NT As Integer
        Dim OV As Integer
        Dim JT As Integer
        Dim JV As Integer
        Dim POCET_SMEROV As Integer
        Dim MEZIHODNOTA As TROJUHOLNIK_SSS


        '****** Zadanost kompletne parametre obluku *******************************************

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(START_P, NEZMEN_AB, 0.001) = True Then
            ' When START_P is the arc's own start point, the stored direction is kept.
            RET.END_P = KM
            RET.START_P = START_P
        End If
        ' When START_P is the arc's end point, start and end are swapped so RET.START_P is always
        ' the picked end and RET.END_P the opposite one. If START_P matches neither end, both keep
        ' the empty B set at the top. If both ends coincide, this block runs last and wins.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(START_P, KM, 0.001) = True Then
            RET.END_P = NEZMEN_AB
            RET.START_P = KM
        End If

        '******************************************************************************

        'vypocet prvych 4 priamiek

        P_1.Nazov = ""
        P_1.X1 = PARAMETER_C_STRED_KRUZNICE(K).X
        P_1.Y1 = PARAMETER_C_STRED_KRUZNICE(K).Y
        C_ALFA = uhol_vektora_v_rovine360(P_1.X1, P_1.Y1, RET.START_P.X, RET.START_P.Y)
        ' PF is the inner radius for the start ray: Polomer 50 and lead radius 5 put
        ' PRIAMKA_START_IN's tip 45 from the center.
        PF = K.Polomer - NABEH.POLOMER_OBLUKU_NABEH
        P_1.X2 = K.X + COS_ALFA_ZMENENY(C_ALFA, PF)
        P_1.Y2 = K.Y + SIN_ALFA_ZMENENY(C_ALFA, PF)
        RET.PRIAMKA_START_IN = P_1
        P_2.Nazov = ""
        P_2.X1 = PARAMETER_C_STRED_KRUZNICE(K).X
        P_2.Y1 = PARAMETER_C_STRED_KRUZNICE(K).Y
        MY_ALFA = uhol_vektora_v_rovine360(P_2.X1, P_2.Y1, RET.END_P.X, RET.END_P.Y)
        RE = K.Polomer - VYBEH.POLOMER_OBLUKU_VYBEH
        P_2.X2 = K.X + COS_ALFA_ZMENENY(MY_ALFA, RE)
        P_2.Y2 = K.Y + SIN_ALFA_ZMENENY(MY_ALFA, RE)
        RET.PRIAMKA_END_IN = P_2
        P_3.Nazov = ""
        P_3.X1 = PARAMETER_C_STRED_KRUZNICE(K).X
        P_3.Y1 = PARAMETER_C_STRED_KRUZNICE(K).Y
        CC = uhol_vektora_v_rovine360(P_3.X1, P_3.Y1, RET.START_P.X, RET.START_P.Y)
        ' PP is reused for the start and end outer rays: Polomer 50 and lead radius 5 give 55, and
        ' the end ray uses the exit radius instead.
        PP = K.Polomer + NABEH.POLOMER_OBLUKU_NABEH
        P_3.X2 = K.X + COS_ALFA_ZMENENY(CC, PP)
        P_3.Y2 = K.Y + SIN_ALFA_ZMENENY(CC, PP)
        RET.PRIAMKA_START_OUT = P_3
        P_4.Nazov = ""
        P_4.X1 = PARAMETER_C_STRED_KRUZNICE(K).X
        P_4.Y1 = PARAMETER_C_STRED_KRUZNICE(K).Y
        FD = uhol_vektora_v_rovine360(P_4.X1, P_4.Y1, RET.END_P.X, RET.END_P.Y)
        PP = K.Polomer + VYBEH.POLOMER_OBLUKU_VYBEH
        P_4.X2 = K.X + COS_ALFA_ZMENENY(FD, PP)
        P_4.Y2 = K.Y + SIN_ALFA_ZMENENY(FD, PP)
        RET.PRIAMKA_END_OUT = P_4
        'vypocet kolmice na ramena uhla


        U_5.Nazov = "Priamka kolmice start"
        U_5.X1 = K.X
        U_5.Y1 = K.Y
        U_5.X2 = RET.START_P.X
        U_5.Y2 = RET.START_P.Y
        ' Both perpendiculars are built from the radius lines to RET.START_P and RET.END_P, so
        ' they depend on the swap above being finished.
        KOLMICA_L_NABEH = KOLMICA(U_5, False, True, False, False, False, False, K.Polomer, 0, 2)
        U_6.Nazov = "Priamka kolmice end"
        U_6.X1 = K.X
        U_6.Y1 = K.Y
        U_6.X2 = RET.END_P.X
        U_6.Y2 = RET.END_P.Y
        KOLMICA_L_VYBEH = KOLMICA(U_6, False, True, False, False, False, False, K.Polomer, 0, 2)
        ' OUT and IN start as the same segments. Later trimming writes X2 and Y2 on each copy
        ' separately.
        RET.KOLMICA_START_OUT = KOLMICA_L_NABEH
        RET.KOLMICA_END_OUT = KOLMICA_L_VYBEH
        RET.KOLMICA_START_IN = KOLMICA_L_NABEH
        RET.KOLMICA_END_IN = KOLMICA_L_VYBEH

        'vypocet priesecnika kolmic
        RET.INTERSEKCIA = priesecnik(KOLMICA_L_NABEH, KOLMICA_L_VYBEH)


        ' When LEGITIMITA_BODU rejects the intersection, (0, 0) is used instead. Both the
        ' under-180 and over-180 branches below measure angles from INTERSEKCIA; the exactly-180
        ' branch does not read it.
        If LEGITIMITA_BODU(RET.INTERSEKCIA) = False Then
            RET.INTERSEKCIA.X = 0
            RET.INTERSEKCIA.Y = 0
        End If
        '****************************************************  USTAD KOLMICE KOLMICE ********************************************


        'vypocet uhlov styku 2 ramien a K_NABEH a K_VYBEH podla finesky kedy ramena sa navazuju 
        'kolmice na ramena sa premiestnia na polohu kedy sa K_NABEH a K_VYBEH styuncu v bode výstupe zo zariadenia C input

        If K.rozstupovy_uhol < 180 Then
            UHOL_KOLMICY_1_START = uhol_vektora_v_rovine360(RET.INTERSEKCIA.X, RET.INTERSEKCIA.Y, RET.START_P.X, RET.START_P.Y)
            UHOL_KOLMICA_2_START = uhol_vektora_v_rovine360(RET.INTERSEKCIA.X, RET.INTERSEKCIA.Y, RET.END_P.X, RET.END_P.Y)
            RET.KOLMICA_START_OUT.X1 = RET.START_P.X
            RET.KOLMICA_START_OUT.Y1 = RET.START_P.Y
            RET.KOLMICA_START_OUT.X2 = RET.KOLMICA_START_OUT.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_START_OUT.Y2 = RET.KOLMICA_START_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_END_OUT.X1 = RET.END_P.X
            RET.KOLMICA_END_OUT.Y1 = RET.END_P.Y
            RET.KOLMICA_END_OUT.X2 = RET.KOLMICA_END_OUT.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.KOLMICA_END_OUT.Y2 = RET.KOLMICA_END_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)

            RET.KOLMICA_START_IN.X1 = RET.START_P.X
            RET.KOLMICA_START_IN.Y1 = RET.START_P.Y
            RET.KOLMICA_START_IN.X2 = RET.KOLMICA_START_IN.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_START_IN.Y2 = RET.KOLMICA_START_IN.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_END_IN.X1 = RET.END_P.X
            RET.KOLMICA_END_IN.Y1 = RET.END_P.Y
            RET.KOLMICA_END_IN.X2 = RET.KOLMICA_END_IN.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.KOLMICA_END_IN.Y2 = RET.KOLMICA_END_IN.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)
        End If

        ' Over 180 degrees, the same directions are turned by 180. The sum can exceed 360 and is
        ' passed on without wrapping.
        If K.rozstupovy_uhol > 180 Then
            UHOL_KOLMICY_1_START = uhol_vektora_v_rovine360(RET.INTERSEKCIA.X, RET.INTERSEKCIA.Y, RET.START_P.X, RET.START_P.Y) + 180
            UHOL_KOLMICA_2_START = uhol_vektora_v_rovine360(RET.INTERSEKCIA.X, RET.INTERSEKCIA.Y, RET.END_P.X, RET.END_P.Y) + 180
            RET.KOLMICA_START_OUT.X1 = RET.START_P.X
            RET.KOLMICA_START_OUT.Y1 = RET.START_P.Y
            RET.KOLMICA_START_OUT.X2 = RET.KOLMICA_START_OUT.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_START_OUT.Y2 = RET.KOLMICA_START_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_END_OUT.X1 = RET.END_P.X
            RET.KOLMICA_END_OUT.Y1 = RET.END_P.Y
            RET.KOLMICA_END_OUT.X2 = RET.KOLMICA_END_OUT.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.KOLMICA_END_OUT.Y2 = RET.KOLMICA_END_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)

            RET.KOLMICA_START_IN.X1 = RET.START_P.X
            RET.KOLMICA_START_IN.Y1 = RET.START_P.Y
            RET.KOLMICA_START_IN.X2 = RET.KOLMICA_START_IN.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_START_IN.Y2 = RET.KOLMICA_START_IN.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_END_IN.X1 = RET.END_P.X
            RET.KOLMICA_END_IN.Y1 = RET.END_P.Y
            RET.KOLMICA_END_IN.X2 = RET.KOLMICA_END_IN.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.KOLMICA_END_IN.Y2 = RET.KOLMICA_END_IN.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)
        End If
        ' At exactly 180 degrees, both perpendiculars use one shared direction: the reverse of
        ' center to PARAMETER_C_CENTER_P(K).
        If K.rozstupovy_uhol = 180 Then
            UHOL_KOLMICY_1_START = uhol_vektora_v_rovine360(K.X, K.Y, PARAMETER_C_CENTER_P(K).X, PARAMETER_C_CENTER_P(K).Y) + 180
            UHOL_KOLMICA_2_START = uhol_vektora_v_rovine360(K.X, K.Y, PARAMETER_C_CENTER_P(K).X, PARAMETER_C_CENTER_P(K).Y) + 180
            RET.KOLMICA_START_OUT.X1 = RET.START_P.X
            RET.KOLMICA_START_OUT.Y1 = RET.START_P.Y
            RET.KOLMICA_START_OUT.X2 = RET.KOLMICA_START_OUT.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_START_OUT.Y2 = RET.KOLMICA_START_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_END_OUT.X1 = RET.END_P.X
            RET.KOLMICA_END_OUT.Y1 = RET.END_P.Y
            RET.KOLMICA_END_OUT.X2 = RET.KOLMICA_END_OUT.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.KOLMICA_END_OUT.Y2 = RET.KOLMICA_END_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)

            RET.KOLMICA_START_IN.X1 = RET.START_P.X
            RET.KOLMICA_START_IN.Y1 = RET.START_P.Y
            RET.KOLMICA_START_IN.X2 = RET.KOLMICA_START_IN.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_START_IN.Y2 = RET.KOLMICA_START_IN.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICY_1_START, NABEH.POLOMER_OBLUKU_NABEH)
            RET.KOLMICA_END_IN.X1 = RET.END_P.X
            RET.KOLMICA_END_IN.Y1 = RET.END_P.Y
            RET.KOLMICA_END_IN.X2 = RET.KOLMICA_END_IN.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.KOLMICA_END_IN.Y2 = RET.KOLMICA_END_IN.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICA_2_START, VYBEH.POLOMER_OBLUKU_VYBEH)

        End If

        ' This only reports. The branches above have already run, and an angle that fails this
        ' check still flows through the rest of the function.
        If K.rozstupovy_uhol > 360 Or K.rozstupovy_uhol = 0 Then
            MsgBox("Interna chyba. Obluk so zlym rozstupovym uhlom. alfa > 360 st. alebo rozstup < 0")
        End If
        '*************Vypocitaj B BOD by mal ukazat vonkajsi trojuholnik

        RET.TROJUHOLNIK_NABEH_START_B_OUT.Nazov = "TROJUHOLNIK_NABEH_START_B_OUT"
        RET.TROJUHOLNIK_NABEH_START_B_OUT.X1 = K.X
        RET.TROJUHOLNIK_NABEH_START_B_OUT.Y1 = K.Y
        RET.TROJUHOLNIK_NABEH_START_B_OUT.X2 = RET.PRIAMKA_START_OUT.X2
        RET.TROJUHOLNIK_NABEH_START_B_OUT.Y2 = RET.PRIAMKA_START_OUT.Y2
        NA_ALFA = NABEH.UHOL_NABEH
        ' Side B runs from the arc center to the tip of PRIAMKA_START_OUT. DZ_STRANA_A comes from
        ' B's length, the lead radius and UHOL_NABEH. GAMA from the three-side solution is the
        ' angle by which side A is turned away from the START_P ray.
        DZ_STRANA_A = TROJUHOLNIK_STRANA_A(DLZKA_USECKY(RET.TROJUHOLNIK_NABEH_START_B_OUT.X1, RET.TROJUHOLNIK_NABEH_START_B_OUT.Y1, RET.TROJUHOLNIK_NABEH_START_B_OUT.X2, RET.TROJUHOLNIK_NABEH_START_B_OUT.Y2), NABEH.POLOMER_OBLUKU_NABEH, NA_ALFA)
        MEZIHODNOTA = TROJUHOLNIK_STRANA_STRANA_STRANA(DZ_STRANA_A, DLZKA_USECKY(RET.TROJUHOLNIK_NABEH_START_B_OUT.X1, RET.TROJUHOLNIK_NABEH_START_B_OUT.Y1, RET.TROJUHOLNIK_NABEH_START_B_OUT.X2, RET.TROJUHOLNIK_NABEH_START_B_OUT.Y2), NABEH.POLOMER_OBLUKU_NABEH)
        TR_A_GAMA = MEZIHODNOTA.GAMA
        ' Which end of K the start lies on decides the sign of both offsets. At the arc's start, A
        ' is turned by -GAMA and C by +NA_ALFA; at the arc's end the signs flip, so the triangle
        ' is mirrored to follow the cut direction. If START_P matches neither end, A and C stay as
        ' the empty USECKA from the top.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(K), RET.START_P, 0.001) = True Then

            UHOL_VEKTORA_STR_UHOL_START_IN_OUT = uhol_vektora_v_rovine360(K.X, K.Y, RET.START_P.X, RET.START_P.Y)
            RET.TROJUHOLNIK_NABEH_START_A_OUT.Nazov = "TROJUHOLNIK_NABEH_START_A_OUT"
            RET.TROJUHOLNIK_NABEH_START_A_OUT.X1 = K.X
            RET.TROJUHOLNIK_NABEH_START_A_OUT.Y1 = K.Y
            RET.TROJUHOLNIK_NABEH_START_A_OUT.X2 = K.X + COS_ALFA_ZMENENY(UHOL_VEKTORA_STR_UHOL_START_IN_OUT - TR_A_GAMA, DZ_STRANA_A)
            RET.TROJUHOLNIK_NABEH_START_A_OUT.Y2 = K.Y + SIN_ALFA_ZMENENY(UHOL_VEKTORA_STR_UHOL_START_IN_OUT - TR_A_GAMA, DZ_STRANA_A)
            Dim FR As Double = uhol_vektora_v_rovine360(RET.START_P.X, RET.START_P.Y, K.X, K.Y)
            RET.TROJUHOLNIK_NABEH_START_C_OUT.Nazov = "TROJUHOLNIK_NABEH_START_C_OUT"
            RET.TROJUHOLNIK_NABEH_START_C_OUT.X1 = RET.PRIAMKA_START_OUT.X2
            RET.TROJUHOLNIK_NABEH_START_C_OUT.Y1 = RET.PRIAMKA_START_OUT.Y2
            RET.TROJUHOLNIK_NABEH_START_C_OUT.X2 = RET.PRIAMKA_START_OUT.X2 + COS_ALFA_ZMENENY(FR + NA_ALFA, NABEH.POLOMER_OBLUKU_NABEH)
            RET.TROJUHOLNIK_NABEH_START_C_OUT.Y2 = RET.PRIAMKA_START_OUT.Y2 + SIN_ALFA_ZMENENY(FR + NA_ALFA, NABEH.POLOMER_OBLUKU_NABEH)

        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(K), RET.START_P, 0.001) = True Then

            UHOL_VEKTORA_STR_UHOL_END_IN_OUT = uhol_vektora_v_rovine360(K.X, K.Y, RET.START_P.X, RET.START_P.Y)
            RET.TROJUHOLNIK_NABEH_START_A_OUT.Nazov = "TROJUHOLNIK_NABEH_START_A_OUT"
            RET.TROJUHOLNIK_NABEH_START_A_OUT.X1 = K.X
            RET.TROJUHOLNIK_NABEH_START_A_OUT.Y1 = K.Y
            RET.TROJUHOLNIK_NABEH_START_A_OUT.X2 = K.X + COS_ALFA_ZMENENY(TR_A_GAMA + UHOL_VEKTORA_STR_UHOL_END_IN_OUT, DZ_STRANA_A)
            RET.TROJUHOLNIK_NABEH_START_A_OUT.Y2 = K.Y + SIN_ALFA_ZMENENY(TR_A_GAMA + UHOL_VEKTORA_STR_UHOL_END_IN_OUT, DZ_STRANA_A)
            Dim FM As Double = uhol_vektora_v_rovine360(RET.START_P.X, RET.START_P.Y, K.X, K.Y)
            RET.TROJUHOLNIK_NABEH_START_C_OUT.Nazov = "TROJUHOLNIK_NABEH_START_C_OUT"
            RET.TROJUHOLNIK_NABEH_START_C_OUT.X1 = RET.PRIAMKA_START_OUT.X2
            RET.TROJUHOLNIK_NABEH_START_C_OUT.Y1 = RET.PRIAMKA_START_OUT.Y2
            RET.TROJUHOLNIK_NABEH_START_C_OUT.X2 = RET.PRIAMKA_START_OUT.X2 + COS_ALFA_ZMENENY(FM - NA_ALFA, NABEH.POLOMER_OBLUKU_NABEH)
            RET.TROJUHOLNIK_NABEH_START_C_OUT.Y2 = RET.PRIAMKA_START_OUT.Y2 + SIN_ALFA_ZMENENY(FM - NA_ALFA, NABEH.POLOMER_OBLUKU_NABEH)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(K), RET.START_P, 0.001) = True Then
            ' The last KOLMICA argument follows the same start/end split as the sign choice above:
            ' 1 at the arc's start and 0 at its end.
            RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START = KOLMICA(RET.TROJUHOLNIK_NABEH_START_C_OUT, False, True, False, False, False, False, NABEH.DLZKA_NABEH, 0, 1)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(K), RET.START_P, 0.001) = True Then
            RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START = KOLMICA(RET.TROJUHOLNIK_NABEH_START_C_OUT, False, True, False, False, False, False, NABEH.DLZKA_NABEH, 0, 0)
        End If

        ' prienik kolmice na nabehu z vonkajsej kolmici R4.KOLMICA_START_OUT a prienikom trojuholnika R5.TROJUHOLNIK_NABEH_KOLMICA_OUT_START
        RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_START = priesecnik(RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START, RET.KOLMICA_START_OUT)
        'ustad RET.KOLMICA_START_OUT  v bode RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_START
        RET.KOLMICA_START_OUT.X2 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_START.X
        RET.KOLMICA_START_OUT.Y2 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_START.Y
        RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START.X1 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_START.X
        RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START.Y1 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_START.Y
        ' Runs after both segments were cut to the shared intersection, so the rounded corner is
        ' built at that point with the lead radius. Its arc C becomes the lead-in circle.
        START_OUT_ZAOBLENY_ROH = R_MEDZI_USECKAMI(RET.KOLMICA_START_OUT, RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START, NABEH.POLOMER_OBLUKU_NABEH)
        RET.K_NABEH_OUT_START = START_OUT_ZAOBLENY_ROH.C
        ' Orients the lead-in fillet so its end point is START_P: the fillet end lying on START_P
        ' becomes K_NABEH_END_OUT_P and the other end becomes K_NABEH_START_OUT_P. If neither
        ' fillet end is within 0.001 of START_P, both keep the empty B from the top.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.START_P, PARAMETER_C_START_P(RET.K_NABEH_OUT_START), 0.001) = True Then
            RET.K_NABEH_END_OUT_P = PARAMETER_C_START_P(RET.K_NABEH_OUT_START)
            RET.K_NABEH_START_OUT_P = PARAMETER_C_END_P(RET.K_NABEH_OUT_START)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.START_P, PARAMETER_C_END_P(RET.K_NABEH_OUT_START), 0.001) = True Then
            RET.K_NABEH_END_OUT_P = PARAMETER_C_END_P(RET.K_NABEH_OUT_START)
            RET.K_NABEH_START_OUT_P = PARAMETER_C_START_P(RET.K_NABEH_OUT_START)

        End If


        ' INTERPOLACIA_SMER_HOD_RUC is called twice with the same arguments. The AD field of the
        ' first result is taken as the clockwise flag, and PROTISMER_HOD_RUC of the second as the
        ' counterclockwise flag.
        INT_SMER_HOD_RUC_K_NABEH_OUT_START = INTERPOLACIA_SMER_HOD_RUC(RET.K_NABEH_OUT_START, RET.K_NABEH_START_OUT_P, RET.K_NABEH_END_OUT_P)
        RET.K_NABEH_OUT_SMER_HOD_RUC = INT_SMER_HOD_RUC_K_NABEH_OUT_START.AD
        INT_SMER_HOD_RUC_K_NABEH_OUT_START = INTERPOLACIA_SMER_HOD_RUC(RET.K_NABEH_OUT_START, RET.K_NABEH_START_OUT_P, RET.K_NABEH_END_OUT_P)
        RET.K_NABEH_OUT_PROTISMER_SMER_HOD_RUC = INT_SMER_HOD_RUC_K_NABEH_OUT_START.PROTISMER_HOD_RUC
        ' A code is set only when exactly one flag is True. Both True or both False leave
        ' INTERPOLACIA_NABEH_OUT_NORMAL at Nothing from the initialisation.
        If RET.K_NABEH_OUT_SMER_HOD_RUC = True And RET.K_NABEH_OUT_PROTISMER_SMER_HOD_RUC = False Then
            RET.INTERPOLACIA_NABEH_OUT_NORMAL = "G02"
        End If
        If RET.K_NABEH_OUT_SMER_HOD_RUC = False And RET.K_NABEH_OUT_PROTISMER_SMER_HOD_RUC = True Then
            RET.INTERPOLACIA_NABEH_OUT_NORMAL = "G03"
        End If
        'vypocet uhla pre smer prichodu do bodu prienik a kolmice R4.KOLMICA_START_OUT a odchodu z K_NABEH do bodu nabehu
        UHOL_KOLMICA_2_START = uhol_vektora_v_rovine360(RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START.X1, RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START.Y1, RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START.X2, RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_START.Y2)
        ' B_BOD_NABEH_START_OUT gets the fillet end that is not on START_P, so the straight
        ' lead-in starts there. UHOL_KOLMICA_2_START was overwritten just above with the direction
        ' of the trimmed triangle perpendicular; its earlier value from the branches is no longer
        ' used.
        B_BOD_NABEH_START_OUT = Nothing
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(RET.K_NABEH_OUT_START), RET.START_P, 0.001) = True Then B_BOD_NABEH_START_OUT = PARAMETER_C_END_P(RET.K_NABEH_OUT_START)
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(RET.K_NABEH_OUT_START), RET.START_P, 0.001) = True Then B_BOD_NABEH_START_OUT = PARAMETER_C_START_P(RET.K_NABEH_OUT_START)

        RET.L_NABEH_START_OUT.Nazov = "L_NABEH_START_OUT"
        RET.L_NABEH_START_OUT.X1 = B_BOD_NABEH_START_OUT.X
        RET.L_NABEH_START_OUT.Y1 = B_BOD_NABEH_START_OUT.Y
        RET.L_NABEH_START_OUT.X2 = RET.L_NABEH_START_OUT.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICA_2_START, NABEH.DLZKA_NABEH)
        RET.L_NABEH_START_OUT.Y2 = RET.L_NABEH_START_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICA_2_START, NABEH.DLZKA_NABEH)

        ' The approach runs along the direction from the fillet's far end towards the fillet
        ' center. Its length adds the tool radius to the set approach distance, so an approach of
        ' 2 with tool radius 3 puts the tool circle 5 past L_NABEH_START_OUT.
        UHOL_PRICHOD_NA_KOLMICA_NABEH = uhol_vektora_v_rovine360(RET.L_NABEH_START_OUT.X1, RET.L_NABEH_START_OUT.Y1, RET.K_NABEH_OUT_START.X, RET.K_NABEH_OUT_START.Y)
        RET.L_KOLME_PRIBLIZENIE_START_OUT.Nazov = "L_KOLME_PROBLIZENIE_START_OUT"
        RET.L_KOLME_PRIBLIZENIE_START_OUT.X1 = RET.L_NABEH_START_OUT.X2
        RET.L_KOLME_PRIBLIZENIE_START_OUT.Y1 = RET.L_NABEH_START_OUT.Y2
        RET.L_KOLME_PRIBLIZENIE_START_OUT.X2 = RET.L_KOLME_PRIBLIZENIE_START_OUT.X1 + COS_ALFA_ZMENENY(UHOL_PRICHOD_NA_KOLMICA_NABEH, NABEH.KOLME_PRIBLIZENIE_NABEH + POLOMER_NASTROJA)
        RET.L_KOLME_PRIBLIZENIE_START_OUT.Y2 = RET.L_KOLME_PRIBLIZENIE_START_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_PRICHOD_NA_KOLMICA_NABEH, NABEH.KOLME_PRIBLIZENIE_NABEH + POLOMER_NASTROJA)
        RET.GRAFIKA_NASTROJ_START_OUT.nazov = "GRAFIKA_NASTROJ_START_OUT"
        RET.GRAFIKA_NASTROJ_START_OUT.X = RET.L_KOLME_PRIBLIZENIE_START_OUT.X2
        RET.GRAFIKA_NASTROJ_START_OUT.Y = RET.L_KOLME_PRIBLIZENIE_START_OUT.Y2
        RET.GRAFIKA_NASTROJ_START_OUT.Polomer = POLOMER_NASTROJA
        RET.GRAFIKA_NASTROJ_START_OUT.START_UHOL = 0
        RET.GRAFIKA_NASTROJ_START_OUT.rozstupovy_uhol = 360

        ' The tool circle has already been placed from the endpoints before this turn, so
        ' GRAFIKA_NASTROJ_START_OUT is not affected. The control length and perpendiculars below
        ' work on the turned lines. The end-side lines are never passed through PREVRAT_PRIAMKU.
        RET.L_NABEH_START_OUT = PREVRAT_PRIAMKU(RET.L_NABEH_START_OUT)
        RET.L_KOLME_PRIBLIZENIE_START_OUT = PREVRAT_PRIAMKU(RET.L_KOLME_PRIBLIZENIE_START_OUT)
        ' dlzka kontrolnej usecky ktora prechadza kolmicou z bodu zaciatku obrabania a jej pretinanie sa s kolmicou korekcie vypocita podla
        ' dlzky nastroja a podla jeho polohy na zastave

        DLZKA_KONTROLNEJ_USECKY = DLZKA_USECKY(RET.L_KOLME_PRIBLIZENIE_START_OUT.X1, RET.L_KOLME_PRIBLIZENIE_START_OUT.Y1, RET.L_KOLME_PRIBLIZENIE_START_OUT.X2, RET.L_KOLME_PRIBLIZENIE_START_OUT.Y2)
        ' The segment KOLMICA returns with last argument 1 goes to the RIGHT field, and the one
        ' with 0 goes to LEFT, crosswise to the local names. The G42/G41 test below reads
        ' RET.KOLMICA_KOREKCIA_START_OUT_RIGHT and _LEFT, so swapping these four assignments or
        ' "matching" the names swaps the compensation side in the output.
        KOLMICA_L_NABEH_KOREKCIA_START_OUT_LEFT = KOLMICA(RET.L_NABEH_START_OUT, True, False, False, False, False, False, DLZKA_KONTROLNEJ_USECKY, 0, 1)
        KOLMICA_L_NABEH_KOREKCIA_START_OUT_RIGHT = KOLMICA(RET.L_NABEH_START_OUT, True, False, False, False, False, False, DLZKA_KONTROLNEJ_USECKY, 0, 0)
        RET.KOLMICA_KOREKCIA_START_OUT_RIGHT = KOLMICA_L_NABEH_KOREKCIA_START_OUT_LEFT
        RET.KOLMICA_KOREKCIA_START_OUT_LEFT = KOLMICA_L_NABEH_KOREKCIA_START_OUT_RIGHT

        KONTROLNY_BOD_RIGHT_KOREKCIA_START_OUT.Popis = "KONTROLNY_BOD_RIGHT_KOREKCIA_START_OUT"
        KONTROLNY_BOD_RIGHT_KOREKCIA_START_OUT.X = RET.KOLMICA_KOREKCIA_START_OUT_RIGHT.X2
        KONTROLNY_BOD_RIGHT_KOREKCIA_START_OUT.Y = RET.KOLMICA_KOREKCIA_START_OUT_RIGHT.Y2

        KONTROLNY_BOD_LEFT_KOREKCIA_START_OUT.Popis = "KONTROLNY_BOD_LEFT_KOREKCIA_START_OUT"
        KONTROLNY_BOD_LEFT_KOREKCIA_START_OUT.X = RET.KOLMICA_KOREKCIA_START_OUT_LEFT.X2
        KONTROLNY_BOD_LEFT_KOREKCIA_START_OUT.Y = RET.KOLMICA_KOREKCIA_START_OUT_LEFT.Y2

        B_BOD_KOREKCIE_OUT_START.Popis = "BOD_GRAFIKA_NASTROJ_START_OUT"
        B_BOD_KOREKCIE_OUT_START.X = RET.GRAFIKA_NASTROJ_START_OUT.X
        B_BOD_KOREKCIE_OUT_START.Y = RET.GRAFIKA_NASTROJ_START_OUT.Y
        ' NN starts at -1 and counts control points that hit the tool center within 0.001. Exactly
        ' one hit leaves 0 and keeps that code. No hit leaves -1, KOREKCIA_START_OUT stays "" and
        ' KOREKCIE_A is shown. Two hits give 1; the later G41 overwrites G42 and KOREKCIE_B is
        ' shown.
        NN = -1
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B_BOD_KOREKCIE_OUT_START, KONTROLNY_BOD_RIGHT_KOREKCIA_START_OUT, 0.001) = True Then
            NN = NN + 1
            RET.KOREKCIA_START_OUT = "G42"
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B_BOD_KOREKCIE_OUT_START, KONTROLNY_BOD_LEFT_KOREKCIA_START_OUT, 0.001) = True Then
            NN = NN + 1
            RET.KOREKCIA_START_OUT = "G41"
        End If
        If NN = -1 Then
            MsgBox("chyba KOREKCIE_A")
        End If
        If NN = 1 Then
            MsgBox("chyba KOREKCIE_B")
        End If

        '*****************************************Vypocet na konci ************************************************************************************************
        '*****  Vypocitaj B BOD by mal ukazat vonkajsi trojuholnik


        RET.TROJUHOLNIK_NABEH_END_B_OUT.Nazov = "TROJUHOLNIK_NABEH_START_B_OUT"
        RET.TROJUHOLNIK_NABEH_END_B_OUT.X1 = K.X
        RET.TROJUHOLNIK_NABEH_END_B_OUT.Y1 = K.Y
        RET.TROJUHOLNIK_NABEH_END_B_OUT.X2 = RET.PRIAMKA_END_OUT.X2
        RET.TROJUHOLNIK_NABEH_END_B_OUT.Y2 = RET.PRIAMKA_END_OUT.Y2
        VY_ALFA = VYBEH.UHOL_VYBEH
        DZ_END_STRANA_A = TROJUHOLNIK_STRANA_A(DLZKA_USECKY(RET.TROJUHOLNIK_NABEH_END_B_OUT.X1, RET.TROJUHOLNIK_NABEH_END_B_OUT.Y1, RET.TROJUHOLNIK_NABEH_END_B_OUT.X2, RET.TROJUHOLNIK_NABEH_END_B_OUT.Y2), VYBEH.POLOMER_OBLUKU_VYBEH, VY_ALFA)
        MEZIHODNOTA = TROJUHOLNIK_STRANA_STRANA_STRANA(DZ_END_STRANA_A, DLZKA_USECKY(RET.TROJUHOLNIK_NABEH_END_B_OUT.X1, RET.TROJUHOLNIK_NABEH_END_B_OUT.Y1, RET.TROJUHOLNIK_NABEH_END_B_OUT.X2, RET.TROJUHOLNIK_NABEH_END_B_OUT.Y2), VYBEH.POLOMER_OBLUKU_VYBEH)
        TR_GAMA_END = MEZIHODNOTA.GAMA
        ' The end side repeats the start-side construction with VYBEH values. The test here is
        ' against RET.END_P, so after the swap at the top this block sees the opposite end of K
        ' from the start-side block.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(K), RET.END_P, 0.001) = True Then

            UHOL_VEKTORA_END_UHOL_START_IN_OUT = uhol_vektora_v_rovine360(K.X, K.Y, RET.END_P.X, RET.END_P.Y)
            RET.TROJUHOLNIK_NABEH_END_A_OUT.Nazov = "TROJUHOLNIK_NABEH_END_A_OUT"
            RET.TROJUHOLNIK_NABEH_END_A_OUT.X1 = K.X
            RET.TROJUHOLNIK_NABEH_END_A_OUT.Y1 = K.Y
            RET.TROJUHOLNIK_NABEH_END_A_OUT.X2 = K.X + COS_ALFA_ZMENENY(UHOL_VEKTORA_END_UHOL_START_IN_OUT - TR_GAMA_END, DZ_END_STRANA_A)
            RET.TROJUHOLNIK_NABEH_END_A_OUT.Y2 = K.Y + SIN_ALFA_ZMENENY(UHOL_VEKTORA_END_UHOL_START_IN_OUT - TR_GAMA_END, DZ_END_STRANA_A)
            Dim FE As Double = uhol_vektora_v_rovine360(RET.END_P.X, RET.END_P.Y, K.X, K.Y)
            RET.TROJUHOLNIK_NABEH_END_C_OUT.Nazov = "TROJUHOLNIK_NABEH_END_C_OUT"
            RET.TROJUHOLNIK_NABEH_END_C_OUT.X1 = RET.PRIAMKA_END_OUT.X2
            RET.TROJUHOLNIK_NABEH_END_C_OUT.Y1 = RET.PRIAMKA_END_OUT.Y2
            RET.TROJUHOLNIK_NABEH_END_C_OUT.X2 = RET.PRIAMKA_END_OUT.X2 + COS_ALFA_ZMENENY(FE + VY_ALFA, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.TROJUHOLNIK_NABEH_END_C_OUT.Y2 = RET.PRIAMKA_END_OUT.Y2 + SIN_ALFA_ZMENENY(FE + VY_ALFA, VYBEH.POLOMER_OBLUKU_VYBEH)

        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(K), RET.END_P, 0.001) = True Then

            UHOL_VEKTORA_END_UHOL_END_IN_OUT = uhol_vektora_v_rovine360(K.X, K.Y, RET.END_P.X, RET.END_P.Y)
            RET.TROJUHOLNIK_NABEH_END_A_OUT.Nazov = "TROJUHOLNIK_NABEH_END_A_OUT"
            RET.TROJUHOLNIK_NABEH_END_A_OUT.X1 = K.X
            RET.TROJUHOLNIK_NABEH_END_A_OUT.Y1 = K.Y
            RET.TROJUHOLNIK_NABEH_END_A_OUT.X2 = K.X + COS_ALFA_ZMENENY(TR_GAMA_END + UHOL_VEKTORA_END_UHOL_END_IN_OUT, DZ_END_STRANA_A)
            RET.TROJUHOLNIK_NABEH_END_A_OUT.Y2 = K.Y + SIN_ALFA_ZMENENY(TR_GAMA_END + UHOL_VEKTORA_END_UHOL_END_IN_OUT, DZ_END_STRANA_A)
            Dim FO As Double = uhol_vektora_v_rovine360(RET.END_P.X, RET.END_P.Y, K.X, K.Y)
            RET.TROJUHOLNIK_NABEH_END_C_OUT.Nazov = "TROJUHOLNIK_NABEH_END_C_OUT"
            RET.TROJUHOLNIK_NABEH_END_C_OUT.X1 = RET.PRIAMKA_END_OUT.X2
            RET.TROJUHOLNIK_NABEH_END_C_OUT.Y1 = RET.PRIAMKA_END_OUT.Y2
            RET.TROJUHOLNIK_NABEH_END_C_OUT.X2 = RET.PRIAMKA_END_OUT.X2 + COS_ALFA_ZMENENY(FO - VY_ALFA, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.TROJUHOLNIK_NABEH_END_C_OUT.Y2 = RET.PRIAMKA_END_OUT.Y2 + SIN_ALFA_ZMENENY(FO - VY_ALFA, VYBEH.POLOMER_OBLUKU_VYBEH)

        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(K), RET.END_P, 0.001) = True Then
            RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END = KOLMICA(RET.TROJUHOLNIK_NABEH_END_C_OUT, False, True, False, False, False, False, VYBEH.DLZKA_VYBEH, 0, 1)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(K), RET.END_P, 0.001) = True Then
            RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END = KOLMICA(RET.TROJUHOLNIK_NABEH_END_C_OUT, False, True, False, False, False, False, VYBEH.DLZKA_VYBEH, 0, 0)
        End If
        '    5.0 | prienik kolmice na nabehu z vonkajsej kolmici R4.KOLMICA_END_OUT a prienikom trojuholnika R5.TROJUHOLNIK_NABEH_KOLMICA_OUT_END
        RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_END = priesecnik(RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END, RET.KOLMICA_END_OUT)
        '    5.1 | Ustad RET.KOLMICA_END_OUT v bode   RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_END
        RET.KOLMICA_END_OUT.X2 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_END.X
        RET.KOLMICA_END_OUT.Y2 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_END.Y
        '    5.2 | Premiestni zaciatok R5.TROJUHOLNIK_NABEH_KOLMICA_OUT_END.x1 a R5.TROJUHOLNIK_NABEH_KOLMICA_OUT_END.y1 do bodu  RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_END.
        RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END.X1 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_END.X
        RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END.Y1 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_END.Y
        '    5.3 Vypocitaj body zaoblenia K_NABEH_OUT_END       
        END_OUT_ZAOBLENY_ROH = R_MEDZI_USECKAMI(RET.KOLMICA_END_OUT, RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END, VYBEH.POLOMER_OBLUKU_VYBEH)
        RET.K_NABEH_OUT_END = END_OUT_ZAOBLENY_ROH.C
        'vypocet smeru interpolacií pre G02 G03
        ' ak start zaokruhleneho rohu je stejny so startovím bodom obluku C H MENI
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.END_P, PARAMETER_C_START_P(RET.K_NABEH_OUT_END), 0.001) = True Then
            RET.K_VYBEH_END_OUT_P = PARAMETER_C_END_P(RET.K_NABEH_OUT_END)
            RET.K_VYBEH_START_OUT_P = PARAMETER_C_START_P(RET.K_NABEH_OUT_END)
        End If
        'ak start zaokruhleneho rohu je stejny s koncem obluku C V NEMENI
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.END_P, PARAMETER_C_END_P(RET.K_NABEH_OUT_END), 0.001) = True Then
            RET.K_VYBEH_END_OUT_P = PARAMETER_C_START_P(RET.K_NABEH_OUT_END)
            RET.K_VYBEH_START_OUT_P = PARAMETER_C_END_P(RET.K_NABEH_OUT_END)
        End If

        'urci ci je obluk v smere hodinovych ruciciek alebo proti 

        INT_SMER_HOD_RUC_K_NABEH_OUT_END = INTERPOLACIA_SMER_HOD_RUC(RET.K_NABEH_OUT_END, RET.K_VYBEH_START_OUT_P, RET.K_VYBEH_END_OUT_P)
        RET.K_VYBEH_OUT_SMER_HOD_RUC = INT_SMER_HOD_RUC_K_NABEH_OUT_END.AD
        INT_SMER_HOD_RUC_K_NABEH_OUT_END = INTERPOLACIA_SMER_HOD_RUC(RET.K_NABEH_OUT_END, RET.K_VYBEH_START_OUT_P, RET.K_VYBEH_END_OUT_P)
        RET.K_VYBEH_OUT_PROTISMER_SMER_HOD_RUC = INT_SMER_HOD_RUC_K_NABEH_OUT_END.PROTISMER_HOD_RUC
        If RET.K_VYBEH_OUT_SMER_HOD_RUC = True And RET.K_VYBEH_OUT_PROTISMER_SMER_HOD_RUC = False Then
            RET.INTERPOLACIA_VYBEH_OUT_NORMAL = "G02"
        End If
        If RET.K_VYBEH_OUT_SMER_HOD_RUC = False And RET.K_VYBEH_OUT_PROTISMER_SMER_HOD_RUC = True Then
            RET.INTERPOLACIA_VYBEH_OUT_NORMAL = "G03"
        End If

        '**********************************************************

        UHOL_KOLMICA_3_END = uhol_vektora_v_rovine360(RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END.X1, RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END.Y1, RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END.X2, RET.TROJUHOLNIK_NABEH_KOLMICA_OUT_END.Y2)
        ' BV gets the fillet end that is not on END_P, so the straight lead-out leaves from the
        ' far side of the exit arc.
        BV = Nothing
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(RET.K_NABEH_OUT_END), RET.END_P, 0.001) = True Then BV = PARAMETER_C_END_P(RET.K_NABEH_OUT_END)
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(RET.K_NABEH_OUT_END), RET.END_P, 0.001) = True Then BV = PARAMETER_C_START_P(RET.K_NABEH_OUT_END)

        RET.L_NABEH_END_OUT.Nazov = "L_NABEH_START_OUT"
        RET.L_NABEH_END_OUT.X1 = BV.X
        RET.L_NABEH_END_OUT.Y1 = BV.Y
        RET.L_NABEH_END_OUT.X2 = RET.L_NABEH_END_OUT.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICA_3_END, VYBEH.DLZKA_VYBEH)
        RET.L_NABEH_END_OUT.Y2 = RET.L_NABEH_END_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICA_3_END, VYBEH.DLZKA_VYBEH)
        ' Exit approach length is VYBEH.KOLME_PRIBLIZENIE_VYBEH + POLOMER_NASTROJA, so 2 and 3
        ' give 5, measured from the end of L_NABEH_END_OUT.
        UHOL_PRICHOD_NA_KOLMICA_VYBEH = uhol_vektora_v_rovine360(RET.L_NABEH_END_OUT.X1, RET.L_NABEH_END_OUT.Y1, RET.K_NABEH_OUT_END.X, RET.K_NABEH_OUT_END.Y)
        RET.L_KOLME_PRIBLIZENIE_END_OUT.Nazov = "L_KOLME_PROBLIZENIE_END_OUT"
        RET.L_KOLME_PRIBLIZENIE_END_OUT.X1 = RET.L_NABEH_END_OUT.X2
        RET.L_KOLME_PRIBLIZENIE_END_OUT.Y1 = RET.L_NABEH_END_OUT.Y2
        RET.L_KOLME_PRIBLIZENIE_END_OUT.X2 = RET.L_KOLME_PRIBLIZENIE_END_OUT.X1 + COS_ALFA_ZMENENY(UHOL_PRICHOD_NA_KOLMICA_VYBEH, VYBEH.KOLME_PRIBLIZENIE_VYBEH + POLOMER_NASTROJA)
        RET.L_KOLME_PRIBLIZENIE_END_OUT.Y2 = RET.L_KOLME_PRIBLIZENIE_END_OUT.Y1 + SIN_ALFA_ZMENENY(UHOL_PRICHOD_NA_KOLMICA_VYBEH, VYBEH.KOLME_PRIBLIZENIE_VYBEH + POLOMER_NASTROJA)
        RET.GRAFIKA_NASTROJ_END_OUT.nazov = "GRAFIKA_NASTROJ_END_OUT"
        RET.GRAFIKA_NASTROJ_END_OUT.X = RET.L_KOLME_PRIBLIZENIE_END_OUT.X2
        RET.GRAFIKA_NASTROJ_END_OUT.Y = RET.L_KOLME_PRIBLIZENIE_END_OUT.Y2
        RET.GRAFIKA_NASTROJ_END_OUT.Polomer = POLOMER_NASTROJA
        RET.GRAFIKA_NASTROJ_END_OUT.START_UHOL = 0
        RET.GRAFIKA_NASTROJ_END_OUT.rozstupovy_uhol = 360
        '********************************************************
        'Start in korekce
        RET.TROJUHOLNIK_NABEH_START_B_IN.Nazov = "TROJUHOLNIK_NABEH_START_B_OUT"
        RET.TROJUHOLNIK_NABEH_START_B_IN.X1 = K.X
        RET.TROJUHOLNIK_NABEH_START_B_IN.Y1 = K.Y
        RET.TROJUHOLNIK_NABEH_START_B_IN.X2 = RET.PRIAMKA_START_IN.X2
        RET.TROJUHOLNIK_NABEH_START_B_IN.Y2 = RET.PRIAMKA_START_IN.Y2
        ' The inner side uses the supplementary angle, so UHOL_NABEH 30 gives DK_ALFA 150. Side B
        ' is shorter here: it runs to the tip of PRIAMKA_START_IN at Polomer - lead radius, so 50
        ' and 5 give 45.
        DK_ALFA = 180 - NABEH.UHOL_NABEH
        Dim DK_STRANA_NA_ALFA_A As Double = TROJUHOLNIK_STRANA_A(DLZKA_USECKY(RET.TROJUHOLNIK_NABEH_START_B_IN.X1, RET.TROJUHOLNIK_NABEH_START_B_IN.Y1, RET.TROJUHOLNIK_NABEH_START_B_IN.X2, RET.TROJUHOLNIK_NABEH_START_B_IN.Y2), NABEH.POLOMER_OBLUKU_NABEH, DK_ALFA)
        MEZIHODNOTA = TROJUHOLNIK_STRANA_STRANA_STRANA(DK_STRANA_NA_ALFA_A, DLZKA_USECKY(RET.TROJUHOLNIK_NABEH_START_B_IN.X1, RET.TROJUHOLNIK_NABEH_START_B_IN.Y1, RET.TROJUHOLNIK_NABEH_START_B_IN.X2, RET.TROJUHOLNIK_NABEH_START_B_IN.Y2), NABEH.POLOMER_OBLUKU_NABEH)
        DK_STAR_GAMA = MEZIHODNOTA.GAMA
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(K), RET.START_P, 0.001) = True Then

            UHOL_VEKTORA_STR_UHOL_START_IN_IN = uhol_vektora_v_rovine360(K.X, K.Y, RET.START_P.X, RET.START_P.Y)
            RET.TROJUHOLNIK_NABEH_START_A_IN.Nazov = "TROJUHOLNIK_NABEH_START_A_IN"
            RET.TROJUHOLNIK_NABEH_START_A_IN.X1 = K.X
            RET.TROJUHOLNIK_NABEH_START_A_IN.Y1 = K.Y
            RET.TROJUHOLNIK_NABEH_START_A_IN.X2 = K.X + COS_ALFA_ZMENENY(UHOL_VEKTORA_STR_UHOL_START_IN_IN - DK_STAR_GAMA, DK_STRANA_NA_ALFA_A)
            RET.TROJUHOLNIK_NABEH_START_A_IN.Y2 = K.Y + SIN_ALFA_ZMENENY(UHOL_VEKTORA_STR_UHOL_START_IN_IN - DK_STAR_GAMA, DK_STRANA_NA_ALFA_A)
            Dim FP As Double = uhol_vektora_v_rovine360(RET.START_P.X, RET.START_P.Y, K.X, K.Y)
            RET.TROJUHOLNIK_NABEH_START_C_IN.Nazov = "TROJUHOLNIK_NABEH_START_C_IN"
            RET.TROJUHOLNIK_NABEH_START_C_IN.X1 = RET.PRIAMKA_START_IN.X2
            RET.TROJUHOLNIK_NABEH_START_C_IN.Y1 = RET.PRIAMKA_START_IN.Y2
            RET.TROJUHOLNIK_NABEH_START_C_IN.X2 = RET.PRIAMKA_START_IN.X2 + COS_ALFA_ZMENENY(FP + DK_ALFA, NABEH.POLOMER_OBLUKU_NABEH)
            RET.TROJUHOLNIK_NABEH_START_C_IN.Y2 = RET.PRIAMKA_START_IN.Y2 + SIN_ALFA_ZMENENY(FP + DK_ALFA, NABEH.POLOMER_OBLUKU_NABEH)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(K), RET.START_P, 0.001) = True Then

            UHOL_VEKTORA_STR_UHOL_END_IN_IN = uhol_vektora_v_rovine360(K.X, K.Y, RET.START_P.X, RET.START_P.Y)
            RET.TROJUHOLNIK_NABEH_START_A_IN.Nazov = "TROJUHOLNIK_NABEH_START_A_IN"
            RET.TROJUHOLNIK_NABEH_START_A_IN.X1 = K.X
            RET.TROJUHOLNIK_NABEH_START_A_IN.Y1 = K.Y
            RET.TROJUHOLNIK_NABEH_START_A_IN.X2 = K.X + COS_ALFA_ZMENENY(DK_STAR_GAMA + UHOL_VEKTORA_STR_UHOL_END_IN_IN, DK_STRANA_NA_ALFA_A)
            RET.TROJUHOLNIK_NABEH_START_A_IN.Y2 = K.Y + SIN_ALFA_ZMENENY(DK_STAR_GAMA + UHOL_VEKTORA_STR_UHOL_END_IN_IN, DK_STRANA_NA_ALFA_A)
            Dim FQ As Double = uhol_vektora_v_rovine360(RET.START_P.X, RET.START_P.Y, K.X, K.Y)
            RET.TROJUHOLNIK_NABEH_START_C_IN.Nazov = "TROJUHOLNIK_NABEH_START_C_IN"
            RET.TROJUHOLNIK_NABEH_START_C_IN.X1 = RET.PRIAMKA_START_IN.X2
            RET.TROJUHOLNIK_NABEH_START_C_IN.Y1 = RET.PRIAMKA_START_IN.Y2
            RET.TROJUHOLNIK_NABEH_START_C_IN.X2 = RET.PRIAMKA_START_IN.X2 + COS_ALFA_ZMENENY(FQ - DK_ALFA, NABEH.POLOMER_OBLUKU_NABEH)
            RET.TROJUHOLNIK_NABEH_START_C_IN.Y2 = RET.PRIAMKA_START_IN.Y2 + SIN_ALFA_ZMENENY(FQ - DK_ALFA, NABEH.POLOMER_OBLUKU_NABEH)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(K), RET.START_P, 0.001) = True Then
            RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START = KOLMICA(RET.TROJUHOLNIK_NABEH_START_C_IN, False, True, False, False, False, False, NABEH.DLZKA_NABEH, 0, 1)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(K), RET.START_P, 0.001) = True Then
            RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START = KOLMICA(RET.TROJUHOLNIK_NABEH_START_C_IN, False, True, False, False, False, False, NABEH.DLZKA_NABEH, 0, 0)
        End If

        ' prienik kolmice na nabehu z vonkajsej kolmici R4.KOLMICA_START_IN a prienikom trojuholnika R5.TROJUHOLNIK_NABEH_KOLMICA_IN_START
        RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_START = priesecnik(RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START, RET.KOLMICA_START_IN)
        'ustad RET.KOLMICA_START_IN  v bode RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_START
        RET.KOLMICA_START_IN.X2 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_START.X
        RET.KOLMICA_START_IN.Y2 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_START.Y
        ' Unlike the OUT side, the far end of this segment is also pinned to the tip of
        ' TROJUHOLNIK_NABEH_START_C_IN. The lead-in direction read from it below therefore runs
        ' from the intersection to that tip.
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START.X1 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_START.X
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START.Y1 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_START.Y
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START.X2 = RET.TROJUHOLNIK_NABEH_START_C_IN.X2
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START.Y2 = RET.TROJUHOLNIK_NABEH_START_C_IN.Y2

        START_IN_ZAOBLENY_ROH = R_MEDZI_USECKAMI(RET.KOLMICA_START_IN, RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START, NABEH.POLOMER_OBLUKU_NABEH)
        RET.K_NABEH_IN_START = START_IN_ZAOBLENY_ROH.C
        ' Same rule as on the OUT start: the fillet point on START_P becomes K_NABEH_END_IN_P, so
        ' the lead-in arc ends where K starts.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.START_P, PARAMETER_C_START_P(RET.K_NABEH_IN_START), 0.001) = True Then
            RET.K_NABEH_END_IN_P = PARAMETER_C_START_P(RET.K_NABEH_IN_START)
            RET.K_NABEH_START_IN_P = PARAMETER_C_END_P(RET.K_NABEH_IN_START)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.START_P, PARAMETER_C_END_P(RET.K_NABEH_IN_START), 0.001) = True Then
            RET.K_NABEH_END_IN_P = PARAMETER_C_END_P(RET.K_NABEH_IN_START)
            RET.K_NABEH_START_IN_P = PARAMETER_C_START_P(RET.K_NABEH_IN_START)
        End If


        INT_SMER_HOD_RUC_K_NABEH_IN_START = INTERPOLACIA_SMER_HOD_RUC(RET.K_NABEH_IN_START, RET.K_NABEH_START_IN_P, RET.K_NABEH_END_IN_P)
        RET.K_NABEH_IN_SMER_HOD_RUC = INT_SMER_HOD_RUC_K_NABEH_IN_START.AD
        INT_SMER_HOD_RUC_K_NABEH_IN_START = INTERPOLACIA_SMER_HOD_RUC(RET.K_NABEH_IN_START, RET.K_NABEH_START_IN_P, RET.K_NABEH_END_IN_P)
        RET.K_NABEH_IN_PROTISMER_HOD_RUC = INT_SMER_HOD_RUC_K_NABEH_IN_START.PROTISMER_HOD_RUC
        If RET.K_NABEH_IN_SMER_HOD_RUC = True And RET.K_NABEH_IN_PROTISMER_HOD_RUC = False Then
            RET.INTERPOLACIA_NABEH_IN_NORMAL = "G02"
        End If
        If RET.K_NABEH_IN_SMER_HOD_RUC = False And RET.K_NABEH_IN_PROTISMER_HOD_RUC = True Then
            RET.INTERPOLACIA_NABEH_IN_NORMAL = "G03"
        End If
        'vypocet uhla pre smer prichodu do bodu prienik a kolmice R4.K_NABEH_IN_START a odchodu z K_NABEH do bodu nabehu
        UHOL_KOLMICA_1_START = uhol_vektora_v_rovine360(RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START.X1, RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START.Y1, RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START.X2, RET.TROJUHOLNIK_NABEH_KOLMICA_IN_START.Y2)
        ' The straight inner lead-in starts at the fillet end that is not on START_P.
        B_BOD_NABEH_START_IN = Nothing
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(RET.K_NABEH_IN_START), RET.START_P, 0.001) = True Then B_BOD_NABEH_START_IN = PARAMETER_C_END_P(RET.K_NABEH_IN_START)
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(RET.K_NABEH_IN_START), RET.START_P, 0.001) = True Then B_BOD_NABEH_START_IN = PARAMETER_C_START_P(RET.K_NABEH_IN_START)

        RET.L_NABEH_START_IN.Nazov = "L_NABEH_START_IN"
        RET.L_NABEH_START_IN.X1 = B_BOD_NABEH_START_IN.X
        RET.L_NABEH_START_IN.Y1 = B_BOD_NABEH_START_IN.Y
        RET.L_NABEH_START_IN.X2 = RET.L_NABEH_START_IN.X1 + COS_ALFA_ZMENENY(UHOL_KOLMICA_1_START, NABEH.DLZKA_NABEH)
        RET.L_NABEH_START_IN.Y2 = RET.L_NABEH_START_IN.Y1 + SIN_ALFA_ZMENENY(UHOL_KOLMICA_1_START, NABEH.DLZKA_NABEH)

        UHOL_PRICHOD_NA_KOLMICA_NABEH_IN = uhol_vektora_v_rovine360(RET.L_NABEH_START_IN.X1, RET.L_NABEH_START_IN.Y1, RET.K_NABEH_IN_START.X, RET.K_NABEH_IN_START.Y)
        RET.L_KOLME_PRIBLIZENIE_START_IN.Nazov = "L_KOLME_PROBLIZENIE_START_IN"
        RET.L_KOLME_PRIBLIZENIE_START_IN.X1 = RET.L_NABEH_START_IN.X2
        RET.L_KOLME_PRIBLIZENIE_START_IN.Y1 = RET.L_NABEH_START_IN.Y2
        RET.L_KOLME_PRIBLIZENIE_START_IN.X2 = RET.L_KOLME_PRIBLIZENIE_START_IN.X1 + COS_ALFA_ZMENENY(UHOL_PRICHOD_NA_KOLMICA_NABEH_IN, NABEH.KOLME_PRIBLIZENIE_NABEH + POLOMER_NASTROJA)
        RET.L_KOLME_PRIBLIZENIE_START_IN.Y2 = RET.L_KOLME_PRIBLIZENIE_START_IN.Y1 + SIN_ALFA_ZMENENY(UHOL_PRICHOD_NA_KOLMICA_NABEH_IN, NABEH.KOLME_PRIBLIZENIE_NABEH + POLOMER_NASTROJA)
        RET.GRAFIKA_NASTROJ_START_IN.nazov = "GRAFIKA_NASTROJ_START_IN"
        RET.GRAFIKA_NASTROJ_START_IN.X = RET.L_KOLME_PRIBLIZENIE_START_IN.X2
        RET.GRAFIKA_NASTROJ_START_IN.Y = RET.L_KOLME_PRIBLIZENIE_START_IN.Y2
        RET.GRAFIKA_NASTROJ_START_IN.Polomer = POLOMER_NASTROJA
        RET.GRAFIKA_NASTROJ_START_IN.START_UHOL = 0
        RET.GRAFIKA_NASTROJ_START_IN.rozstupovy_uhol = 360

        ' As on the OUT side, the turn happens after the tool circle was placed and before the
        ' control perpendiculars are built from L_NABEH_START_IN.
        RET.L_NABEH_START_IN = PREVRAT_PRIAMKU(RET.L_NABEH_START_IN)
        RET.L_KOLME_PRIBLIZENIE_START_IN = PREVRAT_PRIAMKU(RET.L_KOLME_PRIBLIZENIE_START_IN)
        ' dlzka kontrolnej usecky ktora prechadza kolmicou z bodu zaciatku obrabania a jej pretinanie sa s kolmicou korekcie vypocita podla
        ' dlzky nastroja a podla jeho polohy na zastave

        DLZKA_KONTROLNEJ_USECKY = DLZKA_USECKY(RET.L_KOLME_PRIBLIZENIE_START_IN.X1, RET.L_KOLME_PRIBLIZENIE_START_IN.Y1, RET.L_KOLME_PRIBLIZENIE_START_IN.X2, RET.L_KOLME_PRIBLIZENIE_START_IN.Y2)
        ' Same crosswise mapping as on the OUT side: last argument 1 becomes RIGHT and 0 becomes
        ' LEFT, and the G42/G41 test below depends on it.
        KOLMICA_L_NABEH_KOREKCIA_START_IN_LEFT = KOLMICA(RET.L_NABEH_START_IN, True, False, False, False, False, False, DLZKA_KONTROLNEJ_USECKY, 0, 1)
        KOLMICA_L_NABEH_KOREKCIA_START_IN_RIGHT = KOLMICA(RET.L_NABEH_START_IN, True, False, False, False, False, False, DLZKA_KONTROLNEJ_USECKY, 0, 0)
        RET.KOLMICA_KOREKCIA_START_IN_RIGHT = KOLMICA_L_NABEH_KOREKCIA_START_IN_LEFT
        RET.KOLMICA_KOREKCIA_START_IN_LEFT = KOLMICA_L_NABEH_KOREKCIA_START_IN_RIGHT

        KONTROLNY_BOD_RIGHT_KOREKCIA_START_IN.Popis = "KONTROLNY_BOD_RIGHT_KOREKCIA_START_IN"
        KONTROLNY_BOD_RIGHT_KOREKCIA_START_IN.X = RET.KOLMICA_KOREKCIA_START_IN_RIGHT.X2
        KONTROLNY_BOD_RIGHT_KOREKCIA_START_IN.Y = RET.KOLMICA_KOREKCIA_START_IN_RIGHT.Y2

        KONTROLNY_BOD_LEFT_KOREKCIA_START_IN.Popis = "KONTROLNY_BOD_LEFT_KOREKCIA_START_IN"
        KONTROLNY_BOD_LEFT_KOREKCIA_START_IN.X = RET.KOLMICA_KOREKCIA_START_IN_LEFT.X2
        KONTROLNY_BOD_LEFT_KOREKCIA_START_IN.Y = RET.KOLMICA_KOREKCIA_START_IN_LEFT.Y2

        B_BOD_KOREKCIE_IN_START.Popis = "BOD_GRAFIKA_NASTROJ_START_IN"
        B_BOD_KOREKCIE_IN_START.X = RET.GRAFIKA_NASTROJ_START_IN.X
        B_BOD_KOREKCIE_IN_START.Y = RET.GRAFIKA_NASTROJ_START_IN.Y
        ' Same -1/0/1 counting as NN on the OUT side. With no hit KOREKCIA_START_IN stays "". With
        ' two hits G41 wins because it is assigned last.
        MM = -1
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B_BOD_KOREKCIE_IN_START, KONTROLNY_BOD_RIGHT_KOREKCIA_START_IN, 0.001) = True Then
            MM = MM + 1
            RET.KOREKCIA_START_IN = "G42"
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B_BOD_KOREKCIE_IN_START, KONTROLNY_BOD_LEFT_KOREKCIA_START_IN, 0.001) = True Then
            MM = MM + 1
            RET.KOREKCIA_START_IN = "G41"
        End If
        If MM = -1 Then
            MsgBox("chyba KOREKCIE_A")
        End If
        If MM = 1 Then
            MsgBox("chyba KOREKCIE_B")
        End If

        '*****END_IN KOREKCIE  **************************************************

        RET.TROJUHOLNIK_NABEH_END_B_IN.Nazov = "TROJUHOLNIK_NABEH_END_B_OUT"
        RET.TROJUHOLNIK_NABEH_END_B_IN.X1 = K.X
        RET.TROJUHOLNIK_NABEH_END_B_IN.Y1 = K.Y
        RET.TROJUHOLNIK_NABEH_END_B_IN.X2 = RET.PRIAMKA_END_IN.X2
        RET.TROJUHOLNIK_NABEH_END_B_IN.Y2 = RET.PRIAMKA_END_IN.Y2

        ' Supplementary exit angle for the inner side, as at the start: UHOL_VYBEH 30 gives PC
        ' 150.
        PC = 180 - VYBEH.UHOL_VYBEH
        JB = TROJUHOLNIK_STRANA_A(DLZKA_USECKY(RET.TROJUHOLNIK_NABEH_END_B_IN.X1, RET.TROJUHOLNIK_NABEH_END_B_IN.Y1, RET.TROJUHOLNIK_NABEH_END_B_IN.X2, RET.TROJUHOLNIK_NABEH_END_B_IN.Y2), VYBEH.POLOMER_OBLUKU_VYBEH, PC)
        MEZIHODNOTA = TROJUHOLNIK_STRANA_STRANA_STRANA(JB, DLZKA_USECKY(RET.TROJUHOLNIK_NABEH_END_B_IN.X1, RET.TROJUHOLNIK_NABEH_END_B_IN.Y1, RET.TROJUHOLNIK_NABEH_END_B_IN.X2, RET.TROJUHOLNIK_NABEH_END_B_IN.Y2), VYBEH.POLOMER_OBLUKU_VYBEH)
        JC = MEZIHODNOTA.GAMA
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(K), RET.END_P, 0.001) = True Then

            UHOL_VEKTORA_END_UHOL_START_IN_IN = uhol_vektora_v_rovine360(K.X, K.Y, RET.END_P.X, RET.END_P.Y)
            RET.TROJUHOLNIK_NABEH_END_A_IN.Nazov = "TROJUHOLNIK_NABEH_END_A_IN"
            RET.TROJUHOLNIK_NABEH_END_A_IN.X1 = K.X
            RET.TROJUHOLNIK_NABEH_END_A_IN.Y1 = K.Y
            RET.TROJUHOLNIK_NABEH_END_A_IN.X2 = K.X + COS_ALFA_ZMENENY(UHOL_VEKTORA_END_UHOL_START_IN_IN - JC, JB)
            RET.TROJUHOLNIK_NABEH_END_A_IN.Y2 = K.Y + SIN_ALFA_ZMENENY(UHOL_VEKTORA_END_UHOL_START_IN_IN - JC, JB)
            Dim FS As Double = uhol_vektora_v_rovine360(RET.END_P.X, RET.END_P.Y, K.X, K.Y)
            RET.TROJUHOLNIK_NABEH_END_C_IN.Nazov = "TROJUHOLNIK_NABEH_END_C_IN"
            RET.TROJUHOLNIK_NABEH_END_C_IN.X1 = RET.PRIAMKA_END_IN.X2
            RET.TROJUHOLNIK_NABEH_END_C_IN.Y1 = RET.PRIAMKA_END_IN.Y2
            RET.TROJUHOLNIK_NABEH_END_C_IN.X2 = RET.PRIAMKA_END_IN.X2 + COS_ALFA_ZMENENY(FS + PC, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.TROJUHOLNIK_NABEH_END_C_IN.Y2 = RET.PRIAMKA_END_IN.Y2 + SIN_ALFA_ZMENENY(FS + PC, VYBEH.POLOMER_OBLUKU_VYBEH)

        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(K), RET.END_P, 0.001) = True Then

            UHOL_VEKTORA_END_UHOL_END_IN_IN = uhol_vektora_v_rovine360(K.X, K.Y, RET.END_P.X, RET.END_P.Y)
            RET.TROJUHOLNIK_NABEH_END_A_IN.Nazov = "TROJUHOLNIK_NABEH_END_A_IN"
            RET.TROJUHOLNIK_NABEH_END_A_IN.X1 = K.X
            RET.TROJUHOLNIK_NABEH_END_A_IN.Y1 = K.Y
            RET.TROJUHOLNIK_NABEH_END_A_IN.X2 = K.X + COS_ALFA_ZMENENY(JC + UHOL_VEKTORA_END_UHOL_END_IN_IN, JB)
            RET.TROJUHOLNIK_NABEH_END_A_IN.Y2 = K.Y + SIN_ALFA_ZMENENY(JC + UHOL_VEKTORA_END_UHOL_END_IN_IN, JB)
            Dim FT As Double = uhol_vektora_v_rovine360(RET.END_P.X, RET.END_P.Y, K.X, K.Y)
            RET.TROJUHOLNIK_NABEH_END_C_IN.Nazov = "TROJUHOLNIK_NABEH_END_C_IN"
            RET.TROJUHOLNIK_NABEH_END_C_IN.X1 = RET.PRIAMKA_END_IN.X2
            RET.TROJUHOLNIK_NABEH_END_C_IN.Y1 = RET.PRIAMKA_END_IN.Y2
            RET.TROJUHOLNIK_NABEH_END_C_IN.X2 = RET.PRIAMKA_END_IN.X2 + COS_ALFA_ZMENENY(FT - PC, VYBEH.POLOMER_OBLUKU_VYBEH)
            RET.TROJUHOLNIK_NABEH_END_C_IN.Y2 = RET.PRIAMKA_END_IN.Y2 + SIN_ALFA_ZMENENY(FT - PC, VYBEH.POLOMER_OBLUKU_VYBEH)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(K), RET.END_P, 0.001) = True Then

            RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END = KOLMICA(RET.TROJUHOLNIK_NABEH_END_C_IN, False, True, False, False, False, False, VYBEH.DLZKA_VYBEH, 0, 1)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(K), RET.END_P, 0.001) = True Then
            RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END = KOLMICA(RET.TROJUHOLNIK_NABEH_END_C_IN, False, True, False, False, False, False, VYBEH.DLZKA_VYBEH, 0, 0)
        End If
        RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_END = priesecnik(RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END, RET.KOLMICA_END_IN)
        RET.KOLMICA_END_IN.X2 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_END.X
        RET.KOLMICA_END_IN.Y2 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_END.Y
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END.X1 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_END.X
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END.Y1 = RET.TROJUHOLNIK_NABEH_INTERSEKCIA_IN_END.Y

        ' Same pinning as on the IN start: the far end goes to the tip of
        ' TROJUHOLNIK_NABEH_END_C_IN, and NO below is read from this segment.
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END.X2 = RET.TROJUHOLNIK_NABEH_END_C_IN.X2
        RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END.Y2 = RET.TROJUHOLNIK_NABEH_END_C_IN.Y2

        END_IN_ZAOBLENY_ROH = R_MEDZI_USECKAMI(RET.KOLMICA_END_IN, RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END, VYBEH.POLOMER_OBLUKU_VYBEH)
        RET.K_NABEH_IN_END = END_IN_ZAOBLENY_ROH.C

        ' Same reversed orientation as on the OUT end: the fillet point on END_P becomes
        ' K_VYBEH_START_IN_P.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.END_P, PARAMETER_C_START_P(RET.K_NABEH_IN_END), 0.001) = True Then

            RET.K_VYBEH_END_IN_P = PARAMETER_C_END_P(RET.K_NABEH_IN_END)
            RET.K_VYBEH_START_IN_P = PARAMETER_C_START_P(RET.K_NABEH_IN_END)
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.END_P, PARAMETER_C_END_P(RET.K_NABEH_IN_END), 0.001) = True Then

            RET.K_VYBEH_END_IN_P = PARAMETER_C_START_P(RET.K_NABEH_IN_END)
            RET.K_VYBEH_START_IN_P = PARAMETER_C_END_P(RET.K_NABEH_IN_END)
        End If


        INT_SMER_HOD_RUC_K_VYBEH_IN_END = INTERPOLACIA_SMER_HOD_RUC(RET.K_NABEH_IN_END, RET.K_VYBEH_START_IN_P, RET.K_VYBEH_END_IN_P)
        RET.K_VYBEH_IN_SMER_HOD_RUC = INT_SMER_HOD_RUC_K_VYBEH_IN_END.AD
        INT_SMER_HOD_RUC_K_VYBEH_IN_END = INTERPOLACIA_SMER_HOD_RUC(RET.K_NABEH_IN_END, RET.K_VYBEH_START_IN_P, RET.K_VYBEH_END_IN_P)
        RET.K_VYBEH_IN_PROTISMER_HOD_RUC = INT_SMER_HOD_RUC_K_VYBEH_IN_END.PROTISMER_HOD_RUC
        If RET.K_VYBEH_IN_SMER_HOD_RUC = True And RET.K_VYBEH_IN_PROTISMER_HOD_RUC = False Then
            RET.INTERPOLACIA_VYBEH_IN_NORMAL = "G02"
        End If
        If RET.K_VYBEH_IN_SMER_HOD_RUC = False And RET.K_VYBEH_IN_PROTISMER_HOD_RUC = True Then
            RET.INTERPOLACIA_VYBEH_IN_NORMAL = "G03"
        End If
        '************* K NABEH IN END  ******************************************************************************

        NO = uhol_vektora_v_rovine360(RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END.X1, RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END.Y1, RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END.X2, RET.TROJUHOLNIK_NABEH_KOLMICA_IN_END.Y2)
        ' PR gets the fillet end that is not on END_P, as BV does on the OUT side.
        PR = Nothing
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_START_P(RET.K_NABEH_IN_END), RET.END_P, 0.001) = True Then PR = PARAMETER_C_END_P(RET.K_NABEH_IN_END)
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_END_P(RET.K_NABEH_IN_END), RET.END_P, 0.001) = True Then PR = PARAMETER_C_START_P(RET.K_NABEH_IN_END)
        RET.L_NABEH_END_IN.Nazov = "L_NABEH_END_IN"
        RET.L_NABEH_END_IN.X1 = PR.X
        RET.L_NABEH_END_IN.Y1 = PR.Y
        RET.L_NABEH_END_IN.X2 = RET.L_NABEH_END_IN.X1 + COS_ALFA_ZMENENY(NO, VYBEH.DLZKA_VYBEH)
        RET.L_NABEH_END_IN.Y2 = RET.L_NABEH_END_IN.Y1 + SIN_ALFA_ZMENENY(NO, VYBEH.DLZKA_VYBEH)
        UHOL_PRICHOD_NA_KOLMICA_VYBEH_IN = uhol_vektora_v_rovine360(RET.L_NABEH_END_IN.X1, RET.L_NABEH_END_IN.Y1, RET.K_NABEH_IN_END.X, RET.K_NABEH_IN_END.Y)
        RET.L_KOLME_PRIBLIZENIE_END_IN.Nazov = "L_KOLME_PROBLIZENIE_END_IN"
        RET.L_KOLME_PRIBLIZENIE_END_IN.X1 = RET.L_NABEH_END_IN.X2
        RET.L_KOLME_PRIBLIZENIE_END_IN.Y1 = RET.L_NABEH_END_IN.Y2
        RET.L_KOLME_PRIBLIZENIE_END_IN.X2 = RET.L_KOLME_PRIBLIZENIE_END_IN.X1 + COS_ALFA_ZMENENY(UHOL_PRICHOD_NA_KOLMICA_VYBEH_IN, VYBEH.KOLME_PRIBLIZENIE_VYBEH + POLOMER_NASTROJA)
        RET.L_KOLME_PRIBLIZENIE_END_IN.Y2 = RET.L_KOLME_PRIBLIZENIE_END_IN.Y1 + SIN_ALFA_ZMENENY(UHOL_PRICHOD_NA_KOLMICA_VYBEH_IN, VYBEH.KOLME_PRIBLIZENIE_VYBEH + POLOMER_NASTROJA)
        RET.GRAFIKA_NASTROJ_END_IN.nazov = "GRAFIKA_NASTROJ_END_IN"
        RET.GRAFIKA_NASTROJ_END_IN.X = RET.L_KOLME_PRIBLIZENIE_END_IN.X2
        RET.GRAFIKA_NASTROJ_END_IN.Y = RET.L_KOLME_PRIBLIZENIE_END_IN.Y2
        RET.GRAFIKA_NASTROJ_END_IN.Polomer = POLOMER_NASTROJA
        RET.GRAFIKA_NASTROJ_END_IN.START_UHOL = 0
        RET.GRAFIKA_NASTROJ_END_IN.rozstupovy_uhol = 360

        ' Start and end of K coincide, so both swap tests at the top matched and the later one
        ' decided the direction. All geometry above is already computed by this point.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(NEZMEN_AB, KM, 0.001) = True Then
            MsgBox("Chyba nieje možne určiť štart koniec obluku lebo start a koniec ležia na sebe")
            MsgBox("TU")
        End If

        ' The arc is checked at 10 sample steps. ROZSTUPOVY_UHOL_PO_BODE is one step, so a 90
        ' degree arc gives 9 degrees.
        NT = 10
        VSTUPNY_PARAMETER_START_POCET_BODOV = NT
        VYSTUP_ROZDELENIA_OBLUKU = PARAMETER_C_ROZBIT_NA_PRVKY(K, NT, 1)
        RET.BODY_NA_OBLUKU = VYSTUP_ROZDELENIA_OBLUKU.BODY
        POCET_BODOV = VSTUPNY_PARAMETER_START_POCET_BODOV
        ROZSTUPOVY_UHOL_PO_BODE = K.rozstupovy_uhol / POCET_BODOV

        ' MY_ALFA is reused here as the angle of START_P from the center. It reads the parameter,
        ' not RET.START_P; after a swap the two agree within 0.001.
        MY_ALFA = uhol_vektora_v_rovine360(K.X, K.Y, START_P.X, START_P.Y)

        '    8.0 | Rozbitie kruznice na p bodov
        ReDim Preserve RET.BODY_PLUS(POCET_BODOV - 1)
        For OO = 0 To RET.BODY_PLUS.Length - 1
            ' BODY_PLUS holds the middle of each step, walking from MY_ALFA towards larger angles:
            ' MY_ALFA + (OO + 0.5) * step. With MY_ALFA 0 and a 90 degree arc split in 10, the
            ' angles are 4.5, 13.5 ... 85.5.
            RET.BODY_PLUS(OO).X = K.X + COS_ALFA_ZMENENY((OO + 1) * ROZSTUPOVY_UHOL_PO_BODE + MY_ALFA - ROZSTUPOVY_UHOL_PO_BODE / 2, K.Polomer)
            RET.BODY_PLUS(OO).Y = K.Y + SIN_ALFA_ZMENENY((OO + 1) * ROZSTUPOVY_UHOL_PO_BODE + MY_ALFA - ROZSTUPOVY_UHOL_PO_BODE / 2, K.Polomer)
        Next
        ReDim Preserve RET.BODY_MINUS(POCET_BODOV - 1)
        For OO = 0 To RET.BODY_MINUS.Length - 1
            ' The same midpoints mirrored towards smaller angles: the expression reduces to
            ' MY_ALFA - (OO + 0.5) * step, so 0 and 90 degrees give -4.5, -13.5 ... -85.5.
            RET.BODY_MINUS(OO).X = K.X + COS_ALFA_ZMENENY((OO + 1) * (-1 * ROZSTUPOVY_UHOL_PO_BODE) + MY_ALFA - ROZSTUPOVY_UHOL_PO_BODE * -1 / 2, K.Polomer)
            RET.BODY_MINUS(OO).Y = K.Y + SIN_ALFA_ZMENENY((OO + 1) * (-1 * ROZSTUPOVY_UHOL_PO_BODE) + MY_ALFA - ROZSTUPOVY_UHOL_PO_BODE * -1 / 2, K.Polomer)

        Next
        '8.1 Porovnaj body body vystupneho pola body su zhodne s body pola bode zo vstupu
        NP = -1
        For OO = 0 To RET.BODY_PLUS.Length - 1
            For JT = 0 To RET.BODY_NA_OBLUKU.Length - 1
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.BODY_PLUS(OO), RET.BODY_NA_OBLUKU(JT), 0.001) = True Then
                    NP = NP + 1
                End If
            Next JT
        Next

        OV = -1
        For OO = 0 To RET.BODY_MINUS.Length - 1
            For JV = 0 To RET.BODY_NA_OBLUKU.Length - 1
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(RET.BODY_MINUS(OO), RET.BODY_NA_OBLUKU(JV), 0.001) = True Then
                    OV = OV + 1
                End If
            Next JV
        Next
        POCET_SMEROV = -1
        ' A full match on the increasing-angle side marks K as counterclockwise (G03), and a full
        ' match on the decreasing side marks it clockwise (G02). POCET_SMEROV ends at 0 only when
        ' exactly one side matched. If both match, the clockwise flags set second win, but the
        ' error at the end is still shown.
        If NP = POCET_BODOV - 1 Then
            POCET_SMEROV = POCET_SMEROV + 1
            RET.PRIMAL_C_PROTISMER_HOD_RUC = True
            RET.PRIMAL_C_SMER_HOD_RUC = False
        End If
        If OV = POCET_BODOV - 1 Then
            POCET_SMEROV = POCET_SMEROV + 1
            RET.PRIMAL_C_PROTISMER_HOD_RUC = False
            RET.PRIMAL_C_SMER_HOD_RUC = True
        End If
        ' INTERPOLACIA_PRIMAL_C keeps Nothing from the start of the function when neither side
        ' matched.
        If RET.PRIMAL_C_SMER_HOD_RUC = True And RET.PRIMAL_C_PROTISMER_HOD_RUC = False Then RET.INTERPOLACIA_PRIMAL_C = "G02"
        If RET.PRIMAL_C_SMER_HOD_RUC = False And RET.PRIMAL_C_PROTISMER_HOD_RUC = True Then RET.INTERPOLACIA_PRIMAL_C = "G03"
        '8.2 Vyhodnotenie ci primka vystupila s chyb
        If POCET_SMEROV = 0 Then
            'ZHODA MEDZI BODMI JE OK !
        Else
            ' Shown when neither or both sample directions matched. RET is still returned with
            ' whatever flags were set.
            MsgBox("CHYBA VSTUPNYCH PARAMETROCH 360")
        End If
        ' RET is returned even after any of the messages above; no error state is stored in it
        ' besides the empty or Nothing codes.
        Return RET

    End Function

End Class
