''' <summary>
''' Dialog for setting up a linear pattern, whose direction, spacing and count live in Form1's
''' shared LINEARNE_POLE_UDALOST state. Each change recalculates the pattern with both spinner
''' values and redraws the preview. OK commits the processed items before closing, and any close
''' then discards uncommitted instructions.
''' </summary>
Public Class Form2_linearne_pole

    Private Sub Panel1_Click(sender As Object, e As EventArgs) Handles Panel1.Click
        ' The panel toggles between the two direction flags and swaps its icon to match. If
        ' neither flag is set, nothing toggles, but the pattern is still recalculated and redrawn.
        If Form1.LINEARNE_POLE_UDALOST.SMER_A_DO_B = True Then
            Form1.LINEARNE_POLE_UDALOST.SMER_A_DO_B = False
            Form1.LINEARNE_POLE_UDALOST.SMER_B_DO_A = True
            Panel1.BackgroundImage = Form1.IKONA_LINERNE_POLE_LEFT

        ElseIf Form1.LINEARNE_POLE_UDALOST.SMER_B_DO_A = True Then
            Form1.LINEARNE_POLE_UDALOST.SMER_A_DO_B = True
            Form1.LINEARNE_POLE_UDALOST.SMER_B_DO_A = False
            Panel1.BackgroundImage = Form1.IKONA_LINERNE_POLE_RIGHT
        Else
            ' nic sa nedozre
        End If
        ' Both spinners are read here, so a direction flip keeps the current spacing and count.
        Form1.LINAERNE_POLE_AKTUALIZUJ(NumericUpDown_ROZSTUP.Value, NumericUpDown_MNOZSTVO.Value)
        Form1.KRESLIC()
    End Sub

    Private Sub NumericUpDown_ROZSTUP_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_ROZSTUP.ValueChanged
        ' Spacing edits are only stored and previewed once a direction vector exists; before that
        ' the spinner changes nothing in Form1.
        If Form1.LINEARNE_POLE_UDALOST.SMEROVY_VEKTOR_DEFINOVANY = True Then
            Form1.LINEARNE_POLE_UDALOST.ROZSTUP_PRVKOV = NumericUpDown_ROZSTUP.Value
            Form1.LINAERNE_POLE_AKTUALIZUJ(NumericUpDown_ROZSTUP.Value, NumericUpDown_MNOZSTVO.Value)
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Form2_linearne_pole_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub NumericUpDown_MNOZSTVO_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_MNOZSTVO.ValueChanged
        If Form1.LINEARNE_POLE_UDALOST.SMEROVY_VEKTOR_DEFINOVANY = True Then
            ' Count edits follow the same rule as spacing: ignored until a direction vector is
            ' defined.
            Form1.LINEARNE_POLE_UDALOST.POCET_OPAKOVANI = NumericUpDown_MNOZSTVO.Value
            Form1.LINAERNE_POLE_AKTUALIZUJ(NumericUpDown_ROZSTUP.Value, NumericUpDown_MNOZSTVO.Value)
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Button_ZRUSIT_Click(sender As Object, e As EventArgs) Handles Button_ZRUSIT.Click
        Me.Close()
    End Sub

    Private Sub Form2_linearne_pole_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Committing must come before closing, because closing triggers FormClosed, which clears
        ' every instruction not yet committed.
        Form1.PROCEDURA_LINARNE_POLE_PRIPOJ_VSETKY_SPRACOVANE()
        Me.Close()
    End Sub

    Private Sub NumericUpDown_MNOZSTVO_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_MNOZSTVO.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_ROZSTUP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ROZSTUP.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub Form2_linearne_pole_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'ZRUS NAKRESLENE
        Form1.ZRUS_VSETKY_INSTRUKCIE() 'zrus ci zmaz nezakomitovane body
    End Sub
End Class
