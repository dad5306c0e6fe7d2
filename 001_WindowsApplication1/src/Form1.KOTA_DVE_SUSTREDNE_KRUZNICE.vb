' Handles dimension tools on the main form: it lists the existing KOTA entries in the
' dimension-parameter form, opens the dialogs for a two-concentric-circles dimension and a
' two-line angle dimension, and computes the geometry of a concentric-circles dimension. Each menu
' handler resets a group of public fields (the circles or lines, the placement point and their
' DEFINUJ/DEFINOVANY flags) and then shows the matching form, so the dialog always starts from an
' empty selection. KOTA_DVE_SUSTREDNE_KRUZNICE turns two circles and a placement point into a
' GRAFIKA_KOTY_DVE_K_SUSTREDNE holding the dimension line, two 20-unit arrow segments, two dotted
' outlines and the numeric value. All colours are read from the Form_NASTAVENIA panels when the
' geometry is computed, so later colour changes only show in dimensions computed afterwards.
Imports System.IO.Ports
Imports System.Management
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Kotovacie
    Public FORMULAR_PARAMETRE_KOT As Boolean
    ''' <summary>
    ''' Set to True together with FORMULAR_PARAMETRE_KOT whenever the parameter form is opened by
    ''' the handler below.
    ''' </summary>
    Public FORMULAR_PARAMETRE_KOT_ZOBRAZENY As Boolean

    ''' <summary>
    ''' Fills ListBox_KOTY with one label per dimension kind flagged on each KOTA entry, prefixed
    ''' with the entry's index, e.g. "[3] POLOMER", then checks that the labels match the array
    ''' length.
    ''' </summary>
    Private Sub ParametreKótToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParametreKótToolStripMenuItem.Click
        FORMULAR_PARAMETRE_KOT = True
        FORMULAR_PARAMETRE_KOT_ZOBRAZENY = True
        'pre kotu vyberem patricne parametre.
        Form_PARAMETRE_KOT.ListBox_KOTY.Items.Clear()
        ' Starts at -1 so that after the loop it equals the number of added labels minus one,
        ' which compares directly with KOTA.Length - 1.
        Dim VYPLNENY_POCET_PRVKOV = -1

        'zobrazne kotovane prvky v listbox plus zistim safty preco to neni navaznost pokazena.
        For C = 0 To KOTA.Length - 1
            If KOTA(C).DVA_BODY_KOTA_JE = True Then
                ' Only TYP values 0 to 2 add a label; any other TYP adds nothing and leaves the
                ' counter unchanged, which makes the count check below fail.
                If KOTA(C).DVA_BODY_KOTA.TYP = 0 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " DVA BODY ABS") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).DVA_BODY_KOTA.TYP = 1 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " DVA BODY X") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).DVA_BODY_KOTA.TYP = 2 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " DVA BODY Y") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
            End If
            ' Line dimensions accept TYP 0 to 5, the first three labelled NORMALNA and the last
            ' three INVERZNA.
            If KOTA(C).PRIAMKA_KOTA_JE = True Then
                If KOTA(C).PRIAMKA_KOTA.TYP = 0 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " PRIAMKA ABS NORMALNA") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).PRIAMKA_KOTA.TYP = 1 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " PRIAMKA X NORMALNA") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).PRIAMKA_KOTA.TYP = 2 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " PRIAMKA Y NORMALNA") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).PRIAMKA_KOTA.TYP = 3 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " PRIAMKA ABS INVERZNA") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).PRIAMKA_KOTA.TYP = 4 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " PRIAMKA X INVERZNA") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).PRIAMKA_KOTA.TYP = 5 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " PRIAMKA Y INVERZNA") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
            End If
            ' Diameter and radius kinds add one fixed label and do not look at any TYP.
            If KOTA(C).PRIEMEROVA_KOTA_JE = True Then
                Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " PRIEMER")
                VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
            End If
            If KOTA(C).POLOMEROVA_KOTA_JE = True Then
                Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " POLOMER")
                VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
            End If
            ' Arc/angle dimensions accept TYP 0 to 3; as above, other values add no label.
            If KOTA(C).OBLUKOVA_UHLOVA_KOTA_JE = True Then
                If KOTA(C).OBLUKOVA_UHLOVA_KOTA.TYP = 0 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " UHOL NORMALNY") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).OBLUKOVA_UHLOVA_KOTA.TYP = 1 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " UHOL INVERZNY") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).OBLUKOVA_UHLOVA_KOTA.TYP = 2 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " DLZKA NORMALNA") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                If KOTA(C).OBLUKOVA_UHLOVA_KOTA.TYP = 3 Then Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " DLZKA INVERZNA") : VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
            End If
            If KOTA(C).DVE_SUSTREDNE_K_KOTA_JE = True Then
                VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " DVE KRUZNICE")
            End If
            If KOTA(C).UHLOVA_DVE_PRIAMKY_KOTA_JE = True Then
                VYPLNENY_POCET_PRVKOV = VYPLNENY_POCET_PRVKOV + 1
                Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("[" & C & "]" & " DVE PRIAMKY UHOL")
            End If
        Next
        ' Passes only when the total number of labels equals KOTA.Length. Example: 4 entries each
        ' with exactly one flag set gives -1 + 4 = 3 = 4 - 1; if one of them has no flag the
        ' counter ends at 2 and the check fails. An empty KOTA gives -1 = -1 and passes with an
        ' empty list.
        If VYPLNENY_POCET_PRVKOV = KOTA.Length - 1 Then
            'OK
        Else
            'chyba musim vyuzit poslednu polozku v safte.
            Form_PARAMETRE_KOT.ListBox_KOTY.Items.Clear()
            Form_PARAMETRE_KOT.ListBox_KOTY.Items.Add("CHYBA CHECKSUM")
            Form_PARAMETRE_KOT.ListBox_KOTY.Enabled = False
        End If

        ' The point, line and circle lists are cleared on every open, whatever the outcome of the
        ' check.
        Form_PARAMETRE_KOT.ListBox_BODY.Items.Clear()
        Form_PARAMETRE_KOT.ListBox_PRIAMKY.Items.Clear()
        Form_PARAMETRE_KOT.ListBox_KRUZNICE.Items.Clear()


        Form_PARAMETRE_KOT.Show()
    End Sub

    'kotovacie prvky
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE As Boolean
    ''' <summary>
    ''' Holds a result of the type built by KOTA_DVE_SUSTREDNE_KRUZNICE; the menu handler below does
    ''' not reset it, unlike the result field of the two-line tool.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_VYSLEDOK As GRAFIKA_KOTY_DVE_K_SUSTREDNE
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_FORMULAR_ZOBRAZENY As Boolean
    ''' <summary>
    ''' Primary and secondary circle and the placement point, each paired with a DEFINUJ and a
    ''' DEFINOVANY flag; the handler below clears all of them each time the tool is opened.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K As KRUH
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K As KRUH
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINOVANY As Boolean

    ''' <summary>
    ''' Starts the concentric-circles tool: marks it active, clears both circles, the placement
    ''' point and all their flags, then shows the dialog.
    ''' </summary>
    Private Sub DveSústredneKružniceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DveSústredneKružniceToolStripMenuItem.Click
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE = True
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_FORMULAR_ZOBRAZENY = True
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_BOD = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINUJ = False
        Form_KOTA_DVE_SUSTREDNE_KRUZNICE.Show()
    End Sub
    ''' <summary>
    ''' Builds the dimension between two circles using only K1's centre as the common centre; K2
    ''' contributes just its radius. The distance D of BOD_SMEROVY from that centre chooses where
    ''' the line and arrows go. Equal radii skip both branches and return the defaults set below.
    ''' </summary>
    Function KOTA_DVE_SUSTREDNE_KRUZNICE(K1 As KRUH, K2 As KRUH, BOD_SMEROVY As B) As GRAFIKA_KOTY_DVE_K_SUSTREDNE
        Dim VYSLEDOK As New GRAFIKA_KOTY_DVE_K_SUSTREDNE
        ' Defaults: with equal radii, or when D equals one of the radii exactly, KOTA and both
        ' arrows stay Nothing.
        VYSLEDOK.KOTA = Nothing
        VYSLEDOK.HODNOTA = 0
        VYSLEDOK.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        VYSLEDOK.VEKTOR_SIPKY1 = Nothing
        VYSLEDOK.VEKTOR_SIPKY2 = Nothing
        ' RETAZEC_PREVEDENIA is set only here and not changed later in this function.
        VYSLEDOK.RETAZEC_PREVEDENIA = "NIC"

        VYSLEDOK.OBLUK_KOTA1 = Nothing
        VYSLEDOK.OBLUK_KOTA2 = Nothing

        'zistim uhol a zistim uhol medzi priamkou.
        Dim UHOL = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K1), BOD_SMEROVY)
        ' PRIAMKA runs from K1's centre to the placement point, so its length D is the placement
        ' point's distance from the centre; UHOL is the direction of that same vector.
        Dim PRIAMKA = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), BOD_SMEROVY)
        Dim D = DLZKA_USECKY(PRIAMKA)

        ' P1 and P2 decide which circle is inner; each branch below has three cases for D relative
        ' to the radii, and D exactly equal to a radius matches none of them.
        Dim P1 = K1.Polomer
        Dim P2 = K2.Polomer
        ' K1 is the inner circle here.
        If P1 < P2 Then
            'nasleduje vnutorna koticka.
            If D < K2.Polomer And D > K1.Polomer Then
                'namerane D sa nachadza medzi rozmerom P a P1.tu je vonkajsia koticka.
                Dim BOD_PRIESECNIK_P1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K1.Polomer, UHOL)
                Dim BOD_PRIESECNIK_P2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K2.Polomer, UHOL)
                ' Placement inside the ring: the line runs from the K1 circle to the K2 circle
                ' along UHOL. Example P1=10, P2=25, D=18 gives a line from distance 10 to distance
                ' 25.
                VYSLEDOK.KOTA = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK_P1, BOD_PRIESECNIK_P2)
                VYSLEDOK.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
                ' UHOL1 is the direction of the dimension line itself, from its first to its
                ' second point; every arrow below is laid along it or its reverse.
                Dim UHOL1 = uhol_vektora_v_rovine360(VYSLEDOK.KOTA)

                Dim BOD_ZACIATOK_SIPKY1 = PARAMETER_L_X1Y1(VYSLEDOK.KOTA)
                ' Arrow 1 runs 20 units from the start toward the end and arrow 2 runs 20 units
                ' from the end back, so both segments lie inside the gap.
                Dim BOD_POMOCNY_SIPKA1 = BOD_V_ROVINE(BOD_ZACIATOK_SIPKY1, 20, UHOL1)
                VYSLEDOK.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZACIATOK_SIPKY1, BOD_POMOCNY_SIPKA1)
                VYSLEDOK.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor
                Dim BOD_ZACIATOK_SIPKY2 = PARAMETER_L_X2Y2(VYSLEDOK.KOTA)
                Dim BOD_POMOCNY_SIPKA2 = BOD_V_ROVINE(BOD_ZACIATOK_SIPKY2, 20, UHOL1 + 180)
                VYSLEDOK.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZACIATOK_SIPKY2, BOD_POMOCNY_SIPKA2)
                VYSLEDOK.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            End If
            ' Placement inside both circles: the line runs from the placement point (distance D)
            ' out to the K2 circle. Example D=5 gives a line from 5 to 25.
            If D < K1.Polomer And D < K2.Polomer Then
                Dim BOD_PRIESECNIK_P1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), D, UHOL)
                Dim BOD_PRIESECNIK_P2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K2.Polomer, UHOL)
                VYSLEDOK.KOTA = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK_P1, BOD_PRIESECNIK_P2)
                VYSLEDOK.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
                Dim UHOL1 = uhol_vektora_v_rovine360(VYSLEDOK.KOTA)
                ' Point on the K1 circle in the line's direction. Arrow 1 runs 20 units from it
                ' back toward the centre and arrow 2 runs 20 units outward past the K2 circle, so
                ' both point away from the measured gap.
                Dim SMEROVY_BOD_SPATNY = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K1.Polomer, UHOL1)
                Dim BOD_ZACIATOK_SIPKY1 = BOD_V_ROVINE(SMEROVY_BOD_SPATNY, 20, UHOL1 + 180)
                VYSLEDOK.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(SMEROVY_BOD_SPATNY, BOD_ZACIATOK_SIPKY1)
                VYSLEDOK.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor

                Dim BOD_ZACIATOK_SIPKY2 = PARAMETER_L_X2Y2(VYSLEDOK.KOTA)
                Dim BOD_POMOCNY_SIPKA2 = BOD_V_ROVINE(BOD_ZACIATOK_SIPKY2, 20, UHOL1)
                VYSLEDOK.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZACIATOK_SIPKY2, BOD_POMOCNY_SIPKA2)
                VYSLEDOK.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            End If
            ' Placement outside both circles: the line runs from the placement point inward to the
            ' K1 circle, so UHOL1 points toward the centre and UHOL1 + 180 points outward. Example
            ' D=40 gives a line from 40 to 10.
            If D > K1.Polomer And D > K2.Polomer Then
                Dim BOD_PRIESECNIK_P1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), D, UHOL)
                Dim BOD_PRIESECNIK_P2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K1.Polomer, UHOL)
                VYSLEDOK.KOTA = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK_P1, BOD_PRIESECNIK_P2)
                VYSLEDOK.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
                Dim UHOL1 = uhol_vektora_v_rovine360(VYSLEDOK.KOTA)

                ' Arrow 1 starts at the K1 end of the line and continues 20 units toward the
                ' centre.
                Dim BOD_ZACIATOK_SIPKY1 = PARAMETER_L_X2Y2(VYSLEDOK.KOTA)
                Dim BOD_POMOCNY_SIPKA1 = BOD_V_ROVINE(BOD_ZACIATOK_SIPKY1, 20, UHOL1)
                VYSLEDOK.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZACIATOK_SIPKY1, BOD_POMOCNY_SIPKA1)
                VYSLEDOK.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor

                ' Point on the K2 circle on the placement side; arrow 2 runs 20 units outward from
                ' it.
                Dim SMEROVY_BOD = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K2.Polomer, UHOL1 + 180)
                Dim BOD_POMOCNY_SIPKA2 = BOD_V_ROVINE(SMEROVY_BOD, 20, UHOL1 + 180)
                VYSLEDOK.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(SMEROVY_BOD, BOD_POMOCNY_SIPKA2)
                VYSLEDOK.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            End If
            ' The value is the radius difference, positive in this branch; with 10 and 25 it is
            ' 15, whichever case drew the line.
            VYSLEDOK.HODNOTA = (K2.Polomer - K1.Polomer)

            ' Both outlines are built from PRIAMKA, one radius each and the argument 20, and drawn
            ' dotted, 1 wide, in the dimension-line colour.
            VYSLEDOK.OBLUK_KOTA1 = KRUZNICA_PRIAMKOV(PRIAMKA, K1.Polomer, 20)
            VYSLEDOK.OBLUK_KOTA1.farba_ciary = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
            VYSLEDOK.OBLUK_KOTA1.typ_ciary = Drawing2D.DashStyle.Dot
            VYSLEDOK.OBLUK_KOTA1.hrubka_ciary = 1

            VYSLEDOK.OBLUK_KOTA2 = KRUZNICA_PRIAMKOV(PRIAMKA, K2.Polomer, 20)
            VYSLEDOK.OBLUK_KOTA2.farba_ciary = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
            VYSLEDOK.OBLUK_KOTA2.typ_ciary = Drawing2D.DashStyle.Dot
            VYSLEDOK.OBLUK_KOTA2.hrubka_ciary = 1
        End If
        ' Mirror of the branch above with K1 as the outer circle.
        If P1 > P2 Then
            'nasleduje vnutorna koticka.
            If D > K2.Polomer And D < K1.Polomer Then
                ' Placement inside the ring: the line runs from the outer K1 circle to the inner
                ' K2 circle. Example P1=25, P2=10, D=18 gives a line from 25 to 10.
                Dim BOD_PRIESECNIK_P1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K1.Polomer, UHOL)
                Dim BOD_PRIESECNIK_P2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K2.Polomer, UHOL)
                VYSLEDOK.KOTA = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK_P1, BOD_PRIESECNIK_P2)
                VYSLEDOK.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
                Dim UHOL1 = uhol_vektora_v_rovine360(VYSLEDOK.KOTA)

                ' As in the matching case above, both arrow segments stay inside the gap and point
                ' toward each other.
                Dim BOD_ZACIATOK_SIPKY1 = PARAMETER_L_X1Y1(VYSLEDOK.KOTA)
                Dim BOD_POMOCNY_SIPKA1 = BOD_V_ROVINE(BOD_ZACIATOK_SIPKY1, 20, UHOL1)
                VYSLEDOK.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZACIATOK_SIPKY1, BOD_POMOCNY_SIPKA1)
                VYSLEDOK.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor
                Dim BOD_ZACIATOK_SIPKY2 = PARAMETER_L_X2Y2(VYSLEDOK.KOTA)
                Dim BOD_POMOCNY_SIPKA2 = BOD_V_ROVINE(BOD_ZACIATOK_SIPKY2, 20, UHOL1 + 180)
                VYSLEDOK.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZACIATOK_SIPKY2, BOD_POMOCNY_SIPKA2)
                VYSLEDOK.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            End If
            ' Placement inside both circles: the line runs from the placement point out to the K1
            ' circle, which is the outer one here.
            If D < K1.Polomer And D < K2.Polomer Then
                Dim BOD_PRIESECNIK_P1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), D, UHOL)
                Dim BOD_PRIESECNIK_P2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K1.Polomer, UHOL)
                VYSLEDOK.KOTA = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK_P1, BOD_PRIESECNIK_P2)
                VYSLEDOK.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
                Dim UHOL1 = uhol_vektora_v_rovine360(VYSLEDOK.KOTA)

                ' Arrow 1 runs 20 units outward from the K1 circle and arrow 2 runs 20 units
                ' inward from the K2 circle, both pointing away from the gap.
                Dim SMEROVY_BOD1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K1.Polomer, UHOL1)
                Dim BOD_POMOCNY_SIPKA1 = BOD_V_ROVINE(SMEROVY_BOD1, 20, UHOL1)
                VYSLEDOK.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(SMEROVY_BOD1, BOD_POMOCNY_SIPKA1)
                VYSLEDOK.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor

                Dim SMEROVY_BOD2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K2.Polomer, UHOL1)
                Dim BOD_POMOCNY_SIPKA2 = BOD_V_ROVINE(SMEROVY_BOD2, 20, UHOL1 + 180)
                VYSLEDOK.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(SMEROVY_BOD2, BOD_POMOCNY_SIPKA2)
                VYSLEDOK.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            End If
            ' Placement outside both circles: the line runs from the placement point inward to the
            ' K2 circle, the inner one here, so UHOL1 points toward the centre.
            If D > K1.Polomer And D > K2.Polomer Then
                Dim BOD_PRIESECNIK_P1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), D, UHOL)
                Dim BOD_PRIESECNIK_P2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K2.Polomer, UHOL)
                VYSLEDOK.KOTA = PRIAMKA_Z_DVOCH_BODOV(BOD_PRIESECNIK_P1, BOD_PRIESECNIK_P2)
                VYSLEDOK.KOTA.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
                Dim UHOL1 = uhol_vektora_v_rovine360(VYSLEDOK.KOTA)
                ' In this case arrow 1 takes the colour of Panel_faba_pohybliveho_prvku_koty and
                ' arrow 2 that of Panel_faba_pevneho_prvku_koty, the reverse of the other cases.
                Dim BOD_ZACIATOK_SIPKY1 = PARAMETER_L_X2Y2(VYSLEDOK.KOTA)
                Dim BOD_POMOCNY_SIPKA1 = BOD_V_ROVINE(BOD_ZACIATOK_SIPKY1, 20, UHOL1)
                VYSLEDOK.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZACIATOK_SIPKY1, BOD_POMOCNY_SIPKA1)
                VYSLEDOK.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor

                ' Point on the outer K1 circle on the placement side; arrow 2 runs 20 units
                ' outward from it.
                Dim SMEROVY_BOD2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), K1.Polomer, UHOL1 + 180)
                Dim BOD_POMOCNY_SIPKA2 = BOD_V_ROVINE(SMEROVY_BOD2, 20, UHOL1 + 180)
                VYSLEDOK.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(SMEROVY_BOD2, BOD_POMOCNY_SIPKA2)
                VYSLEDOK.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pevneho_prvku_koty.BackColor
            End If
            ' Radius difference taken the other way round, so the value stays positive; with 25
            ' and 10 it is 15.
            VYSLEDOK.HODNOTA = (K1.Polomer - K2.Polomer)

            ' Same dotted outlines as in the first branch, one per radius.
            VYSLEDOK.OBLUK_KOTA1 = KRUZNICA_PRIAMKOV(PRIAMKA, K1.Polomer, 20)
            VYSLEDOK.OBLUK_KOTA1.farba_ciary = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
            VYSLEDOK.OBLUK_KOTA1.typ_ciary = Drawing2D.DashStyle.Dot
            VYSLEDOK.OBLUK_KOTA1.hrubka_ciary = 1

            VYSLEDOK.OBLUK_KOTA2 = KRUZNICA_PRIAMKOV(PRIAMKA, K2.Polomer, 20)
            VYSLEDOK.OBLUK_KOTA2.farba_ciary = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
            VYSLEDOK.OBLUK_KOTA2.typ_ciary = Drawing2D.DashStyle.Dot
            VYSLEDOK.OBLUK_KOTA2.hrubka_ciary = 1
        End If
        ' For unequal radii HODNOTA and both outlines are always filled; KOTA and the arrows only
        ' when one of the D cases matched.
        Return VYSLEDOK
    End Function
    ''' <summary>
    ''' Makes a point from raw coordinates, with a fixed Popis text and black colour.
    ''' </summary>
    Function BOD_PAREMETRAMI_XY(X As Double, Y As Double) As B
        Dim VYSTUP As New B
        VYSTUP.Popis = "BOD_PARAMETRAMI"
        VYSTUP.X = X
        VYSTUP.Y = Y
        VYSTUP.FARBA = Color.Black

        Return VYSTUP
    End Function
    ''' <summary>
    ''' State of the two-line angle tool, following the same pattern as the circle tool, with lines
    ''' in place of circles and a result of type GRAFIKA_KOTY_OBLUKOVEJ.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L As USECKA
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L As USECKA
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINOVANA As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_VYSLEDOK As GRAFIKA_KOTY_OBLUKOVEJ

    ''' <summary>
    ''' Starts the two-line angle tool: marks it active, clears both lines, the placement point, all
    ''' flags and the previous result, then shows the dialog.
    ''' </summary>
    Private Sub PriamkovaKota2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PriamkovaKota2ToolStripMenuItem.Click
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL = True
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_FORMULAR_ZOBRAZENY = True
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINOVANA = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_BOD = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_VYSLEDOK = Nothing
        Form_KOTA_DVE_PRIAMKY_SPECIALNA.Show()
    End Sub

End Class
