' Builds a circular arc through three picked points and hands out unique integer IDs for the
' form's point, line and circle arrays. The menu handler resets the shared fields that the
' three-point form then works with. OBLUK_TROMA_BODMI turns three points plus a tolerance into one
' VYSTUP_OBLUK_TROMA_BODMI holding the circle, each construction line, the turn direction, the
' over-180-degree flag and the validity flags. For IDs, each PRIPOJ sub asks
' GENERUJ_N_POCET_OSEMIENSTNYCH_CISEL_KTORE_NIESU_V_PRVKOCH_BPK for fresh numbers and appends the
' new elements to BOD, PRIAMKA or KRUZNICA. That generator takes the current IDs from
' VSETKY_ID_BPK, which first runs KONTROLA_VSETKYCH_ID over the same three arrays.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO
Imports System.Management
Imports System.Math
Imports System.Runtime.CompilerServices
Imports System.Threading.Thread
Imports System.Windows
Imports System.Xml.Serialization


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared state of the three-point arc form. The menu handler sets this flag and the next one
    ''' to True and resets the rest. The point fields stay as new empty points, with their
    ''' _DEFINOVANY flags False, until points are defined.
    ''' </summary>
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU As Boolean
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD As String
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD_DEFINOVANY As Boolean
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD_DEFINOVANY As Boolean
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD_DEFINOVANY As Boolean
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD As B 'Nastavi podla definicie geo bodu na hracej plohe
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD As B 'Nastavi podla definicie geo bodu na hracej plohe
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD As B 'Nastavi podla definicie geo bodu na hracej plohe
    ''' <summary>
    ''' Holds the arc result for the form; the menu handler replaces it with a fresh empty
    ''' VYSTUP_OBLUK_TROMA_BODMI, so a result from an earlier use does not carry over into a
    ''' reopened form.
    ''' </summary>
    Public FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK As VYSTUP_OBLUK_TROMA_BODMI

    ''' <summary>
    ''' Opening the tool always starts clean. All three points are marked undefined and replaced
    ''' with new B values before the form is shown, so points picked in a previous session cannot
    ''' end up in the next arc.
    ''' </summary>
    Private Sub KružnicaTromaBodmiNaOblukuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KružnicaTromaBodmiNaOblukuToolStripMenuItem.Click
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU = True
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_FORMULAR_ZOBRAZENY = True
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD = "" ' Definuj_bod Nastavi po kliknuti na labl ktory DEFINUJE BOD

        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD_DEFINOVANY = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD = New B
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD_DEFINOVANY = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD = New B
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD_DEFINOVANY = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD = New B
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK = New VYSTUP_OBLUK_TROMA_BODMI()

        ' Show opens the form without blocking, so this handler returns at once and the fields
        ' above stay in use while the form is open.
        Form_kruznica_troma_bodmi_na_obluku.Show()

    End Sub

    ''' <summary>
    ''' The circle center is taken as the crossing of the lines KOLMICA returns for the chords
    ''' CENTER_P–START_P and CENTER_P–END_P, and the radius is that center's distance to START_P.
    ''' Direction and the over-180 flag are then found by rebuilding candidate points from START_P
    ''' and testing which one lands, within TOLERANCIA, on CENTER_P or on the center.
    ''' </summary>
    Function OBLUK_TROMA_BODMI(ByVal START_P As B, ByVal CENTER_P As B, ByVal END_P As B, ByVal TOLERANCIA As Double) As VYSTUP_OBLUK_TROMA_BODMI ' Kruhovy_oluk polomer K1 vytvorena kruznicou
        Dim ZADANE_P1 As B 'Parameter P1 definuje definicny bode na kruznici
        Dim ZADANE_P2 As B 'Parameter P2 definuje 2 definicny bode na kruznici
        Dim ZADANE_P3 As B 'Parameter P3 definuje 3 definicny bode na kruznici
        Dim KRUZNICA_K1 As USECKA 'Udava polomer kruznice K1 ako Dlzka Usecky
        Dim PRIAMKA_L1 As USECKA 'Udava priamku ktora prechadza START_P a CENTER_P
        Dim PRIAMKA_L2 As USECKA 'Udava priamku ktora prechadza CENTER_P a END_P
        Dim KOLMA_PRIAMKA_K1 As USECKA 'Udava kolmu priamku na priamku kolmica z Poslednym definovanym bodom 3tim definovanym bodom proti smeru hodin. ruciciek
        Dim KOLMA_PRIAMKA_K2 As USECKA 'Udava kolmu priamku na priamku kolmica z Poslednym definovanym bodom 3tim definovanym bodom proti smeru hodin. ruciciek
        Dim PRIESECNIK_A As B
        Dim VYSLEDOK_KRUH_K As KRUH
        Dim Uhol_Radiany As Double
        ' Every member of the result is preset to a new object or False, so the caller gets filled
        ' fields even for members that no later step overwrites.
        Dim VYSLEDOK_OBLUK_TROMA_BODMI As New VYSTUP_OBLUK_TROMA_BODMI
        VYSLEDOK_OBLUK_TROMA_BODMI.K = New KRUH
        VYSLEDOK_OBLUK_TROMA_BODMI.K_POMOCNA = New KRUH
        VYSLEDOK_OBLUK_TROMA_BODMI.SPOJNICA_START_A_END = New USECKA
        VYSLEDOK_OBLUK_TROMA_BODMI.L1 = New USECKA
        VYSLEDOK_OBLUK_TROMA_BODMI.L2 = New USECKA
        VYSLEDOK_OBLUK_TROMA_BODMI.KOLMICA_NA_L1 = New USECKA
        VYSLEDOK_OBLUK_TROMA_BODMI.KOLMICA_NA_L2 = New USECKA
        VYSLEDOK_OBLUK_TROMA_BODMI.PRIESECNIK = New B
        VYSLEDOK_OBLUK_TROMA_BODMI.NORMALOVY_VEKTOR_SMERU_PLUS = New USECKA
        VYSLEDOK_OBLUK_TROMA_BODMI.NORMALOVY_VEKTOR_SMERU_MINUS = New USECKA
        VYSLEDOK_OBLUK_TROMA_BODMI.NORMALOVY_VEKTOR_VELKOSTI_K_PODLA_SMERU = New USECKA
        VYSLEDOK_OBLUK_TROMA_BODMI.VYSLEDNA_K_VACSIA_AKO_180ST = False
        VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_START_P__CENTER_P__NA_SEBE = False
        VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_START_P__END_P__NA_SEBE = False
        VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_CENTER_P__END_P__NA_SEBE = False
        VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_STREDOVY_BOD_OBLUKU_NA_SPOJNICI = False
        VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA = False
        Dim START_P_END_P As USECKA
        'Zist ci CENTER_P Bod OBLUKU Leze nazaklade urcenia 2 usecka START END na usecke
        START_P_END_P = PRIAMKA_Z_DVOCH_BODOV(START_P, END_P)
        ' The START_P–END_P chord is kept in the result; it is also the line on which the middle
        ' point is tested for collinearity at the end.
        VYSLEDOK_OBLUK_TROMA_BODMI.SPOJNICA_START_A_END = START_P_END_P
        Dim L1_START_P_CENTER_P As USECKA
        Dim L2_CENTER_P_END_P As USECKA

        ' Both chords start at CENTER_P, the point between the two ends of the arc, so their two
        ' lines from KOLMICA meet at the point equally far from all three inputs.
        L1_START_P_CENTER_P = PRIAMKA_Z_DVOCH_BODOV(CENTER_P, START_P)
        L2_CENTER_P_END_P = PRIAMKA_Z_DVOCH_BODOV(CENTER_P, END_P)
        Dim KOLMICA_ATR As USECKA
        Dim KOLMICA_ATR1 As USECKA
        ' Both calls pass identical settings, so the two lines are built the same way from their
        ' chords, and only their crossing point is used further.
        KOLMICA_ATR = KOLMICA(L1_START_P_CENTER_P, False, False, True, False, False, False, 20, 0, 2)
        KOLMICA_ATR1 = KOLMICA(L2_CENTER_P_END_P, False, False, True, False, False, False, 20, 0, 2)
        'Vypocitaj velkost K Kruhu
        PRIESECNIK_A = priesecnik(KOLMICA_ATR, KOLMICA_ATR1)
        ' K_POMOCNA is a full auxiliary circle (start angle 0, spread 360) through the three
        ' points, stored next to the actual arc K.
        VYSLEDOK_OBLUK_TROMA_BODMI.K_POMOCNA.START_UHOL = 0
        VYSLEDOK_OBLUK_TROMA_BODMI.K_POMOCNA.rozstupovy_uhol = 360
        VYSLEDOK_OBLUK_TROMA_BODMI.K_POMOCNA.X = PRIESECNIK_A.X
        VYSLEDOK_OBLUK_TROMA_BODMI.K_POMOCNA.Y = PRIESECNIK_A.Y
        VYSLEDOK_OBLUK_TROMA_BODMI.K_POMOCNA.Polomer = DLZKA_USECKY(PRIESECNIK_A, START_P)
        Dim L1_KOLMICA As USECKA
        Dim L2_KOLMICA As USECKA
        ' These segments run from each chord's midpoint to the found center and are only stored in
        ' the result. The lines from KOLMICA above are what located the center.
        L1_KOLMICA = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_STRED_PRIAMKY(L1_START_P_CENTER_P), PRIESECNIK_A)
        L2_KOLMICA = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_STRED_PRIAMKY(L2_CENTER_P_END_P), PRIESECNIK_A)
        VYSLEDOK_OBLUK_TROMA_BODMI.KOLMICA_NA_L1 = L1_KOLMICA
        VYSLEDOK_OBLUK_TROMA_BODMI.KOLMICA_NA_L2 = L2_KOLMICA
        Dim SPOJNICA_START_P_CENTER_P_UHOL As Double
        ' The reference angle comes from the START_P–END_P chord; every candidate vector below is
        ' rotated away from this angle.
        SPOJNICA_START_P_CENTER_P_UHOL = uhol_vektora_v_rovine360(START_P_END_P)
        Dim DLZKA_S As Double
        Dim SKALAR_S As Double
        DLZKA_S = DLZKA_USECKY(START_P, CENTER_P)
        ' SKALAR_S is added to and subtracted from an angle, so it acts as an angle here. The two
        ' candidates below apply that rotation in each direction at length equal to the
        ' START_P–CENTER_P distance, and the tests below check which one ends on CENTER_P.
        SKALAR_S = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(END_P, CENTER_P, START_P)
        Dim NORMAL_VEKTOR_PLUS As USECKA
        Dim NORMAL_VEKTOR_MINUS As USECKA
        NORMAL_VEKTOR_PLUS = New USECKA()
        NORMAL_VEKTOR_PLUS.Nazov = "NORMALOVY_VEKTOR_SMERU_PLUS"
        NORMAL_VEKTOR_PLUS.X1 = START_P.X
        NORMAL_VEKTOR_PLUS.Y1 = START_P.Y
        NORMAL_VEKTOR_PLUS.X2 = START_P.X + COS_ALFA_ZMENENY(SPOJNICA_START_P_CENTER_P_UHOL + SKALAR_S, DLZKA_S)
        NORMAL_VEKTOR_PLUS.Y2 = START_P.Y + SIN_ALFA_ZMENENY(SPOJNICA_START_P_CENTER_P_UHOL + SKALAR_S, DLZKA_S)
        NORMAL_VEKTOR_MINUS = New USECKA()
        NORMAL_VEKTOR_MINUS.Nazov = "NORMALOVY_VEKTOR_SMERU_MINUS"
        NORMAL_VEKTOR_MINUS.X1 = START_P.X
        NORMAL_VEKTOR_MINUS.Y1 = START_P.Y
        NORMAL_VEKTOR_MINUS.X2 = START_P.X + COS_ALFA_ZMENENY(SPOJNICA_START_P_CENTER_P_UHOL - SKALAR_S, DLZKA_S)
        NORMAL_VEKTOR_MINUS.Y2 = START_P.Y + SIN_ALFA_ZMENENY(SPOJNICA_START_P_CENTER_P_UHOL - SKALAR_S, DLZKA_S)
        VYSLEDOK_OBLUK_TROMA_BODMI.NORMALOVY_VEKTOR_SMERU_PLUS = NORMAL_VEKTOR_PLUS
        VYSLEDOK_OBLUK_TROMA_BODMI.NORMALOVY_VEKTOR_SMERU_MINUS = NORMAL_VEKTOR_MINUS
        Dim SMER_HOD_RUC As Boolean
        SMER_HOD_RUC = False
        ' If both tests pass, the second one wins and SMER_HOD_RUC ends False; if neither passes,
        ' it also stays False. So False is the fallback direction.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(CENTER_P, PARAMETER_L_X2Y2(NORMAL_VEKTOR_PLUS), TOLERANCIA) = True Then SMER_HOD_RUC = True
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(CENTER_P, PARAMETER_L_X2Y2(NORMAL_VEKTOR_MINUS), TOLERANCIA) = True Then SMER_HOD_RUC = False
        VYSLEDOK_OBLUK_TROMA_BODMI.SMER_HOD_RUC = SMER_HOD_RUC 'Zapis Premennej do triedy pre ucely derpikovania
        Dim SMERODATNA_DLZKA As Double
        Dim SKALAR_P As Double
        Dim OBLUK_SIRKA_PRIESECNIK As Double
        ' Same rotation test, now aimed from START_P at the circle center: the angle's sign
        ' follows SMER_HOD_RUC. If the rebuilt endpoint lands on PRIESECNIK_A within tolerance,
        ' the arc is flagged as wider than 180 degrees.
        SMERODATNA_DLZKA = DLZKA_USECKY(START_P, PRIESECNIK_A)
        SKALAR_P = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(END_P, PRIESECNIK_A, START_P)
        OBLUK_SIRKA_PRIESECNIK = 0
        If SMER_HOD_RUC = True Then OBLUK_SIRKA_PRIESECNIK = SKALAR_P
        If SMER_HOD_RUC = False Then OBLUK_SIRKA_PRIESECNIK = SKALAR_P * -1
        Dim NORMAL_VEKTOR_VEL_PRIESECNIK_K As USECKA 'dlzka od areoDromu start po svoj stred
        NORMAL_VEKTOR_VEL_PRIESECNIK_K = New USECKA()
        NORMAL_VEKTOR_VEL_PRIESECNIK_K.Nazov = "NORMALOVY_VEKTOR_VELKOSTI_K_PODLA_SMERU"
        NORMAL_VEKTOR_VEL_PRIESECNIK_K.X1 = START_P.X
        NORMAL_VEKTOR_VEL_PRIESECNIK_K.Y1 = START_P.Y
        NORMAL_VEKTOR_VEL_PRIESECNIK_K.X2 = START_P.X + COS_ALFA_ZMENENY(SPOJNICA_START_P_CENTER_P_UHOL + OBLUK_SIRKA_PRIESECNIK, SMERODATNA_DLZKA)
        NORMAL_VEKTOR_VEL_PRIESECNIK_K.Y2 = START_P.Y + SIN_ALFA_ZMENENY(SPOJNICA_START_P_CENTER_P_UHOL + OBLUK_SIRKA_PRIESECNIK, SMERODATNA_DLZKA)
        VYSLEDOK_OBLUK_TROMA_BODMI.NORMALOVY_VEKTOR_VELKOSTI_K_PODLA_SMERU = NORMAL_VEKTOR_VEL_PRIESECNIK_K
        Dim VYSLEDNA_K_VACSIE_180ST As Boolean
        VYSLEDNA_K_VACSIE_180ST = False
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2(NORMAL_VEKTOR_VEL_PRIESECNIK_K), PRIESECNIK_A, TOLERANCIA) = True Then
            VYSLEDNA_K_VACSIE_180ST = True
        Else
            VYSLEDNA_K_VACSIE_180ST = False
        End If
        VYSLEDOK_OBLUK_TROMA_BODMI.VYSLEDNA_K_VACSIA_AKO_180ST = VYSLEDNA_K_VACSIE_180ST
        Dim K_KRUH_UHOL As Double
        K_KRUH_UHOL = 0
        Dim UHOL_A As Double
        Dim UHOL_B As Double
        ' Sweep angle. For a short arc it is the START_P–CENTER_P value plus the CENTER_P–END_P
        ' value, both taken with the center as origin. For a long arc it is 360 minus the
        ' START_P–END_P value; for example, a value of 100 gives a sweep of 260.
        UHOL_A = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(START_P, CENTER_P, PRIESECNIK_A)
        UHOL_B = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(CENTER_P, END_P, PRIESECNIK_A)
        If VYSLEDNA_K_VACSIE_180ST = True Then K_KRUH_UHOL = (360 - SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(START_P, END_P, PRIESECNIK_A))
        If VYSLEDNA_K_VACSIE_180ST = False Then K_KRUH_UHOL = UHOL_A + UHOL_B

        VYSLEDOK_KRUH_K = New KRUH()
        ' The arc starts at START_P, turns around PRIESECNIK_A in direction SMER_HOD_RUC, and
        ' spans K_KRUH_UHOL.
        VYSLEDOK_KRUH_K = KRUZNICA_START_BODOM_A_STREDOM(START_P, PRIESECNIK_A, False, SMER_HOD_RUC, K_KRUH_UHOL)
        VYSLEDOK_OBLUK_TROMA_BODMI.K = VYSLEDOK_KRUH_K
        Dim LEGITIMITA As Boolean
        LEGITIMITA = False
        'Legitimita Centralneho Bodu na spojnici bodu START_P az END_P
        Dim BOD_NA_L1_START_P_END_P As BOD_NA_L
        ' The validity checks run only after all the geometry, so K and the construction lines are
        ' filled in even for bad input; read LEGITIMITA before relying on K.
        BOD_NA_L1_START_P_END_P = BOD_NA_PRIAMKE(CENTER_P, START_P_END_P)
        If BOD_NA_L1_START_P_END_P.VERIFIKATOR = True Then
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_STREDOVY_BOD_OBLUKU_NA_SPOJNICI = True
        Else
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_STREDOVY_BOD_OBLUKU_NA_SPOJNICI = False
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(START_P, CENTER_P, TOLERANCIA) = True Then
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_START_P__CENTER_P__NA_SEBE = True
        Else
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_START_P__CENTER_P__NA_SEBE = False
        End If
        '---------------------------------------------------
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(CENTER_P, END_P, TOLERANCIA) = True Then
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_CENTER_P__END_P__NA_SEBE = True
        Else
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_CENTER_P__END_P__NA_SEBE = False
        End If
        '------------------------------------------------
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(START_P, END_P, TOLERANCIA) = True Then
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_START_P__END_P__NA_SEBE = True
        Else
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_START_P__END_P__NA_SEBE = False
        End If
        '-------------------------------------------------
        If VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_STREDOVY_BOD_OBLUKU_NA_SPOJNICI = True Or VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_START_P__CENTER_P__NA_SEBE = True Or _
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_CENTER_P__END_P__NA_SEBE = True Or VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA_START_P__END_P__NA_SEBE = True Then
            ' A single failure makes the arc invalid: the middle point lying on the START_P–END_P
            ' line, or any two points within TOLERANCIA of each other. LEGITIMITA is True only in
            ' the Else branch, when all four flags are False.
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA = False
        Else
            VYSLEDOK_OBLUK_TROMA_BODMI.LEGITIMITA = True
        End If

        Return VYSLEDOK_OBLUK_TROMA_BODMI
    End Function

    ''' <summary>
    ''' Tests each point against K and keeps its position in P as INDEX, so callers can map each
    ''' result back to its input. The result has exactly P.Length entries, and an empty P gives an
    ''' empty array.
    ''' </summary>
    Function BODY_NA_KRUZNICI(ByVal K As KRUH, ByVal P() As B) As BOD_INDEX_JUMPER()
        Dim VYSLEDOK() As BOD_INDEX_JUMPER = {} '1=nad in bod leze ; 0= cely obluk polomer K1 lezi nad in Bodom ; -1 = cely obluk polomer K1 lezi pod in Bodom
        For i1 = 0 To P.Length - 1 Step 1
            ' The array grows by one element per point through ReDim Preserve, which copies it
            ' each time.
            ReDim Preserve VYSLEDOK(VYSLEDOK.Length - 1 + 1)
            VYSLEDOK(VYSLEDOK.Length - 1).BOD = P(i1)
            VYSLEDOK(VYSLEDOK.Length - 1).INDEX = i1
            VYSLEDOK(VYSLEDOK.Length - 1).JUMPER = BOD_NA_OBLUKU_ARC(P(i1), K)
        Next
        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Reports duplicate IDs among all points, lines and circles by scanning BOD, PRIAMKA and
    ''' KRUZNICA. Each element is compared with every other element of its own kind and with every
    ''' element of the other two kinds. Because both orders are visited, each clash is listed twice:
    ''' a point at index 2 and a line at index 5 with the same ID produce "Zhoda BOD_PRIAMKA[2] [5]"
    ''' and later "Zhoda PRIAMKA_BOD[5] [2]".
    ''' </summary>
    Function KONTROLA_VSETKYCH_ID(ByVal B() As B, ByVal L() As USECKA, ByVal K() As KRUH) As VYSTUP_KONTROLY_ID
        Dim VYSLEDOK As New VYSTUP_KONTROLY_ID
        VYSLEDOK.KONTROLNY_RETAZEC = ""
        VYSLEDOK.JE_CHYBA = False
        Dim KONTROLNY_RETAZEC As String = ""

        ' Starts at -1 and rises by one for each reported match, so it stays -1 only when no
        ' duplicate was found; JE_CHYBA is set from this test.
        Dim KONTROLNY_RETAZEC_DLZKA = -1

        For i1 = 0 To BOD.Length - 1 Step 1 'ID_1 Loopuje
            Dim ID_1 As Integer
            ID_1 = BOD(i1).ID
            For i2 = 0 To BOD.Length - 1 Step 1 ' ID_2 Loopuje
                ' Skips comparing an element with itself, which would always match.
                If i1 = i2 Then GoTo Nebudem_KONTROLOVAT_TOT_ISTE_CISLO_BOD
                If ID_1 = BOD(i2).ID Then
                    KONTROLNY_RETAZEC = KONTROLNY_RETAZEC & "Zhoda BOD_BOD[" & i1 & "] " & " [" & i2 & "]" & Environment.NewLine
                    KONTROLNY_RETAZEC_DLZKA = KONTROLNY_RETAZEC_DLZKA + 1
                End If
Nebudem_KONTROLOVAT_TOT_ISTE_CISLO_BOD:
            Next

            For i2 = 0 To PRIAMKA.Length - 1 Step 1 ' ID_2 Loopuje
                If ID_1 = PRIAMKA(i2).ID Then

                    KONTROLNY_RETAZEC = KONTROLNY_RETAZEC & "Zhoda BOD_PRIAMKA[" & i1 & "] " & "[" & i2 & "]" & Environment.NewLine
                    KONTROLNY_RETAZEC_DLZKA = KONTROLNY_RETAZEC_DLZKA + 1
                End If
            Next

            For i2 = 0 To KRUZNICA.Length - 1 Step 1 ' ID_2 Loopuje
                If ID_1 = KRUZNICA(i2).ID Then

                    KONTROLNY_RETAZEC = KONTROLNY_RETAZEC & "Zhoda BOD_KRUZNICA[" & i1 & "] " & "[" & i2 & "]" & Environment.NewLine
                    KONTROLNY_RETAZEC_DLZKA = KONTROLNY_RETAZEC_DLZKA + 1
                End If
            Next
        Next
        '*****************************************************************
        'Dokonci PRIAMKA_PRIAMKA
        For i1 = 0 To PRIAMKA.Length - 1 Step 1 'ID_1 Loopuje 
            Dim ID_1 As Integer
            ID_1 = PRIAMKA(i1).ID
            For i2 = 0 To PRIAMKA.Length - 1 Step 1
                ' Same self-skip as for points, so a line is only reported against other lines
                ' that share its ID.
                If i1 = i2 Then GoTo Nebudem_KONTROLOVAT_TOT_ISTE_CISLO_PRIAMKA
                If ID_1 = PRIAMKA(i2).ID Then
                    KONTROLNY_RETAZEC = KONTROLNY_RETAZEC & "Zhoda PRIAMKA_PRIAMKA[" & i1 & "] " & "[" & i2 & "]" & Environment.NewLine
                    KONTROLNY_RETAZEC_DLZKA = KONTROLNY_RETAZEC_DLZKA + 1
                End If
Nebudem_KONTROLOVAT_TOT_ISTE_CISLO_PRIAMKA:
            Next

            For i2 = 0 To BOD.Length - 1 Step 1 ' ID_2 Loopuje
                If ID_1 = BOD(i2).ID Then
                    KONTROLNY_RETAZEC = KONTROLNY_RETAZEC & "Zhoda PRIAMKA_BOD[" & i1 & "] " & "[" & i2 & "]" & Environment.NewLine
                    KONTROLNY_RETAZEC_DLZKA = KONTROLNY_RETAZEC_DLZKA + 1
                End If
            Next

            For i2 = 0 To KRUZNICA.Length - 1 Step 1 ' ID_2 Loopuje
                If ID_1 = KRUZNICA(i2).ID Then
                    KONTROLNY_RETAZEC = KONTROLNY_RETAZEC & "Zhoda PRIAMKA_KRUZNICA[" & i1 & "] " & "[" & i2 & "]" & Environment.NewLine
                    KONTROLNY_RETAZEC_DLZKA = KONTROLNY_RETAZEC_DLZKA + 1
                End If
            Next

        Next
        '*****************************************************************
        For i1 = 0 To KRUZNICA.Length - 1 Step 1 'ID_1 Loopuje 
            Dim ID_1 As Integer
            ID_1 = KRUZNICA(i1).ID
            For i2 = 0 To KRUZNICA.Length - 1 Step 1
                ' Same self-skip for circles.
                If i1 = i2 Then GoTo Nebudem_KONTROLOVAT_TOT_ISTE_CISLO_KRUZNICA
                If ID_1 = KRUZNICA(i2).ID Then
                    KONTROLNY_RETAZEC = KONTROLNY_RETAZEC & "Zhoda KRUZNICA_KRUZNICA[" & i1 & "] " & "[" & i2 & "]" & Environment.NewLine
                    KONTROLNY_RETAZEC_DLZKA = KONTROLNY_RETAZEC_DLZKA + 1
                End If
Nebudem_KONTROLOVAT_TOT_ISTE_CISLO_KRUZNICA:
            Next
            For i2 = 0 To BOD.Length - 1 Step 1 ' ID_2 Loopuje
                If ID_1 = BOD(i2).ID Then
                    KONTROLNY_RETAZEC = KONTROLNY_RETAZEC & "Zhoda KRUZNICA_BOD[" & i1 & "] " & "[" & i2 & "]" & Environment.NewLine
                    KONTROLNY_RETAZEC_DLZKA = KONTROLNY_RETAZEC_DLZKA + 1
                End If
            Next
            For i2 = 0 To PRIAMKA.Length - 1 Step 1 ' ID_2 Loopuje
                If ID_1 = PRIAMKA(i2).ID Then
                    KONTROLNY_RETAZEC = KONTROLNY_RETAZEC & "Zhoda KRUZNICA_PRIAMKA[" & i1 & "] " & "[" & i2 & "]" & Environment.NewLine
                    KONTROLNY_RETAZEC_DLZKA = KONTROLNY_RETAZEC_DLZKA + 1
                End If
            Next

        Next


        ' The header is always written, even when no duplicate exists, so callers must check
        ' JE_CHYBA rather than whether the text is empty.
        VYSLEDOK.KONTROLNY_RETAZEC = "Chyba Identifikatoru ID!!! na prvkoch:" & Environment.NewLine & _
                                        Environment.NewLine & KONTROLNY_RETAZEC

        If KONTROLNY_RETAZEC_DLZKA = -1 Then VYSLEDOK.JE_CHYBA = False Else VYSLEDOK.JE_CHYBA = True
        ' ID 0 is treated as invalid, separately from JE_CHYBA. Each element with ID 0 opens its
        ' own message box, so several zero IDs mean several dialogs in a row.
        For i1 = 0 To BOD.Length - 1 Step 1 'ID_1 Loopuje
            If BOD(i1).ID = 0 Then MsgBox("Chybne ID=0 BOD")
        Next
        For i1 = 0 To PRIAMKA.Length - 1 Step 1 'ID_1 Loopuje
            If PRIAMKA(i1).ID = 0 Then MsgBox("Chybne ID=0 PRIAMKA")
        Next
        For i1 = 0 To KRUZNICA.Length - 1 Step 1 'ID_1 Loopuje
            If KRUZNICA(i1).ID = 0 Then MsgBox("Chybne ID=0 KRUZNICA")
        Next

        Return VYSLEDOK
    End Function
    ''' <summary>
    ''' Returns MNOZSTVO IDs that match no existing point, line or circle ID and do not repeat each
    ''' other. Each accepted value is appended to the working list, so later draws in the same call
    ''' cannot repeat it. A draw already in the list is thrown away and another is taken, with no
    ''' limit on retries.
    ''' </summary>
    Function GENERUJ_N_POCET_OSEMIENSTNYCH_CISEL_KTORE_NIESU_V_PRVKOCH_BPK(ByVal MNOZSTVO As Integer) As Integer()
        Dim VYSLEDNE_CISLA(MNOZSTVO - 1) As Integer
        ' With MNOZSTVO 0 the array above has upper bound -1, so it is empty. Returning here also
        ' skips the ID scan and any message box it could show.
        If MNOZSTVO = 0 Then Return VYSLEDNE_CISLA
        Dim VSETKY_ID_BPK_A() As Integer
        VSETKY_ID_BPK_A = VSETKY_ID_BPK()
        For i1 = 0 To VYSLEDNE_CISLA.Length - 1 Step 1
            Dim T As Integer = 0
Skus_Dalsie_Nahodne_cislo:
            T = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            If ID_V_POLY_ID(T, VSETKY_ID_BPK_A) = True Then GoTo Skus_Dalsie_Nahodne_cislo
            ReDim Preserve VSETKY_ID_BPK_A(VSETKY_ID_BPK_A.Length - 1 + 1)
            VSETKY_ID_BPK_A(VSETKY_ID_BPK_A.Length - 1) = T
            VYSLEDNE_CISLA(i1) = T
        Next
        Return VYSLEDNE_CISLA
    End Function
    ''' <summary>
    ''' Linear search that stops at the first match; an empty POLE_ID gives False.
    ''' </summary>
    Function ID_V_POLY_ID(ByVal ID As Integer, ByVal POLE_ID() As Integer) As Boolean
        Dim VYSLEDNA_HODNOTA As Boolean = False
        For i1 = 0 To POLE_ID.Length - 1 Step 1
            If POLE_ID(i1) = (ID) Then
                VYSLEDNA_HODNOTA = True
                GoTo Gotovo
            End If
        Next
