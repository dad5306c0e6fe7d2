' Builds the line and arrow geometry for dimensions measured along Y and for angular dimensions on
' a circle, together with the small comparison and distance helpers they use. Both Y builders
' follow the same steps. They first draw two extension lines, a dimension line and two 20-unit
' arrows at the placement point, then override parts of that layout for coincident points, a
' placement point off the dimension line, and equal Y, and finally report the absolute Y
' difference. KOTA_OBLUKOVA_GRAFIKA chooses an arc builder by TYP. The menu handler resets the
' public fields that hold the arc-dimension input state and then shows that input form.
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The menu handler sets this flag and the next one to True when it opens the arc-dimension
    ''' form, before any input exists.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_FORMULAR_ZOBRAZENY As Boolean
    'uhol
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD As B
    ''' <summary>
    ''' Each of the three inputs (start point, circle, placement point) has a DEFINUJ flag and a
    ''' DEFINOVANY flag; the menu handler resets every pair to False and replaces the value with a
    ''' fresh default.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINOVANY As Boolean
    'kotovacia kruznica
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA As KRUH
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINOVANA As Boolean
    'umiestnenie koty
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINOVANY As Boolean
    'vysledok
    Public FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_VYSLEDOK As GRAFIKA_KOTY_OBLUKOVEJ

    '=================================================================================================



    Function KOTA_DVA_BODY_Y(ByVal BOD_A As B, ByVal BOD_B As B, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_DVA_BODY

        'definica vystupu
        Dim vysledok As New GRAFIKA_KOTY_DVA_BODY
        ' Lays out a Y dimension between BOD_A and BOD_B placed at BOD_SMEROVY; the result value
        ' is always the absolute Y difference, e.g. A=(0,0) and B=(3,10) give 10.
        vysledok.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        'lokalne premenne
        Dim L1 As Double = DLZKA_USECKY(BOD_A, BOD_B)

        'prvotny kreslici povel (kota)
        vysledok.USECKA1.Nazov = "L1"
        ' Extension lines run horizontally from each measured point to the placement X, so the
        ' dimension line below is vertical at X = BOD_SMEROVY.X.
        vysledok.USECKA1.X1 = BOD_A.X
        vysledok.USECKA1.Y1 = BOD_A.Y
        vysledok.USECKA1.X2 = BOD_SMEROVY.X
        vysledok.USECKA1.Y2 = BOD_A.Y
        vysledok.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        vysledok.USECKA2.Nazov = "L2"
        vysledok.USECKA2.X1 = BOD_B.X
        vysledok.USECKA2.Y1 = BOD_B.Y
        vysledok.USECKA2.X2 = BOD_SMEROVY.X
        vysledok.USECKA2.Y2 = BOD_B.Y
        vysledok.USECKA2.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        vysledok.KOTA.Nazov = "KOTA"
        ' The dimension line joins the outer ends of the two extension lines; e.g. A=(0,0),
        ' B=(0,10) and S=(5,15) give a line from (5,0) to (5,10).
        vysledok.KOTA.X1 = vysledok.USECKA1.X2
        vysledok.KOTA.Y1 = vysledok.USECKA1.Y2
        vysledok.KOTA.X2 = vysledok.USECKA2.X2
        vysledok.KOTA.Y2 = vysledok.USECKA2.Y2
        vysledok.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        Dim uhol As Double
        ' Arrows are 20 units long from each end of the dimension line: the first at 180 + angle,
        ' against the line's direction, and the second along it. They are built before the
        ' overrides below, and only the coincident and equal-Y branches rebuild them.
        uhol = uhol_vektora_v_rovine360(PARAMETER_L_X1Y1(vysledok.KOTA), PARAMETER_L_X2Y2(vysledok.KOTA))
        vysledok.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(vysledok.KOTA), BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 180 + uhol))
        ' In this function the first arrow takes the moving-element colour and the second the
        ' fixed-element colour.
        vysledok.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
        vysledok.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(vysledok.KOTA), BOD_V_ROVINE(PARAMETER_L_X2Y2(vysledok.KOTA), 20, uhol))
        vysledok.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor

        ' When A and B coincide within 0.0001, the angle is forced to 0 and the layout turns: the
        ' extension lines run vertically up to BOD_SMEROVY.Y and the dimension line runs
        ' horizontally from A.X to BOD_SMEROVY.X. The arrows are rebuilt before KOTA moves, so
        ' they start from the previous dimension-line ends.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_B, 0.0001) = True Then
            'zistenie sklonu vektora ktorer bol definovany startom koty
            uhol = 0
            vysledok.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(vysledok.KOTA), BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 180 + uhol))
            vysledok.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            vysledok.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(vysledok.KOTA), BOD_V_ROVINE(PARAMETER_L_X2Y2(vysledok.KOTA), 20, uhol))
            vysledok.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor

            vysledok.USECKA1.X1 = BOD_A.X
            vysledok.USECKA1.Y1 = BOD_A.Y
            vysledok.USECKA1.X2 = BOD_A.X
            vysledok.USECKA1.Y2 = BOD_SMEROVY.Y

            vysledok.USECKA2.X1 = BOD_B.X
            vysledok.USECKA2.Y1 = BOD_B.Y
            vysledok.USECKA2.X2 = BOD_B.X
            vysledok.USECKA2.Y2 = BOD_SMEROVY.Y

            vysledok.KOTA.X1 = BOD_A.X
            vysledok.KOTA.Y1 = BOD_SMEROVY.Y
            vysledok.KOTA.X2 = BOD_SMEROVY.X
            vysledok.KOTA.Y2 = BOD_SMEROVY.Y

        Else
            'ak smerovy bod nelezi na benzovej koty
            Dim VERIFIKATOR_SMEROVA_KOTA As BOD_NA_L = BOD_NA_PRIAMKE(BOD_SMEROVY, vysledok.KOTA)

            ' When BOD_NA_PRIAMKE reports that the placement point is not on the dimension line,
            ' the line is stretched from its farther end to that point. With A=(0,0), B=(0,10) and
            ' S=(5,15) the end distances are 15 and 5, so KOTA becomes (5,0) to (5,15). Equal
            ' distances leave KOTA unchanged, and the arrows stay where they were.
            If VERIFIKATOR_SMEROVA_KOTA.VERIFIKATOR = False Then
                'do ktoreho bodu mam vektor dlhsi ?
                Dim DLZKA_VEKTORA_1, DLZKA_VEKTORA_2 As Double
                DLZKA_VEKTORA_1 = DLZKA_USECKY(PARAMETER_L_X1Y1(vysledok.KOTA), BOD_SMEROVY)
                DLZKA_VEKTORA_2 = DLZKA_USECKY(PARAMETER_L_X2Y2(vysledok.KOTA), BOD_SMEROVY)

                'ak je vektor od bodu 1 kratsi
                If (DLZKA_VEKTORA_1 < DLZKA_VEKTORA_2) Then
                    ' PARAMETER_L_X2Y2 is read before KOTA.X2 and KOTA.Y2 are overwritten, so the
                    ' far end becomes the new start intact.
                    vysledok.KOTA.X1 = PARAMETER_L_X2Y2(vysledok.KOTA).X
                    vysledok.KOTA.Y1 = PARAMETER_L_X2Y2(vysledok.KOTA).Y
                    vysledok.KOTA.X2 = BOD_SMEROVY.X
                    vysledok.KOTA.Y2 = BOD_SMEROVY.Y
                End If

                'ak je vektor od bodu 2 kratsi
                If (DLZKA_VEKTORA_2 < DLZKA_VEKTORA_1) Then
                    ' End 1 is written back onto itself; only the end point moves to the placement
                    ' point.
                    vysledok.KOTA.X1 = PARAMETER_L_X1Y1(vysledok.KOTA).X
                    vysledok.KOTA.Y1 = PARAMETER_L_X1Y1(vysledok.KOTA).Y
                    vysledok.KOTA.X2 = BOD_SMEROVY.X
                    vysledok.KOTA.Y2 = BOD_SMEROVY.Y
                End If


            End If

        End If

        'specialny pripad ak sa jedna o rovnske body kde je rozdiel suradnici nula
        If BODY_POROVNAJ_IBA_Y_ZLOZKU(BOD_A, BOD_B, 0.0001) = True Then
            ' When A and B share Y within 0.0001, this block runs after the branches above and
            ' overrides them. The dimension line goes from (BOD_SMEROVY.X, A.Y) to the placement
            ' point.
            vysledok.KOTA.X1 = BOD_SMEROVY.X
            vysledok.KOTA.Y1 = BOD_A.Y
            vysledok.KOTA.X2 = BOD_SMEROVY.X
            vysledok.KOTA.Y2 = BOD_SMEROVY.Y

            ' v tomto pripade je koniec benzovej koty zhodny so smerovym bodom
            If LEGITIMITA_DOUBLE(uhol_vektora_v_rovine360(vysledok.KOTA)) = False Then
                vysledok.KOTA.X1 = BOD_SMEROVY.X
                vysledok.KOTA.Y1 = BOD_A.Y
                vysledok.KOTA.X2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 0).X
                vysledok.KOTA.Y2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 0).Y

            End If

            vysledok.USECKA1.X1 = BOD_A.X
            vysledok.USECKA1.Y1 = BOD_A.Y
            vysledok.USECKA1.X2 = BOD_SMEROVY.X
            vysledok.USECKA1.Y2 = BOD_A.Y

            vysledok.USECKA2.X1 = BOD_B.X
            vysledok.USECKA2.Y1 = BOD_B.Y
            vysledok.USECKA2.X2 = BOD_SMEROVY.X
            vysledok.USECKA2.Y2 = BOD_B.Y


            ' Both arrow tips are measured from the dimension-line start, at 90 and 270. Because
            ' A.Y and B.Y are within tolerance, that start also serves the second arrow, which
            ' begins at (BOD_SMEROVY.X, B.Y).
            Dim BOD_ZIPKA1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 90)
            Dim BOD_ZIPKA2 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 270)
            vysledok.VEKTOR_SIPKY1.X1 = BOD_SMEROVY.X
            vysledok.VEKTOR_SIPKY1.Y1 = BOD_A.Y
            vysledok.VEKTOR_SIPKY1.X2 = BOD_ZIPKA1.X
            vysledok.VEKTOR_SIPKY1.Y2 = BOD_ZIPKA1.Y

            vysledok.VEKTOR_SIPKY2.X1 = BOD_SMEROVY.X
            vysledok.VEKTOR_SIPKY2.Y1 = BOD_B.Y
            vysledok.VEKTOR_SIPKY2.X2 = BOD_ZIPKA2.X
            vysledok.VEKTOR_SIPKY2.Y2 = BOD_ZIPKA2.Y

        End If

        'specialny pripad ak postupne tri body navzajom splyvaju
        Dim body_zhodne_verifikator_AB As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_B, 0.001)
        Dim body_zhodne_verifikator_A_smerovy_bod As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_SMEROVY, 0.001)
        Dim body_zhodne_verifikator_B_smerovy_bod As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_B, BOD_SMEROVY, 0.001)

        ' Only when all three points coincide within 0.001 is a message box shown; the function
        ' then continues and returns the graphics as built.
        If body_zhodne_verifikator_AB = True And _
             body_zhodne_verifikator_A_smerovy_bod = True And _
            body_zhodne_verifikator_B_smerovy_bod = True Then
            MsgBox("SPECIALNY PRIPAD AK SU TRI BODY NA SEBE!!! FUNKCIA KOTA SMER Y")
        End If

        'vysledna hodnota
        vysledok.HODNOTA = VZDIALENOST_DVOCH_BODOV_V_ROVINE_Y_VZDY_KLADNA(BOD_A, BOD_B)

        'vystup funkcie
        Return vysledok

    End Function
    ''' <summary>
    ''' Builds the same dimension graphics as KOTA_DVA_BODY_Y from the two ends of L. The special
    ''' case tests Y, and the value is the Y distance.
    ''' </summary>
    Function KOTA_PRIAMKA_Y(ByVal L As USECKA, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_PRIAMKOVEJ

        'definica vystupu
        Dim vysledok As New GRAFIKA_KOTY_PRIAMKOVEJ
        vysledok.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        'lokalne premenne
        Dim BOD_A, BOD_B As B
        BOD_A = PARAMETER_L_X1Y1(L)
        BOD_B = PARAMETER_L_X2Y2(L)
        Dim L1 As Double = DLZKA_USECKY(BOD_A, BOD_B)

        'prvotny kreslici povel (kota)
        vysledok.USECKA1.Nazov = "L1"
        vysledok.USECKA1.X1 = BOD_A.X
        vysledok.USECKA1.Y1 = BOD_A.Y
        vysledok.USECKA1.X2 = BOD_SMEROVY.X
        vysledok.USECKA1.Y2 = BOD_A.Y
        vysledok.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        vysledok.USECKA2.Nazov = "L2"
        vysledok.USECKA2.X1 = BOD_B.X
        vysledok.USECKA2.Y1 = BOD_B.Y
        vysledok.USECKA2.X2 = BOD_SMEROVY.X
        vysledok.USECKA2.Y2 = BOD_B.Y
        vysledok.USECKA2.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        vysledok.KOTA.Nazov = "KOTA"
        vysledok.KOTA.X1 = vysledok.USECKA1.X2
        vysledok.KOTA.Y1 = vysledok.USECKA1.Y2
        vysledok.KOTA.X2 = vysledok.USECKA2.X2
        vysledok.KOTA.Y2 = vysledok.USECKA2.Y2
        vysledok.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        'uhol
        Dim uhol As Double
        uhol = uhol_vektora_v_rovine360(PARAMETER_L_X1Y1(vysledok.KOTA), PARAMETER_L_X2Y2(vysledok.KOTA))
        vysledok.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(vysledok.KOTA), BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 180 + uhol))
        ' Unlike KOTA_DVA_BODY_Y, the first arrow here gets the fixed-element colour and the
        ' second the moving-element colour, both here and in the coincident-points branch.
        vysledok.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor
        vysledok.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(vysledok.KOTA), BOD_V_ROVINE(PARAMETER_L_X2Y2(vysledok.KOTA), 20, uhol))
        vysledok.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_B, 0.0001) = True Then
            'zistenie sklonu vektora ktorer bol definovany startom koty
            uhol = 0
            vysledok.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(vysledok.KOTA), BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 180 + uhol))
            vysledok.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor
            vysledok.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X2Y2(vysledok.KOTA), BOD_V_ROVINE(PARAMETER_L_X2Y2(vysledok.KOTA), 20, uhol))
            vysledok.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor

            vysledok.USECKA1.X1 = BOD_A.X
            vysledok.USECKA1.Y1 = BOD_A.Y
            vysledok.USECKA1.X2 = BOD_A.X
            vysledok.USECKA1.Y2 = BOD_SMEROVY.Y

            vysledok.USECKA2.X1 = BOD_B.X
            vysledok.USECKA2.Y1 = BOD_B.Y
            vysledok.USECKA2.X2 = BOD_B.X
            vysledok.USECKA2.Y2 = BOD_SMEROVY.Y

            vysledok.KOTA.X1 = BOD_A.X
            vysledok.KOTA.Y1 = BOD_SMEROVY.Y
            vysledok.KOTA.X2 = BOD_SMEROVY.X
            vysledok.KOTA.Y2 = BOD_SMEROVY.Y

        Else

            Dim VERIFIKATOR_SMEROVA_KOTA As BOD_NA_L = BOD_NA_PRIAMKE(BOD_SMEROVY, vysledok.KOTA)

            ' The dimension line is stretched toward the placement point from whichever end lies
            ' farther from it; the arrows built above do not move.
            If VERIFIKATOR_SMEROVA_KOTA.VERIFIKATOR = False Then
                'do ktoreho bodu mam vektor dlhsi ?
                Dim DLZKA_VEKTORA_1, DLZKA_VEKTORA_2 As Double
                DLZKA_VEKTORA_1 = DLZKA_USECKY(PARAMETER_L_X1Y1(vysledok.KOTA), BOD_SMEROVY)
                DLZKA_VEKTORA_2 = DLZKA_USECKY(PARAMETER_L_X2Y2(vysledok.KOTA), BOD_SMEROVY)

                'ak je vektor v bodu 1 kratsi
                If (DLZKA_VEKTORA_1 < DLZKA_VEKTORA_2) Then
                    ' The far end is read before it is overwritten, so it survives as the new
                    ' start.
                    vysledok.KOTA.X1 = PARAMETER_L_X2Y2(vysledok.KOTA).X
                    vysledok.KOTA.Y1 = PARAMETER_L_X2Y2(vysledok.KOTA).Y
                    vysledok.KOTA.X2 = BOD_SMEROVY.X
                    vysledok.KOTA.Y2 = BOD_SMEROVY.Y
                End If

                'ak je vektor v bodu 2 kratsi
                If (DLZKA_VEKTORA_2 < DLZKA_VEKTORA_1) Then
                    vysledok.KOTA.X1 = PARAMETER_L_X1Y1(vysledok.KOTA).X
                    vysledok.KOTA.Y1 = PARAMETER_L_X1Y1(vysledok.KOTA).Y
                    vysledok.KOTA.X2 = BOD_SMEROVY.X
                    vysledok.KOTA.Y2 = BOD_SMEROVY.Y
                End If


            End If
        End If

        'specialny pripad ak sa jedna o rovnske body kde je rozdiel suradnici nula
        If BODY_POROVNAJ_IBA_Y_ZLOZKU(BOD_A, BOD_B, 0.0001) = True Then
            vysledok.KOTA.X1 = BOD_SMEROVY.X
            vysledok.KOTA.Y1 = BOD_A.Y
            vysledok.KOTA.X2 = BOD_SMEROVY.X
            vysledok.KOTA.Y2 = BOD_SMEROVY.Y

            ' v tomto pripade je koniec benzovej koty zhodny so smerovym bodom
            If LEGITIMITA_DOUBLE(uhol_vektora_v_rovine360(vysledok.KOTA)) = False Then
                vysledok.KOTA.X1 = BOD_SMEROVY.X
                vysledok.KOTA.Y1 = BOD_A.Y
                vysledok.KOTA.X2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 0).X
                vysledok.KOTA.Y2 = BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 0).Y

            End If

            vysledok.USECKA1.X1 = BOD_A.X
            vysledok.USECKA1.Y1 = BOD_A.Y
            vysledok.USECKA1.X2 = BOD_SMEROVY.X
            vysledok.USECKA1.Y2 = BOD_A.Y

            vysledok.USECKA2.X1 = BOD_B.X
            vysledok.USECKA2.Y1 = BOD_B.Y
            vysledok.USECKA2.X2 = BOD_SMEROVY.X
            vysledok.USECKA2.Y2 = BOD_B.Y

            Dim BOD_ZIPKA1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 90)
            Dim BOD_ZIPKA2 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(vysledok.KOTA), 20, 270)
            vysledok.VEKTOR_SIPKY1.X1 = BOD_SMEROVY.X
            vysledok.VEKTOR_SIPKY1.Y1 = BOD_A.Y
            vysledok.VEKTOR_SIPKY1.X2 = BOD_ZIPKA1.X
            vysledok.VEKTOR_SIPKY1.Y2 = BOD_ZIPKA1.Y

            vysledok.VEKTOR_SIPKY2.X1 = BOD_SMEROVY.X
            vysledok.VEKTOR_SIPKY2.Y1 = BOD_B.Y
            vysledok.VEKTOR_SIPKY2.X2 = BOD_ZIPKA2.X
            vysledok.VEKTOR_SIPKY2.Y2 = BOD_ZIPKA2.Y

        End If

        'specialny pripad ak postupne tri body navzajom splyvaju
        Dim body_zhodne_verifikator_AB As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_B, 0.001)
        Dim body_zhodne_verifikator_A_smerovy_bod As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_SMEROVY, 0.001)
        Dim body_zhodne_verifikator_B_smerovy_bod As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_B, BOD_SMEROVY, 0.001)

        If body_zhodne_verifikator_AB = True And _
             body_zhodne_verifikator_A_smerovy_bod = True And _
            body_zhodne_verifikator_B_smerovy_bod = True Then
            MsgBox("SPECIALNY PRIPAD AK SU TRI BODY NA SEBE!!! FUNKCIA KOTA SMER Y")
        End If

        'vysledna hodnota
        vysledok.HODNOTA = VZDIALENOST_DVOCH_BODOV_V_ROVINE_Y_VZDY_KLADNA(BOD_A, BOD_B)
        'vystup funkcie
        Return vysledok

    End Function

    ''' <summary>
    ''' Returns True when the X coordinates differ by at most TOLERANCIA, and exact equality returns
    ''' early. A NaN difference fails every test and returns False. E.g. X=2.0 and X=2.00005 with
    ''' tolerance 0.0001 give True.
    ''' </summary>
    Function BODY_POROVNAJ_IBA_X_ZLOZKU(ByVal P_A As B, ByVal P_B As B, ByVal TOLERANCIA As Double) As Boolean
        Dim ROZDIEL_SUR_X_A_B As Double = P_B.X - P_A.X
        If ROZDIEL_SUR_X_A_B = 0 Then Return True
        If ROZDIEL_SUR_X_A_B < 0 Then ROZDIEL_SUR_X_A_B = ROZDIEL_SUR_X_A_B * -1
        If ROZDIEL_SUR_X_A_B <= TOLERANCIA Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Same test on Y; both Y dimension builders call it with 0.0001 to detect a zero vertical
    ''' distance.
    ''' </summary>
    Function BODY_POROVNAJ_IBA_Y_ZLOZKU(ByVal P_A As B, ByVal P_B As B, ByVal TOLERANCIA As Double) As Boolean
        Dim ROZDIEL_SUR_Y_A_B As Double = P_B.Y - P_A.Y
        If ROZDIEL_SUR_Y_A_B = 0 Then Return True
        If ROZDIEL_SUR_Y_A_B < 0 Then ROZDIEL_SUR_Y_A_B = ROZDIEL_SUR_Y_A_B * -1
        If ROZDIEL_SUR_Y_A_B <= TOLERANCIA Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Absolute X difference; X=7 and X=3 give 4 in either order.
    ''' </summary>
    Function VZDIALENOST_DVOCH_BODOV_V_ROVINE_X_VZDY_KLADNA(ByVal P_A As B, ByVal P_B As B) As Double
        Dim vzdialensot As Double
        vzdialensot = P_B.X - P_A.X
        If vzdialensot < 0 Then vzdialensot = vzdialensot * -1
        Return vzdialensot
    End Function
    ''' <summary>
    ''' Absolute Y difference; both Y dimension builders report this as HODNOTA.
    ''' </summary>
    Function VZDIALENOST_DVOCH_BODOV_V_ROVINE_Y_VZDY_KLADNA(ByVal P_A As B, ByVal P_B As B) As Double
        Dim vzdialensot As Double
        vzdialensot = P_B.Y - P_A.Y
        If vzdialensot < 0 Then vzdialensot = vzdialensot * -1
        Return vzdialensot
    End Function
    ''' <summary>
    ''' Converts BOD_PRE_POSUNUTIE to a polar angle and distance about the origin, multiplies the
    ''' distance by SCALE and adds ROTATE to the angle, giving C1. It returns NOVY_POCIATOK minus
    ''' C1, the offset that carries C1 onto the new origin. E.g. C1=(20,0) and NOVY_POCIATOK=(3,4)
    ''' give (-17,4).
    ''' </summary>
    Function DVA_BODY_POSUN(ByVal BOD_PRE_POSUNUTIE As B, ByVal NOVY_POCIATOK As B, _
                            ByVal SCALE As Double, ByVal ROTATE As Double) As B

        ' Only Popis, X and Y of the result are set.
        DVA_BODY_POSUN.Popis = "TWO_POINTS_MOVE"

        Dim POCIATOK, C1 As B
        POCIATOK.Popis = "CC_P"
        POCIATOK.X = 0
        POCIATOK.Y = 0
        Dim uhol, DLZKA As Double

        uhol = uhol_vektora_v_rovine360(POCIATOK, BOD_PRE_POSUNUTIE)
        DLZKA = DLZKA_USECKY(POCIATOK, BOD_PRE_POSUNUTIE) * SCALE
        C1 = BOD_V_ROVINE(POCIATOK, DLZKA, uhol + ROTATE)

        Dim posun_x As Double = NOVY_POCIATOK.X - C1.X
        Dim posun_y As Double = NOVY_POCIATOK.Y - C1.Y

        DVA_BODY_POSUN.X = posun_x
        DVA_BODY_POSUN.Y = posun_y

    End Function
    ''' <summary>
    ''' Returns False for NaN or either infinity and True for every finite value; IsInfinity alone
    ''' already covers both infinite cases.
    ''' </summary>
    Function LEGITIMITA_DOUBLE(ByVal X As Double) As Boolean
        If Double.IsNaN(X) Or Double.IsInfinity(X) Or Double.IsPositiveInfinity(X) Or Double.IsNegativeInfinity(X) Then Return False Else Return True

    End Function

    ''' <summary>
    ''' Chooses one of four builders by TYP (0 to 3); any other TYP returns an otherwise empty
    ''' result that only carries the placement point.
    ''' </summary>
    Function KOTA_OBLUKOVA_GRAFIKA(ByVal P As B, ByVal KRUH As KRUH, ByVal BOD_SMEROVY As B, ByVal TYP As Integer) As GRAFIKA_KOTY_OBLUKOVEJ


        Dim VYSLEDNA_GRAFIKA_KOTY_OBLUK As New GRAFIKA_KOTY_OBLUKOVEJ
        VYSLEDNA_GRAFIKA_KOTY_OBLUK.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        ' The If tests are independent, but at most one can match, and a match replaces the whole
        ' preset result, placement point included.
        If TYP = 0 Then VYSLEDNA_GRAFIKA_KOTY_OBLUK = KOTA_OBLUKOVA_UHLOVA_SKUTOCNY_UHOL(P, KRUH, BOD_SMEROVY)
        If TYP = 1 Then VYSLEDNA_GRAFIKA_KOTY_OBLUK = KOTA_OBLUKOVA_UHLOVA_INVERZNY_UHOL(P, KRUH, BOD_SMEROVY)
        If TYP = 2 Then VYSLEDNA_GRAFIKA_KOTY_OBLUK = KOTA_OBLUKOVA_DLZKOVA_SKUTOCNY(P, KRUH, BOD_SMEROVY)
        If TYP = 3 Then VYSLEDNA_GRAFIKA_KOTY_OBLUK = KOTA_OBLUKOVA_DLZKOVA_INVERZNA(P, KRUH, BOD_SMEROVY)



        Return VYSLEDNA_GRAFIKA_KOTY_OBLUK

    End Function
    'vypocet
    Function KOTA_OBLUKOVA_UHLOVA_SKUTOCNY_UHOL(ByVal P As B, ByVal K As KRUH, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_OBLUKOVEJ

        ' Builds an angular dimension on circle K between P and the point returned by
        ' OPACNY_BOD_VYBERU_K, drawn at the radius given by the distance from the centre to
        ' BOD_SMEROVY. The reported value is read from K.rozstupovy_uhol, not measured from the
        ' drawn arc.
        Dim GRAFIKA_KOTY_OBLUKOVEJ As New GRAFIKA_KOTY_OBLUKOVEJ
        GRAFIKA_KOTY_OBLUKOVEJ.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        'definovanie stredu kruznice
        Dim STRED As B = PARAMETER_C_STRED_KRUZNICE(K)

        'bod p
        Dim BOD_P_1 As B = P
        ' P is pushed out radially to the placement radius: same angle from the centre, distance
        ' equal to the centre-to-placement distance. With centre (0,0), P at radius 5 and the
        ' placement point at distance 8, BOD_P_2 lies at radius 8 on P's ray.
        Dim BOD_P_2 As B = BOD_V_ROVINE(STRED, DLZKA_USECKY(STRED, BOD_SMEROVY), uhol_vektora_v_rovine360(STRED, BOD_P_1))
        Dim BOD_OBLUKOVY_V_ROVINE_SMEROVY As B = OPACNY_BOD_VYBERU_K(P, K)
        Dim BOD_OBLUKOVY_V_ROVINE_SMEROVY_1 As B = BOD_OBLUKOVY_V_ROVINE_SMEROVY
        ' The second measured point is projected to the placement radius in the same way.
        Dim BOD_OBLUKOVY_V_ROVINE_SMEROVY_2 As B = BOD_V_ROVINE(STRED, DLZKA_USECKY(STRED, BOD_SMEROVY), uhol_vektora_v_rovine360(STRED, BOD_OBLUKOVY_V_ROVINE_SMEROVY))

        'uhel smeroveho vektora
        Dim uhol_alfa As Double = uhol_vektora_v_rovine360(STRED, BOD_SMEROVY)

        'smeroveho vektora
        Dim BOD_SMEROVY_VEKTOR As B = BOD_V_ROVINE(STRED, K.Polomer, uhol_alfa)

        ' The placement direction is brought back onto the circle's radius so that
        ' BOD_NA_OBLUKU_ARC can test whether that direction falls within arc K.
        Dim BOD_SMEROVY_VEKTOR_NA_KRUZNICI As Boolean = BOD_NA_OBLUKU_ARC(BOD_SMEROVY_VEKTOR, K)


        'vektory obluk
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA1.X1 = BOD_P_1.X
        ' Extension lines are radial, running from each measured point out to its projection, in
        ' light grey.
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA1.Y1 = BOD_P_1.Y
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA1.X2 = BOD_P_2.X
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA1.Y2 = BOD_P_2.Y
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA1.FARBA = Color.LightGray
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA2.X1 = BOD_OBLUKOVY_V_ROVINE_SMEROVY_1.X
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA2.Y1 = BOD_OBLUKOVY_V_ROVINE_SMEROVY_1.Y
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA2.X2 = BOD_OBLUKOVY_V_ROVINE_SMEROVY_2.X
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA2.Y2 = BOD_OBLUKOVY_V_ROVINE_SMEROVY_2.Y
        GRAFIKA_KOTY_OBLUKOVEJ.USECKA2.FARBA = Color.LightGray

        'kota
        Dim TYP_ROTACIE_OBLUKA As SMER_HOD_RUC = INTERPOLACIA_SMER_HOD_RUC(K, BOD_P_1, BOD_OBLUKOVY_V_ROVINE_SMEROVY)

        'kota
        If BOD_SMEROVY_VEKTOR_NA_KRUZNICI = True Then

            'ak smerovy bod lezi na kruznici vyslednost je urcena obluk bodmi
            'obluk je bud kladny a ide po smere hodinovych ruciciek k smerovemu bodu
            Dim OBLUK As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(BOD_P_2, BOD_SMEROVY, BOD_OBLUKOVY_V_ROVINE_SMEROVY_2, 0.001)
            ' Here BOD_SMEROVY is passed as the second of the three arc points; in the other
            ' branch it is passed last, after the projected second point, both with tolerance
            ' 0.001.
            GRAFIKA_KOTY_OBLUKOVEJ.KOTA = OBLUK.K
        End If
        If BOD_SMEROVY_VEKTOR_NA_KRUZNICI = False Then
            'alebo je to zaporny vyraz v ktorom ide smerovy bod proti smeru hodinovych ruciciek
            'v tomto pripade obluk je urceny rovnako obluk bodmi
            Dim OBLUK As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(BOD_P_2, BOD_OBLUKOVY_V_ROVINE_SMEROVY_2, BOD_SMEROVY, 0.001)
            GRAFIKA_KOTY_OBLUKOVEJ.KOTA = OBLUK.K

        End If

        ' The colour is set after both branches, so either arc is drawn red.
        GRAFIKA_KOTY_OBLUKOVEJ.KOTA.farba_ciary = Color.Red

        'smerove sipky 
        'obidva typy obecne
        If TYP_ROTACIE_OBLUKA.V_SMERE_HOD_RUC = True Then
            'sipka obluku merajuceho sa prvku
            GRAFIKA_KOTY_OBLUKOVEJ.VEKTOR_SIPKY1 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(STRED, PARAMETER_L_X2Y2(GRAFIKA_KOTY_OBLUKOVEJ.USECKA1)), False, True, False, False, False, False, 20, 0, 1)
            GRAFIKA_KOTY_OBLUKOVEJ.VEKTOR_SIPKY1.FARBA = Color.Red
            ' Both arrows are 20-unit KOLMICA lines on the radial line from the centre to an
            ' extension-line end. They differ only in the last argument: 1 for the first arrow and
            ' 0 for the second in this branch.
            GRAFIKA_KOTY_OBLUKOVEJ.VEKTOR_SIPKY2 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(STRED, PARAMETER_L_X2Y2(GRAFIKA_KOTY_OBLUKOVEJ.USECKA2)), False, True, False, False, False, False, 20, 0, 0)
            GRAFIKA_KOTY_OBLUKOVEJ.VEKTOR_SIPKY2.FARBA = Color.Blue

        End If

        ' Counter-clockwise case: same construction, with the last KOLMICA argument swapped
        ' between the two arrows. Colours stay red for the first arrow and blue for the second.
        If TYP_ROTACIE_OBLUKA.V_SMERE_HOD_RUC = False Then
            'sipka oblukupevneho prvku
            GRAFIKA_KOTY_OBLUKOVEJ.VEKTOR_SIPKY1 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(STRED, PARAMETER_L_X2Y2(GRAFIKA_KOTY_OBLUKOVEJ.USECKA1)), False, True, False, False, False, False, 20, 0, 0)
            GRAFIKA_KOTY_OBLUKOVEJ.VEKTOR_SIPKY1.FARBA = Color.Red
            GRAFIKA_KOTY_OBLUKOVEJ.VEKTOR_SIPKY2 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(STRED, PARAMETER_L_X2Y2(GRAFIKA_KOTY_OBLUKOVEJ.USECKA2)), False, True, False, False, False, False, 20, 0, 1)
            GRAFIKA_KOTY_OBLUKOVEJ.VEKTOR_SIPKY2.FARBA = Color.Blue

        End If

        GRAFIKA_KOTY_OBLUKOVEJ.HODNOTA = K.rozstupovy_uhol
        GRAFIKA_KOTY_OBLUKOVEJ.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        Return GRAFIKA_KOTY_OBLUKOVEJ

    End Function

    ''' <summary>
    ''' Opens a fresh arc-dimension input. Every shared field is reset to False or a new default
    ''' before the form is shown, so it starts with no start point, circle, placement point or
    ''' result defined.
    ''' </summary>
    Private Sub OblúkováKruznicaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OblúkováKruznicaToolStripMenuItem.Click

        'inicializacia premennych
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY = True
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_FORMULAR_ZOBRAZENY = True
        'uhol
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD = New B
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINOVANY = False
        'kotovacia kruznica
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA = New KRUH
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINOVANA = False
        'umiestnenie koty
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_BOD = New B
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINOVANY = False
        'vysledok
        FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_VYSLEDOK = New GRAFIKA_KOTY_OBLUKOVEJ

        'nastavenie zobrazenia formu
        Form_KOTA_OBLUKOVA_KRUZNICA.Show()

    End Sub
End Class
