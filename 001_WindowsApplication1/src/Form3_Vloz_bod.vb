''' <summary>
''' Dialog that inserts a point relative to the last point of Form1.BOD, either by X and Y or by
''' length and angle. Form1.zmen_premenne turns the values into the preview point BOD_VLOZENIE,
''' which Form1 draws while formular_aktivny is True; Ok appends that point to BOD.
''' </summary>
Public Class Form3_Vloz_bod

    Private Sub Form3_Vloz_bod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox_rotacia_skice.Checked = Form1.formular_aktivny_akceptovat_rotaciu_skice
        NASTAV_SPOSOB_ZADANIA(Form1.formular_aktivny_x_y_alfa_prepinac)
    End Sub

    ''' <summary>
    ''' True takes X and Y as the offset, False takes the length and the angle. Only the fields of
    ''' the chosen way can be edited.
    ''' </summary>
    Sub NASTAV_SPOSOB_ZADANIA(ByVal X_Y As Boolean)
        Form1.zmen_premennu_formular_aktivny_x_y_alfa_prepinac(X_Y)
        NUD_Xnovy.Enabled = X_Y
        NUD_Ynovy.Enabled = X_Y
        NUD_Dlzka.Enabled = Not X_Y
        NUD_Uhol.Enabled = Not X_Y
        If X_Y = True Then
            Panel_XY.BorderStyle = BorderStyle.Fixed3D
            Panel_ABS.BorderStyle = BorderStyle.None
        Else
            Panel_XY.BorderStyle = BorderStyle.None
            Panel_ABS.BorderStyle = BorderStyle.Fixed3D
        End If
        OBNOV_BOD_VLOZENIA()
    End Sub

    ''' <summary>
    ''' Recomputes the preview point from the last point of BOD, or from the origin in a drawing
    ''' without points, and redraws (zmen_premenne calls KRESLIC).
    ''' </summary>
    Public Sub OBNOV_BOD_VLOZENIA()
        Dim POSLEDNY_BOD As New Form1.B
        If Form1.BOD.Length > 0 Then POSLEDNY_BOD = Form1.BOD(Form1.BOD.Length - 1)
        Form1.zmen_premenne(POSLEDNY_BOD, NUD_Xnovy.Value, NUD_Ynovy.Value, NUD_Dlzka.Value, NUD_Uhol.Value, Form1.formular_aktivny_x_y_alfa_prepinac, Form1.formular_aktivny_akceptovat_rotaciu_skice)
    End Sub

    Private Sub Panel_XY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_XY.Click
        NASTAV_SPOSOB_ZADANIA(True)
    End Sub

    Private Sub Panel_ABS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_ABS.Click
        NASTAV_SPOSOB_ZADANIA(False)
    End Sub

    Private Sub NUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Xnovy.ValueChanged, NUD_Ynovy.ValueChanged, NUD_Dlzka.ValueChanged, NUD_Uhol.ValueChanged
        OBNOV_BOD_VLOZENIA()
    End Sub

    Private Sub CheckBox_rotacia_skice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_rotacia_skice.CheckedChanged
        Form1.formular_aktivny_akceptovat_rotaciu_skice = CheckBox_rotacia_skice.Checked
        OBNOV_BOD_VLOZENIA()
    End Sub

    Private Sub NUD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NUD_Xnovy.KeyPress, NUD_Ynovy.KeyPress, NUD_Dlzka.KeyPress, NUD_Uhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' The preview point is computed once more from the current values, then appended to BOD with a
    ''' new ID and recorded in the history.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        OBNOV_BOD_VLOZENIA()
        Dim NOVY_BOD(0) As Form1.B
        NOVY_BOD(0) = Form1.BOD_VLOZENIE
        NOVY_BOD(0).Mierka = 1
        NOVY_BOD(0).Uhol = 0
        Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(NOVY_BOD)
        Form1.PROCEDURA_VYTVOR_HYSTORIU("Vloženie bodu")
        Me.Close()
    End Sub

    Private Sub Button_zrus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every way of closing ends the preview, so Form1 stops drawing BOD_VLOZENIE.
    ''' </summary>
    Private Sub Form3_Vloz_bod_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.zmen_premennu_formular_aktivny()
        Form1.KRESLIC()
    End Sub

End Class
