' Handles endpoint and offset geometry for arcs and line segments, and switches the form's
' interpolation modes on and off. The opposite-endpoint functions take one chosen endpoint and
' return the other, matching points within a tolerance of 0.001. They warn with message boxes
' rather than throwing when a match is missing or ambiguous. The mode routines set shared flags,
' phase counters and forms, then call KRESLIC so the drawing reflects the new state.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' ********************************************************

    Public Sub ZRUS_INSTRUKCIU_VLASTNOSTI_INTERPOLACIE_360()
        ' Resets every 360 arc interpolation flag, its phase and its stored circle together, so no
        ' partial mode is left behind.
        VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360 = False
        VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_FAZA = -1
        VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA_DEFINOVANA = False
        VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA = Nothing
        VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_FORMULAR_ZOBRAZENY = False
        ' ReDim to -1 leaves ZNACKA_BODU as an empty array rather than Nothing, and KRESLIC then
        ' redraws with no point marks.
        ReDim Preserve ZNACKA_BODU(-1)
        KRESLIC()
    End Sub

    ' ************************************************************

    Public Function OPACNY_BOD_VYBERU_K(ByVal BOD As B, ByVal K As KRUH) As B
        Dim VYSLEDOK As Integer
        Dim F As B
        Dim T As B
        Dim OPACNY_BOD As B

        ' The result starts as Nothing, and that value is returned when BOD matches neither
        ' endpoint.
        OPACNY_BOD_VYBERU_K = Nothing
        OPACNY_BOD = OPACNY_BOD_VYBERU_K
        F = PARAMETER_C_START_P(K)
        T = PARAMETER_C_END_P(K)
        ' If the two ends coincide, BOD matches both and the result is ambiguous, so the user is
        ' warned but the search still runs.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(F, T, 0.001) Then
            MsgBox("CHYBA ROVNAKE POZICIE NEPLATNY VYSLEDOK")
        End If

        ' The counter starts at -1 so that exactly one endpoint match brings it to 0, which shows
        ' no message. Matching both ends gives 1, and since T is tested last, F is returned.
        VYSLEDOK = -1
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, F, 0.001) Then
            VYSLEDOK = VYSLEDOK + 1
            OPACNY_BOD = T
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, T, 0.001) Then
            VYSLEDOK = VYSLEDOK + 1
            OPACNY_BOD = F
        End If
        If VYSLEDOK = -1 Then MsgBox("Chyba vyberu0")
        If VYSLEDOK <> 0 Then MsgBox("Chyba vyberu1")
        Return OPACNY_BOD
    End Function


    ' ************************************************************

    Public Function OPACNY_BOD_VYBERU_L(ByVal BOD As B, ByVal L As USECKA) As B
        Dim VYSLEDOK As Integer
        Dim F As B
        Dim T As B
        Dim OPACNY_BOD As B

        OPACNY_BOD_VYBERU_L = Nothing
        OPACNY_BOD = OPACNY_BOD_VYBERU_L
        ' Same matching as the arc version, using the segment's two endpoints instead of the arc's
        ' start and end.
        F = PARAMETER_L_X1Y1(L)
        T = PARAMETER_L_X2Y2(L)
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(F, T, 0.001) Then
            MsgBox("CHYBA ROVNAKE POZICIE NEPLATNY VYSLEDOK")
        End If

        VYSLEDOK = -1
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, F, 0.001) Then
            VYSLEDOK = VYSLEDOK + 1
            OPACNY_BOD = T
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, T, 0.001) Then
            VYSLEDOK = VYSLEDOK + 1
            OPACNY_BOD = F
        End If
        If VYSLEDOK = -1 Then MsgBox("Chyba vyberu0")
        If VYSLEDOK <> 0 Then MsgBox("Chyba vyberu1")
        Return OPACNY_BOD
    End Function

    Public Function PARAMETER_L_STRED_PRIAMKY(ByVal L As USECKA) As B

        Dim STR As B
        Dim NUUL As B

        STR = STREDOVY_BOD(L)
        With NUUL
            .Popis = ""
            .X = 0.0 : .Y = 0.0
        End With
        ' A midpoint within 0.00001 of the origin is snapped to exactly (0, 0), so rounding noise
        ' near zero is removed.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(STR, NUUL, 0.00001) Then
            STR.X = 0.0 : STR.Y = 0.0
        End If
        PARAMETER_L_STRED_PRIAMKY = STR
    End Function

    ' **********************************************************
    Public Function INKREMENTALNA_VZDIALENOST_V_ROVINE(ByVal PRIMARNY_BOD As B, ByVal SEKUNDARNY_BOD As B) As B

        Dim X_VZDIALENOST As Double
        Dim Y_VZDIALENOST As Double

        INKREMENTALNA_VZDIALENOST_V_ROVINE = Nothing

        ' Gives primary minus secondary per axis, e.g. primary (5, 3) and secondary (2, 7) give
        ' (3, -4).
        X_VZDIALENOST = PRIMARNY_BOD.X - SEKUNDARNY_BOD.X
        Y_VZDIALENOST = PRIMARNY_BOD.Y - SEKUNDARNY_BOD.Y

        With INKREMENTALNA_VZDIALENOST_V_ROVINE
            .Popis = "INKREMENTALNA_VZDIALENOST_V_ROVINE"
            .X = X_VZDIALENOST
            .Y = Y_VZDIALENOST
        End With

        Return INKREMENTALNA_VZDIALENOST_V_ROVINE

    End Function

    ' ********************************************************

    Private Sub InterpoláciaUseckaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterpoláciaUseckaToolStripMenuItem.Click
        ' Enters line interpolation mode at phase 0, sets the form's selection icons, shows the
        ' form and redraws.
        VLASTNOSTI_INTERPOLACIE_PRIAMKY = True
        VLASTNOSTI_INTERPOLACIE_PRIAMKY_FAZA = 0
        Form_interpolacia_priamka.Panel_urci_priamku.BackgroundImage = IKONA_SELECT_LINE
        Form_interpolacia_priamka.Panel_urci_start.BackgroundImage = IKONA_SELECT_START_POINT_OF_LINE
        Form_interpolacia_priamka.Show()
        VLASTNOSTI_INTERPOLACIE_PRIAMKY_FORMULAR_ZOBRAZENY = True
        KRESLIC()
    End Sub

    ''' <summary>
    ''' Shared line interpolation state: the mode flag, its phase and whether its form is shown.
    ''' </summary>
    Public VLASTNOSTI_INTERPOLACIE_PRIAMKY As Boolean
    Public VLASTNOSTI_INTERPOLACIE_PRIAMKY_FAZA As Integer
    Public VLASTNOSTI_INTERPOLACIE_PRIAMKY_FORMULAR_ZOBRAZENY As Boolean

    Public IKONA_SELECT_LINE As Bitmap
    Public IKONA_SELECT_START_POINT_OF_LINE As Bitmap

End Class
