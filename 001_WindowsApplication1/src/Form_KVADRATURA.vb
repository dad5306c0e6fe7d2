' Drives a dialog where the user lists stock sheets and the pieces to cut from them, and keeps
' those lists in arrays held on Form1 rather than on this form. Adding, deleting, reordering or
' changing a cutting option rewrites those arrays and rebuilds the owner-drawn list boxes from
' them. It then calls AKTUALIZUJ_KVADRATURU, which gets a layout from Form1.GenerateRozlozenie and
' turns sheets, placed pieces and unplaced pieces into polygons and labels for Form1.KRESLIC to
' draw. The recomputation runs only while Form1.FORMULAR_KVADRATURA_HODNOTY_DOSADENE_DO_FORMULARU
' is True, which loading from file uses to hold it back until every setting is in place. Layouts
' can be saved to and loaded from a bracketed text format, and exported through Form1's HTML
' helpers.
Imports System.IO

Public Class Form_KVADRATURA
    ''' <summary>
    ''' Names of every sheet and piece as of the last layout recomputation; skontroluj_text marks
    ''' the name box red while its text matches one of them. It starts empty and is refilled only
    ''' inside AKTUALIZUJ_KVADRATURU, so it reflects the lists as they were at that recomputation.
    ''' </summary>
    Public ZAKAZANE() As String = {}


    ''' <summary>
    ''' Closing the dialog by any route, including Button_zrusit, calls ZRUS_VSETKY_INSTRUKCIE on
    ''' Form1.
    ''' </summary>
    Private Sub Form_KVADRATURA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    ''' <summary>
    ''' Adds the object described by the input controls: index 0 of ComboBox_typ_objektu adds
    ''' sheets, index 1 adds one piece entry, and any other index does nothing. Sheets are expanded
    ''' into separate entries of quantity 1, while a piece keeps its quantity in a single entry.
    ''' Both paths end by rebuilding the matching list box and recomputing the layout.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pridat.Click

        If ComboBox_typ_objektu.SelectedIndex = 0 Then
            'polotovar
            For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
                If Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).Nazov = TextBox_nazov.Text Then
                    MsgBox("Tento názov polotovaru už existuje!")
                    Exit Sub
                End If
                If NumericUpDown_mnozstvo.Value > 1 Then
                    For k = 1 To CInt(NumericUpDown_mnozstvo.Value)
                        If Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).Nazov = TextBox_nazov.Text & k Then
                            MsgBox("Tento názov polotovaru už existuje!")
                            Exit Sub
                        End If
                    Next
                End If
            Next


            Dim uty As Form1.Utvar
            uty.Nazov = TextBox_nazov.Text
            uty.U.Width = NumericUpDown_x.Value
            uty.U.Height = NumericUpDown_y.Value
            uty.Mnozstvo = NumericUpDown_mnozstvo.Value
            uty.Rotovany = False
            uty.PodUtvary = Nothing
            ' The colour is rebuilt from R, G and B only, so the stored colour is fully opaque;
            ' the save format also keeps just these three channels.
            uty.Farba = Color.FromArgb(Panel1_farba.BackColor.R, Panel1_farba.BackColor.G, Panel1_farba.BackColor.B)
            ' For a quantity above 1, the array grows by one slot per piece, and each new slot
            ' gets uty renamed with a 1-based suffix and quantity 1. So A with quantity 3 appends
            ' A1, A2 and A3, and the bare name A itself is not stored.
            If uty.Mnozstvo > 1 Then
                For i = 1 To uty.Mnozstvo

                    ' ReDim Preserve to the current Length keeps the existing entries and adds one
                    ' empty slot at the end; on an empty array this gives an upper bound of 0,
                    ' that is one slot.
                    ReDim Preserve Form1.FORMULAR_KVADRATURA_POLOTOVAR(Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1 + 1)

                    Form1.FORMULAR_KVADRATURA_POLOTOVAR(Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1) = uty
                    Form1.FORMULAR_KVADRATURA_POLOTOVAR(Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1).Nazov = uty.Nazov & i
                    Form1.FORMULAR_KVADRATURA_POLOTOVAR(Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1).Mnozstvo = 1

                Next

            Else

                ReDim Preserve Form1.FORMULAR_KVADRATURA_POLOTOVAR(Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1 + 1)
                Form1.FORMULAR_KVADRATURA_POLOTOVAR(Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1) = uty

                ListBox_polotovary.Items.Clear()
                For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
                    ListBox_polotovary.Items.Add(Form1.FORMULAR_KVADRATURA_POLOTOVAR(i))
                Next
            End If

            ' The list box holds the Utvar values themselves, so it is rebuilt from the array
            ' after each change rather than patched, and DrawItem reads each item back as a Utvar.
            ListBox_polotovary.Items.Clear()
            For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
                ListBox_polotovary.Items.Add(Form1.FORMULAR_KVADRATURA_POLOTOVAR(i))
            Next

            AKTUALIZUJ_KVADRATURU()
        End If

        ' Pieces are checked only against other piece names by exact match, and are appended as a
        ' single entry that keeps the requested quantity.
        If ComboBox_typ_objektu.SelectedIndex = 1 Then
            'dielec
            Dim uty As Form1.Utvar
            uty.Nazov = TextBox_nazov.Text
            uty.U.Width = NumericUpDown_x.Value
            uty.U.Height = NumericUpDown_y.Value
            uty.Mnozstvo = NumericUpDown_mnozstvo.Value
            uty.Rotovany = False
            uty.PodUtvary = Nothing
            uty.Farba = Color.FromArgb(Panel1_farba.BackColor.R, Panel1_farba.BackColor.G, Panel1_farba.BackColor.B)



            For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
                If Form1.FORMULAR_KVADRATURA_DIEL(i).Nazov = TextBox_nazov.Text Then
                    MsgBox("Tento názov dielu už existuje!")
                    Exit Sub
                End If
            Next



            ReDim Preserve Form1.FORMULAR_KVADRATURA_DIEL(Form1.FORMULAR_KVADRATURA_DIEL.Length - 1 + 1)
            Form1.FORMULAR_KVADRATURA_DIEL(Form1.FORMULAR_KVADRATURA_DIEL.Length - 1) = uty

            ListBox_diely.Items.Clear()
            For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
                ListBox_diely.Items.Add(Form1.FORMULAR_KVADRATURA_DIEL(i))
            Next
            AKTUALIZUJ_KVADRATURU()
        End If
    End Sub

    ''' <summary>
    ''' Owner-draws one sheet row. At the left is a 32-pixel box holding the sheet's shape, scaled
    ''' to fit and filled with its colour. To its right are two text lines with quantity, name and
    ''' dimensions. The list box must be in an owner-draw mode for this handler to be called.
    ''' </summary>
    Private Sub ListBox_polotovary_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_polotovary.DrawItem


        ' Index is -1 when the list box asks for a draw with no item, for example while empty;
        ' nothing is drawn then.
        If e.Index < 0 Then
            Exit Sub
        End If

        Dim lb As ListBox = DirectCast(sender, ListBox)
        Dim uty As Form1.Utvar = DirectCast(lb.Items(e.Index), Form1.Utvar)
        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 2, 32, 32)
        Dim popisok As Rectangle
        e.DrawBackground()
        g.DrawRectangle(Pens.Black, r)


        Dim pomerW, pomerH As Single
        pomerW = uty.U.Width
        pomerH = uty.U.Height

        ' One factor for both sides keeps the aspect ratio, and the smaller ratio makes the longer
        ' side exactly 32. Example: 200 x 100 gives min(0.16, 0.32) = 0.16, so a 32 x 16 shape,
        ' centred with an offset of 0 in X and 8 in Y inside r.
        Dim faktor As Single = Math.Min(32 / pomerW, 32 / pomerH)
        Dim ScaledWidth As Single = pomerW * faktor
        Dim ScaledHeight As Single = pomerH * faktor
        Dim stredX As Single = r.X + (32 - ScaledWidth) / 2
        Dim stredY As Single = r.Y + (32 - ScaledHeight) / 2

        Dim brush As New SolidBrush(uty.Farba)
        g.FillRectangle(brush, stredX, stredY, ScaledWidth, ScaledHeight)
        brush.Dispose()
        g.DrawRectangle(Pens.Black, stredX, stredY, ScaledWidth, ScaledHeight)


        ' Text starts 40 pixels right of the row edge, which clears the 2-pixel margin and the
        ' 32-pixel thumbnail.
        popisok.X = e.Bounds.X + 40
        popisok.Y = e.Bounds.Y + 0

        Dim txt As String = ""

        ' Captions are read from Form1 fields on every draw, so a change there shows in each row
        ' on the next repaint.
        Dim txt_1 As String = Form1.PREKLAD_KVADRATURA_LABEL_MNOZSTVO
        Dim txt_2 As String = Form1.PREKLAD_KVADRATURA_LABEL_NAZOV

        txt = txt & txt_1 & "[" & uty.Mnozstvo & "] " & txt_2 & "[" & uty.Nazov & "]" & Environment.NewLine
        txt = txt & "X[" & uty.U.Width & "]" & " " & "Y[" & uty.U.Height & "]"
        ' The font is created per row, and Using disposes it even if DrawString throws.
        Using pismo As New Font("Courier New", 8.0F)
            g.DrawString(txt, pismo, Brushes.Black, popisok.X, popisok.Y)
        End Using

        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' Same drawing as ListBox_polotovary_DrawItem, for the piece list, except that the text starts
    ''' 2 pixels lower, level with the thumbnail's top margin.
    ''' </summary>
    Private Sub ListBox_diely_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_diely.DrawItem

        If e.Index < 0 Then
            Exit Sub
        End If

        Dim lb As ListBox = DirectCast(sender, ListBox)
        Dim uty As Form1.Utvar = DirectCast(lb.Items(e.Index), Form1.Utvar)
        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 2, 32, 32)
        Dim popisok As Rectangle
        e.DrawBackground()
        g.DrawRectangle(Pens.Black, r)


        Dim pomerW, pomerH As Single
        pomerW = uty.U.Width
        pomerH = uty.U.Height

        Dim faktor As Single = Math.Min(32 / pomerW, 32 / pomerH)
        Dim ScaledWidth As Single = pomerW * faktor
        Dim ScaledHeight As Single = pomerH * faktor
        Dim stredX As Single = r.X + (32 - ScaledWidth) / 2
        Dim stredY As Single = r.Y + (32 - ScaledHeight) / 2

        Dim brush As New SolidBrush(uty.Farba)
        g.FillRectangle(brush, stredX, stredY, ScaledWidth, ScaledHeight)
        brush.Dispose()
        g.DrawRectangle(Pens.Black, stredX, stredY, ScaledWidth, ScaledHeight)


        popisok.X = e.Bounds.X + 40
        popisok.Y = e.Bounds.Y + 2

        Dim txt As String = ""

        Dim txt_1 As String = Form1.PREKLAD_KVADRATURA_LABEL_MNOZSTVO
        Dim txt_2 As String = Form1.PREKLAD_KVADRATURA_LABEL_NAZOV

        txt = txt & txt_1 & "[" & uty.Mnozstvo & "] " & txt_2 & "[" & uty.Nazov & "]" & Environment.NewLine
        txt = txt & "X[" & uty.U.Width & "]" & " " & "Y[" & uty.U.Height & "]"
        Using pismo As New Font("Courier New", 8.0F)
            g.DrawString(txt, pismo, Brushes.Black, popisok.X, popisok.Y)
        End Using

        e.DrawFocusRectangle()

    End Sub

    ''' <summary>
    ''' The chosen colour only sets the panel; it reaches a sheet or piece when Button_pridat copies
    ''' the panel's RGB into the new entry.
    ''' </summary>
    Private Sub Panel1_farba_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1_farba.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Panel1_farba.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Recomputes the whole layout from Form1's sheet and piece arrays and stores every derived
    ''' array back on Form1. These are the placed pieces and their polygons, the sheet polygons
    ''' stacked vertically, the unplaced pieces with polygons moved to a separate area, and their
    ''' text labels. Nothing at all happens when both lists are empty, and only the redraw runs
    ''' while the flag is False. Many handlers call it, so each run must start from the same state,
    ''' which is why sheet Y offsets are reset first.
    ''' </summary>
    Public Sub AKTUALIZUJ_KVADRATURU()

        If Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1 > -1 Or Form1.FORMULAR_KVADRATURA_DIEL.Length - 1 > -1 Then
            Dim diel As Form1.Utvar()
            Dim polotovar As Form1.Utvar()

            ' This is False while Panel_nacitat_rozvrhnutie_Click fills the controls, whose change
            ' events call back here; the layout is then built once after loading finishes.
            If Form1.FORMULAR_KVADRATURA_HODNOTY_DOSADENE_DO_FORMULARU = True Then

                ' These hold the same array objects as Form1's fields, so the Y reset below is
                ' also seen through polotovar.
                polotovar = Form1.FORMULAR_KVADRATURA_POLOTOVAR
                diel = Form1.FORMULAR_KVADRATURA_DIEL

                ' Sheets are laid out from Y = 0 here; otherwise the stacking offsets set further
                ' down by a previous run would feed into GenerateRozlozenie and UtvarNaPolygon.
                For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
                    Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).U.Y = 0
                Next
                ' The two combo box indices and the two maximum-cut values are passed as they
                ' stand; these same four values are what Panel_ulozit_rozvrhnutie_Click saves.
                Form1.FORMULAR_KVADRATURA_VYSTUP = Form1.GenerateRozlozenie(polotovar, diel, ComboBox_operatory.SelectedIndex, ComboBox_strategia.SelectedIndex, NumericUpDown_max_x_rez.Value, NumericUpDown_max_y_rez.Value)

                ' Each placed layout entry becomes a polygon against the sheet array while every
                ' sheet's Y is still 0.
                Dim temp As New List(Of Form1.POLYGON)
                For i = 0 To Form1.FORMULAR_KVADRATURA_VYSTUP.Length - 1
                    temp.Add(Form1.UtvarNaPolygon(Form1.FORMULAR_KVADRATURA_VYSTUP(i), Form1.FORMULAR_KVADRATURA_POLOTOVAR, 20))
                Next
                Form1.FORMULAR_KVADRATURA_VYSTUP_POLYGONY = temp.ToArray


                Dim tempSum As Integer = 0

                ' Stacks the sheets vertically with a 20-unit gap: each sheet's Y is the sum of
                ' the heights of the sheets before it, plus 20 per gap. Example: heights 100, 50
                ' and 80 give Y = 0, 120 and 190. Reordering sheets therefore changes where each
                ' one is drawn.
                For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
                    If i = 0 Then
                    Else
                        tempSum = tempSum + Form1.FORMULAR_KVADRATURA_POLOTOVAR(i - 1).U.Height + 20
                    End If
                    Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).U.Y = tempSum
                Next

                Dim temp2 As New List(Of Form1.POLYGON)

                ' Builds one outline polygon per sheet at its stacked position, carrying the
                ' sheet's colour.
                For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
                    Dim PoTemp As Form1.POLYGON
                    PoTemp.FARBA = Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).Farba
                    Dim A() As PointF = Form1.Polygon_Z_UTVARU_OBYC(Form1.FORMULAR_KVADRATURA_POLOTOVAR(i))
                    PoTemp.POINT = A
                    temp2.Add(PoTemp)
                Next
                Form1.FORMULAR_KVADRATURA_POLOTOVAR_POLYGONY = temp2.ToArray

                ' These are the pieces the layout did not place, found by comparing the piece list
                ' with the layout output.
                Form1.FORMULAR_KVADRATURA_NEUMIESTNENE = Form1.ZistiNeumiestnene(Form1.FORMULAR_KVADRATURA_DIEL, Form1.FORMULAR_KVADRATURA_VYSTUP)

                Dim temp3 = New List(Of Form1.POLYGON)

                For i = 0 To Form1.FORMULAR_KVADRATURA_NEUMIESTNENE.Length - 1
                    Dim PoTemp As Form1.POLYGON
                    PoTemp.FARBA = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i).Farba
                    Dim A() As PointF = Form1.Polygon_Z_UTVARU_OBYC(Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i))
                    PoTemp.POINT = A
                    temp3.Add(PoTemp)
                Next
                Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON = temp3.ToArray

                ' Lays the unplaced pieces side by side, moving left. OffsetX starts at 20, and
                ' each piece subtracts the value DLZKA_USECKY gives for its first two polygon
                ' points, plus a 20 gap. Example: values 100 and 50 give BODY X of -100 and -170.
                ' Only the X member of each BODY entry is used.
                Dim OffsetX As Double = 20
                Dim BODY(Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON.Length - 1) As Form1.B
                For i = 0 To Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON.Length - 1
                    Dim pom1 As Form1.B
                    pom1.Popis = ""
                    pom1.X = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(0).X
                    pom1.Y = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(0).Y

                    Dim pom2 As Form1.B
                    pom2.Popis = ""
                    pom2.X = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(1).X
                    pom2.Y = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(1).Y

                    OffsetX = OffsetX - Form1.DLZKA_USECKY(pom1, pom2) - 20

                    BODY(i).X = OffsetX

                Next

                ' Moves every point of each unplaced polygon in place: X becomes -(X + BODY(i).X),
                ' and Y is lowered by the piece height plus 20. Example: with a BODY X of -100,
                ' point X values 0 and 100 map to 100 and 0.
                For i = 0 To Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON.Length - 1
                    Dim POINTTEMP(Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT.Length - 1) As PointF
                    For j = 0 To Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT.Length - 1
                        Dim offsetx2 As Double = (Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(j).X + BODY(i).X) * (-1)
                        Dim offsety2 As Double = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(j).Y - Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i).U.Height - 20
                        Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(j).X = offsetx2
                        Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(j).Y = offsety2
                    Next
                Next


                ' One label per unplaced polygon, anchored where PARAMETER_L_STRED_PRIAMKY puts it
                ' for the line through the polygon's first two points, with their Y values
                ' negated.
                Dim temp4() As Form1.ZNACKA_POPISOK = {}
                For i = 0 To Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON.Length - 1
                    Dim pom1 As Form1.B
                    pom1.Popis = ""
                    pom1.X = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(0).X
                    pom1.Y = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(0).Y * (-1)

                    Dim pom2 As Form1.B
                    pom2.Popis = ""
                    pom2.X = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(1).X
                    pom2.Y = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(i).POINT(1).Y * (-1)

                    Dim Usecka1 As Form1.USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(pom1, pom2)

                    ReDim Preserve temp4(temp4.Length - 1 + 1)
                    temp4(temp4.Length - 1).POZICIA = Form1.PARAMETER_L_STRED_PRIAMKY(Usecka1)

                    Dim TXT1 As String = Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i).Nazov & Environment.NewLine
                    Dim TXT2 As String = "X:" & FormatNumber(Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i).U.Width, 1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " Y:" & FormatNumber(Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i).U.Height, 1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & Environment.NewLine
                    ' Total area is width x height x quantity / 1000, shown with one decimal; for
                    ' example 500 x 400 with quantity 2 shows 400.0.
                    Dim TXT3 As String = "ƩO: " & FormatNumber((Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i).U.Width * Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i).U.Height * Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i).Mnozstvo) / 1000, 1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "m²" & Environment.NewLine
                    Dim TXT4 As String = "N: " & Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(i).Mnozstvo

                    temp4(temp4.Length - 1).POPIS = TXT1 & TXT2 & TXT3 & TXT4

                Next
                Form1.ZNACKA_POPIS = temp4




                ' Refreshes ZAKAZANE and rechecks the current text, so the name box colour matches
                ' the lists as of this recomputation.
                Dim zoznamZakazanych As New List(Of String)
                For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
                    zoznamZakazanych.Add(Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).Nazov)
                Next
                For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
                    zoznamZakazanych.Add(Form1.FORMULAR_KVADRATURA_DIEL(i).Nazov)
                Next

                ZAKAZANE = zoznamZakazanych.ToArray

                skontroluj_text()

            End If
            ' The redraw runs whenever either list has entries, even while the flag is False; it
            ' then draws whatever derived arrays Form1 holds at that moment.
            Form1.KRESLIC()
        End If

    End Sub

    Private Sub Form_KVADRATURA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' OK recomputes the layout but leaves the dialog open.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        AKTUALIZUJ_KVADRATURU()

    End Sub

    ''' <summary>
    ''' Changing the strategy or operator choice, or either max-cut value, recomputes at once; these
    ''' handlers also fire while a file is being loaded, which the flag in AKTUALIZUJ_KVADRATURU
    ''' guards against.
    ''' </summary>
    Private Sub ComboBox_strategia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_strategia.SelectedIndexChanged
        AKTUALIZUJ_KVADRATURU()
    End Sub

    Private Sub ComboBox_operatory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_operatory.SelectedIndexChanged
        AKTUALIZUJ_KVADRATURU()
    End Sub

    Private Sub Form_KVADRATURA_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mahodna_farba.Click

        ' Each channel comes from a separate call, giving an opaque random colour.
        Me.Panel1_farba.BackColor = Color.FromArgb(Form1.GENERUJ_NAHODNE_CISLO_0_DO_255(), Form1.GENERUJ_NAHODNE_CISLO_0_DO_255(), Form1.GENERUJ_NAHODNE_CISLO_0_DO_255())


    End Sub

    Private Sub NumericUpDown_max_x_rez_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_max_x_rez.ValueChanged
        AKTUALIZUJ_KVADRATURU()
    End Sub

    Private Sub NumericUpDown_max_y_rez_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_max_y_rez.ValueChanged
        AKTUALIZUJ_KVADRATURU()
    End Sub

    ''' <summary>
    ''' Deletes the selected sheet by shifting later entries one place left and dropping the last
    ''' slot. Example: [A, B, C] with B selected becomes [A, C, C], then [A, C]. tempArray is the
    ''' same array object as Form1's field, so the shift happens in place before ReDim Preserve
    ''' makes the shorter array.
    ''' </summary>
    Private Sub Panel_zmazat_polotovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_zmazat_polotovar.Click

        If ListBox_polotovary.Items.Count - 1 = -1 Then
            Exit Sub
        End If


        Dim TEMP As Integer
        TEMP = ListBox_polotovary.SelectedIndex
        If TEMP = -1 Then
            Exit Sub
        End If
        Dim tempArray As Form1.Utvar() = Form1.FORMULAR_KVADRATURA_POLOTOVAR
        For i = 0 To tempArray.Length - 2
            If i >= TEMP Then
                tempArray(i) = tempArray(i + 1)
            End If
        Next
        ReDim Preserve tempArray(tempArray.Length - 2)

        Form1.FORMULAR_KVADRATURA_POLOTOVAR = tempArray

        ListBox_polotovary.Items.Clear()
        For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
            ListBox_polotovary.Items.Add(Form1.FORMULAR_KVADRATURA_POLOTOVAR(i))
        Next

        ' Selection moves to the previous entry, or stays at 0 when the first entry was deleted,
        ' so repeated clicks delete toward the top of the list.
        If ListBox_polotovary.Items.Count - 1 <> -1 Then
            If TEMP = 0 Then
                ListBox_polotovary.SelectedIndex = 0
            Else
                ListBox_polotovary.SelectedIndex = TEMP - 1
            End If
        End If
        ListBox_polotovary.Invalidate()
        AKTUALIZUJ_KVADRATURU()

    End Sub

    ''' <summary>
    ''' Same shift-and-shrink deletion as Panel_zmazat_polotovar_Click, applied to the piece list.
    ''' </summary>
    Private Sub Panel_zmazat_diel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_zmazat_diel.Click
        If ListBox_diely.Items.Count - 1 = -1 Then
            Exit Sub
        End If
        Dim TEMP As Integer
        TEMP = ListBox_diely.SelectedIndex
        If TEMP = -1 Then
            Exit Sub
        End If
        Dim tempArray As Form1.Utvar() = Form1.FORMULAR_KVADRATURA_DIEL
        For i = 0 To tempArray.Length - 2
            If i >= TEMP Then
                tempArray(i) = tempArray(i + 1)
            End If
        Next
        ReDim Preserve tempArray(tempArray.Length - 2)

        Form1.FORMULAR_KVADRATURA_DIEL = tempArray

        ListBox_diely.Items.Clear()
        For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
            ListBox_diely.Items.Add(Form1.FORMULAR_KVADRATURA_DIEL(i))
        Next

        If ListBox_diely.Items.Count - 1 <> -1 Then
            If TEMP = 0 Then
                ListBox_diely.SelectedIndex = 0
            Else
                ListBox_diely.SelectedIndex = TEMP - 1
            End If
        End If

        ListBox_diely.Invalidate()
        AKTUALIZUJ_KVADRATURU()

    End Sub

    ''' <summary>
    ''' Moves the selected sheet one place up by swapping it with the entry before it in a new
    ''' array, then reselects it at its new index. The first entry, or no selection, is ignored.
    ''' Since sheets are stacked in array order, this also changes where they are drawn.
    ''' </summary>
    Private Sub Panel_up_polot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_up_polot.Click

        Dim indexPOLOTOVAR As Integer = ListBox_polotovary.SelectedIndex
        If indexPOLOTOVAR = -1 Or indexPOLOTOVAR = 0 Then
            Exit Sub
        End If
        If ListBox_polotovary.Items.Count - 1 = -1 Then
            Exit Sub
        End If

        Dim zoradOBJEKT As Form1.Utvar
        zoradOBJEKT = Form1.FORMULAR_KVADRATURA_POLOTOVAR(indexPOLOTOVAR)

        Dim vymenaOBJEKT As Form1.Utvar
        vymenaOBJEKT = Form1.FORMULAR_KVADRATURA_POLOTOVAR(indexPOLOTOVAR - 1)


        Dim upresnenePole(Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1) As Form1.Utvar
        For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
            upresnenePole(i) = Form1.FORMULAR_KVADRATURA_POLOTOVAR(i)
        Next
        upresnenePole(indexPOLOTOVAR) = vymenaOBJEKT
        upresnenePole(indexPOLOTOVAR - 1) = zoradOBJEKT
        Form1.FORMULAR_KVADRATURA_POLOTOVAR = upresnenePole

        ListBox_polotovary.Items.Clear()
        For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
            ListBox_polotovary.Items.Add(Form1.FORMULAR_KVADRATURA_POLOTOVAR(i))
        Next

        If ListBox_polotovary.Items.Count - 1 <> -1 Then
            If indexPOLOTOVAR = 0 Then
                ListBox_polotovary.SelectedIndex = 0
            Else
                ListBox_polotovary.SelectedIndex = indexPOLOTOVAR - 1
            End If
        End If

        ListBox_polotovary.Invalidate()
        AKTUALIZUJ_KVADRATURU()

    End Sub

    ''' <summary>
    ''' Swaps the selected sheet with the one after it; the last entry, or no selection, is ignored,
    ''' and the selection follows the moved sheet to index + 1.
    ''' </summary>
    Private Sub Panel_down_polot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_down_polot.Click
        Dim indexPOLOTOVAR As Integer = ListBox_polotovary.SelectedIndex
        If indexPOLOTOVAR = Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1 Or indexPOLOTOVAR = -1 Then
            Exit Sub
        End If
        If ListBox_polotovary.Items.Count - 1 = -1 Then
            Exit Sub
        End If

        Dim zoradOBJEKT As Form1.Utvar
        zoradOBJEKT = Form1.FORMULAR_KVADRATURA_POLOTOVAR(indexPOLOTOVAR)

        Dim vymenaOBJEKT As Form1.Utvar
        vymenaOBJEKT = Form1.FORMULAR_KVADRATURA_POLOTOVAR(indexPOLOTOVAR + 1)

        Dim upresnenePole(Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1) As Form1.Utvar
        For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
            upresnenePole(i) = Form1.FORMULAR_KVADRATURA_POLOTOVAR(i)
        Next
        upresnenePole(indexPOLOTOVAR) = vymenaOBJEKT
        upresnenePole(indexPOLOTOVAR + 1) = zoradOBJEKT
        Form1.FORMULAR_KVADRATURA_POLOTOVAR = upresnenePole

        ListBox_polotovary.Items.Clear()
        For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
            ListBox_polotovary.Items.Add(Form1.FORMULAR_KVADRATURA_POLOTOVAR(i))
        Next

        If ListBox_polotovary.Items.Count - 1 <> -1 Then
            ListBox_polotovary.SelectedIndex = indexPOLOTOVAR + 1
        End If
        ListBox_polotovary.Invalidate()
        AKTUALIZUJ_KVADRATURU()

    End Sub

    ''' <summary>
    ''' Same swap as Panel_up_polot_Click, on the piece list; piece order is the order in which
    ''' GenerateRozlozenie receives the pieces.
    ''' </summary>
    Private Sub Panel_up_diel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_up_diel.Click
        Dim indexDIEL As Integer = ListBox_diely.SelectedIndex
        If indexDIEL = -1 Or indexDIEL = 0 Then
            Exit Sub
        End If

        If ListBox_diely.Items.Count - 1 = -1 Then
            Exit Sub
        End If

        Dim zoradOBJEKT As Form1.Utvar
        zoradOBJEKT = Form1.FORMULAR_KVADRATURA_DIEL(indexDIEL)

        Dim vymenaOBJEKT As Form1.Utvar
        vymenaOBJEKT = Form1.FORMULAR_KVADRATURA_DIEL(indexDIEL - 1)

        Dim upresnenePole(Form1.FORMULAR_KVADRATURA_DIEL.Length - 1) As Form1.Utvar
        For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
            upresnenePole(i) = Form1.FORMULAR_KVADRATURA_DIEL(i)
        Next
        upresnenePole(indexDIEL) = vymenaOBJEKT
        upresnenePole(indexDIEL - 1) = zoradOBJEKT
        Form1.FORMULAR_KVADRATURA_DIEL = upresnenePole

        ListBox_diely.Items.Clear()
        For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
            ListBox_diely.Items.Add(Form1.FORMULAR_KVADRATURA_DIEL(i))
        Next

        If ListBox_diely.Items.Count - 1 <> -1 Then
            If indexDIEL = 0 Then
                ListBox_diely.SelectedIndex = 0
            Else
                ListBox_diely.SelectedIndex = indexDIEL - 1
            End If
        End If

        ListBox_diely.Invalidate()
        AKTUALIZUJ_KVADRATURU()

    End Sub

    ''' <summary>
    ''' Moves the selected piece one place down; the last entry, or no selection, is ignored.
    ''' </summary>
    Private Sub Panel_down_diel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_down_diel.Click

        Dim indexDIEL As Integer = ListBox_diely.SelectedIndex
        If indexDIEL = Form1.FORMULAR_KVADRATURA_DIEL.Length - 1 Or indexDIEL = -1 Then
            Exit Sub
        End If
        If ListBox_diely.Items.Count - 1 = -1 Then
            Exit Sub
        End If

        Dim zoradOBJEKT As Form1.Utvar
        zoradOBJEKT = Form1.FORMULAR_KVADRATURA_DIEL(indexDIEL)

        Dim vymenaOBJEKT As Form1.Utvar
        vymenaOBJEKT = Form1.FORMULAR_KVADRATURA_DIEL(indexDIEL + 1)

        Dim upresnenePole(Form1.FORMULAR_KVADRATURA_DIEL.Length - 1) As Form1.Utvar
        For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
            upresnenePole(i) = Form1.FORMULAR_KVADRATURA_DIEL(i)
        Next
        upresnenePole(indexDIEL) = vymenaOBJEKT
        upresnenePole(indexDIEL + 1) = zoradOBJEKT
        Form1.FORMULAR_KVADRATURA_DIEL = upresnenePole

        ListBox_diely.Items.Clear()
        For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
            ListBox_diely.Items.Add(Form1.FORMULAR_KVADRATURA_DIEL(i))
        Next

        If ListBox_diely.Items.Count - 1 <> -1 Then
            ListBox_diely.SelectedIndex = indexDIEL + 1
        End If
        ListBox_diely.Invalidate()
        AKTUALIZUJ_KVADRATURU()

    End Sub

    Private Sub TextBox_nazov_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_nazov.TextChanged

        skontroluj_text()

    End Sub

    ''' <summary>
    ''' Colours the name box red with white text while its text matches a name in ZAKAZANE, and
    ''' otherwise restores the system colours. It only warns; Button_pridat makes its own duplicate
    ''' check.
    ''' </summary>
    Public Sub skontroluj_text()
        If ZAKAZANE.Contains(TextBox_nazov.Text) Then
            TextBox_nazov.BackColor = Color.LightCoral
            TextBox_nazov.ForeColor = Color.White

        Else
            TextBox_nazov.BackColor = SystemColors.Window
            TextBox_nazov.ForeColor = SystemColors.WindowText
        End If



    End Sub

    ''' <summary>
    ''' All five numeric inputs pass their key presses to the same Form1 helper.
    ''' </summary>
    Private Sub NumericUpDown_max_x_rez_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_max_x_rez.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_max_y_rez_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_max_y_rez.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_x_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_x.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_y_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_y.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_mnozstvo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_mnozstvo.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Starts a new layout by emptying the sheet and piece lists and every derived array. ReDim to
    ''' -1 gives zero-length arrays, so later Length checks see them as empty rather than as
    ''' Nothing. The cutting options keep their values.
    ''' </summary>
    Private Sub Panel_nove_rozvrhnutie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nove_rozvrhnutie.Click

        ReDim Preserve Form1.FORMULAR_KVADRATURA_POLOTOVAR(-1)
        ReDim Preserve Form1.FORMULAR_KVADRATURA_DIEL(-1)
        ReDim Preserve Form1.FORMULAR_KVADRATURA_VYSTUP(-1)
        ReDim Preserve Form1.FORMULAR_KVADRATURA_VYSTUP_POLYGONY(-1)
        ReDim Preserve Form1.FORMULAR_KVADRATURA_POLOTOVAR_POLYGONY(-1)
        ReDim Preserve Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(-1)
        ReDim Preserve Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(-1)
        ReDim Preserve Form1.ZNACKA_POPIS(-1)

        ListBox_polotovary.Items.Clear()
        ListBox_diely.Items.Clear()


        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Exports the state built by the last AKTUALIZUJ_KVADRATURU run; no recomputation happens
    ''' first.
    ''' </summary>
    Private Sub Panel_html_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_html_export.Click

        Form1.SaveAndOpenHtml(Form1.tvorba_html(Form1.FORMULAR_KVADRATURA_POLOTOVAR_POLYGONY, Form1.FORMULAR_KVADRATURA_VYSTUP_POLYGONY, Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON, Form1.FORMULAR_KVADRATURA_POLOTOVAR, Form1.FORMULAR_KVADRATURA_DIEL, Form1.FORMULAR_KVADRATURA_NEUMIESTNENE))

    End Sub

    ''' <summary>
    ''' Writes one record per sheet, then one per piece, then a single settings record:
    ''' {0}{[name][W][H][R][G][B]};, {1}{[name][quantity][W][H][R][G][B]}; and
    ''' {2}{[strategy][operators][maxX][maxY]}. Panel_nacitat_rozvrhnutie_Click reads the fields
    ''' back by position, so the order here must match it.
    ''' </summary>
    Private Sub Panel_ulozit_rozvrhnutie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_ulozit_rozvrhnutie.Click


        Dim output As String = ""


        For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
            Dim item As String = ""
            Dim itemN, itemW, itemH, itemFR, itemFG, itemFB As String

            itemN = "[" & Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).Nazov & "]"
            itemW = "[" & Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).U.Width & "]"
            itemH = "[" & Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).U.Height & "]"
            itemFR = "[" & Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).Farba.R & "]"
            itemFG = "[" & Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).Farba.G & "]"
            itemFB = "[" & Form1.FORMULAR_KVADRATURA_POLOTOVAR(i).Farba.B & "]"

            ' Numbers become text through string concatenation, which uses the current culture,
            ' and loading converts them back the same way, so a file reads back under the same
            ' number format.
            item = "{0}" & "{" & itemN & itemW & itemH & itemFR & itemFG & itemFB & "}" & ";" & Environment.NewLine
            output = output & item
        Next

        Dim output_dielce As String = ""

        For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
            Dim item As String = ""
            Dim itemN, itemM, itemW, itemH, itemFR, itemFG, itemFB As String

            itemN = "[" & Form1.FORMULAR_KVADRATURA_DIEL(i).Nazov & "]"
            itemM = "[" & Form1.FORMULAR_KVADRATURA_DIEL(i).Mnozstvo & "]"
            itemW = "[" & Form1.FORMULAR_KVADRATURA_DIEL(i).U.Width & "]"
            itemH = "[" & Form1.FORMULAR_KVADRATURA_DIEL(i).U.Height & "]"
            itemFR = "[" & Form1.FORMULAR_KVADRATURA_DIEL(i).Farba.R & "]"
            itemFG = "[" & Form1.FORMULAR_KVADRATURA_DIEL(i).Farba.G & "]"
            itemFB = "[" & Form1.FORMULAR_KVADRATURA_DIEL(i).Farba.B & "]"

            item = "{1}" & "{" & itemN & itemM & itemW & itemH & itemFR & itemFG & itemFB & "}" & ";" & Environment.NewLine
            output_dielce = output_dielce & item
        Next


        Dim output_nastavenia As String = ""
        Dim itemstrategia, itemoperatory, itemmax_x_rez, itemmax_y_rez As String
        Dim item_nastavenia As String = ""

        itemstrategia = "[" & ComboBox_strategia.SelectedIndex & "]"
        itemoperatory = "[" & ComboBox_operatory.SelectedIndex & "]"
        itemmax_x_rez = "[" & NumericUpDown_max_x_rez.Value & "]"
        itemmax_y_rez = "[" & NumericUpDown_max_y_rez.Value & "]"

        ' The settings record ends without a semicolon, so it is the last piece after splitting on
        ' ';'.
        item_nastavenia = "{2}" & "{" & itemstrategia & itemoperatory & itemmax_x_rez & itemmax_y_rez & "}" & Environment.NewLine

        output_nastavenia = output_nastavenia & item_nastavenia

        Dim output_final As String
        output_final = output & output_dielce & output_nastavenia

        ' The default folder is SILEXDATA\KVAD under the program's start-up directory, created if
        ' missing; the user may still save elsewhere.
        Dim reportfolder As String = IO.Path.Combine(Application.StartupPath, "SILEXDATA\KVAD")
        If Not (Directory.Exists(reportfolder)) Then IO.Directory.CreateDirectory(reportfolder)

        Dim opf As New SaveFileDialog
        opf.FileName = "output.slxkvad"
        opf.InitialDirectory = reportfolder
        opf.Filter = "SLXKVAD file (*.slxkvad)|*.slxkvad|All files (*.*)|*.*"
        opf.DefaultExt = "slxkvad"
        opf.AddExtension = True
        If opf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Nothing is written when the dialog is cancelled, and an existing file is replaced as
            ' a whole.
            System.IO.File.WriteAllText(opf.FileName, output_final, System.Text.Encoding.UTF8)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the sheet and piece lists and the options from a file written by
    ''' Panel_ulozit_rozvrhnutie_Click, then recomputes once.
    ''' </summary>
    Private Sub Panel_nacitat_rozvrhnutie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_nacitat_rozvrhnutie.Click
        Dim reportfolder As String = IO.Path.Combine(Application.StartupPath, "SILEXDATA\KVAD")
        If Not (Directory.Exists(reportfolder)) Then IO.Directory.CreateDirectory(reportfolder)

        Dim opf As New OpenFileDialog
        opf.InitialDirectory = reportfolder
        opf.Filter = "SLXKVAD File (*.slxkvad)|*.slxkvad|All files (*.*)|*.*"
        opf.Multiselect = False

        If opf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fileinput As String = IO.File.ReadAllText(opf.FileName, System.Text.Encoding.UTF8)

            ' Splits the text into records on ';'. Each record is then split into its tag and
            ' field list by the { } delimiters, and the field list into values by [ ].
            Dim temp As String() = Form1.EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(fileinput, ";")

            Dim zoznam_polotovarov As New List(Of Form1.Utvar)
            Dim zoznam_dielcov As New List(Of Form1.Utvar)
            Dim zoznamProperties As New List(Of String)

            For i = 0 To temp.Length - 1

                Dim extrahuj = Form_OpenFile.EXTRAHUJ_PREMENNE("{", "}", temp(i))


                ' Records are dispatched by their tag, and a record with any other tag is skipped.
                If extrahuj(0) = "0" Then
                    'polotovar

                    Dim extrahuj_polotovar As String() = Form_OpenFile.EXTRAHUJ_PREMENNE("[", "]", extrahuj(1))
                    ' Field order must match the save code above. Mnozstvo is not stored for
                    ' sheets, so it is set to 1, as each entry stands for one piece.
                    Dim polotovar As New Form1.Utvar
                    polotovar.Nazov = extrahuj_polotovar(0)
                    polotovar.Mnozstvo = 1
                    polotovar.U.Width = extrahuj_polotovar(1)
                    polotovar.U.Height = extrahuj_polotovar(2)
                    Dim farba As Color = Color.FromArgb(extrahuj_polotovar(3), extrahuj_polotovar(4), extrahuj_polotovar(5))
                    polotovar.Farba = farba
                    zoznam_polotovarov.Add(polotovar)

                ElseIf extrahuj(0) = "1" Then
                    'dielec

                    Dim extrahuj_dielec As String() = Form_OpenFile.EXTRAHUJ_PREMENNE("[", "]", extrahuj(1))
                    Dim dielec As New Form1.Utvar
                    dielec.Nazov = extrahuj_dielec(0)
                    ' Strings convert to numbers implicitly on assignment, so a malformed field
                    ' raises a conversion error here.
                    dielec.Mnozstvo = extrahuj_dielec(1)
                    dielec.U.Width = extrahuj_dielec(2)
                    dielec.U.Height = extrahuj_dielec(3)
                    Dim farba As Color = Color.FromArgb(extrahuj_dielec(4), extrahuj_dielec(5), extrahuj_dielec(6))
                    dielec.Farba = farba
                    zoznam_dielcov.Add(dielec)

                ElseIf extrahuj(0) = "2" Then
                    'parametre nastaveni

                    Dim extrahuj_parametre As String() = Form_OpenFile.EXTRAHUJ_PREMENNE("[", "]", extrahuj(1))
                    ' Settings are kept in file order: strategy, operators, max X, max Y.
                    zoznamProperties.Add(extrahuj_parametre(0))
                    zoznamProperties.Add(extrahuj_parametre(1))
                    zoznamProperties.Add(extrahuj_parametre(2))
                    zoznamProperties.Add(extrahuj_parametre(3))

                End If

            Next

            ' Holds back AKTUALIZUJ_KVADRATURU while the controls below change, since each of
            ' their change events calls it.
            Form1.FORMULAR_KVADRATURA_HODNOTY_DOSADENE_DO_FORMULARU = False

            Form1.FORMULAR_KVADRATURA_POLOTOVAR = zoznam_polotovarov.ToArray
            Form1.FORMULAR_KVADRATURA_DIEL = zoznam_dielcov.ToArray


            ' Results of the previous layout are dropped, so none of them is drawn before the
            ' recomputation.
            ReDim Preserve Form1.FORMULAR_KVADRATURA_NEUMIESTNENE(-1)
            ReDim Preserve Form1.FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(-1)
            ReDim Preserve Form1.FORMULAR_KVADRATURA_VYSTUP(-1)
            ReDim Preserve Form1.FORMULAR_KVADRATURA_VYSTUP_POLYGONY(-1)
            ReDim Preserve Form1.FORMULAR_KVADRATURA_POLOTOVAR_POLYGONY(-1)
            ReDim Preserve Form1.ZNACKA_POPIS(-1)

            ListBox_polotovary.Items.Clear()

            For i = 0 To Form1.FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
                ListBox_polotovary.Items.Add(Form1.FORMULAR_KVADRATURA_POLOTOVAR(i))
            Next

            ListBox_diely.Items.Clear()
            For i = 0 To Form1.FORMULAR_KVADRATURA_DIEL.Length - 1
                ListBox_diely.Items.Add(Form1.FORMULAR_KVADRATURA_DIEL(i))
            Next

            ' The file needs a settings record: without one, zoznamProperties is empty and index 0
            ' throws. The index strings convert implicitly to Integer.
            ComboBox_strategia.SelectedIndex = zoznamProperties(0)
            ComboBox_operatory.SelectedIndex = zoznamProperties(1)
            NumericUpDown_max_x_rez.Value = Double.Parse(zoznamProperties(2))
            NumericUpDown_max_y_rez.Value = Double.Parse(zoznamProperties(3))




            ' Re-enables recomputation and builds the layout once, with all loaded values in
            ' place.
            Form1.FORMULAR_KVADRATURA_HODNOTY_DOSADENE_DO_FORMULARU = True
            AKTUALIZUJ_KVADRATURU()

        End If


    End Sub
End Class
