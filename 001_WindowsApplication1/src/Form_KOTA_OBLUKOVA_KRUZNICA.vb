''' <summary>
''' Gathers a start point, a KRUH circle and a placement point into a Form1.OBLUKOVA_KOTA_STR, shows
''' it as a preview, and on confirmation appends it to Form1.KOTA. All inputs live in shared
''' FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_* fields on Form1: each of Button1–Button3 arms one pick mode
''' (its DEFINUJ flag) and clears that input's DEFINOVANY flag. The four type radio buttons redraw
''' the preview through AKTUALIZUJ_KOTU. Button4 commits the entry and closes the form, and
''' FormClosing resets every shared field so the next session starts empty.
''' </summary>
Public Class Form_KOTA_OBLUKOVA_KRUZNICA

    Private Sub Form_KOTA_OBLUKOVA_KRUZNICA_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Recomputes the preview graphics into FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_VYSLEDOK; if any
    ''' required input is missing it returns and leaves the previous preview in place.
    ''' </summary>
    Public Sub AKTUALIZUJ_KOTU()
        If (Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINOVANY And Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINOVANA And (Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINOVANY = True Or CheckBox_pozicia_mysi.Checked = True)) Then
            Dim VYSLEDNA_KOTA As Form1.OBLUKOVA_KOTA_STR
            ' Stays -1 if no type radio button is checked; that value is passed on as is.
            Dim TYP As Integer = -1
            If (RadioButton_typ0.Checked = True) Then
                TYP = 0
            End If
            If (RadioButton_typ1.Checked = True) Then
                TYP = 1
            End If
            If (RadioButton_typ2.Checked = True) Then
                TYP = 2
            End If
            If (RadioButton_typ3.Checked = True) Then
                TYP = 3
            End If

            VYSLEDNA_KOTA.START_BOD = Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD
            VYSLEDNA_KOTA.KRUZNICA = Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA

            ' Only one of the two following branches runs, because the checkbox is either checked
            ' or not. The placement is either the picked point or the current mouse position.
            VYSLEDNA_KOTA.UMIESTNENIE_P = New Form1.B
            If (CheckBox_pozicia_mysi.Checked = False) Then
                VYSLEDNA_KOTA.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_BOD
            End If
            If (CheckBox_pozicia_mysi.Checked = True) Then
                ' The mouse position is read at call time, so the preview follows the mouse only
                ' when this method is called again.
                VYSLEDNA_KOTA.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU
            End If

            Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_VYSLEDOK = Form1.KOTA_OBLUKOVA_GRAFIKA(VYSLEDNA_KOTA.START_BOD, VYSLEDNA_KOTA.KRUZNICA, VYSLEDNA_KOTA.UMIESTNENIE_P, TYP)
        End If
    End Sub
    ''' <summary>
    ''' Arms start-point picking and disarms the other two modes. Clearing DEFINOVANY means the
    ''' previous start point no longer counts, so previews and commits are refused until a new one
    ''' is marked defined.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINUJ = False

        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINOVANY = False
    End Sub

    ''' <summary>
    ''' Same pattern as Button1, for the circle.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINUJ = False

        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINOVANA = False
    End Sub

    ''' <summary>
    ''' Same pattern as Button1, for the placement point; with the mouse-position checkbox on, this
    ''' input is not required.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINUJ = True

        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINOVANY = False
    End Sub

    Private Sub RadioButton_typ0_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_typ0.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub

    Private Sub RadioButton_typ1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_typ1.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub

    ''' <summary>
    ''' Also runs after Button4 closes the form. It clears the inputs, flags and preview, but the
    ''' entry already appended to Form1.KOTA is not touched.
    ''' </summary>
    Private Sub Form_KOTA_OBLUKOVA_KRUZNICA_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_FORMULAR_ZOBRAZENY = False

        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD = New Form1.B
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINOVANY = False

        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA = New Form1.KRUH
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINOVANA = False

        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_BOD = New Form1.B
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINOVANY = False

        Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_VYSLEDOK = New Form1.GRAFIKA_KOTY_OBLUKOVEJ
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' Same readiness test as AKTUALIZUJ_KOTU, so a dimension is committed only when a preview
        ' could be drawn.
        If (Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINOVANY And Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA_DEFINOVANA And (Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINOVANY = True Or CheckBox_pozicia_mysi.Checked = True)) Then
            Dim VYSLEDNA_KOTA As Form1.OBLUKOVA_KOTA_STR
            Dim TYP As Integer = -1
            If (RadioButton_typ0.Checked = True) Then
                TYP = 0
            End If
            If (RadioButton_typ1.Checked = True) Then
                TYP = 1
            End If
            If (RadioButton_typ2.Checked = True) Then
                TYP = 2
            End If
            If (RadioButton_typ3.Checked = True) Then
                TYP = 3
            End If
            VYSLEDNA_KOTA.START_BOD = Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD
            VYSLEDNA_KOTA.KRUZNICA = Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_KRUZNICA

            VYSLEDNA_KOTA.UMIESTNENIE_P = New Form1.B
            ' Unlike the preview path, the chosen type is stored in the structure so it is saved
            ' with the entry.
            VYSLEDNA_KOTA.TYP = TYP
            If (CheckBox_pozicia_mysi.Checked = False) Then
                VYSLEDNA_KOTA.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_BOD
            End If
            If (CheckBox_pozicia_mysi.Checked = True) Then
                VYSLEDNA_KOTA.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU
            End If

            ' Grows the array by one slot. For example, 3 elements (upper bound 2) are
            ' redimensioned to upper bound 3, and the new entry goes at index 3.
            ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
            Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA_JE = True
            Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.START_BOD = VYSLEDNA_KOTA.START_BOD
            Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.KRUZNICA = VYSLEDNA_KOTA.KRUZNICA
            Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.UMIESTNENIE_P = VYSLEDNA_KOTA.UMIESTNENIE_P
            Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.TYP = VYSLEDNA_KOTA.TYP
            ' The graphics are rebuilt here instead of copying the preview. With the mouse
            ' checkbox on, the saved placement is the mouse position at the moment of the click.
            Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.GRAFIKA = Form1.KOTA_OBLUKOVA_GRAFIKA(VYSLEDNA_KOTA.START_BOD, VYSLEDNA_KOTA.KRUZNICA, VYSLEDNA_KOTA.UMIESTNENIE_P, TYP)

        Else
            ' Leaves the form open with its inputs intact; Exit Sub skips the Close below.
            MsgBox("Kotovací prvok nieje plne definovaný!")
            Exit Sub
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button being cleared and the one being checked, so
    ''' switching type recomputes the preview twice.
    ''' </summary>
    Private Sub RadioButton_typ2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_typ2.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_typ3.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub
End Class
