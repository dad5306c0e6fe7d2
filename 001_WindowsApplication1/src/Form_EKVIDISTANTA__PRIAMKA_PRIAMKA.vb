''' <summary>
''' Builds left and/or right offset contours from two lines and a start point, then adds them to
''' Form1's shared profile list. The form keeps no state of its own: the inputs, their "define now"
''' and "defined" flags, and the outputs are all fields on Form1. Buttons 1 and 2 clear a line and
''' raise its define flag. Button3 computes only after both lines and the start point are marked
''' defined. Closing the form resets all of this shared state.
''' </summary>
Public Class Form_EKVIDISTANTA__PRIAMKA_PRIAMKA
    Private Sub Form_EKVIDISTANTA__PRIAMKA_PRIAMKA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA = False
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA_FORMULAR_ZOBRAZENY = False
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1 = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINOVANA = False
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINUJ = False
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2 = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINOVANA = False
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINUJ = False
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINOVANY = False
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINUJ = True
        ' ReDim to upper bound -1 leaves zero-length arrays rather than Nothing, so code that
        ' reads Length on them gets 0.
        ReDim Preserve Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_LEFT(-1)
        ReDim Preserve Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_RIGHT(-1)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The line stays missing until its DEFINOVANA flag is set again, so any later computation
        ' is blocked until then.
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1 = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINOVANA = False
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINUJ = True
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2 = Nothing
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINOVANA = False
        Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINUJ = True
    End Sub
    ''' <summary>
    ''' Changing the offset does not recompute the contours; new values are used only when Button3
    ''' is clicked.
    ''' </summary>
    Private Sub NumericUpDown_radius_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_odsadenie.ValueChanged
    End Sub
    Sub AKTUALIZUJ_EKVIDISTANTU_PRIAMKA_PRIAMKA()
        ' If any of the three inputs is undefined, the method silently does nothing and the
        ' profile list is unchanged.
        If ((Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINOVANA And Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINOVANA) And _
            Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD_DEFINOVANY = True) Then
            If (Me.CheckBox_LEFT.Checked = True) Then
                Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_LEFT = Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA_LEFT( _
                                                                  Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1, Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2, Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD, _
                                                                  NumericUpDown_odsadenie.Value, NumericUpDown_minimálny_radius_v_rohu.Value)
                ' Grows the profile array by one slot; with Length 3 the bounds become 0 to 3 and
                ' the new entry sits at index 3. Each run appends rather than replaces, so
                ' repeated clicks add duplicate entries.
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(0 To Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).POLE_OBJEKTOV = Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_LEFT
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = "EKV_LL_LEFT"
            End If
            If (Me.CheckBox_RIGHT.Checked = True) Then
                Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_RIGHT = Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA_RIGHT( _
                  Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1, Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2, Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__START_BOD, _
                  NumericUpDown_odsadenie.Value, NumericUpDown_minimálny_radius_v_rohu.Value)
                ' With both boxes checked, a single run appends two entries: LEFT first, then
                ' RIGHT.
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(0 To Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).POLE_OBJEKTOV = Form1.EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_RIGHT
                Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = "EKV_LL_RIGHT"
            End If
        End If
    End Sub
    ''' <summary>
    ''' This is the only handler that triggers the computation.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        AKTUALIZUJ_EKVIDISTANTU_PRIAMKA_PRIAMKA()
    End Sub
    Private Sub NumericUpDown_minimálny_radius_v_rohu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_minimálny_radius_v_rohu.ValueChanged

    End Sub
End Class
