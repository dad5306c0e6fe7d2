' Builds planar geometry and a stepped Z descent made of arcs for the main form: segment chains
' through a B array, per-index duplicate filtering, a profile chained from spiral circles, and
' points placed by distance or by one coordinate along an angled ray. SPIRALOVE_ZAREZANIE_V_Z asks
' VYSKY_A_HLBKY_VYPOCET for the count of whole depth passes and the leftover depth. It places two
' entry points with BOD_V_ROVINE at the start angle and that angle plus 180, then emits arcs whose
' Z values step down pass by pass, ending with two flat arcs at the target depth. Optional
' straight connectors to and from P are added before a final loop sets color and
' START_P_USED/END_P_USED, so those flags always match the final element order. The menu handler
' resets the shared FORMULAR_ZAREZANIE_PO_SROBOVICI fields and only then shows
' Form_spiralove_zarezanie_Z.
Imports System.IO.Ports
Imports System.Threading
Imports System.Management
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown in a message box by BOD_V_ROVINE__UHOL__X_SIDE just before it moves an angle of 90 or
    ''' 270 degrees to 90.01 or 270.01.
    ''' </summary>
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NEPLATNA_HODNOTA_X As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_GRAFIKA_TEXT_NAZOV_NOVY_BOD As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_GRAFIKA_TEXT_NAZOV_REF_BODU As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_GRAFIKA_TEXT_STLACENIM_KLAVES_XY_DEF_RUCNE As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NIEJE_ZIADEN_NULOVY_BOD As String
    ''' <summary>
    ''' Shown in a message box by BOD_V_ROVINE__UHOL__Y_SIDE just before it moves an angle of 0 or
    ''' 180 degrees to 0.01 or 180.01.
    ''' </summary>
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NEPLATNA_HODNOTA_Y As String

    ''' <summary>
    ''' Builds one segment per consecutive pair of P, each with an empty Nazov and the color,
    ''' thickness and style from TC. When PRIAMKA_MEDZI_PRVYM_A_POSLEDNYM is True, a closing segment
    ''' runs from the last entry back to the first. Example: four entries give 0-1, 1-2 and 2-3,
    ''' plus 3-0 when closing, so 3 or 4 segments.
    ''' </summary>
    Public Function PRIAMKY_Z_BODOV(ByVal P() As B, ByVal NAZOV_PRE_PRIEMKY As String, ByVal TC As TYP_CIARY, ByVal PRIAMKA_MEDZI_PRVYM_A_POSLEDNYM As Boolean) As USECKA()
        Dim USECKY As New List(Of USECKA)
        ' A Length of 0 or 1 makes Length - 1 fall below 1, so a message is shown and an empty
        ' array is returned before P(1) is ever read.
        If (P.Length - 1) < 1 Then
            MsgBox("Malý pocet vstupných bodov! Je potreba aspon 2!  p=  " & CStr(P.Length))
            Return USECKY.ToArray
        End If
        ' The first pair is built ahead of the loop, which is why the loop skips i = 0; without
        ' that skip, segment 0-1 would appear twice.
        Dim PRIAMKA_PRVA As New USECKA
        PRIAMKA_PRVA.Nazov = ""
        PRIAMKA_PRVA.X1 = P(0).X
        PRIAMKA_PRVA.Y1 = P(0).Y
        PRIAMKA_PRVA.X2 = P(1).X
        PRIAMKA_PRVA.Y2 = P(1).Y
        PRIAMKA_PRVA.FARBA = TC.FARBA
        PRIAMKA_PRVA.Hrubka_Ciary = TC.HRUBKA
        PRIAMKA_PRVA.Typ_Ciary = TC.STYL
        USECKY.Add(PRIAMKA_PRVA)

        ' The loop stops at Length - 2, so P(i + 1) is at most the last entry.
        For i = 0 To P.Length - 2

            If i = 0 Then Continue For

            Dim PRIAMKA_predosla As New USECKA
            PRIAMKA_predosla.Nazov = ""
            PRIAMKA_predosla.X1 = P(i).X
            PRIAMKA_predosla.Y1 = P(i).Y
            PRIAMKA_predosla.X2 = P(i + 1).X
            PRIAMKA_predosla.Y2 = P(i + 1).Y
            PRIAMKA_predosla.FARBA = TC.FARBA
            PRIAMKA_predosla.Hrubka_Ciary = TC.HRUBKA
            PRIAMKA_predosla.Typ_Ciary = TC.STYL
            USECKY.Add(PRIAMKA_predosla)

        Next

        ' With exactly two entries and closing on, the closing segment retraces 0-1 in reverse,
        ' giving two segments over the same span.
        If PRIAMKA_MEDZI_PRVYM_A_POSLEDNYM = True Then
            Dim PRIAMKA_POSLEDNA As New USECKA
            PRIAMKA_POSLEDNA.Nazov = ""
            PRIAMKA_POSLEDNA.X1 = P(P.Length - 1).X
            PRIAMKA_POSLEDNA.Y1 = P(P.Length - 1).Y
            PRIAMKA_POSLEDNA.X2 = P(0).X
            PRIAMKA_POSLEDNA.Y2 = P(0).Y
            PRIAMKA_POSLEDNA.FARBA = TC.FARBA
            PRIAMKA_POSLEDNA.Hrubka_Ciary = TC.HRUBKA
            PRIAMKA_POSLEDNA.Typ_Ciary = TC.STYL
            USECKY.Add(PRIAMKA_POSLEDNA)
        End If

        Return USECKY.ToArray
    End Function


    ''' <summary>
    ''' Filters BI in input order. An entry is kept only if its POINT is not within eps of a POINT
    ''' already kept under the same INDEX_V_POLY_BODOV, as judged by
    ''' BODY_POROVNAJ_CI_SU_V_TOLERNACII. Entries with different indexes are never compared, so
    ''' equal points under indexes 1 and 2 both survive, while within one index the first of a
    ''' near-equal group wins.
    ''' </summary>
    Public Function ODSTRANOVANIE_DUPLICIT_BOD_A_INDEX(ByVal BI As List(Of BOD_A_INDEX)) As List(Of BOD_A_INDEX)
        Dim eps As Double = 0.001
        Dim DICT As New Dictionary(Of Integer, List(Of B))   'key je index v površke a z value listu sa porovnávajú body v rámci daného indexu
        Dim Output As New List(Of BOD_A_INDEX)
        For Each BAI As BOD_A_INDEX In BI
            Dim zoznam As List(Of B) = Nothing  'vytiahnem zoznam bodov pre tento index (ak neexistuje, tak ho vytvorim)
            If Not DICT.TryGetValue(BAI.INDEX_V_POLY_BODOV, zoznam) Then
                zoznam = New List(Of B)
                DICT(BAI.INDEX_V_POLY_BODOV) = zoznam
            End If
            'zistim, ci v listi daneho indexu existuju duplicitne body
            Dim ExistujeDuplicita As Boolean = False
            ' Each check scans every point kept so far for that index, so many entries under one
            ' index make the filter quadratic.
            For Each bod As B In zoznam
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(bod, BAI.POINT, eps) Then
                    ExistujeDuplicita = True
                    Exit For
                End If
            Next
            If Not ExistujeDuplicita Then
                'bod sa v liste daneho indexu nenachadza != pridam ho do out listu a pridam do listu danuho indexu aby sa dalo porovnavat v tomto cykle s nim
                Output.Add(BAI)
                zoznam.Add(BAI.POINT)
            End If
        Next
        Return Output
    End Function

    ''' <summary>
    ''' Turns SPIRALA into a profile by chaining its KRUZNICE entries. Each element starts where the
    ''' previous one ended, beginning at SPIRALA.BODY(0), and ends at the point OPACNY_BOD_VYBERU_K
    ''' gives for that start and entry. The function name serves as the return variable, so every
    ''' field is reset first.
    ''' </summary>
    Public Function PROFIL_ZO_SPIRALY(ByVal SPIRALA As SPIRALA_VYSTUP, ByVal NAZOV_PROFILU As String, ByVal OUTPUT_LINES_OR_CYRCLES As Boolean) As UNIVERZALNY_PROFIL_STR



        ' ReDim to an upper bound of -1 leaves each array empty rather than Nothing, so later code
        ' can read Length safely.
        ReDim Preserve PROFIL_ZO_SPIRALY.POLE_OBJEKTOV(-1)
        ReDim Preserve PROFIL_ZO_SPIRALY.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve PROFIL_ZO_SPIRALY.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve PROFIL_ZO_SPIRALY.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        PROFIL_ZO_SPIRALY.NAZOV = NAZOV_PROFILU
        PROFIL_ZO_SPIRALY.DLZKA_PROFILU = 0
        PROFIL_ZO_SPIRALY.INF = Nothing
        PROFIL_ZO_SPIRALY.NABEH = Nothing
        PROFIL_ZO_SPIRALY.NABEHOVY_NORMALOVY_VEKTOR = Nothing
        PROFIL_ZO_SPIRALY.NABEHOVY_VEKTOR = Nothing
        PROFIL_ZO_SPIRALY.SITUACIA = Nothing
        PROFIL_ZO_SPIRALY.STARTOVACI_BOD = Nothing
        PROFIL_ZO_SPIRALY.UKONCENY = False
        PROFIL_ZO_SPIRALY.UZATVORENY = False
        PROFIL_ZO_SPIRALY.UZLY = Nothing
        PROFIL_ZO_SPIRALY.VYBEH = Nothing
        PROFIL_ZO_SPIRALY.VYBEHOVY_NORMALOVY_VEKTOR = Nothing
        PROFIL_ZO_SPIRALY.VYBEHOVY_VEKTOR = Nothing
        PROFIL_ZO_SPIRALY.TYP_NABEHU = Nothing
        PROFIL_ZO_SPIRALY.VYSKY_Z = Nothing

        Dim PROFIL(-1) As OBJEKTY_PROFILU
        ' BODY(0) is read before any branch, so BODY must hold at least one entry.
        Dim B_PRED As B = SPIRALA.BODY(0)


        If OUTPUT_LINES_OR_CYRCLES = True Then
            MsgBox("dorobiť!!")
        End If


        If OUTPUT_LINES_OR_CYRCLES = False Then
            ' An empty KRUZNICE leaves POLE_OBJEKTOV empty when it reaches LEGITIMIZUJ_PROFIL.
            For X = 0 To SPIRALA.KRUZNICE.Length - 1
                Dim Priesecnik As B = OPACNY_BOD_VYBERU_K(B_PRED, SPIRALA.KRUZNICE(X))

                ReDim Preserve PROFIL(PROFIL.Length - 1 + 1)
                PROFIL(PROFIL.Length - 1).START_P = B_PRED
                PROFIL(PROFIL.Length - 1).END_P = Priesecnik
                PROFIL(PROFIL.Length - 1).JE_K = True
                PROFIL(PROFIL.Length - 1).JE_L = False
                PROFIL(PROFIL.Length - 1).K = SPIRALA.KRUZNICE(X)

                ' The first element gets START_P_USED False and END_P_USED True, middle elements
                ' get both True, and the last gets START True and END False. A single entry only
                ' meets the X = 0 case, because the other two tests need X > 0. Three entries give
                ' (F,T), (T,T), (T,F).
                If X = 0 Then
                    PROFIL(PROFIL.Length - 1).START_P_USED = False
                    PROFIL(PROFIL.Length - 1).END_P_USED = True
                End If

                If (X > 0) And (X < (SPIRALA.KRUZNICE.Length - 1)) Then
                    PROFIL(PROFIL.Length - 1).START_P_USED = True
                    PROFIL(PROFIL.Length - 1).END_P_USED = True
                End If

                If (X > 0) And (X = (SPIRALA.KRUZNICE.Length - 1)) Then
                    PROFIL(PROFIL.Length - 1).START_P_USED = True
                    PROFIL(PROFIL.Length - 1).END_P_USED = False
                End If

                ' Carrying the end point forward keeps the chain continuous: element X + 1 starts
                ' exactly at element X's END_P.
                B_PRED = Priesecnik

            Next
            PROFIL_ZO_SPIRALY.POLE_OBJEKTOV = PROFIL
            ' The reset fields and the new array pass through LEGITIMIZUJ_PROFIL, and its result
            ' replaces the whole return value.
            PROFIL_ZO_SPIRALY = LEGITIMIZUJ_PROFIL(PROFIL_ZO_SPIRALY)

        End If

    End Function

    ''' <summary>
    ''' Entering Panel1 starts the Casovac_zastavenia_mysi timer; nothing in this code stops it.
    ''' </summary>
    Private Sub Panel1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Enter
        Casovac_zastavenia_mysi.Start()
    End Sub


    Public FORMULAR_ZAREZANIE_PO_SROBOVICI As Boolean 'urcuje ci otvorit formular zarezanie po srobovici
    ''' <summary>
    ''' The menu handler sets this True and sets the STRED_BOD_DEFINOVANY flag False each time it
    ''' opens the form.
    ''' </summary>
    Public FORMULAR_ZAREZANIE_PO_SROBOVICI_ZOBRAZENY As Boolean
    Public FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY As Boolean
    Public FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD As B 'stred, ktory definuje stred zakruhlenia, na ktorom sa bude vykonavat jedine zarezanie
    Public FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP() As OBJEKTY_PROFILU 'tu dam svoj vystuo z formulara
    Public FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP_LEGITIMITA As Boolean

    ''' <summary>
    ''' All shared fields are reset before Show, so anything the form reads while it loads sees
    ''' cleared values rather than results from an earlier use.
    ''' </summary>
    Private Sub ŠpirálovéZarezanieZToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ŠpirálovéZarezanieZToolStripMenuItem.Click
        FORMULAR_ZAREZANIE_PO_SROBOVICI = True
        FORMULAR_ZAREZANIE_PO_SROBOVICI_ZOBRAZENY = True
        FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY = False
        FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD = Nothing
        FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP = Nothing
        Form_spiralove_zarezanie_Z.Show()
    End Sub


    ''' <summary>
    ''' Returns arcs, plus optional straight connectors, for a stepped descent at distance
    ''' PRIEMER_ZAREZANIA / 2 - D_NASTROJ / 2 from P; for example, 20 and 8 give 10 - 4 = 6. Each
    ''' whole pass is two arcs with a 180 argument, from B_START and then B_END, each dropping Z by
    ''' half of UBYTOK_NA_ZABER. A leftover depth adds one shorter arc, and two flat arcs at
    ''' CIELOVA_Z finish the path.
    ''' </summary>
    Public Function SPIRALOVE_ZAREZANIE_V_Z(ByVal P As B, ByVal PRIEMER_ZAREZANIA As Double, ByVal D_NASTROJ As Double, ByVal VYSKY_HLBKY As VYSKY_HLBKY, ByVal SMER_HOD_RUC As Boolean, ByVal UHOL_ZACIATKU As Double, ByVal S_STARTOM_ZO_STREDU As Boolean, ByVal S_NAVRATOM_DO_STREDU As Boolean) As OBJEKTY_PROFILU()

        ' This warns and returns an empty plan when the path radius would be zero or less.
        If PRIEMER_ZAREZANIA <= D_NASTROJ Then
            MsgBox("Zarezanie sa nedá realizovať!")
            Return New OBJEKTY_PROFILU() {}
        End If
        Dim OUTPUT(-1) As OBJEKTY_PROFILU
        ' Only POCET_CELYCH_ZABEROV and ZVYSOK_DELENIA are taken from HU; the Z levels themselves
        ' are read directly from VYSKY_HLBKY.
        Dim HU As VYSKY_HLBKY_VYSLEDOK = VYSKY_A_HLBKY_VYPOCET(VYSKY_HLBKY)                         'vyhodnotenie pozadovanych parametrov
        ' B_START and B_END lie at the same distance from P, at UHOL_ZACIATKU and UHOL_ZACIATKU +
        ' 180, and every pass starts its two arcs from them in that order.
        Dim B_START As B = BOD_V_ROVINE(P, (PRIEMER_ZAREZANIA / 2) - (D_NASTROJ / 2), UHOL_ZACIATKU)
        Dim B_END As B = BOD_V_ROVINE(P, (PRIEMER_ZAREZANIA / 2) - (D_NASTROJ / 2), UHOL_ZACIATKU + 180)
        ' A POCET_CELYCH_ZABEROV of zero or less runs no iterations, which leaves only the
        ' leftover and flat arcs.
        For I = 1 To HU.POCET_CELYCH_ZABEROV

            ReDim Preserve OUTPUT(OUTPUT.Length - 1 + 1)
            OUTPUT(OUTPUT.Length - 1).JE_K = True                                       ' 1. zaber vzdy s predosuvom
            OUTPUT(OUTPUT.Length - 1).JE_L = False
            Dim K_STRED_POLOR_S_PRESAHOM_SPIRALY As KRUH = KRUZNICA_START_BODOM_A_STREDOM(B_START, P, False, SMER_HOD_RUC, 180)
            OUTPUT(OUTPUT.Length - 1).K = K_STRED_POLOR_S_PRESAHOM_SPIRALY
            OUTPUT(OUTPUT.Length - 1).START_P = B_START
            OUTPUT(OUTPUT.Length - 1).END_P = OPACNY_BOD_VYBERU_K(OUTPUT(OUTPUT.Length - 1).START_P, K_STRED_POLOR_S_PRESAHOM_SPIRALY)
            Dim Z_ZACIATKU_ZABERU As Double = VYSKY_HLBKY.START_Z - (VYSKY_HLBKY.UBYTOK_NA_ZABER * (I - 1))   '1 zaber realizovany naraz cely s musim spatnym vyjdenim (1.bod z BIN !!)
            OUTPUT(OUTPUT.Length - 1).START_P_Z_VALUE = Z_ZACIATKU_ZABERU
            OUTPUT(OUTPUT.Length - 1).END_P_Z_VALUE = Z_ZACIATKU_ZABERU - (VYSKY_HLBKY.UBYTOK_NA_ZABER / 2)

            ReDim Preserve OUTPUT(OUTPUT.Length - 1 + 1)
            OUTPUT(OUTPUT.Length - 1).JE_K = True                                       '2. zaber cely bez predosuvu
            OUTPUT(OUTPUT.Length - 1).JE_L = False
            Dim K_STRED_POLOR_S_PRESAHOM_SPIRALY_2 As KRUH = KRUZNICA_START_BODOM_A_STREDOM(B_END, P, False, SMER_HOD_RUC, 180)
            OUTPUT(OUTPUT.Length - 1).K = K_STRED_POLOR_S_PRESAHOM_SPIRALY_2
            OUTPUT(OUTPUT.Length - 1).START_P = B_END
            OUTPUT(OUTPUT.Length - 1).END_P = OPACNY_BOD_VYBERU_K(OUTPUT(OUTPUT.Length - 1).START_P, K_STRED_POLOR_S_PRESAHOM_SPIRALY_2)
            ' OUTPUT.Length - 2 is the arc just added for this pass, so the second arc continues
            ' from its end Z; in the example above, pass 3 goes from -5 to -6.
            Dim Z_KONCA_PRVEHO_OBLUKU As Double = OUTPUT(OUTPUT.Length - 2).END_P_Z_VALUE
            OUTPUT(OUTPUT.Length - 1).START_P_Z_VALUE = Z_KONCA_PRVEHO_OBLUKU
            OUTPUT(OUTPUT.Length - 1).END_P_Z_VALUE = Z_KONCA_PRVEHO_OBLUKU - (VYSKY_HLBKY.UBYTOK_NA_ZABER / 2)
        Next


        ' The leftover arc turns by 360 times the fraction of a step that remains: a leftover of 1
        ' with a step of 2 gives 180, and 0.5 gives 90. Because whole passes exist, its Z
        ' continues from the previous element's end.
        If (HU.POCET_CELYCH_ZABEROV <> 0) And (HU.ZVYSOK_DELENIA <> 0) Then

            Dim UHOL_ZVYSKU As Double = 360 * (HU.ZVYSOK_DELENIA / VYSKY_HLBKY.UBYTOK_NA_ZABER)

            ReDim Preserve OUTPUT(OUTPUT.Length - 1 + 1)
            OUTPUT(OUTPUT.Length - 1).JE_L = False
            OUTPUT(OUTPUT.Length - 1).JE_K = True
            OUTPUT(OUTPUT.Length - 1).K = KRUZNICA_START_BODOM_A_STREDOM(B_START, P, False, SMER_HOD_RUC, UHOL_ZVYSKU)
            OUTPUT(OUTPUT.Length - 1).START_P = B_START
            OUTPUT(OUTPUT.Length - 1).END_P = OPACNY_BOD_VYBERU_K(OUTPUT(OUTPUT.Length - 1).START_P, OUTPUT(OUTPUT.Length - 1).K)

            OUTPUT(OUTPUT.Length - 1).START_P_Z_VALUE = OUTPUT(OUTPUT.Length - 2).END_P_Z_VALUE
            OUTPUT(OUTPUT.Length - 1).END_P_Z_VALUE = OUTPUT(OUTPUT.Length - 1).START_P_Z_VALUE - HU.ZVYSOK_DELENIA

        End If

        ' With no whole passes there is no earlier element to read, so Z starts at START_Z.
        ' Example: START_Z 0, CIELOVA_Z -1.5 and step 2 give zero passes; if ZVYSOK_PO_DELENI
        ' returns 1.5, the angle is 270 and Z runs from 0 to -1.5.
        If (HU.POCET_CELYCH_ZABEROV = 0) And (HU.ZVYSOK_DELENIA <> 0) Then

            Dim UHOL_ZVYSKU As Double = 360 * (HU.ZVYSOK_DELENIA / VYSKY_HLBKY.UBYTOK_NA_ZABER)

            ReDim Preserve OUTPUT(OUTPUT.Length - 1 + 1)
            OUTPUT(OUTPUT.Length - 1).JE_L = False
            OUTPUT(OUTPUT.Length - 1).JE_K = True
            OUTPUT(OUTPUT.Length - 1).K = KRUZNICA_START_BODOM_A_STREDOM(B_START, P, False, SMER_HOD_RUC, UHOL_ZVYSKU)
            OUTPUT(OUTPUT.Length - 1).START_P = B_START
            OUTPUT(OUTPUT.Length - 1).END_P = OPACNY_BOD_VYBERU_K(OUTPUT(OUTPUT.Length - 1).START_P, OUTPUT(OUTPUT.Length - 1).K)

            OUTPUT(OUTPUT.Length - 1).START_P_Z_VALUE = VYSKY_HLBKY.START_Z
            OUTPUT(OUTPUT.Length - 1).END_P_Z_VALUE = VYSKY_HLBKY.START_Z - HU.ZVYSOK_DELENIA
        End If

        ' The two flat half-turns at CIELOVA_Z make one full circle at the final depth. They read
        ' the element before them, or start at B_START when a depth difference of zero leaves no
        ' descent arc.
        ReDim Preserve OUTPUT(OUTPUT.Length - 1 + 1)
        OUTPUT(OUTPUT.Length - 1).JE_K = True
        OUTPUT(OUTPUT.Length - 1).JE_L = False
        OUTPUT(OUTPUT.Length - 1).K = KRUZNICA_START_BODOM_A_STREDOM(If(OUTPUT.Length > 1, OUTPUT(OUTPUT.Length - 2).END_P, B_START), P, False, SMER_HOD_RUC, 180)
        OUTPUT(OUTPUT.Length - 1).START_P = If(OUTPUT.Length > 1, OUTPUT(OUTPUT.Length - 2).END_P, B_START)
        OUTPUT(OUTPUT.Length - 1).END_P = OPACNY_BOD_VYBERU_K(OUTPUT(OUTPUT.Length - 1).START_P, OUTPUT(OUTPUT.Length - 1).K)

        ' Z is set to CIELOVA_Z directly rather than read from the previous end. With START_Z 0,
        ' CIELOVA_Z -5 and step 2, the passes end at -2 and -4, a leftover of 1 ends at -5, and
        ' both flat arcs sit at -5.
        OUTPUT(OUTPUT.Length - 1).START_P_Z_VALUE = VYSKY_HLBKY.CIELOVA_Z
        OUTPUT(OUTPUT.Length - 1).END_P_Z_VALUE = VYSKY_HLBKY.CIELOVA_Z

        ReDim Preserve OUTPUT(OUTPUT.Length - 1 + 1)
        OUTPUT(OUTPUT.Length - 1).JE_K = True
        OUTPUT(OUTPUT.Length - 1).JE_L = False
        OUTPUT(OUTPUT.Length - 1).K = KRUZNICA_START_BODOM_A_STREDOM(OUTPUT(OUTPUT.Length - 2).END_P, P, False, SMER_HOD_RUC, 180)
        OUTPUT(OUTPUT.Length - 1).START_P = OUTPUT(OUTPUT.Length - 2).END_P
        OUTPUT(OUTPUT.Length - 1).END_P = OPACNY_BOD_VYBERU_K(OUTPUT(OUTPUT.Length - 1).START_P, OUTPUT(OUTPUT.Length - 1).K)

        OUTPUT(OUTPUT.Length - 1).START_P_Z_VALUE = VYSKY_HLBKY.CIELOVA_Z
        OUTPUT(OUTPUT.Length - 1).END_P_Z_VALUE = VYSKY_HLBKY.CIELOVA_Z

        If S_STARTOM_ZO_STREDU = True Then      'zapricinuje, ze rezna hlava prejde dva krat po rovnakej trajektorii 
            Dim SPOJNICA_SO_STREDOM As New OBJEKTY_PROFILU
            SPOJNICA_SO_STREDOM.JE_K = False
            SPOJNICA_SO_STREDOM.JE_L = True
            SPOJNICA_SO_STREDOM.START_P = P
            ' The lead-in runs from P to the first arc's start at that arc's start Z, so it stays
            ' flat and ends exactly where the first arc begins.
            SPOJNICA_SO_STREDOM.END_P = OUTPUT(0).START_P
            SPOJNICA_SO_STREDOM.START_P_Z_VALUE = OUTPUT(0).START_P_Z_VALUE
            SPOJNICA_SO_STREDOM.END_P_Z_VALUE = OUTPUT(0).START_P_Z_VALUE
            SPOJNICA_SO_STREDOM.K = Nothing
            SPOJNICA_SO_STREDOM.L = PRIAMKA_Z_DVOCH_BODOV(SPOJNICA_SO_STREDOM.START_P, SPOJNICA_SO_STREDOM.END_P)
            SPOJNICA_SO_STREDOM.NORMALA_LEFT = Nothing
            SPOJNICA_SO_STREDOM.NORMALA_RIGHT = Nothing
            SPOJNICA_SO_STREDOM.ZAREZANIA_WAVE = Nothing
            ' The prepend call returns an array that replaces OUTPUT, so index 0 is now the
            ' connector; the return branch below reads the last element, which this does not
            ' change.
            OUTPUT = PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_ZACIATOK_POLA_OBJEKTOV_PROFILU(OUTPUT, SPOJNICA_SO_STREDOM)

        End If

        ' The lead-out runs flat from the last element's END_P back to P at that element's end Z,
        ' which is CIELOVA_Z here.
        If S_NAVRATOM_DO_STREDU = True Then
            Dim SPOJNICA_SO_STREDOM As New OBJEKTY_PROFILU
            SPOJNICA_SO_STREDOM.JE_K = False
            SPOJNICA_SO_STREDOM.JE_L = True
            SPOJNICA_SO_STREDOM.START_P = OUTPUT(OUTPUT.Length - 1).END_P
            SPOJNICA_SO_STREDOM.END_P = P
            SPOJNICA_SO_STREDOM.START_P_Z_VALUE = OUTPUT(OUTPUT.Length - 1).END_P_Z_VALUE
            SPOJNICA_SO_STREDOM.END_P_Z_VALUE = OUTPUT(OUTPUT.Length - 1).END_P_Z_VALUE
            SPOJNICA_SO_STREDOM.K = Nothing
            SPOJNICA_SO_STREDOM.L = PRIAMKA_Z_DVOCH_BODOV(SPOJNICA_SO_STREDOM.START_P, SPOJNICA_SO_STREDOM.END_P)
            SPOJNICA_SO_STREDOM.NORMALA_LEFT = Nothing
            SPOJNICA_SO_STREDOM.NORMALA_RIGHT = Nothing
            SPOJNICA_SO_STREDOM.ZAREZANIA_WAVE = Nothing
            OUTPUT = PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(OUTPUT, SPOJNICA_SO_STREDOM)
        End If

        ' Colors and USED flags are set only after both connectors are in place, so the end flags
        ' land on the real ends of the final array. The first element gets START_P_USED False, the
        ' last gets END_P_USED False, and all others get both True. The two flat arcs are always
        ' added, so the array never has fewer than two elements here.
        For I = 0 To OUTPUT.Length - 1
            If OUTPUT(I).JE_K Then OUTPUT(I).K.farba_ciary = Color.Red
            If OUTPUT(I).JE_L Then OUTPUT(I).L.FARBA = Color.Red

            If I = 0 Then
                OUTPUT(I).START_P_USED = False
                OUTPUT(I).END_P_USED = True
            ElseIf I = (OUTPUT.Length - 1) Then
                OUTPUT(I).START_P_USED = True
                OUTPUT(I).END_P_USED = False
            Else
                OUTPUT(I).START_P_USED = True
                OUTPUT(I).END_P_USED = True
            End If
        Next
        Return OUTPUT
    End Function

    ''' <summary>
    ''' Returns POCIATOK moved by ABSOLUTNA_HODNOTA at angle UHOL, using COS_ALFA_ZMENENY and
    ''' SIN_ALFA_ZMENENY. A value that fails LEGITIMITA_DOUBLE becomes 0, and any distance below
    ''' 0.0001, including a negative one, returns POCIATOK itself with no offset.
    ''' </summary>
    Public Function BOD_V_ROVINE(ByVal POCIATOK As B, ByVal ABSOLUTNA_HODNOTA As Double, ByVal UHOL As Double) As B
        If LEGITIMITA_DOUBLE(ABSOLUTNA_HODNOTA) = False Then ABSOLUTNA_HODNOTA = 0.0
        If ABSOLUTNA_HODNOTA < 0.0001 Then Return POCIATOK
        Dim OUTPUT As New B
        OUTPUT.X = POCIATOK.X + COS_ALFA_ZMENENY(UHOL, ABSOLUTNA_HODNOTA)
        OUTPUT.Y = POCIATOK.Y + SIN_ALFA_ZMENENY(UHOL, ABSOLUTNA_HODNOTA)
        Return OUTPUT
    End Function

    ''' <summary>
    ''' Builds a ray from POCIATOK at UHOL + POCIATOK.Uhol and a line offset by X, and returns what
    ''' priesecnik gives for the two. For POCIATOK.Uhol = 0, the line is built directly through (X0
    ''' + X, Y0 + 10) and (X0 + X, Y0 - 10); for example, origin (0,0) with X 5 gives (5,10) and
    ''' (5,-10).
    ''' </summary>
    Public Function BOD_V_ROVINE__UHOL__X_SIDE(ByVal POCIATOK As B, ByVal X As Double, ByVal UHOL As Double) As B
        ' When POCIATOK.Uhol is 0, an angle of 90 or 270 makes the ray run along the constant-X
        ' line, so the angle is moved 0.01 away after a message.
        If DVE_HODNOTY_ROVNOST(UHOL, 90.0, 0.001) = True Then
            MsgBox(PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NEPLATNA_HODNOTA_X)
            UHOL = 90.01
        End If
        If DVE_HODNOTY_ROVNOST(UHOL, 270.0, 0.001) = True Then
            MsgBox(PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NEPLATNA_HODNOTA_X)
            UHOL = 270.01
        End If
        Dim PRIAMKA_Z_DVOCH_BODOV_X1 As New USECKA
        Dim K_Y_1 As New B
        Dim K_Y_2 As New B
        If POCIATOK.Uhol = 0 Then
            K_Y_1.X = POCIATOK.X + X
            K_Y_1.Y = POCIATOK.Y + 10
            K_Y_2.X = POCIATOK.X + X
            K_Y_2.Y = POCIATOK.Y - 10
            GoTo deklarace_nasledujici
        End If

        ' BOD_V_ROVINE returns POCIATOK itself for distances below 0.0001, which would give a
        ' zero-length helper segment, so an X matching 0.0001 within 0.001 is replaced by 0.001.
        If DVE_HODNOTY_ROVNOST(X, 0.0001, 0.001) = True Then X = 0.001
        Dim PRIAMKA_Z_DVOCH_BODOV_ALFA_ZMENENA As USECKA = PRIAMKA_Z_DVOCH_BODOV(POCIATOK, BOD_V_ROVINE(POCIATOK, 50, POCIATOK.Uhol + UHOL))
        Dim UHOL_POMOCNY As Double = 0.0
        If X > 0 Then UHOL_POMOCNY = POCIATOK.Uhol
        ' A negative X turns the helper direction by 180 degrees and makes X positive, because
        ' BOD_V_ROVINE would otherwise return the origin for a negative distance.
        If X < 0 Then
            UHOL_POMOCNY = POCIATOK.Uhol + 180
            X = X * -1
        End If
        Dim PRIAMKA_Z_DVOCH_BODOV_POMOCNA As USECKA = PRIAMKA_Z_DVOCH_BODOV(POCIATOK, BOD_V_ROVINE(POCIATOK, X, UHOL_POMOCNY))
        ' The two endpoints of the KOLMICA result become the offset line that is used after the
        ' label.
        Dim HU_POMOCNA As USECKA = KOLMICA(PRIAMKA_Z_DVOCH_BODOV_POMOCNA, False, True, False, False, False, False, 20, 0, 2)
        K_Y_1 = PARAMETER_L_X1Y1(HU_POMOCNA)
        K_Y_2 = PARAMETER_L_X2Y2(HU_POMOCNA)

