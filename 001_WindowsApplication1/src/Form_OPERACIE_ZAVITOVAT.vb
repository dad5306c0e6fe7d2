''' <summary>
''' Collects the settings for an operation whose OPERACIA code is 12 and stores it in Form1.POSTUP.
''' In new mode it appends an entry to OPERACIE_FREZA of the procedure selected in
''' Form_POSTUP.ComboBox_POSTUP; when FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA is True it
''' overwrites the entry at FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX instead. The points
''' come from the shared array Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B, which the code here
''' reads, lists, copies and clears but never adds to. AKTUALIZUJ_PARAMETRE_ZAVITU keeps feed, speed
''' and pitch consistent, and every close path runs FormClosing, which resets Form1's mode flags and
''' empties the point array.
''' </summary>
Public Class Form_OPERACIE_ZAVITOVAT

    ''' <summary>
    ''' Draws each row itself as a small circle followed by the X and Y of the matching point. The
    ''' text comes straight from the shared point array by row index, not from the item text, so the
    ''' list must hold one item per point, as OBNOV_LIST_BOX_ZAVITOVAT builds it.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        e.DrawBackground()
        ' Index is -1 when the list has no items to draw; the background is still painted before
        ' leaving.
        If e.Index < 0 Then Exit Sub
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.DrawEllipse(Pens.Black, e.Bounds.X + 1, e.Bounds.Y + 1, 12, 12)
        Dim DISPLAY As String = "X" & Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(e.Index).X & " Y" & Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(e.Index).Y
        ' The font is created per row and disposed by Using, so repeated repaints do not
        ' accumulate GDI handles.
        Using FONT_RIADOK As New Font("Courier New", 8)
            e.Graphics.DrawString(DISPLAY, FONT_RIADOK, Brushes.Black, e.Bounds.X + 16, e.Bounds.Y + 1)
        End Using
    End Sub

    ''' <summary>
    ''' Saves the form into the selected procedure, refreshes the procedure list on Form1 and
    ''' closes. With no points the user gets a message and the form stays open so points can still
    ''' be added. The two mode blocks are separate Ifs, but neither changes the UPRAVA flag, so only
    ''' one of them runs.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA = False Then

            If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B.Length - 1 = -1 Then

                MsgBox(Form1.PREKLAD_OPERACIA_ZAVITOVAT_MSG_CHYBAJU_SUR)
                Exit Sub

            Else

                ' The target procedure is whatever is selected in Form_POSTUP at the moment OK is
                ' pressed.
                Dim INDEX = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

                ' Grows OPERACIE_FREZA by one while keeping existing entries, so the new operation
                ' is always the last element, e.g. length 3 becomes 4 and the new entry is index
                ' 3.
                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1 + 1)

                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).OPERACIA = 12

                ' An upper bound of -1 gives zero-length arrays, so these members are empty rather
                ' than Nothing for code that reads their Length.
                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).BODY(-1)

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PROFILY(-1)

                ' Each following ReDim Preserve raises the upper bound by one and keeps the
                ' earlier slots, so PREPINAC ends with three flags, PLAVAJUCE_CISLO with seven
                ' values, and RETAZEC and CELE_CISLO with one each. The edit branch writes to
                ' these same indexes without resizing, so it relies on this layout.
                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PREPINAC(0)
                ' If neither return radio button is checked, PREPINAC(0) keeps its default of
                ' False.
                If RadioButton_navrat_na_prejazd.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PREPINAC(0) = True
                If RadioButton_navrat_na_nabeh.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PREPINAC(0) = False

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PREPINAC(1)
                If CheckBox_casova_vydrz.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PREPINAC(1) = True
                If CheckBox_casova_vydrz.Checked = False Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PREPINAC(1) = False

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PREPINAC(2)

                If RadioButton_posuvom.Checked = True Then
                    Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PREPINAC(2) = True
                Else
                    Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PREPINAC(2) = False
                End If

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).RETAZEC(0)
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).CELE_CISLO(0)
                ' NumericUpDown.Value is Decimal and is converted to the element type of
                ' CELE_CISLO on assignment.
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = NumericUpDown_otacky_s.Value

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0)
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1)
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = NumericUpDown_odmeriavacia_rovina.Value

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2)
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3)
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = NumericUpDown_nabeh.Value

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4)
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = NumericUpDown_posuv_f.Value

                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5)
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = NumericUpDown_casova_vydrz.Value

                ' PLAVAJUCE_CISLO(6) stores the pitch even in feed mode;
                ' AKTUALIZUJ_PARAMETRE_ZAVITU has already derived it from feed and speed there.
                ReDim Preserve Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6)
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) = NumericUpDown_stupanie_p.Value

                ' Assigning an array copies the reference, so BODY and the shared array briefly
                ' point at the same points.
                If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B.Length - 1 > -1 Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.POSTUP(INDEX).OPERACIE_FREZA.Length - 1).BODY = Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B

                ' ReDim Preserve allocates a new empty array for the shared field, so BODY keeps
                ' the points just stored.
                ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(-1)    ' ZMAZANIE BODOV BO NAVAZN DALSIA OPERAICA MOZE OBSAHOVAT INE SURADNICE NEZ TA PREDCHADZAJUCA
            End If

        End If

        If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA = True Then

            If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B.Length - 1 = -1 Then

                MsgBox(Form1.PREKLAD_OPERACIA_ZAVITOVAT_MSG_CHYBAJU_SUR)
                Exit Sub

            Else

                Dim INDEX = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

                ' Edit mode overwrites the existing entry in place; its array sizes and its
                ' position in OPERACIE_FREZA stay unchanged.
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).OPERACIA = 12

                If RadioButton_navrat_na_prejazd.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PREPINAC(0) = True
                If RadioButton_navrat_na_nabeh.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PREPINAC(0) = False

                If CheckBox_casova_vydrz.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PREPINAC(1) = True
                If CheckBox_casova_vydrz.Checked = False Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PREPINAC(1) = False

                If RadioButton_posuvom.Checked = True Then
                    Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PREPINAC(2) = True
                Else
                    Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PREPINAC(2) = False
                End If

                ' Writes into RETAZEC(0), CELE_CISLO(0) and the PLAVAJUCE_CISLO slots sized when
                ' the entry was first created in new mode.
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).RETAZEC(0) = TextBox_nazov_operacie.Text

                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).CELE_CISLO(0) = NumericUpDown_otacky_s.Value

                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(1) = NumericUpDown_odmeriavacia_rovina.Value
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(3) = NumericUpDown_nabeh.Value
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(4) = NumericUpDown_posuv_f.Value
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(5) = NumericUpDown_casova_vydrz.Value
                Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(6) = NumericUpDown_stupanie_p.Value

                ' Both branches store the dwell value whatever the checkbox state; only
                ' PREPINAC(1) records whether the dwell applies.
                If CheckBox_casova_vydrz.Checked = True Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(5) = NumericUpDown_casova_vydrz.Value : Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PREPINAC(1) = True
                If CheckBox_casova_vydrz.Checked = False Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(5) = NumericUpDown_casova_vydrz.Value : Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).PREPINAC(1) = False

                ' Replaces the entry's points with the current selection; as in new mode, the
                ' shared field is then given a fresh empty array.
                If Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B.Length - 1 > -1 Then Form1.POSTUP(INDEX).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX).BODY = Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B

                ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(-1)    ' ZMAZANIE BODOV BO NAVAZN DALSIA OPERAICA MOZE OBSAHOVAT INE SURADNICE NEZ TA PREDCHADZAJUCA
            End If

        End If

        ' Refreshes Form1's procedure list before closing, so it shows the added or changed
        ' operation.
        Form1.OBNOV_LISTBOX_POSTUP()
        ' Closing raises FormClosing, which resets the mode flags and clears the point array a
        ' second time.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Discards the input; FormClosing still resets the shared flags and points, so nothing
    ''' collected here remains on Form1.
    ''' </summary>
    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dwell time can be edited only while the checkbox is ticked. Its value is still saved
    ''' when unticked, with PREPINAC(1) set to False.
    ''' </summary>
    Private Sub CheckBox_casova_vydrz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_casova_vydrz.CheckedChanged

        If CheckBox_casova_vydrz.Checked = True Then
            NumericUpDown_casova_vydrz.Enabled = True
        ElseIf CheckBox_casova_vydrz.Checked = False Then
            NumericUpDown_casova_vydrz.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Reassigning the ByVal parameter does not reach the caller, so only changes the helper makes
    ''' on the event object it receives, such as Handled, affect the key.
    ''' </summary>
    Private Sub NumericUpDown_prejazd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_casova_vydrz_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_casova_vydrz.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_otacky_s_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_otacky_s.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_posuv_f_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv_f.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the shared point array, one item per point, with no items when the
    ''' array is empty. DrawItem paints the rows from the array, so this text mainly sets the item
    ''' count.
    ''' </summary>
    Public Sub OBNOV_LIST_BOX_ZAVITOVAT()
        ListBox1.Items.Clear()
        For INDEX = 0 To Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B.Length - 1
            ListBox1.Items.Add(Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(INDEX).Popis & "X=: " & Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(INDEX).X & "Y=: " & Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(INDEX).Y)
        Next
    End Sub

    Private Sub TextBox_nazov_operacie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_operacie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub Form_OPERACIE_ZAVITOVAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With KeyPreview on, the form's KeyDown sees Escape even while a child control has focus.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Handles both checking and unchecking of RadioButton_posuvom; choosing RadioButton_stupanim
    ''' unchecks it and lands in the ElseIf. Only the control for the chosen mode stays enabled, and
    ''' if neither button is checked the enabled states stay as they are.
    ''' </summary>
    Private Sub RadioButton_posuvom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_posuvom.CheckedChanged
        If RadioButton_posuvom.Checked = True Then
            NumericUpDown_posuv_f.Enabled = True
            NumericUpDown_stupanie_p.Enabled = False
        ElseIf RadioButton_stupanim.Checked = True Then
            NumericUpDown_posuv_f.Enabled = False
            NumericUpDown_stupanie_p.Enabled = True

        End If

    End Sub

    Private Sub NumericUpDown_posuv_f_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_posuv_f.ValueChanged
        AKTUALIZUJ_PARAMETRE_ZAVITU()
    End Sub

    ''' <summary>
    ''' Keeps the relation feed = speed × pitch. In feed mode the pitch is derived, e.g. feed 150
    ''' and speed 100 give pitch 1.5; in pitch mode the feed is derived, e.g. speed 500 and pitch
    ''' 1.25 give feed 625. Each result is capped at the target control's Maximum.
    ''' </summary>
    Public Sub AKTUALIZUJ_PARAMETRE_ZAVITU()
        If RadioButton_posuvom.Checked = True Then
            ' A speed of zero would mean division by zero, so the pitch is left unchanged until
            ' the speed is positive.
            If NumericUpDown_otacky_s.Value > 0 Then
                ' Setting the pitch raises its ValueChanged, which calls this method again; the
                ' second pass computes the same value, and NumericUpDown raises no event for an
                ' unchanged value, so the calls stop.
                NumericUpDown_stupanie_p.Value = Math.Min(NumericUpDown_posuv_f.Value / NumericUpDown_otacky_s.Value, NumericUpDown_stupanie_p.Maximum)
            End If
        End If

        If RadioButton_stupanim.Checked = True Then
            ' Setting the feed re-enters this method through its ValueChanged; in pitch mode the
            ' same product is computed again, so the feed does not change a second time.
            NumericUpDown_posuv_f.Value = Math.Min(NumericUpDown_otacky_s.Value * NumericUpDown_stupanie_p.Value, NumericUpDown_posuv_f.Maximum)
        End If

    End Sub

    Private Sub NumericUpDown_otacky_s_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_otacky_s.ValueChanged
        AKTUALIZUJ_PARAMETRE_ZAVITU()
    End Sub

    Private Sub NumericUpDown_stupanie_p_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_stupanie_p.ValueChanged
        AKTUALIZUJ_PARAMETRE_ZAVITU()
    End Sub

    Private Sub NumericUpDown_stupanie_p_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_stupanie_p.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_odmeriavacia_rovina_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_odmeriavacia_rovina.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Escape closes the form the same way as the cancel button, through FormClosing.
    ''' </summary>
    Private Sub Form_OPERACIE_ZAVITOVAT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on OK, cancel, Escape and closing the window, so Form1's flags for this form always
    ''' return to idle. Setting UPRAVA to False and UPRAVA_INDEX to -1 makes the next opening start
    ''' in new mode unless the caller sets them again.
    ''' </summary>
    Private Sub Form_OPERACIE_ZAVITOVAT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE = False
        Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA = False
        Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX = -1

        ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B(-1)          ' AK UZIVATEĽ ZATVORI FORMULAR BEZ Vytvorenia operacie s PODMIENKAMI

    End Sub
End Class
