''' <summary>
''' Collects the parameters of an operation with code 11 and either appends it to the operation list
''' of the process step selected in Form_POSTUP's combo box, or overwrites the entry at Form1's edit
''' index. Form1's UPRAVA flag picks which of the two happens. Its points live in Form1's shared
''' array FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B, which this form lists and draws in
''' ListBox1 and then empties after saving and on every close. Closing also resets Form1's open,
''' shown and edit flags and the edit index, so the next opening starts in add mode with no points.
''' </summary>
Public Class Form_OPERACIE_DEGRESIVNE_VRTAT

    ''' <summary>
    ''' Both branches refuse to save while the shared point array is empty, show a message and leave
    ''' the form open.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA = False Then


            ' Length - 1 = -1 means the array holds zero points.
            If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B.Length - 1 = -1 Then 'neboli dodane body, konec
                MsgBox(Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_MSG_CHYBAJU_SUR)
                Exit Sub
            End If


            Dim index As Integer

            ' The operation is stored under the process step currently selected in Form_POSTUP's
            ' combo box.
            index = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

            ' Grows the operation array by one. With 3 operations, Length - 1 + 1 = 3 becomes the
            ' new upper bound, so the new entry sits at index 3. Each later Length - 1 reaches
            ' that entry.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1 + 1)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).OPERACIA = 11

            ' ReDim to (-1) gives zero-length arrays rather than Nothing, so code reading Length
            ' on the new operation works even where nothing is stored.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).BODY(-1)
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PROFILY(-1)
            ' PREPINAC(0) is True for return to the prejazd level and False for return to nabeh. A
            ' new Boolean element defaults to False, so if neither radio button is checked the
            ' entry gets False.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(0)
            If RadioButton_navrat_na_prejazd.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(0) = True
            End If
            If RadioButton_navrat_na_nabeh.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(0) = False
            End If
            ' Each ReDim Preserve grows its array by exactly one element before writing it. Keep
            ' the index order 0..5 or the assignments land out of range.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).RETAZEC(0)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).CELE_CISLO(0)
            ' CInt on a Decimal rounds half to even, so 2.5 is stored as 2 and 3.5 as 4.
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = CInt(NumericUpDown_otacky_s.Value) 'otacky
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = CDbl(NumericUpDown_prejazd.Value) 'prejazd
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = CDbl(NumericUpDown_odmeriavacia_rovina.Value) 'odmeriavacia Z
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = CDbl(NumericUpDown_cielova_hlbka.Value) 'cielova hlbka
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = CDbl(NumericUpDown_nabeh.Value) 'nabeh
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = CDbl(NumericUpDown_ubytok_na_zaber.Value) 'hlbka zaberu
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = CDbl(NumericUpDown_posuv_f.Value) 'posuv 

            ' Always true at this point, because the empty case already exited above.
            If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B.Length - 1 > -1 Then
                ' Stores a reference to the shared array, not a copy. The ReDim below then makes
                ' Form1's field a new empty array, so the operation keeps the original points.
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).BODY = Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B
            End If

            ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(-1)
        End If
        ' This is a separate If rather than ElseIf. The add branch never changes the flag, so only
        ' one of the two branches runs per click.
        If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA = True Then 'uprava cez ListBox

            If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B.Length - 1 = -1 Then 'neboli dodane body, konec
                MsgBox(Form1.PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_MSG_CHYBAJU_SUR)
                Exit Sub
            End If

            Dim index As Integer
            index = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' Edit mode writes in place without any ReDim. It relies on the existing entry already
            ' having PREPINAC(0), RETAZEC(0), CELE_CISLO(0) and PLAVAJUCE_CISLO(0..5) sized as the
            ' add branch creates them.
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).OPERACIA = 11
            ' Unlike add mode, if neither radio button is checked, the entry's previous PREPINAC
            ' value is kept.
            If RadioButton_navrat_na_prejazd.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).PREPINAC(0) = True
            End If
            If RadioButton_navrat_na_nabeh.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).PREPINAC(0) = False
            End If
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).RETAZEC(0) = TextBox_nazov_operacie.Text
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).CELE_CISLO(0) = CInt(NumericUpDown_otacky_s.Value) 'otacky
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).PLAVAJUCE_CISLO(0) = CDbl(NumericUpDown_prejazd.Value) 'prejazd
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).PLAVAJUCE_CISLO(1) = CDbl(NumericUpDown_odmeriavacia_rovina.Value) 'odmeriavacia Z
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).PLAVAJUCE_CISLO(2) = CDbl(NumericUpDown_cielova_hlbka.Value) 'cielova hlbka
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).PLAVAJUCE_CISLO(3) = CDbl(NumericUpDown_nabeh.Value) 'nabeh
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).PLAVAJUCE_CISLO(4) = CDbl(NumericUpDown_ubytok_na_zaber.Value) 'hlbka zaberu
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).PLAVAJUCE_CISLO(5) = CDbl(NumericUpDown_posuv_f.Value) 'posuv 

            ' The empty case exited above, so the edited entry always receives the current point
            ' set here.
            If Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B.Length - 1 > -1 Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX).BODY = Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B
            End If

            ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(-1)
        End If
        ' Form1's list is refreshed before Close. Close raises FormClosing, which clears the edit
        ' state and the point array.
        Form1.OBNOV_LISTBOX_POSTUP()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws each row from the shared point array by e.Index, not from Items. Items only sets how
    ''' many rows exist, so its count must match the array length, as
    ''' OBNOV_LIST_BOX_DEGRESIVNE_VRTAT keeps it.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        ' An index of -1 arrives when there is no item to draw.
        If e.Index = -1 Then Exit Sub
        e.DrawBackground()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' A 12-pixel circle sits 1 pixel in from the row's corner. The text starts at X + 16, just
        ' past it.
        e.Graphics.DrawEllipse(Pens.Black, e.Bounds.X + 1, e.Bounds.Y + 1, 12, 12)
        Dim Formatovany_retazec_na_vypis_listbox As String
        ' For a point with X 10 and Y 5, the row text reads "X10 Y5".
        Formatovany_retazec_na_vypis_listbox = "X" + CStr(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(e.Index).X) + " Y" + CStr(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(e.Index).Y)
        Using pismo As New Font("Courier New", 8)
            e.Graphics.DrawString(Formatovany_retazec_na_vypis_listbox, pismo, Brushes.Black, e.Bounds.X + 16, e.Bounds.Y + 1)
        End Using
    End Sub



    ''' <summary>
    ''' Runs on every close path: OK, Cancel, Escape and the window's close box. An edit index of -1
    ''' together with UPRAVA False puts the form back in add mode.
    ''' </summary>
    Private Sub Form_OPERACIE_DEGRESIVNE_VRTAT_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER = False 'zatvori sa formular a resetuju sa nastavenia
        Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA = False
        Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX = -1

        ' Empties the shared points so a later opening does not show or save this session's
        ' points.
        ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(-1)
    End Sub

    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each numeric field routes its key presses through Form1's shared filter. Because e is passed
    ''' ByVal, assigning the result to e changes only the local variable. Any effect on the key has
    ''' to come from the filter altering the event args object itself.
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

    Private Sub NumericUpDown_ubytok_na_zaber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ubytok_na_zaber.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_otacky_s_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_otacky_s.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_posuv_f_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv_f.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Rebuilds ListBox1 from the shared point array, giving one item per point. A point with Popis
    ''' "A", X 10 and Y 5 gives the item text "AX=: 10Y=: 5". The owner-drawn rows show coordinates
    ''' taken from the array instead.
    ''' </summary>
    Public Sub OBNOV_LIST_BOX_DEGRESIVNE_VRTAT()
        ListBox1.Items.Clear()
        For a As Integer = 0 To Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B.Length - 1
            ListBox1.Items.Add(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(a).Popis + "X=: " + CStr(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(a).X) + "Y=: " + CStr(Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(a).Y))
        Next
    End Sub

    ''' <summary>
    ''' The operation name field uses Form1's text-box filter rather than the numeric one.
    ''' </summary>
    Private Sub TextBox_nazov_operacie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_operacie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub NumericUpDown_odmeriavacia_rovina_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_odmeriavacia_rovina.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub Form_OPERACIE_DEGRESIVNE_VRTAT_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' With KeyPreview on, the form receives KeyDown before the focused control, so Escape
        ' works from any field.
        Me.KeyPreview = True
    End Sub

    Private Sub Form_OPERACIE_DEGRESIVNE_VRTAT_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without saving, the same as the Cancel button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
