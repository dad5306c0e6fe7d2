''' <summary>
''' Ulohy pohladu, kreslenia a upravy z 001 tak, ako ich spusta pouzivatel - panel alebo
''' menu, kliky do vykresu s potvrdenim vo vyberovom formulari a OK dialogu.
''' </summary>
Public Class CadUlohyATests
    Implements IDisposable

    ''' <summary>
    ''' The Form1 instance that every helper and test acts on; New takes it and Dispose restores the
    ''' settings the tests change on it.
    ''' </summary>
    Private F As Form1
    ''' <summary>
    ''' The four backups are read in New before the view, smoothing and background are changed, and
    ''' Dispose writes them back, because tests alter the reference line, background colour and
    ''' antialias state through dialogs and panel clicks.
    ''' </summary>
    Private ZALOHA_CIARY As Form1.TYP_CIARY
    Private ZALOHA_POZADIA As Color
    Private ZALOHA_ANTIALIAS As Boolean
    Private ZALOHA_SMOT As Drawing2D.SmoothingMode

    ''' <summary>
    ''' Prazdny projekt a pohlad s mierkou 2 bez otocenia a bez mriezky, v ktorom je bod vykresu
    ''' (x, y) na paneli (400 + 2x, 500 - 2y).
    ''' </summary>
    Sub New()
        ' xUnit builds a new instance of this class for each test and calls Dispose after it, so
        ' this setup and the cleanup below bracket every test.
        F = SPUSTENY_FORM1()
        ZALOHA_CIARY = F.REFERENCNA_CIARA
        ZALOHA_POZADIA = F.FARBA_POZADIA
        ZALOHA_ANTIALIAS = F.ANTIALIAS
        ZALOHA_SMOT = F.SMOT
        ' Under this mapping, drawing point (40, 30) sits at pixel (480, 440) and one pixel spans
        ' 0.5 drawing units, which is why BLIZKO defaults to a 0.5 tolerance.
        POHLAD(400, 500, 2)
        ' With smoothing off and a white background, pixel colours read back from the panel bitmap
        ' start from known values.
        F.SMOT = Drawing2D.SmoothingMode.None
        F.FARBA_POZADIA = Color.White
    End Sub

    ''' <summary>
    ''' Nastavenia, ktore testy menia cez dialogy, sa vratia pre dalsie testy.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        ' Cleanup also runs after a failed assertion, since xUnit calls Dispose whatever the
        ' outcome.
        F.ZRUS_VSETKY_INSTRUKCIE()
        F.REFERENCNA_CIARA = ZALOHA_CIARY
        F.FARBA_POZADIA = ZALOHA_POZADIA
        F.ANTIALIAS = ZALOHA_ANTIALIAS
        F.SMOT = ZALOHA_SMOT
        ' Grid locking and the magnet are not backed up; they are forced off because the grid and
        ' magnet tests switch them on.
        F.GRID_LOCKING = False
        F.MAGNET = False
    End Sub

    ''' <summary>
    ''' P is in panel pixels, not drawing units; the event always reports one click, and DELTA
    ''' matters only for the wheel, where 120 is one notch.
    ''' </summary>
    Private Sub MYS(ByVal NAZOV As String, ByVal TLACIDLO As MouseButtons, ByVal P As Point, Optional ByVal DELTA As Integer = 0)
        UDALOST(F.Panel1, NAZOV, New MouseEventArgs(TLACIDLO, 1, P.X, P.Y, DELTA))
    End Sub

    ''' <summary>
    ''' Uloha prebehne bez jedinej spravy programu (chyba by inak cakala na zatvorenie).
    ''' </summary>
    Private Sub BEZ_SPRAV(ByVal ULOHA As Action)
        ' A wrapped test fails if SPRAVY reports any message for the action; tests that expect a
        ' message call SPRAVY directly and count what it returns.
        Assert.Empty(SPRAVY(ULOHA))
    End Sub

    ''' <summary>
    ''' The bound is inclusive: with the default 0.5, expected 40 passes against 40.5 and fails
    ''' against 40.6, and the failure text shows both values.
    ''' </summary>
    Private Sub BLIZKO(ByVal OCAKAVANE As Double, ByVal SKUTOCNE As Double, Optional ByVal TOLERANCIA As Double = 0.5)
        Assert.True(Math.Abs(OCAKAVANE - SKUTOCNE) <= TOLERANCIA, "ocakavane " & OCAKAVANE & ", je " & SKUTOCNE)
    End Sub

    ''' <summary>
    ''' All lines go to the form in one call in argument order, so in
    ''' Vyber_klikom_a_mazanie_klavesou_Delete the second line is index 1.
    ''' </summary>
    Private Sub PRIDAJ(ParamArray L() As Form1.USECKA)
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(L)
    End Sub

    ''' <summary>
    ''' Each point is black with Mierka 1; the name defaults to "P" unless a test needs distinct
    ''' names, as in Usecky_cez_vybrane_body.
    ''' </summary>
    Private Sub PRIDAJ_BOD(ByVal X As Double, ByVal Y As Double, Optional ByVal NAZOV As String = "P")
        F.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV({New Form1.B With {.X = X, .Y = Y, .Popis = NAZOV, .FARBA = Color.Black, .Mierka = 1}})
    End Sub

    ''' <summary>
    ''' START and ROZSTUP are in degrees as the tests use them: (0, 0, 20, 0, 180) is the semicircle
    ''' of radius 20 above the X axis, and a spread of 360 gives a full circle.
    ''' </summary>
    Private Sub PRIDAJ_OBLUK(ByVal X As Double, ByVal Y As Double, ByVal R As Double, ByVal START As Double, ByVal ROZSTUP As Double)
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(X, Y, R, START, ROZSTUP)})
    End Sub

    ' ======================================== POHLAD ========================================

    <Fact>
    Sub Zoom_kolieskom_drzi_bod_pod_mysou_tlacidla_menia_mierku()
        BEZ_SPRAV(Sub()
            ' M is the pixel of drawing point (40, 30) in the starting view; the move puts the
            ' cursor there before the wheel event.
            Dim M = NA_PANELI(40, 30)
            MYS("OnMouseMove", MouseButtons.None, M)
            ' One notch of 120 raises the scale from 2 to 2.2, a tenth more.
            MYS("OnMouseWheel", MouseButtons.None, M, 120)
            BLIZKO(2.2, F.POHLAD(0).Mierka, 0.0001)
            ' bod vykresu pod mysou ostane pod mysou
            BLIZKO(M.X, F.BOD_NA_PANELI(40, 30).X, 1)
            BLIZKO(M.Y, F.BOD_NA_PANELI(40, 30).Y, 1)
            ' The asserted values fit a factor of 0.9 for minus and 1.1 for plus: 2.2 × 0.9 = 1.98
            ' and 1.98 × 1.1 = 2.178. The zero button then returns to scale 1 with no shift.
            UDALOST(F.Panel_ZOOM_MINUS, "OnClick")
            BLIZKO(1.98, F.POHLAD(0).Mierka, 0.0001)
            UDALOST(F.Panel_ZOOM_PLUS, "OnClick")
            BLIZKO(2.178, F.POHLAD(0).Mierka, 0.0001)
            UDALOST(F.Panel_ZOOM_ZERO, "OnClick")
            Assert.Equal(1.0, F.POHLAD(0).Mierka)
            Assert.Equal(0.0, F.POHLAD(0).X_Posun)
        End Sub)
    End Sub

    <Fact>
    Sub Posun_tlacidlami_a_tahom_pravym_tlacidlom()
        BEZ_SPRAV(Sub()
            ' P0 is where drawing point (10, 10) is drawn before panning; the buttons must move it
            ' 10 pixels left and 10 down, with panel Y growing downward.
            Dim P0 = F.BOD_NA_PANELI(10, 10)
            UDALOST(F.Panel_MOVE_LEFT, "OnClick")
            UDALOST(F.Panel_MOVE_DOWN, "OnClick")
            Dim P1 = F.BOD_NA_PANELI(10, 10)
            BLIZKO(P0.X - 10, P1.X, 0.01)
            BLIZKO(P0.Y + 10, P1.Y, 0.01)
            ' tah pravym tlacidlom o (30, 20) pixelov posunie vykres rovnako
            MYS("OnMouseDown", MouseButtons.Right, New Point(300, 200))
            MYS("OnMouseMove", MouseButtons.Right, New Point(330, 220))
            MYS("OnMouseUp", MouseButtons.Right, New Point(330, 220))
            ' The right-button release is followed by closing ContextMenuStrip1, so no menu stays
            ' open while the remaining steps run.
            F.ContextMenuStrip1.Close()
            Dim P2 = F.BOD_NA_PANELI(10, 10)
            BLIZKO(P1.X + 30, P2.X, 0.01)
            BLIZKO(P1.Y + 20, P2.Y, 0.01)
        End Sub)
    End Sub

    <Fact>
    Sub Otoceny_pohlad_klik_bodom_vlozi_bod_pod_kurzorom()
        BEZ_SPRAV(Sub()
            ' Two rotate-left clicks give an angle of 10, so each adds 5 degrees; a click aimed at
            ' drawing point (40, 20) must still store those coordinates within 0.5 in the rotated
            ' view.
            UDALOST(F.Panel_ROTATE_LEFT, "OnClick")
            UDALOST(F.Panel_ROTATE_LEFT, "OnClick")
            Assert.Equal(10.0, F.POHLAD(0).Uhol)
            UDALOST(F.Panel_insert_point, "OnClick")
            KLIK(40, 20)
            Assert.Single(F.BOD)
            BLIZKO(40, F.BOD(0).X)
            BLIZKO(20, F.BOD(0).Y)
            ' Plane fit returns the view to angle 0.
            UDALOST(F.Panel_PLANE_FIT, "OnClick")
            Assert.Equal(0.0, F.POHLAD(0).Uhol)
        End Sub)
    End Sub

    <Fact>
    Sub Novy_pohlad_ulozi_aktualny_a_dalsi_pohlad_ich_strieda()
        ' This test is not wrapped in BEZ_SPRAV because the duplicate-name step below expects
        ' exactly one message. The shift of 25 set on the current view must reappear on the saved
        ' view.
        F.POHLAD(0).X_Posun = 25
        ' navrhnuty nazov nasleduje po nazve posledneho pohladu
        UDALOST(F.PANEL_VIEW_PORT_NEW, "OnClick")
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_NOVY_POHLAD
        Assert.True(D.Visible)
        Assert.Equal("WIEVPORT02", D.TextBox_nazov.Text)
        UDALOST(D.Button_ok, "OnClick")
        Assert.Equal(2, F.POHLAD.Length)
        Assert.Equal("WIEVPORT02", F.POHLAD(1).Popis)
        Assert.Equal(25.0, F.POHLAD(1).X_Posun)
        Assert.Equal(1, F.INDEX_POHLADU)
        ' rovnaky nazov druhy raz neprejde
        UDALOST(F.PANEL_VIEW_PORT_NEW, "OnClick")
        D = WindowsApplication1.My.MyProject.Forms.Form_NOVY_POHLAD
        D.TextBox_nazov.Text = "WIEVPORT01"
        Assert.Single(SPRAVY(Sub() UDALOST(D.Button_ok, "OnClick")))
        Assert.Equal(2, F.POHLAD.Length)
        ' The dialog is closed by hand after the refused name, so it is not left over the
        ' following steps.
        D.Close()
        ' dalsi pohlad ide dokola
        UDALOST(F.Panel_NEXT_VIEW, "OnClick")
        ' With two views, the next-view button wraps: index 1 goes to 0 and then back to 1.
        Assert.Equal(0, F.INDEX_POHLADU)
        UDALOST(F.Panel_NEXT_VIEW, "OnClick")
        Assert.Equal(1, F.INDEX_POHLADU)
    End Sub

    <Fact>
    Sub Antialias_kresli_sikme_ciary_s_prechodovymi_farbami()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(0, 0, 100, 37))
            ' Redraws with KRESLIC and counts distinct ARGB values in a window running 200 pixels
            ' right of the pixel of (0, 0) and from 80 above it to 2 below; at scale 2 the line to
            ' (100, 37) spans 200 pixels across and 74 up, so it fits inside.
            Dim POCET_ODTIENOV = Function() As Integer
                                     F.KRESLIC()
                                     Dim A = F.BOD_NA_PANELI(0, 0)
                                     Dim FARBY As New HashSet(Of Integer)
                                     For X = CInt(A.X) To CInt(A.X) + 200
                                         For Y = CInt(A.Y) - 80 To CInt(A.Y) + 2
                                             FARBY.Add(F.BITMAPA_PANELU.GetPixel(X, Y).ToArgb())
                                         Next
                                     Next
                                     Return FARBY.Count
                                 End Function
            ' Program sa spusta s antialiasom, preto ho prvy klik na panel vypne a druhy zapne.
            UDALOST(F.Panel_ANTIALIAS, "OnClick")
            Assert.Equal(Drawing2D.SmoothingMode.None, F.SMOT)
            ' Without smoothing only the line colour and the white background appear, so exactly 2
            ' distinct values are found.
            Assert.Equal(2, POCET_ODTIENOV())
            UDALOST(F.Panel_ANTIALIAS, "OnClick")
            Assert.Equal(Drawing2D.SmoothingMode.AntiAlias, F.SMOT)
            ' With antialiasing, blended edge pixels on the sloping line add shades beyond those
            ' two.
            Assert.True(POCET_ODTIENOV() > 2)
        End Sub)
    End Sub

    <Fact>
    Sub Farba_pozadia_z_dialogu_farieb()
        BEZ_SPRAV(Sub()
            ' The first action opens the modal colour dialog; the second, given the open dialog D,
            ' picks Navy and sets DialogResult to OK as a user confirming would.
            V_MODALNOM(Sub() UDALOST(F.Panel_FARBA_POZADIA, "OnClick"),
                       Sub(D)
                           F.ColorDialog1.Color = Color.Navy
                           D.DialogResult = DialogResult.OK
                       End Sub)
            Assert.Equal(Color.Navy.ToArgb(), F.FARBA_POZADIA.ToArgb())
            ' The pixel two in from the bottom-right corner shows that the panel was repainted in
            ' the new colour, not only that the field changed.
            Assert.Equal(Color.Navy.ToArgb(), F.BITMAPA_PANELU.GetPixel(F.BITMAPA_PANELU.Width - 2, F.BITMAPA_PANELU.Height - 2).ToArgb())
        End Sub)
    End Sub

    <Fact>
    Sub Zamknutie_mriezky_prichyti_klik_na_mriezku()
        BEZ_SPRAV(Sub()
            ' The first click on Panel_GRID_LOOKING must turn GRID_LOCKING on before the point
            ' tool is chosen.
            UDALOST(F.Panel_GRID_LOOKING, "OnClick")
            Assert.True(F.GRID_LOCKING)
            UDALOST(F.Panel_insert_point, "OnClick")
            ' pri mierke 2 je krok mriezky 10
            KLIK(33, 18)
            ' At step 10, (33, 18) snaps to the nearest grid node (30, 20); the comparison is
            ' exact, with no tolerance.
            Assert.Equal(30.0, F.BOD(0).X)
            Assert.Equal(20.0, F.BOD(0).Y)
            ' pri mierke presne 10 je krok mriezky 1
            POHLAD(400, 500, 10) : F.GRID_LOCKING = True
            KLIK(3.3, 1.8)
            Assert.Equal({3.0, 2.0}, {F.BOD(1).X, F.BOD(1).Y})
            UDALOST(F.Panel_GRID_LOOKING, "OnClick")
            Assert.False(F.GRID_LOCKING)
        End Sub)
    End Sub

    <Fact>
    Sub Nastavenie_mriezky_pociatok_klikom_pripoji_mriezku_a_OK_ulozi_farby()
        BEZ_SPRAV(Sub()
            PRIDAJ_BOD(20, 10)
            ' A 10 by 10 unrotated grid with two squares toward plus X and plus Y and none toward
            ' minus, anchored at (20, 10), covers x 20 to 40 and y 10 to 30: three horizontal and
            ' three vertical lines, six in all.
            UDALOST(F.Panel_GRID_SETTING, "OnClick")
            Dim G = WindowsApplication1.My.MyProject.Forms.Form_GRID_SETTING
            G.CheckBox_grid.Checked = True
            G.NumericUpDown_velkost_stvorca_X.Value = 10
            G.NumericUpDown_velkost_stvorca_Y.Value = 10
            G.NumericUpDown_uhol_gridu.Value = 0
            G.NumericUpDown_x_gridu_plus.Value = 2
            G.NumericUpDown_y_gridu_plus.Value = 2
            G.NumericUpDown_x_gridu_minus.Value = 0
            G.NumericUpDown_y_gridu_minus.Value = 0
            ' The origin is chosen by clicking the existing point, after which the form reports
            ' the point as defined, with X 20.
            UDALOST(G.Button_zvolit_pociatok, "OnClick")
            KLIK_BOD(20, 10, "POINT")
            Assert.True(F.FORMULAR_GRID_SETTING_BOD_DEFINOVANY)
            Assert.Equal(20.0, F.FORMULAR_GRID_SETTING_BOD.X)
            UDALOST(G.Button_pripojit_grid, "OnClick")
            Assert.Equal(6, F.PRIAMKA.Length)
            ' Min and Max make the checks independent of which end each grid line was stored from;
            ' this one is the bottom edge y = 10 and the next is the right edge x = 40.
            Assert.Contains(F.PRIAMKA, Function(L) L.Y1 = 10 And L.Y2 = 10 And Math.Min(L.X1, L.X2) = 20 And Math.Max(L.X1, L.X2) = 40)
            Assert.Contains(F.PRIAMKA, Function(L) L.X1 = 40 And L.X2 = 40 And Math.Min(L.Y1, L.Y2) = 10 And Math.Max(L.Y1, L.Y2) = 30)
            ' OK prenesie farby formulara do Form1
            UDALOST(F.Panel_GRID_SETTING, "OnClick")
            G = WindowsApplication1.My.MyProject.Forms.Form_GRID_SETTING
            ' DoEvents lets pending window messages run, so the reopened dialog is fully shown
            ' before its colour field is set.
            Application.DoEvents()
            G.farba_textu = Color.Orange
            UDALOST(G.Button_ok, "OnClick")
            Assert.Equal(Color.Orange.ToArgb(), F.GRID_FARBA_TEXT.ToArgb())
            ' OK copies the text colour to GRID_FARBA_TEXT and clears the FORMULAR_GRID_SETTING
            ' flag.
            Assert.False(F.FORMULAR_GRID_SETTING)
        End Sub)
    End Sub

    <Fact>
    Sub Magnet_po_zastaveni_mysi_zachyti_koniec_usecky()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(0, 0, 50, 0))
            UDALOST(F.Panel_MAGNET, "OnClick")
            Assert.True(F.MAGNET)
            ' Skutocny kurzor stoji nad koncom usecky ako u pouzivatela a jeho cakajuce pohyby z X servera
            ' prebehnu pred pohybom mysi testu, z ktoreho sa bod mysi pocita.
            Cursor.Position = F.Panel1.PointToScreen(NA_PANELI(50, 0))
            ' Ten rounds of DoEvents with a 10 ms sleep let queued cursor moves drain before the
            ' test's own move event is sent.
            For I = 1 To 10 : Application.DoEvents() : Threading.Thread.Sleep(10) : Next
            MYS("OnMouseMove", MouseButtons.None, NA_PANELI(50, 0))
            ' Detection is awaited by polling for up to 5 seconds while pumping messages, because
            ' the test expects the catch after the mouse has stopped rather than at once.
            Dim KONIEC = Date.Now.AddSeconds(5)
            While F.DETEKOVANE_USECKY_DETEKCIA.Length = 0 And Date.Now < KONIEC
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
            Assert.NotEmpty(F.DETEKOVANE_USECKY_DETEKCIA)
            ' The first detection must be flagged as the end point of the line.
            Assert.True(F.DETEKOVANE_USECKY_DETEKCIA(0).ZACHYTENA_USECKA_BOD_KONCOVY)
            UDALOST(F.Panel_MAGNET, "OnClick")
            Assert.False(F.MAGNET)
        End Sub)
    End Sub

    <Fact>
    Sub Krok_spat_vrati_model_pred_poslednou_operaciou()
        BEZ_SPRAV(Sub()
            ' Each click in point mode adds one point and the status line shows the count in
            ' brackets; each backward step removes exactly one, down to none.
            UDALOST(F.Panel_insert_point, "OnClick")
            KLIK(10, 10)
            KLIK(20, 10)
            Assert.Equal(2, F.BOD.Length)
            Assert.Contains("[2]", F.Stavovy_riadok.Text)
            UDALOST(F.Panel_BACKWARD, "OnClick")
            Assert.Single(F.BOD)
            Assert.Contains("[1]", F.Stavovy_riadok.Text)
            UDALOST(F.Panel_BACKWARD, "OnClick")
            Assert.Empty(F.BOD)
        End Sub)
    End Sub

    ' ======================================== KRESLENIE ========================================

    <Fact>
    Sub Bod_klavesnicou_od_referencneho_bodu_zvoleneho_klikom()
        BEZ_SPRAV(Sub()
            ' The reference point (10, 5) exists before the tool starts, and picking it later adds
            ' no point, as the Single check after KLIK_BOD shows.
            PRIDAJ_BOD(10, 5)
            UDALOST(F.Panel_insert_point, "OnClick")
            ' The cursor is parked at (60, 60), away from the reference, so a result of (13, 9)
            ' shows that the point comes from the reference and the offset, not from the cursor.
            MYS("OnMouseMove", MouseButtons.None, NA_PANELI(60, 60))
            ' The X key, sent as a preview key event on the panel, must open the coordinate dialog
            ' while the point tool is active.
            UDALOST(F.Panel1, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.X))
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_coordinate_point_dialog
            Assert.True(D.Visible)
            D.ComboBox1.SelectedIndex = 4
            UDALOST(D.Button_definuj_bod, "OnClick")
            KLIK_BOD(10, 5, "POINT")
            Assert.Single(F.BOD)
            D.NumericUpDown_x_value.Value = 3
            D.NumericUpDown_y_value.Value = 4
            ' The offset (3, 4) from reference (10, 5) gives (13, 9); the third argument of
            ' Assert.Equal is the number of decimal places compared.
            UDALOST(D.Button_ok, "OnClick")
            Assert.Equal(2, F.BOD.Length)
            Assert.Equal(13.0, F.BOD(1).X, 6)
            Assert.Equal(9.0, F.BOD(1).Y, 6)
        End Sub)
    End Sub

    <Fact>
    Sub Vlozit_bod_z_menu_od_posledneho_bodu()
        BEZ_SPRAV(Sub()
            ' The menu dialog offsets from the last point (10, 5): with (7, -2) the new point is
            ' (17, 3), and the form is no longer active after OK.
            PRIDAJ_BOD(10, 5)
            F.VložiťToolStripMenuItem.PerformClick()
            Dim D = WindowsApplication1.My.MyProject.Forms.Form3_Vloz_bod
            UDALOST(D.Panel_XY, "OnClick")
            D.NUD_Xnovy.Value = 7
            D.NUD_Ynovy.Value = -2
            UDALOST(D.Button_ok, "OnClick")
            Assert.Equal(2, F.BOD.Length)
            Assert.Equal(17.0, F.BOD(1).X, 6)
            Assert.Equal(3.0, F.BOD(1).Y, 6)
            Assert.False(F.formular_aktivny)
        End Sub)
    End Sub

    <Fact>
    Sub Retazec_useciek_klikmi_a_pravym_tlacidlom_v_style_referencnej_ciary()
        BEZ_SPRAV(Sub()
            PRIDAJ_BOD(40, 0)
            ' Thickness 3 on the reference line must be copied to lines drawn afterwards, which
            ' the check on the second line confirms.
            F.REFERENCNA_CIARA.HRUBKA = 3
            UDALOST(F.Panel_kreslenie_useka, "OnClick")
            ' The second click snaps to the existing point, so the shared corner (40, 0) is
            ' compared exactly, while the free clicks are checked with BLIZKO.
            KLIK_BOD(0, 0)
            KLIK_BOD(40, 0, "POINT")
            KLIK_BOD(40, 30)
            MYS("OnMouseMove", MouseButtons.None, NA_PANELI(70, 70))
            ' nahlad rozpracovanej usecky ide za kurzorom tohto pohybu
            Dim NAHLAD = F.KRESLENIE_USECKY_NX_POLE(F.KRESLENIE_USECKY_NX_POLE.Length - 1)
            BLIZKO(70, NAHLAD.X2) : BLIZKO(70, NAHLAD.Y2)
            ' The right click ends the chain with two lines, one per consecutive pair of clicks,
            ' and KRESLENIE_USECKY_NX is still set afterwards.
            PRAVY_KLIK()
            Assert.Equal(2, F.PRIAMKA.Length)
            BLIZKO(0, F.PRIAMKA(0).X1) : BLIZKO(0, F.PRIAMKA(0).Y1)
            Assert.Equal(40.0, F.PRIAMKA(0).X2) : Assert.Equal(0.0, F.PRIAMKA(0).Y2)
            Assert.Equal(40.0, F.PRIAMKA(1).X1) : Assert.Equal(0.0, F.PRIAMKA(1).Y1)
            BLIZKO(40, F.PRIAMKA(1).X2) : BLIZKO(30, F.PRIAMKA(1).Y2)
            Assert.Equal(3, F.PRIAMKA(1).Hrubka_Ciary)
            Assert.True(F.KRESLENIE_USECKY_NX)
        End Sub)
    End Sub

    <Fact>
    Sub Predvoleny_typ_ciary_z_dialogu()
        BEZ_SPRAV(Sub()
            ' ComboBox index 1 maps to DashStyle.Dash, as asserted below; DoEvents first lets the
            ' dialog finish showing before its controls are set.
            UDALOST(F.Panel_line_definition, "OnClick")
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_TYP_CIARY
            Application.DoEvents()
            D.NumericUpDown1.Value = 4
            D.ComboBox1.SelectedIndex = 1
            D.TextBox1.Text = "OBRYS"
            UDALOST(D.Button_ok, "OnClick")
            Assert.Equal(4, F.REFERENCNA_CIARA.HRUBKA)
            Assert.Equal(Drawing2D.DashStyle.Dash, F.REFERENCNA_CIARA.STYL)
            Assert.Equal("OBRYS", F.REFERENCNA_CIARA.NAZOV)
        End Sub)
    End Sub

    <Fact>
    Sub Usecky_cez_vybrane_body()
        BEZ_SPRAV(Sub()
            PRIDAJ_BOD(0, 0, "A")
            PRIDAJ_BOD(10, 0, "B")
            PRIDAJ_BOD(10, 10, "C")
            F.ZDvochBodovToolStripMenuItem.PerformClick()
            Dim D = WindowsApplication1.My.MyProject.Forms.Form2_Uecky_zbodov
            ' Points are taken in list order 0, 2, 1, that is A, C, B, so the chain runs from A to
            ' C and then from C to B: two lines from three points, the last one named RETAZ.
            For Each I In {0, 2, 1}
                D.ListBox1.SelectedIndex = I
                UDALOST(D.tlacidlo_pridaj, "OnClick")
            Next
            D.textbox_nazov_prvku.Text = "RETAZ"
            UDALOST(D.Button1, "OnClick")
            Assert.Equal(2, F.PRIAMKA.Length)
            Assert.Equal({0.0, 0.0, 10.0, 10.0}, {F.PRIAMKA(0).X1, F.PRIAMKA(0).Y1, F.PRIAMKA(0).X2, F.PRIAMKA(0).Y2})
            Assert.Equal({10.0, 10.0, 10.0, 0.0}, {F.PRIAMKA(1).X1, F.PRIAMKA(1).Y1, F.PRIAMKA(1).X2, F.PRIAMKA(1).Y2})
            Assert.Equal("RETAZ", F.PRIAMKA(1).Nazov)
        End Sub)
    End Sub

    <Fact>
    Sub Obluk_klikmi_stred_polomer_a_koniec()
        BEZ_SPRAV(Sub()
            UDALOST(F.Panel_kreslenie_kruznice, "OnClick")
            ' The clicks give centre (0, 0) and radius point (30, 0); the moves then walk along
            ' radius 30 from 10 to 90 degrees in 20-degree steps before the end click at (0, 30),
            ' and the spread must be 90 within 2 degrees.
            KLIK_BOD(0, 0)
            MYS("OnMouseMove", MouseButtons.None, NA_PANELI(30, 0))
            KLIK_BOD(30, 0)
            For Each U In {10, 30, 50, 70, 90}
                MYS("OnMouseMove", MouseButtons.None, NA_PANELI(30 * Math.Cos(U * Math.PI / 180), 30 * Math.Sin(U * Math.PI / 180)))
            Next
            KLIK(0, 30)
            Assert.Single(F.KRUZNICA)
            BLIZKO(0, F.KRUZNICA(0).X) : BLIZKO(0, F.KRUZNICA(0).Y)
            BLIZKO(30, F.KRUZNICA(0).Polomer)
            BLIZKO(90, F.KRUZNICA(0).rozstupovy_uhol, 2)
            ' obluk zacina na kladnej osi X
            Dim Z = F.PARAMETER_C_START_P(F.KRUZNICA(0))
            BLIZKO(30, Z.X) : BLIZKO(0, Z.Y)
        End Sub)
    End Sub

    <Fact>
    Sub Obluky_do_vybranych_bodov()
        BEZ_SPRAV(Sub()
            PRIDAJ_BOD(0, 0)
            PRIDAJ_BOD(50, 0)
            ' With radius 12, spread 180 and both listed points selected, one arc is made per
            ' point, the second one centred on (50, 0).
            V_MODALNOM(Sub() F.VložiťToolStripMenuItem1.PerformClick(),
                       Sub()
                           Dim D = WindowsApplication1.My.MyProject.Forms.Form5_Obluk_do_bodu
                           D.NumericUpDown_polomer.Value = 12
                           D.NumericUpDown_rozstup_uhol.Value = 180
                           D.ListBox1.SetSelected(0, True)
                           D.ListBox1.SetSelected(1, True)
                           UDALOST(D.Button1, "OnClick")
                       End Sub)
            Assert.Equal(2, F.KRUZNICA.Length)
            Assert.Equal(50.0, F.KRUZNICA(1).X)
            Assert.Equal(12.0, F.KRUZNICA(1).Polomer)
            Assert.Equal(180.0, F.KRUZNICA(1).rozstupovy_uhol)
            ' OK bez vybraneho bodu nevlozi obluky z predosleho vyberu
            V_MODALNOM(Sub() F.VložiťToolStripMenuItem1.PerformClick(),
                       Sub() UDALOST(WindowsApplication1.My.MyProject.Forms.Form5_Obluk_do_bodu.Button1, "OnClick"))
            Assert.Equal(2, F.KRUZNICA.Length)
        End Sub)
    End Sub

    <Fact>
    Sub Obluk_useckou_je_sumerny_okolo_smeru_usecky()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(0, 0, 50, 0))
            ' The click at (25, 0) picks the line. With radius 20 and spread 90, the arc is
            ' centred at X 0 and its ends mirror each other across the X axis, near (14.14,
            ' ±14.14), since 20 × cos 45° ≈ 14.14.
            F.OblúkÚsečkouToolStripMenuItem.PerformClick()
            KLIK(25, 0)
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_obluk_useckou
            D.NumericUpDown_polomer.Value = 20
            D.NumericUpDown_rozstup_uhol.Value = 90
            UDALOST(D.Button1, "OnClick")
            Assert.Single(F.KRUZNICA)
            Assert.Equal(0.0, F.KRUZNICA(0).X)
            Assert.Equal(20.0, F.KRUZNICA(0).Polomer)
            Dim A = F.PARAMETER_C_START_P(F.KRUZNICA(0))
            Dim B = F.PARAMETER_C_END_P(F.KRUZNICA(0))
            BLIZKO(A.X, B.X, 0.001)
            BLIZKO(-A.Y, B.Y, 0.001)
            Assert.True(A.X > 0)
        End Sub)
    End Sub

    <Fact>
    Sub Obluk_startovacim_bodom_a_stredom()
        BEZ_SPRAV(Sub()
            PRIDAJ_BOD(30, 0, "S")
            PRIDAJ_BOD(0, 0, "C")
            UDALOST(F.Panel_C_dvoma_bodmi, "OnClick")
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_obluk_start_bodom_a_stredom
            ' Start S (30, 0) and centre C (0, 0) give radius 30; the check accepts (30, 0) as
            ' either end, so it holds whichever end the stored arc begins from.
            D.RadioButton_uhlom.Checked = True
            D.RadioButton_protismere_hod_ruc.Checked = True
            D.NumericUpDown1.Value = 90
            ' OK pred zvolenim bodov nic neprida
            UDALOST(D.Button_ok, "OnClick")
            Assert.Empty(F.KRUZNICA)
            KLIK_BOD(30, 0, "POINT")
            KLIK_BOD(0, 0, "POINT")
            UDALOST(D.Button_ok, "OnClick")
            Assert.Single(F.KRUZNICA)
            Assert.Equal(30.0, F.KRUZNICA(0).Polomer, 6)
            Assert.Equal(90.0, F.KRUZNICA(0).rozstupovy_uhol, 6)
            Dim A = F.PARAMETER_C_START_P(F.KRUZNICA(0))
            Dim B = F.PARAMETER_C_END_P(F.KRUZNICA(0))
            Assert.True((Math.Abs(A.X - 30) < 0.001 And Math.Abs(A.Y) < 0.001) Or (Math.Abs(B.X - 30) < 0.001 And Math.Abs(B.Y) < 0.001))
        End Sub)
    End Sub

    <Fact>
    Sub Rozdelit_obluk_na_obluky_nahradi_obluk()
        BEZ_SPRAV(Sub()
            PRIDAJ_OBLUK(0, 0, 20, 0, 180)
            ' Clicking (0, 20), the top of the semicircle, selects it and moves the tool to phase
            ' 1; three segments without keeping the original replace the 180-degree arc with three
            ' arcs of 60 degrees.
            F.RozdeliťToolStripMenuItem1.PerformClick()
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_rozdelit_obluk
            D.RadioButton_rozdelit_na_obluky.Checked = True
            D.NumericUpDown_POCET_SEGMENTOV.Value = 3
            D.CheckBox_ponechat_tvoriaci_prvok.Checked = False
            KLIK(0, 20)
            Assert.Equal(1, F.ROZDELENIE_KRUZNICE_FAZA)
            UDALOST(D.Button2, "OnClick")
            Assert.Equal(3, F.KRUZNICA.Length)
            Assert.All(F.KRUZNICA, Sub(K) Assert.Equal(60.0, K.rozstupovy_uhol, 6))
        End Sub)
    End Sub

    <Fact>
    Sub N_uholnik_stredom_a_vrcholom()
        BEZ_SPRAV(Sub()
            ' Six sides from centre (0, 0) and vertex (20, 0): each line's start point must lie at
            ' the same distance from the centre within 0.001, and that distance must be 20 within
            ' one.
            UDALOST(F.Panel_n_uholnik, "OnClick")
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_n_hran
            D.NumericUpDown1.Value = 6
            KLIK_BOD(0, 0)
            KLIK_BOD(20, 0)
            Assert.Equal(6, F.PRIAMKA.Length)
            Dim R = F.PRIAMKA.Select(Function(L) Math.Sqrt(L.X1 ^ 2 + L.Y1 ^ 2)).ToArray()
            Assert.All(R, Sub(X) BLIZKO(R(0), X, 0.001))
            BLIZKO(20, R(0), 1)
        End Sub)
    End Sub

    ' ======================================== UPRAVY ========================================

    <Fact>
    Sub Vyber_klikom_a_mazanie_klavesou_Delete()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(0, 0, 50, 0), USECKA(0, 30, 50, 30))
            PRIDAJ_BOD(80, 80)
            ' Clicks at (25, 30) and (80, 80) select the second line and the only point; Delete on
            ' the form removes both, leaving the line at y = 0.
            UDALOST(F.Panel_cursor_select, "OnClick")
            KLIK(25, 30)
            KLIK(80, 80)
            Assert.Equal({1}, F.SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA)
            Assert.Equal({0}, F.SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD)
            UDALOST(F, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            Assert.Single(F.PRIAMKA)
            Assert.Equal(0.0, F.PRIAMKA(0).Y1)
            Assert.Empty(F.BOD)
        End Sub)
    End Sub

    <Fact>
    Sub Strihanie_obluka_po_priesecnik_s_useckou()
        BEZ_SPRAV(Sub()
            ' polkruh R 20 nad osou X a zvisla usecka x = 0 ho pretina v (0, 20)
            PRIDAJ_OBLUK(0, 0, 20, 0, 180)
            PRIDAJ(USECKA(0, -10, 0, 40))
            UDALOST(F.Panel_CUTTING, "OnClick")
            ' The click at 45 degrees, right of the line x = 0, removes that side; the remaining
            ' 90 degrees end at (-20, 0), so one end has X below -19.
            KLIK(20 * Math.Cos(Math.PI / 4), 20 * Math.Sin(Math.PI / 4))
            Assert.Single(F.KRUZNICA)
            BLIZKO(90, F.KRUZNICA(0).rozstupovy_uhol, 0.01)
            Dim A = F.PARAMETER_C_START_P(F.KRUZNICA(0))
            Dim B = F.PARAMETER_C_END_P(F.KRUZNICA(0))
            Assert.True(Math.Min(A.X, B.X) < -19)
            ' plna kruznica s priesecnikmi v 60 a 300 stupnoch: klik presne v uhle 0 ostrihne cast cez 0
            PRIDAJ_OBLUK(100, 0, 20, 0, 360)
            PRIDAJ(USECKA(110, -30, 110, 30))
            ' The line x = 110 meets the circle where cos θ = 10/20, at 60 and 300 degrees;
            ' removing the 120 degrees through 0 leaves a spread of 240.
            KLIK(120, 0)
            BLIZKO(240, F.KRUZNICA.Single(Function(K) K.X = 100).rozstupovy_uhol, 0.01)
        End Sub)
    End Sub

    <Fact>
    Sub Priesecniky_useciek_vlozia_body()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(0, 0, 40, 40, "A"), USECKA(0, 40, 40, 0, "B"))
            ' The diagonals of the square from 0 to 40 cross at (20, 20), where one point with the
            ' typed name is inserted.
            V_MODALNOM(Sub() F.StrihaťToolStripMenuItem.PerformClick(),
                       Sub()
                           Dim D = WindowsApplication1.My.MyProject.Forms.Form_PRIESECNIK_USECIEK
                           D.RadioButton_vloz_body.Checked = True
                           D.ListBox1.SetSelected(0, True)
                           D.ListBox1.SetSelected(1, True)
                           D.TextBox1.Text = "PRIESECNIK"
                           UDALOST(D.Button1, "OnClick")
                       End Sub)
            Assert.Single(F.BOD)
            Assert.Equal(20.0, F.BOD(0).X, 6)
            Assert.Equal(20.0, F.BOD(0).Y, 6)
            Assert.Equal("PRIESECNIK", F.BOD(0).Popis)
        End Sub)
    End Sub

    <Fact>
    Sub Zrkadlenie_podla_osi_klikmi_a_pravym_tlacidlom()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(0, -50, 0, 50, "OS"), USECKA(10, 10, 30, 20, "X"))
            UDALOST(F.Panel_MIRROR, "OnClick")
            ' The first click picks the axis x = 0, the next two hit the midpoint (20, 15) of the
            ' line to mirror, and the right click finishes: exactly one mirrored copy, (-10, 10)
            ' to (-30, 20), is appended and mirror mode ends.
            KLIK(0, -25)
            KLIK(20, 15)
            KLIK(20, 15)
            PRAVY_KLIK()
            Assert.Equal(3, F.PRIAMKA.Length)
            Assert.Equal({-10.0, 10.0, -30.0, 20.0}, {F.PRIAMKA(2).X1, F.PRIAMKA(2).Y1, F.PRIAMKA(2).X2, F.PRIAMKA(2).Y2})
            Assert.False(F.ZRKADLENIE_PRVKOV)
        End Sub)
    End Sub

    <Fact>
    Sub Linearne_pole_smerom_usecky()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(0, 0, 10, 0, "SMER"))
            PRIDAJ_BOD(0, 30)
            UDALOST(F.Panel_LINEAR_ARRAY, "OnClick")
            ' Clicking (5, 0) picks the direction line along +X, and (0, 30) picks the point;
            ' spacing 15 and count 3 add copies at X 15, 30 and 45, so with the original there are
            ' four points, all at Y 30, rounded to six places before the exact comparison.
            KLIK(5, 0)
            KLIK(0, 30)
            Dim D = WindowsApplication1.My.MyProject.Forms.Form2_linearne_pole
            D.NumericUpDown_ROZSTUP.Value = 15
            D.NumericUpDown_MNOZSTVO.Value = 3
            UDALOST(D.Button_OK, "OnClick")
            Dim X = F.BOD.Select(Function(P) P.X).OrderBy(Function(Q) Q).ToArray()
            Assert.Equal({0.0, 15.0, 30.0, 45.0}, X.Select(Function(Q) Math.Round(Q, 6)).ToArray())
            Assert.All(F.BOD, Sub(P) Assert.Equal(30.0, P.Y, 6))
        End Sub)
    End Sub

    <Fact>
    Sub Kruhove_pole_okolo_kruznice()
        BEZ_SPRAV(Sub()
            PRIDAJ_OBLUK(0, 0, 10, 0, 360)
            PRIDAJ_BOD(20, 0)
            UDALOST(F.Panel_KRUHOVE_POLE, "OnClick")
            ' The radius-10 circle at the origin is the array centre and (20, 0) is the point;
            ' spacing 90 and count 3 yield three copies, four points in all, each 20 from the
            ' origin, one of them on the Y axis.
            KLIK(0, 10)
            KLIK(20, 0)
            KLIK(20, 0) ' druhy klik na ten isty bod ho neprida znova
            Dim D = WindowsApplication1.My.MyProject.Forms.Form2_kruhove_pole
            D.NumericUpDown_ROZSTUP.Value = 90
            D.NumericUpDown_MNOZSTVO.Value = 3
            UDALOST(D.Button_OK, "OnClick")
            Assert.Equal(4, F.BOD.Length)
            Assert.All(F.BOD, Sub(P) BLIZKO(20, Math.Sqrt(P.X ^ 2 + P.Y ^ 2), 0.001))
            Assert.Contains(F.BOD, Function(P) Math.Abs(P.X) < 0.001 And Math.Abs(Math.Abs(P.Y) - 20) < 0.001)
        End Sub)
    End Sub

    <Fact>
    Sub Posunutie_s_otocenim_a_zmazanim_povodnych()
        BEZ_SPRAV(Sub()
            ' Origin (0, 0), target (100, 50) and rotation 90 turn the line (0, 0)-(10, 0) into
            ' (0, 0)-(0, 10) and shift it to (100, 50)-(100, 60); removing the sources leaves it
            ' as the only line, named KOPIA.
            PRIDAJ(USECKA(0, 0, 10, 0, "DIEL"))
            PRIDAJ_BOD(0, 0, "O")
            PRIDAJ_BOD(100, 50, "C")
            UDALOST(F.Panel_move, "OnClick")
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_POSUN
            UDALOST(D.Panel_pociatok, "OnClick")
            KLIK_BOD(0, 0, "POINT")
            UDALOST(D.Panel_ciel, "OnClick")
            KLIK_BOD(100, 50, "POINT")
            D.NumericUpDown_rotacia.Value = 90
            D.TextBox_insert_geometry_names.Text = "DIEL"
            UDALOST(D.Button_pridat, "OnClick")
            D.TextBox_geometria.Text = "KOPIA"
            D.CheckBox_odstranit_tvoriace_prvky.Checked = True
            UDALOST(D.Button_OK, "OnClick")
            Assert.Single(F.PRIAMKA)
            Assert.Equal("KOPIA", F.PRIAMKA(0).Nazov)
            BLIZKO(100, F.PRIAMKA(0).X1, 0.001) : BLIZKO(50, F.PRIAMKA(0).Y1, 0.001)
            BLIZKO(100, F.PRIAMKA(0).X2, 0.001) : BLIZKO(60, F.PRIAMKA(0).Y2, 0.001)
            ' vyber, ktory po nahlade ostane prazdny, nevlozi pri OK kopie z nahladu
            UDALOST(F.Panel_move, "OnClick")
            D = WindowsApplication1.My.MyProject.Forms.Form_POSUN
            UDALOST(D.Panel_pociatok, "OnClick") : KLIK_BOD(0, 0, "POINT")
            UDALOST(D.Panel_ciel, "OnClick") : KLIK_BOD(100, 50, "POINT")
            D.TextBox_insert_geometry_names.Text = "KOPIA" : UDALOST(D.Button_pridat, "OnClick")
            D.TextBox_insert_geometry_names.Text = "NIC" : UDALOST(D.Button_pridat, "OnClick")
            UDALOST(D.Button_OK, "OnClick")
            Assert.Single(F.PRIAMKA)
        End Sub)
    End Sub

    <Fact>
    Sub Zmena_mierky_od_bodu_zvoleneho_klikom()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(10, 10, 20, 10, "DIEL"))
            PRIDAJ_BOD(10, 10, "REF")
            UDALOST(F.Panel_SCALE, "OnClick")
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_SCALE
            UDALOST(D.Button_definuj_bod, "OnClick")
            KLIK_BOD(10, 10, "POINT")
            Assert.Equal(10.0, F.FORMULAR_ZMENA_MIERKY_POCIATOK.X)
            ' Factor 3 about (10, 10) sends (20, 10) to 10 + 3 × 10 = 40; the original stays, so
            ' the scaled copy is the second line.
            D.NumericUpDown1.Value = 3
            D.TextBox_insert_geometry_names.Text = "DIEL"
            UDALOST(D.Button_pridat, "OnClick")
            UDALOST(D.Button_ok, "OnClick")
            Assert.Equal(2, F.PRIAMKA.Length)
            Assert.Equal({10.0, 10.0, 40.0, 10.0}, {F.PRIAMKA(1).X1, F.PRIAMKA(1).Y1, F.PRIAMKA(1).X2, F.PRIAMKA(1).Y2}.Select(Function(Q) Math.Round(Q, 6)).ToArray())
        End Sub)
    End Sub

    <Fact>
    Sub Kolmica_v_strede_usecky()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(0, 0, 40, 0))
            UDALOST(F.Panel_KOLMICA_PRIAMKA, "OnClick")
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_kolmica_na_priamku
            ' OK pred vyberom priamky nepridá nič a dialóg ostane otvorený
            UDALOST(D.Button_ok, "OnClick")
            Assert.Single(F.PRIAMKA)
            ' Clicking (10, 0) selects the line; a length of 15 at its middle gives a
            ' perpendicular from (20, 0) to (20, ±15), and Abs accepts either side.
            KLIK(10, 0)
            D.RadioButton_v_strede_priamky.Checked = True
            D.NumericUpDown_dlzka1.Value = 15
            UDALOST(D.Button_ok, "OnClick")
            Assert.Equal(2, F.PRIAMKA.Length)
            Dim K = F.PRIAMKA(1)
            BLIZKO(20, K.X1, 0.001) : BLIZKO(0, K.Y1, 0.001)
            BLIZKO(20, K.X2, 0.001) : BLIZKO(15, Math.Abs(K.Y2), 0.001)
        End Sub)
    End Sub

    <Fact>
    Sub Odsadenie_useciek_na_oboch_stranach()
        BEZ_SPRAV(Sub()
            PRIDAJ(USECKA(0, 0, 40, 0, "A"))
            V_MODALNOM(Sub() F.OdsadiťToolStripMenuItem.PerformClick(),
                       Sub()
                           Dim D = WindowsApplication1.My.MyProject.Forms.Form_EKVIDISTANTA_USECIEK
                           ' An offset of 5 on the selected line yields two new horizontal lines
                           ' at y = -5 and y = 5; their Y values are sorted before comparison, so
                           ' their order does not matter.
                           D.NumericUpDown_odsadenie.Value = 5
                           D.ListBox1.SelectedIndex = 0
                           UDALOST(D.Button3, "OnClick")
                           UDALOST(D.Button1, "OnClick")
                       End Sub)
            Assert.Equal(3, F.PRIAMKA.Length)
            Dim Y = F.PRIAMKA.Skip(1).Select(Function(L) Math.Round(L.Y1, 6)).OrderBy(Function(Q) Q).ToArray()
            Assert.Equal({-5.0, 5.0}, Y)
            Assert.All(F.PRIAMKA.Skip(1), Sub(L) Assert.Equal(L.Y1, L.Y2, 6))
        End Sub)
    End Sub

End Class
