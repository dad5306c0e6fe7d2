' Builds a printable A4 HTML report of a cutting layout, saves it and opens it, and paints a
' scaled logo onto a panel. tvorba_html makes one pass over the stock, placed and unplaced
' polygons to find a shared bounding box, and derives a single scale and horizontal shift from it.
' It then writes two tables from the shape arrays and an SVG in which every polygon is drawn
' inside one transformed group. Unplaced polygons are matched to their shape records by colour to
' label them. The returned string is meant for SaveAndOpenHtml, which writes it to disk and hands
' it to the shell.
Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.Globalization
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "vseobecne premenne  potrebne pre dany modul"
    ''' <summary>
    ''' Image drawn by LOGO_S_PODPISOM; it must be assigned before that method runs.
    ''' </summary>
    Public LOGO_GARLATIX As Image

#End Region

#Region "definicia novych objektov a datovych struktur potrebne pre dany modul"

    'vlastne struktury
    Private Structure Offset
        ''' <summary>
        ''' Plain pair of integer deltas with no logic of its own.
        ''' </summary>
        Public DI As Integer
        Public DJ As Integer
        Public Sub New(diVal As Integer, djVal As Integer)
            Me.DI = diVal
            Me.DJ = djVal
        End Sub
    End Structure

    Private Structure Cell
        Implements IEquatable(Of Cell)

        Public ReadOnly I As Integer
        Public ReadOnly J As Integer
        Public Sub New(iVal As Integer, jVal As Integer)
            Me.I = iVal
            Me.J = jVal
        End Sub
        Public Overrides Function GetHashCode() As Integer
            ' Multiplication binds tighter than Xor, so this is (I * 397) Xor J; for Cell(1, 2)
            ' that is 397 Xor 2 = 399.
            Return I * 397 Xor J
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            ' The TypeOf test runs first, so Nothing or any non-Cell object returns False instead
            ' of failing the cast.
            Return TypeOf obj Is Cell AndAlso Equals(DirectCast(obj, Cell))
        End Function
        Public Overloads Function Equals(other As Cell) As Boolean Implements IEquatable(Of Cell).Equals
            Return Me.I = other.I AndAlso Me.J = other.J
        End Function
    End Structure

    ''' <summary>
    ''' Holds six arrays and no logic; each plain array has a _TRANS counterpart of the same element
    ''' type.
    ''' </summary>
    Public Structure AUTOMATICKA_HRANICA
        Public BODY() As B
        Public BODY_TRANSFORMOVANE() As B
        Public BODY_POLOTOVARU() As B
        Public USECKY_POLOTOVARU() As USECKA
        Public BODY_POLOTOVARU_TRANS() As B
        Public USECKY_POLOTOVARU_TRANS() As USECKA
    End Structure

