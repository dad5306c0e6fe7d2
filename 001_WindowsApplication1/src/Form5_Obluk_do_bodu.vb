''' <summary>
''' Loads the points from Form1 and lists them with their colour and coordinates. For each selected
''' point it builds a Form1.KRUH entry in NOVY_KRUH from the name, radius, angle, colour, dash-style
''' and thickness controls. Every edit to those controls, and every change of list selection,
''' rebuilds NOVY_KRUH and passes it to Form1.ZAPIS_BODY_KRUZNICE. Button1 commits the entries
''' through Form1.VLOZ_KRUZNICU_X_Y and records history, while Button2 only closes. Form1's flag is
''' set to True on load, and FormClosed sets it back to False whichever way the form closes.
''' </summary>
Public Class Form5_Obluk_do_bodu
    ''' <summary>
    ''' Holds every loaded point in the same order as ListBox1's items, so a list index is also an
    ''' index into this array.
    ''' </summary>
    Public BODY_PRE_VKLADANIE_KRUZNIC() As Form1.B
    ''' <summary>
    ''' Holds the points currently selected in ListBox1, in SelectedIndices order, and is rebuilt on
    ''' every change.
    ''' </summary>
    Public BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE() As Form1.B
    ''' <summary>
    ''' Holds one entry per selected point, with the same index as
    ''' BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE; Button1 hands this array to Form1.
    ''' </summary>
    Public NOVY_KRUH() As Form1.KRUH
    Private Sub Form5_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Form1.zmen_premennu_formular_vloz_kruh_do_bodu(True)
        panel_farba_kruznice.BackColor = Form1.nacitaj_premennu_farba_kruh_do_bodu()
        ' DataSource is cleared before Items.Clear because WinForms refuses to clear Items while a
        ' data source is bound.
        ListBox1.SelectedIndex = -1
        ListBox1.DataSource = Nothing
        ListBox1.Items.Clear()

        'combobox
        ComboBox1.DrawMode = DrawMode.OwnerDrawFixed
        ComboBox1.Items.Clear()
        ' Custom is skipped, and it is the last DashStyle member, so each remaining item's index
        ' equals its enum value (Solid=0, Dash=1, Dot=2, DashDot=3, DashDotDot=4);
        ' ComboBox1_DrawItem relies on this.
        For Each item In System.Enum.GetNames(GetType(System.Drawing.Drawing2D.DashStyle))
            If item <> "Custom" Then
                ComboBox1.Items.Add(item)
            End If
        Next
        ' Selecting the first item raises SelectedIndexChanged, which runs obnov before any point
        ' is selected.
        ComboBox1.SelectedIndex = 0

        ZAPIS_BODY_DO_NACITANYCH() '! zapíše iba body a nepredajú sa ani nenačítajú do boxu 
        ListBox1.DrawMode = DrawMode.OwnerDrawFixed
        ' Items are added in array order, which keeps the index mapping that DrawItem and
        ' SelectedIndices depend on.
        For index = 0 To BODY_PRE_VKLADANIE_KRUZNIC.Length - 1
            ListBox1.Items.Add(BODY_PRE_VKLADANIE_KRUZNIC(index).Popis)
        Next
 
    End Sub
    Public Sub ZAPIS_BODY_DO_NACITANYCH()
        BODY_PRE_VKLADANIE_KRUZNIC = Form1.NACITAJ_POLE_BODOV_IBA()
        
    End Sub
    Private Sub ListBox1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ListBox1.DrawItem
        e.DrawBackground()
        ' The colour is rebuilt from R, G and B only, so the swatch is always drawn fully opaque.
        Using _brush As New SolidBrush(Color.FromArgb(BODY_PRE_VKLADANIE_KRUZNIC(e.Index).FARBA.R, BODY_PRE_VKLADANIE_KRUZNIC(e.Index).FARBA.G, BODY_PRE_VKLADANIE_KRUZNIC(e.Index).FARBA.B)), _font As New Font("Courier New", 8)
            e.Graphics.FillRectangle(_brush, 5, e.Bounds.Y + 3, 10, 10)
            e.Graphics.DrawString(ListBox1.Items(e.Index).ToString, _font, Brushes.Black, 20, e.Bounds.Y, StringFormat.GenericDefault)

            ' The coordinate columns sit at fixed pixel offsets 150 and 200, next to the point
            ' label drawn at 20.
            e.Graphics.DrawString("X1=:" & BODY_PRE_VKLADANIE_KRUZNIC(e.Index).X.ToString, _font, Brushes.Black, 150, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("Y1=:" & BODY_PRE_VKLADANIE_KRUZNIC(e.Index).Y.ToString, _font, Brushes.Black, 200, e.Bounds.Y, StringFormat.GenericDefault)
        End Using
    End Sub
    Private Sub ComboBox1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBox1.DrawItem
        e.DrawBackground()
        e.Graphics.DrawString(ComboBox1.Items(e.Index), e.Font, Brushes.Black, 60, e.Bounds.Y, StringFormat.GenericDefault)
        Dim _pen As New Pen(Brushes.Black, 1)
        ' The item index is assigned straight to DashStyle; index 2 draws a Dot sample, matching
        ' the item text "Dot".
        _pen.DashStyle = e.Index
        e.Graphics.DrawLine(_pen, 2, e.Bounds.Y + 7, e.Bounds.X + 55, e.Bounds.Y + 7)
        _pen.Dispose()
    End Sub
    Private Sub Panel1_Click(sender As Object, e As System.EventArgs) Handles panel_farba_kruznice.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            panel_farba_kruznice.BackColor = ColorDialog1.Color
            Form1.ZMEN_PREMENNU_FARBA_KRUZNICE_VLOZENIE(ColorDialog1.Color)
            Form1.KRESLIC()
        End If
        ' This runs even if the dialog was cancelled, so NOVY_KRUH always reflects the panel's
        ' current colour.
        obnov()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Form1.zmen_premennu_formular_vloz_kruh_do_bodu(False)
        ' Closing also fires FormClosing and FormClosed, which redraw again and reset the flag.
        Me.Close()
        Form1.KRESLIC()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' This is the same logic as obnov. With indices 1 and 4 selected, the array has length 2
        ' and holds points 1 and 4. With nothing selected, ReDim to -1 gives an empty array, the
        ' Length >= 1 block is skipped, and NOVY_KRUH keeps its previous contents.
        ReDim Preserve BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE(ListBox1.SelectedItems.Count - 1)
        For j = 0 To BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE.Length - 1
            BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE(j) = BODY_PRE_VKLADANIE_KRUZNIC(ListBox1.SelectedIndices(j))
        Next
        If BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE Is Nothing Then Exit Sub
        If BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE.Length = -1 Then Exit Sub
        If BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE.Length >= 1 Then
            ReDim Preserve NOVY_KRUH(ListBox1.SelectedItems.Count - 1)
            For i = 0 To BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE.Length - 1

                NOVY_KRUH(i).nazov = TextBox_nazov_obluku.Text
                NOVY_KRUH(i).X = BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE(i).X
                NOVY_KRUH(i).Y = BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE(i).Y
                NOVY_KRUH(i).Polomer = NumericUpDown_polomer.Value
                ' The start angle is stored negated, so 30 in the control becomes -30.
                NOVY_KRUH(i).START_UHOL = NumericUpDown_start_uhol.Value * -1
                NOVY_KRUH(i).rozstupovy_uhol = NumericUpDown_rozstup_uhol.Value

                NOVY_KRUH(i).farba_ciary = panel_farba_kruznice.BackColor
                ' The combo holds enum names, so the selected text is parsed back to its DashStyle
                ' value.
                NOVY_KRUH(i).typ_ciary = System.Enum.Parse(GetType(System.Drawing.Drawing2D.DashStyle), ComboBox1.SelectedItem)

                NOVY_KRUH(i).hrubka_ciary = NumericUpDown_hrubka_ciary.Value

            Next
            Form1.ZAPIS_BODY_KRUZNICE(NOVY_KRUH)
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The selection count guards both the insert and the history entry, because NOVY_KRUH may
        ' still hold entries from an earlier selection after everything is deselected.
        If ListBox1.SelectedItems.Count > 0 Then Form1.VLOZ_KRUZNICU_X_Y(NOVY_KRUH)
        Form1.zmen_premennu_formular_vloz_kruh_do_bodu(False)
        If ListBox1.SelectedItems.Count > 0 Then Form1.PROCEDURA_VYTVOR_HYSTORIU("Oblúk do bodu")
        Me.Close()
        Form1.KRESLIC()
    End Sub

    Private Sub panel_farba_kruznice_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles panel_farba_kruznice.Paint


    End Sub

    Private Sub NumericUpDown_polomer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_polomer.ValueChanged
        obnov()
    End Sub
    ''' <summary>
    ''' Rebuilds the selected points and NOVY_KRUH from the current control values and sends them to
    ''' Form1.ZAPIS_BODY_KRUZNICE. Nothing is sent when no point is selected.
    ''' </summary>
    Public Sub obnov()
        ReDim Preserve BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE(ListBox1.SelectedItems.Count - 1)
        For j = 0 To BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE.Length - 1
            BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE(j) = BODY_PRE_VKLADANIE_KRUZNIC(ListBox1.SelectedIndices(j))
        Next
        If BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE Is Nothing Then Exit Sub
        If BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE.Length = -1 Then Exit Sub
        If BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE.Length >= 1 Then
            ' The array is resized to the number of selected points; Preserve keeps earlier
            ' entries, but each field is overwritten in the loop below.
            ReDim Preserve NOVY_KRUH(ListBox1.SelectedItems.Count - 1)
            For i = 0 To BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE.Length - 1

                NOVY_KRUH(i).nazov = TextBox_nazov_obluku.Text
                NOVY_KRUH(i).X = BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE(i).X
                NOVY_KRUH(i).Y = BODY_PRE_VKLADANIE_KRUZNIC_VYBRANE(i).Y
                NOVY_KRUH(i).Polomer = NumericUpDown_polomer.Value
                NOVY_KRUH(i).START_UHOL = NumericUpDown_start_uhol.Value * -1
                NOVY_KRUH(i).rozstupovy_uhol = NumericUpDown_rozstup_uhol.Value

                NOVY_KRUH(i).farba_ciary = panel_farba_kruznice.BackColor
                NOVY_KRUH(i).typ_ciary = System.Enum.Parse(GetType(System.Drawing.Drawing2D.DashStyle), ComboBox1.SelectedItem)

                NOVY_KRUH(i).hrubka_ciary = NumericUpDown_hrubka_ciary.Value

            Next
            Form1.ZAPIS_BODY_KRUZNICE(NOVY_KRUH)
        End If
    End Sub

    Private Sub NumericUpDown_start_uhol_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_start_uhol.ValueChanged
        obnov()
    End Sub

    Private Sub NumericUpDown_rozstup_uhol_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_rozstup_uhol.ValueChanged
        obnov()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        obnov()
    End Sub

    Private Sub NumericUpDown_hrubka_ciary_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_hrubka_ciary.ValueChanged
        obnov()
    End Sub

    Private Sub Form5_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Every way of closing passes through here, so Form1's flag is reset even when the
        ' window's close box is used.
        Form1.zmen_premennu_formular_vloz_kruh_do_bodu(False)
        Form1.KRESLIC()
    End Sub
    
    Private Sub Form5_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        
        ' A redraw happens here and again in FormClosed, so a close redraws at least twice.
        Form1.KRESLIC()
    End Sub
    
    Private Sub TextBox_nazov_obluku_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_nazov_obluku.TextChanged
        obnov()
    End Sub
    Private Sub NumericUpDown_polomer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_polomer.KeyPress
        ' Assigning to e only rebinds the local parameter, so any effect on the key press comes
        ' from what the Form1 routine does to the event object itself.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_start_uhol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_start_uhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_rozstup_uhol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_rozstup_uhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_hrubka_ciary_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_hrubka_ciary.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub TextBox_nazov_obluku_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_nazov_obluku.KeyPress
        ' Text input goes through Form1's textbox routine rather than the numeric one used for the
        ' NumericUpDown controls.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub
End Class
