' A dialog for editing one line style: its name, color, width and dash style. On Shown it takes
' Form1.REFERENCNA_CIARA into tc_form_typ_ciary and fills the controls from it. Each control
' change writes into that field and redraws a preview on Panel2 through KRESLIC_TYP_CIARY. OK
' stores the edited value back to Form1.REFERENCNA_CIARA and builds its icon; Cancel only closes.
' Closing always clears Form1's "form shown" flag and calls Form1.ZRUS_VSETKY_INSTRUKCIE.
Imports System.Drawing.Drawing2D

Public Class Form_TYP_CIARY
    ''' <summary>
    ''' Working value that the controls edit; Form1 receives it only in the OK handler.
    ''' </summary>
    Dim tc_form_typ_ciary As Form1.TYP_CIARY
    Private Sub Form_TYP_CIARY_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ComboBox1.DrawMode = DrawMode.OwnerDrawFixed
        ComboBox1.Items.Clear()

        Dim liv_styl As String

        ' GetNames returns names in enum value order, and Custom is the last value, so skipping it
        ' makes each list index equal its DashStyle value (Solid is 0, DashDotDot is 4).
        For Each liv_styl In System.Enum.GetNames(GetType(System.Drawing.Drawing2D.DashStyle))
            If liv_styl <> "Custom" Then
                ComboBox1.Items.Add(liv_styl)
            End If
        Next

        ' This fires SelectedIndexChanged before Shown has loaded the shared line, so the field
        ' briefly gets Solid and a preview is drawn; Shown then overwrites both.
        ComboBox1.SelectedIndex = 0


    End Sub
    Public Sub PREKLAD_TYP_CIARY()
        Me.Text = Form1.PREKLAD_TYP_CIARY
        Label_name.Text = Form1.PREKLAD_TYP_CIARY_LABEL_NAZOV
        Label_color.Text = Form1.PREKLAD_TYP_CIARY_LABEL_FARBA
        Label_typ_ciary.Text = Form1.PREKLAD_TYP_CIARY_LABEL_TYP_CIARY
        Label_hrubka_ciary.Text = Form1.PREKLAD_TYP_CIARY_LABEL_HRUBKA_CIARY
        Button_zrusit.Text = Form1.PREKLAD_TYP_CIARY_BUTTON_ZRUSIT
        Button_ok.Text = Form1.PREKLAD_TYP_CIARY_BUTTON_OK
    End Sub
    Public Sub KRESLIC_TYP_CIARY(ByVal X As Form1.TYP_CIARY)

        ' Drawing off-screen first and copying the finished 150x150 image keeps the panel from
        ' showing partial frames. Output drawn via CreateGraphics is not kept when the panel
        ' repaints.
        Dim liv_bitmapa As New Bitmap(150, 150)
        Dim liv_grafika As Graphics

        liv_grafika = Graphics.FromImage(liv_bitmapa)

        liv_grafika.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim liv_farba_brush As New SolidBrush(Form1.FARBA_POZADIA)
        ' Clears the preview to Form1's background color so the earlier preview does not show
        ' through.
        liv_grafika.FillRectangle(liv_farba_brush, 0, 0, 150, 150)
        liv_farba_brush.Dispose()

        Dim liv_pen_ciary As New Pen(X.FARBA, X.HRUBKA)
        liv_pen_ciary.DashStyle = X.STYL

        liv_grafika.DrawRectangle(liv_pen_ciary, 10, 10, 50, 50)
        liv_grafika.DrawEllipse(liv_pen_ciary, 20, 20, 100, 100)
        liv_grafika.DrawLine(liv_pen_ciary, 135, 20, 135, 135)
        liv_pen_ciary.Dispose()

        Using liv_grafika_panel As Graphics = Panel2.CreateGraphics()
            liv_grafika_panel.DrawImage(liv_bitmapa, 0, 0)
        End Using

        liv_bitmapa.Dispose()
        liv_grafika.Dispose()

    End Sub
    Private Sub Form_TYP_CIARY_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        tc_form_typ_ciary = Form1.REFERENCNA_CIARA

        Panel1.BackColor = tc_form_typ_ciary.FARBA
        TextBox1.Text = tc_form_typ_ciary.NAZOV
        ' Setting Value raises ValueChanged, which redraws; the width must lie within the
        ' control's Minimum and Maximum or the assignment throws.
        NumericUpDown1.Value = tc_form_typ_ciary.HRUBKA

        Dim liv_index_styl As DashStyle = tc_form_typ_ciary.STYL
        ' Works only because list index equals enum value. A Custom style has no list entry, so
        ' its value would be outside the valid index range.
        ComboBox1.SelectedIndex = CInt(liv_index_styl)
        KRESLIC_TYP_CIARY(tc_form_typ_ciary)
    End Sub


    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        tc_form_typ_ciary.HRUBKA = Convert.ToInt32(NumericUpDown1.Value)
        KRESLIC_TYP_CIARY(tc_form_typ_ciary)
    End Sub

    Private Sub ComboBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem
        e.DrawBackground()
        ' Item name starts at x=60, leaving room for the dash sample drawn from x=2 to 55 at
        ' mid-row (Y+7).
        e.Graphics.DrawString(CStr(ComboBox1.Items(e.Index)), e.Font, Brushes.Black, 60, e.Bounds.Y, System.Drawing.StringFormat.GenericDefault)
        Dim liv_pen_ciary As New Pen(Brushes.Black, 1)
        ' Same index-to-DashStyle equivalence as in the Load list.
        liv_pen_ciary.DashStyle = CType(e.Index, DashStyle)
        e.Graphics.DrawLine(liv_pen_ciary, 2, e.Bounds.Y + 7, e.Bounds.X + 55, e.Bounds.Y + 7)
        liv_pen_ciary.Dispose()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Converts the selected name back to its DashStyle value, e.g. "Dot" gives 2.
        tc_form_typ_ciary.STYL = CType(CInt(System.Enum.Parse(GetType(DashStyle), CStr(ComboBox1.SelectedItem))), DashStyle)
        KRESLIC_TYP_CIARY(tc_form_typ_ciary)
    End Sub

    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            tc_form_typ_ciary.FARBA = ColorDialog1.Color
            Panel1.BackColor = tc_form_typ_ciary.FARBA
        End If
        ' Redraws whether or not a color was chosen.
        KRESLIC_TYP_CIARY(tc_form_typ_ciary)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        tc_form_typ_ciary.NAZOV = TextBox1.Text
        Form1.REFERENCNA_CIARA = tc_form_typ_ciary
        Form1.PROCEDURA_VYTVOR_IKONU_CIARY(tc_form_typ_ciary)


        If Form1.SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD.Length - 1 > -1 Or Form1.SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA.Length - 1 > -1 Or Form1.SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA.Length - 1 > -1 Then

        End If

        Me.Close()

    End Sub
    Private Sub NumericUpDown1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown1.KeyPress

        ' Keystroke filtering for the width box is delegated to the shared Form1 helper.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub Form_TYP_CIARY_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for both OK and Cancel, so Form1 learns the dialog is gone either way.
        Form1.REFERENCNA_CIARA_FORMULAR_ZOBRAZENY = False
    End Sub

    Private Sub Form_TYP_CIARY_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()

    End Sub

End Class
