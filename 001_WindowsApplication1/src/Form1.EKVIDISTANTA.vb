' Geometry helpers for USECKA segments, plus a panel click that turns a rounding mode on or off.
' EKVIDISTANTA builds a new segment, and each of its endpoints comes from a KOLMICA result at
' distance ODSADENIE from L. FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY compares a point's
' distance to both ends of a segment, cuts the segment at that point on the nearer side, and
' reports through BOD_NA_PRIAMKE whether the point lies on it. The click handler reads the mode
' flags declared here to choose between clearing and starting the instruction.
Imports System
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Microsoft.Win32


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The panel click handler reads this and the next flag; if either is True, a click only clears
    ''' instructions.
    ''' </summary>
    Public FORM_ZAOBLI_KRUH_KRUH_ZOBRAZENY As Boolean
    Public ZAOBLENIE_HRANY_K_K As Boolean
    Public ZAOBLENIE_HRANY_K_K_UDALOST As ZAOBLI_HRANU_OBLUK_OBLUK
    Public ZAOBLENIE_HRANY_K_K_UZ_DEFINOVANY_VARIANT As Boolean

    ''' <summary>
    ''' The result is a new segment with a new random ID and fixed red, solid, width-1 styling; it
    ''' takes only L's geometry and none of L's style.
    ''' </summary>
    Public Function EKVIDISTANTA(ByVal L As USECKA, ByVal ODSADENIE As Double, ByVal AB_OR_BA As Boolean) As USECKA
        EKVIDISTANTA.Nazov = "EKVIDISTANTA"
        EKVIDISTANTA.FARBA = Color.Red
        EKVIDISTANTA.KOTVA = False
        EKVIDISTANTA.ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
        EKVIDISTANTA.Typ_Ciary = DashStyle.Solid
        EKVIDISTANTA.TREEVIEW = False
        EKVIDISTANTA.Hrubka_Ciary = 1

        If AB_OR_BA = True Then '1  True - je smer usecky z  A -> B 

            ' Each coordinate comes from its own KOLMICA call with identical arguments. In this
            ' branch the end point uses the second flag set with last argument 0, and the start
            ' point uses the first flag set with last argument 1.
            EKVIDISTANTA.X2 = KOLMICA(L, False, True, False, False, False, False, ODSADENIE, 0, 0).X2
            EKVIDISTANTA.Y2 = KOLMICA(L, False, True, False, False, False, False, ODSADENIE, 0, 0).Y2

            EKVIDISTANTA.X1 = KOLMICA(L, True, False, False, False, False, False, ODSADENIE, 0, 1).X2
            EKVIDISTANTA.Y1 = KOLMICA(L, True, False, False, False, False, False, ODSADENIE, 0, 1).Y2

        End If

        If AB_OR_BA = False Then '2  False - je smer usecky B -> A


            ' For B -> A the two flag sets swap endpoints, so the result runs the other way. The
            ' parameter is Boolean, so exactly one of the two branches always runs.
            EKVIDISTANTA.X2 = KOLMICA(L, True, False, False, False, False, False, ODSADENIE, 0, 0).X2
            EKVIDISTANTA.Y2 = KOLMICA(L, True, False, False, False, False, False, ODSADENIE, 0, 0).Y2

            EKVIDISTANTA.X1 = KOLMICA(L, False, True, False, False, False, False, ODSADENIE, 0, 1).X2
            EKVIDISTANTA.Y1 = KOLMICA(L, False, True, False, False, False, False, ODSADENIE, 0, 1).Y2

        End If

        Return EKVIDISTANTA

    End Function

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Public Function FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY(ByVal L As USECKA, ByVal P As B) As VYSLEDOK_BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY

        MsgBox("NEVYSKUSANE")
        ' All three flags start True and are overwritten by the if/else blocks below, so none of
        ' these initial values reaches the result.
        FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_BLIZSIE_KU_ZACIATKU = True
        FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_BLIZSIE_KU_KONCU = True
        FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_V_STREDE_PRIAMKY = True

        Dim USEC_A As USECKA
        Dim USEC_B As USECKA

        ' Both output pieces copy L's line style and get new IDs before any coordinates are set.
        ' Only the piece on the side the point is nearer to receives coordinates later.
        USEC_B.Nazov = "UPRAVENY_PRVOK_BLIZSIE_KU_X1_Y1"
        USEC_B.ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
        USEC_B.Typ_Ciary = L.Typ_Ciary
        USEC_B.Hrubka_Ciary = L.Hrubka_Ciary
        USEC_B.FARBA = L.FARBA
        FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_ZACIATOK_L = USEC_B

        USEC_A.Nazov = "UPRAVENY_PRVOK_BLIZSIE_KU_X2_Y2"
        USEC_A.ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
        USEC_A.Typ_Ciary = L.Typ_Ciary
        USEC_A.Hrubka_Ciary = L.Hrubka_Ciary
        USEC_A.FARBA = L.FARBA
        FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_KONIEC_L = USEC_A

        Dim DL_A As Double
        Dim DL_B As Double
        DL_A = DLZKA_USECKY(L.X1, L.Y1, P.X, P.Y)
        DL_B = DLZKA_USECKY(L.X2, L.Y2, P.X, P.Y)

        ' A tie goes to the end side because the test is strict. For L from (0,0) to (10,0) and P
        ' at (5,0), DL_A = DL_B = 5, so the end piece becomes (5,0)-(10,0).
        If DL_A < DL_B Then
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_BLIZSIE_KU_ZACIATKU = True
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_BLIZSIE_KU_KONCU = False
        Else
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_BLIZSIE_KU_ZACIATKU = False
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_BLIZSIE_KU_KONCU = True
        End If

        ' The midpoint test uses a 0.001 tolerance and is separate from the comparison above, so
        ' it can be True together with one of the side flags.
        If DVE_HODNOTY_ROVNOST(DL_A, DL_B, 0.001) = True Then
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_V_STREDE_PRIAMKY = True
        Else
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_V_STREDE_PRIAMKY = False
        End If


        ' For L (0,0)-(10,0) and P (3,0), DL_A is 3 and DL_B is 7, so this piece becomes
        ' (0,0)-(3,0). The end piece gets no coordinates from this call.
        If FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_BLIZSIE_KU_ZACIATKU = True Then '1

            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_ZACIATOK_L.X1 = L.X1
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_ZACIATOK_L.Y1 = L.Y1

            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_ZACIATOK_L.X2 = P.X
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_ZACIATOK_L.Y2 = P.Y

        End If


        If FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_BLIZSIE_KU_KONCU = True Then '2

            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_KONIEC_L.X2 = L.X2
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_KONIEC_L.Y2 = L.Y2

            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_KONIEC_L.X1 = P.X
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.UPRAVENA_PRIAMKA_BOD_KU_KONIEC_L.Y1 = P.Y

        End If


        ' The on-line check runs after the split and does not change it, so a point off the line
        ' still gives a piece that ends at P.
        Dim BOD_NA__L As BOD_NA_L
        BOD_NA__L = BOD_NA_PRIAMKE(P, L)
        If BOD_NA__L.VERIFIKATOR = True Then
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_NA_PRIAMKE = True
        Else
            FUNKCIA_NA_PRIAMKE__BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY.BOD_JE_NA_PRIAMKE = False
        End If

    End Function


    ''' <summary>
    ''' Both branches call ZRUS_VSETKY_INSTRUKCIE. The rounding instruction starts only when neither
    ''' flag is set, so a click while the mode or its form is active just clears.
    ''' </summary>
    Private Sub Panel_zaobli_kruh_kruh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_zaobli_kruh_kruh.Click

        If ZAOBLENIE_HRANY_K_K = True Or FORM_ZAOBLI_KRUH_KRUH_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()

        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZAOBLI_KRUH_KRUH()

        End If

    End Sub


End Class