#End Region


    ''' <summary>
    ''' Returns a complete HTML page as a string; any of the six arrays may be Nothing and is then
    ''' treated as empty.
    ''' </summary>
    Public Function tvorba_html(polot() As POLYGON, diely() As POLYGON, neumiestnene() As POLYGON, utvaryPolotovary() As Utvar, utvaryDiely() As Utvar, utvaryNeumiestnene() As Utvar) As String
        ' --- 1. Výpočet hraničného boxu (bounds) pre všetky polygóny
        Dim minX As Single, maxX As Single, minY As Single, maxY As Single
        ' Stays False until the first point is seen, so that point seeds all four extremes instead
        ' of comparing against uninitialised zeros.
        Dim haveAny As Boolean = False

        ' pomocná lokálna procedúra na pridanie polygónu do bounds
        Dim AddPolyToBounds = Sub(p As POLYGON)
                                  ' Polygons without a point array add nothing to the bounds.
                                  If p.POINT Is Nothing Then Exit Sub
                                  For i As Integer = 0 To p.POINT.Length - 1
                                      Dim pt = p.POINT(i)
                                      If Not haveAny Then
                                          minX = pt.X : maxX = pt.X : minY = pt.Y : maxY = pt.Y : haveAny = True
                                      Else
                                          If pt.X < minX Then minX = pt.X
                                          If pt.X > maxX Then maxX = pt.X
                                          If pt.Y < minY Then minY = pt.Y
                                          If pt.Y > maxY Then maxY = pt.Y
                                      End If
                                  Next
                              End Sub

        If polot IsNot Nothing Then
            For i As Integer = 0 To polot.Length - 1
                AddPolyToBounds(polot(i))
            Next
        End If
        If diely IsNot Nothing Then
            For i As Integer = 0 To diely.Length - 1
                AddPolyToBounds(diely(i))
            Next
        End If
        If neumiestnene IsNot Nothing Then
            For i As Integer = 0 To neumiestnene.Length - 1
                AddPolyToBounds(neumiestnene(i))
            Next
        End If

        ' Only when all three polygon arrays are missing, empty or pointless does the method
        ' return a minimal placeholder page.
        If Not haveAny Then
            Return "<!doctype html><html><head><meta charset=""utf-8""><title>Prázdny layout</title></head><body><p>Žiadne polygóny</p></body></html>"
        End If

        ' --- 3. Rozměry obsahu
        Dim widthMM As Single = maxX - minX
        Dim heightMM As Single = maxY - minY
        ' A degenerate box, such as all points on one vertical line, would give zero width and a
        ' division by zero in the scale; 1 mm is used instead.
        If widthMM < 0.0001F Then widthMM = 1.0F
        If heightMM < 0.0001F Then heightMM = 1.0F

        ' --- 4. Nastavenie stránky A4 a marginov
        Dim pageWidthMM As Single = 210.0F
        Dim pageHeightMM As Single = 297.0F
        Dim margin As Single = 6.0F
        Dim headerHeight As Single = 10.0F ' vyhradené pre hlavičku (font ~9-10pt)

        ' --- 5. Odhad výšky tabuľky polotovarov a dielov  (roughly)
        Dim utvaryPolotovaryCount As Integer = 0
        Dim utvaryDielyCount As Integer = 0
        If utvaryPolotovary IsNot Nothing Then utvaryPolotovaryCount = utvaryPolotovary.Length
        If utvaryDiely IsNot Nothing Then utvaryDielyCount = utvaryDiely.Length

        ' konzervatívne: každý riadok tabuľky aj hlavička ~5.5 mm
        Dim headerH As Single = 5.5F
        Dim tabulkaPolotovarovH As Single = headerH * (1 + utvaryPolotovaryCount)
        Dim tabulkaDielovH As Single = headerH * (1 + utvaryDielyCount)

        ' odhad výšky: hlavička + tabuľky + 6mm rezerva
        Dim availHeight = headerHeight + tabulkaPolotovarovH + tabulkaDielovH + 6.0F
        ' Estimated header-plus-tables height is clamped to 20 mm at least and 60% of the page
        ' (178.2 mm) at most; for 2 stock rows and 3 part rows it is 10 + 16.5 + 22 + 6 = 54.5 mm.
        If availHeight < 20 Then availHeight = 20
        If availHeight > pageHeightMM * 0.6F Then availHeight = pageHeightMM * 0.6F

        ' --- 6. Výpočet škály pre "1:1 vzhľadom na šírku"
        ' šírka content = A4 - 2*margin
        Dim contentWidthMM As Single = pageWidthMM - 2 * margin
        ' Fits the layout width into the 198 mm content width: a 400 mm wide layout gets 198 / 400
        ' = 0.495, while a 100 mm layout would get 1.98 and is clamped to 1.
        Dim scale As Single = contentWidthMM / widthMM
        If scale > 1.0F Then scale = 1.0F ' malý obsah sa neroztahuje
        If scale <= 0 Then scale = 1.0F

        ' --- 7. Výsledné reálne rozmery (mm) výkresu v pápier
        Dim drawingWidthMM As Single = widthMM * scale
        Dim drawingHeightMM As Single = heightMM * scale

        ' --- 8. Offset (posun) (mm) na vycentrovanie výkresu v šírke
        Dim offsetX As Single = margin + (contentWidthMM - drawingWidthMM) / 2.0F

        ' --- 9. Formátovanie čísla pre CSS/SVG (invariant) a farby
        Dim FmtMM = Function(v As Single) v.ToString("0.###", CultureInfo.InvariantCulture)
        ' Alpha is dropped; only the RGB bytes become "#RRGGBB", so Color.Red gives "#FF0000".
        Dim ToHexColor = Function(c As Color) "#" & c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")

        ' --- 10. Prefaktoring - funkcie na zostavenie points="x,y x2,y2 ..."
        Dim PointsAttrFor = Function(p As POLYGON) As String
                                ' An empty result makes the drawing loops skip the polygon; a
                                ' zero-length point array also yields an empty string.
                                If p.POINT Is Nothing Then Return String.Empty
                                Dim sb As New StringBuilder()
                                For i As Integer = 0 To p.POINT.Length - 1
                                    sb.Append(FmtMM(p.POINT(i).X))
                                    sb.Append(",")
                                    sb.Append(FmtMM(p.POINT(i).Y))
                                    ' Separator only between pairs, so the attribute has no
                                    ' trailing space.
                                    If i < p.POINT.Length - 1 Then sb.Append(" ")
                                Next
                                Return sb.ToString()
                            End Function

        ' --- 11. Pomocná funkcia pre bbox každého polygónu (v mm súradnice obsahu, bez scale)
        Dim BBoxOfPoly = Function(p As POLYGON) As RectangleF
                             ' Works in raw layout coordinates; empty polygons give an all-zero
                             ' rectangle.
                             If p.POINT Is Nothing OrElse p.POINT.Length = 0 Then Return New RectangleF(0, 0, 0, 0)
                             Dim mnx As Single = Single.MaxValue, mny As Single = Single.MaxValue
                             Dim mxx As Single = Single.MinValue, mxy As Single = Single.MinValue
                             For i As Integer = 0 To p.POINT.Length - 1
                                 Dim pt = p.POINT(i)
                                 If pt.X < mnx Then mnx = pt.X
                                 If pt.X > mxx Then mxx = pt.X
                                 If pt.Y < mny Then mny = pt.Y
                                 If pt.Y > mxy Then mxy = pt.Y
                             Next
                             Return New RectangleF(mnx, mny, mxx - mnx, mxy - mny)
                         End Function

        ' --- 12. Pomocná funkcia pre centroid (pre umiestnenie ikony/textu)
        Dim CentroidOf = Function(p As POLYGON) As PointF
                             ' Fewer than three points cannot enclose area, so the bounding-box
                             ' centre is used.
                             If p.POINT Is Nothing OrElse p.POINT.Length < 3 Then
                                 Dim bb = BBoxOfPoly(p)
                                 Return New PointF(bb.X + bb.Width / 2.0F, bb.Y + bb.Height / 2.0F)
                             End If
                             Dim A As Double = 0
                             Dim Cx As Double = 0
                             Dim Cy As Double = 0
                             For i As Integer = 0 To p.POINT.Length - 1
                                 Dim x0 As Double = p.POINT(i).X
                                 Dim y0 As Double = p.POINT(i).Y
                                 Dim ni = (i + 1) Mod p.POINT.Length
                                 Dim x1 As Double = p.POINT(ni).X
                                 Dim y1 As Double = p.POINT(ni).Y
                                 ' Shoelace terms: for the square (0,0),(10,0),(10,10),(0,10) the
                                 ' f values are 0, 100, 100, 0, so A sums to 200, and Cx and Cy
                                 ' sum to 3000 each.
                                 Dim f = x0 * y1 - x1 * y0
                                 A += f
                                 Cx += (x0 + x1) * f
                                 Cy += (y0 + y1) * f
                             Next
                             ' Collinear points give near-zero signed area and the division below
                             ' would blow up, so the box centre is used instead.
                             If Math.Abs(A) < 0.000000001 Then
                                 Dim bb = BBoxOfPoly(p)
                                 Return New PointF(bb.X + bb.Width / 2.0F, bb.Y + bb.Height / 2.0F)
                             End If
                             A = A / 2.0
                             ' Continuing the square, A = 100 and Cx = 3000 / 600 = 5, Cy = 5;
                             ' clockwise order makes A negative but the ratios keep their sign.
                             Cx = Cx / (6.0 * A)
                             Cy = Cy / (6.0 * A)
                             Return New PointF(CSng(Cx), CSng(Cy))
                         End Function

        ' --- 12a. Pomocná funkcia - útvar prislúchajúci neumiestnenému polygónu
        Dim UtvarPrePolygon = Function(p As POLYGON) As Utvar
                                  ' Colour by ARGB is the only link between an unplaced polygon
                                  ' and its shape record; with duplicate colours the first match
                                  ' wins.
                                  If utvaryNeumiestnene IsNot Nothing Then
                                      For k As Integer = 0 To utvaryNeumiestnene.Length - 1
                                          If utvaryNeumiestnene(k).Farba.ToArgb() = p.FARBA.ToArgb() Then Return utvaryNeumiestnene(k)
                                      Next
                                  End If
                                  ' The "--" name is a marker that the drawing step tests to fall
                                  ' back on the polygon's own bounding box.
                                  Dim prazdny As New Utvar()
                                  prazdny.Nazov = "--"
                                  Return prazdny
                              End Function

        ' --- 13. Tvoríme HTML s CSS printing rules (A4)
        Dim sb1 As New StringBuilder()
        sb1.AppendLine("<!doctype html>")
        sb1.AppendLine("<html lang=""sk"">")
        sb1.AppendLine("<head>")
        sb1.AppendLine("  <meta charset=""utf-8"">")
        sb1.AppendLine("  <meta name=""viewport"" content=""width=device-width,initial-scale=1.0"">")
        sb1.AppendLine("  <title>Layout A4 - 1:1 s škálovaním šírky</title>")
        sb1.AppendLine("  <style>")
        sb1.AppendLine("    body{font-family:Arial,Helvetica,sans-serif;font-size:10px;margin:0;padding:0;background:#f6f6f6;}")
        ' Page width comes from the same millimetre value used for the scale, so the SVG fits the
        ' printed sheet.
        sb1.AppendLine("    .page{width:" & FmtMM(pageWidthMM) & "mm;margin:0 auto;background:white;box-shadow:0 0 6px rgba(0,0,0,0.12);position:relative;}")
        sb1.AppendLine("    .content{padding:" & FmtMM(margin) & "mm;box-sizing:border-box;}")
        sb1.AppendLine("    table{border-collapse:collapse;font-size:9px;margin:0 0 6mm 0;width:100%;}")
        sb1.AppendLine("    th,td{border:1px solid #999;padding:3px 4px;text-align:left;}")
        sb1.AppendLine("    th{background:#eee;font-weight:bold;}")
        sb1.AppendLine("    .colorbox{width:12px;height:12px;display:inline-block;border:1px solid #333;vertical-align:middle;margin-right:4px;}")
        sb1.AppendLine("    svg{display:block;background:white;} ")
        ' Print rules: A4 size, 1:1
        sb1.AppendLine("    @page{size:A4;margin:0;}")
        sb1.AppendLine("    @media print { body{background:white;} .page{box-shadow:none;} }")
        sb1.AppendLine("  </style>")
        sb1.AppendLine("</head>")
        sb1.AppendLine("<body>")
        sb1.AppendLine("  <div class=""page"">")
        sb1.AppendLine("    <div class=""content"">")

        ' --- 14. Tabuľka: Polotovar
        sb1.AppendLine("      <table>")
        sb1.AppendLine("        <tr><th>Polotovar</th><th>X (mm)</th><th>Y (mm)</th><th>Farba</th><th>Plocha (m2)</th></tr>")
        If utvaryPolotovary IsNot Nothing Then
            For i As Integer = 0 To utvaryPolotovary.Length - 1
                Dim ut = utvaryPolotovary(i)
                ' Dimensions are in millimetres, so dividing each by 1000 gives m²; 2000 × 1000 mm
                ' gives 2.
                Dim plochaM2 = (ut.U.Width / 1000.0) * (ut.U.Height / 1000.0)
                sb1.AppendLine("        <tr>")
                sb1.AppendLine("          <td>" & System.Security.SecurityElement.Escape(ut.Nazov) & "</td>")
                sb1.AppendLine("          <td>" & ut.U.Width.ToString() & "</td>")
                sb1.AppendLine("          <td>" & ut.U.Height.ToString() & "</td>")
                sb1.AppendLine("          <td><span class=""colorbox"" style=""background:" & ToHexColor(ut.Farba) & """></span></td>")
                sb1.AppendLine("          <td>" & plochaM2.ToString("0.###", CultureInfo.InvariantCulture) & "</td>")
                sb1.AppendLine("        </tr>")
            Next
        End If
        sb1.AppendLine("      </table>")

        ' --- 15. Tabuľka: Diely
        sb1.AppendLine("      <table>")
        sb1.AppendLine("        <tr><th>Diel</th><th>X (mm)</th><th>Y (mm)</th><th>Množstvo</th><th>Farba</th><th>Plocha celk. (m2)</th></tr>")
        If utvaryDiely IsNot Nothing Then
            For i As Integer = 0 To utvaryDiely.Length - 1
                Dim ut = utvaryDiely(i)
                Dim plochaM2 = (ut.U.Width / 1000.0) * (ut.U.Height / 1000.0)
                ' A quantity of 0 or less still counts as one piece in the total area.
                Dim plochaCelkom = plochaM2 * Math.Max(1, ut.Mnozstvo)
                sb1.AppendLine("        <tr>")
                sb1.AppendLine("          <td>" & System.Security.SecurityElement.Escape(ut.Nazov) & "</td>")
                sb1.AppendLine("          <td>" & ut.U.Width.ToString() & "</td>")
                sb1.AppendLine("          <td>" & ut.U.Height.ToString() & "</td>")
                sb1.AppendLine("          <td>" & ut.Mnozstvo.ToString() & "</td>")
                sb1.AppendLine("          <td><span class=""colorbox"" style=""background:" & ToHexColor(ut.Farba) & """></span></td>")
                sb1.AppendLine("          <td>" & plochaCelkom.ToString("0.###", CultureInfo.InvariantCulture) & "</td>")
                sb1.AppendLine("        </tr>")
            Next
        End If
        sb1.AppendLine("      </table>")


        ' --- 17. SVG rozmery
        Dim svgW As Single = contentWidthMM
        Dim svgH As Single = drawingHeightMM
        ' Very flat layouts still get a 10 mm tall drawing area.
        If svgH < 10 Then svgH = 10
        sb1.AppendLine("      <svg width=""" & FmtMM(svgW) & "mm"" height=""" & FmtMM(svgH) & "mm"" viewBox=""0 0 " & FmtMM(svgW) & " " & FmtMM(svgH) & """ xmlns=""http://www.w3.org/2000/svg"" preserveAspectRatio=""xMinYMin meet"">")
        ' biely obal
        sb1.AppendLine("        <rect x=""0"" y=""0"" width=""" & FmtMM(svgW) & """ height=""" & FmtMM(svgH) & """ fill=""white""/>")

        ' --- 16. Nastavenie SVG group transform - centrovanie v šírke, scale a posun bbox na 0,0
        Dim posunX As Single = (contentWidthMM - drawingWidthMM) / 2.0F
        ' SVG applies the rightmost step first: a point is shifted so the bounding box starts at
        ' 0,0, then scaled, then moved right; with minX 50, scale 0.5 and posunX 10, x = 150 lands
        ' at 10 + 0.5 × 100 = 60.
        Dim transformStr = "translate(" & FmtMM(posunX) & ",0) scale(" & FmtMM(scale) & ") translate(" & FmtMM(-minX) & "," & FmtMM(-minY) & ")"

        sb1.AppendLine("        <g transform=""" & transformStr & """>")

        ' vykreslenie polotovaru - v SVG 'group' už máme transformáciu
        If polot IsNot Nothing Then
            For i As Integer = 0 To polot.Length - 1
                Dim ptsAttr = PointsAttrFor(polot(i))
                If ptsAttr <> String.Empty Then
                    Dim hex = ToHexColor(polot(i).FARBA)
                    sb1.AppendLine("          <polygon points=""" & ptsAttr & """ fill=""" & hex & """ fill-opacity=""0.06"" stroke=""" & hex & """ stroke-width=""0.2"" />")
                End If
            Next
        End If

        ' vykreslenie dielov - poriadne vyplnene
        If diely IsNot Nothing Then
            For i As Integer = 0 To diely.Length - 1
                Dim ptsAttr = PointsAttrFor(diely(i))
                If ptsAttr <> String.Empty Then
                    Dim hex = ToHexColor(diely(i).FARBA)
                    sb1.AppendLine("          <polygon points=""" & ptsAttr & """ fill=""" & hex & """ fill-opacity=""0.85"" stroke=""#222"" stroke-opacity=""0.7"" stroke-width=""0.2"" />")
                End If
            Next
        End If

        ' vykreslenie neumiestnených polygónov s ikonou a popisom
        Dim ikonSize As Single = 10.0F
        Dim ikonOffset As Single = ikonSize / 2.0F

        If neumiestnene IsNot Nothing Then
            For i As Integer = 0 To neumiestnene.Length - 1
                Dim p = neumiestnene(i)
                Dim ptsAttr = PointsAttrFor(p)
                If ptsAttr <> String.Empty Then
                    Dim hex = ToHexColor(p.FARBA)
                    ' vykreslime obrys polygonu v mieste dielu
                    sb1.AppendLine("          <polygon points=""" & ptsAttr & """ fill=""none"" stroke=""" & hex & """ stroke-width=""0.4"" />")

                    '==================================================================================================
                    'vykreslenie ikony vykricnika a popisu neumiestneneho dielu
                    Dim cpt = CentroidOf(p)
                    Dim iu = UtvarPrePolygon(p)
                    Dim Name As String = iu.Nazov
                    Dim sirka As String = iu.U.Width.ToString
                    Dim vyska As String = iu.U.Height.ToString
                    Dim Mnozstvo As String = iu.Mnozstvo.ToString

                    ' The bbox size is used whenever no shape matches the polygon's colour.
                    If Name = "--" Then
                        ' bez udajov o utvare sa rozmer berie z obalu polygonu
                        Dim dObal = BBoxOfPoly(p)

                        sirka = Math.Round(dObal.Width).ToString()
                        vyska = Math.Round(dObal.Height).ToString()
                    End If
                    ' Offsetting by half the icon size centres the square on the centroid.
                    Dim IkonX As Single = cpt.X - ikonOffset
                    Dim IkonY As Single = cpt.Y - ikonOffset

                    sb1.AppendLine("          <rect x=""" & FmtMM(IkonX) & """ y=""" & FmtMM(IkonY) & """ width=""" & FmtMM(ikonSize) & """ height=""" & FmtMM(ikonSize) & """ fill=""#ffeb3b"" stroke=""#000"" stroke-width=""0.4"" rx=""1"" ry=""1"" />")
                    ' The mark sits 1.5 units below the centroid because text y is the baseline,
                    ' which puts the glyph roughly mid-square.
                    sb1.AppendLine("          <text x=""" & FmtMM(cpt.X) & """ y=""" & FmtMM(cpt.Y + 1.5F) & """ font-family=""Arial"" font-size=""7.5"" font-weight=""bold"" text-anchor=""middle"" fill=""#b71c1c"">!</text>")

                    'popis vpravo od ikony
                    Dim medzera As Single = 1.5F
                    ' Labels start right of the icon, with a 1.5-unit gap, and their top aligns
                    ' with the icon's top edge.
                    Dim nameX As Single = cpt.X + ikonOffset + medzera
                    Dim nameY As Single = cpt.Y - ikonOffset
                    Dim lineHeight As Single = 4.5F
                    ' Three lines are stacked from a 3.5-unit first baseline, 4.5 apart; all text
                    ' goes through SecurityElement.Escape so names with < or & keep the markup
                    ' intact.
                    sb1.AppendLine("          <text x=""" & FmtMM(nameX) & """ y=""" & FmtMM(nameY + 3.5F) & """ font-family=""Arial"" font-size=""4.5"" fill=""#000"">" & System.Security.SecurityElement.Escape(Name) & "</text>")
                    sb1.AppendLine("          <text x=""" & FmtMM(nameX) & """ y=""" & FmtMM(nameY + 3.5F + lineHeight) & """ font-family=""Arial"" font-size=""4.5"" fill=""#000"">" & System.Security.SecurityElement.Escape(sirka) & " x " & System.Security.SecurityElement.Escape(vyska) & " mm</text>")
                    sb1.AppendLine("          <text x=""" & FmtMM(nameX) & """ y=""" & FmtMM(nameY + 3.5F + lineHeight * 2) & """ font-family=""Arial"" font-size=""4.5"" fill=""#000"">Množstvo: " & System.Security.SecurityElement.Escape(Mnozstvo) & "</text>")
                End If
            Next
        End If

        sb1.AppendLine("        </g>") ' koniec group
        sb1.AppendLine("      </svg>")

        ' --- 18. Poznámky pod SVG: info o scale (pre informáciu)
        sb1.AppendLine("      <div style=""margin-top:4mm;font-size:9px;color:#333;"">Rozmer obsahu (bbox): " & FmtMM(widthMM) & " x " & FmtMM(heightMM) & " mm (škálované " & FmtMM(scale) & "×)</div>")

        sb1.AppendLine("    </div>") ' content
        sb1.AppendLine("  </div>") ' page
        sb1.AppendLine("</body>")
        sb1.AppendLine("</html>")

        ' --- 19. vrátiť výsledok
        Return sb1.ToString()
    End Function

    ''' <summary>
    ''' Writes the page beside the executable as index.html, replacing any earlier file, then opens
    ''' it with the shell's handler for HTML.
    ''' </summary>
    Public Sub SaveAndOpenHtml(htmlContent As String)
        Try
            Dim absPath As String = Path.Combine(Application.StartupPath, "index.html")
            File.WriteAllText(absPath, htmlContent, Encoding.UTF8)
            ' open in default browser
            Dim psi As New ProcessStartInfo()
            psi.FileName = absPath
            ' Shell execution is what lets a document path, not an executable, be started with its
            ' associated application.
            psi.UseShellExecute = True
            Process.Start(psi)
        Catch ex As Exception
            ' Write failures and launch failures both end here with the exception message only.
            MessageBox.Show("Chyba: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Renders the logo into an off-screen bitmap with smoothing, then copies that bitmap onto
    ''' Panel2 at x = 10.
    ''' </summary>
    Public Sub LOGO_S_PODPISOM()
        ' The bitmap is 178 × 23 while the logo is drawn at 180 × 24, so its right column and
        ' bottom row fall outside and are clipped.
        Dim scaledImage As New Bitmap(178, 23)
        ' Drawing goes to the bitmap first so resampling happens once, with the quality settings
        ' below.
        Dim g As Graphics = Graphics.FromImage(scaledImage)

        ' Optimalizácia pre zmenu veľkosti
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.InterpolationMode = InterpolationMode.Bicubic

        ' Nakreslenie zmenšeného obrázka
        g.DrawImage(LOGO_GARLATIX, 0, 0, 180, 24)
        ' The panel context is disposed right after the copy; the bitmap and its Graphics are
        ' disposed separately below.
        Using panelG As Graphics = Panel2.CreateGraphics()
            panelG.DrawImage(scaledImage, 10, 0)
        End Using
        g.Dispose()
        scaledImage.Dispose()
    End Sub
    ''' <summary>
    ''' The main form and Panel1 are disabled while the logo screen is up, and the logo screen
    ''' enables them again. This runs once the form is shown: under Mono a main form disabled
    ''' before it is first shown stays disabled for the mouse after it is enabled.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Enabled = False
        Panel1.Enabled = False
    End Sub

    Private Sub Form1_MouseEnter(sender As Object, e As EventArgs)

    End Sub

    Private Sub Form1_MouseLeave(sender As Object, e As EventArgs)

    End Sub
End Class
