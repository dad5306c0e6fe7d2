' Provides the plane geometry behind two menu tools: splitting a line, and filling the space
' between two lines with rows. Lines are cut into equal pieces or evenly spaced points. Rows are
' built by pairing the i-th point of one line with the i-th point of the other, and each row is
' lengthened at both ends. An optional zigzag order joins each row's end to the next row's start
' with a linking segment. Other helpers lengthen lines, rotate a start point together with its
' direction point, gather all points of a profile, and collect the mutual intersections of arrays
' of lines or arcs.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by the split menu handler, together with the visibility flag and phase below.
    ''' </summary>
    Public ROZDELENIE_PRIAMOK As Boolean
    Public ROZDELENIE_PRIAMOK_PRIAMKA_INDEX As Integer
    Public ROZDELENIE_PRIAMOK_VYSTUP As VYSTUP_ROZDELENIA_PRIAMOK

#Region " ROZDEL PRIAMOK-1"

    Public ROZDELENIE_PRIAMOK_FORMULAR_VIDITELNY As Boolean

#End Region

#Region " DEFINICIA PARAMETROV"

    ''' <summary>
    ''' Reset to 0 each time the split tool is opened from the menu.
    ''' </summary>
    Public ROZDELENIE_PRIAMOK_FAZA As Integer

