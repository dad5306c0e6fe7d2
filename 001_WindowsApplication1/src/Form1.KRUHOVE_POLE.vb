' Builds circular arrays, which are rotated copies of a point, a segment or a circle placed around
' the center of a given circle KRUZNICA. Each copy function measures the source's distance and
' angle from that center once. It then places copy i at that distance, at the source angle plus
' (i+1) steps of ROZSTUPOVY_UHOL, with the sign of the step chosen by SMER, so the source itself
' is not in the result. The copies come back as a new array. ZRUS_OPERACIU_KRUHOVE_POLE empties
' the shared KRUHOVE_POLE_UDALOST state and markers, hides the dialog and calls KRESLIC last.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    '********OPERACIA KRUHOVE POLE*********

    '********OPERACIA ZKOSENY ZAOBLENY ROH POLYGONU*********
    Public ZRAZENIE_HRANY As Boolean
    '*********************************

    '*********IKONY****************************
    '******************************************

    Public Function KRUHOVE_POLE_BOD(ByVal POINT As B, ByVal KRUZNICA As KRUH, ByVal SMER As Boolean, ByVal ROZSTUPOVY_UHOL As Double, ByVal MNOZSTVO As Integer) As B()
        '------------------------------------
        Dim START_BOD As New B
        ' Returns MNOZSTVO rotated copies of POINT about the center of KRUZNICA. MNOZSTVO = 0
        ' declares POLE_TMP(-1), so the loop runs zero times and an empty array comes back.
        START_BOD.Popis = "START BOD"
        START_BOD.X = PARAMETER_C_START_P(KRUZNICA).X 'pridane 04072014
        START_BOD.Y = PARAMETER_C_START_P(KRUZNICA).Y 'pridane 04072014

        Dim ROZSTUP As Double
        Dim pomLt, pomLt1, pomUHknT, pomBOD, pomUHkpB As Double
        Dim SMER_POMOCNY As New USECKA
        '*************************************************
        '----------------------------------------[HLADANIE USEKY A VELKOSTI UHLOV KRUHOVE_POLE]
        pomUHknT = uhol_vektora_v_rovine360(START_BOD.X, START_BOD.Y, KRUZNICA.X, KRUZNICA.Y)
        '-----------------------------------------------
        pomLt1 = START_BOD.X + COS_ALFA_ZMENENY(pomUHknT + 90, KRUZNICA.Polomer)
        pomLt = START_BOD.Y + SIN_ALFA_ZMENENY(pomUHknT + 90, KRUZNICA.Polomer)
        ' SMER_POMOCNY starts at START_BOD, points at the angle toward the center plus 90, and has
        ' length argument KRUZNICA.Polomer. VSTUPNY_SMEROVY_VEKTOR below is that segment as is or
        ' reversed, depending on SMER.
        SMER_POMOCNY.Nazov = "SMEROVY_VEKTOR"
        SMER_POMOCNY.X1 = START_BOD.X
        SMER_POMOCNY.Y1 = START_BOD.Y
        SMER_POMOCNY.X2 = pomLt1
        SMER_POMOCNY.Y2 = pomLt

        Dim VSTUPNY_SMEROVY_VEKTOR As New USECKA
        If SMER Then
            'ked je parameter SMER = True tak sú VSTUPNY_SMEROVY_VEKTOR a SMER_POMOCNY zhodne orientovane
            VSTUPNY_SMEROVY_VEKTOR.X1 = SMER_POMOCNY.X1
            VSTUPNY_SMEROVY_VEKTOR.Y1 = SMER_POMOCNY.Y1
            VSTUPNY_SMEROVY_VEKTOR.X2 = SMER_POMOCNY.X2
            VSTUPNY_SMEROVY_VEKTOR.Y2 = SMER_POMOCNY.Y2
        Else
            'ked je parameter SMER = False tak sú VSTUPNY_SMEROVY_VEKTOR a SMER_POMOCNY otocene o uhol 180 stupnov
            VSTUPNY_SMEROVY_VEKTOR.X1 = SMER_POMOCNY.X2
            VSTUPNY_SMEROVY_VEKTOR.Y1 = SMER_POMOCNY.Y2
            VSTUPNY_SMEROVY_VEKTOR.X2 = SMER_POMOCNY.X1
            VSTUPNY_SMEROVY_VEKTOR.Y2 = SMER_POMOCNY.Y1
        End If

        ' The distance and angle of POINT from the center are computed once, and every copy reuses
        ' that distance as its radius argument.
        pomBOD = DLZKA_USECKY(POINT.X, POINT.Y, KRUZNICA.X, KRUZNICA.Y)
        pomUHkpB = uhol_vektora_v_rovine360(KRUZNICA.X, KRUZNICA.Y, POINT.X, POINT.Y)
        '-----------------------------------------------------------------------
        Dim POLE_TMP(MNOZSTVO - 1) As B
        ROZSTUP = ROZSTUPOVY_UHOL
        For i = 0 To POLE_TMP.Length - 1
            ' SMER True makes the step negative, so copies advance in the opposite angular sense
            ' to SMER False. The value is the same on every pass.
            If SMER Then
                ROZSTUP = ROZSTUPOVY_UHOL * (-1)
            Else
                ROZSTUP = ROZSTUPOVY_UHOL
            End If

            POLE_TMP(i).Popis = "POSUNUTY BOD [KRUHOVE_POLE]"
            ' Copy i sits at angle pomUHkpB + ROZSTUP*(i+1). With ROZSTUPOVY_UHOL 30, MNOZSTVO 3
            ' and SMER False the angle arguments are pomUHkpB+30, +60 and +90, so index 0 is
            ' already one step away from POINT.
            POLE_TMP(i).X = KRUZNICA.X + COS_ALFA_ZMENENY(ROZSTUP * (i + 1) + pomUHkpB, pomBOD)
            POLE_TMP(i).Y = KRUZNICA.Y + SIN_ALFA_ZMENENY(ROZSTUP * (i + 1) + pomUHkpB, pomBOD)
            ' Only the color is taken from POINT. Each copy gets a newly generated ID rather than
            ' POINT's, and KOTVA False.
            POLE_TMP(i).FARBA = POINT.FARBA
            POLE_TMP(i).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            POLE_TMP(i).KOTVA = False
        Next
        Return POLE_TMP
        '----------------------------------------[HLADANIE USEKY A VELKOSTI UHLOV KRUHOVE_POLE]
    End Function

    ''' <summary>
    ''' Cancels the circular-array operation: it clears the KRUHOVE_POLE flag, sets FAZA to -1 and
    ''' shrinks every input, result and marker array to zero length. It then switches the panel icon
    ''' off and hides Form2_kruhove_pole.
    ''' </summary>
    Public Sub ZRUS_OPERACIU_KRUHOVE_POLE()
        KRUHOVE_POLE = False
        KRUHOVE_POLE_UDALOST.FAZA = -1
        ' ReDim Preserve with upper bound -1 leaves a zero-length array rather than Nothing, so
        ' Length reads 0.
        ReDim Preserve ZNACKA_BODU(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VSTUPNE_BODY_KRUHOVEHO_POLA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VSTUPNE_PRIAMKY_KRUHOVEHO_POLA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VSTUPNE_KRUZNICE_KRUHOVEHO_POLA(-1)

        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA(-1)
        Panel_KRUHOVE_POLE.BackgroundImage = IKONA_CIRCLE_ARRAY_OFF


        ReDim Preserve ZNACKA_SIPKA_VEKTORA(-1)

        Form2_kruhove_pole.Hide()
        ' KRESLIC is called only after every array has been emptied, so it runs with no leftover
        ' markers or results.
        KRESLIC()

    End Sub


    ''' <summary>
    ''' Both branches first call ZRUS_VSETKY_INSTRUKCIE. When ZRAZENIE_HRANY is already True the
    ''' click only cancels; otherwise it also starts the edge instruction with
    ''' ZAVED_INSTRUKCIU_ZRAZIT_HRANU.
    ''' </summary>
    Private Sub Panel_zkosit_hrany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_zkosit_hrany.Click
        If ZRAZENIE_HRANY Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()

            ZAVED_INSTRUKCIU_ZRAZIT_HRANU()
        End If
    End Sub

    ''' <summary>
    ''' Rotates both endpoints of L about the center of KRUZNICA, each endpoint using its own
    ''' distance and angle. Stepping, SMER and the empty result for MNOZSTVO = 0 behave as in
    ''' KRUHOVE_POLE_BOD.
    ''' </summary>
    Public Function KRUHOVE_POLE_PRIAMKA(ByVal L As USECKA, ByVal KRUZNICA As KRUH, ByVal SMER As Boolean, ByVal ROZSTUPOVY_UHOL As Double, ByVal MNOZSTVO As Integer) As USECKA()
        Dim START_BOD As New B
        START_BOD.Popis = "START BOD"

        START_BOD.X = PARAMETER_C_START_P(KRUZNICA).X 'pridane 04072014
        START_BOD.Y = PARAMETER_C_START_P(KRUZNICA).Y 'pridane 04072014
        Dim ROZSTUP As Double
        Dim pomLt, pomLt1, pomUHknT, pomLZ_start, pomLZ_end, pomUHkpLZ_start, pomUHkpLZ_end As Double
        Dim SMER_POMOCNY As New USECKA
        '*************************************************

        pomUHknT = uhol_vektora_v_rovine360(START_BOD.X, START_BOD.Y, KRUZNICA.X, KRUZNICA.Y)
        pomLt1 = START_BOD.X + COS_ALFA_ZMENENY(pomUHknT + 90, KRUZNICA.Polomer)
        pomLt = START_BOD.Y + SIN_ALFA_ZMENENY(pomUHknT + 90, KRUZNICA.Polomer)
        SMER_POMOCNY.Nazov = "SMEROVY_VEKTOR"
        SMER_POMOCNY.X1 = START_BOD.X
        SMER_POMOCNY.Y1 = START_BOD.Y
        SMER_POMOCNY.X2 = pomLt1
        SMER_POMOCNY.Y2 = pomLt

        Dim VSTUPNY_SMEROVY_VEKTOR As New USECKA
        If SMER Then
            'ked je parameter SMER = True tak sú VSTUPNY_SMEROVY_VEKTOR a SMER_POMOCNY zhodne orientovane
            VSTUPNY_SMEROVY_VEKTOR.X1 = SMER_POMOCNY.X1
            VSTUPNY_SMEROVY_VEKTOR.Y1 = SMER_POMOCNY.Y1
            VSTUPNY_SMEROVY_VEKTOR.X2 = SMER_POMOCNY.X2
            VSTUPNY_SMEROVY_VEKTOR.Y2 = SMER_POMOCNY.Y2
        Else
            'ked je parameter SMER = False tak sú VSTUPNY_SMEROVY_VEKTOR a SMER_POMOCNY otocene o uhol 180 stupnov
            VSTUPNY_SMEROVY_VEKTOR.X1 = SMER_POMOCNY.X2
            VSTUPNY_SMEROVY_VEKTOR.Y1 = SMER_POMOCNY.Y2
            VSTUPNY_SMEROVY_VEKTOR.X2 = SMER_POMOCNY.X1
            VSTUPNY_SMEROVY_VEKTOR.Y2 = SMER_POMOCNY.Y1
        End If


        ' Start and end are measured separately because their distances and angles from the center
        ' generally differ.
        pomLZ_start = DLZKA_USECKY(L.X1, L.Y1, KRUZNICA.X, KRUZNICA.Y)
        pomLZ_end = DLZKA_USECKY(L.X2, L.Y2, KRUZNICA.X, KRUZNICA.Y)
        pomUHkpLZ_start = uhol_vektora_v_rovine360(KRUZNICA.X, KRUZNICA.Y, L.X1, L.Y1)
        pomUHkpLZ_end = uhol_vektora_v_rovine360(KRUZNICA.X, KRUZNICA.Y, L.X2, L.Y2)


        Dim POLE_TMP(MNOZSTVO - 1) As USECKA
        ROZSTUP = ROZSTUPOVY_UHOL
        For i = 0 To POLE_TMP.Length - 1
            If SMER Then
                ROZSTUP = ROZSTUPOVY_UHOL * (-1)
            Else
                ROZSTUP = ROZSTUPOVY_UHOL
            End If
            POLE_TMP(i).Nazov = "POSUNUTA_L_LINEARNE_POLE"

            '*****************************************************
            If (KRUZNICA.X = L.X1) And (KRUZNICA.Y = L.Y1) Then
                ' An endpoint exactly at the center is kept as is. The test is exact equality, so
                ' an endpoint merely close to the center still goes through the rotation formula.
                POLE_TMP(i).X1 = L.X1
                POLE_TMP(i).Y1 = L.Y1
            Else
                POLE_TMP(i).X1 = KRUZNICA.X + COS_ALFA_ZMENENY((ROZSTUP) * (i + 1) + pomUHkpLZ_start, pomLZ_start)
                POLE_TMP(i).Y1 = KRUZNICA.Y + SIN_ALFA_ZMENENY((ROZSTUP * (i + 1) + pomUHkpLZ_start), pomLZ_start)

            End If
            '*****************************************************
            If (KRUZNICA.X = L.X2) And (KRUZNICA.Y = L.Y2) Then
                POLE_TMP(i).X2 = L.X2
                POLE_TMP(i).Y2 = L.Y2
            Else
                POLE_TMP(i).X2 = KRUZNICA.X + COS_ALFA_ZMENENY((ROZSTUP) * (i + 1) + pomUHkpLZ_end, pomLZ_end)
                POLE_TMP(i).Y2 = KRUZNICA.Y + SIN_ALFA_ZMENENY((ROZSTUP) * (i + 1) + pomUHkpLZ_end, pomLZ_end)

            End If
            '*****************************************************

            POLE_TMP(i).FARBA = L.FARBA
            ' Line type and thickness are copied along with the color, whereas the point version
            ' copies only color.
            POLE_TMP(i).Typ_Ciary = L.Typ_Ciary
            POLE_TMP(i).Hrubka_Ciary = L.Hrubka_Ciary


            POLE_TMP(i).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            POLE_TMP(i).KOTVA = False
        Next
        Return POLE_TMP
    End Function

    ''' <summary>
    ''' Rotates the center of circle POINT about the center of KRUZNICA, the same way
    ''' KRUHOVE_POLE_BOD rotates a point. It also shifts each copy's START_UHOL by the step. Radius,
    ''' line width, color and rozstupovy_uhol come from POINT.
    ''' </summary>
    Public Function KRUHOVE_POLE_KRUZNICA(ByVal POINT As KRUH, ByVal KRUZNICA As KRUH, ByVal SMER As Boolean, ByVal ROZSTUPOVY_UHOL As Double, ByVal MNOZSTVO As Integer) As KRUH()
        '------------------------------------
        Dim START_BOD As New B
        START_BOD.Popis = "START BOD"

        START_BOD.X = PARAMETER_C_START_P(KRUZNICA).X 'pridane 04072014
        START_BOD.Y = PARAMETER_C_START_P(KRUZNICA).Y 'pridane 04072014

        Dim ROZSTUP As Double
        Dim pomLt, pomLt1, pomUHknT, pomKRUHOVE_POLE, pomUHkpB As Double
        Dim SMER_POMOCNY As New USECKA
        '*************************************************

        pomUHknT = uhol_vektora_v_rovine360(START_BOD.X, START_BOD.Y, KRUZNICA.X, KRUZNICA.Y)
        pomLt1 = START_BOD.X + COS_ALFA_ZMENENY(pomUHknT + 90, KRUZNICA.Polomer)
        pomLt = START_BOD.Y + SIN_ALFA_ZMENENY(pomUHknT + 90, KRUZNICA.Polomer)
        SMER_POMOCNY.Nazov = "SMEROVY_VEKTOR"
        SMER_POMOCNY.X1 = START_BOD.X
        SMER_POMOCNY.Y1 = START_BOD.Y
        SMER_POMOCNY.X2 = pomLt1
        SMER_POMOCNY.Y2 = pomLt


        Dim VSTUPNY_SMEROVY_VEKTOR As New USECKA
        If SMER Then
            'ked je parameter SMER = True tak sú VSTUPNY_SMEROVY_VEKTOR a SMER_POMOCNY zhodne orientovane
            VSTUPNY_SMEROVY_VEKTOR.X1 = SMER_POMOCNY.X1
            VSTUPNY_SMEROVY_VEKTOR.Y1 = SMER_POMOCNY.Y1
            VSTUPNY_SMEROVY_VEKTOR.X2 = SMER_POMOCNY.X2
            VSTUPNY_SMEROVY_VEKTOR.Y2 = SMER_POMOCNY.Y2
        Else
            'ked je parameter SMER = False tak sú VSTUPNY_SMEROVY_VEKTOR a SMER_POMOCNY otocene o uhol 180 stupnov
            VSTUPNY_SMEROVY_VEKTOR.X1 = SMER_POMOCNY.X2
            VSTUPNY_SMEROVY_VEKTOR.Y1 = SMER_POMOCNY.Y2
            VSTUPNY_SMEROVY_VEKTOR.X2 = SMER_POMOCNY.X1
            VSTUPNY_SMEROVY_VEKTOR.Y2 = SMER_POMOCNY.Y1
        End If


        pomKRUHOVE_POLE = DLZKA_USECKY(POINT.X, POINT.Y, KRUZNICA.X, KRUZNICA.Y)
        pomUHkpB = uhol_vektora_v_rovine360(KRUZNICA.X, KRUZNICA.Y, POINT.X, POINT.Y)

        Dim POLE_TMP(MNOZSTVO - 1) As KRUH
        ROZSTUP = ROZSTUPOVY_UHOL
        For i = 0 To POLE_TMP.Length - 1
            If SMER Then
                ROZSTUP = ROZSTUPOVY_UHOL * (-1)
            Else
                ROZSTUP = ROZSTUPOVY_UHOL
            End If


            '------------------------------------------------
            '*****************************************************
            If (KRUZNICA.X = POINT.X) And (KRUZNICA.Y = POINT.Y) Then
                ' A circle centered exactly on KRUZNICA's center stays in place, and only its
                ' START_UHOL changes from copy to copy.
                POLE_TMP(i).X = KRUZNICA.X
                POLE_TMP(i).Y = KRUZNICA.Y
            Else
                POLE_TMP(i).X = KRUZNICA.X + COS_ALFA_ZMENENY((ROZSTUP) * (i + 1) + pomUHkpB, pomKRUHOVE_POLE)
                POLE_TMP(i).Y = KRUZNICA.Y + SIN_ALFA_ZMENENY((ROZSTUP * (i + 1) + pomUHkpB), pomKRUHOVE_POLE)

            End If
            '*****************************************************


            If SMER = True Then
                ' The start angle adds the step for SMER True and subtracts it for SMER False.
                ' This is the opposite sign from the ROZSTUP used for the position.
                POLE_TMP(i).START_UHOL = POINT.Start_uhol + ROZSTUPOVY_UHOL * (i + 1)
                POLE_TMP(i).rozstupovy_uhol = POINT.rozstupovy_uhol
                POLE_TMP(i).nazov = "[KRUHOVE_POLE]SMER=TRUE"

            End If

            If SMER = False Then
                POLE_TMP(i).START_UHOL = POINT.Start_uhol - ROZSTUPOVY_UHOL * (i + 1)
                POLE_TMP(i).rozstupovy_uhol = POINT.rozstupovy_uhol
                POLE_TMP(i).nazov = "[KRUHOVE_POLE]SMER=FALSE"

            End If

            POLE_TMP(i).hrubka_ciary = POINT.hrubka_ciary
            POLE_TMP(i).Polomer = POINT.Polomer
            POLE_TMP(i).farba_ciary = POINT.farba_ciary
            Dim NASOBOK_HOD As Integer
            Dim NASOBOK_NAME As Integer

            POLE_TMP(i).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            POLE_TMP(i).KOTVA = False

            If (SMER) Then
                ' For SMER True the start angle is wrapped: exactly 360 becomes 0, and above 360
                ' whole turns are removed. For example, 300 + 2*90 = 480 gives Floor(480/360) = 1,
                ' so 480 - 360 = 120; 720 gives 0.
                If (POLE_TMP(i).START_UHOL = 360) Then POLE_TMP(i).START_UHOL = 0


                If POLE_TMP(i).START_UHOL > 360 Then
                    NASOBOK_HOD = Math.Floor((POLE_TMP(i).START_UHOL / 360))
                    POLE_TMP(i).START_UHOL = POLE_TMP(i).START_UHOL - (360 * NASOBOK_HOD)
                End If

                'OPACNE SMEROVANIE
            Else

                If (POLE_TMP(i).START_UHOL = 360) Then POLE_TMP(i).START_UHOL = 0

                ' For SMER False, negative angles get whole turns added. For example, 30 - 2*90 =
                ' -150 gives Floor(-150/360) = -1, so -150 + 360 = 210; -400 gives -2, so -400 +
                ' 720 = 320.
                If POLE_TMP(i).START_UHOL < 0 Then
                    NASOBOK_NAME = Math.Floor((POLE_TMP(i).START_UHOL / 360))
                    POLE_TMP(i).START_UHOL = POLE_TMP(i).START_UHOL + (360 * (NASOBOK_NAME * -1))
                End If
            End If

            ' When the copied rozstupovy_uhol is exactly 360, START_UHOL is forced to 0,
            ' overriding the wrap above.
            If (POLE_TMP(i).rozstupovy_uhol = 360) Then
                POLE_TMP(i).START_UHOL = 0
                POLE_TMP(i).rozstupovy_uhol = 360
            End If
        Next
        Return POLE_TMP
        '----------------------------------------[HLADANIE USEKY A VELKOSTI UHLOV KRUHOVE_POLE]
    End Function
End Class
