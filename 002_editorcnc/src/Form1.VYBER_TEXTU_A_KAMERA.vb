Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "PREKRESLENIE"
    Private Sub Panel_3DVIEW_Paint(sender As Object, e As PaintEventArgs) Handles Panel_3DVIEW.Paint
        KRESLIC_3D()
    End Sub
#End Region

#Region "MENU"
    Private Sub ZatvoritToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZatvoritToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Fanuc_ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Fanuc_ToolStripMenuItem.Click
        Fanuc_ToolStripMenuItem.Checked = True
        Heidenhain_SyntaxToolStripMenuItem.Checked = False
    End Sub

    Private Sub Heidenhain_SyntaxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Heidenhain_SyntaxToolStripMenuItem.Click
        Heidenhain_SyntaxToolStripMenuItem.Checked = True
        Fanuc_ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Okno Moznosti_stroja sa po zatvoreni len skryje, takze hodnoty ostanu; potom sa zoznamy
    ''' kodov nacitaju znova.
    ''' </summary>
    Private Sub MožnostiStrojaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MožnostiStrojaToolStripMenuItem.Click
        Moznosti_stroja.ShowDialog()
        NACITAJ_ZOZNAMY_KODOV()
    End Sub
#End Region

#Region "KLAVESNICA"
    ''' <summary>
    ''' Napisany znak z PovoleneZnaky sa vlozi za kurzor tak ako medzera v Panel1_PreviewKeyDown;
    ''' vybrany text nahradi.
    ''' </summary>
    Private Sub Panel_CODE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Panel_CODE.KeyPress
        If PovoleneZnaky.Contains(e.KeyChar) = False Then Exit Sub

        If SELECTED_AREA.VYBRANE = True Then
            VYMAZ_VYBER(SELECTED_AREA)
            If ((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU) > CURSOR_LINE Then VIEWPORT_POS.Y = (CURSOR_LINE * VELKOST_TEXTU) * -1
        End If

        Dim bitmap1 As New Bitmap(10, 10)
        Dim grafic1 As Graphics = Graphics.FromImage(bitmap1)

        Dim VSTUPNE_POLE As CHARAKTERY
        VSTUPNE_POLE.FARBA_TEXTU = Color.Black
        VSTUPNE_POLE.CH = e.KeyChar
        VSTUPNE_POLE.FARBA_POZADIA = Color.White
        VSTUPNE_POLE.HODNOTA = ""

        Dim SF As New StringFormat(StringFormat.GenericTypographic)
        SF.FormatFlags = SF.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
        SF.Trimming = StringTrimming.None

        VSTUPNE_POLE.BOD_X = grafic1.MeasureString(VSTUPNE_POLE.CH, FONT_TEXT, New Point(0, 0), SF).Width

        RETAZEC(CURSOR_LINE).RIADOK.Insert(CURSOR_POS_X + 1, VSTUPNE_POLE)
        CURSOR_POS_X += 1

        bitmap1.Dispose()
        grafic1.Dispose()

        ZVYRAZNI_RIADOK(CURSOR_LINE)

        NASTAV_SCROOL(VIEWPORT_POS.Y)

        KRESLIC_EDITORA()
    End Sub

    ''' <summary>
    ''' Shift zacne vyber na mieste kurzora (alebo pokracuje vo vybere, ktory na kurzore konci).
    ''' Sipky, Home, End, PgUp a PgDn s drzanym Shift posunu koniec vyberu na kurzor: KeyDown
    ''' formulara prichadza az po Panel1_PreviewKeyDown, ktory kurzor uz posunul.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        SHIFT = e.Shift

        If e.KeyCode = Keys.ShiftKey Then
            If SELECTED_AREA.VYBRANE = True And KURZOR_NA_POZICII_VYBERU(SELECTED_AREA) = True Then Exit Sub
            SELECTED_AREA = New SE_AR
            SELECTED_AREA.START_LINE = CURSOR_LINE
            SELECTED_AREA.START_CHAR = CURSOR_POS_X
            Exit Sub
        End If

        If SHIFT = False Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                SELECTED_AREA.END_LINE = CURSOR_LINE
                SELECTED_AREA.END_CHAR = CURSOR_POS_X
                SELECTED_AREA.VYBRANE = SELECTED_AREA.START_LINE <> SELECTED_AREA.END_LINE Or SELECTED_AREA.START_CHAR <> SELECTED_AREA.END_CHAR
                KRESLIC_EDITORA()
        End Select
    End Sub

    Private Sub Form1_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        SHIFT = e.Shift
    End Sub
#End Region

#Region "VYBER TEXTU"
    ''' <summary>
    ''' Zrusi vyber textu (SELECTED_AREA), text ostava.
    ''' </summary>
    Sub ZRUS_VYBER()
        SELECTED_AREA = New SE_AR
    End Sub

    ''' <summary>
    ''' True ak znak (RIADOK, ZNAK) lezi vo vybere. Pozicie vo vybere su pozicie kurzora, takze vyber
    ''' z pozicie 1 na 3 v jednom riadku obsahuje znaky 2 a 3.
    ''' </summary>
    Function CHAR_IN_AREA(ByVal RIADOK As Integer, ByVal ZNAK As Integer, ByVal SE As SE_AR) As Boolean
        CHAR_IN_AREA = False
        If SE.VYBRANE = False Then Exit Function

        Dim V As SE_AR = VYBER_OD_ZACIATKU(SE)
        If RIADOK < V.START_LINE Or RIADOK > V.END_LINE Then Exit Function
        If RIADOK = V.START_LINE And ZNAK <= V.START_CHAR Then Exit Function
        If RIADOK = V.END_LINE And ZNAK > V.END_CHAR Then Exit Function
        CHAR_IN_AREA = True
    End Function

    ''' <summary>
    ''' Vyber urobeny aj smerom dozadu vrati so zaciatkom pred koncom.
    ''' </summary>
    Function VYBER_OD_ZACIATKU(ByVal SE As SE_AR) As SE_AR
        VYBER_OD_ZACIATKU = SE
        If SE.START_LINE > SE.END_LINE Or (SE.START_LINE = SE.END_LINE And SE.START_CHAR > SE.END_CHAR) Then
            VYBER_OD_ZACIATKU.START_LINE = SE.END_LINE : VYBER_OD_ZACIATKU.START_CHAR = SE.END_CHAR
            VYBER_OD_ZACIATKU.END_LINE = SE.START_LINE : VYBER_OD_ZACIATKU.END_CHAR = SE.START_CHAR
        End If
    End Function

    ''' <summary>
    ''' Zmaze vybrany text a kurzor postavi na zaciatok vyberu. Riadky medzi zaciatkom a koncom
    ''' vyberu sa zmazu a zvysok posledneho riadku sa pripoji k prvemu.
    ''' </summary>
    Sub VYMAZ_VYBER(ByVal SE As SE_AR)
        Dim V As SE_AR = VYBER_OD_ZACIATKU(SE)
        If V.START_LINE = V.END_LINE Then
            RETAZEC(V.START_LINE).RIADOK.RemoveRange(V.START_CHAR + 1, V.END_CHAR - V.START_CHAR)
        Else
            Dim ZVYSOK As List(Of CHARAKTERY) = RETAZEC(V.END_LINE).RIADOK.Skip(V.END_CHAR + 1).ToList
            RETAZEC(V.START_LINE).RIADOK.RemoveRange(V.START_CHAR + 1, RETAZEC(V.START_LINE).RIADOK.Count - V.START_CHAR - 1)
            RETAZEC(V.START_LINE).RIADOK.AddRange(ZVYSOK)
            RETAZEC.RemoveRange(V.START_LINE + 1, V.END_LINE - V.START_LINE)
        End If

        CURSOR_LINE = V.START_LINE
        CURSOR_POS_X = V.START_CHAR
        ZRUS_VYBER()
    End Sub

    ''' <summary>
    ''' Kopia riadku s novym zoznamom znakov, takze zmena kopie nemeni povodny riadok.
    ''' </summary>
    Function KOPIA_JEDNEHO_RIADKU(ByVal X As RIADKY) As RIADKY
        KOPIA_JEDNEHO_RIADKU.RIADOK = New List(Of CHARAKTERY)(X.RIADOK)
        KOPIA_JEDNEHO_RIADKU.PARAMETRE_KODU = X.PARAMETRE_KODU
    End Function
#End Region

#Region "3D KAMERA"
    ''' <summary>
    ''' Nastavi kameru tak, aby videla body PTS spolu s bodmi drahy (BODYDRAHY): ciel do stredu
    ''' obalky, kamera zo smeru (1, -1, 1) v takej vzdialenosti aby sa obalka zmestila do mensej
    ''' strany panelu. Bez bodov sa pozera na nulu z pevnej vzdialenosti.
    ''' </summary>
    Sub SetupCameraToFitPoints(ByVal PTS() As Point3D, ByVal SIRKA As Integer, ByVal VYSKA As Integer)
        Dim VSETKY As New List(Of Point3D)
        If PTS Is Nothing = False Then VSETKY.AddRange(PTS)
        VSETKY.AddRange(BODYDRAHY)
        ' body drahy su konce usekov; zaciatok drahy (startovacia poloha) k nim
        If TOOLPATH IsNot Nothing AndAlso TOOLPATH.Length > 0 Then VSETKY.Add(New Point3D(TOOLPATH(0).X1, TOOLPATH(0).Y1, TOOLPATH(0).Z1))

        Dim MIN As New Point3D(0, 0, 0)
        Dim MAX As New Point3D(0, 0, 0)
        For i = 0 To VSETKY.Count - 1
            If i = 0 Or VSETKY(i).X < MIN.X Then MIN.X = VSETKY(i).X
            If i = 0 Or VSETKY(i).Y < MIN.Y Then MIN.Y = VSETKY(i).Y
            If i = 0 Or VSETKY(i).Z < MIN.Z Then MIN.Z = VSETKY(i).Z
            If i = 0 Or VSETKY(i).X > MAX.X Then MAX.X = VSETKY(i).X
            If i = 0 Or VSETKY(i).Y > MAX.Y Then MAX.Y = VSETKY(i).Y
            If i = 0 Or VSETKY(i).Z > MAX.Z Then MAX.Z = VSETKY(i).Z
        Next

        'polomer gule okolo obalky, najmenej 50 aby bol vidiet aj jeden bod
        Dim POLOMER As Double = Math.Max(Length(Subtract(MAX, MIN)) / 2, 50)
        'priemet vidi do 45 stupnov od osi, takze gula sa zmesti zo vzdialenosti polomer * odmocnina 2
        Dim VZDIALENOST As Double = POLOMER * 1.5 * Math.Sqrt(2)

        CameraTarget = New Point3D((MIN.X + MAX.X) / 2, (MIN.Y + MAX.Y) / 2, (MIN.Z + MAX.Z) / 2)
        Dim SMER As Point3D = Normalize(New Point3D(1, -1, 1))
        CameraPos = New Point3D(CameraTarget.X + SMER.X * VZDIALENOST, CameraTarget.Y + SMER.Y * VZDIALENOST, CameraTarget.Z + SMER.Z * VZDIALENOST)
        UpVector = New Point3D(0, 0, 1)
        ZoomFactor = 1
    End Sub

    ''' <summary>
    ''' Otoci kameru okolo ciela: posun mysi v X toci okolo osi Z, posun v Y meni vysku pohladu.
    ''' Vzdialenost od ciela sa nemeni a kamera neprejde cez pol.
    ''' </summary>
    Sub RotateCameraAroundTargetXY(ByVal dx As Integer, ByVal dy As Integer)
        Dim OFFSET As Point3D = Subtract(CameraPos, CameraTarget)
        Dim VZDIALENOST As Double = Length(OFFSET)
        If VZDIALENOST = 0 Then Exit Sub

        Dim UHOL_Z As Double = Math.Atan2(OFFSET.Y, OFFSET.X) - dx * 0.01
        Dim UHOL_VYSKA As Double = Math.Asin(Math.Max(-1, Math.Min(1, OFFSET.Z / VZDIALENOST))) + dy * 0.01
        UHOL_VYSKA = Math.Max(-1.55, Math.Min(1.55, UHOL_VYSKA))

        CameraPos = New Point3D(CameraTarget.X + VZDIALENOST * Math.Cos(UHOL_VYSKA) * Math.Cos(UHOL_Z),
                                CameraTarget.Y + VZDIALENOST * Math.Cos(UHOL_VYSKA) * Math.Sin(UHOL_Z),
                                CameraTarget.Z + VZDIALENOST * Math.Sin(UHOL_VYSKA))
    End Sub

    ''' <summary>
    ''' Bod ZA_KAMEROU lezi za rovinou kamery. Do OREZANY zapise bod usecky tesne pred kamerou;
    ''' False ak je aj druhy koniec za kamerou.
    ''' </summary>
    Function ClipLineToView(ByVal ZA_KAMEROU As Point3D, ByVal PRED_KAMEROU As Point3D, ByRef OREZANY As Point3D) As Boolean
        Const BLIZKA_ROVINA As Double = 0.01
        Dim SMER As Point3D = Normalize(Subtract(CameraTarget, CameraPos))
        Dim HLBKA_0 As Double = (ZA_KAMEROU.X - CameraPos.X) * SMER.X + (ZA_KAMEROU.Y - CameraPos.Y) * SMER.Y + (ZA_KAMEROU.Z - CameraPos.Z) * SMER.Z
        Dim HLBKA_1 As Double = (PRED_KAMEROU.X - CameraPos.X) * SMER.X + (PRED_KAMEROU.Y - CameraPos.Y) * SMER.Y + (PRED_KAMEROU.Z - CameraPos.Z) * SMER.Z
        If HLBKA_1 <= BLIZKA_ROVINA Then Return False

        Dim T As Double = (BLIZKA_ROVINA - HLBKA_0) / (HLBKA_1 - HLBKA_0)
        OREZANY = New Point3D(ZA_KAMEROU.X + T * (PRED_KAMEROU.X - ZA_KAMEROU.X),
                              ZA_KAMEROU.Y + T * (PRED_KAMEROU.Y - ZA_KAMEROU.Y),
                              ZA_KAMEROU.Z + T * (PRED_KAMEROU.Z - ZA_KAMEROU.Z))
        Return True
    End Function

    ''' <summary>
    ''' Popis bodu drahy v suradniciach nuloveho bodu, napriklad "X10 Y0 Z-5".
    ''' </summary>
    Function RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(ByVal BOD As Point3D, ByVal NUL_BOD As Point3D) As String
        Return "X" & Math.Round(BOD.X - NUL_BOD.X, 3) & " Y" & Math.Round(BOD.Y - NUL_BOD.Y, 3) & " Z" & Math.Round(BOD.Z - NUL_BOD.Z, 3)
    End Function

    ''' <summary>
    ''' Posunie deliacu ciaru medzi editorom a 3D pohladom na X formulara: pravy okraj 3D pohladu
    ''' ostava, medzera medzi panelmi ostava, oba panely sa prekreslia.
    ''' </summary>
    Sub POSUN_SCROOL_HORIZONTLANY_3DVIEW(ByVal BOD As Point)
        Dim MEDZERA As Integer = Panel_3DVIEW.Location.X - (Panel_CODE.Location.X + Panel_CODE.Width)
        Dim PRAVY_OKRAJ As Integer = Panel_3DVIEW.Location.X + Panel_3DVIEW.Width
        Dim SIRKA_CODE As Integer = BOD.X - MEDZERA - Panel_CODE.Location.X

        'editor musi mat miesto na cisla riadkov a posuvnik, 3D pohlad aspon tolko isto
        If SIRKA_CODE < VIEWPORT_POS.X + 2 * VELKOST_TEXTU Then Exit Sub
        If PRAVY_OKRAJ - BOD.X < VIEWPORT_POS.X + 2 * VELKOST_TEXTU Then Exit Sub

        Panel_CODE.Width = SIRKA_CODE
        Panel_3DVIEW.Location = New Point(BOD.X, Panel_3DVIEW.Location.Y)
        Panel_3DVIEW.Width = PRAVY_OKRAJ - BOD.X

        NASTAV_SCROOL(VIEWPORT_POS.Y)
        KRESLIC_EDITORA()
        KRESLIC_3D()
    End Sub
#End Region

End Class
