' Keeps an undo history of the drawing, mirrors and copies geometry, and supplies the point, line
' and arc tests those operations use. PROCEDURA_VYTVOR_HYSTORIU snapshots the live arrays BOD,
' PRIAMKA, KRUZNICA, UNIVERZALNY_PROFIL, NULOVY_BOD and POHLAD into HYSTORIA and marks the new
' entry as current. Panel_BACKWARD_Click steps back by loading the previous entry through
' ZAVED_HYSTORIU. The mirror functions reflect points, segments and circles or arcs across an axis
' segment. The two toolbar clicks switch the mirror and linear-array instructions.
' LINEARNE_POLE_BOD places evenly spaced copies of a point along a direction.
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Point marks; restoring history and resetting mirror mode both empty this array.
    ''' </summary>
    Public ZNACKA_BODU() As ZNACKA_OBYCAJNA
    ''' <summary>
    ''' Names given to mirrored points, segments and arcs; ZRKADLOVY_BOD, ZRKADLOVA_PRIAMKA and
    ''' ZRKADLOVY_KRUH write them into their results.
    ''' </summary>
    Public PREKLAD_ZRKADLENIE_ZRKADLOVY_BOD As String
    Public PREKLAD_ZRKADLENIE_ZRKADLOVA_USECKA As String
    Public PREKLAD_ZRKADLENIE_ZRKADLOVY_OBLUK As String
    ''' <summary>
    ''' True while the mirror instruction is active; Panel_MIRROR_Click reads it to decide whether a
    ''' click only cancels or also starts mirroring.
    ''' </summary>
    Public ZRKADLENIE_PRVKOV As Boolean
    ''' <summary>
    ''' Working state of a mirror operation: its phase, with -1 after reset, plus the input and
    ''' result element arrays.
    ''' </summary>
    Public ZRKADLENIE_PRVKOV_UDALOST As ZRKADLENIE_UDALOST
    ''' <summary>
    ''' Linear-array counterpart of ZRKADLENIE_PRVKOV, read by Panel_LINEAR_ARRAY_Click.
    ''' </summary>
    Public LINEARNE_POLE As Boolean
    Public IKONA_MIROR_OFF As Bitmap
    Public IKONA_MIROR_ON As Bitmap
    ''' <summary>
    ''' Snapshots in the order they were taken; starts empty, and each PROCEDURA_VYTVOR_HYSTORIU
    ''' call appends one entry.
    ''' </summary>
    Public HYSTORIA() As HYSTORIA_OBJEKTY = {}
    ''' <summary>
    ''' Index in HYSTORIA of the snapshot the drawing matches; set to the newest entry on every
    ''' snapshot and lowered by one on each step back.
    ''' </summary>
    Public HYSTORIA_AKTUALNA_POZICIA As Integer
