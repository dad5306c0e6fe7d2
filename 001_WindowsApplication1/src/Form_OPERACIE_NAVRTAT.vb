''' <summary>
''' Dialog that collects the settings for an operation stored with code 10 and writes them into the
''' operation list of the process selected in Form_POSTUP. Point coordinates come from the shared
''' array Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B, which other code fills; this form lists and
''' draws them, and on OK hands them to the operation's BODY and then empties the shared array.
''' Form1 flags decide whether OK appends a new operation or overwrites the one at the stored edit
''' index. Every way of closing resets those flags and sets the index back to -1. After a save, the
''' main list is refreshed through Form1.OBNOV_LISTBOX_POSTUP before the form closes.
''' </summary>
Public Class Form_OPERACIE_NAVRTAT


    ''' <summary>
    ''' The dwell field can be edited only while the box is ticked. Both branches reset it to 1000,
    ''' so unticking and ticking again discards any value the user typed.
    ''' </summary>
    Private Sub CheckBox_casova_vydrz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_casova_vydrz.CheckedChanged
        If CheckBox_casova_vydrz.Checked = True Then
            NumericUpDown_casova_vydrz.Enabled = True
            NumericUpDown_casova_vydrz.Value = 1000
        ElseIf CheckBox_casova_vydrz.Checked = False Then
            NumericUpDown_casova_vydrz.Value = 1000
            NumericUpDown_casova_vydrz.Enabled = False
        Else

        End If
    End Sub

    ''' <summary>
    ''' Closing here goes through FormClosing, so the shared flags are reset even though nothing is
    ''' saved.
    ''' </summary>
    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Close()
    End Sub
    ''' <summary>
    ''' Runs on every close (Cancel, Escape, OK or the window frame), so the next opening starts in
    ''' add mode; an edit index of -1 means no operation is selected for editing.
    ''' </summary>
    Private Sub Form_OPERACIE_NAVRTAT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE = False
        Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA = False
        Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX = -1
    End Sub
    ''' <summary>
    ''' The UPRAVA flag picks the branch: False appends a new operation, True overwrites the entry
    ''' at UPRAVA_INDEX. Both branches refuse to save when no points were collected, show the
    ''' translated message and leave the form open.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA = False Then

            ' Length - 1 = -1 means zero points. Exit Sub keeps the dialog open so coordinates can
            ' still be added.
            If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B.Length - 1 = -1 Then MsgBox(Form1.PREKLAD_OPERACIA_NAVRTAT_MSG_CHYBAJU_SUR) : Exit Sub
            Dim I As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' Grows OPERACIE_FREZA by one element, and every later line reaches the new element
            ' through Length - 1. For example, with 3 existing operations the upper bound becomes
            ' 3 and index 3 is filled.
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1 + 1)
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).OPERACIA = 10
            ' An upper bound of -1 gives zero-length arrays, so BODY, TVORIACE_PROFILY and PROFILY
            ' exist but are empty.
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).BODY(-1)
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PROFILY(-1)
            ' PREPINAC(0) records the retract choice (True for the prejazd button, False for
            ' nabeh). PREPINAC(1) records whether dwell is on.
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(0)
            If RadioButton_navrat_na_prejazd.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(0) = True
            If RadioButton_navrat_na_nabeh.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(0) = False
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(1)
            If CheckBox_casova_vydrz.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(1) = True
            If CheckBox_casova_vydrz.Checked = False Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PREPINAC(1) = False
            ' Slot layout: RETAZEC(0) is the name, CELE_CISLO(0) comes from otacky_s, and
            ' PLAVAJUCE_CISLO 0 to 4 come from prejazd, nabeh, startovacia_rovina, cielova_hlbka
            ' and posuv_f. Slot 5 holds the dwell value.
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).RETAZEC(0)
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).CELE_CISLO(0)
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = NumericUpDown_otacky_s.Value
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0)
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1)
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = NumericUpDown_nabeh.Value
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2)
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = NumericUpDown_startovacia_rovina.Value
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3)
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = NumericUpDown_cielova_hlbka.Value
            ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4)
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = NumericUpDown_posuv_f.Value
            ' Slot 5 is created in both cases. With dwell off it stores 0, so every operation
            ' saved here has six float slots.
            If CheckBox_casova_vydrz.Checked = True Then
                ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5)
                Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = NumericUpDown_casova_vydrz.Value
            End If
            If CheckBox_casova_vydrz.Checked = False Then
                ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5)
                Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = 0
            End If

            ' BODY receives a reference to the collected array. The ReDim below then points the
            ' shared variable at a new empty array, so BODY keeps the points.
            If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B.Length - 1 > -1 Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.POSTUP(I).OPERACIE_FREZA.Length - 1).BODY = Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B
            ' Empties the shared point list so the next operation starts with no points.
            ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(-1)
        End If
        If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA = True Then

            ' The edit branch writes into the existing element at UPRAVA_INDEX without resizing
            ' it. That element's PREPINAC, RETAZEC, CELE_CISLO and PLAVAJUCE_CISLO arrays must
            ' therefore already hold the slots the append branch creates.
            If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B.Length - 1 = -1 Then MsgBox(Form1.PREKLAD_OPERACIA_NAVRTAT_MSG_CHYBAJU_SUR) : Exit Sub
            Dim I As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).OPERACIA = 10
            If RadioButton_navrat_na_prejazd.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PREPINAC(0) = True
            If RadioButton_navrat_na_nabeh.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PREPINAC(0) = False
            If CheckBox_casova_vydrz.Checked = True Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PREPINAC(1) = True
            If CheckBox_casova_vydrz.Checked = False Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PREPINAC(1) = False
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).RETAZEC(0) = TextBox_nazov_operacie.Text
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).CELE_CISLO(0) = NumericUpDown_otacky_s.Value
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(1) = NumericUpDown_nabeh.Value
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(2) = NumericUpDown_startovacia_rovina.Value
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(3) = NumericUpDown_cielova_hlbka.Value
            Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(4) = NumericUpDown_posuv_f.Value
            ' Only slot 5 is resized here; Preserve keeps slots 0 to 4, which were just written.
            If CheckBox_casova_vydrz.Checked = True Then
                ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(5)
                Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(5) = NumericUpDown_casova_vydrz.Value
            End If
            If CheckBox_casova_vydrz.Checked = False Then
                ReDim Preserve Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(5)
                Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).PLAVAJUCE_CISLO(5) = 0
            End If

            ' As in the append branch, BODY takes over the collected array before the shared
            ' variable is reset.
            If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B.Length - 1 > -1 Then Form1.POSTUP(I).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX).BODY = Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B
            ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(-1)
        End If
        ' Reached after either branch, and only when at least one point was present.
        Form1.OBNOV_LISTBOX_POSTUP()
        Close()
    End Sub
    ''' <summary>
    ''' Paints each item as a 12-pixel circle followed by the coordinates with three decimals in a
    ''' monospaced font. The text is read from the shared array at e.Index, not from the item's
    ''' string, so the item count must match the array. For X=5 and Y=-2.5 it shows "X5.000 Y-2.500"
    ''' when the culture uses a period as the decimal separator.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        ' An index of -1 arrives when there is no item to paint.
        If e.Index = -1 Then Exit Sub
        Dim b As Integer = e.Index
        e.DrawBackground()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Using disposes the pen and font after each item is drawn.
        Using pero As New Pen(Brushes.Black, 1)
            e.Graphics.DrawEllipse(pero, e.Bounds.X + 1, e.Bounds.Y + 1, 12, 12)
        End Using
        Dim txt As String = "X" + FormatNumber(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(b).X, 3) & " Y" + FormatNumber(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(b).Y, 3)
        Using pismo As New Font("Courier New", 8)
            e.Graphics.DrawString(txt, pismo, Brushes.Black, e.Bounds.X + 16, e.Bounds.Y + 1)
        End Using
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
    End Sub

    Private Sub RadioButton_navrat_na_prejazd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_navrat_na_prejazd.CheckedChanged

    End Sub


    ''' <summary>
    ''' Key presses go through the shared Form1 filter. Assigning to e only rebinds the local ByVal
    ''' parameter, so any effect on the key must come from the filter changing the object it was
    ''' given.
    ''' </summary>
    Private Sub NumericUpDown_prejazd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_casova_vydrz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_casova_vydrz.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_otacky_s_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_otacky_s.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_posuv_f_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv_f.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub



    ''' <summary>
    ''' KeyPreview routes keys to the form before the focused control, which the Escape handler in
    ''' KeyDown relies on.
    ''' </summary>
    Private Sub Form_OPERACIE_NAVRTAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Rebuilds the list with one item per point; an empty array leaves the list empty. The count
    ''' must match the array because DrawItem reads the point at the same index.
    ''' </summary>
    Public Sub OBNOV_LIST_BOX_NAVRTAVANIE()
        ListBox1.Items.Clear()

        For I As Integer = 0 To Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B.Length - 1
            ListBox1.Items.Add(Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(I).Popis & "X=: " & Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(I).X & "Y=: " & Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B(I).Y)
        Next
    End Sub

    ''' <summary>
    ''' Text input goes through the matching Form1 filter for text boxes.
    ''' </summary>
    Private Sub TextBox_nazov_operacie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_operacie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged

    End Sub

    Private Sub NumericUpDown_startovacia_rovina_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_startovacia_rovina.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Escape closes without saving; FormClosing still clears the flags.
    ''' </summary>
    Private Sub Form_OPERACIE_NAVRTAT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub
End Class
