''' <summary>
''' Lets the user choose a distance along a profile held in Form1 and shows what
''' Form1.BOD_NA_PROFILE computes for that distance. NumericUpDown1 holds the position: dragging the
''' trackbar writes into it, and its change handler range-checks the value, syncs the trackbar back
''' and recalculates. Each result is stored in Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK, drawn as a
''' single marker, and can be appended to Form1.UNIVERZALNY_PROFIL as a new profile. Closing the
''' form calls back into Form1 and then redraws.
''' </summary>
Public Class Form_bod_na_profile

    Dim mouse_clicked_on_track_bar As Boolean = False

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Form_bod_na_profile_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The Form1 call runs before KRESLIC, so the redraw sees whatever that call changed.
        Form1.ZRUS_INSTRUKCIU_BOD_NA_PROFILE()
        Form1.KRESLIC()

    End Sub

    Private Sub Form_bod_na_profile_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Does nothing until a profile is defined. It recomputes from the current NumericUpDown1
    ''' value, updates the three length labels, replaces the marker and redraws.
    ''' </summary>
    Sub OBNOV_INSTRUKCIU_BOD_NA_PROFILE()

        If (Form1.FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY) Then
            Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK = Form1.BOD_NA_PROFILE(Form1.FORMULAR_BOD_NA_PROFILE_PROFIL, NumericUpDown1.Value)
            Label_dlzka_primarneho_profilu.Text = Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.DLZKA_PRIMARNEHO_PROFILU
            Label_dlzka_od_zaciatku_po_bod.Text = Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.DLZKA_PROFILU_OD_ZACIATKU_PO_BOD
            Label_dlzka_od_bodu_po_koniec.Text = Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.DLZKA_PROFILU_OD_BODU_PO_KONIEC

            ' Resizing to (0) leaves exactly one marker and drops any others, so only the current
            ' point is drawn.
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "Index: " & Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.ZNACKA_BODU(0).UHOL = 275.0
            Form1.ZNACKA_BODU(0).BOD = Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.P

            Form1.KRESLIC()

        End If


    End Sub




    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Form1.FORMULAR_LIST_PROFILOV = True

        Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = True
        Form_LIST_PROFILOV.ComboBox1.Items.Clear()
        ' The combo box is rebuilt from scratch, so item positions match UNIVERZALNY_PROFIL
        ' indices.
        For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
            Form_LIST_PROFILOV.ComboBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(i).NAZOV)
        Next
        Dim dest As New Point
        ' Opens the list form 200 px right of and 150 px below this form's top-left corner.
        dest.X = Me.Location.X + 200
        dest.Y = Me.Location.Y + 150
        Form_LIST_PROFILOV.Location = dest
        Form_LIST_PROFILOV.Show()

    End Sub


    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged

        If (Form1.FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY) Then
            ' Checks against the length stored by the previous calculation. For example, with a
            ' length of 80, entering 90 resets the value to 40. That assignment raises
            ' ValueChanged again, and the nested call takes the Else branch and recalculates.
            If (NumericUpDown1.Value > Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.DLZKA_PRIMARNEHO_PROFILU) Then
                MsgBox("Nije možne už pridať. Bod mimo profil!")
                NumericUpDown1.Value = Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.DLZKA_PRIMARNEHO_PROFILU / 2
                TrackBar1.Enabled = False
                TrackBar1.Value = NumericUpDown1.Value
                TrackBar1.Enabled = True


            Else

                ' The value must fall between TrackBar1's Minimum and Maximum, or this assignment
                ' throws.
                TrackBar1.Value = NumericUpDown1.Value
                OBNOV_INSTRUKCIU_BOD_NA_PROFILE()
            End If


        End If


    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If (Form1.FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY) Then
            Dim bod As Form1.B = Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.P

        End If




    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll

        ' Goes through NumericUpDown1 so its ValueChanged handler does the range check and the
        ' recalculation.
        If (Form1.FORMULAR_BOD_NA_PROFILE And Form1.FORMULAR_BOD_NA_PROFILE_FORMULAR_ZOBRAZENY) Then
            If (Form1.FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY) Then
                NumericUpDown1.Value = Single.Parse(TrackBar1.Value)

            End If


        End If

    End Sub

    Private Sub NumericUpDown1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown1.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If (Form1.FORMULAR_BOD_NA_PROFILE And Form1.FORMULAR_BOD_NA_PROFILE_FORMULAR_ZOBRAZENY And Form1.FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY) Then
            ' Grows the array by one and puts the start-to-point part into the new last slot.
            ' Repeated clicks add duplicates with the same fixed name.
            ReDim Preserve Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
            Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1) = Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU
            Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = "VLOZENY_PROFIL_OD_START_PO_BOD"


        Else

            MsgBox("Nieje definovany profil!")


        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If (Form1.FORMULAR_BOD_NA_PROFILE And Form1.FORMULAR_BOD_NA_PROFILE_FORMULAR_ZOBRAZENY And Form1.FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY) Then
            ' Same as Button4, but appends the point-to-end part.
            ReDim Preserve Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
            Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1) = Form1.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.UPRAVENY_PROFIL_OD_BODU_DO_KONCA
            Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = "VLOZENY_PROFIL_BODU_PO_KONIEC"


        Else

            MsgBox("Nieje definovany profil!")


        End If
    End Sub
End Class
