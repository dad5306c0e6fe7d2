''' <summary>
''' Chyby retazca obrabania najdene prechodom spusteneho programu (nulovy bod, postup, nastroj,
''' polotovar, operacia z jej panelu, NC kod z Form_vyber_postup_pre_nc_kod), po ich oprave.
''' Profily P0 (stvorec 0..40 x 0..40) a P1 (uhol (0,0)-(40,0)-(40,40)) pridane, ako ich pridava
''' program.
''' </summary>
Public Class PouzivatelCamTests

    Private ReadOnly F As Form1 = SPUSTENY_FORM1()
    Private ReadOnly FORMY As WindowsApplication1.My.MyProject.MyForms = WindowsApplication1.My.MyProject.Forms

    Sub New()
        F.PRIPOJ_UNIVERZALNE_PROFILY({PROFIL_Z_BODOV("STVOREC", True, 0, 0, 40, 0, 40, 40, 0, 40), PROFIL_Z_BODOV("UHOL", False, 0, 0, 40, 0, 40, 40)}, "P")
    End Sub

    Private Shared Function RIADKY(ByVal PROGRAM As String) As String()
        Return PROGRAM.Split({Environment.NewLine}, StringSplitOptions.None)
    End Function

    ''' <summary>
    ''' Po vymene nastroja ide nastroj nad prvu dieru svojho vrtacieho cyklu (aj zavitovania 12 a
    ''' degresivneho vrtania 11), nie nad bod neskorsej operacie alebo nulu.
    ''' </summary>
    <Fact>
    Sub Po_vymene_nastroja_ide_zavitnik_nad_prvu_dieru_zavitovania()
        Dim P = NOVY_POSTUP(10, 20)
        NASTROJ(P.Panel_nastroj_ZAVITNIK, FORMY.Form_NASTROJ_ZAVITNIK, 8)
        UDALOST(P.Panel_OPERACIE1, "OnDoubleClick")
        KLIK_BOD(15, 25)
        FORMY.Form_OPERACIE_ZAVITOVAT.Button_ok.PerformClick()
        NASTROJ(P.Panel_nastroj_freza, FORMY.Form_NASTROJ_FR_VAL, 10)
        UDALOST(P.Panel_OPERACIE3, "OnDoubleClick")
        VYBER_PROFIL(FORMY.Form_OPERACIE_DRAZKA.Button_pridaj_profil, 1)
        FORMY.Form_OPERACIE_DRAZKA.Button_OK.PerformClick()
        Assert.Equal({5, 12, 2, 22}, F.POSTUP(0).OPERACIE_FREZA.Select(Function(O) O.OPERACIA).ToArray())

        Dim V = FORMY.Form_vyber_postup_pre_nc_kod
        Dim R = RIADKY(V.NC_KOD_POSTUPU(0, True))
        Assert.EndsWith(" G00 G90 G54 X5.000 Y5.000", R(Array.FindIndex(R, Function(X) X.Contains(" M06")) + 2))
        Dim H = RIADKY(V.NC_KOD_POSTUPU(0, False))
        Assert.EndsWith(" L X5.000 Y5.000 R0 F MAX M3", H(Array.FindIndex(H, Function(X) X.Contains(" TOOL CALL ")) + 2))
    End Sub

    ''' <summary>
    ''' Polotovar v postupe (panel polotovaru, Form_POLOTOVAR, zoznam polotovarov v postupe) dava v
    ''' HEIDENHAIN BLK FORM 0.1 najmensi bod (spodny pridavok pod nulou) a 0.2 najvacsi; dvojklik na
    ''' jeho krok ho upravi (nevlozi jeho geometriu).
    ''' </summary>
    <Fact>
    Sub Polotovar_v_HEIDENHAIN_je_BLK_FORM_od_najmensieho_po_najvacsi_bod()
        NOVY_POSTUP(10, 20)
        UDALOST(F.Panel_POLOTOVAR, "OnClick")
        Dim D = FORMY.Form_POLOTOVAR
        Assert.True(D.Visible)
        D.NumericUpDown_profil_x.Value = 5
        D.NumericUpDown_profil_y.Value = 5
        D.NumericUpDown_horny_z.Value = 2
        D.NumericUpDown_dolny_z.Value = 8
        Assert.Empty(SPRAVY(Sub() D.Button_polotovar_ok.PerformClick()))
        ' panel polotovaru zavrel okno postupu, pouzivatel ho otvori znova
        Assert.Empty(SPRAVY(Sub() UDALOST(F.Panel_POSTUP, "OnClick")))
        Dim P = FORMY.Form_POSTUP
        UDALOST(P.Panel_nastroj_POLOTOVAR, "OnDoubleClick")
        FORMY.Form_LIST_POLOTOVAROV.Button1.PerformClick()
        ' bez frezy pred polotovarom sa dialog drazky wave otvori
        UDALOST(P.Panel_nastroj_freza, "OnClick")
        UDALOST(P.Panel_OPERACIE4, "OnDoubleClick")
        Assert.True(FORMY.Form_OPERACIE_DRAZKA_WAVE.Visible)
        FORMY.Form_OPERACIE_DRAZKA_WAVE.Close()
        NASTROJ(P.Panel_nastroj_freza, FORMY.Form_NASTROJ_FR_VAL, 10)
        UDALOST(P.Panel_OPERACIE3, "OnDoubleClick")
        VYBER_PROFIL(FORMY.Form_OPERACIE_DRAZKA.Button_pridaj_profil, 1)
        FORMY.Form_OPERACIE_DRAZKA.Button_OK.PerformClick()
        Assert.Equal(100, F.POSTUP(0).OPERACIE_FREZA(0).OPERACIA)
        P.ListBox_POSTUP.SelectedIndex = 0
        UDALOST(P.ListBox_POSTUP, "OnDoubleClick")
        D = FORMY.Form_POLOTOVAR
        D.NumericUpDown_dolny_z.Value = 9
        Assert.Empty(SPRAVY(Sub() D.Button_polotovar_ok.PerformClick()))
        Assert.Empty(F.PRIAMKA)

        Dim H = RIADKY(FORMY.Form_vyber_postup_pre_nc_kod.NC_KOD_POSTUPU(0, False))
        Assert.Equal("1 BLK FORM 0.1 Z X-15.000 Y-25.000 Z-9.000", H(1))
        Assert.Equal("2 BLK FORM 0.2 X35.000 Y25.000 Z2.000", H(2))
    End Sub

End Class
