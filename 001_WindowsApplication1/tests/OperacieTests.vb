''' <summary>
''' Operacie postupu pocitaju drahy nastroja. Kazda operacia ide cestou programu: nulovy bod
''' a postup z ich panelov, nastroj z jeho dialogu, dvojklik na panel operacie vo Form_POSTUP, profil
''' z Form_LIST_PROFILOV (alebo stred zavitu klikom do vykresu), OK dialogu; ulozeny krok nesie drahu
''' z ULOZ_INSTRUKCIU_*_POSTUP.
''' </summary>
Public Class OperacieTests

    ''' <summary>
    ''' xUnit makes a new instance per test, so the constructor appends the two profiles again
    ''' before each test. Each test that needs P sets it.
    ''' </summary>
    Private ReadOnly F As Form1 = SPUSTENY_FORM1()
    Private ReadOnly FORMY As WindowsApplication1.My.MyProject.MyForms = WindowsApplication1.My.MyProject.Forms
    ''' <summary>
    ''' P stays Nothing until POSTUP_S_FREZOU or a test calls NOVY_POSTUP, and the panel clicks need
    ''' it set first.
    ''' </summary>
    Private P As Form_POSTUP

    ''' <summary>
    ''' Profily P0 (stvorec 0..40 x 0..40) a P1 (uhol (0,0)-(40,0)-(40,40)) pridane, ako ich pridava
    ''' program.
    ''' </summary>
    Sub New()
        ' With prefix "P" the profiles are listed as P0 and P1, as the wave dialog's combo shows.
        ' Index 0 is the closed square and index 1 the open angle.
        F.PRIPOJ_UNIVERZALNE_PROFILY({PROFIL_Z_BODOV("STVOREC", True, 0, 0, 40, 0, 40, 40, 0, 40), PROFIL_Z_BODOV("UHOL", False, 0, 0, 40, 0, 40, 40)}, "P")
    End Sub

    ''' <summary>
    ''' Postup na nulovom bode (0, 0) s frezou (alebo T-frezou) priemeru PRIEMER a polomeru rohu
    ''' RADIUS zvolenou pre dalsiu operaciu.
    ''' </summary>
    Private Sub POSTUP_S_FREZOU(ByVal PRIEMER As Decimal, Optional ByVal RADIUS As Decimal = 0, Optional ByVal T_FREZA As Boolean = False)
        ' Zero point (0, 0), so path and NC coordinates coincide and the distances below need no
        ' shift.
        P = NOVY_POSTUP(0, 0)
        If T_FREZA Then
            ' The T-mill has its own panel and dialog and gets no corner radius.
            NASTROJ(P.Panel_nastroj_T_fr, FORMY.Form_NASTROJ_FR_T, PRIEMER)
        Else
            NASTROJ(P.Panel_nastroj_freza, FORMY.Form_NASTROJ_FR_VAL, PRIEMER, RADIUS)
        End If
    End Sub

    Private Function ULOZENY_KROK() As Form1.FREZOVACIE_OPERACIE
        ' The operation just saved is the last step, after the tool step.
        Return F.POSTUP(0).OPERACIE_FREZA(F.POSTUP(0).OPERACIE_FREZA.Length - 1)
    End Function

    ''' <summary>
    ''' Otvorenie projektu (ZAVED_POSTUP) prepocita drahu z ulozenych cisel kroku: musi vyjst ta ista.
    ''' </summary>
    Private Sub ZAVEDENA_JE_ROVNAKA(ByVal ZAVEDENE() As Form1.UNIVERZALNY_PROFIL_STR)
        ' Only total length and the first start point (X, Y, Z) are compared, to 6 decimals, not
        ' every element.
        Dim ULOZENE = ULOZENY_KROK().PROFILY
        ' Counts are compared first, so the loop cannot index past the loaded array.
        Assert.Equal(ULOZENE.Length, ZAVEDENE.Length)
        For I = 0 To ULOZENE.Length - 1
            Assert.Equal(F.DLZKA_OBJEKTOV_PROFILU(ULOZENE(I).POLE_OBJEKTOV), F.DLZKA_OBJEKTOV_PROFILU(ZAVEDENE(I).POLE_OBJEKTOV), 6)
            Assert.Equal(ULOZENE(I).POLE_OBJEKTOV(0).START_P.X, ZAVEDENE(I).POLE_OBJEKTOV(0).START_P.X, 6)
            Assert.Equal(ULOZENE(I).POLE_OBJEKTOV(0).START_P.Y, ZAVEDENE(I).POLE_OBJEKTOV(0).START_P.Y, 6)
            Assert.Equal(ULOZENE(I).POLE_OBJEKTOV(0).START_P_Z_VALUE, ZAVEDENE(I).POLE_OBJEKTOV(0).START_P_Z_VALUE, 6)
        Next
    End Sub

    ''' <summary>
    ''' Both ends of each element are collected, so shared vertices appear twice, which is harmless
    ''' for distance checks.
    ''' </summary>
    Private Shared Function KONCOVE_BODY(ByVal D As Form1.UNIVERZALNY_PROFIL_STR) As List(Of Form1.B)
        Dim V As New List(Of Form1.B)
        For Each O In D.POLE_OBJEKTOV
            V.Add(O.START_P)
            V.Add(O.END_P)
        Next
        Return V
    End Function

    ''' <summary>
    ''' Vzdialenost bodu od stvorca 0..40 x 0..40: kladna zvonka, zaporna zvnutra.
    ''' </summary>
    Private Shared Function OD_STVORCA(ByVal B As Form1.B) As Double
        ' Example (45, 20): DX = 5 and DY = -20, so the point is outside and the distance is
        ' sqrt(5² + 0) = 5. The point (45, 45) gives sqrt(50) ≈ 7.07. The point (35, 20) gives DX
        ' = -5 and DY = -20, so it is inside and the result is -5.
        Dim DX = Math.Max(-B.X, B.X - 40)
        Dim DY = Math.Max(-B.Y, B.Y - 40)
        ' Inside or on the edge, both values are at most 0, and the larger one is the negative
        ' distance to the nearest side.
        If DX <= 0 And DY <= 0 Then Return Math.Max(DX, DY)
        ' Outside, only positive components count, so points off a corner are measured to the
        ' corner itself.
        Return Math.Sqrt(Math.Max(DX, 0) ^ 2 + Math.Max(DY, 0) ^ 2)
    End Function

    <Fact>
    Sub Profilovanie_stvorca_frezou_10_je_kontura_5_mm_von_v_kazdom_zabere()
        POSTUP_S_FREZOU(10)
        UDALOST(P.Panel_OPERACIE2, "OnDoubleClick")
        Dim D = FORMY.Form_OPERACIE_PROFILOVAT
        VYBER_PROFIL(D.Button_pridaj_profil, 0)
        ' Allowance 0 and no compensation, so the path is offset by exactly the tool radius 5.
        D.NumericUpDown_pridavok_XY.Value = 0
        D.CheckBox_s_korekciou.Checked = False
        D.RadioButton_strana_B.Checked = True
        D.NumericUpDown_prejazd_cez_uzatvorenie.Value = 2
        D.NumericUpDown_start_hlbka.Value = 0
        D.NumericUpDown_cielova_hlbka.Value = -10
        D.NumericUpDown_ubytok_na_zaber.Value = 4
        D.Button_OK.PerformClick()

        Dim KROK = ULOZENY_KROK()
        Assert.Equal(21, KROK.OPERACIA)
        Dim DRAHA = Assert.Single(KROK.PROFILY)
        For Each B In KONCOVE_BODY(DRAHA)
            ' Every end point, corner arcs included, lies 5 mm outside.
            Assert.Equal(5.0, OD_STVORCA(B), 3)
        Next
        ' obvod odsadenia (rohy oblukom r 5) a prejazd cez uzatvorenie
        Assert.Equal(160 + 2 * Math.PI * 5 + 2, F.DLZKA_OBJEKTOV_PROFILU(DRAHA.POLE_OBJEKTOV), 2)
        Assert.True(F.KONTROLA_NAVAZNOSTI_BODOV_NA_UZAVRETOM_PROFILE(DRAHA))
        ' From 0 to -10 at 4 mm: -4, -8, then a shorter last pass to -10.
        Assert.Equal({-4.0, -8.0, -10.0}, DRAHA.VYSKY_Z.Select(Function(Z) Z.CIEL_Z).ToArray())
        Assert.Equal(5.0, OD_STVORCA(DRAHA.NABEH.C.C_END_P), 3)
        ' Step 1 of procedure 0 is rebuilt from its stored numbers and must match the saved path.
        ZAVEDENA_JE_ROVNAKA(F.ZAVED_INSTRUKCIU_PROFILOVANIE(0, 1))
    End Sub

    <Fact>
    Sub Zapich_T_frezou_na_otvorenom_profile_je_odsadeny_a_predlzeny()
        POSTUP_S_FREZOU(10, T_FREZA:=True)
        UDALOST(P.Panel_OPERACIE1, "OnDoubleClick")
        Dim D = FORMY.Form_OPERACIE_ZAPICH
        VYBER_PROFIL(D.Button_pridaj_profil, 1)
        D.NumericUpDown_pridavok_XY.Value = 0
        D.CheckBox_s_korekciou.Checked = False
        D.CheckBox_susledne.Checked = False
        D.RadioButton_strana_B.Checked = True
        D.NumericUpDown_predlz_zaciatok.Value = 3
        D.NumericUpDown_predlz_koniec.Value = 4
        D.Button_OK.PerformClick()

        Dim KROK = ULOZENY_KROK()
        Assert.Equal(30, KROK.OPERACIA)
        Dim DRAHA = Assert.Single(KROK.PROFILY)
        ' vpravo od smeru (0,0)->(40,0)->(40,40): pod prvou a za druhou stranou
        Assert.False(DRAHA.POLE_OBJEKTOV(0).START_P_USED)
        ' The start (0,0) moved 3 back along -X gives x = -3, and the offset of 5 to the right of
        ' +X gives y = -5.
        Assert.Equal(-3.0, DRAHA.POLE_OBJEKTOV(0).START_P.X, 3)
        Assert.Equal(-5.0, DRAHA.POLE_OBJEKTOV(0).START_P.Y, 3)
        Dim KONIEC = DRAHA.POLE_OBJEKTOV(DRAHA.POLE_OBJEKTOV.Length - 1).END_P
        ' The end (40,40) moved 4 along +Y gives y = 44, and the offset of 5 to the right of +Y
        ' gives x = 45.
        Assert.Equal(45.0, KONIEC.X, 3)
        Assert.Equal(44.0, KONIEC.Y, 3)
        Assert.True(F.KONTROLA_NAVAZNOSTI_BODOV_NA_NEUZAVRETOM_PROFILE(DRAHA))
        ZAVEDENA_JE_ROVNAKA(F.ZAVED_INSTRUKCIU_FREZUJ_ZAPICH(0, 1))
    End Sub

    <Fact>
    Sub Frezovanie_roviny_kryje_stvorec_riadkami_s_roztecou_z_priemeru()
        POSTUP_S_FREZOU(10)
        UDALOST(P.Panel_OPERACIE1, "OnDoubleClick")
        Dim D = FORMY.Form_OPERACIE_FREZOVAT_ROVINU
        VYBER_PROFIL(D.Button_pridaj_profil, 0)
        D.NumericUpDown_uhol_riadkov.Value = 0
        ' 50 % of diameter 10 gives a 5 mm pitch.
        D.NumericUpDown_roztec_riadkov_percenta.Value = 50
        D.NumericUpDown_nabeh.Value = 2
        D.NumericUpDown_vybeh.Value = 3
        D.CheckBox_optimalne.Checked = False
        D.Button_ok.PerformClick()

        Dim KROK = ULOZENY_KROK()
        Assert.Equal(20, KROK.OPERACIA)
        ' 40 mm pri kroku 5 mm (50 % z 10): 8 riadkov v stredoch pasov, kazdy cez celu sirku
        Assert.Equal(8, KROK.PROFILY.Length)
        For I = 0 To 7
            Dim L = Assert.Single(KROK.PROFILY(I).POLE_OBJEKTOV).L
            ' Rows at 0° run from the top: Y = 37.5 − 5·I, so I = 0 gives 37.5 and I = 7 gives
            ' 2.5, each in the middle of a 5 mm band.
            Assert.Equal(37.5 - 5 * I, L.Y1, 3)
            Assert.Equal(37.5 - 5 * I, L.Y2, 3)
            ' Each row starts 2 mm before the square (approach) and ends 3 mm past it (exit), at
            ' -2 and 43.
            Assert.Equal(-2.0, L.X1, 3)
            Assert.Equal(43.0, L.X2, 3)
        Next
        ZAVEDENA_JE_ROVNAKA(F.ZAVED_INSTRUKCIU_FREZOVAT_ROVINU(0, 1))
    End Sub

    <Fact>
    Sub Frezovanie_zavitu_je_skrutkovica_so_stupanim()
        P = NOVY_POSTUP(0, 0)
        NASTROJ(P.Panel_nastroj_FR_ZAV, FORMY.Form_NASTROJ_FR_ZAV, 12)
        UDALOST(P.Panel_OPERACIE1, "OnDoubleClick")
        Dim D = FORMY.Form_OPERACIE_FR_ZAVIT
        D.RadioButton_vnutorny.Checked = True
        D.RadioButton_pravy.Checked = True
        D.CheckBox_zacat_zo_spodu.Checked = False
        D.CheckBox_s_korekciou.Checked = False
        D.NumericUpDown_velky_priemer.Value = 20
        D.NumericUpDown_maly_priemer.Value = 17.5D
        D.NumericUpDown_stupanie.Value = 2.5D
        D.NumericUpDown_start_hlbka.Value = 0
        D.NumericUpDown_cielova_hlbka.Value = -10
        D.NumericUpDown_pocet_stupani_nastroja.Value = 1
        ' stred zavitu klikom do vykresu a vyberom bodu
        KLIK_BOD(50, 50)
        Assert.Single(F.FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED)
        D.Button_OK.PerformClick()

        Dim KROK = ULOZENY_KROK()
        Assert.Equal(40, KROK.OPERACIA)
        Dim DRAHA = Assert.Single(KROK.PROFILY)
        Dim UHOL As Double = 0
        Dim Z As Double = 0
        For Each O In DRAHA.POLE_OBJEKTOV.Where(Function(X) X.JE_K)
            ' drahа stredu nastroja: velky priemer 20 minus priemer frezy 12
            Assert.Equal(4.0, O.K.Polomer, 3)
            Assert.Equal(50.0, O.K.X, 3)
            UHOL += O.K.rozstupovy_uhol
            Z += O.START_P_Z_VALUE - O.END_P_Z_VALUE
        Next
        Assert.Equal(10.0, Z, 3)
        ' Depth over total angle times 360 gives the rise per turn: 10 mm at 2.5 mm per turn means
        ' 1440°, four turns.
        Assert.Equal(2.5, Z / UHOL * 360, 3)
        ' pravy vnutorny zavit zhora nadol: v smere hodinovych ruciciek
        Assert.True(F.INTERPOLACIA_SMER_HOD_RUC(DRAHA.POLE_OBJEKTOV(1).K, DRAHA.POLE_OBJEKTOV(1).START_P, DRAHA.POLE_OBJEKTOV(1).END_P).V_SMERE_HOD_RUC)
        ZAVEDENA_JE_ROVNAKA(F.ZAVED_INSTRUKCIU_FREZUJ_ZAVIT(0, 1))
    End Sub

    <Fact>
    Sub Riadkovanie_hrany_odsadzuje_po_skoseni_v_kazdej_vrstve()
        POSTUP_S_FREZOU(10, 2)
        UDALOST(P.Panel_OPERACIE5, "OnDoubleClick")
        Dim D = FORMY.Form_OPERACIE_RIADKOVAT_HRANU
        VYBER_PROFIL(D.Button_pridaj_profil, 0)
        D.RadioButton_strana_B.Checked = True
        D.NumericUpDown_pridavok_XY.Value = 0
        D.NumericUpDown_dlzka_hrany.Value = 3
        D.NumericUpDown_uhol_hrany.Value = 45
        D.NumericUpDown_start_hlbka.Value = 0
        D.NumericUpDown_ubytok_na_zaber.Value = 1
        D.Button_OK.PerformClick()

        Dim KROK = ULOZENY_KROK()
        Assert.Equal(24, KROK.OPERACIA)
        ' skosenie 3 mm pod 45° po 1 mm: tri vrstvy, fréza s radiusom 2 sa dotyka skosenia
        Assert.Equal(3, KROK.PROFILY.Length)
        For H = 1 To 3
            Dim DRAHA = KROK.PROFILY(H - 1)
            Assert.Equal(-H, DRAHA.VYSKY_Z(0).CIEL_Z, 3)
            For Each B In KONCOVE_BODY(DRAHA)
                ' Example H = 1: 1 + 3 + 2·(√2 − 1) ≈ 4.828; H = 3 gives about 6.828, so each
                ' layer lies 1 mm further out.
                Assert.Equal(H + 3 + 2 * (Math.Sqrt(2) - 1), OD_STVORCA(B), 3)
            Next
        Next
        ZAVEDENA_JE_ROVNAKA(F.ZAVED_INSTRUKCIU_RIADKOVANIE_HRANY(0, 1))
    End Sub

    <Fact>
    Sub Riadkovanie_zaoblenia_odsadzuje_po_kruznici_v_kazdej_vrstve()
        POSTUP_S_FREZOU(10, 2)
        UDALOST(P.Panel_OPERACIE6, "OnDoubleClick")
        Dim D = FORMY.Form_OPERACIE_RIADKOVAT_ZAOBLENIE
        VYBER_PROFIL(D.Button_pridaj_profil, 0)
        D.RadioButton_strana_B.Checked = True
        D.CheckBox_POZITIVNY_NEGATIVNY.Checked = True
        D.NumericUpDown_pridavok_XY.Value = 0
        ' polomer 0: nahlad sa nakresli
        D.NumericUpDown_polomer_zaoblenia.Value = 0
        D.KRESLI_NAHLAD_NA_PANEL(Graphics.FromImage(New Bitmap(300, 300)))
        D.NumericUpDown_polomer_zaoblenia.Value = 3
        D.NumericUpDown_start_hlbka.Value = 0
        D.NumericUpDown_ubytok_na_zaber.Value = 1
        D.Button_OK.PerformClick()

        Dim KROK = ULOZENY_KROK()
        Assert.Equal(25, KROK.OPERACIA)
        ' vypukle zaoblenie r 3: stred radiusu frezy (r 2) na kruznici r 5 okolo stredu zaoblenia
        Dim ODSTUPY = {3 + Math.Sqrt(25 - 16), 3 + Math.Sqrt(25 - 9), 3 + Math.Sqrt(25 - 4)}
        Assert.Equal(3, KROK.PROFILY.Length)
        For H = 1 To 3
            For Each B In KONCOVE_BODY(KROK.PROFILY(H - 1))
                Assert.Equal(ODSTUPY(H - 1), OD_STVORCA(B), 3)
            Next
        Next
        ZAVEDENA_JE_ROVNAKA(F.ZAVED_INSTRUKCIU_RIADKOVANIE_ZAOBLENIA(0, 1))
    End Sub

    <Fact>
    Sub Drazka_ma_jednu_drahu_na_profil()
        POSTUP_S_FREZOU(10)
        UDALOST(P.Panel_OPERACIE3, "OnDoubleClick")
        Dim D = FORMY.Form_OPERACIE_DRAZKA
        VYBER_PROFIL(D.Button_pridaj_profil, 1)
        ' Only the dialog's own defaults are used apart from the profile.
        D.Button_OK.PerformClick()

        Dim KROK = ULOZENY_KROK()
        Assert.Equal(22, KROK.OPERACIA)
        Dim DRAHA = Assert.Single(KROK.PROFILY)
        Assert.True(DRAHA.POLE_OBJEKTOV.All(Function(O) O.JE_L Or O.JE_K))

        ' po spirale s hlbkou 5 po 2: zvysok 1 prejde polovicu profilu navyse (spolu 1,5 profilu)
        UDALOST(P.Panel_OPERACIE3, "OnDoubleClick")
        D = FORMY.Form_OPERACIE_DRAZKA
        VYBER_PROFIL(D.Button_pridaj_profil, 1)
        ' Combo index 1 selects the spiral variant checked below.
        D.ComboBox_prevedenie.SelectedIndex = 1
        D.NumericUpDown_start_hlbka.Value = 0
        D.NumericUpDown_cielova_hlbka.Value = -5
        D.NumericUpDown_ubytok_na_zaber.Value = 2
        D.Button_OK.PerformClick()
        Dim SPIRALA = Assert.Single(ULOZENY_KROK().PROFILY)
        Assert.Equal(1.5 * F.DLZKA_PROFILU(SPIRALA), F.DLZKA_OBJEKTOV_PROFILU(SPIRALA.POLE_OBJEKTOV_OSTAVAJUCICH1), 3)
    End Sub

    <Fact>
    Sub Drazka_wave_zarezava_po_spirale_v_kazdom_zabere()
        POSTUP_S_FREZOU(10)
        UDALOST(P.Panel_OPERACIE4, "OnDoubleClick")
        Dim D = FORMY.Form_OPERACIE_DRAZKA_WAVE
        VYBER_PROFIL(D.Button_pridaj_profil, 1)
        D.NumericUpDown_sirka_drazky.Value = 16
        D.NumericUpDown_zaber_ap.Value = 2
        D.NumericUpDown_start_hlbka.Value = 0
        D.NumericUpDown_cielova_hlbka.Value = -6
        D.NumericUpDown_ubytok_na_zaber.Value = 3
        D.CheckBox_zarezanie.Checked = True
        D.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Value = 40
        D.Button_OK.PerformClick()

        Dim KROK = ULOZENY_KROK()
        Assert.Equal(23, KROK.OPERACIA)
        Dim DRAHA = Assert.Single(KROK.PROFILY)
        ' From 0 to -6 at 3 mm gives two passes.
        Assert.Equal(2, DRAHA.VYSKY_Z.Length)
        ' na zaciatku drahy jedno zarezanie po spirale (ZAREZAT_PO_SPIRALE_A_ROZIST) na kazdy zaber
        Dim ZAREZANIA = DRAHA.POLE_OBJEKTOV_OSTAVAJUCICH1(0).ZAREZANIA_WAVE
        Assert.Equal(2, ZAREZANIA.Length)
        Assert.All(ZAREZANIA, Sub(Z) Assert.True(Z.LEGITIMITA))
        ' The second plunge reaches the final depth -6.
        Assert.Equal(-6.0, ZAREZANIA(1).POLE_OBJEKTOV_PROFILU.Min(Function(O) O.END_P_Z_VALUE), 3)
        ' NC kod kazdeho zaberu v oboch syntaxiach zarezava po tejto spirale, nie priamo
        For Each PROGRAM In {FORMY.Form_vyber_postup_pre_nc_kod.NC_KOD_POSTUPU(0, True), FORMY.Form_vyber_postup_pre_nc_kod.NC_KOD_POSTUPU(0, False)}
            For Each ZAREZANIE In ZAREZANIA
                For Each O In ZAREZANIE.POLE_OBJEKTOV_PROFILU
                    ' With zero point (0, 0) the raw path coordinates appear unchanged.
                    Assert.Contains(" X" & F.CISLO(O.END_P.X) & " Y" & F.CISLO(O.END_P.Y) & " Z" & F.CISLO(O.END_P_Z_VALUE), PROGRAM)
                Next
            Next
        Next
        ZAVEDENA_JE_ROVNAKA(F.ZAVED_INSTRUKCIU_DRAZKA_WAVE(0, 1))
    End Sub

    <Fact>
    Sub Draha_riadky_z_profilu_prida_riadky_ako_profily()
        Assert.Empty(NULOVY_BOD("NB1", 0, 0, 10, 0))
        F.VKruzniciToolStripMenuItem.PerformClick()
        Dim D = FORMY.Form_draha_RIADKY_Z_PROFILU
        D.NumericUpDown_uhol_riadkov.Value = 90
        D.NumericUpDown_priemer_nastroja.Value = 10
        ' Rows at 90° with tool 10 and 100 % pitch are vertical and 10 mm apart, centred at x = 5,
        ' 15, 25 and 35.
        D.NumericUpDown_roztec_riadkov_percenta.Value = 100
        D.CheckBox_optimalne.Checked = False
        VYBER_PROFIL(D.Button3, 0)
        ' nahlad riadkov je vidiet pred OK: riadok x = 5 oranzovo
        Dim SMOT = F.SMOT
        POHLAD(300, 400, 4)
        ' Smoothing is switched off so the sampled pixel keeps the exact row colour, then
        ' restored.
        F.SMOT = Drawing2D.SmoothingMode.None
        F.KRESLIC()
        F.SMOT = SMOT
        ' NA_PANELI gives the panel pixel for model point (5, 20), which lies on the row x = 5.
        Assert.Equal(Color.DarkOrange.ToArgb(), F.BITMAPA_PANELU.GetPixel(NA_PANELI(5, 20).X, NA_PANELI(5, 20).Y).ToArgb())
        D.Button1.PerformClick()

        ' riadky kolmo (90°): 4 stlpce po 10 mm, pridane ako profily za stvorec a uhol
        Assert.Equal(6, F.UNIVERZALNY_PROFIL.Length)
        ' Rows are numbered from 0, so the fourth row is "Riadok :3".
        Assert.Equal("Riadok :3", F.UNIVERZALNY_PROFIL(5).NAZOV)
        ' Sorted because the test does not depend on the order the rows are added in.
        Assert.Equal({5.0, 15.0, 25.0, 35.0}, F.UNIVERZALNY_PROFIL.Skip(2).Select(Function(X) Math.Round(X.POLE_OBJEKTOV(0).START_P.X, 3)).OrderBy(Function(X) X).ToArray())
        ' riadky su vidiet: cervene, hrubky 2, ako riadky medzi useckami
        Assert.All(F.UNIVERZALNY_PROFIL.Skip(2), Sub(X) Assert.Equal({Color.Red.ToArgb(), 2}, {X.POLE_OBJEKTOV(0).L.FARBA.ToArgb(), X.POLE_OBJEKTOV(0).L.Hrubka_Ciary}))

        ' nove otvorenie a OK bez vypocitanych riadkov: nic sa neprida, dialog sa zavrie
        F.VKruzniciToolStripMenuItem.PerformClick()
        D = FORMY.Form_draha_RIADKY_Z_PROFILU
        ' OK without computed rows adds nothing and hides the dialog.
        D.Button1.PerformClick()
        Assert.Equal(6, F.UNIVERZALNY_PROFIL.Length)
        Assert.False(D.Visible)
    End Sub

    <Fact>
    Sub Parametre_cyklu_wave_pridaju_body_mriezky_v_profile_a_mimo_neho()
        UDALOST(F.Button1, "OnClick")
        Dim W = FORMY.Form_parametre_cyklu_wave
        ' The combo lists the profiles by name, in array order.
        Assert.Equal({"P0", "P1"}, W.ComboBox1.Items.Cast(Of String)().ToArray())
        W.ComboBox1.SelectedIndex = 0
        W.Button1.PerformClick()
        W.Close()

        ' Grid points must land both inside the square (negative distance) and outside it.
        Dim VNUTRI = F.BOD.Where(Function(X) OD_STVORCA(X) < 0).Count()
        Assert.True(VNUTRI > 0)
        Assert.True(F.BOD.Length > VNUTRI)
    End Sub

    ' --- vetvy, na ktorych stoja drahy ---

    Private Function PROFILOVANIE(ByVal PROFIL As Form1.UNIVERZALNY_PROFIL_STR, ByVal KOREKCIA As Boolean, ByVal STRANA_A As Boolean, ByVal SPIRALA As Boolean, ByVal UBYTOK As Double) As Form1.UNIVERZALNY_PROFIL_STR
        ' Approach, exit, depth range and types are fixed. Only compensation, side, spiral and
        ' step change, and (0) takes the path for the single profile.
        Dim N As New Form1.NABEH With {.UHOL_NABEH = 90, .POLOMER_OBLUKU_NABEH = 3, .DLZKA_NABEH = 5, .KOLME_PRIBLIZENIE_NABEH = 2}
        Dim V As New Form1.VYBEH
        ' Depth runs from 0 to -6 in steps of UBYTOK: 10 gives one pass, and 4 gives -4 and -6.
        Dim VH As New Form1.VYSKY_HLBKY With {.PREJAZD = 50, .Z_DO_ZABERU = 1, .START_Z = 0, .CIELOVA_Z = -6, .UBYTOK_NA_ZABER = UBYTOK}
        Dim T As New Form1.NABEH_VYBEH_TYP With {.TYP_NABEH = 1, .TYP_VYBEH = 2}
        Return F.PROFILOVANIE_Z_PROFILU({PROFIL}, 10, 0, 0, 0, True, KOREKCIA, STRANA_A, N, V, 0, 0, SPIRALA, VH, T, True, 0)(0)
    End Function

    <Fact>
    Sub Strana_A_je_vnutri_B_zvonka_a_s_korekciou_po_profile()
        Dim STVOREC = F.UNIVERZALNY_PROFIL(0)
        Dim VNUTRI = PROFILOVANIE(STVOREC, False, True, False, 10)
        Dim ZVONKA = PROFILOVANIE(STVOREC, False, False, False, 10)
        Dim PO_PROFILE = PROFILOVANIE(STVOREC, True, False, False, 10)
        ' Side A without compensation lies 5 mm inside.
        Assert.All(KONCOVE_BODY(VNUTRI), Sub(B) Assert.Equal(-5.0, OD_STVORCA(B), 3))
        ' With compensation the path is the profile itself, and the offset is left to the G41
        ' word.
        Assert.All(KONCOVE_BODY(PO_PROFILE), Sub(B) Assert.Equal(0.0, OD_STVORCA(B), 3))
        ' susledne: vnutri proti smeru hodinovych ruciciek, zvonka v smere; nabeh na strane nastroja
        Assert.True(F.JeCCW(KONCOVE_BODY(VNUTRI).ToArray()))
        Assert.False(F.JeCCW(KONCOVE_BODY(ZVONKA).ToArray()))
        ' Approach arc centres lie beyond the offset path on the tool's side.
        Assert.True(OD_STVORCA(F.PARAMETER_C_STRED_KRUZNICE(VNUTRI.NABEH.C.C)) < -5)
        Assert.True(OD_STVORCA(F.PARAMETER_C_STRED_KRUZNICE(ZVONKA.NABEH.C.C)) > 5)
        Assert.Equal("G41", PO_PROFILE.NABEH.KOREKCIA)
        Assert.Equal("G40", PO_PROFILE.VYBEH.KOREKCIA)
    End Sub

    <Fact>
    Sub Jeden_zaber_alebo_viac_a_spirala_po_obvode()
        Dim STVOREC = F.UNIVERZALNY_PROFIL(0)
        ' A step of 10 exceeds the depth of 6, so there is one pass.
        Assert.Single(PROFILOVANIE(STVOREC, False, False, False, 10).VYSKY_Z)
        Dim SPIRALA = PROFILOVANIE(STVOREC, False, False, True, 4)
        Assert.Equal(2, SPIRALA.VYSKY_Z.Length)
        Dim O = SPIRALA.POLE_OBJEKTOV_OSTAVAJUCICH1
        ' dve kola klesaju 0 -> -4 -> -6 plynule, tretie kolo je v cielovej hlbke
        Assert.Equal(3 * SPIRALA.POLE_OBJEKTOV.Length, O.Length)
        For I = 1 To O.Length - 1
            ' Consecutive elements join in Z and never rise.
            Assert.Equal(O(I - 1).END_P_Z_VALUE, O(I).START_P_Z_VALUE, 6)
            Assert.True(O(I).END_P_Z_VALUE <= O(I).START_P_Z_VALUE)
        Next
        Assert.Equal(0.0, O(0).START_P_Z_VALUE, 6)
        ' The first lap ends at -4.
        Assert.Equal(-4.0, O(SPIRALA.POLE_OBJEKTOV.Length - 1).END_P_Z_VALUE, 6)
        Assert.Equal(-6.0, O(O.Length - 1).END_P_Z_VALUE, 6)
        ' spirala len na uzatvorenom profile
        Assert.Empty(PROFILOVANIE(F.UNIVERZALNY_PROFIL(1), False, False, True, 4).POLE_OBJEKTOV_OSTAVAJUCICH1)
    End Sub

    <Fact>
    Sub Riadky_optimalne_striedaju_smer_a_zony_delia_profil_s_dierou()
        Dim NB As New Form1.POCIATOK_FREZOVANIA With {.NAZOV = "NB", .POCIATOK = BOD(0, 0), .SMER = BOD(10, 0)}
        ' stvorec s dierou 10..30 x 10..30 (ostrov sa vynecha)
        Dim DIERA = PROFIL_Z_BODOV("DIERA", True, 10, 10, 30, 10, 30, 30, 10, 30)
        Dim BEZ_ZON = F.RIADKY_Z_PROFILU({F.UNIVERZALNY_PROFIL(0), DIERA}, NB, 0, 10, 50, 0, 0, 100, True, False, False)
        ' The two calls differ only in the flag that enables zones.
        Dim ZONY = F.RIADKY_Z_PROFILU({F.UNIVERZALNY_PROFIL(0), DIERA}, NB, 0, 10, 50, 0, 0, 100, True, True, False)
        ' bez zon jedna cik-cak draha, ktora prechadza aj ponad dieru
        Dim CIKCAK = Assert.Single(BEZ_ZON)
        Dim RIADKY = CIKCAK.POLE_OBJEKTOV.Where(Function(O) O.L.Nazov = "RIADOK").ToArray()
        ' Twelve segments fit eight rows at 5 mm pitch, of which the four between y 10 and 30 are
        ' split in two by the hole.
        Assert.Equal(12, RIADKY.Length)
        ' Consecutive rows alternate direction.
        Assert.True(RIADKY(0).END_P.X > RIADKY(0).START_P.X)
        Assert.True(RIADKY(1).END_P.X < RIADKY(1).START_P.X)
        ' useky vnutri diery nie su riadkami
        Assert.DoesNotContain(RIADKY, Function(O) O.START_P.Y > 10 And O.START_P.Y < 30 And Math.Min(O.START_P.X, O.END_P.X) < 20 And Math.Max(O.START_P.X, O.END_P.X) > 20)
        ' so zonami: pas pod dierou s lavou a pravou stranou, a pas nad nou
        Assert.True(ZONY.Length > 1)
        ' Zones share the same twelve row segments among several paths.
        Assert.Equal(12, ZONY.Sum(Function(D) D.POLE_OBJEKTOV.Where(Function(O) O.L.Nazov = "RIADOK").Count()))
    End Sub

End Class
