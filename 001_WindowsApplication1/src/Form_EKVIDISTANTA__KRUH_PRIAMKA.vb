''' <summary>
''' Builds EKV_KL profiles from a KRUH, a USECKA and a start point, all held as shared fields on
''' Form1. Button1 and Button2 replace the KRUH or USECKA with a new empty one, clear its DEFINOVANA
''' flag and set its DEFINUJ flag. Button3 runs AKTUALIZUJ_EKVIDISTANTU_KRUH_PRIAMKA, which does
''' nothing until all three DEFINOVANA/DEFINOVANY flags are True. It then appends one profile per
''' checked side to Form1.UNIVERZALNY_PROFIL. Closing the form resets every input, flag and output
''' array.
''' </summary>
Public Class Form_EKVIDISTANTA__KRUH_PRIAMKA
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Form1.EKVIDISTANTA_KRUH_PRIAMKA__KRUH1 = New Form1.KRUH
        Form1.EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINOVANA = False

        Form1.EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINUJ = True

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        AKTUALIZUJ_EKVIDISTANTU_KRUH_PRIAMKA()

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Form1.EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2 = New Form1.USECKA
        Form1.EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINOVANA = False

        Form1.EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINUJ = True

    End Sub
    Private Sub Form_EKVIDISTANTA__KRUH_PRIAMKA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Sub AKTUALIZUJ_EKVIDISTANTU_KRUH_PRIAMKA()
        ' If any of the three flags is False, the whole update is skipped and UNIVERZALNY_PROFIL
        ' is left unchanged.
        If Form1.EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINOVANA And Form1.EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINOVANA And (Form1.EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINOVANY = True) Then


            ' Each checked side appends its own profile at the new last index.
            If CheckBox_LEFT.Checked Then
                ' The result also stays in VYSTUP_LEFT, which the FormClosing handler empties.
                Form1.EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_LEFT = Form1.EKVIDISTANTA_KRUH_PRIAMKA_LEFT(Form1.EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2, Form1.EKVIDISTANTA_KRUH_PRIAMKA__KRUH1, Form1.EKVIDISTANTA_KRUH_PRIAMKA__START_BOD, NumericUpDown_odsadenie.Value, NumericUpDown_minimálny_radius_v_rohu.Value)
                ' Growing the array by one keeps earlier profiles and writes at the new last
                ' index. For example, with UBound 2 the range becomes 0 to 3 and the new entry
                ' goes to index 3. Each click appends again, even with unchanged inputs.
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(0 To UBound(Form1.UNIVERZALNY_PROFIL) + 1)
                Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL)).POLE_OBJEKTOV = Form1.EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_LEFT
                Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL)).NAZOV = "EKV_KL_LEFT"
            End If
            If CheckBox_RIGHT.Checked Then
                ' If both boxes are checked, the RIGHT profile goes one index after the LEFT one.
                Form1.EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_RIGHT = Form1.EKVIDISTANTA_KRUH_PRIAMKA_RIGHT(Form1.EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2, Form1.EKVIDISTANTA_KRUH_PRIAMKA__KRUH1, Form1.EKVIDISTANTA_KRUH_PRIAMKA__START_BOD, NumericUpDown_odsadenie.Value, NumericUpDown_minimálny_radius_v_rohu.Value)
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(0 To UBound(Form1.UNIVERZALNY_PROFIL) + 1)
                Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL)).POLE_OBJEKTOV = Form1.EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_RIGHT
                Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL)).NAZOV = "EKV_KL_RIGHT"
            End If

        End If
    End Sub
    Private Sub Form_EKVIDISTANTA__KRUH_PRIAMKA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.EKVIDISTANTA_KRUH_PRIAMKA = False
        Form1.EKVIDISTANTA_KRUH_PRIAMKA_FORMULAR_ZOBRAZENY = False

        ' The inputs are cleared along with their DEFINUJ flags, so nothing half-defined carries
        ' over into the next time the form is opened.
        Form1.EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2 = New Form1.USECKA
        Form1.EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINOVANA = False
        Form1.EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINUJ = False

        Form1.EKVIDISTANTA_KRUH_PRIAMKA__KRUH1 = New Form1.KRUH
        Form1.EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINOVANA = False
        Form1.EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINUJ = False

        Form1.EKVIDISTANTA_KRUH_PRIAMKA__START_BOD = New Form1.B
        Form1.EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINOVANY = False
        Form1.EKVIDISTANTA_KRUH_PRIAMKA__START_BOD_DEFINUJ = False


        ' Upper bound -1 leaves empty arrays rather than Nothing.
        ReDim Preserve Form1.EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_RIGHT(-1)
        ReDim Preserve Form1.EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_LEFT(-1)


    End Sub
End Class
