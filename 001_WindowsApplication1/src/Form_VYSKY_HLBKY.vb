''' <summary>
''' Form_VYSKY_HLBKY recomputes and redraws its result whenever one of its five NumericUpDown inputs
''' changes, and once when the form is first shown. Every ValueChanged handler calls
''' OBNOV_INSTRUKCIU_VYSKY_HLBKY. That method collects the inputs into a Form1.VYSKY_HLBKY value and
''' checks them with Form1.LEGITIMITA_UROVNI_Z. If the check passes, it fills RichTextBox1 with the
''' figures from Form1.VYSKY_A_HLBKY_VYPOCET and paints colored bands on Panel1. Keystrokes in each
''' input are passed to a shared Form1 helper.
''' </summary>
Public Class Form_VYSKY_HLBKY
    Private Sub NumericUpDown_prejazd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd.ValueChanged
        OBNOV_INSTRUKCIU_VYSKY_HLBKY()
    End Sub
    ''' <summary>
    ''' Runs the whole cycle on each call: read the inputs, validate them, compute the result, then
    ''' write the text and swap the panel image. It keeps no state between calls, so calling it
    ''' repeatedly only redraws from the current control values.
    ''' </summary>
    Public Sub OBNOV_INSTRUKCIU_VYSKY_HLBKY()

        Dim VSTUP As Form1.VYSKY_HLBKY
        VSTUP.PREJAZD = NumericUpDown_prejazd.Value
        VSTUP.START_Z = NumericUpDown_start_hlbka.Value
        VSTUP.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
        VSTUP.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
        VSTUP.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value

        ' When the check fails, only the error text is shown. The previous panel image stays in
        ' place because the drawing code below is skipped.
        Dim VYSLEDOK_LEGITIMITA As Form1.LEGITIMITA_UROVNI_Z_STR = Form1.LEGITIMITA_UROVNI_Z(VSTUP)
        If VYSLEDOK_LEGITIMITA.LEGITIMITA = False Then
            RichTextBox1.Text = VYSLEDOK_LEGITIMITA.RETAZEC_CHYBY
        End If
        If VYSLEDOK_LEGITIMITA.LEGITIMITA = True Then

            Dim VYSLEDOK As Form1.VYSKY_HLBKY_VYSLEDOK = Form1.VYSKY_A_HLBKY_VYPOCET(VSTUP)

            ' The text from the check is shown above the results even when the check passes.
            Dim RET As String = VYSLEDOK_LEGITIMITA.RETAZEC_CHYBY & System.Environment.NewLine & System.Environment.NewLine
            Dim RET1 As String = "Pocet celych zaberov: " & System.Environment.NewLine & VYSLEDOK.POCET_CELYCH_ZABEROV & System.Environment.NewLine
            Dim RET2 As String = "Zvyšok delenia: " & System.Environment.NewLine & VYSLEDOK.ZVYSOK_DELENIA & System.Environment.NewLine
            Dim RET3 As String = "Inkrementalna Z Startu od Z prejazdu: " & System.Environment.NewLine & VYSLEDOK.INKREMENTALNE_Z_START_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA & System.Environment.NewLine
            Dim RET4 As String = "Inkrementalna Z Cielova od Z prejazdu: " & System.Environment.NewLine & VYSLEDOK.INKREMENTALNE_Z_CIELOVA_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA & System.Environment.NewLine
            Dim RET5 As String = "Inkrementalna Z Cielova od Z startu: " & System.Environment.NewLine & VYSLEDOK.INKREMENTALNE_Z_CIELOVA_OD_Z_STARTU_VZDY_KLADNA_HODNOTA & System.Environment.NewLine

            RET = RET & RET1 & RET2 & RET3 & RET4 & RET5
            RichTextBox1.Text = RET


            'Vykreslime graheicky obrazok
            Dim bm As New Bitmap(Panel1.Width, Panel1.Height)
            Dim gr As Graphics = Graphics.FromImage(bm)
            gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            gr.Clear(Color.LimeGreen)
            ' The drawing spans the distance between the PREJAZD and CIELOVA_Z levels, with the
            ' sign removed. For example, with PREJAZD 10 and CIELOVA_Z -20 the span is 30, and a
            ' 300 px panel gives a factor of 10 px per unit.
            Dim VYSKA_PREJAZDU As Double = (VSTUP.PREJAZD - VSTUP.CIELOVA_Z)
            If VYSKA_PREJAZDU < 0 Then
                VYSKA_PREJAZDU = VYSKA_PREJAZDU * -1
            End If
            Dim FAKTOR_NA_VYSKU As Double = Panel1.Height / VYSKA_PREJAZDU

            Dim X As Double = 0
            Dim Y As Double = 0
            Dim W As Double = Panel1.Width
            ' The top blue band covers the distance from PREJAZD to START_Z. An increment of 5
            ' with a factor of 10 makes it 50 px tall.
            Dim H As Double = VYSLEDOK.INKREMENTALNE_Z_START_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA * FAKTOR_NA_VYSKU

            gr.FillRectangle(Brushes.Blue, Single.Parse(X), Single.Parse(Y), Single.Parse(W), Single.Parse(H))
            ' Each whole pass becomes a red band stacked directly under the blue band. With
            ' UBYTOK_NA_ZABER 2 and a factor of 10, the bands are 20 px tall and start at y = 50,
            ' 70, 90, and so on. The leftover from ZVYSOK_DELENIA is not drawn, so that part keeps
            ' the LimeGreen background.
            For I As Integer = 1 To VYSLEDOK.POCET_CELYCH_ZABEROV
                Dim X2 As Double = 0
                Dim Y2 As Double = H + VSTUP.UBYTOK_NA_ZABER * FAKTOR_NA_VYSKU * (I - 1)
                Dim W2 As Double = Panel1.Width
                Dim H2 As Double = VSTUP.UBYTOK_NA_ZABER * FAKTOR_NA_VYSKU
                gr.FillRectangle(Brushes.Red, Single.Parse(X2), Single.Parse(Y2), Single.Parse(W2), Single.Parse(H2))
                ' A 1 px outline in the background color keeps neighboring red bands visibly
                ' separate.
                Using PERO As New Pen(Color.LimeGreen, 1)
                    gr.DrawRectangle(PERO, Single.Parse(X2), Single.Parse(Y2), Single.Parse(W2), Single.Parse(H2))
                End Using
            Next

            ' A copy of bm is assigned before the old image is disposed, so the panel never points
            ' at a disposed image. Once the panel holds its own copy, bm and gr can be released.
            Dim STARY_OBRAZOK As Image = Panel1.BackgroundImage
            Panel1.BackgroundImage = New Bitmap(bm)
            If STARY_OBRAZOK IsNot Nothing Then STARY_OBRAZOK.Dispose()
            bm.Dispose()
            gr.Dispose()

        End If
    End Sub

    Private Sub NumericUpDown_start_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_start_hlbka.ValueChanged
        OBNOV_INSTRUKCIU_VYSKY_HLBKY()
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged
        OBNOV_INSTRUKCIU_VYSKY_HLBKY()
    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ubytok_na_zaber.ValueChanged
        OBNOV_INSTRUKCIU_VYSKY_HLBKY()
    End Sub

    Private Sub NumericUpDown_nabeh_Z_do_zaberu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh_Z_do_zaberu.ValueChanged
        OBNOV_INSTRUKCIU_VYSKY_HLBKY()
    End Sub

    Private Sub Form_VYSKY_HLBKY_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The first computation and drawing happen here, because the Load handler does nothing.
    ''' </summary>
    Private Sub Form_VYSKY_HLBKY_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        OBNOV_INSTRUKCIU_VYSKY_HLBKY()
    End Sub

    ''' <summary>
    ''' Key filtering is handed to the shared Form1 helper. All five inputs use the same handling.
    ''' </summary>
    Private Sub NumericUpDown_prejazd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_start_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ubytok_na_zaber.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_Z_do_zaberu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_Z_do_zaberu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
End Class