Gotovo:
        Return VYSLEDNA_HODNOTA
    End Function
    ''' <summary>
    ''' Runs the duplicate check first, so a message box can appear whenever new IDs are requested
    ''' while duplicates exist. It then joins the IDs of points, lines and circles in that order,
    ''' keeping duplicates and zero IDs as they are.
    ''' </summary>
    Function VSETKY_ID_BPK() As Integer()
        Dim VYSLEDOK_KONTROLA_ID As VYSTUP_KONTROLY_ID
        Dim VYSLEDNE_ID() As Integer = {}
        VYSLEDOK_KONTROLA_ID = KONTROLA_VSETKYCH_ID(BOD, PRIAMKA, KRUZNICA)
        If VYSLEDOK_KONTROLA_ID.JE_CHYBA = True Then MsgBox(VYSLEDOK_KONTROLA_ID.KONTROLNY_RETAZEC)

        For i1 = 0 To BOD.Length - 1 Step 1
            ReDim Preserve VYSLEDNE_ID(VYSLEDNE_ID.Length - 1 + 1)
            VYSLEDNE_ID(VYSLEDNE_ID.Length - 1) = BOD(i1).ID
        Next
        For i1 = 0 To PRIAMKA.Length - 1 Step 1
            ReDim Preserve VYSLEDNE_ID(VYSLEDNE_ID.Length - 1 + 1)
            VYSLEDNE_ID(VYSLEDNE_ID.Length - 1) = PRIAMKA(i1).ID
        Next
        For i1 = 0 To KRUZNICA.Length - 1 Step 1
            ReDim Preserve VYSLEDNE_ID(VYSLEDNE_ID.Length - 1 + 1)
            VYSLEDNE_ID(VYSLEDNE_ID.Length - 1) = KRUZNICA(i1).ID
        Next
        Return VYSLEDNE_ID
    End Function

    '------------------TABULKA KRUZNICA
    Sub PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(ByVal KRUZNICE_BEZ_ID() As KRUH)
        ' Gives each new circle a fresh ID and appends all of them to KRUZNICA. The IDs are
        ' written into the elements of the passed array, which the caller's array shares. The wait
        ' cursor covers the ID generation, which rescans every existing element.
        Me.Cursor = Cursors.WaitCursor
        ' The IDs are checked against all three element kinds, so a new circle cannot take an ID
        ' already used by a point or a line.
        Dim POLE_ID_JEDINECNE() As Integer = GENERUJ_N_POCET_OSEMIENSTNYCH_CISEL_KTORE_NIESU_V_PRVKOCH_BPK(KRUZNICE_BEZ_ID.Length)

        For i1 = 0 To KRUZNICE_BEZ_ID.Length - 1 Step 1
            KRUZNICE_BEZ_ID(i1).ID = POLE_ID_JEDINECNE(i1)
        Next
        Dim POVODNA_DLZKA As Integer
        ' The old length is saved before the resize because the copy below starts writing right
        ' after the existing elements.
        POVODNA_DLZKA = KRUZNICA.Length

        ' The new upper bound is the old length − 1 + the new count, so the array grows by exactly
        ' the number of new circles. For example, 3 existing and 2 new give upper bound 4, filled
        ' at indices 3 and 4.
        ReDim Preserve KRUZNICA(KRUZNICA.Length - 1 + KRUZNICE_BEZ_ID.Length)

        For i1 = 0 To KRUZNICE_BEZ_ID.Length - 1 Step 1
            KRUZNICA(POVODNA_DLZKA + i1) = KRUZNICE_BEZ_ID(i1)
        Next
        Me.Cursor = Cursors.Arrow
    End Sub
    '------------------TABULKA PRIAMKA
    Sub PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(ByVal PRIAMKY_BEZ_ID() As USECKA)
        ' Same steps as for circles: fresh IDs unique across all kinds are written into the passed
        ' lines, which are then appended after the existing PRIAMKA entries.
        Me.Cursor = Cursors.WaitCursor
        Dim POLE_ID_JEDINECNE() As Integer = GENERUJ_N_POCET_OSEMIENSTNYCH_CISEL_KTORE_NIESU_V_PRVKOCH_BPK(PRIAMKY_BEZ_ID.Length)

        For i1 = 0 To PRIAMKY_BEZ_ID.Length - 1 Step 1
            PRIAMKY_BEZ_ID(i1).ID = POLE_ID_JEDINECNE(i1)
        Next

        Dim POVODNA_DLZKA As Integer
        POVODNA_DLZKA = PRIAMKA.Length

        ' Grows PRIAMKA by exactly PRIAMKY_BEZ_ID.Length; an empty input leaves the length
        ' unchanged and copies nothing.
        ReDim Preserve PRIAMKA(PRIAMKA.Length - 1 + PRIAMKY_BEZ_ID.Length)

        For i1 = 0 To PRIAMKY_BEZ_ID.Length - 1 Step 1
            PRIAMKA(POVODNA_DLZKA + i1) = PRIAMKY_BEZ_ID(i1)
        Next
        Me.Cursor = Cursors.Arrow
    End Sub
    '------------------TABULKA BOD
    Sub PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(ByVal BODY_BEZ_ID() As B)
        ' Same steps for points: fresh IDs are written into the passed B elements, which are then
        ' appended to BOD.
        Me.Cursor = Cursors.WaitCursor

        'Vygeneruj Pole Unikatnych ID pre vsetky body
        Dim POLE_ID_JEDINECNE() As Integer = GENERUJ_N_POCET_OSEMIENSTNYCH_CISEL_KTORE_NIESU_V_PRVKOCH_BPK(BODY_BEZ_ID.Length)

        For i1 = 0 To BODY_BEZ_ID.Length - 1 Step 1
            BODY_BEZ_ID(i1).ID = POLE_ID_JEDINECNE(i1)
        Next
        Dim POVODNA_DLZKA As Integer
        POVODNA_DLZKA = BOD.Length

        ' The new points fill indices from POVODNA_DLZKA up to the new upper bound, keeping every
        ' existing point at its old index.
        ReDim Preserve BOD(BOD.Length - 1 + BODY_BEZ_ID.Length)

        For i1 = 0 To BODY_BEZ_ID.Length - 1 Step 1
            BOD(POVODNA_DLZKA + i1) = BODY_BEZ_ID(i1)
        Next
        Me.Cursor = Cursors.Arrow
    End Sub


End Class
