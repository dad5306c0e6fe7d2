''' <summary>
''' Lets the user preview and then commit a circle built from a line segment kept in Form1's shared
''' state, with the radius and spacing angle taken from two numeric up-downs. Each value change
''' recomputes the circle through Form1.KRUZNICA_PRIAMKOV, puts one marker at its centre into
''' Form1.ZNACKA_BODU and redraws. Button1 recomputes the circle, appends it to Form1's circles,
''' clears the marker and closes. Closing always resets Form1's segment flags and result, and
''' redraws only if a preview marker was placed. Both actions need Form1's three flags to be true.
''' </summary>
Public Class Form_obluk_useckou
    ''' <summary>
    ''' Set once a preview marker has been written, so closing clears markers and redraws only when
    ''' this form changed them.
    ''' </summary>
    Private NAHLAD_ZOBRAZENY As Boolean = False

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Form_obluk_useckou_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_KRUZNICA_PRIAMKOV = False
        Form1.FORMULAR_KRUZNICA_PRIAMKOV_ZOBRAZENY = False
        Form1.FORMULAR_KRUZNICA_PRIAMKOV_USECKA_DEFINOVANA = False
        Form1.FORMULAR_KRUZNICA_PRIAMKOV_USECKA = Nothing
        Form1.FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK = Nothing
        If NAHLAD_ZOBRAZENY Then
            NAHLAD_ZOBRAZENY = False
            ' Shrinking to bound -1 leaves ZNACKA_BODU empty, which removes the preview marker.
            ReDim Preserve Form1.ZNACKA_BODU(-1)
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_polomer.ValueChanged
        PROCEDURA_OBNOV_KRUZNICA_PRIAMKOV()
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_rozstup_uhol.ValueChanged
        PROCEDURA_OBNOV_KRUZNICA_PRIAMKOV()
    End Sub

    Public Sub PROCEDURA_OBNOV_KRUZNICA_PRIAMKOV()
        Dim PODMIENKA1 As Boolean = Form1.FORMULAR_KRUZNICA_PRIAMKOV        'FORMULAR_KRUZNICA_PRIAMKOV existuje
        Dim PODMIENKA2 As Boolean = Form1.FORMULAR_KRUZNICA_PRIAMKOV_ZOBRAZENY  'FORMULAR_KRUZNICA_PRIAMKOV má aj zobrazený formulár
        Dim PODMIENKA3 As Boolean = Form1.FORMULAR_KRUZNICA_PRIAMKOV_USECKA_DEFINOVANA
        ' All three flags must be true; otherwise the refresh does nothing and shows no message.
        If PODMIENKA1 And PODMIENKA2 And PODMIENKA3 Then
            Form1.FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK = Form1.KRUZNICA_PRIAMKOV(Form1.FORMULAR_KRUZNICA_PRIAMKOV_USECKA, CDbl(NumericUpDown_polomer.Value), CDbl(NumericUpDown_rozstup_uhol.Value))
            ' Resizing to one element replaces any earlier marker, so the preview never holds more
            ' than one.
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_C_CENTER_P(Form1.FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK)
            ' Start and spacing angles are shown to three decimals, so 12.5 appears as 12.500.
            Form1.ZNACKA_BODU(0).KOMENTAR = "ST-ANGLE:" & FormatNumber(Form1.FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK.START_UHOL, 3) & " ROZST_ANGLE:" & FormatNumber(Form1.FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK.rozstupovy_uhol, 3)
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            NAHLAD_ZOBRAZENY = True

            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim PODMIENKA1 As Boolean = Form1.FORMULAR_KRUZNICA_PRIAMKOV        'FORMULAR_KRUZNICA_PRIAMKOV existuje
        Dim PODMIENKA2 As Boolean = Form1.FORMULAR_KRUZNICA_PRIAMKOV_ZOBRAZENY  'FORMULAR_KRUZNICA_PRIAMKOV má aj zobrazený formulár
        Dim PODMIENKA3 As Boolean = Form1.FORMULAR_KRUZNICA_PRIAMKOV_USECKA_DEFINOVANA
        If PODMIENKA1 And PODMIENKA2 And PODMIENKA3 Then
            ' The circle is computed again from the current values, so the result holds even if no
            ' preview has run.
            Form1.FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK = Form1.KRUZNICA_PRIAMKOV(Form1.FORMULAR_KRUZNICA_PRIAMKOV_USECKA, CDbl(NumericUpDown_polomer.Value), CDbl(NumericUpDown_rozstup_uhol.Value))
            Dim KRUH1(0) As Form1.KRUH
            KRUH1(0) = Form1.FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK
            Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(KRUH1)

            ' NAHLAD_ZOBRAZENY stays true, so the FormClosing handler that Close raises still
            ' redraws without the marker.
            ReDim Preserve Form1.ZNACKA_BODU(-1)

            Me.Close()
        Else
            ' Shown when any of the three flags is false.
            MsgBox("Nieje definovany smerový vektor!")
        End If
    End Sub
    Private Sub NumericUpDown_polomer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_polomer.KeyPress
        ' Key handling is passed to Form1's shared handler for numeric up-downs.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_rozstup_uhol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_rozstup_uhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
End Class
