''' <summary>
''' Dialog that builds a POLOTOVAR entry and either stores it in Form1's shared arrays or adds only
''' its outline to the drawing. Each control change calls AKTUALIZUJ_POLOTOVAR, which gathers the
''' inputs into a PARAMETRE_POLOTOVARU, passes them to Form1.VYPOCITAJ_POLOTOVAR, keeps both inputs
''' and result in Form1.FORMULAR_OPERACIA_POLOTOVAR_P and redraws. The OK handler then commits that
''' working value. In add mode it is appended, and in edit mode it is written over
''' FORMULAR_OPERACIA_POLOTOVAR_UPRAVA_INDEX. When the geometry-only checkbox is ticked, only four
''' outline lines and a centre marker are added. The mode comes from Form1 flags that this form
''' reads but never sets, and every close calls Form1.ZRUS_VSETKY_INSTRUKCIE.
''' </summary>
Public Class Form_POLOTOVAR
    ''' <summary>
    ''' True while the name text box has focus. AKTUALIZUJ_POLOTOVAR then leaves focus where it is
    ''' instead of moving it to the OK button, so typing a name is not interrupted after each
    ''' keystroke.
    ''' </summary>
    Dim EDITUJEM_TEXT_BOX_NAZOV As Boolean = False
    ''' <summary>
    ''' Commits the working value FORMULAR_OPERACIA_POLOTOVAR_P and closes. A duplicate name shows a
    ''' message and returns early, keeping the dialog open. The geometry-only branch further down is
    ''' tested separately from FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK, so it uses whatever P
    ''' holds.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_polotovar_ok.Click
        If Form1.FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = True Then
            If CheckBox_nevytvarat_polotovar_iba_geometriu.Checked = False Then

                If Form1.FORMULAR_OPERACIA_POLOTOVAR_UPRAVA = True Then
                    ' Names must be unique. Every entry except the one being edited is compared
                    ' with the text box, so an edited entry may keep its own name.
                    For a As Integer = 0 To Form1.POLOTOVAR.Length - 1
                        If a = Form1.FORMULAR_OPERACIA_POLOTOVAR_UPRAVA_INDEX Then

                        Else
                            If Form1.POLOTOVAR(a).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU = TextBox_polotovar_nazov.Text Then
                                MsgBox(Form1.PREKLAD_FORMUALR_POLOTOAVAR_MSG_TENTO_NAZOV_UZ_EXISTUJE)
                                Return
                            End If
                        End If
                    Next

                    ' The stored name comes from P, which AKTUALIZUJ_POLOTOVAR filled from the
                    ' text box. Unlike add mode, the name is not copied again here.
                    Form1.POLOTOVAR(Form1.FORMULAR_OPERACIA_POLOTOVAR_UPRAVA_INDEX) = Form1.FORMULAR_OPERACIA_POLOTOVAR_P
                    ' Every POSTUP operation with code 100 whose RETAZEC(0) equals
                    ' FORMULAR_OPERACIA_POLOTOVAR_RETAZEC_STAREHO is given the entry's current
                    ' name. For example, if that string holds A and the entry is now called B,
                    ' each matching RETAZEC(0) becomes B.
                    For p As Integer = 0 To Form1.POSTUP.Length - 1
                        For a As Integer = 0 To Form1.POSTUP(p).OPERACIE_FREZA.Length - 1

                            If Form1.POSTUP(p).OPERACIE_FREZA(a).OPERACIA = 100 Then
                                If Form1.POSTUP(p).OPERACIE_FREZA(a).RETAZEC(0) = Form1.FORMULAR_OPERACIA_POLOTOVAR_RETAZEC_STAREHO Then
                                    Form1.POSTUP(p).OPERACIE_FREZA(a).RETAZEC(0) = Form1.POLOTOVAR(Form1.FORMULAR_OPERACIA_POLOTOVAR_UPRAVA_INDEX).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU
                                End If
                            End If

                        Next
                    Next


                    ' The POSTUP list box is rebuilt only when both flags are True, so that the
                    ' list shows the renamed references.
                    If Form1.FORMULAR_POSTUP And Form1.FORMULAR_POSTUP_ZOBRAZENY Then
                        Form1.OBNOV_LISTBOX_POSTUP()
                    End If
                End If

                If Form1.FORMULAR_OPERACIA_POLOTOVAR_UPRAVA = False Then

                    For i As Integer = 0 To Form1.POLOTOVAR.Length - 1
                        If Form1.POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU = TextBox_polotovar_nazov.Text Then
                            MsgBox(Form1.PREKLAD_FORMUALR_POLOTOAVAR_MSG_TENTO_NAZOV_UZ_EXISTUJE)
                            Return
                        End If
                    Next


                    ' Grows the array by one while keeping existing entries, then fills the new
                    ' last slot. The name is set from the text box after P is copied in.
                    ReDim Preserve Form1.POLOTOVAR(Form1.POLOTOVAR.Length - 1 + 1)
                    Form1.POLOTOVAR(Form1.POLOTOVAR.Length - 1) = Form1.FORMULAR_OPERACIA_POLOTOVAR_P
                    Form1.POLOTOVAR(Form1.POLOTOVAR.Length - 1).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU = TextBox_polotovar_nazov.Text


                End If

            End If
        End If

        ' Geometry-only mode stores no POLOTOVAR entry. It copies P's four transformed outline
        ' lines into separate drawing lines instead.
        If CheckBox_nevytvarat_polotovar_iba_geometriu.Checked = True Then


            Dim TMP_CEL_L_POLOTOVADU(0 To 3) As Form1.USECKA
            TMP_CEL_L_POLOTOVADU(0) = Form1.FORMULAR_OPERACIA_POLOTOVAR_P.VYSTUPNE_PARAMETRE_POLOTOVARU.LINE_A_TRANS
            TMP_CEL_L_POLOTOVADU(1) = Form1.FORMULAR_OPERACIA_POLOTOVAR_P.VYSTUPNE_PARAMETRE_POLOTOVARU.LINE_B_TRANS
            TMP_CEL_L_POLOTOVADU(2) = Form1.FORMULAR_OPERACIA_POLOTOVAR_P.VYSTUPNE_PARAMETRE_POLOTOVARU.LINE_C_TRANS
            TMP_CEL_L_POLOTOVADU(3) = Form1.FORMULAR_OPERACIA_POLOTOVAR_P.VYSTUPNE_PARAMETRE_POLOTOVARU.LINE_D_TRANS

            For i As Integer = 0 To TMP_CEL_L_POLOTOVADU.Length - 1
                TMP_CEL_L_POLOTOVADU(i).FARBA = Color.Red
                TMP_CEL_L_POLOTOVADU(i).Hrubka_Ciary = 1
                TMP_CEL_L_POLOTOVADU(i).Typ_Ciary = Drawing2D.DashStyle.Solid
                ' Each copied line gets its own ID from GENEROVANE_NAHODNE_OSEMIESTNE_CISLO, since
                ' the lines are later added by ID.
                TMP_CEL_L_POLOTOVADU(i).ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
            Next


            Dim BOD_G_STRED As Form1.B
            BOD_G_STRED.Popis = Form1.PREKLAD_FORMUALR_POLOTOAVAR_GEOMETRICKY_STRED_POLOTOVARU
            Dim PR_T_DOCASNA As Form1.USECKA
            PR_T_DOCASNA.Nazov = "L_PRE_STRED"

            PR_T_DOCASNA.X1 = Form1.PARAMETER_L_STRED_PRIAMKY(TMP_CEL_L_POLOTOVADU(0)).X
            PR_T_DOCASNA.Y1 = Form1.PARAMETER_L_STRED_PRIAMKY(TMP_CEL_L_POLOTOVADU(0)).Y

            PR_T_DOCASNA.X2 = Form1.PARAMETER_L_STRED_PRIAMKY(TMP_CEL_L_POLOTOVADU(2)).X
            PR_T_DOCASNA.Y2 = Form1.PARAMETER_L_STRED_PRIAMKY(TMP_CEL_L_POLOTOVADU(2)).Y


            BOD_G_STRED.X = Form1.PARAMETER_L_STRED_PRIAMKY(PR_T_DOCASNA).X
            BOD_G_STRED.Y = Form1.PARAMETER_L_STRED_PRIAMKY(PR_T_DOCASNA).Y

            BOD_G_STRED.FARBA = Color.Red

            Dim TP_TMP_BOD_POLOTOVAR_ZNACKA_G_STRED(0) As Form1.B
            TP_TMP_BOD_POLOTOVAR_ZNACKA_G_STRED(0) = BOD_G_STRED

            ' ReDim Preserve to upper bound 0 leaves ZNACKA_BODU with exactly one element and
            ' drops any others. That element is then overwritten with the centre point, its label,
            ' angle 45 and radius 150.
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).BOD = BOD_G_STRED
            Form1.ZNACKA_BODU(0).KOMENTAR = BOD_G_STRED.Popis
            Form1.ZNACKA_BODU(0).UHOL = 45.0
            Form1.ZNACKA_BODU(0).RADIUS = 150

            For i As Integer = 0 To TMP_CEL_L_POLOTOVADU.Length - 1
                ' & binds more loosely than +, so i + 1 is evaluated first. i = 0 gives the
                ' translated text followed by a space and 1, and the last line gets 4.
                TMP_CEL_L_POLOTOVADU(i).Nazov = Form1.PREKLAD_FORMUALR_POLOTOAVAR_GEOMETRIA_POLOTOVARU & " " & i + 1
            Next

            ' The four lines and the one-element point array go to Form1 with the IDs assigned
            ' above.
            Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(TMP_CEL_L_POLOTOVADU)
            Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(TP_TMP_BOD_POLOTOVAR_ZNACKA_G_STRED)

        End If

        ' Closing raises FormClosed, which cleans up on this path just as it does for Cancel and
        ' Escape.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the working value from the controls and redraws; every value-change handler calls
    ''' it. It stops without changes when FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK is False or
    ''' no zero point is selected. The add and edit branches are identical, so any change must be
    ''' made in both.
    ''' </summary>
    Sub AKTUALIZUJ_POLOTOVAR()


        If Form1.FORMULAR_OPERACIA_POLOTOVAR_UPRAVA = False Then
            If Form1.FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = False Then
                Return
            End If


            ' SelectedIndex -1 means no zero point is chosen. Indexing NULOVY_BOD with it would
            ' fail, so a message is shown instead.
            If ComboBox_NUL_BOD.SelectedIndex = -1 Then
                MsgBox("Vyber nulový bod!")
                Return
            End If


            Dim POL As Form1.PARAMETRE_POLOTOVARU

            POL.NAZOV_POLOTOVARU = TextBox_polotovar_nazov.Text
            POL.NAZOV_NUL_BODU = Form1.NULOVY_BOD(ComboBox_NUL_BOD.SelectedIndex).NAZOV


            ' NAZOV_PROFILU stays Nothing when there are no profiles.
            POL.NAZOV_PROFILU = Nothing

            ' Length - 1 = -1 means UNIVERZALNY_PROFIL is empty, so the profile option is switched
            ' off and the incremental one forced on. Changing these radio buttons raises their
            ' CheckedChanged handlers, which re-enter this method before it continues.
            If (Form1.UNIVERZALNY_PROFIL.Length - 1) = -1 Then
                RadioButton_pridavkom_ku_profilu.Checked = False
                RadioButton_inkrementalne_ku_nul_bodu.Checked = True
            Else
                POL.NAZOV_PROFILU = Form1.UNIVERZALNY_PROFIL(ComboBox_profily.SelectedIndex).NAZOV
            End If



            ' The second test overrides the first, so TYP is simply the negation of the
            ' incremental button. If the incremental button is checked, TYP is False; otherwise it
            ' is True, whatever the profile button shows.
            Dim UROVEN_PROFIL_NUL_BOD_TRUE As Boolean
            If RadioButton_pridavkom_ku_profilu.Checked = True Then
                UROVEN_PROFIL_NUL_BOD_TRUE = True
            Else
                UROVEN_PROFIL_NUL_BOD_TRUE = False
            End If


            If RadioButton_inkrementalne_ku_nul_bodu.Checked = True Then
                UROVEN_PROFIL_NUL_BOD_TRUE = False
            Else
                UROVEN_PROFIL_NUL_BOD_TRUE = True
            End If
            POL.TYP = UROVEN_PROFIL_NUL_BOD_TRUE

            ' Both the TYP_TRUE and TYP_FALSE value sets are copied whatever TYP is, so switching
            ' mode keeps the other set's values in POL.
            POL.TYP_TRUE_PRIDAVOK_X = NumericUpDown_profil_x.Value
            POL.TYP_TRUE_PRIDAVOK_Y = NumericUpDown_profil_y.Value

            POL.TYP_FALSE_PARAMETER_X1 = NumericUpDown_nul_bod_x1.Value
            POL.TYP_FALSE_PARAMETER_Y1 = NumericUpDown_nul_bod_y1.Value

            POL.TYP_FALSE_PARAMETER_X2 = NumericUpDown_nul_bod_x2.Value
            POL.TYP_FALSE_PARAMETER_Y2 = NumericUpDown_nul_bod_y2.Value


            POL.PRIDAVOK_HORNY_Z = NumericUpDown_horny_z.Value
            POL.PRIDAVOK_SPODNY_Z = NumericUpDown_dolny_z.Value


            ' The output is computed from POL before P's inputs are replaced, and KRESLIC then
            ' redraws with the updated P.
            Form1.FORMULAR_OPERACIA_POLOTOVAR_P.VYSTUPNE_PARAMETRE_POLOTOVARU = Form1.VYPOCITAJ_POLOTOVAR(POL)
            Form1.FORMULAR_OPERACIA_POLOTOVAR_P.VSTUPNE_PARAMETRE_POLOTOVARU = POL
            Form1.KRESLIC()
        End If


        ' Edit mode repeats the add-mode steps exactly and writes to the same working value P.
        If Form1.FORMULAR_OPERACIA_POLOTOVAR_UPRAVA = True Then
            If Form1.FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = False Then
                Return
            End If


            If ComboBox_NUL_BOD.SelectedIndex = -1 Then
                MsgBox("Vyber nulový bod!")
                Return
            End If


            Dim POL As Form1.PARAMETRE_POLOTOVARU

            POL.NAZOV_POLOTOVARU = TextBox_polotovar_nazov.Text
            POL.NAZOV_NUL_BODU = Form1.NULOVY_BOD(ComboBox_NUL_BOD.SelectedIndex).NAZOV


            POL.NAZOV_PROFILU = Nothing

            If (Form1.UNIVERZALNY_PROFIL.Length - 1) = -1 Then
                RadioButton_pridavkom_ku_profilu.Checked = False
                RadioButton_inkrementalne_ku_nul_bodu.Checked = True
            Else
                POL.NAZOV_PROFILU = Form1.UNIVERZALNY_PROFIL(ComboBox_profily.SelectedIndex).NAZOV
            End If



            Dim UROVEN_PROFIL_NUL_BOD_TRUE As Boolean
            If RadioButton_pridavkom_ku_profilu.Checked = True Then
                UROVEN_PROFIL_NUL_BOD_TRUE = True
            Else
                UROVEN_PROFIL_NUL_BOD_TRUE = False
            End If


            If RadioButton_inkrementalne_ku_nul_bodu.Checked = True Then
                UROVEN_PROFIL_NUL_BOD_TRUE = False
            Else
                UROVEN_PROFIL_NUL_BOD_TRUE = True
            End If
            POL.TYP = UROVEN_PROFIL_NUL_BOD_TRUE

            POL.TYP_TRUE_PRIDAVOK_X = NumericUpDown_profil_x.Value
            POL.TYP_TRUE_PRIDAVOK_Y = NumericUpDown_profil_y.Value

            POL.TYP_FALSE_PARAMETER_X1 = NumericUpDown_nul_bod_x1.Value
            POL.TYP_FALSE_PARAMETER_Y1 = NumericUpDown_nul_bod_y1.Value

            POL.TYP_FALSE_PARAMETER_X2 = NumericUpDown_nul_bod_x2.Value
            POL.TYP_FALSE_PARAMETER_Y2 = NumericUpDown_nul_bod_y2.Value


            POL.PRIDAVOK_HORNY_Z = NumericUpDown_horny_z.Value
            POL.PRIDAVOK_SPODNY_Z = NumericUpDown_dolny_z.Value


            Form1.FORMULAR_OPERACIA_POLOTOVAR_P.VYSTUPNE_PARAMETRE_POLOTOVARU = Form1.VYPOCITAJ_POLOTOVAR(POL)
            Form1.FORMULAR_OPERACIA_POLOTOVAR_P.VSTUPNE_PARAMETRE_POLOTOVARU = POL
            Form1.KRESLIC()
        End If


        ' Moving focus to OK lets Enter confirm the dialog. It is skipped while the name box is
        ' being edited, because TextChanged calls this method on every keystroke.
        If EDITUJEM_TEXT_BOX_NAZOV = False Then
            Button_polotovar_ok.Select()
        End If



    End Sub

    Private Sub Form_NASTROJ_POLOTOVAR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler and the ones below it recompute the preview whenever a control value changes.
    ''' </summary>
    Private Sub ComboBox_NUL_BOD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_NUL_BOD.SelectedIndexChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub ComboBox_profily_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_profily.SelectedIndexChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub NumericUpDown_profil_x_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_profil_x.ValueChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub NumericUpDown_profil_y_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_profil_y.ValueChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub RadioButton_pridavkom_ku_profilu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_pridavkom_ku_profilu.CheckedChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub RadioButton_inkrementalne_ku_nul_bodu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_inkrementalne_ku_nul_bodu.CheckedChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub NumericUpDown_nul_bod_x1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nul_bod_x1.ValueChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub NumericUpDown_nul_bod_y1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nul_bod_y1.ValueChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub NumericUpDown_nul_bod_x2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nul_bod_x2.ValueChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub NumericUpDown_nul_bod_y2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nul_bod_y2.ValueChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub NumericUpDown_horny_z_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_horny_z.ValueChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub NumericUpDown_dolny_z_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dolny_z.ValueChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub Form_NASTROJ_POLOTOVAR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown handler see Escape before the focused control does.
        KeyPreview = True
    End Sub


    Private Sub NumericUpDown_profil_x_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_profil_x.KeyPress
        ' The shared filter works on the args object it receives. Assigning its result to e only
        ' changes this local reference, so only changes the filter makes to that object affect the
        ' keystroke.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_profil_y_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_profil_y.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nul_bod_x1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nul_bod_x1.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nul_bod_y1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nul_bod_y1.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nul_bod_x2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nul_bod_x2.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nul_bod_y2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nul_bod_y2.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_horny_z_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_horny_z.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_dolny_z_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dolny_z.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' The name feeds POL.NAZOV_POLOTOVARU, so each edit rebuilds P. This keeps P's name current
    ''' for the edit-mode commit, which does not read the text box itself.
    ''' </summary>
    Private Sub TextBox_polotovar_nazov_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_polotovar_nazov.TextChanged
        AKTUALIZUJ_POLOTOVAR()
    End Sub

    Private Sub TextBox_polotovar_nazov_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_polotovar_nazov.Enter
        EDITUJEM_TEXT_BOX_NAZOV = True
    End Sub

    Private Sub TextBox_polotovar_nazov_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_polotovar_nazov.Leave
        EDITUJEM_TEXT_BOX_NAZOV = False
    End Sub

    ''' <summary>
    ''' Enter ends name editing and moves focus to OK without recomputing anything.
    ''' </summary>
    Private Sub TextBox_polotovar_nazov_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_polotovar_nazov.KeyDown
        If e.KeyCode = Keys.Enter Then
            EDITUJEM_TEXT_BOX_NAZOV = False
            Button_polotovar_ok.Select()
        End If
    End Sub

    Private Sub Form_POLOTOVAR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub TextBox_polotovar_nazov_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_polotovar_nazov.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub Form_POLOTOVAR_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Called on every close, whether or not anything was committed.
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub
End Class
