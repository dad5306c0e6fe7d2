' Contains the ordering, free-space bookkeeping, leftover counting, shape-to-polygon conversion
' and grid-line generation used by the rectangle layout feature of Form1. ApplyOperatorList
' reorders a list of Utvar in place before layout. CleanupFreeRects and RectContains prune a list
' of free rectangles. ZistiNeumiestnene compares requested quantities with placed items.
' UtvarNaPolygon, Polygon_Z_UTVARU_OBYC and GENERUJ_GRID turn rectangles and a grid origin into
' polygons and line segments for drawing.
Imports System.Threading.Thread
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only case 6 of ApplyOperatorList reads this generator, and it must hold a Random instance
    ''' before that case runs.
    ''' </summary>
    Dim rnd_kvadratura As Random


    ''' <summary>
    ''' Reorders items in place according to OP. Cases 1 to 5 sort by a size key, largest first.
    ''' Case 6 shuffles the list. Cases 7 to 9 sort largest first and then interleave the two ends.
    ''' Case 0 and any OP value without a Case leave the list unchanged.
    ''' </summary>
    Private Sub ApplyOperatorList(ByRef items As List(Of Utvar), ByVal OP As Integer)
        ' An empty or single-item list has only one possible order, so every case is skipped.
        If items.Count <= 1 Then
            Exit Sub
        End If

        Select Case OP

            Case 0 ' VSTUPNE PORADIE
            Case 1 ' PODLA PLOCHY
                ' This is a bubble sort that swaps only when the left key is strictly smaller.
                ' Equal areas therefore keep their input order, and the loop stops after a pass
                ' with no swap.
                Dim changed As Boolean = True
                Dim i As Integer
                Dim d As Utvar
                Do While changed
                    changed = False
                    For i = 0 To items.Count - 2
                        If items(i).U.Width * items(i).U.Height < items(i + 1).U.Width * items(i + 1).U.Height Then
                            d = items(i)
                            items(i) = items(i + 1)
                            items(i + 1) = d
                            changed = True
                        End If
                    Next
                Loop

            Case 2 ' ŠÍRKA PRVÁ
                Dim changed As Boolean = True
                Dim i As Integer
                Dim d As Utvar
                Do While changed
                    changed = False
                    For i = 0 To items.Count - 2
                        If items(i).U.Width < items(i + 1).U.Width Then
                            d = items(i)
                            items(i) = items(i + 1)
                            items(i + 1) = d
                            changed = True
                        End If
                    Next
                Loop

            Case 3 ' VÝŠKA PRVÁ
                Dim changed As Boolean = True
                Dim i As Integer
                Dim d As Utvar
                Do While changed
                    changed = False
                    For i = 0 To items.Count - 2
                        If items(i).U.Height < items(i + 1).U.Height Then
                            d = items(i)
                            items(i) = items(i + 1)
                            items(i + 1) = d
                            changed = True
                        End If
                    Next
                Loop

            ' Sorts by the longer side. For example, a 30x10 item (key 30) goes before a 20x20
            ' item (key 20).
            Case 4 ' MAX(W;H)
                Dim changed As Boolean = True
                Dim i As Integer
                Dim n As Integer
                Dim m As Integer
                Dim d As Utvar
                Do While changed
                    changed = False
                    For i = 0 To items.Count - 2
                        n = Math.Max(items(i).U.Width, items(i).U.Height)
                        m = Math.Max(items(i + 1).U.Width, items(i + 1).U.Height)
                        If n < m Then
                            d = items(i)
                            items(i) = items(i + 1)
                            items(i + 1) = d
                            changed = True
                        End If
                    Next
                Loop

            ' Sorts by the shorter side, so the same 20x20 item (key 20) now goes before the 30x10
            ' item (key 10).
            Case 5 ' MIN(W;H)
                Dim changed As Boolean = True
                Dim i As Integer
                Dim n As Integer
                Dim m As Integer
                Dim d As Utvar
                Do While changed
                    changed = False
                    For i = 0 To items.Count - 2
                        n = Math.Min(items(i).U.Width, items(i).U.Height)
                        m = Math.Min(items(i + 1).U.Width, items(i + 1).U.Height)
                        If n < m Then
                            d = items(i)
                            items(i) = items(i + 1)
                            items(i + 1) = d
                            changed = True
                        End If
                    Next
                Loop

            Case 6 ' TROS NÁHODNE ZORADENÉ
                ' Fisher-Yates shuffle: each position from the end swaps with a random index in
                ' 0..i inclusive, because Next excludes its upper bound i+1.
                For i As Integer = items.Count - 1 To 1 Step -1
                    Dim j As Integer = rnd_kvadratura.Next(0, i + 1)

                    'SWAP X(i) AND X(j)
                    Dim TEMP As Utvar
                    TEMP = items(i)
                    items(i) = items(j)
                    items(j) = TEMP

                Next

            ' The sort works on an array copy, because items is cleared afterwards and rebuilt
            ' from that copy.
            Case 7 'PLOCHA OSCILACIA
                Dim Arr() As Utvar
                Arr = items.ToArray

                Dim changed As Boolean = True
                Dim i As Integer
                Dim temp As Utvar

                Do While changed
                    changed = False
                    For i = 0 To Arr.Length - 2
                        If (Arr(i).U.Width * Arr(i).U.Height) < (Arr(i + 1).U.Width * Arr(i + 1).U.Height) Then
                            temp = Arr(i)
                            Arr(i) = Arr(i + 1)
                            Arr(i + 1) = temp
                            changed = True
                        End If
                    Next
                Loop

                items.Clear()
                Dim low As Integer = 0
                Dim high As Integer = Arr.Length - 1
                ' Alternates between the largest and smallest remaining entries. Sorted areas
                ' 9,7,5,3,1 come out as 9,1,7,3,5. With an odd count, the middle entry is added
                ' last and the inner check stops a duplicate.
                While low <= high
                    items.Add(Arr(low))
                    low += 1
                    If low <= high Then
                        items.Add(Arr(high))
                        high = high - 1
                    End If
                End While

            Case 8 'ŠIRKA OSCILACIA
                Dim Arr() As Utvar
                Arr = items.ToArray

                Dim changed As Boolean = True
                Dim i As Integer
                Dim temp As Utvar

                Do While changed
                    changed = False
                    For i = 0 To Arr.Length - 2
                        If (Arr(i).U.Width) < (Arr(i + 1).U.Width) Then
                            temp = Arr(i)
                            Arr(i) = Arr(i + 1)
                            Arr(i + 1) = temp
                            changed = True
                        End If
                    Next
                Loop

                items.Clear()
                Dim low As Integer = 0
                Dim high As Integer = Arr.Length - 1
                While low <= high
                    items.Add(Arr(low))
                    low += 1
                    If low <= high Then
                        items.Add(Arr(high))
                        high = high - 1
                    End If
                End While

            Case 9 'VÝŠKA OSCILACIA
                Dim Arr() As Utvar
                Arr = items.ToArray

                Dim changed As Boolean = True
                Dim i As Integer
                Dim temp As Utvar

                Do While changed
                    changed = False
                    For i = 0 To Arr.Length - 2
                        If (Arr(i).U.Height) < (Arr(i + 1).U.Height) Then
                            temp = Arr(i)
                            Arr(i) = Arr(i + 1)
                            Arr(i + 1) = temp
                            changed = True
                        End If
                    Next
                Loop

                items.Clear()
                Dim low As Integer = 0
                Dim high As Integer = Arr.Length - 1
                While low <= high
                    items.Add(Arr(low))
                    low += 1
                    If low <= high Then
                        items.Add(Arr(high))
                        high = high - 1
                    End If
                End While

        End Select
    End Sub

    ''' <summary>
    ''' Removes every rectangle that lies wholly inside another one in the list, comparing each pair
    ''' once. Of two identical rectangles, the one with the lower index stays.
    ''' </summary>
    Private Sub CleanupFreeRects(ByRef freeRects As List(Of Rectangle))
        Dim i As Integer = 0
        While i < freeRects.Count
            Dim j As Integer = i + 1
            While j < freeRects.Count
                ' After RemoveAt(j), the next candidate has moved into slot j, so j is not
                ' incremented before the loop test runs again.
                If RectContains(freeRects(i), freeRects(j)) Then
                    freeRects.RemoveAt(j)
                    Continue While
                End If
                If RectContains(freeRects(j), freeRects(i)) Then
                    ' Removing i shifts the rest of the list down. The decrement undoes the coming
                    ' i += 1, so the element now at index i is checked against all later ones.
                    ' Exit While leaves only the inner loop.
                    freeRects.RemoveAt(i)
                    i -= 1
                    Exit While
                End If
                j += 1
            End While
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' True when b lies entirely inside a, with shared edges counted as inside. Equal rectangles
    ''' therefore contain each other.
    ''' </summary>
    Private Function RectContains(ByVal a As Rectangle, ByVal b As Rectangle) As Boolean
        Return b.X >= a.X AndAlso b.Y >= a.Y AndAlso b.X + b.Width <= a.X + a.Width AndAlso b.Y + b.Height <= a.Y + a.Height
    End Function

    ''' <summary>
    ''' For each entry of diely, counts the placed items whose Nazov matches and returns that entry
    ''' with Mnozstvo reduced to the number still missing. Entries that are fully placed are left
    ''' out. Two diely entries with the same Nazov both count the same placed items.
    ''' </summary>
    Public Function ZistiNeumiestnene(ByVal diely As Utvar(), ByVal umiestnene As Utvar()) As Utvar()
        ' Starts as a zero-length array, so a call with nothing missing returns an empty array
        ' rather than Nothing.
        Dim neumiestnene As Utvar() = New Utvar(-1) {}
        Dim count As Integer = 0


        Dim i As Integer
        Dim chybajuciDiel As Utvar
        Dim u As Integer
        For i = 0 To (diely.Length) - 1
            Dim mnozstvoRequired As Integer = diely(i).Mnozstvo
            Dim mnozstvoPlaced As Integer = 0
            Dim mnozstvoRemaining As Integer

            ' Each placed item counts as one unit. For example, Mnozstvo 5 with 3 matching names
            ' leaves 2 missing.
            For u = 0 To (umiestnene.Length) - 1
                If umiestnene(u).Nazov = diely(i).Nazov Then
                    mnozstvoPlaced += 1
                End If
            Next
            mnozstvoRemaining = mnozstvoRequired - mnozstvoPlaced


            ' When more items are placed than required, the result is negative and the entry is
            ' skipped, just like an exact match.
            If mnozstvoRemaining > 0 Then

                chybajuciDiel = diely(i)
                chybajuciDiel.Mnozstvo = mnozstvoRemaining
                ' The array grows by one slot for each missing entry, so count always equals its
                ' length.
                ReDim Preserve neumiestnene(count)
                neumiestnene(count) = chybajuciDiel
                count += 1

            End If
        Next
        Return neumiestnene
    End Function

    Private Sub Panel_KVADRATURA_Click(sender As Object, e As EventArgs) Handles Panel_KVADRATURA.Click, KvadratúraObdlžnikovToolStripMenuItem.Click
        ' ZRUS_VSETKY_INSTRUKCIE runs on both paths. ZAVED_INSTRUKCIU_KVADRATURA is called only
        ' when FORMULAR_KVADRATURA is False, so a click while the flag is set ends at the cancel
        ' call.
        If FORMULAR_KVADRATURA = True Then

            ZRUS_VSETKY_INSTRUKCIE()


        Else

            ZRUS_VSETKY_INSTRUKCIE()

            ZAVED_INSTRUKCIU_KVADRATURA()

        End If
    End Sub

    ''' <summary>
    ''' Builds a four-corner polygon for U in a view where stock pieces are stacked vertically. The
    ''' rectangle moves down by the heights of all stock pieces before U.PolotovarID, each plus
    ''' Odstup. Polotovarov must have at least PolotovarID entries.
    ''' </summary>
    Public Function UtvarNaPolygon(ByVal U As Utvar, ByVal Polotovarov As Utvar(), ByVal Odstup As Integer) As POLYGON
        Dim POLYGON_Result As New POLYGON
        Dim i As Integer
        Dim X As Integer
        Dim Y As Integer
        Dim WIDTH As Integer
        Dim HEIGHT As Integer
        ReDim POLYGON_Result.POINT(3)

        X = U.U.X
        Y = U.U.Y
        WIDTH = U.U.Width
        HEIGHT = U.U.Height

        Dim Offset As Integer = 0
        ' For example, with PolotovarID 2, heights 100 and 80, and Odstup 10, the offset is 110 +
        ' 90 = 200, so a rectangle at Y 5 is drawn at Y 205. PolotovarID 0 adds nothing.
        For i = 0 To U.PolotovarID - 1
            Offset += Polotovarov(i).U.Height + Odstup
        Next
        Y += Offset
        ' The corners run top-left, top-right, bottom-right, bottom-left in screen coordinates,
        ' where Y grows downward.
        POLYGON_Result.POINT(0) = New Point(X, Y)
        POLYGON_Result.POINT(1) = New Point(X + WIDTH, Y)
        POLYGON_Result.POINT(2) = New Point(X + WIDTH, Y + HEIGHT)
        POLYGON_Result.POINT(3) = New Point(X, Y + HEIGHT)
        POLYGON_Result.FARBA = U.Farba
        Return POLYGON_Result
    End Function

    ''' <summary>
    ''' Gives the same four corners as UtvarNaPolygon, in the same order, but without the
    ''' stock-piece offset or colour. Each Point is widened to PointF on assignment.
    ''' </summary>
    Public Function Polygon_Z_UTVARU_OBYC(ByVal P As Utvar) As PointF()
        Dim UtvarPolygon_Result(3) As PointF
        UtvarPolygon_Result(0) = New Point(P.U.X, P.U.Y)
        UtvarPolygon_Result(1) = New Point(P.U.X + P.U.Width, P.U.Y)
        UtvarPolygon_Result(2) = New Point(P.U.X + P.U.Width, P.U.Y + P.U.Height)
        UtvarPolygon_Result(3) = New Point(P.U.X, P.U.Y + P.U.Height)
        Return UtvarPolygon_Result
    End Function


    ''' <summary>
    ''' Produces one segment for each grid row and each grid column around POCIATOK, with the grid
    ''' turned by UHOL. First, marker points are laid out along both axes. Then each row or column
    ''' segment spans from one extreme marker of the other axis to the opposite one. There are
    ''' X_MINUS+X_PLUS+1 X markers and Y_MINUS+Y_PLUS+1 Y markers, and each axis needs at least one,
    ''' because index 0 is read later.
    ''' </summary>
    Public Function GENERUJ_GRID(ByVal POCIATOK As B, ByVal X_PLUS As Integer, ByVal X_MINUS As Integer, ByVal Y_PLUS As Integer, ByVal Y_MINUS As Integer, ByVal GRID_SIZE_X As Double, ByVal GRID_SIZE_Y As Double, ByVal UHOL As Double, ByVal FARBA As Color) As USECKA()


        Dim Results As List(Of USECKA) = New List(Of USECKA)

        ' Body na osi X
        Dim P_BODY_X = New List(Of B)

        Dim i As Integer
        Dim vzdialenostBoduX As Double
        Dim umiestnenieBoduX As B

        'X MINUS .. X PLUS
        For i = X_MINUS * -1 To X_PLUS
            vzdialenostBoduX = GRID_SIZE_X
            umiestnenieBoduX.Popis = ""
            ' Negative indices lie in the opposite direction (UHOL+180) at distance GRID_SIZE_X
            ' times |i|. For example, i = -2 with size 10 gives a point 20 units back along the
            ' axis.
            If i < 0 Then
                umiestnenieBoduX = BOD_V_ROVINE(POCIATOK, (vzdialenostBoduX * (i * -1)), UHOL + 180)
            End If
            If i > 0 Then umiestnenieBoduX = BOD_V_ROVINE(POCIATOK, (vzdialenostBoduX * i), UHOL)
            ' Only the origin entry gets the "OSA" tag, and that tag later picks the axis colour
            ' for the line through it.
            If i = 0 Then
                umiestnenieBoduX = POCIATOK
                umiestnenieBoduX.Popis = "OSA"
            End If
            P_BODY_X.Add(umiestnenieBoduX)
        Next



        ' Body na osi Y
        Dim P_BODY_Y = New List(Of B)

        Dim j As Integer
        Dim vzdialenostBoduY As Double
        Dim umiestnenieBoduY As B

        'Y MINUS .. Y PLUS
        For j = Y_MINUS * -1 To Y_PLUS
            vzdialenostBoduY = GRID_SIZE_Y
            umiestnenieBoduY.Popis = ""
            If j < 0 Then
                ' The Y axis is the X direction turned by 90 degrees, and its negative side uses
                ' UHOL+270.
                umiestnenieBoduY = BOD_V_ROVINE(POCIATOK, (vzdialenostBoduY * (j * -1)), UHOL + 180 + 90)
            End If
            If j > 0 Then umiestnenieBoduY = BOD_V_ROVINE(POCIATOK, (vzdialenostBoduY * j), UHOL + 90)
            If j = 0 Then
                umiestnenieBoduY = POCIATOK
                umiestnenieBoduY.Popis = "OSA"
            End If
            P_BODY_Y.Add(umiestnenieBoduY)
        Next

        'Usecky mriezky
        Dim PX_PRED_Y = New List(Of B)
        Dim k As Integer
        Dim V_BOD As B
        For k = 0 To P_BODY_Y.Count - 1
            ' Each row endpoint combines the first X marker with the k-th Y marker. The matching
            ' end uses the last X marker, so index k pairs up PX_PRED_Y and PX_PO_Y.
            V_BOD = POSUNUTIE_BOD(POCIATOK, P_BODY_X(0), P_BODY_Y(k), 1, 0)
            ' The row through the Y origin is drawn red. All other rows use the caller's FARBA.
            If P_BODY_Y(k).Popis = "OSA" Then
                V_BOD.FARBA = Color.Red
            Else
                V_BOD.FARBA = FARBA
            End If
            PX_PRED_Y.Add(V_BOD)
        Next

        Dim PX_PO_Y = New List(Of B)
        For k = 0 To P_BODY_Y.Count - 1
            V_BOD = POSUNUTIE_BOD(POCIATOK, P_BODY_X(P_BODY_X.Count - 1), P_BODY_Y(k), 1, 0)
            If P_BODY_Y(k).Popis = "OSA" Then
                V_BOD.FARBA = Color.Red
            Else
                V_BOD.FARBA = FARBA
            End If
            PX_PO_Y.Add(V_BOD)
        Next

        Dim PY_NAD_X = New List(Of B)
        For k = 0 To P_BODY_X.Count - 1
            ' Columns mirror the rows: each X marker pairs with the first and last Y markers. The
            ' column through the X origin is drawn green.
            V_BOD = POSUNUTIE_BOD(POCIATOK, P_BODY_Y(0), P_BODY_X(k), 1, 0)
            If P_BODY_X(k).Popis = "OSA" Then
                V_BOD.FARBA = Color.Green
            Else
                V_BOD.FARBA = FARBA
            End If
            PY_NAD_X.Add(V_BOD)
        Next

        Dim PY_POD_X = New List(Of B)
        For k = 0 To P_BODY_X.Count - 1
            V_BOD = POSUNUTIE_BOD(POCIATOK, P_BODY_Y(P_BODY_Y.Count - 1), P_BODY_X(k), 1, 0)
            If P_BODY_X(k).Popis = "OSA" Then
                V_BOD.FARBA = Color.Green
            Else
                V_BOD.FARBA = FARBA
            End If
            PY_POD_X.Add(V_BOD)
        Next

        Dim USECKY_X = New List(Of USECKA)
        Dim V_USECKA As USECKA
        ' Results first holds all row segments, in Y-marker order from -Y_MINUS to Y_PLUS, then
        ' all column segments in X-marker order. Each is a solid line of thickness 1.
        For k = 0 To PX_PRED_Y.Count - 1
            V_USECKA = PRIAMKA_Z_DVOCH_BODOV(PX_PRED_Y(k), PX_PO_Y(k))
            V_USECKA.FARBA = PX_PRED_Y(k).FARBA
            V_USECKA.Typ_Ciary = DashStyle.Solid
            V_USECKA.Hrubka_Ciary = 1
            USECKY_X.Add(V_USECKA)
            Results.Add(V_USECKA)
        Next
        Dim USECKY_Y = New List(Of USECKA)
        For k = 0 To PY_NAD_X.Count - 1
            V_USECKA = PRIAMKA_Z_DVOCH_BODOV(PY_NAD_X(k), PY_POD_X(k))
            V_USECKA.FARBA = PY_NAD_X(k).FARBA
            V_USECKA.Typ_Ciary = DashStyle.Solid
            V_USECKA.Hrubka_Ciary = 1
            USECKY_Y.Add(V_USECKA)
            Results.Add(V_USECKA)
        Next


        ' Only the combined Results list is returned.
        Return Results.ToArray
    End Function

End Class
