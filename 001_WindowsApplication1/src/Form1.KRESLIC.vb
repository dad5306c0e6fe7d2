Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "KRESLIC - prekreslenie panelu Panel1"

    ''' <summary>
    ''' Obraz panelu: KRESLIC kresli do neho a na Panel1 ho prenesie jednym DrawImage.
    ''' </summary>
    Public BITMAPA_PANELU As Bitmap

    ''' <summary>
    ''' Kluce rozbalenych uzlov stromu: "S0".."S5" skupiny, "P:" profil, "O:" postup.
    ''' Body, usecky a obluky si rozbalenie drzia vo vlastnom poli TREEVIEW.
    ''' </summary>
    Public STROM_ROZBALENE As New List(Of String)
    ''' <summary>
    ''' Riadky stromu z posledneho kreslenia, pre klik na strom.
    ''' </summary>
    Public STROM_UZLY As New List(Of UZOL_STROMU)

    ''' <summary>
    ''' One tree row, recorded by PRIDAJ_UZOL while KRESLI_STROM draws and kept in STROM_UZLY so a
    ''' later click can be matched to a row. Rows are added in top-to-bottom order, including rows
    ''' scrolled out of view.
    ''' </summary>
    Public Structure UZOL_STROMU
        ''' <summary>
        ''' Whole row area from the row's left edge: the 16 px toggle, the 16 px icon and the
        ''' measured text plus a margin, 16 px high.
        ''' </summary>
        Dim OBDLZNIK As Rectangle
        ''' <summary>
        ''' The 16 x 16 px toggle square at the same origin as OBDLZNIK. It is recorded for every
        ''' row, also for rows that draw no plus or minus.
        ''' </summary>
        Dim ZNAK As Rectangle
        ''' <summary>
        ''' 0 skupina, 1 bod, 2 usecka, 3 obluk, 4 profil, 5 nulovy bod, 6 postup, 7 riadok popisu
        ''' </summary>
        Dim TYP As Integer
        ''' <summary>
        ''' Index into the array of the row's group. For type 7 description rows it is the index of
        ''' the parent element, profile or procedure. For group rows (type 0) it is the group number
        ''' 0 to 5.
        ''' </summary>
        Dim INDEX As Integer
        ''' <summary>
        ''' Key that STROM_ROZBALENE holds while the row is expanded. Group, profile and procedure
        ''' rows carry one; other rows carry an empty string.
        ''' </summary>
        Dim KLUC As String
    End Structure

    ''' <summary>
    ''' Bod vykresu v suradniciach panelu v aktualnom pohlade: S, posun pohladu a OTOC (mierka a
    ''' otocenie), Y panelu rastie nadol, tak ako v POLYGON_NASTOJA.
    ''' </summary>
    Public Function BOD_NA_PANELI(ByVal X As Double, ByVal Y As Double) As PointF
        ' OTOC gives the scaled and rotated offset of the model point. That offset is added to the
        ' panel anchor S and to the pan of the current view. Y terms are subtracted, so a larger
        ' model Y gives a smaller panel Y. Example: S = (400, 300), pan (10, 20) and an OTOC
        ' result of (50, 30) give (460, 250).
        Dim P As BOD_NOVY = OTOC(X, Y)
        ' Both the pan and the rotated offset read POHLAD(INDEX_POHLADU), so INDEX_POHLADU must
        ' lie inside POHLAD before any drawing. KRESLIC only checks that POHLAD has at least one
        ' entry.
        Return New PointF(CSng(S.X + POHLAD(INDEX_POHLADU).X_Posun + P.X_new), CSng(S.Y - POHLAD(INDEX_POHLADU).Y_Posun - P.Y_new))
    End Function

    ''' <summary>
    ''' Builds a new pen from an element's color, width and line style. The caller owns the pen and
    ''' disposes it, as the Using blocks in this class do.
    ''' </summary>
    Function CERUZA_CIARY(ByVal FARBA As Color, ByVal HRUBKA As Single, ByVal STYL As DashStyle) As Pen
        Dim C As New Pen(FARBA, HRUBKA)
        ' DashStyle.Custom is not assigned, so for that value the pen keeps its default solid
        ' style. Every other style is copied as given.
        If STYL <> DashStyle.Custom Then C.DashStyle = STYL
        Return C
    End Function

    ''' <summary>
    ''' Draws with the supplied pen and makes no length check, so highlight, snap and preview pens
    ''' share one transform. Callers that must skip zero-length lines test DLZKA_USECKY first.
    ''' </summary>
    Sub KRESLI_USECKU(ByVal G As Graphics, ByVal L As USECKA, ByVal C As Pen)
        G.DrawLine(C, BOD_NA_PANELI(L.X1, L.Y1), BOD_NA_PANELI(L.X2, L.Y2))
    End Sub

    Sub KRESLI_USECKU(ByVal G As Graphics, ByVal L As USECKA)
        ' The pen takes the line's own color, width and style and is disposed as soon as the line
        ' is drawn.
        Using C As Pen = CERUZA_CIARY(L.FARBA, L.Hrubka_Ciary, L.Typ_Ciary)
            KRESLI_USECKU(G, L, C)
        End Using
    End Sub

    ''' <summary>
    ''' Obluk ide od uhla 360 - START_UHOL proti smeru hodinovych ruciciek o rozstupovy_uhol (ako
    ''' v OREZ_PRVKY). GDI+ meria uhly na obrazovke v smere hodin, preto START_UHOL - uhol pohladu
    ''' a zaporny rozstup.
    ''' </summary>
    Sub KRESLI_KRUH(ByVal G As Graphics, ByVal K As KRUH, ByVal C As Pen)
        ' Radius in pixels is the model radius times the view scale; for example, radius 5 at
        ' scale 20 gives 100 px.
        Dim R As Single = CSng(K.Polomer * POHLAD(INDEX_POHLADU).Mierka)
        ' A zero or negative pixel radius draws nothing; this includes a zero view scale. Callers
        ' rely on this to pass unset arcs without checking them.
        If R <= 0 Then Exit Sub
        ' The DrawArc bounding square is built around the arc centre in panel pixels, 2R on each
        ' side.
        Dim STRED As PointF = BOD_NA_PANELI(K.X, K.Y)
        ' Example with view angle 0: START_UHOL 30 and rozstupovy_uhol 90 give DrawArc start 30
        ' and sweep -90. On screen that runs against the clock from model angle 330 through 0 to
        ' 60. A rotated view changes only the start, by subtracting its angle.
        G.DrawArc(C, STRED.X - R, STRED.Y - R, 2 * R, 2 * R, CSng(K.START_UHOL - POHLAD(INDEX_POHLADU).Uhol), CSng(-K.rozstupovy_uhol))
    End Sub

    Sub KRESLI_KRUH(ByVal G As Graphics, ByVal K As KRUH)
        ' The pen is built from the arc's own color, width and style and passed with the arc
        ' through LEGITIMIZUJ_CERUZU_PRE_K. The pen returned by that call is the one disposed
        ' after drawing.
        Using C As Pen = LEGITIMIZUJ_CERUZU_PRE_K(CERUZA_CIARY(K.farba_ciary, K.hrubka_ciary, K.typ_ciary), K)
            KRESLI_KRUH(G, K, C)
        End Using
    End Sub

    ''' <summary>
    ''' Bod ako krizik velkosti 4 px a jeho popis.
    ''' </summary>
    Sub KRESLI_BOD(ByVal G As Graphics, ByVal P As B, ByVal FARBA As Color, ByVal POPIS As Boolean)
        ' The cross is a fixed 8 x 8 px X centred on the point, so its size does not follow the
        ' zoom.
        Dim Q As PointF = BOD_NA_PANELI(P.X, P.Y)
        Using C As New Pen(FARBA, 1)
            G.DrawLine(C, Q.X - 4, Q.Y - 4, Q.X + 4, Q.Y + 4)
            G.DrawLine(C, Q.X - 4, Q.Y + 4, Q.X + 4, Q.Y - 4)
        End Using
        ' And evaluates both sides. A Popis of Nothing compares equal to "" in Visual Basic, so an
        ' unset label is skipped like an empty one.
        If POPIS And P.Popis <> "" Then
            Using BR As New SolidBrush(FARBA)
                ' The label starts 5 px right of the point and 14 px above it, clear of the cross
                ' arm.
                G.DrawString(P.Popis, PISMO_VYKRESU, BR, Q.X + 5, Q.Y - 14)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Kruzok okolo bodu, velkost v px.
    ''' </summary>
    Sub KRESLI_ZNACKU(ByVal G As Graphics, ByVal P As B, ByVal C As Pen, ByVal VELKOST As Single)
        ' Circle whose radius is VELKOST pixels around the point, independent of zoom. The callers
        ' here use 5 for a highlight, 4 for procedure points and 6 or 8 for snapped objects.
        Dim Q As PointF = BOD_NA_PANELI(P.X, P.Y)
        G.DrawEllipse(C, Q.X - VELKOST, Q.Y - VELKOST, 2 * VELKOST, 2 * VELKOST)
    End Sub

    ''' <summary>
    ''' Draws every line and arc of a profile array with one supplied pen. An element with both JE_L
    ''' and JE_K set gets both parts drawn, and a Nothing array draws nothing.
    ''' </summary>
    Sub KRESLI_OBJEKTY_PROFILU(ByVal G As Graphics, ByVal X() As OBJEKTY_PROFILU, ByVal C As Pen)
        If X Is Nothing Then Exit Sub
        For i = 0 To X.Length - 1
            If X(i).JE_L Then KRESLI_USECKU(G, X(i).L, C)
            If X(i).JE_K Then KRESLI_KRUH(G, X(i).K, C)
        Next
    End Sub

    ''' <summary>
    ''' Same walk over the elements, but each line or arc is drawn in its own style through the
    ''' single-element overloads.
    ''' </summary>
    Sub KRESLI_OBJEKTY_PROFILU(ByVal G As Graphics, ByVal X() As OBJEKTY_PROFILU)
        If X Is Nothing Then Exit Sub
        For i = 0 To X.Length - 1
            If X(i).JE_L Then KRESLI_USECKU(G, X(i).L)
            If X(i).JE_K Then KRESLI_KRUH(G, X(i).K)
        Next
    End Sub

    Sub KRESLI_MINI_SIPKU(ByVal G As Graphics, ByVal X As MINI_SIPKA_STR)
        ' Fewer than three corners cannot form a filled polygon, so such arrows are skipped.
        If X.X Is Nothing OrElse X.X.Length < 3 Then Exit Sub
        Dim P(X.X.Length - 1) As PointF
        ' Corners are stored in model coordinates and transformed on every redraw, so the
        ' arrowhead moves and turns with the view.
        For i = 0 To X.X.Length - 1
            P(i) = BOD_NA_PANELI(X.X(i).X, X.X(i).Y)
        Next
        Using BR As New SolidBrush(X.FARBA)
            G.FillPolygon(BR, P)
        End Using
    End Sub

    ''' <summary>
    ''' Sipka na konci vektora L (hrot v X2,Y2) cez SIPKA_KOTA.
    ''' </summary>
    Sub KRESLI_SIPKU(ByVal G As Graphics, ByVal L As USECKA, ByVal FARBA As Color)
        ' A zero-length vector gives the head no direction, so nothing is drawn, not even the
        ' shaft.
        If DLZKA_USECKY(L) = 0 Then Exit Sub
        Using C As New Pen(FARBA, 1)
            KRESLI_USECKU(G, L, C)
        End Using
        ' SIPKA_KOTA builds the head at the X2,Y2 end, sized by VELKOST_SIPKY_KOTY. It is filled
        ' in the shaft's color.
        Dim H As MINI_SIPKA_STR = SIPKA_KOTA(L, VELKOST_SIPKY_KOTY, FARBA, PARAMETER_L_X2Y2(L))
        KRESLI_MINI_SIPKU(G, H)
    End Sub

    ''' <summary>
    ''' Velkost sipiek kot a smerovych sipiek na obrazovke v px (SIPKA_KOTA ju deli mierkou).
    ''' </summary>
    Public VELKOST_SIPKY_KOTY As Double = 10
    ''' <summary>
    ''' One font is shared by every label, dimension value, instruction box and tree row drawn here.
    ''' It is created once and these methods do not dispose it.
    ''' </summary>
    Public PISMO_VYKRESU As New Font("Courier New", 8)

    ''' <summary>
    ''' Draws a model profile in its elements' own styles. It then adds one small direction arrow
    ''' per line or arc, so the order of travel along the profile is visible.
    ''' </summary>
    Sub KRESLI_PROFIL(ByVal G As Graphics, ByVal P As UNIVERZALNY_PROFIL_STR)
        If P.POLE_OBJEKTOV Is Nothing Then Exit Sub
        KRESLI_OBJEKTY_PROFILU(G, P.POLE_OBJEKTOV)
        ' smer profilu: mini sipka v strede kazdeho prvku
        For i = 0 To P.POLE_OBJEKTOV.Length - 1
            ' Lines of zero length get no arrow because they give no direction.
            If P.POLE_OBJEKTOV(i).JE_L And DLZKA_USECKY(P.POLE_OBJEKTOV(i).L) > 0 Then
                ' The arrow comes from the element's START_P to END_P, not from the line's X1/X2
                ' order. It therefore shows the direction of travel along the profile.
                KRESLI_MINI_SIPKU(G, MINISIPKA_Z_USECKY(PRIAMKA_Z_DVOCH_BODOV(P.POLE_OBJEKTOV(i).START_P, P.POLE_OBJEKTOV(i).END_P), 6, P.POLE_OBJEKTOV(i).L.FARBA))
            End If
            ' pri obluku dotycnica v jeho strede: proti hodinam, ak profil zacina v zaciatku obluka
            ' (MINISIPKA_Z_OBLUKU cez INTERPOLACIA_SMER_HOD_RUC hlasi MsgBox-om kazdy obluk, ktoreho
            ' START_P/END_P nesedia s jeho koncami, a kreslenie by sa nim pri kazdom prekresleni zastavilo)
            If P.POLE_OBJEKTOV(i).JE_K And P.POLE_OBJEKTOV(i).K.Polomer > 0 Then
                ' M is the point on the arc given by PARAMETER_C_CENTER_P; the tangent arrow is
                ' placed there.
                Dim M As B = PARAMETER_C_CENTER_P(P.POLE_OBJEKTOV(i).K)
                ' U is the angle from the arc centre to M. It gets -90 when the profile starts at
                ' the arc's end point (tolerance 0.001) and +90 otherwise. Example: centre (0, 0)
                ' and M (0, 5) give a radial angle of 90. Starting at the arc's start then gives U
                ' = 180, pointing along -X, which is counterclockwise travel at the top of the
                ' arc.
                Dim U As Double = uhol_vektora_v_rovine360(P.POLE_OBJEKTOV(i).K.X, P.POLE_OBJEKTOV(i).K.Y, M.X, M.Y) + IIf(BODY_POROVNAJ_CI_SU_V_TOLERNACII(P.POLE_OBJEKTOV(i).START_P, PARAMETER_C_END_P(P.POLE_OBJEKTOV(i).K), 0.001), -90, 90)
                ' T starts as a degenerate line at M only to obtain a USECKA; both of its ends are
                ' overwritten below.
                Dim T As USECKA = PRIAMKA_Z_DVOCH_BODOV(M, M)
                ' X2,Y2 is placed along U and X1,Y1 the same distance the opposite way, so T is
                ' centred on M and runs from X1 to X2 in direction U. MINISIPKA_Z_USECKY then
                ' builds a size 6 arrow from T.
                T.X2 = M.X + COS_ALFA_ZMENENY(U, 1) : T.Y2 = M.Y + SIN_ALFA_ZMENENY(U, 1)
                T.X1 = M.X - COS_ALFA_ZMENENY(U, 1) : T.Y1 = M.Y - SIN_ALFA_ZMENENY(U, 1)
                KRESLI_MINI_SIPKU(G, MINISIPKA_Z_USECKY(T, 6, P.POLE_OBJEKTOV(i).K.farba_ciary))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Free text at a model point, 3 px right and 12 px above it. Appending "" turns a Nothing text
    ''' into an empty string before DrawString.
    ''' </summary>
    Sub KRESLI_TEXT(ByVal G As Graphics, ByVal TEXT As String, ByVal P As B, ByVal FARBA As Color)
        Dim Q As PointF = BOD_NA_PANELI(P.X, P.Y)
        Using BR As New SolidBrush(FARBA)
            G.DrawString(TEXT & "", PISMO_VYKRESU, BR, Q.X + 3, Q.Y - 12)
        End Using
    End Sub

    ''' <summary>
    ''' Nahlad vysledku nastroja: vlastna farba prvku, inak oranzova.
    ''' </summary>
    Sub KRESLI_NAHLAD(ByVal G As Graphics, ByVal L As USECKA)
        ' Tool previews skip zero-length lines. A color with alpha 0, as Color.Empty has, is shown
        ' in DarkOrange. Widths below 1 are raised to 1 so the preview stays visible.
        If DLZKA_USECKY(L) = 0 Then Exit Sub
        If L.FARBA.A = 0 Then L.FARBA = Color.DarkOrange
        If L.Hrubka_Ciary < 1 Then L.Hrubka_Ciary = 1
        KRESLI_USECKU(G, L)
    End Sub

    ''' <summary>
    ''' Same defaults for arcs. A zero or negative radius is skipped before the style is touched.
    ''' </summary>
    Sub KRESLI_NAHLAD(ByVal G As Graphics, ByVal K As KRUH)
        If K.Polomer <= 0 Then Exit Sub
        If K.farba_ciary.A = 0 Then K.farba_ciary = Color.DarkOrange
        If K.hrubka_ciary < 1 Then K.hrubka_ciary = 1
        KRESLI_KRUH(G, K)
    End Sub

    ''' <summary>
    ''' Preview points are orange crosses with no label.
    ''' </summary>
    Sub KRESLI_NAHLAD(ByVal G As Graphics, ByVal P As B)
        KRESLI_BOD(G, P, Color.DarkOrange, False)
    End Sub

    ''' <summary>
    ''' Only the arc C of the interpolation result is previewed.
    ''' </summary>
    Sub KRESLI_NAHLAD(ByVal G As Graphics, ByVal X As OBLUK_INTERPOLACIA)
        KRESLI_NAHLAD(G, X.C)
    End Sub

    ''' <summary>
    ''' Array overloads skip a Nothing array and preview each element by the single-element rules.
    ''' </summary>
    Sub KRESLI_NAHLAD(ByVal G As Graphics, ByVal L() As USECKA)
        If L Is Nothing Then Exit Sub
        For i = 0 To L.Length - 1
            KRESLI_NAHLAD(G, L(i))
        Next
    End Sub

    Sub KRESLI_NAHLAD(ByVal G As Graphics, ByVal K() As KRUH)
        If K Is Nothing Then Exit Sub
        For i = 0 To K.Length - 1
            KRESLI_NAHLAD(G, K(i))
        Next
    End Sub

    Sub KRESLI_NAHLAD(ByVal G As Graphics, ByVal P() As B)
        If P Is Nothing Then Exit Sub
        For i = 0 To P.Length - 1
            KRESLI_NAHLAD(G, P(i))
        Next
    End Sub

    ''' <summary>
    ''' Profile element previews ignore their own styles and share one 1 px orange pen.
    ''' </summary>
    Sub KRESLI_NAHLAD(ByVal G As Graphics, ByVal X() As OBJEKTY_PROFILU)
        If X Is Nothing Then Exit Sub
        Using C As New Pen(Color.DarkOrange, 1)
            KRESLI_OBJEKTY_PROFILU(G, X, C)
        End Using
    End Sub

    ''' <summary>
    ''' Nahlad drah nastroja z dialogu operacie: drahy s nabehom, vybehom a spiralou.
    ''' </summary>
    Sub KRESLI_NAHLAD(ByVal G As Graphics, ByVal P() As UNIVERZALNY_PROFIL_STR)
        ' Each computed tool path goes through KRESLI_DRAHU, and all paths share one orange pen.
        If P Is Nothing Then Exit Sub
        Using C As New Pen(Color.DarkOrange, 1)
            For i = 0 To P.Length - 1
                KRESLI_DRAHU(G, P(i), C)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Draha nastroja perom C: najprv zarezanie po spirale (POLE_OBJEKTOV_OSTAVAJUCICH1 s klesajucim
    ''' Z, ktore vystup NC berie namiesto drahy, alebo ZAREZANIA_WAVE drazky wave) sirokou fialovou
    ''' ciarou pod drahou, potom nabeh, prvky drahy (pri drazke wave vlny a prejazdy z
    ''' POLE_OBJEKTOV_OSTAVAJUCICH1 namiesto osi drazky, ako ich pise vystup NC) a vybeh.
    ''' </summary>
    Sub KRESLI_DRAHU(ByVal G As Graphics, ByVal P As UNIVERZALNY_PROFIL_STR, ByVal C As Pen)
        ' The 3 px magenta layer appears only when at least one remaining element has a nonzero
        ' start or end Z, which marks a plunge. It is drawn first so the thin path lies on top of
        ' it.
        If P.POLE_OBJEKTOV_OSTAVAJUCICH1 IsNot Nothing AndAlso P.POLE_OBJEKTOV_OSTAVAJUCICH1.Any(Function(O) O.START_P_Z_VALUE <> 0 Or O.END_P_Z_VALUE <> 0) Then
            Using S As New Pen(Color.Magenta, 3)
                KRESLI_OBJEKTY_PROFILU(G, P.POLE_OBJEKTOV_OSTAVAJUCICH1, S)
            End Using
        End If
        ' drazka wave: DRAZKA_WAVE dava prvemu prvku vln ZAREZANIA_WAVE (bez zarezania prazdne)
        If P.POLE_OBJEKTOV_OSTAVAJUCICH1 IsNot Nothing AndAlso P.POLE_OBJEKTOV_OSTAVAJUCICH1.Length > 0 AndAlso P.POLE_OBJEKTOV_OSTAVAJUCICH1(0).ZAREZANIA_WAVE IsNot Nothing Then
            Using S As New Pen(Color.Magenta, 3)
                ' Every plunge entry of the first element is drawn with the same magenta pen.
                For Each Z In P.POLE_OBJEKTOV_OSTAVAJUCICH1(0).ZAREZANIA_WAVE : KRESLI_OBJEKTY_PROFILU(G, Z.POLE_OBJEKTOV_PROFILU, S) : Next
            End Using
            ' From here on, the element drawing below uses the remaining elements, the waves and
            ' passes, in place of POLE_OBJEKTOV.
            P.POLE_OBJEKTOV = P.POLE_OBJEKTOV_OSTAVAJUCICH1
        End If
        ' Drawing order is lead-in, path elements, then lead-out, all with the caller's pen.
        KRESLI_NABEH_VYBEH(G, P.NABEH, C)
        KRESLI_OBJEKTY_PROFILU(G, P.POLE_OBJEKTOV, C)
        KRESLI_NABEH_VYBEH(G, P.VYBEH, C)
    End Sub

    ''' <summary>
    ''' Nabeh (L_KOLME_PRIBLIZENIE, L_NABEH, obluk C) alebo vybeh (opacne); typ 2 ma iba L_NABEH.
    ''' </summary>
    Sub KRESLI_NABEH_VYBEH(ByVal G As Graphics, ByVal N As NABEH_VYBEH_STR, ByVal C As Pen)
        ' Each straight part is drawn only when it has length, so lead types that leave a part
        ' unset draw nothing for it.
        If DLZKA_USECKY(N.L_KOLME_PRIBLIZENIE) > 0 Then KRESLI_USECKU(G, N.L_KOLME_PRIBLIZENIE, C)
        If DLZKA_USECKY(N.L_NABEH) > 0 Then KRESLI_USECKU(G, N.L_NABEH, C)
        ' The arc is passed unchecked. KRESLI_KRUH draws nothing for a radius of zero or below,
        ' which covers leads without an arc.
        KRESLI_KRUH(G, N.C.C, C)
    End Sub

    ''' <summary>
    ''' Vybrany (zvoleny) prvok: siroka priesvitna modra stopa pod prvkom.
    ''' </summary>
    Function CERUZA_VYBERU() As Pen
        ' Alpha 110 of 255 and a 7 px width give a see-through band wider than the element, so the
        ' element stays visible through it. Round caps extend the band past the line ends.
        Dim C As New Pen(Color.FromArgb(110, Color.DodgerBlue), 7)
        C.StartCap = LineCap.Round
        C.EndCap = LineCap.Round
        Return C
    End Function

    Sub ZVYRAZNI(ByVal G As Graphics, ByVal L As USECKA)
        ' Each highlight creates and disposes its own selection pen and traces the element with
        ' the model transform.
        Using C As Pen = CERUZA_VYBERU()
            KRESLI_USECKU(G, L, C)
        End Using
    End Sub

    Sub ZVYRAZNI(ByVal G As Graphics, ByVal K As KRUH)
        Using C As Pen = CERUZA_VYBERU()
            KRESLI_KRUH(G, K, C)
        End Using
    End Sub

    Sub ZVYRAZNI(ByVal G As Graphics, ByVal P As B)
        Using C As Pen = CERUZA_VYBERU()
            ' A point is highlighted as a 5 px circle, because a point has no length for the band
            ' to follow.
            KRESLI_ZNACKU(G, P, C, 5)
        End Using
    End Sub

    ''' <summary>
    ''' Highlights every element of every profile in the array. Profiles whose element array is
    ''' Nothing draw nothing.
    ''' </summary>
    Sub ZVYRAZNI(ByVal G As Graphics, ByVal P() As UNIVERZALNY_PROFIL_STR)
        If P Is Nothing Then Exit Sub
        Using C As Pen = CERUZA_VYBERU()
            For i = 0 To P.Length - 1
                KRESLI_OBJEKTY_PROFILU(G, P(i).POLE_OBJEKTOV, C)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Obluk nastroja kreslenia kruznice tak, ako ho drzi model. PROCEDURA_VERIFIKACIE_2 uklada
    ''' START_UHOL ako 360 - uhol konca rozstupu (obluk tam konci); obluk modelu zacina v 360 -
    ''' START_UHOL a ide proti hodinam o rozstupovy_uhol (PARAMETER_C_START_P, BOD_NA_OBLUKU_ARC).
    ''' Zaporny rozstup upravi LEGITIMIZACIA_OBLUKU.
    ''' </summary>
    Function KRESLENY_OBLUK() As KRUH
        ' Takes the arc the circle tool is building and returns it in the form the model stores,
        ' for the preview.
        Dim K As KRUH = KRESLENIE_KRUZNICE_KRUZNICA
        ' A full circle has no start or end, so it is returned unchanged.
        If K.rozstupovy_uhol = 360 Then Return K
        ' The sweep is added to the stored start angle before wrapping.
        K.START_UHOL = K.START_UHOL + K.rozstupovy_uhol
        ' Floor wraps the angle into 0 up to below 360 and also handles negatives: 300 + 90 = 390
        ' gives 390 - 360 * 1 = 30, and -30 gives -30 - 360 * (-1) = 330.
        K.START_UHOL = K.START_UHOL - 360 * Math.Floor(K.START_UHOL / 360)
        ' The shifted arc goes through LEGITIMIZACIA_OBLUKU, and that result is what the preview
        ' draws.
        Return LEGITIMIZACIA_OBLUKU(K)
    End Function

    ''' <summary>
    ''' Prekresli Panel1 v aktualnom pohlade. Pri ULOZ_SUBOR_PROCEDURA kresli iba model do nahladu
    ''' ULOZ_SUBOR_BITMAPA (300 x 300) pre ukladany subor a panel necha tak.
    ''' </summary>
    Public Sub KRESLIC()
        ' Everything is drawn into an off-screen bitmap, which is then either copied onto Panel1
        ' or scaled into the save preview.
        Dim SIRKA As Integer = Panel1.Width
        Dim VYSKA As Integer = Panel1.Height
        ' A zero-width or zero-height panel has no pixels to draw into. The method leaves at once,
        ' so the tree rows are not rebuilt either.
        If SIRKA < 1 Or VYSKA < 1 Then Exit Sub

        ' The bitmap is kept between redraws and recreated only when the panel size changes. The
        ' old one is disposed first to release its GDI+ memory.
        If BITMAPA_PANELU Is Nothing OrElse BITMAPA_PANELU.Width <> SIRKA OrElse BITMAPA_PANELU.Height <> VYSKA Then
            If BITMAPA_PANELU IsNot Nothing Then BITMAPA_PANELU.Dispose()
            BITMAPA_PANELU = New Bitmap(SIRKA, VYSKA)
        End If

        ' The Graphics is disposed before the bitmap is copied anywhere.
        Using G As Graphics = Graphics.FromImage(BITMAPA_PANELU)
            ' SMOT sets the smoothing mode. The FARBA_POZADIA clear gives the panel and the save
            ' preview the same background.
            G.SmoothingMode = SMOT
            G.Clear(FARBA_POZADIA)

            ' With no view there is nothing for the transform to read, so only the cleared
            ' background is shown.
            If POHLAD IsNot Nothing AndAlso POHLAD.Length > 0 Then
                ' The grid is left out of the save preview, as are all the overlays below.
                If ULOZ_SUBOR_PROCEDURA = False And GRID_LOCKING = True Then KRESLI_GRID(G)
                ' The model layer is the only one drawn into the save preview.
                KRESLI_MODEL(G)
                If ULOZ_SUBOR_PROCEDURA = False Then
                    ' Call order sets the stacking: procedure paths, tool states, marks, snapped
                    ' objects, the grid crosshair, the instruction box, and finally the tree on
                    ' top at the left edge.
                    KRESLI_DRAHY_POSTUPU(G)
                    KRESLI_NASTROJE(G)
                    KRESLI_ZNACKY(G)
                    If OPERATOR_KRESLENIA_ZACHYTENYCH_OBJEKTOV Then KRESLI_ZACHYTENE_OBJEKTY(G)
                    If GRID_LOCKING = True Then KRESLI_ZAMERIAVAC_GRIDU(G)
                    KRESLI_INSTRUKCIE(G)
                    KRESLI_STROM(G)
                End If
            End If
        End Using

        ' In save mode the panel is not painted, so it keeps the image it last showed.
        If ULOZ_SUBOR_PROCEDURA = True Then
            ' nahlad do suboru: cely obraz panelu zmenseny do 300 x 300 so zachovanim pomeru strán
            If ULOZ_SUBOR_BITMAPA IsNot Nothing Then ULOZ_SUBOR_BITMAPA.Dispose()
            ' Any earlier preview is disposed before a new 300 x 300 one is made.
            ULOZ_SUBOR_BITMAPA = New Bitmap(300, 300)
            Using G As Graphics = Graphics.FromImage(ULOZ_SUBOR_BITMAPA)
                G.Clear(FARBA_POZADIA)
                ' The smaller of the two ratios keeps the whole panel inside 300 x 300 without
                ' distortion. Example: 800 x 600 gives min(0.375, 0.5) = 0.375, an image of 300 x
                ' 225 drawn at (0, 37) after integer division.
                Dim M As Double = Math.Min(300 / SIRKA, 300 / VYSKA)
                Dim W As Integer = CInt(SIRKA * M)
                Dim H As Integer = CInt(VYSKA * M)
                G.InterpolationMode = InterpolationMode.HighQualityBicubic
                G.DrawImage(BITMAPA_PANELU, (300 - W) \ 2, (300 - H) \ 2, W, H)
            End Using
            ' Leaves before the panel paint, so saving does not change what the panel shows.
            Exit Sub
        End If

        ' The finished frame reaches the panel in a single DrawImage rather than element by
        ' element.
        Using GP As Graphics = Panel1.CreateGraphics()
            GP.DrawImage(BITMAPA_PANELU, 0, 0)
        End Using
    End Sub

    ''' <summary>
    ''' Vrstvy modelu, ktore patria aj do nahladu ukladaneho suboru.
    ''' </summary>
    Sub KRESLI_MODEL(ByVal G As Graphics)
        ' polotovary
        If POLOTOVAR IsNot Nothing Then
            ' Blanks are drawn as brown dashed outlines from their four transformed edges; edges
            ' of zero length are skipped.
            Using C As New Pen(Color.SaddleBrown, 1)
                C.DashStyle = DashStyle.Dash
                For i = 0 To POLOTOVAR.Length - 1
                    With POLOTOVAR(i).VYSTUPNE_PARAMETRE_POLOTOVARU
                        If DLZKA_USECKY(.LINE_A_TRANS) > 0 Then KRESLI_USECKU(G, .LINE_A_TRANS, C)
                        If DLZKA_USECKY(.LINE_B_TRANS) > 0 Then KRESLI_USECKU(G, .LINE_B_TRANS, C)
                        If DLZKA_USECKY(.LINE_C_TRANS) > 0 Then KRESLI_USECKU(G, .LINE_C_TRANS, C)
                        If DLZKA_USECKY(.LINE_D_TRANS) > 0 Then KRESLI_USECKU(G, .LINE_D_TRANS, C)
                    End With
                Next
            End Using
        End If

        ' geometria: obluky, usecky, body vo vlastnej farbe, hrubke a type ciary
        If KRUZNICA IsNot Nothing Then
            ' Arcs use their own style. An anchored arc also gets the red anchor icon, with its
            ' top-left corner at the arc centre.
            For i = 0 To KRUZNICA.Length - 1
                KRESLI_KRUH(G, KRUZNICA(i))
                If KRUZNICA(i).KOTVA And IKONA_CERVENA_KOTVA_KRUH IsNot Nothing Then G.DrawImage(IKONA_CERVENA_KOTVA_KRUH, BOD_NA_PANELI(KRUZNICA(i).X, KRUZNICA(i).Y))
            Next
        End If
        If PRIAMKA IsNot Nothing Then
            For i = 0 To PRIAMKA.Length - 1
                KRESLI_USECKU(G, PRIAMKA(i))
                ' A line's anchor icon sits at its first end, X1,Y1.
                If PRIAMKA(i).KOTVA And IKONA_CERVENA_KOTVA_PRIAMKA IsNot Nothing Then G.DrawImage(IKONA_CERVENA_KOTVA_PRIAMKA, BOD_NA_PANELI(PRIAMKA(i).X1, PRIAMKA(i).Y1))
            Next
        End If
        If BOD IsNot Nothing Then
            For i = 0 To BOD.Length - 1
                ' Model points are drawn in their own color without their label.
                KRESLI_BOD(G, BOD(i), BOD(i).FARBA, False)
                If BOD(i).KOTVA And IKONA_CERVENA_KOTVA_BOD IsNot Nothing Then G.DrawImage(IKONA_CERVENA_KOTVA_BOD, BOD_NA_PANELI(BOD(i).X, BOD(i).Y))
            Next
        End If

        ' profily so smerom prvkov
        If UNIVERZALNY_PROFIL IsNot Nothing Then
            ' Each profile is drawn with its direction arrows by KRESLI_PROFIL.
            For i = 0 To UNIVERZALNY_PROFIL.Length - 1
                KRESLI_PROFIL(G, UNIVERZALNY_PROFIL(i))
            Next
        End If

        ' nulove body: os X k bodu SMER (cervena), os Y kolmo (zelena), 30 px
        If NULOVY_BOD IsNot Nothing Then
            For i = 0 To NULOVY_BOD.Length - 1
                ' Each zero point draws its two axes, its origin circle and its name.
                KRESLI_NULOVY_BOD(G, NULOVY_BOD(i).POCIATOK, NULOVY_BOD(i).SMER, NULOVY_BOD(i).NAZOV)
            Next
        End If

        ' koty
        If KOTA IsNot Nothing Then
            ' One dimension record can set several type flags. Each flag that is set draws its
            ' graphics, and a record with none set draws nothing.
            For i = 0 To KOTA.Length - 1
                If KOTA(i).DVA_BODY_KOTA_JE Then KRESLI_KOTU(G, KOTA(i).DVA_BODY_KOTA.GRAFIKA)
                If KOTA(i).PRIAMKA_KOTA_JE Then KRESLI_KOTU(G, KOTA(i).PRIAMKA_KOTA.GRAFIKA)
                If KOTA(i).UHLOVA_DVE_PRIAMKY_KOTA_JE Then KRESLI_KOTU(G, KOTA(i).UHLOVA_DVE_PRIAMKY_KOTA.GRAFIKA)
                If KOTA(i).OBLUKOVA_UHLOVA_KOTA_JE Then KRESLI_KOTU(G, KOTA(i).OBLUKOVA_UHLOVA_KOTA.GRAFIKA)
                If KOTA(i).POLOMEROVA_KOTA_JE Then KRESLI_KOTU(G, KOTA(i).POLOMEROVA_KOTA.GRAFIKA)
                If KOTA(i).PRIEMEROVA_KOTA_JE Then KRESLI_KOTU(G, KOTA(i).PRIEMEROVA_KOTA.GRAFIKA)
                If KOTA(i).DVE_SUSTREDNE_K_KOTA_JE Then KRESLI_KOTU(G, KOTA(i).DVE_SUSTREDNE_K_KOTA.GRAFIKA)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Drahy aktualneho obrabacieho postupu (zvoleneho vo formulari postupu); do nahladu
    ''' ukladaneho suboru nepatria, lebo zavisia od otvoreneho formulara.
    ''' </summary>
    Sub KRESLI_DRAHY_POSTUPU(ByVal G As Graphics)
        ' Paths appear only while the procedure form is open and procedures exist; And evaluates
        ' both tests.
        If FORMULAR_POSTUP And POSTUP IsNot Nothing Then
            Dim I_P As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' SelectedIndex is -1 when nothing is selected, and it is checked against the
            ' procedure count before use.
            If I_P >= 0 And I_P < POSTUP.Length Then
                If POSTUP(I_P).OPERACIE_FREZA IsNot Nothing Then
                    ' All operations of the selected procedure share one 1 px blue pen. Profiles
                    ' are drawn as full tool paths and hole points as 4 px circles.
                    Using C As New Pen(Color.Blue, 1)
                        For j = 0 To POSTUP(I_P).OPERACIE_FREZA.Length - 1
                            With POSTUP(I_P).OPERACIE_FREZA(j)
                                If .PROFILY IsNot Nothing Then
                                    For k = 0 To .PROFILY.Length - 1
                                        KRESLI_DRAHU(G, .PROFILY(k), C)
                                    Next
                                End If
                                If .BODY IsNot Nothing Then
                                    For k = 0 To .BODY.Length - 1
                                        KRESLI_ZNACKU(G, .BODY(k), C, 4)
                                    Next
                                End If
                            End With
                        Next
                    End Using
                End If
            End If
        End If
    End Sub

    Sub KRESLI_NULOVY_BOD(ByVal G As Graphics, ByVal POCIATOK As B, ByVal SMER As B, ByVal NAZOV As String)
        ' Both points are transformed first, so the axes follow the view's scale and rotation on
        ' screen.
        Dim P0 As PointF = BOD_NA_PANELI(POCIATOK.X, POCIATOK.Y)
        Dim P1 As PointF = BOD_NA_PANELI(SMER.X, SMER.Y)
        Dim DX As Double = P1.X - P0.X
        Dim DY As Double = P1.Y - P0.Y
        Dim D As Double = Math.Sqrt(DX * DX + DY * DY)
        ' If the origin and direction points fall on the same pixel there is no direction, so the
        ' X axis falls back to screen right.
        If D = 0 Then DX = 1 : DY = 0 : D = 1
        ' The screen direction is scaled to 30 px. Example: P0 (100, 100) and P1 (160, 180) give
        ' DX 60, DY 80 and D 100. The red axis then ends at (118, 124) and the green one at (124,
        ' 82).
        DX = DX / D * 30
        DY = DY / D * 30
        Using C As New Pen(Color.Red, 2)
            ' The arrow cap is set once and kept when the same pen is recolored green for the
            ' second axis.
            C.CustomEndCap = New AdjustableArrowCap(3, 4)
            G.DrawLine(C, P0.X, P0.Y, CSng(P0.X + DX), CSng(P0.Y + DY))
            C.Color = Color.Green
            ' na obrazovke (Y nadol) je otocenie o 90 st. proti hodinam (DY, -DX)
            G.DrawLine(C, P0.X, P0.Y, CSng(P0.X + DY), CSng(P0.Y - DX))
        End Using
        Using C As New Pen(Color.Black, 1)
            ' A 6 px black circle marks the origin.
            G.DrawEllipse(C, P0.X - 3, P0.Y - 3, 6, 6)
        End Using
        ' The name is drawn 4 px right of and below the origin; appending "" guards against
        ' Nothing.
        G.DrawString(NAZOV & "", PISMO_VYKRESU, Brushes.Black, P0.X + 4, P0.Y + 4)
    End Sub