#Region "....FUNKCIA_ODSTRANOVANIE_DUPLICITNYCH_BODOV..."
    ''' <summary>
    ''' Removes points that lie within PRESNOST_X_Y of another point. When a pair matches, the
    ''' earlier index i is deleted and the whole search restarts from the top, so only the last
    ''' point of each group survives. Example: [A, A', C] with A' near A drops A and returns [A',
    ''' C]. Empty or single-point input is returned as it is.
    ''' </summary>
    Public Function ODSTRAN_DUPLICITNE_BODY_K(ByVal BOD() As B, ByVal PRESNOST_X_Y As Double) As B()
        Dim X() As B
        ' X starts as the caller's array itself, so the in-place shift in the first deletion also
        ' reorders the caller's array.
        X = BOD
1:      Dim NASIEL_DUPLIKAT As Boolean = False
        Dim INDEX_DUPLIKATU As Integer = 0
        For i = 0 To X.Length - 1
            For j = 0 To X.Length - 1
                If i = j Then
                Else
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(X(i), X(j), PRESNOST_X_Y) = True Then
                        INDEX_DUPLIKATU = i
                        NASIEL_DUPLIKAT = True
                        ' Leave both loops at the first match, because the deletion changes the
                        ' indexes the loops are using.
                        GoTo 2
                    End If
                End If
            Next j
        Next i
2:      If NASIEL_DUPLIKAT = True Then
            ' A match needs two distinct indexes, so X has at least two elements here and the
            ' deletion never asks for a negative size.
            X = VYMAZ_BOD_NA_INDEXE(X, INDEX_DUPLIKATU)
            GoTo 1
        End If
        Return X
    End Function
    ''' <summary>
    ''' Deletes the element at INDEX by moving every later element one place left and then
    ''' shortening the result by one. Example: [P0, P1, P2] with INDEX 1 becomes [P0, P2]. The shift
    ''' writes into the passed array, whose length stays the same. ReDim Preserve gives the returned
    ''' value its own shorter array.
    ''' </summary>
    Public Function VYMAZ_BOD_NA_INDEXE(ByVal X() As B, ByVal INDEX As Integer) As B()
        VYMAZ_BOD_NA_INDEXE = X
        Dim n As Integer = X.Length - 1
        Dim i As Integer
        For i = 0 To n - 1
            If i >= INDEX Then 'vymazanie daneho elementu
                X(i) = X(i + 1)
            Else
            End If
        Next
        ReDim Preserve VYMAZ_BOD_NA_INDEXE(n - 1)
    End Function
#End Region
#Region "....PREPOCTI_KRUZNICU(INDEX_KRUZNICE..."
    ''' <summary>
    ''' Overwrites only the start and spread angles of circle INDEX; its centre and radius stay as
    ''' they are.
    ''' </summary>
    Public Sub UPRAV_KRUZNICU(ByVal INDEX As Integer, ByVal K_START As Double, ByVal K_ROZST As Double)
        KRUZNICA(INDEX).START_UHOL = K_START
        KRUZNICA(INDEX).rozstupovy_uhol = K_ROZST
    End Sub
#End Region
#Region "..FUNKCIA_ZISTI_JEDNOZNACNE_LI_JE_BOD_X_Y_NA_OBLUKU_ARC..."
    ''' <summary>
    ''' Decides whether BOD lies on arc K. An endpoint match within 0.001 is accepted at once.
    ''' Otherwise the point must lie at radius distance from the centre within 0.001, and its
    ''' direction angle must fall in the span the angle cases below cover.
    ''' </summary>
    Public Function BOD_NA_OBLUKU_ARC(ByVal BOD As B, ByVal K As KRUH) As Boolean
        Dim KONCOVY_BOD As B
        Dim ZAciatocny_BOD As B
        ZAciatocny_BOD = PARAMETER_C_START_P(K)
        KONCOVY_BOD = PARAMETER_C_END_P(K)
        'Začiatočný bod
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, ZAciatocny_BOD, 0.001) = True Then
            Return True
        End If
        'Koncový bod
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, KONCOVY_BOD, 0.001) = True Then
            Return True
        End If
        'BOD JE NA KRUHU
        If DVE_HODNOTY_ROVNOST(DLZKA_USECKY(K.X, K.Y, BOD.X, BOD.Y), K.Polomer, 0.001) = False Then GoTo 1
        'BOD JE NA OBLUKU
        Dim uhol_vektora As Double
        uhol_vektora = uhol_vektora_v_rovine360(K.X, K.Y, BOD.X, BOD.Y)
        ' A 360 degree spread is a full circle, and the radius test has already passed at this
        ' point.
        If K.rozstupovy_uhol = 360 And DVE_HODNOTY_ROVNOST(DLZKA_USECKY(K.X, K.Y, BOD.X, BOD.Y), K.Polomer, 0.001) = True Then
            Return True
        End If
        'kruh
        Dim ZAciatocny_uhol_0 As Boolean
        ZAciatocny_uhol_0 = DVE_HODNOTY_ROVNOST(K.START_UHOL, 0, 0.001)
        Dim JE_ROZSTUP_MENSI_360 As Boolean
        If K.rozstupovy_uhol < 360 Then JE_ROZSTUP_MENSI_360 = True Else JE_ROZSTUP_MENSI_360 = False
        Dim JE_UHOL_VER_VACSI_NULA As Boolean
        If uhol_vektora >= 0 Then JE_UHOL_VER_VACSI_NULA = True Else JE_UHOL_VER_VACSI_NULA = False
        Dim JE_UHOL_VECT_MENSI_AKO_ROZSTUPOVY As Boolean
        If uhol_vektora <= K.rozstupovy_uhol Then JE_UHOL_VECT_MENSI_AKO_ROZSTUPOVY = True Else JE_UHOL_VECT_MENSI_AKO_ROZSTUPOVY = False
        If ZAciatocny_uhol_0 = True And JE_ROZSTUP_MENSI_360 = True And JE_UHOL_VER_VACSI_NULA = True And JE_UHOL_VECT_MENSI_AKO_ROZSTUPOVY = True Then
            Return True
        End If
        'PRIPAD 2
        Dim JE_UHOL_VACSI_AKO_360_MINUS_START_UHOL As Boolean
        If uhol_vektora >= 360 - K.START_UHOL Then JE_UHOL_VACSI_AKO_360_MINUS_START_UHOL = True Else JE_UHOL_VACSI_AKO_360_MINUS_START_UHOL = False
        Dim JE_UHOL_VEKT_MENSI_360_MINUS_START_UHOL_PLUS_ROZSTUP As Boolean
        If uhol_vektora <= 360 - K.START_UHOL + K.rozstupovy_uhol Then JE_UHOL_VEKT_MENSI_360_MINUS_START_UHOL_PLUS_ROZSTUP = True Else JE_UHOL_VEKT_MENSI_360_MINUS_START_UHOL_PLUS_ROZSTUP = False
        Dim JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_MENSI_360 As Boolean
        If 360 - K.START_UHOL + K.rozstupovy_uhol <= 360 Then JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_MENSI_360 = True Else JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_MENSI_360 = False
        If JE_UHOL_VACSI_AKO_360_MINUS_START_UHOL = True And JE_UHOL_VEKT_MENSI_360_MINUS_START_UHOL_PLUS_ROZSTUP = True And JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_MENSI_360 = True Then
            Return True
        End If
        'priad 3
        Dim JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_VACSI_AK0_360 As Boolean
        If 360 - K.START_UHOL + K.rozstupovy_uhol >= 360 Then JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_VACSI_AK0_360 = True Else JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_VACSI_AK0_360 = False
        Dim JE_UHOL_VEK_MENSI_360_MINUSE_START_UHOL_PLES_ROZ_MINUSE_360 As Boolean
        If uhol_vektora <= 360 - K.START_UHOL + K.rozstupovy_uhol - 360 Then JE_UHOL_VEK_MENSI_360_MINUSE_START_UHOL_PLES_ROZ_MINUSE_360 = True Else JE_UHOL_VEK_MENSI_360_MINUSE_START_UHOL_PLES_ROZ_MINUSE_360 = False
        Dim JE_UHOL_VEKT_VACSI_AKO_NULA As Boolean
        If uhol_vektora >= 0 Then JE_UHOL_VEKT_VACSI_AKO_NULA = True Else JE_UHOL_VEKT_VACSI_AKO_NULA = False

        If JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_VACSI_AK0_360 = True And JE_UHOL_VEK_MENSI_360_MINUSE_START_UHOL_PLES_ROZ_MINUSE_360 = True And JE_UHOL_VEKT_VACSI_AKO_NULA = True Then
            Return True
        End If

        'štvrtý priad
        Dim JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_VACSI_AK0_360_2 As Boolean
        If 360 - K.START_UHOL + K.rozstupovy_uhol >= 360 Then JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_VACSI_AK0_360_2 = True Else JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_VACSI_AK0_360_2 = False
        Dim JE_UHOL_VEKT_VACSI_AKO_360_MINUS_START_UHOL As Boolean
        If uhol_vektora >= 360 - K.START_UHOL Then JE_UHOL_VEKT_VACSI_AKO_360_MINUS_START_UHOL = True Else JE_UHOL_VEKT_VACSI_AKO_360_MINUS_START_UHOL = False
        Dim JE_UHOL_VECT_MENSI_360_2 As Boolean
        If uhol_vektora <= 360 Then JE_UHOL_VECT_MENSI_360_2 = True Else JE_UHOL_VECT_MENSI_360_2 = False
        If JE_360_MINUS_START_UHOL_PLUS_ROZSTUP_VACSI_AK0_360_2 = True And JE_UHOL_VEKT_VACSI_AKO_360_MINUS_START_UHOL = True And JE_UHOL_VECT_MENSI_360_2 = True Then
            Return True
        End If

1:      Return False
    End Function
#End Region
#Region "......Funckia_cislo_od_nula_do_tristostesiat....."
    ''' <summary>
    ''' Rnd() lies in [0, 1) and Int truncates, so the result is a whole number from 0 to 359 stored
    ''' as a Double; 360 is never returned.
    ''' </summary>
    Public Function GENERUJ_NAHODNE_CISLO_0_DO_360() As Double
        Return Int(360 * Rnd()) ' Generate a random number.
    End Function
#End Region
#Region "........VSTUPNY_PROFIL.....PREKLAPANIE_PO_OSI_X................."
    ''' <summary>
    ''' Replaces segment INDEX in PRIAMKA with L.
    ''' </summary>
    Public Sub UPRAV_PRIAMKU(ByVal L As USECKA, ByVal INDEX As Integer)
        PRIAMKA(INDEX) = L
    End Sub
#End Region
#Region "....FUNKCIA_ODSTRANOVANIE_DUPLICITNYCH_DOUBLE..."
    ''' <summary>
    ''' Same repeated removal as ODSTRAN_DUPLICITNE_BODY_K, for doubles judged equal by
    ''' DVE_HODNOTY_ROVNOST within PRESNOST. The later value of each matching group is kept.
    ''' </summary>
    Public Function ODSTRAN_DUPLICITNE_DOUBLE(ByVal X() As Double, ByVal PRESNOST As Double) As Double()
1:      Dim NASIEL_DUPLIKAT As Boolean = False
        Dim INDEX_DUPLIKATU As Integer = 0
        For i = 0 To X.Length - 1
            For j = 0 To X.Length - 1
                If i = j Then
                Else
                    If DVE_HODNOTY_ROVNOST(X(i), X(j), PRESNOST) = True Then
                        INDEX_DUPLIKATU = i
                        NASIEL_DUPLIKAT = True
                        GoTo 2
                    End If
                End If
            Next j
        Next i
2:      If NASIEL_DUPLIKAT = True Then
            X = VYMAZ_DOUBLE_NA_INDEXE(X, INDEX_DUPLIKATU)
            GoTo 1
        End If
        Return X
    End Function
    ''' <summary>
    ''' Double version of VYMAZ_BOD_NA_INDEXE. It shifts the passed array in place and returns a
    ''' copy one element shorter.
    ''' </summary>
    Public Function VYMAZ_DOUBLE_NA_INDEXE(ByVal X() As Double, ByVal INDEX As Integer) As Double()
        VYMAZ_DOUBLE_NA_INDEXE = X
        Dim n As Integer
        n = X.Length - 1
        Dim i As Integer
        For i = 0 To n - 1
            If i >= INDEX Then 'vymazanie daneho elementu
                X(i) = X(i + 1)
            Else
            End If
        Next
        ReDim Preserve VYMAZ_DOUBLE_NA_INDEXE(n - 1)
    End Function
#End Region
#Region "...FUNKCIA_OVERI_CI_BOD_NA_PRIAMKE..."
    ''' <summary>
    ''' Reports whether P lies on segment L. JE_NA_X1Y1 and JE_NA_X2Y2 mark an endpoint hit.
    ''' VERIFIKATOR is True for any point on the segment. When VERIFIKATOR is False, SURADNICA still
    ''' holds P.
    ''' </summary>
    Public Function BOD_NA_PRIAMKE(ByVal P As B, ByVal L As USECKA) As BOD_NA_L
        Dim BOD_NA_L1 As BOD_NA_L
        BOD_NA_L1.JE_NA_X1Y1 = False
        BOD_NA_L1.JE_NA_X2Y2 = False
        BOD_NA_L1.SURADNICA = P
        BOD_NA_L1.VERIFIKATOR = False
        ' Endpoints are tested first, within 0.001, so a point near an end is accepted even when
        ' the length test below is stricter.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P, PARAMETER_L_X1Y1(L), 0.001) = True Then
            BOD_NA_L1.JE_NA_X1Y1 = True
            BOD_NA_L1.JE_NA_X2Y2 = False
            BOD_NA_L1.SURADNICA = P
            BOD_NA_L1.VERIFIKATOR = True
            Return BOD_NA_L1
        ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(P, PARAMETER_L_X2Y2(L), 0.001) = True Then
            BOD_NA_L1.JE_NA_X1Y1 = False
            BOD_NA_L1.JE_NA_X2Y2 = True
            BOD_NA_L1.SURADNICA = P
            BOD_NA_L1.VERIFIKATOR = True
            Return BOD_NA_L1
        Else
            Dim TOTAL_DLZKA_USECKY As Double
            Dim TOTAL_DLZKA_USECKY_PLUS_DVA_BODY As Double
            Dim DLZKA_BOD_PRVY_BOD As Double
            Dim DLZKA_BOD_DRUHY_BOD As Double
            TOTAL_DLZKA_USECKY = DLZKA_USECKY(L.X1, L.Y1, L.X2, L.Y2)
            DLZKA_BOD_PRVY_BOD = DLZKA_USECKY(L.X1, L.Y1, P.X, P.Y)
            DLZKA_BOD_DRUHY_BOD = DLZKA_USECKY(L.X2, L.Y2, P.X, P.Y)
            ' A point lies on the segment only when its distances to both ends add up to the
            ' segment length, here within 0.0001. Example: ends (0,0) and (4,0). P(1,0) gives 1 +
            ' 3 = 4 and is accepted. P(1,1) gives 1.414 + 3.162 = 4.576 and is rejected.
            TOTAL_DLZKA_USECKY_PLUS_DVA_BODY = DLZKA_BOD_PRVY_BOD + DLZKA_BOD_DRUHY_BOD
            If DVE_HODNOTY_ROVNOST(TOTAL_DLZKA_USECKY, TOTAL_DLZKA_USECKY_PLUS_DVA_BODY, 0.0001) = True Then
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P, PARAMETER_L_X1Y1(L), 0.001) = True Then BOD_NA_L1.JE_NA_X1Y1 = True Else BOD_NA_L1.JE_NA_X1Y1 = False
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P, PARAMETER_L_X2Y2(L), 0.001) = True Then BOD_NA_L1.JE_NA_X2Y2 = True Else BOD_NA_L1.JE_NA_X2Y2 = False
                BOD_NA_L1.SURADNICA = P
                BOD_NA_L1.VERIFIKATOR = True
                Return BOD_NA_L1
            Else
                Return BOD_NA_L1
            End If
        End If
    End Function
#End Region

#Region "HYSTORIA SPATNEHO ZAPISU"
    ''' <summary>
    ''' Step back one snapshot. Nothing is restored when the history has at most one entry or is
    ''' already at entry 0, but KRESLIC still redraws afterwards.
    ''' </summary>
    Private Sub Panel_BACKWARD_Click(sender As Object, e As EventArgs) Handles Panel_BACKWARD.Click
        If HYSTORIA.Length - 1 > 0 Then
            If HYSTORIA_AKTUALNA_POZICIA = 0 Then
                MsgBox("Nieje možný návrat späť!")
                Exit Sub
            End If
            ' Load before decrementing; ZAVED_HYSTORIU takes the target index, one below the
            ' current position.
            ZAVED_HYSTORIU(HYSTORIA_AKTUALNA_POZICIA - 1)
            HYSTORIA_AKTUALNA_POZICIA = HYSTORIA_AKTUALNA_POZICIA - 1
        End If
        KRESLIC()
    End Sub
    ''' <summary>
    ''' Appends a snapshot of the drawing labelled with OPERACIA. The entry is always added at the
    ''' end, even after stepping back, and becomes the current position. Every live array must
    ''' exist, though it may be empty, because its Length is read.
    ''' </summary>
    Public Sub PROCEDURA_VYTVOR_HYSTORIU(ByVal OPERACIA As String)
        ' Each array is copied into a new array, so later resizing or replacing entries in the
        ' live arrays leaves the snapshot unchanged.
        Dim BOD_N(BOD.Length - 1) As B
        For INDEX_I = 0 To BOD_N.Length - 1
            BOD_N(INDEX_I) = BOD(INDEX_I)
        Next
        Dim PRIAMKA_N(PRIAMKA.Length - 1) As USECKA
        For INDEX_I = 0 To PRIAMKA_N.Length - 1
            PRIAMKA_N(INDEX_I) = PRIAMKA(INDEX_I)
        Next
        Dim KRUZNICA_N(KRUZNICA.Length - 1) As KRUH
        For INDEX_I = 0 To KRUZNICA_N.Length - 1
            KRUZNICA_N(INDEX_I) = KRUZNICA(INDEX_I)
        Next
        Dim UNIVERZALNY_PROFIL_N(UNIVERZALNY_PROFIL.Length - 1) As UNIVERZALNY_PROFIL_STR
        For INDEX_I = 0 To UNIVERZALNY_PROFIL.Length - 1
            ' Profiles go through KOPIA_PROFILU instead of plain assignment, as in ZAVED_HYSTORIU,
            ' so the stored profiles are separate from the live ones.
            UNIVERZALNY_PROFIL_N(INDEX_I) = KOPIA_PROFILU(UNIVERZALNY_PROFIL(INDEX_I))
        Next
        Dim ZNACKA_BODU_N(ZNACKA_BODU.Length - 1) As ZNACKA_OBYCAJNA
        For INDEX_I = 0 To ZNACKA_BODU_N.Length - 1
            ZNACKA_BODU_N(INDEX_I) = ZNACKA_BODU(INDEX_I)
        Next
        Dim NULOVY_BOD_N(NULOVY_BOD.Length - 1) As POCIATOK_FREZOVANIA
        For INDEX_I = 0 To NULOVY_BOD_N.Length - 1
            NULOVY_BOD_N(INDEX_I) = NULOVY_BOD(INDEX_I)
        Next
        Dim POHLAD_N(POHLAD.Length - 1) As B
        For INDEX_I = 0 To POHLAD_N.Length - 1
            POHLAD_N(INDEX_I) = POHLAD(INDEX_I)
        Next
        ' Grow the history by one entry; the fields below fill that new last slot.
        ReDim Preserve HYSTORIA(HYSTORIA.Length - 1 + 1)
        HYSTORIA(HYSTORIA.Length - 1).BOD_HYSTORIA = BOD_N
        HYSTORIA(HYSTORIA.Length - 1).PRIAMKA_HYSTORIA = PRIAMKA_N
        HYSTORIA(HYSTORIA.Length - 1).KRUZNICA_HYSTORIA = KRUZNICA_N
        HYSTORIA(HYSTORIA.Length - 1).NUL_BOD_HYSTORIA = NULOVY_BOD_N
        ' The label joins the current time, its milliseconds and the operation name.
        HYSTORIA(HYSTORIA.Length - 1).DATUM_HYSTORIA = DateTime.Now & ":" & DateTime.Now.Millisecond & " " & OPERACIA
        HYSTORIA(HYSTORIA.Length - 1).ZNACKA_OBYC = ZNACKA_BODU_N
        HYSTORIA(HYSTORIA.Length - 1).PROFILY_HYSTORIA = UNIVERZALNY_PROFIL_N
        HYSTORIA(HYSTORIA.Length - 1).POHLAD_HYSTORIA = POHLAD_N
        HYSTORIA_AKTUALNA_POZICIA = HYSTORIA.Length - 1
        AKTUALIZUJ_STAVOVY_RIADOK()
    End Sub
    ''' <summary>
    ''' Replaces the live drawing with history entry INDEX. INDEX must be within HYSTORIA's bounds.
    ''' </summary>
    Public Sub ZAVED_HYSTORIU(ByVal INDEX As Integer)
        ' Clear point marks, detected elements and the mouse-stop timer first, so nothing still
        ' refers to elements of the drawing being replaced. Marks are emptied here rather than
        ' taken from the snapshot.
        ReDim Preserve ZNACKA_BODU(-1)
        VYNULUJ_VSETKY_DETEKOVANE_PRVKY()
        Casovac_zastavenia_mysi.Enabled = False
        ' Each live array is resized to the snapshot's length and then fully overwritten. Preserve
        ' therefore keeps no old values.
        ReDim Preserve BOD(HYSTORIA(INDEX).BOD_HYSTORIA.Length - 1)
        For INDEX_1 = 0 To HYSTORIA(INDEX).BOD_HYSTORIA.Length - 1
            BOD(INDEX_1) = HYSTORIA(INDEX).BOD_HYSTORIA(INDEX_1)
        Next
        ReDim Preserve PRIAMKA(HYSTORIA(INDEX).PRIAMKA_HYSTORIA.Length - 1)
        For INDEX_1 = 0 To HYSTORIA(INDEX).PRIAMKA_HYSTORIA.Length - 1
            PRIAMKA(INDEX_1) = HYSTORIA(INDEX).PRIAMKA_HYSTORIA(INDEX_1)
        Next
        ReDim Preserve KRUZNICA(HYSTORIA(INDEX).KRUZNICA_HYSTORIA.Length - 1)
        For INDEX_1 = 0 To HYSTORIA(INDEX).KRUZNICA_HYSTORIA.Length - 1
            KRUZNICA(INDEX_1) = HYSTORIA(INDEX).KRUZNICA_HYSTORIA(INDEX_1)
        Next
        ReDim Preserve UNIVERZALNY_PROFIL(HYSTORIA(INDEX).PROFILY_HYSTORIA.Length - 1)
        For INDEX_1 = 0 To HYSTORIA(INDEX).PROFILY_HYSTORIA.Length - 1
            ' Copying again through KOPIA_PROFILU keeps the stored entry separate from later edits
            ' to the live profiles.
            UNIVERZALNY_PROFIL(INDEX_1) = KOPIA_PROFILU(HYSTORIA(INDEX).PROFILY_HYSTORIA(INDEX_1))
        Next
        ReDim Preserve NULOVY_BOD(HYSTORIA(INDEX).NUL_BOD_HYSTORIA.Length - 1)
        For INDEX_1 = 0 To HYSTORIA(INDEX).NUL_BOD_HYSTORIA.Length - 1
            NULOVY_BOD(INDEX_1) = HYSTORIA(INDEX).NUL_BOD_HYSTORIA(INDEX_1)
        Next
        ReDim Preserve POHLAD(HYSTORIA(INDEX).POHLAD_HYSTORIA.Length - 1)
        For INDEX_1 = 0 To HYSTORIA(INDEX).POHLAD_HYSTORIA.Length - 1
            POHLAD(INDEX_1) = HYSTORIA(INDEX).POHLAD_HYSTORIA(INDEX_1)
        Next
        AKTUALIZUJ_STAVOVY_RIADOK()
    End Sub



#End Region
#Region "...ZRKADLENIE_PRVKOVPODLADANEJ_OSI..."
    ''' <summary>
    ''' Both branches cancel every running instruction. Mirroring is started again only when it was
    ''' off, so a second click switches it off.
    ''' </summary>
    Private Sub Panel_MIRROR_Click(sender As Object, e As EventArgs) Handles Panel_MIRROR.Click
        If ZRKADLENIE_PRVKOV = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZRKADLENIE()
        End If
    End Sub
    Private Sub Panel_RADIUS_TWO_LINES_Paint(sender As Object, e As PaintEventArgs) Handles Panel_RADIUS_TWO_LINES.Paint

    End Sub
    ''' <summary>
    ''' Reflects POINT across the line through (L.X1, L.Y1) with direction a, b. p1 and p2 are the
    ''' cosine and sine of twice the axis angle. Example: axis (0,0) to (1,1) gives p1 = 0 and p2 =
    ''' 1, and point (2,0) maps to (0,2). Coincident axis endpoints give 0/0, which makes both
    ''' coordinates NaN.
    ''' </summary>
    Public Function ZRKADLOVY_BOD(ByVal POINT As B, ByVal L As USECKA) As B
        '(a² - b²) / (a² + b²)
        ' 2 a b / (a² + b²)
        Dim a As Double
        Dim b As Double
        a = (L.X2 - L.X1)
        b = (L.Y2 - L.Y1)
        Dim p1 As Double
        Dim p2 As Double
        p1 = ((a * a) - (b * b)) / (a * a + b * b)
        p2 = (2 * a * b) / (a * a + b * b)
        ' Only POPIS, X, Y and FARBA are set; the other fields, such as ID and KOTVA, keep their
        ' default values.
        ZRKADLOVY_BOD.POPIS = PREKLAD_ZRKADLENIE_ZRKADLOVY_BOD
        ZRKADLOVY_BOD.X = (p1 * (POINT.X - L.X1) + p2 * (POINT.Y - L.Y1)) + L.X1
        ZRKADLOVY_BOD.Y = (p2 * (POINT.X - L.X1) - p1 * (POINT.Y - L.Y1)) + L.Y1
        ZRKADLOVY_BOD.FARBA = POINT.FARBA
    End Function
    ''' <summary>
    ''' Reflects both endpoints across OSA_L and keeps their order. The segment's colour, line type
    ''' and thickness are carried over.
    ''' </summary>
    Public Function ZRKADLOVA_PRIAMKA(ByVal PRIAMKA_PRE_ZRKADLENIE As USECKA, ByVal OSA_L As USECKA) As USECKA
        ZRKADLOVA_PRIAMKA.Nazov = PREKLAD_ZRKADLENIE_ZRKADLOVA_USECKA
        Dim PRVY_BOD As B
        PRVY_BOD.POPIS = "L_X1Y1"
        PRVY_BOD.X = PRIAMKA_PRE_ZRKADLENIE.X1
        PRVY_BOD.Y = PRIAMKA_PRE_ZRKADLENIE.Y1
        Dim DRUHY_BOD As B
        DRUHY_BOD.POPIS = "L_X2Y2"
        DRUHY_BOD.X = PRIAMKA_PRE_ZRKADLENIE.X2
        DRUHY_BOD.Y = PRIAMKA_PRE_ZRKADLENIE.Y2
        ZRKADLOVA_PRIAMKA.X1 = ZRKADLOVY_BOD(PRVY_BOD, OSA_L).X
        ZRKADLOVA_PRIAMKA.Y1 = ZRKADLOVY_BOD(PRVY_BOD, OSA_L).Y
        ZRKADLOVA_PRIAMKA.X2 = ZRKADLOVY_BOD(DRUHY_BOD, OSA_L).X
        ZRKADLOVA_PRIAMKA.Y2 = ZRKADLOVY_BOD(DRUHY_BOD, OSA_L).Y
        ZRKADLOVA_PRIAMKA.FARBA = PRIAMKA_PRE_ZRKADLENIE.FARBA
        ZRKADLOVA_PRIAMKA.Typ_Ciary = PRIAMKA_PRE_ZRKADLENIE.Typ_Ciary
        ZRKADLOVA_PRIAMKA.Hrubka_Ciary = PRIAMKA_PRE_ZRKADLENIE.Hrubka_Ciary
    End Function
    'ZRKADLOVA_KRUZNICA
    Public Function ZRKADLOVY_KRUH(ByVal KRUZNICA As KRUH, ByVal L As USECKA) As KRUH
        'test či je kruh alebo miska
        If DVE_HODNOTY_ROVNOST(KRUZNICA.rozstupovy_uhol, 360, 0.00001) = True Then
            Dim STRED_KRUZNICE As B
            Dim STRED_KRUZNICE_PRE_ZRKADLENIE As B
            STRED_KRUZNICE = PARAMETER_C_STRED_KRUZNICE(KRUZNICA)
            STRED_KRUZNICE_PRE_ZRKADLENIE = ZRKADLOVY_BOD(STRED_KRUZNICE, L)
            ZRKADLOVY_KRUH.X = STRED_KRUZNICE_PRE_ZRKADLENIE.X
            ZRKADLOVY_KRUH.Y = STRED_KRUZNICE_PRE_ZRKADLENIE.Y
            ZRKADLOVY_KRUH.START_UHOL = 0
            ZRKADLOVY_KRUH.rozstupovy_uhol = 360
            ZRKADLOVY_KRUH.Polomer = KRUZNICA.Polomer
        Else
            Dim BOD_NA_OK As B
            Dim BOD_NA_OS As B
            Dim BOD_NA_OE As B
            Dim ZRKADLOVY_BOD_NA_OS As B
            Dim ZRKADLOVY_BOD_NA_OE As B
            BOD_NA_OK = PARAMETER_C_START_P(KRUZNICA)
            BOD_NA_OS = PARAMETER_C_CENTER_P(KRUZNICA)
            BOD_NA_OE = PARAMETER_C_END_P(KRUZNICA)
            Dim ZRKADLOVY_BOD_NA_OK As B
            ZRKADLOVY_BOD_NA_OK = ZRKADLOVY_BOD(BOD_NA_OK, L)
            ZRKADLOVY_BOD_NA_OS = ZRKADLOVY_BOD(BOD_NA_OS, L)
            ZRKADLOVY_BOD_NA_OE = ZRKADLOVY_BOD(BOD_NA_OE, L)
            ZRKADLOVY_KRUH = OBLUK_TROMA_BODMI(ZRKADLOVY_BOD_NA_OK, ZRKADLOVY_BOD_NA_OS, ZRKADLOVY_BOD_NA_OE, 0.001).K
        End If
        ' Set after either branch, so both the circle and the arc results carry the mirror name
        ' and the source's line style.
        ZRKADLOVY_KRUH.nazov = PREKLAD_ZRKADLENIE_ZRKADLOVY_OBLUK
        ZRKADLOVY_KRUH.farba_ciary = KRUZNICA.farba_ciary
        ZRKADLOVY_KRUH.typ_ciary = KRUZNICA.typ_ciary
        ZRKADLOVY_KRUH.hrubka_ciary = KRUZNICA.hrubka_ciary
    End Function
#End Region

#Region "...LINEARNE_POLE..."
    ''' <summary>
    ''' Toggles the linear-array instruction the same way Panel_MIRROR_Click toggles mirroring.
    ''' </summary>
    Private Sub Panel_LINEAR_ARRAY_Click(sender As Object, e As EventArgs) Handles Panel_LINEAR_ARRAY.Click
        If LINEARNE_POLE = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_LINEARNE_POLE()
        End If
    End Sub

#End Region
#Region "...VYNULUJ_VSETKY_PEMENNE_PRE_ZRKADLENIE_PRVKOV..."
    ''' <summary>
    ''' Leaves mirror mode. It clears the flag, sets the phase to -1, shows the off icon and empties
    ''' every mirror input and result array as well as the point marks.
    ''' </summary>
    Public Sub PROCEDURA_VYNULUJ_ZRKADLENIE_PRVKOV()
        ZRKADLENIE_PRVKOV = False
        ZRKADLENIE_PRVKOV_UDALOST.FAZA = -1
        Panel_MIRROR.BackgroundImage = IKONA_MIROR_OFF
        ' ReDim Preserve to -1 leaves an empty array rather than Nothing, so later Length reads
        ' still work.
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_BODY_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_PRIAMKY_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_KRUZNICE_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA(-1)
        ReDim Preserve ZNACKA_BODU(-1)
    End Sub
#End Region
#Region "...PEROPOCET_BODU_ZADAVA_SA_VSTUPNY_BOD_A_VEKTOR_X_Y_VYSTUPOM_JE_PRIAMKA:X2_Y2_LIBOVOLNA_DLZKA..."
    ''' <summary>
    ''' Returns MNOZSTVO copies of POINT spaced DLZKA apart along VEKTOR's direction; the original
    ''' point is not included. With SMER False the vector's ends are swapped, so the copies run the
    ''' other way. MNOZSTVO 0 gives an empty array.
    ''' </summary>
    Public Function LINEARNE_POLE_BOD(ByVal POINT As B, ByVal VEKTOR As USECKA, ByVal SMER As Boolean, ByVal DLZKA As Double, ByVal MNOZSTVO As Integer) As B()
        Dim U As USECKA
        U.Nazov = "NOVY_VEKTOR"
        If SMER = True Then
            U.X1 = VEKTOR.X1
            U.Y1 = VEKTOR.Y1
            U.X2 = VEKTOR.X2
            U.Y2 = VEKTOR.Y2
        Else
            U.X1 = VEKTOR.X2
            U.Y1 = VEKTOR.Y2
            U.X2 = VEKTOR.X1
            U.Y2 = VEKTOR.Y1
        End If
        Dim UHOL_dr As Double
        UHOL_dr = uhol_vektora_v_rovine360(U.X1, U.Y1, U.X2, U.Y2)
        ' This local BOD hides the form's BOD array inside this function.
        Dim BOD(MNOZSTVO - 1) As B
        For INDEX_I = 0 To BOD.Length - 1
            BOD(INDEX_I).POPIS = "POSUNUTY BOD [LINEARNE_POLE]"
            ' Copy i sits DLZKA * (i + 1) from POINT, so DLZKA 10 with MNOZSTVO 3 gives distances
            ' 10, 20 and 30.
            BOD(INDEX_I).X = POINT.X + (COS_ALFA_ZMENENY(UHOL_dr, DLZKA * (INDEX_I + 1)))
            BOD(INDEX_I).Y = POINT.Y + (SIN_ALFA_ZMENENY(UHOL_dr, DLZKA * (INDEX_I + 1)))
            BOD(INDEX_I).FARBA = POINT.FARBA
            ' Each copy gets its own generated ID and is not anchored, while it takes its colour
            ' from POINT.
            BOD(INDEX_I).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            BOD(INDEX_I).KOTVA = False
        Next
        LINEARNE_POLE_BOD = BOD
    End Function
#End Region

End Class
