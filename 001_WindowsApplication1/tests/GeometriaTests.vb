''' <summary>
''' Issue 4: geometricke pravidla, na ktorych stoja CAD ulohy (strihanie, zachytavanie bodov,
''' zaoblenie, mazanie), cez predvolenu instanciu Form1.
''' </summary>
Public Class GeometriaTests

    Private ReadOnly F As Form1 = SPUSTENY_FORM1()

    Private Shared Function BOD(ByVal X As Double, ByVal Y As Double) As Form1.B
        Return New Form1.B With {.X = X, .Y = Y}
    End Function

    Private Shared Function USECKA(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double) As Form1.USECKA
        Return New Form1.USECKA With {.X1 = X1, .Y1 = Y1, .X2 = X2, .Y2 = Y2, .Nazov = "L"}
    End Function

    Private Shared Function OBLUK(ByVal X As Double, ByVal Y As Double, ByVal R As Double, ByVal START As Double, ByVal ROZSTUP As Double) As Form1.KRUH
        Return New Form1.KRUH With {.X = X, .Y = Y, .Polomer = R, .START_UHOL = START, .rozstupovy_uhol = ROZSTUP, .nazov = "K"}
    End Function

    Private Shared Sub ROVNAKY_BOD(ByVal X As Double, ByVal Y As Double, ByVal P As Form1.B)
        Assert.Equal(X, P.X, 6)
        Assert.Equal(Y, P.Y, 6)
    End Sub

    <Fact>
    Sub Oblukove_body_start_koniec_a_stred_idu_od_360_minus_START_UHOL_proti_smeru_hodin()
        ' START_UHOL 90, rozstup 180: zaciatok pod stredom, stred oblika vpravo, koniec hore
        Dim K = OBLUK(0, 0, 10, 90, 180)
        ROVNAKY_BOD(0, -10, F.PARAMETER_C_START_P(K))
        ROVNAKY_BOD(10, 0, F.PARAMETER_C_CENTER_P(K))
        ROVNAKY_BOD(0, 10, F.PARAMETER_C_END_P(K))

        ' oblik cez 0 stupnov: od 330 do 60 (420)
        Dim K2 = OBLUK(5, 5, 2, 30, 90)
        ROVNAKY_BOD(5 + 2 * Math.Cos(330 * Math.PI / 180), 5 + 2 * Math.Sin(330 * Math.PI / 180), F.PARAMETER_C_START_P(K2))
        ROVNAKY_BOD(5 + 2 * Math.Cos(15 * Math.PI / 180), 5 + 2 * Math.Sin(15 * Math.PI / 180), F.PARAMETER_C_CENTER_P(K2))
        ROVNAKY_BOD(5 + 2 * Math.Cos(60 * Math.PI / 180), 5 + 2 * Math.Sin(60 * Math.PI / 180), F.PARAMETER_C_END_P(K2))
        ' body lezia na oblike podla BOD_NA_OBLUKU_ARC, bod mimo oblika nie
        Assert.True(F.BOD_NA_OBLUKU_ARC(F.PARAMETER_C_CENTER_P(K2), K2))
        Assert.False(F.BOD_NA_OBLUKU_ARC(BOD(5 - 2, 5), K2))
    End Sub

    <Fact>
    Sub Priesecnik_dvoch_useciek_plati_iba_na_oboch_useckach()
        Dim KRIZ = F.PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(USECKA(0, 0, 10, 10), USECKA(0, 10, 10, 0))
        Assert.True(KRIZ.SKUTOCNE_SA_PRETINAJU)
        ROVNAKY_BOD(5, 5, KRIZ.PRIESECNIK_P_P)

        ' dotyk: koniec jednej usecky na druhej
        Dim DOTYK = F.PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(USECKA(0, 0, 10, 0), USECKA(5, 5, 5, 0))
        Assert.True(DOTYK.SKUTOCNE_SA_PRETINAJU)
        ROVNAKY_BOD(5, 0, DOTYK.PRIESECNIK_P_P)

        ' priamky sa pretnu v (20,0), mimo prvej usecky; rovnobezne a totozne sa nepretinaju
        Assert.False(F.PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(USECKA(0, 0, 10, 0), USECKA(20, -5, 20, 5)).SKUTOCNE_SA_PRETINAJU)
        Assert.False(F.PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(USECKA(0, 0, 10, 0), USECKA(0, 1, 10, 1)).SKUTOCNE_SA_PRETINAJU)
        Assert.False(F.PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(USECKA(0, 0, 10, 0), USECKA(0, 0, 10, 0)).SKUTOCNE_SA_PRETINAJU)
    End Sub

    <Fact>
    Sub Priesecnik_oblika_a_usecky_rozlisuje_usecku_a_oblik()
        ' oblik v prvom kvadrante (od 0 do 90 stupnov), polomer 5
        Dim K = OBLUK(0, 0, 5, 0, 90)

        Dim KRIZ = F.PRIESECNIK_MYS_KRUH_PRIAMKA(K, USECKA(-10, 3, 10, 3))
        Assert.False(KRIZ.priesecniky_neexistuju_urcite)
        ROVNAKY_BOD(-4, 3, KRIZ.priesecnik_p1)
        ROVNAKY_BOD(4, 3, KRIZ.priesecnik_p2)
        Assert.True(KRIZ.p1_ok And KRIZ.p2_ok)
        Assert.False(KRIZ.p1_je_na_obluku)
        Assert.True(KRIZ.p2_je_na_obluku)

        ' usecka konci pred druhym priesecnikom
        Dim KRATKA = F.PRIESECNIK_MYS_KRUH_PRIAMKA(K, USECKA(-10, 3, 0, 3))
        Assert.True(KRATKA.p1_ok)
        Assert.False(KRATKA.p2_ok)

        ' dotycnica v koncovom bode oblika: jeden bod
        Dim DOTYK = F.PRIESECNIK_MYS_KRUH_PRIAMKA(K, USECKA(-10, 5, 10, 5))
        Assert.False(DOTYK.priesecniky_neexistuju_urcite)
        ROVNAKY_BOD(0, 5, DOTYK.priesecnik_p1)
        Assert.True(DOTYK.p1_ok And DOTYK.p1_je_na_obluku)
        Assert.False(DOTYK.p2_ok)

        Assert.True(F.PRIESECNIK_MYS_KRUH_PRIAMKA(K, USECKA(-10, 6, 10, 6)).priesecniky_neexistuju_urcite)
    End Sub

    <Fact>
    Sub Priesecnik_dvoch_oblukov_plati_iba_na_oboch_oblukoch()
        Dim K1 = OBLUK(0, 0, 5, 0, 360)
        ' K2 je oblik od 90 do 180 stupnov okolo (8,0): obsahuje (4,3), nie (4,-3)
        Dim KRIZ = F.PRIESECNIK_KRUH_KRUH(K1, OBLUK(8, 0, 5, 270, 90))
        Dim HORNY = If(KRIZ.KK1.Y > 0, KRIZ.KK1, KRIZ.KK2)
        Dim DOLNY = If(KRIZ.KK1.Y > 0, KRIZ.KK2, KRIZ.KK1)
        ROVNAKY_BOD(4, 3, HORNY)
        ROVNAKY_BOD(4, -3, DOLNY)
        Assert.True(If(KRIZ.KK1.Y > 0, KRIZ.SKUTOCNE_SA_PRETINAJU_KK1, KRIZ.SKUTOCNE_SA_PRETINAJU_KK2))
        Assert.False(If(KRIZ.KK1.Y > 0, KRIZ.SKUTOCNE_SA_PRETINAJU_KK2, KRIZ.SKUTOCNE_SA_PRETINAJU_KK1))

        Dim DOTYK = F.PRIESECNIK_KRUH_KRUH(K1, OBLUK(10, 0, 5, 0, 360))
        Assert.True(DOTYK.SKUTOCNE_SA_PRETINAJU_KK1)
        Assert.False(DOTYK.SKUTOCNE_SA_PRETINAJU_KK2)
        ROVNAKY_BOD(5, 0, DOTYK.KK1)

        Dim MIMO = F.PRIESECNIK_KRUH_KRUH(K1, OBLUK(20, 0, 5, 0, 360))
        Assert.False(MIMO.SKUTOCNE_SA_PRETINAJU_KK1 Or MIMO.SKUTOCNE_SA_PRETINAJU_KK2)
        ' strihany oblik sa porovnava aj sam so sebou
        Dim SAM = F.PRIESECNIK_KRUH_KRUH(K1, K1)
        Assert.False(SAM.SKUTOCNE_SA_PRETINAJU_KK1 Or SAM.SKUTOCNE_SA_PRETINAJU_KK2)
    End Sub

    <Fact>
    Sub Mazanie_podla_zoznamu_indexov_zachova_poradie_ostatnych()
        ' indexy neusporiadane a opakovane, ako ich zbiera PRIESECNIKY_POLA_PRIAMOK
        Dim INDEXY = {2, 0, 2}
        Dim BODY = F.VYMAZ_BODY({BOD(0, 0), BOD(1, 0), BOD(2, 0), BOD(3, 0)}, INDEXY)
        Assert.Equal({1.0, 3.0}, BODY.Select(Function(P) P.X).ToArray())
        Dim PRIAMKY = F.VYMAZ_USEKCKI({USECKA(0, 0, 1, 0), USECKA(1, 0, 2, 0), USECKA(2, 0, 3, 0)}, INDEXY)
        Assert.Equal({1.0}, PRIAMKY.Select(Function(L) L.X1).ToArray())
        Dim OBLUKY = F.VYMAZ_KRUZNICE({OBLUK(0, 0, 1, 0, 360), OBLUK(1, 0, 1, 0, 360), OBLUK(2, 0, 1, 0, 360)}, {})
        Assert.Equal({0.0, 1.0, 2.0}, OBLUKY.Select(Function(K) K.X).ToArray())
    End Sub

    <Fact>
    Sub Zaoblenie_oblika_a_usecky_v_dialogu_vlozi_oblik_a_oreze_oba_prvky()
        ' roh v (0,0): oblik od (0,0) proti smeru hodin po (10,10), usecka z (0,0) dolu
        Dim K = OBLUK(0, 10, 10, 90, 90)
        Dim L = USECKA(0, 0, 0, -20)
        K.ID = 12345678
        L.ID = 23456789
        F.NOVY_PROJEKT()
        F.KRUZNICA = {K}
        F.PRIAMKA = {L}
        F.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP = New Form1.KRUH_A_INDEX With {.KRUZNICA = K, .INDEX_V_POLY_KRUZNIC = 0}
        F.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP = New Form1.PRIAMKA_A_INDEX With {.PRIAMKA = L, .INDEX_V_POLY_USECIEK = 0}
        F.ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 2

        ' zmena polomeru spocita osem variant; jedina realna sa vyberie
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_zaobli_piamka_kruh
        D.NumericUpDown1.Value = 2
        Assert.Equal(8, D.ListBox1.Items.Count)
        Assert.Equal(0, D.ListBox1.SelectedIndex)
        Assert.Equal(1, Enumerable.Range(0, 8).Count(Function(I) F.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(I).FUNKCIA_LEGITIMNA And
            F.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(I).BOD_NA_OBLUKU And F.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(I).BOD_NA_PRIAMKE))

        D.RadioButton_upravit_zaobleny_prvok.Checked = True
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(D.Button_ok, New Object() {EventArgs.Empty})

        ' zaoblenie polomeru 2 so stredom 2 od usecky a 12 od stredu oblika
        Dim Y_STREDU = 10 - Math.Sqrt(12 ^ 2 - 2 ^ 2)
        Dim DOTYK_K = BOD(10 * 2 / 12, 10 + 10 * (Y_STREDU - 10) / 12)
        Assert.Equal(2, F.KRUZNICA.Length)
        Dim Z = F.KRUZNICA(1)
        ROVNAKY_BOD(2, Y_STREDU, F.PARAMETER_C_STRED_KRUZNICE(Z))
        Assert.Equal(2.0, Z.Polomer)
        ROVNAKY_BOD(DOTYK_K.X, DOTYK_K.Y, F.PARAMETER_C_START_P(Z))
        ROVNAKY_BOD(0, Y_STREDU, F.PARAMETER_C_END_P(Z))
        ' oblik teraz zacina v dotyku, usecka tiez
        ROVNAKY_BOD(DOTYK_K.X, DOTYK_K.Y, F.PARAMETER_C_START_P(F.KRUZNICA(0)))
        ROVNAKY_BOD(10, 10, F.PARAMETER_C_END_P(F.KRUZNICA(0)))
        ROVNAKY_BOD(0, Y_STREDU, F.PARAMETER_L_X1Y1(F.PRIAMKA(0)))
        ROVNAKY_BOD(0, -20, F.PARAMETER_L_X2Y2(F.PRIAMKA(0)))

        ' na usecku dlzky 1 sa zaoblenie polomeru 2 nezmesti (dotyk by bol v y = -1.83)
        F.ZAOBLENIE_HRANY_PK_VYPLN_POLIA_VYSTUPOV(K, USECKA(0, 0, 0, -1), 2)
        Assert.False(F.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK.Any(Function(V) V.BOD_NA_OBLUKU And V.BOD_NA_PRIAMKE))
    End Sub

End Class
