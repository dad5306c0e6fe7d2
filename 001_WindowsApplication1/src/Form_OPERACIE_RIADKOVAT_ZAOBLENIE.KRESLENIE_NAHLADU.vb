' Draws a side-view preview of the rounding operation on Panel_nahlad. KRESLI_NAHLAD_NA_PANEL
' scales the fillet radius to fit the panel, fills a square background and a 40-segment
' quarter-circle profile, then hands topPoint and the same scale to DRAWFREZAAT, so the tool and
' the profile share one pixel frame. The pass to show is picked by TrackBar1 from Form1's
' simulator array, which must hold data before anything past the profile is drawn. The
' NumericUpDown key handlers pass each key event to one shared Form1 routine.
Imports System.IO
Imports System.IO.Directory
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Form_OPERACIE_RIADKOVAT_ZAOBLENIE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these five handlers sends its KeyPress event to the same Form1 routine, so all the
    ''' fields follow one key-input rule.
    ''' </summary>
    Private Sub NumericUpDown_najazd_na_bezpecne_Z_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_najazd_na_bezpecne_Z.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_nabeh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh.KeyPress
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

    Public Sub DRAWFREZAAT(ByVal G As Graphics, ByVal P1 As PointF, ByVal P2 As PointF, ByVal P3 As PointF,
                           ByVal SCALE As Double, ByVal X As Double, ByVal Z As Double)
        Dim FREZA_PRIEMER As Double = Convert.ToDouble(NumericUpDown_priemer_nastroja.Value)
        Dim FREZA_RADIUS As Double = Convert.ToDouble(NumericUpDown_radius_nastroja.Value)
        ' Length in mm of the shank drawn above the cutting end, so the tool reaches well up from
        ' its tip.
        Dim PRED_NABEH As Integer = 100
        Dim x0 As Double = P3.X 'v mm
        Dim z0 As Double = P3.Y 'v mm
        ' Diameter in pixels of each corner circle, twice the tool radius.
        Dim scaledRadius As Double = FREZA_RADIUS * 2.0 * SCALE
        ' Example: diameter 10, radius 2, SCALE 16, X 0 and P3.X 20 give scaledRadius 64, frezaX1
        ' -60 and frezaX2 36, so the circles span -60..4 and 36..100 and the tool covers 160 px,
        ' which is 10 mm.
        Dim frezaX1 As Double = x0 + X * SCALE - FREZA_PRIEMER / 2 * SCALE
        Dim frezaX2 As Double = x0 + X * SCALE + FREZA_PRIEMER / 2 * SCALE - scaledRadius
        ' Upper body at full width, ending one radius above the tip so the corner circles can
        ' round its lower corners.
        G.FillRectangle(Brushes.Gold, Single.Parse(frezaX1), P3.Y + Single.Parse(Z * SCALE - PRED_NABEH * SCALE - FREZA_RADIUS * 2.0 * SCALE),
                        Single.Parse(FREZA_PRIEMER * SCALE), Single.Parse(PRED_NABEH * SCALE + FREZA_RADIUS * SCALE))
        ' Lower body, inset by the radius on both sides, reaching down to the tip at Z and filling
        ' the gap between the two circles.
        G.FillRectangle(Brushes.Gold, Single.Parse(frezaX1 + FREZA_RADIUS * SCALE), P3.Y + Single.Parse(Z * SCALE - PRED_NABEH * SCALE),
                        Single.Parse(FREZA_PRIEMER * SCALE - scaledRadius), Single.Parse(PRED_NABEH * SCALE))
        ' The bottom edges of both circles lie on the tip line P3.Y + Z*SCALE.
        G.FillEllipse(Brushes.Gold, Single.Parse(frezaX1), P3.Y + Single.Parse(Z * SCALE) - Single.Parse(scaledRadius), Single.Parse(scaledRadius), Single.Parse(scaledRadius)) 'kruh left hore
        G.FillEllipse(Brushes.Gold, Single.Parse(frezaX2), P3.Y + Single.Parse(Z * SCALE) - Single.Parse(scaledRadius), Single.Parse(scaledRadius), Single.Parse(scaledRadius)) 'kruh right hore
        ' The dot marks P3, the origin of the tool coordinates.
        G.FillEllipse(Brushes.LimeGreen, P3.X - 2, P3.Y - 2, 4, 4) 'kruh center, zelena
    End Sub

    Public Sub KRESLI_NAHLAD_NA_PANEL(ByVal g As Graphics) 'Panel_Graphic
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Dim ACTION_STEP As Integer 'Trackbar value posun pri animacii

        ' Length - 1 = -1 holds only for an empty array, so only the message is drawn until the
        ' path list has items.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then
            Using FONT_SPRAVA As New System.Drawing.Font("Courier New", 8)
                g.DrawString("No imput path", FONT_SPRAVA, Brushes.Black, 0, 0)
            End Using
            Exit Sub
        End If

        Dim angleDegrees As Double = 0
        ' At 45° the tangent is 1, so radiusB equals radiusA up to rounding and the profile box is
        ' square.
        angleDegrees = 45
        Dim MESACNY_RADIUS_MM As Double = Convert.ToDouble(NumericUpDown_polomer_zaoblenia.Value) 'mm, ZAOBL. sveta kocky
        Dim angleRadians As Double = angleDegrees * Math.PI / 180.0   ' Convert angleDegrees to radians
        ' Calculate the dimensions of the triangle (right triangle)
        Dim radiusA As Double = 0 '(rozmery zaobl.+ frezy) z povodnych rozmerov, konvertovane na sivovi v mm
        Dim radiusB As Double = 0
        radiusA = MESACNY_RADIUS_MM
        radiusB = Math.Tan(angleRadians) * radiusA

        ' Margin in pixels kept free on each side of the drawing.
        Dim W_B_siroky As Integer = 20 'díra do panela nákresu pre prevyšnenie na nákrese

        'zmensi nakres s prepocitanymi polomermi na vyplnanie Panelu na nahľade, udržuj proporcie
        Dim availableWidth As Integer = Panel_nahlad.ClientSize.Width - 2 * W_B_siroky
        Dim availableHeight As Integer = Panel_nahlad.ClientSize.Height - 2 * W_B_siroky
        Dim scaleX As Double = availableWidth / radiusA
        Dim scaleY As Double = availableHeight / radiusB
        ' The smaller scale keeps proportions. Example: a 300x200 client area leaves 260x160 px,
        ' and a 10 mm radius gives 26 and 16 px/mm, so 16 is used. A zero radius would make the
        ' scale infinite, so a scale of zero is used then.
        Dim scale As Double = Math.Min(scaleX, scaleY)
        If radiusA = 0 Then scale = 0
        ' Rounded to whole pixels for the Point corners, while the arc below uses the unrounded
        ' radius times scale.
        Dim scaledRadiusA As Integer = CInt(radiusA * scale)
        Dim scaledRadiusB As Integer = CInt(radiusB * scale)

        ' startPoint is the bottom-left corner; y grows downward, so topPoint lies scaledRadiusB
        ' above it and secondtopPoint completes the square at the top right.
        Dim startPoint As New Point(W_B_siroky, Panel_nahlad.Height - W_B_siroky)
        Dim rightPoint As New Point(startPoint.X + scaledRadiusA, startPoint.Y)
        Dim topPoint As New Point(startPoint.X, startPoint.Y - scaledRadiusB) 'podla width vy cis hore
        Dim secondtopPoint As New Point(startPoint.X + scaledRadiusA, startPoint.Y - scaledRadiusB) 'doleva o prevysen.

        Dim brush1 As New SolidBrush(Color.WhiteSmoke)
        Dim brush2 As New SolidBrush(Color.WhiteSmoke)

        ' Draw the triangle
        ACTION_STEP = TrackBar1.Value
        ' Together the two triangles fill the square as the background.
        g.FillPolygon(brush1, {startPoint, rightPoint, topPoint})
        g.FillPolygon(brush2, {rightPoint, topPoint, secondtopPoint})
        brush1.Dispose() : brush2.Dispose()

        ' Two anchor points plus 40 arc points; index 1 stands for angle 0, and i from 2 to 41
        ' gives angles from 2.25° to 90° in steps of 90/40.
        Dim PocetBodovZaobl As Integer = 40 : Dim arcPoints(PocetBodovZaobl - 1 + 2) As PointF
        ' When checked, the polygon starts at the corner startPoint, which gives a convex quarter
        ' disc centred there.
        If CheckBox_POZITIVNY_NEGATIVNY.Checked = True Then
            arcPoints(0) = startPoint : arcPoints(1) = topPoint
        End If
        If CheckBox_POZITIVNY_NEGATIVNY.Checked = False Then
            arcPoints(0) = topPoint : arcPoints(1) = startPoint
        End If
        Dim intervalAngle As Double = 90.0 / PocetBodovZaobl
        For i As Integer = 2 To arcPoints.Length - 1
            If CheckBox_POZITIVNY_NEGATIVNY.Checked = True Then 'posun stredovy bod na spravne xy koord. na 0
                ' At 90° the sine is 1 and the cosine 0, so the last point lands on rightPoint,
                ' and the arc runs from topPoint to rightPoint around startPoint.
                arcPoints(i).X = arcPoints(0).X + Math.Sin(Form1.STUPNE_NA_RADIANY((intervalAngle * (i - 1)))) * (MESACNY_RADIUS_MM * scale)
                arcPoints(i).Y = arcPoints(0).Y - Math.Cos(Form1.STUPNE_NA_RADIANY((intervalAngle * (i - 1)))) * (MESACNY_RADIUS_MM * scale)
            End If
            If CheckBox_POZITIVNY_NEGATIVNY.Checked = False Then 'posun stredovy bod na spravne xy koord. na 0
                ' Subtracting the sine and cosine terms from the full radius centres the arc on
                ' secondtopPoint, so the fill becomes the concave area between the corner and the
                ' arc, and at 90° the point lands on topPoint.
                arcPoints(i).X = arcPoints(1).X + (Convert.ToDouble(NumericUpDown_polomer_zaoblenia.Value) * scale - Math.Sin(Form1.STUPNE_NA_RADIANY((intervalAngle * (i - 1)))) * (MESACNY_RADIUS_MM * scale))
                arcPoints(i).Y = arcPoints(1).Y - (Convert.ToDouble(NumericUpDown_polomer_zaoblenia.Value) * scale - Math.Cos(Form1.STUPNE_NA_RADIANY((intervalAngle * (i - 1)))) * (MESACNY_RADIUS_MM * scale))
            End If
        Next
        g.FillPolygon(Brushes.LightSkyBlue, arcPoints)
        ' A zero radius gives no passes, so there is no tool position to show.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR.Length = 0 Then Exit Sub
        Using FONT_6 As New System.Drawing.Font("Courier New", 6)
            ' TrackBar1.Value indexes the simulator array directly, so its maximum must stay below
            ' the array length; Z is shown as the start depth minus the pass Z.
            g.DrawString("X=: " & FormatNumber(Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(ACTION_STEP).X_COOR, 3) & Environment.NewLine & "Z=:" &
                FormatNumber(Convert.ToDouble(NumericUpDown_start_hlbka.Value) - Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(ACTION_STEP).Z_COOR, 3),
                FONT_6, Brushes.Black, 0, Panel_nahlad.Height - W_B_siroky)
        End Using
        '   --------- DRAW TOOL aka KOLIKO VYCNIVA
        Dim actionX As Double = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(ACTION_STEP).X_COOR
        Dim actionZ As Double = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(ACTION_STEP).Z_COOR
        ' topPoint, the top-left of the square, is the origin of the tool, so the X and Z of a
        ' pass are offsets from the top of the profile.
        DRAWFREZAAT(g, startPoint, rightPoint, topPoint, scale, actionX, actionZ)
        'pomocne rozmery tu
        Dim labelFont As New System.Drawing.Font("Courier New", 8)
        Dim textSize As SizeF = g.MeasureString("R=" & FormatNumber(NumericUpDown_polomer_zaoblenia.Value, 2), labelFont)
        ' The label is centred under the width of the square, 12 px above the bottom margin line.
        g.DrawString("R=" & FormatNumber(NumericUpDown_polomer_zaoblenia.Value, 2), labelFont, Brushes.Red, (topPoint.X) + (scaledRadiusA / 2) - textSize.Width / 2, Panel_nahlad.Height - W_B_siroky - 12)
        labelFont.Dispose()
        ' Vertical guide along the left side of the profile, over the full height of the panel.
        If CheckBox_strma_stena_na_zaciatku.Checked = True Then
            Using linePen As New System.Drawing.Pen(Brushes.LightSkyBlue, 2)
                g.DrawLine(linePen, startPoint.X, 0, startPoint.X, Panel_nahlad.Height)
            End Using
        End If
        ' Horizontal guide along the bottom of the profile, across the full width of the panel.
        If CheckBox_rovinna_oblast_na_spodu.Checked = True Then
            Using linePen As New System.Drawing.Pen(Brushes.LightSkyBlue, 2)
                g.DrawLine(linePen, 0, startPoint.Y, Panel_nahlad.Width, startPoint.Y)
            End Using
        End If
    End Sub

End Class
