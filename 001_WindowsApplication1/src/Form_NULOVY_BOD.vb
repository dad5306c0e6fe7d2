''' <summary>
''' Defines a work zero point: its origin and a point giving the direction of its X axis are picked
''' in the drawing (context NUL_BOD_POCIATOK of Form_detekovane_klikom, phase 0 for the origin and
''' phase 1 for the direction), and TextBox1 holds its name. Ok appends it to Form1.NULOVY_BOD.
''' </summary>
Public Class Form_NULOVY_BOD

    ''' <summary>
    ''' Picking the origin again starts over from phase 0, so the direction is picked again after
    ''' it.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        Form1.DEFINICIA_NULOVEHO_BODU_FAZA = 0
        Form1.DEFINICIA_NULOVEHO_BODU_POCIATOK_DEFINOVANY = False
        Form1.DEFINICIA_NULOVEHO_BODU_POCIATOK = Nothing
        Form1.DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY = False
        Form1.DEFINICIA_NULOVEHO_BODU_SMER = Nothing
        Form1.DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY_CIASTOCNE = False
        Panel1.BackgroundImage = Form1.DEF_NUL_POINT_POCIATOK_OFF
        Panel2.BackgroundImage = Form1.DEF_NUL_POINT_SMER_OFF
        Label_POCIATOK_COOR.Text = "-"
        Label_SMER_COOR.Text = "-"
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' The direction can be picked again only once the origin is defined.
    ''' </summary>
    Private Sub Panel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2.Click
        If Form1.DEFINICIA_NULOVEHO_BODU_POCIATOK_DEFINOVANY = False Then Exit Sub
        Form1.DEFINICIA_NULOVEHO_BODU_FAZA = 1
        Form1.DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY = False
        Form1.DEFINICIA_NULOVEHO_BODU_SMER = Nothing
        Form1.DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY_CIASTOCNE = False
        Panel2.BackgroundImage = Form1.DEF_NUL_POINT_SMER_OFF
        Label_SMER_COOR.Text = "-"
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Refuses a zero point without both picks or with a name that another zero point already has;
    ''' the dialog then stays open.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.DEFINICIA_NULOVEHO_BODU_POCIATOK_DEFINOVANY = False Or Form1.DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY = False Then
            MsgBox(Form1.PREKLAD_NULOVY_BOD_MSG_DEFINUJ_NULOVY_BOD)
            Exit Sub
        End If
        For i = 0 To Form1.NULOVY_BOD.Length - 1
            If Form1.NULOVY_BOD(i).NAZOV = TextBox1.Text Then
                MsgBox(Form1.PREKLAD_NULOVY_BOD_MSG_ROVNAKY_NAZOV)
                Exit Sub
            End If
        Next

        ReDim Preserve Form1.NULOVY_BOD(Form1.NULOVY_BOD.Length - 1 + 1)
        With Form1.NULOVY_BOD(Form1.NULOVY_BOD.Length - 1)
            .POCIATOK = Form1.DEFINICIA_NULOVEHO_BODU_POCIATOK
            .SMER = Form1.DEFINICIA_NULOVEHO_BODU_SMER
            .NAZOV = TextBox1.Text
        End With
        Form1.PROCEDURA_VYTVOR_HYSTORIU("Nulový bod")
        Me.Close()
    End Sub

    Private Sub Button_zrus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    ''' <summary>
    ''' Runs after Ok, Cancel and the title-bar button alike, so the definition state is always
    ''' reset.
    ''' </summary>
    Private Sub Form_NULOVY_BOD_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
