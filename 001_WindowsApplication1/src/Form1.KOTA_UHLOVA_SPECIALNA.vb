' Builds the drawable parts of an angular dimension between two intersecting lines, and also holds
' nearest-point and string-search helpers, the comparers used for sorting, and a menu handler that
' starts the line-line equidistant tool. KOTA_DVE_PRIAMKY_UHLOVA_SPECIALNA first finds the
' intersection of the two lines and takes each line's endpoint nearest to it. It then lays four
' helper rays of one common radius, along and opposite both lines, and finds which of the four
' sectors holds the placement point. For that sector it returns the extension lines, the dimension
' arc, the arrow vectors and the angle. The click handler resets the public
' EKVIDISTANTA_PRIAMKA_PRIAMKA fields and shows Form_EKVIDISTANTA__PRIAMKA_PRIAMKA.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.Resources
Imports System.Net.Mail
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Xml.Serialization

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' State of the line-line equidistant tool; the click handler below sets both of these flags
    ''' True and resets every field that follows them.
    ''' </summary>
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA As Boolean
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA_FORMULAR_ZOBRAZENY As Boolean
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1 As Form1.USECKA
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINOVANA As Boolean
    ''' <summary>
    ''' Declared without As, so under Option Strict Off this field and the other untyped _DEFINUJ
    ''' and _DEFINOVANY fields are Object; the click handler stores Booleans in them.
    ''' </summary>
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINUJ
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2 As Form1.USECKA
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINOVANA As Boolean
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINUJ
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD As Form1.B
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINOVANY
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINUJ
    ''' <summary>
    ''' Result arrays; the click handler empties them to zero length rather than leaving them
    ''' Nothing.
    ''' </summary>
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_RIGHT() As OBJEKTY_PROFILU
    Public EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_LEFT() As OBJEKTY_PROFILU

    ''' <summary>
    ''' Returns TYP 1 to 4 for the sector that contains BOD_SMEROVY, along with extension lines, the
    ''' arc KOTA, arrow vectors and the angle in HODNOTA. If no sector test succeeds, TYP is never
    ''' assigned and HODNOTA stays 0. The distance from the intersection to BOD_SMEROVY sets the
    ''' radius of the returned arc.
    ''' </summary>
    Function KOTA_DVE_PRIAMKY_UHLOVA_SPECIALNA(ByVal LA As Form1.USECKA, ByVal LB As Form1.USECKA, ByVal BOD_SMEROVY As Form1.B) As Form1.GRAFIKA_KOTY_OBLUKOVEJ
        Dim BOD_A As Form1.B
        Dim OBLUK1 As Form1.KRUH
        Dim OBLUK2 As Form1.KRUH
        Dim POM1 As Form1.B
        Dim POM2 As Form1.B

        Dim Vystup As Form1.GRAFIKA_KOTY_OBLUKOVEJ
        Vystup.USECKA1 = New Form1.USECKA
        Vystup.USECKA2 = New Form1.USECKA
        Vystup.KOTA = New Form1.KRUH
        Vystup.VEKTOR_SIPKY1 = New Form1.USECKA
        Vystup.VEKTOR_SIPKY2 = New Form1.USECKA
        Vystup.RETAZEC_PREVEDENIA = ""
        Vystup.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        Vystup.HODNOTA = 0

        Dim BODA As Form1.B
        Dim BODB As Form1.B
        Dim BOD_PRIESECNIK As Form1.B
        ' Every helper ray and arc below is centred on this point.
        BOD_PRIESECNIK = priesecnik(LA, LB)
        BOD_PRIESECNIK.FARBA = Color.Red

        ' INDEX_V_POLY_BODOV equals the array position, so after sorting, VZ_PA(0).INDEX points
        ' back into PA. Example: with the intersection at (0,0) and LA running from (10,0) to
        ' (3,0), the distances are 10 and 3, which sort to {3, index 1}, so PA(1) = (3,0) is LA's
        ' near endpoint.
        Dim PA() As BOD_A_INDEX
        ReDim PA(1)
        PA(0).POINT = PARAMETER_L_X1Y1(LA)
        PA(0).INDEX_V_POLY_BODOV = 0
        PA(1).POINT = PARAMETER_L_X2Y2(LA)
        PA(1).INDEX_V_POLY_BODOV = 1
        Dim VZ_PA() As DOUBLE_A_INDEX
        ReDim VZ_PA(1)
        For i = 0 To PA.Length - 1
            VZ_PA(i).HODNOTA = DLZKA_USECKY(BOD_PRIESECNIK, PA(i).POINT)
            VZ_PA(i).INDEX = PA(i).INDEX_V_POLY_BODOV
        Next

        Dim PB() As BOD_A_INDEX
        ReDim PB(1)
        PB(0).POINT = PARAMETER_L_X1Y1(LB)
        PB(0).INDEX_V_POLY_BODOV = 0
        PB(1).POINT = PARAMETER_L_X2Y2(LB)
        PB(1).INDEX_V_POLY_BODOV = 1
        Dim VZ_PB() As DOUBLE_A_INDEX
        ReDim VZ_PB(1)
        For i = 0 To PB.Length - 1
            VZ_PB(i).HODNOTA = DLZKA_USECKY(BOD_PRIESECNIK, PB(i).POINT)
            VZ_PB(i).INDEX = PB(i).INDEX_V_POLY_BODOV
        Next

        ' Ascending sort through POROVNAJ_DVOJ_INDEX, so element 0 is each line's endpoint nearest
        ' the intersection. Array.Sort is unstable, so when both distances are equal, which
        ' endpoint comes first is not fixed.
        Array.Sort(VZ_PA, AddressOf POROVNAJ_DVOJ_INDEX)
        Array.Sort(VZ_PB, AddressOf POROVNAJ_DVOJ_INDEX)

        ' Computed from the two near endpoints, with the intersection as origin. This value is the
        ' arc angle for OBLUK1, OBLUK2 and OBLUK5, and 180 minus it is the arc angle for OBLUK3
        ' and OBLUK4.
        Dim UHOL_MERANIA As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(PA(VZ_PA(0).INDEX).POINT, PB(VZ_PB(0).INDEX).POINT, BOD_PRIESECNIK)


        ' Both helper rays below use VZ_POM(0) as their length, so BODA and BODB end on one circle
        ' around the intersection. The arc tests below depend on this.
        Dim VZ_POM(1) As Double
        VZ_POM(0) = VZ_PA(0).HODNOTA
        VZ_POM(1) = VZ_PB(0).HODNOTA
        Array.Sort(VZ_POM, AddressOf POROVNAJ_DVOJ_DOUBLE)

        Dim USECKA1 As Form1.USECKA

        ' Four dotted rays of radius VZ_POM(0) start at the intersection. USECKA1 points toward
        ' LA's near endpoint and USECKA2 toward LB's; USECKA3 and USECKA4 point the same two ways
        ' turned by 180 degrees. Their ends split the helper circle into four angle sectors.
        Dim UHOL As Double = uhol_vektora_v_rovine360(BOD_PRIESECNIK, PA(VZ_PA(0).INDEX).POINT)
        USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_V_ROVINE(BOD_PRIESECNIK, VZ_POM(0), UHOL))
        USECKA1.Hrubka_Ciary = 4
        USECKA1.FARBA = Color.Red
        USECKA1.Typ_Ciary = Drawing2D.DashStyle.Dot


        Dim USECKA2 As Form1.USECKA

        Dim UHOL2 As Double = uhol_vektora_v_rovine360(BOD_PRIESECNIK, PB(VZ_PB(0).INDEX).POINT)
        USECKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_V_ROVINE(BOD_PRIESECNIK, VZ_POM(0), UHOL2))
        USECKA2.Hrubka_Ciary = 4
        USECKA2.FARBA = Color.Blue
        USECKA2.Typ_Ciary = Drawing2D.DashStyle.Dot

        Dim USECKA3 As Form1.USECKA
        Dim UHOL3 As Double = uhol_vektora_v_rovine360(BOD_PRIESECNIK, PA(VZ_PA(0).INDEX).POINT) + 180
        USECKA3 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_V_ROVINE(BOD_PRIESECNIK, VZ_POM(0), UHOL3))
        USECKA3.Hrubka_Ciary = 4
        USECKA3.FARBA = Color.LimeGreen
        USECKA3.Typ_Ciary = Drawing2D.DashStyle.Dot

        Dim USECKA4 As Form1.USECKA
        Dim UHOL4 As Double = uhol_vektora_v_rovine360(BOD_PRIESECNIK, PB(VZ_PB(0).INDEX).POINT) + 180
        USECKA4 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_V_ROVINE(BOD_PRIESECNIK, VZ_POM(0), UHOL4))
        USECKA4.Hrubka_Ciary = 4
        USECKA4.FARBA = Color.Gray
        USECKA4.Typ_Ciary = Drawing2D.DashStyle.Dot

        ' Only the end of this line, BOD_SMEROVY, is used later, to read the placement direction.
        Dim USECKA_SMEROVA As Form1.USECKA
        USECKA_SMEROVA = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_SMEROVY)
        USECKA_SMEROVA.Hrubka_Ciary = 4
        USECKA_SMEROVA.FARBA = Color.Black
        USECKA_SMEROVA.Typ_Ciary = Drawing2D.DashStyle.Dot

        ' Two arcs are tried from BODA, differing only in the fourth argument. The one whose far
        ' end lands within 0.001 of BODB is kept, which yields the arc that spans the sector
        ' between the LA and LB rays.
        BODA = PARAMETER_L_X2Y2(USECKA1)

        OBLUK1 = KRUZNICA_START_BODOM_A_STREDOM(BODA, BOD_PRIESECNIK, False, True, UHOL_MERANIA)
        OBLUK2 = KRUZNICA_START_BODOM_A_STREDOM(BODA, BOD_PRIESECNIK, False, False, UHOL_MERANIA)

        POM1 = OPACNY_BOD_VYBERU_K(BODA, OBLUK1)
        POM2 = OPACNY_BOD_VYBERU_K(BODA, OBLUK2)

        BODB = PARAMETER_L_X2Y2(USECKA2)

        Dim KRUZNICA1 As Form1.KRUH
        ' If both far ends match, the second test wins and OBLUK2 is kept; if neither matches,
        ' KRUZNICA1 keeps its default value.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BODB, POM1, 0.001) Then KRUZNICA1 = OBLUK1
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BODB, POM2, 0.001) Then KRUZNICA1 = OBLUK2

        Dim SMER_OBLUKA_LS As SMER_HOD_RUC
        ' PS2 holds the V_SMERE_HOD_RUC flag of the chosen arc, going from BODA to BODB. The other
        ' sector arcs are built with PS2 or with its PREVRAT_JUMPER result, so that all of them
        ' turn consistently.
        SMER_OBLUKA_LS = INTERPOLACIA_SMER_HOD_RUC(KRUZNICA1, BODA, BODB)
        Dim PS2 As Boolean = SMER_OBLUKA_LS.V_SMERE_HOD_RUC

        'teraz nasleduju pomocne kruznice------------------------------------------------------------------------------------------------------------------------------------------------
        Dim UHOL_OBLUKA As Double
        ' This is the direction from the intersection to BOD_SMEROVY. BOD_A lies in that direction
        ' at the helper radius, the length of USECKA1, so it sits on the same circle as the sector
        ' arcs it is tested against.
        UHOL_OBLUKA = uhol_vektora_v_rovine360(BOD_PRIESECNIK.X, BOD_PRIESECNIK.Y, USECKA_SMEROVA.X2, USECKA_SMEROVA.Y2)

        BOD_A = BOD_V_ROVINE(BOD_PRIESECNIK, DLZKA_USECKY(USECKA1), UHOL_OBLUKA)

        Dim OBLUK3 As Form1.KRUH
        Dim OBLUK4 As Form1.KRUH
        Dim OBLUK5 As Form1.KRUH

        ' The remaining sectors are built here. OBLUK3 starts on the LB ray with the supplementary
        ' angle; OBLUK4 starts on the LA ray, turns the other way and also uses the supplement;
        ' OBLUK5 starts on the ray opposite LA with UHOL_MERANIA. Example: a UHOL_MERANIA of 60
        ' gives arcs of 60 (KRUZNICA1), 120, 120 and 60.
        OBLUK3 = KRUZNICA_START_BODOM_A_STREDOM(PARAMETER_L_X2Y2(USECKA2), BOD_PRIESECNIK, False, PS2, 180 - UHOL_MERANIA)
        OBLUK4 = KRUZNICA_START_BODOM_A_STREDOM(PARAMETER_L_X2Y2(USECKA1), BOD_PRIESECNIK, False, PREVRAT_JUMPER(PS2), 180 - UHOL_MERANIA)
        OBLUK5 = KRUZNICA_START_BODOM_A_STREDOM(PARAMETER_L_X2Y2(USECKA3), BOD_PRIESECNIK, False, PS2, UHOL_MERANIA)

        Dim TYP_KOTY As Integer

        ' TYP_KOTY stays -1 when BOD_A lies on none of the arcs. The tests run in order, so a
        ' point that lies on two arcs, such as a shared end, takes the later type.
        TYP_KOTY = -1


        If BOD_NA_OBLUKU_ARC(BOD_A, KRUZNICA1) Then TYP_KOTY = 1
        If BOD_NA_OBLUKU_ARC(BOD_A, OBLUK3) Then TYP_KOTY = 2
        If BOD_NA_OBLUKU_ARC(BOD_A, OBLUK4) Then TYP_KOTY = 3
        If BOD_NA_OBLUKU_ARC(BOD_A, OBLUK5) Then TYP_KOTY = 4


        ' This is the sector between the LA and LB rays. The extension lines run along USECKA1 and
        ' USECKA2, and the arc starts on the LA line and turns with PS2.
        If TYP_KOTY = 1 Then

            Vystup.TYP = 1

            ' BOD_KOTY1 lies at the distance of BOD_SMEROVY from the intersection, so the
            ' dimension arc and the extension lines reach that radius rather than the helper
            ' radius.
            Dim BOD_KOTY1 As Form1.B = BOD_V_ROVINE(BOD_PRIESECNIK, DLZKA_USECKY(BOD_PRIESECNIK, BOD_SMEROVY), uhol_vektora_v_rovine360(USECKA1))
            Vystup.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_KOTY1)
            Vystup.USECKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_V_ROVINE(BOD_PRIESECNIK, DLZKA_USECKY(BOD_PRIESECNIK, BOD_SMEROVY), uhol_vektora_v_rovine360(USECKA2)))
            Vystup.KOTA = KRUZNICA_START_BODOM_A_STREDOM(BOD_KOTY1, BOD_PRIESECNIK, False, PS2, UHOL_MERANIA)

            Dim PRIAMKA1 As Form1.USECKA
            Dim PRIAMKA2 As Form1.USECKA
            PRIAMKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, PARAMETER_L_X2Y2(Vystup.USECKA1))
            PRIAMKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, PARAMETER_L_X2Y2(Vystup.USECKA2))

            Dim KOLMICA1 As Form1.USECKA
            Dim KOLMICA2 As Form1.USECKA
            ' Perpendiculars are drawn to both extension lines; PRIESECNIK_KOL, the point where
            ' they cross, sets the arrow directions. All four cases pass the same arguments here.
            KOLMICA1 = KOLMICA(PRIAMKA1, False, True, False, False, False, False, 20, 0, 2)
            KOLMICA2 = KOLMICA(PRIAMKA2, False, True, False, False, False, False, 20, 0, 2)

            Dim PRIESECNIK_KOL As Form1.B
            PRIESECNIK_KOL = priesecnik(KOLMICA1, KOLMICA2)

            Dim POM_USECKA1 As Form1.USECKA
            Dim POM_USECKA2 As Form1.USECKA

            POM_USECKA1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA1), PRIESECNIK_KOL)
            POM_USECKA2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA2), PRIESECNIK_KOL)

            ' Each arrow vector is 20 units long and runs from the outer end of an extension line
            ' toward PRIESECNIK_KOL.
            Vystup.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA1), BOD_V_ROVINE(PARAMETER_L_X2Y2(Vystup.USECKA1), 20, uhol_vektora_v_rovine360(POM_USECKA1)))
            Vystup.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA2), BOD_V_ROVINE(PARAMETER_L_X2Y2(Vystup.USECKA2), 20, uhol_vektora_v_rovine360(POM_USECKA2)))

            Vystup.HODNOTA = UHOL_MERANIA

        End If

        ' This is the sector between the ray opposite LA and the LB ray. The arc starts on the
        ' opposite ray, turns against PS2 and spans 180 - UHOL_MERANIA; for example, 120 when the
        ' measured angle is 60.
        If TYP_KOTY = 2 Then

            Vystup.TYP = 2

            Dim BOD_KOTY1 As Form1.B = BOD_V_ROVINE(BOD_PRIESECNIK, DLZKA_USECKY(BOD_PRIESECNIK, BOD_SMEROVY), uhol_vektora_v_rovine360(USECKA3))
            Vystup.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_KOTY1)
            Vystup.USECKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_V_ROVINE(BOD_PRIESECNIK, DLZKA_USECKY(BOD_PRIESECNIK, BOD_SMEROVY), uhol_vektora_v_rovine360(USECKA2)))
            Vystup.KOTA = KRUZNICA_START_BODOM_A_STREDOM(BOD_KOTY1, BOD_PRIESECNIK, False, PREVRAT_JUMPER(PS2), 180 - UHOL_MERANIA)

            Dim PRIAMKA1 As Form1.USECKA
            Dim PRIAMKA2 As Form1.USECKA
            PRIAMKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, PARAMETER_L_X2Y2(Vystup.USECKA1))
            PRIAMKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, PARAMETER_L_X2Y2(Vystup.USECKA2))

            Dim KOLMICA1 As Form1.USECKA
            Dim KOLMICA2 As Form1.USECKA
            KOLMICA1 = KOLMICA(PRIAMKA1, False, True, False, False, False, False, 20, 0, 2)
            KOLMICA2 = KOLMICA(PRIAMKA2, False, True, False, False, False, False, 20, 0, 2)

            Dim PRIESECNIK_KOL As Form1.B
            PRIESECNIK_KOL = priesecnik(KOLMICA1, KOLMICA2)

            Dim POM_USECKA1 As Form1.USECKA
            Dim POM_USECKA2 As Form1.USECKA

            POM_USECKA1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA1), PRIESECNIK_KOL)
            POM_USECKA2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA2), PRIESECNIK_KOL)

            Vystup.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA1), BOD_V_ROVINE(PARAMETER_L_X2Y2(Vystup.USECKA1), 20, uhol_vektora_v_rovine360(POM_USECKA1)))
            Vystup.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA2), BOD_V_ROVINE(PARAMETER_L_X2Y2(Vystup.USECKA2), 20, uhol_vektora_v_rovine360(POM_USECKA2)))

            Vystup.HODNOTA = 180 - UHOL_MERANIA


        End If

        ' This is the sector between the LA ray and the ray opposite LB. It also uses the
        ' supplementary angle, with the arc starting on the LA line and turning against PS2.
        If TYP_KOTY = 3 Then

            Vystup.TYP = 3

            Dim BOD_KOTY1 As Form1.B = BOD_V_ROVINE(BOD_PRIESECNIK, DLZKA_USECKY(BOD_PRIESECNIK, BOD_SMEROVY), uhol_vektora_v_rovine360(USECKA1))
            Vystup.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_KOTY1)
            Vystup.USECKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_V_ROVINE(BOD_PRIESECNIK, DLZKA_USECKY(BOD_PRIESECNIK, BOD_SMEROVY), uhol_vektora_v_rovine360(USECKA4)))
            Vystup.KOTA = KRUZNICA_START_BODOM_A_STREDOM(BOD_KOTY1, BOD_PRIESECNIK, False, PREVRAT_JUMPER(PS2), 180 - UHOL_MERANIA)

            Dim PRIAMKA1 As Form1.USECKA
            Dim PRIAMKA2 As Form1.USECKA
            PRIAMKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, PARAMETER_L_X2Y2(Vystup.USECKA1))
            PRIAMKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, PARAMETER_L_X2Y2(Vystup.USECKA2))

            Dim KOLMICA1 As Form1.USECKA
            Dim KOLMICA2 As Form1.USECKA
            KOLMICA1 = KOLMICA(PRIAMKA1, False, True, False, False, False, False, 20, 0, 2)
            KOLMICA2 = KOLMICA(PRIAMKA2, False, True, False, False, False, False, 20, 0, 2)

            Dim PRIESECNIK_KOL As Form1.B
            PRIESECNIK_KOL = priesecnik(KOLMICA1, KOLMICA2)

            Dim POM_USECKA1 As Form1.USECKA
            Dim POM_USECKA2 As Form1.USECKA

            POM_USECKA1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA1), PRIESECNIK_KOL)
            POM_USECKA2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA2), PRIESECNIK_KOL)

            Vystup.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA1), BOD_V_ROVINE(PARAMETER_L_X2Y2(Vystup.USECKA1), 20, uhol_vektora_v_rovine360(POM_USECKA1)))
            Vystup.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA2), BOD_V_ROVINE(PARAMETER_L_X2Y2(Vystup.USECKA2), 20, uhol_vektora_v_rovine360(POM_USECKA2)))

            Vystup.HODNOTA = 180 - UHOL_MERANIA

        End If

        ' This case reuses the LA and LB rays from case 1, but the arc turns against PS2 and spans
        ' 360 - UHOL_MERANIA. For a measured angle of 60, both the arc and HODNOTA are 180 - 60 +
        ' 180 = 300.
        If TYP_KOTY = 4 Then

            Vystup.TYP = 4

            Dim BOD_KOTY1 As Form1.B = BOD_V_ROVINE(BOD_PRIESECNIK, DLZKA_USECKY(BOD_PRIESECNIK, BOD_SMEROVY), uhol_vektora_v_rovine360(USECKA1))
            Vystup.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_KOTY1)
            Vystup.USECKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, BOD_V_ROVINE(BOD_PRIESECNIK, DLZKA_USECKY(BOD_PRIESECNIK, BOD_SMEROVY), uhol_vektora_v_rovine360(USECKA2)))
            Vystup.KOTA = KRUZNICA_START_BODOM_A_STREDOM(BOD_KOTY1, BOD_PRIESECNIK, False, PREVRAT_JUMPER(PS2), 180 - UHOL_MERANIA + 180)

            Dim PRIAMKA1 As Form1.USECKA
            Dim PRIAMKA2 As Form1.USECKA
            PRIAMKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, PARAMETER_L_X2Y2(Vystup.USECKA1))
            PRIAMKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK, PARAMETER_L_X2Y2(Vystup.USECKA2))

            Dim KOLMICA1 As Form1.USECKA
            Dim KOLMICA2 As Form1.USECKA
            KOLMICA1 = KOLMICA(PRIAMKA1, False, True, False, False, False, False, 20, 0, 2)
            KOLMICA2 = KOLMICA(PRIAMKA2, False, True, False, False, False, False, 20, 0, 2)

            Dim PRIESECNIK_KOL As Form1.B
            PRIESECNIK_KOL = priesecnik(KOLMICA1, KOLMICA2)

            Dim POM_USECKA1 As Form1.USECKA
            Dim POM_USECKA2 As Form1.USECKA

            POM_USECKA1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA1), PRIESECNIK_KOL)
            POM_USECKA2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA2), PRIESECNIK_KOL)

            ' In this case the arrows are turned 180 degrees, so they point away from
            ' PRIESECNIK_KOL.
            Vystup.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA1), BOD_V_ROVINE(PARAMETER_L_X2Y2(Vystup.USECKA1), 20, uhol_vektora_v_rovine360(POM_USECKA1) + 180))
            Vystup.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(Vystup.USECKA2), BOD_V_ROVINE(PARAMETER_L_X2Y2(Vystup.USECKA2), 20, uhol_vektora_v_rovine360(POM_USECKA2) + 180))

            Vystup.HODNOTA = 180 - UHOL_MERANIA + 180

        End If

        ' The styles are set after the case branches, so they override whatever the helpers
        ' returned; they also apply to the default members when TYP_KOTY is -1.
        Vystup.KOTA.hrubka_ciary = 1
        Vystup.KOTA.farba_ciary = Color.Black
        Vystup.KOTA.typ_ciary = Drawing2D.DashStyle.Solid

        Vystup.USECKA1.Typ_Ciary = Drawing2D.DashStyle.Dot
        Vystup.USECKA1.Hrubka_Ciary = 1
        Vystup.USECKA1.FARBA = Color.Black

        Vystup.USECKA2.Typ_Ciary = Drawing2D.DashStyle.Dot
        Vystup.USECKA2.Hrubka_Ciary = 1
        Vystup.USECKA2.FARBA = Color.Black

        Vystup.VEKTOR_SIPKY1.Typ_Ciary = Drawing2D.DashStyle.Dot
        Vystup.VEKTOR_SIPKY1.Hrubka_Ciary = 1
        Vystup.VEKTOR_SIPKY1.FARBA = Color.Red

        Vystup.VEKTOR_SIPKY2.Typ_Ciary = Drawing2D.DashStyle.Dot
        Vystup.VEKTOR_SIPKY2.Hrubka_Ciary = 1
        Vystup.VEKTOR_SIPKY2.FARBA = Color.LimeGreen


        Return Vystup

    End Function


    ''' <summary>
    ''' Uses the same measure call as UHOL_MERANIA above, but with each line's point from
    ''' VZDIALENEJSI_BOD_PRIAMKY_OD_BODU instead of its nearer endpoint, and the intersection as
    ''' origin.
    ''' </summary>
    Function SKALARNY_SUCIN_PRIAMOK(ByVal L1 As Form1.USECKA, ByVal L2 As Form1.USECKA) As Double

        Dim BOD_PRIESECNIK As Form1.B

        BOD_PRIESECNIK = priesecnik(L1, L2)

        Dim BOD_A1 As Form1.B
        Dim BOD_B1 As Form1.B
        Dim BOD_C1 As Form1.B

        Dim BOD_A2 As Form1.B
        Dim BOD_B2 As Form1.B
        Dim BOD_C2 As Form1.B

        BOD_A1 = PARAMETER_L_X1Y1(L1)
        BOD_B1 = PARAMETER_L_X2Y2(L1)
        BOD_A2 = PARAMETER_L_X1Y1(L2)
        BOD_B2 = PARAMETER_L_X2Y2(L2)

        BOD_C1 = VZDIALENEJSI_BOD_PRIAMKY_OD_BODU(L1, BOD_PRIESECNIK)
        BOD_C2 = VZDIALENEJSI_BOD_PRIAMKY_OD_BODU(L2, BOD_PRIESECNIK)

        Return SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(BOD_C1, BOD_C2, BOD_PRIESECNIK)

    End Function

    ''' <summary>
    ''' Linear search for the first element that contains HLADANY_VYRAZ, using String.Contains,
    ''' which is ordinal and case-sensitive. It returns -1 when nothing matches or X is empty, and
    ''' an empty search string matches element 0.
    ''' </summary>
    Function HLADAJ_RIADOK(ByVal X() As String, ByVal HLADANY_VYRAZ As String) As Integer
        Dim i As Integer

        For i = 0 To X.Length - 1
            If X(i).Contains(HLADANY_VYRAZ) Then
                Return i
            End If
        Next

        Return -1
    End Function


    ''' <summary>
    ''' Returns whichever of BOD_A and BOD_B is nearer the point read from SKUTOCNY_YX_Z_PANELU, and
    ''' BOD_A on a tie. Example: distances of 5 and 5 give BOD_A, while 7 and 4 give BOD_B. If a
    ''' distance is NaN, no test holds and a new B is returned.
    ''' </summary>
    Function BOD_NAJBLIZSI_KU_MYSI(ByVal BOD_A As Form1.B, ByVal BOD_B As Form1.B) As Form1.B

        Dim BOD_KLIKNUTIA As Form1.B
        Dim VZD1 As Double
        Dim VZD2 As Double
        Dim VYSTUP As Form1.B
        VYSTUP = New Form1.B
        BOD_KLIKNUTIA.Popis = "BOD_KLIKNUTIA"
        BOD_KLIKNUTIA.X = SKUTOCNY_YX_Z_PANELU.X
        BOD_KLIKNUTIA.Y = SKUTOCNY_YX_Z_PANELU.Y

        VZD1 = DLZKA_USECKY(BOD_A.X, BOD_A.Y, BOD_KLIKNUTIA.X, BOD_KLIKNUTIA.Y)
        VZD2 = DLZKA_USECKY(BOD_B.X, BOD_B.Y, BOD_KLIKNUTIA.X, BOD_KLIKNUTIA.Y)

        If VZD1 = VZD2 Then VYSTUP = BOD_A
        If VZD1 < VZD2 Then VYSTUP = BOD_A
        If VZD2 < VZD1 Then VYSTUP = BOD_B

        Return VYSTUP

    End Function


    ''' <summary>
    ''' Makes the same choice as BOD_NAJBLIZSI_KU_MYSI, including BOD_A on ties and the new B on
    ''' NaN, but measures to MERACI instead of the panel point.
    ''' </summary>
    Function BOD_NAJBLIZSI_KU_BODU(ByVal BOD_A As Form1.B, ByVal BOD_B As Form1.B, ByVal MERACI As Form1.B) As Form1.B

        Dim BOD_KLIKNUTIA As Form1.B
        Dim VZD1 As Double
        Dim VZD2 As Double
        Dim VYSTUP As Form1.B
        VYSTUP = New Form1.B
        BOD_KLIKNUTIA.Popis = "BOD_KLIKNUTIA"
        BOD_KLIKNUTIA.X = MERACI.X
        BOD_KLIKNUTIA.Y = MERACI.Y

        VZD1 = DLZKA_USECKY(BOD_A.X, BOD_A.Y, BOD_KLIKNUTIA.X, BOD_KLIKNUTIA.Y)
        VZD2 = DLZKA_USECKY(BOD_B.X, BOD_B.Y, BOD_KLIKNUTIA.X, BOD_KLIKNUTIA.Y)

        If VZD1 = VZD2 Then VYSTUP = BOD_A
        If VZD1 < VZD2 Then VYSTUP = BOD_A
        If VZD2 < VZD1 Then VYSTUP = BOD_B

        Return VYSTUP

    End Function

    ''' <summary>
    ''' Comparisons for Array.Sort: ascending by HODNOTA, so element 0 is the smallest distance.
    ''' </summary>
    Function POROVNAJ_DVOJ_INDEX(ByVal A As Form1.DOUBLE_A_INDEX, ByVal B As Form1.DOUBLE_A_INDEX) As Integer
        Return A.HODNOTA.CompareTo(B.HODNOTA)
    End Function

    ''' <summary>
    ''' Plain ascending order for Double, so after sorting, VZ_POM(0) is the shorter of the two
    ''' near-endpoint distances.
    ''' </summary>
    Function POROVNAJ_DVOJ_DOUBLE(ByVal A As Double, ByVal B As Double) As Integer
        Return A.CompareTo(B)
    End Function

    ''' <summary>
    ''' Sets both mode flags, replaces both lines and the start point with new values and clears
    ''' their defined flags. START_BOD_DEFINUJ is left as the only _DEFINUJ field set to True.
    ''' </summary>
    Private Sub PriamkaPriamkaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PriamkaPriamkaToolStripMenuItem.Click


        EKVIDISTANTA_PRIAMKA_PRIAMKA = True
        EKVIDISTANTA_PRIAMKA_PRIAMKA_FORMULAR_ZOBRAZENY = True

        EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1 = New Form1.USECKA
        EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINOVANA = False
        EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINUJ = False

        EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2 = New Form1.USECKA
        EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINOVANA = False
        EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINUJ = False

        EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD = New Form1.B
        EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINOVANY = False
        EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINUJ = True

        ' ReDim Preserve with an upper bound of -1 leaves zero-length arrays, so Length reads 0
        ' rather than the arrays being Nothing.
        ReDim Preserve EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_LEFT(-1)
        ReDim Preserve EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_RIGHT(-1)

        ' Shows the default instance of the tool's form after all of the state above has been
        ' reset.
        Form_EKVIDISTANTA__PRIAMKA_PRIAMKA.Show()

    End Sub

End Class
