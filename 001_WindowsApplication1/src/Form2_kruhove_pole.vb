''' <summary>
''' Edits a circular-array operation stored in Form1.KRUHOVE_POLE_UDALOST through the Form1 default
''' instance. Each control change writes the new setting, recomputes the preview with
''' KRUHOVE_POLE_AKTUALIZUJ and redraws with KRESLIC. OK commits the result with
''' PROCEDURA_KRUHOVE_POLE_PRIPOJ_VSETKY_SPRACOVANE before closing, and every close calls
''' ZRUS_VSETKY_INSTRUKCIE.
''' </summary>
Public Class Form2_kruhove_pole
    Private Sub Panel1_Click(sender As Object, e As EventArgs) Handles Panel1.Click
        ' Swaps the two direction flags and the matching icon; if neither flag is set, nothing is
        ' swapped.
        If Form1.KRUHOVE_POLE_UDALOST.SMER_A_DO_B = True Then
            Form1.KRUHOVE_POLE_UDALOST.SMER_A_DO_B = False
            Form1.KRUHOVE_POLE_UDALOST.SMER_B_DO_A = True
            Panel1.BackgroundImage = Form1.IKONA_KRUHOVE_POLE_LEFT
        ElseIf Form1.KRUHOVE_POLE_UDALOST.SMER_B_DO_A = True Then
            Form1.KRUHOVE_POLE_UDALOST.SMER_A_DO_B = True
            Form1.KRUHOVE_POLE_UDALOST.SMER_B_DO_A = False
            Panel1.BackgroundImage = Form1.IKONA_KRUHOVE_POLE_RIGHT
        Else
        End If

        ' Recomputes from the current spacing and count shown in the controls, so the preview
        ' stays in step even when neither flag was set.
        Form1.KRUHOVE_POLE_AKTUALIZUJ(NumericUpDown_ROZSTUP.Value, Convert.ToInt32(NumericUpDown_MNOZSTVO.Value))
        Form1.KRESLIC()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' The commit must come before Close, because closing raises FormClosed, which calls
        ' ZRUS_VSETKY_INSTRUKCIE.
        Form1.PROCEDURA_KRUHOVE_POLE_PRIPOJ_VSETKY_SPRACOVANE()
        Me.Close()
    End Sub

    Private Sub Button_ZRUSIT_Click(sender As Object, e As EventArgs) Handles Button_ZRUSIT.Click
        Me.Close()
    End Sub

    Private Sub NumericUpDown_MNOZSTVO_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_MNOZSTVO.ValueChanged
        ' Until KRUZNICA_DEFINOVANA is True, a new count is neither stored nor previewed.
        If Form1.KRUHOVE_POLE_UDALOST.KRUZNICA_DEFINOVANA = True Then
            Form1.KRUHOVE_POLE_UDALOST.POCET_OPAKOVANI = Convert.ToInt32(NumericUpDown_MNOZSTVO.Value)
            Form1.KRUHOVE_POLE_AKTUALIZUJ(NumericUpDown_ROZSTUP.Value, Convert.ToInt32(NumericUpDown_MNOZSTVO.Value))
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub NumericUpDown_ROZSTUP_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_ROZSTUP.ValueChanged
        If Form1.KRUHOVE_POLE_UDALOST.KRUZNICA_DEFINOVANA = True Then
            Form1.KRUHOVE_POLE_UDALOST.ROZSTUP_PRVKOV = Convert.ToDouble(NumericUpDown_ROZSTUP.Value)
            Form1.KRUHOVE_POLE_AKTUALIZUJ(NumericUpDown_ROZSTUP.Value, Convert.ToInt32(NumericUpDown_MNOZSTVO.Value))
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Form2_kruhove_pole_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub NumericUpDown_MNOZSTVO_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_MNOZSTVO.KeyPress
        ' Rebinding e changes only this local parameter, so any effect on the keystroke comes from
        ' what the Form1 function does to the object passed in.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_ROZSTUP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_ROZSTUP.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub Form2_kruhove_pole_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after OK, Cancel or any other close, so this cleanup happens whichever way the
        ' dialog ends.
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    Private Sub Form2_kruhove_pole_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
