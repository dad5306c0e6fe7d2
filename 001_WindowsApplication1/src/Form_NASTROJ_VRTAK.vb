''' <summary>
''' Drill tool dialog. Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA chooses between appending a new step and
''' overwriting an existing one in the process selected in Form_POSTUP.
''' </summary>
Public Class Form_NASTROJ_VRTAK


    ''' <summary>
    ''' Ok: stores the description, position, diameter, spindle switch and coolant, then refreshes
    ''' the list and closes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        'hodnota neuložená v cykle a nie je editovaná aktuálna kapitola
        If Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA = False Then
            ' A SelectedIndex of -1 in Form_POSTUP throws on POSTUP(-1).
            Dim hodnota As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' Grows the step list by one. The new step is the last element, at Length - 1, in
            ' every line below. OPERACIE_FREZA must already be an array, even an empty one,
            ' because .Length on Nothing throws.
            ReDim Preserve Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1 + 1)
            ' An upper bound of -1 gives an empty array, so code reading BODY.Length gets 0
            ' instead of failing on Nothing. PROFILY and TVORIACE_PROFILY are set up the same way.
            ReDim Preserve Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).BODY(0 - 1)
            ReDim Preserve Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(0 - 1)
            ' Both paths write the same code 1, so an edited step keeps this operation type.
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).OPERACIA = 1 'daný cyklus
            ReDim Preserve Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).RETAZEC(1 - 1) 'komenár
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_popis.Text 'komentár
            ReDim Preserve Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).CELE_CISLO(1 - 1)
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = NumericUpDown_POZICIA.Value 'poziica nastroja
            ReDim Preserve Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1 - 1)
            ' The designer default for this control is 8.5. It is stored as 85 with scale 1, and
            ' 65536 is scale 1 in the Decimal flags word.
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_PRIEMER.Value 'presah priemeru
            ReDim Preserve Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).PREPINAC(1 - 1)
            Dim VODIACA_GULA_ZAPNUTA As Boolean = False 'prepinac pre vodiacu gulu
            ' With SelectedIndex -1 the value stays False, the same stored value as index 1.
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then VODIACA_GULA_ZAPNUTA = True
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then VODIACA_GULA_ZAPNUTA = False
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).PREPINAC(0) = VODIACA_GULA_ZAPNUTA 'smer jazvenie je po smere hodinovych ruciciek
            ' Each branch sets all four flags, so at most one is True. With SelectedIndex -1 no
            ' branch runs and the flags keep their initial values. The order 0 none, 1 water, 2
            ' air, 3 internal must match ComboBox2_SelectedIndexChanged and ComboBox2_DrawItem.
            Dim NASTROJ_CHLADENIE As Form1.CHLADENIE_STR 'škrtatie všetkých možností chladenia
            If ComboBox_CHLADENIE.SelectedIndex = 0 Then NASTROJ_CHLADENIE.ZIADNE = True : NASTROJ_CHLADENIE.VODA = False : NASTROJ_CHLADENIE.VZDUCH = False : NASTROJ_CHLADENIE.VNUTORNE = False
            If ComboBox_CHLADENIE.SelectedIndex = 1 Then NASTROJ_CHLADENIE.ZIADNE = False : NASTROJ_CHLADENIE.VODA = True : NASTROJ_CHLADENIE.VZDUCH = False : NASTROJ_CHLADENIE.VNUTORNE = False
            If ComboBox_CHLADENIE.SelectedIndex = 2 Then NASTROJ_CHLADENIE.ZIADNE = False : NASTROJ_CHLADENIE.VODA = False : NASTROJ_CHLADENIE.VZDUCH = True : NASTROJ_CHLADENIE.VNUTORNE = False
            If ComboBox_CHLADENIE.SelectedIndex = 3 Then NASTROJ_CHLADENIE.ZIADNE = False : NASTROJ_CHLADENIE.VODA = False : NASTROJ_CHLADENIE.VZDUCH = False : NASTROJ_CHLADENIE.VNUTORNE = True
            ReDim Preserve Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).PROFILY(0 - 1) 'profily na nesenie nesenie počte REDIM PRESERVE otspi veci
            ReDim Preserve Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(0 - 1) 'tvoriace profily na nesenie nesenie počte REDIM PRESERVE otspi veci
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.POSTUP(hodnota).OPERACIE_FREZA.Length - 1).CHLADENIE = NASTROJ_CHLADENIE 'chladiaca zlozka
        End If


        ' The edit path writes element 0 of RETAZEC, CELE_CISLO, PLAVAJUCE_CISLO and PREPINAC
        ' without ReDim. The step at FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX must already hold those
        ' arrays with at least one element, as the add path creates them. An index of -1 throws.
        If Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA = True Then ' editujem existujucu kapitolu
            ' The process is read from Form_POSTUP when Ok is pressed, not when the dialog opened.
            ' Changing that selection in the meantime writes into a different process.
            Dim hodnota As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX).OPERACIA = 1 'daný cyklus
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX).RETAZEC(0) = TextBox_popis.Text 'komentár
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX).CELE_CISLO(0) = NumericUpDown_POZICIA.Value 'poziica nastroja
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX).PLAVAJUCE_CISLO(0) = NumericUpDown_PRIEMER.Value 'presah priemeru
            Dim VODIACA_GULA_ZAPNUTA As Boolean = False 'prepinac pre vodiacu gulu
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then VODIACA_GULA_ZAPNUTA = True
            If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then VODIACA_GULA_ZAPNUTA = False
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX).PREPINAC(0) = VODIACA_GULA_ZAPNUTA 'smer jazvenie je po smere hodinovych ruciciek
            Dim NASTROJ_CHLADENIE As Form1.CHLADENIE_STR 'škrtatie všetkých možností chladenia
            If ComboBox_CHLADENIE.SelectedIndex = 0 Then NASTROJ_CHLADENIE.ZIADNE = True : NASTROJ_CHLADENIE.VODA = False : NASTROJ_CHLADENIE.VZDUCH = False : NASTROJ_CHLADENIE.VNUTORNE = False
            If ComboBox_CHLADENIE.SelectedIndex = 1 Then NASTROJ_CHLADENIE.ZIADNE = False : NASTROJ_CHLADENIE.VODA = True : NASTROJ_CHLADENIE.VZDUCH = False : NASTROJ_CHLADENIE.VNUTORNE = False
            If ComboBox_CHLADENIE.SelectedIndex = 2 Then NASTROJ_CHLADENIE.ZIADNE = False : NASTROJ_CHLADENIE.VODA = False : NASTROJ_CHLADENIE.VZDUCH = True : NASTROJ_CHLADENIE.VNUTORNE = False
            If ComboBox_CHLADENIE.SelectedIndex = 3 Then NASTROJ_CHLADENIE.ZIADNE = False : NASTROJ_CHLADENIE.VODA = False : NASTROJ_CHLADENIE.VZDUCH = False : NASTROJ_CHLADENIE.VNUTORNE = True
            Form1.POSTUP(hodnota).OPERACIE_FREZA(Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX).CHLADENIE = NASTROJ_CHLADENIE 'chladiaca zlozka
        End If


        ' The list is refreshed before closing so it shows the added or changed step.
        Form1.OBNOV_LISTBOX_POSTUP() 'zavolam tuto operaciu aby sa obnovil obsah LISTBOXU s ktorého položkou môžem pracovať
        ' Close raises FormClosing, which clears the edit flag and index only after the data is
        ' written.
        Me.Close() 'ideme skrátiť život formulára

    End Sub


    Private Sub ComboBox_zmysel_otacania_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox_OTACANIE_VRETENA.DrawItem 'cast kódu nastrojmusí byť aj v odstavci inak nejde nakresliť!!

        ' Paints the background or selection highlight first, so the icon and text are drawn on
        ' top.
        e.DrawBackground() 'má bež po termovať text

        ' Index is -1 when there is no item to paint, for example the edit part with nothing
        ' selected. Only the background is drawn then.
        If e.Index <> -1 Then

            If e.Index = 0 Then
                ' The icon sits at X+1, Y+1 inside the 18 px item, and the text starts at X+20 to
                ' clear it.
                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, (e.Bounds.X + 1), (e.Bounds.Y + 1)) 'kresliť cestu kde som uložil obrázok narozmer v PIXEL Graph budeme KRESLIŤ DVE OBRAZOVKY A TO PRE UPDOWN tlačítka jedna b bude pre hodnotu hore a pre dolu rovnako
                Using pismo As New Font("Courier New", 8)
                    e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOPREDU, pismo, Brushes.Black, (e.Bounds.X + 20), e.Bounds.Y, StringFormat.GenericDefault) 'kresliť string font hranica xz a y typovanie liniek .genericdefault normalka!!
                End Using
            End If

            If e.Index = 1 Then
                e.Graphics.DrawImage(Form1.OTACKY_LAVE, (e.Bounds.X + 1), (e.Bounds.Y + 1)) 'kresliť cestu kde som uložil obrázok narozmer v PIXEL Graph budeme KRESLIŤ DVE OBRAZOVKY A TO PRE UPDOWN tlačítka jedna b bude pre hodnotu hore a pre dolu rovnako
                Using pismo As New Font("Courier New", 8)
                    e.Graphics.DrawString(Form1.PREKLAD_SMER_VRETENA_DOZADU, pismo, Brushes.Black, (e.Bounds.X + 20), e.Bounds.Y, StringFormat.GenericDefault) 'kresliť string font hranica xz a y typovanie liniek .genericdefault normalka!!
                End Using
            End If

        End If

    End Sub

    Private Sub ComboBox_zmysel_otacania_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_OTACANIE_VRETENA.SelectedIndexChanged

        ' Panel1 beside the combo mirrors the chosen icon. With SelectedIndex -1 it keeps the
        ' previous image.
        If ComboBox_OTACANIE_VRETENA.SelectedIndex = 0 Then Panel1.BackgroundImage = Form1.OTACKY_PRAVE
        If ComboBox_OTACANIE_VRETENA.SelectedIndex = 1 Then Panel1.BackgroundImage = Form1.OTACKY_LAVE

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_CHLADENIE.SelectedIndexChanged

        If ComboBox_CHLADENIE.SelectedIndex = 0 Then Panel2.BackgroundImage = Form1.CHLADENIE_ZIADNE
        If ComboBox_CHLADENIE.SelectedIndex = 1 Then Panel2.BackgroundImage = Form1.CHLADENIE_VODA
        If ComboBox_CHLADENIE.SelectedIndex = 2 Then Panel2.BackgroundImage = Form1.CHLADENIE_VZDUCH
        If ComboBox_CHLADENIE.SelectedIndex = 3 Then Panel2.BackgroundImage = Form1.CHLADENIE_VNUTORNE

    End Sub

    ''' <summary>
    ''' Owner drawn: the text shown comes from the PREKLAD_CHLADENIE strings picked by index, not
    ''' from the Items strings. The index order therefore decides what the user sees for each stored
    ''' flag.
    ''' </summary>
    Private Sub ComboBox2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox_CHLADENIE.DrawItem 'cast kódu nastrojmusí byť aj v odstavci inak nejde nakresliť!!

        e.DrawBackground() 'má bež po termovať text

        If e.Index <> -1 Then

            If e.Index = 0 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, (e.Bounds.X + 1), (e.Bounds.Y + 1)) 'kresliť cestu kde som uložil obrázok narozmer v PIXEL Graph budeme KRESLIŤ DVE OBRAZOVKY A TO PRE UPDOWN tlačítka jedna b bude pre hodnotu hore a pre dolu rovnako
                Using pismo As New Font("Courier New", 8)
                    e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_ZIADNE, pismo, Brushes.Black, (e.Bounds.X + 20), e.Bounds.Y, StringFormat.GenericDefault) 'kresliť string font hranica xz a y typovanie liniek .genericdefault normalka!!
                End Using
            End If

            If e.Index = 1 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, (e.Bounds.X + 1), (e.Bounds.Y + 1)) 'kresliť cestu kde som uložil obrázok narozmer v PIXEL Graph budeme KRESLIŤ DVE OBRAZOVKY A TO PRE UPDOWN tlačítka jedna b bude pre hodnotu hore a pre dolu rovnako
                Using pismo As New Font("Courier New", 8)
                    e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VODA, pismo, Brushes.Black, (e.Bounds.X + 20), e.Bounds.Y, StringFormat.GenericDefault) 'kresliť string font hranica xz a y typovanie liniek .genericdefault normalka!!
                End Using
            End If

            If e.Index = 2 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, (e.Bounds.X + 1), (e.Bounds.Y + 1)) 'kresliť cestu kde som uložil obrázok narozmer v PIXEL Graph budeme KRESLIŤ DVE OBRAZOVKY A TO PRE UPDOWN tlačítka jedna b bude pre hodnotu hore a pre dolu rovnako
                Using pismo As New Font("Courier New", 8)
                    e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VZDUCH, pismo, Brushes.Black, (e.Bounds.X + 20), e.Bounds.Y, StringFormat.GenericDefault) 'kresliť string font hranica xz a y typovanie liniek .genericdefault normalka!!
                End Using
            End If

            If e.Index = 3 Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, (e.Bounds.X + 1), (e.Bounds.Y + 1)) 'kresliť cestu kde som uložil obrázok narozmer v PIXEL Graph budeme KRESLIŤ DVE OBRAZOVKY A TO PRE UPDOWN tlačítka jedna b bude pre hodnotu hore a pre dolu rovnako
                Using pismo As New Font("Courier New", 8)
                    e.Graphics.DrawString(Form1.PREKLAD_CHLADENIE_VNUTORNE, pismo, Brushes.Black, (e.Bounds.X + 20), e.Bounds.Y, StringFormat.GenericDefault) 'kresliť string font hranica xz a y typovanie liniek .genericdefault normalka!!
                End Using
            End If

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close() 'vypni mi formular;
    End Sub

    ''' <summary>
    ''' Runs on every close path: Ok, Zrusit, Escape or the title bar. The next opening starts in
    ''' add mode with index -1 unless the caller sets the flags again.
    ''' </summary>
    Private Sub Form_NASTROJ_VRTAK_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_NASTROJ_VRTAK = False 'nastav ze formular sa viac nevyskutuje
        Form1.FORMULAR_NASTROJ_VRTAK_ZOBRAZENY = False 'nastav ze formular sa viac nevyskutuje
        Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA = False 'ak neexistuje zaroven upravujem existujucu hodnotu na false a namiesto prepisovat pridam konjec pola
        Form1.FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX = -1
    End Sub

    Private Sub NumericUpDown_POZICIA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_POZICIA.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_PRIEMER_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_PRIEMER.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_PRIEMER_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PRIEMER.ValueChanged

    End Sub

    Private Sub TextBox_popis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_popis.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    ''' <summary>
    ''' KeyPreview lets Form_NASTROJ_VRTAK_KeyDown see Escape while a child control has focus.
    ''' </summary>
    Private Sub Form_NASTROJ_VRTAK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Keypreview! vlastnost
        'sa nastaví na true pre formulár, ktorý držte kľúčové udalosti, nevyužité definitívne k jednej
        'iná formulár alebo dialógové okno. Keď tento formulár / kontrola na teraz zameranie, kláves
        'udalosti, že zvyčajne sa spustí je vystrelil najprv pre tento formulár / kontrolu, rovnako ako v tom,
        'Ak je upravený prúd bublinový do vonkajších obaloch ovládacích prvkov. Stlačte kľúčové udalosti
        'že by mali byť vystrelil pre iné kontroly v koreni prúdenia. Nastavenie KeyPreview vlastnosť
        'na True umožňuje tento ovládací prvok pre zachytenie stlačení klávesov pre celú formu. To vám umožní realizovať
        'a spravovať klávesové skratky pre svoj program. Aby sa zabránilo skratky z potláčajúci špecifické
        'Kontroly, neskoršie kľúčové udalosti by mali kontrolovať, či kľúč bol bol už manipulácie a označte
        'udalosť ako zvládnuteľnú vpodmienky by nedochádzalo k vlastnost poskytuje spôsobom, ako by formy
        'Vybavenie každého kľúča, že pir pre každý komponent.

        KeyPreview = True

    End Sub

    Private Sub Form_NASTROJ_VRTAK_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Escape closes like Zrusit, so nothing is written to POSTUP.
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub
End Class
