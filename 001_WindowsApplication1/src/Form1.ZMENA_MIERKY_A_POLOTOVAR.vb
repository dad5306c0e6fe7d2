' Geometry helpers for the drawing form. They scale points, segments and arcs about a reference
' point, combine and classify object IDs from the form's BOD, PRIAMKA and KRUZNICA arrays and
' detection lists, pick elements by a substring of their name, and sample profile elements into
' evenly spaced points. ZMENA_MIERKY_USECKA and ZMENA_MIERKY_KRUH reduce every case to
' ZMENA_MIERKY_BOD, while CESTA_Z_PRVKOV_NA_PROFILE takes its step counts and angles from DELENIE
' and PREVOD_DLZKA_OBLUKA_NA_UHOL_OBLUKA. POLOTOVAR_Z_BODOV_V_ROVINE builds a rotated bounding
' rectangle with an optional allowance around a point set. BOD_NA_STRANE_PRIAMKY classifies a
' point against a line, and UpravOrientaciu reorders a polygon to a requested winding.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Scale-change mode flag: while it is True, Panel_SCALE_Click only cancels instructions;
    ''' otherwise it also starts the scale-change instruction.
    ''' </summary>
    Public FORMULAR_ZMENA_MIERKY As Boolean
    Public FORMULAR_ZMENA_MIERKY_DATA_DOSADENE_DO_FORMUARU As Boolean
    Public FORMULAR_ZMENA_MIERKY_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID() As Integer
    Public FORMULAR_ZMENA_MIERKY_POCIATOK As B
    Public FORMULAR_ZMENA_MIERKY_POCIATOK_DEFINOVANY As Boolean
    Public FORMULAR_ZMENA_MIERKY_VYSTUP_BOD() As B
    Public FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA() As KRUH
    Public FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA() As USECKA

    Public FORMULAR_PARAMETRE_CYKLU_WAVE As Boolean
    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so Length reads 0 before anything is stored.
    ''' </summary>
    Public FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY() As String = {}

    ''' <summary>
    ''' Picks which of the two arcs from START to CIEL around STRED is wanted. It places two
    ''' midpoint candidates on the start radius, half the angle between the radii to either side of
    ''' the start vector, and builds one three-point arc through each. It returns the arc that alone
    ''' contains the candidate chosen by SMER_HR. For a start angle of 30 and an angle of 90 between
    ''' the radii, the candidates sit at 30-45 = -15 and 30+45 = 75.
    ''' </summary>
    Public Function OBLUK__STREDOM__START_BODOM__CIELOVYM_BODOM__SMEROM(ByVal STRED As B, ByVal START As B, ByVal CIEL As B, ByVal SMER_HR As Boolean)


        Dim BOD_STRED As B
        Dim BOD_START As B
        Dim BOD_CIEL As B
        Dim SMER_NA_HR_MOTOR As Boolean


        Dim USECKA_STRED_START As USECKA
        Dim USECKA_STRED_CIEL As USECKA

        Dim UHOL_VEKTORA_STRED_START As Double
        Dim DLZKA_STRED_START As Double
        Dim DLZKA_STRED_CIEL As Double
        Dim USECKA_STRED_CIEL_UHOL As Double

        Dim ROZDIEL_POLOMEROV As Double


        Dim BOD_PRAVY As B
        Dim BOD_L1 As B
        Dim BOD_L2 As B
        Dim BOD_L3 As B
        Dim BOD_L4 As B
        Dim BOD_PRAVY_DEBUG As B
        Dim BOD_START_OBLUK_POMOCNY_1 As B
        Dim BOD_CIEL_OBLUK_POMOCNY_1 As B


        Dim POLOMER_OBLUK_1 As Double
        Dim UHOL_VEKTORA_STRED_CIEL As Double
        Dim CELKOVY_UHOL_OBLUKA As Double

        Dim OBLUK_1 As VYSTUP_OBLUK_TROMA_BODMI
        Dim OBLUK_POMOCNY_1_ As VYSTUP_OBLUK_TROMA_BODMI


        Dim OBLUKAS As KRUH

        Dim NAUCNY_OBLUK_1 As KRUH
        Dim NAUCNY_OBLUK_2 As KRUH
        Dim BOD_NA_OBLUK_1 As Boolean
        Dim BOD_NA_OBLUK_2 As Boolean


        Dim VYSLEDNA_USECKA_PRIAMKA As USECKA
        Dim VYSLEDNA_USECKA_PRIAMKA_strana As USECKA


        Const Tolerancia_presnost As Double = 0.001




        ' Radius vectors from the centre to both end points; their lengths must agree for START
        ' and CIEL to lie on one circle.
        USECKA_STRED_START = PRIAMKA_Z_DVOCH_BODOV(STRED, START)
        USECKA_STRED_CIEL = PRIAMKA_Z_DVOCH_BODOV(STRED, CIEL)

        UHOL_VEKTORA_STRED_START = uhol_vektora_v_rovine360(USECKA_STRED_START)


        DLZKA_STRED_START = DLZKA_USECKY(USECKA_STRED_START)
        DLZKA_STRED_CIEL = DLZKA_USECKY(USECKA_STRED_CIEL)


        ' A radius mismatch beyond 0.001 only shows a message box; the computation continues with
        ' the start radius.
        If DVE_HODNOTY_ROVNOST(DLZKA_STRED_START, DLZKA_STRED_CIEL, Tolerancia_presnost) = True Then
        Else
            MsgBox("CHYBA POLOMERU")
        End If

        ' This value is used as an angle: half of it is subtracted from, or added to, the
        ' start-vector angle below.
        USECKA_STRED_CIEL_UHOL = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(START, CIEL, STRED)


        BOD_START = START
        ' BOD_STRED is not the centre but the first midpoint candidate, placed at the start radius
        ' half the angle back from the start vector.
        BOD_STRED = BOD_V_ROVINE(STRED, DLZKA_STRED_START, UHOL_VEKTORA_STRED_START - USECKA_STRED_CIEL_UHOL / 2)
        BOD_CIEL = CIEL


        BOD_START_OBLUK_POMOCNY_1 = start
        ' Second candidate, mirrored to the other side of the start vector; it is also the middle
        ' point of the helper arc.
        BOD_CIEL_OBLUK_POMOCNY_1 = BOD_V_ROVINE(STRED, DLZKA_STRED_START, UHOL_VEKTORA_STRED_START + USECKA_STRED_CIEL_UHOL / 2)
        BOD_PRAVY_DEBUG = CIEL

        ' SMER_HR True selects the first candidate (start angle minus half), False the second
        ' (plus half); this point is the probe for the arc tests below.
        BOD_PRAVY = New Form1.B


        '#################################################
        '#################################################
        '#################################################

        If SMER_HR = True Then
            BOD_PRAVY = BOD_STRED
        Else
            BOD_PRAVY = BOD_CIEL_OBLUK_POMOCNY_1
        End If


        ' Both arcs run from START to CIEL and differ only in their middle point.
        OBLUK_1 = OBLUK_TROMA_BODMI(BOD_START, BOD_STRED, BOD_CIEL, Tolerancia_presnost)
        NAUCNY_OBLUK_1 = OBLUK_1.K
        OBLUK_POMOCNY_1_ = OBLUK_TROMA_BODMI(BOD_START_OBLUK_POMOCNY_1, BOD_CIEL_OBLUK_POMOCNY_1, BOD_CIEL, Tolerancia_presnost)
        NAUCNY_OBLUK_2 = OBLUK_POMOCNY_1_.K


        '#################################################
        '#################################################
        '#################################################


        BOD_NA_OBLUK_1 = False
        ' The probe is the middle point of one of the two arcs, so it is expected on that arc;
        ' BOD_NA_OBLUKU_ARC decides membership.
        If BOD_NA_OBLUKU_ARC(BOD_PRAVY, NAUCNY_OBLUK_1) = True Then
            BOD_NA_OBLUK_1 = True
        End If


        BOD_NA_OBLUK_2 = False
        If BOD_NA_OBLUKU_ARC(BOD_PRAVY, NAUCNY_OBLUK_2) = True Then
            BOD_NA_OBLUK_2 = True
        End If


        ' Lying on both arcs or on neither is reported with a message box only; execution still
        ' reaches the return below.
        If BOD_NA_OBLUK_1 = True And BOD_NA_OBLUK_2 = True Then
            MsgBox("CHYBA")
        End If

        If BOD_NA_OBLUK_1 = Not True And BOD_NA_OBLUK_2 = Not True Then
            MsgBox("CHYBA")
        End If

        ' The arc that alone contains the probe is returned; in the both-or-neither cases OBLUKAS
        ' is returned as declared, with no field set in this function.
        If BOD_NA_OBLUK_1 = True And BOD_NA_OBLUK_2 = Not True Then
            Return NAUCNY_OBLUK_1
        ElseIf BOD_NA_OBLUK_1 = Not True And BOD_NA_OBLUK_2 = True Then
            Return NAUCNY_OBLUK_2
        Else
            Return OBLUKAS
        End If


    End Function
    ''' <summary>
    ''' Every click first cancels all instructions; only when FORMULAR_ZMENA_MIERKY is False is the
    ''' scale-change instruction then started.
    ''' </summary>
    Private Sub Panel_SCALE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_SCALE.Click


        If FORMULAR_ZMENA_MIERKY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZMENA_MIERKY()
        End If


    End Sub
    ''' <summary>
    ''' Collects the IDs of every detected object: points first, then lines, then circles, each
    ''' looked up through the index stored in its detection record. Duplicates are kept, and empty
    ''' detection lists give an empty array. Every stored index must still be valid in BOD, PRIAMKA
    ''' or KRUZNICA.
    ''' </summary>
    Public Function VSETKY_ID_DETEKOVANYCH() As Integer()

        Dim _VYSLEDNE_ID() As Integer = {}

        'BODY
        For X = 0 To DETEKOVANE_BODY_DETEKCIA.Length - 1
            ' The array grows by one slot per item with ReDim Preserve, so each append copies the
            ' whole array.
            ReDim Preserve _VYSLEDNE_ID(_VYSLEDNE_ID.Length - 1 + 1)
            _VYSLEDNE_ID(_VYSLEDNE_ID.Length - 1) = BOD(DETEKOVANE_BODY_DETEKCIA(X).ZACHYTENY_BOD_INDEX).ID
        Next

        'PRIAMKY
        For X = 0 To DETEKOVANE_USECKY_DETEKCIA.Length - 1
            ReDim Preserve _VYSLEDNE_ID(_VYSLEDNE_ID.Length - 1 + 1)
            _VYSLEDNE_ID(_VYSLEDNE_ID.Length - 1) = PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(X).ZACHYTENA_USECKA_INDEX).ID
        Next

        'KRUZNICE
        For X = 0 To DETEKOVANE_KRUZNICE_DETEKCIA.Length - 1
            ReDim Preserve _VYSLEDNE_ID(_VYSLEDNE_ID.Length - 1 + 1)
            _VYSLEDNE_ID(_VYSLEDNE_ID.Length - 1) = KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(X).ZACHYTENY_OBLUK_INDEX).ID
        Next

        Return _VYSLEDNE_ID

    End Function
    ''' <summary>
    ''' Returns the symmetric difference of A and B: values of A not in B, in A's order, followed by
    ''' values of B not in A, in B's order; repeats within each side survive. Example: A = {1,2,2,3}
    ''' and B = {3,4,4} give common {3}, A-only {1,2,2}, B-only {4,4}, result {1,2,2,4,4}.
    ''' </summary>
    Public Function BOOLEOVSKA_OPERACIA_S_INTEGERMI(ByVal A() As Integer, ByVal B() As Integer) As Integer()

        Dim JEDNOTKY_KTORE_A_A_B_MAJU_SPOLOCNE() As Integer = {}
        Dim JEDNOTKY_IBA_V_A() As Integer = {}
        Dim LEN_UNIKATNE_JEDNOTKY() As Integer = {}

        For X = 0 To A.Length - 1
            ' Inside this function B names the parameter array, not the point type, so B.Contains
            ' searches the second input.
            If B.Contains(A(X)) = True Then 
                ReDim Preserve JEDNOTKY_KTORE_A_A_B_MAJU_SPOLOCNE(JEDNOTKY_KTORE_A_A_B_MAJU_SPOLOCNE.Length - 1 + 1)
                JEDNOTKY_KTORE_A_A_B_MAJU_SPOLOCNE(JEDNOTKY_KTORE_A_A_B_MAJU_SPOLOCNE.Length - 1) = A(X)
            Else
                ReDim Preserve JEDNOTKY_IBA_V_A(JEDNOTKY_IBA_V_A.Length - 1 + 1)
                JEDNOTKY_IBA_V_A(JEDNOTKY_IBA_V_A.Length - 1) = A(X)
            End If
        Next


    ' Removing repeats from the common values leaves the membership test below unchanged; it only
    ' shortens the list searched for each element of B.
    JEDNOTKY_KTORE_A_A_B_MAJU_SPOLOCNE= ODSTRAN_DUPLICITNE_INTEGRE(JEDNOTKY_KTORE_A_A_B_MAJU_SPOLOCNE)


        ' An element of B is kept only when it is absent from the common set, which is the same as
        ' being absent from A.
        For Y = 0 To B.Length - 1
            If JEDNOTKY_KTORE_A_A_B_MAJU_SPOLOCNE.Contains(B(Y)) = True Then
            Else
                ReDim Preserve LEN_UNIKATNE_JEDNOTKY(LEN_UNIKATNE_JEDNOTKY.Length - 1 + 1)
                LEN_UNIKATNE_JEDNOTKY(LEN_UNIKATNE_JEDNOTKY.Length - 1) = B(Y)
            End If
        Next


        Dim Z() As Integer = {}

        For R = 0 To JEDNOTKY_IBA_V_A.Length - 1
            ReDim Preserve Z(Z.Length - 1 + 1)
            Z(Z.Length - 1) = JEDNOTKY_IBA_V_A(R)
        Next

        For R = 0 To LEN_UNIKATNE_JEDNOTKY.Length - 1
            ReDim Preserve Z(Z.Length - 1 + 1)
            Z(Z.Length - 1) = LEN_UNIKATNE_JEDNOTKY(R)
        Next


        Return Z


    End Function
    ''' <summary>
    ''' Classifies an ID by where it is found: 0 in BOD, 1 in PRIAMKA, 2 in KRUZNICA, -1 if nowhere.
    ''' The search order is fixed, so an ID present among both points and lines is reported as a
    ''' point.
    ''' </summary>
    Public Function TYP_OBJEKTU_PODLA_ID(ByVal ID As Integer) As Integer


        Dim BOD_B As B
        Dim USECKA_U As USECKA
        Dim OBLUK_O As KRUH
        Const _ERR_NEEX As Integer = -1

        Dim NAJDENY_BOD As Boolean = False
        For Each BOD_B In BOD
            If BOD_B.ID = ID Then
                NAJDENY_BOD = True
                Exit For
            End If
        Next


        If NAJDENY_BOD = True Then
            Return 0
        End If


        Dim NAJDENA_PRIAMKA As Boolean = False
        For Each USECKA_U In PRIAMKA
            If USECKA_U.ID = ID Then
                NAJDENA_PRIAMKA = True
                Exit For
            End If
        Next

        If NAJDENA_PRIAMKA = True Then
            Return 1
        End If


        Dim NAJDENY_OBLUK As Boolean = False
        For Each OBLUK_O In KRUZNICA
            If OBLUK_O.ID = ID Then
                NAJDENY_OBLUK = True
                Exit For
            End If
        Next

        If NAJDENY_OBLUK = True Then
            Return 2
        End If

        Return _ERR_NEEX

    End Function
    ''' <summary>
    ''' Scales BOD about REF_POINT in polar form: the direction from the reference is kept and the
    ''' distance is multiplied by MIERKA. Example: reference (0,0), point (3,4) and MIERKA 2 turn
    ''' distance 5 into 10 in the same direction, giving (6,8).
    ''' </summary>
    Public Function ZMENA_MIERKY_BOD(ByVal REF_POINT As Form1.B, ByVal BOD As Form1.B, ByVal MIERKA As Double) As Form1.B

        Dim BOD_VYSLEDOK As B
        BOD_VYSLEDOK = New B
        Dim X As Double
        Dim Y As Double


        ' A point within 0.001 of the reference stays put, and its direction is never computed;
        ' the result is REF_POINT itself, including REF_POINT's other fields.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(REF_POINT, BOD, 0.001) = True Then
            BOD_VYSLEDOK = REF_POINT
            Return BOD_VYSLEDOK
        End If

        Dim UHOL_REF_BOD As Double
        ' Angle and distance are both measured from REF_POINT, so BOD_V_ROVINE below rebuilds the
        ' point from the same origin.
        UHOL_REF_BOD = uhol_vektora_v_rovine360(REF_POINT, BOD)

        Dim DLZKA_REF_BOD As Double
        DLZKA_REF_BOD = DLZKA_USECKY(REF_POINT, BOD)

        Dim DLZKA_REF_BOD_PO_ZMENE_MIERKY As Double
        DLZKA_REF_BOD_PO_ZMENE_MIERKY = DLZKA_REF_BOD * MIERKA


        BOD_VYSLEDOK = BOD_V_ROVINE(REF_POINT, DLZKA_REF_BOD_PO_ZMENE_MIERKY, UHOL_REF_BOD)

        Return BOD_VYSLEDOK


    End Function
    ''' <summary>
    ''' Only the two endpoints of L are taken over. Each is scaled about REF_POINT and the segment
    ''' is rebuilt from them in the same order, so its length is multiplied by MIERKA.
    ''' </summary>
    Public Function ZMENA_MIERKY_USECKA(ByVal REF_POINT As Form1.B, ByVal L As Form1.USECKA, ByVal MIERKA As Double) As Form1.USECKA

        ' VSTUPY
    '    REFERENCNY BOD
    '    USECKA K ZMENE MIERKA
    '    MIERKA

        'VYSTUPY
    '    ZMENENA USECKA

        Dim BOD1 As B
        Dim BOD2 As B

        Dim NOVY_BOD1 As B
        Dim NOVY_BOD2 As B


        BOD1 = PARAMETER_L_X1Y1(L)
        BOD2 = PARAMETER_L_X2Y2(L)

        NOVY_BOD1 = ZMENA_MIERKY_BOD(REF_POINT, BOD1, MIERKA)
        NOVY_BOD2 = ZMENA_MIERKY_BOD(REF_POINT, BOD2, MIERKA)


        Return PRIAMKA_Z_DVOCH_BODOV(NOVY_BOD1, NOVY_BOD2)

    End Function
    ''' <summary>
    ''' Scales a circle or arc about REF_POINT. A full circle gets its centre scaled, its radius
    ''' multiplied, a start angle of 0 and a sweep of 360. Any other arc is rebuilt through its
    ''' scaled start, centre-parameter and end points.
    ''' </summary>
    Public Function ZMENA_MIERKY_KRUH(ByVal REF_POINT As Form1.B, ByVal K As Form1.KRUH, ByVal MIERKA As Double) As Form1.KRUH


        Dim Vysledny_kruh As KRUH


        Dim BODSTART As B
        Dim BODSTRED As B
        Dim BODKONECNY As B
        Dim VYSLEDOK_OBLUK_3_bodov As KRUH


        Vysledny_kruh.nazov = ""

        ' The test is an exact comparison with 360; a sweep only near 360 takes the three-point
        ' path.
        If K.rozstupovy_uhol = 360 Then
            Dim BODSTRED_KRUZNICA As B
            BODSTRED_KRUZNICA = ZMENA_MIERKY_BOD(REF_POINT, PARAMETER_C_STRED_KRUZNICE(K), MIERKA)
            Dim POLOMER_KRUZNICA As Double = (K.Polomer * MIERKA)

            Vysledny_kruh.X = BODSTRED_KRUZNICA.X
            Vysledny_kruh.Y = BODSTRED_KRUZNICA.Y
            Vysledny_kruh.Polomer = POLOMER_KRUZNICA
            Vysledny_kruh.START_UHOL = 0
            Vysledny_kruh.rozstupovy_uhol = 360

            ' Style is reset to black, solid and width 1, and the name to empty, whatever K
            ' carried.
            Vysledny_kruh.farba_ciary = Color.Black
            Vysledny_kruh.typ_ciary = DashStyle.Solid
            Vysledny_kruh.hrubka_ciary = 1

            Return Vysledny_kruh

        End If

        ' For a positive MIERKA the three scaled points are similar to the originals, so the arc
        ' through them keeps its sweep and has its radius multiplied. The returned KRUH is the one
        ' built by OBLUK_TROMA_BODMI, not a copy of K.
        BODSTART = ZMENA_MIERKY_BOD(REF_POINT, PARAMETER_C_START_P(K), MIERKA)
        BODSTRED = ZMENA_MIERKY_BOD(REF_POINT, PARAMETER_C_CENTER_P(K), MIERKA)
        BODKONECNY = ZMENA_MIERKY_BOD(REF_POINT, PARAMETER_C_END_P(K), MIERKA)
        VYSLEDOK_OBLUK_3_bodov = OBLUK_TROMA_BODMI(BODSTART, BODSTRED, BODKONECNY, 0.001).K

        '    VSTUPY
    '    OBLUK
    '    BOD
    '    MIERKA

        '    VYSTUPY
    '    ZMENENY OBLUK



        Return VYSLEDOK_OBLUK_3_bodov

    End Function
    ''' <summary>
    ''' Returns, in ascending order, the positions in BODY of every point whose Popis contains STR;
    ''' String.Contains is case-sensitive, and each Popis must not be Nothing.
    ''' </summary>
    Public Function INDEXI_BODOV_PODLA_NAZVU(ByVal STR As String, ByVal BODY() As Form1.B) As Integer()


        Dim _VYSLEDNE_INDEXI() As Integer = {}

        For X = 0 To BODY.Length - 1
            If BODY(X).Popis.Contains(STR) = True Then
                ReDim Preserve _VYSLEDNE_INDEXI(_VYSLEDNE_INDEXI.Length - 1 + 1)
                _VYSLEDNE_INDEXI(_VYSLEDNE_INDEXI.Length - 1) = X
            End If
        Next

        Return _VYSLEDNE_INDEXI


    End Function
    ''' <summary>
    ''' Same search as INDEXI_BODOV_PODLA_NAZVU, over the Nazov field of segments;
    ''' INDEXI_OBLUKOV_PODLA_NAZVU below does it over the nazov field of arcs.
    ''' </summary>
    Public Function INDEXI_USECIEK_PODLA_NAZVU(ByVal STR As String, ByVal PRIAMKY() As Form1.USECKA) As Integer()

        Dim _VYSLEDNE_INDEXI() As Integer = {}

        For X = 0 To PRIAMKY.Length - 1
            If PRIAMKY(X).Nazov.Contains(STR) = True Then
                ReDim Preserve _VYSLEDNE_INDEXI(_VYSLEDNE_INDEXI.Length - 1 + 1)
                _VYSLEDNE_INDEXI(_VYSLEDNE_INDEXI.Length - 1) = X
            End If
        Next

        Return _VYSLEDNE_INDEXI

    End Function
    Public Function INDEXI_OBLUKOV_PODLA_NAZVU(ByVal STR As String, ByVal OBLUKY() As Form1.KRUH) As Integer()

        Dim _VYSLEDNE_INDEXI() As Integer = {}

        For X = 0 To OBLUKY.Length - 1
            If OBLUKY(X).nazov.Contains(STR) = True Then
                ReDim Preserve _VYSLEDNE_INDEXI(_VYSLEDNE_INDEXI.Length - 1 + 1)
                _VYSLEDNE_INDEXI(_VYSLEDNE_INDEXI.Length - 1) = X

            End If
        Next

        Return _VYSLEDNE_INDEXI


    End Function
    ''' <summary>
    ''' Profily z useciek a oblukov, ktorych nazov obsahuje RETAZEC (Form_PROFIL, "profily z prvkov s
    ''' rovnakym retazcom v nazve"): prvky sa spoja koncovymi bodmi do profilov cez
    ''' ROZBIT_GRUPU_PROFILOV_AK_MA_UZLY, kazdy profil dostane NAZOV.
    ''' </summary>
    Public Function PROFILY_PODLA_RETAZCOV(ByVal RETAZEC As String, ByVal NAZOV As String) As UNIVERZALNY_PROFIL_STR()
        Dim PRVKY As VYSTUP_TP
        ' The indexes are mapped back into the same PRIAMKA and KRUZNICA arrays that were
        ' searched, so they stay consistent.
        PRVKY.USECKY = INDEXI_USECIEK_PODLA_NAZVU(RETAZEC, PRIAMKA).Select(Function(I) PRIAMKA(I)).ToArray()
        PRVKY.OBLUKY = INDEXI_OBLUKOV_PODLA_NAZVU(RETAZEC, KRUZNICA).Select(Function(I) KRUZNICA(I)).ToArray()
        ' START_BODY gets an empty array, so the grouping receives no preset start points.
        PRVKY.START_BODY = New BOD_I_J_JUMPER() {}
        Dim PROFILY() As UNIVERZALNY_PROFIL_STR = ROZBIT_GRUPU_PROFILOV_AK_MA_UZLY(PRVKY)
        ' Every profile produced by one call gets the same NAZOV.
        For I = 0 To PROFILY.Length - 1
            PROFILY(I).NAZOV = NAZOV
        Next
        Return PROFILY
    End Function
    ''' <summary>
    ''' Opens the wave-cycle parameter form and lists every UNIVERZALNY_PROFIL name in array order,
    ''' so a ComboBox item index equals the profile index.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FORMULAR_PARAMETRE_CYKLU_WAVE = True
        Form_parametre_cyklu_wave.Show()
        ' Clearing first stops repeated clicks from listing the names twice.
        Form_parametre_cyklu_wave.ComboBox1.Items.Clear()

        For X = 0 To UNIVERZALNY_PROFIL.Length - 1
            Form_parametre_cyklu_wave.ComboBox1.Items.Add(UNIVERZALNY_PROFIL(X).NAZOV)
        Next

    End Sub
    ''' <summary>
    ''' Samples a chain of line and arc elements into points spaced MIN_L_PRVKU apart along each
    ''' element. Each element contributes its start point and interior steps but not its end point,
    ''' which is expected to be the next element's start. The last element's end point is therefore
    ''' not in the result. Elements no longer than MIN_L_PRVKU contribute only their start.
    ''' </summary>
    Public Function CESTA_Z_PRVKOV_NA_PROFILE(ByVal X() As Form1.OBJEKTY_PROFILU, ByVal MIN_L_PRVKU As Double, ByVal NAZOV_PRE_VYSTUPNE_BODY As String) As Form1.B()

        'VSTUPY
    '    PRVKY ANALYZOVANEHO PROFILU

        Dim BODY_NA_NAJDENYHC_PROFILOCH As List(Of B)
        BODY_NA_NAJDENYHC_PROFILOCH = New List(Of B)


        Const MIN_DLZKA_PRVKU As Double = 10
        Dim INDEX_BODU As Integer = -1
        For N = 0 To X.Length - 1

            ' Line element. If JE_K is also set and the line is long enough, control falls through
            ' to the arc test below as well.
            If X(N).JE_L = True Then

                Dim DLZKA_USECKY_POCITANA As Double = DLZKA_USECKY(PRIAMKA_Z_DVOCH_BODOV(X(N).START_P, X(N).END_P))

                ' Worked case with MIN_L_PRVKU 10: a line of 25 gives 2 whole steps, so N2 runs
                ' 0..2 and points land at distances 0, 10 and 20 from the start.
                If DLZKA_USECKY_POCITANA > MIN_L_PRVKU Then

                    Dim UHOL_L_POCITANY As Double = uhol_vektora_v_rovine360(PRIAMKA_Z_DVOCH_BODOV(X(N).START_P, X(N).END_P))
                    Dim DELENIE_VYSLEDOK_X As DELENIE_VYSLEDOK = DELENIE(DLZKA_USECKY_POCITANA, MIN_L_PRVKU)
                    Dim CELOCISELNY_VYSKYT_POCITANY As Integer = DELENIE_VYSLEDOK_X.CELOCISELNY_VYSKYT
                    Dim ZVYSOK_V_MM As Double = DELENIE_VYSLEDOK_X.ZVYSOK_DELENIA

                    For N2 = 0 To CELOCISELNY_VYSKYT_POCITANY

                        If N2 = 0 Then


                            INDEX_BODU = INDEX_BODU + 1
                            Dim BOD_ As B = X(N).START_P
                            BOD_.Popis = CStr(INDEX_BODU)
                            BODY_NA_NAJDENYHC_PROFILOCH.Add(BOD_)


                        ElseIf N2 > 0 Then

                            ' Each new point is placed MIN_L_PRVKU from the last point in the
                            ' list, which is the one just added for this line, along the line's
                            ' angle.
                            Dim BOD_POCITANY As B = BOD_V_ROVINE(BODY_NA_NAJDENYHC_PROFILOCH(BODY_NA_NAJDENYHC_PROFILOCH.Count - 1), MIN_L_PRVKU, UHOL_L_POCITANY)
                            Dim PRIAMKA_PRE_KONTROLU_DLZKY As USECKA
                            PRIAMKA_PRE_KONTROLU_DLZKY = PRIAMKA_Z_DVOCH_BODOV(X(N).START_P, BOD_POCITANY)

                            ' A point at the full line length coincides with the end point and is
                            ' skipped; with step 10, a line of exactly 20 yields points at 0 and
                            ' 10 only.
                            If DVE_HODNOTY_ROVNOST(DLZKA_USECKY(PRIAMKA_PRE_KONTROLU_DLZKY), DLZKA_USECKY_POCITANA, 0.001) = True Then

                            Else


                                INDEX_BODU = INDEX_BODU + 1
                                Dim BOD_POCITANY_ As B = BOD_POCITANY
                                BOD_POCITANY_.Popis = CStr(INDEX_BODU)
                                BODY_NA_NAJDENYHC_PROFILOCH.Add(BOD_POCITANY_)
                            End If


                        Else

                        End If


                    Next


                Else

                    ' Short lines add their start point only; Continue For skips the arc test for
                    ' this element.
                    INDEX_BODU = INDEX_BODU + 1
                    Dim BOD_ As B = X(N).START_P
                    BOD_.Popis = CStr(INDEX_BODU)
                    BODY_NA_NAJDENYHC_PROFILOCH.Add(BOD_)
                    Continue For

                End If

            End If


            ' Arc elements are sampled by angle around the arc's centre instead of by chaining
            ' from the previous point.
            If X(N).JE_K = True Then
                Dim DLZKA_OBLUKU_POCITANA As Double = DLZKA_OBLUKU(X(N).K)

                If DLZKA_OBLUKU_POCITANA > MIN_L_PRVKU Then


                    Dim DELENIE_VYSLEDOK_X As DELENIE_VYSLEDOK = DELENIE(DLZKA_OBLUKU_POCITANA, MIN_L_PRVKU)
                    Dim CELOCISELNY_VYSKYT_POCITANY As Integer = DELENIE_VYSLEDOK_X.CELOCISELNY_VYSKYT
                    Dim ZVYSOK_V_MM As Double = DELENIE_VYSLEDOK_X.ZVYSOK_DELENIA

                    Dim SMER_OBLUKA_X As SMER_HOD_RUC = INTERPOLACIA_SMER_HOD_RUC(X(N).K, X(N).START_P, X(N).END_P)


                    Dim POLOMER_OBLUKA As Double = X(N).K.Polomer
                    Dim STRED_OBLUKA As B = BOD_PAREMETRAMI_XY(X(N).K.X, X(N).K.Y)
                    Dim START_OBLUKA As B = X(N).START_P

                    ' Converts the step length MIN_L_PRVKU into an angle at this radius; radius 10
                    ' and step 10 give 1 radian, about 57.3 degrees.
                    Dim DLZKA_OBLUKA_PREVOD_NA_UHOL As Double = PREVOD_DLZKA_OBLUKA_NA_UHOL_OBLUKA(MIN_L_PRVKU, POLOMER_OBLUKA)
                    Dim UHOL_VEKTORA_OBLUKA As USECKA = PRIAMKA_Z_DVOCH_BODOV(STRED_OBLUKA, START_OBLUKA)
                    Dim UHOL_VEKTORA_OBLUKA_START As Double = uhol_vektora_v_rovine360(UHOL_VEKTORA_OBLUKA)


                    For N2 = 0 To CELOCISELNY_VYSKYT_POCITANY

                        If N2 = 0 Then

                            INDEX_BODU = INDEX_BODU + 1
                            Dim BOD_ As B = X(N).START_P
                            BOD_.Popis = CStr(INDEX_BODU)
                            BODY_NA_NAJDENYHC_PROFILOCH.Add(BOD_)

                        ElseIf N2 > 0 Then

                            ' The angle comes from the step count, so rounding does not build up
                            ' from step to step. Example: radius 10, arc length 25 and step 10
                            ' give 2 steps, at about 57.3 and 114.6 degrees from the start.
                            Dim UHOL_KROK As Double = N2 * DLZKA_OBLUKA_PREVOD_NA_UHOL

                            Dim VYPOCITANY_BOD_ As B = New Form1.B

                            ' A clockwise arc subtracts the step angle and any other adds it;
                            ' exactly one of the two assignments runs.
                            If SMER_OBLUKA_X.V_SMERE_HOD_RUC Then
                                VYPOCITANY_BOD_ = BOD_V_ROVINE(STRED_OBLUKA, POLOMER_OBLUKA, UHOL_VEKTORA_OBLUKA_START - UHOL_KROK)
                            End If

                            If SMER_OBLUKA_X.V_SMERE_HOD_RUC = Not True Then
                                VYPOCITANY_BOD_ = BOD_V_ROVINE(STRED_OBLUKA, POLOMER_OBLUKA, UHOL_VEKTORA_OBLUKA_START + UHOL_KROK)
                            End If


                            ' Unlike the line branch, the end test compares the point itself with
                            ' END_P within 0.001.
                            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(VYPOCITANY_BOD_, X(N).END_P, 0.001) = True Then
                            Else
                                INDEX_BODU = INDEX_BODU + 1
                                Dim XX As B = VYPOCITANY_BOD_
                                XX.Popis = CStr(INDEX_BODU)
                                BODY_NA_NAJDENYHC_PROFILOCH.Add(XX)
                            End If

                        Else


                        End If

                    Next

                Else
                    ' Arcs no longer than MIN_L_PRVKU contribute only their start point.
                    INDEX_BODU = INDEX_BODU + 1
                    Dim BOD_ As B = X(N).START_P
                    BOD_.Popis = CStr(INDEX_BODU)
                    BODY_NA_NAJDENYHC_PROFILOCH.Add(BOD_)

                End If


            Else


            End If

        Next


        ' Every returned point gets NAZOV_PRE_VYSTUPNE_BODY as Popis, replacing the running
        ' numbers; their sequence is kept only by list order.
        For N4 = 0 To BODY_NA_NAJDENYHC_PROFILOCH.Count - 1
            Dim BOD_X As B = BODY_NA_NAJDENYHC_PROFILOCH(N4)
            BOD_X.Popis = NAZOV_PRE_VYSTUPNE_BODY
            BODY_NA_NAJDENYHC_PROFILOCH(N4) = BOD_X
        Next

        Return BODY_NA_NAJDENYHC_PROFILOCH.ToArray
    End Function
    ''' <summary>
    ''' Number of whole MENOVATEL in CITATEL, rounded down. Floor's Double is converted to Integer
    ''' on return, so a zero MENOVATEL or a quotient beyond Integer range raises an overflow.
    ''' </summary>
    Public Function CELOCISELNY_VYSKYT_PRI_DELENI(ByVal CITATEL As Double, ByVal MENOVATEL As Double) As Integer
        Return System.Math.Floor(CITATEL / MENOVATEL)

    End Function
    Public Function DELENIE(ByVal CITATEL As Double, ByVal MENOVATEL As Double) As DELENIE_VYSLEDOK

        DELENIE.ZVYSOK_DELENIA = ZVYSOK_PO_DELENI(CITATEL, MENOVATEL)
        DELENIE.CELOCISELNY_VYSKYT = CELOCISELNY_VYSKYT_PRI_DELENI(CITATEL, MENOVATEL)

        ' When the two values agree within 0.001, the result is forced to one whole step with no
        ' remainder, so 9.9995 / 10 counts as 1 instead of 0.
        If DVE_HODNOTY_ROVNOST(CITATEL, MENOVATEL, 0.001) = True Then
            DELENIE.ZVYSOK_DELENIA = 0
            DELENIE.CELOCISELNY_VYSKYT = 1
        End If

        Return DELENIE

    End Function
    ''' <summary>
    ''' Arc length divided by radius gives radians, which are then converted to degrees; length 10
    ''' on radius 10 is 1 radian.
    ''' </summary>
    Public Function PREVOD_DLZKA_OBLUKA_NA_UHOL_OBLUKA(ByVal DLZKA As Double, ByVal POLOMER As Double) As Double
        Return RADIANY_NA_STUPNE(DLZKA / POLOMER)
    End Function
    ''' <summary>
    ''' Builds a blank rectangle around a point set at a given rotation. The points are turned by
    ''' -UHOL about their centroid, the axis-aligned bounds are taken, and the four corners are
    ''' turned back by +UHOL. A non-zero PRIDAVOK then lengthens and shifts each edge by that
    ''' allowance. BODY needs at least one point, because the bounds read element 0.
    ''' </summary>
    Public Function POLOTOVAR_Z_BODOV_V_ROVINE(ByVal BODY() As Form1.B, ByVal PRIDAVOK As Double, ByVal UHOL As Double) As Form1.POLOTOVAR_V_ROVINE


        '###########################################################################################
        '###########################################################################################

    '    VSTUPY
    '    ZOZNAM BODOV OBRYSU
    '    PRIDAVOK OBRYSU
    '    NATOCENIE OBRSU

    '    PRODUKTY
    '    ZLATMENE BODY
    '    ZLATMENE PRIAMKY
    '    UHLY A RADIUSOVE VEKTORY 
    '    OHRANICENIE


        Dim STRED_MNOZINY_BODOV As B
        ' The centroid is both the rotation centre and the POCIATOK of the result.
        STRED_MNOZINY_BODOV = GEOMETRICKY_STRED_BODOV(BODY)


        ' Rotation in polar form: with UHOL 30, a point at angle 40 from the centroid is placed at
        ' angle 10, at the same distance.
        Dim ROTOVANE_BODY(BODY.Length - 1) As B
        For Y = 0 To BODY.Length - 1

            Dim DLZKA_USECKY_BODY_ORBYS As Double = DLZKA_USECKY(PRIAMKA_Z_DVOCH_BODOV(STRED_MNOZINY_BODOV, BODY(Y)))
            Dim UHOL_USECKY_BODY_ORBYS As Double = uhol_vektora_v_rovine360(STRED_MNOZINY_BODOV, BODY(Y))
            ROTOVANE_BODY(Y) = BOD_V_ROVINE(STRED_MNOZINY_BODOV, DLZKA_USECKY_BODY_ORBYS, UHOL_USECKY_BODY_ORBYS - UHOL)

        Next

        ' After sorting by X, the first and last elements give the minimum and maximum X; the
        ' second sort below supplies Y.
        Array.Sort(ROTOVANE_BODY, New Comparison(Of B)(AddressOf POROVNAJ_PODLA_X))

        Dim V_BOD As B
        Dim P_BOD As B
        Dim HH_BOD As B
        Dim DD_BOD As B


        ' Corners with the smallest Y are named HORNY; V and HH share the minimum X, P and DD the
        ' maximum X.
        V_BOD.Popis = "LAVY_HORNY"
        V_BOD.X = ROTOVANE_BODY(0).X

        P_BOD.Popis = "PRAVY_HORNY"
        P_BOD.X = ROTOVANE_BODY(ROTOVANE_BODY.Length - 1).X


        HH_BOD.Popis = "LAVY_DOLNY"
        HH_BOD.X = ROTOVANE_BODY(0).X

        DD_BOD.Popis = "PRAVY_DOLNY"
        DD_BOD.X = ROTOVANE_BODY(ROTOVANE_BODY.Length - 1).X


        Array.Sort(ROTOVANE_BODY, New Comparison(Of B)(AddressOf POROVNAJ_PODLA_Y))

        V_BOD.Y = ROTOVANE_BODY(0).Y
        P_BOD.Y = ROTOVANE_BODY(0).Y

        HH_BOD.Y = ROTOVANE_BODY(ROTOVANE_BODY.Length - 1).Y
        DD_BOD.Y = ROTOVANE_BODY(ROTOVANE_BODY.Length - 1).Y

        ' Corner order in the rotated frame: 0 min X/min Y, 1 max X/min Y, 2 min X/max Y, 3 max
        ' X/max Y.
        Dim BODY_OHRANICENIE(3) As B

        BODY_OHRANICENIE(0) = V_BOD
        BODY_OHRANICENIE(1) = P_BOD
        BODY_OHRANICENIE(2) = HH_BOD
        BODY_OHRANICENIE(3) = DD_BOD

        ' Turning the corners back by +UHOL undoes the -UHOL rotation, so the rectangle follows
        ' the original orientation of the points.
        For Y = 0 To BODY_OHRANICENIE.Length - 1
            Dim DLZKA_USECKY_BODY_ORBYS As Double = DLZKA_USECKY(PRIAMKA_Z_DVOCH_BODOV(STRED_MNOZINY_BODOV, BODY_OHRANICENIE(Y)))
            Dim UHOL_USECKY_BODY_ORBYS As Double = uhol_vektora_v_rovine360(STRED_MNOZINY_BODOV, BODY_OHRANICENIE(Y))
            BODY_OHRANICENIE(Y) = BOD_V_ROVINE(STRED_MNOZINY_BODOV, DLZKA_USECKY_BODY_ORBYS, UHOL_USECKY_BODY_ORBYS + UHOL)
        Next

        Dim L1_OHR As USECKA
        Dim L2_OHR As USECKA
        Dim L3_OHR As USECKA
        Dim L4_OHR As USECKA

        ' Edges: L1 runs from corner 1 to 0 (min Y side), L2 from 1 to 3 (max X side), L3 from 3
        ' to 2 (max Y side), L4 from 0 to 2 (min X side).
        L1_OHR.Nazov = "L1"
        L1_OHR.X1 = BODY_OHRANICENIE(1).X
        L1_OHR.Y1 = BODY_OHRANICENIE(1).Y

        L1_OHR.X2 = BODY_OHRANICENIE(0).X
        L1_OHR.Y2 = BODY_OHRANICENIE(0).Y


        L2_OHR.Nazov = "L2"
        L2_OHR.X1 = BODY_OHRANICENIE(1).X
        L2_OHR.Y1 = BODY_OHRANICENIE(1).Y

        L2_OHR.X2 = BODY_OHRANICENIE(3).X
        L2_OHR.Y2 = BODY_OHRANICENIE(3).Y


        L3_OHR.Nazov = "L3"
        L3_OHR.X1 = BODY_OHRANICENIE(3).X
        L3_OHR.Y1 = BODY_OHRANICENIE(3).Y

        L3_OHR.X2 = BODY_OHRANICENIE(2).X
        L3_OHR.Y2 = BODY_OHRANICENIE(2).Y

        L4_OHR.Nazov = "L4"
        L4_OHR.X1 = BODY_OHRANICENIE(0).X
        L4_OHR.Y1 = BODY_OHRANICENIE(0).Y

        L4_OHR.X2 = BODY_OHRANICENIE(2).X
        L4_OHR.Y2 = BODY_OHRANICENIE(2).Y


    ' Opposite edges share a colour: L1 and L3 red, L2 and L4 green.
    Dim L_HRANICE(3) As USECKA
    L_HRANICE(0) = L1_OHR
    L_HRANICE(0).FARBA = Color.Red
    L_HRANICE(0).Hrubka_Ciary = 1
    L_HRANICE(0).Typ_Ciary = DashStyle.Solid
    L_HRANICE(1) = L2_OHR
    L_HRANICE(1).FARBA = Color.Green
    L_HRANICE(1).Hrubka_Ciary = 1
    L_HRANICE(1).Typ_Ciary = DashStyle.Solid
    L_HRANICE(2) = L3_OHR
    L_HRANICE(2).FARBA = Color.Red
    L_HRANICE(2).Hrubka_Ciary = 1
    L_HRANICE(2).Typ_Ciary = DashStyle.Solid
    L_HRANICE(3) = L4_OHR
    L_HRANICE(3).FARBA = Color.Green
    L_HRANICE(3).Hrubka_Ciary = 1
    L_HRANICE(3).Typ_Ciary = DashStyle.Solid

    ' An allowance within 0.001 of zero leaves the edges exactly on the bounds.
    If DVE_HODNOTY_ROVNOST(PRIDAVOK, 0, 0.001) = True Then
    Else


        Dim PRIDAVOK_POCITANA As Double = PRIDAVOK

            ' Each edge is first lengthened by the allowance through PREDLZ_PRIAMKU with mode 2,
            ' then shifted sideways below.
            L_HRANICE(0) = PREDLZ_PRIAMKU(L_HRANICE(0), PRIDAVOK_POCITANA, 2)
            L_HRANICE(1) = PREDLZ_PRIAMKU(L_HRANICE(1), PRIDAVOK_POCITANA, 2)
            L_HRANICE(2) = PREDLZ_PRIAMKU(L_HRANICE(2), PRIDAVOK_POCITANA, 2)
            L_HRANICE(3) = PREDLZ_PRIAMKU(L_HRANICE(3), PRIDAVOK_POCITANA, 2)


            ' Each edge is moved by PRIDAVOK at a right angle to itself: L1 and L4 at +90, L2 and
            ' L3 at -90.
            Dim USECKA_UHOL_1 As Double = uhol_vektora_v_rovine360(L_HRANICE(0))
            Dim XX1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_HRANICE(0)), PRIDAVOK_POCITANA, USECKA_UHOL_1 + 90)
            Dim XX2 As B = BOD_V_ROVINE(PARAMETER_L_X2Y2(L_HRANICE(0)), PRIDAVOK_POCITANA, USECKA_UHOL_1 + 90)
            L_HRANICE(0) = PRIAMKA_Z_DVOCH_BODOV(XX1, XX2)

            Dim USECKA_UHOL_1_1 As Double = uhol_vektora_v_rovine360(L_HRANICE(1))
            Dim YY1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_HRANICE(1)), PRIDAVOK_POCITANA, USECKA_UHOL_1_1 - 90)
            Dim YY1_1 As B = BOD_V_ROVINE(PARAMETER_L_X2Y2(L_HRANICE(1)), PRIDAVOK_POCITANA, USECKA_UHOL_1_1 - 90)
            L_HRANICE(1) = PRIAMKA_Z_DVOCH_BODOV(YY1, YY1_1)

            Dim USECKA_UHOL_2_1 As Double = uhol_vektora_v_rovine360(L_HRANICE(2))
            Dim ZZ1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_HRANICE(2)), PRIDAVOK_POCITANA, USECKA_UHOL_2_1 - 90)
            Dim ZZ1_1 As B = BOD_V_ROVINE(PARAMETER_L_X2Y2(L_HRANICE(2)), PRIDAVOK_POCITANA, USECKA_UHOL_2_1 - 90)
            L_HRANICE(2) = PRIAMKA_Z_DVOCH_BODOV(ZZ1, ZZ1_1)

            Dim USECKA_UHOL_3_1 As Double = uhol_vektora_v_rovine360(L_HRANICE(3))
            Dim VV1 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L_HRANICE(3)), PRIDAVOK_POCITANA, USECKA_UHOL_3_1 + 90)
            Dim VV1_1 As B = BOD_V_ROVINE(PARAMETER_L_X2Y2(L_HRANICE(3)), PRIDAVOK_POCITANA, USECKA_UHOL_3_1 + 90)
            L_HRANICE(3) = PRIAMKA_Z_DVOCH_BODOV(VV1, VV1_1)


        End If

        ' The result holds the four edges and the centroid; the corner points themselves are not
        ' returned.
        Dim VYSLEDNY_POLOTOVAR_OBRYSU As POLOTOVAR_V_ROVINE
        VYSLEDNY_POLOTOVAR_OBRYSU.L_HRANICE = L_HRANICE
        VYSLEDNY_POLOTOVAR_OBRYSU.POCIATOK = STRED_MNOZINY_BODOV

        Return VYSLEDNY_POLOTOVAR_OBRYSU


    End Function
    ''' <summary>
    ''' Comparisons for Array.Sort of points: POROVNAJ_PODLA_X ascending by X, POROVNAJ_PODLA_Y
    ''' ascending by Y.
    ''' </summary>
    Public Function POROVNAJ_PODLA_X(ByVal A As Form1.B, ByVal C As Form1.B) As Integer
        Return A.X.CompareTo(C.X)
    End Function
    Public Function POROVNAJ_PODLA_Y(ByVal A As Form1.B, ByVal C As Form1.B) As Integer
        Return A.Y.CompareTo(C.Y)
    End Function
    ''' <summary>
    ''' Tells on which side of L the point BOD lies. The angle at L's first point between BOD and
    ''' the second point is laid off on both sides of the line angle, at BOD's distance. The
    ''' candidate that lands on BOD within 0.001 names the side.
    ''' </summary>
    Public Function BOD_NA_STRANE_PRIAMKY(ByVal L As Form1.USECKA, ByVal BOD As Form1.B) As Form1.BOD_NA_STRANE_L_STR

        Dim BOD_MIMO_V_TOLERANCICII_LAVA As B
        Dim BOD_MIMO_V_TOLERANCICII_PRAVA As B
        Dim UHOL_PRIAMKA As Double
        Dim USECKA_BOD_B1_B2_VOLITELNY_UHOL As Double
        Dim BOD_NA_STRANE_L_STR_ As Form1.BOD_NA_STRANE_L_STR


        ' All three flags start False; if neither candidate matches, all of them are returned
        ' False.
        BOD_NA_STRANE_L_STR_.Z_LAVA = Not True
        BOD_NA_STRANE_L_STR_.Z_PRAVA = Not True
        BOD_NA_STRANE_L_STR_.NA_OSE = Not True


        UHOL_PRIAMKA = uhol_vektora_v_rovine360(L)

        USECKA_BOD_B1_B2_VOLITELNY_UHOL = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(BOD, PARAMETER_L_X2Y2(L), PARAMETER_L_X1Y1(L))


        ' The plus candidate sets Z_PRAVA and the minus candidate sets Z_LAVA.
        BOD_MIMO_V_TOLERANCICII_PRAVA = BOD_V_ROVINE(PARAMETER_L_X1Y1(L), DLZKA_USECKY(PARAMETER_L_X1Y1(L), BOD), UHOL_PRIAMKA + USECKA_BOD_B1_B2_VOLITELNY_UHOL)
        BOD_MIMO_V_TOLERANCICII_LAVA = BOD_V_ROVINE(PARAMETER_L_X1Y1(L), DLZKA_USECKY(PARAMETER_L_X1Y1(L), BOD), UHOL_PRIAMKA - USECKA_BOD_B1_B2_VOLITELNY_UHOL)


        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_MIMO_V_TOLERANCICII_LAVA, BOD, 0.001) = True Then
            BOD_NA_STRANE_L_STR_.Z_LAVA = True
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_MIMO_V_TOLERANCICII_PRAVA, BOD, 0.001) = True Then
            BOD_NA_STRANE_L_STR_.Z_PRAVA = True
        End If

        ' Both candidates coincide when the angle is 0 or 180, that is for points on the line
        ' through the segment, including beyond its ends, or for BOD equal to the first point;
        ' such points report only NA_OSE.
        If BOD_NA_STRANE_L_STR_.Z_LAVA = True And BOD_NA_STRANE_L_STR_.Z_PRAVA = True Then
            BOD_NA_STRANE_L_STR_.Z_LAVA = Not True
            BOD_NA_STRANE_L_STR_.Z_PRAVA = Not True
            BOD_NA_STRANE_L_STR_.NA_OSE = True
        End If


        Return BOD_NA_STRANE_L_STR_


    End Function
    ''' <summary>
    ''' Returns the polygon without a repeated closing point, wound as requested: ccw True wants a
    ''' positive signed area. A zero area from collinear points counts as not counter-clockwise, so
    ''' ccw True reverses it.
    ''' </summary>
    Public Function UpravOrientaciu(ByVal body() As Form1.B, ByVal ccw As Boolean) As Form1.B()

        ' Zakladne osetrenie
        If body Is Nothing Then
            Return Nothing
        End If

        ' Odstranenie duplikatov uzatvarajuceho bodu
        Dim pointsDedup() As Form1.B = OdstranUzatvaraciDuplikat(body)

        ' Ak sa body vyrovnali, polygon sa scvrkol na prazdny alebo na jeden bod, a teda orientacia ani nedava zmysel
        If pointsDedup.Length < 3 Then
            Return pointsDedup
        End If


        ' Zistime aktualnu orientaciu
        Dim area As Double = PolygonArea(pointsDedup)
        ' V pravotocivom ( a = y smerom dole, x = doprava ) System.Drawing suradnicovom systeme je kladne plocha/ucinok znakom CW.
        ' V beznom lavotocivom Karteziusko suradnicovom systeme je kladne plocha/ucinok znakom CCW.
        Dim aktualneJeCCW As Boolean = area > 0

        ' Pokial sa aktualna orientacia lisi od poziadavky, polygon obratime
        If aktualneJeCCW <> ccw Then
            ' Reversal also changes the starting vertex: A,B,C,D becomes D,C,B,A.
            Array.Reverse(pointsDedup)
        End If

        ' The closing duplicate is not restored, whatever the input had.
        Return pointsDedup

    End Function

End Class
