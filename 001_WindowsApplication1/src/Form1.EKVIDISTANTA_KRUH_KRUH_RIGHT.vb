' Builds the offset of a corner made by two circular arcs that meet at a shared endpoint, and
' holds the state of the interactive command that collects those arcs. The menu handler clears the
' command's fields, marks the start point as the first input to wait for, empties both output
' arrays and then shows the input form. EKVIDISTANTA_KRUH_KRUH_RIGHT takes the two arcs, the start
' point, the offset distance and a minimum corner radius, and moves each arc's radius in or out by
' the offset. It then joins the offset arcs in one of four ways: trimmed to a sharp meeting point,
' trimmed and joined by a tangent corner arc, bridged by an arc around the original corner, or
' left as they are when they already touch. The pieces come back in profile order as an
' OBJEKTY_PROFILU array, which is empty whenever a check fails.
Imports System.Math
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by the menu handler when the circle-circle offset command starts; the handler is
    ''' the only code here that writes it.
    ''' </summary>
    Public EKVIDISTANTA_KRUH_KRUH As Boolean

    Public EKVIDISTANTA_KRUH_KRUH_FORMULAR_ZOBRAZENY As Boolean

    ''' <summary>
    ''' First arc of the corner, with its defined flag and its _DEFINUJ flag; the handler resets all
    ''' three together, and KRUH2 and the start point follow the same pattern.
    ''' </summary>
    Public EKVIDISTANTA_KRUH_KRUH__KRUH1 As KRUH
    Public EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINOVANY As Boolean
    ''' <summary>
    ''' Declared without an As clause, so it is an Object; the handler stores only Boolean values in
    ''' it, as it does for the other untyped _DEFINUJ and _DEFINOVANY fields.
    ''' </summary>
    Public EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINUJ
    Public EKVIDISTANTA_KRUH_KRUH__KRUH2 As KRUH
    Public EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINOVANY As Boolean
    Public EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINUJ
    Public EKVIDISTANTA_KRUH_KRUH__START_BOD As B
    Public EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINOVANY
    Public EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINUJ

    ''' <summary>
    ''' Output profiles for the two sides. The handler resets both to zero-length arrays, so after a
    ''' restart they are empty arrays, not Nothing.
    ''' </summary>
    Public EKVIDISTANTA_KRUH_KRUH__VYSTUP_RIGHT() As Form1.OBJEKTY_PROFILU
    Public EKVIDISTANTA_KRUH_KRUH__VYSTUP_LEFT() As Form1.OBJEKTY_PROFILU

    ''' <summary>
    ''' Resets every field of the command before showing the form, so leftovers from an earlier run
    ''' cannot be taken as already defined inputs.
    ''' </summary>
    Private Sub KruhKruhToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KruhKruhToolStripMenuItem.Click


        EKVIDISTANTA_KRUH_KRUH = True

        EKVIDISTANTA_KRUH_KRUH_FORMULAR_ZOBRAZENY = True

        EKVIDISTANTA_KRUH_KRUH__KRUH1 = Nothing
        EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINOVANY = False
        EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINUJ = False

        EKVIDISTANTA_KRUH_KRUH__KRUH2 = Nothing
        EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINOVANY = False
        EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINUJ = False

        EKVIDISTANTA_KRUH_KRUH__START_BOD = Nothing
        EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINOVANY = False
        ' Startovaci bod je prvy vstup, ktory prikaz caka (ako pri priamke s priamkou).
        EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINUJ = True

        ReDim Preserve EKVIDISTANTA_KRUH_KRUH__VYSTUP_RIGHT(-1)
        ReDim Preserve EKVIDISTANTA_KRUH_KRUH__VYSTUP_LEFT(-1)

        ' Shown only after all resets, so the form starts from a clean state.
        Form_EKVIDISTANTA__KRUH_KRUH.Show()


    End Sub

    ''' <summary>
    ''' K1 and K2 are the arcs in profile order, START_P is where the profile starts, ODSADENIE is
    ''' the offset distance and MINIMALNY_RADIUS_V_ROHU is the corner radius, with 0 meaning a sharp
    ''' corner. The function returns two or three arc pieces, or an empty array.
    ''' </summary>
    Public Function EKVIDISTANTA_KRUH_KRUH_RIGHT(ByVal K1 As KRUH, ByVal K2 As KRUH, ByVal START_P As B, ByVal ODSADENIE As Double, ByVal MINIMALNY_RADIUS_V_ROHU As Double) As Form1.OBJEKTY_PROFILU()

        Dim RESULT_PROFIL() As Form1.OBJEKTY_PROFILU
        ' Starts as a zero-length array; every early return hands back this empty array.
        ReDim RESULT_PROFIL(-1)

        Dim EKV_K1 As KRUH
        Dim EKV_K2 As KRUH


        Dim K1_STARE As B
        Dim K2_STARE As B


        ' K1_STARE and K2_STARE are both endpoints of K1, despite the names; the _S pair holds the
        ' endpoints of K2.
        K1_STARE = PARAMETER_C_START_P(K1)
        K2_STARE = PARAMETER_C_END_P(K1)
        Dim K1_STARE_S As B = PARAMETER_C_START_P(K2)
        Dim K2_STARE_S As B = PARAMETER_C_END_P(K2)

        '#############################################################################################################################################################
        '#############################################################################################################################################################

        Dim SPOLOCNY As SPOLOCNY_VRCHOL_EKV_PRVKOV_STR
        ' Looks for the vertex that the two arcs share, using START_P as well. When no legitimate
        ' shared vertex is found, nothing is returned.
        SPOLOCNY = SPOLOCNY_VRCHOL_EKV_PRVKOV(K1_STARE, K2_STARE, K1_STARE_S, K2_STARE_S, START_P)
        '-------------------------------------------------------------------------------

        If SPOLOCNY.LEGITIMITA = False Then
            Return RESULT_PROFIL
        End If

        If SPOLOCNY.LEGITIMITA = True Then
            ' A shared corner that coincides with the start point, within 0.001, is rejected, and
            ' the result is empty.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(SPOLOCNY.SPOLOCNY_BOD, START_P, 1 / 1000) = True Then
                Return RESULT_PROFIL
            End If
        End If

        Dim SMER_HOD_RUC1 As SMER_HOD_RUC
        Dim SMER_HOD_RUC2 As SMER_HOD_RUC

        ' Each arc's turning direction is read from the shared corner toward that arc's opposite
        ' end, which OPACNY_BOD_VYBERU_K supplies.
        SMER_HOD_RUC1 = INTERPOLACIA_SMER_HOD_RUC(K1, SPOLOCNY.SPOLOCNY_BOD, OPACNY_BOD_VYBERU_K(SPOLOCNY.SPOLOCNY_BOD, K1))
        SMER_HOD_RUC2 = INTERPOLACIA_SMER_HOD_RUC(K2, SPOLOCNY.SPOLOCNY_BOD, OPACNY_BOD_VYBERU_K(SPOLOCNY.SPOLOCNY_BOD, K2))

        EKV_K1.nazov = "EKV_K1"
        ' The offset arc keeps the original centre, start angle and spread; only its radius
        ' changes here, and its ends are trimmed later. The colour is for drawing only.
        EKV_K1.X = PARAMETER_C_STRED_KRUZNICE(K1).X
        EKV_K1.Y = PARAMETER_C_STRED_KRUZNICE(K1).Y
        EKV_K1.START_UHOL = K1.START_UHOL
        EKV_K1.rozstupovy_uhol = K1.rozstupovy_uhol
        EKV_K1.hrubka_ciary = 1
        EKV_K1.farba_ciary = Color.Red
        EKV_K1.typ_ciary = Drawing2D.DashStyle.Solid

        Dim PLUS_MINUS_K1 As Boolean
        PLUS_MINUS_K1 = False

        ' K1's direction is read from the shared point back to its far end, against the order the
        ' profile runs (K1 far end, corner, K2 far end). So here V_SMERE_HOD_RUC True grows the radius, while
        ' for K2 the same flag shrinks it.
        If SMER_HOD_RUC1.V_SMERE_HOD_RUC = True Then

            Dim PRIEMER_K1_PLUS As Double
            ' Example: a radius of 10 with an offset of 2 gives 12. An offset of -12 gives -2,
            ' which stops with a message and an empty result.
            PRIEMER_K1_PLUS = K1.Polomer + ODSADENIE

            If PRIEMER_K1_PLUS <= 0 Then
                MsgBox("nerealne riesenie pretoze polomer nesmie bit mensi ako 0")
                Return RESULT_PROFIL
            Else
                EKV_K1.Polomer = PRIEMER_K1_PLUS
                ' PLUS_MINUS_K1 records that the radius grew; it later selects the tangency side
                ' and the normal flags.
                PLUS_MINUS_K1 = True
            End If


        End If


        ' No positivity check here; a non-positive radius is caught by the test after A_STRANA below.
        If SMER_HOD_RUC1.V_SMERE_HOD_RUC = False Then
            EKV_K1.Polomer = K1.Polomer - ODSADENIE
            PLUS_MINUS_K1 = False
        End If

        EKV_K2.nazov = "EKV_K2"
        EKV_K2.X = PARAMETER_C_STRED_KRUZNICE(K2).X
        EKV_K2.Y = PARAMETER_C_STRED_KRUZNICE(K2).Y
        EKV_K2.START_UHOL = K2.START_UHOL
        EKV_K2.rozstupovy_uhol = K2.rozstupovy_uhol
        EKV_K2.hrubka_ciary = 1
        EKV_K2.farba_ciary = Color.Blue
        EKV_K2.typ_ciary = Drawing2D.DashStyle.Solid

        Dim PLUS_MINUS_K2 As Boolean
        PLUS_MINUS_K2 = False

        ' Mirror of the K1 rule: K2's direction is read from the shared point forward along the
        ' profile, so V_SMERE_HOD_RUC True shrinks the radius.
        If SMER_HOD_RUC2.V_SMERE_HOD_RUC = True Then
            EKV_K2.Polomer = K2.Polomer - ODSADENIE
            PLUS_MINUS_K2 = False
        End If


        Dim ROHOVA_PRIAMKA As USECKA


        If SMER_HOD_RUC2.V_SMERE_HOD_RUC = False Then

            Dim PRIEMER_K2_PLUS As Double
            PRIEMER_K2_PLUS = K2.Polomer + ODSADENIE

            If PRIEMER_K2_PLUS <= 0 Then

                MsgBox("nerealne riesenie pretoze polomer nesmie bit mensi ako 0")
                Return RESULT_PROFIL
            Else
                EKV_K2.Polomer = PRIEMER_K2_PLUS
                PLUS_MINUS_K2 = True
            End If


        End If

        ' The line joins K1's centre to K2's centre. Its direction GAMA_STRED is the base angle
        ' for both rays below, and its length C_STRANA is one side of the triangle.
        ROHOVA_PRIAMKA = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), PARAMETER_C_STRED_KRUZNICE(K2))
        ROHOVA_PRIAMKA.FARBA = Color.Gray
        ROHOVA_PRIAMKA.Hrubka_Ciary = 1
        ROHOVA_PRIAMKA.Typ_Ciary = Drawing2D.DashStyle.Solid

        Dim GAMA_STRED As Double

        GAMA_STRED = uhol_vektora_v_rovine360(ROHOVA_PRIAMKA)


        Dim C As TROJUHOLNIK_SSS
        Dim C_STRANA As Double

        C_STRANA = DLZKA_USECKY(ROHOVA_PRIAMKA)

        Dim A_STRANA As Double
        A_STRANA = 0

        ' A_STRANA is the distance from K1's centre to the corner circle's centre. A grown arc
        ' touches the corner circle from outside, so the distance is R plus the corner radius; a
        ' shrunk arc touches it from inside, so it is R minus the corner radius. Example: R 12
        ' with a corner radius of 3 gives 15 or 9.
        If PLUS_MINUS_K1 = True Then
            A_STRANA = EKV_K1.Polomer + MINIMALNY_RADIUS_V_ROHU
        End If

        If PLUS_MINUS_K1 = False Then
            A_STRANA = EKV_K1.Polomer - MINIMALNY_RADIUS_V_ROHU
            If EKV_K1.Polomer <= 0 Then
                Return RESULT_PROFIL
            End If
        End If


        Dim B_STRANA As Double
        B_STRANA = 0

        ' B_STRANA follows the same rule for K2, using PLUS_MINUS_K2.
        If PLUS_MINUS_K2 = True Then
            B_STRANA = EKV_K2.Polomer + MINIMALNY_RADIUS_V_ROHU
        End If

        If PLUS_MINUS_K2 = False Then
            B_STRANA = EKV_K2.Polomer - MINIMALNY_RADIUS_V_ROHU
            If EKV_K2.Polomer <= 0 Then
                Return RESULT_PROFIL
            End If
        End If

        ' The triangle's corners are the two arc centres and the corner circle's centre. Example:
        ' centres 10 apart with A 6 and B 8 give sides 10, 6 and 8.
        C = TROJUHOLNIK_STRANA_STRANA_STRANA(C_STRANA, A_STRANA, B_STRANA)


        Dim ROHOVA_PRIAMKA_P1 As USECKA
        Dim ROHOVA_PRIAMKA_P2 As USECKA
        Dim EKV_P1 As B
        Dim EKV_P2 As B
        Dim BOD_STRIHANIA As B
        Dim ROHOVY_OBLUK As KRUH

        Dim SPOLOCNY_BOD_EKV_USECKY As SPOLOCNY_BOD_STRUKTURA
        ' Tells whether the two offset arcs already share an endpoint. This selects the last
        ' branch below.
        SPOLOCNY_BOD_EKV_USECKY = SPOLOCNY_BOD(PARAMETER_C_START_P(EKV_K1), PARAMETER_C_END_P(EKV_K1), PARAMETER_C_START_P(EKV_K2), (PARAMETER_C_END_P(EKV_K2)))

        Dim CI_JE_TROJUNHK_PRIAMY As Boolean


        CI_JE_TROJUNHK_PRIAMY = DVE_HODNOTY_ROVNOST(0, C.BETA, 0.00001)

        Dim UHOL_START_P1 As Double
        Dim UHOL_STARTOVACI_BOD2 As Double


        ' EKV_P is the shared corner pushed radially onto offset K1. Example: centre (0,0), radius
        ' 10, corner (10,0) and a grown radius of 12 give EKV_P (12,0). EKV_P_2 is found the same
        ' way on K2.
        UHOL_START_P1 = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K1), SPOLOCNY.SPOLOCNY_BOD)

        UHOL_STARTOVACI_BOD2 = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K2), SPOLOCNY.SPOLOCNY_BOD)

        Dim EKV_P As B
        EKV_P = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), EKV_K1.Polomer, UHOL_START_P1)

        EKV_P.FARBA = Color.Yellow

        Dim EKV_P_2 As B
        EKV_P_2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), EKV_K2.Polomer, UHOL_STARTOVACI_BOD2)

        EKV_P_2.FARBA = Color.YellowGreen


        Dim EKV_P_OPAK As B
        ' These are the far ends of the offset arcs, away from the corner. Every branch starts the
        ' profile at EKV_P_OPAK and ends it at EKV_P_2_OPAK.
        EKV_P_OPAK = OPACNY_BOD_VYBERU_K(EKV_P, EKV_K1)

        Dim EKV_P_2_OPAK As B
        EKV_P_2_OPAK = OPACNY_BOD_VYBERU_K(EKV_P_2, EKV_K2)

        Dim PRIESECNIK_EKV_KRUH_KRUH As PRIESECNIK_KRUH_KRUH_STRIHANIE

        PRIESECNIK_EKV_KRUH_KRUH = PRIESECNIK_KRUH_KRUH(EKV_K1, EKV_K2)

        ' The array starts empty and grows by one slot per ReDim Preserve, so it always ends with
        ' both KK1 and KK2.
        Dim PRIESECNIKE(-1) As B


        ReDim Preserve PRIESECNIKE(PRIESECNIKE.Length - 1 + 1)
        PRIESECNIKE(PRIESECNIKE.Length - 1) = PRIESECNIK_EKV_KRUH_KRUH.KK1

        ReDim Preserve PRIESECNIKE(PRIESECNIKE.Length - 1 + 1)
        PRIESECNIKE(PRIESECNIKE.Length - 1) = PRIESECNIK_EKV_KRUH_KRUH.KK2

        ' The two intersections are ordered by their distance from the shared corner. Element 0 of
        ' the ordered array is the sharp-corner point used further down.
        PRIESECNIKE = BODY_TRIEDENIE_PODLA_VZDIALENOSTI_OD_BODU(PRIESECNIKE, SPOLOCNY.SPOLOCNY_BOD, False)

        Dim I As Integer
        I = -1

        For Each BOD_PRIESECNIKA In PRIESECNIKE

            If BOD_NA_OBLUKU_ARC(BOD_PRIESECNIKA, EKV_K1) = True And BOD_NA_OBLUKU_ARC(BOD_PRIESECNIKA, EKV_K2) = True Then
                I = I + 1
            End If

        Next

        Dim JE_PRIESECNIK As Boolean
        JE_PRIESECNIK = False

        If I = -1 Then
            JE_PRIESECNIK = False
        Else
            JE_PRIESECNIK = True
        End If

        ' In this branch the offset arcs cross without touching at an end, so both must be cut
        ' back at the corner.
        If SPOLOCNY_BOD_EKV_USECKY.JE = False And JE_PRIESECNIK = True Then
            ' A side at or below zero leaves no room for the corner circle. Example: a shrunk
            ' radius of 2 with a corner radius of 3 gives -1.
            If A_STRANA <= 0 Or B_STRANA <= 0 Then
                Return RESULT_PROFIL
            End If
            ' The four direction combinations choose whether the triangle angle is added to or
            ' subtracted from the centre-line angle.
            If SMER_HOD_RUC1.V_SMERE_HOD_RUC = True And SMER_HOD_RUC2.V_SMERE_HOD_RUC = False Then
                Dim BOD_PRIAMKY_A As B
                ' Ray from K1's center at GAMA off the center line. The sign is minus when the two
                ' V_SMERE_HOD_RUC flags differ and plus when they match. The K2 rays below use the opposite
                ' sign because they start from the reversed line, so both rays meet at the corner
                ' circle's center.
                BOD_PRIAMKY_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), A_STRANA, GAMA_STRED - C.GAMA)
                ROHOVA_PRIAMKA_P1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), BOD_PRIAMKY_A)
                ROHOVA_PRIAMKA_P1.FARBA = Color.Pink
            End If

            If SMER_HOD_RUC1.V_SMERE_HOD_RUC = True And SMER_HOD_RUC2.V_SMERE_HOD_RUC = True Then
                Dim BOD_PRIAMKY_A As B
                BOD_PRIAMKY_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), A_STRANA, GAMA_STRED + C.GAMA)
                ROHOVA_PRIAMKA_P1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), BOD_PRIAMKY_A)
                ROHOVA_PRIAMKA_P1.FARBA = Color.Pink
            End If


            If SMER_HOD_RUC1.V_SMERE_HOD_RUC = False And SMER_HOD_RUC2.V_SMERE_HOD_RUC = False Then
                Dim BOD_PRIAMKY_A As B
                BOD_PRIAMKY_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), A_STRANA, GAMA_STRED + C.GAMA)
                ROHOVA_PRIAMKA_P1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), BOD_PRIAMKY_A)
                ROHOVA_PRIAMKA_P1.FARBA = Color.Pink
            End If


            If SMER_HOD_RUC1.V_SMERE_HOD_RUC = False And SMER_HOD_RUC2.V_SMERE_HOD_RUC = True Then
                Dim BOD_PRIAMKY_A As B
                BOD_PRIAMKY_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), A_STRANA, GAMA_STRED - C.GAMA)
                ROHOVA_PRIAMKA_P1 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K1), BOD_PRIAMKY_A)
                ROHOVA_PRIAMKA_P1.FARBA = Color.Pink
            End If


            If SMER_HOD_RUC1.V_SMERE_HOD_RUC = True And SMER_HOD_RUC2.V_SMERE_HOD_RUC = False Then
                Dim BOD_PRIAMKY_A As B
                ' K2's rays start from GAMA_STRED + 180, which is the centre line pointing back
                ' from K2 toward K1.
                BOD_PRIAMKY_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), B_STRANA, GAMA_STRED + 180 + C.BETA)
                ROHOVA_PRIAMKA_P2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K2), BOD_PRIAMKY_A)
                ROHOVA_PRIAMKA_P2.FARBA = Color.Purple
            End If


            If SMER_HOD_RUC1.V_SMERE_HOD_RUC = True And SMER_HOD_RUC2.V_SMERE_HOD_RUC = True Then
                Dim BOD_PRIAMKY_A As B
                BOD_PRIAMKY_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), B_STRANA, GAMA_STRED + 180 - C.BETA)
                ROHOVA_PRIAMKA_P2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K2), BOD_PRIAMKY_A)
                ROHOVA_PRIAMKA_P2.FARBA = Color.Purple
            End If


            If SMER_HOD_RUC1.V_SMERE_HOD_RUC = False And SMER_HOD_RUC2.V_SMERE_HOD_RUC = False Then
                Dim BOD_PRIAMKY_A As B
                BOD_PRIAMKY_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), B_STRANA, GAMA_STRED + 180 - C.BETA)
                ROHOVA_PRIAMKA_P2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K2), BOD_PRIAMKY_A)
                ROHOVA_PRIAMKA_P2.FARBA = Color.Purple
            End If


            If SMER_HOD_RUC1.V_SMERE_HOD_RUC = False And SMER_HOD_RUC2.V_SMERE_HOD_RUC = True Then
                Dim BOD_PRIAMKY_A As B
                BOD_PRIAMKY_A = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), B_STRANA, GAMA_STRED + 180 + C.BETA)
                ROHOVA_PRIAMKA_P2 = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K2), BOD_PRIAMKY_A)
                ROHOVA_PRIAMKA_P2.FARBA = Color.Purple
            End If

            ' Tangent points: each ray crosses its offset arc at the offset radius from the arc's
            ' own centre.
            EKV_P1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K1), EKV_K1.Polomer, uhol_vektora_v_rovine360(ROHOVA_PRIAMKA_P1))
            EKV_P1.FARBA = Color.Red
            EKV_P2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K2), EKV_K2.Polomer, uhol_vektora_v_rovine360(ROHOVA_PRIAMKA_P2))
            EKV_P2.FARBA = Color.Blue

            ' Where the two rays cross is the corner circle's centre.
            BOD_STRIHANIA = priesecnik(ROHOVA_PRIAMKA_P1, ROHOVA_PRIAMKA_P2)
            BOD_STRIHANIA.FARBA = Color.LightSkyBlue

            Dim VZDIALENOST_P1_P2 As Double


            ' The dot product of the two tangent points, measured from the corner centre, is
            ' passed to the circle constructor as its last argument.
            VZDIALENOST_P1_P2 = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(EKV_P1, EKV_P2, BOD_STRIHANIA)

            ' Sharp corner: both offset arcs are trimmed to PRIESECNIKE(0), so piece 0 ends
            ' exactly where piece 1 begins.
            If MINIMALNY_RADIUS_V_ROHU = 0 Then

                EKV_K1 = OBLUK_START_BODOM_A_CIELOVYM_BODOM(EKV_K1, EKV_P_OPAK, PRIESECNIKE(0))

                EKV_K2 = OBLUK_START_BODOM_A_CIELOVYM_BODOM(EKV_K2, EKV_P_2_OPAK, PRIESECNIKE(0))

                ReDim Preserve RESULT_PROFIL(1)
                RESULT_PROFIL(0).JE_K = True
                RESULT_PROFIL(0).JE_L = False
                RESULT_PROFIL(0).K = EKV_K1
                RESULT_PROFIL(0).START_P = EKV_P_OPAK
                RESULT_PROFIL(0).END_P = PRIESECNIKE(0)
                ' The normal flags follow the radius change: a grown arc gets False for the right
                ' normal and True for the left, and a shrunk arc gets the reverse. Every
                ' offset-arc piece in every branch uses this same rule.
                If PLUS_MINUS_K1 = True Then
                    RESULT_PROFIL(0).NORMALA_RIGHT = NORMALA_C(EKV_K1, 20, False)
                    RESULT_PROFIL(0).NORMALA_LEFT = NORMALA_C(EKV_K1, 20, True)
                End If

                If PLUS_MINUS_K1 = False Then
                    RESULT_PROFIL(0).NORMALA_RIGHT = NORMALA_C(EKV_K1, 20, True)
                    RESULT_PROFIL(0).NORMALA_LEFT = NORMALA_C(EKV_K1, 20, False)
                End If

                RESULT_PROFIL(1).JE_K = True
                RESULT_PROFIL(1).JE_L = False
                RESULT_PROFIL(1).K = EKV_K2
                RESULT_PROFIL(1).START_P = PRIESECNIKE(0)
                RESULT_PROFIL(1).END_P = EKV_P_2_OPAK
                If PLUS_MINUS_K2 = True Then
                    RESULT_PROFIL(1).NORMALA_RIGHT = NORMALA_C(EKV_K2, 20, False)
                    RESULT_PROFIL(1).NORMALA_LEFT = NORMALA_C(EKV_K2, 20, True)
                End If

                If PLUS_MINUS_K2 = False Then
                    RESULT_PROFIL(1).NORMALA_RIGHT = NORMALA_C(EKV_K2, 20, True)
                    RESULT_PROFIL(1).NORMALA_LEFT = NORMALA_C(EKV_K2, 20, False)
                End If

                Return RESULT_PROFIL

            End If

            ' Corner arc: it starts at EKV_P1 and is centred on the ray crossing, and the offset
            ' arcs are trimmed to the tangent points. The profile chain is EKV_P_OPAK, EKV_P1,
            ' EKV_P2, EKV_P_2_OPAK. A negative corner radius passes neither test, and no later
            ' branch applies here, so the function returns the empty array.
            If MINIMALNY_RADIUS_V_ROHU > 0 Then
                ROHOVY_OBLUK = KRUZNICA_START_BODOM_A_STREDOM(EKV_P1, BOD_STRIHANIA, False, True, VZDIALENOST_P1_P2)
                ROHOVY_OBLUK.farba_ciary = Color.Red

                EKV_K1 = OBLUK_START_BODOM_A_CIELOVYM_BODOM(EKV_K1, EKV_P_OPAK, EKV_P1)
                EKV_K2 = OBLUK_START_BODOM_A_CIELOVYM_BODOM(EKV_K2, EKV_P_2_OPAK, EKV_P2)

                ReDim Preserve RESULT_PROFIL(2)
                RESULT_PROFIL(0).JE_K = True
                RESULT_PROFIL(0).JE_L = False
                RESULT_PROFIL(0).K = EKV_K1
                RESULT_PROFIL(0).START_P = EKV_P_OPAK
                RESULT_PROFIL(0).END_P = EKV_P1
                If PLUS_MINUS_K1 = True Then
                    RESULT_PROFIL(0).NORMALA_RIGHT = NORMALA_C(EKV_K1, 20, False)
                    RESULT_PROFIL(0).NORMALA_LEFT = NORMALA_C(EKV_K1, 20, True)
                End If

                If PLUS_MINUS_K1 = False Then
                    RESULT_PROFIL(0).NORMALA_RIGHT = NORMALA_C(EKV_K1, 20, True)
                    RESULT_PROFIL(0).NORMALA_LEFT = NORMALA_C(EKV_K1, 20, False)
                End If

                RESULT_PROFIL(1).JE_K = True
                RESULT_PROFIL(1).JE_L = False
                RESULT_PROFIL(1).K = ROHOVY_OBLUK
                RESULT_PROFIL(1).START_P = EKV_P1
                RESULT_PROFIL(1).END_P = EKV_P2
                RESULT_PROFIL(1).NORMALA_RIGHT = NORMALA_C(ROHOVY_OBLUK, 20, True)
                RESULT_PROFIL(1).NORMALA_LEFT = NORMALA_C(ROHOVY_OBLUK, 20, False)

                RESULT_PROFIL(2).JE_K = True
                RESULT_PROFIL(2).JE_L = False
                RESULT_PROFIL(2).K = EKV_K2
                RESULT_PROFIL(2).START_P = EKV_P2
                RESULT_PROFIL(2).END_P = EKV_P_2_OPAK
                If PLUS_MINUS_K2 = True Then
                    RESULT_PROFIL(2).NORMALA_RIGHT = NORMALA_C(EKV_K2, 20, False)
                    RESULT_PROFIL(2).NORMALA_LEFT = NORMALA_C(EKV_K2, 20, True)
                End If

                If PLUS_MINUS_K2 = False Then
                    RESULT_PROFIL(2).NORMALA_RIGHT = NORMALA_C(EKV_K2, 20, True)
                    RESULT_PROFIL(2).NORMALA_LEFT = NORMALA_C(EKV_K2, 20, False)
                End If

                Return RESULT_PROFIL

            End If
        End If

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        If SPOLOCNY_BOD_EKV_USECKY.JE = False And JE_PRIESECNIK = False Then

            ' Here the offset arcs neither touch nor cross, so the gap between the two projected
            ' corner points is bridged by an arc centred on the original corner. Because the
            ' corner lies on K1's circle, this arc's radius equals the offset. Example: a radius
            ' of 10 grown to 12 gives a bridge arc of radius 2.
            EKV_P1 = EKV_P
            EKV_P1.FARBA = Color.Red
            EKV_P2 = EKV_P_2
            EKV_P2.FARBA = Color.Red

            BOD_STRIHANIA = SPOLOCNY.SPOLOCNY_BOD

            Dim VZDIALENOST_P1_P2 As Double


            VZDIALENOST_P1_P2 = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(EKV_P1, EKV_P2, BOD_STRIHANIA)

            ' Unlike the trimmed case, the fourth argument is False, and the corner arc's normal
            ' flags at the right and left are swapped compared with that case.
            ROHOVY_OBLUK = KRUZNICA_START_BODOM_A_STREDOM(EKV_P1, BOD_STRIHANIA, False, False, VZDIALENOST_P1_P2)

            ROHOVY_OBLUK.farba_ciary = Color.Red

            ReDim Preserve RESULT_PROFIL(2)
            RESULT_PROFIL(0).JE_K = True
            RESULT_PROFIL(0).JE_L = False
            RESULT_PROFIL(0).K = EKV_K1
            RESULT_PROFIL(0).START_P = EKV_P_OPAK
            ' The offset arcs are not trimmed here; each piece runs to the radial projection of
            ' the corner.
            RESULT_PROFIL(0).END_P = EKV_P
            If PLUS_MINUS_K1 = True Then
                RESULT_PROFIL(0).NORMALA_RIGHT = NORMALA_C(EKV_K1, 20, False)
                RESULT_PROFIL(0).NORMALA_LEFT = NORMALA_C(EKV_K1, 20, True)
            End If

            If PLUS_MINUS_K1 = False Then
                RESULT_PROFIL(0).NORMALA_RIGHT = NORMALA_C(EKV_K1, 20, True)
                RESULT_PROFIL(0).NORMALA_LEFT = NORMALA_C(EKV_K1, 20, False)
            End If

            RESULT_PROFIL(1).JE_K = True
            RESULT_PROFIL(1).JE_L = False
            RESULT_PROFIL(1).K = ROHOVY_OBLUK
            RESULT_PROFIL(1).START_P = EKV_P
            RESULT_PROFIL(1).END_P = EKV_P_2


            RESULT_PROFIL(1).NORMALA_RIGHT = NORMALA_C(ROHOVY_OBLUK, 20, False)
            RESULT_PROFIL(1).NORMALA_LEFT = NORMALA_C(ROHOVY_OBLUK, 20, True)

            RESULT_PROFIL(2).JE_K = True
            RESULT_PROFIL(2).JE_L = False
            RESULT_PROFIL(2).K = EKV_K2
            RESULT_PROFIL(2).START_P = EKV_P_2
            RESULT_PROFIL(2).END_P = EKV_P_2_OPAK
            If PLUS_MINUS_K2 = True Then
                RESULT_PROFIL(2).NORMALA_RIGHT = NORMALA_C(EKV_K2, 20, False)
                RESULT_PROFIL(2).NORMALA_LEFT = NORMALA_C(EKV_K2, 20, True)
            End If

            If PLUS_MINUS_K2 = False Then
                RESULT_PROFIL(2).NORMALA_RIGHT = NORMALA_C(EKV_K2, 20, True)
                RESULT_PROFIL(2).NORMALA_LEFT = NORMALA_C(EKV_K2, 20, False)
            End If

            Return RESULT_PROFIL

        End If

        If SPOLOCNY_BOD_EKV_USECKY.JE = True Then

            EKV_P1 = OPACNY_BOD_VYBERU_K(SPOLOCNY_BOD_EKV_USECKY.BOD_SPOLOCNY, EKV_K1)
            EKV_P2 = OPACNY_BOD_VYBERU_K(SPOLOCNY_BOD_EKV_USECKY.BOD_SPOLOCNY, EKV_K2)

            BOD_STRIHANIA = SPOLOCNY.SPOLOCNY_BOD

            Dim VZDIALENOST_P1_P2 As Double

            VZDIALENOST_P1_P2 = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(EKV_P1, EKV_P2, BOD_STRIHANIA)


            ' The offset arcs already meet, so only two untrimmed pieces are returned, joined
            ' through EKV_P and EKV_P_2, with no corner piece.
            ReDim Preserve RESULT_PROFIL(1)
            RESULT_PROFIL(0).JE_K = True
            RESULT_PROFIL(0).JE_L = False
            RESULT_PROFIL(0).K = EKV_K1
            RESULT_PROFIL(0).START_P = EKV_P_OPAK
            RESULT_PROFIL(0).END_P = EKV_P
            If PLUS_MINUS_K1 = True Then
                RESULT_PROFIL(0).NORMALA_RIGHT = NORMALA_C(EKV_K1, 20, False)
                RESULT_PROFIL(0).NORMALA_LEFT = NORMALA_C(EKV_K1, 20, True)
            End If

            If PLUS_MINUS_K1 = False Then
                RESULT_PROFIL(0).NORMALA_RIGHT = NORMALA_C(EKV_K1, 20, True)
                RESULT_PROFIL(0).NORMALA_LEFT = NORMALA_C(EKV_K1, 20, False)
            End If

            RESULT_PROFIL(1).JE_K = True
            RESULT_PROFIL(1).JE_L = False
            RESULT_PROFIL(1).K = EKV_K2
            RESULT_PROFIL(1).START_P = EKV_P_2
            RESULT_PROFIL(1).END_P = EKV_P_2_OPAK
            If PLUS_MINUS_K2 = True Then
                RESULT_PROFIL(1).NORMALA_RIGHT = NORMALA_C(EKV_K2, 20, False)
                RESULT_PROFIL(1).NORMALA_LEFT = NORMALA_C(EKV_K2, 20, True)
            End If

            If PLUS_MINUS_K2 = False Then
                RESULT_PROFIL(1).NORMALA_RIGHT = NORMALA_C(EKV_K2, 20, True)
                RESULT_PROFIL(1).NORMALA_LEFT = NORMALA_C(EKV_K2, 20, False)
            End If


            Return RESULT_PROFIL

        End If
        '############################################################################################################################################################# 

        Return RESULT_PROFIL
    End Function

End Class
