''' <summary>
''' Dialog that fills in one operation with OPERACIA = 3 in the shared Form1.POSTUP data. Its two
''' owner-drawn combo boxes draw an icon and a caption taken from Form1 for each item, and a
''' matching Panel previews the selected icon. On OK it takes the POSTUP entry chosen in
''' Form_POSTUP.ComboBox_POSTUP. It then either appends a new OPERACIE_FREZA element or overwrites
''' the one at FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX, depending on FORMULAR_NASTROJ_FR_T_UPRAVA, which
''' the caller must set before showing the form. OK, cancel and Escape all close the form, so
''' FormClosing puts those flags back to add mode with index -1.
''' </summary>
Public Class Form_NASTROJ_FR_T

    Private Sub ComboBox_OTACANIE_VRETENA_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox_OTACANIE_VRETENA.DrawItem

        ' DrawBackground comes first so the selection highlight lies under the icon and text.
        ' Index is -1 when there is no item to draw, and then only the background is painted.
        e.DrawBackground()

        If e.Index <> -1 Then
            ' A new font is created and disposed on each item paint. The icon goes at X+1, Y+1 and
            ' the caption at X+20 so it starts to the right of the icon; only indexes 0 and 1 get
            ' content.
            Using fnt As New Font("Courier New", 8)

            If e.Index = 0 Then

                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOPREDU, fnt, System.Drawing.Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If


            If e.Index = 1 Then

                e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOZADU, fnt, System.Drawing.Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If

            End Using
        End If


    End Sub
    ''' <summary>
    ''' Same layout as the rotation combo, but with four items. The order 0..3 must match the panel
    ''' preview and the CHLADENIE flags set in the OK handler.
    ''' </summary>
    Private Sub ComboBox_CHLADENIE_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox_CHLADENIE.DrawItem

        e.DrawBackground()

        If e.Index <> -1 Then
            Using fnt As New Font("Courier New", 8)

            If e.Index = 0 Then

                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_ZIADNE, fnt, System.Drawing.Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If


            If e.Index = 1 Then

                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VODA, fnt, System.Drawing.Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If

            If e.Index = 2 Then

                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VZDUCH, fnt, System.Drawing.Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If


            If e.Index = 3 Then

                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VNUTORNE, fnt, System.Drawing.Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, StringFormat.GenericDefault)

            End If

            End Using
        End If

    End Sub

    ''' <summary>
    ''' Writes the dialog values into POSTUP for the operation list index selected in Form_POSTUP;
    ''' that combo must have a selection, since -1 would index POSTUP(-1).
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        Dim index_postupu As Integer
        Dim chladenie As Form1.CHLADENIE_STR
        Dim smer_vretena_bolean As Boolean

        If Form1.FORMULAR_NASTROJ_FR_T_UPRAVA = False Then

            index_postupu = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

            ' ReDim to the current Length raises the upper bound by one. For example, 2 elements
            ' (0..1) become 3, and the new one at index 2 is what every following Length - 1
            ' points to.
            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length)  '---> zmena poctu prvkov pola

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).OPERACIA = 3

            ' ReDim Preserve with upper bound -1 leaves an empty array, so the new element starts
            ' with no BODY points.
            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).BODY(-1) '--> zmaze sa pole bodov kvoli tomu ze sa zmenil pocet prvkov pola operacii

            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1) '--> zmaze sa pole tvoriacich profilov kvoli tomu ze sa zmenil pocet prvkov pola operacii

            ' RETAZEC ends up with exactly one element, which holds the description text.
            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).RETAZEC(0) 'resize pola retazcov - ARG--> len 1 retazec    
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_popis.Text 'zadany retazec treba urcit na konkretnu poziciu v poli

            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) 'resize pola
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = CInt(NumericUpDown_POZICIA.Value)

            ' PLAVAJUCE_CISLO is grown one slot at a time to three: 0 takes PRIEMER, 1 takes
            ' PRIEMER_STOPKY and 2 takes DLZKA_OSTRIA. The edit branch writes the same slots.
            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) 'uprava velkosti pola
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = CDbl(NumericUpDown_PRIEMER.Value)

            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) 'uprava velkosti pola
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = CDbl(NumericUpDown_PRIEMER_STOPKY.Value)

            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) 'uprava velkosti pola
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = CDbl(NumericUpDown_DLZKA_OSTRIA.Value)

            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).PREPINAC(0)
            ' PREPINAC(0) is True only for rotation index 0; index 1 or no selection leaves it
            ' False.
            smer_vretena_bolean = False
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then smer_vretena_bolean = True
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then smer_vretena_bolean = False
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).PREPINAC(0) = smer_vretena_bolean

            ' Exactly one cooling flag is True for each index 0..3. With no selection, chladenie
            ' keeps its default field values.
            If ComboBox_CHLADENIE.SelectedIndex = 0 Then

                chladenie.ZIADNE = True
                chladenie.VODA = False
                chladenie.VZDUCH = False
                chladenie.VNUTORNE = False

            End If


            If ComboBox_CHLADENIE.SelectedIndex = 1 Then

                chladenie.ZIADNE = False
                chladenie.VODA = True
                chladenie.VZDUCH = False
                chladenie.VNUTORNE = False

            End If


            If ComboBox_CHLADENIE.SelectedIndex = 2 Then

                chladenie.ZIADNE = False
                chladenie.VODA = False
                chladenie.VZDUCH = True
                chladenie.VNUTORNE = False

            End If

            If ComboBox_CHLADENIE.SelectedIndex = 3 Then

                chladenie.ZIADNE = False
                chladenie.VODA = False
                chladenie.VZDUCH = False
                chladenie.VNUTORNE = True

            End If

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).CHLADENIE = chladenie

            ' PROFILY is also emptied, so the new element carries no profiles left over from the
            ' resize.
            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).PROFILY(-1) '--> zmaze sa pole univerzalnych profilov kvoli tomu ze sa zmenil pocet prvkov pola operacii
            ReDim Preserve Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.POSTUP(index_postupu).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1) '--> zmaze sa pole tvoriacich profilov kvoli tomu ze sa zmenil pocet prvkov pola operacii

        End If

        ' Edit mode overwrites the element in place without any ReDim. It relies on that element
        ' already having one RETAZEC, one CELE_CISLO, three PLAVAJUCE_CISLO and one PREPINAC slot,
        ' which is how the add branch leaves it.
        If Form1.FORMULAR_NASTROJ_FR_T_UPRAVA = True Then

            index_postupu = Form_POSTUP.ComboBox_POSTUP.SelectedIndex

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX).OPERACIA = 3

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX).RETAZEC(0) = TextBox_popis.Text

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX).CELE_CISLO(0) = CInt(NumericUpDown_POZICIA.Value)

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX).PLAVAJUCE_CISLO(0) = CDbl(NumericUpDown_PRIEMER.Value)

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX).PLAVAJUCE_CISLO(1) = CDbl(NumericUpDown_PRIEMER_STOPKY.Value) '--> parameter 2

            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX).PLAVAJUCE_CISLO(2) = CDbl(NumericUpDown_DLZKA_OSTRIA.Value) '--> parameter 3

            smer_vretena_bolean = False
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then smer_vretena_bolean = True
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then smer_vretena_bolean = False
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX).PREPINAC(0) = smer_vretena_bolean


            If ComboBox_CHLADENIE.SelectedIndex = 0 Then

                chladenie.ZIADNE = True
                chladenie.VODA = False
                chladenie.VZDUCH = False
                chladenie.VNUTORNE = False

            End If


            If ComboBox_CHLADENIE.SelectedIndex = 1 Then

                chladenie.ZIADNE = False
                chladenie.VODA = True
                chladenie.VZDUCH = False
                chladenie.VNUTORNE = False

            End If

            If ComboBox_CHLADENIE.SelectedIndex = 2 Then

                chladenie.ZIADNE = False
                chladenie.VODA = False
                chladenie.VZDUCH = True
                chladenie.VNUTORNE = False

            End If

            If ComboBox_CHLADENIE.SelectedIndex = 3 Then

                chladenie.ZIADNE = False
                chladenie.VODA = False
                chladenie.VZDUCH = False
                chladenie.VNUTORNE = True

            End If

            ' The whole structure is assigned at once, so all four flags are replaced together.
            Form1.POSTUP(index_postupu).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX).CHLADENIE = chladenie


        End If

        ' Runs after either branch so the refresh sees the new or edited operation. Close then
        ' triggers FormClosing, which resets the mode flags.
        Call Form1.OBNOV_LISTBOX_POSTUP()
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click

        ' Cancel leaves POSTUP untouched; only FormClosing runs its reset.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Every close path comes through here, so the next opening defaults to add mode unless the
    ''' caller sets FORMULAR_NASTROJ_FR_T_UPRAVA and its index again.
    ''' </summary>
    Private Sub Form_NASTROJ_FR_T_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Form1.FORMULAR_NASTROJ_FR_T = False
        Form1.FORMULAR_NASTROJ_FR_T_ZOBRAZENY = False
        Form1.FORMULAR_NASTROJ_FR_T_UPRAVA = False
        Form1.FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX = -1

    End Sub

    ''' <summary>
    ''' Only indexes 0 and 1 change the preview; any other value leaves the previous image in
    ''' Panel1.
    ''' </summary>
    Private Sub ComboBox_OTACANIE_VRETENA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_OTACANIE_VRETENA.SelectedIndexChanged

        If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then Panel1.BackgroundImage = Form1.OTACKY_PRAVE

        If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then Panel1.BackgroundImage = Form1.OTACKY_LAVE

    End Sub

    ''' <summary>
    ''' Uses the same index order as the cooling DrawItem handler; indexes outside 0..3 leave Panel2
    ''' unchanged.
    ''' </summary>
    Private Sub ComboBox_CHLADENIE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_CHLADENIE.SelectedIndexChanged

        If ComboBox_CHLADENIE.SelectedIndex = 0 Then Panel2.BackgroundImage = Form1.CHLADENIE_ZIADNE

        If ComboBox_CHLADENIE.SelectedIndex = 1 Then Panel2.BackgroundImage = Form1.CHLADENIE_VODA

        If ComboBox_CHLADENIE.SelectedIndex = 2 Then Panel2.BackgroundImage = Form1.CHLADENIE_VZDUCH

        If ComboBox_CHLADENIE.SelectedIndex = 3 Then Panel2.BackgroundImage = Form1.CHLADENIE_VNUTORNE


    End Sub

    ''' <summary>
    ''' e is passed ByVal, so assigning the helper's return value to e changes nothing for the
    ''' control. Only what the helper does to the passed object itself takes effect.
    ''' </summary>
    Private Sub NumericUpDown_POZICIA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_POZICIA.KeyPress

        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_PRIEMER_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_PRIEMER.KeyPress

        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_PRIEMER_STOPKY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_PRIEMER_STOPKY.KeyPress

        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_DLZKA_OSTRIA_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_DLZKA_OSTRIA.KeyPress

        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    ''' <summary>
    ''' The text box uses a separate helper from the numeric fields.
    ''' </summary>
    Private Sub TextBox_popis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_popis.KeyPress

        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)

    End Sub

    Private Sub Form_NASTROJ_FR_T_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' KeyPreview lets the form's KeyDown see keys before the focused child control, which
        ' makes Escape work from any field.
        Me.KeyPreview = True

    End Sub

    Private Sub Form_NASTROJ_FR_T_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Escape acts like the cancel button: nothing is saved, and FormClosing still resets the
        ' flags.
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

End Class
