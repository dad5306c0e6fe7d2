' Measures two picked points, builds perpendicular segments to a line, and keeps the main window's
' layout, status line and tree scroll offset in step with its size. Point comparison reads the
' shared captured-point fields, fills the comparison form and rebuilds the ZNACKA_BODU marker
' array; ZRUS_MERANIE_DVOCH_BODOV clears those same fields. KOLMICA returns a new styled segment.
' In its to-a-point mode it reads the point held in KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD, which
' must be set first. A maximize request becomes a borderless window covering the working area, and
' the MAXIMIZED_FORM flag decides whether later resize events lay out the panels again.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO.Ports
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scroll position of the tree as a percentage. AKTUALIZUJ_POSUVNIK_STROMU divides it by 100,
    ''' so a value of 100 shifts the tree by its whole overflow.
    ''' </summary>
    Public POSUVNIK_STROMU_PERCENTUALNA_Y As Double
    Public POSUVNIK_STROMU As Rectangle
    Public POSUVNIK_STROMU_STVOREC_MINUS As Rectangle
    Public POSUVNIK_STROMU_STVOREC_PLUS As Rectangle
    ''' <summary>
    ''' Node count, used with a fixed 16 pixels per node to get the tree's full height.
    ''' </summary>
    Public POCET_UZLOV_V_STROME As Integer
    ''' <summary>
    ''' Vertical shift of the tree, either zero or negative: zero when all nodes fit, otherwise
    ''' minus the scrolled part of the overflow.
    ''' </summary>
    Public INKREMENT_POSUNUTIA_STROMU As Double
    Public POSUVNIK_STROMU_PRAVE_SOM_ZABALIL_PRVOK As Boolean
    Public POSUVNIK_STROMU_PRAVE_SOM_ROZBALIL_PRVOK As Boolean
    Public POSUVNIK_STARY_INKREMENT_POSUNUTIA_Y As Double

    Public ROZLISENIE_OBRAZOVKY_X As Integer
    Public ROZLISENIE_OBRAZOVKY_Y As Integer
    Public ZACHYTAVANIE_BODU_PRE_POROVNANIE_A As Boolean
    Public ZACHYTAVANIE_BODU_PRE_POROVNANIE_B As Boolean
    Public ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD_ZACHYTENY As Boolean
    Public ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD_ZACHYTENY As Boolean
    Public KOLMICA_NA_PRIAMKU As Boolean
    Public KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU As USECKA
    Public KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU_SELEKTOVANA As Boolean
    ''' <summary>
    ''' Point that KOLMICA reads in its to-a-point (DO_BODU) mode. It is not passed as an argument,
    ''' so it must be stored here before that call.
    ''' </summary>
    Public KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD As B
    Public KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU As Boolean
    Public KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD_SELEKTOVNY As Boolean

    Public Sub POROVNAJ_DVA_BODY_FORMULAR()

        Dim VZDIALENOST_X_AB, VZDIALENOST_Y_AB, VZDIALENOST_AB As Double

        ' The combined field gets the straight-line distance, while the X and Y fields get signed
        ' differences B minus A. Those are negative when B has the smaller coordinate.
        VZDIALENOST_AB = DLZKA_USECKY(ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.Y, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.Y)
        Form_porovnaj_body.Vzdialenost_X_Y.Text = VZDIALENOST_AB
        VZDIALENOST_X_AB = ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.X - ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.X
        Form_porovnaj_body.Vzdialenost_X.Text = VZDIALENOST_X_AB
        VZDIALENOST_Y_AB = ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.Y - ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.Y
        Form_porovnaj_body.Vzdialenost_Y.Text = VZDIALENOST_Y_AB

        ' Both directions are written even when a point has not been captured yet, using whatever
        ' the point fields currently hold.
        Form_porovnaj_body.Uhol_AB.Text = uhol_vektora_v_rovine360(ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.Y, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.Y)
        Form_porovnaj_body.Uhol_BA.Text = uhol_vektora_v_rovine360(ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.Y, ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.Y)

        If ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD_ZACHYTENY = True And ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD_ZACHYTENY = True Then

            ' The names are crossed relative to the form fields above. UHOL_AB is the direction
            ' from B toward A and goes to A's marker, so each marker gets the direction pointing
            ' away from the other point.
            Dim UHOL_BA As Double = uhol_vektora_v_rovine360(ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.Y, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.Y)
            Dim UHOL_AB As Double = uhol_vektora_v_rovine360(ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD.Y, ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.X, ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD.Y)

            ' If either direction comes back NaN, both markers get random angles instead, so no
            ' NaN angle is stored.
            If Double.IsNaN(UHOL_BA) Or Double.IsNaN(UHOL_AB) Then
                UHOL_BA = GENERUJ_NAHODNE_CISLO_0_DO_360()
                UHOL_AB = GENERUJ_NAHODNE_CISLO_0_DO_360()
            End If

            ' ReDim Preserve resizes the shared marker array to exactly two entries, keeping
            ' existing values and dropping any extra entries. Every field used is then
            ' overwritten.
            ReDim Preserve ZNACKA_BODU(0 To 1)
            ZNACKA_BODU(0).KOMENTAR = "BOD A"
            ZNACKA_BODU(0).RADIUS = 100
            ZNACKA_BODU(0).UHOL = UHOL_AB
            ZNACKA_BODU(0).BOD = ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD


            ZNACKA_BODU(1).KOMENTAR = "BOD B"
            ZNACKA_BODU(1).RADIUS = 100
            ZNACKA_BODU(1).UHOL = UHOL_BA
            ZNACKA_BODU(1).BOD = ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD

        End If

        ' With only one point captured, the array is cut to a single entry with a random angle,
        ' since there is no second point to face away from. When neither point is captured,
        ' ZNACKA_BODU is left unchanged.
        If ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD_ZACHYTENY = True And ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD_ZACHYTENY = False Then

            ReDim Preserve ZNACKA_BODU(0 To 0)
            ZNACKA_BODU(0).KOMENTAR = "BOD A"
            ZNACKA_BODU(0).RADIUS = 100
            ZNACKA_BODU(0).UHOL = GENERUJ_NAHODNE_CISLO_0_DO_360()
            ZNACKA_BODU(0).BOD = ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD

        End If

        If ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD_ZACHYTENY = False And ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD_ZACHYTENY = True Then

            ReDim Preserve ZNACKA_BODU(0 To 0)
            ZNACKA_BODU(0).KOMENTAR = "BOD B"
            ZNACKA_BODU(0).RADIUS = 100
            ZNACKA_BODU(0).UHOL = GENERUJ_NAHODNE_CISLO_0_DO_360()
            ZNACKA_BODU(0).BOD = ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD

        End If

    End Sub
    ''' <summary>
    ''' Turns off both capture modes and resets the points and their captured flags. After this,
    ''' POROVNAJ_DVA_BODY_FORMULAR builds no new markers.
    ''' </summary>
    Public Sub ZRUS_MERANIE_DVOCH_BODOV()
        ZACHYTAVANIE_BODU_PRE_POROVNANIE_A = False
        ZACHYTAVANIE_BODU_PRE_POROVNANIE_B = False
        ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD = Nothing
        ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD = Nothing
        ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD_ZACHYTENY = False
        ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD_ZACHYTENY = False
    End Sub

    ''' <summary>
    ''' Returns True when A and B differ by at most TOLERANCIA, inclusive on both sides. With
    ''' tolerance 0.001: A=1.0005, B=1 gives 0.0005, not above 0.001, so True; A=0.998, B=1 gives
    ''' -0.002, below -0.001, so False. A NaN difference matches none of the branches and yields
    ''' False.
    ''' </summary>
    Public Function DVE_HODNOTY_ROVNOST(ByVal A As Double, ByVal B As Double, ByVal TOLERANCIA As Double) As Boolean

        ' A zero or negative tolerance only shows a message and the comparison still runs. With
        ' tolerance 0 only an exact match is True, and a negative tolerance makes every unequal
        ' pair False.
        If TOLERANCIA <= 0 Then
            MsgBox("TOLERANCIA NESMIE BIŤ 0 A MUSI BIT KLADNA HODNOTA NAPRIKLAD 0.001 !")
        End If

        DVE_HODNOTY_ROVNOST = False

        Dim VYSLEDOK As Double = A - B

        If VYSLEDOK = 0 Then
            DVE_HODNOTY_ROVNOST = True
        ElseIf VYSLEDOK < 0 Then
            If (TOLERANCIA * (-1)) <= VYSLEDOK Then
                DVE_HODNOTY_ROVNOST = True
            End If
        ElseIf VYSLEDOK > 0 Then
            If (TOLERANCIA) >= VYSLEDOK Then
                DVE_HODNOTY_ROVNOST = True
            Else
            End If
        Else
        End If

    End Function

    Public PREKLAD_KOLMICA As String

    ''' <summary>
    ''' Acts as a toggle. Pending instructions are cleared first in both cases, and the
    ''' perpendicular instruction is started only when the mode was off.
    ''' </summary>
    Private Sub Panel_KOLMICA_PRIAMKA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_KOLMICA_PRIAMKA.Click

        If KOLMICA_NA_PRIAMKU = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KOLMICA()
        End If

    End Sub

    ''' <summary>
    ''' Builds a segment perpendicular to L. Exactly one of the six position flags must be True to
    ''' choose the anchor; any other combination leaves the endpoints unset and returns only the
    ''' name and style set below. TYP picks the side: 0 uses the line direction plus 90 degrees, 1
    ''' plus 270 (the opposite side), and 2 a segment crossing the anchor with DLZKA1 on each side.
    ''' Angles over 360, e.g. 300 + 90 = 390, are passed on unreduced.
    ''' </summary>
    Public Function KOLMICA(ByVal L As USECKA, ByVal NA_ZAC As Boolean, ByVal NA_KON As Boolean, ByVal V_STREDE As Boolean, ByVal OD_ZAC As Boolean, ByVal OD_KON As Boolean, ByVal DO_BODU As Boolean, ByVal DLZKA1 As Double, Optional ByVal DLZKA2 As Double = 0, Optional ByVal TYP As Integer = 0) As USECKA

        Dim U, US As Double
        Dim B As B

        KOLMICA.Nazov = PREKLAD_KOLMICA
        KOLMICA.KOTVA = False
        KOLMICA.Hrubka_Ciary = 1
        KOLMICA.FARBA = Color.Black
        KOLMICA.Typ_Ciary = Drawing2D.DashStyle.Solid

        ' Anchor at the start point. For TYP 2 with a line direction of 30 degrees, the endpoints
        ' lie DLZKA1 away at 120 and 300 degrees. The result is then 2 × DLZKA1 long and centred
        ' on L's start.
        If NA_ZAC = True And NA_KON = False And V_STREDE = False And OD_ZAC = False And OD_KON = False And DO_BODU = False Then

            If TYP = 0 Then
                US = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                U = US + 90
                KOLMICA.X1 = L.X1
                KOLMICA.Y1 = L.Y1
                KOLMICA.X2 = L.X1 + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = L.Y1 + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 1 Then
                US = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                U = US + 270
                KOLMICA.X1 = L.X1
                KOLMICA.Y1 = L.Y1
                KOLMICA.X2 = L.X1 + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = L.Y1 + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 2 Then
                Dim U1, U2, US_1_2 As Double
                US_1_2 = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                U1 = US_1_2 + 90
                U2 = US_1_2 + 270
                KOLMICA.X1 = L.X1 + COS_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.Y1 = L.Y1 + SIN_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.X2 = L.X1 + COS_ALFA_ZMENENY(U2, DLZKA1)
                KOLMICA.Y2 = L.Y1 + SIN_ALFA_ZMENENY(U2, DLZKA1)
            End If

        End If

        ' Anchor at the end point, with the direction measured from end back to start. Because of
        ' that reversal, TYP 0 here lands on the same side as TYP 1 in the start-anchored case.
        If NA_ZAC = False And NA_KON = True And V_STREDE = False And OD_ZAC = False And OD_KON = False And DO_BODU = False Then

            If TYP = 0 Then
                US = uhol_vektora_v_rovine360(L.X2, L.Y2, L.X1, L.Y1)
                U = US + 90
                KOLMICA.X1 = L.X2
                KOLMICA.Y1 = L.Y2
                KOLMICA.X2 = L.X2 + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = L.Y2 + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 1 Then
                US = uhol_vektora_v_rovine360(L.X2, L.Y2, L.X1, L.Y1)
                U = US + 270
                KOLMICA.X1 = L.X2
                KOLMICA.Y1 = L.Y2
                KOLMICA.X2 = L.X2 + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = L.Y2 + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 2 Then
                Dim U1, U2, US_1_2 As Double
                US_1_2 = uhol_vektora_v_rovine360(L.X2, L.Y2, L.X1, L.Y1)
                U1 = US_1_2 + 90
                U2 = US_1_2 + 270
                KOLMICA.X1 = L.X2 + COS_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.Y1 = L.Y2 + SIN_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.X2 = L.X2 + COS_ALFA_ZMENENY(U2, DLZKA1)
                KOLMICA.Y2 = L.Y2 + SIN_ALFA_ZMENENY(U2, DLZKA1)
            End If

        End If

        ' Anchor at the midpoint from STREDOVY_BOD, using the start-to-end direction.
        If NA_ZAC = False And NA_KON = False And V_STREDE = True And OD_ZAC = False And OD_KON = False And DO_BODU = False Then

            If TYP = 0 Then
                B = STREDOVY_BOD(L)
                US = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                U = US + 90
                KOLMICA.X1 = B.X
                KOLMICA.Y1 = B.Y
                KOLMICA.X2 = B.X + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = B.Y + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 1 Then
                B = STREDOVY_BOD(L)
                US = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                U = US + 270
                KOLMICA.X1 = B.X
                KOLMICA.Y1 = B.Y
                KOLMICA.X2 = B.X + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = B.Y + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 2 Then
                Dim U1, U2, US_1_2 As Double
                B = STREDOVY_BOD(L)
                US_1_2 = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                U1 = US_1_2 + 90
                U2 = US_1_2 + 270
                KOLMICA.X1 = B.X + COS_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.Y1 = B.Y + SIN_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.X2 = B.X + COS_ALFA_ZMENENY(U2, DLZKA1)
                KOLMICA.Y2 = B.Y + SIN_ALFA_ZMENENY(U2, DLZKA1)
            End If

        End If

        ' Anchor lies DLZKA2 along the line from the start toward the end, e.g. 4 on a 10-long
        ' line puts it 6 short of the end. A negative DLZKA2 goes back past the start, and the
        ' default 0 puts the anchor on the start itself.
        If NA_ZAC = False And NA_KON = False And V_STREDE = False And OD_ZAC = True And OD_KON = False And DO_BODU = False Then

            If TYP = 0 Then
                Dim U1 As Double
                U1 = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                U = U1 + 90
                B.Popis = "od_zac"
                B.X = L.X1 + COS_ALFA_ZMENENY(U1, DLZKA2)
                B.Y = L.Y1 + SIN_ALFA_ZMENENY(U1, DLZKA2)
                KOLMICA.X1 = B.X
                KOLMICA.Y1 = B.Y
                KOLMICA.X2 = B.X + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = B.Y + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 1 Then
                B = STREDOVY_BOD(L)
                US = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                U = US + 270
                B.Popis = "od_zac"
                B.X = L.X1 + COS_ALFA_ZMENENY(US, DLZKA2)
                B.Y = L.Y1 + SIN_ALFA_ZMENENY(US, DLZKA2)
                KOLMICA.X1 = B.X
                KOLMICA.Y1 = B.Y
                KOLMICA.X2 = B.X + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = B.Y + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 2 Then
                Dim U1, U2, US_1_2 As Double
                B = STREDOVY_BOD(L)
                US_1_2 = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                U1 = US_1_2 + 90
                U2 = US_1_2 + 270
                B.Popis = "od_zac"
                B.X = L.X1 + COS_ALFA_ZMENENY(US_1_2, DLZKA2)
                B.Y = L.Y1 + SIN_ALFA_ZMENENY(US_1_2, DLZKA2)
                KOLMICA.X1 = B.X + COS_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.Y1 = B.Y + SIN_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.X2 = B.X + COS_ALFA_ZMENENY(U2, DLZKA1)
                KOLMICA.Y2 = B.Y + SIN_ALFA_ZMENENY(U2, DLZKA1)
            End If

        End If

        ' Like the case above, but measured DLZKA2 from the end back toward the start. The side
        ' follows the reversed direction, as in the end-anchored case.
        If NA_ZAC = False And NA_KON = False And V_STREDE = False And OD_ZAC = False And OD_KON = True And DO_BODU = False Then

            If TYP = 0 Then
                Dim U1 As Double
                U1 = uhol_vektora_v_rovine360(L.X2, L.Y2, L.X1, L.Y1)
                U = U1 + 90
                B.Popis = "od_konca"
                B.X = L.X2 + COS_ALFA_ZMENENY(U1, DLZKA2)
                B.Y = L.Y2 + SIN_ALFA_ZMENENY(U1, DLZKA2)
                KOLMICA.X1 = B.X
                KOLMICA.Y1 = B.Y
                KOLMICA.X2 = B.X + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = B.Y + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 1 Then
                Dim U1 As Double
                U1 = uhol_vektora_v_rovine360(L.X2, L.Y2, L.X1, L.Y1)
                U = U1 + 270
                B.Popis = "od_konca"
                B.X = L.X2 + COS_ALFA_ZMENENY(U1, DLZKA2)
                B.Y = L.Y2 + SIN_ALFA_ZMENENY(U1, DLZKA2)
                KOLMICA.X1 = B.X
                KOLMICA.Y1 = B.Y
                KOLMICA.X2 = B.X + COS_ALFA_ZMENENY(U, DLZKA1)
                KOLMICA.Y2 = B.Y + SIN_ALFA_ZMENENY(U, DLZKA1)
            End If

            If TYP = 2 Then
                Dim U1, U2, US_1_2 As Double
                US_1_2 = uhol_vektora_v_rovine360(L.X2, L.Y2, L.X1, L.Y1)
                U1 = US_1_2 + 90
                U2 = US_1_2 + 270
                B.Popis = "od_konca"
                B.X = L.X2 + COS_ALFA_ZMENENY(US_1_2, DLZKA2)
                B.Y = L.Y2 + SIN_ALFA_ZMENENY(US_1_2, DLZKA2)
                KOLMICA.X1 = B.X + COS_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.Y1 = B.Y + SIN_ALFA_ZMENENY(U1, DLZKA1)
                KOLMICA.X2 = B.X + COS_ALFA_ZMENENY(U2, DLZKA1)
                KOLMICA.Y2 = B.Y + SIN_ALFA_ZMENENY(U2, DLZKA1)
            End If

        End If

        ' Runs from the stored point KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD to a point on the
        ' line through L. That point is placed B1C along L from its start regardless of L's
        ' length, so it may lie beyond the segment.
        If NA_ZAC = False And NA_KON = False And V_STREDE = False And OD_ZAC = False And OD_KON = False And DO_BODU = True Then

            If TYP = 0 Then
                Dim B1, B2 As B
                U = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                B1.Popis = "L_X1_Y1"
                B1.X = L.X1
                B1.Y = L.Y1
                B2.Popis = "L_X2_Y2"
                B2.X = L.X2
                B2.Y = L.Y2
                Dim Kolmica_Bod As B = KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD
                ' Both vectors are taken relative to the line's start B1 (B1 minus target, since
                ' INVERZNY is True). The value SKALARNY_SUCIN returns is then used as the angle in
                ' degrees at B1, and the right angle at the foot fixes the third angle as 180 - 90
                ' - that value.
                Dim B2C1 As B = JEDNOTKOVY_VEKTOR(B1, Kolmica_Bod, True)
                Dim B2C2 As B = JEDNOTKOVY_VEKTOR(B1, B2, True)
                Dim V_B2C2 As Double = SKALARNY_SUCIN(B2C1, B2C2)
                Dim U1 As Double = 90
                Dim V_B1C As Double = 180 - U1 - V_B2C2
                Dim B1B2, C1B1, B1C As Double
                B1B2 = DLZKA_USECKY(L.X1, L.Y1, Kolmica_Bod.X, Kolmica_Bod.Y)
                ' Law of sines with the B1-to-point distance as hypotenuse (sin 90 = 1): the side
                ' next to B1 equals the hypotenuse times the sine of the angle at the point. That
                ' side is how far along L the end of the result sits.
                B1C = Sin(STUPNE_NA_RADIANY(V_B1C)) * (B1B2 / Sin(STUPNE_NA_RADIANY(90)))
                C1B1 = Sin(STUPNE_NA_RADIANY(V_B2C2)) * (B1B2 / Sin(STUPNE_NA_RADIANY(90)))
                KOLMICA.X1 = Kolmica_Bod.X
                KOLMICA.Y1 = Kolmica_Bod.Y
                KOLMICA.X2 = L.X1 + COS_ALFA_ZMENENY(U, B1C)
                KOLMICA.Y2 = L.Y1 + SIN_ALFA_ZMENENY(U, B1C)
            End If

            If TYP = 1 Then

                Dim B1, B2, C As B
                U = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
                B1.Popis = "L_X1_Y1"
                B1.X = L.X1
                B1.Y = L.Y1
                B2.Popis = "L_X2_Y2"
                B2.X = L.X2
                B2.Y = L.Y2
                ' Same construction, but started from the point mirrored across L by
                ' ZRKADLOVY_BOD, so the segment lies on the other side of the line.
                C = ZRKADLOVY_BOD(KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD, L)
                Dim B2C1 As B = JEDNOTKOVY_VEKTOR(B1, C, True)
                Dim B2C2 As B = JEDNOTKOVY_VEKTOR(B1, B2, True)
                Dim V_B2C2 As Double = SKALARNY_SUCIN(B2C1, B2C2)
                Dim U1 As Double = 90
                Dim V_B1C As Double = 180 - U1 - V_B2C2
                Dim B1B2, C1B1, B1C As Double
                B1B2 = DLZKA_USECKY(L.X1, L.Y1, C.X, C.Y)
                B1C = Sin(STUPNE_NA_RADIANY(V_B1C)) * (B1B2 / Sin(STUPNE_NA_RADIANY(90)))
                C1B1 = Sin(STUPNE_NA_RADIANY(V_B2C2)) * (B1B2 / Sin(STUPNE_NA_RADIANY(90)))
                KOLMICA.X1 = C.X
                KOLMICA.Y1 = C.Y
                KOLMICA.X2 = L.X1 + COS_ALFA_ZMENENY(U, B1C)
                KOLMICA.Y2 = L.Y1 + SIN_ALFA_ZMENENY(U, B1C)
            End If

            ' Spans from the stored point straight to its mirror image across L, crossing the
            ' line.
            If TYP = 2 Then
                Dim B1, B2 As B
                B1 = KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD
                B2 = ZRKADLOVY_BOD(KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD, L)
                KOLMICA.X1 = B1.X
                KOLMICA.Y1 = B1.Y
                KOLMICA.X2 = B2.X
                KOLMICA.Y2 = B2.Y
            End If

        End If

    End Function


    ''' <summary>
    ''' Returns the plain difference of the two points, not scaled to length one, so its magnitude
    ''' equals their distance. KOLMICA passes True to get vectors pointing from the target to B1.
    ''' </summary>
    Public Function JEDNOTKOVY_VEKTOR(ByVal B1 As B, ByVal B2 As B, ByVal INVERZNY As Boolean) As B

        'ak Inverzny = true rata sa z B1 - B2
        JEDNOTKOVY_VEKTOR.Popis = "JEDNOTKOVY_VEKTOR"

        If INVERZNY = True Then
            JEDNOTKOVY_VEKTOR.X = B1.X - B2.X
            JEDNOTKOVY_VEKTOR.Y = B1.Y - B2.Y
        Else
            JEDNOTKOVY_VEKTOR.X = B2.X - B1.X
            JEDNOTKOVY_VEKTOR.Y = B2.Y - B1.Y
        End If

    End Function

    ''' <summary>
    ''' Label prefixes that AKTUALIZUJ_STAVOVY_RIADOK puts before the point, segment and circle
    ''' counts.
    ''' </summary>
    Public PREKLAD_STAVOVY_RIADOK_BODY As String
    Public PREKLAD_STAVOVY_RIADOK_USECKY As String
    Public PREKLAD_STAVOVY_RIADOK_OBLUKY As String

    Private Sub NastavenieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NastavenieToolStripMenuItem.Click
        Form_NASTAVENIA.Show()
    End Sub

    Private Sub KoniecToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KoniecToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub Panel3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_ZATVOR_PROGRAM.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Rebuilds the status text from the current lengths of BOD, PRIAMKA and KRUZNICA, e.g.
    ''' label[12], separated by runs of spaces. Each array must exist, since reading Length on
    ''' Nothing throws. The method also calls LOGO_S_PODPISOM on every refresh.
    ''' </summary>
    Public Sub AKTUALIZUJ_STAVOVY_RIADOK()

        Dim STAVOVY_RIADOK_BODY As String = PREKLAD_STAVOVY_RIADOK_BODY & "[" & BOD.Length & "]"
        Dim STAVOVY_RIADOK_USECKY As String = PREKLAD_STAVOVY_RIADOK_USECKY & "[" & PRIAMKA.Length & "]"
        Dim STAVOVY_RIADOK_KRUZNICE As String = PREKLAD_STAVOVY_RIADOK_OBLUKY & "[" & KRUZNICA.Length & "]"

        Dim NASTAVENY_STAVOVY_RIADOK As String
        NASTAVENY_STAVOVY_RIADOK = STAVOVY_RIADOK_BODY & "      " & STAVOVY_RIADOK_USECKY & "       " & STAVOVY_RIADOK_KRUZNICE & "      "

        Stavovy_riadok.Text = NASTAVENY_STAVOVY_RIADOK

        LOGO_S_PODPISOM()

    End Sub

    Private Sub Panel_MINIMALIZUJ_PROGRAM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_MINIMALIZUJ_PROGRAM.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Layout constants: a 20-pixel strip for the status line and 200 pixels above Panel1.
    ''' </summary>
    Public STAVOVY_RIADOK_VYSKA As Integer = 20
    Public ODSADENIE_OD_FORMULARA As Integer = 200
    Public MAXIMIZED_FORM As Boolean = True
    ''' <summary>
    ''' Position and size restored when leaving the borderless full-screen mode. The size is kept as
    ''' a Point whose X and Y become width and height.
    ''' </summary>
    Public DEFAULT_FORM_LOCATION As Drawing.Point
    Public DEFAULT_FORM_SIZE As Drawing.Point

    Private Sub PANEL_WINDOWED_PROGRAM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PANEL_WINDOWED_PROGRAM.Click
        ' The flag is cleared before resizing, so the SizeChanged events raised by the new size
        ' take the relayout branch rather than the empty one.
        MAXIMIZED_FORM = False

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Me.Location = DEFAULT_FORM_LOCATION
        Me.Size = DEFAULT_FORM_SIZE

        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' A maximize request becomes a Normal, borderless window at (0,0) sized to the primary
        ' screen's working area. Changing the state and size raises SizeChanged again. By then the
        ' state is Normal and MAXIMIZED_FORM is True, so the empty branch below ends the chain
        ' without a second layout.
        If Me.WindowState = FormWindowState.Maximized Then

            MAXIMIZED_FORM = True

            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

            Me.WindowState = FormWindowState.Normal

            Me.Location = New System.Drawing.Point(0, 0)

            Me.ROZLISENIE_OBRAZOVKY_X = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
            Me.ROZLISENIE_OBRAZOVKY_Y = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height

            Me.Size = New System.Drawing.Size(ROZLISENIE_OBRAZOVKY_X, ROZLISENIE_OBRAZOVKY_Y)

            Panel1.Location = New System.Drawing.Point(0, ODSADENIE_OD_FORMULARA)
            Panel1.Width = Me.Size.Width
            ' Panel1 fills what is left below the 200-pixel top area and above the status strip. A
            ' working area 1040 high gives 1040 - 200 - 20 = 820.
            Panel1.Height = ROZLISENIE_OBRAZOVKY_Y - 200 - STAVOVY_RIADOK_VYSKA

            Stavovy_riadok.Location = New System.Drawing.Point(20, ROZLISENIE_OBRAZOVKY_Y - 20)
            AKTUALIZUJ_STAVOVY_RIADOK()

        ElseIf MAXIMIZED_FORM = True Then
        ElseIf MAXIMIZED_FORM = False Then

            Me.AKTUALIZUJ_VELKOST_PRVKOV_FORMULAR()

        Else

        End If

    End Sub

    Public Sub AKTUALIZUJ_VELKOST_PRVKOV_FORMULAR()

        Panel1.Location = New System.Drawing.Point(0, ODSADENIE_OD_FORMULARA)

        Dim PANEL1_X, PANEL1_Y As Integer
        ' This reduces to client width minus one, e.g. 800 client pixels give 799.
        PANEL1_X = Me.Width - (Me.Width - Me.ClientRectangle.Size.Width) - 1
        ' Client height less the top area and the status strip. The status line is then placed
        ' right under Panel1.
        PANEL1_Y = Me.ClientRectangle.Size.Height - ODSADENIE_OD_FORMULARA - STAVOVY_RIADOK_VYSKA

        Panel1.Size = New System.Drawing.Size(PANEL1_X, PANEL1_Y)

        Stavovy_riadok.Location = New System.Drawing.Point(20, ODSADENIE_OD_FORMULARA + PANEL1_Y)
        ' The title bar shows the outer width and height, and KRESLIC then redraws for the new
        ' panel size.
        Me.Text = Me.Width & " " & Me.Height

        KRESLIC()

    End Sub

    Public Sub AKTUALIZUJ_POSUVNIK_STROMU()

        ' Each tree node counts as 16 pixels high, and when all nodes fit in Panel1 the tree is
        ' not shifted.
        If POCET_UZLOV_V_STROME * 16 <= Panel1.Height Then

            'chcem posuvnik schuvat hore
            INKREMENT_POSUNUTIA_STROMU = 0

        End If

        If POCET_UZLOV_V_STROME * 16 > Panel1.Height Then

            ' The overflow in pixels is scaled by the percentage and negated. For example, 50
            ' nodes make 800 pixels in a 600-pixel panel, leaving 200, so at 50 percent the shift
            ' is -100.
            INKREMENT_POSUNUTIA_STROMU = (((POCET_UZLOV_V_STROME) * 16) - Panel1.Height) / 100 * POSUVNIK_STROMU_PERCENTUALNA_Y * (-1)

            If POSUVNIK_STROMU_PRAVE_SOM_ROZBALIL_PRVOK = True And POSUVNIK_STROMU_PRAVE_SOM_ZABALIL_PRVOK = False Then
                If INKREMENT_POSUNUTIA_STROMU = POSUVNIK_STARY_INKREMENT_POSUNUTIA_Y Then

                Else

                End If

            End If

        End If

    End Sub

End Class
