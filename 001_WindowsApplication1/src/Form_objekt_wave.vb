''' <summary>
''' Builds a wave object as a live preview from a line segment stored in Form1 and the settings on
''' this dialog, and can save the result as a new named profile. Every option or numeric change
''' calls OBNOV_INSTRUKCIU_OBJEKT_WAVE, which rebuilds the object through Form1.OBJEKT_WAVE and
''' redraws. Form1 holds the shared state: two flags for this dialog, a flag that says the input
''' segment is set, the segment itself and the last output. All three flags must be true before a
''' preview is computed or a confirmation is accepted. Closing the dialog clears that state.
''' </summary>
Public Class Form_objekt_wave
    ''' <summary>
    ''' Handles CheckBox_nabeh_plynulo. Like the other option handlers below, it only triggers a
    ''' recompute of the preview.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_nabeh_plynulo.CheckedChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clearing both dialog flags makes OBNOV_INSTRUKCIU_OBJEKT_WAVE and Button2_Click do nothing
    ''' until the flags are set again. The segment and output are replaced with empty structures so
    ''' that no stale result is kept. ReDim with upper bound -1 leaves MINI_SIPKA as an empty array.
    ''' </summary>
    Private Sub Form_objekt_wave_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_OBJEKT_WAVE = False
        Form1.FORMULAR_OBJEKT_WAVE_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA = False
        Form1.FORMULAR_OBJEKT_WAVE_VSTUPNA_L = New Form1.USECKA
        Form1.FORMULAR_OBJEKT_WAVE_VYSTUP = New Form1.OBJEKT_WAVE_STR
        ReDim Preserve Form1.MINI_SIPKA(-1)
    End Sub

    ''' <summary>
    ''' Shows "?" for both endpoints and marks the segment as undefined. Until that flag is true
    ''' again, previews and confirmation are skipped, while the dialog stays open.
    ''' </summary>
    Private Sub Button_smerovy_vektor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_smerovy_vektor.Click
        Label_X1.Text = "?"
        Label_Y1.Text = "?"
        Label_X2.Text = "?"
        Label_Y2.Text = "?"
        Form1.FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA = False
    End Sub

    Private Sub NumericUpDown_priemer_nastroja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    ''' <summary>
    ''' Reads every control each time instead of only the one that changed, so the parameters always
    ''' match the whole dialog. With any of the three flags false it returns without touching the
    ''' stored output.
    ''' </summary>
    Sub OBNOV_INSTRUKCIU_OBJEKT_WAVE()
        If Form1.FORMULAR_OBJEKT_WAVE And Form1.FORMULAR_OBJEKT_WAVE_FORMULAR_ZOBRAZENY Then
            If Form1.FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA Then
                Dim VYSTUP As New Form1.OBJEKT_WAVE_STR
                Dim PARAMETRE_OBJEKTU_WAVE As New Form1.PARAMETRE_OBJEKTU_WAVE_SRT

                PARAMETRE_OBJEKTU_WAVE.PRIEMER_NASTROJA = NumericUpDown_priemer_nastroja.Value
                PARAMETRE_OBJEKTU_WAVE.SIRKA_DRAZKY = NumericUpDown_priemer_wave.Value
                PARAMETRE_OBJEKTU_WAVE.ZO_STREDU_NA_ZACIATOK = CheckBox_zo_stredu_na_zaciatok.Checked

                PARAMETRE_OBJEKTU_WAVE.NABEH_ZAP = CheckBox_nabeh.Checked
                PARAMETRE_OBJEKTU_WAVE.NABEH_PLYNULO = CheckBox_nabeh_plynulo.Checked
                PARAMETRE_OBJEKTU_WAVE.NABEH_PARAMETER1 = NumericUpDown_parameter1_nabeh.Value

                PARAMETRE_OBJEKTU_WAVE.Z_KONCA_DO_STREDU = CheckBox_od_konca_do_stredu.Checked

                PARAMETRE_OBJEKTU_WAVE.VYBEH_ZAP = CheckBox_vybeh.Checked
                PARAMETRE_OBJEKTU_WAVE.VYBEH_PLYNULO = CheckBox_vybeh_plynulo.Checked
                PARAMETRE_OBJEKTU_WAVE.VYBEH_PARAMETER1 = NumericUpDown_parameter1_vybeh.Value

                PARAMETRE_OBJEKTU_WAVE.SMER_HOD_RUC = RadioButton_SMER_HOD_RUC.Checked

                ' The result is stored and drawn whatever its LEGITIMITA is. That flag is checked
                ' only when the user confirms in Button2_Click.
                VYSTUP = Form1.OBJEKT_WAVE(Form1.FORMULAR_OBJEKT_WAVE_VSTUPNA_L, PARAMETRE_OBJEKTU_WAVE)
                Form1.FORMULAR_OBJEKT_WAVE_VYSTUP = VYSTUP
                Form1.KRESLIC()
            End If
        End If
    End Sub

    Private Sub CheckBox_nabeh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_nabeh.CheckedChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    Private Sub CheckBox_vybeh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_vybeh.CheckedChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    Private Sub CheckBox_vybeh_plynulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_vybeh_plynulo.CheckedChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    Private Sub NumericUpDown_priemer_wave_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_wave.ValueChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    Private Sub NumericUpDown_parameter1_nabeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_parameter1_nabeh.ValueChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    Private Sub NumericUpDown_parameter1_vybeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_parameter1_vybeh.ValueChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    Private Sub RadioButton_SMER_HOD_RUC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SMER_HOD_RUC.CheckedChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    Private Sub CheckBox_zo_stredu_na_zaciatok_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_zo_stredu_na_zaciatok.CheckedChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    Private Sub CheckBox_od_konca_do_stredu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_od_konca_do_stredu.CheckedChanged
        OBNOV_INSTRUKCIU_OBJEKT_WAVE()
    End Sub

    ''' <summary>
    ''' Confirms the dialog. If any of the three flags is false, nothing happens and the dialog
    ''' stays open. If the output is not legitimate, no profile is created but the dialog still
    ''' closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Form1.FORMULAR_OBJEKT_WAVE And Form1.FORMULAR_OBJEKT_WAVE_FORMULAR_ZOBRAZENY Then
            If Form1.FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA Then
                If Form1.FORMULAR_OBJEKT_WAVE_VYSTUP.LEGITIMITA = True Then

                    ' A profile is created only when the user asked for one. Otherwise confirming
                    ' just closes the dialog, and the output stays in Form1 until the closing
                    ' handler resets it.
                    If CheckBox_tvorit_profil.Checked Then
                        Dim TEXT_NAZOV_PROFILU As String
                        TEXT_NAZOV_PROFILU = TextBox1.Text 'názve nového profilu

                        ' The name must not match any existing profile name. For example, with
                        ' profiles named "A" and "B", entering "B" shows the message and exits
                        ' before anything is created, and the dialog stays open.
                        For X = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1 'predosla kontrola, či už náhodou daný profil neexistuje. ak áno zobrazia sa userovi dialogové okno s chybou. koniec formulára a  žiadny nový object sa nevytvorí
                            If Form1.UNIVERZALNY_PROFIL(X).NAZOV = TEXT_NAZOV_PROFILU Then
                                MsgBox("Profil s týmto názvom už existuje!" & Environment.NewLine & Environment.NewLine & "Zvoľte iný náozv!")
                                Exit Sub
                            End If
                        Next

                        Dim NOVY_PROFIL As Form1.UNIVERZALNY_PROFIL_STR
                        ' Starts from an empty profile with the chosen name, then puts the wave
                        ' output's object array into it. The profile therefore holds only this one
                        ' generated object.
                        NOVY_PROFIL = Form1.PRAZDNY_PROFIL(TEXT_NAZOV_PROFILU)
                        NOVY_PROFIL.POLE_OBJEKTOV = Form1.FORMULAR_OBJEKT_WAVE_VYSTUP.POLE_OBJEKTOV  'v konečnon dôsledku do profilu sa stane uložené len ten jeden jediný objekt
                        Form1.PRIDAJ_UNIVERZLNY_PROFIL(NOVY_PROFIL, NOVY_PROFIL.NAZOV)

                    End If

                End If
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name box is editable only while profile creation is selected, so the name entered
    ''' matches the checkbox state used in Button2_Click.
    ''' </summary>
    Private Sub CheckBox_tvorit_profil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_tvorit_profil.CheckedChanged
        If CheckBox_tvorit_profil.Checked Then
            TextBox1.Enabled = True
        Else
            TextBox1.Enabled = False
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Key presses in the name box are handed to Form1's shared key-press routine for text
        ' boxes.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

End Class
