''' <summary>
''' KRESLIC kresli drahy aktualneho postupu a nahlad dialogu operacie aj s nabehom, vybehom a
''' zarezanim po spirale; stavovy riadok ukazuje pocty prvkov po kazdej uprave modelu.
''' </summary>
Public Class KreslicDrahyTests
    Implements IDisposable

    Private ReadOnly F As Form1 = SPUSTENY_FORM1()

    ''' <summary>
    ''' Pohlad s mierkou 4 tak, ze bod vykresu (x, y) je na paneli (300 + 4x, 400 - 4y).
    ''' </summary>
    Sub New()
        F.NOVY_PROJEKT()
        F.ZRUS_VSETKY_INSTRUKCIE()
        POHLAD(300, 400, 4)
        F.SMOT = Drawing2D.SmoothingMode.None
        F.FARBA_POZADIA = Color.White
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        F.ZRUS_VSETKY_INSTRUKCIE()
        F.NOVY_PROJEKT()
    End Sub

    Private Function PIXEL(ByVal X As Double, ByVal Y As Double) As Color
        Return F.BITMAPA_PANELU.GetPixel(CInt(Math.Round(300 + 4 * X)), CInt(Math.Round(400 - 4 * Y)))
    End Function

    Private Function JE(ByVal FARBA As Color, ByVal X As Double, ByVal Y As Double) As Boolean
        Dim C = PIXEL(X, Y)
        Return C.R = FARBA.R And C.G = FARBA.G And C.B = FARBA.B
    End Function

    ''' <summary>
    ''' Farba FARBA do 2 px zvislo od bodu (x, y) vykresu (siroka ciara spiraly pod drahou).
    ''' </summary>
    Private Function JE_PRI(ByVal FARBA As Color, ByVal X As Double, ByVal Y As Double) As Boolean
        For D = -2 To 2
            If JE(FARBA, X, Y + D / 4) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Po KRESLIC su stred obluka nabehu, stred L_NABEH a L_KOLME_PRIBLIZENIE (body mimo samotnej
    ''' drahy) vo farbe drahy a pri spodnej strane drahy (y = -5) je draha aj siroka spirala pod nou.
    ''' </summary>
    Private Sub KRESLENA(ByVal D As Form1.UNIVERZALNY_PROFIL_STR, ByVal FARBA As Color)
        F.KRESLIC()
        Dim L = D.NABEH.L_NABEH
        Dim KP = D.NABEH.L_KOLME_PRIBLIZENIE
        For Each B In {F.PARAMETER_C_CENTER_P(D.NABEH.C.C), New Form1.B With {.X = (L.X1 + L.X2) / 2, .Y = (L.Y1 + L.Y2) / 2}, New Form1.B With {.X = (KP.X1 + KP.X2) / 2, .Y = (KP.Y1 + KP.Y2) / 2}}
            Assert.True(JE(FARBA, B.X, B.Y), "nabeh v " & B.X & ", " & B.Y)
        Next
        Assert.True(JE_PRI(Color.Magenta, 30, -5))
        Assert.True(JE_PRI(FARBA, 30, -5))
    End Sub

    <Fact>
    Sub Draha_kontury_kresli_nabeh_oblukom_a_spiralu_v_nahlade_aj_v_postupe()
        ' stvorec 0..40 x 0..40; profilovanie zvonka frezou 10 ide po y = -5 pod spodnou stranou
        F.UNIVERZALNY_PROFIL = {PROFIL_Z_BODOV("STVOREC", True, 0, 0, 40, 0, 40, 40, 0, 40)}

        ' postup, freza priemeru 10 z jej dialogu a operacia profilovania tak, ako ich otvara pouzivatel
        Dim P = NOVY_POSTUP(0, 0)
        NASTROJ(P.Panel_nastroj_freza, WindowsApplication1.My.MyProject.Forms.Form_NASTROJ_FR_VAL, 10)
        UDALOST(P.Panel_OPERACIE2, "OnDoubleClick")
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_OPERACIE_PROFILOVAT
        VYBER_PROFIL(D.Button_pridaj_profil, 0)
        D.RadioButton_strana_B.Checked = True
        D.CheckBox_s_korekciou.Checked = False
        D.NumericUpDown_pridavok_XY.Value = 0
        D.ComboBox_typ_nabehu.SelectedIndex = 1
        D.NumericUpDown_uhol_nabehu.Value = 90
        D.NumericUpDown_nabeh_R.Value = 10
        D.NumericUpDown_dlzka_nabehu.Value = 5
        D.NumericUpDown_kolme_priblizenie_nabeh.Value = 3
        D.NumericUpDown_start_hlbka.Value = 0
        D.NumericUpDown_cielova_hlbka.Value = -6
        D.NumericUpDown_ubytok_na_zaber.Value = 3
        D.CheckBox_po_spirale.Checked = True

        ' nahlad dialogu: oranzova draha s nabehom, spirala siroko fialovo pod nou
        Dim NAHLAD = Assert.Single(F.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP)
        Assert.Equal(10.0, NAHLAD.NABEH.C.C.Polomer, 6)
        Assert.NotEmpty(NAHLAD.POLE_OBJEKTOV_OSTAVAJUCICH1)
        KRESLENA(NAHLAD, Color.DarkOrange)

        ' po OK je draha v kroku postupu a kresli sa modro
        D.Button_OK.PerformClick()
        Dim DRAHA = Assert.Single(F.POSTUP(0).OPERACIE_FREZA.Last().PROFILY)
        KRESLENA(DRAHA, Color.Blue)
        ' mimo drahy a nabehu ostava pozadie
        Assert.True(JE(Color.White, 20, 20))
    End Sub

    <Fact>
    Sub Drazka_wave_kresli_vlny_a_zarezania_po_spirale_v_nahlade_aj_v_postupe()
        F.UNIVERZALNY_PROFIL = {PROFIL_Z_BODOV("UHOL", False, 0, 0, 40, 0, 40, 40)}
        Dim P = NOVY_POSTUP(0, 0)
        NASTROJ(P.Panel_nastroj_freza, WindowsApplication1.My.MyProject.Forms.Form_NASTROJ_FR_VAL, 10)
        UDALOST(P.Panel_OPERACIE4, "OnDoubleClick")
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_OPERACIE_DRAZKA_WAVE
        VYBER_PROFIL(D.Button_pridaj_profil, 0)
        D.NumericUpDown_sirka_drazky.Value = 16
        D.NumericUpDown_zaber_ap.Value = 2
        D.CheckBox_zarezanie.Checked = True
        D.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Value = 40

        ' stred obluka vlny (nie os drazky) vo farbe drahy a koniec zarezania po spirale siroko
        ' fialovo: v nahlade dialogu oranzovo, po OK v postupe modro
        Dim KRESLENA = Sub(DRAHA As Form1.UNIVERZALNY_PROFIL_STR, FARBA As Color)
                           F.KRESLIC()
                           Dim VLNA = F.PARAMETER_C_CENTER_P(DRAHA.POLE_OBJEKTOV_OSTAVAJUCICH1.Last(Function(O) O.JE_K).K)
                           Assert.True(JE_PRI(FARBA, VLNA.X, VLNA.Y), "vlna v " & VLNA.X & ", " & VLNA.Y)
                           Dim SPIRALA = DRAHA.POLE_OBJEKTOV_OSTAVAJUCICH1(0).ZAREZANIA_WAVE(0).POLE_OBJEKTOV_PROFILU.Last().END_P
                           Assert.True(JE_PRI(Color.Magenta, SPIRALA.X, SPIRALA.Y), "zarezanie v " & SPIRALA.X & ", " & SPIRALA.Y)
                       End Sub
        KRESLENA(Assert.Single(F.FORMULAR_OPERACIA_DRAZKA_WAVE_PROFILY_VYSTUP), Color.DarkOrange)
        D.Button_OK.PerformClick()
        KRESLENA(Assert.Single(F.POSTUP(0).OPERACIE_FREZA.Last().PROFILY), Color.Blue)
    End Sub

    <Fact>
    Sub Stavovy_riadok_ukazuje_pocty_po_uprave_a_po_novom_projekte()
        Assert.Contains(F.PREKLAD_STAVOVY_RIADOK_BODY & "[0]", F.Stavovy_riadok.Text)
        F.ZAVED_INSTRUKCIU_KRESLENIE_BODU()
        ' panel (340, 360) je v pohlade bod (10, 10)
        UDALOST(F.Panel1, "OnClick", New MouseEventArgs(MouseButtons.Left, 1, 340, 360, 0))
        Assert.Single(F.BOD)
        Assert.Contains(F.PREKLAD_STAVOVY_RIADOK_BODY & "[1]", F.Stavovy_riadok.Text)
        F.ZRUS_VSETKY_INSTRUKCIE()
        F.NOVY_PROJEKT()
        Assert.Contains(F.PREKLAD_STAVOVY_RIADOK_BODY & "[0]", F.Stavovy_riadok.Text)
    End Sub

End Class
