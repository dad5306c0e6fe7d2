Public Class Form_rozdelit_priamku

    ''' <summary>
    ''' Cancel only closes the form; the FormClosing handler does the reset.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close() 'zavretie formulara
    End Sub

    ''' <summary>
    ''' Ok rozdeli urcenu priamku na POCET_SEGMENTOV priamok, alebo vlozi body ich koncov (o jeden
    ''' viac), ako Ok dialogu Form_rozdelit_obluk pri obluku; priamka sa zmaze, ak sa nema ponechat.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Form1.ROZDELENIE_PRIAMOK And Form1.ROZDELENIE_PRIAMOK_FAZA = 1 Then
            Dim L As Form1.USECKA = Form1.PRIAMKA(Form1.ROZDELENIE_PRIAMOK_PRIAMKA_INDEX)
            If RadioButton_segmentovat_na_priamky.Checked = True Then Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.ROZDELIT_PRIAMKU_NA_PRIAMKY(L, NumericUpDown_POCET_SEGMENTOV.Value))
            If RadioButton_vlozit_body.Checked = True Then Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(Form1.ROZDELIT_PRIAMKU_NA_BODY(L, NumericUpDown_POCET_SEGMENTOV.Value + 1))
            If CheckBox_ponechat_tvoriaci_prvok.Checked = False Then Form1.PRIAMKA = Form1.VYMAZ_USEKCKI(Form1.PRIAMKA, {Form1.ROZDELENIE_PRIAMOK_PRIAMKA_INDEX})
            Me.Close()
            Form1.KRESLIC()
        Else
            MsgBox("Nieje definovaná priamka pre rozdelenie")
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close path, including Zrušiť and the title-bar button, so the main window's
    ''' line-division state is always reset however the dialog ends.
    ''' </summary>
    Private Sub Form_rozdelit_priamku_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'ak uzivatel zatvori form oznacim to ze form niesom vo faze rozdelovania priamky
        Form1.ROZDELENIE_PRIAMOK = False
        Form1.ROZDELENIE_PRIAMOK_FAZA = -1
        Form1.ROZDELENIE_PRIAMOK_FORMULAR_VIDITELNY = False

        'vymazem index priamky na rozdelovanie
        Form1.ROZDELENIE_PRIAMOK_PRIAMKA_INDEX = 0

        Form1.ROZDELENIE_PRIAMOK_VYSTUP = Nothing 'vymazem premmenu
    End Sub

    Private Sub NumericUpDown_POCET_SEGMENTOV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_POCET_SEGMENTOV.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
End Class