#End Region

#Region "Koty"

    ''' <summary>
    ''' Dimension lines are 1 px in their own color and skipped at zero length.
    ''' </summary>
    Sub KRESLI_CIARU_KOTY(ByVal G As Graphics, ByVal L As USECKA)
        If DLZKA_USECKY(L) = 0 Then Exit Sub
        Using C As New Pen(L.FARBA, 1)
            KRESLI_USECKU(G, L, C)
        End Using
    End Sub

    ''' <summary>
    ''' Dimension arcs are 1 px in their own color; KRESLI_KRUH skips an arc with no radius.
    ''' </summary>
    Sub KRESLI_CIARU_KOTY(ByVal G As Graphics, ByVal K As KRUH)
        Using C As New Pen(K.farba_ciary, 1)
            KRESLI_KRUH(G, K, C)
        End Using
    End Sub

    ''' <summary>
    ''' Hrot sipky je na zaciatku vektora sipky, sipka ukazuje pozdlz neho.
    ''' </summary>
    Sub KRESLI_SIPKU_KOTY(ByVal G As Graphics, ByVal V As USECKA)
        ' Unlike KRESLI_SIPKU, the head goes at X1,Y1 and no shaft is drawn.
        If DLZKA_USECKY(V) = 0 Then Exit Sub
        KRESLI_MINI_SIPKU(G, SIPKA_KOTA(V, VELKOST_SIPKY_KOTY, V.FARBA, PARAMETER_L_X1Y1(V)))
    End Sub

    ''' <summary>
    ''' Values sit 2 px right of and 13 px above their placement point.
    ''' </summary>
    Sub KRESLI_HODNOTU_KOTY(ByVal G As Graphics, ByVal TEXT As String, ByVal P As B, ByVal FARBA As Color)
        Dim Q As PointF = BOD_NA_PANELI(P.X, P.Y)
        Using BR As New SolidBrush(FARBA)
            G.DrawString(TEXT, PISMO_VYKRESU, BR, Q.X + 2, Q.Y - 13)
        End Using
    End Sub

    ''' <summary>
    ''' A dimension with a zero-length main line is skipped entirely. Otherwise it draws two
    ''' extension lines, the main line, two heads and the value to three decimals, so 12.5 shows as
    ''' 12.500 with the system separators.
    ''' </summary>
    Sub KRESLI_KOTU(ByVal G As Graphics, ByVal X As GRAFIKA_KOTY_DVA_BODY)
        If DLZKA_USECKY(X.KOTA) = 0 Then Exit Sub
        KRESLI_CIARU_KOTY(G, X.USECKA1) : KRESLI_CIARU_KOTY(G, X.USECKA2) : KRESLI_CIARU_KOTY(G, X.KOTA)
        KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY1) : KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY2)
        KRESLI_HODNOTU_KOTY(G, FormatNumber(X.HODNOTA, 3), X.BOD_UMIESTNENIA_KOTY, X.KOTA.FARBA)
    End Sub

    ''' <summary>
    ''' Same parts as the two-point dimension, measuring a single line.
    ''' </summary>
    Sub KRESLI_KOTU(ByVal G As Graphics, ByVal X As GRAFIKA_KOTY_PRIAMKOVEJ)
        If DLZKA_USECKY(X.KOTA) = 0 Then Exit Sub
        KRESLI_CIARU_KOTY(G, X.USECKA1) : KRESLI_CIARU_KOTY(G, X.USECKA2) : KRESLI_CIARU_KOTY(G, X.KOTA)
        KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY1) : KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY2)
        KRESLI_HODNOTU_KOTY(G, FormatNumber(X.HODNOTA, 3), X.BOD_UMIESTNENIA_KOTY, X.KOTA.FARBA)
    End Sub

    Sub KRESLI_KOTU(ByVal G As Graphics, ByVal X As GRAFIKA_KOTY_OBLUKOVEJ)
        ' Angular dimension on an arc, guarded by the arc radius. The value gets a degree sign and
        ' is drawn in the arc's color.
        If X.KOTA.Polomer <= 0 Then Exit Sub
        KRESLI_CIARU_KOTY(G, X.USECKA1) : KRESLI_CIARU_KOTY(G, X.USECKA2) : KRESLI_CIARU_KOTY(G, X.KOTA)
        KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY1) : KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY2)
        KRESLI_HODNOTU_KOTY(G, FormatNumber(X.HODNOTA, 3) & "°", X.BOD_UMIESTNENIA_KOTY, X.KOTA.farba_ciary)
    End Sub

    Sub KRESLI_KOTU(ByVal G As Graphics, ByVal X As GRAFIKA_KOTY_POLOMEROVEJ)
        ' Radius dimension: one leader line, an arc only when it has a radius, one head and an R
        ' prefix.
        If DLZKA_USECKY(X.USECKA1) = 0 Then Exit Sub
        KRESLI_CIARU_KOTY(G, X.USECKA1)
        If X.KOTA.Polomer > 0 Then KRESLI_CIARU_KOTY(G, X.KOTA)
        KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY1)
        KRESLI_HODNOTU_KOTY(G, "R" & FormatNumber(X.HODNOTA, 3), X.BOD_UMIESTNENIA_KOTY, X.USECKA1.FARBA)
    End Sub

    Sub KRESLI_KOTU(ByVal G As Graphics, ByVal X As GRAFIKA_KOTY_PRIEMEROVEJ)
        ' Diameter dimension: one line, an arc only when it has a radius, heads at both ends and a
        ' Ø prefix.
        If DLZKA_USECKY(X.USECKA1) = 0 Then Exit Sub
        KRESLI_CIARU_KOTY(G, X.USECKA1)
        If X.KOTA.Polomer > 0 Then KRESLI_CIARU_KOTY(G, X.KOTA)
        KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY1) : KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY2)
        KRESLI_HODNOTU_KOTY(G, "Ø" & FormatNumber(X.HODNOTA, 3), X.BOD_UMIESTNENIA_KOTY, X.USECKA1.FARBA)
    End Sub

    Sub KRESLI_KOTU(ByVal G As Graphics, ByVal X As GRAFIKA_KOTY_DVE_K_SUSTREDNE)
        ' Distance between concentric circles: the main line, up to two arcs and two heads.
        If DLZKA_USECKY(X.KOTA) = 0 Then Exit Sub
        KRESLI_CIARU_KOTY(G, X.KOTA)
        If X.OBLUK_KOTA1.Polomer > 0 Then KRESLI_CIARU_KOTY(G, X.OBLUK_KOTA1)
        If X.OBLUK_KOTA2.Polomer > 0 Then KRESLI_CIARU_KOTY(G, X.OBLUK_KOTA2)
        KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY1) : KRESLI_SIPKU_KOTY(G, X.VEKTOR_SIPKY2)
        KRESLI_HODNOTU_KOTY(G, FormatNumber(X.HODNOTA, 3), X.BOD_UMIESTNENIA_KOTY, X.KOTA.FARBA)
    End Sub

