Public Class Form_spiralove_zarezanie_Z
    ''' <summary>
    ''' Closing the form raises FormClosing, which clears the shared Form1 state for this preview.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Resets every Form1 flag and value tied to this form, so the main drawing stops treating a
    ''' spiral cut as active or valid. It also discards the stored center point and the last
    ''' computed output.
    ''' </summary>
    Private Sub Form_spiralove_zarezanie_Z_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI = False
        Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_ZOBRAZENY = False
        Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY = False
        Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD = Nothing
        Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP = Nothing
        Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP_LEGITIMITA = False
        ' ReDim Preserve to an upper bound of -1 leaves each marker array with zero elements. This
        ' removes the start and end labels, arrows and point markers from the drawing.
        ReDim Preserve Form1.ZNACKA_POPIS(-1)
        ReDim Preserve Form1.MINI_SIPKA(-1)
        ReDim Preserve Form1.ZNACKA_BODU(-1)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Marks the center point as undefined. Until Form1 sets the flag again,
        ' OBNOV_SPIRALOVE_ZAREZANIE_V_Z skips the geometry and only redraws. This handler itself
        ' does not trigger a redraw.
        Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY = False
    End Sub

    Private Sub Form_spiralove_zarezanie_Z_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Rebuilds the spiral preview from the current control values. It runs only while Form1
    ''' reports the form both active and shown. The spiral is computed only once a center point is
    ''' defined. Every path ends with Form1.KRESLIC, either early after an empty result or at the
    ''' end.
    ''' </summary>
    Sub OBNOV_SPIRALOVE_ZAREZANIE_V_Z()

        If (Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI And Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_ZOBRAZENY) Then


            If Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY Then

                Dim VYSKY As Form1.VYSKY_HLBKY
                Dim VYSKY_VYSLEDOK As Form1.VYSKY_HLBKY_VYSLEDOK

                ' PREJAZD is placed one unit above the start depth, for example a start depth of 5
                ' gives a PREJAZD of 6.
                VYSKY.PREJAZD = NumericUpDown_start_hlbka.Value + 1
                VYSKY.START_Z = NumericUpDown_start_hlbka.Value
                VYSKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
                VYSKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
                VYSKY.Z_DO_ZABERU = 0

                Dim LEGITIMITA_ZABERU As Form1.LEGITIMITA_UROVNI_Z_STR
                ' Form1 checks the assembled depth settings before any geometry is computed.
                LEGITIMITA_ZABERU = Form1.LEGITIMITA_UROVNI_Z(VYSKY)

                ' The spiral is computed only when the check returns LEGITIMITA true and
                ' ZABER_JE_NULOVY false. Otherwise the output is flagged invalid.
                If LEGITIMITA_ZABERU.LEGITIMITA = True And Form1.LEGITIMITA_UROVNI_Z(VYSKY).ZABER_JE_NULOVY = False Then


                    VYSKY_VYSLEDOK = Form1.VYSKY_A_HLBKY_VYPOCET(VYSKY)

                    Dim SPIRALA() As Form1.OBJEKTY_PROFILU
                    ' Passes the center point, the cut and tool diameters, the depth settings, the
                    ' direction (taken from whether the radio button is checked), the start angle
                    ' and the two center start/end options. Form1 uses these to build the profile
                    ' objects.
                    SPIRALA = Form1.SPIRALOVE_ZAREZANIE_V_Z(Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD, NumericUpDown_priemer_zarezania.Value, NumericUpDown_priemer_nastroja.Value, VYSKY, RadioButton_SMER_HOD_RUC.Checked, NumericUpDown_uhol_zaciatku.Value, CheckBox_s_zaciatkom_v_strede.Checked, CheckBox_s_koncom_v_strede.Checked)

                    Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP = SPIRALA
                    ' An empty array marks the output invalid. The method then redraws and returns
                    ' without touching the labels.
                    Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP_LEGITIMITA = SPIRALA.Length > 0
                    If SPIRALA.Length = 0 Then Form1.KRESLIC() : Exit Sub
                    ' This gives exactly two entries: index 0 labels the start point and index 1
                    ' labels the end point. SPIRALA holds at least one object here.
                    ReDim Preserve Form1.ZNACKA_POPIS(1)
                    ' The first label shows the X, Y and Z values of the first object's start
                    ' point and is placed at that point.
                    Form1.ZNACKA_POPIS(0).POPIS = "Start_px=: " & SPIRALA(0).START_P.X & vbNewLine & "Start_py=: " & SPIRALA(0).START_P.Y & vbNewLine & "Start_pz=: " & SPIRALA(0).START_P_Z_VALUE
                    Form1.ZNACKA_POPIS(0).POZICIA = SPIRALA(0).START_P
                    ' The second label uses the end point of the last object. When there is only
                    ' one object, both labels come from the same object.
                    Form1.ZNACKA_POPIS(1).POPIS = "End_px=: " & SPIRALA(SPIRALA.Length - 1).END_P.X & vbNewLine & "End_py=: " & SPIRALA(SPIRALA.Length - 1).END_P.Y & vbNewLine & "End_pz=: " & SPIRALA(SPIRALA.Length - 1).END_P_Z_VALUE
                    Form1.ZNACKA_POPIS(1).POZICIA = SPIRALA(SPIRALA.Length - 1).END_P

                Else

                    ' The previous output array stays in Form1, but Button2 checks this flag
                    ' before using it, so stale geometry is never added.
                    Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP_LEGITIMITA = False

                End If

            Else

                'slučaj ked nie je definované zarezanie - nie je zvoleny stre zarezania, 

            End If


        Else
        End If

        ' Redraws for every path that did not already return early after an empty result.
        Form1.KRESLIC()

    End Sub


    ''' <summary>
    ''' Every parameter change below recomputes and redraws the preview at once.
    ''' </summary>
    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged
        OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged
        OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_zarezania.ValueChanged
        OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
    End Sub

    Private Sub NumericUpDown_start_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_start_hlbka.ValueChanged
        OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ubytok_na_zaber.ValueChanged
        OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
    End Sub

    Private Sub NumericUpDown_uhol_zaciatku_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_zaciatku.ValueChanged
        OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
    End Sub

    Private Sub RadioButton_SMER_HOD_RUC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SMER_HOD_RUC.CheckedChanged
        OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
    End Sub

    ''' <summary>
    ''' Filtering of keyboard input is handed to the shared Form1 helper. The same pattern is used
    ''' for every numeric field.
    ''' </summary>
    Private Sub NumericUpDown_priemer_nastroja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_nastroja.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_priemer_zarezania_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_zarezania.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_start_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ubytok_na_zaber.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_uhol_zaciatku_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_zaciatku.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Adds the current spiral as a new profile, but only when the form is active, a center point
    ''' is defined and the last computed output is valid.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        If (Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI And Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_ZOBRAZENY) Then
            If Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY Then

                If Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP_LEGITIMITA Then

                    ' Converts the stored object array into a universal profile and adds it under
                    ' a new name that Form1 derives from "ZAREZANIE_PO_SPIRALE". The form then
                    ' closes, which resets the shared state.
                    Form1.PRIDAJ_UNIVERZLNY_PROFIL(Form1.UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV(Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP), Form1.NOVY_NAZOV_PROFILU("ZAREZANIE_PO_SPIRALE"))

                    Me.Close()

                Else

                End If

            Else

                ' Shown only when no center point is defined. An invalid output with a defined
                ' point is ignored without any message.
                MsgBox("Nelegitimne zarezanie chyba vstupnych parametrov!")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggling either center option changes the path's start or end, so the preview is recomputed.
    ''' </summary>
    Private Sub CheckBox_s_zaciatkom_v_strede_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_s_zaciatkom_v_strede.CheckedChanged
        OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
    End Sub

    Private Sub CheckBox_s_koncom_v_strede_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_s_koncom_v_strede.CheckedChanged
        OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
    End Sub
End Class
