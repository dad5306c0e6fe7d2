' Builds the drawing data for circle dimensions (arc angle, arc length, radius and diameter) and
' handles the menu and panel clicks that start them. Each builder takes a circle and a placement
' point BOD_SMEROVY and returns a graphics record holding lines, arrow vectors, a helper circle
' and the dimension value. The menu handlers reset a group of form-level FORMULAR_KOTOVACI_PRVOK_*
' fields and then show the matching input form. The ID helpers scan the shared arrays KRUZNICA and
' BOD. The remaining routines clear all KOTOVANIE_* state, load the default file and then redraw,
' and format numbers.
Option Strict Off
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "P R I E M E R O V A   K O T A   K R U H U"

    ''' <summary>
    ''' Arc dimension showing the complementary angle. Extension lines run from P and from its
    ''' opposite point out to the placement point's distance from the center. The arc is then built
    ''' through three points. Its point order is the reverse of KOTA_OBLUKOVA_DLZKOVA_SKUTOCNY for
    ''' the same LOR result.
    ''' </summary>
    Public Function KOTA_OBLUKOVA_UHLOVA_INVERZNY_UHOL(ByVal P As B, ByVal K As KRUH, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_OBLUKOVEJ
        Dim RET As New GRAFIKA_KOTY_OBLUKOVEJ
        RET.USECKA1 = New USECKA
        RET.USECKA2 = New USECKA
        RET.KOTA = New KRUH
        RET.VEKTOR_SIPKY1 = New USECKA
        RET.VEKTOR_SIPKY2 = New USECKA
        RET.RETAZEC_PREVEDENIA = ""
        RET.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        '-----------------------------------------------

        'definujeme stred kruhu
        Dim SK As B = PARAMETER_C_STRED_KRUZNICE(K)
        Dim PB As B = P
        ' KB and KOB are built by BOD_V_ROVINE from the center, the center-to-placement distance,
        ' and the angle of P or POB. The extension lines therefore end at the radius where the
        ' dimension arc will pass.
        Dim KB As B = BOD_V_ROVINE(SK, DLZKA_USECKY(SK, BOD_SMEROVY), uhol_vektora_v_rovine360(SK, PB))
        Dim POB As B = OPACNY_BOD_VYBERU_K(P, K)
        Dim KOB As B = BOD_V_ROVINE(SK, DLZKA_USECKY(SK, BOD_SMEROVY), uhol_vektora_v_rovine360(SK, POB))
        ' AB uses the circle's own radius in the placement direction, so LOR tests whether that
        ' direction falls on the arc itself.
        Dim AB As B = BOD_V_ROVINE(SK, K.Polomer, uhol_vektora_v_rovine360(SK, BOD_SMEROVY))
        Dim LOR As Boolean
        'zistime orientaciu v akom smere z AB mame hladat bod na kruh
        LOR = BOD_NA_OBLUKU_ARC(AB, K)
        'chceme vektor s jedne pca na druhu stranu vect1a vet2
        'vyskumaje sciahnutim kruhu do bodu AB v dve krajne polohy

        'prenasame hodnoty
        RET.USECKA1.X1 = PB.X
        ' USECKA1 joins P to KB, and USECKA2 joins POB to KOB. The arrow code below reads their
        ' end points (X2, Y2).
        RET.USECKA1.Y1 = PB.Y
        RET.USECKA1.X2 = KB.X
        RET.USECKA1.Y2 = KB.Y
        RET.USECKA1.FARBA = Color.LightGray

        RET.USECKA2.X1 = POB.X
        RET.USECKA2.Y1 = POB.Y
        RET.USECKA2.X2 = KOB.X
        RET.USECKA2.Y2 = KOB.Y
        RET.USECKA2.FARBA = Color.LightGray

        Dim SMER As SMER_HOD_RUC
        ' SMER depends only on the circle, P and its opposite point. It chooses which arrow gets
        ' the final KOLMICA argument 1.
        SMER = INTERPOLACIA_SMER_HOD_RUC(K, PB, POB)

        Dim OB As VYSTUP_OBLUK_TROMA_BODMI
        If LOR = True Then
            ' LOR is a Boolean, so exactly one of the two calls replaces RET.KOTA. The 0.001 is
            ' passed to OBLUK_TROMA_BODMI unchanged in both calls.
            OB = OBLUK_TROMA_BODMI(KB, KOB, BOD_SMEROVY, 0.001)
            RET.KOTA = OB.K
        End If
        If LOR = False Then
            OB = OBLUK_TROMA_BODMI(KB, BOD_SMEROVY, KOB, 0.001)
            RET.KOTA = OB.K
        End If
        ' The colour is set after the branch because RET.KOTA has just been replaced by OB.K.
        RET.KOTA.farba_ciary = Color.Red

        ' The two arrows get opposite final KOLMICA arguments, 1 and 0, and the pair swaps with
        ' SMER.V_SMERE_HOD_RUC. The arrowheads therefore follow the direction found from P to its opposite
        ' point.
        If SMER.V_SMERE_HOD_RUC = True Then
            ' Each arrow is a KOLMICA on the radial line from the center to the outer end of its
            ' extension line. The arrows therefore sit where the extension lines meet the
            ' dimension arc.
            RET.VEKTOR_SIPKY1 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SK, PARAMETER_L_X2Y2(RET.USECKA1)), False, True, False, False, False, False, 20, 0, 1)
            RET.VEKTOR_SIPKY1.FARBA = Color.Red
            RET.VEKTOR_SIPKY2 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SK, PARAMETER_L_X2Y2(RET.USECKA2)), False, True, False, False, False, False, 20, 0, 0)
            RET.VEKTOR_SIPKY2.FARBA = Color.Blue
        End If
        If SMER.V_SMERE_HOD_RUC = False Then
            RET.VEKTOR_SIPKY1 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SK, PARAMETER_L_X2Y2(RET.USECKA1)), False, True, False, False, False, False, 20, 0, 0)
            RET.VEKTOR_SIPKY1.FARBA = Color.Red
            RET.VEKTOR_SIPKY2 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SK, PARAMETER_L_X2Y2(RET.USECKA2)), False, True, False, False, False, False, 20, 0, 1)
            RET.VEKTOR_SIPKY2.FARBA = Color.Blue
        End If
        ' The value is the complement of the spacing angle. For example, a rozstupovy_uhol of 90
        ' gives 270.
        RET.HODNOTA = 360 - K.rozstupovy_uhol
        RET.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        '-----------------------------------------------
        Return RET
    End Function

    ''' <summary>
    ''' Works as a toggle. If dimensioning is already active, the click only cancels the
    ''' instructions. Otherwise it clears any pending instruction, registers dimensioning and
    ''' redraws.
    ''' </summary>
    Private Sub Panel_KOTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_KOTA.Click
        If KOTOVANIE = True Then
            ZRUS_VSETKY_INSTRUKCIE()
            Exit Sub
        End If
        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_KOTOVANIE()
        KRESLIC()
        '-------------------------------------
    End Sub

    ''' <summary>
    ''' Resets every radius-form field before showing the form: a fresh circle, placement point and
    ''' result, with all define/defined flags false. The form therefore starts with nothing
    ''' selected.
    ''' </summary>
    Private Sub PolomerováToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PolomerováToolStripMenuItem.Click
        FORMULAR_KOTOVACI_PRVOK_POLOMER = True
        FORMULAR_KOTOVACI_PRVOK_POLOMER_FORMULAR_ZOBRAZENY = True
        FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA = New KRUH
        FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINOVANA = False
        FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_BOD = New B
        FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_POLOMER_VYSLEDOK = New GRAFIKA_KOTY_POLOMEROVEJ

        Form_KOTA_POLOMEROVA.Show()
    End Sub

    ''' <summary>
    ''' Radius dimension. UU is the angle from the center to the placement point in degrees, since
    ''' UU + 180 is used as the opposite direction. BV is the point on the circle toward the
    ''' placement point, and BO is the point opposite it. A default layout is built first and may be
    ''' overwritten below, depending on whether BO lies on the arc and whether the placement point
    ''' is inside the circle.
    ''' </summary>
    Function KOTA_POLOMERU_GRAFIKA(ByVal K As KRUH, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_POLOMEROVEJ
        Dim RET As New GRAFIKA_KOTY_POLOMEROVEJ
        RET.HODNOTA = 0
        RET.KOTA = New KRUH
        RET.RETAZEC_PREVEDENIA = Nothing
        RET.BOD_UMIESTNENIA_KOTY = New B
        RET.USECKA1 = New USECKA
        RET.VEKTOR_SIPKY1 = New USECKA

        Dim UU As Double = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), BOD_SMEROVY)
        Dim BV As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UU)
        Dim BO As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UU + 180)

        'postup keramej koty polomerovj
        '1. nakreslim usek s objemeranym polomerom
        RET.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K), BOD_SMEROVY)
        RET.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
        '2. nakreslim rozmerove vetvy
        RET.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UU), BOD_V_ROVINE(BV, 20, UU + 180))
        RET.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
        '3. nakreslim kroznicu pomoccnu -z prvej poloky ju urcuje stred...uhol...a polomer 10
        RET.KOTA = KRUZNICA_PRIAMKOV(RET.USECKA1, K.Polomer, 10)
        RET.KOTA.farba_ciary = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
        RET.KOTA.typ_ciary = Drawing2D.DashStyle.Dot
        'ak je OPAK.BOD NA KROZNICI TAK UROBI usek este raz ale od bodu opacneho k zvolenemu bodu na kruhu
        If BOD_NA_OBLUKU_ARC(BO, K) = True Then
            '1. nakreslim usek s objemeranym polomerom
            RET.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BO, BOD_SMEROVY)
            RET.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
            '2. nakreslim rozmerove vetvy
            RET.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BO, BOD_V_ROVINE(BO, 20, UU))
            RET.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            ' Strict comparison, so a placement point exactly on the circle counts as outside and
            ' keeps the arrow pointing along UU. For example, with radius 50 and the placement
            ' point at distance 30, the arrow is flipped to UU + 180.
            If K.Polomer > DLZKA_USECKY(PARAMETER_C_STRED_KRUZNICE(K), BOD_SMEROVY) Then
                RET.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BO, BOD_V_ROVINE(BO, 20, UU + 180))
                RET.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            End If
        Else
            ' BO is not on the arc and the placement point is inside the circle. The line is
            ' shortened to the center-to-BV radius, and the arrow at BV points outward along UU.
            If K.Polomer > DLZKA_USECKY(PARAMETER_C_STRED_KRUZNICE(K), BOD_SMEROVY) Then
                RET.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K), BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UU))
                RET.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
                RET.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UU), BOD_V_ROVINE(BV, 20, UU))
                RET.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            End If
        End If
        ' The stored value is the radius itself, whichever layout was chosen.
        RET.HODNOTA = K.Polomer
        RET.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        Return RET
    End Function

    ''' <summary>
    ''' Returns the index of the last circle whose ID matches, or -1 if none matches. POC starts at
    ''' -1, so one match leaves it at 0, and only two or more matches raise the message. For
    ''' example, three matches give POC = 2 plus the message, and the last index is still returned.
    ''' </summary>
    Function INDEX_KRUZNICE_PODLA_ID(ByVal ID As Integer) As Integer

        Dim RET As Integer = -1
        Dim POC As Integer = -1

        For I = 0 To KRUZNICA.Length - 1

            If KRUZNICA(I).ID = ID Then
                RET = I
                POC = POC + 1
            End If
        Next
        If POC > 0 Then
            MsgBox("Chyba ID! Funkcia [INDEX_KRUZNICE_PODLA_ID]" & Environment.NewLine & _
                   "ID kruznice sa vyskytuje viac krat!")
        End If
        Return RET

    End Function

    ''' <summary>
    ''' Same scan over BOD. It returns the last matching index or -1, and shows a message only when
    ''' the ID occurs at least twice.
    ''' </summary>
    Function INDEX_BODU_PODLA_ID(ByVal ID As Integer) As Integer


        Dim RET As Integer = -1
        Dim POC As Integer = -1

        For I = 0 To BOD.Length - 1

            If BOD(I).ID = ID Then
                RET = I
                POC = POC + 1
            End If
        Next
        If POC > 0 Then
            MsgBox("Chyba ID! Funkcia [INDEX_KRUZNICE_PODLA_ID]" & Environment.NewLine & _
                   "ID bodu sa vyskytuje viac krat!")
        End If
        Return RET

    End Function

    ''' <summary>
    ''' Sorts the given IDs by TYP_OBJEKTU_PODLA_ID into point (0), line (1) and circle (2) index
    ''' arrays, keeping input order within each array. An entry can be -1 when its ID is not found
    ''' in the relevant array.
    ''' </summary>
    Function INDEXI_OBJEKTOV_PODLA_ID(ByVal ID As Integer()) As INDEXI_OBJEKTOV
        Dim RET As New INDEXI_OBJEKTOV
        ' ReDim to -1 gives zero-length arrays, so Length is 0 and the growth steps below work
        ' from the first item.
        ReDim RET.P(-1)
        ReDim RET.L(-1)
        ReDim RET.K(-1)
        ' POC counts only recognised IDs, starting at -1. It equals ID.Length - 1 exactly when
        ' every ID had type 0, 1 or 2. An empty input gives -1 = -1, so no message appears.
        Dim POC As Integer = -1

        For I = 0 To ID.Length - 1

            ' TYP_OBJEKTU_PODLA_ID may be called up to three times for one ID, once per branch
            ' tested.
            If TYP_OBJEKTU_PODLA_ID(ID(I)) = 0 Then
                POC = POC + 1
                ' Grows the array by one element (the new upper bound equals the old Length) and
                ' writes into that last slot.
                ReDim Preserve RET.P(RET.P.Length - 1 + 1)
                RET.P(RET.P.Length - 1) = INDEX_BODU_PODLA_ID(ID(I))
            ElseIf TYP_OBJEKTU_PODLA_ID(ID(I)) = 1 Then
                POC = POC + 1
                ReDim Preserve RET.L(RET.L.Length - 1 + 1)
                RET.L(RET.L.Length - 1) = INDEX_PRIAMKY_PODLA_ID(ID(I))
            ElseIf TYP_OBJEKTU_PODLA_ID(ID(I)) = 2 Then
                POC = POC + 1
                ReDim Preserve RET.K(RET.K.Length - 1 + 1)
                RET.K(RET.K.Length - 1) = INDEX_KRUZNICE_PODLA_ID(ID(I))
            Else
            End If
        Next
        ' An ID of any other type is skipped silently in the loop and is reported only here, once
        ' for the whole call.
        If POC <> ID.Length - 1 Then
            MsgBox("Chyba funkcia nesmie vracat menej prvkov ako je pocet ID")
        End If
        Return RET

    End Function

    ''' <summary>
    ''' Ends any dimension input in progress. It closes the value form, switches the panel icon off,
    ''' empties the input arrays, and for each dimension mode clears the active flag and result,
    ''' marks the result unprocessed and sets any type code to -1.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_HODNOTA_KOTY()
        ' Checking OpenForms first means Close is called only when a Form_KOTA_HODNOTA is already
        ' open. Referencing the default instance otherwise would create one.
        If Application.OpenForms().OfType(Of Form_KOTA_HODNOTA).Any Then
            Form_KOTA_HODNOTA.Close()
        Else
        End If

        Panel_KOTA.BackgroundImage = IKONA_CURSOR_KOTA_OFF
        ' ReDim Preserve to -1 leaves each selection array empty but not Nothing, so later code
        ' can read Length.
        ReDim Preserve KOTOVANIE_VSTUPNE_DATA.BODY(-1)
        ReDim Preserve KOTOVANIE_VSTUPNE_DATA.PRIAMKY(-1)
        ReDim Preserve KOTOVANIE_VSTUPNE_DATA.KRUZNICE(-1)
        '--------------------------------------------
        KOTOVANIE_POLOMERU_KRUZNICE = False
        KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK = Nothing
        KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = False
        '--------------------------------------------
        KOTOVANIE_PRIEMERU_KRUZNICE = False
        KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK = Nothing
        KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK_SPRACOVANY = False
        '---------------------------------------------
        KOTOVANIE_DVE_SUSTREDNE_KRUZNICE = False
        KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDK = Nothing
        KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDOK_SPRACOVANY = False
        '---------------------------------------------
        KOTOVANIE_UHLU_KRUZNICE = False
        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK = Nothing
        KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK_SPRACOVANY = False
        KOTOVANIE_UHLU_KRUZNICE_TYP = -1
        '--------------------------------------------
        KOTOVANIE_PRIAMKY = False
        KOTOVANIE_PRIAMKY_VYSLEDOK = Nothing
        KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY = False
        KOTOVANIE_PRIAMKY_TYP = -1
        '---------------------------------------------
        KOTOVANIE_DVE_PRIAMKY_UHOL = False
        KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK = Nothing
        KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK_SPRACOVANY = False
        KOTOVANIE_DVE_PRIAMKY_UHOL_TYP = -1
        '---------------------------------------------
    End Sub

    ''' <summary>
    ''' Diameter dimension. UU, BV and BO are built as for the radius dimension. The two If blocks
    ''' test DLZKA &lt; radius and DLZKA &gt;= radius, so exactly one runs.
    ''' </summary>
    Function KOTA_PRIEMERU_GRAFIKA(ByVal K As KRUH, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_PRIEMEROVEJ
        Dim RET As New GRAFIKA_KOTY_PRIEMEROVEJ
        RET.HODNOTA = 0
        RET.KOTA = New KRUH
        RET.RETAZEC_PREVEDENIA = Nothing
        RET.BOD_UMIESTNENIA_KOTY = New B
        RET.USECKA1 = New USECKA
        RET.VEKTOR_SIPKY1 = New USECKA
        RET.VEKTOR_SIPKY2 = New USECKA

        Dim UU As Double = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), BOD_SMEROVY)
        Dim BV As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UU)
        Dim BO As B = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UU + 180)

        'postup keramej koty priemerovej
        Dim DLZKA As Double = DLZKA_USECKY(PARAMETER_C_STRED_KRUZNICE(K), BOD_SMEROVY)

        ' Placement point inside the circle: the line spans the full diameter from BO to BV, and
        ' both 20-unit arrows start on the circle and point away from the center.
        If DLZKA < K.Polomer Then
            '1. nakreslim usek s objemeranym polomerom
            RET.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BO, BV)
            RET.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
            '2. nakreslim rozmerove vetvy
            RET.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BV, BOD_V_ROVINE(BV, 20, UU))
            RET.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            RET.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(BO, BOD_V_ROVINE(BO, 20, UU + 180))
            RET.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor

        End If
        ' Placement point on or outside the circle: the line runs from BO to the placement point,
        ' and both arrows start on the circle and point toward the center.
        If DLZKA >= K.Polomer Then
            '1. nakreslim usek s objemeranym polomerom
            RET.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BO, BOD_SMEROVY)
            RET.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
            '2. nakreslim rozmerove vetvy
            RET.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BV, BOD_V_ROVINE(BV, 20, UU + 180))
            RET.VEKTOR_SIPKY1.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
            RET.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(BO, BOD_V_ROVINE(BO, 20, UU))
            RET.VEKTOR_SIPKY2.FARBA = Form_NASTAVENIA.Panel_faba_pohybliveho_prvku_koty.BackColor
        End If
        '3. nakreslim kroznicu pomoccnu -z prvej poloky ju urcuje stred...uhol...a polomer 10
        RET.KOTA = KRUZNICA_PRIAMKOV(PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K), BV), K.Polomer, 10)
        RET.KOTA.farba_ciary = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor
        RET.KOTA.typ_ciary = Drawing2D.DashStyle.Dot
        ' For example, a radius of 25 stores a value of 50.
        RET.HODNOTA = K.Polomer * 2
        RET.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        Return RET
    End Function

    ''' <summary>
    ''' Same reset-then-show sequence as the radius menu, applied to the diameter-form fields.
    ''' </summary>
    Private Sub PriemerovaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriemerovaToolStripMenuItem.Click
        FORMULAR_KOTOVACI_PRVOK_PRIEMER = True
        FORMULAR_KOTOVACI_PRVOK_PRIEMER_FORMULAR_ZOBRAZENY = True
        FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA = New KRUH
        FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINOVANA = False
        FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_BOD = New B
        FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_PRIEMER_VYSLEDOK = New GRAFIKA_KOTY_PRIEMEROVEJ
        Form_KOTA_PRIEMEROVA.Show()
    End Sub

