' Holds the form's state for circle trimming and text insertion, and provides the geometry for
' rounding a corner between two segments, trimming a circle at given points, triangle angles from
' three sides, and the angle between two points seen from an origin. The fillet routine builds its
' result in several stages: the lines' intersection, the two working rays, offset copies at
' distance r, a chosen arc centre, tangent points, and finally the arc's start angle and sweep. It
' depends on the shared field KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD being set before KOLMICA is
' called. The circle trimmer reads its pieces from the shared array
' STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA after VRAT_VYSLEDNE_BODY_OSTRIHANEJ_KRUZNICE runs,
' then empties it for the next call. The two panel handlers switch their mode off when it is
' active, and otherwise clear every instruction before starting their own.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' State for cutting a circle into sectors; OREZ_KRUZNICU reads the result array after the
    ''' cutting helper runs and resets both arrays to length zero.
    ''' </summary>
    Public STRIHANIE_VYSEC_KRUH() As KRUH
    Public STRIHANIE_VYSEC As USECKA
    Public STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA() As KRUH
    Public STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA() As USECKA
    ''' <summary>
    ''' Mode flags checked by the panel click handlers to decide whether a click ends the mode or
    ''' starts it.
    ''' </summary>
    Public EKVIDISTANTA_OPERACIA As Boolean
    Public VKLADANIE_TEXTU As Boolean
    Public VKLADANIE_TEXTU_BOD As B
    Public VKLADANIE_TEXTU_BOD_DEFINOVANY As Boolean
    Public VKLADANIE_TEXTU_FONT As Font
    Public VKLADANIE_TEXTU_FORM_ZOBRAZENY As Boolean
    Public VKLADANIE_TEXTU_NAHLAD_HOTOVO As Boolean
    Public VKLADANIE_TEXTU_POLE_BODOV() As PISMO_PRE_VKLADANIE
    Public VKLADANIE_TEXTU_PROFIL As UNIVERZALNY_PROFIL_STR
    Public VKLADANIE_TEXTU_PROFIL_DEFINOVANY As Boolean
    Public VKLADANIE_TEXTU_TEXT As String
    Public VKLADANIE_TEXTU_VYSTUP() As VYSTUP_PISMO
    Public VKLADANIE_TEXTU_ZIADEN_TEXT As Boolean
    ''' <summary>
    ''' Uses the law of cosines to return each angle in degrees; ALFA is opposite side A, BETA
    ''' opposite B and GAMA opposite C. For sides 3, 4, 5: ALFA = acos(32/40) ≈ 36.87, BETA =
    ''' acos(18/30) ≈ 53.13, GAMA = acos(0/24) = 90. A zero side makes a denominator zero, so that
    ''' ratio becomes infinite or NaN and Acos returns NaN.
    ''' </summary>
    Function TROJUHOLNIK_STRANA_STRANA_STRANA(ByVal A As Double, ByVal B As Double, ByVal C As Double) As TROJUHOLNIK_SSS
        Dim ZAOKRUHLENIE_PRI_POROVNANI As Double = 0.0000001
        Dim CITATEL_ALFA As Double = (B ^ 2 + C ^ 2 - A ^ 2)
        Dim MENOVATEL_ALFA As Double = (2 * B * C)
        Dim VYSLEDOK As TROJUHOLNIK_SSS
        VYSLEDOK.ALFA = Acos(CITATEL_ALFA / MENOVATEL_ALFA) * (180 / PI)

        ' When DVE_HODNOTY_ROVNOST reports the numerator and denominator as equal within 1e-7, the
        ' cosine is 1 and the angle is forced to exactly 0. Rounding could otherwise push the
        ' ratio just above 1, where Acos gives NaN.
        If DVE_HODNOTY_ROVNOST(CITATEL_ALFA, MENOVATEL_ALFA, ZAOKRUHLENIE_PRI_POROVNANI) = True Then
            VYSLEDOK.ALFA = 0
        End If

        Dim CITATEL_BETA As Double = (A ^ 2 + C ^ 2 - B ^ 2)
        Dim MENOVATEL_BETA As Double = (2 * A * C)
        VYSLEDOK.BETA = Acos(CITATEL_BETA / MENOVATEL_BETA) * (180 / PI)

        If DVE_HODNOTY_ROVNOST(CITATEL_BETA, MENOVATEL_BETA, ZAOKRUHLENIE_PRI_POROVNANI) = True Then
            VYSLEDOK.BETA = 0
        End If

        Dim CITATEL_GAMA As Double = (A ^ 2 + B ^ 2 - C ^ 2)
        Dim MENOVATEL_GAMA As Double = (2 * A * B)
        VYSLEDOK.GAMA = Acos(CITATEL_GAMA / MENOVATEL_GAMA) * (180 / PI)
        If DVE_HODNOTY_ROVNOST(CITATEL_GAMA, MENOVATEL_GAMA, ZAOKRUHLENIE_PRI_POROVNANI) = True Then
            VYSLEDOK.GAMA = 0
        End If

        Return VYSLEDOK
    End Function
    ''' <summary>
    ''' Works as a toggle: a click during text insertion only clears the instructions, which ends
    ''' the mode; otherwise the instructions are cleared first so text insertion starts from a clean
    ''' state.
    ''' </summary>
    Private Sub Panel_DRAW_TEXT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_DRAW_TEXT.Click
        If Me.VKLADANIE_TEXTU = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_VKLADANIE_TEXTU()
        End If
    End Sub
    ''' <summary>
    ''' Returns the arcs that remain after cutting K at the given points. With no pieces produced it
    ''' returns K itself; with one or two pieces it returns those pieces. A piece count above two
    ''' leaves the shared result array untouched and returns an empty array.
    ''' </summary>
    Function OREZ_KRUZNICU(ByVal K As KRUH, ByVal BODY() As B, ByVal BOD_STRIHANIA As B) As KRUH()
        Dim NAVRATOVA_KRUZNICA() As KRUH = {}
        Dim JE_KRUH_KRUZNICA As Boolean = False
        ' Only an exact sweep of 360 marks K as a full circle; this tells the cutting helper there
        ' is no existing gap to respect.
        If K.rozstupovy_uhol = 360 Then
            JE_KRUH_KRUZNICA = True
        Else
            JE_KRUH_KRUZNICA = False
        End If

        Dim BODY_MINUS_DUPLICITY() As B
        ' Points closer together than 0.001 are merged, so a cut landing twice on the same spot
        ' does not produce a zero-length piece.
        BODY_MINUS_DUPLICITY = ODSTRAN_DUPLICITNE_BODY_K(BODY, 0.001)

        Dim OUTPUT As String = System.Environment.NewLine

        For AB = 0 To BODY_MINUS_DUPLICITY.Length - 1
            OUTPUT = OUTPUT + "[" + CStr(AB) & "] " & uhol_vektora_v_rovine360(K.X, K.Y, BODY_MINUS_DUPLICITY(AB).X, BODY_MINUS_DUPLICITY(AB).Y) & System.Environment.NewLine
        Next

        Dim OSTRIHANA_KRUZNICA_BODY() As B
        ' Beyond its return value, this call is expected to fill
        ' STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA, which the branches below read.
        OSTRIHANA_KRUZNICA_BODY = VRAT_VYSLEDNE_BODY_OSTRIHANEJ_KRUZNICE(K, BODY_MINUS_DUPLICITY, BOD_STRIHANIA, JE_KRUH_KRUZNICA)

        ' Each branch ends by resizing the shared arrays to length zero, so once one branch runs
        ' the later length checks cannot match. This makes the three cases mutually exclusive.
        If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA.Length - 1 = -1 Then
            ReDim Preserve NAVRATOVA_KRUZNICA(0)
            NAVRATOVA_KRUZNICA(0) = K
            ' ReDim to upper bound -1 leaves a zero-length array, which clears the state for the
            ' next trimming call.
            ReDim Preserve STRIHANIE_VYSEC_KRUH(-1)
            ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(-1)
        End If

        If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA.Length - 1 = 0 Then
            ' A negative start angle or sweep shows a warning, but the piece is still returned.
            If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL < 0 Or STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol < 0 Then
                MsgBox("ZLA VYSTUPNA HODNOTA PRIPAD 0")
            End If

            ReDim Preserve NAVRATOVA_KRUZNICA(0)
            NAVRATOVA_KRUZNICA(0) = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)
            ReDim Preserve STRIHANIE_VYSEC_KRUH(-1)
            ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(-1)

        End If

        If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA.Length - 1 = 1 Then
            If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL < 0 Or STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol < 0 Then
                MsgBox("ZLA VYSTUPNA HODNOTA PRIPAD 1")
            End If

            If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL < 0 Or STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol < 0 Then
                MsgBox("ZLA VYSTUPNA HODNOTA PRIPAD 2")
            End If

            ReDim Preserve NAVRATOVA_KRUZNICA(1)
            NAVRATOVA_KRUZNICA(0) = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)
            NAVRATOVA_KRUZNICA(1) = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1)


            ReDim Preserve STRIHANIE_VYSEC_KRUH(-1)
            ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(-1)

        End If

        Return NAVRATOVA_KRUZNICA
    End Function
    ''' <summary>
    ''' Rounds the corner between l1 and l2 with an arc of radius r. Offset copies of both segments
    ''' are intersected to find candidate centres, and one candidate is chosen by its angle to l1.
    ''' The perpendicular feet on each line give the tangent points. The result carries every
    ''' intermediate line and point so they can be drawn, together with the arc and the segments
    ''' shortened to the tangent points.
    ''' </summary>
    Function nove_zaoblenie_priamok(ByVal l1 As USECKA, ByVal l2 As USECKA, ByVal r As Double) As nove_zaoblenie_vysledok
        Dim PRIESECNIK_BOD As B
        PRIESECNIK_BOD = priesecnik(l1, l2)

        Dim DLZKA_ORIGINAL_l1 As USECKA
        DLZKA_ORIGINAL_l1.Nazov = "dlhsia_l1"
        Dim DLZKA_ORIGINAL_l2 As USECKA
        DLZKA_ORIGINAL_l2.Nazov = "dlhsia_l2"


        Dim DLZKA_POCECIATOK_l1_od_prieseciku, DLZKA_KONIEC_l1_od_prieseciku As Double
        DLZKA_POCECIATOK_l1_od_prieseciku = DLZKA_USECKY(PRIESECNIK_BOD.X, PRIESECNIK_BOD.Y, l1.X1, l1.Y1)
        DLZKA_KONIEC_l1_od_prieseciku = DLZKA_USECKY(PRIESECNIK_BOD.X, PRIESECNIK_BOD.Y, l1.X2, l1.Y2)

        Dim DLZKA_POCECIATOK_l2_od_prieseciku, DLZKA_KONIEC_l2_od_prieseciku As Double
        DLZKA_POCECIATOK_l2_od_prieseciku = DLZKA_USECKY(PRIESECNIK_BOD.X, PRIESECNIK_BOD.Y, l2.X1, l2.Y1)
        DLZKA_KONIEC_l2_od_prieseciku = DLZKA_USECKY(PRIESECNIK_BOD.X, PRIESECNIK_BOD.Y, l2.X2, l2.Y2)


        Dim PRACOVNA_PRIMKA_l1, PRACOVNA_PRIMKA_l2 As USECKA
        PRACOVNA_PRIMKA_l1.Nazov = "pracovna_l1"
        PRACOVNA_PRIMKA_l1.X1 = PRIESECNIK_BOD.X
        PRACOVNA_PRIMKA_l1.Y1 = PRIESECNIK_BOD.Y

        PRACOVNA_PRIMKA_l1.FARBA = Color.Red
        PRACOVNA_PRIMKA_l1.Hrubka_Ciary = 3
        PRACOVNA_PRIMKA_l1.Typ_Ciary = DashStyle.Solid

        PRACOVNA_PRIMKA_l2.Nazov = "pracovna_l2"
        PRACOVNA_PRIMKA_l2.X1 = PRIESECNIK_BOD.X
        PRACOVNA_PRIMKA_l2.Y1 = PRIESECNIK_BOD.Y

        PRACOVNA_PRIMKA_l2.FARBA = Color.Blue
        PRACOVNA_PRIMKA_l2.Hrubka_Ciary = 3
        PRACOVNA_PRIMKA_l2.Typ_Ciary = DashStyle.Solid
        

        ' The working ray keeps the endpoint farther from the intersection. For example, l1 from
        ' (1,0) to (10,0) meeting l2 at (0,0) becomes (0,0)→(10,0). On a tie the second endpoint
        ' is kept.
        If DLZKA_POCECIATOK_l1_od_prieseciku <= DLZKA_KONIEC_l1_od_prieseciku Then
            PRACOVNA_PRIMKA_l1.X2 = l1.X2
            PRACOVNA_PRIMKA_l1.Y2 = l1.Y2
        Else
            PRACOVNA_PRIMKA_l1.X2 = l1.X1
            PRACOVNA_PRIMKA_l1.Y2 = l1.Y1
        End If

        If DLZKA_POCECIATOK_l2_od_prieseciku <= DLZKA_KONIEC_l2_od_prieseciku Then
            PRACOVNA_PRIMKA_l2.X2 = l2.X2
            PRACOVNA_PRIMKA_l2.Y2 = l2.Y2
        Else
            PRACOVNA_PRIMKA_l2.X2 = l2.X1
            PRACOVNA_PRIMKA_l2.Y2 = l2.Y1
        End If

        ' Each working ray is offset by r once for each value of the Boolean, giving one parallel
        ' copy on each side.
        Dim USECKA_l1_AB As USECKA = EKVIDISTANTA(PRACOVNA_PRIMKA_l1, r, True)
        USECKA_l1_AB.FARBA = Color.Pink
        USECKA_l1_AB.Hrubka_Ciary = 1
        USECKA_l1_AB.Typ_Ciary = DashStyle.Dot

        Dim USECKA_l1_BA As USECKA = EKVIDISTANTA(PRACOVNA_PRIMKA_l1, r, False)
        USECKA_l1_BA.FARBA = Color.Purple
        USECKA_l1_BA.Hrubka_Ciary = 1
        USECKA_l1_BA.Typ_Ciary = DashStyle.Dot

        Dim USECKA_l2_AB As USECKA = EKVIDISTANTA(PRACOVNA_PRIMKA_l2, r, True)
        USECKA_l2_AB.FARBA = Color.Purple
        USECKA_l2_AB.Hrubka_Ciary = 1
        USECKA_l2_AB.Typ_Ciary = DashStyle.Dot

        Dim USECKA_l2_BA As USECKA = EKVIDISTANTA(PRACOVNA_PRIMKA_l2, r, False)
        USECKA_l2_BA.FARBA = Color.Pink
        USECKA_l2_BA.Hrubka_Ciary = 1
        USECKA_l2_BA.Typ_Ciary = DashStyle.Dot

        Dim VYSLEDOK As nove_zaoblenie_vysledok
        VYSLEDOK.ekvidistanta_l1_ab = USECKA_l1_AB
        VYSLEDOK.ekvidistanta_l1_ba = USECKA_l1_BA
        VYSLEDOK.ekvidistanta_l2_ab = USECKA_l2_AB
        VYSLEDOK.ekvidistanta_l2_ba = USECKA_l2_BA
        ' Only two of the four offset pairings are intersected, giving two candidate centres, a
        ' and b.
        VYSLEDOK.pries_ekv_a = priesecnik(USECKA_l1_AB, USECKA_l2_BA)
        VYSLEDOK.pries_ekv_b = priesecnik(USECKA_l1_BA, USECKA_l2_AB)

        VYSLEDOK.l1_vystup_neuparveny = PRACOVNA_PRIMKA_l1
        VYSLEDOK.l2_vystup_neupraveny = PRACOVNA_PRIMKA_l2
        VYSLEDOK.priesecnik_priamok = PRIESECNIK_BOD

        Dim UPRAVENY_VEKTOR_A, UPRAVENY_VEKTOR_B As USECKA

        UPRAVENY_VEKTOR_A.Nazov = "vektor a"
        UPRAVENY_VEKTOR_A.X1 = VYSLEDOK.priesecnik_priamok.X
        UPRAVENY_VEKTOR_A.Y1 = VYSLEDOK.priesecnik_priamok.Y
        UPRAVENY_VEKTOR_A.X2 = VYSLEDOK.pries_ekv_a.X
        UPRAVENY_VEKTOR_A.Y2 = VYSLEDOK.pries_ekv_a.Y

        UPRAVENY_VEKTOR_B.Nazov = "vektor b"
        UPRAVENY_VEKTOR_B.X1 = VYSLEDOK.priesecnik_priamok.X
        UPRAVENY_VEKTOR_B.Y1 = VYSLEDOK.priesecnik_priamok.Y
        UPRAVENY_VEKTOR_B.X2 = VYSLEDOK.pries_ekv_b.X
        UPRAVENY_VEKTOR_B.Y2 = VYSLEDOK.pries_ekv_b.Y


        Dim VEKTOR_A_JE_VEKTOR_S_MENSIM_ROZSTUPOM As Boolean = False
        Dim VEKTOR_B_JE_VEKTOR_S_MENSIM_ROZSTUPOM As Boolean = False

        Dim POROVNAVACI_BOD_L1, POROVNAVACI_BOD_L2 As B


        POROVNAVACI_BOD_L1.Popis = "BOD_NA_L1_KONCOVY"
        POROVNAVACI_BOD_L1.X = VYSLEDOK.l1_vystup_neuparveny.X2
        POROVNAVACI_BOD_L1.Y = VYSLEDOK.l1_vystup_neuparveny.Y2

        POROVNAVACI_BOD_L2.Popis = "BOD_NA_L1_KONCOVY"
        POROVNAVACI_BOD_L2.X = VYSLEDOK.l2_vystup_neupraveny.X2
        POROVNAVACI_BOD_L2.Y = VYSLEDOK.l2_vystup_neupraveny.Y2


        Dim UHOL_A_B, UHOL_B_B As Double

        ' Both candidates are measured against the kept end of l1. A centre inside the corner lies
        ' on the bisector, so its angle to the ray is half the corner angle and therefore below
        ' 90°.
        UHOL_A_B = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(VYSLEDOK.pries_ekv_a, POROVNAVACI_BOD_L1, VYSLEDOK.priesecnik_priamok)
        UHOL_B_B = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(VYSLEDOK.pries_ekv_b, POROVNAVACI_BOD_L1, VYSLEDOK.priesecnik_priamok)

        VYSLEDOK.vektor_a.Nazov = "vektor_a"
        VYSLEDOK.vektor_b.Nazov = "vektor_b"

        ' UHOL*2 < 180 means the angle is below 90°. If both candidates pass, the second test runs
        ' later and b wins.
        If UHOL_A_B * 2 < 180 Then
            VYSLEDOK.vektor_a = UPRAVENY_VEKTOR_A
            VYSLEDOK.vektor_a.FARBA = Color.LimeGreen
            VYSLEDOK.vektor_a.Hrubka_Ciary = 1
            VYSLEDOK.vektor_a.Typ_Ciary = DashStyle.Solid

            VYSLEDOK.vektor_b = UPRAVENY_VEKTOR_B
            VYSLEDOK.vektor_b.FARBA = Color.Red
            VYSLEDOK.vektor_b.Hrubka_Ciary = 1
            VYSLEDOK.vektor_b.Typ_Ciary = DashStyle.Solid

            VEKTOR_A_JE_VEKTOR_S_MENSIM_ROZSTUPOM = True
            VEKTOR_B_JE_VEKTOR_S_MENSIM_ROZSTUPOM = False
        End If

        If 2 * UHOL_B_B < 180 Then
            VYSLEDOK.vektor_a = UPRAVENY_VEKTOR_A
            VYSLEDOK.vektor_a.FARBA = Color.Red
            VYSLEDOK.vektor_a.Hrubka_Ciary = 1
            VYSLEDOK.vektor_a.Typ_Ciary = DashStyle.Solid

            VYSLEDOK.vektor_b = UPRAVENY_VEKTOR_B
            VYSLEDOK.vektor_b.FARBA = Color.LimeGreen
            VYSLEDOK.vektor_b.Hrubka_Ciary = 1
            VYSLEDOK.vektor_b.Typ_Ciary = DashStyle.Solid

            VEKTOR_A_JE_VEKTOR_S_MENSIM_ROZSTUPOM = False
            VEKTOR_B_JE_VEKTOR_S_MENSIM_ROZSTUPOM = True
        End If

        ' If neither candidate passed, both flags stay False and the centre keeps its default
        ' coordinates.
        Dim STRED_OBLUKU As B
        STRED_OBLUKU.Popis = "suradnica_stredu_obluku"

        If VEKTOR_A_JE_VEKTOR_S_MENSIM_ROZSTUPOM = True And VEKTOR_B_JE_VEKTOR_S_MENSIM_ROZSTUPOM = False Then
            STRED_OBLUKU = VYSLEDOK.pries_ekv_a
        End If

        If VEKTOR_A_JE_VEKTOR_S_MENSIM_ROZSTUPOM = False And VEKTOR_B_JE_VEKTOR_S_MENSIM_ROZSTUPOM = True Then
            STRED_OBLUKU = VYSLEDOK.pries_ekv_b
        End If

        VYSLEDOK.stred_obluku = STRED_OBLUKU
        VYSLEDOK.rovnobeznost = False


        ' Parallel lines have no intersection, and their intersection coordinates come out NaN or
        ' infinite; that outcome sets rovnobeznost for the caller.
        If Double.IsNaN(VYSLEDOK.priesecnik_priamok.X) = True Or Double.IsInfinity(VYSLEDOK.priesecnik_priamok.X) = True Or _
            Double.IsNaN(VYSLEDOK.priesecnik_priamok.Y) = True Or Double.IsInfinity(VYSLEDOK.priesecnik_priamok.Y) = True Then
            VYSLEDOK.rovnobeznost = True
        Else
            VYSLEDOK.rovnobeznost = False
        End If

        ' KOLMICA is called with this shared point already set, and the end point (X2, Y2) of each
        ' returned segment is used as the tangent point on that line.
        KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD = VYSLEDOK.stred_obluku

        Dim BOD_DOTYKU_L1, BOD_DOTYKU_L2 As B

        BOD_DOTYKU_L1.Popis = "bod_dotyku_l1"
        BOD_DOTYKU_L1.X = KOLMICA(VYSLEDOK.l1_vystup_neuparveny, False, False, False, False, False, True, 0, 0, 0).X2
        BOD_DOTYKU_L1.Y = KOLMICA(VYSLEDOK.l1_vystup_neuparveny, False, False, False, False, False, True, 0, 0, 0).Y2

        BOD_DOTYKU_L2.Popis = "bod_dotyku_l2"
        BOD_DOTYKU_L2.X = KOLMICA(VYSLEDOK.l2_vystup_neupraveny, False, False, False, False, False, True, 0, 0, 0).X2
        BOD_DOTYKU_L2.Y = KOLMICA(VYSLEDOK.l2_vystup_neupraveny, False, False, False, False, False, True, 0, 0, 0).Y2

        VYSLEDOK.dotykovy_bod_na_l1 = BOD_DOTYKU_L1
        VYSLEDOK.dotykovy_bod_na_l2 = BOD_DOTYKU_L2

        Dim VYSLEDNA_KRUZNICA_ORYGINAL As KRUH
        VYSLEDNA_KRUZNICA_ORYGINAL.nazov = "Zaoblenie"
        VYSLEDNA_KRUZNICA_ORYGINAL.X = VYSLEDOK.stred_obluku.X
        VYSLEDNA_KRUZNICA_ORYGINAL.Y = VYSLEDOK.stred_obluku.Y
        VYSLEDNA_KRUZNICA_ORYGINAL.Polomer = r
        ' The arc's sweep is the angle at the centre between the two tangent points. For a 90°
        ' corner this sweep is also 90°.
        VYSLEDNA_KRUZNICA_ORYGINAL.rozstupovy_uhol = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(VYSLEDOK.dotykovy_bod_na_l1, BOD_DOTYKU_L2, VYSLEDOK.stred_obluku)


        Dim PRVY_POMOCNY_UHOL, DRUHY_POMOCNY_UHOL As Double
        PRVY_POMOCNY_UHOL = uhol_vektora_v_rovine360(VYSLEDOK.stred_obluku.X, VYSLEDOK.stred_obluku.Y, VYSLEDOK.dotykovy_bod_na_l1.X, VYSLEDOK.dotykovy_bod_na_l1.Y)

        DRUHY_POMOCNY_UHOL = uhol_vektora_v_rovine360(VYSLEDOK.stred_obluku.X, VYSLEDOK.stred_obluku.Y, VYSLEDOK.dotykovy_bod_na_l2.X, VYSLEDOK.dotykovy_bod_na_l2.Y)


        VYSLEDOK.uhol_od_stredu_zaoblenia_po_dotyk_na_l1 = PRVY_POMOCNY_UHOL
        VYSLEDOK.uhol_od_stredu_zaoblenia_po_dotyk_na_l2 = DRUHY_POMOCNY_UHOL


        Dim UHOL_VNUTORNY As Double
        UHOL_VNUTORNY = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(VYSLEDOK.dotykovy_bod_na_l1, VYSLEDOK.dotykovy_bod_na_l2, VYSLEDOK.stred_obluku)
        VYSLEDOK.vnutorny_uhol_priamok = UHOL_VNUTORNY

        Dim UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l1, UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l2 As Double
        ' Adding half the sweep to one tangent direction should point from the centre back toward
        ' the intersection. The test point at the centre-to-intersection distance only coincides
        ' with the intersection for the tangent the arc starts from. For tangent directions 270
        ' (l1) and 180 (l2) with a sweep of 90, the test directions are 315 and 225.
        UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l1 = VYSLEDOK.uhol_od_stredu_zaoblenia_po_dotyk_na_l1 + (VYSLEDOK.vnutorny_uhol_priamok / 2)
        UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l2 = VYSLEDOK.uhol_od_stredu_zaoblenia_po_dotyk_na_l2 + (VYSLEDOK.vnutorny_uhol_priamok / 2)


        Dim BOD_HLADANIE_L1 As B
        Dim BOD_HLADANIE_L2 As B

        Dim DLZKA_USECKY_zaoblenia_od_prieseciku_po_stred_zaoblenia As Double
        DLZKA_USECKY_zaoblenia_od_prieseciku_po_stred_zaoblenia = DLZKA_USECKY(VYSLEDOK.stred_obluku.X, VYSLEDOK.stred_obluku.Y, VYSLEDOK.priesecnik_priamok.X, VYSLEDOK.priesecnik_priamok.Y)

        BOD_HLADANIE_L1.Popis = "pod_pre_porovnanie_l1_plus_pol_vnut"
        BOD_HLADANIE_L1.X = VYSLEDOK.stred_obluku.X + (COS_ALFA_ZMENENY(UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l1, DLZKA_USECKY_zaoblenia_od_prieseciku_po_stred_zaoblenia))
        BOD_HLADANIE_L1.Y = VYSLEDOK.stred_obluku.Y + (SIN_ALFA_ZMENENY(UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l1, DLZKA_USECKY_zaoblenia_od_prieseciku_po_stred_zaoblenia))

        BOD_HLADANIE_L2.Popis = "pod_pre_porovnanie_l2_plus_pol_vnut"
        BOD_HLADANIE_L2.X = VYSLEDOK.stred_obluku.X + (COS_ALFA_ZMENENY(UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l2, DLZKA_USECKY_zaoblenia_od_prieseciku_po_stred_zaoblenia))
        BOD_HLADANIE_L2.Y = VYSLEDOK.stred_obluku.Y + (SIN_ALFA_ZMENENY(UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l2, DLZKA_USECKY_zaoblenia_od_prieseciku_po_stred_zaoblenia))

        VYSLEDOK.vysledok_pre_porovnanie_l1 = BOD_HLADANIE_L1
        VYSLEDOK.vysledok_pre_porovnanie_l2 = BOD_HLADANIE_L2


        Const ZAOKRUHLENIE_POROVNANIA_BODOV As Double = 0.000001
        Dim JE_BOD_NA_PRIAMKE_l1, JE_BOD_NA_PRIAMKE_l2 As Boolean

        ' The tolerance of 1e-6 absorbs the rounding from the sine and cosine steps.
        JE_BOD_NA_PRIAMKE_l1 = BODY_POROVNAJ_CI_SU_V_TOLERNACII(VYSLEDOK.priesecnik_priamok, VYSLEDOK.vysledok_pre_porovnanie_l1, ZAOKRUHLENIE_POROVNANIA_BODOV)
        JE_BOD_NA_PRIAMKE_l2 = BODY_POROVNAJ_CI_SU_V_TOLERNACII(VYSLEDOK.priesecnik_priamok, VYSLEDOK.vysledok_pre_porovnanie_l2, ZAOKRUHLENIE_POROVNANIA_BODOV)

        Dim L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1, L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2 As USECKA
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1.Nazov = "l_od_stredu_zaoblenia_po_dotyk_na_l1"
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1.X1 = VYSLEDOK.stred_obluku.X
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1.Y1 = VYSLEDOK.stred_obluku.Y
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1.X2 = VYSLEDOK.dotykovy_bod_na_l1.X
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1.Y2 = VYSLEDOK.dotykovy_bod_na_l1.Y
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1.Typ_Ciary = DashStyle.Solid
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1.Hrubka_Ciary = 1
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1.FARBA = Color.Red

        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2.Nazov = "l_od_stredu_zaoblenia_po_dotyk_na_l2"
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2.X1 = VYSLEDOK.stred_obluku.X
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2.Y1 = VYSLEDOK.stred_obluku.Y
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2.X2 = VYSLEDOK.dotykovy_bod_na_l2.X
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2.Y2 = VYSLEDOK.dotykovy_bod_na_l2.Y
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2.Typ_Ciary = DashStyle.Solid
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2.Hrubka_Ciary = 1
        L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2.FARBA = Color.Blue


        VYSLEDOK.L_od_stredu_zaoblenia_po_dotykovy_bod_na_l1 = L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l1
        VYSLEDOK.L_od_stredu_zaoblenia_po_dotykovy_bod_na_l2 = L_OD_STREDU_ZAOBLENIA_PO_DOTYK_NA_l2

        ' START_UHOL is set only when exactly one test point matches, as 360 minus that tangent's
        ' direction; in the example above, 360 − 180 = 180. If both or neither match, it keeps its
        ' default.
        If JE_BOD_NA_PRIAMKE_l1 = True And JE_BOD_NA_PRIAMKE_l2 = False Then
            If UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l1 > 360 Then
                VYSLEDNA_KRUZNICA_ORYGINAL.START_UHOL = 360 - VYSLEDOK.uhol_od_stredu_zaoblenia_po_dotyk_na_l1
            Else
                VYSLEDNA_KRUZNICA_ORYGINAL.START_UHOL = 360 - VYSLEDOK.uhol_od_stredu_zaoblenia_po_dotyk_na_l1
            End If

        End If

        If JE_BOD_NA_PRIAMKE_l1 = False And JE_BOD_NA_PRIAMKE_l2 = True Then
            If UHOL_PRIPADNO_VYSLEDKOVEHO_BODU_l2 > 360 Then
                VYSLEDNA_KRUZNICA_ORYGINAL.START_UHOL = 360 - VYSLEDOK.uhol_od_stredu_zaoblenia_po_dotyk_na_l2
            Else
                VYSLEDNA_KRUZNICA_ORYGINAL.START_UHOL = 360 - VYSLEDOK.uhol_od_stredu_zaoblenia_po_dotyk_na_l2
            End If

        End If

        ' A tangent direction of 0 would give a start of 360, so that value is folded to 0.
        If VYSLEDNA_KRUZNICA_ORYGINAL.START_UHOL = 360 Then
            VYSLEDNA_KRUZNICA_ORYGINAL.START_UHOL = 0
        End If


        VYSLEDNA_KRUZNICA_ORYGINAL.farba_ciary = Color.Red
        VYSLEDNA_KRUZNICA_ORYGINAL.typ_ciary = DashStyle.Solid
        VYSLEDNA_KRUZNICA_ORYGINAL.hrubka_ciary = 1

        VYSLEDOK.vysledna_kruznica = VYSLEDNA_KRUZNICA_ORYGINAL

        ' Joins the ends of the two candidate vectors, which are the two offset intersections, for
        ' display.
        Dim STREDOVA_PRIAMKA_MEDZI_USECKAMI As USECKA
        STREDOVA_PRIAMKA_MEDZI_USECKAMI.Nazov = "stredova_priamka_medzi_useckami"
        STREDOVA_PRIAMKA_MEDZI_USECKAMI.X1 = VYSLEDOK.vektor_a.X2
        STREDOVA_PRIAMKA_MEDZI_USECKAMI.Y1 = VYSLEDOK.vektor_a.Y2
        STREDOVA_PRIAMKA_MEDZI_USECKAMI.X2 = VYSLEDOK.vektor_b.X2
        STREDOVA_PRIAMKA_MEDZI_USECKAMI.Y2 = VYSLEDOK.vektor_b.Y2

        STREDOVA_PRIAMKA_MEDZI_USECKAMI.Typ_Ciary = DashStyle.Dot
        STREDOVA_PRIAMKA_MEDZI_USECKAMI.Hrubka_Ciary = 3
        STREDOVA_PRIAMKA_MEDZI_USECKAMI.FARBA = Color.Blue

        If VYSLEDOK.vysledna_kruznica.START_UHOL < 0 Then
            MsgBox("nelegitimny vysledok zaoblenia")
        End If

        VYSLEDOK.stredova_priamka_medzi_l1_a_l2 = STREDOVA_PRIAMKA_MEDZI_USECKAMI


        ' Each output segment runs from the far end of its working ray to its tangent point. It
        ' keeps the original colour and thickness but is drawn dash-dot.
        Dim USECKA_l1_UPRAVENA, USECKA_l2_UPRAVENA As USECKA

        USECKA_l1_UPRAVENA.Nazov = "vystupna_l1"
        USECKA_l1_UPRAVENA.X1 = VYSLEDOK.l1_vystup_neuparveny.X2
        USECKA_l1_UPRAVENA.Y1 = VYSLEDOK.l1_vystup_neuparveny.Y2
        USECKA_l1_UPRAVENA.X2 = VYSLEDOK.dotykovy_bod_na_l1.X
        USECKA_l1_UPRAVENA.Y2 = VYSLEDOK.dotykovy_bod_na_l1.Y
        USECKA_l1_UPRAVENA.Typ_Ciary = DashStyle.DashDot
        USECKA_l1_UPRAVENA.Hrubka_Ciary = l1.Hrubka_Ciary
        USECKA_l1_UPRAVENA.FARBA = l1.FARBA


        USECKA_l2_UPRAVENA.Nazov = "vystupna_l2"
        USECKA_l2_UPRAVENA.X1 = VYSLEDOK.l2_vystup_neupraveny.X2
        USECKA_l2_UPRAVENA.Y1 = VYSLEDOK.l2_vystup_neupraveny.Y2
        USECKA_l2_UPRAVENA.X2 = VYSLEDOK.dotykovy_bod_na_l2.X
        USECKA_l2_UPRAVENA.Y2 = VYSLEDOK.dotykovy_bod_na_l2.Y
        USECKA_l2_UPRAVENA.Typ_Ciary = DashStyle.DashDot
        USECKA_l2_UPRAVENA.Hrubka_Ciary = l2.Hrubka_Ciary
        USECKA_l2_UPRAVENA.FARBA = l2.FARBA

        VYSLEDOK.l1_vystup_upraveny = (USECKA_l1_UPRAVENA)
        VYSLEDOK.l2_vystup_upraveny = (USECKA_l2_UPRAVENA)

        Return VYSLEDOK
    End Function
    ''' <summary>
    ''' Returns the angle in degrees, 0 to 180, between the vectors from P_POCIATOK to P1 and from
    ''' P_POCIATOK to P2, using the dot product. For the origin (0,0), P1 (1,0) and P2 (0,2), the
    ''' dot product is 0, giving 90.
    ''' </summary>
    Function SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(ByVal P1 As B, ByVal P2 As B, ByVal P_POCIATOK As B) As Double
        Dim CITATEL, MENOVATEL As Double
        If (LEGITIMITA_BODU(P1) = False) Or (LEGITIMITA_BODU(P2) = False) Or (LEGITIMITA_BODU(P_POCIATOK) = False) Then
        End If
        ' Points within 0.001 of each other count as the same direction, giving 0 without
        ' dividing.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P1, P2, 0.001) = True Then Return 0
        Dim P3, P4 As B
        P3.Popis = "P1"
        P3.X = P1.X - P_POCIATOK.X
        P3.Y = P1.Y - P_POCIATOK.Y

        P4.Popis = "P2"
        P4.X = P2.X - P_POCIATOK.X
        P4.Y = P2.Y - P_POCIATOK.Y

        CITATEL = (P3.X * P4.X + P3.Y * P4.Y)
        MENOVATEL = Sqrt(Pow(P3.X, 2) + Pow(P3.Y, 2)) * Sqrt(Pow(P4.X, 2) + Pow(P4.Y, 2))
        ' The ratio is clamped to [-1, 1] because rounding can push it slightly outside that
        ' range, where Acos returns NaN.
        Dim UHOL As Double = (Acos(Max(-1.0, Min(1.0, CITATEL / MENOVATEL))) * (180 / PI))
        ' If P1 or P2 sits on the origin, the computation becomes 0/0 and yields NaN; that case is
        ' reported as 180.
        If (Double.IsInfinity(UHOL) = True) Or (Double.IsNaN(UHOL) = True) Then
            UHOL = 180
        End If
        Return (UHOL)
    End Function
    ''' <summary>
    ''' Works as a toggle like the text panel: clicking while the offset operation is active only
    ''' clears the instructions, and otherwise the instructions are cleared before the offset
    ''' instruction is started.
    ''' </summary>
    Private Sub Panel_EKVIDISTANTA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_EKVIDISTANTA.Click
        If Me.EKVIDISTANTA_OPERACIA = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_EKVIDISTANTA()
        End If

    End Sub
End Class
