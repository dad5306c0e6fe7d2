''' <summary>
''' A settings window for one circle kept in the Form1.KRUZNICA array, at the index written in
''' label_index. Most control events first check Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY. Some
''' also raise a change flag on Form1 for position, radius or angle. Each then calls
''' AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING, which rebuilds the circle from every control, writes it
''' back into the array, shows the new arc length and redraws through Form1.KRESLIC. Closing the
''' form clears the shown flag so later control events write nothing. KeyPress events pass through
''' Form1's input-filter routines.
''' </summary>
Public Class Form_kruznica_setting
    ''' <summary>
    ''' Working copy of the edited circle; every update overwrites its fields from the controls
    ''' before it is stored back into Form1.KRUZNICA.
    ''' </summary>
    Dim KRUZNICA_SELEKTOVANA As Form1.KRUH

    Private Sub Form_kruznica_setting_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' Copies caption strings held on Form1 into the labels, group box, button and window title; it
    ''' reads no circle data.
    ''' </summary>
    Public Sub KRUZNICA_SETTING_PREKLAD()

        Label_text_nazov.Text = Form1.PREKLAD_KRUZNICA_SETTING_LABEL_NAZOV
        GroupBox_stred_kruznice.Text = Form1.PREKLAD_KRUZNICA_SETTING_GROUPBOX_STRED_KRUZNICE
        Label_text_polomer.Text = Form1.PREKLAD_KRUZNICA_SETTING_LABEL_POLOMER
        Label_text_startovaci_uhol.Text = Form1.PREKLAD_KRUZNICA_SETTING_LABEL_STARTOVACI_UHOL
        Label_text_rozstupovy_uhol.Text = Form1.PREKLAD_KRUZNICA_SETTING_LABEL_ROZSTUPOVY_UHOL
        Label_text_farba.Text = Form1.PREKLAD_KRUZNICA_SETTING_LABEL_FARBA
        Label_text_typ_ciary.Text = Form1.PREKLAD_KRUZNICA_SETTING_LABEL_TYP_CIARY
        Label_text_hrubka_ciary.Text = Form1.PREKLAD_KRUZNICA_SETTING_LABEL_HRUBKA_CIARY
        Label_text_kotva.Text = Form1.PREKLAD_KRUZNICA_SETTING_LABEL_KOTVA
        Label_text_dlzka_obluku.Text = Form1.PREKLAD_KRUZNICA_SETTING_LABEL_DLZKA_OBLUKU
        Me.Text = Form1.PREKLAD_KRUZNICA_SETTING
        Button_generuj_novy_id.Text = Form1.PREKLAD_KRUZNICA_SETTING_BUTTON_GENERUJ_NAHODNY_ID


    End Sub


    ''' <summary>
    ''' Reads every control, not only the one that changed, so each edit stores a complete circle at
    ''' the index given by label_index.
    ''' </summary>
    Public Sub AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()

        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = True Then

            KRUZNICA_SELEKTOVANA.nazov = TextBox_NAZOV.Text

            KRUZNICA_SELEKTOVANA.X = NumericUpDown_X.Value
            KRUZNICA_SELEKTOVANA.Y = NumericUpDown_Y.Value


            KRUZNICA_SELEKTOVANA.Polomer = NumericUpDown_Polomer.Value
            KRUZNICA_SELEKTOVANA.START_UHOL = NumericUpDown_StartUhol.Value
            KRUZNICA_SELEKTOVANA.rozstupovy_uhol = NumericUpDown_RozstupUhol.Value

            ' The ID comes back from the label text, so any text that is not an integer makes
            ' Integer.Parse throw.
            KRUZNICA_SELEKTOVANA.ID = Integer.Parse(Label_id.Text)


            ' TREEVIEW is taken from the stored element, so the overwrite below keeps the array's
            ' value instead of whatever the working copy held.
            KRUZNICA_SELEKTOVANA.TREEVIEW = Form1.KRUZNICA(Integer.Parse(label_index.Text)).TREEVIEW


            ' Index 0 means True; index 1 or no selection (-1) gives False.
            If ListBox_kotva.SelectedIndex = 0 Then
                KRUZNICA_SELEKTOVANA.KOTVA = True
            Else
                KRUZNICA_SELEKTOVANA.KOTVA = False
            End If

            KRUZNICA_SELEKTOVANA.hrubka_ciary = NumericUpDown_hrubka_ciary.Value

            ' Only R, G and B are copied, so the stored colour is always fully opaque (alpha 255)
            ' even if the panel colour was not.
            KRUZNICA_SELEKTOVANA.farba_ciary = Color.FromArgb(Panel_FARBA.BackColor.R, Panel_FARBA.BackColor.G, Panel_FARBA.BackColor.B)

            ' Each item's text must equal a DashStyle member name, for example "Dash"; no
            ' selection or any other text makes Enum.Parse throw.
            Dim sd As System.Drawing.Drawing2D.DashStyle = [Enum].Parse(GetType(Drawing2D.DashStyle), CType(ComboBox1_TYP_CIARY.SelectedItem, String))

            KRUZNICA_SELEKTOVANA.typ_ciary = sd

            Form1.KRUZNICA(Integer.Parse(label_index.Text)) = KRUZNICA_SELEKTOVANA

            ' Setting this value raises NumericUpDown_dlzka.ValueChanged, which reruns this
            ' method. The second pass computes the same length, so the value does not change again
            ' and the chain stops. A length outside the control's Minimum/Maximum throws.
            NumericUpDown_dlzka.Value = Form1.DLZKA_OBLUKU(Form1.KRUZNICA(Integer.Parse(label_index.Text)))

            Form1.KRESLIC()

        End If

    End Sub

    Private Sub TextBox_NAZOV_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_NAZOV.TextChanged

        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub

        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub NumericUpDown_X_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_X.ValueChanged
        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub

        ' Notes on Form1 that X was the edited field before the shared update runs; the Y, angle
        ' and radius handlers do the same with their own flags.
        Form1.FORMULAR_KRUZNICA_SETTING_ZMENA_SUR_X = True
        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub NumericUpDown_Y_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_Y.ValueChanged
        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub

        Form1.FORMULAR_KRUZNICA_SETTING_ZMENA_SUR_Y = True
        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub NumericUpDown_StartUhol_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_StartUhol.ValueChanged
        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub

        Form1.FORMULAR_KRUZNICA_SETTING_ZMENA_START_UHLA = True
        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub NumericUpDown_RozstupUhol_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_RozstupUhol.ValueChanged
        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub

        Form1.FORMULAR_KRUZNICA_SETTING_ZMENA_ROZSTUP_UHLA = True
        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub ComboBox1_TYP_CIARY_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1_TYP_CIARY.SelectedIndexChanged
        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub

        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub NumericUpDown_hrubka_ciary_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_hrubka_ciary.ValueChanged
        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub

        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub ListBox_kotva_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox_kotva.SelectedIndexChanged
        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub


        ' Sets KOTVA from the selection at once; the update below derives it from the same index
        ' again.
        If ListBox_kotva.SelectedIndex = 0 Then
            KRUZNICA_SELEKTOVANA.KOTVA = True
        End If
        If ListBox_kotva.SelectedIndex = 1 Then
            KRUZNICA_SELEKTOVANA.KOTVA = False
        End If

        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button_generuj_novy_id.Click
        ' The new ID is put in Label_id because the update reads the ID back from that label's
        ' text.
        Dim vr As Integer = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
        Label_id.Text = vr
        KRUZNICA_SELEKTOVANA.ID = vr

        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub ComboBox1_TYP_CIARY_DrawItem(sender As System.Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1_TYP_CIARY.DrawItem
        ' The combo box is owner-drawn. The background is painted first so that a call with no
        ' item (Index -1) still clears its area.
        e.DrawBackground() 'Nakreslenie pozadia
        If e.Index < 0 Then Exit Sub
        ' Item text starts at x = 60, leaving room on the left for a sample line.
        e.Graphics.DrawString(ComboBox1_TYP_CIARY.Items.Item(e.Index), e.Font, Brushes.Black, 60, e.Bounds.Y, StringFormat.GenericDefault)
        Dim solidpen As New Pen(Brushes.Black, 1.0F)
        ' The item index is used directly as the DashStyle value, so the items must be listed in
        ' DashStyle enum order (Solid = 0, Dash = 1, …) for the sample to match its name.
        solidpen.DashStyle = e.Index
        e.Graphics.DrawLine(solidpen, 2, e.Bounds.Y + 7, e.Bounds.X + 55, e.Bounds.Y + 7)
        ' A new pen is created and disposed on every item draw.
        solidpen.Dispose()
    End Sub

    Private Sub NumericUpDown_Polomer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_Polomer.ValueChanged
        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub

        Form1.FORMULAR_KRUZNICA_SETTING_ZMENA_POLOMERU = True
        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub Panel_FARBA_Click(sender As System.Object, e As System.EventArgs) Handles Panel_FARBA.Click
        ' A cancelled dialog leaves the panel, the labels and the circle unchanged.
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Panel_FARBA.BackColor = ColorDialog1.Color

            KRUZNICA_SELEKTOVANA.farba_ciary = Panel_FARBA.BackColor

            ' The R, G and B labels show the chosen colour's channel values.
            Label_color_r.Text = KRUZNICA_SELEKTOVANA.farba_ciary.R
            Label_color_g.Text = KRUZNICA_SELEKTOVANA.farba_ciary.G
            Label_color_b.Text = KRUZNICA_SELEKTOVANA.farba_ciary.B

            AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
        End If
    End Sub

    Private Sub NumericUpDown_X_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_X.KeyPress
        ' Reassigning e only replaces the local parameter, so any filtering must be done on the
        ' event object Form1's routine receives.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_Y_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_Y.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_Polomer_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_Polomer.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_StartUhol_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_StartUhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_RozstupUhol_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_RozstupUhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_hrubka_ciary_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_hrubka_ciary.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' The typed length is not read back into the circle; the update only recomputes it from radius
    ''' and angles.
    ''' </summary>
    Private Sub NumericUpDown_dlzka_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_dlzka.ValueChanged
        If Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False Then Exit Sub
        AKTUALIZUJ_KRUZNICU_KRUZNICA_SETTING()
    End Sub

    Private Sub NumericUpDown_dlzka_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub TextBox_NAZOV_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_NAZOV.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub Form_kruznica_setting_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' With the flag False, every guarded handler exits at once, so changes after closing are
        ' not written back.
        Form1.FORMULAR_KRUZNICA_SETTING_ZOBRAZENY = False
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Computes three points for the circle at the current index through Form1 and shows them.
        ' label_index.Text is converted implicitly to the array index.
        Dim param_stred As Form1.B = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(label_index.Text))
        Dim parametr_zaciatok As Form1.B = Form1.PARAMETER_C_START_P(Form1.KRUZNICA(label_index.Text))
        Dim parametr_koniec As Form1.B = Form1.PARAMETER_C_END_P(Form1.KRUZNICA(label_index.Text))

        ' Recomputes the end point and warns when Form1.LEGITIMITA_DOUBLE rejects its X
        ' coordinate. The three points are shown afterwards in either case.
        If Form1.LEGITIMITA_DOUBLE(Form1.PARAMETER_C_END_P(Form1.KRUZNICA(label_index.Text)).X) = False Then
            MsgBox("ZLA HODNOTA END")
        End If

        MsgBox(Form1.RETAZEC_BODU(param_stred) & Environment.NewLine & Form1.RETAZEC_BODU(parametr_zaciatok) & Environment.NewLine & Form1.RETAZEC_BODU(parametr_koniec))


    End Sub
End Class
