' Geometry helpers on Form1 that build a four-point arrowhead at a point of an arc, pick a random
' colour from a fixed palette, join two segments, and test whether two segments point in opposite
' directions. Angles come from uhol_vektora_v_rovine360, and offsets from COS_ALFA_ZMENENY and
' SIN_ALFA_ZMENENY. The ±120 and ±180 steps treat these angles as degrees. The arrowhead size
' reads the shared view state POHLAD(INDEX_POHLADU).Mierka, so that view must be set up before
' MINISIPKA_Z_OBLUKU is called. DVA_RIADKY_NAPOJENIE_PRIAMKOV reports success only through
' LEGITIMITA_VYSLEDKU, and callers must check that flag before using the other fields.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a point list in X, which MINISIPKA_Z_OBLUKU fills with four points in outline order,
    ''' plus the colour to draw the outline with.
    ''' </summary>
    Structure MINI_SIPKA_STR
        Dim X() As B
        Dim FARBA As Color
    End Structure

    ''' <summary>
    ''' Builds an arrowhead on arc X at the point PARAMETER_C_CENTER_P gives. KOLMICA builds a
    ''' segment on the line from PARAMETER_C_STRED_KRUZNICE(X) to that point, and that segment's
    ''' angle sets the direction. Three points are placed around the anchor at distance VELKOST /
    ''' Mierka. START_P and END_P only decide which way the arrow faces, through
    ''' INTERPOLACIA_SMER_HOD_RUC.
    ''' </summary>
    Function MINISIPKA_Z_OBLUKU(ByVal X As KRUH, ByVal START_P As B, ByVal END_P As B, ByVal VELKOST As Double, ByVal C As Color) As MINI_SIPKA_STR
        Dim X3 As B
        Dim STR_X As MINI_SIPKA_STR
        ' ReDim Preserve on the still unallocated array just allocates indices 0 to 3. All four
        ' are filled below, and the order of the four points is the outline order.
        ReDim Preserve STR_X.X(3)
        STR_X.FARBA = C

        ' X3 is the anchor of all three offsets, and it is also stored unchanged as X(2).
        X3 = PARAMETER_C_CENTER_P(X)

        Dim USECKA_X3STRED As USECKA
        USECKA_X3STRED = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(X), PARAMETER_C_CENTER_P(X))

        Dim JE_PO_OBLUKU_DLHA_CESTA As Boolean
        ' Stays False unless the direction result has V_SMERE_HOD_RUC True and PROTISMER_HOD_RUC
        ' False. If both flags are True or both are False, neither test matches, so the default
        ' False selects TYP_KOLMICE 1.
        JE_PO_OBLUKU_DLHA_CESTA = False

        ' INTERPOLACIA_SMER_HOD_RUC is evaluated four times with the same arguments. Each
        ' condition reads the two flags from separate calls.
        If INTERPOLACIA_SMER_HOD_RUC(X, START_P, END_P).V_SMERE_HOD_RUC = True And INTERPOLACIA_SMER_HOD_RUC(X, START_P, END_P).PROTISMER_HOD_RUC = False Then
            JE_PO_OBLUKU_DLHA_CESTA = True
        End If
        If INTERPOLACIA_SMER_HOD_RUC(X, START_P, END_P).V_SMERE_HOD_RUC = False And INTERPOLACIA_SMER_HOD_RUC(X, START_P, END_P).PROTISMER_HOD_RUC = True Then
            JE_PO_OBLUKU_DLHA_CESTA = False
        End If

        Dim KOLMICA_Z_STREDU_KRUZNICE As USECKA
        ' The default 0 is always overwritten, because exactly one of the two checks below matches
        ' a Boolean.
        Dim TYP_KOLMICE As Integer = 0

        ' TYP_KOLMICE is 0 for the True case and 1 otherwise. It is the only KOLMICA argument that depends
        ' on the arc's direction.
        If JE_PO_OBLUKU_DLHA_CESTA = True Then
            TYP_KOLMICE = 0
        End If
        If JE_PO_OBLUKU_DLHA_CESTA = False Then
            TYP_KOLMICE = 1
        End If
        ' Only this segment's direction is used below, so a KOLMICA result with its ends swapped
        ' would turn the arrow by half a turn.
        KOLMICA_Z_STREDU_KRUZNICE = KOLMICA(USECKA_X3STRED, False, True, False, False, False, False, 20, 0, TYP_KOLMICE)

        Dim ROTACIA_SIPKY As Double
        ' The angle runs from (X1,Y1) to (X2,Y2) of the KOLMICA segment.
        ROTACIA_SIPKY = uhol_vektora_v_rovine360(KOLMICA_Z_STREDU_KRUZNICE.X1, KOLMICA_Z_STREDU_KRUZNICE.Y1, KOLMICA_Z_STREDU_KRUZNICE.X2, KOLMICA_Z_STREDU_KRUZNICE.Y2)

        ' Arm length is VELKOST divided by the current view's Mierka, so VELKOST 10 with Mierka 2
        ' passes 5. Mierka must not be zero, because Double division then gives infinite offsets.
        STR_X.X(0).X = X3.X + COS_ALFA_ZMENENY(ROTACIA_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
        STR_X.X(0).Y = X3.Y + SIN_ALFA_ZMENENY(ROTACIA_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
        ' The outer points sit at angles R, R+120 and R-120, for example 90, 210 and -30 when R is
        ' 90. The outline therefore runs from point 0 to point 1, in to X3, and out to point 3.
        STR_X.X(1).X = X3.X + COS_ALFA_ZMENENY(ROTACIA_SIPKY + 120, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
        STR_X.X(1).Y = X3.Y + SIN_ALFA_ZMENENY(ROTACIA_SIPKY + 120, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
        STR_X.X(2).X = X3.X
        STR_X.X(2).Y = X3.Y
        STR_X.X(3).X = X3.X + COS_ALFA_ZMENENY(ROTACIA_SIPKY - 120, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
        STR_X.X(3).Y = X3.Y + SIN_ALFA_ZMENENY(ROTACIA_SIPKY - 120, VELKOST / POHLAD(INDEX_POHLADU).Mierka)

        Return STR_X

    End Function

    ''' <summary>
    ''' Returns one of fifteen distinct fixed colours. The array is rebuilt on every call. Rnd draws
    ''' from the shared Visual Basic generator, so each call advances that generator and the colours
    ''' follow its current seed.
    ''' </summary>
    Function NAHODNA_ZAKLADNA_FARBA() As Color
        ' C(14) declares indices 0 to 14, which is 15 slots and matches the factor 15 in the Rnd
        ' line. Adding a colour means raising both numbers.
        Dim C(14) As Color

        C(0) = (Color.Red)
        C(1) = (Color.Yellow)
        C(2) = (Color.Orange)
        C(3) = (Color.Blue)
        C(4) = (Color.Green)
        C(5) = (Color.Gray)
        C(6) = (Color.Black)
        C(7) = (Color.LimeGreen)
        C(8) = (Color.Purple)
        C(9) = (Color.HotPink)
        C(10) = (Color.Brown)
        C(11) = (Color.LightSkyBlue)
        C(12) = (Color.DarkBlue)
        C(13) = (Color.Coral)
        C(14) = (Color.DarkGray)

        Dim INT_R As Integer
        ' Rnd returns a value in [0, 1), so 15 * Rnd() lies in [0, 15) and Int gives 0 to 14.
        ' Every entry of C can be chosen.
        INT_R = VB.Int(15 * Rnd())

        NAHODNA_ZAKLADNA_FARBA = (C(INT_R))
    End Function

    ''' <summary>
    ''' Joins two segments. The full-join path runs when each start point lies within 0.001 of the
    ''' point priesecnik finds from the other segment's KOLMICA line. Otherwise the partial path
    ''' runs when exactly one segment reaches its crossed point along L1's angle. Every successful
    ''' branch builds the same shape: both outputs start at their chosen start points and run along
    ''' L1's angle for the longer length. A segment joins their ends, and UPRAVENA_L2 then goes
    ''' through PREVRAT_PRIAMKU.
    ''' </summary>
    Function DVA_RIADKY_NAPOJENIE_PRIAMKOV(ByVal L1 As USECKA, ByVal L2 As USECKA) As VYSTUP_NAPOJENIE_PRIAMOK
        Dim NP As VYSTUP_NAPOJENIE_PRIAMOK
        NP.UPRAVENA_L1 = Nothing
        NP.UPRAVENA_L2 = Nothing
        NP.NAPOJENIE_USECKA = Nothing
        NP.NAPOJENIE_KRUZNICA = Nothing
        ' When no branch returns, callers get this reset result with LEGITIMITA_VYSLEDKU False. No
        ' path changes NAPOJENIE_JE_NA_PRIAMO or NAPOJENIE_JE_PLYNULE from these values.
        NP.LEGITIMITA_VYSLEDKU = False
        NP.NAPOJENIE_JE_NA_PRIAMO = True
        NP.NAPOJENIE_JE_PLYNULE = False
        NP.KOLMICA = Nothing

        Dim ROTACIA_USECKY_L1 As Double
        ' Every output point, NP.KOLMICA included, is laid along this one angle. L2's own angle is
        ' never used to place output points.
        ROTACIA_USECKY_L1 = uhol_vektora_v_rovine360(L1.X1, L1.Y1, L1.X2, L1.Y2)

        Dim B1, B2 As B
        ' za B1 sa da parameter L1 par je B2 parameter L2
        B1 = PARAMETER_L_X1Y1(L1)
        ' B1 and B2 are used only in the full-join test.
        B2 = PARAMETER_L_X1Y1(L2)

        Dim L1_PRIAMKA As USECKA
        Dim L2_PRIAMKA As USECKA

        L1_PRIAMKA = KOLMICA(L1, True, False, False, False, False, False, 20, 20, 2)
        ' Both lines use identical KOLMICA options, so they differ only in the segment they are
        ' built from.
        L2_PRIAMKA = KOLMICA(L2, True, False, False, False, False, False, 20, 20, 2)

        Dim L1_PRIESREDOVANY_PRIESECNIK As B
        Dim L2_PRIESREDOVANY_PRIESECNIK As B

        ' The names cross over. L1_PRIESREDOVANY_PRIESECNIK comes from L1's line meeting L2, and
        ' it is compared with B2 and used on L2's side. The other point works the same way the
        ' other round.
        L1_PRIESREDOVANY_PRIESECNIK = priesecnik(L1_PRIAMKA, L2)
        L2_PRIESREDOVANY_PRIESECNIK = priesecnik(L2_PRIAMKA, L1)

        ' Both start points must match within 0.001. If only one matches, control drops to the
        ' partial path.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B1, L2_PRIESREDOVANY_PRIESECNIK, 0.001) = True And BODY_POROVNAJ_CI_SU_V_TOLERNACII(B2, L1_PRIESREDOVANY_PRIESECNIK, 0.001) = True Then
            ' USECKY SU PLNE NAVZAJOM NAPOJENE 
            Dim DLZKA_U1, DLZKA_U2 As Double
            DLZKA_U1 = DLZKA_USECKY(L1.X1, L1.Y1, L1.X2, L1.Y2)
            DLZKA_U2 = DLZKA_USECKY(L2.X1, L2.Y1, L2.X2, L2.Y2)

            ' The three branches differ only in the length used. Equal lengths or a longer L1 use
            ' DLZKA_U1, and a longer L2 uses DLZKA_U2, so both outputs get the longer length:
            ' lengths 5 and 8 make both 8. A NaN length fails all three tests and falls through to
            ' the partial path.
            If DVE_HODNOTY_ROVNOST(DLZKA_U1, DLZKA_U2, 0.001) = True Then
                'DLZKY SU ROVNAKE LEN ICH SMER JE PROTIROVNOSTENNY
                ' USECKA L2 SA MUSI OTOCIT
                NP.UPRAVENA_L1.X1 = L1.X1
                NP.UPRAVENA_L1.Y1 = L1.Y1
                ' UPRAVENA_L1 keeps L1's start and angle, and only its length can change.
                NP.UPRAVENA_L1.X2 = L1.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U1)
                NP.UPRAVENA_L1.Y2 = L1.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U1)

                NP.UPRAVENA_L2.X1 = L2.X1
                NP.UPRAVENA_L2.Y1 = L2.Y1
                ' L2 is rebuilt from its own start but along L1's angle. Before the flip, both
                ' outputs therefore point the same way with the same offset.
                NP.UPRAVENA_L2.X2 = L2.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U1)
                NP.UPRAVENA_L2.Y2 = L2.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U1)

                ' NAPOJENIE USECKA JE ROVNAKA A NEUPRAVENA
                NP.NAPOJENIE_USECKA.X1 = NP.UPRAVENA_L1.X2
                NP.NAPOJENIE_USECKA.Y1 = NP.UPRAVENA_L1.Y2
                ' With A as L1's start, B as L2's start and the shared offset v, the outputs are A
                ' to A+v and B to B+v. This segment, A+v to B+v, makes the third side of a
                ' parallelogram.
                NP.NAPOJENIE_USECKA.X2 = NP.UPRAVENA_L2.X2
                NP.NAPOJENIE_USECKA.Y2 = NP.UPRAVENA_L2.Y2
                Dim BSTRED As B
                BSTRED = PARAMETER_L_STRED_PRIAMKY(NP.NAPOJENIE_USECKA)
                ' NP.KOLMICA starts at the point PARAMETER_L_STRED_PRIAMKY gives for the joining
                ' segment. It runs a fixed 20 along L1's angle, not scaled by Mierka.
                NP.KOLMICA.X1 = BSTRED.X
                NP.KOLMICA.Y1 = BSTRED.Y
                NP.KOLMICA.X2 = NP.KOLMICA.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                NP.KOLMICA.Y2 = NP.KOLMICA.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                ' otocenie priamky L2 ktora ma byt v tvare ako priamka L1 do opacneho smeru
                NP.UPRAVENA_L2 = PREVRAT_PRIAMKU(NP.UPRAVENA_L2)

                ' The flip just above must stay after NAPOJENIE_USECKA has read UPRAVENA_L2.X2 and
                ' Y2. Moved earlier, it would hand the joining segment whatever PREVRAT_PRIAMKU
                ' leaves in those fields.
                NP.LEGITIMITA_VYSLEDKU = True
                Return NP

            ElseIf DLZKA_U1 > DLZKA_U2 Then
                'L1 je dlhsi
                NP.UPRAVENA_L1.X1 = L1.X1
                ' Same construction as the equal-length branch, so a change to one branch must be
                ' copied into all six.
                NP.UPRAVENA_L1.Y1 = L1.Y1
                NP.UPRAVENA_L1.X2 = L1.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U1)
                NP.UPRAVENA_L1.Y2 = L1.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U1)

                NP.UPRAVENA_L2.X1 = L2.X1
                NP.UPRAVENA_L2.Y1 = L2.Y1
                NP.UPRAVENA_L2.X2 = L2.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U1)
                NP.UPRAVENA_L2.Y2 = L2.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U1)

                NP.NAPOJENIE_USECKA.X1 = NP.UPRAVENA_L1.X2
                NP.NAPOJENIE_USECKA.Y1 = NP.UPRAVENA_L1.Y2
                NP.NAPOJENIE_USECKA.X2 = NP.UPRAVENA_L2.X2
                NP.NAPOJENIE_USECKA.Y2 = NP.UPRAVENA_L2.Y2
                Dim BSTRED As B
                BSTRED = PARAMETER_L_STRED_PRIAMKY(NP.NAPOJENIE_USECKA)
                NP.KOLMICA.X1 = BSTRED.X
                NP.KOLMICA.Y1 = BSTRED.Y
                NP.KOLMICA.X2 = NP.KOLMICA.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                NP.KOLMICA.Y2 = NP.KOLMICA.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                ' otocenie priamky L2 ktora ma byt v tvare ako priamka L1 do opacneho smeru
                NP.UPRAVENA_L2 = PREVRAT_PRIAMKU(NP.UPRAVENA_L2)

                NP.LEGITIMITA_VYSLEDKU = True
                Return NP

            ElseIf DLZKA_U1 < DLZKA_U2 Then
                'L2 je dlhsi 
                NP.UPRAVENA_L1.X1 = L1.X1
                NP.UPRAVENA_L1.Y1 = L1.Y1
                ' DLZKA_U2 is the longer length here, so L1's output is stretched to L2's length.
                NP.UPRAVENA_L1.X2 = L1.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U2)
                NP.UPRAVENA_L1.Y2 = L1.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U2)

                NP.UPRAVENA_L2.X1 = L2.X1
                NP.UPRAVENA_L2.Y1 = L2.Y1
                NP.UPRAVENA_L2.X2 = L2.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U2)
                NP.UPRAVENA_L2.Y2 = L2.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_U2)

                NP.NAPOJENIE_USECKA.X1 = NP.UPRAVENA_L1.X2
                NP.NAPOJENIE_USECKA.Y1 = NP.UPRAVENA_L1.Y2
                NP.NAPOJENIE_USECKA.X2 = NP.UPRAVENA_L2.X2
                NP.NAPOJENIE_USECKA.Y2 = NP.UPRAVENA_L2.Y2
                Dim BSTRED As B
                BSTRED = PARAMETER_L_STRED_PRIAMKY(NP.NAPOJENIE_USECKA)
                NP.KOLMICA.X1 = BSTRED.X
                NP.KOLMICA.Y1 = BSTRED.Y
                NP.KOLMICA.X2 = NP.KOLMICA.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                NP.KOLMICA.Y2 = NP.KOLMICA.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                ' otocenie priamky L2 ktora ma byt v tvare ako priamka L1 do opacneho smeru
                NP.UPRAVENA_L2 = PREVRAT_PRIAMKU(NP.UPRAVENA_L2)

                NP.LEGITIMITA_VYSLEDKU = True
                Return NP
            End If

        End If

        ' USECKY SU NAVZAJOM NAPOJENE LEN CIASTOCNE SU ZVETSENE

        Dim U_L1 As USECKA
        ' U_L1 runs from L1's start to the crossed point tested against B1. Its Nazov is set, but
        ' only its angle is used.
        With U_L1
            .Nazov = "SPOJNICA L1"
            .X1 = L1.X1
            .Y1 = L1.Y1
            .X2 = L2_PRIESREDOVANY_PRIESECNIK.X
            .Y2 = L2_PRIESREDOVANY_PRIESECNIK.Y
        End With
        Dim U_L2 As USECKA
        ' U_L2 runs from L2's start to the other crossed point.
        With U_L2
            .Nazov = "SPOJNICA L2"
            .X1 = L2.X1
            .Y1 = L2.Y1
            .X2 = L1_PRIESREDOVANY_PRIESECNIK.X
            .Y2 = L1_PRIESREDOVANY_PRIESECNIK.Y
        End With

        Dim ROTACIA_USECKY_U1, ROTACIA_USECKY_U2 As Double
        ROTACIA_USECKY_U1 = uhol_vektora_v_rovine360(U_L1.X1, U_L1.Y1, U_L1.X2, U_L1.Y2)
        ROTACIA_USECKY_U2 = uhol_vektora_v_rovine360(U_L2.X1, U_L2.Y1, U_L2.X2, U_L2.Y2)

        Dim JE_NAPOJENA1, JE_NAPOJENA2 As Boolean
        ' Both tests compare against L1's angle, so JE_NAPOJENA2 asks whether L2's start reaches
        ' its crossed point along L1's direction, not along L2's.
        JE_NAPOJENA1 = ROVNOST_UHLOV(ROTACIA_USECKY_L1, ROTACIA_USECKY_U1)
        JE_NAPOJENA2 = ROVNOST_UHLOV(ROTACIA_USECKY_L1, ROTACIA_USECKY_U2)

        ' Exactly one flag must be True. If both are True or both are False, both blocks are
        ' skipped.
        If JE_NAPOJENA1 = True And JE_NAPOJENA2 = False Then
            Dim L1_V As USECKA
            ' L1 is used unchanged. L2 is replaced by a segment from L1_PRIESREDOVANY_PRIESECNIK
            ' to L2's own end point.
            L1_V = L1

            Dim L2_V As USECKA
            With L2_V
                .Nazov = "L2_UPRAVENA"
                .X1 = L1_PRIESREDOVANY_PRIESECNIK.X
                .Y1 = L1_PRIESREDOVANY_PRIESECNIK.Y
                .X2 = L2.X2
                .Y2 = L2.Y2
            End With
            Dim DLZKA_V1, DLZKA_V2 As Double
            DLZKA_V1 = DLZKA_USECKY(L1_V.X1, L1_V.Y1, L1_V.X2, L1_V.Y2)
            DLZKA_V2 = DLZKA_USECKY(L2_V.X1, L2_V.Y1, L2_V.X2, L2_V.Y2)
            ' Same longer-length rule as the full-join path. For example, V1 6 and V2 4 give both
            ' outputs length 6, with the L2 output starting at the crossed point.
            If DVE_HODNOTY_ROVNOST(DLZKA_V1, DLZKA_V2, 0.001) = True Then
                'DLZKY SU ROVNAKE LEN ICH SMER JE PROTIROVNOSTENNY
                ' USECKA L2 SA MUSI OTOCIT 
                NP.UPRAVENA_L1.X1 = L1_V.X1
                NP.UPRAVENA_L1.Y1 = L1_V.Y1
                NP.UPRAVENA_L1.X2 = NP.UPRAVENA_L1.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)
                NP.UPRAVENA_L1.Y2 = NP.UPRAVENA_L1.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)

                NP.UPRAVENA_L2.X1 = L2_V.X1
                NP.UPRAVENA_L2.Y1 = L2_V.Y1
                ' UPRAVENA_L2 starts at the crossed point and follows L1's angle. It does not run
                ' back toward L2's original end.
                NP.UPRAVENA_L2.X2 = NP.UPRAVENA_L2.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)
                NP.UPRAVENA_L2.Y2 = NP.UPRAVENA_L2.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)

                ' NAPOJENIE USECKA JE ROVNAKA A NEUPRAVENA
                NP.NAPOJENIE_USECKA.X1 = NP.UPRAVENA_L1.X2
                NP.NAPOJENIE_USECKA.Y1 = NP.UPRAVENA_L1.Y2
                NP.NAPOJENIE_USECKA.X2 = NP.UPRAVENA_L2.X2
                NP.NAPOJENIE_USECKA.Y2 = NP.UPRAVENA_L2.Y2
                Dim BSTRED As B
                BSTRED = PARAMETER_L_STRED_PRIAMKY(NP.NAPOJENIE_USECKA)
                NP.KOLMICA.X1 = BSTRED.X
                NP.KOLMICA.Y1 = BSTRED.Y
                NP.KOLMICA.X2 = NP.KOLMICA.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                NP.KOLMICA.Y2 = NP.KOLMICA.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                ' otocenie priamky L2 ktora ma byt v tvare ako priamka L1 do opacneho smeru
                NP.UPRAVENA_L2 = PREVRAT_PRIAMKU(NP.UPRAVENA_L2)

                ' As in every successful branch, PREVRAT_PRIAMKU has just run on UPRAVENA_L2,
                ' after the joining segment took its end point.
                NP.LEGITIMITA_VYSLEDKU = True
                Return NP
            ElseIf DLZKA_V1 > DLZKA_V2 Then
                'L1 je dlhsi
                NP.UPRAVENA_L1.X1 = L1_V.X1
                NP.UPRAVENA_L1.Y1 = L1_V.Y1
                ' Identical to the equal-length block above apart from the length variable.
                NP.UPRAVENA_L1.X2 = NP.UPRAVENA_L1.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)
                NP.UPRAVENA_L1.Y2 = NP.UPRAVENA_L1.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)

                NP.UPRAVENA_L2.X1 = L2_V.X1
                NP.UPRAVENA_L2.Y1 = L2_V.Y1
                NP.UPRAVENA_L2.X2 = NP.UPRAVENA_L2.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)
                NP.UPRAVENA_L2.Y2 = NP.UPRAVENA_L2.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)

                NP.NAPOJENIE_USECKA.X1 = NP.UPRAVENA_L1.X2
                NP.NAPOJENIE_USECKA.Y1 = NP.UPRAVENA_L1.Y2
                NP.NAPOJENIE_USECKA.X2 = NP.UPRAVENA_L2.X2
                NP.NAPOJENIE_USECKA.Y2 = NP.UPRAVENA_L2.Y2
                Dim BSTRED As B
                BSTRED = PARAMETER_L_STRED_PRIAMKY(NP.NAPOJENIE_USECKA)
                NP.KOLMICA.X1 = BSTRED.X
                NP.KOLMICA.Y1 = BSTRED.Y
                NP.KOLMICA.X2 = NP.KOLMICA.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                NP.KOLMICA.Y2 = NP.KOLMICA.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                ' otocenie priamky L2 ktora ma byt v tvare ako priamka L1 do opacneho smeru
                NP.UPRAVENA_L2 = PREVRAT_PRIAMKU(NP.UPRAVENA_L2)

                NP.LEGITIMITA_VYSLEDKU = True
                Return NP

            ElseIf DLZKA_V1 < DLZKA_V2 Then
                'L2 je dlhsi
                NP.UPRAVENA_L1.X1 = L1_V.X1
                NP.UPRAVENA_L1.Y1 = L1_V.Y1
                ' DLZKA_V2 is the longer length, so the unchanged L1 is stretched to the trimmed
                ' L2's length.
                NP.UPRAVENA_L1.X2 = NP.UPRAVENA_L1.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V2)
                NP.UPRAVENA_L1.Y2 = NP.UPRAVENA_L1.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V2)

                NP.UPRAVENA_L2.X1 = L2_V.X1
                NP.UPRAVENA_L2.Y1 = L2_V.Y1
                NP.UPRAVENA_L2.X2 = NP.UPRAVENA_L2.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V2)
                NP.UPRAVENA_L2.Y2 = NP.UPRAVENA_L2.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V2)

                NP.NAPOJENIE_USECKA.X1 = NP.UPRAVENA_L1.X2
                NP.NAPOJENIE_USECKA.Y1 = NP.UPRAVENA_L1.Y2
                NP.NAPOJENIE_USECKA.X2 = NP.UPRAVENA_L2.X2
                NP.NAPOJENIE_USECKA.Y2 = NP.UPRAVENA_L2.Y2
                Dim BSTRED As B
                BSTRED = PARAMETER_L_STRED_PRIAMKY(NP.NAPOJENIE_USECKA)
                NP.KOLMICA.X1 = BSTRED.X
                NP.KOLMICA.Y1 = BSTRED.Y
                NP.KOLMICA.X2 = NP.KOLMICA.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                NP.KOLMICA.Y2 = NP.KOLMICA.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                ' otocenie priamky L2 ktora ma byt v tvare ako priamka L1 do opacneho smeru
                NP.UPRAVENA_L2 = PREVRAT_PRIAMKU(NP.UPRAVENA_L2)

                NP.LEGITIMITA_VYSLEDKU = True
                Return NP

            End If
        End If
        ' USECKA L2 JE NAPOJENA
        If JE_NAPOJENA1 = False And JE_NAPOJENA2 = True Then

            ' Mirror of the previous block. L1 is cut to start at L2_PRIESREDOVANY_PRIESECNIK and
            ' keep its end point, and L2 is used unchanged.
            Dim L1_V As USECKA
            With L1_V
                .Nazov = "L1_UPRAVENA"
                .X1 = L2_PRIESREDOVANY_PRIESECNIK.X
                .Y1 = L2_PRIESREDOVANY_PRIESECNIK.Y
                .X2 = L1.X2
                .Y2 = L1.Y2
            End With
            Dim L2_V As USECKA
            L2_V = L2

            Dim DLZKA_V1, DLZKA_V2 As Double
            DLZKA_V1 = DLZKA_USECKY(L1_V.X1, L1_V.Y1, L1_V.X2, L1_V.Y2)
            DLZKA_V2 = DLZKA_USECKY(L2_V.X1, L2_V.Y1, L2_V.X2, L2_V.Y2)

            ' Lengths now come from the trimmed L1 and the whole L2, and the longer one again sets
            ' both outputs.
            If DVE_HODNOTY_ROVNOST(DLZKA_V1, DLZKA_V2, 0.001) = True Then
                'DLZKY SU ROVNAKE LEN ICH SMER JE PROTIROVNOSTENNY
                ' USECKA L2 SA MUSI OTOCIT
                NP.UPRAVENA_L1.X1 = L1_V.X1
                NP.UPRAVENA_L1.Y1 = L1_V.Y1
                NP.UPRAVENA_L1.X2 = NP.UPRAVENA_L1.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)
                NP.UPRAVENA_L1.Y2 = NP.UPRAVENA_L1.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)

                NP.UPRAVENA_L2.X1 = L2_V.X1
                NP.UPRAVENA_L2.Y1 = L2_V.Y1
                ' L2's output still follows L1's angle, even though L2 is the segment that passed
                ' the angle test.
                NP.UPRAVENA_L2.X2 = NP.UPRAVENA_L2.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)
                NP.UPRAVENA_L2.Y2 = NP.UPRAVENA_L2.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)

                ' NAPOJENIE USECKA JE ROVNAKA A NEUPRAVENA
                NP.NAPOJENIE_USECKA.X1 = NP.UPRAVENA_L1.X2
                NP.NAPOJENIE_USECKA.Y1 = NP.UPRAVENA_L1.Y2
                NP.NAPOJENIE_USECKA.X2 = NP.UPRAVENA_L2.X2
                NP.NAPOJENIE_USECKA.Y2 = NP.UPRAVENA_L2.Y2
                Dim BSTRED As B
                BSTRED = PARAMETER_L_STRED_PRIAMKY(NP.NAPOJENIE_USECKA)
                NP.KOLMICA.X1 = BSTRED.X
                NP.KOLMICA.Y1 = BSTRED.Y
                NP.KOLMICA.X2 = NP.KOLMICA.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                NP.KOLMICA.Y2 = NP.KOLMICA.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                ' otocenie priamky L2 ktora ma byt v tvare ako priamka L1 do opacneho smeru
                NP.UPRAVENA_L2 = PREVRAT_PRIAMKU(NP.UPRAVENA_L2)

                NP.LEGITIMITA_VYSLEDKU = True
                Return NP
            ElseIf DLZKA_V1 > DLZKA_V2 Then
                'L1 je dlhsi
                NP.UPRAVENA_L1.X1 = L1_V.X1
                NP.UPRAVENA_L1.Y1 = L1_V.Y1
                ' Same construction as the other branches, so changes must be copied into all six.
                NP.UPRAVENA_L1.X2 = NP.UPRAVENA_L1.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)
                NP.UPRAVENA_L1.Y2 = NP.UPRAVENA_L1.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)

                NP.UPRAVENA_L2.X1 = L2_V.X1
                NP.UPRAVENA_L2.Y1 = L2_V.Y1
                NP.UPRAVENA_L2.X2 = NP.UPRAVENA_L2.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)
                NP.UPRAVENA_L2.Y2 = NP.UPRAVENA_L2.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V1)

                NP.NAPOJENIE_USECKA.X1 = NP.UPRAVENA_L1.X2
                NP.NAPOJENIE_USECKA.Y1 = NP.UPRAVENA_L1.Y2
                NP.NAPOJENIE_USECKA.X2 = NP.UPRAVENA_L2.X2
                NP.NAPOJENIE_USECKA.Y2 = NP.UPRAVENA_L2.Y2
                Dim BSTRED As B
                BSTRED = PARAMETER_L_STRED_PRIAMKY(NP.NAPOJENIE_USECKA)
                NP.KOLMICA.X1 = BSTRED.X
                NP.KOLMICA.Y1 = BSTRED.Y
                NP.KOLMICA.X2 = NP.KOLMICA.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                NP.KOLMICA.Y2 = NP.KOLMICA.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                ' otocenie priamky L2 ktora ma byt v tvare ako priamka L1 do opacneho smeru
                NP.UPRAVENA_L2 = PREVRAT_PRIAMKU(NP.UPRAVENA_L2)

                NP.LEGITIMITA_VYSLEDKU = True
                Return NP
            ElseIf DLZKA_V1 < DLZKA_V2 Then
                'L2 je dlhsi
                NP.UPRAVENA_L1.X1 = L1_V.X1
                NP.UPRAVENA_L1.Y1 = L1_V.Y1
                NP.UPRAVENA_L1.X2 = NP.UPRAVENA_L1.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V2)
                ' DLZKA_V2 is the whole L2's length here, and it is applied to both outputs.
                NP.UPRAVENA_L1.Y2 = NP.UPRAVENA_L1.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V2)

                NP.UPRAVENA_L2.X1 = L2_V.X1
                NP.UPRAVENA_L2.Y1 = L2_V.Y1
                NP.UPRAVENA_L2.X2 = NP.UPRAVENA_L2.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V2)
                NP.UPRAVENA_L2.Y2 = NP.UPRAVENA_L2.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, DLZKA_V2)

                NP.NAPOJENIE_USECKA.X1 = NP.UPRAVENA_L1.X2
                NP.NAPOJENIE_USECKA.Y1 = NP.UPRAVENA_L1.Y2
                NP.NAPOJENIE_USECKA.X2 = NP.UPRAVENA_L2.X2
                NP.NAPOJENIE_USECKA.Y2 = NP.UPRAVENA_L2.Y2
                Dim BSTRED As B
                BSTRED = PARAMETER_L_STRED_PRIAMKY(NP.NAPOJENIE_USECKA)
                NP.KOLMICA.X1 = BSTRED.X
                NP.KOLMICA.Y1 = BSTRED.Y
                NP.KOLMICA.X2 = NP.KOLMICA.X1 + COS_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                NP.KOLMICA.Y2 = NP.KOLMICA.Y1 + SIN_ALFA_ZMENENY(ROTACIA_USECKY_L1, 20)
                ' otocenie priamky L2 ktora ma byt v tvare ako priamka L1 do opacneho smeru
                NP.UPRAVENA_L2 = PREVRAT_PRIAMKU(NP.UPRAVENA_L2)

                NP.LEGITIMITA_VYSLEDKU = True
                Return NP

            End If
        End If

        ' Reached when both flags match, or when lengths compare as NaN. NP still holds the reset
        ' values, with LEGITIMITA_VYSLEDKU False.
        Return NP
    End Function

    ''' <summary>
    ''' Returns True when the two segments' angles differ by 180 within the 0.001 tolerance passed
    ''' to DVE_HODNOTY_ROVNOST. For example, angles 30 and 210 give True, while 30 and 30, or 30 and
    ''' 200, give False.
    ''' </summary>
    Function ZISTI_CI_SU_SMERY_PRIAMOK_PREVATENE(ByVal L1 As USECKA, ByVal L2 As USECKA) As Boolean
        ' Starts False. Any one of the four checks below can set it True, and none sets it back.
        ZISTI_CI_SU_SMERY_PRIAMOK_PREVATENE = False

        Dim UL1, UL2 As Double
        UL1 = uhol_vektora_v_rovine360(L1.X1, L1.Y1, L1.X2, L1.Y2)
        UL2 = uhol_vektora_v_rovine360(L2.X1, L2.Y1, L2.X2, L2.Y2)

        ' Sums are not wrapped back into one turn, so both +180 and -180 are tried. For 10 and
        ' 190, the match comes through UL1 = UL2 - 180, because UL2 + 180 gives 370.
        If DVE_HODNOTY_ROVNOST(UL1, UL2 + 180, 0.001) = True Then
            ZISTI_CI_SU_SMERY_PRIAMOK_PREVATENE = True
        End If
        If DVE_HODNOTY_ROVNOST(UL1, UL2 - 180, 0.001) = True Then
            ZISTI_CI_SU_SMERY_PRIAMOK_PREVATENE = True
        End If
        If DVE_HODNOTY_ROVNOST(UL2, UL1 + 180, 0.001) = True Then
            ZISTI_CI_SU_SMERY_PRIAMOK_PREVATENE = True
        End If
        If DVE_HODNOTY_ROVNOST(UL2, UL1 - 180, 0.001) = True Then
            ZISTI_CI_SU_SMERY_PRIAMOK_PREVATENE = True
        End If

    End Function


End Class
