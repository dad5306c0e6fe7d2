' Turns a closed chain of boundary points into polygons that run along the inside of that
' boundary, and wires up the drawing toolbar of the form. Vnutorne_Okraje_Z_Bodov rotates the
' points by -alfa and snaps them to a square grid of cell size L. It rasterises them into boolean
' cell maps, floods the outside from the padded border, and keeps the enclosed free cells as
' interior. It then walks the boundary cells that touch the interior and maps each closed walk
' back through the same offset and rotation. ZAVED_IKONY_MENUSTRIP cuts toolbar icons from one
' sprite sheet and sets their labels, and PREKLAD_TOOLSRIP later refreshes only the labels. Each
' click handler toggles a mode: it always calls ZRUS_VSETKY_INSTRUKCIE first, and calls the
' matching ZAVED_INSTRUKCIU_* only when that mode's form-level flag was off.
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '=======================================================================
    '   Funkcia pouzita pri odsadzovani
    '   vstup : polygon zadany pozicnymi vektormi bodov
    '           veľkosť mriežky urcujuca presnosť utvaranie paralelných okrajov
    '   vystup : skupina viacuholnikov reprezentovaných pozicnými vektormi
    '=======================================================================
    Public Function Vnutorne_Okraje_Z_Bodov(ByVal vstup() As B, ByVal L As Double, alfa As Double) As B()()


        ' A null or empty input gives an empty array rather than Nothing, so callers can loop over
        ' the result without a check. L must be nonzero: the divisions below would otherwise yield
        ' infinity or NaN, and converting those to Integer grid indices throws OverflowException.
        If vstup Is Nothing OrElse vstup.Length = 0 Then
            Return New B(-1)() {}
        End If

        Dim n, nX, nY, Min_nX, Max_nX, Min_nY, Max_nY, nSirka, nVyska As Integer
        Dim Posun_X, Posun_Y, nnX As Integer
        Dim pixX, pixY As Boolean(,)
        Dim cosA, sinA As Double
        Dim xA, yA, xxA, yyA As Double

        '  *** Upravím súradnice body tak , ze rotuji body podľa uhla alfa **
        Dim cos_min_alfa As Double = Math.Cos(-alfa)
        Dim sin_min_alfa As Double = Math.Sin(-alfa)

        ' ### Vytvorenie rotovaných bodov  ###
        Dim ROT_BX As Double() = New Double(vstup.Length - 1) {}
        Dim ROT_BY As Double() = New Double(vstup.Length - 1) {}
        ' Rotating by -alfa lines the grid axes up with direction alfa. The results are rotated
        ' back by +alfa at the end. For example, with alfa = π/2 the point (1, 0) becomes (0, -1).
        For n = 0 To vstup.Length - 1
            ROT_BX(n) = cos_min_alfa * vstup(n).X - sin_min_alfa * vstup(n).Y
            ROT_BY(n) = sin_min_alfa * vstup(n).X + cos_min_alfa * vstup(n).Y
        Next

        ' ### Hladam zaoblenie bodov na mriežke ked sama niesu na mriežke  ###
        Dim Posun_BOD_X As Double = 0.0F
        Dim Posun_BOD_Y As Double = 0.0F

        Dim ROUND_CX As Double
        Dim ROUND_CY As Double
        ' Sums how far each rotated point lies from its nearest grid node, so the whole grid can
        ' be shifted by the average residue. For example, with L = 0.5 and X values 1.1 and 2.1:
        ' 2.2 and 4.2 round to 2 and 4, each residue is 0.1, and the average shift is 0.1.
        For n = 0 To vstup.Length - 1
            ROUND_CX = Math.Round(ROT_BX(n) / L)
            ROUND_CY = Math.Round(ROT_BY(n) / L)
            Posun_BOD_X += ROT_BX(n) - L * ROUND_CX
            Posun_BOD_Y += ROT_BY(n) - L * ROUND_CY
        Next

        ' The guard at the top keeps vstup.Length above zero, so these averages never divide by
        ' zero.
        Dim Posun_BOD_ROT_X As Double = Posun_BOD_X / vstup.Length
        Dim Posun_BOD_ROT_Y As Double = Posun_BOD_Y / vstup.Length

        ' ### Vytvorenie polyginu ktory v rovinni v ktorej je mrieža zacina na bode (0,0) , t.j. hladam posun o celu mnozinu mriezky ktora posunie body dostane do 1.kvadranta
        ' ### a zacne na mriežke bodov

        Dim X_GRID As Integer() = New Integer(vstup.Length - 1) {}
        Dim Y_GRID As Integer() = New Integer(vstup.Length - 1) {}
        ' Snaps each point to an integer cell after removing the common shift. Continuing the
        ' example, (1.1 - 0.1) / 0.5 = 2 and (2.1 - 0.1) / 0.5 = 4. The assignment to Integer
        ' rounds the already rounded Double.
        For n = 0 To vstup.Length - 1
            X_GRID(n) = Math.Round(((ROT_BX(n) - Posun_BOD_ROT_X) / L))
            Y_GRID(n) = Math.Round(((ROT_BY(n) - Posun_BOD_ROT_Y) / L))
        Next

        '   Nájdem minimum a maximum pixelov v X a Y. #
        Min_nX = X_GRID(0)
        Max_nX = X_GRID(0)
        Min_nY = Y_GRID(0)
        Max_nY = Y_GRID(0)

        ' Bounding box of the snapped cells, starting from point 0, which the early return
        ' guarantees exists.
        For n = 1 To vstup.Length - 1
            If X_GRID(n) < Min_nX Then Min_nX = X_GRID(n)
            If X_GRID(n) > Max_nX Then Max_nX = X_GRID(n)

            If Y_GRID(n) < Min_nY Then Min_nY = Y_GRID(n)
            If Y_GRID(n) > Max_nY Then Max_nY = Y_GRID(n)
        Next

        ' ## Prevedenie polygonu na mriezku pixelov. ##
        nSirka = Max_nX - Min_nX + 1 + 2
        nVyska = Max_nY - Min_nY + 1 + 2
        Posun_X = 1 - Min_nX
        Posun_Y = 1 - Min_nY

        ' pixY marks cells that contain an input point, and pixX is its complement, the free
        ' cells. Both are indexed (x, y) and sized with the padding.
        pixY = New Boolean(nSirka - 1, nVyska - 1) {}
        pixX = New Boolean(nSirka - 1, nVyska - 1) {}

        '   Najprv naplň x-os#
        For n = 0 To vstup.Length - 1
            ' Only the points themselves are marked, not the segments between them. The boundary
            ' therefore encloses anything only if consecutive points land in neighbouring cells;
            ' diagonal neighbours still block the 4-connected fill below. A gap of a whole cell
            ' lets the fill leak inside, and no contour results.
            pixY(X_GRID(n) + Posun_X, Y_GRID(n) + Posun_Y) = True
        Next n

        '   ... aby sme vytvorili vypĺňanie. #
        For nY = 0 To nVyska - 1

            For nX = 0 To nSirka - 1
                pixX(nX, nY) = Not pixY(nX, nY)
            Next nX
        Next nY

        ' # Vykonať keď pixX(X,Y) nie je nič zaplneneho, to znamená, že prejdeme smerom von, zastavíme sa. #
        Dim Tr_pixX As Boolean(,) = New Boolean(nSirka - 1, nVyska - 1) {}

        ' Direction index 0..3 means +x, +y, -x, -y. Both the flood fill and the tracer use the
        ' same order.
        Dim dRX() As Integer = {+1, 0, -1, 0}
        Dim dRY() As Integer = {0, +1, 0, -1}

        Dim X_od() As Integer = Nothing
        Dim Y_od() As Integer = Nothing

        ' X_od and Y_od act as a FIFO queue: Enq appends at nPocitadlo_od, and n_od is the next
        ' entry to read.
        Dim n_od As Integer = 0
        Dim nPocitadlo_od As Integer = 0
        Dim nRX1, nRY1, def_X, def_Y As Integer

        ' Seeds the fill with every free cell on the four borders and marks it as reached before
        ' queuing, so no cell is queued twice. Thanks to the padding, all border cells are free.
        For nX = 0 To nSirka - 1

            If pixX(nX, 0) Then
                Tr_pixX(nX, 0) = True
                Enq(X_od, Y_od, nPocitadlo_od, nX, 0)
            End If

            If pixX(nX, nVyska - 1) Then
                Tr_pixX(nX, nVyska - 1) = True
                Enq(X_od, Y_od, nPocitadlo_od, nX, nVyska - 1)
            End If
        Next nX

        For nY = 0 To nVyska - 1

            If pixX(0, nY) Then
                Tr_pixX(0, nY) = True
                Enq(X_od, Y_od, nPocitadlo_od, 0, nY)
            End If

            If pixX(nSirka - 1, nY) Then
                Tr_pixX(nSirka - 1, nY) = True
                Enq(X_od, Y_od, nPocitadlo_od, nSirka - 1, nY)
            End If
        Next nY


        ' Breadth-first fill through 4-connected free cells. When it ends, Tr_pixX holds every
        ' free cell reachable from outside the point boundary.
        While n_od < nPocitadlo_od

            '  Odstráňenie pixelu z pola, nájdite jeho štyri susedov
            ' ak pixY je tiež vyplnena, ale nie je Tr_pixX,
            ' vyplňte Tr_pixX a dať tento pixel na konec pola
            ' Nevyplňujte Tr_pixX a nenechajte ich na začiatku pola#

            nRX1 = X_od(n_od)
            nRY1 = Y_od(n_od)
            n_od += 1

            For i = 0 To 3

                def_X = nRX1 + dRX(i)
                def_Y = nRY1 + dRY(i)

                If def_X >= 0 AndAlso def_Y >= 0 AndAlso def_X < nSirka AndAlso def_Y < nVyska Then

                    If pixX(def_X, def_Y) AndAlso Not Tr_pixX(def_X, def_Y) Then

                        Tr_pixX(def_X, def_Y) = True

                        Enq(X_od, Y_od, nPocitadlo_od, def_X, def_Y)

                    End If

                End If

            Next i

        End While ' ciklus WHILE

        '  Vypln Tr_pixX - kde xPix pixX (x, y) nie je vyplnená, ale všetky svoje združené štvorce sú obsadene#
        Dim Fx As Boolean(,) = New Boolean(nSirka - 1, nVyska - 1) {}

        ' Fx holds the interior: free cells the outside fill never reached. For a single point or
        ' an open chain it is all False, the tracing below finds no start, and the result is
        ' empty.
        For nX = 0 To nSirka - 1

            For nY = 0 To nVyska - 1

                Fx(nX, nY) = pixX(nX, nY) AndAlso Not Tr_pixX(nX, nY)

            Next nY

        Next nX

        ' Vybrať edge(hranove ) pixely z vyplnenie pixX : Každý pixX(x, y) je ožarovaný v poli PIXMAN #
        Dim bEdge As Boolean(,) = New Boolean(nSirka - 1, nVyska - 1) {}

        ' bEdge selects boundary cells that touch an interior cell through one of their four
        ' sides. Point cells that face only the outside are left out, so the traced contours
        ' follow the inner side of the boundary.
        For nRX = 0 To nSirka - 1

            For nRY = 0 To nVyska - 1


                '#    Check_Pixel_Is_Edge

                '   pixel z nejakeho nie srberamja na okraj #
                If Not pixY(nRX, nRY) Then
                Else
                    '  pixel na vonkajsej strane vyplnenia #

                    If nRX > 0 AndAlso Fx(nRX - 1, nRY) OrElse ((nRX < nSirka - 1 AndAlso Fx(nRX + 1, nRY)) OrElse ((nRY > 0 AndAlso Fx(nRX, nRY - 1)) OrElse ((nRY < nVyska - 1 AndAlso Fx(nRX, nRY + 1)) = True))) Then
                        bEdge(nRX, nRY) = True
                    End If
                End If
                '#    END  Check_Pixel_Is_Edge

            Next nRY

        Next nRX


        ' DRAW_RX(n) is (n + 1) mod 4, the side where the interior must lie while moving in
        ' direction n. For example, when stepping +x, the cell at +y must be in Fx.
        Dim dRXX() As Integer = {+1, 0, -1, 0}
        Dim dRYY() As Integer = {0, +1, 0, -1}

        '   Definujte vektory
        Dim DRAW_RX() As Integer = {1, 2, 3, 0}

        ' ROTATE_RX(n) is (n + 3) mod 4, a turn to the side away from the interior.
        Dim ROTATE_RX() As Integer = {3, 0, 1, 2}

        ' TR_EDGE(x, y, d) records that the link leaving cell (x, y) in direction d was already
        ' walked. Later contours therefore never reuse a link in either direction.
        Dim TR_EDGE(nSirka - 1, nVyska - 1, 3) As Boolean
        Dim Pathp As B()() = Nothing
        Dim Pathp_nPocet As Integer = 0

        '   Vyhľadajte každý pixel v bufferi  ####
        Dim dsX, dsY, nDX, nnnX, nnnY As Integer
        Dim dZX, dZY, dX, dY As Integer
        Dim nXY_KROK As Integer
        Dim KROK_NAJDENY As Boolean

        Dim nMaxKrokov As Integer
        Dim Px() As Integer = Nothing
        Dim Py() As Integer = Nothing
        Dim ddnX, dnX, dnY As Integer
        Dim skip_Y, skip_V As Integer


        ' Upper bound on steps per contour, so a walk that never closes still ends. Each cell has
        ' only four direction flags, so twenty per cell is well above any valid walk.
        nMaxKrokov = nSirka * nVyska * 20

        ' Scans cells in row order. Any edge cell with an unwalked link to another edge cell, with
        ' the interior on the DRAW_RX side, starts a new contour.
        For nY = 0 To nVyska - 1

            For nX = 0 To nSirka - 1

                ' ## Najdi novim zaciatok obrysu , ktorý nebol sledovaný #
                If Not bEdge(nX, nY) Then
                Else

                    nDX = -1

                    ' The start direction must point to another edge cell, must be unwalked, and
                    ' must have an interior cell beside the current cell on its DRAW_RX side. The
                    ' bounds checks come first so the arrays are never indexed outside the grid.
                    For n = 0 To 3

                        dX = nX + dRXX(n)
                        dY = nY + dRYY(n)

                        dZX = nX + dRXX(DRAW_RX(n))
                        dZY = nY + dRYY(DRAW_RX(n))

                        If dX >= 0 AndAlso dY >= 0 AndAlso dX < nSirka AndAlso dY < nVyska AndAlso bEdge(dX, dY) AndAlso Not TR_EDGE(nX, nY, n) AndAlso dZX >= 0 AndAlso dZY >= 0 AndAlso dZX < nSirka AndAlso dZY < nVyska Then

                            If Fx(dZX, dZY) Then
                                nDX = n
                                Exit For
                            End If
                        End If
                    Next

                    ' No valid start direction: every usable link of this cell is already part of
                    ' a traced contour, or none exists.
                    If nDX = -1 Then

                    Else
                        '   Získanie novej hrany - začínajúcej v tomto bode #
                        Px = Nothing
                        Py = Nothing
                        ' nPocitadlo_od is reused as the point count for Px and Py. This is
                        ' possible because the queue is no longer needed after the fill, and the
                        ' count is reset for each contour.
                        nPocitadlo_od = 0
                        dsX = nX
                        dsY = nY
                        nXY_KROK = nDX

                        nnnX = dsX
                        nnnY = dsY

                        nnX = 0
                        AddIntPoint(Px, Py, nPocitadlo_od, nnnX, nnnY)

                        While True

                            If nnX > nMaxKrokov Then
                                Exit While
                            End If

                            nnX += 1

                            ' Marks the step in both directions: forwards here and, once the step
                            ' is taken, backwards from the next cell via (n + 2) And 3. For
                            ' example, a +x step (0) marks direction 2 (-x) on the cell it
                            ' reaches.
                            TR_EDGE(dsX, dsY, nXY_KROK) = True

                            dnX = dsX + dRXX(nXY_KROK)
                            dnY = dsY + dRYY(nXY_KROK)

                            If dnX < 0 OrElse dnY < 0 Then
                                Exit While
                            Else
                                If dnX >= nSirka OrElse dnY >= nVyska Then
                                    Exit While
                                Else
                                    '  CHECK_IF_COMPLETED_SEARCH
                                    If Not bEdge(dnX, dnY) Then
                                        Exit While
                                    Else

                                        skip_V = (nXY_KROK + 2) And 3
                                        TR_EDGE(dnX, dnY, skip_V) = True

                                        '  další pixel #
                                        dsX = dnX
                                        dsY = dnY

                                        '  pridame bod    CUR_POINT #
                                        AddIntPoint(Px, Py, nPocitadlo_od, dsX, dsY)

                                        ddnX = 0
                                        skip_Y = nXY_KROK

                                        KROK_NAJDENY = False

                                        ' Tries the next direction in the order: toward the
                                        ' interior, straight, away from the interior, back. For
                                        ' current direction 0 that is 1, 0, 3, 2. The walk thus
                                        ' hugs the interior side.
                                        While True

                                            ' CELL_INDEX_FUNKCIA

                                            If ddnX = 0 Then
                                                skip_Y = DRAW_RX(nXY_KROK)
                                            Else
                                                If ddnX = 1 Then
                                                    skip_Y = nXY_KROK
                                                Else
                                                    If ddnX = 2 Then
                                                        skip_Y = ROTATE_RX(nXY_KROK)
                                                    Else
                                                        skip_Y = (nXY_KROK + 2) And 3
                                                    End If
                                                End If
                                            End If

                                            ' A candidate is accepted only if the neighbour is an
                                            ' edge cell, the link is unwalked, and the cell on the
                                            ' DRAW_RX side of the candidate direction, next to the
                                            ' current cell, is interior.
                                            dnX = dsX + dRXX(skip_Y)
                                            dnY = dsY + dRYY(skip_Y)

                                            '  Čítanie pixel
                                            If dnX >= 0 AndAlso dnY >= 0 AndAlso dnX < nSirka AndAlso dnY < nVyska AndAlso bEdge(dnX, dnY) AndAlso Not TR_EDGE(dsX, dsY, skip_Y) AndAlso dsX + dRXX(DRAW_RX(skip_Y)) >= 0 AndAlso dsY + dRYY(DRAW_RX(skip_Y)) >= 0 AndAlso dsX + dRXX(DRAW_RX(skip_Y)) < nSirka AndAlso dsY + dRYY(DRAW_RX(skip_Y)) < nVyska AndAlso Fx(dsX + dRXX(DRAW_RX(skip_Y)), dsY + dRYY(DRAW_RX(skip_Y))) Then
                                                nXY_KROK = skip_Y
                                                KROK_NAJDENY = True
                                                Exit While
                                            End If
                                            ddnX += 1

                                            If ddnX > 3 Then Exit While
                                        End While

                                        ' A dead end stops the walk. The points collected so far
                                        ' are still passed on to the filters below.
                                        If Not KROK_NAJDENY Then Exit While
                                        ' The contour is closed when the walk is back on the start
                                        ' cell and about to repeat the first direction. The start
                                        ' cell was appended again just before this check, so the
                                        ' point list ends where it began.
                                        If dsX = nnnX AndAlso dsY = nnnY AndAlso nXY_KROK = nDX Then Exit While
                                    End If
                                End If
                            End If
                        End While

                        '   možno vyhodit , aleby sa rozbilo vytvaranie kriviek
                        RemoveCollinear(Px, Py, nPocitadlo_od)

                        ' Px and Py are still in grid cells, so the 0.25 limit is a quarter of one
                        ' cell's area. Degenerate walks with fewer than 3 points are dropped.
                        If (nPocitadlo_od < 3) OrElse PolygonAreaAbs(Px, Py, nPocitadlo_od) < 0.5F / 2.0F Then

                        Else
                            cosA = Math.Cos(alfa)
                            sinA = Math.Sin(alfa)

                            Dim RotP(nPocitadlo_od - 1) As B

                            For n = 0 To nPocitadlo_od - 1

                                ' Inverts the mapping: removing Posun_X gives the X_GRID value,
                                ' which is scaled by L and shifted by the average residue.
                                ' Continuing the example, index 1 gives (1 + 1) × 0.5 + 0.1 = 1.1
                                ' before the rotation by +alfa.
                                xA = (Px(n) - Posun_X) * L + Posun_BOD_ROT_X
                                yA = (Py(n) - Posun_Y) * L + Posun_BOD_ROT_Y

                                xxA = cosA * xA - sinA * yA
                                yyA = sinA * xA + cosA * yA

                                RotP(n).X = xxA
                                RotP(n).Y = yyA

                            Next n

                            ' Grows the result by one slot per accepted contour. Pathp_nPocet is
                            ' both the count and the next free index.
                            If Pathp Is Nothing Then
                                ReDim Pathp(0)
                            Else
                                ReDim Preserve Pathp(Pathp_nPocet)

                            End If

                            Pathp(Pathp_nPocet) = RotP

                            Pathp_nPocet += 1

                        End If

                    End If
                End If
                '#  END  Najdi novim zaciatok obrysu , ktorý nebol sledovaný #

            Next

        Next

        ' No contour passed the filters, so an empty array is returned, as for empty input.
        If Pathp Is Nothing Then
            Return New B(-1)() {}
        Else
            Return Pathp
        End If

    End Function

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' Toggle: clicking while point drawing is active only cancels it; otherwise every other mode
    ''' is cancelled first, then point drawing starts. The other toolbar handlers below follow the
    ''' same pattern with their own flag.
    ''' </summary>
    Private Sub ToolStrip_DRAW_POINT_Click(sender As Object, e As EventArgs) Handles ToolStrip_DRAW_POINT.Click

        If KRESLENIE_BODU = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KRESLENIE_BODU()
        End If

    End Sub

    ''' <summary>
    ''' Same toggle, keyed on KRESLENIE_USECKY_NX, for line drawing.
    ''' </summary>
    Private Sub ToolStrip_DRAW_LINE_Click(sender As Object, e As EventArgs) Handles ToolStrip_DRAW_LINE.Click

        If KRESLENIE_USECKY_NX = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KRESLENIE_USECKY()
        End If

    End Sub

    ''' <summary>
    ''' Same toggle, keyed on KRESLENIE_KRUZNICE, for arc drawing.
    ''' </summary>
    Private Sub ToolStrip_DRAW_ARC_Click(sender As Object, e As EventArgs) Handles ToolStrip_DRAW_ARC.Click

        If KRESLENIE_KRUZNICE = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KRESLENIE_KRUZNICE()
        End If

    End Sub


    Sub ZAVED_IKONY_MENUSTRIP()

        ' Icons are 16 × 16 cells on a 19-pixel pitch in the sprite sheet, loaded from the
        ' SILEXDATA\IMAGE folder next to the executable. If the file cannot be opened, the
        ' exception from Bitmap.FromFile propagates to the caller. White is made transparent
        ' before cropping, so each icon keeps that transparency.
        Dim imageList As List(Of Bitmap) = New List(Of Bitmap)
        '   Umiestnenie obrázka pre ikony  ** bmp **
        Using bmp As Bitmap = Bitmap.FromFile(Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "IMAGE" & Path.DirectorySeparatorChar & "MENU_STRIP_IKONY.bmp")
        bmp.MakeTransparent(Color.White)
        ' The list index follows the sheet position: indices 0–9 are the top row at x = 1 + 19k,
        ' 10–19 the second row at y = 20, and 20–22 the third row at y = 39.
        imageList.Add(CROP_IMAGE(bmp, 1, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 20, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 39, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 58, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 77, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 96, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 115, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 134, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 153, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 172, 1, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 1, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 20, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 39, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 58, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 77, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 96, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 115, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 134, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 153, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 172, 20, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 1, 39, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 20, 39, 16, 16))
        imageList.Add(CROP_IMAGE(bmp, 39, 39, 16, 16))
        End Using

        ' Each button takes its icon by list index. For example, imageList(15) is row 1, column 5,
        ' cropped at (96, 20). Changing the sheet layout means changing both the crop list and
        ' these indices.
        ToolStrip_DRAW_POINT.Image = imageList(0)
        ToolStrip_DRAW_POINT.Text = PREKLAD_SKICA_BOD
        ToolStrip_DRAW_LINE.Image = imageList(1)
        ToolStrip_DRAW_LINE.Text = PREKLAD_SKICA_USECKA
        ToolStrip_DRAW_ARC.Image = imageList(2)
        ToolStrip_DRAW_ARC.Text = PREKLAD_SKICA_OBLUK
        ToolStrip_PROFIL.Image = imageList(15)
        ToolStrip_PROFIL.Text = PREKLAD_PROFIL
        ToolStrip_STRIHANIE.Image = imageList(3)
        ToolStrip_STRIHANIE.Text = PREKLAD_STRIHANIE_PRVKOV
        ToolStrip_ZMENA_MIERKY.Image = imageList(8)
        ToolStrip_ZMENA_MIERKY.Text = PREKLAD_ZMENA_MIERKY_FORM_NAME
        ToolStrip_POSUNUTIE.Image = imageList(22)
        ToolStrip_POSUNUTIE.Text = PREKLAD_POSUNUTIE
        ToolStrip_KOLMICA.Image = imageList(4)
        ToolStrip_KOLMICA.Text = PREKLAD_KOLMICA
        ToolStrip_ZRKADLENIE.Image = imageList(5)
        ToolStrip_ZRKADLENIE.Text = PREKLAD_ZRKADLENIE
        ToolStrip_LINEARNE_POLE.Image = imageList(6)
        ToolStrip_LINEARNE_POLE.Text = PREKLAD_LINEARNE_POLE
        ToolStrip_KRUHOVE_POLE.Image = imageList(7)
        ToolStrip_KRUHOVE_POLE.Text = PREKLAD_KRUHOVE_POLE
        ToolStrip_TEXT.Image = imageList(9)
        ToolStrip_TEXT.Text = PREKLAD_GEOMETRIA_Z_TEXTU
        ToolStrip_PRIPNUT_TVAR.Image = imageList(16)
        ToolStrip_PRIPNUT_TVAR.Text = PREKLAD_NACITAJ_SPRITE_FORMULAR_NAZOV

        ToolStrip_ZKOSIT_ZAOBLIT.Image = imageList(17)
        ToolStrip_ZKOSIT_ZAOBLIT.Text = PREKLAD_ZAOBLIT_HRANU

        ToolStrip_ZAOBLIT_DVE_PRIAMKY.Image = imageList(11)
        ToolStrip_ZAOBLIT_DVE_PRIAMKY.Text = PREKLAD_ZAOBLIT_HRANU

        ToolStrip_ZKOSIT_DVE_PRIAMKY.Image = imageList(10)
        ToolStrip_ZKOSIT_DVE_PRIAMKY.Text = PREKLAD_ZRAZIT_HRANU

        ToolStrip_ZAOBLIT_KRUH_KRUH.Image = imageList(13)
        ToolStrip_ZAOBLIT_KRUH_KRUH.Text = PREKLAD_ZAOBLNIE_KK

        ToolStrip_ZAOBLIT_PRIAMKA_KRUH.Image = imageList(12)
        ToolStrip_ZAOBLIT_PRIAMKA_KRUH.Text = PREKLAD_ZAOBLNIE_PK

        ToolStrip_FUNKCIE_CAD.Image = imageList(14)
        ToolStrip_FUNKCIE_CAD.Text = PREKLAD_HLAVNY_FORMULAR_OPERACIE


        ToolStrip_FUNKCIE_CAM.Image = imageList(18)
        ToolStrip_FUNKCIE_CAM.Text = PREKLAD_HLAVNY_FORMULAR_CNC

        ToolStrip_POSTUP.Image = imageList(20)
        ToolStrip_POSTUP.Text = PREKLAD_OBRABACI_POSTUP
        ToolStrip_NC_KOD.Image = imageList(21)
        ToolStrip_NC_KOD.Text = PREKLAD_CNC_VYSTUP

        ToolStrip_NULOVY_BOD.Image = imageList(19)
        ToolStrip_NULOVY_BOD.Text = PREKLAD_NULOVY_BOD

    End Sub

    ''' <summary>
    ''' Reassigns only the button labels, for when the PREKLAD_* texts change after startup. Its
    ''' pairings must stay in step with those in ZAVED_IKONY_MENUSTRIP.
    ''' </summary>
    Sub PREKLAD_TOOLSRIP()

        ToolStrip_DRAW_POINT.Text = PREKLAD_SKICA_BOD

        ToolStrip_DRAW_LINE.Text = PREKLAD_SKICA_USECKA

        ToolStrip_DRAW_ARC.Text = PREKLAD_SKICA_OBLUK

        ToolStrip_PROFIL.Text = PREKLAD_PROFIL

        ToolStrip_STRIHANIE.Text = PREKLAD_STRIHANIE_PRVKOV

        ToolStrip_ZMENA_MIERKY.Text = PREKLAD_ZMENA_MIERKY_FORM_NAME
        ToolStrip_POSUNUTIE.Text = PREKLAD_POSUNUTIE

        ToolStrip_KOLMICA.Text = PREKLAD_KOLMICA

        ToolStrip_ZRKADLENIE.Text = PREKLAD_ZRKADLENIE

        ToolStrip_LINEARNE_POLE.Text = PREKLAD_LINEARNE_POLE

        ToolStrip_KRUHOVE_POLE.Text = PREKLAD_KRUHOVE_POLE

        ToolStrip_TEXT.Text = PREKLAD_GEOMETRIA_Z_TEXTU

        ToolStrip_PRIPNUT_TVAR.Text = PREKLAD_NACITAJ_SPRITE_FORMULAR_NAZOV

        ToolStrip_ZKOSIT_ZAOBLIT.Text = PREKLAD_ZAOBLIT_HRANU

        ToolStrip_ZAOBLIT_DVE_PRIAMKY.Text = PREKLAD_ZAOBLIT_HRANU

        ToolStrip_ZKOSIT_DVE_PRIAMKY.Text = PREKLAD_ZRAZIT_HRANU

        ToolStrip_ZAOBLIT_KRUH_KRUH.Text = PREKLAD_ZAOBLNIE_KK

        ToolStrip_ZAOBLIT_PRIAMKA_KRUH.Text = PREKLAD_ZAOBLNIE_PK

        ToolStrip_FUNKCIE_CAD.Text = PREKLAD_HLAVNY_FORMULAR_OPERACIE

        ToolStrip_FUNKCIE_CAM.Text = PREKLAD_HLAVNY_FORMULAR_CNC

        ToolStrip_POSTUP.Text = PREKLAD_OBRABACI_POSTUP

        ToolStrip_NC_KOD.Text = PREKLAD_CNC_VYSTUP
        ToolStrip_NULOVY_BOD.Text = PREKLAD_NULOVY_BOD

    End Sub

    Function CROP_IMAGE(ZDROJ As Bitmap, X_POS As Integer, Y_POS As Integer, SIRKA As Integer, VYSKA As Integer) As Bitmap

        ' The crop rectangle is clipped to the source bounds, so a cell running past the edge
        ' yields a narrower icon. For example, a 180-pixel-wide sheet clips a crop at x = 172 to 8
        ' pixels wide. The clone uses 32-bit ARGB so the alpha from MakeTransparent is kept.
        Dim crop As New Rectangle(X_POS, Y_POS, SIRKA, VYSKA)
        Dim img = New Rectangle(0, 0, ZDROJ.Width, ZDROJ.Height)
        crop.Intersect(img)
        Return ZDROJ.Clone(crop, PixelFormat.Format32bppArgb)

    End Function


    ''' <summary>
    ''' Same toggle, keyed on TVORBA_UNIVERZALNEHO_PROFILU, for the profile tool.
    ''' </summary>
    Private Sub ToolStrip_PROFIL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_PROFIL.Click

        If TVORBA_UNIVERZALNEHO_PROFILU = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_TVORBA_UNIVERZALNEHO_PROFILU()
        End If

    End Sub

    ''' <summary>
    ''' Same toggle, keyed on STRIHANIE_PRVKOV, for trimming elements.
    ''' </summary>
    Private Sub ToolStrip_STRIHANIE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_STRIHANIE.Click

        If STRIHANIE_PRVKOV = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_STRIHANIE_PRVKOV()
        End If

    End Sub

    ''' <summary>
    ''' Same toggle, keyed on KOLMICA_NA_PRIAMKU, for the perpendicular tool.
    ''' </summary>
    Private Sub ToolStrip_KOLMICA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_KOLMICA.Click

        If KOLMICA_NA_PRIAMKU = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KOLMICA()
        End If

    End Sub

    ''' <summary>
    ''' Same toggle, keyed on LINEARNE_POLE, for the linear array tool.
    ''' </summary>
    Private Sub ToolStrip_LINEARNE_POLE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_LINEARNE_POLE.Click

        If LINEARNE_POLE = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_LINEARNE_POLE()
        End If

    End Sub


    ''' <summary>
    ''' Same toggle, keyed on KRUHOVE_POLE, for the circular array tool.
    ''' </summary>
    Private Sub ToolStrip_KRUHOVE_POLE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_KRUHOVE_POLE.Click

        If KRUHOVE_POLE = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KRUHOVE_POLE()
        End If

    End Sub


    ''' <summary>
    ''' Same toggle, keyed on FORMULAR_ZMENA_MIERKY, for the scale form.
    ''' </summary>
    Private Sub ToolStrip_ZMENA_MIERKY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_ZMENA_MIERKY.Click

        If FORMULAR_ZMENA_MIERKY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZMENA_MIERKY()
        End If

    End Sub

    ''' <summary>
    ''' Same toggle, keyed on ZRKADLENIE_PRVKOV, for mirroring.
    ''' </summary>
    Private Sub ToolStrip_ZRKADLENIE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_ZRKADLENIE.Click

        If ZRKADLENIE_PRVKOV = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZRKADLENIE()
        End If

    End Sub


    ''' <summary>
    ''' Same toggle, keyed on VKLADANIE_TEXTU, for inserting text.
    ''' </summary>
    Private Sub ToolStrip_TEXT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_TEXT.Click

        If VKLADANIE_TEXTU = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_VKLADANIE_TEXTU()
        End If

    End Sub

    ''' <summary>
    ''' Same toggle, keyed on ZRAZENIE_HRANY, for chamfering two lines.
    ''' </summary>
    Private Sub ToolStrip_ZKOSIT_DVE_PRIAMKY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_ZKOSIT_DVE_PRIAMKY.Click

        If ZRAZENIE_HRANY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZRAZIT_HRANU()
        End If

    End Sub

    ''' <summary>
    ''' Same toggle, keyed on ZAOBLENIE_HRANY, for filleting two lines.
    ''' </summary>
    Private Sub ToolStrip_ZAOBLIT_DVE_PRIAMKY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_ZAOBLIT_DVE_PRIAMKY.Click

        If ZAOBLENIE_HRANY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZAOBLENIE_DVOCH_PRIAMOK()
        End If

    End Sub

    Private Sub ToolStrip_ZAOBLIT_PRIAMKA_KRUH_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_ZAOBLIT_PRIAMKA_KRUH.Click

        ' Here either the mode flag or the flag for its open form counts as active. If either is
        ' set, the click only cancels; otherwise the line-circle fillet mode starts.
        If ZAOBLENIE_HRANY_P_K = True Or FORM_ZAOBLI_PRIAMKA_KRUH_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH()
        End If

    End Sub


End Class
