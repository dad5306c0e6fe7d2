''' <summary>
''' Saves the elements picked in the drawing (KLIK_NASTROJA adds each clicked segment or arc to
''' FORMULAR_ULOZIT_SPRITE_OBJEKTY) as a sprite relative to a zero point. ComboBox1 lists
''' Form1.NULOVY_BOD in order (ZAVED_INSTRUKCIU_ULOZIT_SPRITE fills it and selects the first one).
''' </summary>
Public Class Form_ulozit_sprite

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex = -1 Then
            Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK = Nothing
            Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK_DEFINOVANY = False
        Else
            Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK = Form1.NULOVY_BOD(ComboBox1.SelectedIndex)
            Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK_DEFINOVANY = True
        End If
    End Sub

    Private Sub TextBox_nazov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    ''' <summary>
    ''' Refuses a sprite without picked elements or without a zero point, and a name that the
    ''' SPRITES folder already holds. Otherwise the segments and arcs, taken to the coordinates of
    ''' the zero point, are written as the records of the project file, which
    ''' Form_insert_sprite.NACITAJ_SPRITE reads back.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.FORMULAR_ULOZIT_SPRITE_OBJEKTY.Length = 0 Or Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK_DEFINOVANY = False Then
            MsgBox(Form1.PREKLAD_ULOZIT_SPRITE_MSG_NIESU_VSTUPNE_OBJEKTY)
            Exit Sub
        End If
        Dim CESTA As String = Form_insert_sprite.PRIECINOK_SPRITE() & TextBox_nazov.Text
        If My.Computer.FileSystem.FileExists(CESTA) Then
            MsgBox(Form1.PREKLAD_ULOZIT_SPRITE_MSG_SUBOR_UZ_EXISTUJE)
            Exit Sub
        End If

        Dim NUL_BOD As Form1.POCIATOK_FREZOVANIA = Form1.FORMULAR_ULOZIT_SPRITE_POCIATOK
        Dim L() As Form1.USECKA = Form1.EXTRAHUJ_USECKY_Z_PROFULU(Form1.FORMULAR_ULOZIT_SPRITE_OBJEKTY)
        Dim K() As Form1.KRUH = Form1.EXTRAHUJ_KRUZNICE_Z_PROFULU(Form1.FORMULAR_ULOZIT_SPRITE_OBJEKTY)
        For I = 0 To L.Length - 1
            Dim P1 As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(Form1.PARAMETER_L_X1Y1(L(I)), NUL_BOD)
            Dim P2 As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(Form1.PARAMETER_L_X2Y2(L(I)), NUL_BOD)
            L(I).X1 = P1.X
            L(I).Y1 = P1.Y
            L(I).X2 = P2.X
            L(I).Y2 = P2.Y
        Next
        For I = 0 To K.Length - 1
            Dim STRED As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(Form1.PARAMETER_C_STRED_KRUZNICE(K(I)), NUL_BOD)
            K(I).X = STRED.X
            K(I).Y = STRED.Y
            ' START_UHOL runs clockwise (PARAMETER_C_START_P), so turning back by the axis raises it.
            K(I).START_UHOL = K(I).START_UHOL + Form1.uhol_vektora_v_rovine360(NUL_BOD.POCIATOK, NUL_BOD.SMER)
            If K(I).START_UHOL >= 360 Then K(I).START_UHOL = K(I).START_UHOL - 360
        Next
        My.Computer.FileSystem.WriteAllText(CESTA, Form1.PRIPRAV_RETAZEC_PRVKOV({}, L, K), False)
        Me.Close()
    End Sub

    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after Ok, Cancel and the title-bar button alike.
    ''' </summary>
    Private Sub Form_ulozit_sprite_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
