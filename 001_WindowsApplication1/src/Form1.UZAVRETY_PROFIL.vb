' Geometry helpers for an editor of profile objects (lines and arcs). They format points, circles
' and lines as text, join and shorten arrays, and compare angles and profile objects within
' tolerances. They also find nodes and objects at a point, and test whether a set of elements
' forms a closed or open chain by pairing their endpoints. The removal and lookup functions build
' and return new arrays and leave the passed array unchanged, so callers must keep the result. The
' panel click handlers always cancel every pending instruction first and only then enter the new
' mode, so a second click on an active panel just switches it off.
Imports System.Math
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set while cutting mode is active; Panel_MILL_Click clears it and swaps the cutting panel
    ''' icon back to IKONA_CUTT_DESELECT.
    ''' </summary>
    Public STRIHANIE_PRVKOV As Boolean
    Public STRIHANIE_PRVKOV_GRAFIKA_LEFT_B_STRIHANIE_PRIAMKA() As B
    Public STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK As B
    Public STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK_K As B
    Public STRIHANIE_PRVKOV_GRAFIKA_RIGHT_B_STRIHANIE_PRIAMKA() As B
    Public STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_KONCOVE_BODY() As B
    Public STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_K_BODY() As B
    Public STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_U_BODY() As B
    Public STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_K_BODY() As B
    Public STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_U_BODY() As B
    Public STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_KRUZNICA() As B
    Public STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_PRIAMKA() As B
    ''' <summary>
    ''' Tested by Panel_EDITOR_Click to decide whether a click enters CNC output or only cancels it.
    ''' </summary>
    Public VYSTUP_CNC As Boolean
    Public VYSTUP_CNC_FORMULAR_ZOBRAZENY As Boolean
    Public VYSTUP_CNC_ZVOLENY_POSTUP As String
    ''' <summary>
    ''' Tested by Panel_PROFIL_Click in the same toggle manner as VYSTUP_CNC.
    ''' </summary>
    Public TVORBA_UNIVERZALNEHO_PROFILU As Boolean
    Public TVORBA_UNIVERZALNEHO_PROFILU_FAZA As Integer
    Public IKONA_CUTT_DESELECT As Bitmap
    Public IKONA_CUTT_SELECT As Bitmap

    ''' <summary>
    ''' Builds a one-line text of a point's X, Y and ID, suitable for message boxes or logs.
    ''' </summary>
    Public Function RETAZEC_BODU(ByVal BOD As B) As String
        RETAZEC_BODU = "[X:= " & CStr(BOD.X) & "]" & " [Y:= " & CStr(BOD.Y) & "]" & " [ID:= " & CStr(BOD.ID) & "] "
    End Function


    ''' <summary>
    ''' Builds a one-line text of a circle: centre, radius, start angle, sweep angle and ID.
    ''' </summary>
    Public Function RETAZEC_KRUZNICE(ByVal K As KRUH) As String
        RETAZEC_KRUZNICE = "[X: " & CStr(K.X) & "]" & " [Y: " & CStr(K.Y) & "]" & " [R: " & CStr(K.Polomer) & "]" & " [SU: " & CStr(K.START_UHOL) & "]" & " [RU: " & CStr(K.rozstupovy_uhol) & "]" & " [ID: " & CStr(K.ID) & "] "
    End Function

    ''' <summary>
    ''' Concatenates two circle arrays, POLE1 first, into a new array. The upper bound
    ''' (L1-1)+(L2-1)+1 gives length L1+L2, e.g. 2 and 3 elements give bounds 0..4; two empty arrays
    ''' give an empty result.
    ''' </summary>
    Public Function SPOJIT_POLIA_KRUZNIC(ByVal POLE1() As KRUH, ByVal POLE2() As KRUH) As KRUH()
        Dim UP_BOUND_P1 As Integer = POLE1.Length - 1
        Dim UP_BOUND_P2 As Integer = POLE2.Length - 1
        Dim U As Integer
        Dim P As Integer

        Dim POLE_KRUZNIC(-1) As KRUH
        ReDim Preserve POLE_KRUZNIC((UP_BOUND_P1 + UP_BOUND_P2 + 1))

        ' U is the last filled index, shared by both loops so POLE2 continues right after POLE1.
        U = -1

        For P = 0 To POLE1.Length - 1
            U = U + 1
            POLE_KRUZNIC(U) = POLE1(P)
        Next P


        For P = 0 To POLE2.Length - 1
            U = U + 1
            POLE_KRUZNIC(U) = POLE2(P)
        Next P

        Return POLE_KRUZNIC
    End Function

    ''' <summary>
    ''' Treats two angles in degrees as equal when they differ by less than 0.0001, either directly
    ''' or after shifting ALFA1 by one full turn up or down. For example 0 and 360 match through
    ''' ALFA1+360, but 0 and 720 do not, since only a single turn is tried.
    ''' </summary>
    Public Function ROVNOST_UHLOV(ByVal ALFA1 As Double, ByVal ALFA2 As Double) As Boolean
        Dim TEMP_OUT As Boolean = False
        If (DVE_HODNOTY_ROVNOST(ALFA1, ALFA2, 0.0001)) = True Then
            TEMP_OUT = True
        Else
            If (DVE_HODNOTY_ROVNOST((ALFA1 + 360), ALFA2, 0.0001)) = True Then
                TEMP_OUT = True
            Else
                If (DVE_HODNOTY_ROVNOST(ALFA1 - 360, ALFA2, 0.0001)) = True Then
                    TEMP_OUT = True
                Else
                End If
            End If
        End If
        Return TEMP_OUT
    End Function

    ''' <summary>
    ''' Decides whether the elements' endpoints pair up into a closed profile or an open chain. Each
    ''' endpoint is greedily paired with at most one endpoint of a different element, and the
    ''' unpaired ones are then counted.
    ''' </summary>
    Public Function UZAVRETY_PROFIL(ByVal POLE_BODOV_PRVKOV() As SKUPINA_BODOV) As UZAVRETY_PROFIL_STRUKTURA
        Dim C As Integer
        Dim U As Integer
        Dim Y As Integer
        Dim PRVOK As Integer
        Dim STRANA_PRVKU As Integer
        Dim NAIDENA_STRANA As Integer
        ' Working copy holding each element's two endpoints plus a used flag per endpoint; pairing
        ' only ever sets these flags.
        Dim SKUPINA_BODOV(POLE_BODOV_PRVKOV.Length - 1) As SKUPINA_BODOV_SPRACOVAVANA
        Dim TOL As Double = 0.001
        For PRVOK = 0 To POLE_BODOV_PRVKOV.Length - 1
            SKUPINA_BODOV(PRVOK).BOD_A = POLE_BODOV_PRVKOV(PRVOK).BOD_A
            SKUPINA_BODOV(PRVOK).BOD_B = POLE_BODOV_PRVKOV(PRVOK).BOD_B
            SKUPINA_BODOV(PRVOK).BOD_A_UZ_POUZITY = False
            SKUPINA_BODOV(PRVOK).BOD_B_UZ_POUZITY = False

            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SKUPINA_BODOV(PRVOK).BOD_A, SKUPINA_BODOV(PRVOK).BOD_B, TOL) = True Then
            End If
        Next PRVOK

        U = -1

        Dim UZAVRETY_PROFIL_STR As New UZAVRETY_PROFIL_STRUKTURA
        UZAVRETY_PROFIL_STR.UZAVRETY_OK = False
        UZAVRETY_PROFIL_STR.NEUZAVRETY_OK = False

        ' An empty input shows an error and a single element returns at once; both cases leave
        ' UZAVRETY_OK and NEUZAVRETY_OK False.
        If (POLE_BODOV_PRVKOV.Length - 1) = (-1) Then
            MsgBox("Chyba : Nulovy poscet vstupnych prvkov")
            Return UZAVRETY_PROFIL_STR
        ElseIf (POLE_BODOV_PRVKOV.Length - 1) = 0 Then
            Return UZAVRETY_PROFIL_STR
        End If

1000:   STRANA_PRVKU = -1

        ' Pass pairing A endpoints with A endpoints of other elements. Once both ends are marked
        ' used, neither can be paired again, so each endpoint ends up in at most one pair.
        For PRVOK = 0 To SKUPINA_BODOV.Length - 1
            For Y = 0 To SKUPINA_BODOV.Length - 1
                If SKUPINA_BODOV(PRVOK).BOD_A_UZ_POUZITY <> (True) And SKUPINA_BODOV(Y).BOD_A_UZ_POUZITY <> (True) And PRVOK <> Y Then
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SKUPINA_BODOV(PRVOK).BOD_A, SKUPINA_BODOV(Y).BOD_A, TOL) = True Then
                        STRANA_PRVKU = STRANA_PRVKU + 1
                        SKUPINA_BODOV(PRVOK).BOD_A_UZ_POUZITY = True
                        SKUPINA_BODOV(Y).BOD_A_UZ_POUZITY = True
                    End If
                End If
            Next Y
        Next PRVOK

        ' Repeats the A-A pass until a whole pass finds no new pair.
        If STRANA_PRVKU <> (-1) Then GoTo 1000

1001:   NAIDENA_STRANA = -1

        ' The same repeated pairing for B endpoints against B endpoints.
        For PRVOK = 0 To SKUPINA_BODOV.Length - 1
            For Y = 0 To SKUPINA_BODOV.Length - 1
                If SKUPINA_BODOV(PRVOK).BOD_B_UZ_POUZITY <> (True) And SKUPINA_BODOV(Y).BOD_B_UZ_POUZITY <> (True) And PRVOK <> Y Then
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SKUPINA_BODOV(PRVOK).BOD_B, SKUPINA_BODOV(Y).BOD_B, TOL) = True Then
                        NAIDENA_STRANA = NAIDENA_STRANA + 1
                        SKUPINA_BODOV(PRVOK).BOD_B_UZ_POUZITY = True
                        SKUPINA_BODOV(Y).BOD_B_UZ_POUZITY = True
                    End If
                End If
            Next Y
        Next PRVOK

        If NAIDENA_STRANA <> (-1) Then GoTo 1001

        Dim NAIDENA_STRANA_X As Integer = -1
        Dim STRANA_PRVKU_X As Integer

        ' Cross pass pairing one element's A with another element's B, which covers elements drawn
        ' in opposite directions.
        For PRVOK = 0 To SKUPINA_BODOV.Length - 1
            For Y = 0 To SKUPINA_BODOV.Length - 1
                If SKUPINA_BODOV(PRVOK).BOD_A_UZ_POUZITY <> (True) And SKUPINA_BODOV(Y).BOD_B_UZ_POUZITY <> (True) And PRVOK <> Y Then
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SKUPINA_BODOV(PRVOK).BOD_A, SKUPINA_BODOV(Y).BOD_B, TOL) = True Then
                        NAIDENA_STRANA_X = NAIDENA_STRANA_X + 1
                        SKUPINA_BODOV(PRVOK).BOD_A_UZ_POUZITY = True
                        SKUPINA_BODOV(Y).BOD_B_UZ_POUZITY = True
                    End If
                End If
            Next Y
        Next PRVOK

        ' Any cross match restarts at the B-B pass, so that pass and this one alternate until
        ' neither finds a pair.
        If NAIDENA_STRANA_X <> (-1) Then GoTo 1001

1003:   STRANA_PRVKU_X = -1

        ' Final cross pass pairing B of one element with A of another, repeated until it finds
        ' nothing.
        For PRVOK = 0 To SKUPINA_BODOV.Length - 1
            For Y = 0 To SKUPINA_BODOV.Length - 1
                If SKUPINA_BODOV(PRVOK).BOD_B_UZ_POUZITY <> (True) And SKUPINA_BODOV(Y).BOD_A_UZ_POUZITY <> (True) And PRVOK <> Y Then
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SKUPINA_BODOV(PRVOK).BOD_B, SKUPINA_BODOV(Y).BOD_A, TOL) = True Then
                        STRANA_PRVKU_X = STRANA_PRVKU_X + 1
                        SKUPINA_BODOV(PRVOK).BOD_B_UZ_POUZITY = True
                        SKUPINA_BODOV(Y).BOD_A_UZ_POUZITY = True
                    End If
                End If
            Next Y
        Next PRVOK

        If STRANA_PRVKU_X <> (-1) Then GoTo 1003


        ' U starts at -1, so it ends as the number of unpaired endpoints minus one.
        For C = 0 To SKUPINA_BODOV.Length - 1
            If SKUPINA_BODOV(C).BOD_A_UZ_POUZITY <> True Then
                U = U + 1
            End If
            If SKUPINA_BODOV(C).BOD_B_UZ_POUZITY <> True Then
                U = U + 1
            End If
        Next C

        ' No unpaired endpoint means closed, e.g. three segments forming a triangle share all six
        ' endpoints in pairs.
        If U = (-1) Then
            UZAVRETY_PROFIL_STR.UZAVRETY_OK = True
        Else
            UZAVRETY_PROFIL_STR.UZAVRETY_OK = False
        End If

        ' Exactly two free endpoints means an open chain, e.g. two segments meeting at one vertex
        ' leave their far ends unpaired (U = 1).
        If U = (1) Then
            UZAVRETY_PROFIL_STR.NEUZAVRETY_OK = True
        Else
            UZAVRETY_PROFIL_STR.NEUZAVRETY_OK = False
        End If

        Return UZAVRETY_PROFIL_STR
        ' U ..nepriradene body
        ' NEUZAVRETY_OK.. pri dalsom spracovani ci po neuzavretych prvkoch
        ' UZAVRETY_OK.. ci su pri N*N cykloch zistene uzavreta i neuzavrete prvky vypocitane spravne 
    End Function

    ''' <summary>
    ''' Cancels all instructions in both cases; only when CNC output was inactive does it then enter
    ''' it, so the panel acts as an on/off switch.
    ''' </summary>
    Private Sub Panel_EDITOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_EDITOR.Click
        If VYSTUP_CNC = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_CNC_KOD()
        End If
    End Sub

    ''' <summary>
    ''' Cancels whichever editor operations are active, one check per mode flag. For circle drawing
    ''' and cutting it also resets the flag and restores the panel icon here before any cancel call.
    ''' </summary>
    Private Sub Panel_MILL_Click(sender As System.Object, e As System.EventArgs)
        If SELEKTOVANIE_PRVKOV = True Then
            PROCEDURA_VYNULUJ_SELEKTOCANIE_PRVKOV()
        End If
        If KRESLENIE_BODU = True Then
            VYNULOVANIE_PROCEDURY_KRESLI_BOD()
        End If
        If KRESLENIE_USECKY_NX = True Then
            ZRUS_INSTRUKCIU_KRESLI_USECKU()
        End If
        If KRESLENIE_KRUZNICE = True Then
            KRESLENIE_KRUZNICE = False
            Panel_kreslenie_kruznice.BackgroundImage = IKONA_DRAW_CIRCLE
            ZRUS_INSTRUKCIU_KRESLI_KRUZNICU()
        End If
        If STRIHANIE_PRVKOV = True Then
            STRIHANIE_PRVKOV = False
            Panel_CUTTING.BackgroundImage = IKONA_CUTT_DESELECT
        End If
        If ZRKADLENIE_PRVKOV = True Then
            PROCEDURA_VYNULUJ_ZRKADLENIE_PRVKOV()
        End If
        If KRUHOVE_POLE = True Then
            ZRUS_OPERACIU_KRUHOVE_POLE()
        End If
        If LINEARNE_POLE = True Then
            ZRUS_INSTRUKCIU_LINEARNE_POLE()
        End If
        If ZRAZENIE_HRANY = True Then
            ZRUS_INSTRUKCIU_ZRAZIT_HRANU()
        End If
        If ZAOBLENIE_HRANY_P_K = True Then
            ZRUS_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH()
        End If
        If ZAOBLENIE_HRANY_K_K = True Then
            ZRUS_INSTRUKCIU_ZAOBLI_KRUH_KRUH()
        End If
    End Sub

    ''' <summary>
    ''' Toggle for universal profile creation, following the same cancel-then-enter order as
    ''' Panel_EDITOR_Click.
    ''' </summary>
    Private Sub Panel_PROFIL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_PROFIL.Click
        If TVORBA_UNIVERZALNEHO_PROFILU = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_TVORBA_UNIVERZALNEHO_PROFILU()
        End If
    End Sub

    ''' <summary>
    ''' Returns a multi-line diagnostic text for object STROM2 of profile STROM1: its kind flags,
    ''' start and end points, and endpoint-used flags. Out-of-range indices raise an exception.
    ''' </summary>
    Public Function INFO_PROFILOV(ByVal STROM1 As Integer, ByVal STROM2 As Integer, ByVal U_P() As UNIVERZALNY_PROFIL_STR) As String
        Dim I As Integer
        Dim J As Integer
        I = STROM1
        J = STROM2
        Dim A, B, C, D As String
        Dim XA, XB As String

        A = (("JE K=: ") & CStr(U_P(I).POLE_OBJEKTOV(J).JE_K)) & Environment.NewLine
        B = (("JE L=: ") & CStr(U_P(I).POLE_OBJEKTOV(J).JE_L)) & Environment.NewLine
        C = ("START_P_X=:" & CStr(U_P(I).POLE_OBJEKTOV(J).START_P.X) & " START_P_Y=:" & CStr(U_P(I).POLE_OBJEKTOV(J).START_P.Y) & Environment.NewLine)
        D = ("END_P_X=:" & CStr(U_P(I).POLE_OBJEKTOV(J).END_P.X) & " END_P_Y=:" & CStr(U_P(I).POLE_OBJEKTOV(J).END_P.Y) & Environment.NewLine)
        XA = (("STRT_P_USED=:") & CStr(U_P(I).POLE_OBJEKTOV(J).START_P_USED)) & Environment.NewLine
        XB = (("END_P_USED=:") & CStr(U_P(I).POLE_OBJEKTOV(J).END_P_USED)) & Environment.NewLine
        Return A & B & C & D & XA & XB
    End Function

    ''' <summary>
    ''' Returns True when two profile objects describe the same geometry within 0.001. A line never
    ''' matches an arc.
    ''' </summary>
    Public Function PRVOK_PROFILU_NA_PRVKU_PROFILU(ByVal X1 As OBJEKTY_PROFILU, ByVal X2 As OBJEKTY_PROFILU) As Boolean
        Dim TEMP_BOOL As Boolean = False

        If (X1.JE_L And X2.JE_K) = True Then
            Return TEMP_BOOL
        ElseIf (X1.JE_K And X2.JE_L) = True Then
            Return TEMP_BOOL
        End If

        ' Two lines match when their endpoints agree in the same order or reversed, so A-B equals
        ' B-A.
        If (X1.JE_L And X2.JE_L) = True Then
            If (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X1.START_P, X2.START_P, 0.001) And BODY_POROVNAJ_CI_SU_V_TOLERNACII(X1.END_P, X2.END_P, 0.001)) = True Then
                TEMP_BOOL = True
                Return TEMP_BOOL
            End If
            If (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X1.START_P, X2.END_P, 0.001) And BODY_POROVNAJ_CI_SU_V_TOLERNACII(X1.END_P, X2.START_P, 0.001)) = True Then
                TEMP_BOOL = True
                Return TEMP_BOOL
            End If
        End If

        ' Two arcs need matching endpoints (same or reversed order) plus equal centre, start
        ' angle, sweep angle and radius.
        If (X1.JE_K And X2.JE_K) = True Then
            Dim A, B, C, D As Boolean
            Dim I, J, K, L As Boolean

            If (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X1.START_P, X2.START_P, 0.001) And BODY_POROVNAJ_CI_SU_V_TOLERNACII(X1.END_P, X2.END_P, 0.001)) = True Then
                A = BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_STRED_KRUZNICE(X1.K), PARAMETER_C_STRED_KRUZNICE(X2.K), 0.001)
                B = DVE_HODNOTY_ROVNOST(X1.K.START_UHOL, X2.K.START_UHOL, 0.001)
                C = DVE_HODNOTY_ROVNOST(X1.K.rozstupovy_uhol, X2.K.rozstupovy_uhol, 0.001)
                D = DVE_HODNOTY_ROVNOST(X1.K.Polomer, X2.K.Polomer, 0.001)
                If (A And B And C And D) = True Then
                    TEMP_BOOL = True
                    Return TEMP_BOOL
                End If
            End If

            If (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X1.START_P, X2.END_P, 0.001) And BODY_POROVNAJ_CI_SU_V_TOLERNACII(X1.END_P, X2.START_P, 0.001)) = True Then
                I = BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_STRED_KRUZNICE(X1.K), PARAMETER_C_STRED_KRUZNICE(X2.K), 0.001)
                J = DVE_HODNOTY_ROVNOST(X1.K.START_UHOL, X2.K.START_UHOL, 0.001)
                K = DVE_HODNOTY_ROVNOST(X1.K.rozstupovy_uhol, X2.K.rozstupovy_uhol, 0.001)
                L = DVE_HODNOTY_ROVNOST(X1.K.Polomer, X2.K.Polomer, 0.001)
                If (I And J And K And L) = True Then
                    TEMP_BOOL = True
                Else
                End If
            Else
            End If
        End If

        Return TEMP_BOOL
    End Function

    ''' <summary>
    ''' Returns a copy of X without the element at INDEX: later elements shift one place left and
    ''' the array shrinks by one. For example [a,b,c,d] with INDEX 1 gives [a,c,d]. An INDEX at or
    ''' past the end drops the last element, and X must hold at least one element.
    ''' </summary>
    Public Function VYMAZ_OBJEKT_PROFILU_NA_INDEXE(ByVal X() As OBJEKTY_PROFILU, ByVal INDEX As Integer) As OBJEKTY_PROFILU()
        Dim P As Integer
        Dim U As Integer
        Dim TEMP_GEOM(-1) As OBJEKTY_PROFILU
        ReDim Preserve TEMP_GEOM(X.Length - 1)

        For P = 0 To TEMP_GEOM.Length - 1
            TEMP_GEOM(P) = X(P)
        Next P

        For U = 0 To TEMP_GEOM.Length - (2)
            If U >= INDEX Then
                TEMP_GEOM(U) = TEMP_GEOM(U + 1)
            End If
        Next U
        ReDim Preserve TEMP_GEOM(TEMP_GEOM.Length - 1 - 1)
        Return TEMP_GEOM
    End Function

    ''' <summary>
    ''' Same index removal as VYMAZ_OBJEKT_PROFILU_NA_INDEXE, applied to node points.
    ''' </summary>
    Public Function VYMAZ_UZOL_NA_INDEXE(ByVal X() As BODY_UZLOV_STR, ByVal INDEX As Integer) As BODY_UZLOV_STR()
        Dim P As Integer
        Dim U As Integer
        Dim TEMP_GEOM(-1) As BODY_UZLOV_STR
        ReDim Preserve TEMP_GEOM(X.Length - 1)

        For P = 0 To TEMP_GEOM.Length - 1
            TEMP_GEOM(P) = X(P)
        Next P

        For U = 0 To TEMP_GEOM.Length - (2)
            If U >= INDEX Then
                TEMP_GEOM(U) = TEMP_GEOM(U + 1)
            End If
        Next U
        ReDim Preserve TEMP_GEOM(TEMP_GEOM.Length - 1 - 1)
        Return TEMP_GEOM
    End Function

    ''' <summary>
    ''' Removes the first object whose line ID (for lines) or circle ID (for arcs) equals ID, and
    ''' returns the shortened copy. If no object matches, the copy is returned unchanged.
    ''' </summary>
    Public Function VYMAZ_OBJEKT_PROFILU_PODLA_ID(ByVal X() As OBJEKTY_PROFILU, ByVal ID As Integer) As OBJEKTY_PROFILU()
        Dim P, U As Integer
        Dim TEMP_GEOM() As OBJEKTY_PROFILU
        ' ID 0 only triggers a warning; the search still runs.
        If ID = 0 Then
            MsgBox("CHYBNY ID")
        End If

        ReDim TEMP_GEOM(X.Length - 1)

        For P = 0 To X.Length - 1
            TEMP_GEOM(P) = X(P)
        Next P

        Dim POZITIONS(-1) As Integer

        For U = 0 To TEMP_GEOM.Length - 1
            If TEMP_GEOM(U).JE_L = True Then
                If TEMP_GEOM(U).L.ID = ID Then
                    ReDim Preserve POZITIONS(POZITIONS.Length - 1 + 1)
                    POZITIONS(POZITIONS.Length - 1) = U
                    ' Continue For keeps an object from being recorded twice when it is flagged as
                    ' both line and arc.
                    Continue For
                End If
            End If
            If TEMP_GEOM(U).JE_K = True Then
                If TEMP_GEOM(U).K.ID = ID Then
                    ReDim Preserve POZITIONS(POZITIONS.Length - 1 + 1)
                    POZITIONS(POZITIONS.Length - 1) = U
                Else
                End If
            Else
            End If
        Next U

        ' Several objects sharing the ID produce a warning, yet only the first of them is removed.
        If POZITIONS.Length - 1 > 0 Then
            MsgBox("CHYBA_PRILIS_VELA_PRVKOV_NA_VYMAZANIE - CHYBA IDENTIFIKATORU PRAVDEPODOBNE SPOSOBENE STRIHANIM PRVKOV (ROVNAKE ID)")
        End If

        If POZITIONS.Length = 0 Then Return TEMP_GEOM

        TEMP_GEOM = VYMAZ_OBJEKT_PROFILU_NA_INDEXE(TEMP_GEOM, POZITIONS(0))

        Return TEMP_GEOM
    End Function

    ''' <summary>
    ''' Builds a one-line text of a segment's two endpoints.
    ''' </summary>
    Public Function RETAZEC_PRIAMKY(ByVal L As USECKA) As String
        RETAZEC_PRIAMKY = "[X1:= " & CStr(L.X1) & "]" & " [Y1:= " & CStr(L.Y1) & "]" & " [X2:= " & CStr(L.X2) & "]" & " [Y2:= " & CStr(L.Y2) & "]"
        Return RETAZEC_PRIAMKY
    End Function

    ''' <summary>
    ''' Returns the indices of all nodes within 0.001 of BOD, or an empty array if none. ZHODA
    ''' counts matches minus one, so the warning fires only when two or more nodes match.
    ''' </summary>
    Public Function BODY_NA_BODOCH_UZLOV(ByVal X_UZLY() As B, ByVal BOD As B) As Integer()
        Dim U As Integer
        Dim TEMP_ARRAY(-1) As Integer
        Dim ZHODA As Integer = -1
        For U = 0 To X_UZLY.Length - 1
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(X_UZLY(U), BOD, 0.001) = True Then
                ZHODA = ZHODA + 1
                ReDim Preserve TEMP_ARRAY(TEMP_ARRAY.Length - 1 + 1)
                TEMP_ARRAY(TEMP_ARRAY.Length - 1) = U
            End If
        Next U
        If ZHODA > 0 Then MsgBox("PRILIS VELA ZHOD !! (zly vysledok)")
        Return TEMP_ARRAY
    End Function

    ''' <summary>
    ''' Collects the IDs of objects having a still unused endpoint at UZOL: lines give L.ID, arcs
    ''' give K.ID, and each object is added at most once.
    ''' </summary>
    Public Function HLADAJ_ID_OBJEKTOV_PROFILU_NA_UZLE(ByVal X() As OBJEKTY_PROFILU, ByVal UZOL As B) As Integer()
        Dim U As Integer
        Dim TEMP_ARRAY(-1) As Integer

        For U = 0 To X.Length - 1
            If X(U).JE_L = True Then
                ' An object whose both ends lie on the node, for example a full circle, is skipped
                ' entirely.
                If (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X(U).START_P, UZOL, 0.001) And BODY_POROVNAJ_CI_SU_V_TOLERNACII(X(U).END_P, UZOL, 0.001)) = True Then
                    Continue For
                ElseIf (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X(U).START_P, UZOL, 0.001) And X(U).START_P_USED = False) = True Then
                    ReDim Preserve TEMP_ARRAY(TEMP_ARRAY.Length - 1 + 1)
                    TEMP_ARRAY(TEMP_ARRAY.Length - 1) = X(U).L.ID
                    Continue For
                ElseIf (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X(U).END_P, UZOL, 0.001) And X(U).END_P_USED = False) = True Then
                    ReDim Preserve TEMP_ARRAY(TEMP_ARRAY.Length - 1 + 1)
                    TEMP_ARRAY(TEMP_ARRAY.Length - 1) = X(U).L.ID
                    Continue For
                End If
            End If

            ' Arcs are checked the same way; a line that matched above has already continued, so
            ' it is never added twice.
            If X(U).JE_K = True Then
                If (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X(U).START_P, UZOL, 0.001) And BODY_POROVNAJ_CI_SU_V_TOLERNACII(X(U).END_P, UZOL, 0.001)) = True Then
                    Continue For
                ElseIf (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X(U).START_P, UZOL, 0.001) And X(U).START_P_USED = False) = True Then
                    ReDim Preserve TEMP_ARRAY(TEMP_ARRAY.Length - 1 + 1)
                    TEMP_ARRAY(TEMP_ARRAY.Length - 1) = X(U).K.ID
                ElseIf (BODY_POROVNAJ_CI_SU_V_TOLERNACII(X(U).END_P, UZOL, 0.001) And X(U).END_P_USED = False) = True Then
                    ReDim Preserve TEMP_ARRAY(TEMP_ARRAY.Length - 1 + 1)
                    TEMP_ARRAY(TEMP_ARRAY.Length - 1) = X(U).K.ID
                Else
                End If
            Else
            End If
        Next U
        Return TEMP_ARRAY
    End Function

End Class
