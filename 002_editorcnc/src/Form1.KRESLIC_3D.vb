' Renders a perspective view of the scene into Panel_3DVIEW and lets the mouse steer the camera
' over it. Points pass through IsPointInFront and ProjectPoint, which calls TransformToCamera; all
' three share CameraPos, CameraTarget and UpVector. Lines go through ProjectLine, so a segment
' with one endpoint behind the camera is clipped before projection. The wheel moves CameraPos
' along the view direction, and Ctrl plus left click moves CameraTarget onto a picked point.
' Middle or right press and release toggle isPanning and isRotating, storing the start position in
' lastMouseX and lastMouseY, and handlers that change the camera call KRESLIC_3D afterwards to
' redraw.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws the whole view from scratch on each call. Everything is painted onto an off-screen
    ''' bitmap in a fixed order, so later layers (grid, axes, toolpath, highlighted toolpath, error
    ''' text, help strip) cover earlier ones (point markers and labels), and the finished image is
    ''' copied to the panel in one step.
    ''' </summary>
    Public Sub KRESLIC_3D()
        ' Counts redraws; the total is shown in Label1 at the end.
        POCET_KRESLENI += 1
        Dim X3 As Single, Y3 As Single
        Dim X1 As Single, Y1 As Single
        Dim X2 As Single, Y2 As Single
        Dim NewWidth As Double, NewHeight As Double
        ' Background and image buffer
        Dim Mem As New Bitmap(Panel_3DVIEW.Width, Panel_3DVIEW.Height)
        Dim Gr As Graphics = Graphics.FromImage(Mem)
        ' Smoothing for lines and circles
        Gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Gr.FillRectangle(Brushes.LightSkyBlue, 0, 0, Panel_3DVIEW.Width, Panel_3DVIEW.Height)

        ' Pass new center and canvas size
        NewWidth = Panel_3DVIEW.Width
        NewHeight = Panel_3DVIEW.Height
        'kreslenie
        ' vypis vsetkych bodov
        For i As Integer = 0 To WorldPoint.Length - 1
            ' Points behind the camera are skipped, because ProjectPoint would leave X3 and Y3
            ' holding the previous point's coordinates and the marker would appear in the wrong
            ' place.
            If IsPointInFront(WorldPoint(i)) = False Then Continue For
            ProjectPoint(WorldPoint(i), X3, Y3, NewWidth, NewHeight)
            ' The marker is an 8 px circle centred on the projected point, while the label box
            ' starts at that centre and extends right and down.
            Gr.FillEllipse(Brushes.Red, X3 - 4, Y3 - 4, 8, 8)
            Dim TextSize As New SizeF
            TextSize = Gr.MeasureString(WorldPoint(i).POPIS, New Font("Courier New", 8))
            ' The label background is sized to the measured text, yellow with a black outline, so
            ' the text stays readable over whatever lies beneath it.
            Gr.FillRectangle(New SolidBrush(Color.Yellow), X3, Y3, TextSize.Width, TextSize.Height)
            Gr.DrawRectangle(Pens.Black, X3, Y3, TextSize.Width, TextSize.Height)
            Gr.DrawString(WorldPoint(i).POPIS,
                  New Font("Courier New", 8), Brushes.Black,
                  X3, Y3)
        Next

        ' vykresli body bodydrahy
        For i As Integer = 0 To BODYDRAHY.Count - 1
            If IsPointInFront(BODYDRAHY(i)) = False Then Continue For
            ProjectPoint(BODYDRAHY(i), X3, Y3, NewWidth, NewHeight)
            ' Path points are drawn as 2 px dots with no label, smaller than the WorldPoint
            ' markers.
            Gr.FillEllipse(Brushes.Red, X3 - 1, Y3 - 1, 2, 2)
        Next

        ' vskrslit pozicie mysky
        For i As Integer = 0 To MOUSE_POINTS.Count - 1
            If IsPointInFront(MOUSE_POINTS(i)) = False Then Continue For
            ProjectPoint(MOUSE_POINTS(i), X3, Y3, NewWidth, NewHeight)

            ' Three rings (a white 4 px ring of radius 8 and black rings of radius 10 and 7) form
            ' a target marker around each mouse position.
            Gr.DrawEllipse(New Pen(Brushes.White, 4), X3 - 8, Y3 - 8, 16, 16)     ' vnútri
            Gr.DrawEllipse(New Pen(Brushes.Black, 1), X3 - 10, Y3 - 10, 20, 20) ' okraj
            Gr.DrawEllipse(New Pen(Brushes.Black, 1), X3 - 7, Y3 - 7, 14, 14) ' okraj2
            ' vypis textu za bodom
            Dim TextSize As New SizeF
            TextSize = Gr.MeasureString(MOUSE_POINTS(i).POPIS, New Font("Courier New", 8))
            ' Labels are shifted down by index times text height, so labels of points that project
            ' close together stack instead of overlapping; with a 12 px text height, the third
            ' entry (i = 2) starts 24 px below its point.
            Gr.FillRectangle(New SolidBrush(Color.Yellow), X3, Y3 + i * (TextSize.Height), TextSize.Width, TextSize.Height)
            Gr.DrawRectangle(Pens.Black, X3, Y3 + i * (TextSize.Height), TextSize.Width, TextSize.Height)
            Gr.DrawString(MOUSE_POINTS(i).POPIS,
                  New Font("Courier New", 8), Brushes.Black,
                  X3, Y3 + i * (TextSize.Height))
        Next

        ' vykresli gridlines
        For i As Integer = 0 To gridlines.Length - 1
            Dim ln = gridlines(i)
            ' ProjectLine returns False when the segment cannot be shown, in which case X1, Y1, X2
            ' and Y2 hold values from an earlier line and nothing is drawn.
            If ProjectLine(line:=ln, sx1:=X1, sy1:=Y1, sx2:=X2, sy2:=Y2, width:=Panel_3DVIEW.Width, height:=Panel_3DVIEW.Height) Then
                ' Each grid line gets its own pen, built from the line's colour and the width of
                ' its STYL pen, and disposed right after drawing.
                Using pen As New Pen(gridlines(i).FARBA, gridlines(i).STYL.Width)

                    Gr.DrawLine(pen, X1, Y1, X2, Y2)
                End Using
            End If
        Next

        ' vykresli osi
        For i As Integer = 0 To WorldLine.Length - 1
            Dim ln As Line3D = WorldLine(i)
            If ProjectLine(line:=ln, sx1:=X1, sy1:=Y1, sx2:=X2, sy2:=Y2, width:=Panel_3DVIEW.Width, height:=Panel_3DVIEW.Height) Then
                ' Axes use a fixed 6 px width and take only their colour from the line.
                Using pen As New Pen(ln.FARBA, 6)
                    Gr.DrawLine(pen, X1, Y1, X2, Y2)
                End Using
            End If
        Next

        ' vykresli toolpath
        If TOOLPATH Is Nothing = False Then
            For i As Integer = 0 To TOOLPATH.Length - 1
                Dim ln = TOOLPATH(i)
                If ProjectLine(line:=ln, sx1:=X1, sy1:=Y1, sx2:=X2, sy2:=Y2, width:=Panel_3DVIEW.Width, height:=Panel_3DVIEW.Height) Then
                    ' Toolpath segments draw with their own STYL pen, which belongs to the segment
                    ' and is not disposed here.
                    Gr.DrawLine(TOOLPATH(i).STYL, X1, Y1, X2, Y2)
                End If
            Next
        End If

        ' vykresli toolpath HIGLIGHDTED
        If TOOLPATH_HIGLIGHTED Is Nothing = False Then
            For i As Integer = 0 To TOOLPATH_HIGLIGHTED.Length - 1
                Dim ln As Line3D = TOOLPATH_HIGLIGHTED(i)
                If ProjectLine(line:=ln, sx1:=X1, sy1:=Y1, sx2:=X2, sy2:=Y2, width:=Panel_3DVIEW.Width, height:=Panel_3DVIEW.Height) Then
                    ' Highlighted segments are painted after the normal toolpath with a thicker
                    ' red pen, so they cover it.
                    Using pen As New Pen(Brushes.Red, 8)
                        Gr.DrawLine(pen, X1, Y1, X2, Y2)
                    End Using
                End If
            Next
        End If
        ' chybove hlasenia
        For i As Integer = 0 To TOOLPATH_ERRORS.Length - 1
            ' Each message goes on its own line from the top, one 16 px line per message.
            Gr.DrawString(TOOLPATH_ERRORS(i),
                          New Font("Courier New", 10), Brushes.Black,
                          20, i * 16)
        Next

        ' left viewpor casť
        Gr.FillRectangle(Brushes.Black, 0, 0, 4, Panel_3DVIEW.Height)
        ' The white 2 px stripe inside the black 4 px strip leaves 1 px black edges at x = 0 and x
        ' = 3, marking the left border of the view.
        Gr.FillRectangle(Brushes.White, 1, 0, 2, Panel_3DVIEW.Height)
        ' The icons and help text sit 50 px above the bottom edge.
        Gr.DrawImage(ICO_VIEWPORT_KEY, 10, Panel_3DVIEW.Height - 50)
        Gr.DrawImage(ICO_VIEWPORT_MOUSE, 120, Panel_3DVIEW.Height - 50)
        Gr.DrawString("ctrl + left mouse button" & Environment.NewLine & "Fit camera to point",
                      New Font("Courier New", 10), Brushes.Black,
                      160, Panel_3DVIEW.Height - 50)
        ' Copying the finished bitmap in a single DrawImage call avoids the flicker of drawing
        ' each element straight onto the panel.
        Panel_3DVIEW.CreateGraphics.DrawImage(Mem, 0, 0)
        ' The bitmap and its Graphics are released after every redraw, because each call creates a
        ' new pair.
        Mem.Dispose()
        Gr.Dispose()
        Label1.Text = CStr(POCET_KRESLENI)
    End Sub
    ' prevod bodu na screen
    Public Sub ProjectPoint(p As Point3D, ByRef screenX As Single, ByRef screenY As Single,
                         width As Double, height As Double)
        ' Camera coordinates have X to the right, Y up and Z as depth along the view direction.
        Dim cam As Point3D = TransformToCamera(p)
        ' A point at or behind the camera plane leaves screenX and screenY unchanged, so callers
        ' filter with IsPointInFront first; that test has the same sign as cam.Z.
        If cam.Z <= 0 Then Return ' bod je za kamerou
        ' Scaling by the shorter panel side keeps the aspect ratio. A point with cam.X equal to
        ' cam.Z lands half the shorter side from the centre, which gives a 90 degree field of view
        ' across that side.
        Dim scale As Double = Math.Min(width, height)
        Dim halfSize As Double = scale / 2
        ' Perspektíva
        Dim factor As Double = 1 / cam.Z
        ' Example: an 800 x 600 panel gives halfSize 300, and cam (1, 0.5, 2) gives factor 0.5, so
        ' screenX = 400 + 1·300·0.5 = 550 and screenY = 300 − 0.5·300·0.5 = 225.
        screenX = width / 2 + cam.X * halfSize * factor
        screenY = height / 2 - cam.Y * halfSize * factor ' -Y lebo Windows Y ide dole
    End Sub
    ' transformacie bodu
    Public Function TransformToCamera(p As Point3D) As Point3D
        ' Relatívny vektor
        Dim rx As Double = CameraTarget.X - CameraPos.X
        Dim ry As Double = CameraTarget.Y - CameraPos.Y
        Dim rz As Double = CameraTarget.Z - CameraPos.Z
        ' Normalising the forward vector makes z below a true distance along the view direction;
        ' the basis is rebuilt from CameraPos, CameraTarget and UpVector on every call.
        Dim rlen As Double = Math.Sqrt(rx * rx + ry * ry + rz * rz)
        rx /= rlen : ry /= rlen : rz /= rlen

        ' Right-vector
        Dim rightX As Double = ry * UpVector.Z - rz * UpVector.Y
        Dim rightY As Double = rz * UpVector.X - rx * UpVector.Z
        Dim rightZ As Double = rx * UpVector.Y - ry * UpVector.X
        ' The right vector is forward × UpVector, and the real up below is right × forward, so the
        ' three axes are mutually perpendicular unit vectors even when UpVector is not
        ' perpendicular to the view.
        Dim rightLen As Double = Math.Sqrt(rightX * rightX + rightY * rightY + rightZ * rightZ)
        rightX /= rightLen : rightY /= rightLen : rightZ /= rightLen

        ' Real-up
        Dim ux As Double = rightY * rz - rightZ * ry
        Dim uy As Double = rightZ * rx - rightX * rz
        Dim uz As Double = rightX * ry - rightY * rx

        ' Relatívny bod
        Dim relX As Double = p.X - CameraPos.X
        Dim relY As Double = p.Y - CameraPos.Y
        Dim relZ As Double = p.Z - CameraPos.Z

        ' Transformácia bodu do kamerového priestoru
        Dim x As Double = relX * rightX + relY * rightY + relZ * rightZ
        ' Dot products with the three axes express the offset from the camera in camera space, and
        ' z is the depth used for the perspective division.
        Dim y As Double = relX * ux + relY * uy + relZ * uz
        Dim z As Double = relX * rx + relY * ry + relZ * rz

        Return New Point3D(x, y, z)
    End Function
    ' test ci je cela ciara v pohlade
    Public Function ProjectLine(line As Line3D, ByRef sx1 As Single, ByRef sy1 As Single, ByRef sx2 As Single, ByRef sy2 As Single,
                             width As Integer, height As Integer) As Boolean
        ' The two endpoints are tested independently, and the segment is dropped when both lie
        ' behind the camera.
        Dim p0 As New Point3D(line.X1, line.Y1, line.Z1)
        Dim p1 As New Point3D(line.X2, line.Y2, line.Z2)

        Dim p0InFront As Boolean = IsPointInFront(p0)
        Dim p1InFront As Boolean = IsPointInFront(p1)

        ' Ak ani jeden bod nie je pred kamerou, ciara sa nekresli
        If Not p0InFront AndAlso Not p1InFront Then Return False

        Dim v0 = p0, v1 = p1

        ' Ak jeden bod nie je viditeľný, pokús sa o orezanie
        If Not p0InFront Then
            ' For a hidden endpoint, ClipLineToView is called with that endpoint first and the
            ' visible one second and writes the replacement endpoint into v0 or v1; a False result
            ' drops the whole line.
            If Not ClipLineToView(p0, p1, v0) Then Return False
        End If
        If Not p1InFront Then
            If Not ClipLineToView(p1, p0, v1) Then Return False
        End If

        ' Projekcia orezaného segmentu
        ProjectPoint(v0, sx1, sy1, width, height)
        ProjectPoint(v1, sx2, sy2, width, height)
        Return True
    End Function
    ' je zadany bod v poshlade kamery
    Public Function IsPointInFront(p As Point3D) As Boolean
        ' The view direction is compared with the direction to the point; a positive dot product
        ' means the point lies in front of the camera plane. Points exactly on that plane,
        ' including the camera position itself, count as not in front.
        Dim camToTarget As New Point3D(
            CameraTarget.X - CameraPos.X,
            CameraTarget.Y - CameraPos.Y,
            CameraTarget.Z - CameraPos.Z
        )
        Dim pointToCam As New Point3D(
            p.X - CameraPos.X,
            p.Y - CameraPos.Y,
            p.Z - CameraPos.Z
        )
        Dim dot As Double = camToTarget.X * pointToCam.X + camToTarget.Y * pointToCam.Y + camToTarget.Z * pointToCam.Z
        Return dot > 0
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs)


    End Sub
    Public Function Subtract(a As Point3D, b As Point3D) As Point3D
        Dim c As New Point3D
        c.X = a.X - b.X
        c.Y = a.Y - b.Y
        c.Z = a.Z - b.Z
        Return c
    End Function
    Public Function Length(v As Point3D) As Double
        Return Math.Sqrt(v.X * v.X + v.Y * v.Y + v.Z * v.Z)
    End Function
    Public Function Normalize(v As Point3D) As Point3D
        Dim len = Length(v)
        ' A zero-length vector is returned as it is instead of being divided by zero.
        If len = 0 Then Return v
        Dim r As New Point3D
        r.X = v.X / len
        r.Y = v.Y / len
        r.Z = v.Z / len
        Return r
    End Function
    Private Sub Panel_3DVIEW_MOSEWHEEL(sender As Object, e As MouseEventArgs)
        ' Vektor smerom k target
        Dim toTarget As Point3D = Subtract(CameraTarget, CameraPos)

        ' Distancia
        Dim dist As Double = Length(toTarget)

        ' Stop ben keď sme priblížený
        If dist < 0.001 Then Return

        ' Normalizácia
        Dim forward As Point3D = Normalize(toTarget)

        ' Zoom o 20%
        Dim zoomAmount As Double = dist * 0.2

        ' Each notch moves the camera by 20% of its current distance while CameraTarget stays
        ' fixed. At distance 10, scrolling forward leaves 8 and scrolling back gives 12, so
        ' forward steps shrink geometrically and approach the target without passing it.
        Dim delta As Double = If(e.Delta > 0, zoomAmount, -zoomAmount)

        ' Posunieme kameru dopredu/dozadu

        CameraPos = New Point3D With {
        .X = CameraPos.X + forward.X * delta,
        .Y = CameraPos.Y + forward.Y * delta,
        .Z = CameraPos.Z + forward.Z * delta
    }

        ' Prekreslenie
        KRESLIC_3D()
        Console.WriteLine(ZoomFactor)
    End Sub
    ''' <summary>
    ''' Left click without Ctrl reports hits, Ctrl plus left click retargets the camera, and middle
    ''' or right press starts panning or rotating.
    ''' </summary>
    Private Sub Panel_3DVIEW_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel_3DVIEW.MouseDown
        ' CTRL nie je zapnuty
        If e.Button = MouseButtons.Left AndAlso (Control.ModifierKeys And Keys.Control) = 0 Then
            ' ReDim Preserve grows the array by one slot per hit, so it ends holding the indices
            ' of the WorldPoint entries within 5 px of the click, in index order.
            Dim pridaneBody() As Integer = {} ' Najde všetky body, ktoré sa trafili
            For i As Integer = 0 To WorldPoint.Length - 1
                If IsMouseNearProjectedPoint(e.X, e.Y, WorldPoint(i), Panel_3DVIEW.Width, Panel_3DVIEW.Height, tolerancePx:=5) Then
                    ReDim Preserve pridaneBody(pridaneBody.Length)
                    pridaneBody(pridaneBody.Length - 1) = i
                End If
            Next
            ' With no hit nothing happens; otherwise each hit index is shown in its own message
            ' box.
            If pridaneBody.Length - 1 < 0 Then
            Else
                For i = 0 To pridaneBody.Length - 1
                    MsgBox(pridaneBody(i))
                Next
            End If
        End If

        ' CTRL = zapnuty
        If e.Button = MouseButtons.Left AndAlso (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            Dim pridaneBody() As Integer = {} ' Najde všetky body, ktoré sa trafili
            Dim pridaneBodydrahy() As Integer = {} ' Najde všetky body drahy, ktoré sa trafili
            Dim pridany_bod As Boolean = False
            Dim pridana_bodydraha As Boolean = False
            For i As Integer = 0 To WorldPoint.Length - 1
                If IsMouseNearProjectedPoint(e.X, e.Y, WorldPoint(i), Panel_3DVIEW.Width, Panel_3DVIEW.Height, tolerancePx:=5) Then
                    ReDim Preserve pridaneBody(pridaneBody.Length)
                    pridaneBody(pridaneBody.Length - 1) = i
                End If
            Next
            For i = 0 To BODYDRAHY.Count - 1
                If IsMouseNearProjectedPoint(e.X, e.Y, BODYDRAHY(i), Panel_3DVIEW.Width, Panel_3DVIEW.Height, tolerancePx:=5) Then
                    ReDim Preserve pridaneBodydrahy(pridaneBodydrahy.Length)
                    pridaneBodydrahy(pridaneBodydrahy.Length - 1) = i
                End If
            Next
            If pridaneBody.Length - 1 < 0 Then
                pridany_bod = False
            Else : pridany_bod = True
            End If
            If pridaneBodydrahy.Length - 1 < 0 Then
                pridana_bodydraha = False
            Else : pridana_bodydraha = True
            End If

            ' Nothing changes when the click hit no point.
            If pridany_bod = False And pridana_bodydraha = False Then Exit Sub

            ' WorldPoint hits take priority over path points, and among several hits the lowest
            ' index wins. CameraTarget changes but CameraPos stays.
            If pridany_bod = True Then
                CameraTarget = WorldPoint(pridaneBody(0))
                KRESLIC_3D()
                Exit Sub
            End If

            If pridana_bodydraha = True Then
                CameraTarget = BODYDRAHY(pridaneBodydrahy(0))
                KRESLIC_3D()
                Exit Sub
            End If
        End If
        ' Middle and right presses only record the start position and set a flag, which MouseUp
        ' clears.
        If e.Button = MouseButtons.Middle Then
            isPanning = True
            lastMouseX = e.X
            lastMouseY = e.Y
        ElseIf e.Button = MouseButtons.Right Then
            isRotating = True
            lastMouseX = e.X
            lastMouseY = e.Y
        End If
    End Sub
    Public Function IsMouseNearProjectedPoint(mouseX As Integer, mouseY As Integer, point3D As Point3D, panelWidth As Integer, panelHeight As Integer, Optional tolerancePx As Integer = 5) As Boolean
        Dim screenX As Single
        Dim screenY As Single

        ' Points behind the camera never count as hits.
        If IsPointInFront(point3D) = False Then Return False
        ProjectPoint(point3D, screenX, screenY, panelWidth, panelHeight)

        ' Skontroluj, či je myš v okruhu tolerancePx od priemetu
        Dim dx = screenX - mouseX
        Dim dy = screenY - mouseY
        ' Comparing squared distances avoids a square root, and the border counts as a hit: dx 3
        ' and dy 4 give 25, equal to 5·5.
        Dim distanceSquared = dx * dx + dy * dy

        Return distanceSquared <= (tolerancePx * tolerancePx)
    End Function
    ''' <summary>
    ''' Builds a flat square grid in the plane Z = pociatok.Z, centred on pociatok, with
    ''' 2·pocetStvorcov cells per side.
    ''' </summary>
    Public Function VytvorGrid(pociatok As Point3D, velkostStvorca As Double, pocetStvorcov As Integer,
                          stylCiary As Pen, farbaCiary As Color) As List(Of Line3D)

        Dim lines As New List(Of Line3D)
        Dim pocet = pocetStvorcov
        Dim startX As Double
        Dim startY As Double

        Dim velkost = velkostStvorca
        Dim Z = pociatok.Z
        startX = pociatok.X - pocet * velkost
        startY = pociatok.Y - pocet * velkost

        ' Each cell emits all four of its edges, so shared edges appear twice. pocetStvorcov 2
        ' with velkostStvorca 10 at the origin spans −20 to 20 on X and Y, giving 16 cells and 64
        ' lines, all sharing the same stylCiary pen instance.
        For i As Integer = -pocet To pocet - 1
            For j As Integer = -pocet To pocet - 1
                Dim x = pociatok.X + i * velkost
                Dim y = pociatok.Y + j * velkost
                lines.Add(New Line3D With {
                .X1 = x, .Y1 = y, .Z1 = Z,
                .X2 = x + velkost, .Y2 = y, .Z2 = Z,
                .STYL = stylCiary, .FARBA = farbaCiary})
                lines.Add(New Line3D With {
                .X1 = x + velkost, .Y1 = y, .Z1 = Z,
                .X2 = x + velkost, .Y2 = y + velkost, .Z2 = Z,
                .STYL = stylCiary, .FARBA = farbaCiary})
                lines.Add(New Line3D With {
                .X1 = x, .Y1 = y + velkost, .Z1 = Z,
                .X2 = x + velkost, .Y2 = y + velkost, .Z2 = Z,
                .STYL = stylCiary, .FARBA = farbaCiary})
                lines.Add(New Line3D With {
                .X1 = x, .Y1 = y, .Z1 = Z,
                .X2 = x, .Y2 = y + velkost, .Z2 = Z,
                .STYL = stylCiary, .FARBA = farbaCiary})
            Next
        Next

        Return lines
    End Function
    Private Sub Panel_3DVIEW_MouseEnter(sender As Object, e As EventArgs) Handles Panel_3DVIEW.MouseEnter
        ' Entering the view moves keyboard focus to Panel_CODE and makes it a tab stop.
        Panel_CODE.Focus()
        Panel_CODE.TabStop = True
    End Sub
    Private Sub Panel_3DVIEW_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel_3DVIEW.MouseUp
        ' Clears the flag set by the matching button press in MouseDown.
        If e.Button = MouseButtons.Middle Then
            isPanning = False
        ElseIf e.Button = MouseButtons.Right Then
            isRotating = False
        End If
    End Sub
End Class
