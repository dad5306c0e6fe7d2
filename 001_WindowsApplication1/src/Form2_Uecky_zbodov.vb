''' <summary>
''' A dialog that builds a chain of segments from entries chosen out of a loaded list and hands the
''' segments to Form1, first as a live preview and then for good on confirm. BODY_NACITANE fills
''' ListBox1. The user copies entries into ListBox2, whose rows stay index-aligned with
''' BODY_DO_LIST_BOXU and can be removed or moved up and down. Every such edit ends in
''' PROCEDURA_OBNOVENIA, which rebuilds NOVE_USECKY_PRE_VLOZENIE from consecutive entry pairs and
''' redraws Form1. Button1 commits the segments and Button2 discards them; both reset all arrays
''' through vynulovanie_formulara and close.
''' </summary>
Public Class Form2_Uecky_zbodov

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Source entries, index-aligned with ListBox1 rows; ListBox1_DrawItem reads the entry at
    ''' e.Index for its colour and coordinates.
    ''' </summary>
    Public BODY_NACITANE() As Form1.B
    ''' <summary>
    ''' Chosen entries in chain order, kept index-aligned with ListBox2 rows; each neighbouring pair
    ''' becomes one segment.
    ''' </summary>
    Public BODY_DO_LIST_BOXU() As Form1.B
    Public BODY_DO_LIST_BOXU_Z() As Form1.B
    ''' <summary>
    ''' Segments derived from BODY_DO_LIST_BOXU, one fewer than the chosen entries, rebuilt by
    ''' PROCEDURA_OBNOVENIA after every list edit.
    ''' </summary>
    Public NOVE_USECKY_PRE_VLOZENIE() As Form1.USECKA

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' DataSource is cleared before Items.Clear because a list box's Items cannot be changed
        ' while it is data-bound.
        ListBox1.SelectedIndex = -1
        ListBox1.DataSource = Nothing
        ListBox1.Items.Clear()

        ListBox2.SelectedIndex = -1
        ListBox2.DataSource = Nothing
        ListBox2.Items.Clear()

        ' Sends the panel's current colour to Form1 so the preview starts with it.
        Form1.zmen_premennu_farba_vloz_usecku(panel_farba_ciary.BackColor)

        ' If this changes the value, ValueChanged fires and pushes the thickness back to Form1
        ' with a redraw.
        NumericUpDown_Hrubka_ciary.Value = Form1.VLOZ_HRUBKU_USECKY

        ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        ComboBox1.Items.Clear()
        ' GetNames returns the DashStyle names in value order, and dropping only Custom keeps each
        ' combo index equal to its enum value; ComboBox1_DrawItem relies on this.
        For Each polozka As String In System.Enum.GetNames(GetType(System.Drawing.Drawing2D.DashStyle))
            If Not polozka = "Custom" Then ComboBox1.Items.Add(polozka)
        Next
        ' Selecting index 0 raises SelectedIndexChanged, which sends that style to Form1 and
        ' redraws.
        ComboBox1.SelectedIndex = 0

        Form1.VRAT_BODY()
        ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        ListBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed

        ' BODY_NACITANE must already be filled when Form1.VRAT_BODY returns, since its Length is
        ' read here; VKLADAJ is the public way to fill it.
        For i = 0 To BODY_NACITANE.Length - 1
            ListBox1.Items.Add(BODY_NACITANE(i).Popis)
        Next

    End Sub


    ''' <summary>
    ''' Copies the source points into BODY_NACITANE, indices 0 to POSLEDNY_INDEX: 4 gives five
    ''' slots, so X needs at least five elements.
    ''' </summary>
    Public Sub VKLADAJ(ByVal POSLEDNY_INDEX As Integer, ByVal X() As Form1.B)

        ' ReDim Preserve sets the length to POSLEDNY_INDEX + 1; any old contents are then
        ' overwritten by the loop.
        ReDim Preserve BODY_NACITANE(POSLEDNY_INDEX)

        For i = 0 To BODY_NACITANE.Length - 1
            BODY_NACITANE(i) = X(i)
            BODY_NACITANE(i).Popis = X(i).Popis
            BODY_NACITANE(i).FARBA = X(i).FARBA
            BODY_NACITANE(i).X = X(i).X
            BODY_NACITANE(i).Y = X(i).Y
        Next

    End Sub

    ''' <summary>
    ''' Commit: stamps every segment with the current name, style, thickness, colour, a fresh
    ''' Form1-generated ID and KOTVA False, hands the array to Form1 and records a history step.
    ''' With no segments it only shows a message, but the form is still reset and closed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'ZATVAR SA

        If NOVE_USECKY_PRE_VLOZENIE Is Nothing Then
            MsgBox("prazdne1")

        Else
            If NOVE_USECKY_PRE_VLOZENIE.Length = 0 Then
                MsgBox("prazdne2")
            Else

                For i = 0 To NOVE_USECKY_PRE_VLOZENIE.Length - 1
                    NOVE_USECKY_PRE_VLOZENIE(i).Nazov = textbox_nazov_prvku.Text
                    ' SelectedItem holds the style name, and Enum.Parse turns it back into the
                    ' DashStyle value that is stored as an Integer.
                    NOVE_USECKY_PRE_VLOZENIE(i).Typ_Ciary = CInt(System.Enum.Parse(GetType(System.Drawing.Drawing2D.DashStyle), ComboBox1.SelectedItem))
                    NOVE_USECKY_PRE_VLOZENIE(i).Hrubka_Ciary = System.Convert.ToInt32(NumericUpDown_Hrubka_ciary.Value)
                    NOVE_USECKY_PRE_VLOZENIE(i).FARBA = panel_farba_ciary.BackColor
                    NOVE_USECKY_PRE_VLOZENIE(i).ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
                    NOVE_USECKY_PRE_VLOZENIE(i).KOTVA = False

                Next

                Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(NOVE_USECKY_PRE_VLOZENIE)
                Form1.PROCEDURA_VYTVOR_HYSTORIU("Priamki z bodov")

            End If
        End If


        ' The reset empties Form1.USECKA_VLOZENIE, so the preview disappears before the final
        ' redraw.
        Me.vynulovanie_formulara()

        Me.Close()

        Form1.KRESLIC()

    End Sub

    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        e.DrawBackground()
        ' Only R, G and B are passed, so the swatch is always drawn opaque whatever alpha FARBA
        ' has.
        Using stetec As New SolidBrush(Color.FromArgb(BODY_NACITANE(e.Index).FARBA.R, BODY_NACITANE(e.Index).FARBA.G, BODY_NACITANE(e.Index).FARBA.B))
            e.Graphics.FillRectangle(stetec, 5, e.Bounds.Y + 3, 10, 10)
        End Using
        e.Graphics.DrawString(ListBox1.Items(e.Index).ToString, e.Font, Brushes.Black, 20, e.Bounds.Y, StringFormat.GenericDefault)

        ' The label starts at x 20, and the coordinates sit in fixed columns at x 150 and x 200.
        e.Graphics.DrawString("X=:" & BODY_NACITANE(e.Index).X.ToString, e.Font, Brushes.Black, 150, e.Bounds.Y, StringFormat.GenericDefault)
        e.Graphics.DrawString("Y=:" & BODY_NACITANE(e.Index).Y.ToString, e.Font, Brushes.Black, 200, e.Bounds.Y, StringFormat.GenericDefault)

    End Sub

    ''' <summary>
    ''' Appends the selected ListBox1 entry to the chain. The same entry may be added more than
    ''' once.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlacidlo_pridaj.Click

        If ListBox1.SelectedIndex = -1 Then
        Else
            ' The array is grown to the current row count plus one before the row is added, so the
            ' new slot index equals the old count. With 2 rows it is resized to (2), slot 2 is
            ' filled, and then the third row is added.
            ReDim Preserve BODY_DO_LIST_BOXU(ListBox2.Items.Count)
            BODY_DO_LIST_BOXU(ListBox2.Items.Count) = BODY_NACITANE(ListBox1.SelectedIndex)
            ListBox2.Items.Add(BODY_NACITANE(ListBox1.SelectedIndex).Popis)
            ListBox1.Refresh()

        End If

        ' Runs even when nothing was selected, so the preview is recomputed after every click.
        Me.PROCEDURA_OBNOVENIA()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ListBox1.Refresh()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub

    Private Sub ListBox2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox2.DrawItem

        e.DrawBackground()
        ' BODY_DO_LIST_BOXU must hold an entry for every ListBox2 row, or this index read fails.
        Using stetec As New SolidBrush(Color.FromArgb(BODY_DO_LIST_BOXU(e.Index).FARBA.R, BODY_DO_LIST_BOXU(e.Index).FARBA.G, BODY_DO_LIST_BOXU(e.Index).FARBA.B))
            e.Graphics.FillRectangle(stetec, 5, e.Bounds.Y + 3, 10, 10)
        End Using
        e.Graphics.DrawString(ListBox2.Items(e.Index).ToString, e.Font, Brushes.Black, 20, e.Bounds.Y, StringFormat.GenericDefault)
        e.Graphics.DrawString("X=:" & BODY_DO_LIST_BOXU(e.Index).X.ToString, e.Font, Brushes.Black, 150, e.Bounds.Y, StringFormat.GenericDefault)
        e.Graphics.DrawString("Y=:" & BODY_DO_LIST_BOXU(e.Index).Y.ToString, e.Font, Brushes.Black, 200, e.Bounds.Y, StringFormat.GenericDefault)


    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Removes the selected ListBox2 row. It beeps when there is no array, when the array is empty,
    ''' or when nothing is selected.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlacidlo_odstran.Click

        ' Odstráň vybraný prvok

        If BODY_DO_LIST_BOXU Is Nothing Then
            System.Media.SystemSounds.Beep.Play()

        Else
            If BODY_DO_LIST_BOXU.Length = 1 Then
                If ListBox2.SelectedIndex = -1 Then
                    System.Media.SystemSounds.Beep.Play()

                Else
                    If ListBox2.SelectedIndex = 0 Then
                        ListBox2.Items.RemoveAt(0)
                        ' ReDim to (-1) leaves an empty array rather than Nothing, so the next
                        ' click takes the Length = 0 branch.
                        ReDim Preserve BODY_DO_LIST_BOXU(-1)
                    End If
                End If

            Else
                If BODY_DO_LIST_BOXU.Length = 0 Then
                    System.Media.SystemSounds.Beep.Play()

                Else
                    If BODY_DO_LIST_BOXU.Length > 1 Then
                        If ListBox2.SelectedIndex = -1 Then
                            System.Media.SystemSounds.Beep.Play()

                        Else

                            If ListBox2.SelectedIndex = ListBox2.SelectedIndex Then
                            Me.odstran_prvok_s_indexom(ListBox2.SelectedIndex)



                            Else

                            End If

                        End If

                    Else


                    End If


                End If


            End If
        End If

        Me.PROCEDURA_OBNOVENIA()

    End Sub

    ''' <summary>
    ''' Removes entry n by copying the FARBA, Popis, X and Y fields of each later entry one slot
    ''' down, then dropping the last slot. For entries A, B, C and n = 0: slot 0 gets B, slot 1 gets
    ''' C, then the array shrinks to [B, C].
    ''' </summary>
    Public Sub odstran_prvok_s_indexom(ByVal n As Integer)
        Dim NN As Integer
        Dim C As Integer

        NN = BODY_DO_LIST_BOXU.Length - 1
        For i = n To NN
            ' Removing the last entry needs no shifting: the array shrinks, that row goes, and the
            ' new last row is selected.
            If BODY_DO_LIST_BOXU.Length - 1 = n Then
                ReDim Preserve BODY_DO_LIST_BOXU(NN - 1)
                ListBox2.Items.RemoveAt(i)
                ListBox2.SetSelected(ListBox2.Items.Count - 1, True)
                Exit Sub
            End If

            If BODY_DO_LIST_BOXU.Length >= n Then

                If i = NN Then


                    ReDim Preserve BODY_DO_LIST_BOXU(NN - 1)
                    ' The row removed here is NN - 1 rather than n, so every remaining row's text
                    ' is rewritten from the shifted array to make ListBox2 mirror it again.
                    ListBox2.Items.RemoveAt(NN - 1)
                    For C = 0 To BODY_DO_LIST_BOXU.Length - 1
                        ListBox2.Items.Item(C) = BODY_DO_LIST_BOXU(C).Popis
                    Next
                    ListBox2.SetSelected(n, True)
                    Exit Sub
                Else
                    BODY_DO_LIST_BOXU(i).FARBA = BODY_DO_LIST_BOXU(i + 1).FARBA
                    BODY_DO_LIST_BOXU(i).Popis = BODY_DO_LIST_BOXU(i + 1).Popis
                    BODY_DO_LIST_BOXU(i).X = BODY_DO_LIST_BOXU(i + 1).X
                    BODY_DO_LIST_BOXU(i).Y = BODY_DO_LIST_BOXU(i + 1).Y

                End If
            End If
        Next



    End Sub


    ''' <summary>
    ''' Swaps the selected entry with the one above it, in both the array and ListBox2. It beeps
    ''' when nothing or the first row is selected.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlacidlo_hore.Click

        If ListBox2.SelectedIndex > ListBox2.Items.Count Then
            Exit Sub
        Else
            Dim k As Form1.B
            Dim p As Integer
            Dim n As Object

            If ListBox2.SelectedIndex = -1 Then
                System.Media.SystemSounds.Beep.Play()

            Else
                If ListBox2.SelectedIndex = 0 Then
                    System.Media.SystemSounds.Beep.Play()

                Else


                    If ListBox2.SelectedIndex > 0 Then

                        p = ListBox2.SelectedIndex
                        k = BODY_DO_LIST_BOXU(ListBox2.SelectedIndex - 1)
                        BODY_DO_LIST_BOXU(ListBox2.SelectedIndex - 1) = BODY_DO_LIST_BOXU(ListBox2.SelectedIndex)
                        BODY_DO_LIST_BOXU(ListBox2.SelectedIndex) = k

                        n = ListBox2.Items.Item(ListBox2.SelectedIndex - 1)
                        ' With rows A, B, C and C selected (p = 2): B is removed, giving A, C, and
                        ' is reinserted at 2, giving A, C, B, which matches the swapped array.
                        ListBox2.Items.RemoveAt(ListBox2.SelectedIndex - 1)
                        ListBox2.Items.Insert(p, n)
                        ListBox2.Refresh()

                    End If
                End If
            End If
        End If

        Me.PROCEDURA_OBNOVENIA()

    End Sub

    ''' <summary>
    ''' Swaps the selected entry with the one below it. It beeps on no selection or on the last row.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlacidlo_dole.Click

        If ListBox2.SelectedIndex > ListBox2.Items.Count Then
            Exit Sub
        Else
            Dim k As Form1.B
            Dim p As Integer
            Dim n As Object

            If ListBox2.SelectedIndex = -1 Then
                System.Media.SystemSounds.Beep.Play()


            Else
                If ListBox2.SelectedIndex = ListBox2.Items.Count - 1 Then
                    System.Media.SystemSounds.Beep.Play()

                Else
                    If ListBox2.SelectedIndex < ListBox2.Items.Count Then


                        p = ListBox2.SelectedIndex
                        k = BODY_DO_LIST_BOXU(ListBox2.SelectedIndex + 1)
                        BODY_DO_LIST_BOXU(ListBox2.SelectedIndex + 1) = BODY_DO_LIST_BOXU(ListBox2.SelectedIndex)
                        BODY_DO_LIST_BOXU(ListBox2.SelectedIndex) = k

                        n = ListBox2.Items.Item(ListBox2.SelectedIndex + 1)
                        ' With rows A, B, C and A selected (p = 0): B is removed, giving A, C, and
                        ' is reinserted at 0, giving B, A, C.
                        ListBox2.Items.RemoveAt(ListBox2.SelectedIndex + 1)
                        ListBox2.Items.Insert(p, n)
                        ListBox2.Refresh()
                    End If
                End If
            End If
        End If

        Me.PROCEDURA_OBNOVENIA()

    End Sub

    Private Sub Button4_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Draws the style name at x 60 and a sample line to its left. The combo index is used directly
    ''' as the pen's DashStyle, which works because of the order set up in Load.
    ''' </summary>
    Private Sub ComboBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem
        e.DrawBackground()
        e.Graphics.DrawString(ComboBox1.Items.Item(e.Index), e.Font, Brushes.Black, 60, e.Bounds.Y, StringFormat.GenericDefault)

        Dim F As New Pen(Brushes.Black, 1)
        F.DashStyle = e.Index
        e.Graphics.DrawLine(F, 2, e.Bounds.Y + 7, e.Bounds.X + 55, e.Bounds.Y + 7)
        F.Dispose()

    End Sub

    ''' <summary>
    ''' Live preview: the chosen style goes to Form1 immediately, before the user commits.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Form1.VLOZ_TYP_CIARY(CInt(System.Enum.Parse(GetType(System.Drawing.Drawing2D.DashStyle), ComboBox1.SelectedItem)))
        Form1.KRESLIC()

    End Sub

    Private Sub panel_farba_ciary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panel_farba_ciary.Click

        ' The colour only changes when the dialog returns OK; cancelling keeps the panel and Form1
        ' as they were.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            panel_farba_ciary.BackColor = ColorDialog1.Color
            Form1.zmen_premennu_farba_vloz_usecku(ColorDialog1.Color)

            Form1.KRESLIC()
        End If

    End Sub

    Private Sub NumericUpDown_Hrubka_ciary_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Hrubka_ciary.ValueChanged

        Form1.VLOZ_HRUBKU_USECKY_DO_FORM1(System.Convert.ToInt32(NumericUpDown_Hrubka_ciary.Value))
        Form1.KRESLIC()

    End Sub

    ''' <summary>
    ''' Turns N chosen entries into N - 1 segments, with segment i running from entry i to entry i +
    ''' 1. With fewer than two entries, both this form's and Form1's segment arrays are emptied.
    ''' </summary>
    Public Sub PROCEDURA_OBNOVENIA()

        If Me.BODY_DO_LIST_BOXU Is Nothing Then
            ReDim Preserve Form1.USECKA_VLOZENIE(-1)
            ReDim Preserve NOVE_USECKY_PRE_VLOZENIE(-1)

        Else
            If Me.BODY_DO_LIST_BOXU.Length = 0 Then
                ReDim Preserve NOVE_USECKY_PRE_VLOZENIE(-1)
                ReDim Preserve Form1.USECKA_VLOZENIE(-1)

            Else
                If BODY_DO_LIST_BOXU.Length = 1 Then
                    ReDim Preserve Form1.USECKA_VLOZENIE(-1)
                    ReDim Preserve NOVE_USECKY_PRE_VLOZENIE(-1)
                Else

                    If BODY_DO_LIST_BOXU.Length >= 1 Then

                        ' For three entries A, B, C this resizes to (1), giving two segments: A to
                        ' B and B to C.
                        ReDim Preserve NOVE_USECKY_PRE_VLOZENIE(BODY_DO_LIST_BOXU.Length - 2)
                        For i = 0 To NOVE_USECKY_PRE_VLOZENIE.Length - 1
                            NOVE_USECKY_PRE_VLOZENIE(i).X1 = BODY_DO_LIST_BOXU(i).X
                            NOVE_USECKY_PRE_VLOZENIE(i).Y1 = BODY_DO_LIST_BOXU(i).Y
                            NOVE_USECKY_PRE_VLOZENIE(i).X2 = BODY_DO_LIST_BOXU(i + 1).X
                            NOVE_USECKY_PRE_VLOZENIE(i).Y2 = BODY_DO_LIST_BOXU(i + 1).Y
                            ' Name, style, thickness and colour are copied on every rebuild, so
                            ' the preview always uses the current settings.
                            NOVE_USECKY_PRE_VLOZENIE(i).Nazov = textbox_nazov_prvku.Text
                            NOVE_USECKY_PRE_VLOZENIE(i).Typ_Ciary = CInt(System.Enum.Parse(GetType(System.Drawing.Drawing2D.DashStyle), ComboBox1.SelectedItem))
                            NOVE_USECKY_PRE_VLOZENIE(i).Hrubka_Ciary = System.Convert.ToInt32(NumericUpDown_Hrubka_ciary.Value)
                            NOVE_USECKY_PRE_VLOZENIE(i).FARBA = panel_farba_ciary.BackColor
                        Next

                        Form1.VLOZ_BODY_USECKY(NOVE_USECKY_PRE_VLOZENIE)

                    Else
                    End If

                End If

            End If


        End If

        Form1.KRESLIC()

    End Sub

    ''' <summary>
    ''' Returns the form to its empty state and clears Form1's preview array. Arrays are set to zero
    ''' length rather than Nothing, so later Length checks see 0.
    ''' </summary>
    Public Sub vynulovanie_formulara()

        'VRÁTIME POMOCNÚ PREMENÚ NA FALSE
        Form1.zmen_premennu_formular_aktivny_usecka()

        ReDim Form1.USECKA_VLOZENIE(-1)

        ListBox1.DataSource = Nothing
        ListBox1.Items.Clear()

        ListBox2.DataSource = Nothing
        'vynulovanie
        ListBox2.Items.Clear()

        ReDim Preserve BODY_NACITANE(-1)
        ReDim Preserve BODY_DO_LIST_BOXU(-1)
        ReDim Preserve BODY_DO_LIST_BOXU_Z(-1)

        ReDim Preserve NOVE_USECKY_PRE_VLOZENIE(-1)


    End Sub

    ''' <summary>
    ''' Cancel: discards the chain without handing anything to Form1 for keeping.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.vynulovanie_formulara()
        Form1.KRESLIC()
        Me.Close()
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Runs on every close, including the title-bar button, so the flag call and the clearing of
    ''' the preview happen there as well.
    ''' </summary>
    Private Sub Form2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.zmen_premennu_formular_aktivny_usecka()
        ReDim Form1.USECKA_VLOZENIE(-1)
        Form1.KRESLIC()

    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' A double-click does the same as the add button: it appends the selected entry and rebuilds
    ''' the segments.
    ''' </summary>
    Private Sub ListBox1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDoubleClick

        If ListBox1.SelectedIndex = -1 Then
        Else
            ReDim Preserve BODY_DO_LIST_BOXU(ListBox2.Items.Count)
            BODY_DO_LIST_BOXU(ListBox2.Items.Count) = BODY_NACITANE(ListBox1.SelectedIndex)
            ListBox2.Items.Add(BODY_NACITANE(ListBox1.SelectedIndex).Popis)
            ListBox1.Refresh()

        End If

        Me.PROCEDURA_OBNOVENIA()
    End Sub

    Private Sub NumericUpDown_Hrubka_ciary_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_Hrubka_ciary.KeyPress
        ' Key filtering is delegated to a Form1 helper that receives this event's arguments.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub


    Private Sub textbox_nazov_prvku_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textbox_nazov_prvku.KeyPress
        ' Name input keys go through Form1's text-box filter.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub
End Class