deklarace_nasledujici:
        PRIAMKA_Z_DVOCH_BODOV_X1 = PRIAMKA_Z_DVOCH_BODOV(K_Y_1, K_Y_2)

        Dim PRIAMKA_Z_DVOCH_BODOV_ALFA_ZMENENA_2 As New USECKA
        Dim BOD_STRED As B = POCIATOK
        ' The ray uses the absolute angle UHOL + POCIATOK.Uhol, the same value the 90/270
        ' adjustment above protects.
        Dim BOD_X_ALFA_ZMENENY_NOVY As B = BOD_V_ROVINE(POCIATOK, 10.0, UHOL + POCIATOK.Uhol)
        PRIAMKA_Z_DVOCH_BODOV_ALFA_ZMENENA_2 = PRIAMKA_Z_DVOCH_BODOV(BOD_STRED, BOD_X_ALFA_ZMENENY_NOVY)


        BOD_V_ROVINE__UHOL__X_SIDE = priesecnik(PRIAMKA_Z_DVOCH_BODOV_X1, PRIAMKA_Z_DVOCH_BODOV_ALFA_ZMENENA_2)
    End Function

    ''' <summary>
    ''' Mirrors the X version for an offset Y. For POCIATOK.Uhol = 0 the line runs through (X0 + 10,
    ''' Y0 + Y) and (X0 - 10, Y0 + Y). Otherwise a helper of length Y along POCIATOK.Uhol + 90, or +
    ''' 270 with Y made positive when negative, is passed to KOLMICA, and that line meets the ray in
    ''' priesecnik.
    ''' </summary>
    Public Function BOD_V_ROVINE__UHOL__Y_SIDE(ByVal POCIATOK As B, ByVal Y As Double, ByVal UHOL As Double) As B
        ' At 0 and 180 degrees the ray runs parallel to the constant-Y line, so the angle is
        ' moved slightly off that value.
        If DVE_HODNOTY_ROVNOST(UHOL, 0.0, 0.001) = True Then
            MsgBox(PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NEPLATNA_HODNOTA_Y)
            UHOL = 0.01
        End If
        If DVE_HODNOTY_ROVNOST(UHOL, 180.0, 0.001) = True Then
            MsgBox(PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NEPLATNA_HODNOTA_Y)
            UHOL = 180.01
        End If


        Dim PRIAMKA_Z_DVOCH_BODOV_X2 As New USECKA
        Dim K_X_1 As New B
        Dim K_X_2 As New B
        If POCIATOK.Uhol = 0 Then
            K_X_1.X = POCIATOK.X + 10
            K_X_1.Y = POCIATOK.Y + Y
            K_X_2.X = POCIATOK.X - 10
            K_X_2.Y = POCIATOK.Y + Y
            GoTo deklarace_nasledujici
        End If

        ' This is the same 0.001 substitution as in the X version, so the helper segment never
        ' collapses to POCIATOK.
        If DVE_HODNOTY_ROVNOST(Y, 0.0001, 0.001) = True Then Y = 0.001
        Dim PRIAMKA_Z_DVOCH_BODOV_ALFA_ZMENENA As USECKA = PRIAMKA_Z_DVOCH_BODOV(POCIATOK, BOD_V_ROVINE(POCIATOK, 50, POCIATOK.Uhol + UHOL))
        Dim UHOL_POMOCNY As Double = 0.0
        If Y > 0 Then UHOL_POMOCNY = POCIATOK.Uhol + 90
        If Y < 0 Then
            UHOL_POMOCNY = POCIATOK.Uhol + 270
            Y = Y * -1
        End If
        Dim PRIAMKA_Z_DVOCH_BODOV_POMOCNA As USECKA = PRIAMKA_Z_DVOCH_BODOV(POCIATOK, BOD_V_ROVINE(POCIATOK, Y, UHOL_POMOCNY))
        Dim HU_POMOCNA As USECKA = KOLMICA(PRIAMKA_Z_DVOCH_BODOV_POMOCNA, False, True, False, False, False, False, 20, 0, 2)
        K_X_1 = PARAMETER_L_X1Y1(HU_POMOCNA)
        K_X_2 = PARAMETER_L_X2Y2(HU_POMOCNA)

deklarace_nasledujici:
        PRIAMKA_Z_DVOCH_BODOV_X2 = PRIAMKA_Z_DVOCH_BODOV(K_X_1, K_X_2)

        Dim PRIAMKA_Z_DVOCH_BODOV_ALFA_ZMENENA_2 As New USECKA
        Dim BOD_STRED As B = POCIATOK
        Dim BOD_X_ALFA_ZMENENY_NOVY As B = BOD_V_ROVINE(POCIATOK, 10.0, UHOL + POCIATOK.Uhol)
        PRIAMKA_Z_DVOCH_BODOV_ALFA_ZMENENA_2 = PRIAMKA_Z_DVOCH_BODOV(BOD_STRED, BOD_X_ALFA_ZMENENY_NOVY)


        BOD_V_ROVINE__UHOL__Y_SIDE = priesecnik(PRIAMKA_Z_DVOCH_BODOV_X2, PRIAMKA_Z_DVOCH_BODOV_ALFA_ZMENENA_2)
    End Function

    ''' <summary>
    ''' Splits the depth START_Z - CIELOVA_Z into whole steps of UBYTOK_NA_ZABER, truncated toward
    ''' zero, plus the remainder from ZVYSOK_PO_DELENI. It also returns three absolute distances
    ''' between PREJAZD, START_Z and CIELOVA_Z. Example: START_Z 0, CIELOVA_Z -5, step 2 and PREJAZD
    ''' 10 give 2 whole passes and distances 10, 15 and 5.
    ''' </summary>
    Public Function VYSKY_A_HLBKY_VYPOCET(ByVal VYSKY_HLBKY As VYSKY_HLBKY) As VYSKY_HLBKY_VYSLEDOK

        Dim LU As LEGITIMITA_UROVNI_Z_STR = LEGITIMITA_UROVNI_Z(VYSKY_HLBKY)                         'legitimitny check vstupov
        ' Both checks only show a message; execution continues with the same inputs afterwards.
        If LU.LEGITIMITA = False Then MsgBox("Kritická chyba! Ktomuto by vôbec nemalo dôjsť!" & Environment.NewLine &
                                             Environment.NewLine & "Do tejto funkcie nesmú biť vkladané nelegitimne parametre!")

        If (LU.LEGITIMITA = True) And (LU.ZABER_JE_NULOVY = True) Then MsgBox("Kritická chyba! Ktomuto by vôbec nemalo dôjsť!" & Environment.NewLine &
                                                                              Environment.NewLine & "Do tejto funkcie nesmú biť vkladané nelegitimne parametre!" &
                                                                              Environment.NewLine & Environment.NewLine & "Nulová hlbka záberu nieje legitimna vstupná hodnota!")


        ' zavedenie pomocnych lokalnych premennych
        Dim START_Z As Double = VYSKY_HLBKY.START_Z
        Dim CIELOVA_Z As Double = VYSKY_HLBKY.CIELOVA_Z
        Dim UBYTOK_NA_ZABER As Double = VYSKY_HLBKY.UBYTOK_NA_ZABER

        'podstata algoritmu
        Dim DELTA_Z As Double = START_Z + (CIELOVA_Z * -1)
        Dim ZVYSOK_PO_DELENI_DELTA_Z_S_PREDSUVOM As Double = ZVYSOK_PO_DELENI(DELTA_Z, UBYTOK_NA_ZABER)
        ' A zero step divides to Infinity or NaN, and CInt of either throws OverflowException
        ' after the message above.
        Dim POCET_CELYCH_ZABEROV As Integer = CInt(Math.Truncate(DELTA_Z / UBYTOK_NA_ZABER))

        'vyhodnocovanie pomocnych premennych
        Dim OUTPUT_PREMENNA As VYSKY_HLBKY_VYSLEDOK
        OUTPUT_PREMENNA.POCET_CELYCH_ZABEROV = POCET_CELYCH_ZABEROV
        OUTPUT_PREMENNA.ZVYSOK_DELENIA = ZVYSOK_PO_DELENI_DELTA_Z_S_PREDSUVOM

        'pomocne vypocty
        Dim DELTA_START_Z_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA As Double = VYSKY_HLBKY.PREJAZD - VYSKY_HLBKY.START_Z
        ' Each difference is made non-negative, so the order of PREJAZD and the two levels does
        ' not change the reported distances.
        If DELTA_START_Z_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA < 0 Then DELTA_START_Z_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA *= -1

        Dim DELTA_CIELOVA_Z_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA As Double = VYSKY_HLBKY.PREJAZD - VYSKY_HLBKY.CIELOVA_Z
        If DELTA_CIELOVA_Z_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA < 0 Then DELTA_CIELOVA_Z_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA *= -1

        Dim DELTA_CIELOVA_Z_OD_Z_START_VZDY_KLADNA_HODNOTA As Double = VYSKY_HLBKY.START_Z - VYSKY_HLBKY.CIELOVA_Z
        If DELTA_CIELOVA_Z_OD_Z_START_VZDY_KLADNA_HODNOTA < 0 Then DELTA_CIELOVA_Z_OD_Z_START_VZDY_KLADNA_HODNOTA *= -1

        Dim PREBYTOCNY_UBYTOK_SRUBOVICE As Boolean = False
        If DELTA_CIELOVA_Z_OD_Z_START_VZDY_KLADNA_HODNOTA < UBYTOK_NA_ZABER Then PREBYTOCNY_UBYTOK_SRUBOVICE = True


        'zapis navratovych hodnôt funkcie
        OUTPUT_PREMENNA.INKREMENTALNE_Z_START_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA = DELTA_START_Z_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA
        OUTPUT_PREMENNA.INKREMENTALNE_Z_CIELOVA_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA = DELTA_CIELOVA_Z_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA
        OUTPUT_PREMENNA.INKREMENTALNE_Z_CIELOVA_OD_Z_STARTU_VZDY_KLADNA_HODNOTA = DELTA_CIELOVA_Z_OD_Z_START_VZDY_KLADNA_HODNOTA

        Return OUTPUT_PREMENNA
    End Function

End Class
