' Watches for the mouse to stop moving and then refreshes object detection and the drawing, opens
' the spiral form with fresh state, and builds a profile from an array of objects. The tick
' handler adds to a shared counter until it passes a settings value, then runs DETEKUJ_BODY and
' KRESLIC with a drawing flag raised only for that call.
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Imaging
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grows by 10 on each tick and goes back to 0 after each detection and redraw pass.
    ''' </summary>
    Public CASOVAC_CAS_OD_ZASTAVENIA_MYSI As Integer

    ''' <summary>
    ''' Set True only while the tick handler calls KRESLIC, so drawing code can tell that redraw
    ''' apart from others.
    ''' </summary>
    Public OPERATOR_KRESLENIA_ZACHYTENYCH_OBJEKTOV As Boolean


    Public FORMULAR_SPIRALA As Boolean
    Public FORMULAR_SPIRALA_ZOBRAZENY As Boolean
    Public FORMULAR_SPIRALA_START_BOD As B
    Public FORMULAR_SPIRALA_START_BOD_DEFINOVANY As Boolean
    Public FORMULAR_SPIRALA_VYSTUP As SPIRALA_VYSTUP


    ''' <summary>
    ''' Builds a profile named "KOPIA" with three empty remaining-object arrays and every other
    ''' field reset to Nothing. Its object array has the input's length and is filled element by
    ''' element, so an empty input gives an empty array.
    ''' </summary>
    Public Function UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV(ByVal POLE_OBJEKTOV() As OBJEKTY_PROFILU) As UNIVERZALNY_PROFIL_STR
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV = Nothing

        ReDim Preserve UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1)
        ReDim Preserve UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.NAZOV = "KOPIA"
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.DLZKA_PROFILU = 0
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.INF = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.NABEH = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.NABEHOVY_NORMALOVY_VEKTOR = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.NABEHOVY_VEKTOR = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.SITUACIA = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.STARTOVACI_BOD = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.UKONCENY = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.UZATVORENY = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.UZLY = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.VYBEH = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.VYBEHOVY_NORMALOVY_VEKTOR = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.VYBEHOVY_VEKTOR = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.TYP_NABEHU = Nothing
        UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.VYSKY_Z = Nothing


        For i = 0 To POLE_OBJEKTOV.Length - 1
            UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV.POLE_OBJEKTOV(i) = POLE_OBJEKTOV(i)
        Next
    End Function
    Private Sub Casovac_zastavenia_mysi_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Casovac_zastavenia_mysi.Tick

        ' With MAGNET off, the timer stops and all detection results are cleared. The counting
        ' below still runs once in this tick.
        If MAGNET = False Then
            Casovac_zastavenia_mysi.Enabled = False

            ReDim Preserve DETEKOVANE_BODY_DETEKCIA(-1)
            ReDim Preserve DETEKOVANE_USECKY_DETEKCIA(-1)
            ReDim Preserve DETEKOVANE_KRUZNICE_DETEKCIA(-1)
            ReDim Preserve DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX(-1)
            ReDim Preserve PRIESECNIKI_DETEKOVANE(-1)
            ReDim Preserve PRIESECNIKI_DETEKOVANE_KRUZNICE(-1)
            ReDim Preserve PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY(-1)

        End If

        CASOVAC_CAS_OD_ZASTAVENIA_MYSI += 10


        ' With a setting of 500, the counter reaches 510 on the 51st tick, and that tick triggers
        ' the pass.
        If CASOVAC_CAS_OD_ZASTAVENIA_MYSI > Form_NASTAVENIA.NumericUpDown_cas_po_poslednom_vykresleni.Value Then


            ' Detection runs before KRESLIC so the redraw uses the new results.
            DETEKUJ_BODY()
            OPERATOR_KRESLENIA_ZACHYTENYCH_OBJEKTOV = True
            KRESLIC()
            CASOVAC_CAS_OD_ZASTAVENIA_MYSI = 0
            OPERATOR_KRESLENIA_ZACHYTENYCH_OBJEKTOV = False
        End If

    End Sub
    ''' <summary>
    ''' Clears the start point and output so a new spiral does not reuse a previous one's data
    ''' before the form is shown.
    ''' </summary>
    Private Sub ŠpirálaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ŠpirálaToolStripMenuItem.Click
        FORMULAR_SPIRALA = True
        FORMULAR_SPIRALA_ZOBRAZENY = True
        FORMULAR_SPIRALA_START_BOD_DEFINOVANY = False
        FORMULAR_SPIRALA_START_BOD = Nothing
        FORMULAR_SPIRALA_VYSTUP = Nothing

        Form_draha_spirala.Show()

    End Sub

End Class
