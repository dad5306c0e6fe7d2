' Takes the user's input for new geometry, converts it from the current view's shifted and rotated
' frame into stored coordinates, and appends the results to the shared arrays BOD and KRUZNICA.
' The current view is always POHLAD(INDEX_POHLADU): its X and Y give the origin, Uhol the rotation
' and Mierka the scale that picks the snapping step. The dialog forms first read data out through
' methods such as VRAT_BODY, PRIESECNIK_BOD_VKLADAJ_PRIAMKY and
' NACITAJ_PRIAMKY_PRE_EKVIISTANTU_DO_RoSIRENYCH_USECIEK, then send their results back through the
' setter methods. Most setters then call KRESLIC. The intersection, parallel-test and offset
' routines all share one rule: each segment is reduced to a difference vector that points into the
' upper half-plane.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public FARBA_POZADIA As Color
    Public MYS As MYS_PANEL
    ''' <summary>
    ''' Only FARBA is written in this file, through zmen_premennu_farba_vloz_bod.
    ''' </summary>
    Public BOD_VLOZENIE As B
    Public formular_aktivny As Boolean
    Public formular_aktivny_vloz_usecka As Boolean
    ''' <summary>
    ''' VLOZ_BODY_USECKY replaces this with the caller's array, so both refer to the same array.
    ''' </summary>
    Public USECKA_VLOZENIE() As USECKA
    Public USECKA_FARBA As Color
    Public USECKA_HRUBKA As Integer
    Public USECKA_TYP_CIARY As Drawing2D.DashStyle
    Public formular_vloz_priesecnik As Boolean
    Public formular_vloz_priesecnik_body_alebo_ostrihat As Boolean
    ''' <summary>
    ''' VLOZ_PRIESECNIKY replaces this, and VYNULUJ_PRIESECNIK empties it to length 0.
    ''' </summary>
    Public priesecnik_vlozenie() As B
    Public priesecnik_farba As Color
    Public priesecnik_usecky_strihane_hlavny_form() As USECKA
    Public formular_vlozenie_kruhu_do_bodu As Boolean
    Public farba_kruznice_pre_vlozenie As Color
    Public kruznice_vlozenie() As KRUH
    Public formular_vlozenie_ekvidistanty_usecky As Boolean
    Public farba_ekvidistanty_usecky_pre_vlozenie As Color
    ''' <summary>
    ''' ZAPIS_VYBRANE_USECKY_EKVIDISTANTY stores the caller's array here without copying it.
    ''' </summary>
    Public ekvidistanta_vybrane_usecky() As USECKA_ROZSIRENA_O_NORMALU
    ''' <summary>
    ''' These style fields are copied into every segment that EKVIDISTANTA_USECKY_AB returns, so set
    ''' them before calling it.
    ''' </summary>
    Public ekvidistanta_tc As DashStyle
    Public ekvidistanta_usecky_hrubka_ciary As Integer
    Public ekvidistanta_usecky_nazov As String

    ''' <summary>
    ''' Selects the active entry of POHLAD, so it must stay between 0 and 2.
    ''' </summary>
    Public INDEX_POHLADU As Integer
    ''' <summary>
    ''' Holds three entries, indexes 0 to 2. The conversions read X, Y, Uhol and Mierka from the
    ''' entry selected by INDEX_POHLADU.
    ''' </summary>
    Public POHLAD(2) As B
    ''' <summary>
    ''' Several methods read BOD.Length before growing this array, so it must already be an
    ''' allocated array, even an empty one, before they run.
    ''' </summary>
    Public BOD() As B
    Private S As B
    Public PRIAMKA() As USECKA
    Public KRUZNICA() As KRUH
    Public GRID_LOCKING As Boolean
    ''' <summary>
    ''' Its X and Y become the result of VLOZ_BOD_X_Y_F_GRID when Mierka is exactly 1.
    ''' </summary>
    Private GRID_BOD_01 As B
    Public IKONA_VKLADANIE_BODU_XY As Bitmap
    Public IKONA_VKLADANIE_BODU_ABS_ALFA As Bitmap

    ''' <summary>
    ''' Converts the mouse position into stored coordinates. SURADNICA_MYS_OD_BODU_P0 measures MYS
    ''' relative to S in the current view, and OTOCXY_Vloz then rotates and shifts that result. The
    ''' coordinates are rounded to a step chosen by the view's Mierka. Only X and Y are filled in on
    ''' the returned value.
    ''' </summary>
    Public Function VLOZ_BOD_X_Y_F_GRID(ByVal X As Double, ByVal Y As Double, ByVal FARBA As Color, ByVal POPIS As String) As B
        VLOZ_BOD_X_Y_F_GRID = New B
        Dim BOD_POMOCNY_X, BOD_POMOCNY_Y As B
        Dim BOD_NOVY As BOD_NOVY
        ' This reads as (GRID_LOCKING = False) = True, so with locking off the coordinates keep 3
        ' decimals at any scale. AwayFromZero rounds 2.5 to 3 and -2.5 to -3, where the default
        ' banker's rounding would give 2 and -2.
        If GRID_LOCKING = False = True Then
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.X = Math.Round(BOD_NOVY.X_new, 3, MidpointRounding.AwayFromZero)
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.Y = Math.Round(BOD_NOVY.Y_new, 3, MidpointRounding.AwayFromZero)
        ElseIf POHLAD(INDEX_POHLADU).Mierka >= 10000 = True Then
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.X = Math.Round(BOD_NOVY.X_new, 3, MidpointRounding.AwayFromZero)
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.Y = Math.Round(BOD_NOVY.Y_new, 3, MidpointRounding.AwayFromZero)
        ElseIf POHLAD(INDEX_POHLADU).Mierka < 10000 And POHLAD(INDEX_POHLADU).Mierka >= 1000 = True Then
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.X = Math.Round(BOD_NOVY.X_new, 2, MidpointRounding.AwayFromZero)
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.Y = Math.Round(BOD_NOVY.Y_new, 2, MidpointRounding.AwayFromZero)
        ElseIf POHLAD(INDEX_POHLADU).Mierka < 1000 And POHLAD(INDEX_POHLADU).Mierka >= 100 = True Then
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.X = Math.Round(BOD_NOVY.X_new, 1, MidpointRounding.AwayFromZero)
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.Y = Math.Round(BOD_NOVY.Y_new, 1, MidpointRounding.AwayFromZero)
        ElseIf POHLAD(INDEX_POHLADU).Mierka < 100 And POHLAD(INDEX_POHLADU).Mierka >= 10 = True Then
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.X = Math.Round(BOD_NOVY.X_new, 0, MidpointRounding.AwayFromZero)
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.Y = Math.Round(BOD_NOVY.Y_new, 0, MidpointRounding.AwayFromZero)
        ElseIf POHLAD(INDEX_POHLADU).Mierka < 10 And POHLAD(INDEX_POHLADU).Mierka > 1 = True Then
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.X = Math.Round(BOD_NOVY.X_new / 10, 0, MidpointRounding.AwayFromZero) * 10
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.Y = Math.Round(BOD_NOVY.Y_new / 10, 0, MidpointRounding.AwayFromZero) * 10
        ElseIf POHLAD(INDEX_POHLADU).Mierka < 1 And POHLAD(INDEX_POHLADU).Mierka >= 0.1 = True Then
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.X = Math.Round(BOD_NOVY.X_new / 100, 0, MidpointRounding.AwayFromZero) * 100
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.Y = Math.Round(BOD_NOVY.Y_new / 100, 0, MidpointRounding.AwayFromZero) * 100
        ElseIf POHLAD(INDEX_POHLADU).Mierka < 0.1 = True Then
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.X = Math.Round(BOD_NOVY.X_new / 1000, 0, MidpointRounding.AwayFromZero) * 1000
            BOD_NOVY = OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y)
            VLOZ_BOD_X_Y_F_GRID.Y = Math.Round(BOD_NOVY.Y_new / 1000, 0, MidpointRounding.AwayFromZero) * 1000
        ElseIf POHLAD(INDEX_POHLADU).Mierka = 1 = True Then
            VLOZ_BOD_X_Y_F_GRID.X = GRID_BOD_01.X
            VLOZ_BOD_X_Y_F_GRID.Y = GRID_BOD_01.Y
        End If
    End Function

    ''' <summary>
    ''' Appends a new BOD entry placed at distance ABS and angle ALFA from the current view's
    ''' origin. The position is computed by OTOC_ABS_ALFA_VLOZ, and the new entry's KOTVA is set to
    ''' False.
    ''' </summary>
    Public Sub VLOZ_BOD_ABS_ALFA(ByVal ABS As Double, ByVal ALFA As Double, ByVal FARBA As Color, ByVal POPIS As String)
        Dim RANDOM_NUMBER As Integer
        Dim DLZKA_RETAZCA_OSEM_CISIEL_s As Integer = 8
        ' The old length is the index of the slot that ReDim Preserve adds at the end.
        Dim INDEX_NOVEHO_BODU As Integer = BOD.Length
        ReDim Preserve BOD(INDEX_NOVEHO_BODU)
        BOD(INDEX_NOVEHO_BODU).X = OTOC_ABS_ALFA_VLOZ(ABS, ALFA).X_new
        BOD(INDEX_NOVEHO_BODU).Y = OTOC_ABS_ALFA_VLOZ(ABS, ALFA).Y_new
        BOD(INDEX_NOVEHO_BODU).Popis = POPIS
        BOD(INDEX_NOVEHO_BODU).FARBA = FARBA
        BOD(INDEX_NOVEHO_BODU).Mierka = 1
        BOD(INDEX_NOVEHO_BODU).Uhol = 0
        Dim OSEM_CISIEL_TAHACE_string_cislo As Integer
        Dim ZOZNAM_CISIEL(DLZKA_RETAZCA_OSEM_CISIEL_s - 1) As Integer
        ' Builds the ID from eight random digits, 0 to 9 each. RANDOM_NUMBER is an Integer, so
        ' every & concatenates as text and converts back to a number, which drops leading zeros.
        ' For digits 4, 0, 7: "0"&"4" gives 4, then "4"&"0" gives 40, then "40"&"7" gives 407. At
        ' most 99999999 results, which fits in an Integer.
        For OSEM_CISIEL_TAHACE_string_cislo = 0 To ZOZNAM_CISIEL.Length - 1
            ZOZNAM_CISIEL(OSEM_CISIEL_TAHACE_string_cislo) = Int(10 * Rnd())
            RANDOM_NUMBER = RANDOM_NUMBER & ZOZNAM_CISIEL(OSEM_CISIEL_TAHACE_string_cislo)
        Next OSEM_CISIEL_TAHACE_string_cislo
        BOD(INDEX_NOVEHO_BODU).ID = RANDOM_NUMBER
        BOD(INDEX_NOVEHO_BODU).KOTVA = False
        ' The ID check runs across BOD, PRIAMKA and KRUZNICA. A failure only shows
        ' KONTROLNY_RETAZEC; the new entry stays in BOD.
        Dim KONTROLA_VSETKYCH_ID_VYSTUP = KONTROLA_VSETKYCH_ID(BOD, PRIAMKA, KRUZNICA)
        If KONTROLA_VSETKYCH_ID_VYSTUP.JE_CHYBA = True Then
            MsgBox(KONTROLA_VSETKYCH_ID_VYSTUP.KONTROLNY_RETAZEC, MsgBoxStyle.Critical)
        End If
        KRESLIC()
    End Sub

    ''' <summary>
    ''' Maps (X, Y), given in the rotated frame of the current view, to stored coordinates. The
    ''' angle from COS_X, less the view's Uhol, goes to the COS/SIN helpers, and the view origin is
    ''' added to the result.
    ''' </summary>
    Public Function OTOCXY_Vloz(ByVal X As Double, ByVal Y As Double) As BOD_NOVY
        Dim UHOL_STAREHO_SYSTEMU As Double = POHLAD(INDEX_POHLADU).Uhol
        OTOCXY_Vloz = New BOD_NOVY
        Dim UHOL_1_EPSILON, UHOL_2_EPSILON As Double
        ' And binds tighter than Or, so this condition reduces to Y >= 0. The next block reduces
        ' to Y <= 0. At Y = 0 both blocks run, and the second one's result stands.
        If X >= 0 And Y >= 0 = True Or X <= 0 And Y >= 0 = True Then
            UHOL_1_EPSILON = COS_X(F_ABS(X, Y), X) - UHOL_STAREHO_SYSTEMU
            OTOCXY_Vloz.X_new = COS_ALFA_ZMENENY(UHOL_1_EPSILON, F_ABS(X, Y)) + POHLAD(INDEX_POHLADU).X
            OTOCXY_Vloz.Y_new = SIN_ALFA_ZMENENY(UHOL_1_EPSILON, F_ABS(X, Y)) + POHLAD(INDEX_POHLADU).Y
        End If
        If X <= 0 And Y <= 0 = True Or X >= 0 And Y <= 0 = True Then
            ' For the lower half, the angle is taken as the COS_X angle minus 180, minus (90 -
            ' Uhol). The arguments of F_ABS are swapped, and SIN and COS trade places for X and Y.
            UHOL_2_EPSILON = COS_X(F_ABS(X, Y), X) - 180 - (90 - UHOL_STAREHO_SYSTEMU)
            OTOCXY_Vloz.X_new = SIN_ALFA_ZMENENY(UHOL_2_EPSILON, F_ABS(Y, X)) + POHLAD(INDEX_POHLADU).X
            OTOCXY_Vloz.Y_new = COS_ALFA_ZMENENY(UHOL_2_EPSILON, F_ABS(Y, X)) + POHLAD(INDEX_POHLADU).Y
        End If
        ' The origin maps to the view origin that other inputs are shifted by.
        If X = 0 And Y = 0 = True Then
            OTOCXY_Vloz.X_new = POHLAD(INDEX_POHLADU).X
            OTOCXY_Vloz.Y_new = POHLAD(INDEX_POHLADU).Y
        End If
    End Function

    ''' <summary>
    ''' Converts a distance ABS and an angle ALFA into stored coordinates: the angle, less the
    ''' view's Uhol, goes to the COS/SIN helpers, and the view origin is added.
    ''' </summary>
    Public Function OTOC_ABS_ALFA_VLOZ(ByVal ABS As Double, ByVal ALFA As Double) As BOD_NOVY
        Dim ALFA_BOD_NOVY As Double = ALFA
        OTOC_ABS_ALFA_VLOZ = New BOD_NOVY
        ' The angle is brought into 0 to 360, so 400 becomes 40, 800 becomes 80 and -30 becomes
        ' 330.
        ALFA_BOD_NOVY = ALFA_BOD_NOVY Mod 360
        If ALFA_BOD_NOVY < 0 = True Then
            ALFA_BOD_NOVY = ALFA_BOD_NOVY + 360
        End If
        ' Both halves compute the same expression, so the split by angle does not change the
        ' result.
        If ALFA_BOD_NOVY >= 0 And ALFA_BOD_NOVY < 180 = True Then
            Dim UHOL_ALFA_do_1F_kvadrant_epsilon As Double = ALFA_BOD_NOVY - POHLAD(INDEX_POHLADU).Uhol
            OTOC_ABS_ALFA_VLOZ.X_new = COS_ALFA_ZMENENY(UHOL_ALFA_do_1F_kvadrant_epsilon, ABS) + POHLAD(INDEX_POHLADU).X
            OTOC_ABS_ALFA_VLOZ.Y_new = SIN_ALFA_ZMENENY(UHOL_ALFA_do_1F_kvadrant_epsilon, ABS) + POHLAD(INDEX_POHLADU).Y
        End If
        If ALFA_BOD_NOVY >= 180 And ALFA_BOD_NOVY <= 360 = True Then
            Dim UHOL_ALFA_do_2F_kvadrant_epsilon As Double = ALFA_BOD_NOVY - POHLAD(INDEX_POHLADU).Uhol
            OTOC_ABS_ALFA_VLOZ.X_new = COS_ALFA_ZMENENY(UHOL_ALFA_do_2F_kvadrant_epsilon, ABS) + POHLAD(INDEX_POHLADU).X
            OTOC_ABS_ALFA_VLOZ.Y_new = SIN_ALFA_ZMENENY(UHOL_ALFA_do_2F_kvadrant_epsilon, ABS) + POHLAD(INDEX_POHLADU).Y
        End If
        ' A zero distance gives the view origin.
        If ABS = 0 = True Then
            OTOC_ABS_ALFA_VLOZ.X_new = POHLAD(INDEX_POHLADU).X
            OTOC_ABS_ALFA_VLOZ.Y_new = POHLAD(INDEX_POHLADU).Y
        End If
    End Function

    Public Sub zmen_premennu_farba_vloz_bod(ByVal farba As Color)
        BOD_VLOZENIE.FARBA = farba
    End Sub

    Public Sub zmen_premennu_farba_vloz_usecku(ByVal farba As Color)
        USECKA_FARBA = farba
    End Sub

    ''' <summary>
    ''' Passes the last valid index along with the array. An empty BOD passes -1.
    ''' </summary>
    Public Sub VRAT_BODY()
        Form2_Uecky_zbodov.VKLADAJ(BOD.Length - 1, BOD)
    End Sub

    ''' <summary>
    ''' The assignment replaces the array that ReDim just sized, so USECKA_VLOZENIE ends up as the
    ''' caller's own array. A Nothing argument fails at MNOZINA.Length.
    ''' </summary>
    Public Sub VLOZ_BODY_USECKY(ByVal MNOZINA() As USECKA)
        ReDim Preserve USECKA_VLOZENIE(MNOZINA.Length - 1)
        USECKA_VLOZENIE = MNOZINA
    End Sub

    ''' <summary>
    ''' With no As clause, this returns Object, so the Integer width comes back boxed.
    ''' </summary>
    Public Function VLOZ_HRUBKU_USECKY()
        VLOZ_HRUBKU_USECKY = USECKA_HRUBKA
    End Function

    Public Sub VLOZ_HRUBKU_USECKY_DO_FORM1(ByVal HRUBKA_USECKY As Integer)
        USECKA_HRUBKA = HRUBKA_USECKY
    End Sub

    Public Sub VLOZ_TYP_CIARY(ByVal TYP As DashStyle)
        USECKA_TYP_CIARY = TYP
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form_PRIESECNIK_USECIEK.ShowDialog()
    End Sub

    Public Sub PRIESECNIK_BOD_VKLADAJ_PRIAMKY()
        ' Passes the last valid index of PRIAMKA, which is -1 when the array is empty.
        Form_PRIESECNIK_USECIEK.VKLADAJ_USECKY_PRE_PRIESECNIK(PRIAMKA.Length - 1, PRIAMKA)
    End Sub

    ''' <summary>
    ''' Intersects the infinite line through (x1,y1)-(x2,y2) with the line through (x3,y3)-(x4,y4)
    ''' by the determinant formula, where Dlz is the denominator. For (0,0)-(2,2) and (0,2)-(2,0):
    ''' Px = -8, Py = -8 and Dlz = -8, which gives (1,1). Parallel lines make Dlz zero, and Double
    ''' division then yields Infinity or NaN instead of an exception.
    ''' </summary>
    Public Function priesecnik(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, _
                               ByVal y3 As Double, ByVal x4 As Double, ByVal y4 As Double) As B
        MsgBox("XXXXXXXX")
        Dim Px As Double
        Dim Py As Double
        Dim Dlz As Double
        Px = (((x1 * y2 - y1 * x2) * (x3 - x4)) - ((x1 - x2) * (x3 * y4 - y3 * x4)))
        Dlz = ((x1 - x2) * (y3 - y4)) - ((y1 - y2) * (x3 - x4))
        Py = (((x1 * y2 - y1 * x2) * (y3 - y4)) - ((y1 - y2) * (x3 * y4 - y3 * x4)))
        Dlz = ((x1 - x2) * (y3 - y4)) - ((y1 - y2) * (x3 - x4))
        Dim BODIK As B
        BODIK.X = Px / Dlz
        BODIK.Y = Py / Dlz
        BODIK.X_Posun = 0
        BODIK.Y_Posun = 0
        BODIK.Uhol = 0
        BODIK.Mierka = 1
        BODIK.FARBA = Color.Red
        BODIK.Popis = "Priesecnik"
        priesecnik = BODIK
    End Function

    ''' <summary>
    ''' Tests two segments for parallelism by comparing their direction angles within TOLERANCIA.
    ''' Each segment becomes a direction vector in the upper half-plane through
    ''' function_posun_do_stredu. Acos of x over length then gives 0 to 180 degrees.
    ''' </summary>
    Public Function ROVNOBEZNOST(ByVal A As USECKA, ByVal B As USECKA, ByVal TOLERANCIA As Double) As Boolean
        Dim Ax, Ay, Ax_posunuty_do_stredu, Ay_posunuty_do_stredu, Uhol_alfa As Double
        Dim Bx, By, Bx_posunuty_do_stredu, By_posunuty_do_stredu, Uhol_beta As Double
        Ax_posunuty_do_stredu = function_posun_do_stredu(A.X1, A.Y1, A.X2, A.Y2).X
        Ay_posunuty_do_stredu = function_posun_do_stredu(A.X1, A.Y1, A.X2, A.Y2).Y
        ' A zero-length segment makes this 0, and Acos then receives 0/0, which is NaN.
        Ax = Math.Sqrt((Ax_posunuty_do_stredu ^ 2) + (Ay_posunuty_do_stredu ^ 2))
        Uhol_alfa = Math.Acos(Ax_posunuty_do_stredu / Ax) * (180 / Math.PI)
        Bx_posunuty_do_stredu = function_posun_do_stredu(B.X1, B.Y1, B.X2, B.Y2).X
        By_posunuty_do_stredu = function_posun_do_stredu(B.X1, B.Y1, B.X2, B.Y2).Y
        Bx = Math.Sqrt((Bx_posunuty_do_stredu ^ 2) + (By_posunuty_do_stredu ^ 2))
        Uhol_beta = Math.Acos(Bx_posunuty_do_stredu / Bx) * (180 / Math.PI)
        Dim uhol1 = Uhol_alfa
        Dim uhol2 = Uhol_beta
        Dim A_rovnobezne_s_B, A_rovnobezne_s_B_180, B_rovnobezne_s_A_180 As Boolean
        ' For horizontal segments the vector is (x1-x2, 0), so its angle is 0 or 180 depending on
        ' endpoint order. The +180 checks cover that. For example, (0,0)-(1,0) gives 180 and
        ' (1,0)-(0,0) gives 0, and 0 + 180 matches 180.
        A_rovnobezne_s_B = DVE_HODNOTY_ROVNOST(uhol1, uhol2, TOLERANCIA)
        A_rovnobezne_s_B_180 = DVE_HODNOTY_ROVNOST(uhol1 + 180, uhol2, TOLERANCIA)
        B_rovnobezne_s_A_180 = DVE_HODNOTY_ROVNOST(uhol2 + 180, uhol1, TOLERANCIA)
        If A_rovnobezne_s_B = True Or A_rovnobezne_s_B_180 = True Or B_rovnobezne_s_A_180 = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The midpoint terms cancel: Ax + (d - Ax) is d, apart from floating-point rounding. The
    ''' result is therefore the endpoint difference. It is (x2-x1, y2-y1) when y2 &gt; y1 and
    ''' (x1-x2, y1-y2) otherwise, so its Y is never negative.
    ''' </summary>
    Public Function function_posun_do_stredu(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As B

        Dim VYSTUP As B
        Dim Ax, Ay As Double
        Ax = ((x1 + x2) / 2)
        Ay = ((y1 + y2) / 2)
        Dim U As USECKA
        U.X1 = x1 : U.Y1 = y1
        U.X2 = x2 : U.Y2 = y2
        If x2 > x1 And y2 > y1 = True Then
            x1 = U.X2
            x2 = U.X1
            y1 = U.Y2
            y2 = U.Y1
            VYSTUP.X = Ax + ((x1 - x2) - Ax)
            VYSTUP.Y = Ay + ((y1 - y2) - Ay)
        Else
            If y2 >= y1 = True Then
                VYSTUP.X = Ax + ((-(x1 - x2)) - Ax)
                VYSTUP.Y = Ay + ((-(y1 - y2)) - Ay)
            End If
            ' When y2 = y1, both tests hold, and this block's (x1-x2, 0) overwrites the previous
            ' one.
            If y2 <= y1 = True Then
                VYSTUP.X = Ax + ((x1 - x2) - Ax)
                VYSTUP.Y = Ay + ((y1 - y2) - Ay)
            End If
        End If
        VYSTUP.Popis = "priesecnik"
        VYSTUP.FARBA = Color.Red
        VYSTUP.Uhol = 0
        Return VYSTUP

    End Function

    ''' <summary>
    ''' Applies the same determinant formula to the endpoints of L1 and L2, treating both as
    ''' infinite lines. The point can therefore lie outside either segment. Mierka is left at its
    ''' default here.
    ''' </summary>
    Public Function priesecnik(ByVal L1 As USECKA, ByVal L2 As USECKA) As B
        Dim Px As Double
        Dim Py As Double
        Dim Dlz As Double
        Px = (((L1.X1 * L1.Y2 - L1.Y1 * L1.X2) * (L2.X1 - L2.X2)) - ((L1.X1 - L1.X2) * ((L2.X1) * (L2.Y2) - (L2.Y1) * (L2.X2))))
        Dlz = ((L1.X1 - L1.X2) * (L2.Y1 - L2.Y2)) - ((L1.Y1 - L1.Y2) * (L2.X1 - L2.X2))
        Py = (((L1.X1 * L1.Y2 - L1.Y1 * L1.X2) * (L2.Y1 - L2.Y2)) - ((L1.Y1 - L1.Y2) * ((L2.X1) * (L2.Y2) - (L2.Y1) * (L2.X2))))
        Dlz = ((L1.X1 - L1.X2) * (L2.Y1 - L2.Y2)) - ((L1.Y1 - L1.Y2) * (L2.X1 - L2.X2))
        Dim BODIK As B
        BODIK.X = Px / Dlz
        BODIK.Y = Py / Dlz
        BODIK.Popis = "Priesecnik"
        BODIK.Uhol = 0
        BODIK.FARBA = Color.White
        Return BODIK
    End Function

    ''' <summary>
    ''' As in VLOZ_BODY_USECKY, priesecnik_vlozenie ends up referring to the caller's array.
    ''' </summary>
    Public Sub VLOZ_PRIESECNIKY(ByVal BODY() As B)
        ReDim Preserve priesecnik_vlozenie(BODY.Length - 1)
        priesecnik_vlozenie = BODY
        KRESLIC()
    End Sub

    Public Sub ZMEN_PREMENNU_FORM_AKTIVNY_PRIESECNIK(ByVal X As Boolean)
        formular_vloz_priesecnik = X
    End Sub
    Public Sub ZMEN_PREMENNU_FARBA_PRIESECNIKU(ByVal X As Color)
        priesecnik_farba = X
        KRESLIC()
    End Sub
    Public Function NACITAJ_PREMENNU_TYP_PRIESECNIKU() As Boolean
        Return formular_vloz_priesecnik_body_alebo_ostrihat
    End Function
    Public Sub ZAPIS_PREMENNU_TYP_PRIESECNIKU(ByVal X As Boolean)
        formular_vloz_priesecnik_body_alebo_ostrihat = X
        KRESLIC()
    End Sub
    Public Sub ZAPIS_OSTRIHANU_USECKU(ByVal X() As USECKA)
        ' The two-element array from ReDim is replaced at once by X.
        ReDim Preserve priesecnik_usecky_strihane_hlavny_form(1)
        priesecnik_usecky_strihane_hlavny_form = X
        KRESLIC()
    End Sub
    Public Sub VYNULUJ_OSTRIHANE_USECKY()
        ' An upper bound of -1 yields an empty array, so later Length reads give 0 rather than
        ' failing on Nothing.
        ReDim Preserve priesecnik_usecky_strihane_hlavny_form(-1)
        KRESLIC()
    End Sub
    Public Sub VYNULUJ_PRIESECNIK()
        ReDim Preserve priesecnik_vlozenie(-1)
        KRESLIC()
    End Sub
    Private Sub VložiťToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VložiťToolStripMenuItem.Click
        Form3_Vloz_bod.Panel_XY.BackgroundImage = IKONA_VKLADANIE_BODU_XY
        Form3_Vloz_bod.Panel_ABS.BackgroundImage = IKONA_VKLADANIE_BODU_ABS_ALFA
        formular_aktivny = True
        ' Show is modeless, so Form1 stays usable while Form3_Vloz_bod is open. The dialog opens
        ' offset 800 by 200 from Form1's position.
        Form3_Vloz_bod.Location = New Point(Me.Location.X + 800, Me.Location.Y + 200)
        Form3_Vloz_bod.Show()
    End Sub
    Private Sub StrihaťToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StrihaťToolStripMenuItem.Click
        Form_PRIESECNIK_USECIEK.ShowDialog()
    End Sub
    Private Sub ZDvochBodovToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZDvochBodovToolStripMenuItem.Click
        formular_aktivny_vloz_usecka = True
        Form2_Uecky_zbodov.Show()
    End Sub
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Overwrites PRIAMKA in place, so POZICIA_V_POLY must be a valid index.
    ''' </summary>
    Public Sub OSTRIHAJ_USECKY(ByVal POZICIA_V_POLY As Integer, ByVal U As USECKA)
        PRIAMKA(POZICIA_V_POLY) = U
        KRESLIC()
    End Sub
    ''' <summary>
    ''' Unlike VLOZ_BOD_ABS_ALFA, this leaves KOTVA at its default and stores X and Y exactly as
    ''' given.
    ''' </summary>
    Public Sub VLOZBOD(ByVal X As Double, ByVal Y As Double, ByVal FARBA As Color, ByVal POPIS As String)
        ' Grows BOD by one; from here on, BOD.Length - 1 is the new slot.
        ReDim Preserve BOD(BOD.Length)
        BOD(BOD.Length - 1).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
        BOD(BOD.Length - 1).X = X
        BOD(BOD.Length - 1).Y = Y
        BOD(BOD.Length - 1).Popis = POPIS
        BOD(BOD.Length - 1).FARBA = FARBA
        BOD(BOD.Length - 1).Mierka = 1
        BOD(BOD.Length - 1).Uhol = 0
        Dim KONTROLA_VSETKYCH_ID_VYSTUP = KONTROLA_VSETKYCH_ID(BOD, PRIAMKA, KRUZNICA)
        If KONTROLA_VSETKYCH_ID_VYSTUP.JE_CHYBA = True Then
            MsgBox(KONTROLA_VSETKYCH_ID_VYSTUP.KONTROLNY_RETAZEC, MsgBoxStyle.Critical)
        End If
        KRESLIC()
    End Sub

    Private Sub VložiťToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VložiťToolStripMenuItem1.Click
        Form5_Obluk_do_bodu.ShowDialog()
    End Sub
    Public Sub zmen_premennu_formular_vloz_kruh_do_bodu(ByVal x As Boolean)
        formular_vlozenie_kruhu_do_bodu = x
    End Sub
    ''' <summary>
    ''' Returns the live array, not a copy, so changes the caller makes to its elements show up in
    ''' BOD.
    ''' </summary>
    Public Function NACITAJ_POLE_BODOV_IBA() As B()
        Return BOD
    End Function
    Public Sub ZMEN_PREMENNU_FARBA_KRUZNICE_VLOZENIE(ByVal X As Color)
        farba_kruznice_pre_vlozenie = X
        KRESLIC()
    End Sub

    Public Sub ZAPIS_BODY_KRUZNICE(ByVal X() As KRUH)
        kruznice_vlozenie = X
        KRESLIC() 'kruznice
    End Sub

    ''' <summary>
    ''' A cancelled dialog keeps the previous color, but KRESLIC still runs.
    ''' </summary>
    Private Sub Panel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_FARBA_POZADIA.Click, PozadieToolStripMenuItem.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then FARBA_POZADIA = ColorDialog1.Color
        KRESLIC()
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub
    Public Function nacitaj_premennu_farba_kruh_do_bodu() As Color
        Return farba_kruznice_pre_vlozenie
    End Function

    ''' <summary>
    ''' Appends the entries of X after the existing KRUZNICA entries. With 3 existing and 2 new,
    ''' ReDim sizes KRUZNICA to indexes 0 to 4, and the new entries go to 3 and 4. Each one passes
    ''' through LEGITIMIZACIA_OBLUKU and gets a fresh ID and KOTVA = False. These changes are also
    ''' written back into the caller's X.
    ''' </summary>
    Public Sub VLOZ_KRUZNICU_X_Y(ByVal X() As KRUH)
        Dim KRUZNICA_cast1_LENGTH As Integer = KRUZNICA.Length
        Dim KRUZNICA_cast2_LENGTH As Integer = X.Length
        ReDim Preserve KRUZNICA(KRUZNICA_cast1_LENGTH + KRUZNICA_cast2_LENGTH - 1)
        Dim i As Integer
        For i = 0 To X.Length - 1
            X(i) = LEGITIMIZACIA_OBLUKU(X(i))
            X(i).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            X(i).KOTVA = False
            KRUZNICA(KRUZNICA_cast1_LENGTH + i) = X(i)
        Next i
        KRESLIC()
    End Sub

    Private Sub OdsadiťToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OdsadiťToolStripMenuItem.Click
        Form_EKVIDISTANTA_USECIEK.ShowDialog()
    End Sub
    Public Sub NACITAJ_PRIAMKY_PRE_EKVIISTANTU_DO_RoSIRENYCH_USECIEK()
        Dim ROZSIRENE_USECKY(-1) As USECKA_ROZSIRENA_O_NORMALU
        ' Entry i mirrors PRIAMKA(i), so indexes in the list Form_EKVIDISTANTA_USECIEK receives match PRIAMKA. Every
        ' line starts inactive with both normal directions enabled.
        ReDim Preserve ROZSIRENE_USECKY(PRIAMKA.Length - 1)
        Dim i As Integer
        For i = 0 To PRIAMKA.Length - 1
            ROZSIRENE_USECKY(i).X1 = PRIAMKA(i).X1
            ROZSIRENE_USECKY(i).Y1 = PRIAMKA(i).Y1
            ROZSIRENE_USECKY(i).X2 = PRIAMKA(i).X2
            ROZSIRENE_USECKY(i).Y2 = PRIAMKA(i).Y2
            ROZSIRENE_USECKY(i).Nazov = PRIAMKA(i).Nazov
            ROZSIRENE_USECKY(i).FARBA = PRIAMKA(i).FARBA
            ROZSIRENE_USECKY(i).Hrubka_Ciary = PRIAMKA(i).Hrubka_Ciary
            ROZSIRENE_USECKY(i).Typ_Ciary = PRIAMKA(i).Typ_Ciary
            ROZSIRENE_USECKY(i).AKTIVNY = False
            ROZSIRENE_USECKY(i).NORMALA.SMER_A = True
            ROZSIRENE_USECKY(i).NORMALA.SMER_B = True
        Next i
        Form_EKVIDISTANTA_USECIEK.ZAPIS_ROZSIRENE(ROZSIRENE_USECKY)
    End Sub

    ''' <summary>
    ''' Returns the angle in degrees, 0 to 180, between (x1-x2, y1-y2) and the positive X axis. The
    ''' reference vector (100, 0) cancels in the normalisation. For example, (0,0) and (1,1) give
    ''' (-1,-1), and -100 / (√2·100) = -0.7071, which gives 135. v2x and v2y are reused as scratch,
    ''' so their starting values play no part.
    ''' </summary>
    Public Function uhol_vektora_v_rovine(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        ' viz. https://www.mathsisfun.com/algebra/vectors-dot-product.html
        ' vysvetluje uhol medzi dvoma vektormi
        Dim v1x, v1y, v1, v1n, v2x, v2y, v2n As Double
        v1x = x1 - x2
        v1y = y1 - y2
        v2x = 0
        v2y = 1
        v1 = v1x * 100 + v1y * 0
        v1n = Math.Sqrt(v1x ^ 2 + v1y ^ 2) * Math.Sqrt(100 ^ 2)
        v2x = v1 / v1n
        v2y = Math.Acos(v2x) * (180 / Math.PI)
        Return v2y
    End Function

    Public Sub ZMEN_PREMENNU_FORMULAR_EKVIDISTANTA_USEKCY(ByVal X As Boolean)
        formular_vlozenie_ekvidistanty_usecky = X
        KRESLIC()
    End Sub

    Public Sub ZAPIS_VYBRANE_USECKY_EKVIDISTANTY(ByVal X() As USECKA_ROZSIRENA_O_NORMALU)
        ekvidistanta_vybrane_usecky = X
    End Sub

    ''' <summary>
    ''' Returns the segment translated as a whole by the offset from OTOCXY_E, so its length is
    ''' unchanged. The direction from function_posun_do_stredu and the angle from
    ''' uhol_vektora_v_rovine are used with distance r.
    ''' </summary>
    Public Function EKVIDISTANTA_USECKY_AB(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal r As Double) As USECKA
        Dim U, XEi, YEi As Double
        Dim uh As USECKA
        ' Inside the callee, these arguments give 2·(x1-x2, y1-y2). The factor 2 cancels in the
        ' normalisation, leaving the angle of the x1-x2 direction.
        Dim alfa_usecky = uhol_vektora_v_rovine(x1 - x2, y1 - y2, x2 - x1, y2 - y1)
        Dim X0, Y0 As Double
        X0 = function_posun_do_stredu(x1, y1, x2, y2).X
        Y0 = function_posun_do_stredu(x1, y1, x2, y2).Y
        U = F_ABS(X0, Y0)
        XEi = OTOCXY_E(X0, Y0, alfa_usecky, r, False).X_new
        YEi = OTOCXY_E(X0, Y0, alfa_usecky, r, False).Y_new
        ' The same (XEi, YEi) is added to both endpoints, so the offset segment stays parallel to
        ' the original.
        uh.X1 = x1 + XEi
        uh.Y1 = y1 + YEi
        uh.X2 = x2 + XEi
        uh.Y2 = y2 + YEi
        uh.Typ_Ciary = ekvidistanta_tc
        uh.FARBA = farba_ekvidistanty_usecky_pre_vlozenie
        uh.Nazov = ekvidistanta_usecky_nazov
        uh.Hrubka_Ciary = ekvidistanta_usecky_hrubka_ciary
        Return uh
    End Function

End Class
