''' <summary>
''' Lets the user pick one point from a list of candidate points found around a canvas click, and
''' hands the chosen point to whichever tool asked for it. The shared mode string
''' Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU selects the receiving tool: the OK handler compares
''' it with a fixed series of mode names, writes the point into that tool's fields on Form1,
''' refreshes the tool's form and closes. Changing the selection marks the highlighted point on the
''' canvas, and plain clicks on a row give live previews in the drawing modes before OK commits
''' them. Candidates are read from Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE using the list
''' row index, so that array and the list rows must stay in the same order. Closing the dialog hands
''' cleanup back to one of Form1's cancel routines.
''' </summary>
Public Class Form_detekovane_klikom

    ''' <summary>
    ''' Commits the highlighted point to the tool named by the mode string. The blocks are tested
    ''' from top to bottom, and each one that succeeds closes the dialog and exits, so the first
    ''' matching mode whose form flags are set wins. A block whose flags are False is skipped
    ''' without effect. In the guarded blocks an empty selection shows a message and also falls
    ''' through, until the bare selection check before the drawing blocks ends the handler with the
    ''' dialog still open.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button_ok.Click
        ' REFERENCNY BOD ZMENY MIERKY
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "REFERENCNY_BOD_ZMENY_MIERKY" Then
            ' VB's And does not short-circuit, so both flags are always evaluated. Both must be
            ' True, meaning the scale tool is active and its form is shown, or this block does
            ' nothing and control moves on to the next mode test.
            If Form1.FORMULAR_ZMENA_MIERKY And Form1.FORMULAR_ZMENA_MIERKY_FORMULAR_ZOBRAZENY Then
                ' -1 means no row is highlighted. The user is told, nothing is stored, and because
                ' this block does not exit, control continues through the later tests, which
                ' cannot match the same mode string.
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    ' The selected row index is used directly as the index into the candidate
                    ' array. This relies on the list having been filled in the same order as that
                    ' array.
                    Form1.FORMULAR_ZMENA_MIERKY_POCIATOK = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_ZMENA_MIERKY_POCIATOK_DEFINOVANY = True
                    ' Coordinates go to the labels by implicit number-to-text conversion with no
                    ' rounding, unlike the grid and shift blocks below, which format to three
                    ' decimals.
                    Form_SCALE.Label_X.Text = Form1.FORMULAR_ZMENA_MIERKY_POCIATOK.X
                    Form_SCALE.Label_Y.Text = Form1.FORMULAR_ZMENA_MIERKY_POCIATOK.Y
                    Form_SCALE.Button_definuj_bod.BackColor = Color.LimeGreen 'znac ze je definovany bod
                    ' The refresh runs only after the origin and its defined flag are set, so the
                    ' scale preview reads the new point rather than the previous one.
                    Form_SCALE.AKTUALIZUJ_ZMENA_MIERKY()
                    ' Emptying the mode string ends this request, so a later dialog or a repeated
                    ' OK cannot fall into this block again with stale intent.
                    Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = ""
                    Me.Close() ' zatvor formular
                    Exit Sub
                End If
            End If
        End If

        ' UMIESTNENIE GRIDU
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "UMIESTNENIE_GRIDU_BOD" Then
            ' Besides the grid tool being active, the grid form must have raised its define-point
            ' flag. This block clears that flag again below, so each grid pick needs a fresh
            ' request from the grid form.
            If Form1.FORMULAR_GRID_SETTING And Form1.FORMULAR_GRID_SETTING_BOD_DEFINUJ Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Form1.FORMULAR_GRID_SETTING_BOD = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_GRID_SETTING_BOD_DEFINOVANY = True
                    ' FormatNumber with 3 gives three decimals in the current culture's style, for
                    ' example 1234.5 becomes "1,234.500" under en-US settings.
                    Form_GRID_SETTING.Label_x_grid_pociatok.Text = FormatNumber(Form1.FORMULAR_GRID_SETTING_BOD.X, 3)
                    Form_GRID_SETTING.Label_y_grid_pociatok.Text = FormatNumber(Form1.FORMULAR_GRID_SETTING_BOD.Y, 3)
                    Form_GRID_SETTING.Button_zvolit_pociatok.BackColor = Color.LimeGreen 'znac ze je definovany bod
                    ' The grid preview is redrawn after the labels and the defined flag are
                    ' updated, so it uses the new origin.
                    Form_GRID_SETTING.AKTUALIZUJ_NAHLAD_GRIDU()
                    Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = ""
                    ' Dropping the define flag means a second OK for the same mode string fails
                    ' the outer condition and is ignored until the grid form asks again.
                    Form1.FORMULAR_GRID_SETTING_BOD_DEFINUJ = False
                    Me.Close() ' zatvor formular
                    Exit Sub
                End If
            End If
        End If

        ' POSUNUTIE POCIATOK
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "FORM_POSUNUTIE_POCIATOK" Then
            ' The origin and the target of the shift share the same active and shown flags. Which
            ' of the two points is filled depends only on the mode string, not on what is already
            ' defined.
            If Form1.FORMULAR_POSUNUTIE And Form1.FORMULAR_POSUNUTIE_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Form1.FORMULAR_POSUNUTIE_POCIATOK = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_POSUNUTIE_POCIATOK_DEFINOVANY = True
                    ' The define flag for the origin is cleared while the defined flag is set.
                    ' This pair tells the shift form the pick is finished and its result is valid.
                    Form1.FORMULAR_POSUNUTIE_POCIATOK_DEFINUJ = False
                    ' Both coordinates go into one label, for example "X=10.000 Y=-2.500", each
                    ' rounded to three decimals.
                    Form_POSUN.Label_pociatok_sur.Text = "X=" & FormatNumber(Form1.FORMULAR_POSUNUTIE_POCIATOK.X, 3) & " Y=" & FormatNumber(Form1.FORMULAR_POSUNUTIE_POCIATOK.Y, 3)
                    Form_POSUN.Panel_pociatok.BackgroundImage = Form1.IKONA_ZACHYT_BOD_OK 'znac ze je definovany bod
                    ' The shift is recalculated after either point arrives, so it always works
                    ' with whichever of origin and target are currently defined.
                    Form_POSUN.AKTUALIZUJ_POSUN()
                    Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = ""
                    Me.Close() ' zatvor formular
                    Exit Sub
                End If
            End If
        End If

        ' POSUNUTIE CIEL
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "FORM_POSUNUTIE_CIEL" Then
            If Form1.FORMULAR_POSUNUTIE And Form1.FORMULAR_POSUNUTIE_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    ' Same steps as the origin block, writing the target fields instead. Keeping
                    ' the two blocks parallel lets the user pick the points in either order.
                    Form1.FORMULAR_POSUNUTIE_CIEL = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_POSUNUTIE_CIEL_DEFINOVANY = True
                    Form1.FORMULAR_POSUNUTIE_CIEL_DEFINUJ = False
                    Form_POSUN.Label_ciel_sur.Text = "X=" & FormatNumber(Form1.FORMULAR_POSUNUTIE_CIEL.X, 3) & " Y=" & FormatNumber(Form1.FORMULAR_POSUNUTIE_CIEL.Y, 3)
                    Form_POSUN.Panel_ciel.BackgroundImage = Form1.IKONA_ZACHYT_BOD_OK 'znac ze je definovany bod
                    Form_POSUN.AKTUALIZUJ_POSUN()
                    Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = ""
                    Me.Close() ' zatvor formular
                    Exit Sub
                End If
            End If
        End If

        ' MANUALNE STANOVENIE REFERENCNEJ NULY >>>
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "REDEFINE_REFERENE_POIN_ON_MANUAL_DEFINE" Then
            ' This request comes from the coordinate point dialog while it is defining its origin.
            ' The flag checked here is the one that dialog's closing cleanup resets to False.
            If Form1.FORMULAR_DEFINICA_BODU_DEFINICIA_POCIATKU Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    ' The same picked point is stored twice, as the click point and as its backup
                    ' copy, and both are flagged defined. Later code can then restore the click
                    ' point from the backup.
                    Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                    Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA_DEFINOVANY = True
                    ' Green marks the button as holding a defined point. The closing handler
                    ' restores the system control color when the dialog is dismissed in
                    ' keyboard-dialog mode.
                    Form_coordinate_point_dialog.Button_definuj_bod.BackColor = Color.Green 'znac ze je definovany bod
                    Form_coordinate_point_dialog.AKTUALIZUJ_NAHLAD_BOD()
                    Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = ""
                    Me.Close() ' zatvor formular
                    Exit Sub
                End If
            End If
        End If

        ' NUL BOD STANOVENIE >>>
        'ak nula bod
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "NUL_BOD_POCIATOK" Then
            'fAZA 0
            If Form1.DEFINICIA_NULOVEHO_BODU_FAZA = 0 Then
                ' Phase 0 takes the origin of the zero point and moves to phase 1. Because it
                ' exits right away, one OK never runs the phase 1 block below, and the direction
                ' needs a second pick in a new dialog.
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Form1.DEFINICIA_NULOVEHO_BODU_POCIATOK = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.DEFINICIA_NULOVEHO_BODU_POCIATOK_DEFINOVANY = True
                    Form_NULOVY_BOD.Panel1.BackgroundImage = Form1.DEF_NUL_POINT_POCIATOK_ON
                    Form1.DEFINICIA_NULOVEHO_BODU_FAZA = 1
                    ' The raw doubles are concatenated without formatting, so the label shows as
                    ' many digits as the default conversion produces, for example "X=: 12.5 Y=:
                    ' 3".
                    Form_NULOVY_BOD.Label_POCIATOK_COOR.Text = "X=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X & " Y=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y
                    Me.Close()
                    Exit Sub
                End If
            End If
            'fAZA 1
            If Form1.DEFINICIA_NULOVEHO_BODU_FAZA = 1 Then
                ' Phase 1 takes the direction point and moves to phase 2. In phase 2 neither block
                ' matches, so further picks for this mode string are ignored until the phase is
                ' reset elsewhere.
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Form1.DEFINICIA_NULOVEHO_BODU_SMER = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY = True
                    Form_NULOVY_BOD.Panel2.BackgroundImage = Form1.DEF_NUL_POINT_SMER_ON
                    Form1.DEFINICIA_NULOVEHO_BODU_FAZA = 2
                    ' Clearing the partial flag together with setting the full defined flag
                    ' records that the direction is now completely known.
                    Form1.DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY_CIASTOCNE = False
                    Form_NULOVY_BOD.Label_SMER_COOR.Text = "X=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X & " Y=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        'START AKTIVITA KRUZNICA START_BODOM_A_STREDOM
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRUZNICA_START_BODOM_A_STREDOM" Then
            ' Circle by start point and center is a two-step pick driven by the two defined flags.
            ' If both points are already defined, neither step matches and the OK does nothing
            ' here.
            If Form1.FORMULAR_C_START_BODOM_A_STREDOM And Form1.FORMULAR_C_START_BODOM_A_STREDOM_FORMULAR_ZOBRAZENY Then
                'Volba bodu start 
                If Not Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY And Not Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY Then
                    ' First step: neither point is defined yet, so the chosen row becomes the
                    ' start point.
                    If ListBox1.SelectedIndex = -1 Then
                        MsgBox("Nieje ziaden vybraný bod!")
                    Else
                        Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                        Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY = True
                        Form_obluk_start_bodom_a_stredom.LABEL_STP.Text = "X=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X & " Y=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y
                        Me.Close()
                        Exit Sub
                    End If
                End If

                'Volba stred bod 
                If Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY And Not Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY Then
                    ' Second step: the start point exists and the center does not, so the chosen
                    ' row becomes the center.
                    If ListBox1.SelectedIndex = -1 Then
                        MsgBox("Nieje ziaden vybraný bod!")
                    Else
                        Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                        Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY = True
                        Form_obluk_start_bodom_a_stredom.LABEL_CENTER_C.Text = "X=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X & " Y=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y

                        ' The shared marker array is resized to exactly two entries, indices 0 and
                        ' 1. This replaces the single highlight marker that selection changes keep
                        ' at index 0, so both chosen points are annotated on the canvas.
                        ReDim Preserve Form1.ZNACKA_BODU(0 To 1)
                        With Form1.ZNACKA_BODU(0)
                            .BOD = Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD
                            .KOMENTAR = "START BOD"
                            ' Both markers use radius 150 and angle 315. The selection highlight
                            ' uses angle 135, which keeps the two kinds of marker from being
                            ' placed the same way.
                            .RADIUS = 150
                            .UHOL = 315
                        End With
                        With Form1.ZNACKA_BODU(1)
                            .BOD = Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD
                            .KOMENTAR = "STRED BOD"
                            .RADIUS = 150
                            .UHOL = 315
                        End With

                        ' The instruction text is refreshed after both points and markers are in
                        ' place, so it can move on to the next input.
                        Form_obluk_start_bodom_a_stredom.OBNOV_INSTRUKCIU_KRUZNCA_START_BODOM_A_STREDOM()
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' END AKTIVITA KRUZNICA START_BODOM_A_STREDOM ====================

        ' DRAHA SPIRALA STRED BOD >>>
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "STRED_DRAHA_SPIRALA" Then
            ' The spiral takes only its center, stored in the start-point field. Once that is
            ' defined, further OKs for this mode string do nothing until the spiral form clears
            ' the flag.
            If Form1.FORMULAR_SPIRALA And Form1.FORMULAR_SPIRALA_ZOBRAZENY Then
                If Not Form1.FORMULAR_SPIRALA_START_BOD_DEFINOVANY Then
                    If ListBox1.SelectedIndex = -1 Then
                        MsgBox("Nieje ziaden vybraný bod!")
                    Else
                        Form1.FORMULAR_SPIRALA_START_BOD = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                        Form1.FORMULAR_SPIRALA_START_BOD_DEFINOVANY = True
                        Form_draha_spirala.Button1.BackColor = Color.Green
                        ' The spiral is rebuilt from the new center before the dialog closes.
                        Form_draha_spirala.OBNOV_SPIRALU()
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' C_3_bodmi obluk START_BOD >>>
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "C_TROMA_BODMI_NA_OBLUKU_B_A" Then
            ' Three-point circle, point A. Each of the three points has its own mode name and
            ' defined flag, so the user can pick them in any order, and a point already defined is
            ' not overwritten.
            If Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU And Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_FORMULAR_ZOBRAZENY Then
                If Not Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD_DEFINOVANY Then
                    If ListBox1.SelectedIndex = -1 Then
                        MsgBox("Nieje ziaden vybraný bod!")
                    Else
                        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                        Form_kruznica_troma_bodmi_na_obluku.Label_a_x.Text = FormatNumber(Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD.X, 3)
                        Form_kruznica_troma_bodmi_na_obluku.Label_a_y.Text = FormatNumber(Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD.Y, 3)
                        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD_DEFINOVANY = True
                        Form_kruznica_troma_bodmi_na_obluku.Button_B_A.BackColor = Color.Green
                        ' The circle is recalculated after every single point, so the form shows
                        ' partial progress until all three points are defined.
                        Form_kruznica_troma_bodmi_na_obluku.OBNOV_K_TROMA_BODMI_NA_OBLUKU()
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' C_3_bodmi obluk STRED_BOD >>>
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "C_TROMA_BODMI_NA_OBLUKU_B_B" Then
            ' Point B follows the same rules as point A, writing its own fields, labels and
            ' button.
            If Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU And Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_FORMULAR_ZOBRAZENY Then
                If Not Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD_DEFINOVANY Then
                    If ListBox1.SelectedIndex = -1 Then
                        MsgBox("Nieje ziaden vybraný bod!")
                    Else
                        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                        Form_kruznica_troma_bodmi_na_obluku.Label_b_x.Text = FormatNumber(Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD.X, 3)
                        Form_kruznica_troma_bodmi_na_obluku.Label_b_y.Text = FormatNumber(Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD.Y, 3)
                        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD_DEFINOVANY = True
                        Form_kruznica_troma_bodmi_na_obluku.Button_B_B.BackColor = Color.Green
                        Form_kruznica_troma_bodmi_na_obluku.OBNOV_K_TROMA_BODMI_NA_OBLUKU()
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' C_3_bodmi obluk =C=  END_BOD >>>
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "C_TROMA_BODMI_NA_OBLUKU_B_C" Then
            ' Point C follows the same rules, completing the set of three points the circle is
            ' computed from.
            If Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU And Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_FORMULAR_ZOBRAZENY Then
                If Not Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD_DEFINOVANY Then
                    If ListBox1.SelectedIndex = -1 Then
                        MsgBox("Nieje ziaden vybraný bod!")
                    Else
                        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                        Form_kruznica_troma_bodmi_na_obluku.Label_c_x.Text = FormatNumber(Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD.X, 3)
                        Form_kruznica_troma_bodmi_na_obluku.Label_c_y.Text = FormatNumber(Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD.Y, 3)
                        Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD_DEFINOVANY = True
                        Form_kruznica_troma_bodmi_na_obluku.Button_B_C.BackColor = Color.Green
                        Form_kruznica_troma_bodmi_na_obluku.OBNOV_K_TROMA_BODMI_NA_OBLUKU()
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' STRED_ZAREZANIE_PO_SROBOVICI_Z >>>
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "STRED_ZAREZANIE_PO_SROBOVICI_Z" Then
            ' Plunging along a helix in Z takes one center point. Once that point is defined, this
            ' block ignores further picks until the form resets the flag.
            If Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI And Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_ZOBRAZENY Then
                If Not Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY Then
                    If ListBox1.SelectedIndex = -1 Then
                        MsgBox("Nieje ziaden vybraný bod!")
                    Else
                        Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                        ' Coordinates are shown rounded to three decimals, while the stored point
                        ' keeps full precision.
                        Form_spiralove_zarezanie_Z.Label_sur_x.Text = FormatNumber(Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD.X, 3)
                        Form_spiralove_zarezanie_Z.Label_sur_y.Text = FormatNumber(Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD.Y, 3)
                        Form1.FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY = True
                        Form_spiralove_zarezanie_Z.Button1.BackColor = Color.Green
                        Form_spiralove_zarezanie_Z.OBNOV_SPIRALOVE_ZAREZANIE_V_Z()
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' STRED_ZAREZANIE_PO_SROBOVICI_Z_A_ROZIST >>>
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "STRED_ZAREZANIE_PO_SROBOVICI_Z_A_ROZIST" Then
            ' Same single-center pattern for plunging along a spiral and widening, using that
            ' tool's own flags, labels and refresh routine.
            If Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST And Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_FORMULAR_ZOBRAZENY Then
                If Not Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY Then
                    If ListBox1.SelectedIndex = -1 Then
                        MsgBox("Nieje ziaden vybraný bod!")
                    Else
                        Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                        Form_zarezat_po_spirale_a_rozist.Label_sur_x.Text = FormatNumber(Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU.X, 3)
                        Form_zarezat_po_spirale_a_rozist.Label_sur_y.Text = FormatNumber(Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU.Y, 3)
                        Form1.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY = True
                        Form_zarezat_po_spirale_a_rozist.Button1.BackColor = Color.Green
                        Form_zarezat_po_spirale_a_rozist.OBNOV_INSTRUKCIU_ZAREZAT_A_ROZIST()
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If

        '   AKTIVITA  =S=   STRED_ZAVITU_OPERACIA_FREZOVAT_ZAVIT
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "STRED_ZAVITU_OPERACIA_FREZOVAT_ZAVIT" Then
            ' Thread milling collects any number of thread centers instead of a single point. Each
            ' OK appends one new center to the list after a duplicate check.
            If Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT And Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim q1 As Form1.B
                    q1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    ' kontrola opakovania sa
                    Dim q2 As Form1.B
                    Dim q3 As Boolean
                    ' With an empty array, Length - 1 is -1, so the loop runs zero times and the
                    ' first center is always accepted. The array must be allocated, even if empty,
                    ' because its Length is read.
                    For i = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED.Length - 1
                        q2 = Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(i)
                        ' A candidate counts as a repeat when the comparison routine, given a
                        ' tolerance of 0.001, reports it as matching a stored center.
                        q3 = Form1.BODY_POROVNAJ_CI_SU_V_TOLERNACII(q1, q2, 0.001)
                        If q3 Then
                            ' On a repeat the user is told and the dialog closes without changing
                            ' the list.
                            MsgBox("Tento stred závitu už je vložený!")
                            Me.Close()
                            Exit Sub
                        End If
                    Next
                    ' skopíruj na dodanie daľšej pamäte
                    ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED(0 To (Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED.Length - 1) + 1)
                    Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED((Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED.Length - 1)) = q1
                    ' The thread form rebuilds its instruction from the updated list.
                    Form_OPERACIE_FR_ZAVIT.OBNOV_INSTRUKCIU_FREZOVAT_ZAVIT()
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        '  AKTIVITA  =V=    NAVRTAVANIE
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "NAVRTAVANIE" Then
            ' Spot drilling uses the same append-with-duplicate-check pattern as thread milling,
            ' on its own point array, and refreshes its own list box afterwards.
            If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE And Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim m1 As Form1.B
                    m1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    ' kontrola opakovania sa
                    Dim m2 As Form1.B
                    Dim m3 As Boolean
                    ' Loops over the existing spot-drilling points. An empty array gives zero
                    ' iterations, so the first point is always accepted.
                    For i = 0 To Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B.Length - 1
                        m2 = Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(i)
                        m3 = Form1.BODY_POROVNAJ_CI_SU_V_TOLERNACII(m1, m2, 0.001)
                        If m3 Then
                            MsgBox("Tento bod vrtania je už vložený!")
                            Me.Close()
                            Exit Sub
                        End If
                    Next
                    ' skopíruj na dodanie daľšej pamäte
                    ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(0 To (Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B.Length - 1) + 1)
                    Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B((Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B.Length - 1)) = m1
                    Form_OPERACIE_NAVRTAT.OBNOV_LIST_BOX_NAVRTAVANIE()
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        '  AKTIVITA  =N=    DEGRESIVNE VRTANIE DIER
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "VRTANIE" Then
            ' Pecking drilling uses the same pattern on its own array. Because each tool keeps its
            ' own list, the same hole position can appear in several tools but not twice in one.
            If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER And Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim m1 As Form1.B
                    m1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    ' kontrola opakovania sa
                    Dim m2 As Form1.B
                    Dim m3 As Boolean
                    ' A duplicate within 0.001 of a stored point stops the add and closes the
                    ' dialog.
                    For i = 0 To Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B.Length - 1
                        m2 = Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(i)
                        m3 = Form1.BODY_POROVNAJ_CI_SU_V_TOLERNACII(m1, m2, 0.001)
                        If m3 Then
                            MsgBox("Tento bod vrtania je už vložený!")
                            Me.Close()
                            Exit Sub
                        End If
                    Next
                    ' skopíruj na dodanie daľšej pamäte
                    ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(0 To (Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B.Length - 1) + 1)
                    Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B((Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B.Length - 1)) = m1
                    Form_OPERACIE_DEGRESIVNE_VRTAT.OBNOV_LIST_BOX_DEGRESIVNE_VRTAT()
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        '  AKTIVITA  =N=    ZAVITOVANIE
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "ZAVITOVANIE" Then
            ' Tapping uses the same append pattern, with its own message text and list refresh.
            If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE And Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim m1 As Form1.B
                    m1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    ' kontrola opakovania sa
                    Dim m2 As Form1.B
                    Dim m3 As Boolean
                    ' Each stored tapping point is compared with the candidate, and the first
                    ' match ends the handler.
                    For i = 0 To Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B.Length - 1
                        m2 = Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(i)
                        m3 = Form1.BODY_POROVNAJ_CI_SU_V_TOLERNACII(m1, m2, 0.001)
                        If m3 Then
                            MsgBox("Tento bod zavitovania je už vložený!")
                            Me.Close()
                            Exit Sub
                        End If
                    Next
                    ' skopíruj na dodanie daľšej pamäte
                    ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(0 To (Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B.Length - 1) + 1)
                    Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B((Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B.Length - 1)) = m1
                    Form_OPERACIE_ZAVITOVAT.OBNOV_LIST_BOX_ZAVITOVAT()
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        '   AKTIVITA PRIAMKOVA KOTA PRIAMKA PRIMARNA
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_PRIAMKOVA_PRIMARNY" Then
            ' Linear dimension between two points, primary point. The dimension blocks share one
            ' shape: store the point, mark it defined, clear its define-request flag, show the
            ' point text, close, then refresh the dimension.
            If Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY And Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINUJ = False
                    ' RETAZEC_BODU turns the point into the text shown in the dimension form.
                    Form_KOTA_DVA_BODY.Label_PRIMARNY_BOD.Text = Form1.RETAZEC_BODU(i1)
                    ' In the dimension blocks the dialog closes before the dimension is refreshed,
                    ' the reverse of the tool blocks above. Keep this order in mind if the closing
                    ' cleanup and the refresh come to depend on each other.
                    Me.Close()
                    Form_KOTA_DVA_BODY.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        '   AKTIVITA PRIAMKOVA KOTA PRIAMKA SEKUNDARNY
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_PRIAMKOVA_SEKUNDARNY" Then
            ' Secondary point of the linear dimension. It is independent of the primary point, so
            ' the two can be picked in either order.
            If Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY And Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINUJ = False
                    Form_KOTA_DVA_BODY.Label_SEKENDARNY_BOD.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_DVA_BODY.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        '   AKTIVITA PRIAMKOVA KOTA PRIAMKA UMIESTNENIE_KOTY
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_PRIAMKOVA_UMIESTNENIE_KOTY" Then
            ' Placement point of the linear dimension, which gives the position of the dimension
            ' itself rather than one of its endpoints.
            If Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY And Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINUJ = False
                    Form_KOTA_DVA_BODY.Label_UMIESTNENIE_KOTY.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_DVA_BODY.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        '   AKTIVITA OBLUKOVA KOTA KRUZNICA START_BOD
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_OBLUKOVA_START_BOD" Then
            ' Arc dimension start point, using the arc-dimension form's flags and label.
            If Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY And Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_START_BOD_DEFINUJ = False
                    Form_KOTA_OBLUKOVA_KRUZNICA.Label_START_BOD.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_OBLUKOVA_KRUZNICA.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        '   AKTIVITA OBLUKOVA KOTA KRUZNICA UMIESTNENIE_KOTY
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_OBLUKOVA_UMIESTNENIE_KOTY" Then
            ' Arc dimension placement point.
            If Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY And Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_UMIESTNENIE_KOTY_DEFINUJ = False
                    Form_KOTA_OBLUKOVA_KRUZNICA.Label_UMIESTNENIE_KOTY.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_OBLUKOVA_KRUZNICA.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        '  GENERUJ KOTA POLOMER
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_POLOMEROVA_UMIESTNENIE_BOD" Then
            ' Radius dimension placement point. Only the placement is picked here, since no other
            ' point of this dimension is taken from this dialog.
            If Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER And Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINUJ = False
                    Form_KOTA_POLOMEROVA.Label_UMIESTNENIE_KOTY.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_POLOMEROVA.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        '  GENERUJ KOTA PRIEMER
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_PRIEMEROVA_UMIESTNENIE_BOD" Then
            ' Diameter dimension placement point, following the same pattern as the radius
            ' dimension.
            If Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER And Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINUJ = False
                    Form_KOTA_PRIEMEROVA.Label_UMIESTNENIE_KOTY.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_PRIEMEROVA.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        ' ========================================================================================
        '  GENERUJ KOTA UHL DVE_PRIAMKY
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY" Then
            ' Placement point of the angle dimension between two lines.
            If Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL And Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
                    Form_KOTA_DVE_PRIAMKY_UHOL.Label_UMIESTNENIE_KOTY.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_DVE_PRIAMKY_UHOL.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        ' Placement point of the special two-line angle dimension. Its flags and form are separate
        ' from the ordinary angle dimension above.
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_DVE_PRIAMKY_UHOL_SPEC_UMIESTNENIE_KOTY" Then
            If Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL And Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
                    Form_KOTA_DVE_PRIAMKY_SPECIALNA.Label_UMIESTNENIE_KOTY.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_DVE_PRIAMKY_SPECIALNA.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        ' ===============================================================================================
        '   AKTIVITA KOTA PRIAMKA UMIESTNENIE_KOTY
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_PRIAMKA_UMIESTNENIE_KOTY" Then
            ' Placement point of the single-line dimension.
            If Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA And Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINUJ = False
                    Form_KOTA_PRIAMKA.Label_UMIESTNENIE_KOTY.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_PRIAMKA.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If

        ' ================================================================================================
        '   AKTIVITA KOTA DVE SUSTREDNE KRUZNICE UMIESTNENIE_KOTY
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KOTA_DVE_SUSTREDNE_K_UMIESTNENIE_KOTY" Then
            ' Placement point of the dimension between two concentric circles.
            If Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE And Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_FORMULAR_ZOBRAZENY Then
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("Nieje ziaden vybraný bod!")
                Else
                    Dim i1 As Form1.B
                    i1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_BOD = i1
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINOVANY = True
                    Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINUJ = False
                    Form_KOTA_DVE_SUSTREDNE_KRUZNICE.Label_UMIESTNENIE_KOTY.Text = Form1.RETAZEC_BODU(i1)
                    Me.Close()
                    Form_KOTA_DVE_SUSTREDNE_KRUZNICE.AKTUALIZUJ_KOTU()
                    Exit Sub
                End If
            End If
        End If
        ' ========================================================================================================

        ' The drawing branches below read the selected row without their own check, so with no
        ' row selected (an empty list) nothing is applied and the dialog stays open.
        If ListBox1.SelectedIndex = -1 Then Exit Sub

        ' ============= KRESLENIE USECKY NA POZADI ====================
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_USECKY_NX" Then
            ' Length - 1 > 0 means at least two segments exist. The point then becomes both the
            ' start of the newest segment and the end of the previous one, joining them into a
            ' polyline. For example, with 3 segments, index 2 gets X1/Y1 and index 1 gets X2/Y2.
            ' With a single segment only its start is set, and the array must hold at least one
            ' segment.
            If Form1.KRESLENIE_USECKY_NX_POLE.Length - 1 > 0 Then
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 1)).X1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 1)).Y1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 2)).X2 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 2)).Y2 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y
            Else
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 1)).X1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 1)).Y1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y
            End If
            ' After storing the point, this block cancels the click instruction itself. It does
            ' not close or exit, so the later tests still run but cannot match this mode string.
            Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()
        End If

        ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
        ' ============= @@@@ KRESLENIE  KRUZNICE  @@@@@ ================

        'KON1
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_KRUZNICE_KROK1" Then
            ' Circle step 1: the picked point becomes the center, and is copied into the start of
            ' the radius segment, the start of the angle segment and the circle's center.
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA.X1 = f1.X
            Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA.Y1 = f1.Y
            Form1.KRESLENIE_KRUZNICE_UHOL.X1 = f1.X
            Form1.KRESLENIE_KRUZNICE_UHOL.Y1 = f1.Y
            Form1.KRESLENIE_KRUZNICE_KRUZNICA.X = f1.X
            Form1.KRESLENIE_KRUZNICE_KRUZNICA.Y = f1.Y
            ' The drawing blocks close without exiting. The following tests compare the unchanged
            ' mode string, so none of them match.
            Me.Close()
        End If

        'KON2
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_KRUZNICE_KROK2" Then
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            ' Circle step 2: the picked point closes both helper segments at the rim.
            Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA.X2 = f1.X
            Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA.Y2 = f1.Y
            Form1.KRESLENIE_KRUZNICE_UHOL.X2 = f1.X
            Form1.KRESLENIE_KRUZNICE_UHOL.Y2 = f1.Y
            ' The radius is the length of the segment from center to rim point. For example,
            ' center (0,0) and point (3,4) give radius 5.
            Form1.KRESLENIE_KRUZNICE_KRUZNICA.Polomer = Form1.DLZKA_USECKY(Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA)
            Me.Close()
        End If

        ' ============= @@@@ @@@@@@ ================
        ' ============= @@@@ KRESLENIE N UHOLNIK @@@@@ ================

        'KON1
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_N_UHOLNIK_KROK1" Then
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            ' Polygon step 1 on OK only stores the center. The click handler, by contrast, also
            ' builds a preview.
            Form1.FORMULAR_N_UHOLNIK_STRED_BOD = f1
            Form1.FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = True
            Me.Close()
        End If

        'KON2
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_N_UHOLNIK_KROK2" Then
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            Form1.FORMULAR_N_UHOLNIK_START_BOD = f1
            Form1.FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = True
            Form1.FORMULAR_N_UHOLNIK_USECKA_START.X2 = f1.X
            Form1.FORMULAR_N_UHOLNIK_USECKA_START.Y2 = f1.Y
            '========================================================
            Form1.FORMULAR_N_UHOLNIK_OBJEKT = Form1.N_HRAN(Form1.FORMULAR_N_UHOLNIK_STRED_BOD, Form1.FORMULAR_N_UHOLNIK_START_BOD, Convert.ToInt32(Form_n_hran.NumericUpDown1.Value), Form1.FORMULAR_N_UHOLNIK_TYP)
            ' Every edge takes the current reference line color, style and thickness, and is named
            ' with the translated polygon name plus its index, such as "<name> 0", "<name> 1" and
            ' so on.
            For i = 0 To Form1.FORMULAR_N_UHOLNIK_OBJEKT.Length - 1
                Form1.FORMULAR_N_UHOLNIK_OBJEKT(i).FARBA = Form1.REFERENCNA_CIARA.FARBA
                Form1.FORMULAR_N_UHOLNIK_OBJEKT(i).Typ_Ciary = Form1.REFERENCNA_CIARA.STYL
                Form1.FORMULAR_N_UHOLNIK_OBJEKT(i).Hrubka_Ciary = Form1.REFERENCNA_CIARA.HRUBKA
                Form1.FORMULAR_N_UHOLNIK_OBJEKT(i).Nazov = Form1.PREKLAD_N_UHOLNIK & " " & i
            Next
            ' The styled edges are appended to the drawing's lines through the routine that
            ' assigns them their IDs.
            Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.FORMULAR_N_UHOLNIK_OBJEKT)
            '==========================================================================================
            If Form_n_hran.CheckBox_interna_k.Checked = True Then
                Dim kru As Form1.KRUH
                With kru
                    .nazov = Form1.PREKLAD_N_UHOLNIK
                    .farba_ciary = Form1.REFERENCNA_CIARA.FARBA
                    .hrubka_ciary = 1
                    .typ_ciary = Drawing2D.DashStyle.Dot
                    ' A start angle of 0 with a 360 degree span makes the arc a complete circle.
                    .START_UHOL = 0
                    .rozstupovy_uhol = 360
                    .X = Form1.FORMULAR_N_UHOLNIK_STRED_BOD.X
                    .Y = Form1.FORMULAR_N_UHOLNIK_STRED_BOD.Y
                    .Polomer = Form1.DLZKA_USECKY(Form1.FORMULAR_N_UHOLNIK_STRED_BOD, Form1.PARAMETER_L_STRED_PRIAMKY(Form1.FORMULAR_N_UHOLNIK_OBJEKT(0)))
                End With
                ' The append routine takes an array, so the single circle is wrapped in a
                ' one-element array.
                Dim kruhy_na_pripojenie(0) As Form1.KRUH
                kruhy_na_pripojenie(0) = kru
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy_na_pripojenie)
            End If
            ' Same as the circle above, but the radius is measured from the center to the X1/Y1
            ' end of edge 0, so it reaches that edge's starting vertex.
            If Form_n_hran.CheckBox_externa_k.Checked = True Then
                Dim kru As Form1.KRUH
                With kru
                    .nazov = Form1.PREKLAD_N_UHOLNIK
                    .farba_ciary = Form1.REFERENCNA_CIARA.FARBA
                    .hrubka_ciary = 1
                    .typ_ciary = Drawing2D.DashStyle.Dot
                    .START_UHOL = 0
                    .rozstupovy_uhol = 360
                    .X = Form1.FORMULAR_N_UHOLNIK_STRED_BOD.X
                    .Y = Form1.FORMULAR_N_UHOLNIK_STRED_BOD.Y
                    .Polomer = Form1.DLZKA_USECKY(Form1.FORMULAR_N_UHOLNIK_STRED_BOD, Form1.PARAMETER_L_X1Y1(Form1.FORMULAR_N_UHOLNIK_OBJEKT(0)))
                End With
                Dim kruhy_na_pripojenie(0) As Form1.KRUH
                kruhy_na_pripojenie(0) = kru
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy_na_pripojenie)
            End If
            '==============================================
            Form1.Panel_n_uholnik.BackgroundImage = Form1.DRAW_N_HRAN_ON
            ' The polygon tool stays active and shown with its legitimacy flag lowered, so the
            ' user can place another polygon while the tool's state is reset below.
            Form1.FORMULAR_N_UHOLNIK = True
            Form1.FORMULAR_N_UHOLNIK_ZOBRAZENY = True
            Form1.FORMULAR_N_UHOLNIK_LEGITIMITA = False
            ' ReDim to upper bound -1 leaves an empty array, which discards the preview edges now
            ' that they have been added to the drawing.
            ReDim Preserve Form1.FORMULAR_N_UHOLNIK_OBJEKT(-1)
            ' Center, start point and start segment are cleared and their flags lowered, so the
            ' next polygon begins from step 1.
            Form1.FORMULAR_N_UHOLNIK_STRED_BOD = Nothing
            Form1.FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = False
            Form1.FORMULAR_N_UHOLNIK_START_BOD = Nothing
            Form1.FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = False
            Form1.FORMULAR_N_UHOLNIK_USECKA_START = Nothing
            Form1.FORMULAR_N_UHOLNIK_USECKA_START_DEFINOVANA = False
            Me.Close()
        End If

        ' @@@@@@@ KONIEC N UHOLNIK ==========

        ' ========================= FORMULAR_PRIPOJIT_SPRITE   ==============================
        ' ============== definicia bodu na vstup do formulara
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "VKLADANIE_SPRITE" Then
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            ' The sprite insertion origin is the picked point, stored in full precision.
            Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK = f1
            ' The direction point is derived from the origin, the constant 20 and the angle
            ' currently set in the sprite form. Changing that angle later needs the direction to
            ' be rebuilt.
            Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.SMER = Form1.BOD_V_ROVINE(Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK, 20, Convert.ToDouble(Form_insert_sprite.NumericUpDown_uhol.Value))
            Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK_DEFINOVANY = True
            ' The labels show the raw coordinates without rounding.
            Form_insert_sprite.Label_X_VALUE.Text = Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK.X
            Form_insert_sprite.Label_Y_VALUE.Text = Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK.Y
            ' The sprite preview is updated from the new origin before the dialog closes.
            Form_insert_sprite.AKTUALIZUJ_VLOZENIE_SPRITE()
            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Highlights the selected candidate on the canvas by making it the only point marker, labelled
    ''' with its Popis code, and then redrawing.
    ''' </summary>
    Public Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex <> -1 Then
            ' ReDim to bound 0 keeps only index 0. This also drops the second marker left by the
            ' circle start-and-center pick.
            ReDim Preserve Form1.ZNACKA_BODU(0)
            With Form1.ZNACKA_BODU(0)
                .BOD = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
                .KOMENTAR = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Popis
                ' Angle 135 and radius 150 set how the highlight marker is drawn, and they differ
                ' from the 315 used for committed circle points.
                .UHOL = 135
                .RADIUS = 150
            End With
            ' The canvas is redrawn immediately so the marker follows the selection.
            Form1.KRESLIC()
        End If
        ' Focus returns to OK after every selection change, so the keyboard can confirm the
        ' highlighted point without moving focus back.
        Button_ok.Select()
    End Sub

    Private Sub Form_detekovane_klikom_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Form_detekovane_klikom_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Applies the translated window title and button text. Selecting row 0 raises
    ''' SelectedIndexChanged, which marks the first candidate. With an empty list nothing is
    ''' selected, and OK then falls into the -1 paths.
    ''' </summary>
    Private Sub Form_detekovane_klikom_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        Me.Text = Form1.PREKLAD_DETEKOVANE_KLIKOM_FORMULAR_NAZOV
        Button_ok.Text = Form1.PREKLAD_DETEKOVANE_KLIKOM_FORMULAR_BUTTON_OK
        If ListBox1.Items.Count > 0 Then Me.ListBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Owner-draws each row: an optional 16x16 icon chosen by the point's Popis code, then the code
    ''' in bold and the X, Y and ID lines beneath it, all shifted 20 px right to leave room for the
    ''' icon.
    ''' </summary>
    Private Sub ListBox1_DrawItem(sender As System.Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        ' An index of -1 arrives when there is no item to paint, so there is nothing to read from
        ' the candidate array.
        If e.Index = -1 Then Exit Sub
        Dim popis As String
        Dim suradnica_x As String
        Dim ID As String

        ' The background is painted first, so selected rows get the system highlight before the
        ' icon and text are drawn over it.
        e.DrawBackground()

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        '===================================================
        '            IKONA     ZNACKA
        '===================================================

        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "L-X1Y1" Then e.Graphics.DrawImage(Form1.IKONA_START_POINT_LINE, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        ' Each Popis code maps to at most one icon. A code outside this set gets no icon, but its
        ' text keeps the same 20 px offset.
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "L-X2Y2" Then e.Graphics.DrawImage(Form1.IKONA_END_POINT_LINE, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "L-CENTER-P" Then e.Graphics.DrawImage(Form1.IKONA_CENTER_LINE_POINT, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "C-ST-P" Then e.Graphics.DrawImage(Form1.IKONA_C_START_POINT, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "C-END-P" Then e.Graphics.DrawImage(Form1.IKONA_C_END_POINT, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "C-CENTER-P" Then e.Graphics.DrawImage(Form1.IKONA_C_CENTER_POINT, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "C-ARC-CENTER" Then e.Graphics.DrawImage(Form1.IKONA_C_CENTER_POINT_ARC, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "INTERSECTION-LL" Then e.Graphics.DrawImage(Form1.IKONA_PRIESECNIK_USECKA, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "INTERSECTION-CC" Then e.Graphics.DrawImage(Form1.IKONA_TWO_C_INTERSECTION_POINT, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "INTERSECTION-CL" Then e.Graphics.DrawImage(Form1.IKONA_PRIESECNIK_USECKA_KRUZNICA, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "NULL-POINT" Then e.Graphics.DrawImage(Form1.NULL_POINT_DETECTED, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)
        If Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis = "PLANE_POINT" Then e.Graphics.DrawImage(Form1.PLANE_POINT_DETECTED, e.Bounds.X + 1, e.Bounds.Y + 1, 16, 16)

        popis = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Popis
        ' Both fonts are created for every row painted and released at the end of the Using block.
        Using pismoPopis As New Font("Courier New", 10, FontStyle.Bold), pismo As New Font("Courier New", 12)
        e.Graphics.DrawString(popis, _
                            pismoPopis, _
                            Brushes.Black, _
                            e.Bounds.X + 20, _
                            e.Bounds.Y + 0)

        ' The text lines sit at offsets 0, 12, 24 and 36 px, so the list's item height must leave
        ' about 48 px per row for all four to show.
        suradnica_x = "X=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).X

        e.Graphics.DrawString(suradnica_x, _
                              pismo, _
                              Brushes.Black, _
                              e.Bounds.X + 20, _
                              e.Bounds.Y + 12)
        Dim suradnica_y As String
        suradnica_y = ("Y=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).Y)
        e.Graphics.DrawString(suradnica_y, _
                        pismo, _
                        Brushes.Black, _
                        e.Bounds.X + 20, _
                        e.Bounds.Y + 24)
        ' The ID is shown so that candidates at the same coordinates can be told apart.
        ID = "ID=: " & Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(e.Index).ID
        e.Graphics.DrawString(ID, _
                     pismo, _
                     Brushes.Black, _
                     e.Bounds.X + 20, _
                     e.Bounds.Y + 36)
        End Using

    End Sub
    ''' <summary>
    ''' Gives a live preview in the drawing modes: the clicked point is applied and the canvas
    ''' redrawn without closing. OK in the click handler above then commits the same point, and in
    ''' the polygon mode finalizes it.
    ''' </summary>
    Public Sub ListBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox1.Click
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        ' ============= KRESLENIE USECKY NA POZADI ====================
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_USECKY_NX" Then
            ' The same polyline joining as the OK handler. Applying it on each click means the
            ' segment ends follow the selection as the user moves through the rows.
            If Form1.KRESLENIE_USECKY_NX_POLE.Length - 1 > 0 Then
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 1)).X1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 1)).Y1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 2)).X2 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 2)).Y2 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y
            Else
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 1)).X1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).X
                Form1.KRESLENIE_USECKY_NX_POLE((Form1.KRESLENIE_USECKY_NX_POLE.Length - 1)).Y1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex).Y
            End If
        End If
        '  KONIEC KRESLENIE USECKY
        ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
        ' ============= @@@@ KRESLENIE  KRUZNICE  @@@@@ ================
        'KON1
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_KRUZNICE_KROK1" Then
            ' Circle step 1 preview, setting the same center fields as OK.
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA.X1 = f1.X
            Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA.Y1 = f1.Y
            Form1.KRESLENIE_KRUZNICE_UHOL.X1 = f1.X
            Form1.KRESLENIE_KRUZNICE_UHOL.Y1 = f1.Y
            Form1.KRESLENIE_KRUZNICE_KRUZNICA.X = f1.X
            Form1.KRESLENIE_KRUZNICE_KRUZNICA.Y = f1.Y
        End If
        'KON2
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_KRUZNICE_KROK2" Then
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA.X2 = f1.X
            Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA.Y2 = f1.Y
            Form1.KRESLENIE_KRUZNICE_UHOL.X2 = f1.X
            Form1.KRESLENIE_KRUZNICE_UHOL.Y2 = f1.Y
            ' Circle step 2 preview. The radius is recomputed from the radius segment each time a
            ' different rim point is clicked.
            Form1.KRESLENIE_KRUZNICE_KRUZNICA.Polomer = Form1.DLZKA_USECKY(Form1.KRESLENIE_KRUZNICE_POLOMER_USECKA)
        End If
        ' ============= @@@@ @@@@@@ ================
        ' ============= @@@@ KRESLENIE N UHOLNIK @@@@@ ================

        'KON1
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_N_UHOLNIK_KROK1" Then
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            Form1.FORMULAR_N_UHOLNIK_STRED_BOD = f1
            Form1.FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = True
            ' Besides the center, the preview also sets the start of the helper segment and builds
            ' a trial polygon using whatever start point is currently stored.
            Form1.FORMULAR_N_UHOLNIK_USECKA_START.X1 = f1.X
            Form1.FORMULAR_N_UHOLNIK_USECKA_START.Y1 = f1.Y
            Form1.FORMULAR_N_UHOLNIK_OBJEKT = Form1.N_HRAN(Form1.FORMULAR_N_UHOLNIK_STRED_BOD, Form1.FORMULAR_N_UHOLNIK_START_BOD, Convert.ToInt32(Form_n_hran.NumericUpDown1.Value), Form1.FORMULAR_N_UHOLNIK_TYP)
            Form1.KRESLIC()
        End If

        'KON2
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "KRESLENIE_N_UHOLNIK_KROK2" Then
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            Form1.FORMULAR_N_UHOLNIK_START_BOD = f1
            Form1.FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = True
            Form1.FORMULAR_N_UHOLNIK_USECKA_START.X2 = f1.X
            Form1.FORMULAR_N_UHOLNIK_USECKA_START.Y2 = f1.Y
            '========================================================
            Form1.FORMULAR_N_UHOLNIK_OBJEKT = Form1.N_HRAN(Form1.FORMULAR_N_UHOLNIK_STRED_BOD, Form1.FORMULAR_N_UHOLNIK_START_BOD, Convert.ToInt32(Form_n_hran.NumericUpDown1.Value), Form1.FORMULAR_N_UHOLNIK_TYP)
            Form1.KRESLIC()
        End If
        ' @@@@@@@ KONIEC N UHOLNIK ==========

        ' ========================= FORMULAR_PRIPOJIT_SPRITE   =================================
        ' ============== definicia bodu na vstup do formulara
        If Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "VKLADANIE_SPRITE" Then
            Dim f1 As Form1.B
            f1 = Form1.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE(ListBox1.SelectedIndex)
            ' The sprite origin and direction are set exactly as on OK, so the preview matches
            ' what OK will commit.
            Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK = f1
            Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.SMER = Form1.BOD_V_ROVINE(Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK, 20, Convert.ToDouble(Form_insert_sprite.NumericUpDown_uhol.Value))
            Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK_DEFINOVANY = True
            Form_insert_sprite.Label_X_VALUE.Text = Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK.X
            Form_insert_sprite.Label_Y_VALUE.Text = Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK.Y
            Form_insert_sprite.AKTUALIZUJ_VLOZENIE_SPRITE()
            ' Unlike the OK path, the dialog stays open and the canvas is redrawn to show the
            ' sprite at the clicked point.
            Form1.KRESLIC()
        End If


    End Sub
   
    ''' <summary>
    ''' Hands cleanup back to Form1 for whichever tool is active. The flags are tested in this fixed
    ''' order and the first True one decides, so with several tools flagged only the first gets its
    ''' cleanup. When no flag is set, every instruction is cancelled.
    ''' </summary>
    Private Sub Form_detekovane_klikom_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' These tools need only the shared cancellation of the click instruction and nothing else
        ' reset here.
        If Form1.KRESLENIE_USECKY_NX Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub
        If Form1.KRESLENIE_KRUZNICE Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub
        If Form1.FORMULAR_N_UHOLNIK Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub
        If Form1.DEFINICIA_NULOVEHO_BODU Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub ' nul bod
        If Form1.FORMULAR_C_TROMA_BODMI_NA_OBLUKU Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub ' obluk troma bodmi
        If Form1.FORMULAR_C_START_BODOM_A_STREDOM Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub ' obluk start bodrom a stredom
        If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub
        If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub
        If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub
        If Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub

        If Form1.FORMULAR_PRIPOJIT_SPRITE Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM() : Exit Sub
        ' FORMULAR_DEFINICA_BODU_KLAVESNICOU
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU Then
            Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()
            Form_coordinate_point_dialog.Button_definuj_bod.BackColor = SystemColors.Control
            Form_coordinate_point_dialog.Button_definuj_bod.Enabled = True
            Form_coordinate_point_dialog.Button_definuj_bod.Visible = True
            ' Lowering this flag stops the manual reference point block in the OK handler from
            ' matching again.
            Form1.FORMULAR_DEFINICA_BODU_DEFINICIA_POCIATKU = False
            Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = ""
            Exit Sub
        End If
        ' FORMULAR_zmena_mierky
        If Form1.FORMULAR_ZMENA_MIERKY Then
            Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()
            Form_SCALE.Button_definuj_bod.BackColor = SystemColors.Control
            Form_SCALE.Button_definuj_bod.Enabled = True
            Form_SCALE.Button_definuj_bod.Visible = True
            Form1.FORMULAR_ZMENA_MIERKY_POCIATOK_DEFINOVANY = True
            Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = ""
            Exit Sub
        End If

        ' posunutie
        If Form1.FORMULAR_POSUNUTIE Then
            ' The shift and grid tools need only the cancellation and an empty mode string,
            ' leaving their stored points untouched.
            Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()
            Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = ""
            Exit Sub
        End If
        ' FORM GRID SETTING
        If Form1.FORMULAR_GRID_SETTING Then
            Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()
            Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = ""
            Exit Sub
        End If


        ' všetko
        Form1.ZRUS_VSETKY_INSTRUKCIE() : Exit Sub

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        MsgBox(Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU)
    End Sub

    Private Sub Form_detekovane_klikom_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub Form_detekovane_klikom_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
    End Sub

    Private Sub Form_detekovane_klikom_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape cancels the click instruction through Form1. This handler does not close the
        ' dialog itself.
        If e.KeyCode = Keys.Escape Then Form1.ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()
    End Sub
End Class
