''' <summary>
''' Edits one plane-milling operation of the POSTUP entry selected in Form_POSTUP, keeping all
''' working data in shared fields of Form1. Profiles picked through Form_LIST_PROFILOV collect in
''' FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED. While
''' FORMULAR_OPERACIA_FREZOVAT_ROVINU_PREMENNE_DOSADENE_DO_FORMULARU is True, most field changes
''' rerun Form1.RIADKY_Z_PROFILU into a preview array that Form1.KRESLIC draws. OK checks the Z
''' levels with Form1.LEGITIMITA_UROVNI_Z, then appends a new OPERACIE_FREZA entry or overwrites the
''' one at the edit index. Every way of closing ends in FormClosing, which empties the shared state,
''' so OK must copy everything into POSTUP before it closes.
''' </summary>
Public Class Form_OPERACIE_FREZOVAT_ROVINU
    ''' <summary>
    ''' Cancelling only closes the form. FormClosing then drops the picked profiles and the preview,
    ''' and nothing is written into Form1.POSTUP.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' With KeyPreview on, the form sees KeyDown before the focused control does. This lets the
    ''' Escape handler at the end of the class close the form from any field.
    ''' </summary>
    Private Sub Form_OPERACIE_FREZOVAT_ROVINU_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Rebuilds the drawn preview from the picked profiles and the current row settings. While the
    ''' shared "values filled in" flag is False the whole body is skipped, so every ValueChanged or
    ''' CheckedChanged handler that calls this has no effect at that time.
    ''' </summary>
    Sub OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
        If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_PREMENNE_DOSADENE_DO_FORMULARU = True Then
            ' The wait cursor covers the row computation and the redraw. It is set back to Arrow
            ' once KRESLIC has run.
            Me.Cursor = Cursors.WaitCursor
            Dim profil_vstup = Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED
            ' The zero point comes from the POSTUP entry selected in Form_POSTUP's combo box, so
            ' that combo must have a selection (index 0 or more) whenever this runs.
            Dim nul_bod = Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).NUL_BOD

            Dim uhol = NumericUpDown_uhol_riadkov.Value
            ' The tool diameter is the fourth argument of RIADKY_Z_PROFILU, which sets the row
            ' spacing as a percentage of it.
            Dim priemer_nastroja = NumericUpDown_priemer_nastroja.Value
            Dim percenta = NumericUpDown_roztec_riadkov_percenta.Value
            Dim nabeh = NumericUpDown_nabeh.Value
            Dim vybeh = NumericUpDown_vybeh.Value
            Dim kratky_prejazd = NumericUpDown_kratky_prejazd.Value
            Dim optimalne As Boolean = CheckBox_optimalne.Checked
            Dim rozdelit_na_zony As Boolean = CheckBox_zony.Checked
            Dim plynule_napojenie_riadkov As Boolean = CheckBox_napojenie_plynulo.Checked

            ' Smooth joining of rows is only offered together with the optimal option. The
            ' checkbox is enabled only while optimalne is checked.
            If optimalne = True Then
                CheckBox_napojenie_plynulo.Enabled = True
            End If

            ' When optimalne is off, only the local copy passed to RIADKY_Z_PROFILU is forced to
            ' False. The checkbox keeps its Checked state, and that state is what Button_ok writes
            ' into PREPINAC(2).
            If optimalne = False Then
                CheckBox_napojenie_plynulo.Enabled = False
                plynule_napojenie_riadkov = False
            End If

            ' The result goes into the shared preview array that KRESLIC draws. FormClosing
            ' empties it again, so the preview never outlives the form.
            Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_PROFILY_VYSTUP = Form1.RIADKY_Z_PROFILU(profil_vstup, nul_bod, uhol, priemer_nastroja, percenta, nabeh, vybeh, kratky_prejazd, optimalne, rozdelit_na_zony, plynule_napojenie_riadkov)
            Form1.KRESLIC()
            Me.Cursor = Cursors.Arrow
        End If

    End Sub

    ''' <summary>
    ''' Empty handler. The traverse height is not an input of RIADKY_Z_PROFILU, so changing it does
    ''' not need a new preview.
    ''' </summary>
    Private Sub NumericUpDown_prejazd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd.ValueChanged

    End Sub

    ''' <summary>
    ''' The row angle, spacing percentage, lead-in, lead-out and short traverse fields, plus the
    ''' three checkboxes below, all rerun the preview through the same gated method.
    ''' </summary>
    Private Sub NumericUpDown_uhol_riadkov_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_riadkov.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
    End Sub

    Private Sub NumericUpDown_roztec_riadkov_percenta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_roztec_riadkov_percenta.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
    End Sub

    Private Sub NumericUpDown_nabeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
    End Sub

    Private Sub NumericUpDown_vybeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_vybeh.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
    End Sub

    Private Sub NumericUpDown_kratky_prejazd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kratky_prejazd.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
    End Sub

    ''' <summary>
    ''' Besides recomputing, this toggles whether the smooth-joining checkbox is enabled. That
    ''' happens inside the gated method, so it only takes effect while the flag is True.
    ''' </summary>
    Private Sub CheckBox_optimalne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_optimalne.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
    End Sub

    Private Sub CheckBox_zony_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_zony.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
    End Sub

    Private Sub CheckBox_napojenie_plynulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_napojenie_plynulo.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()
    End Sub

    ''' <summary>
    ''' Opens the shared profile picker for this form. The two flags tell the picker that it was
    ''' opened and is being shown for this purpose.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pridaj_profil.Click
        Form1.FORMULAR_LIST_PROFILOV = True
        Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = True

        ' The combo box is refilled from scratch in the same order as Form1.UNIVERZALNY_PROFIL, so
        ' combo index i names array element i. An empty array gives an empty combo, since the loop
        ' runs from 0 to -1 zero times.
        Form_LIST_PROFILOV.ComboBox1.Items.Clear()
        For vnutorny_index = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
            Form_LIST_PROFILOV.ComboBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(vnutorny_index).NAZOV)
        Next
        ' Places the picker 200 pixels right of and 150 pixels below this form's top-left corner.
        ' For example, a form at (100, 50) puts the picker at (300, 200).
        Dim Location_Form_LIST_PROFILOV As System.Drawing.Point
        Location_Form_LIST_PROFILOV.X = Me.Location.X + 200
        Location_Form_LIST_PROFILOV.Y = Me.Location.Y + 150
        Form_LIST_PROFILOV.Location = Location_Form_LIST_PROFILOV

        ' The picker's texts are set before it is shown.
        Form_LIST_PROFILOV.PREKLAD_LIST_PROFILOV()
        Form_LIST_PROFILOV.Show()
    End Sub

    ''' <summary>
    ''' Runs on every close path: the cancel button, Escape, the window's close box, and the
    ''' Me.Close at the end of Button_ok. It resets the mode flags, sets the edit index to -1,
    ''' empties the preview, picked-profile and MINI_SIPKA arrays, and redraws so the preview
    ''' disappears from the drawing.
    ''' </summary>
    Private Sub Form_OPERACIE_FREZOVAT_ROVINU_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU = False
        Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_FORMULAR_ZOBRAZENY = False
        ' ReDim Preserve to upper bound -1 leaves a zero-length array. The rest of the form treats
        ' Length - 1 = -1 as "empty" rather than testing for Nothing.
        ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_PROFILY_VYSTUP(-1)
        Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA = False
        Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA_INDEX = -1
        ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(-1)
        ' The list box is cleared together with the array it mirrors. List row i and array element
        ' i must stay aligned, because Button_zmaz_profil deletes by the list's SelectedIndex.
        ListBox_profily.Items.Clear()
        ' With this flag False, OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP does nothing until other
        ' code sets the flag again.
        Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_PREMENNE_DOSADENE_DO_FORMULARU = False
        ReDim Preserve Form1.MINI_SIPKA(-1)
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Exactly one of the two blocks runs, chosen by FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA;
    ''' neither block changes that flag. Both blocks return early, with the form still open and
    ''' POSTUP untouched, when no profile is picked or the Z levels are rejected. After either block
    ''' succeeds, the list in Form1 is refreshed and the form closes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        'IF SA VYKONÁVA NA POČIATOK ! VŽDY keď o niečo nejde. Sub nevykaná len ak by Form bol otvorený v nolovacom móde.

        If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA = False Then  'toto sa vykoná vždy keď IDEM VLOŽIT NOVU OPERACIU (mimo nulovacieho módu)
            ' Length - 1 = -1 means no profile has been picked yet. A new operation needs at least
            ' one.
            If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                Dim msg As String
                msg = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_CHYBA_PROFIL
                MsgBox(msg)
                Return
            End If

            'Vyber hĺbok
            Dim VYSKY As Form1.VYSKY_HLBKY
            ' Kontrola spravnosti hlbok
            VYSKY.PREJAZD = NumericUpDown_prejazd.Value
            ' Only these five height values go to the legality check. The feed, speed and row
            ' settings are stored without checks beyond the NumericUpDown limits.
            VYSKY.START_Z = NumericUpDown_start_hlbka.Value
            VYSKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
            VYSKY.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
            VYSKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
            Dim z As Form1.LEGITIMITA_UROVNI_Z_STR 'DEKAREROVANIE PREMENNEJ TYPU STRUKTURA
            z = Form1.LEGITIMITA_UROVNI_Z(VYSKY)
            ' A False result shows the RETAZEC_CHYBY text returned by the check as a critical
            ' message, and the Return leaves everything as it was.
            If z.LEGITIMITA = True Then
                'ULOZENIE NASTAVENYCH HODNÔT --- > OPERAČNÉ PREMENNE
            Else
                z = Form1.LEGITIMITA_UROVNI_Z(VYSKY)
                MsgBox(z.RETAZEC_CHYBY, MsgBoxStyle.Critical)
                Return
            End If
            '----------------------------------------------------------------
            Dim index As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' The array grows by one: with 3 entries (0..2) the upper bound becomes 3, and the new
            ' entry is at Length - 1 = 3. Every following line reaches it through Length - 1, so
            ' nothing may resize OPERACIE_FREZA before PROFILY is stored below.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1 + 1) 'zväčšenie o 1 prvok

            ' The operation code 20 is written in both the add and the edit block, so an entry
            ' keeps the same code after editing.
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).OPERACIA = 20 'KONSTANTA
            ' BODY is set to a zero-length array rather than left Nothing, so code that reads
            ' Length on it finds 0.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).BODY(-1) 'kvôli deklarovaniu vstutupných bodov a následne ich uloženia do premennej.
            '------------------------------------------------------------------------------
            'Frézovanie rovina 
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0)
            ' Slot layout of PLAVAJUCE_CISLO: 0 traverse, 1 start depth, 2 target depth, 3 step
            ' per pass, 4 tool diameter, 5 row spacing percent, 6 row angle, 7 short traverse, 8
            ' lead-in, 9 lead-out, 10 feed, 11 Z approach, 12 prisuv. Each ReDim Preserve above a
            ' slot grows the array by one and keeps earlier slots, ending at 13 elements. The edit
            ' block writes the same slots without resizing.
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = NumericUpDown_priemer_nastroja.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = NumericUpDown_roztec_riadkov_percenta.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) = NumericUpDown_uhol_riadkov.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7) = NumericUpDown_kratky_prejazd.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8) = NumericUpDown_nabeh.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9) = NumericUpDown_vybeh.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10) = NumericUpDown_posuv_f.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(11) = NumericUpDown_nabeh_Z_do_zaberu.Value
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(12) = NumericUpDown_prisuv.Value

            ' PREPINAC gets three slots: 0 from optimalne, 1 from zony, 2 from napojenie_plynulo.
            ' Each If pair copies the checkbox's Checked value, whether or not that checkbox is
            ' enabled.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(0)
            If CheckBox_optimalne.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(0) = True
            End If
            If CheckBox_optimalne.Checked = False Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(0) = False
            End If
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(1)
            If CheckBox_zony.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(1) = True
            End If
            If CheckBox_zony.Checked = False Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(1) = False
            End If
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(2)
            If CheckBox_napojenie_plynulo.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(2) = True
            End If
            If CheckBox_napojenie_plynulo.Checked = False Then
                Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PREPINAC(2) = False
            End If

            ' RETAZEC(0) holds the operation name typed in the text box.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).RETAZEC(0)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text

            ' TVORIACE_PROFILY starts empty and grows by one per picked profile, taking only the
            ' names. With 3 picked profiles it grows 0 to 1 to 2 to 3, holding their names at
            ' indices 0 to 2 in list order. The computed geometry is stored separately in PROFILY.
            If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
                For vnutorny_index = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1

                    ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1 + 1)
                    Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(vnutorny_index).NAZOV

                Next
            Else
                ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            End If

            ' CELE_CISLO has a single slot, filled from the otacky_s field.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).CELE_CISLO(0)
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = NumericUpDown_otacky_s.Value

            ' The rows are recomputed from the current fields rather than taken from the preview
            ' array, so they are stored even when the preview never ran. This needs
            ' FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED, so it must come before the
            ' ReDim below empties it.
            Form1.POSTUP(index).OPERACIE_FREZA(Form1.POSTUP(index).OPERACIE_FREZA.Length - 1).PROFILY = Me.ULOZ_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP 'profily pre tvorbu cesty začiatok-koniec

            ' FormClosing empties these again; clearing them here also keeps them empty for the
            ' OBNOV_LISTBOX_POSTUP call further down.
            ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(-1)
            ' MINI_SIPKA is cleared together with the picked profiles.
            ReDim Preserve Form1.MINI_SIPKA(-1)
        End If

        '----- toto sa vykoná vždy ak chceme akciou meniť obsah už vložených príkazov - proces "nulovania".----
        If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA = True Then
            If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
                Dim msg As String
                msg = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_CHYBA_PROFIL
                MsgBox(msg)
                Return
            End If
            Dim index = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' The edit index must point to an existing OPERACIE_FREZA element of the selected
            ' POSTUP entry. FormClosing resets it to -1, so it has to be set again each time an
            ' edit is started.
            Dim index_prikazu = Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA_INDEX

            Dim VYSKY As Form1.VYSKY_HLBKY
            ' Kontrola spravnosti hlbok
            VYSKY.PREJAZD = NumericUpDown_prejazd.Value
            VYSKY.START_Z = NumericUpDown_start_hlbka.Value
            VYSKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
            VYSKY.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
            VYSKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
            ' Same height check as in the add block. A rejected set of levels returns before any
            ' field of the edited entry has changed.
            Dim z As Form1.LEGITIMITA_UROVNI_Z_STR 'DEKAREROVANIE PREMENNEJ TYPU STRUKTURA
            z = Form1.LEGITIMITA_UROVNI_Z(VYSKY)
            If z.LEGITIMITA = True Then
                'ULOZENIE NASTAVENYCH HODNÔT --- > OPERAČNÉ PREMENNE
            Else
                z = Form1.LEGITIMITA_UROVNI_Z(VYSKY)
                MsgBox(z.RETAZEC_CHYBY, MsgBoxStyle.Critical)
                Return
            End If
            '---------------------------------------------------------------
            'Clear
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).OPERACIA = 20
            ' The edited entry's BODY is emptied, the same way as for a new entry.
            ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).BODY(-1)
            ' --- fréza rovina ---
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(4) = NumericUpDown_priemer_nastroja.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(5) = NumericUpDown_roztec_riadkov_percenta.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(6) = NumericUpDown_uhol_riadkov.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(7) = NumericUpDown_kratky_prejazd.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(8) = NumericUpDown_nabeh.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(9) = NumericUpDown_vybeh.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(10) = NumericUpDown_posuv_f.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(11) = NumericUpDown_nabeh_Z_do_zaberu.Value
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PLAVAJUCE_CISLO(12) = NumericUpDown_prisuv.Value

            If CheckBox_optimalne.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PREPINAC(0) = True
            End If
            If CheckBox_optimalne.Checked = False Then
                Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PREPINAC(0) = False
            End If
            If CheckBox_zony.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PREPINAC(1) = True
            End If
            If CheckBox_zony.Checked = False Then
                Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PREPINAC(1) = False
            End If
            If CheckBox_napojenie_plynulo.Checked = True Then
                Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PREPINAC(2) = True
            End If
            If CheckBox_napojenie_plynulo.Checked = False Then
                Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PREPINAC(2) = False
            End If
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).RETAZEC(0) = TextBox_nazov_operacie.Text

            ' Emptying TVORIACE_PROFILY first means old names never survive an edit. An entry that
            ' had 4 profile names and is saved with 2 picked ends up with exactly those 2.
            If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
                ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).TVORIACE_PROFILY(-1)
                For vnutorny_index = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1

                    ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).TVORIACE_PROFILY(Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).TVORIACE_PROFILY.Length - 1 + 1)
                    Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).TVORIACE_PROFILY(Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(vnutorny_index).NAZOV

                Next
            Else
                ReDim Preserve Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).TVORIACE_PROFILY(-1)
            End If


            ' Same single slot as in the add block.
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).CELE_CISLO(0) = NumericUpDown_otacky_s.Value
            ' As in the add branch, this must run before the picked profiles are cleared on the
            ' next line.
            Form1.POSTUP(index).OPERACIE_FREZA(index_prikazu).PROFILY = Me.ULOZ_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP
            ' After these two lines the shared arrays are already empty when OBNOV_LISTBOX_POSTUP
            ' and FormClosing run.
            ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(-1)
            ReDim Preserve Form1.MINI_SIPKA(-1)
        End If
        ' Runs after either block and refreshes Form1's view of the procedure. The Close that
        ' follows triggers FormClosing, which resets the remaining flags and redraws.
        Form1.OBNOV_LISTBOX_POSTUP()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the rows that Button_ok stores in PROFILY. It gathers the same inputs as the preview
    ''' method but is not gated by the "values filled in" flag and returns the result instead of
    ''' writing the preview array. So an operation is saved with computed rows even if no preview
    ''' was ever drawn.
    ''' </summary>
    Function ULOZ_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP() As Form1.UNIVERZALNY_PROFIL_STR()
        Me.Cursor = Cursors.WaitCursor
        Dim profil_vstup = Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED
        Dim nul_bod = Form1.POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).NUL_BOD

        Dim uhol = NumericUpDown_uhol_riadkov.Value
        Dim priemer_nastroja = NumericUpDown_priemer_nastroja.Value
        Dim percenta = NumericUpDown_roztec_riadkov_percenta.Value
        Dim nabeh = NumericUpDown_nabeh.Value
        Dim vybeh = NumericUpDown_vybeh.Value
        Dim kratky_prejazd = NumericUpDown_kratky_prejazd.Value
        Dim optimalne As Boolean = CheckBox_optimalne.Checked
        Dim rozdelit_na_zony As Boolean = CheckBox_zony.Checked
        Dim plynule_napojenie_riadkov As Boolean = CheckBox_napojenie_plynulo.Checked

        ' Same rule as in the preview. When optimalne is off, the rows are computed without smooth
        ' joining whatever the checkbox shows, and the checkbox is disabled as a side effect.
        If optimalne = True Then
            CheckBox_napojenie_plynulo.Enabled = True
        End If

        If optimalne = False Then
            CheckBox_napojenie_plynulo.Enabled = False
            plynule_napojenie_riadkov = False
        End If
        Return Form1.RIADKY_Z_PROFILU(profil_vstup, nul_bod, uhol, priemer_nastroja, percenta, nabeh, vybeh, kratky_prejazd, optimalne, rozdelit_na_zony, plynule_napojenie_riadkov)

    End Function

    ''' <summary>
    ''' Removes the list box's selected profile from the picked set. The one-element index array
    ''' goes to Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE, and whatever array it returns becomes the
    ''' new shared picked set.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zmaz_profil.Click
        If Me.ListBox_profily.SelectedIndex <> -1 Then
            Dim mazane_indexy(0) As Integer
            mazane_indexy(0) = Me.ListBox_profily.SelectedIndex
            Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED = Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED, mazane_indexy)

            ' The list box is rebuilt from the returned array rather than edited in place, so list
            ' rows and array elements stay aligned by index.
            Me.ListBox_profily.Items.Clear()
            For vnutorny_index = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1
                Me.ListBox_profily.Items.Add(Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(vnutorny_index).NAZOV)
            Next

            ' The preview is redrawn from the remaining profiles, but only while the "values
            ' filled in" flag is True.
            OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()

        Else
            Dim msg As String
            msg = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_VYBER_PROFIL_PRE_ZMAZANIE
            MsgBox(msg)
            Return
        End If
    End Sub

    ''' <summary>
    ''' Empty handler. The start depth is not an input of the row computation.
    ''' </summary>
    Private Sub NumericUpDown_start_hlbka_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_start_hlbka.ValueChanged

    End Sub

    Private Sub NumericUpDown_priemer_nastroja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged

    End Sub

    ''' <summary>
    ''' Empty handler. prisuv is only stored, in PLAVAJUCE_CISLO slot 12.
    ''' </summary>
    Private Sub NumericUpDown_prisuv_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_prisuv.ValueChanged

    End Sub
    ''' <summary>
    ''' Every numeric field, including otacky_s and posuv_f, passes its key events through
    ''' Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN, so all of them get the same key
    ''' filtering.
    ''' </summary>
    Private Sub NumericUpDown_prejazd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_start_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ubytok_na_zaber.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_Z_do_zaberu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_Z_do_zaberu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_priemer_nastroja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_nastroja.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_otacky_s_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_otacky_s.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_posuv_f_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv_f.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_prisuv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prisuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_uhol_riadkov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_riadkov.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_roztec_riadkov_percenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_roztec_riadkov_percenta.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_vybeh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_vybeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_kratky_prejazd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kratky_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' The operation name field uses the TEXTBOX variant of the key filter instead of the numeric
    ''' one.
    ''' </summary>
    Private Sub TextBox_nazov_operacie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_operacie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    ''' <summary>
    ''' Empty handler. The target depth is only checked and stored when OK is pressed.
    ''' </summary>
    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged

    End Sub

    ''' <summary>
    ''' Escape behaves like the cancel button. FormClosing runs, and unsaved input and picked
    ''' profiles are discarded.
    ''' </summary>
    Private Sub Form_OPERACIE_FREZOVAT_ROVINU_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
