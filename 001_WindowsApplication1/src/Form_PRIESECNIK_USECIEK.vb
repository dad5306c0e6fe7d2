''' <summary>
''' Dialog that lists line segments held by Form1, finds where the selected segments meet, and
''' either inserts those points or replaces two segments with trimmed pieces.
''' VKLADAJ_USECKY_PRE_PRIESECNIK fills the segment array that Load and DrawItem read. Every
''' selection or variant change reruns PROCEDURA_REFRESH_PRIESECNIK, which rebuilds the selected,
''' point and trimmed arrays and hands them to Form1. Button1 commits whatever the last refresh
''' produced and adds one history entry. Closing the form through FormClosed clears Form1's
''' active-dialog flag and redraws. The radio buttons and Form1's stored mode flag are kept in step
''' in both directions.
''' </summary>
Public Class Form_PRIESECNIK_USECIEK

    ''' <summary>
    ''' All segments offered to the user; index i here must match item i of ListBox1, because
    ''' DrawItem and the refresh look segments up by list index.
    ''' </summary>
    Dim PRIESECNIK_USECKY_NACITANE() As Form1.USECKA
    ''' <summary>
    ''' Selected segments in ascending list-index order, rebuilt from scratch on every refresh.
    ''' </summary>
    Dim PRIESECNIK_USECKY_VYBRANE() As Form1.USECKA
    ''' <summary>
    ''' Points found by the last refresh, one per compared pair that was not skipped; Button1 reads
    ''' it to commit.
    ''' </summary>
    Dim PRIESECNIKY() As Form1.B
    ''' <summary>
    ''' Two trimmed pieces when exactly one point was found, otherwise empty; element k belongs to
    ''' the k-th selected segment.
    ''' </summary>
    Dim PRIESECNIKY_USECKY_STRIHANE() As Form1.USECKA
    ''' <summary>
    ''' Trim layout chosen by tlacitko_inak, always kept in 0..7.
    ''' </summary>
    Dim PRIESECNIK_VARIANTA As Integer = 0

    Private Sub Form_PRIESECNIK_USECIEK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Form1's point colour starts as the panel's design-time colour, so the swatch and the
        ' stored value agree before the user picks one.
        Call Form1.ZMEN_PREMENNU_FARBA_PRIESECNIKU(panel_farba_priesecniku.BackColor)
        Call Form1.ZMEN_PREMENNU_FORM_AKTIVNY_PRIESECNIK(True)
        ' The radio state mirrors Form1's stored mode; setting Checked raises the CheckedChanged
        ' handlers below, which write the same value back.
        If Form1.NACITAJ_PREMENNU_TYP_PRIESECNIKU() = True Then
            RadioButton_vloz_body.Checked = True
        Else
            RadioButton_ostrihat_usecky.Checked = True
        End If
        ' Selection, data source and items are all reset so the items added below start at index
        ' 0, in step with PRIESECNIK_USECKY_NACITANE.
        ListBox1.SelectedIndex = -1
        ListBox1.DataSource = Nothing
        ListBox1.Items.Clear()
        ' By the time the loop below runs, PRIESECNIK_USECKY_NACITANE must be set;
        ' VKLADAJ_USECKY_PRE_PRIESECNIK is the shown code that sets it, and if the field is still
        ' Nothing, reading Length throws.
        Call Form1.PRIESECNIK_BOD_VKLADAJ_PRIAMKY()
        ' Owner drawing makes ListBox1_DrawItem paint each row, adding the colour swatch and
        ' coordinates to the name.
        ListBox1.DrawMode = DrawMode.OwnerDrawFixed
        For i = 0 To PRIESECNIK_USECKY_NACITANE.Length - 1
            ListBox1.Items.Add(PRIESECNIK_USECKY_NACITANE(i).Nazov)
        Next
    End Sub


    ''' <summary>
    ''' Public entry that supplies the segments to list; every slot is overwritten by the loop, so
    ''' nothing kept by Preserve survives.
    ''' </summary>
    Public Sub VKLADAJ_USECKY_PRE_PRIESECNIK(ByVal POSLEDNY_INDEX As Integer, ByVal X() As Form1.USECKA)
        ' POSLEDNY_INDEX = 2 gives three elements and copies X(0) to X(2), so X must hold at
        ' least POSLEDNY_INDEX + 1 items.
        ReDim Preserve PRIESECNIK_USECKY_NACITANE(0 To POSLEDNY_INDEX)
        For i = 0 To PRIESECNIK_USECKY_NACITANE.Length - 1
            PRIESECNIK_USECKY_NACITANE(i) = X(i)
        Next
    End Sub

    ''' <summary>
    ''' Each row shows a 10x10 swatch at x=5, the name at x=20 and the four end coordinates in fixed
    ''' columns at x=150, 200, 250 and 300, all in 8-point Courier New.
    ''' </summary>
    Private Sub ListBox1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        e.DrawBackground()
        ' The brush is rebuilt from R, G and B only, so the swatch is always opaque whatever alpha
        ' the segment colour has; both brush and font are disposed at End Using.
        Using stetec As New SolidBrush(Color.FromArgb(PRIESECNIK_USECKY_NACITANE(e.Index).FARBA.R, PRIESECNIK_USECKY_NACITANE(e.Index).FARBA.G, PRIESECNIK_USECKY_NACITANE(e.Index).FARBA.B)), pismo As New Font("Courier New", 8)
            e.Graphics.FillRectangle(stetec, 5, e.Bounds.Y + 3, 10, 10)
            e.Graphics.DrawString(ListBox1.Items(e.Index).ToString(), pismo, Brushes.Black, 20, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("X1=:" & PRIESECNIK_USECKY_NACITANE(e.Index).X1.ToString(), pismo, Brushes.Black, 150, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("Y1=:" & PRIESECNIK_USECKY_NACITANE(e.Index).Y1.ToString(), pismo, Brushes.Black, 200, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("X2=:" & PRIESECNIK_USECKY_NACITANE(e.Index).X2.ToString(), pismo, Brushes.Black, 250, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("Y2=:" & PRIESECNIK_USECKY_NACITANE(e.Index).Y2.ToString(), pismo, Brushes.Black, 300, e.Bounds.Y, StringFormat.GenericDefault)
        End Using
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Panel1_Click(sender As Object, e As EventArgs) Handles panel_farba_priesecniku.Click
        ' Only an OK result changes anything; the new colour goes to the panel, which Button1
        ' later reads, to Form1's stored value, and then the drawing is refreshed.
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            panel_farba_priesecniku.BackColor = ColorDialog1.Color
            Call Form1.ZMEN_PREMENNU_FARBA_PRIESECNIKU(ColorDialog1.Color)
            Call Form1.KRESLIC()
        End If
    End Sub

    ''' <summary>
    ''' Trim mode stores False in Form1 and enables tlacitko_inak, the button that cycles trim
    ''' variants.
    ''' </summary>
    Private Sub RadioButton_ostrihat_usecky_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_ostrihat_usecky.CheckedChanged
        If RadioButton_ostrihat_usecky.Checked = True Then
            Call Form1.ZAPIS_PREMENNU_TYP_PRIESECNIKU(False)
            tlacitko_inak.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Point mode stores True and disables variant cycling; the Else branch also writes False
    ''' whenever this button is unchecked.
    ''' </summary>
    Private Sub RadioButton_vloz_body_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_vloz_body.CheckedChanged
        If RadioButton_vloz_body.Checked = True Then
            Call Form1.ZAPIS_PREMENNU_TYP_PRIESECNIKU(True)
            tlacitko_inak.Enabled = False
        Else
            Call Form1.ZAPIS_PREMENNU_TYP_PRIESECNIKU(False)
        End If

    End Sub

    ''' <summary>
    ''' Cycles the variant 0,1,...,7,0 and recomputes at once so Form1 receives the new trimmed
    ''' pieces.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles tlacitko_inak.Click
        If PRIESECNIK_VARIANTA = 7 Then
            PRIESECNIK_VARIANTA = 0
        Else
            PRIESECNIK_VARIANTA = PRIESECNIK_VARIANTA + 1
        End If
        Call PROCEDURA_REFRESH_PRIESECNIK()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Call PROCEDURA_REFRESH_PRIESECNIK()
    End Sub

    ''' <summary>
    ''' Recomputes everything from the current selection; it runs on every selection change and
    ''' variant change, so it must stay free of side effects beyond the arrays and the Form1 calls.
    ''' </summary>
    Public Sub PROCEDURA_REFRESH_PRIESECNIK()
        ReDim Preserve PRIESECNIK_USECKY_VYBRANE(0 To ListBox1.SelectedItems.Count - 1)          '<----- prepis vybrane do pola
        ' SelectedIndices is in ascending order, so PRIESECNIK_USECKY_VYBRANE(0) is always the
        ' selected segment highest in the list.
        For i = 0 To PRIESECNIK_USECKY_VYBRANE.Length - 1
            PRIESECNIK_USECKY_VYBRANE(i) = PRIESECNIK_USECKY_NACITANE(ListBox1.SelectedIndices(i))
        Next
        ' a is the last filled index of PRIESECNIKY; -1 means no points yet.
        Dim a As Integer = -1

        ' Both result arrays become empty (bounds 0 To -1) before the search, so no point or piece
        ' from an earlier selection can remain.
        ReDim Preserve PRIESECNIKY(0 To a)
        ReDim Preserve PRIESECNIKY_USECKY_STRIHANE(0 To -1)

        ' Length - 1 > 0 means at least two segments are selected; with zero or one, the Else
        ' branch clears both results in Form1.
        If PRIESECNIK_USECKY_VYBRANE.Length - 1 > 0 Then                                   '<---- zisti vsetky priesecniky a zapise ich do pola()
            Dim h As Integer = PRIESECNIK_USECKY_VYBRANE.Length - 1
            ' m grows with i, so l runs from i+1 to h and each unordered pair is compared once;
            ' with three selected (h=2) the pairs are (0,1), (0,2) and (1,2), giving at most three
            ' points.
            Dim m As Integer = 1

            For i = 0 To h
                For l = m To h
                    ' Pairs for which ROVNOBEZNOST returns True, with tolerance 0.001, yield no
                    ' point and leave a unchanged.
                    If Form1.ROVNOBEZNOST(PRIESECNIK_USECKY_VYBRANE(i), PRIESECNIK_USECKY_VYBRANE(l), 0.001) = True Then
                    Else
                        a = a + 1
                        ReDim Preserve PRIESECNIKY(0 To a)
                        PRIESECNIKY(a) = Form1.priesecnik(PRIESECNIK_USECKY_VYBRANE(i), PRIESECNIK_USECKY_VYBRANE(l))
                        ' Trimming is built only for a single point, so a second point forces
                        ' point mode and locks the trim option; if every pair is skipped, neither
                        ' branch runs and the Enabled state stays as it was.
                        If PRIESECNIKY.Length >= 2 Then
                            RadioButton_vloz_body.Checked = True
                            RadioButton_ostrihat_usecky.Enabled = False
                        Else
                            RadioButton_ostrihat_usecky.Enabled = True
                        End If
                    End If
                Next
                m = m + 1
            Next
            ' Form1 receives the points even when the array is empty.
            Call Form1.VLOZ_PRIESECNIKY(PRIESECNIKY)

            ' A lays out two pieces around the single point P, with A =
            ' PRIESECNIK_USECKY_VYBRANE(0) and B = PRIESECNIK_USECKY_VYBRANE(1). Variants 0-3 give
            ' A-start or A-end to P, then P to B-start or B-end. Variants 4-5 keep A whole with P
            ' to B-end or B-start. Variants 6-7 keep B's geometry whole with P to A-start or
            ' A-end.
            If PRIESECNIKY.Length = 1 Then                                          '<-- vytvorí pole ostrihu usečiek
                ' Bounds 0 To 1 give exactly two pieces; element 0 always takes A's colour, name,
                ' width and line type, element 1 takes B's.
                ReDim Preserve PRIESECNIKY_USECKY_STRIHANE(0 To 1)

                ' Example: A (0,0)-(10,0), B (5,-5)-(5,5), P = (5,0): piece 0 is (0,0)-(5,0),
                ' piece 1 is (5,0)-(5,-5).
                If PRIESECNIK_VARIANTA = 0 Then
                    PRIESECNIKY_USECKY_STRIHANE(0).X1 = PRIESECNIK_USECKY_VYBRANE(0).X1
                    PRIESECNIKY_USECKY_STRIHANE(0).Y1 = PRIESECNIK_USECKY_VYBRANE(0).Y1
                    PRIESECNIKY_USECKY_STRIHANE(0).X2 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(0).Y2 = PRIESECNIKY(0).Y

                    PRIESECNIKY_USECKY_STRIHANE(1).X1 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(1).Y1 = PRIESECNIKY(0).Y
                    PRIESECNIKY_USECKY_STRIHANE(1).X2 = PRIESECNIK_USECKY_VYBRANE(1).X1
                    PRIESECNIKY_USECKY_STRIHANE(1).Y2 = PRIESECNIK_USECKY_VYBRANE(1).Y1

                    PRIESECNIKY_USECKY_STRIHANE(0).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Typ_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(0).FARBA = PRIESECNIK_USECKY_VYBRANE(0).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(0).Nazov = PRIESECNIK_USECKY_VYBRANE(0).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(0).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(0).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Typ_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).FARBA = PRIESECNIK_USECKY_VYBRANE(1).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(1).Nazov = PRIESECNIK_USECKY_VYBRANE(1).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(1).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Typ_Ciary

                    Call Form1.ZAPIS_OSTRIHANU_USECKU(PRIESECNIKY_USECKY_STRIHANE)
                End If

                ' Same example: piece 0 is (0,0)-(5,0) and piece 1 is (5,0)-(5,5).
                If PRIESECNIK_VARIANTA = 1 Then
                    PRIESECNIKY_USECKY_STRIHANE(0).X1 = PRIESECNIK_USECKY_VYBRANE(0).X1
                    PRIESECNIKY_USECKY_STRIHANE(0).Y1 = PRIESECNIK_USECKY_VYBRANE(0).Y1
                    PRIESECNIKY_USECKY_STRIHANE(0).X2 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(0).Y2 = PRIESECNIKY(0).Y

                    PRIESECNIKY_USECKY_STRIHANE(1).X1 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(1).Y1 = PRIESECNIKY(0).Y
                    PRIESECNIKY_USECKY_STRIHANE(1).X2 = PRIESECNIK_USECKY_VYBRANE(1).X2
                    PRIESECNIKY_USECKY_STRIHANE(1).Y2 = PRIESECNIK_USECKY_VYBRANE(1).Y2

                    PRIESECNIKY_USECKY_STRIHANE(0).FARBA = PRIESECNIK_USECKY_VYBRANE(0).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(0).Nazov = PRIESECNIK_USECKY_VYBRANE(0).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(0).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(0).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Typ_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).FARBA = PRIESECNIK_USECKY_VYBRANE(1).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(1).Nazov = PRIESECNIK_USECKY_VYBRANE(1).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(1).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Typ_Ciary

                    Call Form1.ZAPIS_OSTRIHANU_USECKU(PRIESECNIKY_USECKY_STRIHANE)
                End If

                ' Same example: piece 0 runs from A's end (10,0) to (5,0), and piece 1 is
                ' (5,0)-(5,-5).
                If PRIESECNIK_VARIANTA = 2 Then
                    PRIESECNIKY_USECKY_STRIHANE(0).X1 = PRIESECNIK_USECKY_VYBRANE(0).X2
                    PRIESECNIKY_USECKY_STRIHANE(0).Y1 = PRIESECNIK_USECKY_VYBRANE(0).Y2
                    PRIESECNIKY_USECKY_STRIHANE(0).X2 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(0).Y2 = PRIESECNIKY(0).Y
                    PRIESECNIKY_USECKY_STRIHANE(1).X1 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(1).Y1 = PRIESECNIKY(0).Y
                    PRIESECNIKY_USECKY_STRIHANE(1).X2 = PRIESECNIK_USECKY_VYBRANE(1).X1
                    PRIESECNIKY_USECKY_STRIHANE(1).Y2 = PRIESECNIK_USECKY_VYBRANE(1).Y1
                    PRIESECNIKY_USECKY_STRIHANE(0).FARBA = PRIESECNIK_USECKY_VYBRANE(0).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(0).Nazov = PRIESECNIK_USECKY_VYBRANE(0).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(0).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(0).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Typ_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).FARBA = PRIESECNIK_USECKY_VYBRANE(1).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(1).Nazov = PRIESECNIK_USECKY_VYBRANE(1).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(1).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Typ_Ciary

                    Call Form1.ZAPIS_OSTRIHANU_USECKU(PRIESECNIKY_USECKY_STRIHANE)
                End If

                If PRIESECNIK_VARIANTA = 3 Then
                    PRIESECNIKY_USECKY_STRIHANE(0).X1 = PRIESECNIK_USECKY_VYBRANE(0).X2
                    PRIESECNIKY_USECKY_STRIHANE(0).Y1 = PRIESECNIK_USECKY_VYBRANE(0).Y2
                    PRIESECNIKY_USECKY_STRIHANE(0).X2 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(0).Y2 = PRIESECNIKY(0).Y

                    PRIESECNIKY_USECKY_STRIHANE(1).X1 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(1).Y1 = PRIESECNIKY(0).Y
                    PRIESECNIKY_USECKY_STRIHANE(1).X2 = PRIESECNIK_USECKY_VYBRANE(1).X2
                    PRIESECNIKY_USECKY_STRIHANE(1).Y2 = PRIESECNIK_USECKY_VYBRANE(1).Y2

                    PRIESECNIKY_USECKY_STRIHANE(0).FARBA = PRIESECNIK_USECKY_VYBRANE(0).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(0).Nazov = PRIESECNIK_USECKY_VYBRANE(0).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(0).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(0).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Typ_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).FARBA = PRIESECNIK_USECKY_VYBRANE(1).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(1).Nazov = PRIESECNIK_USECKY_VYBRANE(1).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(1).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Typ_Ciary

                    Call Form1.ZAPIS_OSTRIHANU_USECKU(PRIESECNIKY_USECKY_STRIHANE)
                End If

                ' A is kept whole here, so only the second segment is cut at the point.
                If PRIESECNIK_VARIANTA = 4 Then
                    PRIESECNIKY_USECKY_STRIHANE(0).X1 = PRIESECNIK_USECKY_VYBRANE(0).X1
                    PRIESECNIKY_USECKY_STRIHANE(0).Y1 = PRIESECNIK_USECKY_VYBRANE(0).Y1
                    PRIESECNIKY_USECKY_STRIHANE(0).X2 = PRIESECNIK_USECKY_VYBRANE(0).X2
                    PRIESECNIKY_USECKY_STRIHANE(0).Y2 = PRIESECNIK_USECKY_VYBRANE(0).Y2

                    PRIESECNIKY_USECKY_STRIHANE(1).X1 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(1).Y1 = PRIESECNIKY(0).Y
                    PRIESECNIKY_USECKY_STRIHANE(1).X2 = PRIESECNIK_USECKY_VYBRANE(1).X2
                    PRIESECNIKY_USECKY_STRIHANE(1).Y2 = PRIESECNIK_USECKY_VYBRANE(1).Y2

                    PRIESECNIKY_USECKY_STRIHANE(0).FARBA = PRIESECNIK_USECKY_VYBRANE(0).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(0).Nazov = PRIESECNIK_USECKY_VYBRANE(0).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(0).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(0).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Typ_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).FARBA = PRIESECNIK_USECKY_VYBRANE(1).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(1).Nazov = PRIESECNIK_USECKY_VYBRANE(1).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(1).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Typ_Ciary

                    Call Form1.ZAPIS_OSTRIHANU_USECKU(PRIESECNIKY_USECKY_STRIHANE)
                End If

                If PRIESECNIK_VARIANTA = 5 Then
                    PRIESECNIKY_USECKY_STRIHANE(0).X1 = PRIESECNIK_USECKY_VYBRANE(0).X1
                    PRIESECNIKY_USECKY_STRIHANE(0).Y1 = PRIESECNIK_USECKY_VYBRANE(0).Y1
                    PRIESECNIKY_USECKY_STRIHANE(0).X2 = PRIESECNIK_USECKY_VYBRANE(0).X2
                    PRIESECNIKY_USECKY_STRIHANE(0).Y2 = PRIESECNIK_USECKY_VYBRANE(0).Y2

                    PRIESECNIKY_USECKY_STRIHANE(1).X1 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(1).Y1 = PRIESECNIKY(0).Y
                    PRIESECNIKY_USECKY_STRIHANE(1).X2 = PRIESECNIK_USECKY_VYBRANE(1).X1
                    PRIESECNIKY_USECKY_STRIHANE(1).Y2 = PRIESECNIK_USECKY_VYBRANE(1).Y1

                    PRIESECNIKY_USECKY_STRIHANE(0).FARBA = PRIESECNIK_USECKY_VYBRANE(0).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(0).Nazov = PRIESECNIK_USECKY_VYBRANE(0).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(0).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(0).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Typ_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).FARBA = PRIESECNIK_USECKY_VYBRANE(1).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(1).Nazov = PRIESECNIK_USECKY_VYBRANE(1).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(1).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Typ_Ciary

                    Call Form1.ZAPIS_OSTRIHANU_USECKU(PRIESECNIKY_USECKY_STRIHANE)
                End If

                ' The geometry of piece 0 comes from B while its style still comes from A, since
                ' the style lines below are the same in every variant.
                If PRIESECNIK_VARIANTA = 6 Then
                    PRIESECNIKY_USECKY_STRIHANE(0).X1 = PRIESECNIK_USECKY_VYBRANE(1).X1
                    PRIESECNIKY_USECKY_STRIHANE(0).Y1 = PRIESECNIK_USECKY_VYBRANE(1).Y1
                    PRIESECNIKY_USECKY_STRIHANE(0).X2 = PRIESECNIK_USECKY_VYBRANE(1).X2
                    PRIESECNIKY_USECKY_STRIHANE(0).Y2 = PRIESECNIK_USECKY_VYBRANE(1).Y2

                    PRIESECNIKY_USECKY_STRIHANE(1).X1 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(1).Y1 = PRIESECNIKY(0).Y
                    PRIESECNIKY_USECKY_STRIHANE(1).X2 = PRIESECNIK_USECKY_VYBRANE(0).X1
                    PRIESECNIKY_USECKY_STRIHANE(1).Y2 = PRIESECNIK_USECKY_VYBRANE(0).Y1

                    PRIESECNIKY_USECKY_STRIHANE(0).FARBA = PRIESECNIK_USECKY_VYBRANE(0).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(0).Nazov = PRIESECNIK_USECKY_VYBRANE(0).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(0).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(0).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Typ_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).FARBA = PRIESECNIK_USECKY_VYBRANE(1).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(1).Nazov = PRIESECNIK_USECKY_VYBRANE(1).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(1).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Typ_Ciary

                    Call Form1.ZAPIS_OSTRIHANU_USECKU(PRIESECNIKY_USECKY_STRIHANE)
                End If

                If PRIESECNIK_VARIANTA = 7 Then
                    PRIESECNIKY_USECKY_STRIHANE(0).X1 = PRIESECNIK_USECKY_VYBRANE(1).X1
                    PRIESECNIKY_USECKY_STRIHANE(0).Y1 = PRIESECNIK_USECKY_VYBRANE(1).Y1
                    PRIESECNIKY_USECKY_STRIHANE(0).X2 = PRIESECNIK_USECKY_VYBRANE(1).X2
                    PRIESECNIKY_USECKY_STRIHANE(0).Y2 = PRIESECNIK_USECKY_VYBRANE(1).Y2

                    PRIESECNIKY_USECKY_STRIHANE(1).X1 = PRIESECNIKY(0).X
                    PRIESECNIKY_USECKY_STRIHANE(1).Y1 = PRIESECNIKY(0).Y
                    PRIESECNIKY_USECKY_STRIHANE(1).X2 = PRIESECNIK_USECKY_VYBRANE(0).X2
                    PRIESECNIKY_USECKY_STRIHANE(1).Y2 = PRIESECNIK_USECKY_VYBRANE(0).Y2

                    PRIESECNIKY_USECKY_STRIHANE(0).FARBA = PRIESECNIK_USECKY_VYBRANE(0).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(0).Nazov = PRIESECNIK_USECKY_VYBRANE(0).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(0).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(0).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(0).Typ_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).FARBA = PRIESECNIK_USECKY_VYBRANE(1).FARBA
                    PRIESECNIKY_USECKY_STRIHANE(1).Nazov = PRIESECNIK_USECKY_VYBRANE(1).Nazov
                    PRIESECNIKY_USECKY_STRIHANE(1).Hrubka_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Hrubka_Ciary
                    PRIESECNIKY_USECKY_STRIHANE(1).Typ_Ciary = PRIESECNIK_USECKY_VYBRANE(1).Typ_Ciary

                    Call Form1.ZAPIS_OSTRIHANU_USECKU(PRIESECNIKY_USECKY_STRIHANE)
                End If

            Else
                ' Zero or several points leave no trimmed pieces in Form1, even though the points
                ' themselves were already sent.
                Call Form1.VYNULUJ_OSTRIHANE_USECKY()
            End If
        Else
            Call Form1.VYNULUJ_OSTRIHANE_USECKY()
            Call Form1.VYNULUJ_PRIESECNIK()
        End If
    End Sub

    ''' <summary>
    ''' Cuts the selection down to its first two indices in list order. b starts as two zeros, so
    ''' with fewer than two selected, index 0 ends up selected as well.
    ''' </summary>
    Public Sub PROCEDURA_IBA_DVA_OSTRIHAT()
        Dim a As Integer = -1
        Dim b(1) As Integer
        For Each n In ListBox1.SelectedIndices
            a = a + 1
            If a <= 1 Then
                b(a) = n
            Else
            End If
        Next
        ' Each selection change here raises SelectedIndexChanged, so the refresh runs again for
        ' the reduced selection.
        ListBox1.SelectedItems.Clear()
        For h = 0 To b.Length - 1
            ListBox1.SetSelected(b(h), True)
        Next
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Clearing the selection triggers the refresh with nothing selected, which clears the points
    ''' and trimmed pieces in Form1.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        ListBox1.SelectedItems.Clear()
    End Sub


    ''' <summary>
    ''' Closes without committing; the flag is cleared before closing so that the redraw no longer
    ''' treats this dialog as active.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call Form1.ZMEN_PREMENNU_FORM_AKTIVNY_PRIESECNIK(False)
        Me.Close()
        Call Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Any close, including the window's close box, ends up here, so Form1's active flag is cleared
    ''' on every path that raises FormClosed.
    ''' </summary>
    Private Sub Form_PRIESECNIK_USECIEK_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Form1.ZMEN_PREMENNU_FORM_AKTIVNY_PRIESECNIK(False)
        Call Form1.KRESLIC()
    End Sub

    Private Sub Form_PRIESECNIK_USECIEK_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Commits the result of the last refresh. With no points the nothing-to-do branches fall
    ''' through, and the dialog still closes and clears the flag.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If PRIESECNIKY Is Nothing Then
        Else
            If PRIESECNIKY.Length = 0 Then
            Else
                If RadioButton_vloz_body.Checked = True Then
                    For i = 0 To PRIESECNIKY.Length - 1
                        ' Each point is inserted with the colour shown on the panel and the text
                        ' in TextBox1; one history entry then covers all the inserted points.
                        Call Form1.VLOZBOD(PRIESECNIKY(i).X, PRIESECNIKY(i).Y, panel_farba_priesecniku.BackColor, TextBox1.Text)
                    Next
                    Call Form1.PROCEDURA_VYTVOR_HYSTORIU("Priesecník priamok")
                Else
                    If RadioButton_ostrihat_usecky.Checked = True Then
                        Dim a1 As Integer = -1
                        ' a1 counts selected positions while i is the list index, pairing the
                        ' a1-th selected segment with the trimmed piece built for it, in the same
                        ' ascending order used in the refresh.
                        For Each i As Integer In ListBox1.SelectedIndices
                            a1 = a1 + 1
                            Call Form1.OSTRIHAJ_USECKY(i, PRIESECNIKY_USECKY_STRIHANE(a1))
                        Next
                        Call Form1.PROCEDURA_VYTVOR_HYSTORIU("Strihanie priamok")
                    Else
                    End If
                End If
            End If
        End If
        Call Form1.ZMEN_PREMENNU_FORM_AKTIVNY_PRIESECNIK(False)
        Me.Close()
        Call Form1.KRESLIC()
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Key filtering is handed to Form1; because e is passed ByVal, only changes Form1 makes to
        ' the shared event-args object reach the TextBox, not the reassignment itself.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub
End Class