#End Region


    Private Sub MenuStrip1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MenuStrip1.KeyDown
    End Sub

    ''' <summary>
    ''' LOADING_FROM_FORM1 is set before NACITAJ_SUBOR is called. The file name comes from the
    ''' settings form, and the path is StartupPath\SILEXDATA\DEFAULT_FILE\&lt;name&gt;. The loaded
    ''' arrays are then copied from Form_OpenFile into this form, state flags are reset, and the
    ''' window title shows the path.
    ''' </summary>
    Sub NACITAJ_DEAULT_FILE()

        Form_OpenFile.LOADING_FROM_FORM1 = True
        Dim APP_PATH As String
        APP_PATH = Application.StartupPath
        Dim FILE_NAME As String = Form_NASTAVENIA.TextBox_default_file.Text
        Dim FILE_PATH As String
        FILE_PATH = APP_PATH & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "DEFAULT_FILE" & Path.DirectorySeparatorChar & FILE_NAME
        Form_OpenFile.NACITAJ_SUBOR(FILE_PATH)
        '----------------------------------------------------------------------------------------------------------------------
        PREVEZMI_NACITANE_HODNOTY(Form_OpenFile.WP_INDEX, Form_OpenFile.WP, Form_OpenFile.B, Form_OpenFile.L, Form_OpenFile.C, Form_OpenFile.NB, Form_OpenFile.UP, Form_OpenFile.P, Form_OpenFile.G, Form_OpenFile.POS, Form_OpenFile.POLOT)
        '----------------------------------------------------------------------------------------------------------------------
        formular_uz_otvoreny_otvor_subor = False
        TREENODE_VYBRANY_RVOK_JUMPER = False
        Me.Text = "Silex 2D CadCam   " & FILE_PATH
        '------------------------------------------------------------------------------------------------

        ReDim Preserve ZNACKA_BODU(-1)
        '------------------------------------------------------------------------------------------'
        KRESLIC()
    End Sub

    ''' <summary>
    ''' Arc-length dimension. The geometry is the same as KOTA_OBLUKOVA_UHLOVA_INVERZNY_UHOL, but
    ''' the three-point order is swapped for each LOR value, the extension lines use the settings
    ''' colour, and the value is DLZKA_OBLUKU(K) instead of an angle.
    ''' </summary>
    Function KOTA_OBLUKOVA_DLZKOVA_SKUTOCNY(ByVal P As B, ByVal K As KRUH, ByVal BOD_SMEROVY As B) As GRAFIKA_KOTY_OBLUKOVEJ
        Dim RET As New GRAFIKA_KOTY_OBLUKOVEJ
        RET.USECKA1 = New USECKA
        RET.USECKA2 = New USECKA
        RET.KOTA = New KRUH
        RET.VEKTOR_SIPKY1 = New USECKA
        RET.VEKTOR_SIPKY2 = New USECKA
        RET.RETAZEC_PREVEDENIA = ""
        RET.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        '-----------------------------------------------

        'definujeme stred kruhu
        Dim SK As B = PARAMETER_C_STRED_KRUZNICE(K)
        Dim PB As B = P
        Dim KB As B = BOD_V_ROVINE(SK, DLZKA_USECKY(SK, BOD_SMEROVY), uhol_vektora_v_rovine360(SK, PB))
        Dim POB As B = OPACNY_BOD_VYBERU_K(P, K)
        Dim KOB As B = BOD_V_ROVINE(SK, DLZKA_USECKY(SK, BOD_SMEROVY), uhol_vektora_v_rovine360(SK, POB))
        Dim AB As B = BOD_V_ROVINE(SK, K.Polomer, uhol_vektora_v_rovine360(SK, BOD_SMEROVY))
        Dim LOR As Boolean
        'zistime orientaciu v akom smere z AB mame hladat bod na kruh
        LOR = BOD_NA_OBLUKU_ARC(AB, K)
        'chceme vektor s jedne pca na druhu stranu vect1a vet2
        'vyskumaje sciahnutim kruhu do bodu AB v dve krajne polohy

        'prenasame hodnoty
        RET.USECKA1.X1 = PB.X
        RET.USECKA1.Y1 = PB.Y
        RET.USECKA1.X2 = KB.X
        RET.USECKA1.Y2 = KB.Y
        RET.USECKA1.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        RET.USECKA2.X1 = POB.X
        RET.USECKA2.Y1 = POB.Y
        RET.USECKA2.X2 = KOB.X
        RET.USECKA2.Y2 = KOB.Y
        RET.USECKA2.FARBA = Form_NASTAVENIA.Panel_faba_ciary_koty.BackColor

        Dim SMER As SMER_HOD_RUC
        SMER = INTERPOLACIA_SMER_HOD_RUC(K, PB, POB)

        Dim OB As VYSTUP_OBLUK_TROMA_BODMI
        If LOR = True Then
            ' With LOR true, the placement point is passed second, between the two extension-line
            ' ends.
            OB = OBLUK_TROMA_BODMI(KB, BOD_SMEROVY, KOB, 0.001)
            RET.KOTA = OB.K
        End If
        If LOR = False Then
            OB = OBLUK_TROMA_BODMI(KB, KOB, BOD_SMEROVY, 0.001)
            RET.KOTA = OB.K
        End If
        RET.KOTA.farba_ciary = Color.Red

        If SMER.V_SMERE_HOD_RUC = True Then
            RET.VEKTOR_SIPKY1 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SK, PARAMETER_L_X2Y2(RET.USECKA1)), False, True, False, False, False, False, 20, 0, 1)
            RET.VEKTOR_SIPKY1.FARBA = Color.Red
            RET.VEKTOR_SIPKY2 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SK, PARAMETER_L_X2Y2(RET.USECKA2)), False, True, False, False, False, False, 20, 0, 0)
            RET.VEKTOR_SIPKY2.FARBA = Color.Blue
        End If
        If SMER.V_SMERE_HOD_RUC = False Then
            RET.VEKTOR_SIPKY1 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SK, PARAMETER_L_X2Y2(RET.USECKA1)), False, True, False, False, False, False, 20, 0, 0)
            RET.VEKTOR_SIPKY1.FARBA = Color.Red
            RET.VEKTOR_SIPKY2 = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(SK, PARAMETER_L_X2Y2(RET.USECKA2)), False, True, False, False, False, False, 20, 0, 1)
            RET.VEKTOR_SIPKY2.FARBA = Color.Blue
        End If
        ' The value comes from the circle alone, not from where the dimension is placed.
        RET.HODNOTA = DLZKA_OBLUKU(K)
        RET.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        '-----------------------------------------------
        Return RET
    End Function

    ''' <summary>
    ''' Always writes three decimals, rounded, using the current culture's decimal separator. For
    ''' example, 2.5 gives "2.500" and 1.23456 gives "1.235".
    ''' </summary>
    Function CISLO(ByVal X As Double) As String
        Return String.Format("{0:0.000}", X)
    End Function
End Class