#End Region

#Region "Nahlady nastrojov, znacky, zachytene objekty, grid, instrukcie"

    ''' <summary>
    ''' Stav rozpracovaneho nastroja: co jeho stavove premenne drzia pre nahlad.
    ''' </summary>
    Sub KRESLI_NASTROJE(ByVal G As Graphics)

        ' vybrane prvky (selektovanie mysou, aj s CTRL)
        KRESLI_SELEKTOVANE(G, SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU)
        ' Both mouse selection sets are highlighted, the plain one and the one built with CTRL.
        KRESLI_SELEKTOVANE(G, SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL)

        ' prvok otvoreny zo stromu v nastaveni
        If TREENODE_VYBRANY_RVOK_JUMPER Then
            ' The element index comes from the index label of whichever settings form is open,
            ' converted with CInt.
            If FORMULAR_BOD_SETTING_ZOBRAZENY Then ZVYRAZNI(G, BOD(CInt(Form_bod_setting.Label_INDEX.Text)))
            If FORMULAR_USECKA_SETTING_ZOBRAZENY Then ZVYRAZNI(G, PRIAMKA(CInt(Form_usecka_seting.label_index.Text)))
            If FORMULAR_KRUZNICA_SETTING_ZOBRAZENY Then ZVYRAZNI(G, KRUZNICA(CInt(Form_kruznica_setting.label_index.Text)))
        End If

        ' kota zvolena v parametroch kot
        If FORMULAR_PARAMETRE_KOT And KOTA IsNot Nothing Then
            ' The list selection must fall inside the dimension array. Each type flag that is set
            ' highlights the elements that dimension measures.
            Dim J As Integer = Form_PARAMETRE_KOT.ListBox_KOTY.SelectedIndex
            If J >= 0 And J < KOTA.Length Then
                If KOTA(J).PRIAMKA_KOTA_JE Then ZVYRAZNI(G, KOTA(J).PRIAMKA_KOTA.PRIMARNA_L)
                If KOTA(J).POLOMEROVA_KOTA_JE Then ZVYRAZNI(G, KOTA(J).POLOMEROVA_KOTA.K)
                If KOTA(J).PRIEMEROVA_KOTA_JE Then ZVYRAZNI(G, KOTA(J).PRIEMEROVA_KOTA.K)
                ' In a single-line If the statements after the colon also belong to the If, so
                ' both points are highlighted only for a two-point dimension.
                If KOTA(J).DVA_BODY_KOTA_JE Then ZVYRAZNI(G, KOTA(J).DVA_BODY_KOTA.PRIMARNY_P) : ZVYRAZNI(G, KOTA(J).DVA_BODY_KOTA.SEKUNDARNY_P)
                If KOTA(J).OBLUKOVA_UHLOVA_KOTA_JE Then ZVYRAZNI(G, KOTA(J).OBLUKOVA_UHLOVA_KOTA.KRUZNICA)
                If KOTA(J).UHLOVA_DVE_PRIAMKY_KOTA_JE Then ZVYRAZNI(G, KOTA(J).UHLOVA_DVE_PRIAMKY_KOTA.PRIMARNA_L) : ZVYRAZNI(G, KOTA(J).UHLOVA_DVE_PRIAMKY_KOTA.SEKUNDARNA_L)
                If KOTA(J).DVE_SUSTREDNE_K_KOTA_JE Then ZVYRAZNI(G, KOTA(J).DVE_SUSTREDNE_K_KOTA.PRIMARNA_K) : ZVYRAZNI(G, KOTA(J).DVE_SUSTREDNE_K_KOTA.SEKUNDARNA_K)
            End If
        End If

        ' priesecniky posledneho strihania, kym je strihanie zapnute
        If STRIHANIE_PRVKOV Then
            ' Intersections from the last trim are shown as orange preview points.
            KRESLI_NAHLAD(G, STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_PRIAMKA)
            KRESLI_NAHLAD(G, STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_KRUZNICA)
        End If

        ' rozpracovany retazec useciek v style referencnej ciary
        If KRESLENIE_USECKY_NX And KRESLENIE_USECKY_NX_POLE IsNot Nothing Then
            ' The unfinished chain is drawn with the pen of REFERENCNA_CIARA, not in preview
            ' orange.
            Using C As Pen = CERUZA_CIARY(REFERENCNA_CIARA.FARBA, REFERENCNA_CIARA.HRUBKA, REFERENCNA_CIARA.STYL)
                For i = 0 To KRESLENIE_USECKY_NX_POLE.Length - 1
                    KRESLI_USECKU(G, KRESLENIE_USECKY_NX_POLE(i), C)
                Next
            End Using
        End If

        ' kreslenie obluka: stred, polomer a rozpracovany obluk
        If KRESLENIE_KRUZNICE And FAZA_KRESLENIA_KRUZNICE(0) Then
            ' After the first click a gray dashed radius line is shown. After the second click the
            ' angle line is shown as well.
            Using C As New Pen(Color.Gray, 1)
                C.DashStyle = DashStyle.Dash
                KRESLI_USECKU(G, KRESLENIE_KRUZNICE_POLOMER_USECKA, C)
                If KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 2 Then KRESLI_USECKU(G, KRESLENIE_KRUZNICE_UHOL, C)
            End Using
            ' The arc under construction is converted by KRESLENY_OBLUK before its preview.
            KRESLI_NAHLAD(G, KRESLENY_OBLUK())
        End If

        ' n-uholnik
        If FORMULAR_N_UHOLNIK Then
            ' The polygon result is previewed, and its centre only once it is defined.
            KRESLI_NAHLAD(G, FORMULAR_N_UHOLNIK_OBJEKT)
            If FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY Then KRESLI_NAHLAD(G, FORMULAR_N_UHOLNIK_STRED_BOD)
        End If

        ' zrkadlenie: os, vstupy, vysledky
        If ZRKADLENIE_PRVKOV Then
            With ZRKADLENIE_PRVKOV_UDALOST
                ' FAZA 1 or more means the mirror axis exists. Input elements are highlighted and
                ' mirrored results previewed in orange.
                If .FAZA >= 1 Then
                    Using C As New Pen(Color.Red, 1)
                        C.DashStyle = DashStyle.DashDot
                        KRESLI_USECKU(G, .OSA_ZRKADLENIA, C)
                    End Using
                End If
                If .VSTUPNE_BODY_ZRKADLENIA IsNot Nothing Then
                    For i = 0 To .VSTUPNE_BODY_ZRKADLENIA.Length - 1 : ZVYRAZNI(G, .VSTUPNE_BODY_ZRKADLENIA(i).POINT) : Next
                End If
                If .VSTUPNE_PRIAMKY_ZRKADLENIA IsNot Nothing Then
                    For i = 0 To .VSTUPNE_PRIAMKY_ZRKADLENIA.Length - 1 : ZVYRAZNI(G, .VSTUPNE_PRIAMKY_ZRKADLENIA(i).PRIAMKA) : Next
                End If
                If .VSTUPNE_KRUZNICE_ZRKADLENIA IsNot Nothing Then
                    For i = 0 To .VSTUPNE_KRUZNICE_ZRKADLENIA.Length - 1 : ZVYRAZNI(G, .VSTUPNE_KRUZNICE_ZRKADLENIA(i).KRUZNICA) : Next
                End If
                KRESLI_NAHLAD(G, .VYSLEDOK_ZRKADLENIA_BOD)
                KRESLI_NAHLAD(G, .VYSLEDOK_ZRKADLENIA_PRIAMKA)
                KRESLI_NAHLAD(G, .VYSLEDOK_ZRKADLENIA_KRUZNICA)
            End With
        End If

        ' linearne a kruhove pole
        If LINEARNE_POLE Then
            With LINEARNE_POLE_UDALOST
                ' The direction vector is highlighted once defined; inputs and results follow the
                ' same pattern as mirroring.
                If .SMEROVY_VEKTOR_DEFINOVANY Then ZVYRAZNI(G, .VEKTOR_POLA)
                If .VSTUPNE_BODY_LINEARNEHO_POLA IsNot Nothing Then
                    For i = 0 To .VSTUPNE_BODY_LINEARNEHO_POLA.Length - 1 : ZVYRAZNI(G, .VSTUPNE_BODY_LINEARNEHO_POLA(i).POINT) : Next
                End If
                If .VSTUPNE_PRIAMKY_LINEARNEHO_POLA IsNot Nothing Then
                    For i = 0 To .VSTUPNE_PRIAMKY_LINEARNEHO_POLA.Length - 1 : ZVYRAZNI(G, .VSTUPNE_PRIAMKY_LINEARNEHO_POLA(i).PRIAMKA) : Next
                End If
                If .VSTUPNE_KRUZNICE_LINEARNEHO_POLA IsNot Nothing Then
                    For i = 0 To .VSTUPNE_KRUZNICE_LINEARNEHO_POLA.Length - 1 : ZVYRAZNI(G, .VSTUPNE_KRUZNICE_LINEARNEHO_POLA(i).KRUZNICA) : Next
                End If
                KRESLI_NAHLAD(G, .VYSLEDOK_LINEARNEHO_POLA_BOD)
                KRESLI_NAHLAD(G, .VYSLEDOK_LINEARNEHO_POLA_PRIAMKA)
                KRESLI_NAHLAD(G, .VYSLEDOK_LINEARNEHO_POLA_KRUZNICA)
            End With
        End If
        If KRUHOVE_POLE Then
            With KRUHOVE_POLE_UDALOST
                If .KRUZNICA_DEFINOVANA Then ZVYRAZNI(G, .KRUZNICA_POLA)
                If .VSTUPNE_BODY_KRUHOVEHO_POLA IsNot Nothing Then
                    For i = 0 To .VSTUPNE_BODY_KRUHOVEHO_POLA.Length - 1 : ZVYRAZNI(G, .VSTUPNE_BODY_KRUHOVEHO_POLA(i).POINT) : Next
                End If
                If .VSTUPNE_PRIAMKY_KRUHOVEHO_POLA IsNot Nothing Then
                    For i = 0 To .VSTUPNE_PRIAMKY_KRUHOVEHO_POLA.Length - 1 : ZVYRAZNI(G, .VSTUPNE_PRIAMKY_KRUHOVEHO_POLA(i).PRIAMKA) : Next
                End If
                If .VSTUPNE_KRUZNICE_KRUHOVEHO_POLA IsNot Nothing Then
                    For i = 0 To .VSTUPNE_KRUZNICE_KRUHOVEHO_POLA.Length - 1 : ZVYRAZNI(G, .VSTUPNE_KRUZNICE_KRUHOVEHO_POLA(i).KRUZNICA) : Next
                End If
                KRESLI_NAHLAD(G, .VYSLEDOK_KRUHOVEHO_POLA_BOD)
                KRESLI_NAHLAD(G, .VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA)
                KRESLI_NAHLAD(G, .VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA)
            End With
        End If

        ' zaoblenia a zrazenie hrany: vybrane vstupy, vo faze 2 vysledok
        If ZAOBLENIE_HRANY Then
            With ZAOBLENIE_HRANY_UDALOST
                ' Phase 1 highlights the first line. Phase 2 adds the second line and previews the
                ' trimmed lines and the fillet arc.
                If .FAZA >= 1 Then ZVYRAZNI(G, .P1_VSTUP.PRIAMKA)
                If .FAZA >= 2 Then
                    ZVYRAZNI(G, .P2_VSTUP.PRIAMKA)
                    KRESLI_NAHLAD(G, .P1_VYSTUP) : KRESLI_NAHLAD(G, .P2_VYSTUP) : KRESLI_NAHLAD(G, .C_VYSTUP)
                End If
            End With
        End If
        If ZAOBLENIE_HRANY_P_K Then
            With ZAOBLENIE_HRANY_P_K_UDALOST
                ' For a line-arc fillet the arc is picked in phase 1 and the line in phase 2.
                If .FAZA >= 1 Then ZVYRAZNI(G, .C1_VSTUP.KRUZNICA)
                If .FAZA >= 2 Then
                    ZVYRAZNI(G, .P1_VSTUP.PRIAMKA)
                    ' Only the fillet chosen in the list box is previewed, and only when
                    ' VERIFIKATOR marks it valid.
                    If ZAOBLENIE_PRIAMKA_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.VERIFIKATOR Then KRESLI_NAHLAD(G, ZAOBLENIE_PRIAMKA_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.K)
                End If
            End With
        End If
        If ZAOBLENIE_HRANY_K_K Then
            With ZAOBLENIE_HRANY_K_K_UDALOST
                If .FAZA >= 1 Then ZVYRAZNI(G, .C1_VSTUP.KRUZNICA)
                If .FAZA >= 2 Then
                    ZVYRAZNI(G, .C2_VSTUP.KRUZNICA)
                    If ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.VERIFIKATOR Then KRESLI_NAHLAD(G, ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.K)
                End If
            End With
        End If
        If ZRAZENIE_HRANY Then
            With ZRAZENIE_HRANY_UDALOST
                If .FAZA >= 1 Then ZVYRAZNI(G, .P1_VSTUP.PRIAMKA)
                If .FAZA >= 2 Then
                    ZVYRAZNI(G, .P2_VSTUP.PRIAMKA)
                    ' In phase 2 the chamfer preview shows both trimmed lines and the chamfer
                    ' line.
                    KRESLI_NAHLAD(G, .P1_VYSTUP) : KRESLI_NAHLAD(G, .P2_VYSTUP) : KRESLI_NAHLAD(G, .P3_VYSTUP)
                End If
            End With
        End If

        ' kolmica na priamku
        If KOLMICA_NA_PRIAMKU Then
            If KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU_SELEKTOVANA Then
                ' The perpendicular result is previewed only after its base line has been
                ' selected.
                ZVYRAZNI(G, KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU)
                KRESLI_NAHLAD(G, KOLMICA_VYSLEDOK)
            End If
            If KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD_SELEKTOVNY Then ZVYRAZNI(G, KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD)
        End If

        ' posunutie a zmena mierky
        If FORMULAR_POSUNUTIE Then
            If FORMULAR_POSUNUTIE_POCIATOK_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_POSUNUTIE_POCIATOK)
            If FORMULAR_POSUNUTIE_CIEL_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_POSUNUTIE_CIEL)
            ' An arrow from origin to target shows the move once both points are set.
            If FORMULAR_POSUNUTIE_POCIATOK_DEFINOVANY And FORMULAR_POSUNUTIE_CIEL_DEFINOVANY Then KRESLI_SIPKU(G, PRIAMKA_Z_DVOCH_BODOV(FORMULAR_POSUNUTIE_POCIATOK, FORMULAR_POSUNUTIE_CIEL), Color.Red)
            KRESLI_NAHLAD(G, FORMULAR_POSUNUTIE_VYSTUP_BOD)
            KRESLI_NAHLAD(G, FORMULAR_POSUNUTIE_VYSTUP_USECKA)
            KRESLI_NAHLAD(G, FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA)
        End If
        If FORMULAR_ZMENA_MIERKY Then
            ' The scale origin is highlighted and the scaled results are previewed.
            If FORMULAR_ZMENA_MIERKY_POCIATOK_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_ZMENA_MIERKY_POCIATOK)
            KRESLI_NAHLAD(G, FORMULAR_ZMENA_MIERKY_VYSTUP_BOD)
            KRESLI_NAHLAD(G, FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA)
            KRESLI_NAHLAD(G, FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA)
        End If

        ' grid, riadky, napojenie, spirala, zarezania, wave
        If FORMULAR_GRID_SETTING Then
            ' Grid preview lines, plus the grid base point once defined.
            KRESLI_NAHLAD(G, FORMULAR_GRID_GRID_NAHLAD)
            If FORMULAR_GRID_SETTING_BOD_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_GRID_SETTING_BOD)
        End If
        If FORMULAR_RIADKY_MEDZI_USECKAMI Then
            If FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_1 IsNot Nothing Then
                For i = 0 To FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_1.Length - 1 : ZVYRAZNI(G, FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_1(i)) : Next
            End If
            If FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_2 IsNot Nothing Then
                For i = 0 To FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_2.Length - 1 : ZVYRAZNI(G, FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_2(i)) : Next
            End If
            ' Both chains of lines are highlighted and the rows between them are previewed.
            KRESLI_NAHLAD(G, FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP)
        End If
        If FORMULAR_DVA_RIADKY_NAPOJENIE And FORMULAR_DVA_RIADKY_NAPOJENIE_ZOBRAZENY Then
            If FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINOVANA Then ZVYRAZNI(G, FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1)
            If FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA Then ZVYRAZNI(G, FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2)
            ' Join results appear only when LEGITIMITA_VYSLEDKU holds. A straight join draws its
            ' line and a smooth join its arc.
            If FORMULAR_DVA_RIADKY_NAPOJENIE_VYSTUP.LEGITIMITA_VYSLEDKU Then
                With FORMULAR_DVA_RIADKY_NAPOJENIE_VYSTUP
                    KRESLI_NAHLAD(G, .UPRAVENA_L1) : KRESLI_NAHLAD(G, .UPRAVENA_L2)
                    If .NAPOJENIE_JE_NA_PRIAMO Then KRESLI_NAHLAD(G, .NAPOJENIE_USECKA)
                    If .NAPOJENIE_JE_PLYNULE Then KRESLI_NAHLAD(G, .NAPOJENIE_KRUZNICA)
                End With
            End If
        End If
        If FORMULAR_SPIRALA Then
            If FORMULAR_SPIRALA_START_BOD_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_SPIRALA_START_BOD)
            ' Spiral: the start point is highlighted and the generated elements are previewed.
            KRESLI_NAHLAD(G, FORMULAR_SPIRALA_VYSTUP.OBJEKTY)
        End If
        If FORMULAR_ZAREZANIE_PO_SROBOVICI Then
            If FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_ZAREZANIE_PO_SROBOVICI_STRED_BOD)
            KRESLI_NAHLAD(G, FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP)
        End If
        If FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST Then
            If FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU)
            KRESLI_NAHLAD(G, FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_VYSTUP.POLE_OBJEKTOV_PROFILU)
        End If
        If FORMULAR_OBJEKT_WAVE Then
            If FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA Then ZVYRAZNI(G, FORMULAR_OBJEKT_WAVE_VSTUPNA_L)
            KRESLI_NAHLAD(G, FORMULAR_OBJEKT_WAVE_VYSTUP.POLE_OBJEKTOV)
        End If

        ' obluky z dialogov
        If FORMULAR_KRUZNICA_PRIAMKOV And FORMULAR_KRUZNICA_PRIAMKOV_USECKA_DEFINOVANA Then
            ' The arc built from a line is previewed only after that line is defined.
            ZVYRAZNI(G, FORMULAR_KRUZNICA_PRIAMKOV_USECKA)
            KRESLI_NAHLAD(G, FORMULAR_KRUZNICA_PRIAMKOV_VYSLEDOK)
        End If
        If FORMULAR_C_START_BODOM_A_STREDOM Then KRESLI_NAHLAD(G, FORMULAR_C_START_BODOM_A_STREDOM_VYSLEDOK)
        If FORMULAR_C_TROMA_BODMI_NA_OBLUKU Then
            If FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD)
            If FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD)
            If FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD)
            ' A three-point arc is previewed only when its result is valid.
            If FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK.LEGITIMITA Then KRESLI_NAHLAD(G, FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK.K)
        End If
        If FORMULAR_OBLUK_DO_BODU Then
            If FORMULAR_OBLUK_DO_BODU_OBLUK_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_OBLUK_DO_BODU_OBLUK)
            If FORMULAR_OBLUK_DO_BODU_START_BOD_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_OBLUK_DO_BODU_START_BOD)
            If FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_OBLUK_DO_BODU_CIELOVY_BOD)
            If FORMULAR_OBLUK_DO_BODU_VYSTUP_LEGITIMNY Then KRESLI_NAHLAD(G, FORMULAR_OBLUK_DO_BODU_VYSTUP)
        End If
        ' Arc and line extensions are previewed only when the extension is valid.
        If FORMULAR_PREDLZENIE_OBLUKU_OD_BODU And FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK.LEGITIMITA_PREDLZENIA Then KRESLI_NAHLAD(G, FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK.PREDLZENE_K)
        If FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU And FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK.LEGITIMITA_PREDLZENIA Then KRESLI_NAHLAD(G, FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK.PREDLZENE_L)
        If ROZDELENIE_KRUZNIC Then
            ' Division results draw only the element kinds the division produced.
            If ROZDELENIE_KRUZNICE_VYSTUP.SU_BODY Then KRESLI_NAHLAD(G, ROZDELENIE_KRUZNICE_VYSTUP.BODY)
            If ROZDELENIE_KRUZNICE_VYSTUP.SU_PRIAMKY Then KRESLI_NAHLAD(G, ROZDELENIE_KRUZNICE_VYSTUP.PRIAMKY)
            If ROZDELENIE_KRUZNICE_VYSTUP.SU_KRUZNICE Then KRESLI_NAHLAD(G, ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE)
        End If
        If ROZDELENIE_PRIAMOK Then
            If ROZDELENIE_PRIAMOK_VYSTUP.SU_BODY Then KRESLI_NAHLAD(G, ROZDELENIE_PRIAMOK_VYSTUP.BODY)
            If ROZDELENIE_PRIAMOK_VYSTUP.SU_PRIAMKY Then KRESLI_NAHLAD(G, ROZDELENIE_PRIAMOK_VYSTUP.PRIAMKY)
        End If

        ' profily: tvorba, bod na profile, ekvidistanty
        If TVORBA_UNIVERZALNEHO_PROFILU Then ZVYRAZNI(G, PROFIL)
        ' The single profile is wrapped in a one-element array so the profile highlight overload
        ' can be reused.
        If FORMULAR_BOD_NA_PROFILE And FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY Then
            ZVYRAZNI(G, New UNIVERZALNY_PROFIL_STR() {FORMULAR_BOD_NA_PROFILE_PROFIL})
            KRESLI_NAHLAD(G, FORMULAR_BOD_NA_PROFILE_VYSLEDOK.P)
        End If
        If EKVIDISTANTA_FORMULAR_ZOBRAZENY Then
            ' Offset curves: input profiles are highlighted and left and right results are
            ' previewed.
            ZVYRAZNI(G, EKVIDISTANTA_VSTUPNE_PROFILY)
            KRESLI_NAHLAD(G, EKVIDISTANTA_VYSTUP_LEFT.POLE_OBJEKTOV)
            KRESLI_NAHLAD(G, EKVIDISTANTA_VYSTUP_RIGHT.POLE_OBJEKTOV)
        End If
        If EKVIDISTANTA_PRIAMKA_PRIAMKA Then
            If EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1_DEFINOVANA Then ZVYRAZNI(G, EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA1)
            If EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2_DEFINOVANA Then ZVYRAZNI(G, EKVIDISTANTA_PRIAMKA_PRIAMKA__PRIAMKA2)
            KRESLI_NAHLAD(G, EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_LEFT) : KRESLI_NAHLAD(G, EKVIDISTANTA_PRIAMKA_PRIAMKA__VYSTUP_RIGHT)
        End If
        If EKVIDISTANTA_PRIAMKA_KRUH Then
            If EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1_DEFINOVANA Then ZVYRAZNI(G, EKVIDISTANTA_PRIAMKA_KRUH__PRIAMKA1)
            If EKVIDISTANTA_PRIAMKA_KRUH__KRUH2_DEFINOVANA Then ZVYRAZNI(G, EKVIDISTANTA_PRIAMKA_KRUH__KRUH2)
            KRESLI_NAHLAD(G, EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_LEFT) : KRESLI_NAHLAD(G, EKVIDISTANTA_PRIAMKA_KRUH__VYSTUP_RIGHT)
        End If
        If EKVIDISTANTA_KRUH_PRIAMKA Then
            If EKVIDISTANTA_KRUH_PRIAMKA__KRUH1_DEFINOVANA Then ZVYRAZNI(G, EKVIDISTANTA_KRUH_PRIAMKA__KRUH1)
            If EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2_DEFINOVANA Then ZVYRAZNI(G, EKVIDISTANTA_KRUH_PRIAMKA__PRIAMKA2)
            KRESLI_NAHLAD(G, EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_LEFT) : KRESLI_NAHLAD(G, EKVIDISTANTA_KRUH_PRIAMKA__VYSTUP_RIGHT)
        End If
        If EKVIDISTANTA_KRUH_KRUH Then
            If EKVIDISTANTA_KRUH_KRUH__KRUH1_DEFINOVANY Then ZVYRAZNI(G, EKVIDISTANTA_KRUH_KRUH__KRUH1)
            If EKVIDISTANTA_KRUH_KRUH__KRUH2_DEFINOVANY Then ZVYRAZNI(G, EKVIDISTANTA_KRUH_KRUH__KRUH2)
            KRESLI_NAHLAD(G, EKVIDISTANTA_KRUH_KRUH__VYSTUP_LEFT) : KRESLI_NAHLAD(G, EKVIDISTANTA_KRUH_KRUH__VYSTUP_RIGHT)
        End If

        ' text, skriatky
        If VKLADANIE_TEXTU And VKLADANIE_TEXTU_VYSTUP IsNot Nothing Then
            If VKLADANIE_TEXTU_BOD_DEFINOVANY Then ZVYRAZNI(G, VKLADANIE_TEXTU_BOD)
            For i = 0 To VKLADANIE_TEXTU_VYSTUP.Length - 1 : KRESLI_NAHLAD(G, VKLADANIE_TEXTU_VYSTUP(i).O_P) : Next
        End If
        If FORMULAR_PRIPOJIT_SPRITE Then
            ' The sprite origin is drawn as axes with no name.
            If FORMULAR_PRIPOJIT_SPRITE_POCIATOK_DEFINOVANY Then KRESLI_NULOVY_BOD(G, FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK, FORMULAR_PRIPOJIT_SPRITE_POCIATOK.SMER, "")
            KRESLI_NAHLAD(G, FORMULAR_PRIPOJIT_SPRITE_OBJEKTY)
        End If
        If FORMULAR_ULOZIT_SPRITE Then
            If FORMULAR_ULOZIT_SPRITE_POCIATOK_DEFINOVANY Then KRESLI_NULOVY_BOD(G, FORMULAR_ULOZIT_SPRITE_POCIATOK.POCIATOK, FORMULAR_ULOZIT_SPRITE_POCIATOK.SMER, "")
            ' Objects chosen for saving as a sprite are traced with the selection pen rather than
            ' in orange.
            Using C As Pen = CERUZA_VYBERU()
                KRESLI_OBJEKTY_PROFILU(G, FORMULAR_ULOZIT_SPRITE_OBJEKTY, C)
            End Using
        End If
        If FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL Then KRESLI_NAHLAD(G, FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_OBJEKTY)

        ' nulovy bod, polotovar, body z klavesnice, porovnanie bodov
        If DEFINICIA_NULOVEHO_BODU Then
            ' With both points set, the full axes are shown; with only the origin, the origin
            ' point is highlighted.
            If DEFINICIA_NULOVEHO_BODU_POCIATOK_DEFINOVANY And DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY Then
                KRESLI_NULOVY_BOD(G, DEFINICIA_NULOVEHO_BODU_POCIATOK, DEFINICIA_NULOVEHO_BODU_SMER, "")
            ElseIf DEFINICIA_NULOVEHO_BODU_POCIATOK_DEFINOVANY Then
                ZVYRAZNI(G, DEFINICIA_NULOVEHO_BODU_POCIATOK)
            End If
        End If
        If FORMULAR_OPERACIA_POLOTOVAR Then
            With FORMULAR_OPERACIA_POLOTOVAR_P.VYSTUPNE_PARAMETRE_POLOTOVARU
                KRESLI_NAHLAD(G, .LINE_A_TRANS) : KRESLI_NAHLAD(G, .LINE_B_TRANS) : KRESLI_NAHLAD(G, .LINE_C_TRANS) : KRESLI_NAHLAD(G, .LINE_D_TRANS)
            End With
        End If
        If FORMULAR_DEFINICA_BODU_KLAVESNICOU Then
            ' Dotted light gray axes pass through the point being keyed in.
            Using C As New Pen(Color.LightGray, 1)
                C.DashStyle = DashStyle.Dot
                KRESLI_USECKU(G, FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS, C) : KRESLI_USECKU(G, FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS, C)
                KRESLI_USECKU(G, FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS, C) : KRESLI_USECKU(G, FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS, C)
            End Using
            KRESLI_NAHLAD(G, FORMULAR_DEFINICA_BODU_ABS_LINE) : KRESLI_NAHLAD(G, FORMULAR_DEFINICA_BODU_X_LINE) : KRESLI_NAHLAD(G, FORMULAR_DEFINICA_BODU_Y_LINE)
            ' The angle dimension is previewed only when it is valid.
            If FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA Then KRESLI_NAHLAD(G, FORMULAR_DEFINICA_BODU_KOTA_UHLA)
            If FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY Then ZVYRAZNI(G, FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA)
            If FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY Then KRESLI_NAHLAD(G, FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD)
        End If
        ' Points captured for comparison are highlighted.
        If ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD_ZACHYTENY Then ZVYRAZNI(G, ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD)
        If ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD_ZACHYTENY Then ZVYRAZNI(G, ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD)

        ' koty: rozpracovane v rezime kotovania a v dialogoch kot
        If KOTOVANIE_PRIAMKY_VYSLEDOK_SPRACOVANY And KOTOVANIE_PRIAMKY Then KRESLI_KOTU(G, KOTOVANIE_PRIAMKY_VYSLEDOK)
        ' Dimensions being placed in dimensioning mode appear once their result is processed and
        ' while the mode is still on.
        If KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK_SPRACOVANY And KOTOVANIE_POLOMERU_KRUZNICE Then KRESLI_KOTU(G, KOTOVANIE_POLOMERU_KRUZNICE_VYSLEDOK)
        If KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK_SPRACOVANY And KOTOVANIE_PRIEMERU_KRUZNICE Then KRESLI_KOTU(G, KOTOVANIE_PRIEMERU_KRUZNICE_VYSLEDOK)
        If KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK_SPRACOVANY And KOTOVANIE_UHLU_KRUZNICE Then KRESLI_KOTU(G, KOTOVANIE_UHLU_KRUZNICE_VYSLEDOK)
        If KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDOK_SPRACOVANY And KOTOVANIE_DVE_SUSTREDNE_KRUZNICE Then KRESLI_KOTU(G, KOTOVANIE_DVE_SUSTREDNE_KRUZNICE_VYSLEDK)
        If KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK_SPRACOVANY And KOTOVANIE_DVE_PRIAMKY_UHOL Then KRESLI_KOTU(G, KOTOVANIE_DVE_PRIAMKY_UHOL_VYSLEDOK)
        ' Dimension dialogs draw their result while they are open, with no processed check.
        If FORMULAR_KOTOVACI_PRVOK_DVA_BODY Then KRESLI_KOTU(G, FORMULAR_KOTOVACI_PRVOK_DVA_BODY_VYSLEDOK)
        If FORMULAR_KOTOVACI_PRVOK_PRIAMKA Then KRESLI_KOTU(G, FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK)
        If FORMULAR_KOTOVACI_PRVOK_POLOMER Then KRESLI_KOTU(G, FORMULAR_KOTOVACI_PRVOK_POLOMER_VYSLEDOK)
        If FORMULAR_KOTOVACI_PRVOK_PRIEMER Then KRESLI_KOTU(G, FORMULAR_KOTOVACI_PRVOK_PRIEMER_VYSLEDOK)
        If FORMULAR_KOTOVACI_PRVOK_OBLUKOVY Then KRESLI_KOTU(G, FORMULAR_KOTOVACI_PRVOK_OBLUKOVY_VYSLEDOK)
        If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL Then KRESLI_KOTU(G, FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_VYSLEDOK)
        If FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL Then KRESLI_KOTU(G, FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_VYSLEDOK)
        If FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE Then KRESLI_KOTU(G, FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_VYSLEDOK)

        ' nahlady operacii obrabania: vybrane profily a vypocitane drahy
        If FORMULAR_OPERACIA_PROFILOVAT Then ZVYRAZNI(G, FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED) : KRESLI_NAHLAD(G, FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP)
        ' Single-line If: the highlight of chosen profiles and the preview of computed paths both
        ' run only while the form is open.
        If FORMULAR_OPERACIA_DRAZKA Then ZVYRAZNI(G, FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED) : KRESLI_NAHLAD(G, FORMULAR_OPERACIA_DRAZKA_PROFILY_VYSTUP)
        If FORMULAR_OPERACIA_DRAZKA_WAVE Then ZVYRAZNI(G, FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED) : KRESLI_NAHLAD(G, FORMULAR_OPERACIA_DRAZKA_WAVE_PROFILY_VYSTUP)
        If FORMULAR_OPERACIA_FREZOVAT_ROVINU Then ZVYRAZNI(G, FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED) : KRESLI_NAHLAD(G, FORMULAR_OPERACIA_FREZOVAT_ROVINU_PROFILY_VYSTUP)
        If FORMULAR_OPERACIA_RIADKOVAT_HRANU Then ZVYRAZNI(G, FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED) : KRESLI_NAHLAD(G, FORMULAR_OPERACIA_RIADKOVAT_HRANU_PROFILY_VYSTUP)
        If FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE Then ZVYRAZNI(G, FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED) : KRESLI_NAHLAD(G, FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PROFILY_VYSTUP)
        If FORMULAR_OPERACIA_ZAPICH Then ZVYRAZNI(G, FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED) : KRESLI_NAHLAD(G, FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP)
        If FORMULAR_DRAHA_Z_PROFILU Then KRESLI_NAHLAD(G, FORMULAR_DRAHA_Z_PROFILU_VYSTUP)
        If FORMULAR_OPERACIA_FREZOVAT_ZAVIT Then
            ' Thread milling previews the chosen elements, the inner and outer diameters and the
            ' computed paths.
            KRESLI_NAHLAD(G, FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED)
            KRESLI_NAHLAD(G, FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VNUTORNY_PRIEMER) : KRESLI_NAHLAD(G, FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VONKAJSI_PRIEMER)
            KRESLI_NAHLAD(G, FORMULAR_OPERACIA_FREZOVAT_ZAVIT_PROFILY_VYSTUP)
        End If
        ' Drilling operations preview their points.
        If FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE Then KRESLI_NAHLAD(G, FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B)
        If FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER Then KRESLI_NAHLAD(G, FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B)
        If FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE Then KRESLI_NAHLAD(G, FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B)

        ' nahlady kalkulacii nabehu a vybehu
        If VLASTNOSTI_INTERPOLACIE_PRIAMKY And VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA_DEFINOVANA Then
            ' Line interpolation: the line is highlighted, and lead geometry is shown once the
            ' start point is defined.
            ZVYRAZNI(G, VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA)
            If VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD_DEFINOVANY Then
                KRESLI_NAHLAD(G, VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD)
                ' All candidate lead lines and arcs are passed in one call. The preview overloads
                ' skip any of zero length or zero radius, so only those with geometry show.
                KRESLI_NAHLAD(G, New USECKA() {LINEARNA_INTERPOLACIA_KOLME_PRIBLIZENIE_IN_NABEH, LINEARNA_INTERPOLACIA_KOLME_PRIBLIZENIE_IN_VYBEH, LINEARNA_INTERPOLACIA_KOLME_PRIBLIZENIE_OUT_NABEH, LINEARNA_INTERPOLACIA_KOLME_PRIBLIZENIE_OUT_VYBEH,
                    LINEARNA_INTERPOLACIA_NABEHOVA_PRIAMKA_IN_NABEH, LINEARNA_INTERPOLACIA_NABEHOVA_PRIAMKA_IN_VYBEH, LINEARNA_INTERPOLACIA_NABEHOVA_PRIAMKA_OUT_NABEH, LINEARNA_INTERPOLACIA_VYBEHOVA_PRIAMKA_OUT_VYBEH,
                    LINEARNA_INTERPOLACIA_NORMALA_NABEH_NORMAL, LINEARNA_INTERPOLACIA_NORMALA_VYBEH_NORMAL})
                KRESLI_NAHLAD(G, New KRUH() {LINEARNA_INTERPOLACIA_NASTROJ_IN_NABEH, LINEARNA_INTERPOLACIA_NASTROJ_IN_VYBEH, LINEARNA_INTERPOLACIA_NASTROJ_OUT_NABEH, LINEARNA_INTERPOLACIA_NASTROJ_OUT_VYBEH,
                    LINEARNA_INTERPOLACIA_C_IN_NABEH.C, LINEARNA_INTERPOLACIA_C_IN_VYBEH.C, LINEARNA_INTERPOLACIA_C_OUT_NABEH.C, LINEARNA_INTERPOLACIA_C_OUT_VYBEH.C})
            End If
        End If
        If VLASTNOSTI_INTERPOLACIE_OBLUKU And VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK_DEFINOVANY Then
            ' Arc interpolation follows the same pattern and also previews the points on the arc.
            ZVYRAZNI(G, VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK)
            If VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD_DEFINOVANY Then
                KRESLI_NAHLAD(G, VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD)
                KRESLI_NAHLAD(G, New USECKA() {L_NABEH_START_IN, L_NABEH_START_OUT, L_NABEH_END_IN, L_NABEH_END_OUT,
                    L_KOLME_PRIBLIZENIE_START_IN, L_KOLME_PRIBLIZENIE_START_OUT, L_KOLME_PRIBLIZENIE_END_IN, L_KOLME_PRIBLIZENIE_END_OUT,
                    VLASTNOSTI_INTERPOLACIE_START_PRIAMKA_IN, VLASTNOSTI_INTERPOLACIE_START_PRIAMKA_OUT, VLASTNOSTI_INTERPOLACIE_END_PRIAMKA_IN, VLASTNOSTI_INTERPOLACIE_END_PRIAMKA_OUT})
                KRESLI_NAHLAD(G, New KRUH() {K_NABEH_IN_START, K_NABEH_OUT_START, K_NABEH_IN_END, K_NABEH_OUT_END,
                    GRAFIKA_NASTROJ_IN_START, GRAFIKA_NASTROJ_OUT_START, GRAFIKA_NASTROJ_IN_END, GRAFIKA_NASTROJ_OUT_END})
                KRESLI_NAHLAD(G, VLASTNOSTI_INTERPOLACIE_OBLUKU_BODY_NA_OBLUKU)
            End If
        End If
        If VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360 And VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA_DEFINOVANA Then
            ' Full-circle interpolation: the circle is highlighted and all lead candidates are
            ' previewed.
            ZVYRAZNI(G, VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA)
            KRESLI_NAHLAD(G, New USECKA() {KOLMICA_NABEH_IN_NORMAL_360, KOLMICA_NABEH_OUT_NORMAL_360, KOLMICA_VYBEH_IN_NORMAL_360, KOLMICA_VYBEH_OUT_NORMAL_360,
                L_DLZKA_NABEHU_IN_NORMAL_360, L_DLZKA_NABEHU_OUT_NORMAL_360, L_DLZKA_VYBEHU_IN_NORMAL_360, L_DLZKA_VYBEHU_OUT_NORMAL_360,
                L_KOLME_PRIB_NABEH_IN_NORMAL_360, L_KOLME_PRIB_NABEH_OUT_NORMAL_360, L_KOLME_PRIB_VYBEH_IN_NORMAL_360, L_KOLME_PRIB_VYBEH_OUT_NORMAL_360})
            KRESLI_NAHLAD(G, New KRUH() {K_NABEH_IN_NORMAL_360, K_NABEH_OUT_NORMAL_360, K_VYBEH_IN_NORMAL_360, K_VYBEH_OUT_NORMAL_360,
                K_NASTROJ_NABEH_IN_NORMAL_360, K_NASTROJ_NABEH_OUT_NORMAL_360, K_NASTROJ_VYBEH_IN_NORMAL_360, K_NASTROJ_VYBEH_OUT_NORMAL_360})
        End If
        If NABEHOVE_PARAMETRE_Z_NORMALY Then
            ' Leads built from a normal: normal, lead length line, perpendicular approach, arc and
            ' tool circle.
            KRESLI_NAHLAD(G, New USECKA() {NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, NABEHOVE_PARAMETRE_Z_NORMALY_DLZKA_NABEHU, NABEHOVE_PARAMETRE_Z_NORMALY_KOLME_PRIBLIZENIE})
            KRESLI_NAHLAD(G, New KRUH() {NABEHOVE_PARAMETRE_Z_NORMALY_OBLUK, NABEHOVE_PARAMETRE_Z_NORMALY_NASTROJ})
        End If
    End Sub

    ''' <summary>
    ''' Highlights selected points, lines and arcs by index. Indices at or beyond the current array
    ''' length are skipped, so a selection left over after a delete does not read past the end.
    ''' </summary>
    Sub KRESLI_SELEKTOVANE(ByVal G As Graphics, ByVal X As SELEKTOVANE)
        If X.BOD IsNot Nothing Then
            For i = 0 To X.BOD.Length - 1
                If X.BOD(i) < BOD.Length Then ZVYRAZNI(G, BOD(X.BOD(i)))
            Next
        End If
        If X.PRIAMKA IsNot Nothing Then
            For i = 0 To X.PRIAMKA.Length - 1
                If X.PRIAMKA(i) < PRIAMKA.Length Then ZVYRAZNI(G, PRIAMKA(X.PRIAMKA(i)))
            Next
        End If
        If X.KRUZNICA IsNot Nothing Then
            For i = 0 To X.KRUZNICA.Length - 1
                If X.KRUZNICA(i) < KRUZNICA.Length Then ZVYRAZNI(G, KRUZNICA(X.KRUZNICA(i)))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Znacky bodov s komentarom (odkaz dlzky RADIUS / 3 px pod uhlom UHOL), ikony, popisy a
    ''' sipky vektorov.
    ''' </summary>
    Sub KRESLI_ZNACKY(ByVal G As Graphics)
        If ZNACKA_BODU IsNot Nothing Then
            Using C As New Pen(Color.Red, 1)
                For i = 0 To ZNACKA_BODU.Length - 1
                    ' Each point mark is an 8 px red circle with a leader of RADIUS / 3 px at UHOL
                    ' degrees.
                    Dim Q As PointF = BOD_NA_PANELI(ZNACKA_BODU(i).BOD.X, ZNACKA_BODU(i).BOD.Y)
                    G.DrawEllipse(C, Q.X - 4, Q.Y - 4, 8, 8)
                    Dim D As Double = ZNACKA_BODU(i).RADIUS / 3
                    Dim U As Double = STUPNE_NA_RADIANY(ZNACKA_BODU(i).UHOL)
                    ' Sine is subtracted because panel Y grows downward, so UHOL 90 points
                    ' straight up. Example: RADIUS 60 gives a 20 px leader.
                    Dim Q2 As New PointF(CSng(Q.X + Math.Cos(U) * D), CSng(Q.Y - Math.Sin(U) * D))
                    G.DrawLine(C, Q, Q2)
                    ' The comment text starts at the leader's far end.
                    G.DrawString(ZNACKA_BODU(i).KOMENTAR & "", PISMO_VYKRESU, Brushes.Red, Q2)
                Next
            End Using
        End If
        If ZNACKA_IKONA IsNot Nothing Then
            For i = 0 To ZNACKA_IKONA.Length - 1
                If ZNACKA_IKONA(i).OBR IsNot Nothing Then
                    Dim Q As PointF = BOD_NA_PANELI(ZNACKA_IKONA(i).POZICIA.X, ZNACKA_IKONA(i).POZICIA.Y)
                    ' Icons are centred on their position using half their width and height.
                    G.DrawImage(ZNACKA_IKONA(i).OBR, CSng(Q.X - ZNACKA_IKONA(i).OBR.Width / 2), CSng(Q.Y - ZNACKA_IKONA(i).OBR.Height / 2))
                End If
            Next
        End If
        ' Rozlozenie kvadratury: tabule, umiestnene a neumiestnene diely (ich Y ide nadol).
        If FORMULAR_KVADRATURA Then
            ' Sheets, placed parts and unplaced parts are drawn in that order; Nothing arrays are
            ' skipped.
            For Each POLE In {FORMULAR_KVADRATURA_POLOTOVAR_POLYGONY, FORMULAR_KVADRATURA_VYSTUP_POLYGONY, FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON}
                If POLE Is Nothing Then Continue For
                For Each PG In POLE
                    ' These polygons store Y downward, so Y is negated before the model transform.
                    Dim P() As PointF = PG.POINT.Select(Function(Q) BOD_NA_PANELI(Q.X, -Q.Y)).ToArray
                    ' A fill at alpha 90 in the polygon's color, then an outline in the full
                    ' color.
                    Using BR As New SolidBrush(Color.FromArgb(90, PG.FARBA)), C As New Pen(PG.FARBA, 1)
                        G.FillPolygon(BR, P)
                        G.DrawPolygon(C, P)
                    End Using
                Next
            Next
        End If
        If ZNACKA_POPIS IsNot Nothing Then
            For i = 0 To ZNACKA_POPIS.Length - 1
                ' Labels are drawn in blue.
                KRESLI_TEXT(G, ZNACKA_POPIS(i).POPIS, ZNACKA_POPIS(i).POZICIA, Color.Blue)
            Next
        End If
        If ZNACKA_SIPKA_VEKTORA IsNot Nothing Then
            For i = 0 To ZNACKA_SIPKA_VEKTORA.Length - 1
                ' Vector arrows use their own color; plain arrows below are red.
                KRESLI_SIPKU(G, ZNACKA_SIPKA_VEKTORA(i).PRIAMKA, ZNACKA_SIPKA_VEKTORA(i).FARBA)
            Next
        End If
        If ZNACKA_OBYCAJNA_SIPKA IsNot Nothing Then
            For i = 0 To ZNACKA_OBYCAJNA_SIPKA.Length - 1
                KRESLI_SIPKU(G, ZNACKA_OBYCAJNA_SIPKA(i).VEKTOR, Color.Red)
            Next
        End If
        If MINI_SIPKA IsNot Nothing Then
            For i = 0 To MINI_SIPKA.Length - 1
                ' Mini arrows are drawn exactly as stored.
                KRESLI_MINI_SIPKU(G, MINI_SIPKA(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Co magnet zachytil pod kurzorom (DETEKUJ_BODY): body, prvky, priesecniky, koty.
    ''' </summary>
    Sub KRESLI_ZACHYTENE_OBJEKTY(ByVal G As Graphics)
        ' Every snapped object uses one 1 px magenta pen: 6 px circles for points, 8 px circles
        ' for dimension points and 10 px squares for intersections.
        Using C As New Pen(Color.Magenta, 1)
            If DETEKOVANE_BODY_DETEKCIA IsNot Nothing Then
                ' Detection indices go straight into BOD, so they must refer to the current point
                ' array.
                For i = 0 To DETEKOVANE_BODY_DETEKCIA.Length - 1 : KRESLI_ZNACKU(G, BOD(DETEKOVANE_BODY_DETEKCIA(i).ZACHYTENY_BOD_INDEX), C, 6) : Next
            End If
            If DETEKOVANE_NULOVE_BODY_DETEKCIA IsNot Nothing Then
                For i = 0 To DETEKOVANE_NULOVE_BODY_DETEKCIA.Length - 1 : KRESLI_ZNACKU(G, NULOVY_BOD(DETEKOVANE_NULOVE_BODY_DETEKCIA(i).ZACHYTENY_NULOVY_BOD_INDEX).POCIATOK, C, 6) : Next
            End If
            If DETEKOVANE_USECKY_DETEKCIA IsNot Nothing Then
                For i = 0 To DETEKOVANE_USECKY_DETEKCIA.Length - 1
                    With DETEKOVANE_USECKY_DETEKCIA(i)
                        ' A snapped line is traced in magenta, and the start, end or midpoint that
                        ' was caught is circled.
                        KRESLI_USECKU(G, PRIAMKA(.ZACHYTENA_USECKA_INDEX), C)
                        If .ZACHYTENA_USECKA_BOD_ZACIATOCNY Then KRESLI_ZNACKU(G, PARAMETER_L_X1Y1(PRIAMKA(.ZACHYTENA_USECKA_INDEX)), C, 6)
                        If .ZACHYTENA_USECKA_BOD_KONCOVY Then KRESLI_ZNACKU(G, PARAMETER_L_X2Y2(PRIAMKA(.ZACHYTENA_USECKA_INDEX)), C, 6)
                        If .ZACHYTENA_USECKA_BOD_STREDOVY Then KRESLI_ZNACKU(G, PARAMETER_L_STRED_PRIAMKY(PRIAMKA(.ZACHYTENA_USECKA_INDEX)), C, 6)
                    End With
                Next
            End If
            If DETEKOVANE_KRUZNICE_DETEKCIA IsNot Nothing Then
                For i = 0 To DETEKOVANE_KRUZNICE_DETEKCIA.Length - 1
                    With DETEKOVANE_KRUZNICE_DETEKCIA(i)
                        ' A snapped arc is traced, and its start, end, circle centre or arc
                        ' midpoint is circled.
                        KRESLI_KRUH(G, KRUZNICA(.ZACHYTENY_OBLUK_INDEX), C)
                        If .ZACHYTENY_OBLUK_START_BOD Then KRESLI_ZNACKU(G, PARAMETER_C_START_P(KRUZNICA(.ZACHYTENY_OBLUK_INDEX)), C, 6)
                        If .ZACHYTENY_OBLUK_KONCOVY_BOD Then KRESLI_ZNACKU(G, PARAMETER_C_END_P(KRUZNICA(.ZACHYTENY_OBLUK_INDEX)), C, 6)
                        If .ZACHYTENY_OBLUK_STRED_KRUZNICE Then KRESLI_ZNACKU(G, PARAMETER_C_STRED_KRUZNICE(KRUZNICA(.ZACHYTENY_OBLUK_INDEX)), C, 6)
                        If .ZACHYTENY_OBLUK_STRED_OBLUKU Then KRESLI_ZNACKU(G, PARAMETER_C_CENTER_P(KRUZNICA(.ZACHYTENY_OBLUK_INDEX)), C, 6)
                    End With
                Next
            End If
            ' And evaluates both tests. These indices refer to the unfinished chain, not to
            ' PRIAMKA.
            If DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX IsNot Nothing And KRESLENIE_USECKY_NX_POLE IsNot Nothing Then
                For i = 0 To DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX.Length - 1 : KRESLI_USECKU(G, KRESLENIE_USECKY_NX_POLE(DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX(i).ZACHYTENA_USECKA_INDEX), C) : Next
            End If
            ' The three intersection arrays share one loop, and each point gets a 10 px square.
            For Each P() As B In New B()() {PRIESECNIKI_DETEKOVANE, PRIESECNIKI_DETEKOVANE_KRUZNICE, PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY}
                If P IsNot Nothing Then
                    For i = 0 To P.Length - 1
                        Dim Q As PointF = BOD_NA_PANELI(P(i).X, P(i).Y)
                        G.DrawRectangle(C, Q.X - 5, Q.Y - 5, 10, 10)
                    Next
                End If
            Next
            If DETEKOVANE_BODY_KOT_DETEKCIA IsNot Nothing Then
                For i = 0 To DETEKOVANE_BODY_KOT_DETEKCIA.Length - 1
                    ' Each detected dimension circles its placement point, once for every type
                    ' flag that is set.
                    With KOTA(DETEKOVANE_BODY_KOT_DETEKCIA(i).ZACHYTENY_BOD_INDEX)
                        If .PRIAMKA_KOTA_JE Then KRESLI_ZNACKU(G, .PRIAMKA_KOTA.UMIESTNENIE_P, C, 8)
                        If .DVA_BODY_KOTA_JE Then KRESLI_ZNACKU(G, .DVA_BODY_KOTA.UMIESTNENIE_P, C, 8)
                        If .POLOMEROVA_KOTA_JE Then KRESLI_ZNACKU(G, .POLOMEROVA_KOTA.UMIESTNENIE_P, C, 8)
                        If .PRIEMEROVA_KOTA_JE Then KRESLI_ZNACKU(G, .PRIEMEROVA_KOTA.UMIESTNENIE_P, C, 8)
                        If .OBLUKOVA_UHLOVA_KOTA_JE Then KRESLI_ZNACKU(G, .OBLUKOVA_UHLOVA_KOTA.UMIESTNENIE_P, C, 8)
                        If .UHLOVA_DVE_PRIAMKY_KOTA_JE Then KRESLI_ZNACKU(G, .UHLOVA_DVE_PRIAMKY_KOTA.UMIESTNENIE_P, C, 8)
                        If .DVE_SUSTREDNE_K_KOTA_JE Then KRESLI_ZNACKU(G, .DVE_SUSTREDNE_K_KOTA.UMIESTNENIE_P, C, 8)
                    End With
                Next
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Stvorec gridu okolo kurzora v kroku, na ktory VLOZ_BOD_X_Y_F_GRID pri danej mierke
    ''' zaokruhluje.
    ''' </summary>
    Function STVOREC_GRIDU_PODLA_MIERKY() As STVOREC
        ' Picks the grid square for the current scale in tenfold steps with strict limits. For
        ' example, scale 50 gives GRID_STVOREC_001M and a scale of exactly 10 gives
        ' GRID_STVOREC_01M.
        Dim M As Double = POHLAD(INDEX_POHLADU).Mierka
        If M > 10000 Then Return GRID_STVOREC_000001M
        If M > 1000 Then Return GRID_STVOREC_00001M
        If M > 100 Then Return GRID_STVOREC_0001M
        If M > 10 Then Return GRID_STVOREC_001M
        If M > 1 Then Return GRID_STVOREC_01M
        If M > 0.1 Then Return GRID_STVOREC_1M
        Return GRID_STVOREC_10M
    End Function

    Sub KRESLI_GRID(ByVal G As Graphics)
        Dim Q As STVOREC = STVOREC_GRIDU_PODLA_MIERKY()
        ' All four corners are transformed, so the square turns with the view.
        Dim P() As PointF = {BOD_NA_PANELI(Q.X1, Q.Y1), BOD_NA_PANELI(Q.X2, Q.Y2), BOD_NA_PANELI(Q.X3, Q.Y3), BOD_NA_PANELI(Q.X4, Q.Y4)}
        ' A fill at alpha 60 of the frame background color, then the frame outline.
        Using BR As New SolidBrush(Color.FromArgb(60, GRID_FARBA_POZADIE_RAMCEKU))
            G.FillPolygon(BR, P)
        End Using
        Using C As New Pen(GRID_FARBA_RAMCEK, 1)
            G.DrawPolygon(C, P)
        End Using
    End Sub

    ''' <summary>
    ''' Zameriavac na bode gridu a ramcek so suradnicami.
    ''' </summary>
    Sub KRESLI_ZAMERIAVAC_GRIDU(ByVal G As Graphics)
        ' A 20 px crosshair is drawn at the snapped grid point.
        Dim Q As PointF = BOD_NA_PANELI(SKUTOCNY_YX_Z_PANELU_GRID.X, SKUTOCNY_YX_Z_PANELU_GRID.Y)
        Using C As New Pen(GRID_FARBA_ZAMERIAVAC, 1)
            G.DrawLine(C, Q.X - 10, Q.Y, Q.X + 10, Q.Y)
            G.DrawLine(C, Q.X, Q.Y - 10, Q.X, Q.Y + 10)
        End Using
        ' Coordinates are shown to three decimals.
        Dim TEXT As String = "X=" & FormatNumber(SKUTOCNY_YX_Z_PANELU_GRID.X, 3) & " Y=" & FormatNumber(SKUTOCNY_YX_Z_PANELU_GRID.Y, 3)
        Dim VELKOST As SizeF = G.MeasureString(TEXT, PISMO_VYKRESU)
        ' The box sits 12 px right of and below the crosshair, 4 px wider and 2 px taller than the
        ' text.
        Dim R As New RectangleF(Q.X + 12, Q.Y + 12, VELKOST.Width + 4, VELKOST.Height + 2)
        Using BR As New SolidBrush(GRID_FARBA_POZADIE_RAMCEKU)
            G.FillRectangle(BR, R)
        End Using
        Using C As New Pen(GRID_FARBA_RAMCEK, 1)
            G.DrawRectangle(C, R.X, R.Y, R.Width, R.Height)
        End Using
        Using BR As New SolidBrush(GRID_FARBA_TEXT)
            G.DrawString(TEXT, PISMO_VYKRESU, BR, R.X + 2, R.Y + 1)
        End Using
    End Sub

    ''' <summary>
    ''' Okienko s pokynmi aktivneho nastroja v pravom hornom rohu panelu: ikona mysi alebo
    ''' klavesnice a prelozeny text.
    ''' </summary>
    Sub KRESLI_INSTRUKCIE(ByVal G As Graphics)
        ' IKONY and TEXTY are filled in pairs so icon i belongs to text i. Each single-line If
        ' with colons adds both items of a pair or neither.
        Dim IKONY As New List(Of Bitmap)
        Dim TEXTY As New List(Of String)
        Dim NAZOV As String = ""

        ' The first active tool in this chain decides the box. With no tool active, the Else
        ' branch leaves and no box is drawn.
        If KRESLENIE_BODU Then
            NAZOV = PREKLAD_KRESLENIE_BODU_NAZOV_INSTRUKCIE
            IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_KRESLENIE_BODU_PRIDAJ_BOD_LEFT_CLICK)
            IKONY.Add(IKONA_KEYBOARD_XY) : TEXTY.Add("X / Y")
            IKONY.Add(IKONA_MOUSE_RIGHT_CLICK) : TEXTY.Add(PREKLAD_KRESLENIE_BODU_ZRUS_INSTRUKCIU)
        ElseIf KRESLENIE_USECKY_NX Then
            NAZOV = PREKLAD_KRESLENIE_USECKY_KRESLENIE
            IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_KRESLENIE_USECKY_PRIDANIE_BODU)
            IKONY.Add(IKONA_MOUSE_RIGHT_CLICK) : TEXTY.Add(PREKLAD_KRESLENIE_USECKY_UKONCENIE_USECKY)
            IKONY.Add(IKONA_KEYBOARD_BACKSPACE) : TEXTY.Add(PREKLAD_KROK_SPAT)
            IKONY.Add(IKONA_KEYBOARD_ESC) : TEXTY.Add(PREKLAD_KRESLENIE_USECKY_KRESLENIE_UKONCENIE_INSTRUKCIE)
        ElseIf KRESLENIE_KRUZNICE Then
            NAZOV = PREKLAD_SKICA_OBLUK
            ' The circle tool's rows depend on the click count: 0 for the centre, 1 for the
            ' radius, 2 for the sweep.
            If KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 0 Then IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_KRESLENIE_K_DEFINUJ_STRED)
            If KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 1 Then IKONY.Add(IKONA_MOUSE_MOVE) : TEXTY.Add(PREKLAD_KRESLENIE_K_DEFINUJ_START_UHOL_MOUSE_MOVE) : IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_KRESLENIE_K_DEFINUJ_POLOMER_LEFT_CLICK)
            If KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 2 Then
                IKONY.Add(IKONA_MOUSE_MOVE) : TEXTY.Add(PREKLAD_KRESLENIE_K_DEFINUJ_ROZSTUPOVY_UHOL_MOUSE_MOVE)
                IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_KRESLENIE_K_VLOZIT_KRUZNICU)
                IKONY.Add(IKONA_KEYBOARD_BACKSPACE) : TEXTY.Add(PREKLAD_KROK_SPAT)
            End If
            IKONY.Add(IKONA_KEYBOARD_ESC) : TEXTY.Add(PREKLAD_KRESLENIE_K_ZRUS_INSTRUKCIU)
        ElseIf FORMULAR_N_UHOLNIK Then
            NAZOV = PREKLAD_N_UHOLNIK
            If FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = False Then
                IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_N_UHOLNIK_KRESLENIE_VYBER_STRED)
            ElseIf FORMULAR_N_UHOLNIK_TYP = 2 Then
                IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_N_UHOLNIK_KRESLENIE_VYBER_STRED_BOD_STRANY)
            Else
                IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_N_UHOLNIK_KRESLENIE_VYBER_VRCHOL)
            End If
            IKONY.Add(IKONA_KEYBOARD_C) : TEXTY.Add(PREKLAD_N_UHOLNIK_KRELSENIE_ALTERANTIVNA_DEFINICIA)
            IKONY.Add(IKONA_KEYBOARD_ESC) : TEXTY.Add(PREKLAD_ESC_ZRUS_INSTRUKCIU)
        ElseIf KOLMICA_NA_PRIAMKU Then
            NAZOV = PREKLAD_KOLMICA_FORMULAR
            If KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU_SELEKTOVANA = False Then IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_KOLMICA_SKICA_VYBER_PRIAMKU_PRE_KOLMICU)
            If KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU Then IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_KOLMICA_SKICA_VYBER_BOD_PRE_KOLMICU)
        ElseIf ZAOBLENIE_HRANY Then
            NAZOV = PREKLAD_ZAOBLIT_HRANU
            IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_ZAOBLIT_HRANU_SKICA_VYBER_PRIAMKY_PRE_ZRAZENIE)
            ' Row texts switch between defined and undefined according to FAZA.
            IKONY.Add(IKONA_SELECTED_LINE) : TEXTY.Add(IIf(ZAOBLENIE_HRANY_UDALOST.FAZA >= 1, PREKLAD_ZAOBLIT_HRANU_SKICA_P1_DEFINOVANA, PREKLAD_ZAOBLIT_HRANU_SKICA_P1_NEDEFINOVANA))
            IKONY.Add(IKONA_SELECTED_LINE) : TEXTY.Add(IIf(ZAOBLENIE_HRANY_UDALOST.FAZA >= 2, PREKLAD_ZAOBLIT_HRANU_SKICA_P2_DEFINOVANA, PREKLAD_ZAOBLIT_HRANU_SKICA_P2_NEDEFINOVANA))
            IKONY.Add(IKONA_KEYBOARD_BACKSPACE) : TEXTY.Add(PREKLAD_KROK_SPAT)
        ElseIf ZRAZENIE_HRANY Then
            NAZOV = PREKLAD_ZRAZIT_HRANU
            IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_ZRAZIT_HRANU_SKICA_VYBER_PRIAMKY_PRE_ZRAZENIE)
            IKONY.Add(IKONA_SELECTED_LINE) : TEXTY.Add(IIf(ZRAZENIE_HRANY_UDALOST.FAZA >= 1, PREKLAD_ZRAZIT_HRANU_SKICA_P1_DEFINOVANA, PREKLAD_ZRAZIT_HRANU_SKICA_P1_NEDEFINOVANA))
            IKONY.Add(IKONA_SELECTED_LINE) : TEXTY.Add(IIf(ZRAZENIE_HRANY_UDALOST.FAZA >= 2, PREKLAD_ZRAZIT_HRANU_SKICA_P2_DEFINOVANA, PREKLAD_ZRAZIT_HRANU_SKICA_P2_NEDEFINOVANA))
            IKONY.Add(IKONA_KEYBOARD_BACKSPACE) : TEXTY.Add(PREKLAD_KROK_SPAT)
        ElseIf ZAOBLENIE_HRANY_P_K Then
            NAZOV = PREKLAD_ZAOBLNIE_PK
            IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_ZAOBLNIE_PK_SKICA_VYBER_PRVKOV)
            IKONY.Add(IKONA_SELECTED_C) : TEXTY.Add(IIf(ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 0, PREKLAD_ZAOBLNIE_PK_SKICA_VYBER_PRVKOV_ZIADEN, IIf(ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 1, PREKLAD_ZAOBLNIE_PK_SKICA_VYBER_PRVKOV_CAST_A, PREKLAD_ZAOBLNIE_PK_SKICA_VYBER_PRVKOV_CAST_B)))
            IKONY.Add(IKONA_MOUSE_RIGHT_CLICK) : TEXTY.Add(PREKLAD_POTVRD_INSTRUKCIU)
        ElseIf ZAOBLENIE_HRANY_K_K Then
            NAZOV = PREKLAD_ZAOBLNIE_KK
            IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_ZAOBLNIE_KK_SKICA_VYBER_PRVKOV)
            IKONY.Add(IKONA_SELECTED_C) : TEXTY.Add(IIf(ZAOBLENIE_HRANY_K_K_UDALOST.FAZA = 0, PREKLAD_ZAOBLNIE_KK_SKICA_VYBER_PRVKOV_ZIADEN, IIf(ZAOBLENIE_HRANY_K_K_UDALOST.FAZA = 1, PREKLAD_ZAOBLNIE_KK_SKICA_VYBER_PRVKOV_CAST_A, PREKLAD_ZAOBLNIE_KK_SKICA_VYBER_PRVKOV_CAST_B)))
        ElseIf VKLADANIE_TEXTU And VKLADANIE_TEXTU_BOD_DEFINOVANY = False Then
            NAZOV = PREKLAD_GEOMETRIA_Z_TEXTU
            IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_GEOMETRIA_Z_TEXTU_SKICA_VYBER_BOD)
        ElseIf SELEKTOVANIE_PRVKOV Then
            NAZOV = PREKLAD_SELEKTOVANIE_PRVKOV
            IKONY.Add(IKONA_MOUSE_LEFT_CLICK) : TEXTY.Add(PREKLAD_SKICA_BOD & " / " & PREKLAD_SKICA_USECKA & " / " & PREKLAD_SKICA_OBLUK)
            IKONY.Add(IKONA_KEYBOARD_DELETE) : TEXTY.Add(PREKLAD_SELEKTOVANIE_PRVKOV_ZMAZANIE_VYBRANYCH)
            IKONY.Add(IKONA_KEYBOARD_ESC) : TEXTY.Add(PREKLAD_ESC_ZRUS_INSTRUKCIU)
        Else
            Exit Sub
        End If

        Dim VYSKA_RIADKU As Integer = 18
        ' Box width is the wider of the title and each row, with rows adding 20 px for the icon
        ' column.
        Dim SIRKA As Single = G.MeasureString(NAZOV & "", PISMO_VYKRESU).Width
        For i = 0 To TEXTY.Count - 1
            SIRKA = Math.Max(SIRKA, G.MeasureString(TEXTY(i) & "", PISMO_VYKRESU).Width + 20)
        Next
        ' The right edge sits 6 px from the panel edge. Height is a title row plus one row per
        ' text, 18 px each, plus 4; three texts give 76 px.
        Dim R As New RectangleF(BITMAPA_PANELU.Width - SIRKA - 16, 6, SIRKA + 10, (TEXTY.Count + 1) * VYSKA_RIADKU + 4)
        Using BR As New SolidBrush(Color.FromArgb(200, Color.LightYellow))
            G.FillRectangle(BR, R)
        End Using
        G.DrawRectangle(Pens.Gray, R.X, R.Y, R.Width, R.Height)
        Using TUCNE As New Font(PISMO_VYKRESU, FontStyle.Bold)
            G.DrawString(NAZOV & "", TUCNE, Brushes.Black, R.X + 4, R.Y + 3)
        End Using
        For i = 0 To TEXTY.Count - 1
            ' Row i is drawn one line below the title, which takes row 0.
            Dim Y As Single = R.Y + 3 + (i + 1) * VYSKA_RIADKU
            ' A missing icon leaves its 16 px slot empty.
            If IKONY(i) IsNot Nothing Then G.DrawImage(IKONY(i), R.X + 4, Y, 16, 16)
            G.DrawString(TEXTY(i) & "", PISMO_VYKRESU, Brushes.Black, R.X + 22, Y + 2)
        Next
    End Sub

#End Region

#Region "Strom prvkov pri lavom okraji panelu"

    ''' <summary>
    ''' Strom: skupiny bodov, useciek, obluky, profilov, nulovych bodov a postupov, uzly 16 px,
    ''' posuvnik POSUVNIK_STROMU pri lavom okraji. Riadky zapise do STROM_UZLY pre klik.
    ''' </summary>
    Sub KRESLI_STROM(ByVal G As Graphics)
        ' STROM_UZLY is rebuilt from scratch on every draw, so clicks are matched against the last
        ' drawn layout. N counts every row, whether visible or not.
        STROM_UZLY.Clear()
        Dim N As Integer = 0
        ' A light or transparent background gets black text; any other background gets white.
        Dim FARBA_TEXTU As Brush = IIf(FARBA_POZADIA.GetBrightness() > 0.5 Or FARBA_POZADIA.A = 0, Brushes.Black, Brushes.White)

        Dim SKUPINY() As String = {PREKLAD_SKICA_BOD, PREKLAD_SKICA_USECKA, PREKLAD_SKICA_OBLUK, PREKLAD_LIST_PROFILOV_LABEL_PROFIL, PREKLAD_NULOVY_BOD, PREKLAD_OBRABACI_POSTUP}
        ' Counts come from DLZKA_POLA, so a Nothing array counts as 0.
        Dim POCTY() As Integer = {DLZKA_POLA(BOD), DLZKA_POLA(PRIAMKA), DLZKA_POLA(KRUZNICA), DLZKA_POLA(UNIVERZALNY_PROFIL), DLZKA_POLA(NULOVY_BOD), DLZKA_POLA(POSTUP)}
        Dim IKONY_SKUPIN() As Bitmap = {IKONA_SELECTED_POINT, IKONA_SELECTED_LINE, IKONA_SELECTED_C, IKONA_PROFIL_SELECT, NULL_POINT_DETECTED, IKONA_POSTUP_OFF}

        For S_I = 0 To SKUPINY.Length - 1
            ' Group keys run S0 to S5 in the order of SKUPINY.
            Dim KLUC As String = "S" & S_I
            Dim ROZBALENA As Boolean = STROM_ROZBALENE.Contains(KLUC)
            ' A group with no elements gets no toggle. An expanded group lists its elements on
            ' level 1.
            PRIDAJ_UZOL(G, N, 0, 0, S_I, KLUC, POCTY(S_I) > 0, ROZBALENA, IKONY_SKUPIN(S_I), SKUPINY(S_I) & " (" & POCTY(S_I) & ")", FARBA_TEXTU)
            If ROZBALENA Then
                For i = 0 To POCTY(S_I) - 1
                    Select Case S_I
                        Case 0
                            ' Element rows keep their expanded state in the element's own TREEVIEW
                            ' flag and carry no key. When expanded they add one type 7 description
                            ' row.
                            PRIDAJ_UZOL(G, N, 1, 1, i, "", True, BOD(i).TREEVIEW, IKONA_SELECTED_POINT, "[" & i & "] " & BOD(i).Popis, FARBA_TEXTU)
                            If BOD(i).TREEVIEW Then PRIDAJ_UZOL(G, N, 2, 7, i, "", False, False, Nothing, RETAZEC_BODU(BOD(i)), FARBA_TEXTU)
                        Case 1
                            PRIDAJ_UZOL(G, N, 1, 2, i, "", True, PRIAMKA(i).TREEVIEW, IKONA_SELECTED_LINE, "[" & i & "] " & PRIAMKA(i).Nazov, FARBA_TEXTU)
                            If PRIAMKA(i).TREEVIEW Then PRIDAJ_UZOL(G, N, 2, 7, i, "", False, False, Nothing, RETAZEC_PRIAMKY(PRIAMKA(i)), FARBA_TEXTU)
                        Case 2
                            PRIDAJ_UZOL(G, N, 1, 3, i, "", True, KRUZNICA(i).TREEVIEW, IKONA_SELECTED_C, "[" & i & "] " & KRUZNICA(i).nazov, FARBA_TEXTU)
                            If KRUZNICA(i).TREEVIEW Then PRIDAJ_UZOL(G, N, 2, 7, i, "", False, False, Nothing, RETAZEC_KRUZNICE(KRUZNICA(i)), FARBA_TEXTU)
                        Case 3
                            ' A profile's key is built from its name, so profiles with the same
                            ' name share one expanded state.
                            Dim K_P As String = "P:" & UNIVERZALNY_PROFIL(i).NAZOV
                            Dim R_P As Boolean = STROM_ROZBALENE.Contains(K_P)
                            PRIDAJ_UZOL(G, N, 1, 4, i, K_P, True, R_P, IKONA_PROFIL_SELECT, UNIVERZALNY_PROFIL(i).NAZOV, FARBA_TEXTU)
                            If R_P And UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV IsNot Nothing Then
                                For j = 0 To UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV.Length - 1
                                    ' One row per profile element with an arc or line icon.
                                    ' Newlines in its info text become spaces so it fits one 16 px
                                    ' row.
                                    PRIDAJ_UZOL(G, N, 2, 7, i, "", False, False, IIf(UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(j).JE_K, IKONA_SELECTED_C, IKONA_SELECTED_LINE), INFO_PROFILOV(i, j, UNIVERZALNY_PROFIL).Replace(Environment.NewLine, " "), FARBA_TEXTU)
                                Next
                            End If
                        Case 4
                            ' Zero points are single rows showing their name and origin, with no
                            ' toggle.
                            PRIDAJ_UZOL(G, N, 1, 5, i, "", False, False, NULL_POINT_DETECTED, NULOVY_BOD(i).NAZOV & " " & RETAZEC_BODU(NULOVY_BOD(i).POCIATOK), FARBA_TEXTU)
                        Case 5
                            ' Procedures are keyed by name. When expanded, each operation gets a
                            ' row with its name in brackets, plus the first RETAZEC entry if there
                            ' is one.
                            Dim K_O As String = "O:" & POSTUP(i).NAZOV_POSTUPU
                            Dim R_O As Boolean = STROM_ROZBALENE.Contains(K_O)
                            PRIDAJ_UZOL(G, N, 1, 6, i, K_O, True, R_O, IKONA_POSTUP_OFF, POSTUP(i).NAZOV_POSTUPU & " (" & POSTUP(i).NUL_BOD.NAZOV & ")", FARBA_TEXTU)
                            If R_O And POSTUP(i).OPERACIE_FREZA IsNot Nothing Then
                                For j = 0 To POSTUP(i).OPERACIE_FREZA.Length - 1
                                    Dim T As String = "[" & POSTUP(i).OPERACIE_FREZA(j).OPERACIA & "]"
                                    If POSTUP(i).OPERACIE_FREZA(j).RETAZEC IsNot Nothing AndAlso POSTUP(i).OPERACIE_FREZA(j).RETAZEC.Length > 0 Then T = T & " " & POSTUP(i).OPERACIE_FREZA(j).RETAZEC(0)
                                    PRIDAJ_UZOL(G, N, 2, 7, i, "", False, False, Nothing, T, FARBA_TEXTU)
                                Next
                            End If
                    End Select
                Next
            End If
        Next
        ' The stored count includes rows scrolled out of view.
        POCET_UZLOV_V_STROME = N

        ' posuvnik stromu a jeho plus / minus polia pod kurzorom
        Using BR As New SolidBrush(Color.FromArgb(40, Color.Gray))
            ' An 18 px translucent gray strip at the left edge, plus the plus and minus areas of
            ' the scrollbar.
            G.FillRectangle(BR, 0, 0, 18, BITMAPA_PANELU.Height)
            G.FillRectangle(BR, POSUVNIK_STROMU_STVOREC_PLUS)
            G.FillRectangle(BR, POSUVNIK_STROMU_STVOREC_MINUS)
        End Using
        ' The scrollbar thumb turns darker while the mouse is over it or dragging it.
        G.FillRectangle(IIf(POSUVNIK_STROMU_MYS_NA_POSUVNIKU Or POSUVNIK_STROMU_MYS_STLACENA, Brushes.DimGray, Brushes.DarkGray), POSUVNIK_STROMU)
    End Sub

    ''' <summary>
    ''' Length of any array, or 0 for Nothing.
    ''' </summary>
    Function DLZKA_POLA(ByVal X As Array) As Integer
        If X Is Nothing Then Return 0
        Return X.Length
    End Function

    ''' <summary>
    ''' Adds one row at position N and increments N through ByRef, so the next call lands on the
    ''' next row. Y is the scroll offset plus N × 16 and X is 22 plus level × 16. Example: offset
    ''' -32, N 5, level 2 gives (54, 48).
    ''' </summary>
    Sub PRIDAJ_UZOL(ByVal G As Graphics, ByRef N As Integer, ByVal UROVEN As Integer, ByVal TYP As Integer, ByVal INDEX As Integer, ByVal KLUC As String,
                    ByVal ROZBALITELNY As Boolean, ByVal ROZBALENY As Boolean, ByVal IKONA As Bitmap, ByVal TEXT As String, ByVal FARBA As Brush)
        Dim Y As Integer = CInt(INKREMENT_POSUNUTIA_STROMU) + N * 16
        Dim X As Integer = 22 + UROVEN * 16
        N = N + 1
        Dim U As New UZOL_STROMU
        U.TYP = TYP
        U.INDEX = INDEX
        U.KLUC = KLUC
        U.ZNAK = New Rectangle(X, Y, 16, 16)
        Dim SIRKA As Integer = CInt(G.MeasureString(TEXT & "", PISMO_VYKRESU).Width) + 36
        U.OBDLZNIK = New Rectangle(X, Y, SIRKA, 16)
        ' The row is stored before the visibility test, so rows scrolled out of view can still be
        ' found.
        STROM_UZLY.Add(U)
        ' Rows lying wholly above or below the panel are not drawn.
        If Y + 16 < 0 Or Y > BITMAPA_PANELU.Height Then Exit Sub

        If ROZBALITELNY Then
            ' A collapsed row gets the plus icon and an expanded row the minus icon. When the icon
            ' is missing, a small box is drawn instead.
            Dim ZNAK As Bitmap = IIf(ROZBALENY, IKONA_STROMOVY_UZOL_MINUS, IKONA_STROMOVY_UZOL_PLUS)
            If ZNAK IsNot Nothing Then
                G.DrawImage(ZNAK, X, Y, 16, 16)
            Else
                G.DrawRectangle(Pens.Gray, X + 3, Y + 3, 9, 9)
                G.DrawLine(Pens.Black, X + 5, Y + 8, X + 10, Y + 8)
                ' The vertical stroke is drawn only when collapsed, turning the minus into a plus.
                If Not ROZBALENY Then G.DrawLine(Pens.Black, X + 8, Y + 5, X + 8, Y + 10)
            End If
        End If
        If IKONA IsNot Nothing Then G.DrawImage(IKONA, X + 16, Y, 16, 16)
        ' The text starts 34 px after the row origin, past the toggle and icon.
        G.DrawString(TEXT & "", PISMO_VYKRESU, FARBA, X + 34, Y + 2)
    End Sub

#End Region

End Class
