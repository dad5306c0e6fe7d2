''' <summary>
''' Edits the parameters of a spiral path and previews the result, keeping all working state in
''' shared fields on Form1. Changing any parameter control calls OBNOV_SPIRALU, which asks
''' Form1.SPIRALA for the circles only while the dialog is flagged active and shown and a center
''' point is defined. A legitimate result is stored in FORMULAR_SPIRALA_VYSTUP, then the label and
''' point-marker arrays are rebuilt and the drawing is redrawn. Button3 commits the stored output:
''' it can first create a uniquely named profile, then restyles the circles, appends them to Form1's
''' circles and closes. Closing by any route clears the spiral flags, the start point and the stored
''' output.
''' </summary>
Public Class Form_draha_spirala
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After this reset, OBNOV_SPIRALU and Button3 do nothing until Form1 sets the spiral flags
    ''' again, so a reopened dialog never works on an old center or an old output.
    ''' </summary>
    Private Sub Form_draha_spirala_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_SPIRALA = False
        Form1.FORMULAR_SPIRALA_ZOBRAZENY = False
        Form1.FORMULAR_SPIRALA_START_BOD_DEFINOVANY = False
        Form1.FORMULAR_SPIRALA_START_BOD = Nothing
        Form1.FORMULAR_SPIRALA_VYSTUP = Nothing
    End Sub

    ''' <summary>
    ''' Stredovy bod sa urci nanovo: kym nie je definovany, klik do vykresu ponuka body v kontexte
    ''' STRED_DRAHA_SPIRALA (Form1.KONTEXT_BODU_KLIKOM) a vybraty sa stane stredom spiraly.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only the flag is cleared: the previous start point and stored output stay in place until
        ' a new center replaces them, and OBNOV_SPIRALU skips all work in the meantime.
        Form1.FORMULAR_SPIRALA_START_BOD_DEFINOVANY = False
    End Sub

    Private Sub Form_draha_spirala_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Shared refresh for every parameter control. Every call recomputes the spiral from the
    ''' current control values rather than adjusting the last result.
    ''' </summary>
    Public Sub OBNOV_SPIRALU()
        If Form1.FORMULAR_SPIRALA = True And Form1.FORMULAR_SPIRALA_ZOBRAZENY = True Then
            If Form1.FORMULAR_SPIRALA_START_BOD_DEFINOVANY = True Then

                Dim Vystup As Form1.SPIRALA_VYSTUP
                Dim SMER_HOD_RUC As Boolean = False
                If Me.RadioButton_SMER_HOD_RUC.Checked = True Then
                    SMER_HOD_RUC = True
                Else
                    SMER_HOD_RUC = False
                End If

                ' The two direction radio buttons reduce to one Boolean, and the Decimal values of
                ' the numeric boxes are converted to the Double and Integer arguments that SPIRALA
                ' takes.
                Vystup = Form1.SPIRALA(Form1.FORMULAR_SPIRALA_START_BOD, Convert.ToDouble(Me.NumericUpDown_vnutorny_priemer.Value), Convert.ToDouble(Me.NumericUpDown_vonkajsi_priemer.Value), Convert.ToDouble(Me.NumericUpDown_start_uhol.Value), Convert.ToInt32(Me.NumericUpDown_segmentov_na_jeden_obeh.Value), Convert.ToDouble(Me.NumericUpDown_rozstup_zaberov.Value), SMER_HOD_RUC, Me.CheckBox_interny_obvod.Checked, Me.CheckBox_spirala.Checked, Me.CheckBox_vonkajsi_obvod.Checked)


                ' When the result is not legitimate, the previous stored output and markers are
                ' left untouched and only the redraw below runs.
                If Vystup.LEGITIMITA = True Then
                    Form1.FORMULAR_SPIRALA_VYSTUP = Vystup 'NOVY VYSTUP JE PRIRADENY

                    ' ReDim to upper bound -1 empties the label array before it is rebuilt, so
                    ' labels from an earlier preview never pile up.
                    ReDim Preserve Form1.ZNACKA_POPIS(-1)

                    Dim Stred_spirala As Form1.B
                    ' Each circle gets one label, whose text is its index, placed at the circle's
                    ' center. For example, three circles give the labels "0", "1" and "2".
                    For a = 0 To Vystup.KRUZNICE.Length - 1
                        Stred_spirala = Form1.PARAMETER_C_CENTER_P(Vystup.KRUZNICE(a))

                        ' The array grows by one on each pass, so the new slot is always the last
                        ' index. With two labels already present, the length becomes 3 and index 2
                        ' is filled.
                        ReDim Preserve Form1.ZNACKA_POPIS(Form1.ZNACKA_POPIS.Length - 1 + 1)

                        Form1.ZNACKA_POPIS(Form1.ZNACKA_POPIS.Length - 1).POPIS = CStr(a)
                        Form1.ZNACKA_POPIS(Form1.ZNACKA_POPIS.Length - 1).POZICIA = Stred_spirala

                    Next

                    ' Upper bound -1 + 3 = 2 gives exactly three markers: the center, the start
                    ' point and the end point. Any longer marker array is cut down to these three.
                    ReDim Preserve Form1.ZNACKA_BODU(-1 + 3)

                    Form1.ZNACKA_BODU(0).BOD = Form1.FORMULAR_SPIRALA_START_BOD
                    Form1.ZNACKA_BODU(0).KOMENTAR = "STRED_SPIRALY"
                    ' Each refresh gives every marker a new random angle with a fixed radius of
                    ' 150.
                    Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360()
                    Form1.ZNACKA_BODU(0).RADIUS = 150

                    Form1.ZNACKA_BODU(1).BOD = Vystup.STARTOVACI_BOD
                    Form1.ZNACKA_BODU(1).KOMENTAR = "STARTOVACI_BOD"
                    Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360()
                    Form1.ZNACKA_BODU(1).RADIUS = 150

                    Form1.ZNACKA_BODU(2).BOD = Vystup.KONCOVY_BOD
                    Form1.ZNACKA_BODU(2).KOMENTAR = "KONCOVY_BOD"
                    Form1.ZNACKA_BODU(2).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360()
                    Form1.ZNACKA_BODU(2).RADIUS = 150

                End If

                ' The redraw runs whenever a center is defined, even when the new result was
                ' rejected.
                Form1.KRESLIC()

            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler and the other value-change and checked-change handlers below all trigger the
    ''' same refresh, so the preview follows every edit.
    ''' </summary>
    Private Sub NumericUpDown_segmentov_na_jeden_obeh_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_segmentov_na_jeden_obeh.ValueChanged
        OBNOV_SPIRALU()
    End Sub

    Private Sub NumericUpDown_rozstup_zaberov_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_rozstup_zaberov.ValueChanged
        OBNOV_SPIRALU()
    End Sub

    Private Sub NumericUpDown_vonkajsi_priemer_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_vonkajsi_priemer.ValueChanged
        OBNOV_SPIRALU()
    End Sub

    Private Sub NumericUpDown_vnutorny_priemer_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_vnutorny_priemer.ValueChanged
        OBNOV_SPIRALU()
    End Sub

    Private Sub NumericUpDown_start_uhol_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_start_uhol.ValueChanged
        OBNOV_SPIRALU()
    End Sub


    ''' <summary>
    ''' Commits only when the dialog is active, a center is defined and the stored output is
    ''' legitimate. Any failure leaves the dialog open.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Form1.FORMULAR_SPIRALA = True And Form1.FORMULAR_SPIRALA_ZOBRAZENY = True Then
            If Form1.FORMULAR_SPIRALA_START_BOD_DEFINOVANY = True Then
                If Form1.FORMULAR_SPIRALA_VYSTUP.LEGITIMITA = True Then
                    ' When no output type is selected, nothing is committed and the dialog stays
                    ' open.
                    If Me.CheckBox_interny_obvod.Checked = False And Me.CheckBox_spirala.Checked = False And Me.CheckBox_vonkajsi_obvod.Checked = False Then
                        MsgBox("Nieje vystup! Vyberťe typ vystupu [vnutorna obluky],[spirala] alebo [vonkajsie obluky]!")
                    Else
                        If Me.CheckBox_tvorit_profil.Checked = True Then

                            Dim Nazov As String = Me.TextBox1.Text

                            ' A duplicate name ends the whole commit with Exit Sub, so neither a
                            ' profile nor circles are added and the user can pick another name.
                            For a = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                                If Form1.UNIVERZALNY_PROFIL(a).NAZOV = Nazov Then
                                    '' tak nenazov nemoze byt profila s rovnakym nazvom
                                    MsgBox("Profil s týmto názvom už existuje!" & Environment.NewLine & Environment.NewLine & "Zvoľte iný náozv!")
                                    Exit Sub
                                End If
                            Next

                            Dim PROFIL As Form1.UNIVERZALNY_PROFIL_STR
                            ' The profile is built from the stored output before the circles are
                            ' restyled, so it sees them as they were previewed.
                            PROFIL = Form1.PROFIL_ZO_SPIRALY(Form1.FORMULAR_SPIRALA_VYSTUP, Me.TextBox1.Text, False)

                            'tu sa ulozi profil do pola univerzalnych profilov

                            Form1.PRIDAJ_UNIVERZLNY_PROFIL(PROFIL, PROFIL.NAZOV)

                        End If

                        '' prefarbenie vystupu obvodu 

                        Dim Vystup() As Form1.KRUH = Form1.FORMULAR_SPIRALA_VYSTUP.KRUZNICE

                        For a = 0 To Vystup.Length - 1
                            Vystup(a).farba_ciary = Color.LimeGreen
                            Vystup(a).hrubka_ciary = 1
                            Vystup(a).typ_ciary = Drawing2D.DashStyle.Solid
                        Next

                        '' pripoj kruznice do zoznamu 

                        Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(Vystup)

                        ' Closing runs FormClosing, which clears the stored output, but only after
                        ' the circles have been handed to Form1.
                        Me.Close()
                    End If
                Else

                    MsgBox("Chyba vystupu!" & Environment.NewLine & Environment.NewLine & "Skontrolujte vstupné parametre!")

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every numeric box sends its keystrokes through the same Form1 helper, so they all accept the
    ''' same input.
    ''' </summary>
    Private Sub NumericUpDown_start_uhol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_start_uhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_vnutorny_priemer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_vnutorny_priemer.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_vonkajsi_priemer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_vonkajsi_priemer.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_rozstup_zaberov_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_rozstup_zaberov.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_segmentov_na_jeden_obeh_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_segmentov_na_jeden_obeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub RadioButton_SMER_HOD_RUC_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_SMER_HOD_RUC.CheckedChanged
        OBNOV_SPIRALU()
    End Sub

    ''' <summary>
    ''' Switching direction fires CheckedChanged on both radio buttons, so the spiral is recomputed
    ''' twice for one click.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        OBNOV_SPIRALU()
    End Sub

    Private Sub CheckBox_interny_obvod_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_interny_obvod.CheckedChanged
        OBNOV_SPIRALU()
    End Sub

    Private Sub CheckBox_spirala_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_spirala.CheckedChanged
        OBNOV_SPIRALU()
    End Sub

    Private Sub CheckBox_vonkajsi_obvod_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_vonkajsi_obvod.CheckedChanged
        OBNOV_SPIRALU()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_tvorit_profil.CheckedChanged
        ' The name box is usable only when a profile is to be created. Its text is read only when
        ' Button3 commits.
        If Me.CheckBox_tvorit_profil.Checked = True Then
            Me.TextBox1.Enabled = True
        Else
            Me.TextBox1.Enabled = False
        End If
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub
End Class
