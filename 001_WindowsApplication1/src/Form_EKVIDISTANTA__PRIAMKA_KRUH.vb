''' <summary>
''' Builds left and right offset profiles from a line, a circle and a start point, with all state
''' kept in shared fields on Form1. Button1 and Button2 clear the stored line or circle and arm
''' picking, so the main form fills them on a later pick. Button3 runs the update, which needs all
''' three inputs defined. For each checked side, it calls Form1's routine with the offset and
''' minimal corner radius, then appends the result as a new named entry in Form1.UNIVERZALNY_PROFIL.
''' Closing resets every shared field and empties both outputs.
''' </summary>
Public Class Form_EKVIDISTANTA__PRIAMKA_KRUH

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Each run that passes the checks appends new entries, so repeated clicks add repeated
        ' profiles.
        Call AKTUALIZUJ_EKVIDISTANTU_PRIAMKA_KRUH()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Drops the current line and arms picking, so the next pick defines it.
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1 = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINOVANA = False
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINUJ = True
    End Sub

    ''' <summary>
    ''' Does for the circle what Button1 does for the line.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__KRUH2 = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINOVANA = False
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINUJ = True
    End Sub

    Public Sub AKTUALIZUJ_EKVIDISTANTU_PRIAMKA_KRUH()



        ' The start point must also be defined; the checkboxes only choose which side is
        ' recomputed.
        If Form1.EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINOVANA And Form1.EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINOVANA And Form1.EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINOVANY = True Then


            ' Each checked side appends its own profile, as for two lines.
            If CheckBox_LEFT.Checked = True Then
                Form1.EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_LEFT = Form1.EKVIDISTANTA_PRIAMKA_KRUH_LEFT(Form1.EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1, Form1.EKVIDISTANTA_PRIAMKA_KRUH__KRUH2, Form1.EKVIDISTANTA_PRIAMKA_KRUH__START_BOD, NumericUpDown_odsadenie.Value, NumericUpDown_minimálny_radius_v_rohu.Value)
                ' Grows the array by one: with 3 entries the new bounds are 0 To 3, giving 4
                ' slots, and the last one is filled next. UNIVERZALNY_PROFIL must not be Nothing
                ' here, since reading Length on Nothing throws.
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(0 To Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).POLE_OBJEKTOV = Form1.EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_LEFT
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = "EKV_LK_LEFT"
            End If
            If CheckBox_RIGHT.Checked = True Then
                ' Uses the same inputs as the left side, stored under a different name so the two
                ' entries can be told apart.
                Form1.EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_RIGHT = Form1.EKVIDISTANTA_PRIAMKA_KRUH_RIGHT(Form1.EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1, Form1.EKVIDISTANTA_PRIAMKA_KRUH__KRUH2, Form1.EKVIDISTANTA_PRIAMKA_KRUH__START_BOD, NumericUpDown_odsadenie.Value, NumericUpDown_minimálny_radius_v_rohu.Value)
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(0 To Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).POLE_OBJEKTOV = Form1.EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_RIGHT
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = "EKV_LK_RIGHT"
            End If

        End If
    End Sub

    Private Sub Form_EKVIDISTANTA__PRIAMKA_KRUH_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the mode and shown flags so Form1 stops treating this dialog as open.
        Form1.EKVIDISTANTA_PRIAMKA_KRUH = False
        Form1.EKVIDISTANTA_PRIAMKA_KRUH_FORMULAR_ZOBRAZENY = False
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1 = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINOVANA = False
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINUJ = False
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__KRUH2 = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINOVANA = False
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINUJ = False
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__START_BOD = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINOVANY = False
        ' Unlike the line and circle, start-point picking is re-armed on close.
        Form1.EKVIDISTANTA_PRIAMKA_KRUH__START_BOD_DEFINUJ = True

        ' (0 To -1) leaves a zero-length array rather than Nothing, so Length reads 0.
        ReDim Preserve Form1.EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_LEFT(0 To -1)
        ReDim Preserve Form1.EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_RIGHT(0 To -1)
    End Sub


End Class
