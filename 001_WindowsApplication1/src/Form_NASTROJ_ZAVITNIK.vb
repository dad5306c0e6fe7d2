''' <summary>
''' A dialog that adds or edits one entry in Form1.POSTUP(side).OPERACIE_FREZA, where the side is
''' the index currently selected in Form_POSTUP.ComboBox_POSTUP.
''' Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA picks the mode: when False, OK appends a new entry; when
''' True, OK overwrites the entry at FORMULAR_NASTROJ_ZAVITNIK_UPRAVA_INDEX, so the caller must set
''' both before showing the form. The combobox selections are turned into a Boolean spindle flag and
''' a four-flag cooling structure, and owner-drawn items show the icons and texts held on Form1.
''' Every way of closing resets the shared Form1 flags, so the next opening starts in add mode.
''' </summary>
Public Class Form_NASTROJ_ZAVITNIK
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        'NACITANIE STRANY
        Dim STRANA As Integer
        If Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA = False Then
            STRANA = Form_POSTUP.ComboBox_POSTUP.SelectedIndex ' STRANA JE VYBRATA STRANA V LISTBOXE
            ' The new upper bound equals the old Length, so the array grows by one and the new
            ' slot gets the last index, e.g. 3 entries (0..2) become 4 with the new one at 3; the
            ' later Length - 1 expressions then address that slot.
            ReDim Preserve Form1.POSTUP(STRANA).OPERACIE_FREZA(Form1.POSTUP(STRANA).OPERACIE_FREZA.Length - 1 + 1)
            ' ReDim to -1 leaves a zero-length array rather than Nothing, so code reading the new
            ' entry sees Length 0.
            ReDim Preserve Form1.POSTUP(STRANA).OPERACIE_FREZA(Form1.POSTUP(STRANA).OPERACIE_FREZA.Length - 1).BODY(-1)
            ReDim Preserve Form1.POSTUP(STRANA).OPERACIE_FREZA(Form1.POSTUP(STRANA).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            With Form1.POSTUP(STRANA).OPERACIE_FREZA(Form1.POSTUP(STRANA).OPERACIE_FREZA.Length - 1)
                ' Operation code 5 is written in both the add and edit paths, so the entry keeps
                ' the same kind either way.
                .OPERACIA = 5
                ' Each value array is sized to one element, and its index 0 holds the field; the
                ' edit path below relies on these elements already existing.
                ReDim Preserve .RETAZEC(0)
                .RETAZEC(0) = TextBox_popis.Text
                ReDim Preserve .CELE_CISLO(0)
                .CELE_CISLO(0) = NumericUpDown_POZICIA.Value
                ReDim Preserve .PLAVAJUCE_CISLO(0)
                .PLAVAJUCE_CISLO(0) = NumericUpDown_PRIEMER.Value
                ReDim Preserve .PREPINAC(0)
                ' Index 0 gives True and index 1 gives False; any other index, such as -1 with
                ' nothing selected, keeps the default False.
                Dim HODNOTA As Boolean = False
                If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then HODNOTA = True 'DOPREDU
                If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then HODNOTA = False 'PROTI
                .PREPINAC(0) = HODNOTA
                'NACITAM NASTAVENIE CHLADENIA
                Dim CHLADENIE As Form1.CHLADENIE_STR
                ' For indexes 0 to 3, exactly one of the four flags ends up True; the order must
                ' match the item order drawn in ComboBox_CHLADENIE_DrawItem.
                If ComboBox_CHLADENIE.SelectedIndex = 0 Then CHLADENIE.ZIADNE = True : CHLADENIE.VODA = False : CHLADENIE.VZDUCH = False : CHLADENIE.VNUTORNE = False
                If ComboBox_CHLADENIE.SelectedIndex = 1 Then CHLADENIE.ZIADNE = False : CHLADENIE.VODA = True : CHLADENIE.VZDUCH = False : CHLADENIE.VNUTORNE = False
                If ComboBox_CHLADENIE.SelectedIndex = 2 Then CHLADENIE.ZIADNE = False : CHLADENIE.VODA = False : CHLADENIE.VZDUCH = True : CHLADENIE.VNUTORNE = False
                If ComboBox_CHLADENIE.SelectedIndex = 3 Then CHLADENIE.ZIADNE = False : CHLADENIE.VODA = False : CHLADENIE.VZDUCH = False : CHLADENIE.VNUTORNE = True
                .CHLADENIE = CHLADENIE
                ' PROFILY starts as an empty array like BODY and TVORIACE_PROFILY.
                ReDim Preserve .PROFILY(-1)
                ReDim Preserve .TVORIACE_PROFILY(-1)
            End With
        End If

        ' Edit path: no arrays are resized, and BODY, PROFILY and TVORIACE_PROFILY of the existing
        ' entry are left as they are; only the form fields are written back.
        If Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA = True Then
            STRANA = Form_POSTUP.ComboBox_POSTUP.SelectedIndex ' STRANA JE VYBRATA STRANA V LISTBOXE
            With Form1.POSTUP(STRANA).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA_INDEX)
                .OPERACIA = 5
                .RETAZEC(0) = TextBox_popis.Text
                .CELE_CISLO(0) = NumericUpDown_POZICIA.Value
                .PLAVAJUCE_CISLO(0) = NumericUpDown_PRIEMER.Value
                Dim HODNOTA As Boolean = False
                If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then HODNOTA = True 'DOPREDU
                If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then HODNOTA = False 'PROTI
                .PREPINAC(0) = HODNOTA

                Dim CHLADENIE As Form1.CHLADENIE_STR
                If ComboBox_CHLADENIE.SelectedIndex = 0 Then CHLADENIE.ZIADNE = True : CHLADENIE.VODA = False : CHLADENIE.VZDUCH = False : CHLADENIE.VNUTORNE = False
                If ComboBox_CHLADENIE.SelectedIndex = 1 Then CHLADENIE.ZIADNE = False : CHLADENIE.VODA = True : CHLADENIE.VZDUCH = False : CHLADENIE.VNUTORNE = False
                If ComboBox_CHLADENIE.SelectedIndex = 2 Then CHLADENIE.ZIADNE = False : CHLADENIE.VODA = False : CHLADENIE.VZDUCH = True : CHLADENIE.VNUTORNE = False
                If ComboBox_CHLADENIE.SelectedIndex = 3 Then CHLADENIE.ZIADNE = False : CHLADENIE.VODA = False : CHLADENIE.VZDUCH = False : CHLADENIE.VNUTORNE = True
                .CHLADENIE = CHLADENIE
            End With
        End If
        ' The list is refreshed before closing so it shows the added or changed entry; Close then
        ' runs FormClosing, which resets the mode flags.
        Form1.OBNOV_LISTBOX_POSTUP()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs for OK, Cancel, Escape and the window's own close button, so edit mode and its index
    ''' (set back to -1) never carry over to the next opening.
    ''' </summary>
    Private Sub Form_NASTROJ_ZAVITNIK_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Form1.FORMULAR_NASTROJ_ZAVITNIK = False
        Form1.FORMULAR_NASTROJ_ZAVITNIK_ZOBRAZENY = False
        Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA = False
        Form1.FORMULAR_NASTROJ_ZAVITNIK_UPRAVA_INDEX = -1
    End Sub

#Region "COMBOBOX - PERIODA"

    Private Sub ComboBox_OTACANIE_VRETENA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_OTACANIE_VRETENA.SelectedIndexChanged
        ' The panel preview follows the selection; an index other than 0 or 1 leaves the previous
        ' image.
        If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then Panel1.BackgroundImage = Form1.OTACKY_PRAVE
        If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then Panel1.BackgroundImage = Form1.OTACKY_LAVE
    End Sub

    Private Sub ComboBox_CHLADENIE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_CHLADENIE.SelectedIndexChanged
        If ComboBox_CHLADENIE.SelectedIndex = 0 Then Panel2.BackgroundImage = Form1.CHLADENIE_ZIADNE
        If ComboBox_CHLADENIE.SelectedIndex = 1 Then Panel2.BackgroundImage = Form1.CHLADENIE_VODA
        If ComboBox_CHLADENIE.SelectedIndex = 2 Then Panel2.BackgroundImage = Form1.CHLADENIE_VZDUCH
        If ComboBox_CHLADENIE.SelectedIndex = 3 Then Panel2.BackgroundImage = Form1.CHLADENIE_VNUTORNE
    End Sub

    Private Sub ComboBox_OTACANIE_VRETENA_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox_OTACANIE_VRETENA.DrawItem
        ' The background is drawn before the -1 check, so the empty edit area is still cleared
        ' when no item is being drawn. The brush is a shared system brush and is not disposed; the
        ' font is created and disposed on each draw.
        e.DrawBackground()
        Dim myBrush As System.Drawing.Brush = System.Drawing.Brushes.Black
        If e.Index = -1 Then Exit Sub
        Using myFont As New Font("Courier New", 8)
            If e.Index = 0 Then
                ' The icon sits 1 pixel inside the item bounds, and the text starts 20 pixels to
                ' the right so it appears beside the icon.
                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOPREDU, myFont, myBrush, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End If
            If e.Index = 1 Then
                e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOZADU, myFont, myBrush, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same layout as the spindle combobox, with four items whose order matches the cooling index
    ''' mapping in Button3_Click and ComboBox_CHLADENIE_SelectedIndexChanged.
    ''' </summary>
    Private Sub ComboBox_CHLADENIE_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox_CHLADENIE.DrawItem
        e.DrawBackground()
        Dim myBrush As System.Drawing.Brush = System.Drawing.Brushes.Black
        If e.Index = -1 Then Exit Sub
        Using myFont As New Font("Courier New", 8)
            If e.Index = 0 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_ZIADNE, myFont, myBrush, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End If
            If e.Index = 1 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VODA, myFont, myBrush, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End If
            If e.Index = 2 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VZDUCH, myFont, myBrush, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End If
            If e.Index = 3 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VNUTORNE, myFont, myBrush, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)
            End If
        End Using
    End Sub
#End Region

    Private Sub NumericUpDown_POZICIA_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_POZICIA.KeyPress
        ' The helper gets the same KeyPressEventArgs object, so changes it makes to that object
        ' reach the control; assigning the result to e only changes the local parameter.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_PRIEMER_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_PRIEMER.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub TextBox_popis_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_popis.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub Form_NASTROJ_ZAVITNIK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown see keys before the focused control does, so Escape
        ' works from any field.
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Escape closes the form the same way Cancel does, without saving, and FormClosing still
    ''' resets the flags.
    ''' </summary>
    Private Sub Form_NASTROJ_ZAVITNIK_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'NAKLADANIE S KLAVESNICOU
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
