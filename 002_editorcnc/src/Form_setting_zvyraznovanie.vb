' Edits text-highlighting rules, each stored as its own file in SILEXDATA/FRMSETTING_HIGHLIGHTING
' under the application start path, with the rule name as the file name. Selecting a rule in
' ListBox1 copies one Form1.HI_AR entry into the controls. Add (Button1) and Edit (Button5) write
' the controls back to that file through ULOZIT_NASTAVENIA_DO_SUBORU_CNC_VYSTUP. Add, Edit and
' Delete (Button6) then call Form1.NACITAJ_NASTAVENIE_HIGHLIGHTING to rebuild HI_AR, and rebuild
' ListBox1 from it. List positions are used directly as HI_AR indices, so the lists must be
' refilled after every reload.
Imports System.IO


Public Class Form_setting_zvyraznovanie
    ''' <summary>
    ''' Closes without the redraw that Button3 performs; any Add, Edit or Delete has already
    ''' reloaded HI_AR, but the editor keeps its old highlighting.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Adds a rule only if TextBox_nazov holds a name and no file in the folder has exactly that
    ''' name.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Only an exactly empty name is rejected; a name made of spaces passes and becomes the
        ' file name.
        If TextBox_nazov.Text = "" Then
            MsgBox("Nastavenie musí mať meno!")
            Exit Sub
        End If

        ' Directory.GetFiles throws if this folder does not exist, so the folder must be present
        ' before Add or Edit is used.
        Dim startPath = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "FRMSETTING_HIGHLIGHTING" & Path.DirectorySeparatorChar
        Dim files As New List(Of String)
        For Each s As String In Directory.GetFiles(startPath)
            files.Add(Path.GetFileName(s))

        Next

        ' The name is compared with bare file names, so the file name is a rule's identity; an
        ' existing name must be changed through Button5 instead.
        For I = 0 To files.Count - 1
            If TextBox_nazov.Text = files.Item(I) Then
                MsgBox("Nastavenie s týmto menom už exustuje!")
                Exit Sub
            End If
        Next

        ' Writes the file named by TextBox_nazov.Text, then reloads so the new rule appears in
        ' HI_AR and both lists.
        ULOZIT_NASTAVENIA_DO_SUBORU_CNC_VYSTUP()

        Form1.NACITAJ_NASTAVENIE_HIGHLIGHTING()
        Me.ListBox1.Items.Clear()
        For I = 0 To Form1.HI_AR.Length - 1
            Me.ListBox1.Items.Add(Form1.HI_AR(I).MENO)
        Next

        ' The exclusion list offers the same rule names as ListBox1; refilling it drops whatever
        ' was selected there.
        Me.ListBox_vylucit_z_adresy.Items.Clear()
        For I = 0 To Form1.HI_AR.Length - 1
            Me.ListBox_vylucit_z_adresy.Items.Add(Form1.HI_AR(I).MENO)
        Next


    End Sub

    ''' <summary>
    ''' Builds the rule file one value per line in a fixed order: name, start flag, start text, end
    ''' flag, end text, must-not text, must text, whole-expression flag, length-limit flag, max
    ''' length, before-start text, after-match combo, after-end text, before-match combo, two flags,
    ''' whole-expression text, three colours, first-occurrence flag, exclusions. The loader behind
    ''' HI_AR must read the same order, or every later field shifts.
    ''' </summary>
    Sub ULOZIT_NASTAVENIA_DO_SUBORU_CNC_VYSTUP()

        Dim TEXTIS As String = ""
        TEXTIS = TEXTIS & TextBox_nazov.Text & Environment.NewLine

        ' Check boxes are stored as the literal words true and false.
        If CheckBox_zaciatok_na_zaciatku_retazca.Checked Then
            TEXTIS = TEXTIS & "true" & Environment.NewLine
        Else
            TEXTIS = TEXTIS & "false" & Environment.NewLine
        End If

        TEXTIS = TEXTIS & TextBox_hladany_vyraz_start.Text & Environment.NewLine


        If CheckBox_koniec_na_konci_retazca.Checked Then
            TEXTIS = TEXTIS & "true" & Environment.NewLine
        Else
            TEXTIS = TEXTIS & "false" & Environment.NewLine
        End If
        TEXTIS = TEXTIS & TextBox_hladany_vyraz_koniec.Text & Environment.NewLine

        TEXTIS = TEXTIS & TextBox_hladany_vyraz_nesmie_obsahovat.Text & Environment.NewLine
        TEXTIS = TEXTIS & TextBox_hladany_vyraz_musi_obsahovat.Text & Environment.NewLine

        If CheckBox_hladat_iba_vyraz.Checked Then
            TEXTIS = TEXTIS & "true" & Environment.NewLine
        Else
            TEXTIS = TEXTIS & "false" & Environment.NewLine
        End If

        If CheckBox_limitovana_dlzka.Checked Then
            TEXTIS = TEXTIS & "true" & Environment.NewLine
        Else
            TEXTIS = TEXTIS & "false" & Environment.NewLine
        End If

        ' The Decimal is turned into text with the current culture's formatting.
        TEXTIS = TEXTIS & NumericUpDown_max_dlzka.Value & Environment.NewLine

        TEXTIS = TEXTIS & TextBox_jeden_pred_zaciatkom_nesmie_bit.Text & Environment.NewLine

        ' Indexes 0 to 3 write their own number. With no selection (index -1) "3" (Nič) is
        ' written, so the file always keeps its 22 lines.
        If ComboBox_za_vyskytom_pridruzit.SelectedIndex = 0 Then
            TEXTIS = TEXTIS & "0" & Environment.NewLine

        End If

        If ComboBox_za_vyskytom_pridruzit.SelectedIndex = 1 Then
            TEXTIS = TEXTIS & "1" & Environment.NewLine

        End If


        If ComboBox_za_vyskytom_pridruzit.SelectedIndex = 2 Then
            TEXTIS = TEXTIS & "2" & Environment.NewLine

        End If


        If ComboBox_za_vyskytom_pridruzit.SelectedIndex = 3 Or ComboBox_za_vyskytom_pridruzit.SelectedIndex = -1 Then
            TEXTIS = TEXTIS & "3" & Environment.NewLine

        End If

        TEXTIS = TEXTIS & TextBox_jeden_za_koncom_nesmie_bit.Text & Environment.NewLine

        ' Same rule as above: no selection is written as "3".
        If ComboBox_pred_vyskytom_pridruzit.SelectedIndex = 0 Then
            TEXTIS = TEXTIS & "0" & Environment.NewLine

        End If

        If ComboBox_pred_vyskytom_pridruzit.SelectedIndex = 1 Then
            TEXTIS = TEXTIS & "1" & Environment.NewLine

        End If


        If ComboBox_pred_vyskytom_pridruzit.SelectedIndex = 2 Then
            TEXTIS = TEXTIS & "2" & Environment.NewLine

        End If


        If ComboBox_pred_vyskytom_pridruzit.SelectedIndex = 3 Or ComboBox_pred_vyskytom_pridruzit.SelectedIndex = -1 Then
            TEXTIS = TEXTIS & "3" & Environment.NewLine

        End If


        If CheckBox_musi_obsahovat_cely.Checked Then
            TEXTIS = TEXTIS & "true" & Environment.NewLine
        Else
            TEXTIS = TEXTIS & "false" & Environment.NewLine
        End If

        If CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo.Checked Then
            TEXTIS = TEXTIS & "true" & Environment.NewLine
        Else
            TEXTIS = TEXTIS & "false" & Environment.NewLine
        End If

        TEXTIS = TEXTIS & TextBox_pre_iba_cely_vyraz.Text & Environment.NewLine

        ' Colours are written as R:G:B, for example pure red as 255:0:0; the alpha channel is not
        ' stored.
        TEXTIS = TEXTIS & Panel_farba_pisma.BackColor.R & ":" & Panel_farba_pisma.BackColor.G & ":" & Panel_farba_pisma.BackColor.B & Environment.NewLine
        TEXTIS = TEXTIS & Panel_farba_pozadia.BackColor.R & ":" & Panel_farba_pozadia.BackColor.G & ":" & Panel_farba_pozadia.BackColor.B & Environment.NewLine
        TEXTIS = TEXTIS & Panel_farba_ramcek.BackColor.R & ":" & Panel_farba_ramcek.BackColor.G & ":" & Panel_farba_ramcek.BackColor.B & Environment.NewLine

        If Me.CheckBox_vratit_iba_prvy_vyskyt.Checked Then
            TEXTIS = TEXTIS & "true" & Environment.NewLine
        Else
            TEXTIS = TEXTIS & "false" & Environment.NewLine
        End If

        ' Collects the names selected in the exclusion list in list order.
        Dim VYLUCENESTR As String
        Dim VYLUCENESTR_PRE_ARR(-1) As String

        If ListBox_vylucit_z_adresy.SelectedItems.Count > 0 Then

            For I = 0 To ListBox_vylucit_z_adresy.Items.Count - 1

                If ListBox_vylucit_z_adresy.GetSelected(I) Then
                    ' Length - 1 + 1 as the new upper bound adds exactly one slot, for example
                    ' growing from 0 to 1 element for the first selected name.
                    ReDim Preserve VYLUCENESTR_PRE_ARR(VYLUCENESTR_PRE_ARR.Length - 1 + 1)
                    VYLUCENESTR_PRE_ARR(VYLUCENESTR_PRE_ARR.Length - 1) = ListBox_vylucit_z_adresy.Items(I)
                End If

            Next

            ' Joins the names with ":" and no trailing separator, so A, B and C become A:B:C.
            VYLUCENESTR = ""
            For I = 0 To VYLUCENESTR_PRE_ARR.Length - 1
                If I = VYLUCENESTR_PRE_ARR.Length - 1 Then
                    VYLUCENESTR = VYLUCENESTR & VYLUCENESTR_PRE_ARR(I)
                Else
                    VYLUCENESTR = VYLUCENESTR & VYLUCENESTR_PRE_ARR(I) & ":"
                End If

            Next

            TEXTIS = TEXTIS & VYLUCENESTR & Environment.NewLine

        Else
            ' With nothing selected an empty line is still written, keeping the exclusions as the
            ' last line.
            TEXTIS = TEXTIS & "" & Environment.NewLine
        End If

        Dim FNAME As String
        FNAME = TextBox_nazov.Text
        Dim CESTA As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "FRMSETTING_HIGHLIGHTING" & Path.DirectorySeparatorChar & FNAME

        ' WriteAllText creates the file or replaces it completely, which is how Edit overwrites a
        ' rule.
        System.IO.File.WriteAllText(CESTA, TEXTIS)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Nothing is loaded when no item is selected, for example once the list has been cleared.
        If ListBox1.SelectedIndex = -1 Then Exit Sub

        ' Valid as an HI_AR index only because ListBox1 is always filled from HI_AR in array
        ' order.
        Dim I As Integer = ListBox1.SelectedIndex
        TextBox_nazov.Text = Form1.HI_AR(I).MENO
        CheckBox_zaciatok_na_zaciatku_retazca.Checked = Form1.HI_AR(I).START_NA_ZACIATKU
        TextBox_hladany_vyraz_start.Text = Form1.HI_AR(I).START_CHAR
        CheckBox_koniec_na_konci_retazca.Checked = Form1.HI_AR(I).KONIEC_NA_KONCI

        TextBox_hladany_vyraz_koniec.Text = Form1.HI_AR(I).KONIEC_CHAR
        TextBox_hladany_vyraz_nesmie_obsahovat.Text = Form1.HI_AR(I).VO_VNUTRY_NESNMIE_MAT
        TextBox_hladany_vyraz_musi_obsahovat.Text = Form1.HI_AR(I).VO_VNUTRY_MUSI_MAT
        CheckBox_hladat_iba_vyraz.Checked = Form1.HI_AR(I).IBA_CELY_VYRAZ

        CheckBox_limitovana_dlzka.Checked = Form1.HI_AR(I).LIMITOVANA_DLZKA
        ' NumericUpDown throws if the stored length lies outside its Minimum..Maximum range.
        NumericUpDown_max_dlzka.Value = Form1.HI_AR(I).MAX_DLZKA_OD_STARTU


        TextBox_jeden_pred_zaciatkom_nesmie_bit.Text = Form1.HI_AR(I).PRVY_PRED_ZACIATKOM_NESMIE_OBSAHOVAT
        ' SelectedIndex accepts only -1 up to the item count minus one, so a stored number beyond
        ' the combo's items throws here.
        ComboBox_za_vyskytom_pridruzit.SelectedIndex = Form1.HI_AR(I).PO_PRIDRUZIT
        TextBox_jeden_za_koncom_nesmie_bit.Text = Form1.HI_AR(I).PRVY_PO_KONCI_NESMIE_OBSAHOVAT
        ComboBox_pred_vyskytom_pridruzit.SelectedIndex = Form1.HI_AR(I).PRED_PRIDRUZIT

        CheckBox_musi_obsahovat_cely.Checked = Form1.HI_AR(I).MUSI_OBSAHOVAT_CELY_AKO_JE
        CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo.Checked = Form1.HI_AR(I).MUSI_OBSAHOVAT_ZOHLADNIT_MNOZSTVO
        TextBox_pre_iba_cely_vyraz.Text = Form1.HI_AR(I).IBA_CELY_VYRAZ_STR


        Me.CheckBox_vratit_iba_prvy_vyskyt.Checked = Form1.HI_AR(I).VRATIT_IBA_PRVY_VYSKYT

        Me.Panel_farba_pisma.BackColor = Form1.HI_AR(I).FARBA_TEXTU

        Me.Panel_farba_pozadia.BackColor = Form1.HI_AR(I).FARBA_POZADIA

        Me.Panel_farba_ramcek.BackColor = Form1.HI_AR(I).FARBA_RAMCEKU


        ''''''''VYLUCITZADRESY''''//////////|||||||||
        Me.ListBox_vylucit_z_adresy.ClearSelected()
        ' Selects every list entry whose text equals a stored exclusion. Stored names no longer in
        ' the list are skipped without notice. The ClearSelected call above keeps the previous
        ' rule's exclusions from carrying over.
        For L = 0 To Form1.HI_AR(I).VYLUCENE_Z_ADRESY.Length - 1

            For II = 0 To Me.ListBox_vylucit_z_adresy.Items.Count - 1
                If Form1.HI_AR(I).VYLUCENE_Z_ADRESY(L) = Me.ListBox_vylucit_z_adresy.Items(II).ToString Then
                    Me.ListBox_vylucit_z_adresy.SetSelected(II, True)
                End If

            Next


        Next


    End Sub


    ''' <summary>
    ''' Ok: pravidla sa nacitaju znova, otvoreny program sa podla nich nanovo zvyrazni a okno sa
    ''' zatvori.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form1.NACITAJ_NASTAVENIE_HIGHLIGHTING()
        ' Only a failure in OBNOV_GRAFIKU is caught and shown. The editor is still redrawn and the
        ' form closed after it.
        Try
            Form1.OBNOV_GRAFIKU()
        Catch ex As Exception
            MessageBox.Show("Chyba pri čítaní súboru: " & ex.Message)
        End Try
        Form1.KRESLIC_EDITORA()
        Me.Close()
    End Sub

    Private Sub Form_setting_zvyraznovanie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Delete works on the rule selected in ListBox1 and does nothing without a selection.
        If ListBox1.SelectedIndex = -1 Then Exit Sub

        Dim FNAME As String
        ' The file name comes from HI_AR, not from the name box, so edits to the name box do not
        ' change which file is deleted.
        FNAME = Form1.HI_AR(ListBox1.SelectedIndex).MENO
        Dim CESTA As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "FRMSETTING_HIGHLIGHTING" & Path.DirectorySeparatorChar & FNAME

        ' If the file is already gone, no message appears but the rules are still reloaded.
        If System.IO.File.Exists(CESTA) Then
            System.IO.File.Delete(CESTA)
            MsgBox("Vymazaný item")
        End If

        ' Only ListBox1 is refilled here; the exclusion list keeps its current items until Add
        ' refills it.
        Form1.NACITAJ_NASTAVENIE_HIGHLIGHTING()
        Me.ListBox1.Items.Clear()
        For I = 0 To Form1.HI_AR.Length - 1
            Me.ListBox1.Items.Add(Form1.HI_AR(I).MENO)
        Next

    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The mirror of Button1's check: editing requires a file with exactly this name to exist
        ' already.
        Dim startPath = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "FRMSETTING_HIGHLIGHTING" & Path.DirectorySeparatorChar
        Dim files As New List(Of String)
        For Each s As String In Directory.GetFiles(startPath)
            files.Add(Path.GetFileName(s))

        Next

        Dim jestuze As Boolean = False
        For I = 0 To files.Count - 1
            If TextBox_nazov.Text = files.Item(I) Then jestuze = True
        Next


        If Not jestuze Then
            MsgBox("Nieje možné upraviť. Nastavenie s týmto názvom neexistuje!")
            Exit Sub
        End If

        ' Replaces the whole existing file with the current control values; renaming is not
        ' possible here, because a new name fails the check above.
        ULOZIT_NASTAVENIA_DO_SUBORU_CNC_VYSTUP()

        Form1.NACITAJ_NASTAVENIE_HIGHLIGHTING()
        Me.ListBox1.Items.Clear()
        For I = 0 To Form1.HI_AR.Length - 1
            Me.ListBox1.Items.Add(Form1.HI_AR(I).MENO)
        Next
    End Sub

    Private Sub Panel_farba_pisma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_farba_pisma.Click
        ' The panel's BackColor is the stored colour value; cancelling the dialog leaves it
        ' unchanged.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Panel_farba_pisma.BackColor = ColorDialog1.Color
        End If


    End Sub

    Private Sub Panel_farba_pozadia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_farba_pozadia.Click
        ' Same pattern as the text colour: the panel's BackColor is what gets saved as the
        ' background colour.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Me.Panel_farba_pozadia.BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub Panel_farba_ramcek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_farba_ramcek.Click
        ' Same pattern for the frame colour, saved as the third R:G:B line.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Me.Panel_farba_ramcek.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Form_setting_zvyraznovanie_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub ListBox_vylucit_z_adresy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_vylucit_z_adresy.SelectedIndexChanged

    End Sub
End Class
