''' <summary>
''' Kvadratura obdlznikov (Form_KVADRATURA -> GenerateRozlozenie -> HTML report) a text do
''' geometrie (Form_geometria_z_textu -> PROCEDURA_PISMO -> Ok ako geometria a profily).
''' </summary>
Public Class KvadraturaPismoTests

    ''' <summary>
    ''' The form comes from SPUSTENY_FORM1, so each helper first cancels pending instructions and
    ''' resets the inputs it reads; otherwise state left by an earlier test could change the
    ''' results.
    ''' </summary>
    Private ReadOnly F As Form1 = SPUSTENY_FORM1()
    ''' <summary>
    ''' The report is read back from index.html beside the executable. The first report test deletes
    ''' it before exporting, so a file left by an earlier run cannot satisfy the checks.
    ''' </summary>
    Private ReadOnly HTML As String = Path.Combine(Application.StartupPath, "index.html")

    ''' <summary>
    ''' Kvadratura z menu, prazdne rozvrhnutie, polotovar a diely pridane tlacidlom Pridat.
    ''' </summary>
    Private Function KVADRATURA(ByVal SIRKA As Integer, ByVal VYSKA As Integer, ByVal DIELY As Integer()()) As Form_KVADRATURA
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KVADRATURA
        F.ZRUS_VSETKY_INSTRUKCIE()
        ' Instructions are cancelled before the menu click, and the Visible check confirms that
        ' the click really opened the dialog.
        F.KvadratúraObdlžnikovToolStripMenuItem.PerformClick()
        Assert.True(D.Visible)
        ' Starting a new layout drops pieces left by a previous test before the stock is added.
        UDALOST(D.Panel_nove_rozvrhnutie, "OnClick")
        ' Index 0 adds the single stock piece. The type then switches to index 1, so every later
        ' row is added as a part.
        D.ComboBox_typ_objektu.SelectedIndex = 0
        D.TextBox_nazov.Text = "PLECH"
        D.NumericUpDown_x.Value = SIRKA
        D.NumericUpDown_y.Value = VYSKA
        D.NumericUpDown_mnozstvo.Value = 1
        D.Button_pridat.PerformClick()
        D.ComboBox_typ_objektu.SelectedIndex = 1
        ' Each part row is {width, height, quantity}. For example, {60, 30, 1} adds one 60 x 30
        ' piece named DIEL0.
        For I = 0 To DIELY.Length - 1
            D.TextBox_nazov.Text = "DIEL" & I
            D.NumericUpDown_x.Value = DIELY(I)(0)
            D.NumericUpDown_y.Value = DIELY(I)(1)
            D.NumericUpDown_mnozstvo.Value = DIELY(I)(2)
            D.Button_pridat.PerformClick()
        Next
        Return D
    End Function

    <Fact>
    Sub Kvadratura_ulozi_tri_diely_na_polotovar_bez_prekrytia_a_da_report()
        ' 100 x 50 presne pokryju 60 x 30, 40 x 30 a 100 x 20
        Dim D = KVADRATURA(100, 50, {New Integer() {60, 30, 1}, New Integer() {40, 30, 1}, New Integer() {100, 20, 1}})
        D.Button_ok.PerformClick()

        Dim V = F.FORMULAR_KVADRATURA_VYSTUP
        Assert.Equal(3, V.Length)
        Assert.Empty(F.FORMULAR_KVADRATURA_NEUMIESTNENE)
        ' Each placed piece must sit on stock 0 and inside 100 x 50. The inner loop starts at I +
        ' 1, so each pair is tested for overlap only once.
        For I = 0 To V.Length - 1
            Assert.Equal(0, V(I).PolotovarID)
            Assert.True(New Rectangle(0, 0, 100, 50).Contains(V(I).U), V(I).Nazov & " " & V(I).U.ToString())
            For J = I + 1 To V.Length - 1
                Assert.False(V(I).U.IntersectsWith(V(J).U), V(I).Nazov & " a " & V(J).Nazov)
            Next
        Next
        ' One polygon is expected for each placed piece.
        Assert.Equal(3, F.FORMULAR_KVADRATURA_VYSTUP_POLYGONY.Length)

        ' report: tabulky a jeden vyplneny polygon na kus; otvorenie bez otvaraca len ohlasi chybu
        File.Delete(HTML)
        ' SPRAVY returns the messages raised inside the action, so the export runs without
        ' blocking on a dialog.
        SPRAVY(Sub() UDALOST(D.Panel_html_export, "OnClick"))
        Dim T As String = File.ReadAllText(HTML)
        Assert.Contains("<td>DIEL2</td>", T)
        ' Splitting on the fill attribute gives one more fragment than there are occurrences.
        ' Three filled pieces give four fragments, and 4 - 1 = 3.
        Assert.Equal(3, T.Split({"fill-opacity=""0.85"""}, StringSplitOptions.None).Length - 1)

        ' max dlzka x pre vertikalny rez 70: zmesti sa iba 60 x 30, ostatne su neumiestnene
        D.NumericUpDown_max_x_rez.Value = 70
        Assert.Single(F.FORMULAR_KVADRATURA_VYSTUP)
        Assert.True(F.FORMULAR_KVADRATURA_VYSTUP(0).U.Right <= 70)
        Assert.Equal({"DIEL1", "DIEL2"}, F.FORMULAR_KVADRATURA_NEUMIESTNENE.Select(Function(U) U.Nazov).ToArray())
        D.Close()
        ' Closing the dialog clears the form's kvadratura flag.
        Assert.False(F.FORMULAR_KVADRATURA)
    End Sub

    <Fact>
    Sub Kvadratura_bez_dielov_nic_neulozi_a_prazdny_report_to_povie()
        Dim D = KVADRATURA(100, 50, {})
        D.Button_ok.PerformClick()
        Assert.Empty(F.FORMULAR_KVADRATURA_VYSTUP)
        ' With no parts, the stock still produces its own polygon.
        Assert.Single(F.FORMULAR_KVADRATURA_POLOTOVAR_POLYGONY)

        ' Clearing the layout before export leaves the report without polygons, and the report
        ' says so in its text.
        UDALOST(D.Panel_nove_rozvrhnutie, "OnClick")
        SPRAVY(Sub() UDALOST(D.Panel_html_export, "OnClick"))
        Assert.Contains("Žiadne polygóny", File.ReadAllText(HTML))
        D.Close()
    End Sub

    ''' <summary>
    ''' Text do geometrie ako z panela: pismo, text a bod vlozenia, potom Aktualizuj nahlad.
    ''' </summary>
    Private Function TEXT_V_BODE(ByVal TEXT As String) As Form_geometria_z_textu
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_geometria_z_textu
        F.ZRUS_VSETKY_INSTRUKCIE()
        F.PRIAMKA = {}
        F.KRUZNICA = {}
        F.UNIVERZALNY_PROFIL = {}
        ' A font size of 100 lets the height checks below be read directly as fractions of an em.
        F.VKLADANIE_TEXTU_FONT = New Font(FontFamily.GenericSansSerif, 100)
        F.ZAVED_INSTRUKCIU_VKLADANIE_TEXTU()
        D.TextBox_vkladany_text.Text = TEXT
        ' The insertion point is set and marked defined, as a user pick would do, before the
        ' preview is refreshed.
        F.VKLADANIE_TEXTU_BOD = New Form1.B With {.X = 10, .Y = 20}
        F.VKLADANIE_TEXTU_BOD_DEFINOVANY = True
        D.Button_aktualizuj_nahlad.PerformClick()
        Return D
    End Function

    <Fact>
    Sub Pismeno_L_da_uzavrety_obrys_v_bode_vo_velkosti_pisma_a_Ok_ho_vlozi()
        Dim D = TEXT_V_BODE("L")
        Assert.True(F.VKLADANIE_TEXTU_NAHLAD_HOTOVO)
        Dim O = Assert.Single(F.VKLADANIE_TEXTU_VYSTUP).O_P
        ' An L outline needs at least six straight edges, one for each corner.
        Assert.True(O.Length >= 6)
        For I = 0 To O.Length - 1
            Assert.True(O(I).JE_L)
            ' With Mod, the last line's end is compared with the first line's start, so the whole
            ' loop must be closed within 0.001.
            Assert.True(F.BODY_POROVNAJ_CI_SU_V_TOLERNACII(O(I).END_P, O((I + 1) Mod O.Length).START_P, 0.001))
        Next
        Dim X = O.Select(Function(Q) Q.START_P.X), Y = O.Select(Function(Q) Q.START_P.Y)
        ' L stoji na zakladnej ciare v bode vlozenia, vyska je vyska velkeho pismena (0.6 az 0.8 em)
        Assert.Equal(20.0, Y.Min(), 0)
        Assert.InRange(Y.Max() - Y.Min(), 60.0, 80.0)
        Assert.InRange(X.Min(), 10.0, 30.0)
        Assert.InRange(X.Max() - X.Min(), 30.0, 70.0)

        ' Both outputs are enabled, so OK should insert loose lines and also one profile built
        ' from the same outline.
        D.CheckBox_na_vystupe_iba_geometriu.Checked = True
        D.CheckBox_na_vystupe_iba_profil.Checked = True
        D.Button_ok.PerformClick()
        Assert.Equal(O.Length, F.PRIAMKA.Length)
        Assert.All(F.PRIAMKA, Sub(L) Assert.Equal("TextGeometry", L.Nazov))
        Dim P = Assert.Single(F.UNIVERZALNY_PROFIL)
        Assert.Equal("ProfileGeometry0", P.NAZOV)
        Assert.Equal(O.Length, P.POLE_OBJEKTOV.Length)
        ' profil ma styl referencnej ciary ako geometria, nie je neviditelny
        Assert.NotEqual(0, F.REFERENCNA_CIARA.FARBA.A)
        Assert.All(P.POLE_OBJEKTOV, Sub(Q) Assert.Equal(F.REFERENCNA_CIARA.FARBA.ToArgb(), Q.L.FARBA.ToArgb()))
        ' The profile's first start point and last end point must meet, so the inserted profile is
        ' closed.
        Assert.True(F.BODY_POROVNAJ_CI_SU_V_TOLERNACII(P.POLE_OBJEKTOV(0).START_P, P.POLE_OBJEKTOV(O.Length - 1).END_P, 0.001))
        ' OK also ends text insertion mode.
        Assert.False(F.VKLADANIE_TEXTU)
    End Sub

    <Fact>
    Sub Prazdny_text_neda_obrys_ani_spravu_a_Ok_nic_nevlozi()
        Dim D As Form_geometria_z_textu = Nothing
        ' D is assigned inside the lambda, and an empty text must not raise any message.
        Assert.Empty(SPRAVY(Sub() D = TEXT_V_BODE("")))
        Assert.True(F.VKLADANIE_TEXTU_ZIADEN_TEXT)
        Assert.Empty(F.VKLADANIE_TEXTU_VYSTUP)
        D.CheckBox_na_vystupe_iba_geometriu.Checked = True
        D.CheckBox_na_vystupe_iba_profil.Checked = True
        ' With empty output, OK inserts neither lines nor a profile.
        D.Button_ok.PerformClick()
        Assert.Empty(F.PRIAMKA)
        Assert.Empty(F.UNIVERZALNY_PROFIL)
    End Sub

End Class
