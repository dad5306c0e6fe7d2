' Opens and closes the main form's auxiliary windows in pairs. Each ZAVED_ routine fills a
' default-instance form from shared arrays such as POSTUP, NULOVY_BOD and HYSTORIA, sets its texts
' from the PREKLAD_ strings, places it at an offset from this form, switches a panel image to its
' ON icon, raises the matching flags and shows the form non-modally. Each ZRUS_ routine closes
' that form only if it is in Application.OpenForms, restores the OFF icon and resets the same
' flags, so other code can read the flags to tell which window is active. The POSTUP window opens
' only when POSTUP has entries; with none, the user is offered Form_NOVY_POSTUP, which in turn
' needs NULOVY_BOD entries. Selection mode has no window and only toggles SELEKTOVANIE_PRVKOV.
Partial Public Class Form1
    Inherits Form


    Public Sub ZAVED_INSTRUKCIU_POSTUP()
        ' Length - 1 = -1 holds only for an empty POSTUP array. In that case FORMULAR_POSTUP_FAZA
        ' becomes 0, and the user chooses between creating a new entry and leaving.
        If POSTUP.Length - 1 = -1 Then
            FORMULAR_POSTUP_FAZA = 0
            Dim odpoved As DialogResult = MessageBox.Show(PREKLAD_OBRABACI_POSTUP_NIEJE_ZIADEN_POSTUP_VYTVORIT, PREKLAD_OBRABACI_POSTUP, MessageBoxButtons.YesNo)
            If odpoved = DialogResult.Yes Then
                ' Form_NOVY_POSTUP cannot open with an empty NULOVY_BOD, because its combo box is
                ' filled from that array and index 0 is then selected.
                If NULOVY_BOD.Length - 1 = -1 Then
                    MsgBox(PREKLAD_OBRABACI_POSTUP_NIEJE_NUL_BOD) : Exit Sub
                End If

                NOVY_POSTUP = True
                NOVY_POSTUP_FORMULAR_ZOBRAZENY = True

                Form_NOVY_POSTUP.ComboBox1.Items.Clear()
                For i As Integer = 0 To NULOVY_BOD.Length - 1
                    Form_NOVY_POSTUP.ComboBox1.Items.Add(NULOVY_BOD(i).NAZOV)
                Next
                ' This is safe only because of the check above: the loop has added at least one
                ' NAZOV, so index 0 exists.
                Form_NOVY_POSTUP.ComboBox1.SelectedIndex = 0

                Dim B_POINT As New Point
                ' With this form at (100, 80), the new-entry window is placed at (300, 330).
                B_POINT.X = Me.Location.X + 200
                B_POINT.Y = Me.Location.Y + 250
                Form_NOVY_POSTUP.Location = B_POINT
                NOVY_POSTUP_PREKLAD()
                Form_NOVY_POSTUP.Show()
            ElseIf odpoved = DialogResult.No Then
                Exit Sub
            End If
        End If


        ' The two blocks are not exclusive. After Form_NOVY_POSTUP.Show returns, control reaches
        ' this test, and the list window opens only if POSTUP has entries at that point.
        If POSTUP.Length - 1 > -1 Then


            FORMULAR_POSTUP = True
            FORMULAR_POSTUP_ZOBRAZENY = True

            ' FORMULAR_POSTUP_FAZA takes three values here: 0 while POSTUP is empty, 1 once the
            ' list window is set up, and -1 after ZRUS_INSTRUKCIU_POSTUP.
            FORMULAR_POSTUP_FAZA = 1

            Form_POSTUP.ComboBox_POSTUP.Items.Clear()

            For i As Integer = 0 To POSTUP.Length - 1
                Form_POSTUP.ComboBox_POSTUP.Items.Add(POSTUP(i).NAZOV_POSTUPU)
            Next

            ' POSTUP is non-empty in this block, so index 0 always exists.
            Form_POSTUP.ComboBox_POSTUP.SelectedIndex = 0

            Form_POSTUP.Panel_IKONA_NUL_BOD.BackgroundImage = POSTUP_NUL_BOD

            Form_POSTUP.Panel_nastroj_vrtak.BackgroundImage = TOOL_VR
            Form_POSTUP.Panel_nastroj_freza.BackgroundImage = TOOL_FR
            Form_POSTUP.Panel_nastroj_T_fr.BackgroundImage = TOOL_FR_T
            Form_POSTUP.Panel_nastroj_FR_ZAV.BackgroundImage = TOOL_FR_ZAV
            Form_POSTUP.Panel_nastroj_POLOTOVAR.BackgroundImage = TOOL_POLOTOVAR
            Form_POSTUP.Panel_nastroj_ZAVITNIK.BackgroundImage = TOOL_ZAVITNIK

            Form_POSTUP.Button_up_arrow.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_up_arrow.FlatAppearance.BorderSize = 0
            ' Setting the hover colour equal to the normal back colour keeps a flat button from
            ' changing on mouse-over, so only its background image shows. The same setup is
            ' repeated for the three buttons below.
            Form_POSTUP.Button_up_arrow.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_up_arrow.BackColor
            Form_POSTUP.Button_up_arrow.BackgroundImage = POSTUP_UP_ARROW

            Form_POSTUP.Button_down_arrow.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_down_arrow.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_down_arrow.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_down_arrow.BackColor
            Form_POSTUP.Button_down_arrow.BackgroundImage = POSTUP_DOWN_ARROW

            Form_POSTUP.Button_delete_item.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_delete_item.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_delete_item.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_delete_item.BackColor
            Form_POSTUP.Button_delete_item.BackgroundImage = POSTUP_DELETE_ITEM


            Form_POSTUP.Button_copy_item.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_copy_item.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_copy_item.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_copy_item.BackColor
            Form_POSTUP.Button_copy_item.BackgroundImage = POSTUP_COPY_ITEM

            Form_POSTUP.ComboBox_POSTUP.SelectedIndex = 0

            FORMULAR_POSTUP = True
            FORMULAR_POSTUP_FAZA = 1
            FORMULAR_POSTUP_ZOBRAZENY = True
            Dim B_POINT As New Point
            ' The list window keeps this form's X and drops 250 pixels lower.
            ' Form_vyber_postup_pre_nc_kod later uses its position to sit beside it.
            B_POINT.X = Me.Location.X
            B_POINT.Y = Me.Location.Y + 250
            Form_POSTUP.Location = B_POINT
            POSTUP_FORMULAR_PREKLAD()
            Panel_POSTUP.BackgroundImage = IKONA_POSTUP_ON
            Form_POSTUP.Show()

        End If
    End Sub

    Public Sub ZRUS_INSTRUKCIU_POSTUP()

        ' The OpenForms check matters because naming a Visual Basic default-instance form that is
        ' closed creates a fresh instance. Calling Close without the check could build a form only
        ' to close it again.
        If Application.OpenForms().OfType(Of Form_POSTUP).Any Then

            Form_POSTUP.Close()

        Else

        End If

        ' Each tool and operation window that may have been opened while the list window was
        ' active is closed the same way, one type at a time. A window type not listed here stays
        ' open after the list window goes.
        If Application.OpenForms().OfType(Of Form_NASTROJ_VRTAK).Any Then
            Form_NASTROJ_VRTAK.Close()
        End If
        If Application.OpenForms().OfType(Of Form_NASTROJ_ZAVITNIK).Any Then
            Form_NASTROJ_ZAVITNIK.Close()
        End If
        If Application.OpenForms().OfType(Of Form_NASTROJ_FR_VAL).Any Then
            Form_NASTROJ_FR_VAL.Close()
        End If
        If Application.OpenForms().OfType(Of Form_NASTROJ_FR_ZAV).Any Then
            Form_NASTROJ_FR_ZAV.Close()
        End If
        If Application.OpenForms().OfType(Of Form_NASTROJ_FR_T).Any Then
            Form_NASTROJ_FR_T.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_DEGRESIVNE_VRTAT).Any Then
            Form_OPERACIE_DEGRESIVNE_VRTAT.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_NAVRTAT).Any Then
            Form_OPERACIE_NAVRTAT.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_DRAZKA).Any Then
            Form_OPERACIE_DRAZKA.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_DRAZKA_WAVE).Any Then
            Form_OPERACIE_DRAZKA_WAVE.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_FR_ZAVIT).Any Then
            Form_OPERACIE_FR_ZAVIT.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_PROFILOVAT).Any Then
            Form_OPERACIE_PROFILOVAT.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_FREZOVAT_ROVINU).Any Then
            Form_OPERACIE_FREZOVAT_ROVINU.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_RIADKOVAT_HRANU).Any Then
            Form_OPERACIE_RIADKOVAT_HRANU.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_RIADKOVAT_ZAOBLENIE).Any Then
            Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_ZAPICH).Any Then
            Form_OPERACIE_ZAPICH.Close()
        End If

        If Application.OpenForms().OfType(Of Form_OPERACIE_ZAVITOVAT).Any Then
            Form_OPERACIE_ZAVITOVAT.Close()
        End If

        ' The flags are reset even when no window was open, so calling this routine twice is
        ' harmless.
        Panel_POSTUP.BackgroundImage = IKONA_POSTUP_OFF
        FORMULAR_POSTUP = False
        FORMULAR_POSTUP_ZOBRAZENY = False
        FORMULAR_POSTUP_FAZA = -1
        'FORMULARE VSETKY ZATVORIT
    End Sub

    Public Sub ZAVED_INSTRUKCIU_CNC_KOD()

        ' No output window is offered without at least one POSTUP entry, which also guarantees
        ' index 0 for ComboBox1 below.
        If POSTUP.Length - 1 = -1 Then
            MsgBox(PREKLAD_CNC_VYSTUP_MSG_NIEJE_POSTUP)
        Else

            Dim MY_NEW_FORM_LOCATION As New Point

            ' The window is placed beside the list window when the flag says that window is shown.
            ' For example, Form_POSTUP at (100, 50) with width 400 gives (520, 70). Otherwise the
            ' position is this form's location plus (250, 300).
            If FORMULAR_POSTUP_ZOBRAZENY = True Then
                MY_NEW_FORM_LOCATION.X = Form_POSTUP.Location.X + Form_POSTUP.Width + 20
                MY_NEW_FORM_LOCATION.Y = Form_POSTUP.Location.Y + 20
            Else
                MY_NEW_FORM_LOCATION.X = Me.Location.X + 250
                MY_NEW_FORM_LOCATION.Y = Me.Location.Y + 300
            End If

            ' Entries 0, 1 and 2 of the result are read, so the stored settings must hold at least
            ' three values. Boolean.Parse accepts only "True" or "False", ignoring case and
            ' surrounding white space, and throws FormatException on anything else.
            Dim RESULT_ARRAY As Form1.RETAZEC_A_INDEX_STR() = PRECITAJ_NASTAVENIA_FORMULARU("frm_cnc_output")


            ' Entry 0 picks the FANUC or HEIDENHAIN radio button. Both branches enable the
            ' simulator box and clear it, but entry 2 is applied afterwards and decides its final
            ' state.
            If Boolean.Parse(RESULT_ARRAY(0).RETAZEC) Then
                Form_vyber_postup_pre_nc_kod.RadioButton_FANUC.Checked = True
                Form_vyber_postup_pre_nc_kod.RadioButton_HEIDENHAIN.Checked = False
                Form_vyber_postup_pre_nc_kod.CheckBox_otvorit_simulator.Enabled = True
                Form_vyber_postup_pre_nc_kod.CheckBox_otvorit_simulator.Checked = False
            End If

            If Not Boolean.Parse(RESULT_ARRAY(0).RETAZEC) Then
                Form_vyber_postup_pre_nc_kod.RadioButton_FANUC.Checked = False
                Form_vyber_postup_pre_nc_kod.RadioButton_HEIDENHAIN.Checked = True
                Form_vyber_postup_pre_nc_kod.CheckBox_otvorit_simulator.Enabled = True
                Form_vyber_postup_pre_nc_kod.CheckBox_otvorit_simulator.Checked = False
            End If

            If Boolean.Parse(RESULT_ARRAY(1).RETAZEC) Then
                Form_vyber_postup_pre_nc_kod.CheckBox_zvyrazni_syntax.Checked = True
            End If

            If Not Boolean.Parse(RESULT_ARRAY(1).RETAZEC) Then
                Form_vyber_postup_pre_nc_kod.CheckBox_zvyrazni_syntax.Checked = False
            End If

            ' Because of this ordering, the stored values "False", "True", "True" give HEIDENHAIN
            ' selected, syntax highlight checked, and the simulator box first cleared at the entry
            ' 0 step, then checked here.
            If Boolean.Parse(RESULT_ARRAY(2).RETAZEC) Then
                Form_vyber_postup_pre_nc_kod.CheckBox_otvorit_simulator.Checked = True
            End If

            If Not Boolean.Parse(RESULT_ARRAY(2).RETAZEC) Then
                Form_vyber_postup_pre_nc_kod.CheckBox_otvorit_simulator.Checked = False
            End If


            Form_vyber_postup_pre_nc_kod.Location = MY_NEW_FORM_LOCATION
            Form_vyber_postup_pre_nc_kod.Panel1.BackgroundImage = IKONA_MACHINE

            VYSTUP_CNC = True
            VYSTUP_CNC_FORMULAR_ZOBRAZENY = True
            Form_vyber_postup_pre_nc_kod.ComboBox1.Items.Clear()
            For i As Integer = 0 To POSTUP.Length - 1
                Form_vyber_postup_pre_nc_kod.ComboBox1.Items.Add(POSTUP(i).NAZOV_POSTUPU)
            Next

            ' Index 0 exists because POSTUP was checked as non-empty above.
            Form_vyber_postup_pre_nc_kod.ComboBox1.SelectedIndex = 0

            Form_vyber_postup_pre_nc_kod.Text = PREKLAD_CNC_VYSTUP
            Form_vyber_postup_pre_nc_kod.Label_postup.Text = PREKLAD_CNC_VYSTUP_LABEL_POSTUP
            Form_vyber_postup_pre_nc_kod.GroupBox_vystup.Text = PREKLAD_CNC_VYSTUP_GROUPBOX_SYNTAX_CNC_KODU
            Form_vyber_postup_pre_nc_kod.Button_ZRUSIT.Text = PREKLAD_CNC_VYSTUP_BUTTON_ZRUSIT
            Form_vyber_postup_pre_nc_kod.Button_OK.Text = PREKLAD_CNC_VYSTUP_BUTTON_OK
            Form_vyber_postup_pre_nc_kod.CheckBox_zvyrazni_syntax.Text = PREKLAD_CNC_VYSTUP_CHECKBOX_HIGHLIGHT_SYNTAX
            Form_vyber_postup_pre_nc_kod.CheckBox_otvorit_simulator.Text = PREKLAD_CNC_VYSTUP_CHECKBOX_3D_SIMULATOR

            Panel_EDITOR.BackgroundImage = IKONA_EDITOR_ON

            Form_vyber_postup_pre_nc_kod.Show()

            ' Select is called after Show, so keyboard focus starts on the OK button of the
            ' visible window.
            Form_vyber_postup_pre_nc_kod.Button_OK.Select()

        End If
    End Sub

    Public Sub ZRUS_INSTRUKCIU_CNC_KOD()

        If Application.OpenForms().OfType(Of Form_vyber_postup_pre_nc_kod).Any Then
            Form_vyber_postup_pre_nc_kod.Close()
        Else

        End If
        VYSTUP_CNC = False
        VYSTUP_CNC_FORMULAR_ZOBRAZENY = False
        ' The stored POSTUP choice is cleared, so the next opening starts with no choice carried
        ' over.
        VYSTUP_CNC_ZVOLENY_POSTUP = Nothing
        Panel_EDITOR.BackgroundImage = IKONA_EDITOR_OFF

    End Sub

    Public Sub ZAVED_INSTRUKCIU_HYSTORIA_LIST()


        FORMULAR_HYSTORIA = True
        FORMULAR_HYSTORIA_FORMULAR_ZOBRAZENY = True
        Form_HYSTORIA.Text = PREKLAD_HYSTORIA
        Form_HYSTORIA.Button_zrus.Text = PREKLAD_HYSTORIA_BUTTON_CANCEL
        Form_HYSTORIA.Button_ok.Text = PREKLAD_HYSTORIA_BUTTON_OK
        Panel_hystoria_list.BackgroundImage = IKONA_HYSTORY_LIST_ON
        Form_HYSTORIA.ListBox1.Items.Clear()
        ' HYSTORIA has no emptiness check. With no entries, the window still opens with an empty
        ' list.
        For i As Integer = 0 To HYSTORIA.Length - 1
            Form_HYSTORIA.ListBox1.Items.Add(HYSTORIA(i).DATUM_HYSTORIA)
        Next
        Dim B_POINT As New Point
        B_POINT.X = Me.Location.X + 250
        B_POINT.Y = Me.Location.Y + 300
        Form_HYSTORIA.Location = B_POINT
        Form_HYSTORIA.Show()
    End Sub

    Public Sub ZRUS_INSTRUKCIU_HYSTORIA_LIST()
        If Application.OpenForms().OfType(Of Form_HYSTORIA).Any Then


            Form_HYSTORIA.Close()
        Else

        End If
        Panel_hystoria_list.BackgroundImage = IKONA_HYSTORY_LIST_OFF
        FORMULAR_HYSTORIA = False
        FORMULAR_HYSTORIA_FORMULAR_ZOBRAZENY = False
        ' -1 marks that no list entry is selected, matching ListBox's own value for no selection.
        FORMULAR_HYSTORIA_SELEKTOVANY_INDEX_V_LISTBOXE = -1
    End Sub

    Public Sub ZAVED_INSTRUKCIU_GRID_SETTING()


        FORMULAR_GRID_SETTING = True
        ' ReDim Preserve to upper bound -1 leaves a zero-length array, so any preview entries from
        ' an earlier session are dropped. Opening and cancelling both do this, and the point state
        ' is reset alongside it.
        ReDim Preserve FORMULAR_GRID_GRID_NAHLAD(-1)
        FORMULAR_GRID_SETTING_BOD_DEFINOVANY = False
        FORMULAR_GRID_SETTING_BOD = Nothing
        FORMULAR_GRID_SETTING_BOD_DEFINUJ = False

        Panel_GRID_SETTING.BackgroundImage = IKONA_GRID_LOOK_SET_ON

        Form_GRID_SETTING.Text = PREKLAD_GRID_SETTING
        Form_GRID_SETTING.Label_okraj.Text = PREKLAD_GRID_SETTING_FARBA_RAMCEKU
        Form_GRID_SETTING.Label_vypln.Text = PREKLAD_GRID_SETTING_FARBA_VYPLN
        Form_GRID_SETTING.Label_text.Text = PREKLAD_GRID_SETTING_FARBA_TEXTU
        Form_GRID_SETTING.Label_zameriavac.Text = PREKLAD_GRID_SETTING_FARBA_ZAMERIAVAC
        Form_GRID_SETTING.Button_cancel.Text = PREKLAD_GRID_SETTING_TLACIDLO_ZRUS
        Form_GRID_SETTING.Button_ok.Text = PREKLAD_GRID_SETTING_TLACIDLO_OK
        Form_GRID_SETTING.GroupBox_mriezka.Text = PREKLAD_GRID_SETTING_MRIEZKA_GROUP_BOX
        Form_GRID_SETTING.CheckBox_grid.Text = PREKLAD_GRID_SETTING_CHECKBOX_VLASTNA_MRIEZKA
        Form_GRID_SETTING.Button_zvolit_pociatok.Text = PREKLAD_GRID_SETTING_BUTTON_DEFINUJ_BOD
        Form_GRID_SETTING.Label_nazov_gridu.Text = PREKLAD_GRID_SETTING_LABEL_NAZOV_GRIDU
        Form_GRID_SETTING.Label_uhol_gridu.Text = PREKLAD_GRID_SETTING_LABEL_UHOL_GRIDU
        Form_GRID_SETTING.Label_velkost_bunky_X.Text = PREKLAD_GRID_SETTING_LABEL_VELKOST_BUNKY_X
        Form_GRID_SETTING.Label_velkost_bunky_Y.Text = PREKLAD_GRID_SETTING_LABEL_VELKOST_BUNKY_Y
        Form_GRID_SETTING.Label_farba_gridu.Text = PREKLAD_GRID_SETTING_LABEL_FARBA_GRIDU
        Form_GRID_SETTING.Button_pripojit_grid.Text = PREKLAD_GRID_SETTING_BUTTON_PRIPOJIT_GRID
        ' The custom-grid box starts unchecked on every opening, whatever it showed last time.
        Form_GRID_SETTING.CheckBox_grid.Checked = False

        Dim MOJ_BOD As New Point
        MOJ_BOD.X = Me.Location.X + 250
        MOJ_BOD.Y = Me.Location.Y + 300

        Form_GRID_SETTING.Location = MOJ_BOD
        Form_GRID_SETTING.Show()
    End Sub

    Public Sub ZRUS_INSTRUKCIU_GRID_SETTING()


        If Application.OpenForms().OfType(Of Form_GRID_SETTING).Any Then
            Form_GRID_SETTING.Close()
        Else

        End If
        Panel_GRID_SETTING.BackgroundImage = IKONA_GRID_LOOK_SET_OFF
        FORMULAR_GRID_SETTING = False 'nebude zobrazeny
        FORMULAR_GRID_SETTING_BOD_DEFINOVANY = False
        FORMULAR_GRID_SETTING_BOD = Nothing
        FORMULAR_GRID_SETTING_BOD_DEFINUJ = False
        ReDim Preserve FORMULAR_GRID_GRID_NAHLAD(-1)

    End Sub

    Public Sub ZAVED_INSTRUKCIU_SELEKTOVANIE_PRVKOV()

        Panel_cursor_select.BackgroundImage = IKONA_CURSOR_SELECT_BY_CLICK_NX
        SELEKTOVANIE_PRVKOV = True
        ' KRESLIC is called after the flag is set, so it runs with selection mode on. The cancel
        ' routine below does not call it.
        KRESLIC()

    End Sub
    Public Sub ZRUS_INSTRUKCIU_SELEKTOVANIE_PRVKOV()
        Panel_cursor_select.BackgroundImage = IKONA_CURSOR_SELECT_BY_CLICK
        SELEKTOVANIE_PRVKOV = False
    End Sub

    ''' <summary>
    ''' Ends selection mode as Escape does: the mode is switched off and both selections, the
    ''' clicked one and the Ctrl one, are emptied. Nothing is redrawn here.
    ''' </summary>
    Public Sub PROCEDURA_VYNULUJ_SELEKTOCANIE_PRVKOV()
        ZRUS_INSTRUKCIU_SELEKTOVANIE_PRVKOV()
        ' All three members, BOD, PRIAMKA and KRUZNICA, of both selection structures are cut to
        ' zero length. A member left out would keep its old entries into the next selection.
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL.BOD(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL.PRIAMKA(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL.KRUZNICA(-1)
    End Sub


End Class
