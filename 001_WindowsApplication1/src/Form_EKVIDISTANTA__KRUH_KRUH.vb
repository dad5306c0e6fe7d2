''' <summary>
''' Runs the offset-curve computation between two circles by setting shared flags on Form1; the form
''' holds no state of its own. Each pick button discards the stored circle, marks it undefined and
''' raises its define flag. An update needs both circles and the start point flagged as defined. It
''' then calls the left or right Form1 routine for each checked side, passing the offset and minimum
''' corner radius, and appends each result to the shared profile list. Closing the form clears the
''' mode flags, both circles, the start point and the two output arrays.
''' </summary>
Public Class Form_EKVIDISTANTA__KRUH_KRUH
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH1 = New Form1.KRUH 'aby to neporovnávalo už definovaný.
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINOVANY = False
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINUJ = True
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH2 = New Form1.KRUH
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINOVANY = False
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINUJ = True
    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        AKTUALIZUJ_EKVIDISTANTU_KRUH_KRUH()
    End Sub
    Sub AKTUALIZUJ_EKVIDISTANTU_KRUH_KRUH()

        ' Comparison binds tighter than And, so this reads A And B And (C = True). Because all
        ' three are Boolean, it is true only when every flag is set; otherwise nothing is computed
        ' or appended.
        If Form1.EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINOVANY And Form1.EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINOVANY And Form1.EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINOVANY = True Then

            ' Each checked side appends its own profile; an update never replaces earlier ones.
            If CheckBox_LEFT.Checked = True Then
                Form1.EKVIDISTANTA_KRUH_KRUH__VYSTUP_LEFT = Form1.EKVIDISTANTA_KRUH_KRUH_LEFT(Form1.EKVIDISTANTA_KRUH_KRUH__KRUH1, Form1.EKVIDISTANTA_KRUH_KRUH__KRUH2, Form1.EKVIDISTANTA_KRUH_KRUH__START_BOD, NumericUpDown_odsadenie.Value, NumericUpDown_minimálny_radius_v_rohu.Value)
                ' The new upper bound equals the old Length, so the array grows by exactly one.
                ' With 3 profiles the bound becomes 3, giving 4 elements, and index Length - 1 = 3
                ' is the new empty slot filled below.
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).POLE_OBJEKTOV = Form1.EKVIDISTANTA_KRUH_KRUH__VYSTUP_LEFT
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = "EKV_KK_LEFT"
            End If
            If CheckBox_RIGHT.Checked = True Then
                Form1.EKVIDISTANTA_KRUH_KRUH__VYSTUP_RIGHT = Form1.EKVIDISTANTA_KRUH_KRUH_RIGHT(Form1.EKVIDISTANTA_KRUH_KRUH__KRUH1, Form1.EKVIDISTANTA_KRUH_KRUH__KRUH2, Form1.EKVIDISTANTA_KRUH_KRUH__START_BOD, NumericUpDown_odsadenie.Value, NumericUpDown_minimálny_radius_v_rohu.Value)
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).POLE_OBJEKTOV = Form1.EKVIDISTANTA_KRUH_KRUH__VYSTUP_RIGHT
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = "EKV_KK_RIGHT"
            End If

        End If
    End Sub

    Private Sub Form_EKVIDISTANTA__KRUH_KRUH_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.EKVIDISTANTA_KRUH_KRUH = False
        Form1.EKVIDISTANTA_KRUH_KRUH_FORMULAR_ZOBRAZENY = False
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH1 = New Form1.KRUH 'aby to neporovnávalo už definovaný.
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINOVANY = False
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINUJ = False

        'aby to neporovnávalo už definovaný.
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH2 = New Form1.KRUH
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINOVANY = False
        Form1.EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINUJ = False

        Form1.EKVIDISTANTA_KRUH_KRUH__START_BOD = New Form1.B
        Form1.EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINOVANY = False
        Form1.EKVIDISTANTA_KRUH_KRUH__START_BOD_DEFINUJ = False

        'FINÁLNY VÝSTUP.
        ReDim Preserve Form1.EKVIDISTANTA_KRUH_KRUH__VYSTUP_RIGHT(-1)
        ReDim Preserve Form1.EKVIDISTANTA_KRUH_KRUH__VYSTUP_LEFT(-1)


    End Sub
End Class
