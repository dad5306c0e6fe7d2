' Builds linear and circular arrays of copies of the input points, lines and circles, shows a red
' arrow for the array direction, and commits the copies to the drawing. Each AKTUALIZUJ method
' reads the input references from its event state, looks each one up in the shared BOD, PRIAMKA or
' KRUZNICA array by its stored index, and fills flat result arrays in that same state. The
' matching PRIPOJ_VSETKY_SPRACOVANE method must run after it: it passes those results to the
' attach routines, records a history entry, then empties every input and result array and turns
' the mode off. The panel click handler starts or cancels the circular array instruction.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the direction arrow marker; both AKTUALIZUJ methods cut it to a single element and
    ''' overwrite that element on every call.
    ''' </summary>
    Public ZNACKA_SIPKA_VEKTORA() As ZNACKA_SIPKA
    ''' <summary>
    ''' State of the linear array operation: input element references, the shift vector and its
    ''' direction flag, the generated copies and the FAZA step value, which the commit method leaves
    ''' at -1.
    ''' </summary>
    Public LINEARNE_POLE_UDALOST As LINEARNE_P_S
    ''' <summary>
    ''' Circular array mode flag; the panel click handler reads it to choose between only cancelling
    ''' instructions and starting the circular array instruction, and the circular commit method
    ''' sets it back to False.
    ''' </summary>
    Public KRUHOVE_POLE As Boolean
    ''' <summary>
    ''' Same role as LINEARNE_POLE_UDALOST, but the copies are laid out using the circle
    ''' KRUZNICA_POLA instead of a vector.
    ''' </summary>
    Public KRUHOVE_POLE_UDALOST As KRUHOVE_P_S
    ''' <summary>
    ''' Icon put back on the linear array panel when the operation is committed.
    ''' </summary>
    Public IKONA_LINEAR_ARRAY_OFF As Bitmap
    Public IKONA_LINEAR_ARRAY_ON As Bitmap
    Public IKONA_CIRCLE_ARRAY_OFF As Bitmap
    Public IKONA_CIRCLE_ANGLE_NOT_OK As Bitmap
    Public IKONA_CIRCLE_ANGLE_OK As Bitmap
    Public IKONA_CIRCLE_ARRAY_ON As Bitmap

    '///LINEARNE POLE PRVKOV-ZACIATEK////////////
    Public Sub LINAERNE_POLE_AKTUALIZUJ(ROZSTUP As Double, MNOZSTVO As Integer)

        Dim VEKTOR_POMOCNY As USECKA
        ' Nothing is rebuilt unless the linear array mode is on; every result array is recomputed
        ' from the current ROZSTUP and MNOZSTVO, so the method can be called again whenever those
        ' values change.
        If LINEARNE_POLE Then

            ' Results are stored flat, MNOZSTVO entries per input: with 2 input points and
            ' MNOZSTVO 3 the array gets 6 slots, and the copies of the second point land at
            ' indices 3, 4 and 5. With MNOZSTVO 0 or no inputs the upper bound is -1, which gives
            ' an empty array.
            ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(LINEARNE_POLE_UDALOST.VSTUPNE_BODY_LINEARNEHO_POLA.Length * MNOZSTVO - 1)
            Dim I As Integer
            For I = 0 To LINEARNE_POLE_UDALOST.VSTUPNE_BODY_LINEARNEHO_POLA.Length - 1
                ' The input holds only an index into the shared BOD array, so the copies start
                ' from the point's current coordinates.
                Dim B() = LINEARNE_POLE_BOD(BOD(LINEARNE_POLE_UDALOST.VSTUPNE_BODY_LINEARNEHO_POLA(I).INDEX_V_POLY_BODOV), LINEARNE_POLE_UDALOST.VEKTOR_POLA, LINEARNE_POLE_UDALOST.SMER_A_DO_B, ROZSTUP, MNOZSTVO)
                Dim J As Integer
                For J = 0 To MNOZSTVO - 1
                    LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(I * MNOZSTVO + J) = B(J)
                    LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(I * MNOZSTVO + J) = B(J)
                Next
            Next

            ' Lines use the same I * MNOZSTVO + J layout, looked up in PRIAMKA by
            ' INDEX_V_POLY_USECIEK.
            ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(LINEARNE_POLE_UDALOST.VSTUPNE_PRIAMKY_LINEARNEHO_POLA.Length * MNOZSTVO - 1)
            For I = 0 To LINEARNE_POLE_UDALOST.VSTUPNE_PRIAMKY_LINEARNEHO_POLA.Length - 1
                Dim B() = LINEARNE_POLE_PRIAMKA(PRIAMKA(LINEARNE_POLE_UDALOST.VSTUPNE_PRIAMKY_LINEARNEHO_POLA(I).INDEX_V_POLY_USECIEK), LINEARNE_POLE_UDALOST.VEKTOR_POLA, LINEARNE_POLE_UDALOST.SMER_A_DO_B, ROZSTUP, MNOZSTVO)
                Dim J As Integer
                For J = 0 To MNOZSTVO - 1
                    LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(I * MNOZSTVO + J) = B(J)
                Next
            Next

            ' Circles use the same layout, looked up in KRUZNICA by INDEX_V_POLY_KRUZNIC.
            ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(LINEARNE_POLE_UDALOST.VSTUPNE_KRUZNICE_LINEARNEHO_POLA.Length * MNOZSTVO - 1)
            For I = 0 To LINEARNE_POLE_UDALOST.VSTUPNE_KRUZNICE_LINEARNEHO_POLA.Length - 1
                Dim B() = LINEARNE_POLE_KRUZNICA(KRUZNICA(LINEARNE_POLE_UDALOST.VSTUPNE_KRUZNICE_LINEARNEHO_POLA(I).INDEX_V_POLY_KRUZNIC), LINEARNE_POLE_UDALOST.VEKTOR_POLA, LINEARNE_POLE_UDALOST.SMER_A_DO_B, ROZSTUP, MNOZSTVO)
                Dim J As Integer
                For J = 0 To MNOZSTVO - 1
                    LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(I * MNOZSTVO + J) = B(J)
                Next
            Next


            ' The marker array is cut to exactly one element, so only the current direction arrow
            ' remains.
            ReDim Preserve ZNACKA_SIPKA_VEKTORA(0)
            VEKTOR_POMOCNY.Nazov = ""
            ' When SMER_A_DO_B is True the marker runs from the vector's second end back to its
            ' first; this is the opposite endpoint order to the vector that LINEARNE_POLE_KRUZNICA
            ' and LINEARNE_POLE_PRIAMKA build for the same flag value.
            If LINEARNE_POLE_UDALOST.SMER_A_DO_B Then
                VEKTOR_POMOCNY.X1 = LINEARNE_POLE_UDALOST.VEKTOR_POLA.X2
                VEKTOR_POMOCNY.Y1 = LINEARNE_POLE_UDALOST.VEKTOR_POLA.Y2
                VEKTOR_POMOCNY.X2 = LINEARNE_POLE_UDALOST.VEKTOR_POLA.X1
                VEKTOR_POMOCNY.Y2 = LINEARNE_POLE_UDALOST.VEKTOR_POLA.Y1
            Else
                VEKTOR_POMOCNY.X1 = LINEARNE_POLE_UDALOST.VEKTOR_POLA.X1
                VEKTOR_POMOCNY.Y1 = LINEARNE_POLE_UDALOST.VEKTOR_POLA.Y1
                VEKTOR_POMOCNY.X2 = LINEARNE_POLE_UDALOST.VEKTOR_POLA.X2
                VEKTOR_POMOCNY.Y2 = LINEARNE_POLE_UDALOST.VEKTOR_POLA.Y2
            End If


            ZNACKA_SIPKA_VEKTORA(0).PRIAMKA = VEKTOR_POMOCNY
            ZNACKA_SIPKA_VEKTORA(0).FARBA = Color.Red


        End If
    End Sub
    Public Function LINEARNE_POLE_KRUZNICA(K As KRUH, VEKTOR As USECKA, SMER As Boolean, DLZKA As Double, MNOZSTVO As Integer) As KRUH()
        Dim VEKTOR_NOVY As New USECKA
        VEKTOR_NOVY.Nazov = "NOVY_VEKTOR"
        ' SMER True keeps the vector's ends as given; False swaps them, which reverses the
        ' direction the copies move.
        If SMER Then
            VEKTOR_NOVY.X1 = VEKTOR.X1
            VEKTOR_NOVY.Y1 = VEKTOR.Y1
            VEKTOR_NOVY.X2 = VEKTOR.X2
            VEKTOR_NOVY.Y2 = VEKTOR.Y2
        Else
            VEKTOR_NOVY.X1 = VEKTOR.X2
            VEKTOR_NOVY.Y1 = VEKTOR.Y2
            VEKTOR_NOVY.X2 = VEKTOR.X1
            VEKTOR_NOVY.Y2 = VEKTOR.Y1
        End If
        ' Only the direction of the vector is used here; the spacing comes from DLZKA alone, not
        ' from the vector's length.
        Dim ALFA As Double = uhol_vektora_v_rovine360(VEKTOR_NOVY.X1, VEKTOR_NOVY.Y1, VEKTOR_NOVY.X2, VEKTOR_NOVY.Y2)
        Dim S(MNOZSTVO - 1) As KRUH
        Dim I As Integer
        For I = 0 To S.Length - 1
            S(I).nazov = "POSUNUTA_K_LINEARNE_POLE"
            S(I).X = K.X + COS_ALFA_ZMENENY(ALFA, DLZKA * (I + 1))
            S(I).Y = K.Y + SIN_ALFA_ZMENENY(ALFA, DLZKA * (I + 1))
            S(I).farba_ciary = K.farba_ciary
            S(I).Polomer = K.Polomer
            S(I).START_UHOL = K.START_UHOL
            S(I).rozstupovy_uhol = K.rozstupovy_uhol
            S(I).hrubka_ciary = K.hrubka_ciary
            ' Each copy gets a freshly generated ID and KOTVA False, whatever the source's values
            ' are.
            S(I).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            S(I).KOTVA = False
        Next
        Return S
    End Function
    ''' <summary>
    ''' Line counterpart of LINEARNE_POLE_KRUZNICA: both endpoints get the same shift, so every copy
    ''' keeps the source's length and angle and only its position changes.
    ''' </summary>
    Public Function LINEARNE_POLE_PRIAMKA(L As USECKA, VEKTOR As USECKA, SMER As Boolean, DLZKA As Double, MNOZSTVO As Integer) As USECKA()
        Dim VEKTOR_NOVY As New USECKA
        VEKTOR_NOVY.Nazov = "NOVY_VEKTOR"
        If SMER Then
            VEKTOR_NOVY.X1 = VEKTOR.X1
            VEKTOR_NOVY.Y1 = VEKTOR.Y1
            VEKTOR_NOVY.X2 = VEKTOR.X2
            VEKTOR_NOVY.Y2 = VEKTOR.Y2
        Else
            VEKTOR_NOVY.X1 = VEKTOR.X2
            VEKTOR_NOVY.Y1 = VEKTOR.Y2
            VEKTOR_NOVY.X2 = VEKTOR.X1
            VEKTOR_NOVY.Y2 = VEKTOR.Y1
        End If

        Dim ALFA As Double = uhol_vektora_v_rovine360(VEKTOR_NOVY.X1, VEKTOR_NOVY.Y1, VEKTOR_NOVY.X2, VEKTOR_NOVY.Y2)
        Dim S(MNOZSTVO - 1) As USECKA
        Dim I As Integer
        For I = 0 To S.Length - 1
            S(I).Nazov = "POSUNUTA_L_LINEARNE_POLE"
            ' The shift is computed from the same ALFA and distance for each coordinate, so X1 and
            ' X2 move by the same amount, as do Y1 and Y2.
            S(I).X1 = L.X1 + COS_ALFA_ZMENENY(ALFA, DLZKA * (I + 1))
            S(I).Y1 = L.Y1 + SIN_ALFA_ZMENENY(ALFA, DLZKA * (I + 1))
            S(I).X2 = L.X2 + COS_ALFA_ZMENENY(ALFA, DLZKA * (I + 1))
            S(I).Y2 = L.Y2 + SIN_ALFA_ZMENENY(ALFA, DLZKA * (I + 1))
            S(I).FARBA = L.FARBA
            S(I).Typ_Ciary = L.Typ_Ciary
            S(I).Hrubka_Ciary = L.Hrubka_Ciary
            S(I).ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            S(I).KOTVA = False
        Next
        Return S
    End Function
    ''' <summary>
    ''' Commits the generated copies and resets the linear array operation; it uses whatever the
    ''' last LINAERNE_POLE_AKTUALIZUJ call left in the result arrays, and empty result arrays give
    ''' empty arrays to the attach routines.
    ''' </summary>
    Public Sub PROCEDURA_LINARNE_POLE_PRIPOJ_VSETKY_SPRACOVANE() 'Tato procedura spravi hystroiu

        ' Each result array is copied into a fresh local array of the same length before being
        ' handed to its attach routine.
        Dim BODY(LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD.Length - 1) As B
        Dim I As Integer
        For I = 0 To LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD.Length - 1
            BODY(I) = LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(I)
        Next
        PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(BODY)

        Dim PRIAMKY(LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA.Length - 1) As USECKA
        For I = 0 To LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA.Length - 1
            PRIAMKY(I) = LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(I)
        Next
        PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(PRIAMKY)

        Dim KRUZNICE(LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA.Length - 1) As KRUH
        For I = 0 To LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA.Length - 1
            KRUZNICE(I) = LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(I)
        Next
        PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(KRUZNICE)

        ' The history entry is created only after all three attach calls, so it follows the
        ' addition of the new copies.
        PROCEDURA_VYTVOR_HYSTORIU("Linearne pole prvkov")

        LINEARNE_POLE_UDALOST.FAZA = 0

        ' ReDim Preserve to an upper bound of -1 leaves zero-length arrays rather than Nothing, so
        ' Length stays readable in the next AKTUALIZUJ call.
        ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_BODY_LINEARNEHO_POLA(-1)
        ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_PRIAMKY_LINEARNEHO_POLA(-1)
        ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_KRUZNICE_LINEARNEHO_POLA(-1)

        ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(-1)
        ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(-1)
        ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(-1)

        ReDim Preserve ZNACKA_BODU(-1)

        ' Leaving the mode: the flag goes off, FAZA ends at -1 since the earlier 0 is overwritten,
        ' and the panel shows the off icon.
        LINEARNE_POLE = False
        LINEARNE_POLE_UDALOST.FAZA = -1
        Panel_LINEAR_ARRAY.BackgroundImage = IKONA_LINEAR_ARRAY_OFF

    End Sub
    '///LINEARNE POLE PRVKOV-KONIEC//////////////

    Private Sub Panel_CIRCLE_ARRAY_Click(sender As Object, e As EventArgs) Handles Panel_KRUHOVE_POLE.Click
        ' ZRUS_VSETKY_INSTRUKCIE runs in both branches, so pending instructions are always
        ' cancelled; the circular array instruction is started only when the mode was off.
        If KRUHOVE_POLE = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KRUHOVE_POLE()
        End If
    End Sub

    '///KRUHOVE POLE PRVKOV-ZACIATEK////////////

    Public Sub KRUHOVE_POLE_AKTUALIZUJ(ROZSTUP As Double, MNOZSTVO As Integer)

        Dim VEKTOR_POMOCNY As USECKA
        Dim BOD_POMOCNY As B

        ' Unlike LINAERNE_POLE_AKTUALIZUJ there is no mode check here; the result arrays use the
        ' same I * MNOZSTVO + J layout, with copies placed relative to KRUZNICA_POLA.
        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD(KRUHOVE_POLE_UDALOST.VSTUPNE_BODY_KRUHOVEHO_POLA.Length * MNOZSTVO - 1)
        Dim I As Integer
        For I = 0 To KRUHOVE_POLE_UDALOST.VSTUPNE_BODY_KRUHOVEHO_POLA.Length - 1
            Dim B() = KRUHOVE_POLE_BOD(BOD(KRUHOVE_POLE_UDALOST.VSTUPNE_BODY_KRUHOVEHO_POLA(I).INDEX_V_POLY_BODOV), KRUHOVE_POLE_UDALOST.KRUZNICA_POLA, KRUHOVE_POLE_UDALOST.SMER_A_DO_B, ROZSTUP, MNOZSTVO)
            Dim J As Integer
            For J = 0 To MNOZSTVO - 1
                KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD(I * MNOZSTVO + J) = B(J)
                KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD(I * MNOZSTVO + J) = B(J)
            Next
        Next

        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA(KRUHOVE_POLE_UDALOST.VSTUPNE_PRIAMKY_KRUHOVEHO_POLA.Length * MNOZSTVO - 1)
        For I = 0 To KRUHOVE_POLE_UDALOST.VSTUPNE_PRIAMKY_KRUHOVEHO_POLA.Length - 1
            Dim B() = KRUHOVE_POLE_PRIAMKA(PRIAMKA(KRUHOVE_POLE_UDALOST.VSTUPNE_PRIAMKY_KRUHOVEHO_POLA(I).INDEX_V_POLY_USECIEK), KRUHOVE_POLE_UDALOST.KRUZNICA_POLA, KRUHOVE_POLE_UDALOST.SMER_A_DO_B, ROZSTUP, MNOZSTVO)
            Dim J As Integer
            For J = 0 To MNOZSTVO - 1
                KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA(I * MNOZSTVO + J) = B(J)
            Next
        Next


        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA(KRUHOVE_POLE_UDALOST.VSTUPNE_KRUZNICE_KRUHOVEHO_POLA.Length * MNOZSTVO - 1)
        For I = 0 To KRUHOVE_POLE_UDALOST.VSTUPNE_KRUZNICE_KRUHOVEHO_POLA.Length - 1
            Dim B() = KRUHOVE_POLE_KRUZNICA(KRUZNICA(KRUHOVE_POLE_UDALOST.VSTUPNE_KRUZNICE_KRUHOVEHO_POLA(I).INDEX_V_POLY_KRUZNIC), KRUHOVE_POLE_UDALOST.KRUZNICA_POLA, KRUHOVE_POLE_UDALOST.SMER_A_DO_B, ROZSTUP, MNOZSTVO)
            Dim J As Integer
            For J = 0 To MNOZSTVO - 1
                KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA(I * MNOZSTVO + J) = B(J)
            Next
        Next


        '///ZNACKA VEKTOR POSUVU///
        BOD_POMOCNY.Popis = "START BOD"
        ' The arrow starts at the point PARAMETER_C_START_P gives for the array circle.
        BOD_POMOCNY.X = PARAMETER_C_START_P(KRUHOVE_POLE_UDALOST.KRUZNICA_POLA).X
        BOD_POMOCNY.Y = PARAMETER_C_START_P(KRUHOVE_POLE_UDALOST.KRUZNICA_POLA).Y

        ' The angle runs from the start point to the circle's centre; adding 90 turns it a quarter
        ' turn, so the arrow's far end sits Polomer away from the start point across the radius
        ' rather than along it.
        Dim UHOL_POMOCNY As Double = uhol_vektora_v_rovine360(BOD_POMOCNY.X, BOD_POMOCNY.Y, KRUHOVE_POLE_UDALOST.KRUZNICA_POLA.X, KRUHOVE_POLE_UDALOST.KRUZNICA_POLA.Y)
        Dim XPOMOC As Double = BOD_POMOCNY.X + COS_ALFA_ZMENENY(UHOL_POMOCNY + 90, KRUHOVE_POLE_UDALOST.KRUZNICA_POLA.Polomer)
        Dim YPOMOC As Double = BOD_POMOCNY.Y + SIN_ALFA_ZMENENY(UHOL_POMOCNY + 90, KRUHOVE_POLE_UDALOST.KRUZNICA_POLA.Polomer)

        Dim SMEROVY_VEKTOR_S_PODCIARKOU As New USECKA
        SMEROVY_VEKTOR_S_PODCIARKOU.Nazov = "SMEROVY_VEKTOR"
        SMEROVY_VEKTOR_S_PODCIARKOU.X1 = BOD_POMOCNY.X
        SMEROVY_VEKTOR_S_PODCIARKOU.Y1 = BOD_POMOCNY.Y
        SMEROVY_VEKTOR_S_PODCIARKOU.X2 = XPOMOC
        SMEROVY_VEKTOR_S_PODCIARKOU.Y2 = YPOMOC

        VEKTOR_POMOCNY.Nazov = ""
        ' As in the linear case, SMER_A_DO_B True swaps the arrow's ends.
        If KRUHOVE_POLE_UDALOST.SMER_A_DO_B Then
            VEKTOR_POMOCNY.X1 = SMEROVY_VEKTOR_S_PODCIARKOU.X2
            VEKTOR_POMOCNY.Y1 = SMEROVY_VEKTOR_S_PODCIARKOU.Y2
            VEKTOR_POMOCNY.X2 = SMEROVY_VEKTOR_S_PODCIARKOU.X1
            VEKTOR_POMOCNY.Y2 = SMEROVY_VEKTOR_S_PODCIARKOU.Y1
        Else
            VEKTOR_POMOCNY.X1 = SMEROVY_VEKTOR_S_PODCIARKOU.X1
            VEKTOR_POMOCNY.Y1 = SMEROVY_VEKTOR_S_PODCIARKOU.Y1
            VEKTOR_POMOCNY.X2 = SMEROVY_VEKTOR_S_PODCIARKOU.X2
            VEKTOR_POMOCNY.Y2 = SMEROVY_VEKTOR_S_PODCIARKOU.Y2
        End If

        ReDim Preserve ZNACKA_SIPKA_VEKTORA(0)
        ZNACKA_SIPKA_VEKTORA(0).PRIAMKA = VEKTOR_POMOCNY
        ZNACKA_SIPKA_VEKTORA(0).FARBA = Color.Red
        '///ZNACKA VEKTOR POSUVU///

    End Sub

    ''' <summary>
    ''' Circular counterpart of the linear commit: attaches the copies, records a history entry
    ''' labelled for the circular array, empties all input and result arrays, switches KRUHOVE_POLE
    ''' off and shows the off icon.
    ''' </summary>
    Public Sub PROCEDURA_KRUHOVE_POLE_PRIPOJ_VSETKY_SPRACOVANE() 'Tato procedura spravi hystroiu

        Dim BODY(KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD.Length - 1) As B
        Dim I As Integer
        For I = 0 To KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD.Length - 1
            BODY(I) = KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD(I)
        Next
        PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(BODY)

        Dim PRIAMKY(KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA.Length - 1) As USECKA
        For I = 0 To KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA.Length - 1
            PRIAMKY(I) = KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA(I)
        Next
        PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(PRIAMKY)

        Dim KRUZNICE(KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA.Length - 1) As KRUH
        For I = 0 To KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA.Length - 1
            KRUZNICE(I) = KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA(I)
        Next
        PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(KRUZNICE)

        PROCEDURA_VYTVOR_HYSTORIU("Kruhove pole prvkov")

        KRUHOVE_POLE_UDALOST.FAZA = 0

        ' Zero-length arrays instead of Nothing keep Length valid for the next
        ' KRUHOVE_POLE_AKTUALIZUJ call.
        ReDim Preserve KRUHOVE_POLE_UDALOST.VSTUPNE_BODY_KRUHOVEHO_POLA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VSTUPNE_PRIAMKY_KRUHOVEHO_POLA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VSTUPNE_KRUZNICE_KRUHOVEHO_POLA(-1)

        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA(-1)

        ReDim Preserve ZNACKA_BODU(-1)

        KRUHOVE_POLE = False
        KRUHOVE_POLE_UDALOST.FAZA = -1
        Panel_KRUHOVE_POLE.BackgroundImage = IKONA_CIRCLE_ARRAY_OFF
    End Sub

End Class
