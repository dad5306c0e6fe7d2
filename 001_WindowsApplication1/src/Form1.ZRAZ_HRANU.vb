' Computes edge chamfers between two line segments on the form and handles several toolbar and
' menu clicks. ZRAZ_HRANU finds where the two segments meet and turns each into a vector that runs
' from that point to its far endpoint. It then trims both segments to new distances chosen by
' TYP_HRANY, using the law of sines or cosines, and returns the trimmed segments with the chamfer
' segment that joins their cut ends. It also rewrites the shared ZNACKA_BODU marker array.
' SKALARNY_SUCIN and STUPNE_NA_RADIANY supply the angle arithmetic, and the click handlers flip
' mode flags and icons kept as form fields.
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ZRAZ_HRANU reads UHOL from this field for the marker text in types 1, 3, 6 and 7, and reads
    ''' TYP_HRANY from it to select types 4 and 5, instead of using its own parameters, so this
    ''' field must be set before the call.
    ''' </summary>
    Public ZRAZENIE_HRANY_UDALOST As ZRAZ_HRANU_PS
    Public ZAOBLENIE_HRANY As Boolean
    Public FORM_ZAOBLI_PRIAMKA_KRUH_ZOBRAZENY As Boolean
    Public ZAOBLENIE_HRANY_P_K As Boolean
    Public ZAOBLENIE_HRANY_P_K_UDALOST As ZAOBLI_HRANU_OBLUK_PRIAMKA
    Public ZAOBLENIE_HRANY_P_K_UZ_DEFINOVANY_VARIANT As Boolean
    ''' <summary>
    ''' Flipped only by Panel_MAGNET_Click, which keeps the panel icon in step with it.
    ''' </summary>
    Public MAGNET As Boolean
    ''' <summary>
    ''' Both are reset to the default value of B by PorovnajToolStripMenuItem_Click before the
    ''' comparison form is shown.
    ''' </summary>
    Public ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD As B
    ''' <summary>
    ''' IKONA_MAGNET_ON and IKONA_MAGNET_OFF are swapped onto Panel_MAGNET by the magnet toggle, and
    ''' IKONA_ZACHYT_BOD_NOT marks both capture panels as empty when a comparison starts.
    ''' </summary>
    Public IKONA_MAGNET_ON, IKONA_MAGNET_OFF, IKONA_ZACHYT_BOD_NOT As Bitmap
    Public IKONA_ZACHYT_BOD_OK As Bitmap
    Public IKONA_ZACHYT_BOD_SELECT As Bitmap
    ''' <summary>
    ''' Returns the trimmed L1, the trimmed L2, the chamfer segment joining their new ends, and the
    ''' intersection. How DLZKA, DLZKA2 and UHOL are used depends on TYP_HRANY: for types 1 and 3
    ''' they are a leg length and an angle, for 6 and 7 a chamfer length and an angle, for 2 two leg
    ''' lengths, and for 4 and 5 a chamfer length and one leg.
    ''' </summary>
    Function ZRAZ_HRANU(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal DLZKA As Double, ByVal DLZKA2 As Double, ByVal UHOL As Double, ByVal TYP_HRANY As Integer) As VYSLEDOK_ZRAZENIA
        Dim VYSLEDOK As VYSLEDOK_ZRAZENIA
        ' If no branch below matches, the result keeps only these names, the intersection and
        ' default coordinates.
        VYSLEDOK.L1.Nazov = "VYSL" : VYSLEDOK.L2.Nazov = "VYSL" : VYSLEDOK.ZRAZENIE.Nazov = "VYSL"
        Dim PRIESECIK As B = priesecnik(L1, L2)                                                 'Priesecik hran
        VYSLEDOK.PRIESECIK = PRIESECIK

        Dim L1_VEC As USECKA
        ' Reorients L1 so that it runs from the intersection to whichever endpoint is farther from
        ' it. For example, with L1 from (0,0) to (10,0) and the intersection at (12,0), the
        ' distances are 12 and 2, so the else branch makes the vector run from (12,0) back to
        ' (0,0). On a tie, X2 is kept.
        If DLZKA_USECKY(L1.X1, L1.Y1, PRIESECIK.X, PRIESECIK.Y) <= DLZKA_USECKY(L1.X2, L1.Y2, PRIESECIK.X, PRIESECIK.Y) Then
            With L1_VEC
                .Nazov = L1.Nazov
                .X1 = PRIESECIK.X
                .Y1 = PRIESECIK.Y
                .X2 = L1.X2
                .Y2 = L1.Y2
            End With
        Else
            With L1_VEC
                .Nazov = L1.Nazov
                .X1 = PRIESECIK.X
                .Y1 = PRIESECIK.Y
                .X2 = L1.X1
                .Y2 = L1.Y1
            End With
        End If

        Dim L2_VEC As USECKA
        ' Same reorientation for L2, so that both vectors start at the intersection and point away
        ' from it.
        If DLZKA_USECKY(L2.X1, L2.Y1, PRIESECIK.X, PRIESECIK.Y) <= DLZKA_USECKY(L2.X2, L2.Y2, PRIESECIK.X, PRIESECIK.Y) Then
            With L2_VEC
                .Nazov = L1.Nazov
                .X1 = PRIESECIK.X
                .Y1 = PRIESECIK.Y
                .X2 = L2.X2
                .Y2 = L2.Y2
            End With
        Else
            With L2_VEC
                .Nazov = L1.Nazov
                .X1 = PRIESECIK.X
                .Y1 = PRIESECIK.Y
                .X2 = L2.X1
                .Y2 = L2.Y1
            End With
        End If

        Dim ALFA, BETA As Double
        ' The direction angles of the two outward vectors. Each branch adds COS_ALFA_ZMENENY and
        ' SIN_ALFA_ZMENENY of an angle and a distance to the intersection to place a cut point
        ' that distance along the matching line.
        ALFA = uhol_vektora_v_rovine360(L1_VEC.X1, L1_VEC.Y1, L1_VEC.X2, L1_VEC.Y2)
        BETA = uhol_vektora_v_rovine360(L2_VEC.X1, L2_VEC.Y1, L2_VEC.X2, L2_VEC.Y2)

        'ZRAZNA HRANA S ULOZENIM HODNOTY
        Dim P1, P2 As B
        Dim GAMMA, SKALARNY_SUCIN_P1_P2 As Double

        '-------------------------------------------------------------------ZRAZENIE_PRI_PS--------------------------------------------------------

        If TYP_HRANY = 1 Then

            With VYSLEDOK.L1
                .Nazov = L1.Nazov
                ' The trimmed L1 keeps its far endpoint as the start and ends at the cut point
                ' DLZKA from the intersection, so the part near the corner is removed.
                .X1 = L1_VEC.X2
                .Y1 = L1_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(ALFA, DLZKA)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(ALFA, DLZKA)
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            ' P1 and P2 are the outward direction vectors. SKALARNY_SUCIN turns them into the
            ' angle between the lines in degrees, 0 to 180.
            P1.Popis = "P1" : P1.X = L1_VEC.X2 - L1_VEC.X1 : P1.Y = L1_VEC.Y2 - L1_VEC.Y1
            P2.Popis = "P2" : P2.X = L2_VEC.X2 - L2_VEC.X1 : P2.Y = L2_VEC.Y2 - L2_VEC.Y1

            SKALARNY_SUCIN_P1_P2 = SKALARNY_SUCIN(P1, P2)
            ' Triangle of intersection, L1 cut point and L2 cut point: the angle at the
            ' intersection is the line angle, the angle at the L1 cut is UHOL, so the angle at the
            ' L2 cut is GAMMA = 180 minus both.
            GAMMA = 180 - UHOL - SKALARNY_SUCIN_P1_P2
            Dim POMOCNA_VELICINA As Double = Math.Sin(STUPNE_NA_RADIANY(UHOL)) * DLZKA
            ' Law of sines: the L2 distance is DLZKA times sin(UHOL) over sin(GAMMA). With
            ' perpendicular lines, UHOL 30 and DLZKA 10: GAMMA is 60, giving 10 times 0.5 over
            ' 0.866, about 5.77. When UHOL plus the line angle nears 180, sin(GAMMA) nears zero
            ' and the result grows without bound.
            Dim DLZKA2_VYPOCITANA As Double = POMOCNA_VELICINA / Math.Sin(STUPNE_NA_RADIANY(GAMMA))

            With VYSLEDOK.L2
                .Nazov = L2.Nazov
                .X1 = L2_VEC.X2
                .Y1 = L2_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(BETA, DLZKA2_VYPOCITANA)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(BETA, DLZKA2_VYPOCITANA)
                .FARBA = L2.FARBA
                .Hrubka_Ciary = L2.Hrubka_Ciary
                .KOTVA = L2.KOTVA
                .Typ_Ciary = L2.Typ_Ciary
            End With

            ' The chamfer runs from the L1 cut point to the L2 cut point, so its start is the L1
            ' corner used by the marker below.
            With VYSLEDOK.ZRAZENIE
                .Nazov = "ZRAZENIE"
                .X1 = VYSLEDOK.L1.X2
                .Y1 = VYSLEDOK.L1.Y2
                .X2 = VYSLEDOK.L2.X2
                .Y2 = VYSLEDOK.L2.Y2
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            'ZNACKA BODU//////////////
            ReDim Preserve ZNACKA_BODU(0 To 0)
            ' ZNACKA_BODU is cut to a single element that marks the chamfer start with the angle
            ' text.
            ZNACKA_BODU(0).BOD.Popis = "A"
            ZNACKA_BODU(0).BOD.X = VYSLEDOK.ZRAZENIE.X1
            ZNACKA_BODU(0).BOD.Y = VYSLEDOK.ZRAZENIE.Y1
            ' Uses the UHOL stored on ZRAZENIE_HRANY_UDALOST, formatted to two decimals, not the
            ' UHOL parameter.
            ZNACKA_BODU(0).KOMENTAR = FormatNumber(ZRAZENIE_HRANY_UDALOST.UHOL, 2) & "°"
            ZNACKA_BODU(0).RADIUS = 100
            ' Direction from the chamfer end back to its start, that is, pointing into the marked
            ' corner.
            ZNACKA_BODU(0).UHOL = uhol_vektora_v_rovine360(VYSLEDOK.ZRAZENIE.X2, VYSLEDOK.ZRAZENIE.Y2, VYSLEDOK.ZRAZENIE.X1, VYSLEDOK.ZRAZENIE.Y1)

        End If

        '---------------------------------------------------------------------ZRAZENIE PO + DLZKA +UHOL---------------------------------------------------

        If TYP_HRANY = 3 Then
            ' Mirror of type 1: DLZKA is measured along L2 and the same law-of-sines step gives
            ' the L1 distance, so UHOL is taken at the L2 cut point.
            With VYSLEDOK.L2
                .Nazov = L2.Nazov
                .X1 = L2_VEC.X2
                .Y1 = L2_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(BETA, DLZKA)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(BETA, DLZKA)
                .FARBA = L2.FARBA
                .Hrubka_Ciary = L2.Hrubka_Ciary
                .KOTVA = L2.KOTVA
                .Typ_Ciary = L2.Typ_Ciary
            End With

            P1.Popis = "P1" : P1.X = L1_VEC.X2 - L1_VEC.X1 : P1.Y = L1_VEC.Y2 - L1_VEC.Y1
            P2.Popis = "P2" : P2.X = L2_VEC.X2 - L2_VEC.X1 : P2.Y = L2_VEC.Y2 - L2_VEC.Y1

            SKALARNY_SUCIN_P1_P2 = SKALARNY_SUCIN(P1, P2)
            GAMMA = 180 - UHOL - SKALARNY_SUCIN_P1_P2
            Dim POMOCNA_VELICINA As Double = Math.Sin(STUPNE_NA_RADIANY(UHOL)) * DLZKA
            Dim DLZKA2_VYPOCITANA As Double = POMOCNA_VELICINA / Math.Sin(STUPNE_NA_RADIANY(GAMMA))

            With VYSLEDOK.L1
                .Nazov = L1.Nazov
                .X1 = L1_VEC.X2
                .Y1 = L1_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(ALFA, DLZKA2_VYPOCITANA)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(ALFA, DLZKA2_VYPOCITANA)
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            With VYSLEDOK.ZRAZENIE
                .Nazov = "ZRAZENIE"
                ' The chamfer is reversed here so that its start, and with it the marker, sits at
                ' the L2 cut point.
                .X1 = VYSLEDOK.L2.X2
                .Y1 = VYSLEDOK.L2.Y2
                .X2 = VYSLEDOK.L1.X2
                .Y2 = VYSLEDOK.L1.Y2
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            'ZNACKA BODU//////////////
            ReDim Preserve ZNACKA_BODU(0 To 0)
            ZNACKA_BODU(0).BOD.Popis = "A"
            ZNACKA_BODU(0).BOD.X = VYSLEDOK.ZRAZENIE.X1
            ZNACKA_BODU(0).BOD.Y = VYSLEDOK.ZRAZENIE.Y1
            ZNACKA_BODU(0).KOMENTAR = FormatNumber(ZRAZENIE_HRANY_UDALOST.UHOL, 2) & "°"
            ZNACKA_BODU(0).RADIUS = 100
            ZNACKA_BODU(0).UHOL = uhol_vektora_v_rovine360(VYSLEDOK.ZRAZENIE.X2, VYSLEDOK.ZRAZENIE.Y2, VYSLEDOK.ZRAZENIE.X1, VYSLEDOK.ZRAZENIE.Y1)

        End If
        '--------------------------------------------------------------------------------  ZRAZENIE   PRE   PPS ---------------------------
        If TYP_HRANY = 6 Then
            ' Here DLZKA is the length of the chamfer itself and UHOL its angle to L1. A_ZRAZ
            ' becomes the distance cut along L2.
            Dim ZRAZ_H, UHOL_PUVODNE As Double
            Dim OMEGA1, OMEGA2, GAMMA1, GAMMA2, POMOCNA_VELICINA1 As Double
            Dim P1_ZRAZ, P2_ZRAZ As B
            Dim SKALARNY_SUCIN_P1_P2_ZRAZ As Double
            Dim A_ZRAZ As Double
            P1_ZRAZ.Popis = "P1" : P1_ZRAZ.X = L1_VEC.X2 - L1_VEC.X1 : P1_ZRAZ.Y = L1_VEC.Y2 - L1_VEC.Y1
            P2_ZRAZ.Popis = "P2" : P2_ZRAZ.X = L2_VEC.X2 - L2_VEC.X1 : P2_ZRAZ.Y = L2_VEC.Y2 - L2_VEC.Y1

            SKALARNY_SUCIN_P1_P2_ZRAZ = SKALARNY_SUCIN(P1_ZRAZ, P2_ZRAZ)
            ' GAMMA is the triangle angle at the L2 cut point, 180 minus the line angle minus
            ' UHOL.
            GAMMA = 180 - SKALARNY_SUCIN_P1_P2_ZRAZ - UHOL
            UHOL_PUVODNE = 90 - UHOL
            ' The chain reduces step by step: POMOCNA_VELICINA1 is DLZKA times tan(UHOL), ZRAZ_H
            ' is DLZKA times sin(UHOL), OMEGA2 is 180 minus the line angle, and A_ZRAZ is DLZKA
            ' times sin(UHOL) over sin(line angle). That is the law of sines for the L2 leg.
            POMOCNA_VELICINA1 = Math.Sin(STUPNE_NA_RADIANY(UHOL)) * (DLZKA / Math.Sin(STUPNE_NA_RADIANY(UHOL_PUVODNE)))
            OMEGA1 = 90 - UHOL_PUVODNE
            ZRAZ_H = Math.Sin(STUPNE_NA_RADIANY(UHOL_PUVODNE)) * (POMOCNA_VELICINA1 / Math.Sin(STUPNE_NA_RADIANY(90)))
            GAMMA1 = 90 - GAMMA - OMEGA1
            OMEGA2 = 90 - GAMMA1
            ' Example with perpendicular lines, UHOL 30 and DLZKA 10: ZRAZ_H is 5, GAMMA is 60,
            ' GAMMA1 is 0, OMEGA2 is 90, and A_ZRAZ is 5.
            A_ZRAZ = Math.Sin(STUPNE_NA_RADIANY(90)) * (ZRAZ_H / Math.Sin(STUPNE_NA_RADIANY(OMEGA2)))

            '-----------------------------------------------------------------------------------NOVE HRANY PRE PPS

            With VYSLEDOK.L2
                .Nazov = L2.Nazov
                .X1 = L2_VEC.X2
                .Y1 = L2_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(BETA, A_ZRAZ)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(BETA, A_ZRAZ)
                .FARBA = L2.FARBA
                .Hrubka_Ciary = L2.Hrubka_Ciary
                .KOTVA = L2.KOTVA
                .Typ_Ciary = L2.Typ_Ciary
            End With

            ' Law of cosines with the chamfer, the L2 leg and the angle GAMMA between them gives
            ' the L1 distance. Continuing the example: sqrt(100 + 25 − 100·0.5) = sqrt(75) ≈ 8.66,
            ' and the cut points are then 10 apart.
            Dim x As Double = Math.Sqrt(Math.Pow(DLZKA, 2) + Math.Pow(A_ZRAZ, 2) - (2 * DLZKA * A_ZRAZ * Math.Cos(STUPNE_NA_RADIANY(GAMMA))))

            With VYSLEDOK.L1
                .Nazov = L1.Nazov
                .X1 = L1_VEC.X2
                .Y1 = L1_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(ALFA, x)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(ALFA, x)
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With
            With VYSLEDOK.ZRAZENIE
                .Nazov = "ZRAZENIE"
                .X1 = VYSLEDOK.L1.X2
                .Y1 = VYSLEDOK.L1.Y2
                .X2 = VYSLEDOK.L2.X2
                .Y2 = VYSLEDOK.L2.Y2
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            'ZNACKA BODU//////////////
            ReDim Preserve ZNACKA_BODU(0 To 0)
            ZNACKA_BODU(0).BOD.Popis = "A"
            ZNACKA_BODU(0).BOD.X = VYSLEDOK.ZRAZENIE.X1
            ZNACKA_BODU(0).BOD.Y = VYSLEDOK.ZRAZENIE.Y1
            ZNACKA_BODU(0).KOMENTAR = FormatNumber(ZRAZENIE_HRANY_UDALOST.UHOL, 2) & "°"
            ZNACKA_BODU(0).RADIUS = 100
            ZNACKA_BODU(0).UHOL = uhol_vektora_v_rovine360(VYSLEDOK.ZRAZENIE.X2, VYSLEDOK.ZRAZENIE.Y2, VYSLEDOK.ZRAZENIE.X1, VYSLEDOK.ZRAZENIE.Y1)

        End If
        '-------------------------------------------------------------------------------VELKE   PPS-----------------------
        If TYP_HRANY = 7 Then
            ' Same computation as type 6 with the legs swapped: A_ZRAZ is cut along L1 and the
            ' cosine-rule length along L2, so UHOL is measured against L2.
            Dim ZRAZ_H, UHOL_PUVODNE As Double
            Dim OMEGA1, OMEGA2, GAMMA1, GAMMA2, POMOCNA_VELICINA1 As Double
            Dim P1_ZRAZ, P2_ZRAZ As B
            Dim SKALARNY_SUCIN_P1_P2_ZRAZ As Double
            Dim A_ZRAZ As Double
            P1_ZRAZ.Popis = "P1" : P1_ZRAZ.X = L1_VEC.X2 - L1_VEC.X1 : P1_ZRAZ.Y = L1_VEC.Y2 - L1_VEC.Y1
            P2_ZRAZ.Popis = "P2" : P2_ZRAZ.X = L2_VEC.X2 - L2_VEC.X1 : P2_ZRAZ.Y = L2_VEC.Y2 - L2_VEC.Y1

            SKALARNY_SUCIN_P1_P2_ZRAZ = SKALARNY_SUCIN(P1_ZRAZ, P2_ZRAZ)
            GAMMA = 180 - SKALARNY_SUCIN_P1_P2_ZRAZ - UHOL
            UHOL_PUVODNE = 90 - UHOL
            POMOCNA_VELICINA1 = Math.Sin(STUPNE_NA_RADIANY(UHOL)) * (DLZKA / Math.Sin(STUPNE_NA_RADIANY(UHOL_PUVODNE)))
            OMEGA1 = 90 - UHOL_PUVODNE
            ZRAZ_H = Math.Sin(STUPNE_NA_RADIANY(UHOL_PUVODNE)) * (POMOCNA_VELICINA1 / Math.Sin(STUPNE_NA_RADIANY(90)))
            GAMMA1 = 90 - GAMMA - OMEGA1
            OMEGA2 = 90 - GAMMA1
            A_ZRAZ = Math.Sin(STUPNE_NA_RADIANY(90)) * (ZRAZ_H / Math.Sin(STUPNE_NA_RADIANY(OMEGA2)))


            With VYSLEDOK.L1
                .Nazov = L1.Nazov
                .X1 = L1_VEC.X2
                .Y1 = L1_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(ALFA, A_ZRAZ)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(ALFA, A_ZRAZ)
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            ' Law of cosines as in type 6, here giving the distance along L2.
            Dim x As Double = Math.Sqrt(Math.Pow(DLZKA, 2) + Math.Pow(A_ZRAZ, 2) - (2 * DLZKA * A_ZRAZ * Math.Cos(STUPNE_NA_RADIANY(GAMMA))))
            With VYSLEDOK.L2
                .Nazov = L2.Nazov
                .X1 = L2_VEC.X2
                .Y1 = L2_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(BETA, x)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(BETA, x)
                .FARBA = L2.FARBA
                .Hrubka_Ciary = L2.Hrubka_Ciary
                .KOTVA = L2.KOTVA
                .Typ_Ciary = L2.Typ_Ciary
            End With
            With VYSLEDOK.ZRAZENIE
                .Nazov = "ZRAZENIE"
                .X1 = VYSLEDOK.L1.X2
                .Y1 = VYSLEDOK.L1.Y2
                .X2 = VYSLEDOK.L2.X2
                .Y2 = VYSLEDOK.L2.Y2
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            'ZNACKA BODU//////////////
            ReDim Preserve ZNACKA_BODU(0 To 0)
            ' The marker sits at the chamfer end, the L2 cut point, and its angle runs from the
            ' chamfer start toward it. The chamfer itself is not reversed as in type 3.
            ZNACKA_BODU(0).BOD.Popis = "A"
            ZNACKA_BODU(0).BOD.X = VYSLEDOK.ZRAZENIE.X2
            ZNACKA_BODU(0).BOD.Y = VYSLEDOK.ZRAZENIE.Y2
            ZNACKA_BODU(0).KOMENTAR = FormatNumber(ZRAZENIE_HRANY_UDALOST.UHOL, 2) & "°"
            ZNACKA_BODU(0).RADIUS = 100
            ZNACKA_BODU(0).UHOL = uhol_vektora_v_rovine360(VYSLEDOK.ZRAZENIE.X1, VYSLEDOK.ZRAZENIE.Y1, VYSLEDOK.ZRAZENIE.X2, VYSLEDOK.ZRAZENIE.Y2)
        End If
        '-----------------------------------------------------------------------   ZRAZENIE PRE    KOMOD  A  PRIMKA--------------------------------------------------------KOD

        If TYP_HRANY = 2 Then
            ' Plain two-distance chamfer: L1 is cut DLZKA from the intersection and L2 is cut
            ' DLZKA2 from it, with no angle used.
            Dim L1_K1, L1_K2 As Double
            Dim L2_K1, L2_K2 As Double
            L1_K1 = DLZKA
            L2_K1 = DLZKA2
            With VYSLEDOK.L1
                .Nazov = L1.Nazov
                .X1 = L1_VEC.X2
                .Y1 = L1_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(ALFA, L1_K1)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(ALFA, L1_K1)
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With
            With VYSLEDOK.L2
                .Nazov = L2.Nazov
                .X1 = L2_VEC.X2
                .Y1 = L2_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(BETA, L2_K1)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(BETA, L2_K1)
                .FARBA = L2.FARBA
                .Hrubka_Ciary = L2.Hrubka_Ciary
                .KOTVA = L2.KOTVA
                .Typ_Ciary = L2.Typ_Ciary
            End With

            ' After this segment is built, the marker array is emptied, so this type shows no
            ' angle label.
            With VYSLEDOK.ZRAZENIE
                .Nazov = "ZRAZENIE"
                .X1 = VYSLEDOK.L1.X2
                .Y1 = VYSLEDOK.L1.Y2
                .X2 = VYSLEDOK.L2.X2
                .Y2 = VYSLEDOK.L2.Y2
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            'ZNACKA BODU//////////////
            ReDim Preserve ZNACKA_BODU(0 To -1)
        End If

        '-------------------------------------------------------------------------ZRAZ   HRANU   PRE   KRUH   A   PRIAMKU------------------------

        Dim K1_X, K1_Y As Double
        ' DLZKA is the chamfer length and DLZKA2 a fixed distance along L2. The L1 distance is
        ' where a circle of radius DLZKA around the L2 cut point crosses L1.
        If ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 4 Then
            Dim ZRAZ_H, UHOL_PUVODNE As Double
            Dim OMEGA1, OMEGA2, GAMMA1, GAMMA2, POMOCNA_VELICINA1 As Double
            Dim L1_K1, L1_K2 As Double
            Dim L2_K1, L2_K2 As Double
            L1_K1 = DLZKA
            L2_K1 = DLZKA2
            Dim P1_ZRAZ, P2_ZRAZ As B
            Dim SKALARNY_SUCIN_P1_P2_ZRAZ As Double
            P1_ZRAZ.Popis = "P1" : P1_ZRAZ.X = L1_VEC.X2 - L1_VEC.X1 : P1_ZRAZ.Y = L1_VEC.Y2 - L1_VEC.Y1
            P2_ZRAZ.Popis = "P2" : P2_ZRAZ.X = L2_VEC.X2 - L2_VEC.X1 : P2_ZRAZ.Y = L2_VEC.Y2 - L2_VEC.Y1

            SKALARNY_SUCIN_P1_P2_ZRAZ = SKALARNY_SUCIN(P1_ZRAZ, P2_ZRAZ)
            ' With line angle θ: UHOL_PUVODNE is 180−θ and GAMMA is θ−90. POMOCNA_VELICINA1
            ' becomes DLZKA2·sin θ, the perpendicular distance from the L2 cut to L1. ZRAZ_H
            ' becomes −DLZKA2·cos θ, the signed offset of that perpendicular's foot.
            UHOL_PUVODNE = 180 - SKALARNY_SUCIN_P1_P2_ZRAZ
            GAMMA = 90 - UHOL_PUVODNE
            POMOCNA_VELICINA1 = Math.Sin(STUPNE_NA_RADIANY(UHOL_PUVODNE)) * (L2_K1 / Math.Sin(STUPNE_NA_RADIANY(90)))
            ZRAZ_H = Math.Sin(STUPNE_NA_RADIANY(GAMMA)) * (POMOCNA_VELICINA1 / Math.Sin(STUPNE_NA_RADIANY(UHOL_PUVODNE)))

            '----------------------------------------------------------NOVE HRANY PRE PRIAMKU A KRUH
            L1_K2 = Math.Sqrt(Math.Pow(L1_K1, 2) - Math.Pow(POMOCNA_VELICINA1, 2)) - ZRAZ_H

            ' L1_K2 is sqrt(DLZKA² − (DLZKA2·sin θ)²) + DLZKA2·cos θ. Example with θ 90, DLZKA 10
            ' and DLZKA2 6: sqrt(100−36) = 8. If DLZKA is shorter than the perpendicular distance,
            ' Math.Sqrt gives NaN.
            With VYSLEDOK.L1
                .Nazov = L1.Nazov
                .X1 = L1_VEC.X2
                .Y1 = L1_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(ALFA, L1_K2)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(ALFA, L1_K2)
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            ' L2 keeps the requested DLZKA2 distance, and the marker array is emptied after the
            ' chamfer is built.
            With VYSLEDOK.L2
                .Nazov = L2.Nazov
                .X1 = L2_VEC.X2
                .Y1 = L2_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(BETA, L2_K1)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(BETA, L2_K1)
                .FARBA = L2.FARBA
                .Hrubka_Ciary = L2.Hrubka_Ciary
                .KOTVA = L2.KOTVA
                .Typ_Ciary = L2.Typ_Ciary
            End With

            '------------------------------------------ZRAZE OD NOVY CH HODNOT
            With VYSLEDOK.ZRAZENIE
                .Nazov = "ZRAZENIE"
                .X1 = VYSLEDOK.L1.X2
                .Y1 = VYSLEDOK.L1.Y2
                .X2 = VYSLEDOK.L2.X2
                .Y2 = VYSLEDOK.L2.Y2
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With

            'ZNACKA BODU//////////////
            ReDim Preserve ZNACKA_BODU(0 To -1)
        End If

        'ZNACKA BODU//////////////?????????????????????????????????

        If ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 5 Then
            ' Same circle-and-line computation as type 4. OMEGA1 plays the role of 180−θ, so
            ' POMOCNA_VELICINA1 and ZRAZ_H reach the same values.
            Dim ZRAZ_H, UHOL_PUVODNE As Double
            Dim OMEGA1, OMEGA2, GAMMA1, GAMMA2, POMOCNA_VELICINA1 As Double
            Dim L1_K1, L1_K2 As Double
            Dim L2_K1, L2_K2 As Double
            L1_K1 = DLZKA
            L2_K1 = DLZKA2
            Dim P1_ZRAZ, P2_ZRAZ As B
            Dim SKALARNY_SUCIN_P1_P2_ZRAZ As Double
            P1_ZRAZ.Popis = "P1" : P1_ZRAZ.X = L1_VEC.X2 - L1_VEC.X1 : P1_ZRAZ.Y = L1_VEC.Y2 - L1_VEC.Y1
            P2_ZRAZ.Popis = "P2" : P2_ZRAZ.X = L2_VEC.X2 - L2_VEC.X1 : P2_ZRAZ.Y = L2_VEC.Y2 - L2_VEC.Y1

            SKALARNY_SUCIN_P1_P2_ZRAZ = SKALARNY_SUCIN(P1_ZRAZ, P2_ZRAZ)
            OMEGA1 = 180 - SKALARNY_SUCIN_P1_P2_ZRAZ
            UHOL_PUVODNE = 90 - OMEGA1
            POMOCNA_VELICINA1 = Math.Sin(STUPNE_NA_RADIANY(OMEGA1)) * (L2_K1 / Math.Sin(STUPNE_NA_RADIANY(90)))
            ZRAZ_H = Math.Sin(STUPNE_NA_RADIANY(UHOL_PUVODNE)) * (POMOCNA_VELICINA1 / Math.Sin(STUPNE_NA_RADIANY(OMEGA1)))

            '----------------------------------------------------------NOVE HRANY PRE PRIAMKU A KRUH
            L1_K2 = Math.Sqrt(Math.Pow(L1_K1, 2) - Math.Pow(POMOCNA_VELICINA1, 2)) - ZRAZ_H

            ' The legs are swapped against type 4: L1 is cut at DLZKA2 and L2 at the computed
            ' L1_K2.
            With VYSLEDOK.L1
                .Nazov = L1.Nazov
                .X1 = L1_VEC.X2
                .Y1 = L1_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(ALFA, L2_K1)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(ALFA, L2_K1)
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With
            With VYSLEDOK.L2
                ' Unlike the other branches, this name is set to a fixed text rather than copied
                ' from L2.
                .Nazov = "VYSLEDOK_L2"
                .X1 = L2_VEC.X2
                .Y1 = L2_VEC.Y2
                .X2 = PRIESECIK.X + COS_ALFA_ZMENENY(BETA, L1_K2)
                .Y2 = PRIESECIK.Y + SIN_ALFA_ZMENENY(BETA, L1_K2)
                .FARBA = L2.FARBA
                .Hrubka_Ciary = L2.Hrubka_Ciary
                .KOTVA = L2.KOTVA
                .Typ_Ciary = L2.Typ_Ciary
            End With


            'ZRAZENIE


            With VYSLEDOK.ZRAZENIE
                .Nazov = "ZRAZENIE"
                .X1 = VYSLEDOK.L1.X2
                .Y1 = VYSLEDOK.L1.Y2
                .X2 = VYSLEDOK.L2.X2
                .Y2 = VYSLEDOK.L2.Y2
                .FARBA = L1.FARBA
                .Hrubka_Ciary = L1.Hrubka_Ciary
                .KOTVA = L1.KOTVA
                .Typ_Ciary = L1.Typ_Ciary
            End With


            'ZNACKA BODU//////////////?????????????????????????????????

            ReDim Preserve ZNACKA_BODU(0 To -1)
        End If
        ' At most one branch runs for valid input. Types 4 and 5 are tested on the form field, so
        ' they can also run alongside a parameter-selected branch when the two values differ.
        Return VYSLEDOK

    End Function
    ''' <summary>
    ''' Despite its name, it returns the angle between the two vectors in degrees: the arc cosine of
    ''' the dot product over the product of lengths. A zero-length vector divides by zero and gives
    ''' NaN, and rounding that pushes the ratio past ±1 also makes Math.Acos return NaN.
    ''' </summary>
    Function SKALARNY_SUCIN(ByVal P1 As B, ByVal P2 As B) As Double
        Dim SSUCIN, MODUL_VECTORA_1, MODUL_VECTORA_2 As Double
        SSUCIN = P1.X * P2.X + P1.Y * P2.Y
        MODUL_VECTORA_1 = Math.Sqrt(Math.Pow(P1.X, 2) + Math.Pow(P1.Y, 2))
        MODUL_VECTORA_2 = Math.Sqrt(Math.Pow(P2.X, 2) + Math.Pow(P2.Y, 2))
        ' 57.2957… is 180/π, which converts the Math.Acos result from radians to degrees.
        Return Math.Acos(SSUCIN / (MODUL_VECTORA_1 * MODUL_VECTORA_2)) * 57.29577951308232
    End Function
    ''' <summary>
    ''' For example, 90 gives π/2, the unit expected by Math.Sin and Math.Cos in ZRAZ_HRANU.
    ''' </summary>
    Function STUPNE_NA_RADIANY(ByVal STUPNE As Double) As Double
        STUPNE_NA_RADIANY = ((2 * Math.PI) * STUPNE) / 360
    End Function
    Function RADIANY_NA_STUPNE(ByVal RADIANY As Double) As Double
        RADIANY_NA_STUPNE = RADIANY * 57.29577951308232
    End Function
    'END   ROD    ROD   ROD    ROD   ROD    ROD    ROD    ROD   ROD   ROD    ROD   ROD    ROD    ROD   ROD    ROD    ROD    ROD    ROD   ROD   ROD    ROD   ROD    ROD    ROD   ROD   ROD

    Private Sub ToolTip1_Popup(sender As System.Object, e As System.Windows.Forms.PopupEventArgs)

    End Sub

    Private Sub Panel_zkosit_hrany_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Panel_zkosit_hrany.MouseEnter

    End Sub

    Private Sub Panel_zkosit_hrany_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Panel_zkosit_hrany.MouseLeave

    End Sub

    ''' <summary>
    ''' If the two-line rounding mode is already on, the click only calls ZRUS_VSETKY_INSTRUKCIE.
    ''' Otherwise it calls that first and then starts the rounding instruction, so the button acts
    ''' as a toggle.
    ''' </summary>
    Private Sub Panel_RADIUS_TWO_LINES_Click(sender As System.Object, e As System.EventArgs) Handles Panel_RADIUS_TWO_LINES.Click
        If ZAOBLENIE_HRANY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZAOBLENIE_DVOCH_PRIAMOK()
        End If


    End Sub

    ''' <summary>
    ''' Toggles MAGNET and switches the panel background between the two magnet icons in the same
    ''' step.
    ''' </summary>
    Private Sub Panel_MAGNET_Click(sender As System.Object, e As System.EventArgs) Handles Panel_MAGNET.Click
        If MAGNET = False Then
            Panel_MAGNET.BackgroundImage = IKONA_MAGNET_ON
            MAGNET = True
        Else
            Panel_MAGNET.BackgroundImage = IKONA_MAGNET_OFF
            MAGNET = False
        End If


    End Sub

    ''' <summary>
    ''' Same toggle pattern as the two-line rounding button, but it counts as active if either the
    ''' mode flag or the form-shown flag is set.
    ''' </summary>
    Private Sub Panel_ZAOBLIT_PRIAMKA_KRUH_Click(sender As System.Object, e As System.EventArgs) Handles Panel_ZAOBLIT_PRIAMKA_KRUH.Click
        If ZAOBLENIE_HRANY_P_K = True Or FORM_ZAOBLI_PRIAMKA_KRUH_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH()
        End If

    End Sub

    ''' <summary>
    ''' The members are set on the implicit return value through the function name. Each holds a
    ''' structure that only carries its name.
    ''' </summary>
    Function FUNKCIA_ZAOBLENIE_HRANY_PK(ByVal K As KRUH, ByVal KRUH_START_KON As Boolean, ByVal L As USECKA) As ZAOBLENIE_PK

        Dim K_NOVA As KRUH : K_NOVA.nazov = "Zaobleny_prvok_kruh_priamka"

        Dim K_UPRAVENA As KRUH : K_UPRAVENA.nazov = "Zaobleny_prvok_upravena_kruznica"

        Dim p_UPRAVENA As USECKA : p_UPRAVENA.Nazov = "Zaobleny_prvok_upravena_priamka"

        FUNKCIA_ZAOBLENIE_HRANY_PK.K_NOVA = K_NOVA
        FUNKCIA_ZAOBLENIE_HRANY_PK.K_UPRAVENA = K_UPRAVENA
        FUNKCIA_ZAOBLENIE_HRANY_PK.p_UPRAVENA = p_UPRAVENA
    End Function

    ''' <summary>
    ''' The comparison is strict, so a distance exactly equal to TOLERANCIA returns False.
    ''' </summary>
    Function BODY_POROVNAJ_CI_SU_V_TOLERNACII(ByVal A As B, ByVal B As B, ByVal TOLERANCIA As Double) As Boolean
        Dim POROVNANIE As Boolean = False

        If DLZKA_USECKY(A.X, A.Y, B.X, B.Y) < TOLERANCIA Then POROVNANIE = True

        Return POROVNANIE
    End Function

    ''' <summary>
    ''' Clears both captured points and the marker array before showing the comparison form, so a
    ''' new comparison starts with nothing selected. Both capture panels show the empty icon, and
    ''' KRESLIC is called last, when this state is already reset.
    ''' </summary>
    Private Sub PorovnajToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PorovnajToolStripMenuItem.Click
        ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD = Nothing
        ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD = Nothing
        ReDim Preserve ZNACKA_BODU(0 To -1)
        Form_porovnaj_body.Show()
        Form_porovnaj_body.Panel_bod_A.BackgroundImage = IKONA_ZACHYT_BOD_NOT
        Form_porovnaj_body.Panel_bod_B.BackgroundImage = IKONA_ZACHYT_BOD_NOT

        KRESLIC()
    End Sub

End Class