#End Region

    ''' <summary>
    ''' The rows-between-lines menu handler sets this and the shown flag to True, and clears the two
    ''' define flags.
    ''' </summary>
    Public FORMULAR_RIADKY_MEDZI_USECKAMI As Boolean
    Public FORMULAR_RIADKY_MEDZI_USECKAMI_ZOBRAZENY As Boolean
    Public FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_1 As Boolean
    Public FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_2 As Boolean
    ''' <summary>
    ''' Holds the first picked line. The menu handler empties it to a zero-length array so each
    ''' session starts with nothing picked.
    ''' </summary>
    Public FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_1() As USECKA
    Public FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_2() As USECKA
    Public FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP() As USECKA
    ''' <summary>
    ''' Assigned as the background image of the rows form's panel when that form is opened.
    ''' </summary>
    Public IKONA_LINES_TWO_LINES As Bitmap

    ''' <summary>
    ''' Flattens a profile into one point list. A straight object adds its two endpoints. An arc
    ''' adds the points from PARAMETER_C_ROZBIT_NA_PRVKY with arguments 36 and 1, then its start and
    ''' end points. Shared corners and arc ends can therefore appear more than once. An empty
    ''' profile returns an empty array.
    ''' </summary>
    Function VSETKY_BODY_PROFILU(ByVal P As UNIVERZALNY_PROFIL_STR) As B()
        Dim TB() As B = New B() {}

        For I As Integer = 0 To P.POLE_OBJEKTOV.Length - 1
            If P.POLE_OBJEKTOV(I).JE_L = True Then
                ReDim Preserve TB(TB.Length - 1 + 1)
                TB(TB.Length - 1) = PARAMETER_L_X1Y1(P.POLE_OBJEKTOV(I).L)
                ReDim Preserve TB(TB.Length - 1 + 1)
                TB(TB.Length - 1) = PARAMETER_L_X2Y2(P.POLE_OBJEKTOV(I).L)
            End If

            If P.POLE_OBJEKTOV(I).JE_K = True Then
                ' Only shows a message. The arc is still processed after it.
                If P.POLE_OBJEKTOV(I).K.rozstupovy_uhol > 360 Then MsgBox("interna chyba!")
                Dim ROZDELENE_K As VYSTUP_ROZDELENIA_OBLUKU = PARAMETER_C_ROZBIT_NA_PRVKY(P.POLE_OBJEKTOV(I).K, 36, 1)
                Dim K_body() As B = ROZDELENE_K.BODY
                Dim END_K_STRED() As B = New B(1) {}
                END_K_STRED(0) = PARAMETER_C_START_P(P.POLE_OBJEKTOV(I).K)
                END_K_STRED(1) = PARAMETER_C_END_P(P.POLE_OBJEKTOV(I).K)

                For X0 As Integer = 0 To K_body.Length - 1
                    ReDim Preserve TB(TB.Length - 1 + 1)
                    TB(TB.Length - 1) = K_body(X0)
                Next

                For X3 As Integer = 0 To END_K_STRED.Length - 1
                    ReDim Preserve TB(TB.Length - 1 + 1)
                    TB(TB.Length - 1) = END_K_STRED(X3)
                Next
            End If
        Next

        Return TB
    End Function

    ''' <summary>
    ''' Rotates the start point and its direction point together. It packs them into a temporary
    ''' line, passes that line to ROTUJ_PRIAMKU with UHOL and True, and unpacks the endpoints back.
    ''' The name is copied unchanged.
    ''' </summary>
    Function NATOC_NUL_BOD(ByVal NUL_P As POCIATOK_FREZOVANIA, ByVal UHOL As Double) As POCIATOK_FREZOVANIA

        Dim TL As USECKA

        'natocenie nuloveho bodu
        Dim TNUL_P As POCIATOK_FREZOVANIA
        TNUL_P.POCIATOK = NUL_P.POCIATOK
        TNUL_P.SMER = NUL_P.SMER
        TNUL_P.NAZOV = NUL_P.NAZOV

        TL.Nazov = "VEKTOR"
        TL.X1 = NUL_P.POCIATOK.X
        TL.Y1 = NUL_P.POCIATOK.Y
        TL.X2 = NUL_P.SMER.X
        TL.Y2 = NUL_P.SMER.Y
        TL = ROTUJ_PRIAMKU(TL, UHOL, True)

        TNUL_P.POCIATOK.X = TL.X1
        TNUL_P.POCIATOK.Y = TL.Y1
        TNUL_P.SMER.X = TL.X2
        TNUL_P.SMER.Y = TL.Y2

        Return TNUL_P
    End Function

    ''' <summary>
    ''' Builds rows between L1 and L2, and each row is lengthened by PRIDAVOK_NA_RIADOK at both
    ''' ends. Row i joins the i-th division point of L1 to the i-th of L2. Both lines are divided
    ''' from their own first point, so if L1 and L2 run in opposite directions the rows cross.
    ''' </summary>
    Function RIADKY_MEDZI_USECKAMI_POCTOM(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal N_RIADKOV As Integer, ByVal OPTIMALNE As Boolean, ByVal PRIDAVOK_NA_RIADOK As Double) As USECKA()
        Dim ML As USECKA 'pomocna linea
        Dim TL() As USECKA = New USECKA() {}
        Dim TLX1Y1() As B
        Dim TLX2Y2() As B
        Dim D1 As Double
        Dim D2 As Double

        D1 = DLZKA_USECKY(L1.X1, L1.Y1, L1.X2, L1.Y2)
        D2 = DLZKA_USECKY(L1.X1, L1.Y1, L1.X2, L1.Y2)

        ' The message does not stop the method. With N_RIADKOV below 1 neither branch runs, and an
        ' empty array is returned.
        If N_RIADKOV < 1 Then MsgBox("MIN POCET RIADKOV JE 1")

        ' A single row runs from the midpoint of L1 to the midpoint of L2.
        If N_RIADKOV = 1 Then
            ReDim Preserve TL(0)
            TL(0).X1 = PARAMETER_L_STRED_PRIAMKY(L1).X
            TL(0).Y1 = PARAMETER_L_STRED_PRIAMKY(L1).Y
            TL(0).X2 = PARAMETER_L_STRED_PRIAMKY(L2).X
            TL(0).Y2 = PARAMETER_L_STRED_PRIAMKY(L2).Y

            TL(0) = PREDLZ_PRIAMKU(TL(0), PRIDAVOK_NA_RIADOK, 2)
        End If
        If N_RIADKOV > 1 Then

            If OPTIMALNE = False Then
                ' Division into N_RIADKOV points includes both endpoints. The first and last rows
                ' therefore lie on the ends of L1 and L2.
                TLX1Y1 = ROZDELIT_PRIAMKU_NA_BODY(L1, N_RIADKOV)
                TLX2Y2 = ROZDELIT_PRIAMKU_NA_BODY(L2, N_RIADKOV)
                For I As Integer = 0 To TLX1Y1.Length - 1
                    ReDim Preserve TL(TL.Length - 1 + 1)
                    TL(TL.Length - 1).X1 = TLX1Y1(I).X
                    TL(TL.Length - 1).Y1 = TLX1Y1(I).Y
                    TL(TL.Length - 1).X2 = TLX2Y2(I).X
                    TL(TL.Length - 1).Y2 = TLX2Y2(I).Y

                    TL(TL.Length - 1) = PREDLZ_PRIAMKU(TL(TL.Length - 1), PRIDAVOK_NA_RIADOK, 2)
                Next
            End If

            ' Zigzag mode. The flag is flipped before each row, so row 0 runs L1 to L2, row 1 runs
            ' L2 to L1, and so on. This makes each row end on the side where the next one starts.
            If OPTIMALNE = True Then
                Dim J As Boolean = False
                TLX1Y1 = ROZDELIT_PRIAMKU_NA_BODY(L1, N_RIADKOV)
                TLX2Y2 = ROZDELIT_PRIAMKU_NA_BODY(L2, N_RIADKOV)
                For I As Integer = 0 To TLX1Y1.Length - 1

                    J = PREVRAT_JUMPER(J)

                    If J = True Then
                        ReDim Preserve TL(TL.Length - 1 + 1)
                        TL(TL.Length - 1).X1 = TLX1Y1(I).X
                        TL(TL.Length - 1).Y1 = TLX1Y1(I).Y
                        TL(TL.Length - 1).X2 = TLX2Y2(I).X
                        TL(TL.Length - 1).Y2 = TLX2Y2(I).Y
                        TL(TL.Length - 1) = PREDLZ_PRIAMKU(TL(TL.Length - 1), PRIDAVOK_NA_RIADOK, 2)
                    End If

                    If J = False Then
                        ReDim Preserve TL(TL.Length - 1 + 1)
                        TL(TL.Length - 1).X1 = TLX2Y2(I).X
                        TL(TL.Length - 1).Y1 = TLX2Y2(I).Y
                        TL(TL.Length - 1).X2 = TLX1Y1(I).X
                        TL(TL.Length - 1).Y2 = TLX1Y1(I).Y
                        TL(TL.Length - 1) = PREDLZ_PRIAMKU(TL(TL.Length - 1), PRIDAVOK_NA_RIADOK, 2)
                    End If
                Next


                ' Interleaves a MEDZIPREJAZD link from each row's end point to the next row's
                ' start point. N rows give 2N-1 segments: for N=3 the order is row, link, row,
                ' link, row. The exit before the last link keeps the index I+1 inside the array.
                Dim TLB() As USECKA = New USECKA() {}
                For I As Integer = 0 To TL.Length - 1
                    ReDim Preserve TLB(TLB.Length - 1 + 1)
                    TLB(TLB.Length - 1) = TL(I)

                    If I + 1 > TL.Length - 1 Then
                        Exit For
                    End If

                    ML.Nazov = "MEDZIPREJAZD"
                    ML.X1 = TL(I).X2
                    ML.Y1 = TL(I).Y2
                    ML.X2 = TL(I + 1).X1
                    ML.Y2 = TL(I + 1).Y1
                    ReDim Preserve TLB(TLB.Length - 1 + 1)
                    TLB(TLB.Length - 1) = ML

                Next
                TL = TLB
            End If
        End If

        Return TL
    End Function


    ''' <summary>
    ''' Opens the rows form with a clean state. The output and both picked-line arrays become
    ''' zero-length through ReDim to -1, and neither line is marked as being defined.
    ''' </summary>
    Private Sub RiadkyMedziÚsečkamiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiadkyMedziÚsečkamiToolStripMenuItem.Click
        FORMULAR_RIADKY_MEDZI_USECKAMI = True
        FORMULAR_RIADKY_MEDZI_USECKAMI_ZOBRAZENY = True
        ReDim Preserve FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(-1)
        FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_1 = False
        FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_2 = False
        ReDim Preserve FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_1(-1)
        ReDim Preserve FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_2(-1)
        Form_RIADKY_MEDZI_USECKAMI.Panel1.BackgroundImage = IKONA_LINES_TWO_LINES
        Form_RIADKY_MEDZI_USECKAMI.Show()

    End Sub

    ''' <summary>
    ''' Splits L into N segments of equal length, named SEGMENT_1 to SEGMENT_N. Each segment copies
    ''' L's color, thickness and line type. For a line of length 9 and N=3, the step D1 is 3. Every
    ''' segment is offset from its start by COS_ALFA_ZMENENY and SIN_ALFA_ZMENENY of L's angle and
    ''' D1.
    ''' </summary>
    Public Function ROZDELIT_PRIAMKU_NA_PRIAMKY(ByVal L As USECKA, ByVal N As Integer) As USECKA()
        Dim TL() As USECKA = New USECKA() {}
        Dim D1 As Double
        Dim UHOL As Double
        Dim KONCOVY_BOD As B


        ' The message does not stop the method. N=0 makes D1 divide by zero, but the loop then
        ' runs zero times and returns an empty array. N=1 returns one segment spanning L.
        If N = 0 Or N = 1 Then MsgBox("Chyba vstupnych parametrov")

        D1 = DLZKA_USECKY(L.X1, L.Y1, L.X2, L.Y2) / N
        UHOL = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
        KONCOVY_BOD.Popis = "POSLEDNY_KONCOVY_BOD"

        For I As Integer = 1 To N
            ReDim Preserve TL(TL.Length - 1 + 1)
            TL(TL.Length - 1).FARBA = L.FARBA : TL(TL.Length - 1).Hrubka_Ciary = L.Hrubka_Ciary : TL(TL.Length - 1).Typ_Ciary = L.Typ_Ciary

            If I = 1 Then
                TL(TL.Length - 1).Nazov = "SEGMENT_" & I

                TL(TL.Length - 1).X1 = L.X1
                TL(TL.Length - 1).Y1 = L.Y1
                TL(TL.Length - 1).X2 = L.X1 + COS_ALFA_ZMENENY(UHOL, D1)
                TL(TL.Length - 1).Y2 = L.Y1 + SIN_ALFA_ZMENENY(UHOL, D1)

                KONCOVY_BOD.X = TL(TL.Length - 1).X2
                KONCOVY_BOD.Y = TL(TL.Length - 1).Y2
            End If

            ' Each segment starts at the previous end point KONCOVY_BOD, so rounding builds up along the
            ' chain and the last end is not forced onto L.X2, L.Y2.
            If I > 1 Then
                TL(TL.Length - 1).Nazov = "SEGMENT_" & I

                TL(TL.Length - 1).X1 = KONCOVY_BOD.X
                TL(TL.Length - 1).Y1 = KONCOVY_BOD.Y
                TL(TL.Length - 1).X2 = KONCOVY_BOD.X + COS_ALFA_ZMENENY(UHOL, D1)
                TL(TL.Length - 1).Y2 = KONCOVY_BOD.Y + SIN_ALFA_ZMENENY(UHOL, D1)

                KONCOVY_BOD.X = TL(TL.Length - 1).X2
                KONCOVY_BOD.Y = TL(TL.Length - 1).Y2
            End If

        Next

        Return TL

    End Function

    ''' <summary>
    ''' Returns N evenly spaced points from L's start to its end, with N-1 equal gaps between them.
    ''' For length 8 and N=5, D1 is 2, and the points lie at distances 0, 2, 4, 6 and 8 along the
    ''' line.
    ''' </summary>
    Function ROZDELIT_PRIAMKU_NA_BODY(ByVal L As USECKA, ByVal N As Integer) As B()
        Dim TBODY() As B = New B() {}
        Dim DX As Double
        Dim DY As Double
        Dim D1 As Double
        Dim UHOL As Double

        ' The message does not stop the method. With N below 2 neither branch runs, and an empty
        ' array is returned.
        If N < 2 Then MsgBox("Chyba! Min počet bodov na ktore jemožno reozdelit priamku je 2!")

        If N = 2 Then
            ReDim Preserve TBODY(1)
            TBODY(0) = PARAMETER_L_X1Y1(L)
            TBODY(1) = PARAMETER_L_X2Y2(L)
        End If

        If N > 2 Then
            UHOL = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
            D1 = DLZKA_USECKY(L.X1, L.Y1, L.X2, L.Y2) / (N - 1)

            For I As Integer = 1 To N

                If I = 1 Then
                    ReDim Preserve TBODY(TBODY.Length - 1 + 1)
                    TBODY(TBODY.Length - 1) = PARAMETER_L_X1Y1(L)
                End If

                If I > 1 And I <> N Then
                    'toto interpoluje
                    ReDim Preserve TBODY(TBODY.Length - 1 + 1)
                    TBODY(TBODY.Length - 1).X = TBODY(TBODY.Length - 1 - 1).X + COS_ALFA_ZMENENY(UHOL, D1)
                    TBODY(TBODY.Length - 1).Y = TBODY(TBODY.Length - 1 - 1).Y + SIN_ALFA_ZMENENY(UHOL, D1)
                End If

                ' The last point is taken directly from L's end rather than interpolated, so any
                ' rounding drift in the middle points does not move the endpoint.
                If I = N Then
                    ReDim Preserve TBODY(TBODY.Length - 1 + 1)
                    TBODY(TBODY.Length - 1) = PARAMETER_L_X2Y2(L)
                End If

            Next
        End If

        Return TBODY


    End Function

    ''' <summary>
    ''' Lengthens L by PREDLZENIE. SMER 0 moves only the start, SMER 1 moves only the end, and SMER
    ''' 2 moves both ends, each by PREDLZENIE. Each moved point is rebuilt from the opposite
    ''' endpoint at distance old length plus PREDLZENIE. Other SMER values return only the copied
    ''' name and style, with no coordinates set.
    ''' </summary>
    Public Function PREDLZ_PRIAMKU(ByVal L As USECKA, ByVal PREDLZENIE As Double, ByVal SMER As Integer) As USECKA
        'UCEL PREDLZENIE PRIAMKY

        Dim TL As USECKA
        Dim DLZKA_NOVA As Double
        Dim DLZKA_DOTERAJSIA As Double
        Dim UHOL_LN As Double
        Dim UHOL_LS As Double
        Dim LX1Y1 As B
        Dim LX2Y2 As B


        TL.Nazov = "PREDLZENA L"
        TL.KOTVA = L.KOTVA
        TL.FARBA = L.FARBA
        TL.Hrubka_Ciary = L.Hrubka_Ciary
        TL.Typ_Ciary = L.Typ_Ciary

        If SMER = 0 Then 'SMER=0 ZNAMENA PREDLZOVANIE NA ZACIATKU V SMERE VYPOCTU UHLA U2U1
            TL.Nazov = "PREDLZENA L NA ZACIATKU"

            UHOL_LN = uhol_vektora_v_rovine360(L.X2, L.Y2, L.X1, L.Y1) 'uhol prislusny kontrolovanemu dlhsiemu segmentu

            DLZKA_DOTERAJSIA = DLZKA_USECKY(L.X1, L.Y1, L.X2, L.Y2)

            DLZKA_NOVA = DLZKA_DOTERAJSIA + PREDLZENIE

            'zmena bodu 1
            TL.X1 = L.X2 + COS_ALFA_ZMENENY(UHOL_LN, DLZKA_NOVA)
            TL.Y1 = L.Y2 + SIN_ALFA_ZMENENY(UHOL_LN, DLZKA_NOVA)

            TL.X2 = L.X2
            TL.Y2 = L.Y2

        End If

        If SMER = 1 Then 'SMER=1 ZNAMENA PREDLZOVANIE NA KONCI V SMERE VYPOCTU UHLA U1U2
            TL.Nazov = "PREDLZENA L NA KONCI"

            UHOL_LS = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2) 'uhol prislusny kontrolovanemu dlhsiemu segmentu

            DLZKA_DOTERAJSIA = DLZKA_USECKY(L.X1, L.Y1, L.X2, L.Y2)

            DLZKA_NOVA = DLZKA_DOTERAJSIA + PREDLZENIE

            'zmena bodu 2
            TL.X2 = L.X1 + COS_ALFA_ZMENENY(UHOL_LS, DLZKA_NOVA)
            TL.Y2 = L.Y1 + SIN_ALFA_ZMENENY(UHOL_LS, DLZKA_NOVA)


            TL.X1 = L.X1
            TL.Y1 = L.Y1
        End If

        ' For example, (0,0)-(10,0) with PREDLZENIE 1 gives a new length of 11 from each end. The
        ' end becomes 0+11=11 and the start becomes 10-11=-1, so the total length grows by
        ' 2*PREDLZENIE, to 12.
        If SMER = 2 Then 'SMER=2 ZNAMENA PREDLZOVANIE NA OBOCH STRANACH
            TL.Nazov = "PREDLZENA L OBOJSTRANNE"
            UHOL_LS = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2) 'uhol prislusny kontrolovanemu dlhsiemu segmentu
            UHOL_LN = uhol_vektora_v_rovine360(L.X2, L.Y2, L.X1, L.Y1)

            DLZKA_DOTERAJSIA = DLZKA_USECKY(L.X1, L.Y1, L.X2, L.Y2)

            DLZKA_NOVA = DLZKA_DOTERAJSIA + PREDLZENIE

            'zmena bodu 1
            'zmena bodu 2
            LX2Y2.Popis = "X1Y1"
            LX2Y2.X = L.X1 + COS_ALFA_ZMENENY(UHOL_LS, DLZKA_NOVA)
            LX2Y2.Y = L.Y1 + SIN_ALFA_ZMENENY(UHOL_LS, DLZKA_NOVA)

            LX1Y1.Popis = "X2Y2"
            LX1Y1.X = L.X2 + COS_ALFA_ZMENENY(UHOL_LN, DLZKA_NOVA)
            LX1Y1.Y = L.Y2 + SIN_ALFA_ZMENENY(UHOL_LN, DLZKA_NOVA)

            TL.X1 = LX1Y1.X
            TL.Y1 = LX1Y1.Y

            TL.X2 = LX2Y2.X
            TL.Y2 = LX2Y2.Y
        End If

        Return TL
    End Function

    ''' <summary>
    ''' Opens the split form, switches the split mode on, resets its phase to 0, and then calls
    ''' KRESLIC after these fields are set.
    ''' </summary>
    Private Sub RozdeliťToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RozdeliťToolStripMenuItem.Click
        Form_rozdelit_priamku.Panel1.BackgroundImage = IKONA_SELECT_LINE
        Form_rozdelit_priamku.Show()

        ROZDELENIE_PRIAMOK = True

