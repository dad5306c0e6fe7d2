' A dialog whose parameter controls feed one shared instruction and a live preview. Almost every
' ValueChanged, CheckedChanged and SelectedIndexChanged handler calls
' OBNOV_INSTRUKCIU_RIADKOVAT_HRANU, and the KeyPress handlers send numeric keystrokes through a
' shared Form1 helper. Panel_nahlad paints a triangle scaled from the length and angle fields. It
' draws the tool at the pass that TrackBar1 selects from
' Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR. All state lives in shared Form1 fields,
' so closing the form must empty them and ask Form1 to redraw.
Partial Public Class Form_OPERACIE_RIADKOVAT_HRANU
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This button and the Escape key in the handler below both go through Close, so the
    ''' FormClosing reset runs whichever way the dialog is left.
    ''' </summary>
    Private Sub Button_ZRUSIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZRUSIT.Click
        Me.Close()
    End Sub

    Private Sub Form_OPERACIE_RIADKOVAT_HRANU_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '' ak uzivatel stiskne ESC tak zavri formular
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close path and returns the shared Form1 state to its idle values. The next
    ''' time the dialog opens, it then starts with no leftover list items, output profiles or edit
    ''' target.
    ''' </summary>
    Private Sub Form_OPERACIE_RIADKOVAT_HRANU_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU = False 'nastaví že formular je zrušený

        Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_FORMULAR_ZOBRAZENY = False
        ' ReDim with an upper bound of -1 leaves a zero-length array rather than Nothing. Checks
        ' such as Length - 1 = -1 in KRESLI_NAHLAD_NA_PANEL can therefore still read it without a
        ' null test.
        ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(-1)  ''vymazat obsah 
        ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PROFILY_VYSTUP(-1)
        Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA = False 'zhodit vlajočku aby mohla byt znova pouzita v ostatných blokoch programu
        ' -1 is the value this field takes when no existing item is selected for editing.
        Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA_INDEX = -1

        Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PREMENNE_DOSADENE_DO_FORMULARU = False  '' nastaví konštantu na pôvodnú hodnotu
        ' Empties the arrow and point marker arrays so the following KRESLIC call draws the main
        ' view without this dialog's markers.
        ReDim Preserve Form1.MINI_SIPKA(-1)  '' znici doterajsie 
        ReDim Preserve Form1.ZNACKA_BODU(-1)  '' znici doterajsie 
        ' The redraw comes last, after all flags and arrays are reset, so the main view paints the
        ' cleared state.
        Form1.KRESLIC()
    End Sub



    ''' <summary>
    ''' Each parameter handler rebuilds the instruction from the current control values, so the
    ''' instruction always follows what the user last changed.
    ''' </summary>
    Private Sub CheckBox_strma_stena_na_zaciatku_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_strma_stena_na_zaciatku.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub CheckBox_rovinna_oblast_na_spodu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_rovinna_oblast_na_spodu.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub RadioButton_strana_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_A.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub RadioButton_susledne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_pridavok_XY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_pridavok_XY.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_posuv_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_posuv.ValueChanged

    End Sub

    Private Sub NumericUpDown_prisuv_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prisuv.ValueChanged
    End Sub

    Private Sub NumericUpDown_dlzka_hrany_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka_hrany.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_uhol_hrany_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_hrany.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_start_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_start_hlbka.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_prejazd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ubytok_na_zaber.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub


    Private Sub NumericUpDown_drsnost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_drsnost.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_predlz_zaciatok_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlz_zaciatok.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_predlz_koniec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlz_koniec.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_prejazd_cez_uzatvorenie_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd_cez_uzatvorenie.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub ComboBox_zaciatok_nabehu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_zaciatok_nabehu.SelectedIndexChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub ComboBox_strategia_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_strategia.SelectedIndexChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub RadioButton_strana_B_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_B.CheckedChanged
    End Sub

    '' kontrola vstupov
    Private Sub NumericUpDown_dlzka_hrany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka_hrany.KeyPress
        ' The helper gets the same KeyPressEventArgs object that the control raised. Any effect on
        ' the keystroke reaches the control through that object, because assigning to the ByVal
        ' parameter e only replaces the local reference. Every KeyPress handler below uses this
        ' same pattern.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_uhol_hrany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_hrany.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub


    ''' <summary>
    ''' Tool diameter and corner radius are read straight from these controls each time DRAWFREZAAT
    ''' paints. The preview therefore shows their current values whenever the panel repaints.
    ''' </summary>
    Private Sub NumericUpDown_priemer_nastroja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_nastroja.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_radius_nastroja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_radius_nastroja.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_otacky_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_otacky.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_pridavok_XY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pridavok_XY.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_posuv_KeyPress_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_prisuv_KeyPress_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prisuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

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
    Private Sub NumericUpDown_drsnost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_drsnost.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_predlz_zaciatok_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlz_zaciatok.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_predlz_koniec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlz_koniec.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_prejazd_cez_uzatvorenie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd_cez_uzatvorenie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_nabeh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub


    '' koniec kontroly vstupov

    Private Sub NumericUpDown_nabeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh.ValueChanged
        ' Changes to the lead-in value also rebuild the instruction, like the other parameter
        ' handlers.
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged

    End Sub

    Private Sub NumericUpDown_prejazd_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NumericUpDown_prejazd.KeyUp

    End Sub


    ''' <summary>
    ''' Paints the tool as a side view whose bottom tip sits at P3 shifted right by X and down by Z,
    ''' all multiplied by SCALE. Two rectangles and two circles form a body with rounded lower
    ''' corners, each corner of the tool's corner radius.
    ''' </summary>
    Sub DRAWFREZAAT(ByVal G As Graphics, ByVal P1 As PointF, ByVal P2 As PointF, ByVal P3 As PointF, ByVal SCALE As Double, ByVal X As Double, ByVal Z As Double)

        Dim PRIEMERNASTROJA As Double = NumericUpDown_priemer_nastroja.Value
        Dim RADIUSNASTROJA As Double = NumericUpDown_radius_nastroja.Value
        Dim BOD3X As Double
        Dim BOD3Y As Double
        ' The drawn shank is a fixed 100 units tall before scaling. It only sets how far up the
        ' gold body reaches.
        Dim DLZKANASTROJA As Integer = 100
        BOD3X = P3.X
        BOD3Y = P3.Y
        ' Corner circle diameter in pixels. Example: radius 2 at scale 5 gives 20.
        Dim NOVERRADIUS As Double = RADIUSNASTROJA * 2 * SCALE
        Dim BODX1 As Double = BOD3X + X * SCALE - PRIEMERNASTROJA / 2 * SCALE
        ' BODX1 is the tool's left edge and BODX2 is the left edge of the right corner circle's
        ' bounding box. Example: P3.X=20, X=10, SCALE=5, diameter 10, radius 2 gives
        ' BODX1=20+50-25=45 and BODX2=20+50+25-20=75. The right circle then spans 75 to 95, the
        ' tool's right edge.
        Dim BODX2 As Double = BOD3X + X * SCALE + PRIEMERNASTROJA / 2 * SCALE - NOVERRADIUS

        ' Full-width body: its top is Z·s−L·s−2r·s and its height is L·s+r·s, so it ends one
        ' corner radius above the tip. This leaves room for the rounded corners below it.
        G.FillRectangle(Brushes.Gold, Single.Parse(BODX1), P3.Y + Single.Parse(Z * SCALE - DLZKANASTROJA * SCALE - RADIUSNASTROJA * 2 * SCALE), Single.Parse(PRIEMERNASTROJA * SCALE), Single.Parse(DLZKANASTROJA * SCALE + RADIUSNASTROJA * SCALE))

        ' Narrower rectangle, inset by the corner radius on both sides, that reaches all the way
        ' down to the tip line. It fills the gap between the two corner circles.
        G.FillRectangle(Brushes.Gold, Single.Parse(BODX1 + RADIUSNASTROJA * SCALE), P3.Y + Single.Parse(Z * SCALE - DLZKANASTROJA * SCALE), Single.Parse(PRIEMERNASTROJA * SCALE - NOVERRADIUS), Single.Parse(DLZKANASTROJA * SCALE))
        ' Both circles have their bottom on the tip line Z·SCALE, which gives the tool its rounded
        ' lower corners.
        G.FillEllipse(Brushes.Gold, Single.Parse(BODX1), P3.Y + Single.Parse(Z * SCALE) - Single.Parse(NOVERRADIUS), Single.Parse(NOVERRADIUS), Single.Parse(NOVERRADIUS))
        G.FillEllipse(Brushes.Gold, Single.Parse(BODX2), P3.Y + Single.Parse(Z * SCALE) - Single.Parse(NOVERRADIUS), Single.Parse(NOVERRADIUS), Single.Parse(NOVERRADIUS))
        ' The green dot marks P3 itself, the reference point from which X and Z are measured.
        G.FillEllipse(Brushes.LimeGreen, P3.X - 2, P3.Y - 2, 4, 4) 'dolny bod na referencnom bode
    End Sub

    ''' <summary>
    ''' Called from Panel_nahlad's Paint handler. It draws the triangle, the tool at the selected
    ''' pass, labels, and optional wall and floor lines.
    ''' </summary>
    Sub KRESLI_NAHLAD_NA_PANEL(ByVal g As Graphics)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' With no input path added, only a message is drawn and nothing is scaled.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
            Using FONT_SPRAVA As New Font("Courier New", 8)
                g.DrawString("No imput path", FONT_SPRAVA, Brushes.Black, 0, 0)
            End Using
        Else
            '' spravim výpočet pre Panel nahľad 
            Dim xo As Integer
            Dim yo As Integer

            Dim UHOL_HRANY As Double = 0

            UHOL_HRANY = NumericUpDown_uhol_hrany.Value

            Dim H As Double = NumericUpDown_dlzka_hrany.Value
            ' The control holds degrees, and Math.Tan needs radians.
            Dim A As Double = UHOL_HRANY * Math.PI / 180

            Dim REALNY_X As Double = 0  '' predvyhodnocovacia premena napr (A -> pretoze nachádzam strany alebo uhly v trojuholniku) vypočitavam LS
            Dim REALNY_Z As Double = 0  '' predvyhodnocovacia premena napr (b -> pretoze nachádzam strany alebo uhly v trojuholniku) vypočitavam LS

            REALNY_X = H
            ' Triangle height from the length and the angle. Example: length 10 at 45° gives
            ' height 10, and at 30° gives about 5.774.
            REALNY_Z = Math.Tan(A) * REALNY_X

            '' vypoctam si meritko
            Dim BORDER = 20

            Dim CELK_VYSKA As Integer
            Dim CELK_SIRKA As Integer

            Dim PANEL_SIRKA As Double
            Dim PANEL_VYSKA As Double

            ' Usable drawing area is the client size minus a 20-pixel border on each side.
            CELK_SIRKA = (Panel_nahlad.ClientSize.Width - (2 * BORDER))
            CELK_VYSKA = (Panel_nahlad.ClientSize.Height - (2 * BORDER))

            PANEL_SIRKA = CELK_SIRKA / REALNY_X
            PANEL_VYSKA = CELK_VYSKA / REALNY_Z

            ' The smaller of the two ratios makes both width and height fit. Example: a client
            ' area of 300×200 with length 10 at 30° gives 260/10=26 and 160/5.774≈27.7, so the
            ' scale is 26, xo=260 and yo≈150. An angle of 0 gives a height ratio of infinity, so
            ' the width ratio is chosen.
            Dim MERITKO_NAHLADU As Double = Math.Min(PANEL_SIRKA, PANEL_VYSKA)
            ' A zero length makes both ratios infinite, so a scale of zero is used then.
            If REALNY_X = 0 Then MERITKO_NAHLADU = 0

            ' Assigning a Double to these Integer fields rounds the pixel sizes to whole numbers.
            xo = REALNY_X * MERITKO_NAHLADU
            yo = REALNY_Z * MERITKO_NAHLADU

            ' Origin is the bottom-left corner inside the border. Screen Y grows downward, so
            ' heights are subtracted from this Y.
            Dim StartPoint As New Point(BORDER, Panel_nahlad.Height - BORDER)
            Dim StartPointRIGHT As New Point(StartPoint.X + xo, StartPoint.Y)
            ' This point lies directly above StartPoint at the triangle's top-left corner. It is
            ' the reference point handed to DRAWFREZAAT.
            Dim StartPointHighRIGHT As New Point(StartPoint.X, StartPoint.Y - yo)
            Dim StartPointTRIANGLEHGROUND As New Point(StartPoint.X + xo, StartPoint.Y - yo)


            Dim Brush_OBJECt_LIGHT_BLUE As New SolidBrush(System.Drawing.Color.LightSkyBlue)
            Dim Brush_OBJECt_POMOC_SNOW_WHITE As New SolidBrush(System.Drawing.Color.WhiteSmoke)

            ' The track bar value is used directly as an index into the simulator array, so it
            ' must stay within that array's bounds.
            Dim POSITIONSELECTED As Integer = TrackBar1.Value

            ' The blue triangle is bottom-left, bottom-right and top-left. The white triangle
            ' fills the other half of the xo×yo rectangle.
            g.FillPolygon(Brush_OBJECt_LIGHT_BLUE, New Point() {StartPoint, StartPointRIGHT, StartPointHighRIGHT})
            g.FillPolygon(Brush_OBJECt_POMOC_SNOW_WHITE, New Point() {StartPointRIGHT, StartPointHighRIGHT, StartPointTRIANGLEHGROUND})
            Brush_OBJECt_LIGHT_BLUE.Dispose()
            Brush_OBJECt_POMOC_SNOW_WHITE.Dispose()
            ' A zero length or angle gives no passes, so there is no tool position to show.
            If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR.Length = 0 Then Exit Sub

            Using FONT_6 As New Font("Courier New", 6)
                ' The Z label shows start depth minus the pass's Z_COOR, while the drawing uses
                ' Z_COOR itself as a downward offset.
                g.DrawString("X=: " & FormatNumber(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR(POSITIONSELECTED).X_COOR, 3) & Environment.NewLine & "Z=:" & FormatNumber(NumericUpDown_start_hlbka.Value - Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR(POSITIONSELECTED).Z_COOR, 3), FONT_6, Brushes.Black, 0, Panel_nahlad.Height - BORDER)
            End Using

            Dim PositionX As Double = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR(POSITIONSELECTED).X_COOR
            Dim PositionZ As Double = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR(POSITIONSELECTED).Z_COOR

            ' Tool positions are measured from the triangle's top-left corner: X runs to the right
            ' and Z runs downward, both at the preview scale.
            DRAWFREZAAT(g, StartPoint, StartPointRIGHT, StartPointHighRIGHT, MERITKO_NAHLADU, PositionX, PositionZ)

            Using FONT_8 As New Font("Courier New", 8)
            g.DrawString("  ɑ=" & FormatNumber(NumericUpDown_uhol_hrany.Value, 2) & "°", FONT_8, Brushes.Blue, StartPointHighRIGHT.X, StartPointHighRIGHT.Y)

            ' The measured width centres the L label under the base. StartPointHighRIGHT.X equals
            ' StartPoint.X, so xo/2 is the base's midpoint, and the label sits 12 pixels above the
            ' bottom border line.
            Dim sizeL As SizeF = g.MeasureString("L=" & FormatNumber(NumericUpDown_dlzka_hrany.Value, 2), FONT_8)

            g.DrawString("L=" & FormatNumber(NumericUpDown_dlzka_hrany.Value, 2), FONT_8, Brushes.Red, StartPointHighRIGHT.X + (xo / 2) - (sizeL.Width / 2), Panel_nahlad.Height - BORDER - 12)
            End Using

            ' The steep-wall option draws a full-height vertical line through the triangle's left
            ' edge.
            If CheckBox_strma_stena_na_zaciatku.Checked = True Then
                Using PEN_STENA As New Pen(Brushes.LightSkyBlue, 2)
                    g.DrawLine(PEN_STENA, StartPoint.X, 0, StartPoint.X, Panel_nahlad.Height)
                End Using

            Else

            End If

            ' The flat-bottom option draws a full-width horizontal line along the triangle's base.
            If CheckBox_rovinna_oblast_na_spodu.Checked = True Then
                Using PEN_SPODOK As New Pen(Brushes.LightSkyBlue, 2)
                    g.DrawLine(PEN_SPODOK, 0, StartPoint.Y, Panel_nahlad.Width, StartPoint.Y)
                End Using
            Else
            End If
        End If

    End Sub


    Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' Invalidate only queues a repaint. The Paint handler then redraws the tool at the pass
        ' the new track bar value selects.
        Panel_nahlad.Invalidate()
    End Sub

    Private Sub Form_OPERACIE_RIADKOVAT_HRANU_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    End Sub


    ''' <summary>
    ''' All preview drawing goes through this handler, using the Graphics object supplied by the
    ''' paint event.
    ''' </summary>
    Private Sub Panel_nahlad_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_nahlad.Paint
        KRESLI_NAHLAD_NA_PANEL(e.Graphics)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Passes each output profile to Form1.PRIPOJ_UNIVERZALNY_PROFIL in array order, each time
        ' with the same text argument. An empty array makes no calls.
        For index = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PROFILY_VYSTUP.Length - 1
            Form1.PRIPOJ_UNIVERZALNY_PROFIL(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PROFILY_VYSTUP(index), "sss")
        Next
    End Sub

    Private Sub NumericUpDown_najazd_na_bezpecne_Z_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_najazd_na_bezpecne_Z.ValueChanged
        ' The safe-Z approach value also rebuilds the instruction whenever it changes.
        OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
    End Sub
End Class
