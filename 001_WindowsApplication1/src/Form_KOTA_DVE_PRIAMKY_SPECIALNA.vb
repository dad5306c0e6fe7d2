''' <summary>
''' Lets the user pick two segments and a placement point, previews a special angular dimension
''' between them, and on Ok appends it as an angular two-line dimension to Form1.KOTA. All input
''' state lives in shared fields on Form1 rather than in the form. Each of Buttons 1–3 clears one
''' input and raises only its own DEFINUJ flag, so at most one input waits to be picked at a time.
''' AKTUALIZUJ_KOTU rebuilds the preview into the shared VYSLEDOK field whenever an option changes.
''' Closing the form by any path wipes all of this shared state.
''' </summary>
Public Class Form_KOTA_DVE_PRIAMKY_SPECIALNA
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Discards any previously picked primary segment and makes it the only input awaiting
        ' definition, so a later pick cannot land in the secondary segment or the placement point.
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Same pattern as Button1, for the secondary segment.
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINOVANA = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Same pattern again, for the placement point. It is ignored while CheckBox_pozicia_mysi
        ' is checked.
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINUJ = True
    End Sub

    Private Sub Form_KOTA_DVE_PRIAMKY_SPECIALNA_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub


    Public Sub AKTUALIZUJ_KOTU()
        ' The preview needs both segments. It also needs a stored placement point, unless the
        ' current mouse position stands in for it. Otherwise nothing is computed and VYSLEDOK
        ' keeps its previous value.
        If (Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINOVANY _
        And Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINOVANA _
        And (Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINOVANY Or CheckBox_pozicia_mysi.Checked)) Then
            Dim USECKA_primarny_L As Form1.USECKA
            Dim USECKA_sekundarny_L As Form1.USECKA
            USECKA_primarny_L = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L
            USECKA_sekundarny_L = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L
            ' Swaps the order in which the segments are passed to the calculation only. The shared
            ' fields themselves stay unchanged.
            If CheckBox_LB_NA_L_A.Checked = True Then
                USECKA_primarny_L = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L
                USECKA_sekundarny_L = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L
            End If
            Dim B_umiestnenie_indikacny As Form1.B
            B_umiestnenie_indikacny = Nothing
            ' With the checkbox set, the live panel position is used, so the stored placement
            ' point may be Nothing here.
            If CheckBox_pozicia_mysi.Checked = True Then
                B_umiestnenie_indikacny = Form1.SKUTOCNY_YX_Z_PANELU
            Else
                B_umiestnenie_indikacny = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_BOD
            End If
            ' The result is kept in a shared field so that Button4 can copy it without
            ' recomputing.
            Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_VYSLEDOK = Form1.KOTA_DVE_PRIAMKY_UHLOVA_SPECIALNA(USECKA_primarny_L, USECKA_sekundarny_L, B_umiestnenie_indikacny)
        End If
    End Sub

    ''' <summary>
    ''' Ok ulozi kotu z nahladu ako uhlovu kotu dvoch priamok (ako Ok Form_KOTA_DVE_PRIAMKY_UHOL);
    ''' s poziciou mysi sa nahlad prepocita v okamihu Ok.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' The same precondition as AKTUALIZUJ_KOTU. Checking it here guarantees that the call
        ' below actually refreshes VYSLEDOK before it is stored.
        If Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINOVANY And Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINOVANA And (Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINOVANY Or CheckBox_pozicia_mysi.Checked) Then
            AKTUALIZUJ_KOTU()
            ' Grows the array by one element. For example, a length of 3 gives ReDim (3), which
            ' means indices 0 to 3. The new last slot is filled below.
            ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
            Form1.KOTA(Form1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA_JE = True
            ' The unswapped segments are stored, while GRAFIKA holds the result computed with the
            ' swap applied when CheckBox_LB_NA_L_A is checked.
            Form1.KOTA(Form1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA.PRIMARNA_L = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L
            Form1.KOTA(Form1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA.SEKUNDARNA_L = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L
            Form1.KOTA(Form1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_VYSLEDOK.BOD_UMIESTNENIA_KOTY
            Form1.KOTA(Form1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA.GRAFIKA = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_VYSLEDOK
            ' Closing here triggers FormClosing, which clears the inputs that were just copied.
            Me.Close()
        Else
            MsgBox("Chýbajú vstupné parametre!")
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the preview as soon as the option is toggled.
    ''' </summary>
    Private Sub CheckBox_pozicia_mysi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_pozicia_mysi.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub

    Private Sub CheckBox_LB_NA_L_A_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_LB_NA_L_A.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Form_KOTA_DVE_PRIAMKY_SPECIALNA_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Resets every shared input, flag and result, whether the form closes through Ok, Button5
        ' or the window frame. The next opening therefore starts with nothing defined.
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL = False

        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINOVANY = False

        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINOVANA = False

        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_VYSLEDOK = Nothing

    End Sub
End Class
