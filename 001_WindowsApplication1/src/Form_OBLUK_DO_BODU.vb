''' <summary>
''' Arc to a point: on the circle of a chosen arc, a new arc runs from a start point to the point
''' of the circle in the direction of a target point (Form1.OBLUK_START_BODOM_A_CIELOVYM_BODOM).
''' Each button asks for its input by setting its _DEFINUJ flag; the pick fills the input and its
''' _DEFINOVANY flag and calls AKTUALIZUJ_OBLUK_DO_BODU. Ok appends the arc to Form1.KRUZNICA.
''' </summary>
Public Class Form_OBLUK_DO_BODU

    Private Sub Button_obluk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_obluk.Click
        Form1.FORMULAR_OBLUK_DO_BODU_OBLUK = New Form1.KRUH
        Form1.FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINOVANY = False
        Form1.FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINUJ = True
        Form1.FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINUJ = False
        Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINUJ = False
        AKTUALIZUJ_OBLUK_DO_BODU()
    End Sub

    Private Sub Button_start_bod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_start_bod.Click
        Form1.FORMULAR_OBLUK_DO_BODU_START_BOD = New Form1.B
        Form1.FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINOVANY = False
        Form1.FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINUJ = True
        Form1.FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINUJ = False
        Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINUJ = False
        AKTUALIZUJ_OBLUK_DO_BODU()
    End Sub

    Private Sub Button_cielovy_bod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cielovy_bod.Click
        Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD = New Form1.B
        Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINOVANY = False
        Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINUJ = True
        Form1.FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINUJ = False
        Form1.FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINUJ = False
        AKTUALIZUJ_OBLUK_DO_BODU()
    End Sub

    ''' <summary>
    ''' Shows the inputs and, once all three are defined, computes the arc. The function returns a
    ''' blank arc (radius 0) when the target gives no arc, and that result is not legitimate.
    ''' </summary>
    Public Sub AKTUALIZUJ_OBLUK_DO_BODU()
        Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP = Nothing
        Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP_LEGITIMNY = False
        Label_obluk_hodnota.Text = "-"
        Label_start_bod_hodnota.Text = "-"
        Label_cielovy_bod_hodnota.Text = "-"
        Label_vysledok_hodnota.Text = "-"

        If Form1.FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINOVANY Then Label_obluk_hodnota.Text = "R=: " & FormatNumber(Form1.FORMULAR_OBLUK_DO_BODU_OBLUK.Polomer, 3)
        If Form1.FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINOVANY Then Label_start_bod_hodnota.Text = "X=: " & FormatNumber(Form1.FORMULAR_OBLUK_DO_BODU_START_BOD.X, 3) & " Y=: " & FormatNumber(Form1.FORMULAR_OBLUK_DO_BODU_START_BOD.Y, 3)
        If Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINOVANY Then Label_cielovy_bod_hodnota.Text = "X=: " & FormatNumber(Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD.X, 3) & " Y=: " & FormatNumber(Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD.Y, 3)

        If Form1.FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINOVANY And Form1.FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINOVANY And Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINOVANY Then
            Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP = Form1.OBLUK_START_BODOM_A_CIELOVYM_BODOM(Form1.FORMULAR_OBLUK_DO_BODU_OBLUK, Form1.FORMULAR_OBLUK_DO_BODU_START_BOD, Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD)
            If Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP.Polomer > 0 Then
                Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP_LEGITIMNY = True
                Label_vysledok_hodnota.Text = "R=: " & FormatNumber(Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP.Polomer, 3) & _
                    "  Alfa=: " & FormatNumber(Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP.START_UHOL, 3) & _
                    "  Beta=: " & FormatNumber(Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP.rozstupovy_uhol, 3)
            End If
        End If

        Form1.KRESLIC()
    End Sub

    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP_LEGITIMNY = False Then
            MsgBox("Oblúk do bodu nieje definovaný!")
            Exit Sub
        End If

        Dim NOVY_OBLUK(0) As Form1.KRUH
        NOVY_OBLUK(0) = Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP
        NOVY_OBLUK(0).farba_ciary = Form1.REFERENCNA_CIARA.FARBA
        NOVY_OBLUK(0).hrubka_ciary = Form1.REFERENCNA_CIARA.HRUBKA
        NOVY_OBLUK(0).typ_ciary = Form1.REFERENCNA_CIARA.STYL
        NOVY_OBLUK(0).nazov = "Oblúk do bodu"

        Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(NOVY_OBLUK)
        Form1.PROCEDURA_VYTVOR_HYSTORIU("Oblúk do bodu")
        Me.Close()
    End Sub

    Private Sub Button_zrus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form1 has no cancel routine for this tool, so the state is reset here, as the menu item
    ''' does when it opens the dialog.
    ''' </summary>
    Private Sub Form_OBLUK_DO_BODU_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_OBLUK_DO_BODU = False
        Form1.FORMULAR_OBLUK_DO_BODU_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_OBLUK_DO_BODU_OBLUK = Nothing
        Form1.FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINOVANY = False
        Form1.FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINUJ = False
        Form1.FORMULAR_OBLUK_DO_BODU_START_BOD = Nothing
        Form1.FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINOVANY = False
        Form1.FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINUJ = False
        Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD = Nothing
        Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINOVANY = False
        Form1.FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINUJ = False
        Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP = Nothing
        Form1.FORMULAR_OBLUK_DO_BODU_VYSTUP_LEGITIMNY = False
        Form1.KRESLIC()
    End Sub

End Class
