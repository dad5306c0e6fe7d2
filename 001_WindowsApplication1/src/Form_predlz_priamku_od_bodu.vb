''' <summary>
''' Lengthens (or, with a negative value, shortens) a segment from one of its end points
''' (Form1.PREDLZ_PRIAMKU_OD_BODU): the point stays and the other end moves. The segment and the
''' point are picked in the drawing and land in FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA and
''' _BOD; the pick then calls AKTUALIZUJ_PREDLZENIE_PRIAMKY. Ok moves the ends of the picked
''' segment.
''' </summary>
Public Class Form_predlz_priamku_od_bodu

    Private Sub Button_usecka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_usecka.Click
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA = Nothing
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA_DEFINOVANA = False
        AKTUALIZUJ_PREDLZENIE_PRIAMKY()
    End Sub

    Private Sub Button_bod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_bod.Click
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD = Nothing
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD_DEFINOVANY = False
        AKTUALIZUJ_PREDLZENIE_PRIAMKY()
    End Sub

    Private Sub NumericUpDown_predlzenie_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlzenie.ValueChanged
        If Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_FORMULAR_ZOBRAZENY Then AKTUALIZUJ_PREDLZENIE_PRIAMKY()
    End Sub

    Private Sub NumericUpDown_predlzenie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlzenie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Shows the inputs and, once both are defined, computes the lengthened segment into
    ''' FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK.
    ''' </summary>
    Public Sub AKTUALIZUJ_PREDLZENIE_PRIAMKY()
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK = Nothing
        Label_usecka_hodnota.Text = "-"
        Label_bod_hodnota.Text = "-"
        Label_vysledok_hodnota.Text = "-"

        If Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA_DEFINOVANA Then Label_usecka_hodnota.Text = "L=: " & FormatNumber(Form1.DLZKA_USECKY(Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA), 3)
        If Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD_DEFINOVANY Then Label_bod_hodnota.Text = "X=: " & FormatNumber(Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD.X, 3) & " Y=: " & FormatNumber(Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD.Y, 3)

        If Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA_DEFINOVANA And Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD_DEFINOVANY Then
            Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK = Form1.PREDLZ_PRIAMKU_OD_BODU(Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD, Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA, NumericUpDown_predlzenie.Value)
            If Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK.LEGITIMITA_PREDLZENIA Then
                Label_vysledok_hodnota.Text = "L=: " & FormatNumber(Form1.DLZKA_USECKY(Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK.PREDLZENE_L), 3)
            End If
        End If

        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' The picked segment is found in PRIAMKA by its ID and only its end points change, so name,
    ''' line style and ID stay.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK.LEGITIMITA_PREDLZENIA = False Then
            MsgBox("Predĺženie úsečky nieje možné!")
            Exit Sub
        End If
        Dim L As Form1.USECKA = Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK.PREDLZENE_L
        For i = 0 To Form1.PRIAMKA.Length - 1
            If Form1.PRIAMKA(i).ID = Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA.ID Then
                Form1.PRIAMKA(i).X1 = L.X1
                Form1.PRIAMKA(i).Y1 = L.Y1
                Form1.PRIAMKA(i).X2 = L.X2
                Form1.PRIAMKA(i).Y2 = L.Y2
            End If
        Next
        Form1.PROCEDURA_VYTVOR_HYSTORIU("Predĺženie úsečky")
        Me.Close()
    End Sub

    Private Sub Button_zrus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form1 has no cancel routine for this tool, so the state is reset here, as the menu item
    ''' does when it opens the dialog.
    ''' </summary>
    Private Sub Form_predlz_priamku_od_bodu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU = False
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD = Nothing
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD_DEFINOVANY = False
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA = Nothing
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA_DEFINOVANA = False
        Form1.FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK = Nothing
        Form1.KRESLIC()
    End Sub

End Class
