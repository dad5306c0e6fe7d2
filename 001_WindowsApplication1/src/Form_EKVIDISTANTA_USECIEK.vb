' Lets the user pick which loaded segments get offset lines from Form1.EKVIDISTANTA_USECKY_AB/BA,
' in which direction, and with what offset, line width, dash style, colour and name. Form1 holds
' all these settings; every control writes its value straight into Form1 and then calls
' Form1.KRESLIC to redraw the preview. Each change to an AKTIVNY flag or direction ends in
' procedura_spracuj_vybrane, which rebuilds the active subset and hands it to Form1. Button1 turns
' that subset into USECKA lines, passes them to Form1, records history and closes. Load sets
' Form1's open-form flag and the close paths clear it.
Imports System.Drawing.Drawing2D
Public Class Form_EKVIDISTANTA_USECIEK
    ''' <summary>
    ''' All segments shown in ListBox1, kept in step with its items by index; the list, checkboxes
    ''' and draw code read and write entries by ListBox1.SelectedIndex or e.Index.
    ''' </summary>
    Public EKVIDISTATA_USECKY_NACITANE() As Form1.USECKA_ROZSIRENA_O_NORMALU
    ''' <summary>
    ''' Active subset of EKVIDISTATA_USECKY_NACITANE, rebuilt by procedura_spracuj_vybrane and read
    ''' by Button1 and Button5.
    ''' </summary>
    Public EKVIDISTATA_USECKY_VYSELEKTOVANE() As Form1.USECKA_ROZSIRENA_O_NORMALU
    ''' <summary>
    ''' Lines built by Button1, one for each enabled direction of each active segment.
    ''' </summary>
    Public EKVIDISTANTA_USECKY_PRE_VLOZENIE() As Form1.USECKA
    Private Sub Form_EKVIDISTANTA_USECIEK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is set before anything else, so Form1 knows this dialog is open while the
        ' handlers fired below redraw.
        Form1.ZMEN_PREMENNU_FORMULAR_EKVIDISTANTA_USEKCY(True)


        ListBox1.SelectedIndex = -1
        ListBox1.DataSource = Nothing
        ListBox1.Items.Clear()


        ComboBox1.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
        ComboBox1.Items.Clear()

        Dim sa As String
        ' GetNames returns the DashStyle names in value order, and dropping the last one, Custom,
        ' keeps each item index equal to its enum value, which ComboBox1_DrawItem relies on.
        For Each sa In System.Enum.GetNames(GetType(System.Drawing.Drawing2D.DashStyle))
            If sa <> "Custom" Then
                ComboBox1.Items.Add(sa)
            End If
        Next
        ' This fires ComboBox1_SelectedIndexChanged, so Form1 starts with the first style, Solid.
        ComboBox1.SelectedIndex = 0




        Form1.NACITAJ_PRIAMKY_PRE_EKVIISTANTU_DO_RoSIRENYCH_USECIEK()


        ListBox1.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
        ' EKVIDISTATA_USECKY_NACITANE must be filled by this point; ZAPIS_ROZSIRENE is the public
        ' setter for it.
        For i = 0 To EKVIDISTATA_USECKY_NACITANE.Length - 1

            ListBox1.Items.Add(EKVIDISTATA_USECKY_NACITANE(i).Nazov)

        Next
        ' Selecting the first row fires SelectedIndexChanged, which copies that segment's
        ' directions into the checkboxes.
        ListBox1.SelectedIndex = 0

        panel_ekv_ku_priamke.BackColor = Form1.farba_ekvidistanty_usecky_pre_vlozenie
        ' Assigning these values raises their ValueChanged handlers when the value differs, which
        ' write the same value back into Form1 and redraw.
        NumericUpDown_hrubka_ciary.Value = Form1.ekvidistanta_usecky_hrubka_ciary
        NumericUpDown_odsadenie.Value = Form1.ekvidistanta_usecky_odsadenie

        TextBox_nazov_ekv_usecky.Text = Form1.ekvidistanta_usecky_nazov


        Return


    End Sub

    Private Sub NumericUpDown_hrubka_ciary_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_hrubka_ciary.ValueChanged
        ' The new width goes to Form1 first, so the redraw uses it.
        Form1.ZMEN_HRUBKU_CIARY_EKVIDISTANTA_USECKA(NumericUpDown_hrubka_ciary.Value)

        Form1.KRESLIC()


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The flag is cleared before Close; Close then raises FormClosing and FormClosed, which
        ' redraw again.
        Form1.ZMEN_PREMENNU_FORMULAR_EKVIDISTANTA_USEKCY(False)
        Me.Close()

        Form1.KRESLIC()

        Return
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' ReDim to upper bound -1 leaves an empty array, so each click starts a fresh result list.
        ReDim Preserve EKVIDISTANTA_USECKY_PRE_VLOZENIE(-1)
        For Each x In EKVIDISTATA_USECKY_VYSELEKTOVANE
            ' AB uses EKVIDISTANTA_USECKY_AB and BA uses EKVIDISTANTA_USECKY_BA. A segment yields 0, 1 or 2 lines, e.g. three active
            ' segments, two with both directions and one with AB only, give 5 lines.
            If x.NORMALA.SMER_A = True Then

                ' Each new line is appended by growing the array one slot and writing to its last
                ' index; the offset is read from NumericUpDown_odsadenie at click time.
                If EKVIDISTANTA_USECKY_PRE_VLOZENIE.Length = 0 Then

                    ReDim Preserve EKVIDISTANTA_USECKY_PRE_VLOZENIE(0)
                    EKVIDISTANTA_USECKY_PRE_VLOZENIE(0) = Form1.EKVIDISTANTA_USECKY_AB(x.X1, x.Y1, x.X2, x.Y2, NumericUpDown_odsadenie.Value)
                Else
                    If EKVIDISTANTA_USECKY_PRE_VLOZENIE Is Nothing Then
                        ReDim Preserve EKVIDISTANTA_USECKY_PRE_VLOZENIE(0)
                        EKVIDISTANTA_USECKY_PRE_VLOZENIE(0) = Form1.EKVIDISTANTA_USECKY_AB(x.X1, x.Y1, x.X2, x.Y2, NumericUpDown_odsadenie.Value)
                    Else
                        If EKVIDISTANTA_USECKY_PRE_VLOZENIE.Length > 0 Then
                            ReDim Preserve EKVIDISTANTA_USECKY_PRE_VLOZENIE(EKVIDISTANTA_USECKY_PRE_VLOZENIE.Length)
                            EKVIDISTANTA_USECKY_PRE_VLOZENIE(EKVIDISTANTA_USECKY_PRE_VLOZENIE.Length - 1) = Form1.EKVIDISTANTA_USECKY_AB(x.X1, x.Y1, x.X2, x.Y2, NumericUpDown_odsadenie.Value)
                        Else

                        End If
                    End If
                End If




            End If
            If x.NORMALA.SMER_B = True Then
                If EKVIDISTANTA_USECKY_PRE_VLOZENIE.Length = 0 Then

                    ReDim Preserve EKVIDISTANTA_USECKY_PRE_VLOZENIE(0)
                    EKVIDISTANTA_USECKY_PRE_VLOZENIE(0) = Form1.EKVIDISTANTA_USECKY_BA(x.X1, x.Y1, x.X2, x.Y2, NumericUpDown_odsadenie.Value)
                Else
                    If EKVIDISTANTA_USECKY_PRE_VLOZENIE Is Nothing Then
                        ReDim Preserve EKVIDISTANTA_USECKY_PRE_VLOZENIE(0)
                        EKVIDISTANTA_USECKY_PRE_VLOZENIE(0) = Form1.EKVIDISTANTA_USECKY_BA(x.X1, x.Y1, x.X2, x.Y2, NumericUpDown_odsadenie.Value)
                    Else
                        If EKVIDISTANTA_USECKY_PRE_VLOZENIE.Length > 0 Then
                            ReDim Preserve EKVIDISTANTA_USECKY_PRE_VLOZENIE(EKVIDISTANTA_USECKY_PRE_VLOZENIE.Length)
                            EKVIDISTANTA_USECKY_PRE_VLOZENIE(EKVIDISTANTA_USECKY_PRE_VLOZENIE.Length - 1) = Form1.EKVIDISTANTA_USECKY_BA(x.X1, x.Y1, x.X2, x.Y2, NumericUpDown_odsadenie.Value)
                        Else

                        End If
                    End If
                End If


            End If
        Next


        ' An empty result means no active segment had any direction enabled.
        If EKVIDISTANTA_USECKY_PRE_VLOZENIE Is Nothing Then
            MsgBox("Niesu vybrané žiadne prvky!!!")

        ElseIf EKVIDISTANTA_USECKY_PRE_VLOZENIE.Length = 0 Then
            MsgBox("Nie je vybraná žiadna ekvidištanta!")




        Else
            ' Only a non-empty result reaches Form1, and the history entry is recorded after the
            ' lines are added.
            Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(EKVIDISTANTA_USECKY_PRE_VLOZENIE)

            Form1.PROCEDURA_VYTVOR_HYSTORIU("Ekvidistanta priamok")
            Form1.ZMEN_PREMENNU_FORMULAR_EKVIDISTANTA_USEKCY(False)
            Me.Close()

            Form1.KRESLIC()
        End If



    End Sub
    Public Sub ZAPIS_ROZSIRENE(ByVal x() As Form1.USECKA_ROZSIRENA_O_NORMALU)
        ' The caller's array is stored as is, so edits to AKTIVNY and NORMALA made through this
        ' form act on it.
        EKVIDISTATA_USECKY_NACITANE = x
        Return
    End Sub


    ''' <summary>
    ''' Each row shows a 10×7 colour swatch at x=5, the name at x=20, X1, Y1, X2 and Y2 at x=150,
    ''' 230, 310 and 390, the direction tags at 480, and a red and yellow dot at 575 for an active
    ''' segment.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem

        e.DrawBackground()
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' Only R, G and B are taken, so the swatch is always opaque whatever alpha FARBA has.
        Using b As New SolidBrush(Color.FromArgb(EKVIDISTATA_USECKY_NACITANE(e.Index).FARBA.R, EKVIDISTATA_USECKY_NACITANE(e.Index).FARBA.G, EKVIDISTATA_USECKY_NACITANE(e.Index).FARBA.B))
            e.Graphics.FillRectangle(b, 5, e.Bounds.Y + 3, 10, 7)
        End Using


        e.Graphics.DrawString(ListBox1.Items(e.Index).ToString, e.Font, Brushes.Black, 20, e.Bounds.Y, StringFormat.GenericDefault)
        Using f As New Font("Courier New", 8)
            e.Graphics.DrawString("X1=:" & EKVIDISTATA_USECKY_NACITANE(e.Index).X1.ToString, f, Brushes.Black, 150, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("Y1=:" & EKVIDISTATA_USECKY_NACITANE(e.Index).Y1.ToString, f, Brushes.Black, 230, e.Bounds.Y, StringFormat.GenericDefault)

            e.Graphics.DrawString("X2=:" & EKVIDISTATA_USECKY_NACITANE(e.Index).X2.ToString, f, Brushes.Black, 310, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("Y2=:" & EKVIDISTATA_USECKY_NACITANE(e.Index).Y2.ToString, f, Brushes.Black, 390, e.Bounds.Y, StringFormat.GenericDefault)

            e.Graphics.DrawString(vrat_smer(EKVIDISTATA_USECKY_NACITANE(e.Index)), f, Brushes.Black, 480, e.Bounds.Y, StringFormat.GenericDefault)
        End Using

        ' A focused row gets a double red frame drawn over the row width.
        If (e.State And DrawItemState.Focus) <> 0 Then
            e.Graphics.DrawRectangle(Pens.Red, 1, e.Bounds.Y + 1, 590, 10)
            e.Graphics.DrawRectangle(Pens.DarkRed, 0, e.Bounds.Y, 592, 12)


        End If

        If EKVIDISTATA_USECKY_NACITANE(e.Index).AKTIVNY = True Then
            e.Graphics.FillEllipse(Brushes.Red, 575, e.Bounds.Y + 1, 10, 10)
            e.Graphics.FillEllipse(Brushes.Yellow, 577, e.Bounds.Y + 3, 6, 6)

        End If

    End Sub
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex = -1 Then
            Return
        End If

        ' Setting Checked raises the CheckedChanged handlers, which write the same flag back into
        ' the entry and refresh the list.
        If EKVIDISTATA_USECKY_NACITANE(ListBox1.SelectedIndex).NORMALA.SMER_A = True Then
            CheckBoxAB.Checked = True
        Else
            CheckBoxAB.Checked = False
        End If

        If EKVIDISTATA_USECKY_NACITANE(ListBox1.SelectedIndex).NORMALA.SMER_B = True Then
            CheckBoxBA.Checked = True
        Else
            CheckBoxBA.Checked = False
        End If
        procedura_spracuj_vybrane()

    End Sub
    ''' <summary>
    ''' Builds a fixed-width tag so the list columns line up; for example, AB off and BA on gives "
    ''' [    ] [ BA ] ".
    ''' </summary>
    Public Function vrat_smer(ByVal x As Form1.USECKA_ROZSIRENA_O_NORMALU) As String
        Dim AB, BA As String

        If x.NORMALA.SMER_A = True Then
            AB = "[ AB ]"
        Else
            AB = "[    ]"


        End If
        If x.NORMALA.SMER_B = True Then
            BA = "[ BA ]"
        Else
            BA = "[    ]"


        End If

        Return " " & AB & " " & BA & " "

    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Toggles the selected row's AKTIVNY flag, then repaints so the active dot updates.
        oznac_alebo_odznac(ListBox1.SelectedIndex)

        ListBox1.Refresh()
        procedura_spracuj_vybrane()


    End Sub
    ''' <summary>
    ''' Flips AKTIVNY for the entry at index x and rebuilds the active subset, which also redraws
    ''' the preview.
    ''' </summary>
    Public Sub oznac_alebo_odznac(ByVal x As Integer)
        Dim ka As Boolean = EKVIDISTATA_USECKY_NACITANE(x).AKTIVNY
        Dim kam As Boolean = True
        If ka = True Then
            kam = False
        Else
            kam = True

        End If

        EKVIDISTATA_USECKY_NACITANE(x).AKTIVNY = kam
        procedura_spracuj_vybrane()

        Return
    End Sub

    ''' <summary>
    ''' A double-click toggles the same way as Button3.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        oznac_alebo_odznac(ListBox1.SelectedIndex)

        ListBox1.Refresh()
        procedura_spracuj_vybrane()

    End Sub

    Private Sub ListBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick


    End Sub

    Private Sub CheckBoxAB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAB.CheckedChanged
        ' With no row selected there is no entry to update.
        If ListBox1.SelectedIndex = -1 Then
            Return
        End If

        If CheckBoxAB.Checked = True Then
            ' The checkbox writes into NORMALA of the selected entry; Button1 reads SMER_A to
            ' decide whether an AB line is made.
            EKVIDISTATA_USECKY_NACITANE(ListBox1.SelectedIndex).NORMALA.SMER_A = True
        Else
            EKVIDISTATA_USECKY_NACITANE(ListBox1.SelectedIndex).NORMALA.SMER_A = False
        End If
        ListBox1.Refresh()
        procedura_spracuj_vybrane()


    End Sub


    Private Sub CheckBoxBA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBA.CheckedChanged
        ' Same as CheckBoxAB, but for SMER_B and the BA line.
        If ListBox1.SelectedIndex = -1 Then
            Return
        End If

        If CheckBoxBA.Checked = True Then
            EKVIDISTATA_USECKY_NACITANE(ListBox1.SelectedIndex).NORMALA.SMER_B = True
        Else
            EKVIDISTATA_USECKY_NACITANE(ListBox1.SelectedIndex).NORMALA.SMER_B = False
        End If
        ListBox1.Refresh()
        procedura_spracuj_vybrane()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Collects the entries whose AKTIVNY flag is set, in list order, growing the array one slot
    ''' each time. For example, with four entries where the 2nd and 4th are active, the result holds
    ''' those two with indices 0 and 1. The subset then goes to Form1 and the view is redrawn.
    ''' </summary>
    Public Sub procedura_spracuj_vybrane()
        If EKVIDISTATA_USECKY_NACITANE Is Nothing Then

            Return
        End If


        ' Starts from an empty array; with no active entry it stays at length 0 and that empty
        ' array is what goes to Form1.
        ReDim Preserve EKVIDISTATA_USECKY_VYSELEKTOVANE(-1)
        Dim ka As Integer = 0
        For Each x In EKVIDISTATA_USECKY_NACITANE
            If x.AKTIVNY = True Then
                ka += 1

                ReDim Preserve EKVIDISTATA_USECKY_VYSELEKTOVANE(ka - 1)

                EKVIDISTATA_USECKY_VYSELEKTOVANE(ka - 1) = x

            End If
        Next
        If EKVIDISTATA_USECKY_VYSELEKTOVANE.Length = -1 Or EKVIDISTATA_USECKY_VYSELEKTOVANE Is Nothing Then

            ReDim Preserve Form1.ekvidistanta_vybrane_usecky(-1)

            Return
        End If

        Form1.ZAPIS_VYBRANE_USECKY_EKVIDISTANTY(EKVIDISTATA_USECKY_VYSELEKTOVANE)

        Form1.KRESLIC()


    End Sub

    Private Sub NumericUpDown_polomer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_odsadenie.ValueChanged


        ' Form1 gets the new offset before the subset is resent, so the preview redraw uses it.
        Form1.EKVIDISTANTE_USECKY_ZMEN_ODSADENIE(NumericUpDown_odsadenie.Value)

        procedura_spracuj_vybrane()


    End Sub

    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Click
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Shows the name of each active segment, one message box at a time.
        For n = 0 To EKVIDISTATA_USECKY_VYSELEKTOVANE.Length - 1

            MsgBox(EKVIDISTATA_USECKY_VYSELEKTOVANE(n).Nazov)
        Next
    End Sub

    Private Sub Form_EKVIDISTANTA_USECIEK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the open-form flag on every close path, including closing from the title bar.
        Form1.ZMEN_PREMENNU_FORMULAR_EKVIDISTANTA_USEKCY(False)
        Form1.KRESLIC()
    End Sub

    Private Sub Form_EKVIDISTANTA_USECIEK_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.KRESLIC()

    End Sub


    Private Sub panel_farba_kruznice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panel_ekv_ku_priamke.Click


        ' Only an OK result changes the colour; a cancelled dialog leaves panel and Form1
        ' unchanged.
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            panel_ekv_ku_priamke.BackColor = ColorDialog1.Color
            Form1.ZMEN_PREMENNU_FARBA_EKVIDISTANTY(ColorDialog1.Color)

            ' Resending the subset redraws the preview in the new colour.
            procedura_spracuj_vybrane()

        End If


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Resets every segment to both directions and inactive, then refills the list from the
        ' array so names and indices stay in step.
        ListBox1.Items.Clear()

        For q = 0 To EKVIDISTATA_USECKY_NACITANE.Length - 1
            EKVIDISTATA_USECKY_NACITANE(q).NORMALA.SMER_A = True
            EKVIDISTATA_USECKY_NACITANE(q).NORMALA.SMER_B = True
            EKVIDISTATA_USECKY_NACITANE(q).AKTIVNY = False
            ListBox1.Items.Add(EKVIDISTATA_USECKY_NACITANE(q).Nazov)
        Next
        ' Reselecting row 0 resyncs the checkboxes with the reset flags.
        ListBox1.SelectedIndex = 0
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' The item text is a DashStyle name, so Enum.Parse turns it back into the enum value; for
        ' example "Dot" gives DashStyle.Dot.
        Form1.ekvidistanta_typ_ciary_prevezmi(System.Enum.Parse(GetType(System.Drawing.Drawing2D.DashStyle), ComboBox1.SelectedItem))


        Form1.KRESLIC()

        Return
    End Sub
    Private Sub ComboBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem


        e.DrawBackground()
        ' The name is drawn at x=60, to the right of a sample line that runs from x=2 to about
        ' x=55.
        e.Graphics.DrawString(ComboBox1.Items(e.Index), e.Font, Brushes.Black, 60, e.Bounds.Y, StringFormat.GenericDefault)

        Dim p As Pen = New Pen(Brushes.Black, 1)
        ' Assigning the index as the style works because items follow the enum order; for example
        ' index 2 is Dot.
        p.DashStyle = e.Index

        e.Graphics.DrawLine(p, 2, e.Bounds.Y + 7, e.Bounds.X + 55, e.Bounds.Y + 7)
        p.Dispose()

    End Sub

    Private Sub panel_farba_kruznice_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panel_ekv_ku_priamke.Paint


    End Sub

    Private Sub TextBox_nazov_ekv_usecky_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_nazov_ekv_usecky.TextChanged
        ' The name is stored in Form1 on each keystroke, with no other processing here.
        Form1.ekvidistanta_usecky_nazov = TextBox_nazov_ekv_usecky.Text
    End Sub

    Private Sub NumericUpDown_odsadenie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_odsadenie.KeyPress
        ' Key presses go through Form1's shared filter for numeric fields.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_hrubka_ciary_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_hrubka_ciary.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub TextBox_nazov_ekv_usecky_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_ekv_usecky.KeyPress
        ' Text box key presses go through Form1's separate filter for text boxes.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub
End Class
