''' <summary>
''' Builds rounded corners between consecutive line segments. Segments arrive in batches through the
''' two public PREBER_ methods, are listed in ListBox1, and can be reordered or removed. After every
''' change, PROCEDURA_OBNOVENIA pairs neighbours through Form1.R_MEDZI_USECKAMI and passes the
''' resulting ZAOBLENY_ROH array to Form1 for preview. USECKY_VYBRANE_V_LISTBOXE, INDEXI_USECIEK and
''' the ListBox1 rows line up by position, and every edit keeps all three in step because
''' ListBox1_DrawItem reads both arrays by row number. Button1 commits through PROCEDURA_OK before
''' resetting and closing; Button2 resets and closes without committing.
''' </summary>
Public Class Form8_r_medzi_priamkami
    ''' <summary>
    ''' Holds the most recent batch handed to PREBER_USECKY_Z_FORM_VLOZ_USECKY; it is only read
    ''' there, to append the batch to the listed segments.
    ''' </summary>
    Private USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY() As Form1.USECKA
    ''' <summary>
    ''' Ordered segment list, one element per ListBox1 row; this order decides which neighbours get
    ''' a rounded corner. It is Nothing before the first batch, and a zero-length array after a
    ''' reset or after removing the last row.
    ''' </summary>
    Private USECKY_VYBRANE_V_LISTBOXE() As Form1.USECKA
    Private USECKY_VYBRANE_V_LISTBOXE_Z() As Form1.USECKA
    ''' <summary>
    ''' Corners computed by the last PROCEDURA_OBNOVENIA. With n listed segments it holds n-1
    ''' elements for an open chain and n+1 for a closed one, for example 3 for two closed segments
    ''' and 5 for four.
    ''' </summary>
    Private NOVE_OBJEKTY_PRE_VLOZENIE() As Form1.ZAOBLENY_ROH
    ''' <summary>
    ''' Integer per listed segment, kept at the same position as its segment through append, swap
    ''' and removal; PROCEDURA_OK passes these values to Form1.UPRAV_ZAOBLENE_PRVKY, and each row
    ''' shows its value in red.
    ''' </summary>
    Private INDEXI_USECIEK() As Integer
    Private OSTRIHANE_PRIAMKY() As Form1.USECKA
    ''' <summary>
    ''' PROCEDURA_OBNOVENIA sets this to 0 at its start and, at PREKRESLI, shows an error and
    ''' discards results when it is above 0; within this class it is only ever assigned 0.
    ''' </summary>
    Public STATUS As Integer = 0
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Opens the segment picker modally; the picked segments and their indices enter this form
        ' only through PREBER_USECKY_Z_FORM_VLOZ_USECKY and PREBER_UNDEXI_Z_FORM_VLOZ_USECKY.
        Form_vloz_usecky.ShowDialog()
    End Sub
    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Raises the Form1 flag for this mode; Button1 and Button2 lower it again before closing.
        Form1.zmen_premennu_formular_vloz_radius_medzi_priamky(True)
        ListBox1.SelectedIndex = -1
        ' The data source is detached before Items.Clear, because WinForms does not allow the
        ' Items collection to be changed while a list is bound.
        ListBox1.DataSource = Nothing
        ListBox1.Items.Clear()
        ' Owner drawing lets ComboBox1_DrawItem paint a sample line next to each style name.
        ComboBox1.DrawMode = DrawMode.OwnerDrawFixed
        ComboBox1.Items.Clear()
        ' GetNames returns the DashStyle names in value order, with Custom last. Skipping Custom
        ' therefore leaves each remaining name at a position equal to its enum value, which
        ' ComboBox1_DrawItem relies on when it casts e.Index.
        Dim dashStyles() As String = [Enum].GetNames(GetType(Drawing2D.DashStyle))
        For Each styl_ciary As String In dashStyles
            If styl_ciary = "Custom" Then Continue For
            ComboBox1.Items.Add(styl_ciary)
        Next
        ' Moving from -1 to 0 raises SelectedIndexChanged, so Solid is pushed to Form1 and a
        ' recompute runs as soon as the form loads.
        ComboBox1.SelectedIndex = 0
        ' Controls start from the values kept in Form1. A NumericUpDown value outside its
        ' Minimum..Maximum makes the assignment throw, and a changed value raises ValueChanged,
        ' which writes the value back and recomputes.
        panel_farba_zaoblenych_useciek.BackColor = Form1.farba_upravenych_prkov_radius_medzi_useckami
        NumericUpDown_hrubka_ciary.Value = Form1.hrubka_ciar_upravenych_prvkov_radius_medzi_useckami
        NumericUpDown_radius.Value = Form1.velkost_zaoblenia_prvkov_radius_medzi_useckami
        TextBox_nazov_zaoblenych_useciek.Text = Form1.nazov_upravenych_prvkov_radius_medzi_useckami
        ' Rows are owner drawn so ListBox1_DrawItem can show each segment's colour, coordinates
        ' and index beside its name.
        ListBox1.DrawMode = DrawMode.OwnerDrawFixed


    End Sub

    Private Sub ComboBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem
        ' Text is drawn at x = 60, and the sample line runs from x = 2 to Bounds.X + 55, seven
        ' pixels below the row top.
        e.DrawBackground()
        ' DRAW NAME AND SAMPLE LINE.
        e.Graphics.DrawString(CStr(ComboBox1.Items(e.Index)), e.Font, _
       Brushes.Black, 60, e.Bounds.Y, StringFormat.GenericDefault)
        Dim linePen As New Pen(Brushes.Black, 1.0F)
        ' e.Index doubles as the DashStyle value because Custom was left out of the list at load,
        ' so index 3 draws DashDot.
        linePen.DashStyle = CType(e.Index, Drawing2D.DashStyle)
        e.Graphics.DrawLine(linePen, 2, e.Bounds.Y + 7, e.Bounds.X + 55, e.Bounds.Y + 7)

        ' The pen is created per item, so it is disposed here after each draw.
        linePen.Dispose()
    End Sub

    Private Sub panel_farba_zaoblenych_useciek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panel_farba_zaoblenych_useciek.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            panel_farba_zaoblenych_useciek.BackColor = ColorDialog1.Color
            ' The chosen colour is stored both on the panel and in Form1.
            Form1.ZMEN_PREMENNU_FARBA_PRIAMOK_RADIUSOV(ColorDialog1.Color)
        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Enum.Parse turns the displayed name back into a DashStyle; it returns Object, which the
        ' Form1 setter receives through an implicit conversion.
        Form1.ZMEN_PREMENNU_TYP_CIARY_RADIUSOV_PRIAMOK([Enum].Parse(GetType(Drawing2D.DashStyle), ComboBox1.SelectedItem))
        PROCEDURA_OBNOVENIA()

    End Sub

    Private Sub NumericUpDown_hrubka_ciary_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_hrubka_ciary.ValueChanged
        ' Convert.ToInt32 rounds a Decimal to the nearest even integer on a tie, so 2.5 becomes 2
        ' and 3.5 becomes 4.
        Form1.ZMEN_PREMENNU_HRUBKA_CIARY_RADIUSOV_PRIAMOK(Convert.ToInt32(NumericUpDown_hrubka_ciary.Value))
        PROCEDURA_OBNOVENIA()
    End Sub

    Private Sub TextBox_nazov_zaoblenych_useciek_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_nazov_zaoblenych_useciek.TextChanged
        ' Runs on every keystroke, so each character typed triggers a full recompute and redraw.
        Form1.ZMEN_PREMENNU_NAZOV_RADIUSOV_PRIAMOK(TextBox_nazov_zaoblenych_useciek.Text)
        PROCEDURA_OBNOVENIA()
    End Sub

    Private Sub NumericUpDown_radius_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_radius.ValueChanged
        ' Form1 gets the radius as Double, while PROCEDURA_OBNOVENIA reads
        ' NumericUpDown_radius.Value directly for its own calculations.
        Form1.ZMEN_PREMENNU_POLOMER_RADIUSOV_PRIAMOK(Convert.ToDouble(NumericUpDown_radius.Value))
        PROCEDURA_OBNOVENIA()
    End Sub

    Public Sub PREBER_USECKY_Z_FORM_VLOZ_USECKY(ByVal x() As Form1.USECKA)
        ' The incoming array is kept by reference. ReDim Preserve below makes a new array, so
        ' later growth does not change the caller's array.
        USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY = x

        ' The first batch becomes the list itself. Later batches, including those after a reset
        ' left a zero-length array, are appended.
        If USECKY_VYBRANE_V_LISTBOXE Is Nothing Then
            USECKY_VYBRANE_V_LISTBOXE = USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY
        Else
            ' The list grows by the batch size. For example, 3 listed plus 2 new gives upper bound
            ' 3 + 2 - 1 = 4, and the loop writes new items to slots 5 - 2 + p, which are 3 and 4.
            ReDim Preserve USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length + USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY.Length - 1)
            For p As Integer = 0 To USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY.Length - 1
                USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY.Length + p) = USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY(p)
            Next
        End If
        ' Only the new names are added as rows, so row k keeps matching element k of the grown
        ' list.
        For p As Integer = 0 To USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY.Length - 1
            ListBox1.Items.Add(USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY(p).Nazov)
        Next
    End Sub

    Private Sub ListBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        ' -1 arrives when the list has no rows; there is nothing to paint then.
        If e.Index = -1 Then

        Else
            e.DrawBackground()
            ' Only R, G and B are copied, so the swatch is always opaque whatever alpha the
            ' segment colour has.
            Dim stetec As New SolidBrush(Color.FromArgb(USECKY_VYBRANE_V_LISTBOXE(e.Index).FARBA.R, USECKY_VYBRANE_V_LISTBOXE(e.Index).FARBA.G, USECKY_VYBRANE_V_LISTBOXE(e.Index).FARBA.B))
            ' A font is created and disposed per row; rows use a fixed-width face so the
            ' coordinate columns line up.
            Dim pismo As New Font("Courier New", 8)
            ' Layout across the row: colour swatch at x = 5, name at 20, X1/Y1/X2/Y2 at 150 to
            ' 450, the INDEXI_USECIEK value at 520, and the row number in white on top of the
            ' swatch.
            e.Graphics.FillRectangle(stetec, 5, e.Bounds.Y + 3, 10, 10)
            e.Graphics.DrawString(ListBox1.Items.Item(e.Index).ToString, pismo, Brushes.Black, 20, e.Bounds.Y, StringFormat.GenericDefault)


            e.Graphics.DrawString("X1=:" & USECKY_VYBRANE_V_LISTBOXE(e.Index).X1.ToString, pismo, Brushes.Black, 150, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("Y1=:" & USECKY_VYBRANE_V_LISTBOXE(e.Index).Y1.ToString, pismo, Brushes.Black, 250, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("X2=:" & USECKY_VYBRANE_V_LISTBOXE(e.Index).X2.ToString, pismo, Brushes.Black, 350, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString("Y2=:" & USECKY_VYBRANE_V_LISTBOXE(e.Index).Y2.ToString, pismo, Brushes.Black, 450, e.Bounds.Y, StringFormat.GenericDefault)

            ' Indexes INDEXI_USECIEK by row, so that array must have at least as many elements as
            ' ListBox1 has rows.
            e.Graphics.DrawString(INDEXI_USECIEK(e.Index).ToString, pismo, Brushes.Red, 520, e.Bounds.Y, StringFormat.GenericDefault)
            e.Graphics.DrawString(e.Index.ToString, pismo, Brushes.White, 5, e.Bounds.Y, StringFormat.GenericDefault)
            pismo.Dispose()
            stetec.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Recomputes every corner from the current list order, the radius control and the closing
    ''' checkbox, then hands the result to Form1 and redraws. Each branch leaves by a label: ODOSLI
    ''' sends to Form1, KONIEC only redraws, and PREKRESLI first checks STATUS.
    ''' </summary>
    Public Sub PROCEDURA_OBNOVENIA()
        STATUS = 0
        If USECKY_VYBRANE_V_LISTBOXE Is Nothing Then
            ' ReDim Preserve to upper bound -1 leaves a zero-length array, and it also works when
            ' the array is Nothing.
            ReDim Preserve Form1.USECKA_VLOZENIE(-1)
            ReDim Preserve NOVE_OBJEKTY_PRE_VLOZENIE(-1)
            GoTo KONIEC
        Else
            ' A zero-length list comes from removing the last row or from a reset; preview arrays
            ' are emptied and only a redraw follows.
            If USECKY_VYBRANE_V_LISTBOXE.Length = 0 Then
                ReDim Preserve NOVE_OBJEKTY_PRE_VLOZENIE(-1)
                ReDim Preserve Form1.ZAOBLENE_ROHY_MEDZI_PRIAMKAMI(-1)
                GoTo KONIEC
            Else
                Dim P1, P2, P3, P4, P5, P6 As Form1.USECKA
                ' A single segment has no neighbour. The preview array is emptied, an empty corner
                ' array is sent to Form1, and no corner is built.
                If USECKY_VYBRANE_V_LISTBOXE.Length = 1 Then
                    Form1.ZAPIS_PREMENNU_UZAVRETE_3_ZAOBLENE_PRVKY(False)
                    ReDim Preserve Form1.ZAOBLENE_ROHY_MEDZI_PRIAMKAMI(0)
                    ReDim Preserve NOVE_OBJEKTY_PRE_VLOZENIE(-1)
                    Form1.PREVEZMI_USECKY_Z_FORM8_DO_FORM1_RMU(NOVE_OBJEKTY_PRE_VLOZENIE)

                    GoTo KONIEC
                End If

                ' Two segments with closing on: the corner between them yields segment P1, running
                ' from the start of its L1_VYSTUPNA to the start of its L2_VYSTUPNA, which turns
                ' the pair into three sides.
                If USECKY_VYBRANE_V_LISTBOXE.Length - 1 = 1 And CheckBox_uzatvorit1.Checked = True Then
                    Form1.ZAPIS_PREMENNU_UZAVRETE_3_ZAOBLENE_PRVKY(True)
                    ' Form1's preview array is sized for the three corners of this case.
                    ReDim Preserve Form1.ZAOBLENE_ROHY_MEDZI_PRIAMKAMI(2)
                    ReDim Preserve NOVE_OBJEKTY_PRE_VLOZENIE(2)
                    Form1.ZAPIS_PREMENNU_UZAVRETE_3_ZAOBLENE_PRVKY(True)

                    Dim ZO_1 As Form1.ZAOBLENY_ROH = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), USECKY_VYBRANE_V_LISTBOXE(1), NumericUpDown_radius.Value)
                    P1.X1 = ZO_1.L1_VYSTUPNA.X1
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), USECKY_VYBRANE_V_LISTBOXE(1), NumericUpDown_radius.Value)
                    P1.Y1 = ZO_1.L1_VYSTUPNA.Y1
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), USECKY_VYBRANE_V_LISTBOXE(1), NumericUpDown_radius.Value)
                    P1.X2 = ZO_1.L2_VYSTUPNA.X1
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), USECKY_VYBRANE_V_LISTBOXE(1), NumericUpDown_radius.Value)
                    P1.Y2 = ZO_1.L2_VYSTUPNA.Y1
                    P1.Nazov = "X"
                    P1.Typ_Ciary = Drawing2D.DashStyle.Solid
                    P1.Hrubka_Ciary = 1
                    P1.FARBA = Color.Red

                    ' P2, P3 and P4 are each built from endpoints of two corners, for example P2
                    ' from the L2_VYSTUPNA ends of the corners seg0/P1 and seg1/P1.
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), P1, NumericUpDown_radius.Value)
                    P2.X1 = ZO_1.L2_VYSTUPNA.X2
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), P1, NumericUpDown_radius.Value)
                    P2.Y1 = ZO_1.L2_VYSTUPNA.Y2
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(1), P1, NumericUpDown_radius.Value)
                    P2.X2 = ZO_1.L2_VYSTUPNA.X2
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(1), P1, NumericUpDown_radius.Value)
                    P2.Y2 = ZO_1.L2_VYSTUPNA.Y2

                    P2.Nazov = "X"
                    P2.Typ_Ciary = Drawing2D.DashStyle.Solid
                    P2.Hrubka_Ciary = 1
                    P2.FARBA = Color.Red

                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), P1, NumericUpDown_radius.Value)
                    P3.X1 = ZO_1.L1_VYSTUPNA.X2
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), P1, NumericUpDown_radius.Value)
                    P3.Y1 = ZO_1.L1_VYSTUPNA.Y2
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), USECKY_VYBRANE_V_LISTBOXE(1), NumericUpDown_radius.Value)
                    P3.X2 = ZO_1.L1_VYSTUPNA.X2
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), USECKY_VYBRANE_V_LISTBOXE(1), NumericUpDown_radius.Value)
                    P3.Y2 = ZO_1.L1_VYSTUPNA.Y2

                    P3.Nazov = "X"
                    P3.Typ_Ciary = Drawing2D.DashStyle.Solid
                    P3.Hrubka_Ciary = 1
                    P3.FARBA = Color.Red

                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(1), P1, NumericUpDown_radius.Value)
                    P4.X1 = ZO_1.L1_VYSTUPNA.X2
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(1), P1, NumericUpDown_radius.Value)
                    P4.Y1 = ZO_1.L1_VYSTUPNA.Y2
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(1), USECKY_VYBRANE_V_LISTBOXE(0), NumericUpDown_radius.Value)
                    P4.X2 = ZO_1.L1_VYSTUPNA.X2
                    ZO_1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(1), USECKY_VYBRANE_V_LISTBOXE(0), NumericUpDown_radius.Value)
                    P4.Y2 = ZO_1.L1_VYSTUPNA.Y2

                    P4.Nazov = "X"
                    P4.Typ_Ciary = Drawing2D.DashStyle.Solid
                    P4.Hrubka_Ciary = 1
                    P4.FARBA = Color.Red

                    ' The three corners are chained through their output segments: P3 to P4 at
                    ' corner 0, P4 to P2 at corner 1, and P2 to P3 at corner 2. Each shared
                    ' segment therefore joins two neighbouring arcs.
                    NOVE_OBJEKTY_PRE_VLOZENIE(0) = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), USECKY_VYBRANE_V_LISTBOXE(1), NumericUpDown_radius.Value)
                    NOVE_OBJEKTY_PRE_VLOZENIE(0).L1_VYSTUPNA = P3
                    NOVE_OBJEKTY_PRE_VLOZENIE(0).L2_VYSTUPNA = P4

                    NOVE_OBJEKTY_PRE_VLOZENIE(1) = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(0), P1, NumericUpDown_radius.Value)
                    NOVE_OBJEKTY_PRE_VLOZENIE(1).L1_VYSTUPNA = P4
                    NOVE_OBJEKTY_PRE_VLOZENIE(1).L2_VYSTUPNA = P2

                    NOVE_OBJEKTY_PRE_VLOZENIE(2) = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(1), P1, NumericUpDown_radius.Value)
                    NOVE_OBJEKTY_PRE_VLOZENIE(2).L1_VYSTUPNA = P2
                    NOVE_OBJEKTY_PRE_VLOZENIE(2).L2_VYSTUPNA = P3
                    ' This case goes straight to ODOSLI, so the STATUS check at PREKRESLI is not
                    ' made for it.
                    GoTo ODOSLI

                End If

                If USECKY_VYBRANE_V_LISTBOXE.Length - 1 = 1 And CheckBox_uzatvorit1.Checked = False Then
                    ' Two open segments give upper bound 0, a single corner. Only the p = 0 branch
                    ' runs, so the result is just the corner between the two segments.
                    ReDim Preserve NOVE_OBJEKTY_PRE_VLOZENIE(USECKY_VYBRANE_V_LISTBOXE.Length - 2)
                    For p As Integer = 0 To NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1
                        If p = 0 Then
                            NOVE_OBJEKTY_PRE_VLOZENIE(p) = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p), USECKY_VYBRANE_V_LISTBOXE(p + 1), NumericUpDown_radius.Value)
                        ElseIf p = NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1 Then
                            Dim ZO_1 As Form1.ZAOBLENY_ROH = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p - 1), USECKY_VYBRANE_V_LISTBOXE(p), NumericUpDown_radius.Value)
                            P5 = ZO_1.L2_VYSTUPNA
                            NOVE_OBJEKTY_PRE_VLOZENIE(p) = Form1.R_MEDZI_USECKAMI(P5, USECKY_VYBRANE_V_LISTBOXE(p + 1), NumericUpDown_radius.Value)
                        Else
                            Dim ZO_1 As Form1.ZAOBLENY_ROH = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p - 1), USECKY_VYBRANE_V_LISTBOXE(p), NumericUpDown_radius.Value)
                            P5 = ZO_1.L2_VYSTUPNA
                            P6 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p + 1), USECKY_VYBRANE_V_LISTBOXE(p), NumericUpDown_radius.Value).L1_VYSTUPNA
                            NOVE_OBJEKTY_PRE_VLOZENIE(p) = Form1.R_MEDZI_USECKAMI(P5, P6, NumericUpDown_radius.Value)
                        End If
                    Next
                    GoTo ODOSLI

                End If

                ' n segments with closing on give n + 1 corners. Elements 0 to n-2 come from
                ' neighbouring pairs, n-1 rounds the chain end into closing segment P1, and n
                ' rounds P1 back into the first segment.
                If USECKY_VYBRANE_V_LISTBOXE.Length - 1 > 1 And CheckBox_uzatvorit1.Checked = True Then
                    ReDim Preserve NOVE_OBJEKTY_PRE_VLOZENIE(USECKY_VYBRANE_V_LISTBOXE.Length - 1 + 1)
                    For p As Integer = 0 To NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3
                        NOVE_OBJEKTY_PRE_VLOZENIE(p) = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p), USECKY_VYBRANE_V_LISTBOXE(p + 1), NumericUpDown_radius.Value)
                    Next
                    ' Neighbouring corners share one output segment: corner i's L2_VYSTUPNA starts
                    ' where corner i+1's L1_VYSTUPNA ends, and for i > 0 corner i's L1_VYSTUPNA
                    ' starts where corner i-1's L2_VYSTUPNA ends.
                    For i As Integer = 0 To NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3
                        NOVE_OBJEKTY_PRE_VLOZENIE(i).L2_VYSTUPNA.X1 = NOVE_OBJEKTY_PRE_VLOZENIE(i + 1).L1_VYSTUPNA.X2
                        NOVE_OBJEKTY_PRE_VLOZENIE(i).L2_VYSTUPNA.Y1 = NOVE_OBJEKTY_PRE_VLOZENIE(i + 1).L1_VYSTUPNA.Y2
                        If i > 0 Then
                            NOVE_OBJEKTY_PRE_VLOZENIE(i).L1_VYSTUPNA.X1 = NOVE_OBJEKTY_PRE_VLOZENIE(i - 1).L2_VYSTUPNA.X2
                            NOVE_OBJEKTY_PRE_VLOZENIE(i).L1_VYSTUPNA.Y1 = NOVE_OBJEKTY_PRE_VLOZENIE(i - 1).L2_VYSTUPNA.Y2
                        End If
                    Next
                    ' The last pair corner's L2_VYSTUPNA start is taken from a fresh corner of the
                    ' last two segments, which gives P1 its starting point below.
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3).L2_VYSTUPNA.X1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 2), USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 1), NumericUpDown_radius.Value).L2_VYSTUPNA.X1
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3).L2_VYSTUPNA.Y1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 2), USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 1), NumericUpDown_radius.Value).L2_VYSTUPNA.Y1

                    ' P1 closes the outline from the end of the chain back to the start of corner
                    ' 0's L1_VYSTUPNA, and takes its name, width and dash style from the form's
                    ' controls.
                    P1.X1 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3).L2_VYSTUPNA.X1
                    P1.Y1 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3).L2_VYSTUPNA.Y1
                    P1.X2 = NOVE_OBJEKTY_PRE_VLOZENIE(0).L1_VYSTUPNA.X1
                    P1.Y2 = NOVE_OBJEKTY_PRE_VLOZENIE(0).L1_VYSTUPNA.Y1
                    P1.Nazov = TextBox_nazov_zaoblenych_useciek.Text
                    P1.Hrubka_Ciary = Convert.ToInt32(NumericUpDown_hrubka_ciary.Value)
                    P1.Typ_Ciary = [Enum].Parse(GetType(Drawing2D.DashStyle), ComboBox1.SelectedItem)

                    ' Replaces the start just set with the L1_VYSTUPNA end of the corner between
                    ' the last segment and P1, so the last pair corner meets the corner that
                    ' follows it.
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3).L2_VYSTUPNA.X1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 1), P1, NumericUpDown_radius.Value).L1_VYSTUPNA.X2
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3).L2_VYSTUPNA.Y1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 1), P1, NumericUpDown_radius.Value).L1_VYSTUPNA.Y2

                    Dim DVOJICA As Form1.ZAOBLENY_ROH = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3)
                    ' Element n-1 rounds the trimmed end of the chain into P1.
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2) = Form1.R_MEDZI_USECKAMI(NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 3).L2_VYSTUPNA, P1, NumericUpDown_radius.Value)
                    Dim DVOJICA1 As Form1.ZAOBLENY_ROH = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2)
                    ' Element n rounds from element n-1's L2_VYSTUPNA into corner 0's L1_VYSTUPNA;
                    ' its end point is then taken from the corner between P1 and the first
                    ' segment.
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1) = Form1.R_MEDZI_USECKAMI(NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L2_VYSTUPNA, NOVE_OBJEKTY_PRE_VLOZENIE(0).L1_VYSTUPNA, NumericUpDown_radius.Value)
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L2_VYSTUPNA.X2 = Form1.R_MEDZI_USECKAMI(P1, USECKY_VYBRANE_V_LISTBOXE(0), NumericUpDown_radius.Value).L2_VYSTUPNA.X2
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L2_VYSTUPNA.Y2 = Form1.R_MEDZI_USECKAMI(P1, USECKY_VYBRANE_V_LISTBOXE(0), NumericUpDown_radius.Value).L2_VYSTUPNA.Y2


                    ' Ties element n-1 to element n along their shared segment, as the loop above
                    ' did for the pair corners.
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L2_VYSTUPNA.X1 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L1_VYSTUPNA.X2
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L2_VYSTUPNA.Y1 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L1_VYSTUPNA.Y2

                    ' Moves the start of corner 0 to the end of element n, which closes the loop
                    ' of shared segments.
                    NOVE_OBJEKTY_PRE_VLOZENIE(0).L1_VYSTUPNA.X1 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L2_VYSTUPNA.X2
                    NOVE_OBJEKTY_PRE_VLOZENIE(0).L1_VYSTUPNA.Y1 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L2_VYSTUPNA.Y2


                    ' Element n-1's L1_VYSTUPNA end, and then its L2_VYSTUPNA start, are both set
                    ' from the corner between the last segment and P1. This replaces the start
                    ' written a few lines above.
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L1_VYSTUPNA.X2 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 1), P1, NumericUpDown_radius.Value).L1_VYSTUPNA.X2
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L1_VYSTUPNA.Y2 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 1), P1, NumericUpDown_radius.Value).L1_VYSTUPNA.Y2

                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L2_VYSTUPNA.X1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 1), P1, NumericUpDown_radius.Value).L1_VYSTUPNA.X2
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L2_VYSTUPNA.Y1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(USECKY_VYBRANE_V_LISTBOXE.Length - 1), P1, NumericUpDown_radius.Value).L1_VYSTUPNA.Y2

                    ' Element n's L1_VYSTUPNA end comes from the corner between P1 and the first
                    ' segment.
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L1_VYSTUPNA.X2 = Form1.R_MEDZI_USECKAMI(P1, USECKY_VYBRANE_V_LISTBOXE(0), NumericUpDown_radius.Value).L1_VYSTUPNA.X2
                    NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L1_VYSTUPNA.Y2 = Form1.R_MEDZI_USECKAMI(P1, USECKY_VYBRANE_V_LISTBOXE(0), NumericUpDown_radius.Value).L1_VYSTUPNA.Y2

                End If
                ' n segments with closing off give n-1 corners, one per neighbouring pair; the
                ' second loop then trims the segment between two corners at both ends.
                If USECKY_VYBRANE_V_LISTBOXE.Length - 1 > 1 And CheckBox_uzatvorit1.Checked = False Then
                    ReDim Preserve NOVE_OBJEKTY_PRE_VLOZENIE(USECKY_VYBRANE_V_LISTBOXE.Length - 2)
                    For p As Integer = 0 To USECKY_VYBRANE_V_LISTBOXE.Length - 1 - 1
                        NOVE_OBJEKTY_PRE_VLOZENIE(p) = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p), USECKY_VYBRANE_V_LISTBOXE(p + 1), NumericUpDown_radius.Value)
                    Next
                    For p As Integer = 0 To USECKY_VYBRANE_V_LISTBOXE.Length - 1 - 1
                        ' The last p is skipped because p + 2 would run past the list. For
                        ' example, with 4 segments only p = 0 and p = 1 are trimmed.
                        If p = USECKY_VYBRANE_V_LISTBOXE.Length - 1 - 1 Then Continue For
                        ' Corner p's L2_VYSTUPNA now starts where the next corner's L1_VYSTUPNA
                        ' ends, and the next corner's L1_VYSTUPNA starts where corner p's
                        ' L2_VYSTUPNA ends. This is what the middle segment is cut to.
                        NOVE_OBJEKTY_PRE_VLOZENIE(p).L2_VYSTUPNA.X1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p + 1), USECKY_VYBRANE_V_LISTBOXE(p + 2), NumericUpDown_radius.Value).L1_VYSTUPNA.X2
                        NOVE_OBJEKTY_PRE_VLOZENIE(p).L2_VYSTUPNA.Y1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p + 1), USECKY_VYBRANE_V_LISTBOXE(p + 2), NumericUpDown_radius.Value).L1_VYSTUPNA.Y2

                        NOVE_OBJEKTY_PRE_VLOZENIE(p + 1).L1_VYSTUPNA.X1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p), USECKY_VYBRANE_V_LISTBOXE(p + 1), NumericUpDown_radius.Value).L2_VYSTUPNA.X2
                        NOVE_OBJEKTY_PRE_VLOZENIE(p + 1).L1_VYSTUPNA.Y1 = Form1.R_MEDZI_USECKAMI(USECKY_VYBRANE_V_LISTBOXE(p), USECKY_VYBRANE_V_LISTBOXE(p + 1), NumericUpDown_radius.Value).L2_VYSTUPNA.Y2

                    Next
                    GoTo PREKRESLI

                End If
            End If
        End If
PREKRESLI:
        ' Reached by the open chain of more than two segments, by the closed chain of more than
        ' two segments, and by no other branch.
        If STATUS = 0 Then
            LABEL_STAV.Text = "Ok"
            LABEL_STAV.ForeColor = Color.Green
            LABEL_STAV.BackColor = Me.BackColor
        ElseIf STATUS > 0 Then
            ' On error every computed result is emptied, and the jump to KONIEC skips ODOSLI, so
            ' Form1 receives nothing for this pass.
            LABEL_STAV.Text = "Chyba: Niektoré úsecky sú rovnobežné."
            LABEL_STAV.ForeColor = Color.Yellow
            LABEL_STAV.BackColor = Color.Red
            ReDim Preserve NOVE_OBJEKTY_PRE_VLOZENIE(-1)
            ReDim Preserve Form1.ZAOBLENE_ROHY_MEDZI_PRIAMKAMI(-1)
            ReDim Preserve OSTRIHANE_PRIAMKY(-1)
            GoTo KONIEC
        End If
ODOSLI:
        ' Form1 receives the whole corner array for preview drawing.
        Form1.PREVEZMI_USECKY_Z_FORM8_DO_FORM1_RMU(NOVE_OBJEKTY_PRE_VLOZENIE)
KONIEC:
        ' Every path ends with a Form1 redraw, including the empty and error cases.
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Removes the selected row. Nothing selected or an empty list beeps; a single row empties both
    ''' parallel arrays; longer lists remove the entry through the two helpers. A recompute follows
    ''' in every case.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If USECKY_VYBRANE_V_LISTBOXE Is Nothing Then
            System.Media.SystemSounds.Beep.Play()
        Else
            If USECKY_VYBRANE_V_LISTBOXE.Length = 1 Then
                If ListBox1.SelectedIndex = -1 Then
                    System.Media.SystemSounds.Beep.Play()
                    GoTo PREKRESLI
                End If

                If ListBox1.SelectedIndex = 0 Then
                    ListBox1.Items.RemoveAt(0)
                    ' With one segment the selected index can only be 0, so the segment array and
                    ' INDEXI_USECIEK are both emptied to keep them in step with ListBox1.
                    ReDim Preserve USECKY_VYBRANE_V_LISTBOXE(-1)
                    ReDim Preserve INDEXI_USECIEK(-1)
                    GoTo PREKRESLI
                End If
            End If
            If USECKY_VYBRANE_V_LISTBOXE.Length = 0 Then
                System.Media.SystemSounds.Beep.Play()
            Else
                If USECKY_VYBRANE_V_LISTBOXE.Length > 1 Then
                    If ListBox1.SelectedIndex = -1 Then
                        System.Media.SystemSounds.Beep.Play()
                    Else
                        If ListBox1.SelectedIndex = ListBox1.SelectedIndex Then
                            Dim vybrany_index As Integer = ListBox1.SelectedIndex
                            ' Segment and index are removed at the same position, so the arrays
                            ' and ListBox1 rows stay aligned.
                            odstran_prvok_s_indexom(vybrany_index)
                            odstran_INDEX_s_indexom(vybrany_index)
                        Else
                        End If

                    End If
                Else
                    ' ak je iba jeden prvok
                End If
            End If
        End If
PREKRESLI:
        PROCEDURA_OBNOVENIA()


    End Sub
    ''' <summary>
    ''' Removes element n by shifting later elements down one place, then shrinks the array and the
    ''' row list. For example, with 4 items and n = 1, elements 2 and 3 move to 1 and 2, the array
    ''' drops to 3, and all row names are rewritten.
    ''' </summary>
    Sub odstran_prvok_s_indexom(ByVal n As Integer)
        For i = n To USECKY_VYBRANE_V_LISTBOXE.Length - 1
            ' When n is the last index, nothing needs shifting: the array and row n are dropped,
            ' and the new last row is selected.
            If USECKY_VYBRANE_V_LISTBOXE.Length - 1 = n Then
                ReDim Preserve USECKY_VYBRANE_V_LISTBOXE(i - 1)
                ListBox1.Items.RemoveAt(i)
                ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
                Exit Sub
            End If


            If USECKY_VYBRANE_V_LISTBOXE.Length >= n Then
                If i = USECKY_VYBRANE_V_LISTBOXE.Length - 1 Then
                    ' When the shift reaches the end, the duplicated last element is dropped. Row
                    ' i-1 is removed and every row is renamed from the array, so row texts match
                    ' the shifted order.
                    ReDim Preserve USECKY_VYBRANE_V_LISTBOXE(i - 1)
                    ListBox1.Items.RemoveAt(i - 1)
                    For j = 0 To USECKY_VYBRANE_V_LISTBOXE.Length - 1
                        ListBox1.Items.Item(j) = USECKY_VYBRANE_V_LISTBOXE(j).Nazov
                    Next
                    ListBox1.SetSelected(n, True)
                    Exit Sub
                Else
                    USECKY_VYBRANE_V_LISTBOXE(i) = USECKY_VYBRANE_V_LISTBOXE(i + 1)
                End If

            End If
        Next

    End Sub


    ''' <summary>
    ''' Moves the selected segment up one place, swapping it with the one above in the segment
    ''' array, the ListBox1 rows and INDEXI_USECIEK. The first row cannot move and beeps.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListBox1.SelectedIndex > ListBox1.Items.Count Then GoTo PREKRESLI
        If ListBox1.SelectedIndex = -1 Then
            System.Media.SystemSounds.Beep.Play()
            GoTo PREKRESLI
        Else
            If ListBox1.SelectedIndex = 0 Then
                System.Media.SystemSounds.Beep.Play()
                GoTo PREKRESLI
            Else
                If ListBox1.SelectedIndex > 0 Then
                    ' The index is saved because removing the row above shifts SelectedIndex.
                    Dim CISLO As Integer = ListBox1.SelectedIndex
                    Dim USECKA As Form1.USECKA = USECKY_VYBRANE_V_LISTBOXE(ListBox1.SelectedIndex - 1)
                    USECKY_VYBRANE_V_LISTBOXE(ListBox1.SelectedIndex - 1) = USECKY_VYBRANE_V_LISTBOXE(ListBox1.SelectedIndex)
                    USECKY_VYBRANE_V_LISTBOXE(ListBox1.SelectedIndex) = USECKA
                    Dim POLOZKA As Object = ListBox1.Items.Item(ListBox1.SelectedIndex - 1)
                    ' Removing the row above and re-inserting it at the saved index swaps the two
                    ' rows. For example, with row 2 selected, row 1 is removed and re-inserted at
                    ' 2, so the selected item ends up at 1.
                    ListBox1.Items.RemoveAt(ListBox1.SelectedIndex - 1)
                    ListBox1.Items.Insert(CISLO, POLOZKA)
                    POSUN_NAHOR_INDEX(CISLO)
                    ' Refresh repaints the rows, whose drawn coordinates come from the swapped
                    ' array.
                    ListBox1.Refresh()
                Else

                End If
            End If
        End If
PREKRESLI:
        PROCEDURA_OBNOVENIA()
    End Sub

    ''' <summary>
    ''' Moves the selected segment down one place, mirroring Button3; the last row cannot move and
    ''' beeps.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ListBox1.SelectedIndex > ListBox1.Items.Count Then GoTo PREKRESLI
        If ListBox1.SelectedIndex = -1 Then
            System.Media.SystemSounds.Beep.Play()
            GoTo PREKRESLI
        Else
            If ListBox1.SelectedIndex = ListBox1.Items.Count - 1 Then
                System.Media.SystemSounds.Beep.Play()
                GoTo PREKRESLI
            Else
                If ListBox1.SelectedIndex < ListBox1.Items.Count Then
                    Dim CISLO As Integer = ListBox1.SelectedIndex
                    Dim USECKA As Form1.USECKA = USECKY_VYBRANE_V_LISTBOXE(ListBox1.SelectedIndex + 1)
                    USECKY_VYBRANE_V_LISTBOXE(ListBox1.SelectedIndex + 1) = USECKY_VYBRANE_V_LISTBOXE(ListBox1.SelectedIndex)
                    USECKY_VYBRANE_V_LISTBOXE(ListBox1.SelectedIndex) = USECKA
                    Dim POLOZKA As Object = ListBox1.Items.Item(ListBox1.SelectedIndex + 1)
                    ' Removing the row below and inserting it at the saved index puts it above.
                    ' For example, with row 1 selected, row 2 is re-inserted at 1, so the selected
                    ' item ends up at 2.
                    ListBox1.Items.RemoveAt(ListBox1.SelectedIndex + 1)
                    ListBox1.Items.Insert(CISLO, POLOZKA)
                    POSUN_NADOL_INDEX(CISLO)

                    ListBox1.Refresh()
                Else
                End If
            End If
        End If
PREKRESLI:


        PROCEDURA_OBNOVENIA()
    End Sub

    ''' <summary>
    ''' Appends a batch of indices to INDEXI_USECIEK. The first batch is taken by reference; later
    ''' ones, including after a reset left a zero-length array, are copied onto the end.
    ''' </summary>
    Public Sub PREBER_UNDEXI_Z_FORM_VLOZ_USECKY(ByVal x() As Integer)

        If INDEXI_USECIEK Is Nothing Then
            'je to prazdne
        Else
            ' Any non-Nothing array, even an empty one, takes the append path.
            If INDEXI_USECIEK.Length > -1 Then GoTo DIMREDIM
        End If

        ReDim Preserve INDEXI_USECIEK(x.Length - 1)
        INDEXI_USECIEK = x
        GoTo KONIEC
DIMREDIM:
        Dim ORIG As Integer = INDEXI_USECIEK.Length
        ' Example: 3 stored plus 2 new gives upper bound 3 + 2 - 1 = 4, and x(0) and x(1) land in
        ' slots 3 and 4.
        ReDim Preserve INDEXI_USECIEK(INDEXI_USECIEK.Length + x.Length - 1)
        For i As Integer = 0 To x.Length - 1

            INDEXI_USECIEK(ORIG + i) = x(i)
        Next
KONIEC:
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Deletes position n from INDEXI_USECIEK by shifting later values down one place and trimming
    ''' the last slot. For example, [7,8,9,4] with n = 1 becomes [7,9,4].
    ''' </summary>
    Sub odstran_INDEX_s_indexom(ByVal n As Integer)
        ' STARE refers to the same array, not a copy. The shift still works because each read,
        ' STARE(i + 1), is ahead of the write at i.
        Dim STARE() As Integer = INDEXI_USECIEK
        Dim VYSKYT_N_V_POLI As Boolean = False
        For i = 0 To INDEXI_USECIEK.Length - 1
            If i = n Then VYSKYT_N_V_POLI = True
            If VYSKYT_N_V_POLI = False Then
                INDEXI_USECIEK(i) = STARE(i)
            ElseIf VYSKYT_N_V_POLI = True Then
                If i = INDEXI_USECIEK.Length - 1 Then
                    ' At the last position the array is shortened by one; the For bound was fixed
                    ' when the loop began, so the loop ends here.
                    ReDim Preserve INDEXI_USECIEK(INDEXI_USECIEK.Length - 2)
                Else
                    INDEXI_USECIEK(i) = STARE(i + 1)
                End If
            Else
            End If
        Next
    End Sub
    ''' <summary>
    ''' Swaps positions X and X-1 of INDEXI_USECIEK to follow a row moved up; X = 0 leaves the array
    ''' unchanged.
    ''' </summary>
    Public Sub POSUN_NAHOR_INDEX(ByRef X As Integer)
        Dim INDEXI() As Integer = INDEXI_USECIEK
        If X = 0 Then Exit Sub
        Dim HODNOTA As Integer = INDEXI_USECIEK(X)
        INDEXI_USECIEK(X) = INDEXI(X - 1)
        INDEXI_USECIEK(X - 1) = HODNOTA
    End Sub
    ''' <summary>
    ''' Swaps positions X and X+1 to follow a row moved down; the last position leaves the array
    ''' unchanged.
    ''' </summary>
    Public Sub POSUN_NADOL_INDEX(ByRef X As Integer)
        Dim INDEXI() As Integer = INDEXI_USECIEK
        If X = INDEXI_USECIEK.Length - 1 Then Exit Sub
        Dim HODNOTA As Integer = INDEXI_USECIEK(X)
        INDEXI_USECIEK(X) = INDEXI(X + 1)
        INDEXI_USECIEK(X + 1) = HODNOTA
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' PROCEDURA_OK must run before the reset, because the reset empties the corner and index
        ' arrays that the commit reads.
        PROCEDURA_OK()
        PROCEDURA_RESETUJ_NASTAVENIE_FROMULARU()
        Form1.zmen_premennu_formular_vloz_radius_medzi_priamky(False)
        Me.Close()
        Form1.KRESLIC()
    End Sub

    Private Sub CheckBox_uzatvorit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_uzatvorit1.CheckedChanged
        ' Toggling the closing option switches PROCEDURA_OBNOVENIA between its open and closed
        ' branches, which also changes the corner count.
        PROCEDURA_OBNOVENIA()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim vypis As String = ""
        ' Collects both output segments of every computed corner into one text block labelled by
        ' corner number.
        For I As Integer = 0 To NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1
            Dim vypis1 As String = "objekt=:[" & I & "]" & Environment.NewLine & _
             "L1X1=:" & NOVE_OBJEKTY_PRE_VLOZENIE(I).L1_VYSTUPNA.X1 & Environment.NewLine & _
             "L1Y1=:" & NOVE_OBJEKTY_PRE_VLOZENIE(I).L1_VYSTUPNA.Y1 & Environment.NewLine & _
             "L1X2=:" & NOVE_OBJEKTY_PRE_VLOZENIE(I).L1_VYSTUPNA.X2 & Environment.NewLine & _
             "L1Y2=:" & NOVE_OBJEKTY_PRE_VLOZENIE(I).L1_VYSTUPNA.Y2 & Environment.NewLine & _
             "                 "

            Dim vypis2 As String = "objekt=:[" & I & "]" & Environment.NewLine & _
             "L2X1=:" & NOVE_OBJEKTY_PRE_VLOZENIE(I).L2_VYSTUPNA.X1 & Environment.NewLine & _
             "L2Y1=:" & NOVE_OBJEKTY_PRE_VLOZENIE(I).L2_VYSTUPNA.Y1 & Environment.NewLine & _
             "L2X2=:" & NOVE_OBJEKTY_PRE_VLOZENIE(I).L2_VYSTUPNA.X2 & Environment.NewLine & _
             "L2Y2=:" & NOVE_OBJEKTY_PRE_VLOZENIE(I).L2_VYSTUPNA.Y2 & Environment.NewLine & _
             "                 "
            vypis = vypis & vypis1 & vypis2
        Next

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim vypis As String = ""
        ' The If operator gives an upper bound of -1 when no indices are stored, so the loop is
        ' skipped and an empty message is shown.
        For I As Integer = 0 To If(INDEXI_USECIEK Is Nothing, -1, INDEXI_USECIEK.Length - 1)
            vypis = vypis & Environment.NewLine & "INDEX(" & I & ")=:" & INDEXI_USECIEK(I)
        Next
        MsgBox(vypis)
    End Sub

    ''' <summary>
    ''' Commits the computed corners to Form1's geometry. The branch is chosen by corner count and
    ''' by the two checkboxes; each branch sends C members through
    ''' PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC and segments through
    ''' PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK.
    ''' </summary>
    Public Sub PROCEDURA_OK()
        If NOVE_OBJEKTY_PRE_VLOZENIE.Length = 0 Then
            MsgBox("nie su žiadne upravené prvky")
            Exit Sub
        End If
        If NOVE_OBJEKTY_PRE_VLOZENIE Is Nothing Then
            MsgBox("nie su žiadne upravené prvky")
            Exit Sub
        End If
        ' Three corners come from two closed segments, but also from an open chain of four. Both
        ' branches here require closing on, so the open case falls through to the general branches
        ' below.
        If NOVE_OBJEKTY_PRE_VLOZENIE.Length = 3 Then ' AK SU TRI PRVKY - UZATVORENY OBVOD 
            If CheckBox_nahradit_povodnu_geometriu.Checked = True And CheckBox_uzatvorit1.Checked = True Then 'V PRIPADE UZATVORENICA PRVKY NAHRADIA POVODNU GEOMETRIU
                ' The first two stored indices are passed together with corners 0 and 2, and then
                ' only corner 0's L2_VYSTUPNA is added as a segment.
                Form1.UPRAV_ZAOBLENE_PRVKY(INDEXI_USECIEK(0), INDEXI_USECIEK(1), NOVE_OBJEKTY_PRE_VLOZENIE(0))
                Form1.UPRAV_ZAOBLENE_PRVKY(INDEXI_USECIEK(0), INDEXI_USECIEK(1), NOVE_OBJEKTY_PRE_VLOZENIE(2))

                Dim kruhy(2) As Form1.KRUH
                kruhy(0) = NOVE_OBJEKTY_PRE_VLOZENIE(0).C
                kruhy(1) = NOVE_OBJEKTY_PRE_VLOZENIE(1).C
                kruhy(2) = NOVE_OBJEKTY_PRE_VLOZENIE(2).C
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy)

                Dim USECKY(0) As Form1.USECKA
                USECKY(0) = NOVE_OBJEKTY_PRE_VLOZENIE(0).L2_VYSTUPNA
                Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(USECKY)
                GoTo FINISH
            ElseIf CheckBox_nahradit_povodnu_geometriu.Checked = False And CheckBox_uzatvorit1.Checked = True Then 'IBA NOVEJ AK UZATVORI OBVOD

                ' Without replacement, all three C members and one output segment from each corner
                ' are added.
                Dim kruhy(2) As Form1.KRUH
                kruhy(0) = NOVE_OBJEKTY_PRE_VLOZENIE(0).C
                kruhy(1) = NOVE_OBJEKTY_PRE_VLOZENIE(1).C
                kruhy(2) = NOVE_OBJEKTY_PRE_VLOZENIE(2).C
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy)
                Dim USECKY(2) As Form1.USECKA
                USECKY(0) = NOVE_OBJEKTY_PRE_VLOZENIE(0).L2_VYSTUPNA
                USECKY(1) = NOVE_OBJEKTY_PRE_VLOZENIE(1).L1_VYSTUPNA
                USECKY(2) = NOVE_OBJEKTY_PRE_VLOZENIE(2).L1_VYSTUPNA
                Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(USECKY)
                GoTo FINISH

            End If


        End If
        ' A single corner comes from two open segments; the branch taken depends only on the
        ' replace checkbox.
        If NOVE_OBJEKTY_PRE_VLOZENIE.Length = 1 Then ' AK JE IBA JEDEN PRVO AK JE TO ZAOBLENY ROH OTEVRENEHO TVARU

            If CheckBox_nahradit_povodnu_geometriu.Checked = True And CheckBox_uzatvorit1.Checked = False Then
                Form1.UPRAV_ZAOBLENE_PRVKY(INDEXI_USECIEK(0), INDEXI_USECIEK(1), NOVE_OBJEKTY_PRE_VLOZENIE(0))
                Dim kruhy(0) As Form1.KRUH
                kruhy(0) = NOVE_OBJEKTY_PRE_VLOZENIE(0).C
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy)
                GoTo FINISH
            ElseIf CheckBox_nahradit_povodnu_geometriu.Checked = False And CheckBox_uzatvorit1.Checked = False Then ' IBA NOVE PRVKY

                ' Without replacement, both output segments of the corner are added along with its
                ' C member.
                Dim USECKY(1) As Form1.USECKA
                USECKY(0) = NOVE_OBJEKTY_PRE_VLOZENIE(0).L1_VYSTUPNA
                USECKY(1) = NOVE_OBJEKTY_PRE_VLOZENIE(0).L2_VYSTUPNA
                Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(USECKY)
                Dim kruhy(0) As Form1.KRUH
                kruhy(0) = NOVE_OBJEKTY_PRE_VLOZENIE(0).C
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy)
                GoTo FINISH
            End If


        End If
        ' Closed chains of more than two segments: every corner adds its C member. Corner 0 is
        ' paired with the first and last stored indices, middle corners with indices i-1 and i,
        ' and the last corner with the last index twice.
        If NOVE_OBJEKTY_PRE_VLOZENIE.Length > 1 And CheckBox_nahradit_povodnu_geometriu.Checked = True And CheckBox_uzatvorit1.Checked = True And USECKY_VYBRANE_V_LISTBOXE.Length > 2 Then 'AK JE POVOLENE NAHRADZOVANIE PUVODNEJ GEOMETRIE A AK ZAROVEN PRVKY UZATVORAJU OBVOD
            For i As Integer = 0 To NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1
                Dim kruhy(0) As Form1.KRUH
                kruhy(0) = NOVE_OBJEKTY_PRE_VLOZENIE(i).C
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy)
                If i = 0 Then
                    Form1.UPRAV_ZAOBLENE_PRVKY(INDEXI_USECIEK(0), INDEXI_USECIEK(INDEXI_USECIEK.Length - 1), NOVE_OBJEKTY_PRE_VLOZENIE(0))
                ElseIf i = NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1 Then

                    Dim PRIAMKA2 As Form1.USECKA

                    ' PRIAMKA2 is element n-1's L1_VYSTUPNA reversed, starting at its end point,
                    ' and is added as a new segment before the last corner is passed on.
                    PRIAMKA2.X1 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L1_VYSTUPNA.X2


                    PRIAMKA2.Y1 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L1_VYSTUPNA.Y2
                    PRIAMKA2.X2 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L1_VYSTUPNA.X1
                    PRIAMKA2.Y2 = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 2).L1_VYSTUPNA.Y1
                    PRIAMKA2.Nazov = "VLOZENA"

                    Dim USECKY(0) As Form1.USECKA
                    USECKY(0) = PRIAMKA2
                    Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(USECKY)
                    Form1.UPRAV_ZAOBLENE_PRVKY(INDEXI_USECIEK(INDEXI_USECIEK.Length - 1), INDEXI_USECIEK(INDEXI_USECIEK.Length - 1), NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1))
                Else

                    Form1.UPRAV_ZAOBLENE_PRVKY(INDEXI_USECIEK(i - 1), INDEXI_USECIEK(i), NOVE_OBJEKTY_PRE_VLOZENIE(i - 1))

                End If
            Next
        ElseIf NOVE_OBJEKTY_PRE_VLOZENIE.Length > 1 And CheckBox_nahradit_povodnu_geometriu.Checked = True And CheckBox_uzatvorit1.Checked = False And USECKY_VYBRANE_V_LISTBOXE.Length > 2 Then  'AK JE POVOLENE NAHRADZOVANIE PUVODNEJ GEOMETRIE A AK PRVKY NEUZATVORAJU OBVOD
            ' Open chains: corner i sits between segments i and i+1, so it is passed indices i and
            ' i+1. n segments give n-1 corners, which keeps i + 1 within the index array.
            For i As Integer = 0 To NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1
                Form1.UPRAV_ZAOBLENE_PRVKY(INDEXI_USECIEK(i), INDEXI_USECIEK(i + 1), NOVE_OBJEKTY_PRE_VLOZENIE(i))
                Dim kruhy(0) As Form1.KRUH
                kruhy(0) = NOVE_OBJEKTY_PRE_VLOZENIE(i).C
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy)

            Next
        ElseIf NOVE_OBJEKTY_PRE_VLOZENIE.Length > 1 And CheckBox_nahradit_povodnu_geometriu.Checked = False And CheckBox_uzatvorit1.Checked = False And USECKY_VYBRANE_V_LISTBOXE.Length > 2 Then
            ' Without replacement, each corner adds its L1_VYSTUPNA, named from the text box, and
            ' its C member. The last corner's L2_VYSTUPNA is added after the loop, so 3 segments
            ' give 2 corners and 3 new segments.
            For i As Integer = 0 To NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1
                Dim VKLADANA_USECKA As Form1.USECKA
                VKLADANA_USECKA.X1 = NOVE_OBJEKTY_PRE_VLOZENIE(i).L1_VYSTUPNA.X1
                VKLADANA_USECKA.Y1 = NOVE_OBJEKTY_PRE_VLOZENIE(i).L1_VYSTUPNA.Y1
                VKLADANA_USECKA.X2 = NOVE_OBJEKTY_PRE_VLOZENIE(i).L1_VYSTUPNA.X2
                VKLADANA_USECKA.Y2 = NOVE_OBJEKTY_PRE_VLOZENIE(i).L1_VYSTUPNA.Y2
                VKLADANA_USECKA.Nazov = TextBox_nazov_zaoblenych_useciek.Text
                Dim USECKY_DO_FORM1(0) As Form1.USECKA
                USECKY_DO_FORM1(0) = VKLADANA_USECKA
                Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(USECKY_DO_FORM1)
                Dim kruhy(0) As Form1.KRUH
                kruhy(0) = NOVE_OBJEKTY_PRE_VLOZENIE(i).C
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy)

            Next
            NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L2_VYSTUPNA.Nazov = TextBox_nazov_zaoblenych_useciek.Text
            Dim USECKY1(0) As Form1.USECKA
            USECKY1(0) = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L2_VYSTUPNA
            Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(USECKY1)


        ElseIf NOVE_OBJEKTY_PRE_VLOZENIE.Length > 1 And CheckBox_nahradit_povodnu_geometriu.Checked = False And CheckBox_uzatvorit1.Checked = True And USECKY_VYBRANE_V_LISTBOXE.Length > 2 Then
            ' Closed without replacement: every corner adds its C member, and every corner but the
            ' first adds its L1_VYSTUPNA. The last corner's L2_VYSTUPNA is added after the loop.
            For i As Integer = 0 To NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1

                Dim kruhy(0) As Form1.KRUH
                kruhy(0) = NOVE_OBJEKTY_PRE_VLOZENIE(i).C
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(kruhy)

                If i = 0 Then
                Else
                    Dim USECKY(0) As Form1.USECKA
                    USECKY(0) = NOVE_OBJEKTY_PRE_VLOZENIE(i).L1_VYSTUPNA
                    Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(USECKY)
                End If

            Next
            NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L2_VYSTUPNA.Nazov = TextBox_nazov_zaoblenych_useciek.Text
            Dim USECKY1(0) As Form1.USECKA
            USECKY1(0) = NOVE_OBJEKTY_PRE_VLOZENIE(NOVE_OBJEKTY_PRE_VLOZENIE.Length - 1).L2_VYSTUPNA
            Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(USECKY1)

        Else

        End If

        GoTo FINISH
