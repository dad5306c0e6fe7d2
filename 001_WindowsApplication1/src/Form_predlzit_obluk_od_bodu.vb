''' <summary>
''' Lengthens (or, with a negative value, shortens) an arc at the end given by a point
''' (Form1.PREDLZIT_KRUZNICU_OD_BODU). The arc and the point are picked in the drawing and land in
''' FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA and _BOD; the pick then calls
''' AKTUALIZUJ_PREDLZENIE_OBLUKU. Ok puts the lengthened arc in place of the picked one.
''' </summary>
Public Class Form_predlzit_obluk_od_bodu

    Private Sub Button_kruznica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_kruznica.Click
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA = Nothing
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA_DEFINOVANA = False
        AKTUALIZUJ_PREDLZENIE_OBLUKU()
    End Sub

    Private Sub Button_bod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_bod.Click
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD = Nothing
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD_DEFINOVANY = False
        AKTUALIZUJ_PREDLZENIE_OBLUKU()
    End Sub

    Private Sub NumericUpDown_predlzenie_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlzenie.ValueChanged
        If Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_FORMULAR_ZOBRAZENY Then AKTUALIZUJ_PREDLZENIE_OBLUKU()
    End Sub

    Private Sub NumericUpDown_predlzenie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlzenie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Shows the inputs and, once both are defined, computes the lengthened arc into
    ''' FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK.
    ''' </summary>
    Public Sub AKTUALIZUJ_PREDLZENIE_OBLUKU()
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK = Nothing
        Label_kruznica_hodnota.Text = "-"
        Label_bod_hodnota.Text = "-"
        Label_vysledok_hodnota.Text = "-"

        If Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA_DEFINOVANA Then Label_kruznica_hodnota.Text = "R=: " & FormatNumber(Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA.Polomer, 3) & " Beta=: " & FormatNumber(Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA.rozstupovy_uhol, 3)
        If Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD_DEFINOVANY Then Label_bod_hodnota.Text = "X=: " & FormatNumber(Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD.X, 3) & " Y=: " & FormatNumber(Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD.Y, 3)

        If Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA_DEFINOVANA And Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD_DEFINOVANY Then
            Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK = Form1.PREDLZIT_KRUZNICU_OD_BODU(Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD, Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA, NumericUpDown_predlzenie.Value)
            If Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK.LEGITIMITA_PREDLZENIA Then
                Label_vysledok_hodnota.Text = "Alfa=: " & FormatNumber(Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK.PREDLZENE_K.START_UHOL, 3) & _
                    "  Beta=: " & FormatNumber(Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK.PREDLZENE_K.rozstupovy_uhol, 3)
            End If
        End If

        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' The picked arc is found in KRUZNICA by its ID and replaced; the lengthened arc is a copy of
    ''' it, so name, line style and ID stay.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK.LEGITIMITA_PREDLZENIA = False Then
            MsgBox("Predĺženie oblúka nieje možné!")
            Exit Sub
        End If
        For i = 0 To Form1.KRUZNICA.Length - 1
            If Form1.KRUZNICA(i).ID = Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA.ID Then
                Form1.KRUZNICA(i) = Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK.PREDLZENE_K
            End If
        Next
        Form1.PROCEDURA_VYTVOR_HYSTORIU("Predĺženie oblúka")
        Me.Close()
    End Sub

    Private Sub Button_zrus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form1 has no cancel routine for this tool, so the state is reset here, as the menu item
    ''' does when it opens the dialog.
    ''' </summary>
    Private Sub Form_predlzit_obluk_od_bodu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU = False
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD = Nothing
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD_DEFINOVANY = False
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA = Nothing
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA_DEFINOVANA = False
        Form1.FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK = Nothing
        Form1.KRESLIC()
    End Sub

End Class
