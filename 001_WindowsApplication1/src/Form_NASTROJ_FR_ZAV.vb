''' <summary>
''' Collects the parameters of one milling operation, stored with operation code 4, for the process
''' currently selected in Form_POSTUP.ComboBox_POSTUP, and writes them into Form1.POSTUP. Two
''' owner-drawn combo boxes show an icon and a text from Form1 for each entry, and each selection
''' change copies the matching image to a preview panel. On OK, Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA
''' picks the mode: False appends a new element to OPERACIE_FREZA, True overwrites the element at
''' Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX. Either way the list in Form1 is then redrawn and the
''' form closes. The caller must set both flags before OK is pressed, and closing the form by any
''' path clears them in FormClosing.
''' </summary>
Public Class Form_NASTROJ_FR_ZAV

    ''' <summary>
    ''' Shared by every instance and used by both DrawItem handlers, so the font is created once
    ''' rather than on each item paint.
    ''' </summary>
    Private Shared ReadOnly FONT_POLOZKY As New Font("Courier New", 8)          'spolocny font pre kreslene polozky


    ''' <summary>
    ''' Mirrors the drawn list: index 0 and 1 must match the items painted in
    ''' ComboBox_OTACANIE_VRETENA_DrawItem; any other index, such as -1 with no selection, leaves
    ''' Panel1 unchanged.
    ''' </summary>
    Private Sub ComboBox_OTACANIE_VRETENA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_OTACANIE_VRETENA.SelectedIndexChanged
        If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then
            Panel1.BackgroundImage = Form1.OTACKY_PRAVE                        'otacky dopredu
        End If
        If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then
            Panel1.BackgroundImage = Form1.OTACKY_LAVE                         'otacky dozadu
        End If
    End Sub

    ''' <summary>
    ''' Indices 0 to 3 map to the same four images that ComboBox_CHLADENIE_DrawItem paints, so the
    ''' preview in Panel2 always matches the picked row; other indices leave it unchanged.
    ''' </summary>
    Private Sub ComboBox_CHLADENIE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_CHLADENIE.SelectedIndexChanged
        If ComboBox_CHLADENIE.SelectedIndex = 0 Then
            Panel2.BackgroundImage = Form1.CHLADENIE_ZIADNE                    'ziadne chladenie
        End If
        If ComboBox_CHLADENIE.SelectedIndex = 1 Then
            Panel2.BackgroundImage = Form1.CHLADENIE_VODA                      'chladenie vodou
        End If
        If ComboBox_CHLADENIE.SelectedIndex = 2 Then
            Panel2.BackgroundImage = Form1.CHLADENIE_VZDUCH                    'chladenie vzduchom
        End If
        If ComboBox_CHLADENIE.SelectedIndex = 3 Then
            Panel2.BackgroundImage = Form1.CHLADENIE_VNUTORNE                  'vnutorne chladenie
        End If
    End Sub

    ''' <summary>
    ''' Each row is painted by hand: the icon sits 1 pixel inside the item bounds and the text
    ''' starts 20 pixels right of the left edge, leaving room for the icon. When e.Index is -1 (no
    ''' item, such as an empty edit area), only the background is drawn.
    ''' </summary>
    Private Sub ComboBox_OTACANIE_VRETENA_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox_OTACANIE_VRETENA.DrawItem
        e.DrawBackground()
        If (e.Index <> -1) Then
            If (e.Index = 0) Then
                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOPREDU, FONT_POLOZKY, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, _
                                      StringFormat.GenericDefault)
            End If
            If (e.Index = 1) Then
                e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOZADU, FONT_POLOZKY, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, _
                                      StringFormat.GenericDefault)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same layout as the spindle combo, with four rows; the order of rows here fixes the meaning
    ''' of SelectedIndex in the change handler and in the OK handler.
    ''' </summary>
    Private Sub ComboBox_CHLADENIE_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox_CHLADENIE.DrawItem
        e.DrawBackground()
        If (e.Index <> -1) Then
            If (e.Index = 0) Then
                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_ZIADNE, FONT_POLOZKY, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, _
                                      StringFormat.GenericDefault)
            End If
            If (e.Index = 1) Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VODA, FONT_POLOZKY, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, _
                                      StringFormat.GenericDefault)
            End If
            If (e.Index = 2) Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VZDUCH, FONT_POLOZKY, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, _
                                      StringFormat.GenericDefault)
            End If
            If (e.Index = 3) Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 1, e.Bounds.Y + 1)
                e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VNUTORNE, FONT_POLOZKY, Brushes.Black, e.Bounds.X + 20, e.Bounds.Y, _
                                      StringFormat.GenericDefault)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Both branches fill the same slots: RETAZEC(0) text, CELE_CISLO(0..1), PLAVAJUCE_CISLO(0..1),
    ''' PREPINAC(0) and CHLADENIE, so code that reads operation 4 relies on this slot layout.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA = False Then                                                             'ak nie je upravujem len vytvaram novy dalsi krok v postupe

            ' If no process is selected this is -1 and the array access below throws.
            Dim INDEX_POSTUPU As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex                                     'odchytim si index vybraneho postupu
            ' Grows OPERACIE_FREZA by one while keeping existing elements: with Length 3 (bounds
            ' 0..2) the new upper bound is 3, so after this line Length - 1 addresses the new,
            ' empty element used by every following line. The array must already exist, since
            ' Length is read first.
            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1 + 1)   'vytvorim size pre operaciu

            'Vektory A,B,C,D nemusim prepodcielat ! musia sa vsak dodrzovat ako parametre danej operacie v tomto pripade D=0

            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).OPERACIA = 4                'vlozim idex operacie

            ' An upper bound of -1 gives a zero-length array rather than Nothing, so code that
            ' reads BODY.Length sees 0 for this operation.
            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).BODY(-1) 'nemusim zmensovat pole iba zvacsovat ! u tejto operacie nie vo vseobecne to je tu zbytocne

            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1) 'nemusim zmensovat pole iba zvacsovat ! u tejto operacie nie vo vseobecne to je tu zbytocne

            ' The new element starts with no arrays, so each one is sized here before its single
            ' slot is written.
            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).RETAZEC(0)
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_popis.Text   'vlozim choodou operaciou zodp string retazec

            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(0)
            ' Convert.ToInt32 on a Decimal rounds to the nearest integer with ties to even, so 2.5
            ' becomes 2 and 3.5 becomes 4 if the box allows decimals.
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = Convert.ToInt32(NumericUpDown_POZICIA.Value) 'vlozim pozicu T
            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(1)
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(1) = Convert.ToInt32(NumericUpDown_POCET_ZAVITOV.Value) 'vlozim pocet zavitov

            ' Slot 0 takes NumericUpDown_PRIEMER and slot 1 takes NumericUpDown_priemer_stopky;
            ' the edit branch uses the same order.
            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0)
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = Convert.ToDouble(NumericUpDown_PRIEMER.Value)
            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1)
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = Convert.ToDouble(NumericUpDown_priemer_stopky.Value) 'vlozim priemer stopky

            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(0)

            ' Starts False, so an index other than 0 or 1, such as -1, stores the same value as
            ' index 1.
            Dim SMER_OTACANIA As Boolean = False

            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then SMER_OTACANIA = True          'doprava
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then SMER_OTACANIA = False         'dolava

            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(0) = SMER_OTACANIA  'zmer otacania

            ' For indices 0 to 3 exactly one of the four flags is set True; the branches mirror
            ' the row order painted in ComboBox_CHLADENIE_DrawItem.
            Dim CHLADENIE_ As Form1.CHLADENIE_STR                                   'vytvorim objekt typu chladenie

            If ComboBox_CHLADENIE.SelectedIndex = 0 Then                           'ziadne chladenie
                CHLADENIE_.ZIADNE = True
                CHLADENIE_.VODA = False
                CHLADENIE_.VZDUCH = False
                CHLADENIE_.VNUTORNE = False
            End If
            If ComboBox_CHLADENIE.SelectedIndex = 1 Then                           'chladenie vodou
                CHLADENIE_.ZIADNE = False
                CHLADENIE_.VODA = True
                CHLADENIE_.VZDUCH = False
                CHLADENIE_.VNUTORNE = False
            End If
            If ComboBox_CHLADENIE.SelectedIndex = 2 Then                           'chladenie vzduchom
                CHLADENIE_.ZIADNE = False
                CHLADENIE_.VODA = False
                CHLADENIE_.VZDUCH = True
                CHLADENIE_.VNUTORNE = False
            End If
            If ComboBox_CHLADENIE.SelectedIndex = 3 Then                           'vnutorne chladenie
                CHLADENIE_.ZIADNE = False
                CHLADENIE_.VODA = False
                CHLADENIE_.VZDUCH = False
                CHLADENIE_.VNUTORNE = True
            End If


            ' Leaves PROFILY as an empty array, not Nothing, for the same reason as BODY above.
            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PROFILY(-1)                  'nemusim zmensovat pole iba zvacsovat ! u tejto operacie nie vo vseobecne to je tu zbytocne
            ReDim Preserve Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)             'nemusim zmensovat pole iba zvacsovat ! u tejto operacie nie vo vseobecne to je tu zbytocne


            ' The cooling flags are built in a local first and then stored in a single assignment.
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).CHLADENIE = CHLADENIE_                       'vlozim chladenie prislusahucej operacie freza

        End If

        ' Edit mode does no ReDim: the element at FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX must
        ' already exist, with RETAZEC, CELE_CISLO, PLAVAJUCE_CISLO and PREPINAC large enough for
        ' the slots written below, as the create branch leaves them. The first branch never
        ' changes the flag, so only one of the two branches runs per click.
        If Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA = True Then                        'ak upravujem prepisujem operaciu

            Dim INDEX_POSTUPU As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' Writing the code again keeps the element typed as operation 4 even if it held
            ' another value.
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX).OPERACIA = 4                            'vlozim idex operacie

            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX).RETAZEC(0) = TextBox_popis.Text               'vlozim texboxove data

            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX).CELE_CISLO(0) = Convert.ToInt32(NumericUpDown_POZICIA.Value)   'vlozim celociselne
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX).CELE_CISLO(1) = Convert.ToInt32(NumericUpDown_POCET_ZAVITOV.Value) 'vlozim celociselne


            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX).PLAVAJUCE_CISLO(0) = Convert.ToDouble(NumericUpDown_PRIEMER.Value)  'vlozim plavajuce cislo
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX).PLAVAJUCE_CISLO(1) = Convert.ToDouble(NumericUpDown_priemer_stopky.Value) 'vlozim plavajuce cislo

            ' Same rule as in the create branch: anything but index 0 ends up False.
            Dim SMER_OTACANIA As Boolean = False

            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then SMER_OTACANIA = True          'doprava
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then SMER_OTACANIA = False         'dolava

            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX).PREPINAC(0) = SMER_OTACANIA                'vlozim zmer otacania hlavneho vretena freza

            ' Rebuilt from the current combo selection, so the stored cooling fully replaces the
            ' old one.
            Dim CHLADENIE_ As Form1.CHLADENIE_STR


            If ComboBox_CHLADENIE.SelectedIndex = 0 Then                           'ziadne chladenie
                CHLADENIE_.ZIADNE = True
                CHLADENIE_.VODA = False
                CHLADENIE_.VZDUCH = False
                CHLADENIE_.VNUTORNE = False
            End If
            If ComboBox_CHLADENIE.SelectedIndex = 1 Then                           'chladenie vodou
                CHLADENIE_.ZIADNE = False
                CHLADENIE_.VODA = True
                CHLADENIE_.VZDUCH = False
                CHLADENIE_.VNUTORNE = False
            End If
            If ComboBox_CHLADENIE.SelectedIndex = 2 Then                           'chladenie vzduchom
                CHLADENIE_.ZIADNE = False
                CHLADENIE_.VODA = False
                CHLADENIE_.VZDUCH = True
                CHLADENIE_.VNUTORNE = False
            End If
            If ComboBox_CHLADENIE.SelectedIndex = 3 Then                           'vnutorne chladenie
                CHLADENIE_.ZIADNE = False
                CHLADENIE_.VODA = False
                CHLADENIE_.VZDUCH = False
                CHLADENIE_.VNUTORNE = True
            End If

            ' Assigned last, after all the scalar slots have been overwritten.
            Form1.POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX).CHLADENIE = CHLADENIE_       'vlozim strukturu chladenie

        End If
        ' Runs after either branch so the list shows the appended or changed operation before the
        ' form closes.
        Form1.OBNOV_LISTBOX_POSTUP()                                         'prekresli listbox
        ' Close raises FormClosing, which clears the mode flags only after this handler has
        ' finished reading them.
        Me.Close()                                                           'zavre tento formular
    End Sub

    ''' <summary>
    ''' Closes without touching Form1.POSTUP; FormClosing still resets the flags, so the next open
    ''' starts in create mode unless the caller sets edit mode again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()                                                           'zavre tento formular
    End Sub

    ''' <summary>
    ''' Runs for every way of closing (OK, cancel, Escape, window close), so the mode flags and the
    ''' edit index never outlive this form. The index goes back to -1, which is not a valid array
    ''' position.
    ''' </summary>
    Private Sub Form_NASTROJ_FR_ZAV_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Form1.FORMULAR_NASTROJ_FR_ZAV = False                                'zakazem priznak uz nie je otvoreny
        Form1.FORMULAR_NASTROJ_FR_ZAV_ZOBRAZENY = False                      'zakazem priznak ESC okna. nanova sa vytvori novy vektor interpolacie iba po stlaceny potvrdzovcijho button
        Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA = False                         'zakazem priznak upravy existujucej operacie iba pri plavani na stlacenie ok sa vytvori vyber k editacii
        Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX = -1                      'deaktivujem priznak upravalieho indexu
    End Sub

    ''' <summary>
    ''' Key filtering is delegated to a shared helper in Form1, so every numeric box on this form
    ''' applies the same input rules.
    ''' </summary>
    Private Sub NumericUpDown_POZICIA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_POZICIA.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Uses the same shared filter as the other numeric boxes.
    ''' </summary>
    Private Sub NumericUpDown_PRIEMER_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_PRIEMER.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_STUPANIE_ZAV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Uses the same shared filter as the other numeric boxes.
    ''' </summary>
    Private Sub NumericUpDown_POCET_ZAVITOV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_POCET_ZAVITOV.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' With KeyPreview on, the form sees key presses before the focused control does, which lets
    ''' the KeyDown handler below catch Escape even while a text box or numeric box has focus.
    ''' </summary>
    Private Sub Form_NASTROJ_FR_ZAV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Text input goes through the separate text box filter in Form1, not the numeric one.
    ''' </summary>
    Private Sub TextBox_popis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_popis.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    ''' <summary>
    ''' Escape acts like the cancel button: nothing is written, and FormClosing clears the flags.
    ''' </summary>
    Private Sub Form_NASTROJ_FR_ZAV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