#Region " ROZDEL PRIAMOK-2"

        ROZDELENIE_PRIAMOK_FORMULAR_VIDITELNY = True

#End Region

#Region " DEFINICIA PARAMETROV"

        ROZDELENIE_PRIAMOK_FAZA = 0

#End Region

        KRESLIC()

    End Sub

    ''' <summary>
    ''' Returns the negation of J. It is used to alternate the row direction in zigzag mode.
    ''' </summary>
    Function PREVRAT_JUMPER(ByVal J As Boolean) As Boolean
        Dim TF As Boolean

        If J = True Then TF = False
        If J = False Then TF = True

        Return TF
    End Function

    ''' <summary>
    ''' Tests every ordered pair I≠J, so each pair of lines is tested twice and a crossing is found
    ''' twice. The final duplicate removal at tolerance 0.001 collapses these copies. Fewer than two
    ''' lines give an empty result.
    ''' </summary>
    Public Function PRIESECNIKY_POLA_PRIAMOK(ByVal L() As USECKA, ByVal VYNECHAT_START_A_KONIEC_PRIAMOK As Boolean) As B()
        'ziskanie pol. priesecnikov priamych linii medzi sebou
        Dim TB() As B = New B() {}

        For I As Integer = 0 To L.Length - 1
            For J As Integer = 0 To L.Length - 1
                If I = J Then Continue For
                Dim PR As PRIESECNIK_PRIAM_PRIAM_STRIHANIE = PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(L(I), L(J))

                If PR.SKUTOCNE_SA_PRETINAJU = True Then
                    ReDim Preserve TB(TB.Length - 1 + 1)
                    ' The intersection is computed a second time here to read the point, rather
                    ' than taken from PR.
                    TB(TB.Length - 1) = PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(L(I), L(J)).PRIESECNIK_P_P
                End If
            Next
        Next


        'zmazanie pociatocnych a koncovych bodov
        If VYNECHAT_START_A_KONIEC_PRIAMOK = True Then

            Dim TK() As B = New B() {}
            Dim ZMAZOVACIE_POLE() As Integer = New Integer() {}

            For I As Integer = 0 To L.Length - 1
                ReDim Preserve TK(TK.Length - 1 + 1)
                TK(TK.Length - 1) = PARAMETER_L_X1Y1(L(I))

                ReDim Preserve TK(TK.Length - 1 + 1)
                TK(TK.Length - 1) = PARAMETER_L_X2Y2(L(I))
            Next

            ' Marks every intersection lying within 0.001 of any line endpoint. A point near
            ' several endpoints, such as a shared corner, has its index added once for each match.
            For I As Integer = 0 To TB.Length - 1
                For J As Integer = 0 To TK.Length - 1
                    'ak body su blizko seba znamena, ze body boli skutocne totozne
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(TB(I), TK(J), 0.001) = True Then
                        ReDim Preserve ZMAZOVACIE_POLE(ZMAZOVACIE_POLE.Length - 1 + 1)
                        ZMAZOVACIE_POLE(ZMAZOVACIE_POLE.Length - 1) = I
                    End If
                Next
            Next

            TB = VYMAZ_BODY(TB, ZMAZOVACIE_POLE)
        End If

        'odstranenie duplicitnych bodov
        TB = ODSTRAN_DUPLICITNE_BODY_K(TB, 0.001)

        Return TB

    End Function

    ''' <summary>
    ''' Works like the line version, but each pair of circles can yield two points, KK1 and KK2.
    ''' Each flag is tested on its own, and each ordered pair is visited twice. Duplicates are
    ''' removed at the end with tolerance 0.001.
    ''' </summary>
    Public Function PRIESECNIKY_POLA_KRUZNIC(ByVal K() As KRUH, ByVal VYNECHAT_START_A_KONIEC_KRUZNIC As Boolean) As B()
        'ziskanie pol. priesecnikov pol kruznic medzi sebou
        Dim TB() As B = New B() {}

        For I As Integer = 0 To K.Length - 1
            For J As Integer = 0 To K.Length - 1
                If I = J Then Continue For
                Dim PR As PRIESECNIK_KRUH_KRUH_STRIHANIE = PRIESECNIK_KRUH_KRUH(K(I), K(J))

                If PR.SKUTOCNE_SA_PRETINAJU_KK1 = True Then
                    ReDim Preserve TB(TB.Length - 1 + 1)
                    TB(TB.Length - 1) = PRIESECNIK_KRUH_KRUH(K(I), K(J)).KK1
                End If

                ' The intersection is recomputed for the second point. Up to four calls to
                ' PRIESECNIK_KRUH_KRUH are made per ordered pair.
                PR = PRIESECNIK_KRUH_KRUH(K(I), K(J))
                If PR.SKUTOCNE_SA_PRETINAJU_KK2 = True Then
                    ReDim Preserve TB(TB.Length - 1 + 1)
                    TB(TB.Length - 1) = PRIESECNIK_KRUH_KRUH(K(I), K(J)).KK2
                End If
            Next
        Next

        'zmazanie pociatocnych a koncovych bodov
        If VYNECHAT_START_A_KONIEC_KRUZNIC = True Then

            Dim TK() As B = New B() {}
            Dim ZMAZOVACIE_POLE() As Integer = New Integer() {}

            ' The excluded points are the start and end points of each arc, not points on its full
            ' circle.
            For I As Integer = 0 To K.Length - 1
                ReDim Preserve TK(TK.Length - 1 + 1)
                TK(TK.Length - 1) = PARAMETER_C_START_P(K(I))

                ReDim Preserve TK(TK.Length - 1 + 1)
                TK(TK.Length - 1) = PARAMETER_C_END_P(K(I))
            Next

            For I As Integer = 0 To TB.Length - 1
                For J As Integer = 0 To TK.Length - 1
                    'ak body su blizko seba znamena, ze body boli skutocne totozne
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(TB(I), TK(J), 0.001) = True Then
                        ReDim Preserve ZMAZOVACIE_POLE(ZMAZOVACIE_POLE.Length - 1 + 1)
                        ZMAZOVACIE_POLE(ZMAZOVACIE_POLE.Length - 1) = I
                    End If
                Next
            Next

            TB = VYMAZ_BODY(TB, ZMAZOVACIE_POLE)
        End If

        'odstranenie duplicitnych bodov
        TB = ODSTRAN_DUPLICITNE_BODY_K(TB, 0.001)

        Return TB

    End Function


End Class
