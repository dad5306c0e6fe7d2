' Helpers for profiles made of line segments (USECKA) and circle arcs (KRUH), all held in one
' partial section of Form1. They collect intersection points, split a profile array into its
' segments or arcs, and order points along a segment. They also build an arc around a segment's
' first point, chain adjacent profile elements through their shared corner points, reverse a
' profile array, and build a four-point arrow marker. Two menu handlers reset the public state of
' the two-lines-joining and arc-by-segment workflows before showing their dialogs. Point
' comparisons here use a fixed 0.001 tolerance.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' State of the two-lines-joining workflow; DvaRiadkyNapojenieToolStripMenuItem_Click resets
    ''' every field in this group, the segments and output to Nothing and both INDEX fields to -1.
    ''' </summary>
    Public FORMULAR_DVA_RIADKY_NAPOJENIE As Boolean
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_ZOBRAZENY As Boolean
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINUJEM As Boolean
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINUJEM As Boolean
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINOVANA As Boolean
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA As Boolean
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1 As USECKA
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2 As USECKA
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_INDEX As Integer
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_INDEX As Integer
    ''' <summary>
    ''' Reset to False by the menu handler, which also checks RadioButton_PRIAMO; in
    ''' DVA_RIADKY_NAPOJENIE a False type selects the direct join and True the arc join.
    ''' </summary>
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_TYP As Boolean
    Public FORMULAR_DVA_RIADKY_NAPOJENIE_VYSTUP As VYSTUP_NAPOJENIE_PRIAMOK

    ''' <summary>
    ''' State of the arc-by-segment workflow; OblúkÚsečkouToolStripMenuItem_Click resets the
    ''' PRIAMKOV flags, segment and result, but leaves the SETTING flags as they are.
    ''' </summary>
    Public FORMULAR_KRUZNICA_PRIAMKOV As Boolean
    Public FORMULAR_KRUZNICA_SETTING_ZMENA_POLOMERU As Boolean
    Public FORMULAR_KRUZNICA_SETTING_ZMENA_ROZSTUP_UHLA As Boolean
    Public FORMULAR_KRUZNICA_SETTING_ZMENA_START_UHLA As Boolean
    Public FORMULAR_KRUZNICA_SETTING_ZMENA_SUR_X As Boolean
    Public FORMULAR_KRUZNICA_SETTING_ZMENA_SUR_Y As Boolean
    Public FORMULAR_KRUZNICA_SETTING_ZOBRAZENY As Boolean
    Public FORMULAR_KRUZNICA_PRIAMKOV_ZOBRAZENY As Boolean
    Public FORMULAR_KRUZNICA_PRIAMKOV_USECKA_DEFINOVANA As Boolean
    Public FORMULAR_KRUZNICA_PRIAMKOV_USECKA As USECKA
    Public FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK As KRUH


    ''' <summary>
    ''' Gathers intersections in three groups: segment with segment (PRIESECNIKY_POLA_PRIAMOK), arc
    ''' with arc (PRIESECNIKY_POLA_KRUZNIC), then every segment with every arc. When the flag is
    ''' True, the segment-arc points lying at a segment end or an arc end are dropped. The flag is
    ''' also passed to the first two helpers. All groups are merged and de-duplicated within 0.001.
    ''' </summary>
    Function PRIESECNIKY_POLA_PRIAMOK_A_POLA_KRUZNIC(ByVal L() As USECKA, ByVal K() As KRUH, ByVal VYNECHAT_START_A_KONIEC_KRUZNIC_A_PRIAMOK As Boolean) As B()
        Dim BODY(-1) As B

        Dim PRIESECNIKY_PRIAMOK() As B
        ReDim PRIESECNIKY_PRIAMOK(-1)

        PRIESECNIKY_PRIAMOK = PRIESECNIKY_POLA_PRIAMOK(L, VYNECHAT_START_A_KONIEC_KRUZNIC_A_PRIAMOK)
        For i = 0 To PRIESECNIKY_PRIAMOK.Length - 1
            ReDim Preserve BODY(BODY.Length - 1 + 1)
            BODY(BODY.Length - 1) = PRIESECNIKY_PRIAMOK(i)
        Next

        Dim PRIESECNIKY_KRUZNIC() As B
        ReDim PRIESECNIKY_KRUZNIC(-1)

        PRIESECNIKY_KRUZNIC = PRIESECNIKY_POLA_KRUZNIC(K, VYNECHAT_START_A_KONIEC_KRUZNIC_A_PRIAMOK)
        For i = 0 To PRIESECNIKY_KRUZNIC.Length - 1
            ReDim Preserve BODY(BODY.Length - 1 + 1)
            BODY(BODY.Length - 1) = PRIESECNIKY_KRUZNIC(i)
        Next

        Dim PRIESECNIKY_PRIAMOK_A_KRUZNIC() As B
        ReDim PRIESECNIKY_PRIAMOK_A_KRUZNIC(-1)

        ' With empty L or K this nested loop adds nothing, so only the two group results above
        ' remain.
        For i = 0 To L.Length - 1
            For j = 0 To K.Length - 1
                ' p1 and p2 are tested separately, and each is kept only when both its ok flag and
                ' its on-arc flag are True, so a pair adds zero, one or two points; the call is
                ' repeated for each field read.
                If PRIESECNIK_MYS_KRUH_PRIAMKA(K(j), L(i)).p1_ok = True And PRIESECNIK_MYS_KRUH_PRIAMKA(K(j), L(i)).p1_je_na_obluku = True Then
                    ReDim Preserve PRIESECNIKY_PRIAMOK_A_KRUZNIC(PRIESECNIKY_PRIAMOK_A_KRUZNIC.Length - 1 + 1)
                    PRIESECNIKY_PRIAMOK_A_KRUZNIC(PRIESECNIKY_PRIAMOK_A_KRUZNIC.Length - 1) = PRIESECNIK_MYS_KRUH_PRIAMKA(K(j), L(i)).priesecnik_p1
                End If
                If PRIESECNIK_MYS_KRUH_PRIAMKA(K(j), L(i)).p2_ok = True And PRIESECNIK_MYS_KRUH_PRIAMKA(K(j), L(i)).p2_je_na_obluku = True Then
                    ReDim Preserve PRIESECNIKY_PRIAMOK_A_KRUZNIC(PRIESECNIKY_PRIAMOK_A_KRUZNIC.Length - 1 + 1)
                    PRIESECNIKY_PRIAMOK_A_KRUZNIC(PRIESECNIKY_PRIAMOK_A_KRUZNIC.Length - 1) = PRIESECNIK_MYS_KRUH_PRIAMKA(K(j), L(i)).priesecnik_p2
                End If
            Next
        Next

        If VYNECHAT_START_A_KONIEC_KRUZNIC_A_PRIAMOK = True Then
            Dim ROHY() As B
            ReDim ROHY(-1)

            ' ROHY holds both ends of every segment and the start and end of every arc, e.g. two
            ' segments and one arc give six corner points.
            For m = 0 To L.Length - 1
                ReDim Preserve ROHY(ROHY.Length - 1 + 1)
                ROHY(ROHY.Length - 1) = PARAMETER_L_X1Y1(L(m))
                ReDim Preserve ROHY(ROHY.Length - 1 + 1)
                ROHY(ROHY.Length - 1) = PARAMETER_L_X2Y2(L(m))
            Next
            For j = 0 To K.Length - 1
                ReDim Preserve ROHY(ROHY.Length - 1 + 1)
                ROHY(ROHY.Length - 1) = PARAMETER_C_START_P(K(j))
                ReDim Preserve ROHY(ROHY.Length - 1 + 1)
                ROHY(ROHY.Length - 1) = PARAMETER_C_END_P(K(j))
            Next

            Dim POZICIA_PRIESECNIKOV_KTORE_MOZME_VYMAZAT() As Integer
            ReDim POZICIA_PRIESECNIKOV_KTORE_MOZME_VYMAZAT(-1)
            ' An index is recorded once for each corner it matches, so a point near two corners is
            ' listed twice; how repeated indices are handled is left to VYMAZ_BODY.
            For i = 0 To PRIESECNIKY_PRIAMOK_A_KRUZNIC.Length - 1
                For h = 0 To ROHY.Length - 1
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRIESECNIKY_PRIAMOK_A_KRUZNIC(i), ROHY(h), 0.001) = True Then
                        ReDim Preserve POZICIA_PRIESECNIKOV_KTORE_MOZME_VYMAZAT(POZICIA_PRIESECNIKOV_KTORE_MOZME_VYMAZAT.Length - 1 + 1)
                        POZICIA_PRIESECNIKOV_KTORE_MOZME_VYMAZAT(POZICIA_PRIESECNIKOV_KTORE_MOZME_VYMAZAT.Length - 1) = i
                    End If
                Next
            Next
            PRIESECNIKY_PRIAMOK_A_KRUZNIC = VYMAZ_BODY(PRIESECNIKY_PRIAMOK_A_KRUZNIC, POZICIA_PRIESECNIKOV_KTORE_MOZME_VYMAZAT)

        End If

        For i = 0 To PRIESECNIKY_PRIAMOK_A_KRUZNIC.Length - 1
            ReDim Preserve BODY(BODY.Length - 1 + 1)
            BODY(BODY.Length - 1) = PRIESECNIKY_PRIAMOK_A_KRUZNIC(i)
        Next
        ' De-duplication runs after the three groups are joined, so a point found both as a
        ' segment crossing and as a segment-arc hit is returned once.
        BODY = ODSTRAN_DUPLICITNE_BODY_K(BODY, 0.001)

        Return BODY
    End Function


    ''' <summary>
    ''' Returns the L of each element whose JE_L is True, keeping input order; an input with no such
    ''' elements yields an empty array.
    ''' </summary>
    Function EXTRAHUJ_USECKY_Z_PROFULU(ByVal X() As OBJEKTY_PROFILU) As USECKA()
        Dim VYSTUP(-1) As USECKA

        For i = 0 To X.Length - 1

            If X(i).JE_L = True Then
                ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)
                VYSTUP(VYSTUP.Length - 1) = X(i).L
            End If

        Next i

        Return VYSTUP
    End Function


    ''' <summary>
    ''' Same as the segment extractor but for elements with JE_K True, returning their K.
    ''' </summary>
    Function EXTRAHUJ_KRUZNICE_Z_PROFULU(ByVal X() As OBJEKTY_PROFILU) As KRUH()
        Dim VYSTUP(-1) As KRUH

        For i = 0 To X.Length - 1

            If X(i).JE_K = True Then
                ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)
                VYSTUP(VYSTUP.Length - 1) = X(i).K
            End If

        Next i

        Return VYSTUP
    End Function


    ''' <summary>
    ''' Each point's distance from (X1, Y1) is measured and the distances alone are sorted. New
    ''' points are then rebuilt from (X1, Y1) along the segment's angle at those distances. Only X,
    ''' Y and Popis are set on the results, so other fields of the input points are not carried
    ''' over. Popis becomes the position index, e.g. distances 7 and 2 sort to 2 then 7, and the
    ''' point at distance 2 gets Popis 0.
    ''' </summary>
    Function USPPORIADAJ_BODY_NA_PRIAMKE(ByVal L As USECKA, ByVal BODY() As B) As B()
        Dim VYSTUP(BODY.Length - 1) As B

        Dim DLZKY(BODY.Length - 1) As Double

        For i = 0 To BODY.Length - 1
            DLZKY(i) = DLZKA_USECKY(L.X1, L.Y1, BODY(i).X, BODY(i).Y)
        Next

        ' Sorting the bare distances breaks the link to the original points, which is why the
        ' output is rebuilt from distance and angle rather than copied.
        Array.Sort(DLZKY)

        Dim alfa As Double = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)

        For i = 0 To VYSTUP.Length - 1
            VYSTUP(i).Popis = i
            VYSTUP(i).X = L.X1 + COS_ALFA_ZMENENY(alfa, DLZKY(i))
            VYSTUP(i).Y = L.Y1 + SIN_ALFA_ZMENENY(alfa, DLZKY(i))
        Next


        Return VYSTUP
    End Function


    ''' <summary>
    ''' Clears the previous segment and result before showing Form_obluk_useckou, so an earlier
    ''' run's arc is not reused.
    ''' </summary>
    Private Sub OblúkÚsečkouToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OblúkÚsečkouToolStripMenuItem.Click

        FORMULAR_KRUZNICA_PRIAMKOV = True
        FORMULAR_KRUZNICA_PRIAMKOV_ZOBRAZENY = True

        FORMULAR_KRUZNICA_PRIAMKOV_USECKA_DEFINOVANA = False
        FORMULAR_KRUZNICA_PRIAMKOV_USECKA = Nothing
        FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK = Nothing

        Form_obluk_useckou.Show()

    End Sub


    ''' <summary>
    ''' Builds an arc centred on the segment's first point with the given radius and spread angle,
    ''' black, solid, width 1, not anchored and with a new ID. Its start angle comes from the
    ''' segment direction. After the start point and end point are taken, their distances from the
    ''' centre are compared within 0.001; a mismatch only shows a message box and the arc is still
    ''' returned.
    ''' </summary>
    Function KRUZNICA_PRIAMKOV(ByVal L As USECKA, ByVal POLOMER As Double, ByVal ROZSTUP_UHOL As Double) As KRUH
        Dim VYSLEDOK As KRUH

        VYSLEDOK.nazov = "KRIUNICA_PRIAMKOV"

        Dim UHOL_PRIAMKY As Double = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)

        Dim STRED As B = PARAMETER_L_X1Y1(L)
        VYSLEDOK.X = STRED.X
        VYSLEDOK.Y = STRED.Y

        VYSLEDOK.Polomer = POLOMER

        VYSLEDOK.ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()

        VYSLEDOK.KOTVA = False

        VYSLEDOK.farba_ciary = Drawing.Color.Black
        VYSLEDOK.typ_ciary = Drawing2D.DashStyle.Solid
        VYSLEDOK.hrubka_ciary = 1

        Dim PRVY_BOD_KRUZNICE As B
        Dim DRUHY_BOD_KRUZNICE As B

        ' posun is half the spread minus the segment angle; when it is not positive, 360 is added
        ' to it. For example, angle 30 and spread 90 give a start of 15. Angle 100 and spread 90
        ' give posun -55 and a start of 305.
        Dim posun As Double = ROZSTUP_UHOL / 2 - UHOL_PRIAMKY


        If posun > 0 Then VYSLEDOK.START_UHOL = posun
        If posun <= 0 Then VYSLEDOK.START_UHOL = 360 - UHOL_PRIAMKY + ROZSTUP_UHOL / 2

        PRVY_BOD_KRUZNICE = PARAMETER_C_START_P(VYSLEDOK)
        DRUHY_BOD_KRUZNICE = PARAMETER_C_END_P(VYSLEDOK)

        Dim dlzka1 As Double = DLZKA_USECKY(STRED.X, STRED.Y, PRVY_BOD_KRUZNICE.X, PRVY_BOD_KRUZNICE.Y)
        Dim dlzka2 As Double = DLZKA_USECKY(STRED.X, STRED.Y, DRUHY_BOD_KRUZNICE.X, DRUHY_BOD_KRUZNICE.Y)

        If DVE_HODNOTY_ROVNOST(dlzka1, dlzka2, 0.001) = False Then MsgBox("Chyba procedury!")

        VYSLEDOK.rozstupovy_uhol = ROZSTUP_UHOL

        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Resets all join state, selects the direct-join radio button as the default, then shows
    ''' Form_dva_riadky_napojenie.
    ''' </summary>
    Private Sub DvaRiadkyNapojenieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DvaRiadkyNapojenieToolStripMenuItem.Click

        FORMULAR_DVA_RIADKY_NAPOJENIE = True
        FORMULAR_DVA_RIADKY_NAPOJENIE_ZOBRAZENY = True
        FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINOVANA = False
        FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1 = Nothing
        FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA = False
        FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2 = Nothing
        FORMULAR_DVA_RIADKY_NAPOJENIE_VYSTUP = Nothing
        FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINUJEM = False
        FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINUJEM = False
        FORMULAR_DVA_RIADKY_NAPOJENIE_TYP = False
        FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_INDEX = -1
        FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_INDEX = -1


        Form_dva_riadky_napojenie.RadioButton_PRIAMO.Checked = True

        Form_dva_riadky_napojenie.Show()

    End Sub

    ''' <summary>
    ''' The defaults set below are replaced in full, because TYP is Boolean and exactly one branch
    ''' assigns the whole VYSLEDOK. For the direct join, reversed directions reported by
    ''' ZISTI_CI_SU_SMERY_PRIAMOK_PREVATENE only raise a message box, and the join is still
    ''' computed.
    ''' </summary>
    Function DVA_RIADKY_NAPOJENIE(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal TYP As Boolean) As VYSTUP_NAPOJENIE_PRIAMOK
        Dim VYSLEDOK As VYSTUP_NAPOJENIE_PRIAMOK

        VYSLEDOK.UPRAVENA_L1 = Nothing
        VYSLEDOK.UPRAVENA_L2 = Nothing
        VYSLEDOK.NAPOJENIE_JE_NA_PRIAMO = False
        VYSLEDOK.NAPOJENIE_JE_PLYNULE = False
        VYSLEDOK.NAPOJENIE_USECKA = Nothing
        VYSLEDOK.NAPOJENIE_KRUZNICA = Nothing
        VYSLEDOK.KOLMICA = Nothing
        VYSLEDOK.LEGITIMITA_VYSLEDKU = True

        If TYP = True Then
            VYSLEDOK = DVA_RIADKY_NAPOJENIE_OBLUKOM(L1, L2)
        End If

        If TYP = False Then
            If ZISTI_CI_SU_SMERY_PRIAMOK_PREVATENE(L1, L2) = True Then
                MsgBox("Naseba iduce priamky nesmu bit prevratene [DVA_RIADKY_NAPOJENIE]")
            End If

            VYSLEDOK = DVA_RIADKY_NAPOJENIE_PRIAMKOV(L1, L2)
        End If

        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Walks adjacent pairs of elements and finds the shared corner among the four endpoint
    ''' combinations of each pair. It also finds each element's free end. Each element is stored
    ''' with START_P and END_P in profile order, and the joined ends are marked as used. An input of
    ''' n elements gives n outputs. A single element is copied with its endpoints taken from its
    ''' geometry. An empty input returns one default element with neither JE_L nor JE_K set.
    ''' </summary>
    Function NAPOJ_OBJEKTY_PROFILU(ByVal X() As OBJEKTY_PROFILU) As OBJEKTY_PROFILU()
        Dim VYSTUP(0) As OBJEKTY_PROFILU

        Dim PRVY_BOD_1 As B
        Dim PRVY_BOD_2 As B
        Dim DRUHY_BOD_1 As B
        Dim DRUHY_BOD_2 As B

        For i = 0 To X.Length - 1

            ' Single-element case: copied with both USED flags cleared; its START_P and END_P are
            ' filled after the loop.
            If X.Length - 1 = 0 Then 'resp. eistuje iba jedna linka
                VYSTUP(0) = X(X.Length - 1)
                VYSTUP(0).START_P_USED = False
                VYSTUP(0).END_P_USED = False
                Exit For
            End If

            ' The last element has no successor; it was already written as the i + 1 element of
            ' the previous pair.
            If i = X.Length - 1 Then
                Exit For
            End If

            ' Inconsistent type flags are only reported; processing goes on with whichever
            ' branches below match.
            If X(i).JE_K = True And X(i).JE_L = True Then

                MsgBox("Chyba profulu nieje mozne aby oba typy boli true")
            End If
            If X(i + 1).JE_K = True And X(i + 1).JE_L = True Then
                MsgBox("Chyba profulu nieje mozne aby oba typy boli true")
            End If


            PRVY_BOD_1 = Nothing
            DRUHY_BOD_1 = Nothing

            If X(i).JE_L = True Then
                PRVY_BOD_1 = PARAMETER_L_X1Y1(X(i).L)
                DRUHY_BOD_1 = PARAMETER_L_X2Y2(X(i).L)
            End If
            If X(i).JE_K = True Then
                PRVY_BOD_1 = PARAMETER_C_START_P(X(i).K)
                DRUHY_BOD_1 = PARAMETER_C_END_P(X(i).K)
            End If

            PRVY_BOD_2 = Nothing
            DRUHY_BOD_2 = Nothing

            If X(i + 1).JE_L = True Then
                PRVY_BOD_2 = PARAMETER_L_X1Y1(X(i + 1).L)
                DRUHY_BOD_2 = PARAMETER_L_X2Y2(X(i + 1).L)
            End If
            If X(i + 1).JE_K = True Then
                PRVY_BOD_2 = PARAMETER_C_START_P(X(i + 1).K)
                DRUHY_BOD_2 = PARAMETER_C_END_P(X(i + 1).K)
            End If

            Dim ROHOVY_BOD As B = Nothing
            Dim ROHOVY_BOD_JE_GENEROVANY As Boolean = False

            ' A zero-length element, whose two ends coincide, is reported but not skipped.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVY_BOD_1, DRUHY_BOD_1, 0.001) = True Then MsgBox("Chyba bodov profilu")
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVY_BOD_2, DRUHY_BOD_2, 0.001) = True Then MsgBox("Chyba bodov profilu")


            ' All four checks run and a later match overwrites an earlier one. For two elements
            ' that meet at both ends, the check at 342 wins over the check at 338, giving
            ' PRVY_BOD_1 as the corner.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVY_BOD_1, PRVY_BOD_2, 0.001) = True Then
                ROHOVY_BOD = PRVY_BOD_1
                ROHOVY_BOD_JE_GENEROVANY = True
            End If
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(DRUHY_BOD_1, PRVY_BOD_2, 0.001) = True Then
                ROHOVY_BOD = DRUHY_BOD_1
                ROHOVY_BOD_JE_GENEROVANY = True
            End If
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVY_BOD_1, DRUHY_BOD_2, 0.001) = True Then
                ROHOVY_BOD = PRVY_BOD_1
                ROHOVY_BOD_JE_GENEROVANY = True
            End If
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(DRUHY_BOD_1, DRUHY_BOD_2, 0.001) = True Then
                ROHOVY_BOD = DRUHY_BOD_1
                ROHOVY_BOD_JE_GENEROVANY = True
            End If

            ' Without a shared point ROHOVY_BOD stays at its default value, and the steps below
            ' still run with it.
            If ROHOVY_BOD_JE_GENEROVANY = False Then
                MsgBox("CHYBA NIEJE SPOLOCNY BOD!  [" & i & "] A [" & i & "+ 1]")
            End If

            Dim ZACIATOCNY_BOD As B = Nothing
            Dim ZACIATOCNY_BOD_JE_GENEROVANY As Boolean = False
            ' The empty Then branches act as a negation: the start is whichever end of element i
            ' differs from the corner. If both differ, the second end is kept.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVY_BOD_1, ROHOVY_BOD, 0.001) = True Then
            Else
                ZACIATOCNY_BOD = PRVY_BOD_1
                ZACIATOCNY_BOD_JE_GENEROVANY = True
            End If
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(DRUHY_BOD_1, ROHOVY_BOD, 0.001) = True Then
            Else
                ZACIATOCNY_BOD = DRUHY_BOD_1
                ZACIATOCNY_BOD_JE_GENEROVANY = True
            End If
            If ZACIATOCNY_BOD_JE_GENEROVANY = False Then
                MsgBox("NIEJE ZACIATOCNY BOD NA PRVKU [" & i & "]")
            End If

            Dim KONCOVY_BOD As B = Nothing
            Dim KONCOVY_BOD_JE_GENEROVANY As Boolean = False
            ' Same rule for element i + 1: its end point is the end that is not the corner.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVY_BOD_2, ROHOVY_BOD, 0.001) = True Then
            Else
                KONCOVY_BOD = PRVY_BOD_2
                KONCOVY_BOD_JE_GENEROVANY = True
            End If
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(DRUHY_BOD_2, ROHOVY_BOD, 0.001) = True Then
            Else
                KONCOVY_BOD = DRUHY_BOD_2
                KONCOVY_BOD_JE_GENEROVANY = True
            End If
            If KONCOVY_BOD_JE_GENEROVANY = False Then
                MsgBox("NIEJE KONCOVY BOD NA PRVKU " & i & "+1]")
            End If



            ' One slot is added per pair, so after the first pair the array holds elements 0 and
            ' 1, and each later pair appends only the next element.
            ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)

            ' Only the first pair writes slot 0. Later pairs write just the new last slot and mark
            ' the previous slot's END_P_USED.
            If i = 0 Then
                If X(i).JE_L = True Then

                    VYSTUP(VYSTUP.Length - 2).JE_K = False
                    VYSTUP(VYSTUP.Length - 2).JE_L = True

                    VYSTUP(VYSTUP.Length - 2).L = X(i).L

                    VYSTUP(VYSTUP.Length - 2).START_P = ZACIATOCNY_BOD
                    VYSTUP(VYSTUP.Length - 2).END_P = ROHOVY_BOD

                    VYSTUP(VYSTUP.Length - 2).END_P_USED = True
                End If
                If X(i).JE_K = True Then

                    VYSTUP(VYSTUP.Length - 2).JE_K = True
                    VYSTUP(VYSTUP.Length - 2).JE_L = False

                    VYSTUP(VYSTUP.Length - 2).K = X(i).K

                    VYSTUP(VYSTUP.Length - 2).START_P = ZACIATOCNY_BOD
                    VYSTUP(VYSTUP.Length - 2).END_P = ROHOVY_BOD

                    VYSTUP(VYSTUP.Length - 2).END_P_USED = True
                End If
            End If

            If X(i + 1).JE_L = True Then

                VYSTUP(VYSTUP.Length - 1).JE_K = False
                VYSTUP(VYSTUP.Length - 1).JE_L = True

                VYSTUP(VYSTUP.Length - 1).L = X(i + 1).L

                VYSTUP(VYSTUP.Length - 1).START_P = ROHOVY_BOD
                VYSTUP(VYSTUP.Length - 1).END_P = KONCOVY_BOD

                VYSTUP(VYSTUP.Length - 1).START_P_USED = True
                VYSTUP(VYSTUP.Length - 2).END_P_USED = True
            End If
            If X(i + 1).JE_K = True Then

                VYSTUP(VYSTUP.Length - 1).JE_K = True
                VYSTUP(VYSTUP.Length - 1).JE_L = False

                VYSTUP(VYSTUP.Length - 1).K = X(i + 1).K

                VYSTUP(VYSTUP.Length - 1).START_P = ROHOVY_BOD
                VYSTUP(VYSTUP.Length - 1).END_P = KONCOVY_BOD

                VYSTUP(VYSTUP.Length - 1).START_P_USED = True
                VYSTUP(VYSTUP.Length - 2).END_P_USED = True
            End If

        Next


        ' For exactly two elements whose free ends also meet, two segments are reported as an
        ' error. A segment plus an arc, in either order, gets both outer ends marked as used. Two
        ' arcs are not examined here.
        If VYSTUP.Length - 1 = 1 Then

            Dim OK As Boolean

            If VYSTUP(0).JE_L = True And VYSTUP(1).JE_L = True Then
                OK = BODY_POROVNAJ_CI_SU_V_TOLERNACII(VYSTUP(0).START_P, VYSTUP(1).END_P, 0.001)
                If OK = True Then
                    MsgBox("Chyba dve priamky sa nedajú napojit do uzatvoreneho profilu")
                End If
            End If
            If VYSTUP(0).JE_L = True And VYSTUP(1).JE_K = True Then
                OK = BODY_POROVNAJ_CI_SU_V_TOLERNACII(VYSTUP(0).START_P, VYSTUP(1).END_P, 0.001)
                If OK = True Then
                    VYSTUP(0).START_P_USED = True
                    VYSTUP(1).END_P_USED = True
                End If
            End If

            If VYSTUP(0).JE_K = True And VYSTUP(1).JE_L = True Then
                OK = BODY_POROVNAJ_CI_SU_V_TOLERNACII(VYSTUP(0).START_P, VYSTUP(1).END_P, 0.001)
                If OK = True Then
                    VYSTUP(0).START_P_USED = True
                    VYSTUP(1).END_P_USED = True
                End If
            End If

        End If

        ' Covers both the single-element case and the empty-input default. For the default,
        ' neither branch runs, so it keeps default endpoints.
        If VYSTUP.Length - 1 = 0 Then
            If VYSTUP(0).JE_L = True Then
                VYSTUP(0).START_P = PARAMETER_L_X1Y1(VYSTUP(0).L)
                VYSTUP(0).END_P = PARAMETER_L_X2Y2(VYSTUP(0).L)
            End If
            If VYSTUP(0).JE_K = True Then
                VYSTUP(0).START_P = PARAMETER_C_START_P(VYSTUP(0).K)
                VYSTUP(0).END_P = PARAMETER_C_END_P(VYSTUP(0).K)
            End If
        End If

        Return VYSTUP
    End Function


    ''' <summary>
    ''' Returns the elements in reverse order without changing them; START_P, END_P and the geometry
    ''' are not swapped. An empty input gives an empty array.
    ''' </summary>
    Function PREVRAT_POLE_OBJEKTOV_PROFILU(ByVal X() As OBJEKTY_PROFILU) As OBJEKTY_PROFILU()
        Dim VYSTUP(X.Length - 1) As OBJEKTY_PROFILU

        ' i runs from -(n-1) up to 0, so j = -i runs from n-1 down to 0 and g = n-1-j. For n = 3,
        ' slots 2, 1 and 0 receive X(0), X(1) and X(2).
        For i = -(X.Length - 1) To 0

            Dim j = i * -1
            Dim g = (j - (X.Length - 1)) * -1

            VYSTUP(j) = X(g)

        Next

        Return VYSTUP
    End Function


    ''' <summary>
    ''' Builds four marker points around the segment midpoint at distance VELKOST divided by the
    ''' current view's Mierka, so the marker's size in drawing units shrinks as Mierka grows. A
    ''' segment with length gives tip, barb, midpoint and barb in that order. A zero-length segment
    ''' gives four points at 45, 135, 225 and 315 degrees.
    ''' </summary>
    Function MINISIPKA_Z_USECKY(ByVal L As USECKA, ByVal VELKOST As Double, ByVal C As Color) As MINI_SIPKA_STR
        Dim VYSLEDOK As MINI_SIPKA_STR

        ' ReDim Preserve on the structure's array field sizes it to four points, indices 0 to 3,
        ' before any are written.
        ReDim Preserve VYSLEDOK.X(3)

        VYSLEDOK.FARBA = C

        Dim STRED_PRIAMKY As B = PARAMETER_L_STRED_PRIAMKY(L)
        Dim UHOL_PRIAMKY As Double = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)

        Dim dlzka As Double = DLZKA_USECKY(L)

        If dlzka <> 0 Then

            ' The tip lies along the segment direction; the barbs at 524 and 530 are turned 120
            ' degrees either way from it, and the midpoint at index 2 closes the arrow shape.
            VYSLEDOK.X(0).X = STRED_PRIAMKY.X + COS_ALFA_ZMENENY(UHOL_PRIAMKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            VYSLEDOK.X(0).Y = STRED_PRIAMKY.Y + SIN_ALFA_ZMENENY(UHOL_PRIAMKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)

            VYSLEDOK.X(1).X = STRED_PRIAMKY.X + COS_ALFA_ZMENENY(UHOL_PRIAMKY + 120, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            VYSLEDOK.X(1).Y = STRED_PRIAMKY.Y + SIN_ALFA_ZMENENY(UHOL_PRIAMKY + 120, VELKOST / POHLAD(INDEX_POHLADU).Mierka)

            VYSLEDOK.X(2).X = STRED_PRIAMKY.X
            VYSLEDOK.X(2).Y = STRED_PRIAMKY.Y

            VYSLEDOK.X(3).X = STRED_PRIAMKY.X + COS_ALFA_ZMENENY(UHOL_PRIAMKY - 120, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            VYSLEDOK.X(3).Y = STRED_PRIAMKY.Y + SIN_ALFA_ZMENENY(UHOL_PRIAMKY - 120, VELKOST / POHLAD(INDEX_POHLADU).Mierka)


        End If

        ' A zero-length segment has no direction to follow, so a fixed four-point pattern around
        ' the midpoint is used instead.
        If dlzka = 0 Then

            VYSLEDOK.X(0).X = STRED_PRIAMKY.X + COS_ALFA_ZMENENY(45, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            VYSLEDOK.X(0).Y = STRED_PRIAMKY.Y + SIN_ALFA_ZMENENY(45, VELKOST / POHLAD(INDEX_POHLADU).Mierka)

            VYSLEDOK.X(1).X = STRED_PRIAMKY.X + COS_ALFA_ZMENENY(135, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            VYSLEDOK.X(1).Y = STRED_PRIAMKY.Y + SIN_ALFA_ZMENENY(135, VELKOST / POHLAD(INDEX_POHLADU).Mierka)

            VYSLEDOK.X(2).X = STRED_PRIAMKY.X + COS_ALFA_ZMENENY(225, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            VYSLEDOK.X(2).Y = STRED_PRIAMKY.Y + SIN_ALFA_ZMENENY(225, VELKOST / POHLAD(INDEX_POHLADU).Mierka)

            VYSLEDOK.X(3).X = STRED_PRIAMKY.X + COS_ALFA_ZMENENY(315, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            VYSLEDOK.X(3).Y = STRED_PRIAMKY.Y + SIN_ALFA_ZMENENY(315, VELKOST / POHLAD(INDEX_POHLADU).Mierka)


        End If

        Return VYSLEDOK
    End Function

End Class
