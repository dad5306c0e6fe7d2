''' <summary>
''' Lets the user set parameters for a toolpath computed by Form1.ZAREZAT_PO_SPIRALE_A_ROZIST,
''' recomputes it and redraws whenever an input changes, and can save the result as a new named
''' profile in Form1. All state is shared through public fields on Form1. Three flags gate the work:
''' the form-active flag, the form-shown flag and the centre-point-defined flag. The centre point
''' itself is only read here. Input flows from the controls into parameter structures, then into the
''' Form1 computation, whose result is stored in a Form1 field. Button2 then reads that stored
''' result. Closing the form clears all of these shared fields.
''' </summary>
Public Class Form_zarezat_po_spirale_a_rozist

    Private Sub Form_zarezat_po_spirale_a_rozist_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Every shared field this form depends on is reset here. After closing, recomputation and
        ' saving stay disabled until the fields are set again. The point and result become
        ' Nothing, so a stale result cannot be saved.
        Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST = False
        Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU = Nothing
        Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY = False
        Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_VYSTUP = Nothing

    End Sub

    ''' <summary>
    ''' Each KeyPress handler sends its args through Form1's shared key filter. Reassigning e
    ''' changes only this local copy, so any effect on the control must come from changes the filter
    ''' makes to the args object itself.
    ''' </summary>
    Private Sub NumericUpDown_priemer_nastroja_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_nastroja.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_start_uhol_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_uhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_prejazd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_start_hlbka_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_hlbka_zaberu_spiraly_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_hlbka_zaberu_spiraly.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_zaber_ap_spirala_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_zaber_ap_spirala.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_vonkajsi_priemer_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_vonkajsi_priemer.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_rozstup_zaberov_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_rozstup_zaberov.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_segmentov_na_jeden_obeh_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_segmentov_na_jeden_obeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Builds the full parameter set from the controls, runs the Form1 computation, stores its
    ''' output and redraws. It runs only when both form flags and the centre-point flag are True;
    ''' otherwise it does nothing, and any earlier output is left untouched.
    ''' </summary>
    Public Sub OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()

        ' Both conditions are always evaluated because And does not short-circuit; this is
        ' harmless because they are plain field reads.
        If (Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST = True) And (Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_FORMULAR_ZOBRAZENY = True) Then
            If Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY = True Then

                Dim vysky_hlbky As Form1.VYSKY_HLBKY
                ' Depth and height settings go into the first structure; each NumericUpDown.Value
                ' is a Decimal converted to the field's type on assignment.
                vysky_hlbky.PREJAZD = NumericUpDown_prejazd.Value
                vysky_hlbky.START_Z = NumericUpDown_start_hlbka.Value
                vysky_hlbky.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
                vysky_hlbky.UBYTOK_NA_ZABER = NumericUpDown_hlbka_zaberu_spiraly.Value
                Dim parametre_post_zar_a_roz As Form1.OSTATNE_PARAMETRE_ZAREZANIA

                ' The centre point is copied from the shared Form1 field, not from a control on
                ' this form.
                parametre_post_zar_a_roz.ST_P = Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU
                parametre_post_zar_a_roz.D_NASTROJ = NumericUpDown_priemer_nastroja.Value
                parametre_post_zar_a_roz.VELKY_PRIEMER_OTVORU = NumericUpDown_vonkajsi_priemer.Value
                ' The direction is a single boolean taken from this radio button; switching to the
                ' other radio button unchecks this one, which raises its CheckedChanged and
                ' triggers a recompute.
                parametre_post_zar_a_roz.SMER_HOD_RUC = RadioButton_SMER_HOD_RUC.Checked
                parametre_post_zar_a_roz.START_UHOL = NumericUpDown_start_uhol.Value
                parametre_post_zar_a_roz.ROZSTEC_ROZCHADZANIA = NumericUpDown_rozstup_zaberov.Value
                parametre_post_zar_a_roz.PERCENTO_POLOMERU_FR_PRE_ZAREZANIE = NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.Value
                parametre_post_zar_a_roz.SEGMENTOV_NA_OBEH = NumericUpDown_segmentov_na_jeden_obeh.Value
                parametre_post_zar_a_roz.VYBEH_NA_KONCI_OD_STENY = NumericUpDown_vybeh.Value


                ' The two partial structures are combined into the single argument that the
                ' computation takes.
                Dim par As Form1.PARAMETRE_ZAREZAT_A_ROZIST_PO_SPIRALE
                par.VH = vysky_hlbky
                par.OPZ = parametre_post_zar_a_roz

                ' The result is kept in Form1 so that Button2 can later save POLE_OBJEKTOV_PROFILU
                ' from it; KRESLIC then redraws the main form.
                Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_VYSTUP = Form1.ZAREZAT_PO_SPIRALE_A_ROZIST(par)
                Form1.KRESLIC()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every ValueChanged handler below recomputes in full, so each single edit or spin step reruns
    ''' the whole computation and redraw.
    ''' </summary>
    Private Sub NumericUpDown_priemer_nastroja_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub NumericUpDown_start_uhol_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_start_uhol.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub NumericUpDown_prejazd_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_prejazd.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub NumericUpDown_start_hlbka_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_start_hlbka.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub NumericUpDown_hlbka_zaberu_spiraly_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_hlbka_zaberu_spiraly.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub NumericUpDown_zaber_ap_spirala_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_zaber_ap_spirala.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub NumericUpDown_vonkajsi_priemer_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_vonkajsi_priemer.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub NumericUpDown_rozstup_zaberov_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_rozstup_zaberov.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub NumericUpDown_segmentov_na_jeden_obeh_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDown_segmentov_na_jeden_obeh.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    ''' <summary>
    ''' Only the defined flag is cleared; the stored centre point and the last output stay.
    ''' Recomputation stops until the flag is set True again.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY = False
    End Sub

    Private Sub Form_zarezat_po_spirale_a_rozist_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    ''' <summary>
    ''' Fires both when this button becomes checked and when it becomes unchecked, so either
    ''' direction change recomputes.
    ''' </summary>
    Private Sub RadioButton_SMER_HOD_RUC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_SMER_HOD_RUC.CheckedChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Closing raises FormClosing, which resets the shared Form1 state.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves only when every guard passes, including a valid result (LEGITIMITA) and a ticked
    ''' checkbox; if any guard fails, the click does nothing and shows no message.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If (Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST = True) And (Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_FORMULAR_ZOBRAZENY = True) Then
            If (Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY = True) Then
                If (Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_VYSTUP.LEGITIMITA = True) Then
                    If CheckBox_tvorit_profil.Checked = True Then
                        Dim nazov_profilu As String = TextBox1.Text
                        ' Rejects the save if any existing profile has exactly this name. For
                        ' example, with profiles "A" and "B", typing "B" shows the message and
                        ' exits while the form stays open.
                        For i As Integer = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                            If Form1.UNIVERZALNY_PROFIL(i).NAZOV = nazov_profilu Then
                                MsgBox("Profil s týmto názvom už existuje!" & Environment.NewLine & Environment.NewLine & "Zvoľte iný náozv!")
                                Exit Sub
                            End If
                        Next
                        ' Starts from an empty profile with the chosen name, puts in the computed
                        ' object array, adds it to Form1 and then closes, which clears the shared
                        ' state.
                        Dim pom As Form1.UNIVERZALNY_PROFIL_STR = Form1.PRAZDNY_PROFIL(nazov_profilu)
                        pom.POLE_OBJEKTOV = Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_VYSTUP.POLE_OBJEKTOV_PROFILU
                        Form1.PRIDAJ_UNIVERZLNY_PROFIL(pom, pom.NAZOV)
                        Me.Close()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub CheckBox_tvorit_profil_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_tvorit_profil.CheckedChanged
        ' The name box is editable only while the checkbox is ticked, matching the checkbox
        ' requirement in Button2.
        If CheckBox_tvorit_profil.Checked = True Then
            TextBox1.Enabled = True
        Else
            TextBox1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The wall run-out value feeds VYBEH_NA_KONCI_OD_STENY, so changing it recomputes like the
    ''' other inputs.
    ''' </summary>
    Private Sub NumericUpDown_vybeh_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_vybeh.ValueChanged
        OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
    End Sub

    Private Sub RadioButton_PROTISMER_HOD_RUC_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_PROTISMER_HOD_RUC.CheckedChanged

    End Sub

End Class
