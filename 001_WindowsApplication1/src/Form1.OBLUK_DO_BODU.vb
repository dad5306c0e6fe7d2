' Holds the Form1 state and geometry helpers for two drawing commands: an arc that runs along a
' given circle from a start point to a target point, and an offset between a circle and a line.
' Each command's menu handler clears its group of public fields, sets which input is awaited, and
' then shows that command's input form. The fields stay on the form between calls and carry the
' inputs and results. OBLUK_START_BODOM_A_CIELOVYM_BODOM turns a circle and two points into a
' styled arc, and ROVNOBEZKA_DO_BODU builds a line parallel to a given one.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' State of the arc-to-point command: each input (arc, start point, target point) is a value
    ''' plus two Boolean flags, and OblukDoBoduToolStripMenuItem_Click resets every one of them
    ''' before the form opens.
    ''' </summary>
    Public FORMULAR_OBLUK_DO_BODU As Boolean
    Public FORMULAR_OBLUK_DO_BODU_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_OBLUK_DO_BODU_OBLUK As KRUH
    Public FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINOVANY As Boolean
    Public FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINUJ As Boolean
    Public FORMULAR_OBLUK_DO_BODU_START_BOD As B
    Public FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINOVANY As Boolean
    Public FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINUJ As Boolean
    Public FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD As B
    Public FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINOVANY As Boolean
    Public FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINUJ As Boolean
    ''' <summary>
    ''' Result arc of the command together with its validity flag; both start as Nothing and False
    ''' on each new run.
    ''' </summary>
    Public FORMULAR_OBLUK_DO_BODU_VYSTUP As KRUH
    Public FORMULAR_OBLUK_DO_BODU_VYSTUP_LEGITIMNY As Boolean
    ''' <summary>
    ''' State of the circle-line offset command, built like the arc group; the fields typed Object
    ''' are given Boolean values by KruhPriamkaToolStripMenuItem_Click.
    ''' </summary>
    Public EKVIDISTANTA_KRUH_PRIAMKA As Boolean
    Public EKVIDISTANTA_KRUH_PRIAMKA_FORMULAR_ZOBRAZENY As Boolean
    Public EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2 As USECKA
    Public EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINOVANA As Boolean
    Public EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINUJ As Object
    Public EKVIDISTANTA_KRUH_PRIAMKA__KRUH1 As KRUH
    Public EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINOVANA As Boolean
    Public EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINUJ As Object
    Public EKVIDISTANTA_KRUH_PRIAMKA__START_BOD As B
    Public EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINOVANY As Object
    Public EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINUJ As Object
    ''' <summary>
    ''' Offset results for the right and the left side, emptied at the start of each run.
    ''' </summary>
    Public EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_RIGHT() As OBJEKTY_PROFILU
    Public EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_LEFT() As OBJEKTY_PROFILU



    'POMOCNÁ FUNKCIA
    Public Function ROVNOBEZKA_DO_BODU(ByVal L As USECKA, ByVal P As B) As USECKA
        'spravim ju kolmicou cez bod a posuniem
        Dim KOLMICA1 As USECKA
        ' Builds the result by shifting both endpoints of L by the same distance and angle, so it
        ' keeps L's length and endpoint order and is parallel to L.
        Dim U1 As Double
        Dim BODA, BODB As B
        ROVNOBEZKA_DO_BODU = New USECKA

        ' The perpendicular supplies both the shift distance (its length) and, once reversed, the
        ' shift direction.
        KOLMICA1 = KOLMICA_DO_BODU(L, P)
        U1 = uhol_vektora_v_rovine360(PREVRAT_PRIAMKU(KOLMICA1))
        BODA = BOD_V_ROVINE(PARAMETER_L_X1Y1(L), DLZKA_USECKY(KOLMICA1), U1)
        BODB = BOD_V_ROVINE(PARAMETER_L_X2Y2(L), DLZKA_USECKY(KOLMICA1), U1)


        ' BODA comes from L's first endpoint and BODB from its second, so the result points the
        ' same way as L.
        ROVNOBEZKA_DO_BODU = PRIAMKA_Z_DVOCH_BODOV(BODA, BODB)

    End Function

    ''' <summary>
    ''' Starts the arc-to-point command with no input awaited, unlike the circle-line handler, which
    ''' waits for the start point.
    ''' </summary>
    Private Sub OblukDoBoduToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OblukDoBoduToolStripMenuItem.Click
        FORMULAR_OBLUK_DO_BODU = True
        FORMULAR_OBLUK_DO_BODU_FORMULAR_ZOBRAZENY = True
        FORMULAR_OBLUK_DO_BODU_OBLUK = Nothing
        FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINOVANY = False
        FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINUJ = False
        FORMULAR_OBLUK_DO_BODU_START_BOD = Nothing
        FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINOVANY = False
        FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINUJ = False
        FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD = Nothing
        FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINOVANY = False
        FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINUJ = False
        FORMULAR_OBLUK_DO_BODU_VYSTUP = Nothing
        FORMULAR_OBLUK_DO_BODU_VYSTUP_LEGITIMNY = False

        ' The fields are cleared before Show, so the form never sees values from an earlier run.
        Form_OBLUK_DO_BODU.Show()
    End Sub


    ''' <summary>
    ''' Returns the arc of K that starts at ST_P and ends at the point of K in the direction of
    ''' CIEL_P, drawn red, width 1 and solid.
    ''' </summary>
    Public Function OBLUK_START_BODOM_A_CIELOVYM_BODOM(ByVal K As KRUH, ByVal ST_P As B, ByVal CIEL_P As B) As KRUH
        Dim L1, L2, BOD As B
        Dim SMER As SMER_HOD_RUC
        Dim UHOL_START_P As Double
        Dim UHOL_SKALARNY_SUCIN As Double
        ' If neither candidate point matches in either branch, this default KRUH is returned
        ' unstyled.
        OBLUK_START_BODOM_A_CIELOVYM_BODOM = New KRUH
        ' SMER sets the turning direction of the arc, worked out from ST_P and the point
        ' OPACNY_BOD_VYBERU_K returns, and the result keeps that direction.
        SMER = INTERPOLACIA_SMER_HOD_RUC(K, ST_P, OPACNY_BOD_VYBERU_K(ST_P, K))
        ' Angle at the centre between ST_P and CIEL_P; it does not say which side the target lies
        ' on, which is why L1 and L2 are tested below.
        UHOL_SKALARNY_SUCIN = SKALARNY_SUCIN_S_VOLITELNYM_POCIATKOM(ST_P, CIEL_P, PARAMETER_C_STRED_KRUZNICE(K))
        ' The angle of ST_P seen from the centre.
        UHOL_START_P = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), ST_P)

        L1 = New B
        L2 = New B
        ' CIEL_P is projected radially onto the circle, so a target off the circle still matches
        ' L1 or L2.
        BOD = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(K), CIEL_P))

        ' L1 and L2 are the two points at plus and minus the dot product angle from the start.
        ' Which one equals BOD decides whether the sweep is that angle or its complement. For
        ' example, with the start at 0 degrees and an angle of 90, V_SMERE_HOD_RUC True puts L1 at 90 and L2 at
        ' -90. A target at 90 then gives a sweep of 270, and a target at -90 gives 90.
        If SMER.V_SMERE_HOD_RUC = True Then
            L1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UHOL_START_P + UHOL_SKALARNY_SUCIN)
            L2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UHOL_START_P - UHOL_SKALARNY_SUCIN)
            ' Points match within 0.001. An angle of 0 puts L1 and L2 on the start, L1 wins and
            ' the sweep is 360; an angle of 180 puts both opposite the start, L1 wins and the
            ' sweep is 180.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, L1, 0.001) = True Then
                OBLUK_START_BODOM_A_CIELOVYM_BODOM = KRUZNICA_START_BODOM_A_STREDOM(ST_P, _
                PARAMETER_C_STRED_KRUZNICE(K), False, SMER.V_SMERE_HOD_RUC, 360 - UHOL_SKALARNY_SUCIN)
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.farba_ciary = Color.Red
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.hrubka_ciary = 1
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.typ_ciary = Drawing2D.DashStyle.Solid
                Exit Function
            ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, L2, 0.001) = True Then
                OBLUK_START_BODOM_A_CIELOVYM_BODOM = KRUZNICA_START_BODOM_A_STREDOM(ST_P, _
                PARAMETER_C_STRED_KRUZNICE(K), False, SMER.V_SMERE_HOD_RUC, UHOL_SKALARNY_SUCIN)
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.farba_ciary = Color.Red
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.hrubka_ciary = 1
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.typ_ciary = Drawing2D.DashStyle.Solid
                Exit Function
            End If
        End If

        ' Mirror of the branch above with the signs swapped: start at 0 and angle 90 put L1 at -90
        ' and L2 at 90, so a target at -90 gives a sweep of 270 and a target at 90 gives 90.
        If SMER.V_SMERE_HOD_RUC = False Then
            L1 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UHOL_START_P - UHOL_SKALARNY_SUCIN)
            L2 = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(K), K.Polomer, UHOL_START_P + UHOL_SKALARNY_SUCIN)
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, L1, 0.001) = True Then
                OBLUK_START_BODOM_A_CIELOVYM_BODOM = KRUZNICA_START_BODOM_A_STREDOM(ST_P, _
                PARAMETER_C_STRED_KRUZNICE(K), False, SMER.V_SMERE_HOD_RUC, 360 - UHOL_SKALARNY_SUCIN)
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.farba_ciary = Color.Red
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.hrubka_ciary = 1
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.typ_ciary = Drawing2D.DashStyle.Solid
                Exit Function
            ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, L2, 0.001) = True Then
                OBLUK_START_BODOM_A_CIELOVYM_BODOM = KRUZNICA_START_BODOM_A_STREDOM(ST_P, _
                PARAMETER_C_STRED_KRUZNICE(K), False, SMER.V_SMERE_HOD_RUC, UHOL_SKALARNY_SUCIN)
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.farba_ciary = Color.Red
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.hrubka_ciary = 1
                OBLUK_START_BODOM_A_CIELOVYM_BODOM.typ_ciary = Drawing2D.DashStyle.Solid
                Exit Function
            End If


        End If

    End Function


    Private Sub KruhPriamkaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KruhPriamkaToolStripMenuItem.Click
        EKVIDISTANTA_KRUH_PRIAMKA = True
        EKVIDISTANTA_KRUH_PRIAMKA_FORMULAR_ZOBRAZENY = True
        EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2 = Nothing
        EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINOVANA = False
        EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINUJ = False
        EKVIDISTANTA_KRUH_PRIAMKA__KRUH1 = Nothing
        EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINOVANA = False
        EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINUJ = False
        EKVIDISTANTA_KRUH_PRIAMKA__START_BOD = Nothing
        EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINOVANY = False
        ' Startovaci bod je prvy vstup, ktory prikaz caka (ako pri priamke s priamkou).
        EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINUJ = True
        ' ReDim to -1 leaves each array with zero elements, so results from an earlier run are
        ' dropped.
        ReDim Preserve EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_RIGHT(-1)
        ReDim Preserve EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_LEFT(-1)

        Form_EKVIDISTANTA__KRUH_PRIAMKA.Show()
    End Sub



End Class
