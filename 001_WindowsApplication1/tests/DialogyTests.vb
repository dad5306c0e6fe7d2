''' <summary>
''' The 12 dialogs that no file held, started as the user starts them (panel or menu),
''' with their picks made by clicks on the drawing and the pick dialog's OK, and their own OK.
''' </summary>
Public Class DialogyTests

    ''' <summary>
    ''' The form under test is built once per test, because xUnit creates a new instance of the
    ''' class for each Fact.
    ''' </summary>
    Private ReadOnly F As Form1 = SPUSTENY_FORM1()
    ''' <summary>
    ''' The dialogs are the project's default form instances, which outlive a single test. That is
    ''' why tests that leave a dialog open close it at the end.
    ''' </summary>
    Private ReadOnly FORMY As WindowsApplication1.My.MyProject.MyForms = WindowsApplication1.My.MyProject.Forms

    ''' <summary>
    ''' Empty project and a view with scale 2 in which the drawing point (x, y) lies on the panel
    ''' at (400 + 2x, 500 - 2y), right of the tree at the left edge.
    ''' </summary>
    Sub New()
        ' The instructions are cleared before the new project is started, so no state from an
        ' earlier test reaches this one.
        F.ZRUS_VSETKY_INSTRUKCIE()
        F.NOVY_PROJEKT()
        POHLAD(400, 500, 2)
    End Sub

    ''' <summary>
    ''' Each coordinate is rounded to 3 decimals before the compare, so a computed 99.99999999 still
    ''' equals an expected 100.
    ''' </summary>
    Private Shared Sub ROVNAKA_USECKA(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal L As Form1.USECKA)
        Assert.Equal({X1, Y1, X2, Y2}, {Math.Round(L.X1, 3), Math.Round(L.Y1, 3), Math.Round(L.X2, 3), Math.Round(L.Y2, 3)})
    End Sub

    ''' <summary>
    ''' Any sprite file left by an earlier run is deleted first, and File.Delete does not fail when
    ''' the file is absent. A later File.Exists check therefore proves that this run wrote the file.
    ''' </summary>
    Private Shared Function CESTA_SPRITE(ByVal NAZOV As String) As String
        Dim CESTA As String = Form_insert_sprite.PRIECINOK_SPRITE() & NAZOV
        IO.File.Delete(CESTA)
        Return CESTA
    End Function

    <Fact>
    Sub Nulovy_bod_z_dvoch_klikov_prida_pomenovany_nulovy_bod()
        ' The returned list is expected to be empty, so two clicks and a unique name give no
        ' rejection. The first click becomes the origin and the second the direction.
        Assert.Empty(NULOVY_BOD("UPNUTIE_A", 10, 20, 10, 40))
        Dim N = Assert.Single(F.NULOVY_BOD)
        Assert.Equal("UPNUTIE_A", N.NAZOV)
        ROVNAKY_BOD(10, 20, N.POCIATOK)
        ROVNAKY_BOD(10, 40, N.SMER)
        Assert.False(F.DEFINICIA_NULOVEHO_BODU)
    End Sub

    <Fact>
    Sub Nulovy_bod_s_nazvom_ktory_uz_je_odmietne()
        NULOVY_BOD("UPNUTIE_A", 0, 0, 10, 0)
        ' A second zero point with the same name must return exactly the same-name message and add
        ' nothing, so the count stays at one.
        Assert.Equal({F.PREKLAD_NULOVY_BOD_MSG_ROVNAKY_NAZOV}, NULOVY_BOD("UPNUTIE_A", 20, 0, 30, 0))
        Assert.Single(F.NULOVY_BOD)
        Assert.True(FORMY.Form_NULOVY_BOD.Visible)
        ' The rejected dialog is still visible, so it is closed here rather than left open for
        ' later tests.
        UDALOST(FORMY.Form_NULOVY_BOD.Button_zrus, "OnClick")
    End Sub

    <Fact>
    Sub Hystoria_vrati_vykres_k_vybranemu_snimku()
        F.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV({BOD(1, 1)})
        F.PROCEDURA_VYTVOR_HYSTORIU("A")
        Dim I As Integer = F.HYSTORIA.Length - 1
        F.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV({BOD(2, 2)})
        F.PROCEDURA_VYTVOR_HYSTORIU("B")
        UDALOST(F.Panel_hystoria_list, "OnClick")
        Dim D = FORMY.Form_HYSTORIA
        Assert.Equal(F.HYSTORIA.Length, D.ListBox1.Items.Count)
        ' Choosing the older snapshot must restore one point and move the current history position
        ' back to I.
        D.ListBox1.SelectedIndex = I
        UDALOST(D.Button_ok, "OnClick")
        ROVNAKY_BOD(1, 1, Assert.Single(F.BOD))
        Assert.Equal(I, F.HYSTORIA_AKTUALNA_POZICIA)
    End Sub

    <Fact>
    Sub Obluk_troma_bodmi_z_klikov()
        ' The three clicks at (20, 0), (0, 20) and (-20, 0) all lie on the circle of radius 20
        ' about the origin. The arc from the first to the last through the top point therefore
        ' spans 180 degrees.
        UDALOST(F.Panel_C_troma_bodmi, "OnClick")
        Dim D = FORMY.Form_kruznica_troma_bodmi_na_obluku
        UDALOST(D.Button_B_A, "OnClick")
        KLIK_BOD(20, 0)
        UDALOST(D.Button_B_B, "OnClick")
        KLIK_BOD(0, 20)
        UDALOST(D.Button_B_C, "OnClick")
        KLIK_BOD(-20, 0)
        UDALOST(D.Button_ok, "OnClick")
        Dim K = Assert.Single(F.KRUZNICA)
        ROVNAKY_BOD(0, 0, F.PARAMETER_C_STRED_KRUZNICE(K))
        Assert.Equal(20.0, K.Polomer, 3)
        Assert.Equal(180.0, K.rozstupovy_uhol, 3)
    End Sub

    <Fact>
    Sub Obluk_do_bodu_na_kruznici_vybraneho_obluka()
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 20, 0, 90)})
        F.OblukDoBoduToolStripMenuItem.PerformClick()
        Dim D = FORMY.Form_OBLUK_DO_BODU
        UDALOST(D.Button_obluk, "OnClick")
        ' The first click lands on the arc at its 45 degree point, about (14.142, 14.142), and
        ' selects that arc. The start point is (20, 0).
        KLIK(20 * Math.Cos(Math.PI / 4), 20 * Math.Sin(Math.PI / 4))
        UDALOST(D.Button_start_bod, "OnClick")
        KLIK(20, 0)
        UDALOST(D.Button_cielovy_bod, "OnClick")
        ' The target click at (-40, 0) lies off the circle, yet the new arc keeps radius 20 and
        ' ends at (-20, 0), the circle point in that direction from the centre.
        KLIK(-40, 0)
        UDALOST(D.Button_ok, "OnClick")
        Assert.Equal(2, F.KRUZNICA.Length)
        Dim K = F.KRUZNICA(1)
        Assert.Equal(20.0, K.Polomer, 3)
        ROVNAKY_BOD(20, 0, F.PARAMETER_C_START_P(K))
        ROVNAKY_BOD(-20, 0, F.PARAMETER_C_END_P(K))
    End Sub

    <Fact>
    Sub Predlzenie_usecky_od_bodu_posunie_druhy_koniec()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 20, 0)})
        F.PredlzPriamkuOdBoduToolStripMenuItem.PerformClick()
        ' The click at (10, 0) picks the segment and the click at (0, 0) picks its fixed end.
        ' Extending by 5 moves the other end from (20, 0) to (25, 0).
        KLIK(10, 0)
        KLIK(0, 0)
        Dim D = FORMY.Form_predlz_priamku_od_bodu
        D.NumericUpDown_predlzenie.Value = 5
        UDALOST(D.Button_ok, "OnClick")
        ROVNAKA_USECKA(0, 0, 25, 0, Assert.Single(F.PRIAMKA))
    End Sub

    <Fact>
    Sub Predlzenie_obluka_od_bodu_predlzi_druhy_koniec()
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 20, 0, 90)})
        F.PredlžiťKružnicuOdBoduToolStripMenuItem.PerformClick()
        ' The first click picks the arc at its 45 degree point, and the second picks its start
        ' (20, 0), which stays fixed.
        KLIK(20 * Math.Cos(Math.PI / 4), 20 * Math.Sin(Math.PI / 4))
        KLIK(20, 0)
        Dim D = FORMY.Form_predlzit_obluk_od_bodu
        D.NumericUpDown_predlzenie.Value = 10
        UDALOST(D.Button_ok, "OnClick")
        Dim K = Assert.Single(F.KRUZNICA)
        ROVNAKY_BOD(20, 0, F.PARAMETER_C_START_P(K))
        ' A length of 10 on radius 20 adds 10 / 20 rad, which is about 28.648 degrees. The sweep
        ' grows from 90 to about 118.648.
        Assert.Equal(90 + 10 * 180 / (Math.PI * 20), K.rozstupovy_uhol, 3)
    End Sub

    ''' <summary>
    ''' The sprite is saved relative to a zero point at (10, 10) with its X axis along X, and
    ''' inserted at (100, 50) turned by 90 degrees: the segment and the upper half circle come back
    ''' turned about the insertion point, the half circle now on the left of its segment.
    ''' </summary>
    <Fact>
    Sub Skriatok_ulozeny_a_vlozeny_da_tie_iste_prvky_posunute()
        Dim CESTA As String = CESTA_SPRITE("TEST_DIALOGY")
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(10, 10, 30, 10)})
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(20, 10, 10, 0, 180)})
        ' The zero point has its origin at (10, 10) and its X axis along +X. The segment from (10,
        ' 10) to (30, 10) is therefore stored as (0, 0) to (20, 0).
        NULOVY_BOD("SKRIATOK_NB", 10, 10, 30, 10)
        UDALOST(F.Panel_save_sprite, "OnClick")
        ' The click at (15, 10) lies on the segment, and the click at (20, 20) is the other pick.
        KLIK(15, 10)
        KLIK(20, 20)
        FORMY.Form_ulozit_sprite.TextBox_nazov.Text = "TEST_DIALOGY"
        UDALOST(FORMY.Form_ulozit_sprite.Button_ok, "OnClick")
        Assert.True(IO.File.Exists(CESTA))

        UDALOST(F.Panel_insert_sprite, "OnClick")
        Dim D = FORMY.Form_insert_sprite
        D.ListBox1.SelectedItem = "TEST_DIALOGY"
        D.NumericUpDown_uhol.Value = 90
        KLIK(100, 50)
        UDALOST(D.Button_ok, "OnClick")

        Assert.Equal(2, F.PRIAMKA.Length)
        ' The stored segment (0, 0) to (20, 0), turned by 90 degrees, becomes (0, 0) to (0, 20).
        ' Moved to (100, 50), it becomes (100, 50) to (100, 70).
        ROVNAKA_USECKA(100, 50, 100, 70, F.PRIAMKA(1))
        Assert.Equal(2, F.KRUZNICA.Length)
        Dim K = F.KRUZNICA(1)
        ROVNAKY_BOD(100, 70, F.PARAMETER_C_START_P(K))
        ROVNAKY_BOD(90, 60, F.PARAMETER_C_CENTER_P(K))
        Assert.Equal({10.0, 180.0}, {Math.Round(K.Polomer, 3), Math.Round(K.rozstupovy_uhol, 3)})
    End Sub

    <Fact>
    Sub Skriatok_bez_vybranych_prvkov_sa_neulozi()
        Dim CESTA As String = CESTA_SPRITE("TEST_DIALOGY_PRAZDNY")
        NULOVY_BOD("SKRIATOK_NB", 0, 0, 10, 0)
        UDALOST(F.Panel_save_sprite, "OnClick")
        FORMY.Form_ulozit_sprite.TextBox_nazov.Text = "TEST_DIALOGY_PRAZDNY"
        ' With no element picked, OK must give only the no-input-objects message, and no sprite
        ' file may appear.
        Assert.Equal({F.PREKLAD_ULOZIT_SPRITE_MSG_NIESU_VSTUPNE_OBJEKTY}, SPRAVY(Sub() UDALOST(FORMY.Form_ulozit_sprite.Button_ok, "OnClick")))
        Assert.False(IO.File.Exists(CESTA))
        UDALOST(FORMY.Form_ulozit_sprite.Button_zrusit, "OnClick")
    End Sub

    ''' <summary>
    ''' Three copies of an upright tick by count along a segment 100 long: at its start, middle and
    ''' end, the middle one mirrored.
    ''' </summary>
    <Fact>
    Sub Skriatok_na_profil_rozlozi_kopie_po_profile()
        ' The sprite file is written straight from the element string, without the save dialog. It
        ' holds one upright segment 4 long.
        IO.File.WriteAllText(CESTA_SPRITE("TEST_DIALOGY_CIARKA"), F.PRIPRAV_RETAZEC_PRVKOV({}, {USECKA(0, 0, 0, 4)}, {}))
        Dim O As New Form1.OBJEKTY_PROFILU With {.JE_L = True, .L = USECKA(0, 0, 100, 0), .START_P = BOD(0, 0), .END_P = BOD(100, 0)}
        F.UNIVERZALNY_PROFIL = {F.UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV({O})}
        UDALOST(F.Panel_sprite_to_profile, "OnClick")
        Dim D = FORMY.Form_sprite_on_profile
        D.ComboBox_profily.SelectedIndex = 0
        D.ListBox1.SelectedItem = "TEST_DIALOGY_CIARKA"
        D.ComboBox_umiestnenie.SelectedIndex = 0
        ' A count of 3 on a profile 100 long puts copies at 0, 50 and 100, so the spacing is 100 /
        ' (3 - 1).
        D.NumericUpDown_pocet.Value = 3
        D.TextBox_nazov_geometrie.Text = "CIARKY"
        UDALOST(D.Button_ok, "OnClick")

        Assert.Equal(3, F.PRIAMKA.Length)
        ROVNAKA_USECKA(0, 0, 0, 4, F.PRIAMKA(0))
        ' The middle copy points down to -4, while the copies at both ends point up.
        ROVNAKA_USECKA(50, 0, 50, -4, F.PRIAMKA(1))
        ROVNAKA_USECKA(100, 0, 100, 4, F.PRIAMKA(2))
        Assert.All(F.PRIAMKA, Sub(L) Assert.Equal("CIARKY", L.Nazov))
    End Sub

    <Fact>
    Sub Transformacia_podla_pociatku_vypise_body_v_suradniciach_nuloveho_bodu()
        ' The zero point sits at (10, 0), and its X axis points up toward (10, 10).
        NULOVY_BOD("NB_HORE", 10, 0, 10, 10)
        F.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV({New Form1.B With {.X = 10, .Y = 5, .Popis = "P"}})
        F.TransformáciaPodľaPočiatkuToolStripMenuItem.PerformClick()
        Dim D = FORMY.Form_transformacia_podla_pociatku
        Assert.Equal({"NB_HORE"}, D.ListBox1.Items.Cast(Of String)().ToArray())
        D.ListBox1.SelectedIndex = 0
        ' The point (10, 5) lies 5 above that origin, along the zero point's X axis. In its
        ' coordinates it becomes (5, 0).
        ROVNAKY_BOD(5, 0, F.TRANSFORMACIA_PODLA_POCIATKU_BOD(0))
        Assert.Single(D.ListBox2.Items)
        ' Selecting in the list only fills ListBox2 and the transformed array. The drawing point
        ' itself stays at (10, 5).
        ROVNAKY_BOD(10, 5, Assert.Single(F.BOD))
        UDALOST(D.Button_ok, "OnClick")
    End Sub

    ''' <summary>
    ''' The circle is picked by a click on it; the lead-in arc follows the dialog's radius.
    ''' </summary>
    <Fact>
    Sub Interpolacia_360_z_vybranej_kruznice()
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 20, 0, 360)})
        Dim D = FORMY.Form_vlastnosti_interpolacie_rovnych_360
        ' The menu click, the pick at (0, 20) on the full circle and the radius change must all
        ' pass without any message.
        Assert.Empty(SPRAVY(Sub()
                                F.InterpolaciaOblukuPre0360CNCToolStripMenuItem.PerformClick()
                                KLIK(0, 20)
                                D.NumericUpDown_nabeh_R.Value = 5
                            End Sub))
        Assert.True(F.VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA_DEFINOVANA)
        ' For the full circle, the start and end point is taken as (20, 0). The lead-in arc radius
        ' follows the dialog value 5.
        ROVNAKY_BOD(20, 0, F.PRIMAL_START_AND_END_P_360)
        Assert.Equal(5.0, F.K_NABEH_OUT_NORMAL_360.Polomer, 3)
        ' Closing the dialog must switch the 360-degree interpolation mode off.
        D.Close()
        Assert.False(F.VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360)
    End Sub

    <Fact>
    Sub Identifikatory_vypisu_prvky_s_ich_ID()
        F.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV({New Form1.B With {.X = 1, .Y = 1, .Popis = "P"}})
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 20, 0)})
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 20, 0, 90)})
        F.IdentifikátoryToolStripMenuItem.PerformClick()
        Dim D = FORMY.Form_identifikatory
        Dim RIADKY = D.ListBox1.Items.Cast(Of String)().ToArray()
        Assert.Equal(3, RIADKY.Length)
        ' The rows come in order: point, segment, arc. Each row ends with "ID=:" followed by that
        ' element's ID.
        Assert.EndsWith("ID=:" & F.BOD(0).ID, RIADKY(0))
        Assert.EndsWith("ID=:" & F.PRIAMKA(0).ID, RIADKY(1))
        Assert.EndsWith("ID=:" & F.KRUZNICA(0).ID, RIADKY(2))
        UDALOST(D.Button_ok, "OnClick")
    End Sub

End Class
