' Lets the user pick a tool type for a machining procedure, start a new procedure, open the
' drill-definition dialog and draw owner-drawn combo items with an icon and a caption. Each tool
' panel's click handler records a short code in LabeL_TYP_NASTROJ, repaints all tool panels so
' only the chosen one shows its highlighted image, and fills the six operation panels with that
' tool's operations. Every action handler first calls
' PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA and does nothing when it returns True. Images,
' translated captions and shared flags all live on Form1, and the opened forms read them from
' there.
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A single shared font is used for every owner-drawn item, so no font object is created on
    ''' each repaint.
    ''' </summary>
    Private Shared ReadOnly POLOZKA_FONT As New Font("Courier New", 8)


    Private Sub ComboBox2_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

        ' The background is painted before the index check, so even an index of -1 gets a cleared
        ' background but no content.
        e.DrawBackground()
        If e.Index <> -1 Then

            If e.Index = 0 Then
                ' The icon is drawn 1 px inside the item bounds. The caption starts 20 px to the
                ' right so it does not overlap the icon.
                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString("Žiadne", POLOZKA_FONT, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If
            If e.Index = 1 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString("Prúdom vody", POLOZKA_FONT, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If
            ' Index 2 maps to internal coolant and index 3 maps to air cooling.
            If e.Index = 2 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString("Vnútorné chladenie", POLOZKA_FONT, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If
            If e.Index = 3 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString("Chladenie vzduchom", POLOZKA_FONT, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If


        End If


    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The new upper bound is Length - 1 + 1, which equals Length, so the array grows by
        ' exactly one element. For example, with 3 operations (indexes 0..2) it becomes 4, and
        ' Preserve keeps the first three. The new slot holds its default value. If ComboBox_POSTUP
        ' has no selection, SelectedIndex is -1 and the indexing throws.
        ReDim Preserve Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1 + 1)


    End Sub

    Private Sub ComboBox3_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        e.DrawBackground()
        If e.Index <> -1 Then

            If e.Index = 0 Then
                ' Index 0 is forward spindle rotation and index 1 is reverse.
                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString("Dopredu", POLOZKA_FONT, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If
            If e.Index = 1 Then
                e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString("Dozadu", POLOZKA_FONT, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If

        End If


    End Sub

    Private Sub Button_novy_postup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_novy_postup.Click
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub


        '--- VKLADANIE OPERACII

        '--- vkladanie novej operacie

        Form1.NOVY_POSTUP = True
        ' The two Form1 flags mark that a new procedure is being entered and that its form is on
        ' screen.
        Form1.NOVY_POSTUP_FORMULAR_ZOBRAZENY = True


        '--- naplnenie comboboxu 
        Form_NOVY_POSTUP.ComboBox1.Items.Clear()

        ' The zero-point combo is cleared first and then refilled with one entry per NULOVY_BOD
        ' element, in array order, so repeated opens never duplicate items.
        For n = 0 To Form1.NULOVY_BOD.Length - 1
            Form_NOVY_POSTUP.ComboBox1.Items.Add(Form1.NULOVY_BOD(n).NAZOV)
        Next n


        ' If NULOVY_BOD is empty, the combo has no items and setting index 0 throws
        ' ArgumentOutOfRangeException.
        Form_NOVY_POSTUP.ComboBox1.SelectedIndex = 0


        Dim prenos_rozmer As System.Drawing.Point
        '-----------------------------
        prenos_rozmer = New System.Drawing.Point
        ' The new-procedure form is placed 200 px right and 250 px down from this form's top-left
        ' corner.
        prenos_rozmer.X = Me.Location.X + 200
        prenos_rozmer.Y = Me.Location.Y + 250
        '-----------------------------
        Form_NOVY_POSTUP.Location = prenos_rozmer
        '-----------------------------

        Form1.NOVY_POSTUP_PREKLAD()
        '---------------
        Form_NOVY_POSTUP.Show()
        '---------------


    End Sub


    Private Sub Panel_nastroj_vrtak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nastroj_vrtak.Click
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub

        ' The tool type is kept as text in the label: VR for the drill, FR_VAL for the cylindrical
        ' cutter and FR_T for the T-cutter.
        LabeL_TYP_NASTROJ.Text = "VR"


        ' Only the clicked panel gets its _ON image, and each other tool panel is reset to its
        ' plain image. That keeps exactly one tool shown as selected.
        Panel_nastroj_vrtak.BackgroundImage = Form1.TOOL_VR_ON

        Panel_nastroj_freza.BackgroundImage = Form1.TOOL_FR
        Panel_nastroj_T_fr.BackgroundImage = Form1.TOOL_FR_T
        Panel_nastroj_FR_ZAV.BackgroundImage = Form1.TOOL_FR_ZAV
        Panel_nastroj_POLOTOVAR.BackgroundImage = Form1.TOOL_POLOTOVAR
        Panel_nastroj_ZAVITNIK.BackgroundImage = Form1.TOOL_ZAVITNIK


        Panel_OPERACIE1.BackgroundImage = Form1.VRTANIE_NAVRTAT_ON_FRAME1
        Panel_OPERACIE2.BackgroundImage = Form1.VRTANIE_DEGRES_ON_FRAME1
        ' A drill has two operations, so panels 3 to 6 are cleared. Otherwise images left from a
        ' previously selected tool would remain.
        Panel_OPERACIE3.BackgroundImage = Nothing
        Panel_OPERACIE4.BackgroundImage = Nothing

        Panel_OPERACIE5.BackgroundImage = Nothing
        Panel_OPERACIE6.BackgroundImage = Nothing


        Label_operacie.Text = Form1.PREKLAD_VRTACIE_OPERACIE_GROUP_BOX

    End Sub


    Private Sub Panel_nastroj_freza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nastroj_freza.Click
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub

        LabeL_TYP_NASTROJ.Text = "FR_VAL"


        Panel_nastroj_vrtak.BackgroundImage = Form1.TOOL_VR
        Panel_nastroj_freza.BackgroundImage = Form1.TOOL_FR_ON
        Panel_nastroj_T_fr.BackgroundImage = Form1.TOOL_FR_T
        Panel_nastroj_FR_ZAV.BackgroundImage = Form1.TOOL_FR_ZAV
        Panel_nastroj_ZAVITNIK.BackgroundImage = Form1.TOOL_ZAVITNIK
        Panel_nastroj_POLOTOVAR.BackgroundImage = Form1.TOOL_POLOTOVAR

        Label_operacie.Text = Form1.PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_GROUP_BOX

        ' The cylindrical cutter fills all six operation panels.
        Panel_OPERACIE1.BackgroundImage = Form1.FREZOVANIE_PLANE_ON_MILL1
        Panel_OPERACIE2.BackgroundImage = Form1.MILL_ON_PROFIL_FRAME1
        Panel_OPERACIE3.BackgroundImage = Form1.MILL_DRAZKA_ON_FRAME1
        Panel_OPERACIE4.BackgroundImage = Form1.MILL_DRAZKA_WAVE_ON_FRAME1
        Panel_OPERACIE5.BackgroundImage = Form1.POSTUP_OPERACIA_RIADKOVAT_HRANU
        Panel_OPERACIE6.BackgroundImage = Form1.POSTUP_OPERACIA_RIADKOVAT_ZAOBLENIE

    End Sub

    Private Sub Panel_nastroj_T_fr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nastroj_T_fr.Click
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub

        LabeL_TYP_NASTROJ.Text = "FR_T"

        Panel_nastroj_vrtak.BackgroundImage = Form1.TOOL_VR
        Panel_nastroj_freza.BackgroundImage = Form1.TOOL_FR
        Panel_nastroj_T_fr.BackgroundImage = Form1.TOOL_FR_T_ON
        Panel_nastroj_FR_ZAV.BackgroundImage = Form1.TOOL_FR_ZAV
        Panel_nastroj_ZAVITNIK.BackgroundImage = Form1.TOOL_ZAVITNIK

        Panel_nastroj_POLOTOVAR.BackgroundImage = Form1.TOOL_POLOTOVAR


        Label_operacie.Text = Form1.PREKLAD_FREZOVANIE_T_GROUPBOX_FREZOV

        ' The T-cutter offers one operation, and the remaining five panels are cleared.
        Panel_OPERACIE1.BackgroundImage = Form1.POSTUP_OPERACIA_FREZOVAT_ZAPICH
        Panel_OPERACIE2.BackgroundImage = Nothing
        Panel_OPERACIE3.BackgroundImage = Nothing
        Panel_OPERACIE4.BackgroundImage = Nothing

        Panel_OPERACIE5.BackgroundImage = Nothing
        Panel_OPERACIE6.BackgroundImage = Nothing

    End Sub


    Private Sub Panel_nastroj_vrtak_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_vrtak.DoubleClick

        '---------------------------
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
        '---------------------------

        Dim prenos_rozmer As System.Drawing.Point
        '-----------------------------
        prenos_rozmer = New System.Drawing.Point
        ' The drill dialog opens 200 px right and 150 px down from this form.
        prenos_rozmer.X = Me.Location.X + 200
        prenos_rozmer.Y = Me.Location.Y + 150
        '-----------------------------
        Form_NASTROJ_VRTAK.Location = prenos_rozmer
        '-----------------------------

        Form1.FORMULAR_NASTROJ_VRTAK = True
        Form1.FORMULAR_NASTROJ_VRTAK_ZOBRAZENY = True
        ' UPRAVA set to False marks the dialog as creating a new drill rather than editing one.
        ' PREKLAD_NASTROJ_VRTAK checks this flag to decide whether to fill in the default name.
        Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA = False

        ' Both combos are cleared before filling, so reopening the dialog does not stack duplicate
        ' entries.
        Form_NASTROJ_VRTAK.ComboBox_OTACANIE_VRETENA.Items.Clear()
        Form_NASTROJ_VRTAK.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOPREDU)
        Form_NASTROJ_VRTAK.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOZADU)

        Form_NASTROJ_VRTAK.ComboBox_CHLADENIE.Items.Clear()
        Form_NASTROJ_VRTAK.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_ZIADNE)
        Form_NASTROJ_VRTAK.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VODA)
        Form_NASTROJ_VRTAK.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VZDUCH)
        Form_NASTROJ_VRTAK.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VNUTORNE)

        Form_NASTROJ_VRTAK.ComboBox_OTACANIE_VRETENA.SelectedIndex = 0
        ' The defaults are forward rotation (index 0) and the second coolant entry added, the
        ' water option (index 1).
        Form_NASTROJ_VRTAK.ComboBox_CHLADENIE.SelectedIndex = 1

        ' Captions are applied after the flags are set, because the translation routine reads
        ' FORMULAR_NASTROJ_VRTAK_UPRAVA.
        PREKLAD_NASTROJ_VRTAK()

        '---------------
        Form_NASTROJ_VRTAK.Show()
        '-------------


    End Sub

    ''' <summary>
    ''' Copies translated captions from Form1 onto the drill dialog's title, labels and buttons.
    ''' </summary>
    Sub PREKLAD_NASTROJ_VRTAK()

        Form_NASTROJ_VRTAK.Text = Form1.PREKLAD_NASTROJ_VRTAK
        Form_NASTROJ_VRTAK.Label_nazov.Text = Form1.PREKLAD_NASTROJ_VRTAK_LABEL_NAZOV
        Form_NASTROJ_VRTAK.Label_pozicia.Text = Form1.PREKLAD_NASTROJ_VRTAK_LABEL_POZICIA
        Form_NASTROJ_VRTAK.Label_priemer.Text = Form1.PREKLAD_NASTROJ_VRTAK_LABEL_PRIEMER
        Form_NASTROJ_VRTAK.Label_zmysel_otacanie_vretena.Text = Form1.PREKLAD_NASTROJ_VRTAK_LABEL_SMER_VRETENA
        Form_NASTROJ_VRTAK.Label_chladenie.Text = Form1.PREKLAD_NASTROJ_VRTAK_LABEL_CHLADENIE
        Form_NASTROJ_VRTAK.Button_ok.Text = Form1.PREKLAD_NASTROJ_VRTAK_BUTTON_OK
        Form_NASTROJ_VRTAK.Button_zrusit.Text = Form1.PREKLAD_NASTROJ_VRTAK_BUTTON_CANCEL
        ' The description box is overwritten with the default name only when creating a drill, so
        ' an edited drill keeps its existing description.
        If Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA = False Then
            Form_NASTROJ_VRTAK.TextBox_popis.Text = Form1.PREKLAD_NASTROJ_VRTAK_TEXT_BOX_DEFAULT_NAZOV
        End If

    End Sub

End Class