FINISH:

        ' Redraws after any commit branch, or none.
        Form1.KRESLIC()
    End Sub
    ''' <summary>
    ''' Shows a number with the coordinates of two segments in a message box.
    ''' </summary>
    Sub MSG_LINE(ByVal I As Integer, ByVal x1 As Form1.USECKA, ByVal x2 As Form1.USECKA)
        Dim vypis As String = I & Environment.NewLine & _
            "L1_vyst=: X1=:" & x1.X1 & " Y1=:" & x1.Y1 & " X2=:" & x1.X2 & " Y2=:" & x1.Y2 & Environment.NewLine & _
             "L2_vyst=: X1=:" & x2.X1 & " Y1=:" & x2.Y1 & " X2=:" & x2.X2 & " Y2=:" & x2.Y2
        MsgBox(vypis)
    End Sub

    Private Sub panel_farba_zaoblenych_useciek_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panel_farba_zaoblenych_useciek.Paint

    End Sub
    ''' <summary>
    ''' Clears this mode's state. Arrays become zero-length rather than Nothing, so later calls take
    ''' the Length = 0 branch in PROCEDURA_OBNOVENIA and the append paths in the PREBER_ methods.
    ''' </summary>
    Public Sub PROCEDURA_RESETUJ_NASTAVENIE_FROMULARU()
        ' Lowers the same Form1 flag that zmen_premennu_formular_vloz_radius_medzi_priamky sets,
        ' by writing the field directly.
        Form1.formular_vlozenie_radiusu_medzi_usecky = False
        ReDim Preserve Form1.ZAOBLENE_ROHY_MEDZI_PRIAMKAMI(-1)
        ReDim Preserve USECKY_PRE_VLOZENIE_Z_FORM_VLOZ_USECKY(-1)
        ReDim Preserve USECKY_VYBRANE_V_LISTBOXE(-1)
        ReDim Preserve USECKY_VYBRANE_V_LISTBOXE_Z(-1)
        ReDim Preserve NOVE_OBJEKTY_PRE_VLOZENIE(-1)
        ReDim Preserve INDEXI_USECIEK(-1)
        ReDim Preserve OSTRIHANE_PRIAMKY(-1)
        STATUS = 0
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Cancel path: state is cleared without PROCEDURA_OK, so no corner reaches Form1's
        ' geometry.
        PROCEDURA_RESETUJ_NASTAVENIE_FROMULARU()
        Form1.zmen_premennu_formular_vloz_radius_medzi_priamky(False)
        Me.Close()
        Form1.KRESLIC()

    End Sub

    Private Sub NumericUpDown_radius_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_radius.KeyPress
        ' Keystrokes in the radius box go through the same Form1 numeric filter as the line width
        ' box.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_hrubka_ciary_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_hrubka_ciary.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub TextBox_nazov_zaoblenych_useciek_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_zaoblenych_useciek.KeyPress
        ' Keystrokes in the name box go through Form1's text filter before TextChanged pushes the
        ' name and recomputes.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)

    End Sub
End Class
