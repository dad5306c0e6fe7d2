' Builds the lines of a linear dimension: two extension lines, the dimension line, two arrow
' stubs, the measured value and the placement point, all returned in one structure for the viewer.
' KOTA_PRIAMKA_ABS measures the true distance between the ends of a segment, with extension lines
' perpendicular to it. KOTA_DVA_BODY_X and KOTA_PRIAMKA_X measure along the x axis: their
' extension lines are vertical and end at the placement point's Y, and their dimension line is
' horizontal at that Y. Each function rebuilds the basic layout, then overwrites it for special
' cases (equal points, equal X, placement point off the dimension line), so later blocks take
' precedence over earlier ones. KOTA_PRIAMKA_ABS also writes the form-level field
' KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD before calling KOLMICA.
Imports System.IO.Ports
Imports System.Math
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'tento bod je v globalnych premennych lebo sa vyuziva pri okreslovani bodu na kolmici             

    Public Function KOTA_PRIAMKA_ABS(ByVal L As USECKA, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_PRIAMKOVEJ '   kota vzdialenosti medzi dvoma bodmi podla absolutnej hodnoty

        ' Aligned dimension of segment L placed by BOD_SMEROVY. Extension lines run from both ends
        ' of L along a perpendicular to L, and the dimension line joins their far ends.
        ' RETAZEC_PREVEDENIA records which layout was used: "A" when the placement point lies
        ' between the far ends, "B" otherwise, and "C" when the two ends of L coincide.
        Dim BOD_1 As B
        Dim BOD_2 As B

        Dim GRAFIKA_KOTY As GRAFIKA_KOTY_PRIAMKOVEJ

        Dim BOD_X_1 As B
        Dim BOD_X_2 As B


        ' Every graphic starts as Nothing and RETAZEC_PREVEDENIA as "", so a caller can tell which
        ' parts a branch below actually filled in.
        GRAFIKA_KOTY.USECKA1 = Nothing      '   grafika koty   v grafickom okne viewer
        GRAFIKA_KOTY.USECKA2 = Nothing      '   grafika koty   v grafickom okne viewer
        GRAFIKA_KOTY.KOTA = Nothing     '   grafika koty   v grafickom okne viewer
        GRAFIKA_KOTY.VEKTOR_SIPKY1 = Nothing        ' toto su vektory - definicna kota - obycajna kota
        GRAFIKA_KOTY.VEKTOR_SIPKY2 = Nothing        ' toto su vektory - definicna kota - obycajna kota

        GRAFIKA_KOTY.RETAZEC_PREVEDENIA = ""

        ' The placement point is returned unchanged, so the caller can rebuild the same dimension
        ' later from it.
        GRAFIKA_KOTY.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        '   na to aby som vypocital vzdialenost bodu a vysvetim1 koty
        BOD_1 = PARAMETER_L_X1Y1(L)     ' bod umiestnenia rozmerovej koty
        BOD_2 = PARAMETER_L_X2Y2(L)     'bod umiestnenia rozmerovej kota

        '   KROK 1)   ZISTIM kolmu priamku medzi bodmi X1 a X2 a prechadzajucu bodmi X1 a X2
        Dim L_MERANIA As USECKA
        ' L_MERANIA is the measured line through both ends of L. The perpendicular below is taken
        ' against this line.
        L_MERANIA = PRIAMKA_Z_DVOCH_BODOV(BOD_1, BOD_2)   '   TATO JE L_MERANIA JE TO DUSLEDKOM CALKOVEJ VZDIALENOSTI BODOV 1 a 2 

        ' The placement point is handed to KOLMICA through this shared form field, not as an
        ' argument, so it must be assigned before the call on the next lines.
        KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD = BOD_SMEROVY

        Dim L_KOLMICA As USECKA

        ' Only the seventh flag is set, and the numeric arguments are zero. L_KOLMICA is the
        ' perpendicular to L_MERANIA that is later reused for both extension lines.
        L_KOLMICA = KOLMICA(L_MERANIA, False, False, False, False, False, True, 0, 0, 0)     '   toto je linia kolmo na L_MERANIA - je prechadzajuca mojim smerovym bodom

        Dim L11K1K2 As USECKA
        Dim L12K1K2 As USECKA

        ' The perpendicular is reversed and then shifted so that its X1Y1 sits on BOD_1 (and on
        ' BOD_2 for the second line). Both extension lines therefore share one direction and one
        ' length, and their X2Y2 ends lie on a line parallel to L.
        L11K1K2 = POSUN_PRIAMKU_X1_Y1_DO_P(PREVRAT_PRIAMKU(L_KOLMICA), BOD_1)
        L11K1K2.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
        L12K1K2 = POSUN_PRIAMKU_X1_Y1_DO_P(PREVRAT_PRIAMKU(L_KOLMICA), BOD_2)
        L12K1K2.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        ' The free ends of the two extension lines become the ends of the dimension line.
        BOD_X_1 = PARAMETER_L_X2Y2(L11K1K2)
        BOD_X_2 = PARAMETER_L_X2Y2(L12K1K2)


        Dim KOTA_VYSLEDNA_KONSTRIUKCIA As USECKA

        KOTA_VYSLEDNA_KONSTRIUKCIA = PRIAMKA_Z_DVOCH_BODOV(BOD_X_1, BOD_X_2)

        KOTA_VYSLEDNA_KONSTRIUKCIA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        GRAFIKA_KOTY.USECKA1 = L11K1K2
        GRAFIKA_KOTY.USECKA2 = L12K1K2
        GRAFIKA_KOTY.KOTA = KOTA_VYSLEDNA_KONSTRIUKCIA


        '   ----------------------------------------------------------------------------------------------
        '   KROK 1)   VYPOCET UHLA NATOCENIA KOTY

        Dim DLZKA_KOTY_KONSTRIUKCIA As Double
        Dim DLZKA_1 As Double       ' dlzka od bodu math kota po prvy vypocitany bod kam prechadza L_KOLMICA
        Dim DLZKA_2 As Double       ' dlzka od bodu math kota po druhy vypocitany bod kam prechadza L_KOLMICA

        DLZKA_KOTY_KONSTRIUKCIA = DLZKA_USECKY(BOD_1, BOD_2)
        ' DLZKA_1 and DLZKA_2 are the distances from the placement point to each end of the
        ' dimension line. They decide which end is nearer and whether the point lies between the
        ' ends.
        DLZKA_1 = DLZKA_USECKY(BOD_SMEROVY, BOD_X_1)
        DLZKA_2 = DLZKA_USECKY(BOD_SMEROVY, BOD_X_2)

        Dim UHOL_MATH_KOTY As Double
        UHOL_MATH_KOTY = 0

        Dim OBRAT_KOTY As Boolean
        OBRAT_KOTY = False

        ' OBRAT_KOTY ends up True only when the placement point is strictly nearer BOD_X_2. On a
        ' tie it stays False.
        If DLZKA_1 < DLZKA_2 Then       ' ak je prva vzdialenost od bodu mathkota kratsia
            OBRAT_KOTY = False
        End If

        If DLZKA_2 < DLZKA_1 Then       '   ak je kratsia druha vzdialenost
            OBRAT_KOTY = True
        End If


        Dim UHOL_SMEROVEJ_KOTY As Double
        UHOL_SMEROVEJ_KOTY = 0

        Dim BOD_VEKTOR_SIPKY_1 As B
        Dim BOD_VEKTOR_SIPKY_2 As B

        BOD_VEKTOR_SIPKY_1 = Nothing
        BOD_VEKTOR_SIPKY_2 = Nothing

        '   --------------------------------------------------------------------------------------

        If DVE_HODNOTY_ROVNOST(DLZKA_1 + DLZKA_2, DLZKA_USECKY(KOTA_VYSLEDNA_KONSTRIUKCIA), 0.001) = True Then

            ' Case A: the two distances add up to the dimension line's length within 0.001, so the
            ' placement point lies on the segment between the ends. Example: ends (0,10) and
            ' (10,10) with S=(4,10) give 4+6=10, which is case A. S=(4,15) gives 6.40+7.81=14.21,
            ' not 10, so that is case B.
            GRAFIKA_KOTY.RETAZEC_PREVEDENIA = "A"

            If OBRAT_KOTY = True Then
                ' The angle is taken from the placement point toward the farther end. One 10-unit
                ' stub uses that angle and the other uses angle+180, so the two stubs point in
                ' opposite directions along the dimension line.
                UHOL_SMEROVEJ_KOTY = uhol_vektora_v_rovine360(BOD_SMEROVY, BOD_X_1)
                BOD_VEKTOR_SIPKY_1 = BOD_V_ROVINE(BOD_X_1, 10, UHOL_SMEROVEJ_KOTY)
                BOD_VEKTOR_SIPKY_2 = BOD_V_ROVINE(BOD_X_2, 10, UHOL_SMEROVEJ_KOTY + 180)
            End If

            If OBRAT_KOTY = False Then
                UHOL_SMEROVEJ_KOTY = uhol_vektora_v_rovine360(BOD_SMEROVY, BOD_X_2)
                BOD_VEKTOR_SIPKY_1 = BOD_V_ROVINE(BOD_X_1, 10, UHOL_SMEROVEJ_KOTY + 180)
                BOD_VEKTOR_SIPKY_2 = BOD_V_ROVINE(BOD_X_2, 10, UHOL_SMEROVEJ_KOTY)
            End If

            ' The first arrow stub takes the fixed-element colour from the settings form, and the
            ' second takes the moving-element colour.
            GRAFIKA_KOTY.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_X_1, BOD_VEKTOR_SIPKY_1)
            GRAFIKA_KOTY.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor
            GRAFIKA_KOTY.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(BOD_X_2, BOD_VEKTOR_SIPKY_2)
            GRAFIKA_KOTY.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor

        Else

            ' Case B: the placement point is off the segment between the ends, either beside it or
            ' beyond one end.
            GRAFIKA_KOTY.RETAZEC_PREVEDENIA = "B"

            '   vektory su vedene opacnym smerom od bodu umiestnenia koty

            If OBRAT_KOTY = True Then
                UHOL_SMEROVEJ_KOTY = uhol_vektora_v_rovine360(BOD_SMEROVY, BOD_X_1)
                BOD_VEKTOR_SIPKY_1 = BOD_V_ROVINE(BOD_X_1, 10, UHOL_SMEROVEJ_KOTY)
                BOD_VEKTOR_SIPKY_2 = BOD_V_ROVINE(BOD_X_2, 10, UHOL_SMEROVEJ_KOTY + 180)

                ' The dimension line is rebuilt from the far end of the first extension line (the
                ' end farther from the placement point) to the placement point itself. Its length
                ' then reaches the point where the user placed it.
                GRAFIKA_KOTY.KOTA.X1 = PARAMETER_L_X2Y2(GRAFIKA_KOTY.USECKA1).X
                GRAFIKA_KOTY.KOTA.Y1 = PARAMETER_L_X2Y2(GRAFIKA_KOTY.USECKA1).Y
                GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
                GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y

            End If

            If OBRAT_KOTY = False Then
                UHOL_SMEROVEJ_KOTY = uhol_vektora_v_rovine360(BOD_SMEROVY, BOD_X_2)
                BOD_VEKTOR_SIPKY_1 = BOD_V_ROVINE(BOD_X_1, 10, UHOL_SMEROVEJ_KOTY + 180)
                BOD_VEKTOR_SIPKY_2 = BOD_V_ROVINE(BOD_X_2, 10, UHOL_SMEROVEJ_KOTY)

                ' This is the mirror of the branch above. Here the farther end is BOD_X_2, and
                ' this also holds on a tie, since OBRAT_KOTY is then False.
                GRAFIKA_KOTY.KOTA.X1 = PARAMETER_L_X2Y2(GRAFIKA_KOTY.USECKA2).X
                GRAFIKA_KOTY.KOTA.Y1 = PARAMETER_L_X2Y2(GRAFIKA_KOTY.USECKA2).Y
                GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
                GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y

            End If

            ' The arrows are built from the stub points chosen above, so they stay at BOD_X_1 and
            ' BOD_X_2, not at the moved dimension-line end.
            GRAFIKA_KOTY.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_X_1, BOD_VEKTOR_SIPKY_1)
            GRAFIKA_KOTY.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor
            GRAFIKA_KOTY.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(BOD_X_2, BOD_VEKTOR_SIPKY_2)
            GRAFIKA_KOTY.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor

            '   ---------------------------------------------------------------------------------------------------------------------

            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_1, BOD_2, 0.0001) = True Then

                ' Case C runs only inside case B, when both ends of L coincide within 0.0001.
                ' L_MERANIA then has no usable direction, so the layout is rebuilt around the line
                ' from BOD_1 to the placement point.
                GRAFIKA_KOTY.RETAZEC_PREVEDENIA = "C"

                Dim KOLMICA_N_POMOCNA As USECKA
                Dim KOLMICA_N_POMOCNA_2 As USECKA

                Dim L_KOTA_KOLMA As USECKA

                ' A perpendicular with the length argument 600 is raised on the line BOD_1 to
                ' placement point. A line from BOD_1 to that perpendicular's end gives a
                ' direction, and KOLMICA_DO_BODU drops onto it from the placement point. The
                ' result becomes the dimension line.
                KOLMICA_N_POMOCNA = PRIAMKA_Z_DVOCH_BODOV(BOD_1, BOD_SMEROVY)
                KOLMICA_N_POMOCNA_2 = KOLMICA(KOLMICA_N_POMOCNA, False, True, False, False, False, False, 600, 0, 0)
                Dim KOLMICA_N_POMOCNA_3 As USECKA

                KOLMICA_N_POMOCNA_3 = PRIAMKA_Z_DVOCH_BODOV(BOD_1, PARAMETER_L_X2Y2(KOLMICA_N_POMOCNA_2))

                L_KOTA_KOLMA = KOLMICA_DO_BODU(KOLMICA_N_POMOCNA_3, BOD_SMEROVY)

                ' Both extension lines run from the coincident ends to the same end of the new
                ' dimension line.
                GRAFIKA_KOTY.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_1, PARAMETER_L_X2Y2(L_KOTA_KOLMA))
                GRAFIKA_KOTY.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
                GRAFIKA_KOTY.USECKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_2, PARAMETER_L_X2Y2(L_KOTA_KOLMA))
                GRAFIKA_KOTY.USECKA2.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
                GRAFIKA_KOTY.KOTA = L_KOTA_KOLMA
                GRAFIKA_KOTY.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

                '   VECTOR 1 a 2

                Dim L_S1 As Double

                L_S1 = uhol_vektora_v_rovine360(BOD_1, BOD_SMEROVY)
                BOD_VEKTOR_SIPKY_1 = BOD_V_ROVINE(BOD_1, 10, L_S1 + 90)
                BOD_VEKTOR_SIPKY_2 = BOD_V_ROVINE(BOD_2, 10, L_S1 - 90)

                ' Both arrow stubs are 20-unit perpendiculars on the first extension line. They
                ' differ only in the last argument, 0 or 1.
                GRAFIKA_KOTY.VEKTOR_SIPKY1 = KOLMICA(GRAFIKA_KOTY.USECKA1, False, True, False, False, False, False, 20, 0, 0)
                GRAFIKA_KOTY.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor
                GRAFIKA_KOTY.VEKTOR_SIPKY2 = KOLMICA(GRAFIKA_KOTY.USECKA1, False, True, False, False, False, False, 20, 0, 1)
                GRAFIKA_KOTY.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor

            End If

        End If

        '   ---------------------------------------------------------------------------------------------------------------------


        Dim BOD_1_2_KOLM_NA_KOTU As Boolean
        Dim BOD_1_3_KOLM_NA_KOTU As Boolean
        Dim BOD_2_3_KOLM_NA_KOTU As Boolean

        ' This checks, with a looser tolerance of 0.001, whether both ends and the placement point
        ' all coincide.
        BOD_1_2_KOLM_NA_KOTU = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_1, BOD_2, 0.001)
        BOD_1_3_KOLM_NA_KOTU = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_1, BOD_SMEROVY, 0.001)
        BOD_2_3_KOLM_NA_KOTU = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_2, BOD_SMEROVY, 0.001)

        If BOD_1_2_KOLM_NA_KOTU = True And BOD_1_3_KOLM_NA_KOTU = True And BOD_2_3_KOLM_NA_KOTU = True Then

            ' The message only warns the user. The function still returns the graphics built
            ' above.
            Call MsgBox("SPECIALNY PRIPAD AK SU TRI BODY NA SEBE!!! FUNKCIA KOTA SMER ABS")

            '   NEMOZNO DAT PRIESECNIKY !!!

        End If


        '   ---------------------------------------------------------------------------------------------------------------------------------

        GRAFIKA_KOTY.HODNOTA = DLZKA_USECKY(BOD_1, BOD_2)

        ' HODNOTA was set on the line above to the Euclidean distance between the ends of L, so it
        ' does not depend on the layout case. For example, (0,0) and (3,4) give 5.
        KOTA_PRIAMKA_ABS = GRAFIKA_KOTY

    End Function

    ''' <summary>
    ''' Horizontal (x-axis) dimension between two given points, using fixed colours: light-gray
    ''' extension lines, a red dimension line and arrow stubs in red and blue. The basic layout is
    ''' built first, and then the equal-point, off-line and equal-X blocks overwrite parts of it in
    ''' that order.
    ''' </summary>
    Public Function KOTA_DVA_BODY_X(ByVal BOD_A As B, ByVal BOD_B As B, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_DVA_BODY

        Dim GRAFIKA_KOTY As GRAFIKA_KOTY_DVA_BODY

        GRAFIKA_KOTY.USECKA1 = Nothing      '   grafika koty   v grafickom okne viewer
        GRAFIKA_KOTY.USECKA2 = Nothing      '   grafika koty   v grafickom okne viewer
        GRAFIKA_KOTY.KOTA = Nothing     '   grafika koty   v grafickom okne viewer
        GRAFIKA_KOTY.VEKTOR_SIPKY1 = Nothing        ' toto su vektory - definicna kota - obycajna kota
        GRAFIKA_KOTY.VEKTOR_SIPKY2 = Nothing        ' toto su vektory - definicna kota - obycajna kota

        GRAFIKA_KOTY.RETAZEC_PREVEDENIA = ""

        GRAFIKA_KOTY.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        '   '   KROK1)  Vzdialenost bodu A od B vzdy kladna a vzdialenosti vzhladom na bod SMEROVY X-B a Y-B
        '   ------------------------------------------------------------------------------------------------------

        Dim ABSOLUTNA_VZDIALENOST_BOD_A_B As Double

        ABSOLUTNA_VZDIALENOST_BOD_A_B = DLZKA_USECKY(BOD_A, BOD_B)

        '   L # 1

        GRAFIKA_KOTY.USECKA1.Nazov = "L1"
        ' The first extension line drops vertically from BOD_A to the placement point's Y. The
        ' second does the same from BOD_B.
        GRAFIKA_KOTY.USECKA1.X1 = BOD_A.X
        GRAFIKA_KOTY.USECKA1.Y1 = BOD_A.Y
        GRAFIKA_KOTY.USECKA1.X2 = BOD_A.X
        GRAFIKA_KOTY.USECKA1.Y2 = BOD_SMEROVY.Y
        GRAFIKA_KOTY.USECKA1.FARBA = Color.LightGray

        '   L # 2

        GRAFIKA_KOTY.USECKA2.Nazov = "L2"
        GRAFIKA_KOTY.USECKA2.X1 = BOD_B.X
        GRAFIKA_KOTY.USECKA2.Y1 = BOD_B.Y
        GRAFIKA_KOTY.USECKA2.X2 = BOD_B.X
        GRAFIKA_KOTY.USECKA2.Y2 = BOD_SMEROVY.Y
        GRAFIKA_KOTY.USECKA2.FARBA = Color.LightGray

        '   -------------------------------------------------------------------------------------------

        GRAFIKA_KOTY.KOTA.Nazov = "KOTA"
        ' The dimension line joins the feet of the two extension lines, so it is horizontal at
        ' BOD_SMEROVY.Y.
        GRAFIKA_KOTY.KOTA.X1 = GRAFIKA_KOTY.USECKA1.X2
        GRAFIKA_KOTY.KOTA.Y1 = GRAFIKA_KOTY.USECKA1.Y2
        GRAFIKA_KOTY.KOTA.X2 = GRAFIKA_KOTY.USECKA2.X2
        GRAFIKA_KOTY.KOTA.Y2 = GRAFIKA_KOTY.USECKA2.Y2
        GRAFIKA_KOTY.KOTA.FARBA = Color.Red

        Dim UHOL_PRIAMOK_L1 As Double

        ' The stubs are 20 units long. The first points from the start of the dimension line at
        ' angle+180 and the second from its end at angle, so both point away from the dimension
        ' line's interior.
        UHOL_PRIAMOK_L1 = uhol_vektora_v_rovine360(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA))

        GRAFIKA_KOTY.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, UHOL_PRIAMOK_L1 + 180))
        GRAFIKA_KOTY.VEKTOR_SIPKY1.FARBA = Color.Red
        GRAFIKA_KOTY.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), BOD_V_ROVINE(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), 20, UHOL_PRIAMOK_L1))
        GRAFIKA_KOTY.VEKTOR_SIPKY2.FARBA = Color.Blue

        '   *****************************************************************************************************
        '   RIESENIE AK SA BOD_A = BOD_B

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_B, 0.0001) = True Then

            ' When A and B coincide, the dimension line has zero length and no usable angle, so 0
            ' degrees is used. These stubs are built before KOTA is rewritten below, so both start
            ' at the shared foot (A.X, S.Y) and point left and right.
            UHOL_PRIAMOK_L1 = 0
            GRAFIKA_KOTY.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, UHOL_PRIAMOK_L1 + 180))
            GRAFIKA_KOTY.VEKTOR_SIPKY1.FARBA = Color.Red
            GRAFIKA_KOTY.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), BOD_V_ROVINE(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), 20, UHOL_PRIAMOK_L1))
            GRAFIKA_KOTY.VEKTOR_SIPKY2.FARBA = Color.Blue

            GRAFIKA_KOTY.USECKA1.X1 = BOD_A.X
            GRAFIKA_KOTY.USECKA1.Y1 = BOD_A.Y
            GRAFIKA_KOTY.USECKA1.X2 = BOD_A.X
            GRAFIKA_KOTY.USECKA1.Y2 = BOD_SMEROVY.Y

            GRAFIKA_KOTY.USECKA2.X1 = BOD_B.X
            GRAFIKA_KOTY.USECKA2.Y1 = BOD_B.Y
            GRAFIKA_KOTY.USECKA2.X2 = BOD_B.X
            GRAFIKA_KOTY.USECKA2.Y2 = BOD_SMEROVY.Y

            ' The dimension line is stretched from the foot of A to the placement point, so it
            ' stays visible.
            GRAFIKA_KOTY.KOTA.X1 = BOD_A.X
            GRAFIKA_KOTY.KOTA.Y1 = BOD_SMEROVY.Y
            GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
            GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y

        Else

            '   *****************************************************************************************************
            '   RIESENIE AK SA BOD_A <> BOD_B

            Dim B_kolm_BOD_SMEROVY As BOD_NA_L

            ' If BOD_NA_PRIAMKE reports that the placement point is not on the dimension line, the
            ' line is extended from its farther end to the placement point. Equal distances leave
            ' it unchanged.
            B_kolm_BOD_SMEROVY = BOD_NA_PRIAMKE(BOD_SMEROVY, GRAFIKA_KOTY.KOTA)
            If B_kolm_BOD_SMEROVY.VERIFIKATOR = False Then

                Dim VZDIALENOST1B As Double
                Dim VZDIALENOST2B As Double

                VZDIALENOST1B = DLZKA_USECKY(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), BOD_SMEROVY)
                VZDIALENOST2B = DLZKA_USECKY(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), BOD_SMEROVY)

                ' Example: A=(0,0), B=(10,0), S=(15,5). The dimension line is (0,5)-(10,5), with
                ' distances 15 and 5 from S. The second test then applies, and the line becomes
                ' (0,5)-(15,5).
                If VZDIALENOST1B < VZDIALENOST2B Then

                    GRAFIKA_KOTY.KOTA.X1 = PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA).X
                    GRAFIKA_KOTY.KOTA.Y1 = PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA).Y
                    GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
                    GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y


                End If

                If VZDIALENOST2B < VZDIALENOST1B Then

                    GRAFIKA_KOTY.KOTA.X1 = PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA).X
                    GRAFIKA_KOTY.KOTA.Y1 = PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA).Y
                    GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
                    GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y


                End If

            End If

        End If

        '   *****************************************************************************************************

        '   RIESENIE AK MAJU BODY A a B ROVNAKU X ZLOZKU
        If BODY_POROVNAJ_IBA_X_ZLOZKU(BOD_A, BOD_B, 0.0001) = True Then

            ' When A and B share X within 0.0001, this block overrides everything above, including
            ' the equal-point case. The dimension line runs from (A.X, S.Y) to the placement
            ' point.
            GRAFIKA_KOTY.KOTA.X1 = BOD_A.X
            GRAFIKA_KOTY.KOTA.Y1 = BOD_SMEROVY.Y
            GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
            GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y

            ' If the angle of that line fails LEGITIMITA_DOUBLE, a 20-unit line at angle 0 from
            ' (A.X, S.Y) replaces it.
            If LEGITIMITA_DOUBLE(uhol_vektora_v_rovine360(GRAFIKA_KOTY.KOTA)) = False Then

                GRAFIKA_KOTY.KOTA.X1 = BOD_A.X
                GRAFIKA_KOTY.KOTA.Y1 = BOD_SMEROVY.Y

                GRAFIKA_KOTY.KOTA.X2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, 0).X
                GRAFIKA_KOTY.KOTA.Y2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, 0).Y

            End If


            GRAFIKA_KOTY.USECKA1.X1 = BOD_A.X
            GRAFIKA_KOTY.USECKA1.Y1 = BOD_A.Y
            GRAFIKA_KOTY.USECKA1.X2 = BOD_A.X
            GRAFIKA_KOTY.USECKA1.Y2 = BOD_SMEROVY.Y

            GRAFIKA_KOTY.USECKA2.X1 = BOD_B.X
            GRAFIKA_KOTY.USECKA2.Y1 = BOD_B.Y
            GRAFIKA_KOTY.USECKA2.X2 = BOD_B.X
            GRAFIKA_KOTY.USECKA2.Y2 = BOD_SMEROVY.Y

            ' Both stubs start at (A.X, S.Y) and point 20 units along 0 and 180 degrees. They keep
            ' the colours assigned earlier, because only their coordinates are overwritten.
            Dim BOD1 As B
            BOD1 = BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, 0)

            Dim BOD2 As B
            BOD2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, 180)

            GRAFIKA_KOTY.VEKTOR_SIPKY1.X1 = BOD_A.X
            GRAFIKA_KOTY.VEKTOR_SIPKY1.Y1 = BOD_SMEROVY.Y
            GRAFIKA_KOTY.VEKTOR_SIPKY1.X2 = BOD1.X
            GRAFIKA_KOTY.VEKTOR_SIPKY1.Y2 = BOD1.Y

            GRAFIKA_KOTY.VEKTOR_SIPKY2.X1 = BOD_A.X
            GRAFIKA_KOTY.VEKTOR_SIPKY2.Y1 = BOD_SMEROVY.Y
            GRAFIKA_KOTY.VEKTOR_SIPKY2.X2 = BOD2.X
            GRAFIKA_KOTY.VEKTOR_SIPKY2.Y2 = BOD2.Y

        End If

        '   *****************************************************************************************************
        Dim BOD_1_2_KOLM_NA_KOTU As Boolean
        Dim BOD_1_3_KOLM_NA_KOTU As Boolean
        Dim BOD_2_3_KOLM_NA_KOTU As Boolean

        ' This is the same coincidence warning as in the aligned dimension. It does not stop the
        ' function.
        BOD_1_2_KOLM_NA_KOTU = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_B, 0.001)
        BOD_1_3_KOLM_NA_KOTU = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_SMEROVY, 0.001)
        BOD_2_3_KOLM_NA_KOTU = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_B, BOD_SMEROVY, 0.001)

        If BOD_1_2_KOLM_NA_KOTU = True And BOD_1_3_KOLM_NA_KOTU = True And BOD_2_3_KOLM_NA_KOTU = True Then

            Call MsgBox("SPECIALNY PRIPAD AK SU TRI BODY NA SEBE!!! FUNKCIA KOTA SMER X")

            '   NEMOZNO DAT PRIESECNIKY !!!

        End If


        '   *****************************************************************************************************

        GRAFIKA_KOTY.HODNOTA = VZDIALENOST_DVOCH_BODOV_V_ROVINE_X_VZDY_KLADNA(BOD_A, BOD_B)

        ' HODNOTA comes from VZDIALENOST_DVOCH_BODOV_V_ROVINE_X_VZDY_KLADNA rather than
        ' DLZKA_USECKY, so it follows the x-axis measure, not the true distance.
        KOTA_DVA_BODY_X = GRAFIKA_KOTY

    End Function


    ''' <summary>
    ''' This function does the same as KOTA_DVA_BODY_X, but takes the two points from the ends of
    ''' segment L and takes its colours from the settings form. The steps and their order are the
    ''' same, so a change to one should be made in the other as well.
    ''' </summary>
    Public Function KOTA_PRIAMKA_X(ByVal L As USECKA, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_PRIAMKOVEJ     '   kota vzdialenosti medzi dvoma bodmi podla osi x

        Dim BOD_1 As B      ' vystupny bod kota
        Dim BOD_2 As B      ' cielovy bod kota

        '   PRE KOTU NEMAME ULOZENE PARAMETRE LEBA NEPOTREBUJEME KOTOVAT STALE PODLA TEJ ISTEJ PRIAMKY

        Dim GRAFIKA_KOTY As GRAFIKA_KOTY_PRIAMKOVEJ

        GRAFIKA_KOTY.USECKA1 = Nothing      '   grafika koty   v grafickom okne viewer
        GRAFIKA_KOTY.USECKA2 = Nothing      '   grafika koty   v grafickom okne viewer
        GRAFIKA_KOTY.KOTA = Nothing     '   grafika koty   v grafickom okne viewer
        GRAFIKA_KOTY.VEKTOR_SIPKY1 = Nothing        ' toto su vektory - definicna kota - obycajna kota
        GRAFIKA_KOTY.VEKTOR_SIPKY2 = Nothing        ' toto su vektory - definicna kota - obycajna kota


        GRAFIKA_KOTY.RETAZEC_PREVEDENIA = ""

        GRAFIKA_KOTY.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        '   '   KROK1)  Vzdialenost bodu A od B vzdy kladna a vzdialenosti vzhladom na bod SMEROVY X-B a Y-B
        '   ------------------------------------------------------------------------------------------------------

        BOD_1 = PARAMETER_L_X1Y1(L)     ' bod umiestnenia rozmerovej koty
        BOD_2 = PARAMETER_L_X2Y2(L)     'bod umiestnenia rozmerovej kot

        Dim ABSOLUTNA_VZDIALENOST_BOD_1_BOD_2 As Double

        ABSOLUTNA_VZDIALENOST_BOD_1_BOD_2 = DLZKA_USECKY(BOD_1, BOD_2)

        '   L # 1

        GRAFIKA_KOTY.USECKA1.Nazov = "L1"
        ' These are vertical extension lines from each end of L down to the placement point's Y.
        GRAFIKA_KOTY.USECKA1.X1 = BOD_1.X
        GRAFIKA_KOTY.USECKA1.Y1 = BOD_1.Y
        GRAFIKA_KOTY.USECKA1.X2 = BOD_1.X
        GRAFIKA_KOTY.USECKA1.Y2 = BOD_SMEROVY.Y
        GRAFIKA_KOTY.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        '   L # 2

        GRAFIKA_KOTY.USECKA2.Nazov = "L2"
        GRAFIKA_KOTY.USECKA2.X1 = BOD_2.X
        GRAFIKA_KOTY.USECKA2.Y1 = BOD_2.Y
        GRAFIKA_KOTY.USECKA2.X2 = BOD_2.X
        GRAFIKA_KOTY.USECKA2.Y2 = BOD_SMEROVY.Y
        GRAFIKA_KOTY.USECKA2.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        '   -------------------------------------------------------------------------------------------

        GRAFIKA_KOTY.KOTA.Nazov = "KOTA"
        ' The dimension line runs horizontally between the feet of the extension lines, at
        ' BOD_SMEROVY.Y.
        GRAFIKA_KOTY.KOTA.X1 = GRAFIKA_KOTY.USECKA1.X2
        GRAFIKA_KOTY.KOTA.Y1 = GRAFIKA_KOTY.USECKA1.Y2
        GRAFIKA_KOTY.KOTA.X2 = GRAFIKA_KOTY.USECKA2.X2
        GRAFIKA_KOTY.KOTA.Y2 = GRAFIKA_KOTY.USECKA2.Y2
        GRAFIKA_KOTY.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        '   VYPOCET UHLA NATOCENIA PRE UMIESTNENIE SIPIEK V SMERE KOTY

        Dim UHOL_PRIAMOK_L1 As Double

        ' The angle of the dimension line sets both 20-unit stubs. The first points backward from
        ' X1Y1 and the second forward from X2Y2.
        UHOL_PRIAMOK_L1 = uhol_vektora_v_rovine360(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA))

        ' point 1
        GRAFIKA_KOTY.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, UHOL_PRIAMOK_L1 + 180))
        GRAFIKA_KOTY.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor

        ' point 2
        GRAFIKA_KOTY.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), BOD_V_ROVINE(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), 20, UHOL_PRIAMOK_L1))
        GRAFIKA_KOTY.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor

        '   *****************************************************************************************************
        '   RIESENIE AK SA BOD_1 = BOD_2

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_1, BOD_2, 0.0001) = True Then

            ' The ends of L coincide, so the angle is forced to 0. The stubs are built before KOTA
            ' is moved, so both start at (BOD_1.X, S.Y).
            UHOL_PRIAMOK_L1 = 0

            ' point 1
            GRAFIKA_KOTY.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, UHOL_PRIAMOK_L1 + 180))
            GRAFIKA_KOTY.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor

            ' point 2
            GRAFIKA_KOTY.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), BOD_V_ROVINE(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), 20, UHOL_PRIAMOK_L1))
            GRAFIKA_KOTY.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor


            GRAFIKA_KOTY.USECKA1.X1 = BOD_1.X
            GRAFIKA_KOTY.USECKA1.Y1 = BOD_1.Y
            GRAFIKA_KOTY.USECKA1.X2 = BOD_1.X
            GRAFIKA_KOTY.USECKA1.Y2 = BOD_SMEROVY.Y

            GRAFIKA_KOTY.USECKA2.X1 = BOD_2.X
            GRAFIKA_KOTY.USECKA2.Y1 = BOD_2.Y
            GRAFIKA_KOTY.USECKA2.X2 = BOD_2.X
            GRAFIKA_KOTY.USECKA2.Y2 = BOD_SMEROVY.Y

            GRAFIKA_KOTY.KOTA.X1 = BOD_1.X
            GRAFIKA_KOTY.KOTA.Y1 = BOD_SMEROVY.Y
            GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
            GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y

        Else

            '   *****************************************************************************************************
            '   RIESENIE AK SA BOD_1 <> BOD_2

            Dim B_kolm_BOD_SMEROVY As BOD_NA_L

            ' Just as in KOTA_DVA_BODY_X, a placement point reported off the dimension line pulls
            ' the line from its farther end out to that point.
            B_kolm_BOD_SMEROVY = BOD_NA_PRIAMKE(BOD_SMEROVY, GRAFIKA_KOTY.KOTA)
            If B_kolm_BOD_SMEROVY.VERIFIKATOR = False Then

                Dim VZDIALENOST1B As Double
                Dim VZDIALENOST2B As Double

                VZDIALENOST1B = DLZKA_USECKY(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), BOD_SMEROVY)
                VZDIALENOST2B = DLZKA_USECKY(PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA), BOD_SMEROVY)

                If VZDIALENOST1B < VZDIALENOST2B Then

                    GRAFIKA_KOTY.KOTA.X1 = PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA).X
                    GRAFIKA_KOTY.KOTA.Y1 = PARAMETER_L_X2Y2(GRAFIKA_KOTY.KOTA).Y
                    GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
                    GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y


                End If

                If VZDIALENOST2B < VZDIALENOST1B Then

                    GRAFIKA_KOTY.KOTA.X1 = PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA).X
                    GRAFIKA_KOTY.KOTA.Y1 = PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA).Y
                    GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
                    GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y


                End If

            End If

        End If

        '   *****************************************************************************************************

        '   RIESENIE AK MAJU BODY 1 a 2 ROVNAKU X ZLOZKU
        If BODY_POROVNAJ_IBA_X_ZLOZKU(BOD_1, BOD_2, 0.0001) = True Then

            ' When the ends share X, this block overrides the layouts above. A failing angle check
            ' falls back to a 20-unit line at 0 degrees, and both stubs then start at (BOD_1.X,
            ' S.Y).
            GRAFIKA_KOTY.KOTA.X1 = BOD_1.X
            GRAFIKA_KOTY.KOTA.Y1 = BOD_SMEROVY.Y
            GRAFIKA_KOTY.KOTA.X2 = BOD_SMEROVY.X
            GRAFIKA_KOTY.KOTA.Y2 = BOD_SMEROVY.Y

            If LEGITIMITA_DOUBLE(uhol_vektora_v_rovine360(GRAFIKA_KOTY.KOTA)) = False Then

                GRAFIKA_KOTY.KOTA.X1 = BOD_1.X
                GRAFIKA_KOTY.KOTA.Y1 = BOD_SMEROVY.Y

                GRAFIKA_KOTY.KOTA.X2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, 0).X
                GRAFIKA_KOTY.KOTA.Y2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, 0).Y

            End If


            GRAFIKA_KOTY.USECKA1.X1 = BOD_1.X
            GRAFIKA_KOTY.USECKA1.Y1 = BOD_1.Y
            GRAFIKA_KOTY.USECKA1.X2 = BOD_1.X
            GRAFIKA_KOTY.USECKA1.Y2 = BOD_SMEROVY.Y

            GRAFIKA_KOTY.USECKA2.X1 = BOD_2.X
            GRAFIKA_KOTY.USECKA2.Y1 = BOD_2.Y
            GRAFIKA_KOTY.USECKA2.X2 = BOD_2.X
            GRAFIKA_KOTY.USECKA2.Y2 = BOD_SMEROVY.Y

            Dim BOD1 As B
            BOD1 = BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, 0)

            Dim BOD2 As B
            BOD2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(GRAFIKA_KOTY.KOTA), 20, 180)

            GRAFIKA_KOTY.VEKTOR_SIPKY1.X1 = BOD_1.X
            GRAFIKA_KOTY.VEKTOR_SIPKY1.Y1 = BOD_SMEROVY.Y
            GRAFIKA_KOTY.VEKTOR_SIPKY1.X2 = BOD1.X
            GRAFIKA_KOTY.VEKTOR_SIPKY1.Y2 = BOD1.Y

            GRAFIKA_KOTY.VEKTOR_SIPKY2.X1 = BOD_1.X
            GRAFIKA_KOTY.VEKTOR_SIPKY2.Y1 = BOD_SMEROVY.Y
            GRAFIKA_KOTY.VEKTOR_SIPKY2.X2 = BOD2.X
            GRAFIKA_KOTY.VEKTOR_SIPKY2.Y2 = BOD2.Y

        End If

        '   *****************************************************************************************************
        Dim BOD_1_2_KOLM_NA_KOTU As Boolean
        Dim BOD_1_3_KOLM_NA_KOTU As Boolean
        Dim BOD_2_3_KOLM_NA_KOTU As Boolean

        ' All three points coinciding within 0.001 only raises a warning, and the graphics are
        ' still returned.
        BOD_1_2_KOLM_NA_KOTU = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_1, BOD_2, 0.001)
        BOD_1_3_KOLM_NA_KOTU = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_1, BOD_SMEROVY, 0.001)
        BOD_2_3_KOLM_NA_KOTU = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_2, BOD_SMEROVY, 0.001)

        If BOD_1_2_KOLM_NA_KOTU = True And BOD_1_3_KOLM_NA_KOTU = True And BOD_2_3_KOLM_NA_KOTU = True Then

            Call MsgBox("SPECIALNY PRIPAD AK SU TRI BODY NA SEBE!!! FUNKCIA KOTA SMER X")

            '   NEMOZNO DAT PRIESECNIKY !!!

        End If

        '   ---------------------------------------------------------------------------------------------------------------------------------

        GRAFIKA_KOTY.HODNOTA = VZDIALENOST_DVOCH_BODOV_V_ROVINE_X_VZDY_KLADNA(BOD_1, BOD_2)
        ' HODNOTA comes from the x-axis distance function, as in KOTA_DVA_BODY_X, and
        ' RETAZEC_PREVEDENIA stays "".
        KOTA_PRIAMKA_X = GRAFIKA_KOTY


    End Function

End Class
