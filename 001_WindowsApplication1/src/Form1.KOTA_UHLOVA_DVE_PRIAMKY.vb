' Builds the drawing parts for angular and arc-length dimensions, and holds the step-by-step state
' of two dimensioning workflows. The two menu handlers clear the shared fields for the two-line
' angle workflow or the single-line workflow, then open the matching form.
' KOTA_DVE_PRIAMKY_OBLUKOVA_GRAFIKA picks the normal or the inverse angle builder. Both builders
' find the lines' intersection and their far endpoints, get the angle bisector from OSA_UHLA, and
' take the radius from the placement point. They return extension lines, an arc and two arrow
' vectors in a GRAFIKA_KOTY_OBLUKOVEJ. KOTA_OBLUKOVA_DLZKOVA_INVERZNA does the same for an
' existing arc and measures the complementary arc from INVERZNY_OBLUK, while the copy helpers swap
' geometry but keep an entity's appearance and ID.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' State of the two-line angle workflow: an active flag, a form-shown flag, and for each input
    ''' (primary line, secondary line, placement point) a value with a DEFINUJ/DEFINOVANY flag pair.
    ''' DvePriamkyUholToolStripMenuItem_Click resets every one of them before the form opens.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L As USECKA
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L As USECKA
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINOVANA As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_VYSLEDOK As GRAFIKA_KOTY_OBLUKOVEJ

    ''' <summary>
    ''' The same pattern for the single-line dimension, with one line and a placement point;
    ''' PriamkaToolStripMenuItem_Click resets these.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_PRIAMKA As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIAMKA_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L As USECKA
    Public FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK As GRAFIKA_KOTY_PRIAMKOVEJ


    ''' <summary>
    ''' Dimensions the arc of K opposite the one starting at P, and shows its length. Extension
    ''' lines run radially from P and its opposite point P2 out to the radius of BOD_SMEROVY.
    ''' HODNOTA comes from INVERZNY_OBLUK, so it is the complementary arc's length and not K's own
    ''' length.
    ''' </summary>
    Public Function KOTA_OBLUKOVA_DLZKOVA_INVERZNA(ByVal P As B, ByVal K As KRUH, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_OBLUKOVEJ

        Dim GRAFIKA As GRAFIKA_KOTY_OBLUKOVEJ
        GRAFIKA.USECKA1 = New USECKA
        GRAFIKA.USECKA2 = New USECKA
        GRAFIKA.KOTA = New KRUH

        GRAFIKA.VEKTOR_SIPKY1 = New USECKA
        GRAFIKA.VEKTOR_SIPKY2 = New USECKA
        GRAFIKA.RETAZEC_PREVEDENIA = ""

        GRAFIKA.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        Dim SP As B = PARAMETER_C_STRED_KRUZNICE(K)
        Dim BOD1 As B = P
        ' BOD2 lies on the ray from the centre through P, at the click's distance from the centre.
        ' Example: centre (0,0), P (5,0) and BOD_SMEROVY at distance 8 give BOD2 = (8,0), so
        ' USECKA1 runs from (5,0) to (8,0).
        Dim BOD2 As B = BOD_V_ROVINE(SP, DLZKA_USECKY(SP, BOD_SMEROVY), uhol_vektora_v_rovine360(SP, BOD1))

        Dim P2 As B = OPACNY_BOD_VYBERU_K(P, K)

        Dim BOD3 As B = BOD_V_ROVINE(SP, DLZKA_USECKY(SP, BOD_SMEROVY), uhol_vektora_v_rovine360(SP, P2))

        ' S is the click projected radially onto K's circle, so the arc test below asks only
        ' whether the click's direction falls on K's arc, whatever its distance.
        Dim uhol_pre_obluk As Double = uhol_vektora_v_rovine360(SP, BOD_SMEROVY)
        Dim S As B = BOD_V_ROVINE(SP, K.Polomer, uhol_pre_obluk)
        Dim BOD_NA_OBLUKU As Boolean = BOD_NA_OBLUKU_ARC(S, K)


        GRAFIKA.USECKA1.X1 = BOD1.X
        GRAFIKA.USECKA1.Y1 = BOD1.Y
        GRAFIKA.USECKA1.X2 = BOD2.X
        GRAFIKA.USECKA1.Y2 = BOD2.Y
        GRAFIKA.USECKA1.FARBA = Color.LightGray

        GRAFIKA.USECKA2.X1 = P2.X
        GRAFIKA.USECKA2.Y1 = P2.Y
        GRAFIKA.USECKA2.X2 = BOD3.X
        GRAFIKA.USECKA2.Y2 = BOD3.Y
        GRAFIKA.USECKA2.FARBA = Color.LightGray

        ' The winding between P and P2 on K is found before the arc is rebuilt and is used only to
        ' orient the arrow vectors below.
        Dim SMER_HODINOVE_RUCICKY As SMER_HOD_RUC = INTERPOLACIA_SMER_HOD_RUC(K, BOD1, P2)

        ' OBLUK_TROMA_BODMI gets the same three points in two orders: the click goes last when its
        ' direction lies on K's arc and in the middle otherwise. The dimension arc therefore spans
        ' whichever side the user clicked on.
        If BOD_NA_OBLUKU = True Then
            Dim OBLUK_KOTY As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(BOD2, BOD3, BOD_SMEROVY, 0.001)
            GRAFIKA.KOTA = OBLUK_KOTY.K
        End If

        If BOD_NA_OBLUKU = False Then
            Dim OBLUK_KOTY As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(BOD2, BOD_SMEROVY, BOD3, 0.001)
            GRAFIKA.KOTA = OBLUK_KOTY.K
        End If
        GRAFIKA.KOTA.farba_ciary = Color.Red

        ' The winding flag V_SMERE_HOD_RUC swaps which extension line gets 1 and which gets 0 as KOLMICA's last
        ' argument.
        If SMER_HODINOVE_RUCICKY.V_SMERE_HOD_RUC = True Then
            ' Each arrow vector is a 20-unit KOLMICA on the radial line from the centre to the
            ' outer end of an extension line.
            GRAFIKA.VEKTOR_SIPKY1 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SP, PARAMETER_L_X2Y2(GRAFIKA.USECKA1)), False, True, False, False, False, False, 20, 0, 1)
            GRAFIKA.VEKTOR_SIPKY1.FARBA = Color.Red
            GRAFIKA.VEKTOR_SIPKY2 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SP, PARAMETER_L_X2Y2(GRAFIKA.USECKA2)), False, True, False, False, False, False, 20, 0, 0)
            GRAFIKA.VEKTOR_SIPKY2.FARBA = Color.Blue
        End If

        If SMER_HODINOVE_RUCICKY.V_SMERE_HOD_RUC = False Then
            GRAFIKA.VEKTOR_SIPKY1 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SP, PARAMETER_L_X2Y2(GRAFIKA.USECKA1)), False, True, False, False, False, False, 20, 0, 0)
            GRAFIKA.VEKTOR_SIPKY1.FARBA = Color.Red
            GRAFIKA.VEKTOR_SIPKY2 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SP, PARAMETER_L_X2Y2(GRAFIKA.USECKA2)), False, True, False, False, False, False, 20, 0, 1)
            GRAFIKA.VEKTOR_SIPKY2.FARBA = Color.Blue
        End If

        ' The value is the complement's length. For a 90° arc of radius 10 the complement sweeps
        ' 270°, which gives about 47.12 if DLZKA_OBLUKU is radius times sweep in radians.
        Dim K2 As KRUH = INVERZNY_OBLUK(K)
        Dim DLZKA_OBLUKU_K As Double = DLZKA_OBLUKU(K2)
        GRAFIKA.HODNOTA = DLZKA_OBLUKU_K
        GRAFIKA.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        Return GRAFIKA

    End Function


    ''' <summary>
    ''' Reflects a segment through its first endpoint: same start, same length, opposite direction.
    ''' </summary>
    Public Function OTOC_PRIAMKU_O_180_STUPNOV_OKOLO_LX1Y1(ByVal L As USECKA) As USECKA
        Dim BOD1 As B
        Dim BOD2 As B
        Dim BOD3 As B
        Dim uhol As Double
        BOD1 = PARAMETER_L_X1Y1(L)
        BOD2 = PARAMETER_L_X2Y2(L)
        uhol = uhol_vektora_v_rovine360(BOD1, BOD2)
        ' The angle plus 180 can exceed 360 and is passed on unchanged. Example: (0,0)–(3,4) has
        ' length 5, and the new end is (-3,-4).
        BOD3 = BOD_V_ROVINE(BOD1, DLZKA_USECKY(L), uhol + 180)
        Return PRIAMKA_Z_DVOCH_BODOV(BOD1, BOD3)
    End Function


    ''' <summary>
    ''' Returns the complementary arc of K: same radius, sweep 360 minus K's sweep, built on the
    ''' centre-to-PARAMETER_C_CENTER_P line after flipping it to point the opposite way.
    ''' </summary>
    Public Function INVERZNY_OBLUK(ByVal K As KRUH) As KRUH
        Dim L As USECKA = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K), PARAMETER_C_CENTER_P(K))
        L = OTOC_PRIAMKU_O_180_STUPNOV_OKOLO_LX1Y1(L)
        ' Example: a 100° arc gives a 260° arc, laid out by KRUZNICA_PRIAMKOV around the reversed
        ' line.
        Return KRUZNICA_PRIAMKOV(L, K.Polomer, 360 - K.rozstupovy_uhol)
    End Function


    ''' <summary>
    ''' Converts an arc length into a sweep angle in degrees. One degree of arc is πR/180 long.
    ''' Example: length 15.708 with radius 10 gives 90. A zero radius yields Infinity, or NaN when
    ''' the length is also zero.
    ''' </summary>
    Public Function UHOL_OBLUKU_DLZKOV_A_POMOMEROM(ByVal DLZKA As Double, ByVal POLOMER As Double) As Double
        Return DLZKA / (Math.PI * POLOMER / 180)
    End Function


    ''' <summary>
    ''' Clears every field of the two-line angle workflow, including previous picks and the last
    ''' result, before showing the non-modal form. The form therefore starts with nothing defined.
    ''' </summary>
    Private Sub DvePriamkyUholToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DvePriamkyUholToolStripMenuItem.Click

        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL = True
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_FORMULAR_ZOBRAZENY = True
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINOVANA = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_BOD = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_VYSLEDOK = Nothing
        Form_KOTA_DVE_PRIAMKY_UHOL.Show()

    End Sub

    ''' <summary>
    ''' Returns the endpoint of L farther from BOD. Example: L (0,0)–(10,0) with BOD (1,0) gives
    ''' distances 1 and 9, so (10,0) is returned. BOD is ByRef but not changed.
    ''' </summary>
    Public Function VZDIALENEJSI_BOD_PRIAMKY_OD_BODU(ByVal L As USECKA, ByRef BOD As B) As B
        Dim P As B
        P = Nothing
        Dim BOD_X1Y1 As B = PARAMETER_L_X1Y1(L)
        Dim BOD_X2Y2 As B = PARAMETER_L_X2Y2(L)

        Dim L1 As USECKA = PRIAMKA_Z_DVOCH_BODOV(BOD, BOD_X1Y1)
        Dim L2 As USECKA = PRIAMKA_Z_DVOCH_BODOV(BOD, BOD_X2Y2)

        Dim D1 As Double = DLZKA_USECKY(L1)
        Dim D2 As Double = DLZKA_USECKY(L2)
        If D1 < D2 Then
            Return BOD_X2Y2
        End If
        If D1 > D2 Then
            Return BOD_X1Y1
        End If
        ' This is reached only when neither strict comparison held, and such ties return the first
        ' endpoint.
        If DVE_HODNOTY_ROVNOST(D1, D2, 0.0001) = True Then
            Return BOD_X1Y1
        End If
        ' P is returned only if neither comparison nor the tolerance test holds.
        Return P
    End Function

    ''' <summary>
    ''' Builds the bisector of the angle at POCIATOK between the directions to P1 and P2. The result
    ''' runs from POCIATOK to the point where two perpendiculars meet.
    ''' </summary>
    Public Function OSA_UHLA(ByVal POCIATOK As B, ByVal P1 As B, ByVal P2 As B) As USECKA
        Dim KOLMICA1 As USECKA
        Dim KOLMICA2 As USECKA
        Dim UHOL_1 As Double = uhol_vektora_v_rovine360(POCIATOK, P1)
        Dim UHOL_2 As Double = uhol_vektora_v_rovine360(POCIATOK, P2)
        ' Both rays are cut to the same length of 20, so their perpendiculars, made with identical
        ' KOLMICA options, lie symmetrically about the bisector. Their intersection therefore lies
        ' on it, whatever the distances to P1 and P2.
        Dim PRIAMKA1 As USECKA = PRIAMKA_Z_DVOCH_BODOV(POCIATOK, BOD_V_ROVINE(POCIATOK, 20, UHOL_1))
        Dim PRIAMKA2 As USECKA = PRIAMKA_Z_DVOCH_BODOV(POCIATOK, BOD_V_ROVINE(POCIATOK, 20, UHOL_2))
        Dim ROVNOBEZNE As Boolean = ROVNOBEZNOST(PRIAMKA1, PRIAMKA2, 0.001)
        KOLMICA1 = KOLMICA(PRIAMKA1, False, True, False, False, False, False, 20, 0, 2)
        KOLMICA2 = KOLMICA(PRIAMKA2, False, True, False, False, False, False, 20, 0, 2)
        ' With P1 and P2 in exactly opposite directions the perpendiculars are parallel, and the
        ' result is whatever priesecnik returns for parallel lines.
        Dim PRIESECNIK_KOLMIC As B = priesecnik(KOLMICA1, KOLMICA2)
        Return PRIAMKA_Z_DVOCH_BODOV(POCIATOK, PRIESECNIK_KOLMIC)

    End Function

    ''' <summary>
    ''' Both lines must start at the same point. The method cuts each to KOLMICE_VO_VZDIALENOSTI
    ''' along its direction, raises a perpendicular on each with the same KOLMICA options, and
    ''' returns where the two meet. The angle builders pass the arc radius here, which makes the
    ''' point lie on the bisector and serve as the aim for the arrow vectors.
    ''' </summary>
    Public Function PRIESECNIK_KOLMIC_PRIAMOK(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal KOLMICE_VO_VZDIALENOSTI As Double) As B
        Dim K1 As USECKA
        Dim K2 As USECKA
        Dim SPOLOCNY_BOD As B
        SPOLOCNY_BOD = Nothing
        ' The empty Then branch means only a mismatch of the start points acts: it shows "CHYBA"
        ' and returns Nothing.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X1Y1(L1), PARAMETER_L_X1Y1(L2), 0.0001) = True Then
        Else
            MsgBox("CHYBA")
            Return Nothing
        End If
        SPOLOCNY_BOD = priesecnik(L1, L2)
        Dim UHOL_1 As Double = uhol_vektora_v_rovine360(SPOLOCNY_BOD, PARAMETER_L_X2Y2(L1))
        Dim UHOL_2 As Double = uhol_vektora_v_rovine360(SPOLOCNY_BOD, PARAMETER_L_X2Y2(L2))

        Dim PRIAMKA1 As USECKA = PRIAMKA_Z_DVOCH_BODOV(SPOLOCNY_BOD, BOD_V_ROVINE(SPOLOCNY_BOD, KOLMICE_VO_VZDIALENOSTI, UHOL_1))
        Dim PRIAMKA2 As USECKA = PRIAMKA_Z_DVOCH_BODOV(SPOLOCNY_BOD, BOD_V_ROVINE(SPOLOCNY_BOD, KOLMICE_VO_VZDIALENOSTI, UHOL_2))
        Dim ROVNOBEZNE As Boolean = ROVNOBEZNOST(PRIAMKA1, PRIAMKA2, 0.001)
        ' Parallel rays only trigger a message; execution goes on to intersect the perpendiculars
        ' anyway.
        If ROVNOBEZNE = True Then MsgBox("ROVNOBEZNE")
        K1 = KOLMICA(PRIAMKA1, False, True, False, False, False, False, 20, 0, 2)
        K2 = KOLMICA(PRIAMKA2, False, True, False, False, False, False, 20, 0, 2)
        Return priesecnik(K1, K2)

    End Function

    ''' <summary>
    ''' TYP 0 gives the ordinary angle and TYP 1 the inverse (360 minus) angle. Any other value
    ''' returns the default structure: empty parts, an empty string and only the placement point
    ''' set.
    ''' </summary>
    Public Function KOTA_DVE_PRIAMKY_OBLUKOVA_GRAFIKA(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal BOD_SMEROVY As B, ByVal TYP As Integer) As GRAFIKA_KOTY_OBLUKOVEJ

        Dim GRAFIKA As GRAFIKA_KOTY_OBLUKOVEJ
        GRAFIKA.USECKA1 = New USECKA
        GRAFIKA.USECKA2 = New USECKA
        GRAFIKA.KOTA = New KRUH

        GRAFIKA.VEKTOR_SIPKY1 = New USECKA
        GRAFIKA.VEKTOR_SIPKY2 = New USECKA
        GRAFIKA.RETAZEC_PREVEDENIA = ""

        GRAFIKA.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        If TYP = 0 Then
            GRAFIKA = KOTA_DVE_PRIAMKY_UHLOVA_NORMALNA(L1, L2, BOD_SMEROVY)
        End If

        If TYP = 1 Then
            GRAFIKA = KOTA_DVE_PRIAMKY_UHLOVA_INVERZNA(L1, L2, BOD_SMEROVY)
        End If

        Return GRAFIKA
    End Function

    ''' <summary>
    ''' Angle dimension between two intersecting lines, drawn at the click's distance from their
    ''' intersection. Each line is measured from the intersection toward its far endpoint. HODNOTA
    ''' is the sweep of the arc built on the bisector.
    ''' </summary>
    Public Function KOTA_DVE_PRIAMKY_UHLOVA_NORMALNA(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_OBLUKOVEJ

        Dim POCIATOK As USECKA

        Dim GRAFIKA As GRAFIKA_KOTY_OBLUKOVEJ
        GRAFIKA.USECKA1 = New USECKA
        GRAFIKA.USECKA2 = New USECKA
        GRAFIKA.KOTA = New KRUH

        GRAFIKA.VEKTOR_SIPKY1 = New USECKA
        GRAFIKA.VEKTOR_SIPKY2 = New USECKA
        GRAFIKA.RETAZEC_PREVEDENIA = ""

        GRAFIKA.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        Dim SPOLOCNY_BOD As B = Me.priesecnik(L1, L2)
        ' Using the far endpoints keeps each arm's direction well defined even when one end of a
        ' line touches the intersection.
        Dim BOD1 As B = VZDIALENEJSI_BOD_PRIAMKY_OD_BODU(L1, SPOLOCNY_BOD)
        Dim BOD2 As B = VZDIALENEJSI_BOD_PRIAMKY_OD_BODU(L2, SPOLOCNY_BOD)
        POCIATOK = OSA_UHLA(SPOLOCNY_BOD, BOD1, BOD2)
        Dim ROZSTUPOVY_UHOL As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(BOD1, BOD2, SPOLOCNY_BOD)
        ' The radius is the click's distance from the intersection, so the arc passes through the
        ' click's circle.
        Dim POLOMER As Double = DLZKA_USECKY(SPOLOCNY_BOD, BOD_SMEROVY)
        ' The arc is centred on the bisector line POCIATOK, with the value from
        ' SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM as its sweep.
        GRAFIKA.KOTA = KRUZNICA_PRIAMKOV(POCIATOK, POLOMER, ROZSTUPOVY_UHOL)

        ' Each extension line runs from a far endpoint to the arm's point at the arc radius. If
        ' the click is beyond the line's end it extends the line; otherwise it overlaps the line.
        GRAFIKA.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD1, BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1)))
        GRAFIKA.USECKA1.FARBA = Color.Gray
        GRAFIKA.USECKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD2, BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD2)))
        GRAFIKA.USECKA2.FARBA = Color.Gray

        ' The aim point for both arrows is built at the same radius, so it lies on the bisector.
        Dim PRIESECNIK As B = PRIESECNIK_KOLMIC_PRIAMOK(PRIAMKA_Z_DVOCH_BODOV(SPOLOCNY_BOD, BOD1), PRIAMKA_Z_DVOCH_BODOV(SPOLOCNY_BOD, BOD2), POLOMER)

        Dim V1KX As B = BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1))
        ' Each arrow starts at an arc end (V1KX, V2KX) and runs 20 units toward PRIESECNIK, so the
        ' two arrows face each other across the arc.
        Dim V1KY As B = BOD_V_ROVINE(V1KX, 20, uhol_vektora_v_rovine360(V1KX, PRIESECNIK))

        Dim V2KX As B = BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD2))
        Dim V2KY As B = BOD_V_ROVINE(V2KX, 20, uhol_vektora_v_rovine360(V2KX, PRIESECNIK))

        GRAFIKA.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(V1KX, V1KY)
        GRAFIKA.VEKTOR_SIPKY1.FARBA = Color.Red

        GRAFIKA.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(V2KX, V2KY)
        GRAFIKA.VEKTOR_SIPKY2.FARBA = Color.Blue

        ' HODNOTA is set before the possible rebuild below, so it stays the bisector arc's sweep
        ' even if the drawn arc changes.
        GRAFIKA.HODNOTA = GRAFIKA.KOTA.rozstupovy_uhol


        ' By the choice of POLOMER, BOD_SMEROVY lies on this arc's full circle, so the test sorts
        ' the click by its position along that circle.
        Dim BOD_NA_OBLUKU As Boolean = BOD_NA_OBLUKU_ARC(BOD_SMEROVY, GRAFIKA.KOTA)

        If BOD_NA_OBLUKU = True Then GoTo PRESKOCENIE
        Dim SMER_HODINOVE_RUCICKY As SMER_HOD_RUC
        SMER_HODINOVE_RUCICKY = INTERPOLACIA_SMER_HOD_RUC(GRAFIKA.KOTA, BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1)), OPACNY_BOD_VYBERU_K(BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1)), GRAFIKA.KOTA))

        Dim PRVY_BOD_NA_X As B = BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1))
        Dim PRVY_BOD_NA_Y As B = BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD2))
        Dim PRVY_BOD_NA_KOTU As B = BOD_SMEROVY

        ' When the click is off the bisector arc, the drawn arc is replaced by one through both
        ' arm points at the radius and the click itself.
        Dim OBLUK_KOTY As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(PRVY_BOD_NA_X, PRVY_BOD_NA_Y, PRVY_BOD_NA_KOTU, 0.001)

        GRAFIKA.KOTA = OBLUK_KOTY.K

PRESKOCENIE:
        GRAFIKA.KOTA.farba_ciary = Color.Red
        GRAFIKA.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        Return GRAFIKA

    End Function

    ''' <summary>
    ''' Same steps as KOTA_DVE_PRIAMKY_UHLOVA_NORMALNA, but it dimensions the outer angle: the arc
    ''' is built on the reversed bisector with sweep 360 minus the angle.
    ''' </summary>
    Public Function KOTA_DVE_PRIAMKY_UHLOVA_INVERZNA(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_OBLUKOVEJ

        Dim GRAFIKA As GRAFIKA_KOTY_OBLUKOVEJ
        GRAFIKA.USECKA1 = New USECKA
        GRAFIKA.USECKA2 = New USECKA
        GRAFIKA.KOTA = New KRUH

        GRAFIKA.VEKTOR_SIPKY1 = New USECKA
        GRAFIKA.VEKTOR_SIPKY2 = New USECKA
        GRAFIKA.RETAZEC_PREVEDENIA = ""

        GRAFIKA.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        Dim POCIATOK As USECKA

        Dim SPOLOCNY_BOD As B = Me.priesecnik(L1, L2)
        Dim BOD1 As B = VZDIALENEJSI_BOD_PRIAMKY_OD_BODU(L1, SPOLOCNY_BOD)
        Dim BOD2 As B = VZDIALENEJSI_BOD_PRIAMKY_OD_BODU(L2, SPOLOCNY_BOD)
        POCIATOK = OSA_UHLA(SPOLOCNY_BOD, BOD1, BOD2)
        Dim ROZSTUPOVY_UHOL As Double = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(BOD1, BOD2, SPOLOCNY_BOD)
        Dim POLOMER As Double = DLZKA_USECKY(SPOLOCNY_BOD, BOD_SMEROVY)
        ' Example: arms 60° apart give a 300° arc centred on the side opposite the bisector.
        GRAFIKA.KOTA = KRUZNICA_PRIAMKOV(OTOC_PRIAMKU_O_180_STUPNOV_OKOLO_LX1Y1(POCIATOK), POLOMER, 360 - ROZSTUPOVY_UHOL)

        GRAFIKA.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD1, BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1)))
        GRAFIKA.USECKA1.FARBA = Color.Gray
        GRAFIKA.USECKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD2, BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD2)))
        GRAFIKA.USECKA2.FARBA = Color.Gray

        Dim PRIESECNIK As B = PRIESECNIK_KOLMIC_PRIAMOK(PRIAMKA_Z_DVOCH_BODOV(SPOLOCNY_BOD, BOD1), PRIAMKA_Z_DVOCH_BODOV(SPOLOCNY_BOD, BOD2), POLOMER)

        Dim V1KX As B = BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1))
        ' The +180 points each arrow away from PRIESECNIK, the reverse of the normal builder, to
        ' match the outer arc.
        Dim V1KY As B = BOD_V_ROVINE(V1KX, 20, uhol_vektora_v_rovine360(V1KX, PRIESECNIK) + 180)

        Dim V2KX As B = BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD2))
        Dim V2KY As B = BOD_V_ROVINE(V2KX, 20, uhol_vektora_v_rovine360(V2KX, PRIESECNIK) + 180)

        GRAFIKA.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(V1KX, V1KY)
        GRAFIKA.VEKTOR_SIPKY1.FARBA = Color.Red

        GRAFIKA.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(V2KX, V2KY)
        GRAFIKA.VEKTOR_SIPKY2.FARBA = Color.Blue

        ' HODNOTA is the outer arc's sweep, taken before any rebuild by OBLUK_TROMA_BODMI.
        GRAFIKA.HODNOTA = GRAFIKA.KOTA.rozstupovy_uhol
        Dim BOD_NA_OBLUKU As Boolean = BOD_NA_OBLUKU_ARC(BOD_SMEROVY, GRAFIKA.KOTA)

        If BOD_NA_OBLUKU = True Then GoTo PRESKOCENIE
        Dim SMER_HODINOVE_RUCICKY As SMER_HOD_RUC = INTERPOLACIA_SMER_HOD_RUC(GRAFIKA.KOTA, BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1)), OPACNY_BOD_VYBERU_K(BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1)), GRAFIKA.KOTA))

        Dim PRVY_BOD_NA_X As B = BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD1))
        Dim PRVY_BOD_NA_Y As B = BOD_V_ROVINE(SPOLOCNY_BOD, POLOMER, uhol_vektora_v_rovine360(SPOLOCNY_BOD, BOD2))
        Dim PRVY_BOD_NA_KOTU As B = BOD_SMEROVY

        Dim OBLUK_KOTY As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(PRVY_BOD_NA_X, PRVY_BOD_NA_Y, PRVY_BOD_NA_KOTU, 0.001)

        GRAFIKA.KOTA = OBLUK_KOTY.K

PRESKOCENIE:
        GRAFIKA.KOTA.farba_ciary = Color.Red
        GRAFIKA.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        Return GRAFIKA

    End Function

    ''' <summary>
    ''' Clears all single-line dimension fields, including the last result, then shows the non-modal
    ''' form.
    ''' </summary>
    Private Sub PriamkaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriamkaToolStripMenuItem.Click

        FORMULAR_KOTOVACI_PRVOK_PRIAMKA = True
        FORMULAR_KOTOVACI_PRVOK_PRIAMKA_FORMULAR_ZOBRAZENY = True
        FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L = Nothing
        FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD = Nothing
        FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK = Nothing
        Form_KOTA_PRIAMKA.Show()

    End Sub


    ''' <summary>
    ''' Returns a new segment with L_PARAMETROV's coordinates and L_VZHLADU's tree node, anchor,
    ''' name, ID and line style. The result can replace L_VZHLADU in its collection while carrying
    ''' new geometry. Fields not copied stay as New USECKA leaves them.
    ''' </summary>
    Public Function KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID(ByVal L_VZHLADU As USECKA, ByVal L_PARAMETROV As USECKA) As USECKA

        Dim L_PRIAMKA As New USECKA
        L_PRIAMKA.X1 = L_PARAMETROV.X1
        L_PRIAMKA.Y1 = L_PARAMETROV.Y1
        L_PRIAMKA.X2 = L_PARAMETROV.X2
        L_PRIAMKA.Y2 = L_PARAMETROV.Y2
        L_PRIAMKA.TREEVIEW = L_VZHLADU.TREEVIEW
        L_PRIAMKA.KOTVA = L_VZHLADU.KOTVA
        L_PRIAMKA.Nazov = L_VZHLADU.Nazov
        L_PRIAMKA.ID = L_VZHLADU.ID
        L_PRIAMKA.FARBA = L_VZHLADU.FARBA
        L_PRIAMKA.Hrubka_Ciary = L_VZHLADU.Hrubka_Ciary
        L_PRIAMKA.Typ_Ciary = L_VZHLADU.Typ_Ciary

        Return L_PRIAMKA

    End Function


    ''' <summary>
    ''' Circle version of the copy: centre, radius, start angle and sweep come from K_PARAMETROV,
    ''' while the tree node, anchor, name, ID and line style come from K_VZHLADU.
    ''' </summary>
    Public Function KOPIRUJ_VZHLAD_KRUZNICE_AJ_ID(ByVal K_VZHLADU As KRUH, ByVal K_PARAMETROV As KRUH) As KRUH

        Dim K As New KRUH
        K.X = K_PARAMETROV.X
        K.Y = K_PARAMETROV.Y
        K.Polomer = K_PARAMETROV.Polomer
        K.START_UHOL = K_PARAMETROV.START_UHOL
        K.rozstupovy_uhol = K_PARAMETROV.rozstupovy_uhol
        K.TREEVIEW = K_VZHLADU.TREEVIEW
        K.KOTVA = K_VZHLADU.KOTVA
        K.nazov = K_VZHLADU.nazov
        K.ID = K_VZHLADU.ID
        K.farba_ciary = K_VZHLADU.farba_ciary
        K.hrubka_ciary = K_VZHLADU.hrubka_ciary
        K.typ_ciary = K_VZHLADU.typ_ciary

        Return K
    End Function


    ''' <summary>
    ''' Linear scan of PRIAMKA by ID. It returns -1 when nothing matches and the last matching index
    ''' otherwise.
    ''' </summary>
    Public Function INDEX_PRIAMKY_PODLA_ID(ByVal ID As Integer) As Integer
        Dim IDX As Integer
        Dim KOLKO_JE_ZHODY As Integer
        IDX = -1
        ' The counter starts at -1, so one match leaves it at 0 and a duplicate pushes it above 0.
        ' Example: IDs [5,7,5] searched for 5 end with a count of 1 and index 2.
        KOLKO_JE_ZHODY = -1
        For i As Integer = 0 To PRIAMKA.Length - 1
            If PRIAMKA(i).ID = ID Then
                IDX = i
                KOLKO_JE_ZHODY += 1
            End If
        Next
        ' A duplicate only triggers the warning; the last match is still returned.
        If KOLKO_JE_ZHODY > 0 Then MsgBox("Chyba ID! Funkcia [INDEX_PRIAMKY_PODLA_ID]" & _
                                          Environment.NewLine & "ID priamky sa vyskytuje viac krat!")
        Return IDX
    End Function

End Class
