''' <summary>
''' Arc through a start point, a point on the arc and an end point. Each button asks for its point;
''' the pick comes back through Form_detekovane_klikom under the context named in
''' Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD, which then calls
''' OBNOV_K_TROMA_BODMI_NA_OBLUKU. Ok appends the computed arc to Form1.KRUZNICA.
''' </summary>
Public Class Form_kruznica_troma_bodmi_na_obluku

    Private Sub Button_B_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_B_A.Click
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD_DEFINOVANY = False
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD = New Form1.B
        Button_B_A.BackColor = SystemColors.Control
        Label_a_x.Text = "-"
        Label_a_y.Text = "-"
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD = "C_TROMA_BODMI_NA_OBLUKU_B_A"
        OBNOV_K_TROMA_BODMI_NA_OBLUKU()
    End Sub

    Private Sub Button_B_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_B_B.Click
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD_DEFINOVANY = False
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD = New Form1.B
        Button_B_B.BackColor = SystemColors.Control
        Label_b_x.Text = "-"
        Label_b_y.Text = "-"
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD = "C_TROMA_BODMI_NA_OBLUKU_B_B"
        OBNOV_K_TROMA_BODMI_NA_OBLUKU()
    End Sub

    Private Sub Button_B_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_B_C.Click
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD_DEFINOVANY = False
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD = New Form1.B
        Button_B_C.BackColor = SystemColors.Control
        Label_c_x.Text = "-"
        Label_c_y.Text = "-"
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD = "C_TROMA_BODMI_NA_OBLUKU_B_C"
        OBNOV_K_TROMA_BODMI_NA_OBLUKU()
    End Sub

    ''' <summary>
    ''' Recomputes the arc once all three points are defined and shows its values; until then, or
    ''' when the points give no arc (LEGITIMITA False), the result is a blank arc and the values
    ''' show "-".
    ''' </summary>
    Public Sub OBNOV_K_TROMA_BODMI_NA_OBLUKU()
        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK = New Form1.VYSTUP_OBLUK_TROMA_BODMI
        Label_smer_hodnota.Text = "-"
        Label_vacsi_ako_180_hodnota.Text = "-"
        Label_start_angle_hodnota.Text = "-"
        Label_rozstup_uhol_hodnota.Text = "-"
        Label_radius_hodnota.Text = "-"

        If Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD_DEFINOVANY And Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD_DEFINOVANY And Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD_DEFINOVANY Then
            Dim VYSLEDOK As Form1.VYSTUP_OBLUK_TROMA_BODMI = Form1.OBLUK_TROMA_BODMI(Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD, Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD, Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD, 0.001)
            If VYSLEDOK.LEGITIMITA = True Then
                Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK = VYSLEDOK
                If VYSLEDOK.SMER_HOD_RUC = True Then
                    Label_smer_hodnota.Text = Form1.PREKLAD_OBLUK_TROMA_BODMI_LABEL_SMER_HOD_RUC
                Else
                    Label_smer_hodnota.Text = Form1.PREKLAD_OBLUK_TROMA_BODMI_LABEL_PROTI_SMER_HOD_RUC
                End If
                If VYSLEDOK.VYSLEDNA_K_VACSIA_AKO_180ST = True Then
                    Label_vacsi_ako_180_hodnota.Text = Form1.PREKLAD_OBLUK_TROMA_BODMI_LABEL_ANO
                Else
                    Label_vacsi_ako_180_hodnota.Text = Form1.PREKLAD_OBLUK_TROMA_BODMI_LABEL_NIE
                End If
                Label_start_angle_hodnota.Text = FormatNumber(VYSLEDOK.K.START_UHOL, 3)
                Label_rozstup_uhol_hodnota.Text = FormatNumber(VYSLEDOK.K.rozstupovy_uhol, 3)
                Label_radius_hodnota.Text = FormatNumber(VYSLEDOK.K.Polomer, 3)
            Else
                MsgBox(Form1.PREKLAD_OBLUK_TROMA_BODMI_MSG_BOX_ZLE_BODY)
            End If
        End If

        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Only a legitimate arc is added, drawn with the reference line style, under a new ID.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK.LEGITIMITA = False Then
            MsgBox(Form1.PREKLAD_OBLUK_TROMA_BODMI_MSG_BOX_ZLE_BODY)
            Exit Sub
        End If

        Dim NOVY_OBLUK(0) As Form1.KRUH
        NOVY_OBLUK(0) = Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK.K
        NOVY_OBLUK(0).farba_ciary = Form1.REFERENCNA_CIARA.FARBA
        NOVY_OBLUK(0).hrubka_ciary = Form1.REFERENCNA_CIARA.HRUBKA
        NOVY_OBLUK(0).typ_ciary = Form1.REFERENCNA_CIARA.STYL
        NOVY_OBLUK(0).nazov = Form1.PREKLAD_OBLUK_TROMA_BODMI

        Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(NOVY_OBLUK)
        Form1.PROCEDURA_VYTVOR_HYSTORIU("Oblúk troma bodmi")
        Me.Close()
    End Sub

    Private Sub Button_zrus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after Ok, Cancel and the title-bar button alike, so the tool's state is always reset.
    ''' </summary>
    Private Sub Form_kruznica_troma_bodmi_na_obluku_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
