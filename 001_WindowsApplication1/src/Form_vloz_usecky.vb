Imports System.Drawing.Drawing2D 'kvôli použitiu System.Drawing.Drawing2D.DashStyle

Public Class Form_vloz_usecky


    Private USECKY_NACITANE() As Form1.USECKA 'tu si ulozim vsetky nacitane priamky z listu
    Private USECKY_VYSELEKTOVANE() As Form1.USECKA 'tu si ulozím selektované priamky. Iba v lokálnom vyhotovení. Po kliknutí na okno sa pošlú do formu 1, kde sa nastavia na vyselektované formom 1.

    Private INDEX_VYSELEKTOVANE() As Integer 'narozdiel od vyssie uvedenych obsahuje tato premena poradie vyselektovanych indexov. t.j. bude obsahovat INDEXY vyselektovanych priamok, v takom poradi v akom boli vyselektované. ked budem vkladat napr. 3 priamky, tak sa musim riadit podla korektneho poradia.(kvoli pripade zachytenia priesecnika ked napr. 3 priamky tvoria vrchol, potom zalezi na poradi ktoru z nich vkladam ako prvu atď.

    Private Sub Form_vloz_usecky_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Form1.VRAT_STAV_FORMULARU_USECKA_VLOZENIE(True) 'indikuje otvorenie formu
        ListBox1.SelectedIndex = -1 ' To deselect anything previously selected
        ' Items cannot be changed while DataSource is set, so it is detached before Clear and Add.
        ListBox1.DataSource = Nothing 'odpojim zdroj dat od komponentu
        ListBox1.Items.Clear() 'vycistim data v komponente
        ListBox1.DrawMode = DrawMode.OwnerDrawFixed 'nastavim drawmode na vlatsne kreslenie

        Form1.NACITAJ_PRIAMKY() 'potrebujem dostat a zobrazit vsetky priamky
        ' USECKY_NACITANE must already be set through ZAPIS here. List item i stands for
        ' USECKY_NACITANE(i), and DrawItem and both selection handlers index the array with the
        ' list index.
        For i = 0 To USECKY_NACITANE.Length - 1
            ListBox1.Items.Add(USECKY_NACITANE(i).Nazov) 'pridam len reťazce, vlastne kreslenie RGB až v draw_item_listbox. pre vlastne kreslenie nemôžeam použihedatasource.
        Next i

        panel_farba_kruznice.BackColor = Form1.VRAT_FARBU_SELEKTOVANIE_USECIEK()
        ' The value must lie within the control's range (Minimum 1, default Maximum 100), or
        ' setting it throws.
        NumericUpDown_hrubka_ciary.Value = Form1.VRAT_HRUBKU_CIARY_SELEKTOVANIE_USECIEK()
        ComboBox1.DrawMode = DrawMode.OwnerDrawFixed 'nastavim drawmode na vlatsne kreslenie
        ComboBox1.Items.Clear()
        For Each item As String In System.Enum.GetNames(GetType(DashStyle)) 'nastavim si do listov boxu aj lociu, medzeru .... 
            If item <> "Custom" Then
                ComboBox1.Items.Add(item)
            End If
        Next
        ' Combo index equals the DashStyle value only because names are added in enum order and
        ' Custom, the last value, is skipped. Adding or reordering items breaks this cast and the
        ' one in ComboBox1_DrawItem.
        ComboBox1.SelectedIndex = CInt(Form1.VRAT_TYP_CIARY_SELEKTOVANIE_USECIEK()) 'nastavim aktualnu hodnotu 

    End Sub


    Public Sub ZAPIS(ByVal x() As Form1.USECKA)
        USECKY_NACITANE = x
    End Sub


    ''' <summary>
    ''' Rows are 14 px high (ItemHeight), so the 10x10 colour square at Y+3 fits inside the row. The
    ''' coordinate columns sit 100 px apart, from 150 to 450.
    ''' </summary>
    Private Sub ListBox1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        e.DrawBackground() 'vybersiem default pozadie
        If e.Index < 0 Then Return
        Using stetec As New SolidBrush(Color.FromArgb(USECKY_NACITANE(e.Index).FARBA.R, USECKY_NACITANE(e.Index).FARBA.G, USECKY_NACITANE(e.Index).FARBA.B)), pismo As New Font("Courier New", 8)
        e.Graphics.FillRectangle( _
        stetec, _
        5, _
        e.Bounds.Y + 3, 10, 10)
        e.Graphics.DrawString(ListBox1.Items(e.Index).ToString(), pismo, Brushes.Black, 20, e.Bounds.Y, StringFormat.GenericDefault) 'mierne posuniem od OKRAJA kvoli 5-timu pixelu pri kreslení vyššie 10x10 štvorček
        e.Graphics.DrawString("X1=:" + USECKY_NACITANE(e.Index).X1.ToString(), pismo, Brushes.Black, 150, e.Bounds.Y, StringFormat.GenericDefault)
        e.Graphics.DrawString("Y1=:" + USECKY_NACITANE(e.Index).Y1.ToString(), pismo, Brushes.Black, 250, e.Bounds.Y, StringFormat.GenericDefault)
        e.Graphics.DrawString("X2=:" + USECKY_NACITANE(e.Index).X2.ToString(), pismo, Brushes.Black, 350, e.Bounds.Y, StringFormat.GenericDefault)
        e.Graphics.DrawString("Y2=:" + USECKY_NACITANE(e.Index).Y2.ToString(), pismo, Brushes.Black, 450, e.Bounds.Y, StringFormat.GenericDefault)
        End Using
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click 'tlacidlo ok. na stlacenie sa vložia čiary a uzavrie sa form_vloz_usecky

        ' With nothing selected, Count - 1 is -1, which gives an empty array rather than Nothing,
        ' so the loop is skipped and empty arrays are passed on.
        ReDim Preserve USECKY_VYSELEKTOVANE(ListBox1.SelectedItems.Count - 1) 'pouzijem casnu premennu aby som mohol pouzit selected items
        ReDim Preserve INDEX_VYSELEKTOVANE(ListBox1.SelectedItems.Count - 1)

        For i = 0 To ListBox1.SelectedItems.Count - 1 'pre kazdy prvok vo vykre žile menu polozku
            USECKY_VYSELEKTOVANE(i) = USECKY_NACITANE(ListBox1.SelectedIndices(i)) 'priradim hodnotu
            ' INDEX_VYSELEKTOVANE(i) and USECKY_VYSELEKTOVANE(i) come from the same
            ' SelectedIndices entry, so both arrays stay paired position by position.
            INDEX_VYSELEKTOVANE(i) = ListBox1.SelectedIndices(i)
        Next

        ' Segments and their indices go to the radius form only when it is open. Otherwise the
        ' selection lives only in Form1.
        If Form1.formular_vlozenie_radiusu_medzi_usecky = True Then
            ' Indexy idu prve: pridanie riadkov do zoznamu ho hned prekresli a DrawItem cita aj indexy.
            Form8_r_medzi_priamkami.PREBER_UNDEXI_Z_FORM_VLOZ_USECKY(INDEX_VYSELEKTOVANE)
            Form8_r_medzi_priamkami.PREBER_USECKY_Z_FORM_VLOZ_USECKY(USECKY_VYSELEKTOVANE)
        End If
        PROCEDURA_VYNULUJ()


        Form1.ZAPIS_STAV_FORMULARU_SELEKTOVANIE_USECIEK(False) 'ze form je zatvoreny.
        ' Close runs FormClosing and FormClosed, which redraw Form1 before PROCEDURA_OBNOVENIA is
        ' called.
        Me.Close() 'zavriem okno
        Form8_r_medzi_priamkami.PROCEDURA_OBNOVENIA()

    End Sub

    Private Sub ComboBox1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem
        e.DrawBackground()
        e.Graphics.DrawString(CStr(ComboBox1.Items(e.Index)), e.Font, Brushes.Black, 60, e.Bounds.Y, StringFormat.GenericDefault)
        Dim pen As New Pen(Brushes.Black, 1.0F)
        ' The item index is used directly as the DashStyle, so item 0 draws Solid, 1 Dash, and so
        ' on.
        pen.DashStyle = CType(e.Index, DashStyle)
        e.Graphics.DrawLine(pen, 2, _
         e.Bounds.Y + 7, _
         e.Bounds.X + 55, _
         e.Bounds.Y + 7)
        pen.Dispose()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

        ' Every selection change sends the whole current selection to Form1, so the main drawing
        ' highlights it at once.
        ReDim Preserve USECKY_VYSELEKTOVANE(ListBox1.SelectedItems.Count - 1) 'pouzijem casnu premennu aby som mohol pouzit selected items
        For i = 0 To ListBox1.SelectedItems.Count - 1 'pre kazdy prvok vo vykre žile menu polozku
            USECKY_VYSELEKTOVANE(i) = USECKY_NACITANE(ListBox1.SelectedIndices(i)) 'priradim hodnotu

        Next
        Form1.ZAPIS_VYSELEKTOVANE_USECKY(USECKY_VYSELEKTOVANE)


    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click

    End Sub

    Private Sub NumericUpDown_hrubka_ciary_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_hrubka_ciary.ValueChanged
        Form1.ZAPIS_HRUBKU_CIARY_SELEKTOVANIE_USECIEK(Convert.ToInt32(NumericUpDown_hrubka_ciary.Value))
        Form1.KRESLIC()
    End Sub

    Private Sub panel_farba_kruznice_Click(sender As Object, e As EventArgs) Handles panel_farba_kruznice.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            panel_farba_kruznice.BackColor = ColorDialog1.Color
            Form1.ZAPIS_FARBU_CIARY_SELEKTOVANIE_USECIEK(ColorDialog1.Color)
            Form1.KRESLIC()
        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Form1.ZAPIS_TYP_CIARY_SELEKTOVANIE_USECIEK(CType(CInt(System.Enum.Parse(GetType(DashStyle), CStr(ComboBox1.SelectedItem))), DashStyle))
        Form1.KRESLIC()
    End Sub

    Private Sub Form_vloz_usecky_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZAPIS_STAV_FORMULARU_SELEKTOVANIE_USECIEK(False) 'ze form je zatvoreny.
        Form1.KRESLIC()

    End Sub

    Private Sub Form_vloz_usecky_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.KRESLIC()
    End Sub

    Sub PROCEDURA_VYNULUJ()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

    Private Sub NumericUpDown_hrubka_ciary_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_hrubka_ciary.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

End Class
