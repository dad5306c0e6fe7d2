' Manages the routing panel of a machining-steps form so that only one tool or operation dialog is
' open at a time. PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA checks pairs of Form1 flags
' (created and currently shown) for each dialog, brings every open one to the front and reports
' whether any was found. The panel, label, combo box and list box handlers call it first and stop
' when it returns True. The two operation panels' double-click handlers prefill an edge or fillet
' line-milling dialog from the per-step tool data in POSTUP_PREDOSLI_NASTROJ. They then set the
' Form1 flags that make later clicks hit that same gate.
Imports System.Management
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

#If ZDVOJENA_DEKLARACIA Then
    ''' <summary>
    ''' Compiled only when the conditional symbol ZDVOJENA_DEKLARACIA is defined. One element is
    ''' read per list box row when a dialog is prefilled from the step's tool.
    ''' </summary>
    Structure PREDOSLI_NASTROJ
        Dim ZNAK_PREDOSLEHO As Integer
        Dim INDEX_V_LISTBOXE As Integer
        ''' <summary>
        ''' The double-click handlers treat -1 here as "no diameter" and leave the dialog's diameter
        ''' field unchanged in that case.
        ''' </summary>
        Dim PRIEMER_PREDOSLEHO As Double
        Dim PRE_ZAVITOVU_POCET_STUPANI_PLATKU As Integer ' znamena, ze nastroje moze zavitovat poze jeden z druhu
        ' ma pouzitie len pre zavitovu frezu
        Dim VYSKA_OSTRIA_T_FREZY As Double
        ''' <summary>
        ''' Copied into the dialog's radius field with no sentinel check, unlike the diameter.
        ''' </summary>
        Dim RADIUS_PREDOSLEHO As Double
    End Structure
#End If

  ''' <summary>
  ''' Returns True if at least one tool or operation dialog is both created and shown. The checks do
  ''' not stop at the first match, so every open dialog is raised. Because of the order, the last
  ''' one checked ends up on top.
  ''' </summary>
  Public  Function PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() As Boolean
        ' Starts False, so with no dialog open the callers go on with their normal handling.
        Dim BUDE_OTVOREN = False

        ' Both flags must be True: a dialog that is created but hidden does not block the panel
        ' and is not raised.
        If Form1.FORMULAR_NASTROJ_VRTAK = True And Form1.FORMULAR_NASTROJ_VRTAK_ZOBRAZENY = True Then
            Form_NASTROJ_VRTAK.BringToFront()
            BUDE_OTVOREN = True
        End If

        If Form1.FORMULAR_NASTROJ_ZAVITNIK = True And Form1.FORMULAR_NASTROJ_ZAVITNIK_ZOBRAZENY = True Then
            Form_NASTROJ_ZAVITNIK.BringToFront()
            BUDE_OTVOREN = True
        End If

        If Form1.FORMULAR_NASTROJ_FR_T = True And Form1.FORMULAR_NASTROJ_FR_T_ZOBRAZENY = True Then
            Form_NASTROJ_FR_T.BringToFront()
            BUDE_OTVOREN = True
        End If

        If Form1.FORMULAR_NASTROJ_FR_VAL = True And Form1.FORMULAR_NASTROJ_FR_VAL_ZOBRAZENY = True Then
            Form_NASTROJ_FR_VAL.BringToFront()
            BUDE_OTVOREN = True
        End If

        If Form1.FORMULAR_NASTROJ_FR_ZAV = True And Form1.FORMULAR_NASTROJ_FR_ZAV_ZOBRAZENY = True Then
            Form_NASTROJ_FR_ZAV.BringToFront()
            BUDE_OTVOREN = True
        End If

        ' ************************************************************************************************************
        If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE = True And Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_NAVRTAT.BringToFront()
            BUDE_OTVOREN = True
        End If

        ' The three drilling operations follow the same pair-of-flags pattern as the tool dialogs
        ' above.
        If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER = True And Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_DEGRESIVNE_VRTAT.BringToFront()
            BUDE_OTVOREN = True
        End If

        If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE = True And Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_ZAVITOVAT.BringToFront()
            BUDE_OTVOREN = True
        End If
        ' ************************************************************************************************************
        If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU = True And Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_FREZOVAT_ROVINU.BringToFront()
            BUDE_OTVOREN = True
        End If
        ' The milling operations come next. The two line-milling entries (edge and fillet) are the
        ' flags that the double-click handlers in this file set to True.
        If Form1.FORMULAR_OPERACIA_PROFILOVAT = True And Form1.FORMULAR_OPERACIA_PROFILOVAT_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_PROFILOVAT.BringToFront()
            BUDE_OTVOREN = True
        End If

        If Form1.FORMULAR_OPERACIA_DRAZKA = True And Form1.FORMULAR_OPERACIA_DRAZKA_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_DRAZKA.BringToFront()
            BUDE_OTVOREN = True
        End If
        If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE = True And Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_DRAZKA_WAVE.BringToFront()
            BUDE_OTVOREN = True
        End If
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU = True And Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_RIADKOVAT_HRANU.BringToFront()
            BUDE_OTVOREN = True
        End If
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE = True And Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_RIADKOVAT_ZAOBLENIE.BringToFront()
            BUDE_OTVOREN = True
        End If
        If Form1.FORMULAR_OPERACIA_ZAPICH = True And Form1.FORMULAR_OPERACIA_ZAPICH_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_ZAPICH.BringToFront()
            BUDE_OTVOREN = True
        End If
        ' Checked last, so if several dialogs are open, this one is brought to the front after all
        ' the others.
        If Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT = True And Form1.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_FORMULAR_ZOBRAZENY = True Then
            Form_OPERACIE_FR_ZAVIT.BringToFront()
            BUDE_OTVOREN = True
        End If

        ' The Boolean result is the only thing callers use; raising the forms is a side effect of
        ' the call itself.
        Return BUDE_OTVOREN
    End Function
    ''' <summary>
    ''' Beyond the gate call this handler does nothing, so a click only raises any open dialog.
    ''' </summary>
    Private Sub Panel_OPERACIE3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE3.Click
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub

    End Sub
    Private Sub Panel_OPERACIE4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE4.Click
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
    End Sub
    ''' <summary>
    ''' Empty; the mouse-down and double-click handlers below hold the gate for this icon.
    ''' </summary>
    Private Sub Panel_IKONA_NUL_BOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_IKONA_NUL_BOD.Click
    End Sub
    Private Sub ComboBox_POSTUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_POSTUP.Click
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub

    End Sub
    Private Sub Panel_IKONA_NUL_BOD_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_IKONA_NUL_BOD.MouseDoubleClick
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub

    End Sub
    Private Sub ListBox_POSTUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_POSTUP.Click

    End Sub
    ''' <summary>
    ''' Keeps the list box selection coordinated with open dialogs through the IGNORUJ_VYBER_LISTBOX
    ''' flag.
    ''' </summary>
    Private Sub ListBox_POSTUP_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox_POSTUP.MouseDown
        ' When a dialog is open, the selection that follows this mouse-down is flagged to be
        ' ignored, and the last remembered index is left as it was.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then
            IGNORUJ_VYBER_LISTBOX = True
            Exit Sub
        End If
        ' Runs the check a second time. The result is always the negation of the first, so this
        ' acts as the else branch.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = False Then
            ' Stores the index as it stands when this event fires, so it can be compared or
            ' restored later.
            POSLEDNY_SELEKTOVANY_INDEX_LISTBOX_POSTUP = ListBox_POSTUP.SelectedIndex
            IGNORUJ_VYBER_LISTBOX = False
        End If

    End Sub
    Private Sub Label_aktualny_postup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_aktualny_postup.MouseDown
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
    End Sub
    Private Sub LabeL_TYP_NASTROJ_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabeL_TYP_NASTROJ.MouseDown
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
    End Sub
    Private Sub Label_TYP_OPERACIE_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_TYP_OPERACIE.MouseDown
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
    End Sub
    Private Sub Label_NAZOV_NUL_BODU_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_NAZOV_NUL_BODU.MouseDown
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
    End Sub
    Private Sub Panel_IKONA_NUL_BOD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_IKONA_NUL_BOD.MouseDown
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
    End Sub
    Private Sub Label_nastroje_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_nastroje.MouseDown
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
    End Sub
    Private Sub Label_operacie_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_operacie.MouseDown
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
    End Sub
    ''' <summary>
    ''' Closing the routing form calls Form1's routine for discarding instructions, so the steps do
    ''' not outlive this form.
    ''' </summary>
    Private Sub Form_POSTUP_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub
    ''' <summary>
    ''' The hint label is cleared on leave; the matching MouseEnter handler below fills it only for
    ''' one tool type.
    ''' </summary>
    Private Sub Panel_OPERACIE5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE5.MouseLeave
        Label_operacie_komentar.Text = ""
    End Sub
    Private Sub Panel_OPERACIE6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE6.MouseLeave
        Label_operacie_komentar.Text = ""
    End Sub
    ' ***************************************************************
    Private Sub Panel_OPERACIE5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE5.MouseEnter
        ' The hint appears only when the current tool type label reads "FR_VAL"; for any other
        ' tool the label keeps whatever it showed.
        If LabeL_TYP_NASTROJ.Text = "FR_VAL" Then
            Label_operacie_komentar.Text = Form1.PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_RIADKOVAT_HRANU
        End If
    End Sub


    ''' <summary>
    ''' Opens the edge line-milling dialog for the current step. It works only when no other dialog
    ''' is open, the tool type is "FR_VAL" and the step list is not empty.
    ''' </summary>
    Private Sub Panel_OPERACIE5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE5.DoubleClick
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
        ' The wait cursor is reset to Arrow at the end of the handler on every path that returns
        ' normally.
        Me.Cursor = Cursors.WaitCursor
        Dim NOVA_POZICIA As Drawing.Point
        Dim PREDOSLY_NASTROJ As PREDOSLI_NASTROJ
        If LabeL_TYP_NASTROJ.Text = "FR_VAL" Then

            ' Places the dialog 200 px right and 150 px below this form's top-left corner. For
            ' example, a form at (100, 50) puts the dialog at (300, 200).
            NOVA_POZICIA = Nothing
            NOVA_POZICIA.X = Me.Location.X + 200
            NOVA_POZICIA.Y = Me.Location.Y + 150
            Form_OPERACIE_RIADKOVAT_HRANU.Location = New Point(NOVA_POZICIA)

            ' With no steps there is no previous tool to take sizes from, so a message is shown
            ' and the dialog stays closed.
            If ListBox_POSTUP.Items.Count = 0 Then
                MsgBox(Form1.PREKLAD_OPERACIA_RIADKOVAT_HRANU_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA)
            Else

                ' With no row selected, the tool data of the last step is used. For example, with
                ' 4 rows that is element 3.
                If ListBox_POSTUP.SelectedIndex = -1 Then
                    ' NumericUpDown.Value raises an exception for values outside the control's
                    ' Minimum and Maximum, so stored sizes must fit the dialog's limits.
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_RIADKOVAT_HRANU.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO
                    Form_OPERACIE_RIADKOVAT_HRANU.NumericUpDown_radius_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).RADIUS_PREDOSLEHO
                End If
                ' With a row selected, the tool data of that row is used instead of the last one.
                ' The two If blocks cannot both run.
                If ListBox_POSTUP.SelectedIndex <> -1 Then
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_RIADKOVAT_HRANU.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO
                    Form_OPERACIE_RIADKOVAT_HRANU.NumericUpDown_radius_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).RADIUS_PREDOSLEHO
                End If
                ' The list is cleared first so that reopening the dialog does not append a second
                ' copy of the seven start options.
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_zaciatok_nabehu.Items.Clear()
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_ZACIATOK_NA_ZACIATKU)
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIOM)
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIOM)
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIEJ_PRIAMKE)
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIOM_OBLUKU)
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIEJ_PRIAMKE)
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIOM_OBLUKU)
                ' Index 1 selects the second of the seven entries added above as the default.
                ' Index 0 selects the first strategy entry.
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_zaciatok_nabehu.SelectedIndex = 1
                Form_OPERACIE_RIADKOVAT_HRANU.ComboBox_strategia.SelectedIndex = 0
                ' These two flags make the gate function return True from now on, so other panels
                ' stay blocked while this dialog is shown.
                Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU = True
                Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_FORMULAR_ZOBRAZENY = True
                ' False marks a new operation rather than editing an existing step.
                Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA = False
                ' ReDim Preserve with an upper bound of -1 leaves a zero-length array, emptying
                ' the list of items the dialog has added.
                ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(-1)
                ' The routine call and Show come after all the fields and flags are set, so the
                ' dialog opens with the values filled in above.
                Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PREMENNE_DOSADENE_DO_FORMULARU = True
                PREKLAD_OPERACIA_RIADKOVAT_HRANU()
                Form_OPERACIE_RIADKOVAT_HRANU.Show()
            End If

        End If
        ' Also reached when the message box path was taken or the tool type did not match.
        Me.Cursor = Cursors.Arrow
    End Sub
    ' ***************************************************************
    Private Sub Panel_OPERACIE6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE6.MouseEnter
        ' Same hint logic as the edge panel, with the fillet text.
        If LabeL_TYP_NASTROJ.Text = "FR_VAL" Then
            Label_operacie_komentar.Text = Form1.PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_RIADKOVAT_ZAOBLENIE
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the edge panel's double-click handler, but it fills and opens the fillet
    ''' line-milling dialog and sets that dialog's Form1 flags.
    ''' </summary>
    Private Sub Panel_OPERACIE6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE6.DoubleClick
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim NOVA_POZICIA As Drawing.Point
        Dim PREDOSLY_NASTROJ As PREDOSLI_NASTROJ
        If LabeL_TYP_NASTROJ.Text = "FR_VAL" Then

            ' Uses the same 200 px by 150 px offset from this form as the edge dialog, so both
            ' open at the same screen position.
            NOVA_POZICIA = Nothing
            NOVA_POZICIA.X = Me.Location.X + 200
            NOVA_POZICIA.Y = Me.Location.Y + 150
            Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Location = New Point(NOVA_POZICIA)

            ' An empty step list gives the fillet-specific message and the dialog is not shown.
            If ListBox_POSTUP.Items.Count = 0 Then
                MsgBox(Form1.PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA)
            Else

                ' Takes the last step's tool when nothing is selected, otherwise the selected
                ' step's tool; a diameter of -1 is skipped.
                If ListBox_POSTUP.SelectedIndex = -1 Then
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_RIADKOVAT_ZAOBLENIE.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO
                    Form_OPERACIE_RIADKOVAT_ZAOBLENIE.NumericUpDown_radius_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.Items.Count - 1).RADIUS_PREDOSLEHO
                End If
                If ListBox_POSTUP.SelectedIndex <> -1 Then
                    If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_RIADKOVAT_ZAOBLENIE.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO
                    Form_OPERACIE_RIADKOVAT_ZAOBLENIE.NumericUpDown_radius_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).RADIUS_PREDOSLEHO
                End If
                ' The start option list is rebuilt from the same translated texts used for
                ' profiling, and it defaults to the second entry.
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_zaciatok_nabehu.Items.Clear()
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_ZACIATOK_NA_ZACIATKU)
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIOM)
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIOM)
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIEJ_PRIAMKE)
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIOM_OBLUKU)
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIEJ_PRIAMKE)
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIOM_OBLUKU)
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_zaciatok_nabehu.SelectedIndex = 1
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ComboBox_strategia.SelectedIndex = 0
                ' Opened, shown and not-editing flags for the fillet dialog, which the gate
                ' function checks.
                Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE = True
                Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_FORMULAR_ZOBRAZENY = True
                Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA = False
                ' Empties the fillet dialog's added-items array before it is shown.
                ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(-1)
                Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PREMENNE_DOSADENE_DO_FORMULARU = True
                PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE()
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Show()
            End If
        End If
        ' Restores the normal cursor after the dialog is shown or the handler is skipped.
        Me.Cursor = Cursors.Arrow
    End Sub
    ' ***************************************************************
End Class
