''' <summary>
''' Edits one line segment stored in Form1.PRIAMKA at the index held in label_index. Each control's
''' change handler records which property changed in one of Form1's shared flags and then calls
''' AKTUALIZUJ_USECKU_USECKA_SETTING. That method picks a branch in a fixed priority order: X1, Y1,
''' X2, Y2, length, angle, swap, and otherwise all remaining properties. It writes the changed
''' segment back into the array, brings the dependent controls into line and calls Form1.KRESLIC.
''' Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY gates every handler that calls the update method except
''' the color panel and the new-ID button, and FormClosing clears it.
''' FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY blocks re-entry while the method itself sets control
''' values.
''' </summary>
Public Class Form_usecka_seting
    ''' <summary>
    ''' Working copy of the edited segment. The anchor, color and ID handlers write into it first,
    ''' and the final branch of the update method refills every property from the controls and
    ''' stores it into Form1.PRIAMKA.
    ''' </summary>
    Private PRIAMKA_SELEKTOVANA As Form1.USECKA

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_hrubka_ciary.Click

    End Sub

    ''' <summary>
    ''' Each coordinate handler raises only its own flag, so the update method knows which single
    ''' value to take from the controls. While the shown flag is False, value changes leave the
    ''' segment untouched.
    ''' </summary>
    Private Sub NumericUpDown_Y2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Y2.ValueChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 = True
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    Private Sub NumericUpDown_X1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_X1.ValueChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 = True
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    Private Sub NumericUpDown_Y1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Y1.ValueChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 = True
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    Private Sub NumericUpDown_X2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_X2.ValueChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 = True
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    Private Sub TextBox_NAZOV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_NAZOV.KeyDown
    End Sub

    ''' <summary>
    ''' No flag is set for a name change, so the update method falls through to its final branch,
    ''' which rereads every control.
    ''' </summary>
    Private Sub TextBox_NAZOV_TextChanged(sender As Object, e As EventArgs) Handles TextBox_NAZOV.TextChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub


    ''' <summary>
    ''' The combo box is owner-drawn: each item's text starts at x = 60, and a sample line at
    ''' Bounds.Y + 7 ending at Bounds.X + 55 previews the dash style.
    ''' </summary>
    Private Sub ComboBox1_TYP_CIARY_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1_TYP_CIARY.DrawItem

        e.DrawBackground()
        e.Graphics.DrawString(ComboBox1_TYP_CIARY.Items(e.Index), e.Font, Brushes.Black, 60, e.Bounds.Y, StringFormat.GenericDefault)
        Dim pen As New Pen(Brushes.Black, 1)
        ' The item index is converted to the DashStyle enum (0 Solid, 1 Dash, 2 Dot, 3 DashDot, 4
        ' DashDotDot). The final update branch parses the item text as an enum name, so the item
        ' texts must follow the enum order for the preview and the stored style to match.
        pen.DashStyle = e.Index
        e.Graphics.DrawLine(pen, 2, e.Bounds.Y + 7, e.Bounds.X + 55, e.Bounds.Y + 7)
        ' A pen is created and disposed for every drawn item, so no GDI object outlives the draw
        ' call.
        pen.Dispose()
    End Sub

    ''' <summary>
    ''' A line-type change carries no flag, so the final branch stores the style parsed from
    ''' SelectedItem.
    ''' </summary>
    Private Sub ComboBox1_TYP_CIARY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1_TYP_CIARY.SelectedIndexChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    Private Sub FARBA_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FARBA_G_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FARBA_B_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' A thickness change also takes the final branch, which copies the control's Decimal value
    ''' into Hrubka_Ciary.
    ''' </summary>
    Private Sub NumericUpDown_hrubka_ciary_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_hrubka_ciary.ValueChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    Private Sub ListBox_kotva_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_kotva.SelectedIndexChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        ' Index 0 means anchored and index 1 means not anchored. The final branch applies the same
        ' mapping again, and there any other index, such as -1 for no selection, gives False.
        If ListBox_kotva.SelectedIndex = 0 Then PRIAMKA_SELEKTOVANA.KOTVA = True
        If ListBox_kotva.SelectedIndex = 1 Then PRIAMKA_SELEKTOVANA.KOTVA = False
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    ''' <summary>
    ''' Once this flag is cleared, every guarded handler ignores further control changes.
    ''' </summary>
    Private Sub Form_usecka_seting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This handler has no shown-flag guard. The panel and the segment change only when the dialog
    ''' returns OK, so Cancel leaves both as they were.
    ''' </summary>
    Private Sub Panel_FARBA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_FARBA.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Panel_FARBA.BackColor = ColorDialog1.Color
            PRIAMKA_SELEKTOVANA.FARBA = Panel_FARBA.BackColor
            ' The labels show the 0–255 red, green and blue components of the chosen color as
            ' text.
            Label_color_r.Text = Me.PRIAMKA_SELEKTOVANA.FARBA.R
            Label_color_g.Text = Me.PRIAMKA_SELEKTOVANA.FARBA.G
            Label_color_b.Text = Me.PRIAMKA_SELEKTOVANA.FARBA.B
            ' The final branch rebuilds FARBA from the panel's R, G and B only, so Color.FromArgb
            ' gives alpha 255 whatever the dialog returned.
            AKTUALIZUJ_USECKU_USECKA_SETTING()
        End If
    End Sub

    ''' <summary>
    ''' The new ID must also go into Label_id, because the final update branch reads ID back with
    ''' Integer.Parse(Label_id.Text). Without the label update, the field assignment would be
    ''' overwritten by the old ID.
    ''' </summary>
    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_generovat_novy_ID.Click
        Dim RANDOM_ID As Integer
        RANDOM_ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
        Label_id.Text = RANDOM_ID
        PRIAMKA_SELEKTOVANA.ID = RANDOM_ID
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    ''' <summary>
    ''' Public entry point for all edits. When several flags are True, the earliest branch wins and
    ''' clears the rest. The coordinate, length, angle and swap branches modify a copy of the stored
    ''' segment and assign it back at the index. The final branch overwrites the stored entry from
    ''' PRIAMKA_SELEKTOVANA.
    ''' </summary>
    Public Sub AKTUALIZUJ_USECKU_USECKA_SETTING()
        ' Re-entry guard. Setting a NumericUpDown's Value in code raises its ValueChanged, and
        ' that handler calls this method again. Returning here keeps the nested call from starting
        ' a second branch.
        If Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = True Then Exit Sub
        If Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 = True Then
            Dim bb As Form1.USECKA
            ' label_index.Text must parse as an integer index into Form1.PRIAMKA; otherwise
            ' Integer.Parse throws a FormatException. Only one coordinate of the copy is replaced
            ' before it is stored back.
            bb = Form1.KOPIA_PRIAMKY(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            bb.X1 = NumericUpDown_X1.Value
            Form1.PRIAMKA(Integer.Parse(label_index.Text)) = bb
            ' Trace: the user changes X1, so ZMENA_SUR_X1 is set and this branch runs. It raises
            ' the guard, then sets the angle control, whose handler sets ZMENA_UHLA and calls back
            ' in, only to return at the guard.
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = True
            ' A NumericUpDown throws if Value is outside Minimum..Maximum. The angle range is
            ' 0..360 and the length range is 0.001..1,000,000. A line of length 0 has no angle, so
            ' the angle control keeps its value and the length control shows its minimum.
            If Form1.DLZKA_USECKY(bb) > 0 Then NumericUpDown_UHOL_V_ROVINE.Value = Form1.uhol_vektora_v_rovine360(bb)
            NumericUpDown_DLZKA.Value = Math.Max(NumericUpDown_DLZKA.Minimum, CDec(Form1.DLZKA_USECKY(bb)))
            ' The flags are cleared only after the controls are updated, because the suppressed
            ' angle and length handlers have just set ZMENA_UHLA and ZMENA_DLZKY. Left True, they
            ' would send the next unrelated edit into the length or angle branch.
            Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_UHLA = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 = False
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 = False
            ' KRESLIC is called only after the array holds the new segment and the flags are
            ' reset.
            Form1.KRESLIC()
        ElseIf Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 = True Then
            Dim bb As Form1.USECKA
            bb = Form1.KOPIA_PRIAMKY(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            bb.Y1 = NumericUpDown_Y1.Value
            Form1.PRIAMKA(Integer.Parse(label_index.Text)) = bb
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = True
            If Form1.DLZKA_USECKY(bb) > 0 Then NumericUpDown_UHOL_V_ROVINE.Value = Form1.uhol_vektora_v_rovine360(bb)
            NumericUpDown_DLZKA.Value = Math.Max(NumericUpDown_DLZKA.Minimum, CDec(Form1.DLZKA_USECKY(bb)))
            Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_UHLA = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 = False
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 = False
            Form1.KRESLIC()
        ElseIf Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 = True Then
            Dim bb As Form1.USECKA
            bb = Form1.KOPIA_PRIAMKY(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            bb.X2 = NumericUpDown_X2.Value
            Form1.PRIAMKA(Integer.Parse(label_index.Text)) = bb
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = True
            If Form1.DLZKA_USECKY(bb) > 0 Then NumericUpDown_UHOL_V_ROVINE.Value = Form1.uhol_vektora_v_rovine360(bb)
            NumericUpDown_DLZKA.Value = Math.Max(NumericUpDown_DLZKA.Minimum, CDec(Form1.DLZKA_USECKY(bb)))
            Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_UHLA = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 = False
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 = False
            Form1.KRESLIC()
        ElseIf Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 = True Then
            Dim bb As Form1.USECKA
            bb = Form1.KOPIA_PRIAMKY(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            bb.Y2 = NumericUpDown_Y2.Value
            Form1.PRIAMKA(Integer.Parse(label_index.Text)) = bb
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = True
            If Form1.DLZKA_USECKY(bb) > 0 Then NumericUpDown_UHOL_V_ROVINE.Value = Form1.uhol_vektora_v_rovine360(bb)
            NumericUpDown_DLZKA.Value = Math.Max(NumericUpDown_DLZKA.Minimum, CDec(Form1.DLZKA_USECKY(bb)))
            Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_UHLA = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 = False
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 = False
            Form1.KRESLIC()
        ElseIf Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = True Then
            Dim bb_uhol As Double
            ' The angle is read from the stored segment before any change, so the new end point
            ' keeps the current direction.
            bb_uhol = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            Dim bb As Form1.USECKA
            bb = Form1.KOPIA_PRIAMKY(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            Dim pp As Form1.B
            pp = Form1.PARAMETER_L_X1Y1(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            Dim bb_bod As Form1.B
            ' BOD_V_ROVINE gets pp from the unchanged segment, the length typed into the control
            ' and the old angle. Its X and Y replace only the end point, so X1 and Y1 stay fixed.
            bb_bod = Form1.BOD_V_ROVINE(pp, NumericUpDown_DLZKA.Value, bb_uhol)
            bb.X2 = bb_bod.X
            bb.Y2 = bb_bod.Y
            Form1.PRIAMKA(Integer.Parse(label_index.Text)) = bb
            ' The length flag is cleared and the guard raised before X2 and Y2 are written back to
            ' their controls. Those writes raise ZMENA_SUR_X2 and ZMENA_SUR_Y2 through their
            ' handlers, which return at the guard, and both flags are cleared below.
            Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = False
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = True
            NumericUpDown_X2.Value = Form1.PRIAMKA(Integer.Parse(label_index.Text)).X2
            NumericUpDown_Y2.Value = Form1.PRIAMKA(Integer.Parse(label_index.Text)).Y2
            Form1.FORMULAR_USECKA_SETTING_ZMENA_UHLA = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 = False
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = False
            Form1.KRESLIC()

        ElseIf Form1.FORMULAR_USECKA_SETTING_ZMENA_UHLA = True Then
            ' The angle branch mirrors the length branch: the start point and the current length
            ' stay, and only the end point moves to the angle from the control.
            Dim bb_UHOL As Double
            bb_UHOL = NumericUpDown_UHOL_V_ROVINE.Value
            Dim bb_Dlzka As Double
            bb_Dlzka = Form1.DLZKA_USECKY(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            Dim bb As Form1.USECKA
            bb = Form1.KOPIA_PRIAMKY(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            Dim pp As Form1.B
            pp = Form1.PARAMETER_L_X1Y1(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            Dim bb_bod As Form1.B
            bb_bod = Form1.BOD_V_ROVINE(pp, bb_Dlzka, bb_UHOL)
            bb.X2 = bb_bod.X
            bb.Y2 = bb_bod.Y
            Form1.PRIAMKA(Integer.Parse(label_index.Text)) = bb
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = True
            NumericUpDown_X2.Value = Form1.PRIAMKA(Integer.Parse(label_index.Text)).X2
            NumericUpDown_Y2.Value = Form1.PRIAMKA(Integer.Parse(label_index.Text)).Y2
            ' After the end point moves, the length control is rewritten from the stored segment,
            ' under the guard, so its handler does not start the length branch.
            NumericUpDown_DLZKA.Value = Form1.DLZKA_USECKY(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 = False
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_UHLA = False
            Form1.KRESLIC()
        ElseIf Form1.FORMULAR_USECKA_SETTING_PREVRATENIE = True Then
            'prevratenie bodov
            Dim bb_usecka As Form1.USECKA
            bb_usecka = Form1.KOPIA_PRIAMKY(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            ' The swapped segment is built field by field, so only the fields assigned below carry
            ' over. Start and end are exchanged, and name, ID, anchor, style, thickness, color and
            ' TREEVIEW are kept.
            Dim cc_usecka As Form1.USECKA
            cc_usecka.X1 = bb_usecka.X2
            cc_usecka.Y1 = bb_usecka.Y2
            cc_usecka.X2 = bb_usecka.X1
            cc_usecka.Y2 = bb_usecka.Y1
            cc_usecka.Nazov = bb_usecka.Nazov
            cc_usecka.ID = bb_usecka.ID
            cc_usecka.KOTVA = bb_usecka.KOTVA
            cc_usecka.Typ_Ciary = bb_usecka.Typ_Ciary
            cc_usecka.Hrubka_Ciary = bb_usecka.Hrubka_Ciary
            cc_usecka.FARBA = bb_usecka.FARBA
            cc_usecka.TREEVIEW = bb_usecka.TREEVIEW
            Form1.PRIAMKA(Integer.Parse(label_index.Text)) = cc_usecka
            ' All four coordinate controls and the angle control are refreshed under the guard.
            ' The length control is not written in this branch.
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = True
            NumericUpDown_X1.Value = Form1.PRIAMKA(Integer.Parse(label_index.Text)).X1
            NumericUpDown_Y1.Value = Form1.PRIAMKA(Integer.Parse(label_index.Text)).Y1
            NumericUpDown_X2.Value = Form1.PRIAMKA(Integer.Parse(label_index.Text)).X2
            NumericUpDown_Y2.Value = Form1.PRIAMKA(Integer.Parse(label_index.Text)).Y2
            Dim bb_uhol As Double
            bb_uhol = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA(Integer.Parse(label_index.Text)))
            NumericUpDown_UHOL_V_ROVINE.Value = bb_uhol
            Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_UHLA = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 = False
            Form1.FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 = False
            Form1.FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY = False
            Form1.FORMULAR_USECKA_SETTING_PREVRATENIE = False
            Form1.KRESLIC()
        Else
            ' The final branch covers name, ID, anchor, thickness, color and line-type edits. It
            ' rebuilds the whole working copy from the controls at once, coordinates included.
            PRIAMKA_SELEKTOVANA.Nazov = TextBox_NAZOV.Text
            PRIAMKA_SELEKTOVANA.X1 = NumericUpDown_X1.Value
            PRIAMKA_SELEKTOVANA.Y1 = NumericUpDown_Y1.Value
            PRIAMKA_SELEKTOVANA.X2 = NumericUpDown_X2.Value
            PRIAMKA_SELEKTOVANA.Y2 = NumericUpDown_Y2.Value
            PRIAMKA_SELEKTOVANA.ID = Integer.Parse(Label_id.Text)
            ' TREEVIEW has no control on this form, so it is taken from the stored entry to
            ' survive the overwrite below.
            PRIAMKA_SELEKTOVANA.TREEVIEW = Form1.PRIAMKA(Integer.Parse(label_index.Text)).TREEVIEW
            If ListBox_kotva.SelectedIndex = 0 Then
                PRIAMKA_SELEKTOVANA.KOTVA = True
            Else
                PRIAMKA_SELEKTOVANA.KOTVA = False
            End If
            PRIAMKA_SELEKTOVANA.Hrubka_Ciary = NumericUpDown_hrubka_ciary.Value
            PRIAMKA_SELEKTOVANA.FARBA = Color.FromArgb(Panel_FARBA.BackColor.R, Panel_FARBA.BackColor.G, Panel_FARBA.BackColor.B)
            Dim cit As Drawing2D.DashStyle
            ' Enum.Parse needs the selected item's text to be a DashStyle member name. A text that
            ' is no member name throws ArgumentException, and a missing selection passes Nothing,
            ' which also throws.
            cit = System.Enum.Parse(GetType(Drawing2D.DashStyle), ComboBox1_TYP_CIARY.SelectedItem)
            PRIAMKA_SELEKTOVANA.Typ_Ciary = cit
            Form1.PRIAMKA(Integer.Parse(label_index.Text)) = PRIAMKA_SELEKTOVANA
            Form1.KRESLIC()
        End If
    End Sub

    ''' <summary>
    ''' The swap button only raises the swap flag. The endpoint exchange happens in the matching
    ''' branch of the update method.
    ''' </summary>
    Private Sub Button8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_inverzia.Click
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        Form1.FORMULAR_USECKA_SETTING_PREVRATENIE = True
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    Private Sub NumericUpDown_X1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_X1.KeyPress
        ' e is passed ByVal, so assigning the result back changes only this local. Any filtering
        ' of the key comes from what the called function does to the KeyPressEventArgs object.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_Y1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_Y1.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_X2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_X2.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_Y2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_Y2.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_hrubka_ciary_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_hrubka_ciary.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Copies caption strings from Form1 fields into the window title, the labels and the two
    ''' buttons. Captions change only when this method is called.
    ''' </summary>
    Sub USECKA_SETTING_PREKLAD()
        Me.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING
        Label_text_nazov.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_NAZOV_USECKY
        Label_text_farba.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_FARBA
        Label_text_typ_ciary.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_TYP_CIARY
        Label_hrubka_ciary.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_HRUBKA_CIARY
        Label_text_kotva.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_KOTVA
        Label_text_dlzka.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_DLZKA
        Button_inverzia.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING_BUTTON_OTOCIT
        Label_text_uhol_v_rovine.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_UHOL
        Button_generovat_novy_ID.Text = Form1.PREKLAD_NASTAVENIE_USECKY_SETTING_BUTTON_GENERUJ_NOVY_ID
    End Sub

    Private Sub Form_usecka_seting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Form_usecka_seting_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub label_index_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles label_index.TextChanged

    End Sub

    ''' <summary>
    ''' This handler also fires when the update method sets the length control itself. In that case
    ''' the flag it raises is cleared by the running branch after the call returns at the guard.
    ''' </summary>
    Private Sub NumericUpDown_DLZKA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_DLZKA.ValueChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        Form1.FORMULAR_USECKA_SETTING_ZMENA_DLZKY = True
        AKTUALIZUJ_USECKU_USECKA_SETTING()

    End Sub

    ''' <summary>
    ''' When a user edits the angle, this handler raises ZMENA_UHLA. Writes by the update method are
    ''' suppressed in the same way as for the length control.
    ''' </summary>
    Private Sub NumericUpDown_UHOL_V_ROVINE_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_UHOL_V_ROVINE.ValueChanged
        If Form1.FORMULAR_USECKA_SETTING_ZOBRAZENY = False Then Exit Sub
        Form1.FORMULAR_USECKA_SETTING_ZMENA_UHLA = True
        AKTUALIZUJ_USECKU_USECKA_SETTING()
    End Sub

    Private Sub NumericUpDown_DLZKA_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_DLZKA.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_UHOL_V_ROVINE_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_UHOL_V_ROVINE.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Name keystrokes go to Form1's textbox filter rather than the numeric one used by the
    ''' NumericUpDown controls.
    ''' </summary>
    Private Sub TextBox_NAZOV_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_NAZOV.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub
End Class
