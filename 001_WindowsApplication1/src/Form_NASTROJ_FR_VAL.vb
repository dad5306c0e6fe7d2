''' <summary>
''' Collects the settings of one OPERACIE_FREZA entry (operation code 2): description, position,
''' diameter, radius, spindle direction and coolant. It writes them into the shared Form1.POSTUP
''' array, under the procedure selected in Form_POSTUP.ComboBox_POSTUP.
''' Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA and FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX, set before OK is
''' pressed, decide whether OK appends a new entry or overwrites an existing one, and closing the
''' form resets them. Both combo boxes are owner-drawn with icons and translated labels from Form1,
''' and a selection change copies the matching icon into a panel. After saving, OK refreshes Form1's
''' procedure list and closes the form.
''' </summary>
Public Class Form_NASTROJ_FR_VAL
    Private Sub ComboBox_OTACANIE_VRETENA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_OTACANIE_VRETENA.SelectedIndexChanged

        ' Index 0 shows OTACKY_PRAVE and index 1 shows OTACKY_LAVE, the same order used by the
        ' DrawItem handler and by the OK handler's PREPINAC value. Any other index, including -1,
        ' leaves the panel image as it was.
        If (ComboBox_OTACANIE_VRETENA.SelectedIndex = 0) Then Me.Panel1.BackgroundImage = Form1.OTACKY_PRAVE
        If (ComboBox_OTACANIE_VRETENA.SelectedIndex = 1) Then Me.Panel1.BackgroundImage = Form1.OTACKY_LAVE

    End Sub

    Private Sub ComboBox_CHLADENIE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_CHLADENIE.SelectedIndexChanged

        ' Indices 0 to 3 follow the same order as ComboBox_CHLADENIE_DrawItem and the
        ' CHLADENIE_STR flags set on OK, so reordering the items means changing all three places
        ' together.
        If (ComboBox_CHLADENIE.SelectedIndex = 0) Then Me.Panel2.BackgroundImage = Form1.CHLADENIE_ZIADNE
        If (ComboBox_CHLADENIE.SelectedIndex = 1) Then Me.Panel2.BackgroundImage = Form1.CHLADENIE_VODA
        If (ComboBox_CHLADENIE.SelectedIndex = 2) Then Me.Panel2.BackgroundImage = Form1.CHLADENIE_VZDUCH
        If (ComboBox_CHLADENIE.SelectedIndex = 3) Then Me.Panel2.BackgroundImage = Form1.CHLADENIE_VNUTORNE

    End Sub

    Private Sub Form_NASTROJ_FR_VAL_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether from OK, Cancel or Escape, so the next opening starts in
        ' append mode; -1 means no entry is being edited.
        Form1.FORMULAR_NASTROJ_FR_VAL = False
        Form1.FORMULAR_NASTROJ_FR_VAL_ZOBRAZENY = False
        Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA = False
        Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX = -1
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button_ok.Click

        Dim ktory_post As Integer
        ' chladenie starts with every flag False, so a coolant box with no selection stores all
        ' four flags as False.
        Dim chladenie As Form1.CHLADENIE_STR, smer_otacania As Boolean

        ' Append mode: a new entry is added at the end of OPERACIE_FREZA for the selected
        ' procedure.
        If (Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA = False) Then


            ' The procedure index is read from Form_POSTUP at the moment OK is pressed; if that
            ' combo has no selection the index is -1 and the POSTUP access fails.
            ktory_post = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' Sets the new upper bound to the old length, which grows the array by one: 3 entries
            ' (0..2) become 4 (0..3). From here on, Length - 1 addresses the new last entry.
            ' OPERACIE_FREZA must already exist, even if empty, because .Length is read on it.
            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1 + 1)              'pridanie novej operacie
            ' An upper bound of -1 makes zero-length arrays, so later code can read .Length on
            ' BODY and TVORIACE_PROFILY instead of meeting Nothing.
            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).BODY(-1)
            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)

            Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).OPERACIA = 2

            ' An upper bound of 1 - 1 = 0 gives a one-element array, which holds only the
            ' description.
            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).RETAZEC(1 - 1)
            Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).RETAZEC(0) = Me.TextBox_popis.Text

            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).CELE_CISLO(1 - 1)
            Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = Me.NumericUpDown_POZICIA.Value

            ' PLAVAJUCE_CISLO is first made one element long for the diameter and then grown to
            ' two with Preserve, which keeps the diameter at index 0 and makes room for the radius
            ' at index 1.
            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1 - 1)
            Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = Me.NumericUpDown_PRIEMER.Value

            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2 - 1)
            Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = Me.NumericUpDown_radius.Value

            ' A one-element Boolean array whose only slot holds the spindle direction.
            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).PREPINAC(0)
            ' Defaults to False, so having no selection stores the same value as index 1.
            smer_otacania = False
            If (Me.ComboBox_OTACANIE_VRETENA.SelectedIndex = 0) Then smer_otacania = True
            If (Me.ComboBox_OTACANIE_VRETENA.SelectedIndex = 1) Then smer_otacania = False
            Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).PREPINAC(0) = smer_otacania

            ' For indices 0 to 3, exactly one of the four coolant flags ends up True.
            If (Me.ComboBox_CHLADENIE.SelectedIndex = 0) Then chladenie.ZIADNE = True : chladenie.VODA = False : chladenie.VZDUCH = False : chladenie.VNUTORNE = False
            If (Me.ComboBox_CHLADENIE.SelectedIndex = 1) Then chladenie.ZIADNE = False : chladenie.VODA = True : chladenie.VZDUCH = False : chladenie.VNUTORNE = False
            If (Me.ComboBox_CHLADENIE.SelectedIndex = 2) Then chladenie.ZIADNE = False : chladenie.VODA = False : chladenie.VZDUCH = True : chladenie.VNUTORNE = False
            If (Me.ComboBox_CHLADENIE.SelectedIndex = 3) Then chladenie.ZIADNE = False : chladenie.VODA = False : chladenie.VZDUCH = False : chladenie.VNUTORNE = True

            ' PROFILY is created empty, like BODY, so the new entry has no Nothing arrays.
            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).PROFILY(-1)
            ReDim Preserve Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            Form1.POSTUP(ktory_post).OPERACIE_FREZA(Form1.POSTUP(ktory_post).OPERACIE_FREZA.Length - 1).CHLADENIE = chladenie
        End If

        ' Edit mode overwrites the entry at FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX in place, without
        ' ReDim. The entry's RETAZEC, CELE_CISLO, PREPINAC and two-element PLAVAJUCE_CISLO arrays
        ' must already have the sizes that append mode creates. BODY, PROFILY and TVORIACE_PROFILY
        ' are left untouched.
        If (Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA = True) Then

            ' The procedure is again taken from Form_POSTUP's current selection, so it must still
            ' be the one that owns the entry being edited.
            Dim index_postupu As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX).OPERACIA = 2
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX).RETAZEC(0) = Me.TextBox_popis.Text
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX).CELE_CISLO(0) = Me.NumericUpDown_POZICIA.Value
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX).PLAVAJUCE_CISLO(0) = Me.NumericUpDown_PRIEMER.Value
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX).PLAVAJUCE_CISLO(1) = Me.NumericUpDown_radius.Value
            Dim smer_otacania_uprava As Boolean = False
            If (Me.ComboBox_OTACANIE_VRETENA.SelectedIndex = 0) Then smer_otacania_uprava = True
            If (Me.ComboBox_OTACANIE_VRETENA.SelectedIndex = 1) Then smer_otacania_uprava = False
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX).PREPINAC(0) = smer_otacania_uprava

            ' Setting it to Nothing gives all four flags False, which is what gets stored when no
            ' coolant item is selected.
            Dim chladenie_uprava As Form1.CHLADENIE_STR = Nothing
            If (Me.ComboBox_CHLADENIE.SelectedIndex = 0) Then chladenie_uprava.ZIADNE = True : chladenie_uprava.VODA = False : chladenie_uprava.VZDUCH = False : chladenie_uprava.VNUTORNE = False
            If (Me.ComboBox_CHLADENIE.SelectedIndex = 1) Then chladenie_uprava.ZIADNE = False : chladenie_uprava.VODA = True : chladenie_uprava.VZDUCH = False : chladenie_uprava.VNUTORNE = False
            If (Me.ComboBox_CHLADENIE.SelectedIndex = 2) Then chladenie_uprava.ZIADNE = False : chladenie_uprava.VODA = False : chladenie_uprava.VZDUCH = True : chladenie_uprava.VNUTORNE = False
            If (Me.ComboBox_CHLADENIE.SelectedIndex = 3) Then chladenie_uprava.ZIADNE = False : chladenie_uprava.VODA = False : chladenie_uprava.VZDUCH = False : chladenie_uprava.VNUTORNE = True

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX).CHLADENIE = chladenie_uprava

        End If

        ' Runs in both modes, so the list reflects the appended or edited entry before the form
        ' goes away.
        Form1.OBNOV_LISTBOX_POSTUP() 'obnovim postup


        ' Close raises FormClosing, which resets the shared edit flags, so anything placed after
        ' this line cannot rely on them.
        Me.Close() 'ukoncenie formulara

    End Sub

    Private Sub Form_NASTROJ_FR_VAL_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' With KeyPreview on, the form's KeyDown handler sees Escape even while a child control
        ' has focus.
        Me.KeyPreview = True

    End Sub

    ''' <summary>
    ''' Each item is drawn as its background, then an icon offset by one pixel from the top-left
    ''' corner, then its label 20 pixels to the right. An index of -1 comes when there is no item to
    ''' draw, so only the background is painted.
    ''' </summary>
    Private Sub ComboBox_OTACANIE_VRETENA_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBox_OTACANIE_VRETENA.DrawItem
        e.DrawBackground()

        If e.Index = -1 Then Return
        If (e.Index = 0) Then
            e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
            ' The font is created and disposed on each draw, so no GDI object outlives the call.
            Using pismo As New Font("Courier New", 8)
                e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOPREDU, pismo, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End Using
        End If
        If (e.Index = 1) Then
            e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
            Using pismo As New Font("Courier New", 8)
                e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOZADU, pismo, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Uses the same layout as the spindle combo, across four coolant items whose order matches the
    ''' selection and OK handlers.
    ''' </summary>
    Private Sub ComboBox_CHLADENIE_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBox_CHLADENIE.DrawItem

        e.DrawBackground()

        If e.Index = -1 Then Return
        If (e.Index = 0) Then
            e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 1, e.Bounds.Y + 1)
            Using pismo As New Font("Courier New", 8)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_ZIADNE, pismo, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End Using
        End If
        If (e.Index = 1) Then
            e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 1, e.Bounds.Y + 1)
            Using pismo As New Font("Courier New", 8)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VODA, pismo, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End Using
        End If
        If (e.Index = 2) Then
            e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 1, e.Bounds.Y + 1)
            Using pismo As New Font("Courier New", 8)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VZDUCH, pismo, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End Using
        End If
        If (e.Index = 3) Then
            e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 1, e.Bounds.Y + 1)
            Using pismo As New Font("Courier New", 8)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VNUTORNE, pismo, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Cancel writes nothing to Form1.POSTUP; the FormClosing handler still resets the shared
    ''' flags.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_zrusit.Click

        Me.Close()


    End Sub

    Private Sub NumericUpDown_POZICIA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_POZICIA.KeyPress
        ' Keystrokes in the numeric fields go through Form1's shared numeric filter, and the
        ' description text box uses the text filter instead.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_PRIEMER_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_PRIEMER.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub TextBox_popis_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_popis.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub NumericUpDown_radius_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_radius.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub Form_NASTROJ_FR_VAL_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape behaves like Cancel and discards whatever was entered.
        If (e.KeyCode = Keys.Escape) Then Me.Close()

    End Sub
End Class
