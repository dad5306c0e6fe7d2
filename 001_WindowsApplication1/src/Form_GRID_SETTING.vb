''' <summary>
''' Lets the user choose colours for a crosshair marker and a coordinate label box, and build a
''' rotated grid of lines that is previewed live on Form1 before being attached. Colours are read
''' from Form1's shared fields when the form is shown and kept in this form's public fields. The two
''' preview routines repaint small sample panels from those fields. OK copies four of them back to
''' Form1. The grid controls regenerate Form1.FORMULAR_GRID_GRID_NAHLAD through Form1.GENERUJ_GRID
''' and redraw Form1, and the attach button hands that array to Form1. Closing the form by any route
''' calls Form1.ZRUS_VSETKY_INSTRUKCIE.
''' </summary>
Public Class Form_GRID_SETTING

    ''' <summary>
    ''' Working copies of the colours being edited, filled from Form1 in the Shown handler;
    ''' farba_pozadia_skice has no swatch and is never written back to Form1.
    ''' </summary>
    Public farba_zameriavac As Color
    Public farba_pozadia_skice As Color
    Public farba_pozadia_textu As Color
    Public farba_ramceku As Color
    Public farba_textu As Color
    Private Sub Form_Mriezka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Paints the crosshair sample into an off-screen 42x42 bitmap, then copies it onto Panel7 in
    ''' one draw. DrawRectangle(16,16,10,10) covers pixels 16 to 26, centred on 21. The two lines
    ''' run from 12 to 30 through 21, so the cross sticks out 4 pixels beyond each side of the
    ''' square.
    ''' </summary>
    Private Sub KRESLIC_A()
        Dim mapa As New Bitmap(42, 42)
        Dim kresli As Graphics = Graphics.FromImage(mapa)
        Dim pnc As New Pen(farba_zameriavac, 1)
        Dim vypln As New SolidBrush(farba_pozadia_skice)
        kresli.FillRectangle(vypln, 0, 0, 42, 42)
        kresli.DrawRectangle(pnc, 16, 16, 10, 10)
        kresli.DrawLine(pnc, 21, 12, 21, 30)
        kresli.DrawLine(pnc, 12, 21, 30, 21)
        ' The panel surface is drawn on once per call, so every colour change for the crosshair
        ' calls this routine again.
        Using panel_g As Graphics = Me.Panel7.CreateGraphics
            panel_g.DrawImage(mapa, 0, 0, 42, 42)
        End Using

        pnc.Dispose()
        vypln.Dispose()
        kresli.Dispose()
        mapa.Dispose()
    End Sub


    ''' <summary>
    ''' Paints the label sample: a filled 80x42 background, a border, and three lines of example
    ''' text in the chosen text colour, copied onto Panel6. The border is 79x41 because
    ''' DrawRectangle's far edges land on x+width and y+height, which puts them on the last column
    ''' (79) and last row (41) of the bitmap.
    ''' </summary>
    Private Sub KRESLIC_B()
        Dim mapa As New Bitmap(80, 42)
        Dim kresli As Graphics = Graphics.FromImage(mapa)
        Dim pnc As New Pen(farba_ramceku, 1)
        Dim vypln As New SolidBrush(farba_pozadia_textu)
        Dim text_brush As New SolidBrush(farba_textu)
        kresli.FillRectangle(vypln, 0, 0, 80, 42)
        kresli.DrawRectangle(pnc, 0, 0, 79, 41)

        Using pismo As New Font("Courier New", 8)
            kresli.DrawString("1mm" & Environment.NewLine & "X=:150.0" & Environment.NewLine & "Y=:-2500.0", pismo, text_brush, 2, 2)
        End Using

        Using panel_g As Graphics = Me.Panel6.CreateGraphics
            panel_g.DrawImage(mapa, 0, 0, 80, 42)
        End Using
        pnc.Dispose()
        vypln.Dispose()
        text_brush.Dispose()
        kresli.Dispose()
        mapa.Dispose()
    End Sub


    ''' <summary>
    ''' Copies four colours back to Form1's grid fields, then closes; farba_pozadia_skice is read
    ''' from Form1.FARBA_POZADIA but not returned.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        Form1.GRID_FARBA_ZAMERIAVAC = farba_zameriavac
        Form1.GRID_FARBA_TEXT = farba_textu
        Form1.GRID_FARBA_RAMCEK = farba_ramceku
        Form1.GRID_FARBA_POZADIE_RAMCEKU = farba_pozadia_textu

        Me.Close()

    End Sub

    ''' <summary>
    ''' Loads the colours in Shown rather than Load, so the previews are drawn onto panels that are
    ''' already on screen. Each swatch panel's BackColor mirrors its field.
    ''' </summary>
    Private Sub Form_Mriezka_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        farba_pozadia_textu = Form1.GRID_FARBA_POZADIE_RAMCEKU
        Panel9.BackColor = farba_pozadia_textu

        farba_ramceku = Form1.GRID_FARBA_RAMCEK
        Panel8.BackColor = farba_ramceku

        farba_textu = Form1.GRID_FARBA_TEXT
        Panel10.BackColor = farba_textu

        ' Used only as the crosshair preview's background.
        farba_pozadia_skice = Form1.FARBA_POZADIA

        farba_zameriavac = Form1.GRID_FARBA_ZAMERIAVAC
        Panel11.BackColor = farba_zameriavac


        KRESLIC_A()
        KRESLIC_B()
    End Sub


    ''' <summary>
    ''' Each swatch click follows one pattern: on OK, store the dialog colour, update the swatch,
    ''' and repaint only the preview that uses that colour.
    ''' </summary>
    Private Sub Panel11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel11.Click
        If ColorDialog_grid.ShowDialog = Windows.Forms.DialogResult.OK Then
            farba_zameriavac = ColorDialog_grid.Color
            Panel11.BackColor = farba_zameriavac
            KRESLIC_A()
        End If
    End Sub

    ''' <summary>
    ''' Background, border and text colours all feed the label preview, so they redraw KRESLIC_B.
    ''' </summary>
    Private Sub Panel9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel9.Click
        If ColorDialog_grid.ShowDialog = Windows.Forms.DialogResult.OK Then
            farba_pozadia_textu = ColorDialog_grid.Color
            Panel9.BackColor = farba_pozadia_textu
            KRESLIC_B()
        End If
    End Sub

    Private Sub Panel8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel8.Click
        If ColorDialog_grid.ShowDialog = Windows.Forms.DialogResult.OK Then
            farba_ramceku = ColorDialog_grid.Color
            Panel8.BackColor = farba_ramceku
            KRESLIC_B()
        End If
    End Sub

    Private Sub Panel10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel10.Click
        If ColorDialog_grid.ShowDialog = Windows.Forms.DialogResult.OK Then
            farba_textu = ColorDialog_grid.Color
            Panel10.BackColor = farba_textu
            KRESLIC_B()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Runs after OK, Cancel or the window's close box alike.
    ''' </summary>
    Private Sub Form_GRID_SETTING_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The grid colour lives only in the swatch's BackColor, which AKTUALIZUJ_NAHLAD_GRIDU reads
    ''' back.
    ''' </summary>
    Private Sub Panel_mriezka_farba(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_farba_gridu.Click
        If ColorDialog_grid.ShowDialog = Windows.Forms.DialogResult.OK Then
            Panel_farba_gridu.BackColor = ColorDialog_grid.Color

            AKTUALIZUJ_NAHLAD_GRIDU()
        End If
    End Sub

    ''' <summary>
    ''' Attaches the current preview grid to Form1's lines. Each axis needs at least one nonzero
    ''' count on its plus or minus side. For example, x plus 3 with x minus 0, and y minus 2,
    ''' passes. X plus and minus both 0 shows the message and stops.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pripojit_grid.Click
        Dim X_GRID_POPIS_CITATEL As Boolean = False
        Dim Y_GRID_POPIS_CITATEL As Boolean = False

        If NumericUpDown_x_gridu_minus.Value = 0 And NumericUpDown_x_gridu_plus.Value = 0 Then
            X_GRID_POPIS_CITATEL = False
        Else
            X_GRID_POPIS_CITATEL = True
        End If

        Y_GRID_POPIS_CITATEL = False

        If NumericUpDown_y_gridu_minus.Value = 0 And NumericUpDown_y_gridu_plus.Value = 0 Then
            Y_GRID_POPIS_CITATEL = False
        Else
            Y_GRID_POPIS_CITATEL = True
        End If

        If Not (X_GRID_POPIS_CITATEL) Or Not (Y_GRID_POPIS_CITATEL) Then
            MsgBox(Form1.PREKLAD_GRID_SETTING_MSG_BOX_NEPLATNE_PARAMETRE)
            Exit Sub
        End If

        ' Uses the preview array as it stands, so it is only current if the preview was last
        ' rebuilt from these same control values.
        Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.FORMULAR_GRID_GRID_NAHLAD)
        Form1.ZRUS_INSTRUKCIU_GRID_SETTING()
    End Sub

    ''' <summary>
    ''' Turning the checkbox on builds the preview immediately; turning it off empties the preview
    ''' array.
    ''' </summary>
    Private Sub CheckBox_grid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_grid.CheckedChanged
        If CheckBox_grid.Checked Then
            AKTUALIZUJ_NAHLAD_GRIDU()
        Else 'ZRUSENY GRID
            ' ReDim to upper bound -1 leaves a zero-length array, and the redraw that follows
            ' shows no grid.
            ReDim Preserve Form1.FORMULAR_GRID_GRID_NAHLAD(-1)
            Form1.KRESLIC()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid preview from the form's controls and redraws Form1; it does nothing while
    ''' the checkbox is off. Every numeric control's ValueChanged calls it, so editing any value
    ''' refreshes the preview. Unchecking is handled by the checkbox handler, not here.
    ''' </summary>
    Public Sub AKTUALIZUJ_NAHLAD_GRIDU()
        Dim POCET_X_PLUS As Integer
        Dim POCET_X_MINUS As Integer
        Dim POCET_Y_PLUS As Integer
        Dim POCET_Y_MINUS As Integer

        Dim VELKOST_X As Double
        Dim VELKOST_Y As Double
        Dim UHOL_GRIDU As Double
        Dim FARBA_GRIDU As Color

        Dim BOD_GRIDU As Form1.B

        If CheckBox_grid.Checked Then
            BOD_GRIDU.Popis = "GRID"

            ' Uses the origin picked by clicking on Form1 once one is defined; until then the grid
            ' is anchored at (0,0).
            If Form1.FORMULAR_GRID_SETTING_BOD_DEFINOVANY Then
                BOD_GRIDU.X = Form1.FORMULAR_GRID_SETTING_BOD.X
                BOD_GRIDU.Y = Form1.FORMULAR_GRID_SETTING_BOD.Y
            Else
                BOD_GRIDU.X = 0
                BOD_GRIDU.Y = 0
            End If


            ' CInt rounds any fractional Decimal to the nearest integer, with halves going to the
            ' even number, so 2.5 gives 2 and 3.5 gives 4.
            POCET_X_PLUS = CInt(NumericUpDown_x_gridu_plus.Value)
            POCET_X_MINUS = CInt(NumericUpDown_x_gridu_minus.Value)
            POCET_Y_PLUS = CInt(NumericUpDown_y_gridu_plus.Value)
            POCET_Y_MINUS = CInt(NumericUpDown_y_gridu_minus.Value)

            VELKOST_X = CDbl(NumericUpDown_velkost_stvorca_X.Value)
            VELKOST_Y = CDbl(NumericUpDown_velkost_stvorca_Y.Value)
            UHOL_GRIDU = CDbl(NumericUpDown_uhol_gridu.Value)
            FARBA_GRIDU = Panel_farba_gridu.BackColor

            ' The result replaces the whole preview array held on Form1, which KRESLIC then draws
            ' and the attach button later uses.
            Form1.FORMULAR_GRID_GRID_NAHLAD = Form1.GENERUJ_GRID(BOD_GRIDU, POCET_X_PLUS, POCET_X_MINUS, POCET_Y_PLUS, POCET_Y_MINUS, VELKOST_X, VELKOST_Y, UHOL_GRIDU, FARBA_GRIDU)

            Form1.KRESLIC()
        End If
    End Sub

    Private Sub NumericUpDown_uhol_gridu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_gridu.ValueChanged
        AKTUALIZUJ_NAHLAD_GRIDU()
    End Sub

    Private Sub NumericUpDown_x_gridu_plus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_x_gridu_plus.ValueChanged
        AKTUALIZUJ_NAHLAD_GRIDU()
    End Sub

    Private Sub NumericUpDown_x_gridu_minus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_x_gridu_minus.ValueChanged
        AKTUALIZUJ_NAHLAD_GRIDU()
    End Sub

    Private Sub NumericUpDown_y_gridu_plus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_y_gridu_plus.ValueChanged
        AKTUALIZUJ_NAHLAD_GRIDU()
    End Sub

    Private Sub NumericUpDown_y_gridu_minus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_y_gridu_minus.ValueChanged
        AKTUALIZUJ_NAHLAD_GRIDU()
    End Sub

    Private Sub NumericUpDown_velkost_stvorca_X_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_velkost_stvorca_X.ValueChanged
        AKTUALIZUJ_NAHLAD_GRIDU()
    End Sub

    Private Sub NumericUpDown_velkost_stvorca_Y_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_velkost_stvorca_Y.ValueChanged
        AKTUALIZUJ_NAHLAD_GRIDU()
    End Sub

    Private Sub GroupBox_mriezka_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox_mriezka.Enter

    End Sub

    ''' <summary>
    ''' Arms Form1 so its next point click sets the grid origin, keyed by the input string below.
    ''' The old point is cleared and marked undefined, so until the click lands the preview falls
    ''' back to (0,0).
    ''' </summary>
    Private Sub Button_zvolit_pociatok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zvolit_pociatok.Click
        Form1.FORMULAR_GRID_SETTING_BOD_DEFINUJ = True
        Form1.FORMULAR_GRID_SETTING_BOD_DEFINOVANY = False
        Form1.FORMULAR_GRID_SETTING_BOD = Nothing

        Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "UMIESTNENIE_GRIDU_BOD"
    End Sub

    ''' <summary>
    ''' Every numeric control sends its keystrokes through the same Form1 keypress routine.
    ''' </summary>
    Private Sub NumericUpDown_uhol_gridu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_gridu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_x_gridu_plus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_x_gridu_plus.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_x_gridu_minus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_x_gridu_minus.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_y_gridu_plus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_y_gridu_plus.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_y_gridu_minus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_y_gridu_minus.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_velkost_stvorca_X_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_velkost_stvorca_X.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_velkost_stvorca_Y_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_velkost_stvorca_Y.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
End Class
