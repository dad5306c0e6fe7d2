' Partial class holding planar geometry routines that work on arrays of B values through their X
' and Y fields. PolygonArea gives a signed shoelace area, and JeCCW uses it on a copy with a
' repeated closing point removed to decide orientation. PRIESECNIK_NA_PRIAMKACH collects the
' intersections of one line with a set of segments. JEDNOTKOVY_GRID_Z_BODOV builds grid lines and
' cell-centre points over a blank, and GEOMETRICKY_STRED_BODOV averages points.
' FindConnectedGroups and Vypocitaj_obal_po_bodoch both snap points to a rotated square grid: the
' first groups touching cells by breadth-first search, the second traces the outer ring of
' occupied cells and returns it in world coordinates.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shoelace formula: each edge i→j adds X(i)*Y(j) − X(j)*Y(i), and the sum is halved. The
    ''' result is signed and positive for counter-clockwise order with Y up. Example:
    ''' (0,0),(1,0),(1,1),(0,1) gives terms 0, 1, 1, 0, so the area is 0.5*2 = 1. Nothing or an
    ''' empty array gives 0.
    ''' </summary>
    Public Function PolygonArea(ByVal poly() As B) As Double
        ' vypocet obsahu pola

        If poly Is Nothing OrElse poly.Length = 0 Then Return 0

        Dim area As Double = 0.0
        Dim n As Integer = poly.Length

        For i As Integer = 0 To n - 1
            ' Wrapping j to 0 adds the closing edge from the last point back to the first. A
            ' repeated closing point only adds a zero term.
            Dim j As Integer = (i + 1) Mod n
            area += poly(i).X * poly(j).Y - poly(j).X * poly(i).Y
        Next

        Return 0.5 * area

    End Function
    ''' <summary>
    ''' Returns a new array without the last element when BODY_POROVNAJ_CI_SU_V_TOLERNACII reports
    ''' the first and last entries as equal within 0.001. Otherwise it returns a same-length copy.
    ''' Nothing yields a zero-length array, because Dim same(-1) creates an empty array, and a
    ''' single entry is simply copied.
    ''' </summary>
    Private Function OdstranUzatvaraciDuplikat(ByVal body() As B) As B()

        Dim nRaw As Integer = If(body Is Nothing, 0, body.Length)
        If nRaw >= 2 Then
            Dim pFirst As B = body(0)
            Dim pLast As B = body(nRaw - 1)

            ' pouzivame kod z BODY_POROVNAJ_CI_SU_V_TOLERNACII
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(pFirst, pLast, 0.001) Then

                ' vytvor o 1 menej (bez posledneho duplicitneho bodu)
                Dim out(nRaw - 2) As B
                ' Copies nRaw − 1 entries, dropping only the trailing duplicate.
                Array.Copy(body, 0, out, 0, nRaw - 1)
                Return out
            End If
        End If

        ' ak nie je uzatvarajuca duplicita, vrat iba kopiu pola
        ' (vrati sa aj prazdne pole, ak nRaw = 0)
        Dim same(nRaw - 1) As B
        If nRaw > 0 Then
            Array.Copy(body, same, nRaw)
        End If
        Return same
    End Function
    ''' <summary>
    ''' True only for a strictly positive signed area. Clockwise input, collinear input and fewer
    ''' than three distinct points all give False.
    ''' </summary>
    Public Function JeCCW(ByVal body() As B) As Boolean
        Dim uzavreteBody As B() = OdstranUzatvaraciDuplikat(body)
        Dim a As Double = PolygonArea(uzavreteBody)
        Return a > 0.0R
    End Function
    ''' <summary>
    ''' For each segment in L_IN, in order, intersects L with it through priesecnik. The point is
    ''' kept only when LEGITIMITA_BODU accepts it and BOD_NA_PRIAMKE sets VERIFIKATOR for that
    ''' segment. PRETINAJU_SA is set True on the first kept point and otherwise stays at its default
    ''' False.
    ''' </summary>
    Public Function PRIESECNIK_NA_PRIAMKACH(ByVal L As USECKA, ByVal L_IN() As USECKA) As PRIESECNIK_NA_PRIAMKACH_STR


        Dim function_return_value As PRIESECNIK_NA_PRIAMKACH_STR = Nothing

        ' ReDim Preserve on the unset array creates a zero-length BODY. The growth step below can
        ' then read BODY.Length, and a result with no hits carries an empty array rather than
        ' Nothing.
        ReDim Preserve function_return_value.BODY(-1)
        Dim i As Integer

        i = 0
        Dim BOD_PRIESECNIKA As B
        Do Until i > L_IN.Length - 1
            BOD_PRIESECNIKA = priesecnik(L, L_IN(i))

            If LEGITIMITA_BODU(BOD_PRIESECNIKA) = True Then

                Dim BodHranice As BOD_NA_L = BOD_NA_PRIAMKE(BOD_PRIESECNIKA, L_IN(i))

                If BodHranice.VERIFIKATOR = True Then

                    function_return_value.PRETINAJU_SA = True
                    ' Grows BODY by one slot, and the new point is written into that last slot.
                    ReDim Preserve function_return_value.BODY(function_return_value.BODY.Length - 1 + 1)
                    function_return_value.BODY(function_return_value.BODY.Length - 1) = BOD_PRIESECNIKA
                End If
            End If

            i = i + 1
        Loop


        Return function_return_value

    End Function

    ''' <summary>
    ''' Uses L_HRANICE(0) and L_HRANICE(1) as the two grid directions. It extends them to whole
    ''' multiples of VELKOST_STVORCA_GRIDU and builds the grid lines of both families. For each row
    ''' it also builds points offset by half a square, one per square along the first direction.
    ''' </summary>
    Public Function JEDNOTKOVY_GRID_Z_BODOV(ByVal POLOTOVAR As POLOTOVAR_V_ROVINE, ByVal VELKOST_STVORCA_GRIDU As Double) As JEDNOTKOVY_GRID_STR

        Dim JJ As System.Collections.Generic.List(Of BODY_A_INDEX)


        Dim P1L As USECKA = POLOTOVAR.L_HRANICE(0)
        Dim P2L As USECKA = POLOTOVAR.L_HRANICE(1)

        ' These length and size checks only show a message box. Execution continues with the same
        ' data afterwards.
        If DVE_HODNOTY_ROVNOST(DLZKA_USECKY(POLOTOVAR.L_HRANICE(0)), DLZKA_USECKY(POLOTOVAR.L_HRANICE(2)), 0.001) = False Then Call MsgBox("Chyba dlzkok: musia by rovnake")
        If DVE_HODNOTY_ROVNOST(DLZKA_USECKY(POLOTOVAR.L_HRANICE(1)), DLZKA_USECKY(POLOTOVAR.L_HRANICE(3)), 0.001) = False Then Call MsgBox("Chyba dlzkok: musia by rovnake")
        If DLZKA_USECKY(P1L) < VELKOST_STVORCA_GRIDU Or DLZKA_USECKY(P2L) < VELKOST_STVORCA_GRIDU Then Call MsgBox("Nespravna velkost polotovaru")
        Dim Delenie1 As DELENIE_VYSLEDOK = DELENIE(DLZKA_USECKY(P1L), VELKOST_STVORCA_GRIDU)
        Dim Delenie2 As DELENIE_VYSLEDOK = DELENIE(DLZKA_USECKY(P2L), VELKOST_STVORCA_GRIDU)

        Dim N1 As Integer = Delenie1.CELOCISELNY_VYSKYT
        Dim N2 As Integer = Delenie2.CELOCISELNY_VYSKYT

        Dim dlzkaX As Double = DLZKA_USECKY(P1L)
        Dim dlzkaY As Double = DLZKA_USECKY(P2L)
        Dim novaL1 As USECKA
        Dim novaL2 As USECKA


        ' Rounds the square count up so the grid covers the whole side. Example: if
        ' CELOCISELNY_VYSKYT is 2 for a length of 25 and a square size of 10, then 20 < 25 gives
        ' N1 = 3, and the side is resized to 30.
        If N1 * VELKOST_STVORCA_GRIDU < dlzkaX Then N1 = N1 + 1
        If N2 * VELKOST_STVORCA_GRIDU < dlzkaY Then N2 = N2 + 1
        novaL1 = UPRAV_DLZKU_PRIAMKY_OD_LX1Y1(P1L, N1 * VELKOST_STVORCA_GRIDU)
        novaL2 = UPRAV_DLZKU_PRIAMKY_OD_LX1Y1(P2L, N2 * VELKOST_STVORCA_GRIDU)

        Dim UhlovyVektor1 As Double = uhol_vektora_v_rovine360(novaL1)
        Dim P1 As USECKA = novaL1
        Dim P2 As USECKA = novaL2

        ' First line family, built from novaL1 and novaL2 with count N2. The second family below
        ' swaps the two segments and uses N1.
        Dim L1() As USECKA = LINEARNE_POLE_PRIAMKA(P1, P2, True, VELKOST_STVORCA_GRIDU, N2)

        Dim UhlovyVektor2 As Double = uhol_vektora_v_rovine360(novaL2)
        Dim P11 As USECKA = novaL2
        Dim P22 As USECKA = novaL1


        Dim L2() As USECKA = LINEARNE_POLE_PRIAMKA(P11, P22, True, VELKOST_STVORCA_GRIDU, N1)
        Dim v As JEDNOTKOVY_GRID_STR
        Dim PomocnaL1 As B
        Dim PomocnaL2 As B



        'N2 je velkost menovateľa
        'N1 je počet v čitateli

        ReDim Preserve v.CIARY_X(L1.Length - 1 + 1)
        ReDim Preserve v.CIARY_Y(L2.Length - 1 + 1)

        PomocnaL1 = PARAMETER_L_X1Y1(novaL1)
        ' Rebuilds the adjusted side as a line from its start point to the point at its own length
        ' along its angle.
        v.CIARY_X(0) = PRIAMKA_Z_DVOCH_BODOV(PomocnaL1, BOD_V_ROVINE(PomocnaL1, DLZKA_USECKY(P1), UhlovyVektor1))
        For i As Integer = 0 To L1.Length - 1
            v.CIARY_X(i + 1) = L1(i)

        Next


        PomocnaL2 = PARAMETER_L_X1Y1(novaL2)
        v.CIARY_Y(0) = PRIAMKA_Z_DVOCH_BODOV(PomocnaL2, BOD_V_ROVINE(PomocnaL2, DLZKA_USECKY(P2), UhlovyVektor2))
        Dim BODY As B


        For j As Integer = 0 To L2.Length - 1
            v.CIARY_Y(j + 1) = L2(j)
        Next


        JJ = New System.Collections.Generic.List(Of BODY_A_INDEX)


        ' Skips the last entry of CIARY_X, so there are L1.Length rows. Each row starts half a
        ' square from the start of line k along UhlovyVektor2.
        For k As Integer = 0 To v.CIARY_X.Length - 2

            ' Reset per row so each row gets a fresh BODY array instead of sharing the previous
            ' one.
            Dim R As BODY_A_INDEX = Nothing

            BODY = BOD_V_ROVINE(PARAMETER_L_X1Y1(v.CIARY_X(k)), VELKOST_STVORCA_GRIDU / 2, UhlovyVektor2)
            For r1 As Integer = 0 To N1 - 1

                ReDim Preserve R.BODY(N1 - 1)
                R.INDEX = r1
                ' Offsets step/2 + r1*step place points at square centres. For a step of 10 the
                ' offsets are 5, 15, 25 and so on.
                R.BODY(r1) = BOD_V_ROVINE(BODY, VELKOST_STVORCA_GRIDU / 2 + r1 * VELKOST_STVORCA_GRIDU, UhlovyVektor1)

            Next
            JJ.Add(R)
        Next


        v.BODY = JJ.ToArray

        Return v

    End Function

    ''' <summary>
    ''' Arithmetic mean of X and of Y in two separate passes, tagged through Popis. An empty array
    ''' gives 0/0, which is NaN in Double, for both coordinates.
    ''' </summary>
    Public Function GEOMETRICKY_STRED_BODOV(ByVal P() As B) As B

        Dim function_return_value As B

        function_return_value = Nothing



        Dim X As Double = 0R

        Dim i As Int32 = 0
        Do Until i > (P.Length - 1)

            X = X + P(i).X

            i = i + 1
        Loop
        Dim Y As Double = 0R

        Dim j As Int32 = 0
        Do Until j > (P.Length - 1)

            Y = Y + P(j).Y
            j = j + 1
        Loop
        With function_return_value
            .Popis = "GEOMETRIC_CENTER_POINT_FROM_POINTS"
            .X = X / P.Length
            .Y = Y / P.Length
        End With
        Return function_return_value

    End Function

    ''' <summary>
    ''' Assigns each point to the nearest node of a square grid rotated by gridAngleDeg around
    ''' (originX, originY). It flood-fills cells that are 4- or 8-adjacent, and returns one
    ''' PointGroup per connected set of cells, largest first. Nothing or an empty array gives an
    ''' empty result.
    ''' </summary>
    Public Function FindConnectedGroups(ByVal points As B(),
                                       Optional ByVal gridStep As Double = 10.0,
                                       Optional ByVal gridAngleDeg As Double = 0.0,
                                       Optional ByVal originX As Double = 0.0,
                                       Optional ByVal originY As Double = 0.0,
                                       Optional ByVal useDiagonal As Boolean = True) As PointGroup()

        If points Is Nothing OrElse points.Length = 0 Then Return New PointGroup() {}

        Dim rad As Double = gridAngleDeg * Math.PI / 180.0

        Dim c As Double = Math.Cos(rad)

        Dim s As Double = Math.Sin(rad)


        'mapovanie (map: Cell -> List(Of point index))

        Dim cellMap As New Dictionary(Of Cell, List(Of B))()

        For idx As Integer = 0 To points.Length - 1

            Dim dx As Double = points(idx).X - originX

            Dim dy As Double = points(idx).Y - originY

            ' Rotates by −angle into grid axes. Example: angle 90, point (0,10), step 10 gives u =
            ' 10 and v = 0, so the point falls in cell (1,0).
            Dim uLocal As Double = dx * c + dy * s

            Dim vLocal As Double = -dx * s + dy * c


            ' Math.Round uses round-half-to-even by default, so u/step = 0.5 maps to 0 and 1.5
            ' maps to 2.
            Dim i As Integer = CInt(Math.Round(uLocal / gridStep))

            Dim j As Integer = CInt(Math.Round(vLocal / gridStep))


            Dim cl As New Cell(i, j)

            Dim lst As List(Of B) = Nothing

            ' The first point landing in a cell creates that cell's list. Later points in the same
            ' cell are appended in input order.
            If Not cellMap.TryGetValue(cl, lst) Then

                lst = New List(Of B)(4)
                cellMap.Add(cl, lst)

            End If
            lst.Add(points(idx))

        Next

        'prehladavanie/grupovanie

        Dim visited As New HashSet(Of Cell)()

        Dim groups As New List(Of PointGroup)()


        Dim offsets4 As Offset() = New Offset(3) {}

        offsets4(0) = New Offset(1, 0)

        offsets4(1) = New Offset(-1, 0)

        offsets4(2) = New Offset(0, 1)

        offsets4(3) = New Offset(0, -1)

        Dim offsets8 As Offset() = New Offset(7) {}

        offsets8(0) = New Offset(1, 0)

        offsets8(1) = New Offset(-1, 0)

        offsets8(2) = New Offset(0, 1)

        offsets8(3) = New Offset(0, -1)

        offsets8(4) = New Offset(1, 1)

        offsets8(5) = New Offset(1, -1)

        offsets8(6) = New Offset(-1, 1)

        offsets8(7) = New Offset(-1, -1)

        ' Diagonal touching joins cells that share only a corner. Without it, only edge neighbours
        ' connect.
        Dim neighborOffsets As Offset() = If(useDiagonal, offsets8, offsets4)

        For Each startCell As Cell In cellMap.Keys

            If visited.Contains(startCell) Then Continue For

            ' BFS/DFS

            Dim queue As New Queue(Of Cell)()

            queue.Enqueue(startCell)

            ' Cells are marked when they are enqueued, not when they are dequeued. Each cell
            ' therefore enters a queue once and belongs to exactly one group.
            visited.Add(startCell)

            Dim collected As New List(Of B)()

            While queue.Count > 0

                Dim cur As Cell = queue.Dequeue()

                ' Every point in the cell is added, so a group's count is points, not cells.
                collected.AddRange(cellMap(cur))


                For Each posun As Offset In neighborOffsets

                    Dim nb As New Cell(cur.I + posun.DI, cur.J + posun.DJ)

                    If cellMap.ContainsKey(nb) AndAlso Not visited.Contains(nb) Then

                        visited.Add(nb)

                        queue.Enqueue(nb)

                    End If

                Next

            End While


            Dim grp As PointGroup

            grp.lCount = collected.Count

            grp.Points = collected.ToArray()

            groups.Add(grp)

        Next


        'sort groups ....podla velkosti (Od najvacej až k najmensej)

        groups.Sort(Function(g1, g2) g2.lCount.CompareTo(g1.lCount))


        ' List.Sort is not stable, so groups of equal size can come out in any relative order.
        Return groups.ToArray()

    End Function

    ''' <summary>
    ''' Appends (x, y) at index pc and grows both arrays by one. The arrays are passed ByRef because
    ''' ReDim replaces them. pc must equal the current element count.
    ''' </summary>
    Private Sub AddIntPoint(ByRef px() As Integer, ByRef py() As Integer, ByRef pc As Integer, ByVal x As Integer, ByVal y As Integer)
        If px Is Nothing Then
            ReDim px(0), py(0)
        Else
            ReDim Preserve px(pc), py(pc)
        End If
        px(pc) = x
        py(pc) = y
        pc += 1
    End Sub

    ''' <summary>
    ''' Rotates the points by −alfa in radians and snaps them to a grid of pitch L, with the grid
    ''' shifted by the mean rounding residual. It marks occupied cells that touch an empty or
    ''' out-of-range neighbour, then traces those cells as one 8-connected ring. The ring is mapped
    ''' back by rotating +alfa. The start cell appears first and again last when the trace closes.
    ''' </summary>
    Public Function Vypocitaj_obal_po_bodoch(ByVal vstup() As B, ByVal L As Double, ByVal alfa As Double) As B()

        Dim dbX As Double
        Dim dbY As Double

        Dim minI As Integer
        Dim minJ As Integer
        Dim maxI As Integer
        Dim maxJ As Integer

        Dim indexI() As Integer
        Dim indexJ() As Integer

        Dim pocetI As Integer
        Dim pocetJ As Integer

        Dim obsadene(,) As Boolean
        Dim navratove(,) As Boolean
        Dim startX As Integer = -1
        Dim startY As Integer = -1

        Dim wallX() As Integer
        Dim wallY() As Integer
        Dim wallCount As Integer

        Dim x0 As Integer
        Dim y0 As Integer
        Dim bkofsX() As Integer
        Dim bkofsY() As Integer

        Dim i As Integer
        Dim j As Integer

        Dim wasH As Boolean

        Dim codeL As Integer
        Dim codeH As Integer

        Dim back As Integer
        Dim fwd As Integer

        Dim placeX As Double
        Dim placeY As Double
        Dim cislo As Double
        Dim cislo1 As Double
        Dim sucet1 As Double
        Dim sucet2 As Double

        If vstup Is Nothing OrElse vstup.Length = 0 Then Return New B() {}
        Dim count As Integer = vstup.Length

        Dim c As Double = Math.Cos(-alfa)
        Dim s As Double = Math.Sin(-alfa)

        Dim RotX() As Double
        Dim RotY() As Double

        ReDim RotX(0 To count - 1)
        ReDim RotY(0 To count - 1)

        For i = 0 To count - 1

            RotX(i) = c * vstup(i).X - s * vstup(i).Y
            RotY(i) = s * vstup(i).X + c * vstup(i).Y

        Next
        sucet1 = 0
        sucet2 = 0
        For i = 0 To count - 1
            cislo = Math.Round(RotX(i) / L)
            cislo1 = Math.Round(RotY(i) / L)
            sucet1 = sucet1 + RotX(i) - cislo * L
            sucet2 = sucet2 + RotY(i) - cislo1 * L
        Next



        'Misalign to zero
        dbX = sucet1 / count
        ' Mean residual that centres the grid on the data. Example: with L = 10, X values 23 and
        ' 33 both leave 3, so dbX = 3 and both snap exactly to indices 2 and 3.
        dbY = sucet2 / count


        ReDim indexI(0 To count - 1)
        ReDim indexJ(0 To count - 1)

        For i = 0 To count - 1

            indexI(i) = CInt(Math.Round((RotX(i) - dbX) / L))
            indexJ(i) = CInt(Math.Round((RotY(i) - dbY) / L))
        Next

        minI = indexI(0)
        maxI = indexI(0)
        minJ = indexJ(0)
        maxJ = indexJ(0)

        For i = 1 To count - 1

            If indexI(i) < minI Then minI = indexI(i)
            If indexI(i) > maxI Then maxI = indexI(i)
            If indexJ(i) < minJ Then minJ = indexJ(i)
            If indexJ(i) > maxJ Then maxJ = indexJ(i)


        Next

        ' Grid spans only from the smallest to the largest index in each axis. Cell (0,0)
        ' corresponds to (minI, minJ).
        pocetI = maxI - minI + 1

        pocetJ = maxJ - minJ + 1

        ' Vyplní pole obsadene

        ReDim obsadene(0 To pocetI - 1, 0 To pocetJ - 1)

        For i = 0 To count - 1

            obsadene(indexI(i) - minI, indexJ(i) - minJ) = True

        Next


        ReDim navratove(0 To pocetI - 1, 0 To pocetJ - 1)

        ' An occupied cell is boundary when any of its 8 neighbours is empty or outside the grid.
        ' Fully surrounded cells stay False, and an isolated cell counts as boundary.
        For i = 0 To pocetI - 1

            For j = 0 To pocetJ - 1

                If obsadene(i, j) = False Then Continue For

                ' preverenie ci nie je obklopena (jej okoli)
                Dim onBoundary As Boolean = False

                For di As Integer = -1 To 1

                    For dj As Integer = -1 To 1

                        If di = 0 AndAlso dj = 0 Then Continue For

                        Dim ni As Integer = i + di
                        Dim nj As Integer = j + dj

                        If ni < 0 OrElse nj < 0 OrElse ni >= pocetI OrElse nj >= pocetJ OrElse obsadene(ni, nj) = False Then

                            onBoundary = True ' nie je obklopena
                            ' Leaves only the dj loop. The following check then leaves the di
                            ' loop.
                            Exit For
                        End If
                    Next

                    If onBoundary = True Then Exit For

                Next

                navratove(i, j) = onBoundary


            Next
        Next

        'HLADANIE  startX startY

        For j = 0 To pocetJ - 1
            ' Scans row by row on j, so the start is the boundary cell with the lowest j and,
            ' within that row, the lowest i.
            For i = 0 To pocetI - 1

                If navratove(i, j) = True Then

                    startX = i
                    startY = j
                    Exit For
                End If
            Next
            If Not startX = -1 Then Exit For
        Next

        If startX = -1 Then Return New B() {}


        ' Direction codes 0 to 7 step through +i, (+i,+j), +j, (−i,+j), −i, (−i,−j), −j, (+i,−j).
        ' Code k and code k+4 are opposite, and And 7 gives the wrap to 0–7.
        bkofsX = New Integer() {1, 1, 0, -1, -1, -1, 0, 1}
        bkofsY = New Integer() {0, 1, 1, 1, 0, -1, -1, -1}

        'mapovacie pola
        wallX = Nothing : wallY = Nothing : wallCount = 0
        x0 = startX
        y0 = startY

        back = 6

        AddIntPoint(wallX, wallY, wallCount, x0, y0)


        Do

            ' The search starts two codes before the last move and then tries increasing codes.
            ' Example: after a move with code 0, it tries 6, 7, 0, 1 and so on. The initial back =
            ' 6 makes the first search start at code 4.
            fwd = (back + 6) And 7
            wasH = False


            For codeH = 0 To 7
                codeL = (fwd + codeH) And 7

                Dim nx As Integer = x0 + bkofsX(codeL)

                Dim ny As Integer = y0 + bkofsY(codeL)

                If nx >= 0 AndAlso ny >= 0 AndAlso nx < pocetI AndAlso ny < pocetJ Then
                    If navratove(nx, ny) Then
                        x0 = nx
                        y0 = ny
                        back = codeL
                        AddIntPoint(wallX, wallY, wallCount, x0, y0)
                        wasH = True
                        Exit For
                    End If
                End If
            Next

            ' No boundary neighbour means an isolated start cell, and the result is that single
            ' point.
            If wasH = False Then Exit Do

            ' Ends on return to the start after at least one move, which is why the start point is
            ' also stored last.
            If x0 = startX AndAlso y0 = startY AndAlso wallCount > 1 Then Exit Do

        Loop

        c = Math.Cos(alfa)
        s = Math.Sin(alfa)
        Dim retval2(0 To wallCount - 1) As B
        For i = 0 To wallCount - 1

            ' Reverses the snapping. Example: wallX = 0, minI = 2, L = 10, dbX = 3 gives placeX =
            ' 23 before rotating by +alfa.
            placeX = (wallX(i) + minI) * L + dbX
            placeY = (wallY(i) + minJ) * L + dbY

            retval2(i).X = c * placeX - s * placeY
            retval2(i).Y = s * placeX + c * placeY

        Next
        Return retval2

    End Function

    ''' <summary>
    ''' Same append pattern as AddIntPoint: it writes at index qt, grows both arrays by one and
    ''' increments qt.
    ''' </summary>
    Private Sub Enq(ByRef qx() As Integer, ByRef qy() As Integer, ByRef qt As Integer, ByVal xx As Integer, ByVal yy As Integer)

        If qx Is Nothing Then

            ReDim qx(0), qy(0)
        Else
            ReDim Preserve qx(0 To qt), qy(0 To qt)
        End If
        qx(qt) = xx
        qy(qt) = yy
        qt = qt + 1

    End Sub

    ''' <summary>
    ''' Keeps each vertex where the cross product of its incoming and outgoing edges is nonzero,
    ''' using cyclic neighbours. The first and last vertices are always kept, and fewer than three
    ''' points are left unchanged. Example: (0,0),(1,0),(2,0),(2,1) drops (1,0), because d = 1*0 −
    ''' 0*1 = 0.
    ''' </summary>
    Private Sub RemoveCollinear(ByRef px() As Integer, ByRef py() As Integer, ByRef pc As Integer)
        Dim nx() As Integer
        Dim ny() As Integer
        Dim nt As Integer
        Dim i As Integer
        Dim im As Integer
        Dim ip As Integer
        Dim d As Integer
        Dim ax As Integer
        Dim ay As Integer
        Dim bx As Integer
        Dim by As Integer
        Dim cx As Integer
        Dim cy As Integer

        If pc < 3 Then Exit Sub

        nx = Nothing
        ny = Nothing
        nt = 0

        For i = 0 To pc - 1
            im = (i + pc - 1) Mod pc
            ip = (i + 1) Mod pc
            ax = px(im)
            ay = py(im)
            bx = px(i)
            by = py(i)
            cx = px(ip)
            cy = py(ip)
            d = (bx - ax) * (cy - by) - (by - ay) * (cx - bx)
            If d <> 0 OrElse i = 0 OrElse i = pc - 1 Then

                If nx Is Nothing Then
                    ReDim nx(0), ny(0)
                Else
                    ReDim Preserve nx(0 To nt), ny(0 To nt)
                End If

                nx(nt) = bx
                ny(nt) = by
                nt = nt + 1
            End If
        Next
        ' Arrays and count are replaced through ByRef. An all-collinear input still keeps its
        ' first and last points.
        px = nx
        py = ny
        pc = nt
    End Sub

    ''' <summary>
    ''' Unsigned shoelace area on integer coordinates. CLng promotes the products to Long so they do
    ''' not overflow Integer. Example: the unit square sums to 2 and returns 1. Fewer than three
    ''' points return 0.
    ''' </summary>
    Private Function PolygonAreaAbs(ByRef px() As Integer, ByRef py() As Integer, ByVal pc As Integer) As Double
        Dim j As Integer
        Dim A As Long
        Dim i As Integer
        If pc < 3 Then Return 0R
        A = 0

        For i = 0 To pc - 1
            j = (i + 1) Mod pc
            A = A + (CLng(px(i)) * py(j) - CLng(px(j)) * py(i))
        Next
        If A < 0 Then A = -A
        PolygonAreaAbs = CDbl(A) / 2
    End Function
End Class
