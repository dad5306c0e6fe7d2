''' <summary>
''' Geometricke pravidla, na ktorych stoja CAD ulohy (strihanie, zachytavanie bodov,
''' mazanie), cez predvolenu instanciu Form1.
''' </summary>
Public Class GeometriaTests

    Private ReadOnly F As Form1 = SPUSTENY_FORM1()

    <Fact>
    Sub Oblukove_body_start_koniec_a_stred_idu_od_360_minus_START_UHOL_proti_smeru_hodin()
        ' START_UHOL 90, rozstup 180: zaciatok pod stredom, stred oblika vpravo, koniec hore
        Dim K = OBLUK(0, 0, 10, 90, 180)
        ROVNAKY_BOD(0, -10, F.PARAMETER_C_START_P(K), 6)
        ROVNAKY_BOD(10, 0, F.PARAMETER_C_CENTER_P(K), 6)
        ROVNAKY_BOD(0, 10, F.PARAMETER_C_END_P(K), 6)

        ' oblik cez 0 stupnov: od 330 do 60 (420)
        Dim K2 = OBLUK(5, 5, 2, 30, 90)
        ROVNAKY_BOD(5 + 2 * Math.Cos(330 * Math.PI / 180), 5 + 2 * Math.Sin(330 * Math.PI / 180), F.PARAMETER_C_START_P(K2), 6)
        ROVNAKY_BOD(5 + 2 * Math.Cos(15 * Math.PI / 180), 5 + 2 * Math.Sin(15 * Math.PI / 180), F.PARAMETER_C_CENTER_P(K2), 6)
        ROVNAKY_BOD(5 + 2 * Math.Cos(60 * Math.PI / 180), 5 + 2 * Math.Sin(60 * Math.PI / 180), F.PARAMETER_C_END_P(K2), 6)
        ' body lezia na oblike podla BOD_NA_OBLUKU_ARC, bod mimo oblika nie
        Assert.True(F.BOD_NA_OBLUKU_ARC(F.PARAMETER_C_CENTER_P(K2), K2))
        Assert.False(F.BOD_NA_OBLUKU_ARC(BOD(5 - 2, 5), K2))
    End Sub

    <Fact>
    Sub Priesecnik_dvoch_useciek_plati_iba_na_oboch_useckach()
        Dim KRIZ = F.PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(USECKA(0, 0, 10, 10), USECKA(0, 10, 10, 0))
        Assert.True(KRIZ.SKUTOCNE_SA_PRETINAJU)
        ROVNAKY_BOD(5, 5, KRIZ.PRIESECNIK_P_P, 6)

        ' dotyk: koniec jednej usecky na druhej
        Dim DOTYK = F.PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(USECKA(0, 0, 10, 0), USECKA(5, 5, 5, 0))
        Assert.True(DOTYK.SKUTOCNE_SA_PRETINAJU)
        ROVNAKY_BOD(5, 0, DOTYK.PRIESECNIK_P_P, 6)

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
        ROVNAKY_BOD(-4, 3, KRIZ.priesecnik_p1, 6)
        ROVNAKY_BOD(4, 3, KRIZ.priesecnik_p2, 6)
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
        ROVNAKY_BOD(0, 5, DOTYK.priesecnik_p1, 6)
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
        ROVNAKY_BOD(4, 3, HORNY, 6)
        ROVNAKY_BOD(4, -3, DOLNY, 6)
        Assert.True(If(KRIZ.KK1.Y > 0, KRIZ.SKUTOCNE_SA_PRETINAJU_KK1, KRIZ.SKUTOCNE_SA_PRETINAJU_KK2))
        Assert.False(If(KRIZ.KK1.Y > 0, KRIZ.SKUTOCNE_SA_PRETINAJU_KK2, KRIZ.SKUTOCNE_SA_PRETINAJU_KK1))

        Dim DOTYK = F.PRIESECNIK_KRUH_KRUH(K1, OBLUK(10, 0, 5, 0, 360))
        Assert.True(DOTYK.SKUTOCNE_SA_PRETINAJU_KK1)
        Assert.False(DOTYK.SKUTOCNE_SA_PRETINAJU_KK2)
        ROVNAKY_BOD(5, 0, DOTYK.KK1, 6)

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
    Sub Zlucenie_kruznic_nahradi_kruznicu_s_rovnakym_ID_alebo_stredom_a_rovnaku_necha_raz()
        Dim VLOZENE = {OBLUK(0, 0, 1, 0, 360), OBLUK(5, 0, 1, 0, 360), OBLUK(9, 0, 1, 0, 360)}
        VLOZENE(1).ID = 1 : VLOZENE(2).ID = 2
        ' rovnaka kruznica (ID aj stred), posunuta s ID 1 a nova
        Dim PRIDAVANE = {OBLUK(0, 0, 1, 0, 360), OBLUK(6, 0, 1, 0, 360), OBLUK(20, 0, 1, 0, 360)}
        PRIDAVANE(1).ID = 1 : PRIDAVANE(2).ID = 3
        Dim VYSLEDOK = F.ODSTRAN_DUPLICITNE_K(VLOZENE, PRIDAVANE)
        Assert.Equal({0.0, 9.0, 6.0, 20.0}, VYSLEDOK.Select(Function(K) K.X).ToArray())
    End Sub

End Class
