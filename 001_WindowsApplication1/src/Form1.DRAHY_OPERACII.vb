''' <summary>
''' Drahy nastroja pre operacie postupu: profilovanie (21) a zapich (30), riadky z profilu (20 a
''' Draha › Riadky z profilu), frezovanie zavitu (40), riadkovanie hrany (24) a zaoblenia (25) a
''' parametre cyklu wave. Kazda draha je UNIVERZALNY_PROFIL_STR: POLE_OBJEKTOV je retazec useciek
''' a oblukov v smere pohybu nastroja, STARTOVACI_BOD je bod, kde nastroj zachadza do materialu,
''' NABEH a VYBEH su nabehove a vybehove drahy (C oblúk, L_NABEH, L_KOLME_PRIBLIZENIE, KOREKCIA) a
''' VYSKY_Z su Z zabery (z CIELOVE_PARAMETRE_Z). Kde sa Z meni pozdlz drahy, nesu ho objekty v
''' START_P_Z_VALUE a END_P_Z_VALUE.
''' </summary>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DRAHY OPERACII"

    ''' <summary>
    ''' Kontura odsadena o polomer nastroja (a pridavok XY) na stranu A (vlavo od smeru profilu)
    ''' alebo B (vpravo), s korekciou priamo po profile. Uzatvoreny profil zacina v strede prvku
    ''' zvoleneho ZACIATOK_NABEHU_INDEX a prechadza cez uzatvorenie, otvoreny sa predlzi na zaciatku a
    ''' na konci. Jedna draha na kazdy vstupny profil, v rovnakom poradi.
    ''' </summary>
    Public Function PROFILOVANIE_Z_PROFILU(ByVal PROFIL() As UNIVERZALNY_PROFIL_STR, ByVal PRIEMER_NASTROJA As Double, ByVal PREDLZENIE_ZACIATOK As Double, ByVal PREDLZENIE_KONIEC As Double, ByVal PREJAZD_CEZ_UZATVORENIE As Double, ByVal SUSLEDNE_AJ_OPEN_PROFIL_TRUE As Boolean, ByVal KOREKCIA_TRUE As Boolean, ByVal STRANA_A As Boolean, ByVal NABEH As NABEH, ByVal VYBEH As VYBEH, ByVal MINIMALNE_R_TOOLA_V_ROHU As Double, ByVal PRIDAVOK_K_ROHOM_XY As Double, ByVal SPIRALA_TRUE As Boolean, ByVal VYSKY As VYSKY_HLBKY, ByVal TYP_NAB_VYB As NABEH_VYBEH_TYP, ByVal ROVNAKY_NABEH_VYBEH As Boolean, ByVal ZACIATOK_NABEHU_INDEX As Integer) As UNIVERZALNY_PROFIL_STR()
        Dim VYSTUP(-1) As UNIVERZALNY_PROFIL_STR
        If PROFIL Is Nothing Then Return VYSTUP

        Dim VYSKY_Z() As CIELOVE_PARAMETRE_Z_STR = ZABERY_Z(VYSKY)

        ' rovnaky nabeh a vybeh: vybeh preberie typ aj parametre nabehu
        If ROVNAKY_NABEH_VYBEH = True Then
            TYP_NAB_VYB.TYP_VYBEH = TYP_NAB_VYB.TYP_NABEH
            VYBEH.UHOL_VYBEH = NABEH.UHOL_NABEH
            VYBEH.POLOMER_OBLUKU_VYBEH = NABEH.POLOMER_OBLUKU_NABEH
            VYBEH.DLZKA_VYBEH = NABEH.DLZKA_NABEH
            VYBEH.KOLME_PRIBLIZENIE_VYBEH = NABEH.KOLME_PRIBLIZENIE_NABEH
        End If

        ' susledne frezovanie (M03): nastroj ide vlavo od drahy, inak vpravo
        Dim PREVRATIT As Boolean = (STRANA_A <> SUSLEDNE_AJ_OPEN_PROFIL_TRUE)
        Dim ODSADENIE As Double = 0
        If KOREKCIA_TRUE = False Then ODSADENIE = PRIEMER_NASTROJA / 2 + PRIDAVOK_K_ROHOM_XY

        For I = 0 To PROFIL.Length - 1
            ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)
            Dim P As UNIVERZALNY_PROFIL_STR = KOPIA_PROFILU(PROFIL(I))
            If P.POLE_OBJEKTOV.Length = 0 Then
                VYSTUP(VYSTUP.Length - 1) = P
                Continue For
            End If
            Dim UZATVORENY As Boolean = P.POLE_OBJEKTOV(0).START_P_USED

            Dim DRAHA As UNIVERZALNY_PROFIL_STR = DRAHA_ODSADENA(P, ODSADENIE, STRANA_A, MINIMALNE_R_TOOLA_V_ROHU, ZACIATOK_NABEHU_INDEX)
            If PREVRATIT = True Then DRAHA = PREVRAT_PROFIL_PONECHAJ_NORMALY(DRAHA)

            ' jedno kolo drahy bez prejazdu, z neho sa robi spirala
            Dim KOLO() As OBJEKTY_PROFILU = KOPIA_POLA_OBJEKTOV_PROFILU(DRAHA.POLE_OBJEKTOV)
            DRAHA = DOKONCI_DRAHU(DRAHA, UZATVORENY, PREJAZD_CEZ_UZATVORENIE, PREDLZENIE_ZACIATOK, PREDLZENIE_KONIEC)

            Dim NASTROJ_VLAVO As Boolean = (STRANA_A <> PREVRATIT)
            DRAHA.NABEH = NABEH_VYBEH_DRAHY(DRAHA, TYP_NAB_VYB.TYP_NABEH, NABEH.UHOL_NABEH, NABEH.POLOMER_OBLUKU_NABEH, NABEH.DLZKA_NABEH, NABEH.KOLME_PRIBLIZENIE_NABEH, NASTROJ_VLAVO, PRIEMER_NASTROJA / 2, True)
            DRAHA.VYBEH = NABEH_VYBEH_DRAHY(DRAHA, TYP_NAB_VYB.TYP_VYBEH, VYBEH.UHOL_VYBEH, VYBEH.POLOMER_OBLUKU_VYBEH, VYBEH.DLZKA_VYBEH, VYBEH.KOLME_PRIBLIZENIE_VYBEH, NASTROJ_VLAVO, PRIEMER_NASTROJA / 2, False)
            If KOREKCIA_TRUE = False Then
                DRAHA.NABEH.KOREKCIA = Nothing
                DRAHA.VYBEH.KOREKCIA = Nothing
            End If
            DRAHA.TYP_NABEHU = TYP_NAB_VYB
            DRAHA = VEKTORY_NABEHU_A_VYBEHU(DRAHA, NASTROJ_VLAVO, PRIEMER_NASTROJA / 2)

            DRAHA.VYSKY_Z = VYSKY_Z
            ' po spirale: POLE_OBJEKTOV_OSTAVAJUCICH1 je cela draha so Z klesajucim po obvode, na
            ' kazdy zaber jedno kolo a na konci jedno kolo v cielovej hlbke
            If SPIRALA_TRUE = True And UZATVORENY = True And VYSKY_Z.Length > 0 Then
                Dim SPIRALA_OBJEKTY(-1) As OBJEKTY_PROFILU
                For Z = 0 To VYSKY_Z.Length - 1
                    SPIRALA_OBJEKTY = SPOJ_OBJEKTY_PROFILOV(SPIRALA_OBJEKTY, KOLO_V_Z(KOLO, VYSKY_Z(Z).START_Z, VYSKY_Z(Z).CIEL_Z))
                Next
                SPIRALA_OBJEKTY = SPOJ_OBJEKTY_PROFILOV(SPIRALA_OBJEKTY, KOLO_V_Z(KOLO, VYSKY.CIELOVA_Z, VYSKY.CIELOVA_Z))
                DRAHA.POLE_OBJEKTOV_OSTAVAJUCICH1 = SPIRALA_OBJEKTY
            End If

            DRAHA.NAZOV = PROFIL(I).NAZOV
            VYSTUP(VYSTUP.Length - 1) = DRAHA
        Next

        Return VYSTUP
    End Function

    ''' <summary>
    ''' Riadky pod uhlom UHOL voci smeru nuloveho bodu, s roztecou PERCENTA % z priemeru nastroja,
    ''' orezane uzatvorenymi profilmi (ostrovy vo vnutri sa vynechaju) a predlzene o NABEH a VYBEH.
    ''' OPTIMALNE striedá smer riadkov a spaja ich do jednej drahy, ak je prejazd medzi nimi kratsi
    ''' ako KRATKY_PREJAZD (PLYNULE oblukom); ROZDELIT_NA_ZONY spracuje kazdu suvislu oblast zvlast.
    ''' </summary>
    Public Function RIADKY_Z_PROFILU(ByVal PROFIL_VSTUP() As UNIVERZALNY_PROFIL_STR, ByVal NUL_BOD As POCIATOK_FREZOVANIA, ByVal UHOL As Double, ByVal PRIEMER_NASTROJA As Double, ByVal PERCENTA As Double, ByVal NABEH As Double, ByVal VYBEH As Double, ByVal KRATKY_PREJAZD As Double, ByVal OPTIMALNE As Boolean, ByVal ROZDELIT_NA_ZONY As Boolean, ByVal PLYNULE_NAPOJENIE_RIADKOV As Boolean) As UNIVERZALNY_PROFIL_STR()
        Dim VYSTUP(-1) As UNIVERZALNY_PROFIL_STR
        FORMULAR_DRAHA_Z_PROFILU_P = Nothing
        ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.RIADKY_MEDZI_USECKAMI_POLOTOVARU(-1)
        ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.PRIESECNIKY_PROFILOV_A_RIADKOV(-1)

        Dim KROK As Double = PRIEMER_NASTROJA * PERCENTA / 100
        If PROFIL_VSTUP Is Nothing OrElse PROFIL_VSTUP.Length = 0 OrElse KROK <= 0 Then Return VYSTUP
        If OPTIMALNE = False Then PLYNULE_NAPOJENIE_RIADKOV = False

        ' ohranicenie profilov v natocenom nulovom bode; LINE_B (vlavo, zhora nadol) a LINE_D
        ' (vpravo) su hranice, medzi ktorymi idu riadky
        Dim HRANICA As AUTOMATICKA_HRANICA = AUTOMATICKA_HRANICA_RIADKOVANIA(NUL_BOD, UHOL, PROFIL_VSTUP, 0)
        FORMULAR_DRAHA_Z_PROFILU_P.BODY = HRANICA.BODY
        FORMULAR_DRAHA_Z_PROFILU_P.BODY_TRANSFORMOVANE = HRANICA.BODY_TRANSFORMOVANE
        FORMULAR_DRAHA_Z_PROFILU_P.BODY_POLOTOVARU = HRANICA.BODY_POLOTOVARU
        FORMULAR_DRAHA_Z_PROFILU_P.USECKY_POLOTOVARU = HRANICA.USECKY_POLOTOVARU
        FORMULAR_DRAHA_Z_PROFILU_P.BODY_POLOTOVARU_TRANS = HRANICA.BODY_POLOTOVARU_TRANS
        FORMULAR_DRAHA_Z_PROFILU_P.USECKY_POLOTOVARU_TRANS = HRANICA.USECKY_POLOTOVARU_TRANS

        Dim VLAVO As USECKA = HRANICA.USECKY_POLOTOVARU_TRANS(1)
        Dim VPRAVO As USECKA = PREVRAT_PRIAMKU(HRANICA.USECKY_POLOTOVARU_TRANS(3))
        Dim VYSKA As Double = DLZKA_USECKY(VLAVO)
        If VYSKA < 0.001 Then Return VYSTUP

        ' riadky su v stredoch pasov rovnakej sirky (najviac KROK), prvy a posledny pol pasu od okraja
        Dim POCET_RIADKOV As Integer = CInt(Math.Ceiling(VYSKA / KROK - 0.000001))
        If POCET_RIADKOV < 1 Then POCET_RIADKOV = 1
        Dim ROZOSTUP As Double = VYSKA / POCET_RIADKOV
        VLAVO = SKRAT_PRIAMKU_NA_OBOCH_KONCOCH(VLAVO, ROZOSTUP / 2)
        VPRAVO = SKRAT_PRIAMKU_NA_OBOCH_KONCOCH(VPRAVO, ROZOSTUP / 2)
        Dim RIADKY() As USECKA = RIADKY_MEDZI_USECKAMI_POCTOM(VLAVO, VPRAVO, POCET_RIADKOV, False, 1)
        FORMULAR_DRAHA_Z_PROFILU_P.RIADKY_MEDZI_USECKAMI_POLOTOVARU = RIADKY

        ' useky riadkov vo vnutri profilov: priesecniky zoradene po riadku, parne-neparne
        Dim USEKY(RIADKY.Length - 1) As RIADKY_A_USECKY
        For R = 0 To RIADKY.Length - 1
            Dim BODY_RIADKU As RIADKY_A_BODY
            BODY_RIADKU.RIADOK = RIADKY(R)
            BODY_RIADKU.BOD = PRIESECNIKY_RIADKU_S_PROFILMI(RIADKY(R), PROFIL_VSTUP)
            For Each BOD_R As B In BODY_RIADKU.BOD
                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.PRIESECNIKY_PROFILOV_A_RIADKOV(FORMULAR_DRAHA_Z_PROFILU_P.PRIESECNIKY_PROFILOV_A_RIADKOV.Length - 1 + 1)
                FORMULAR_DRAHA_Z_PROFILU_P.PRIESECNIKY_PROFILOV_A_RIADKOV(FORMULAR_DRAHA_Z_PROFILU_P.PRIESECNIKY_PROFILOV_A_RIADKOV.Length - 1) = BOD_R
            Next
            USEKY(R).USECKY = New USECKA() {}
            For J = 0 To BODY_RIADKU.BOD.Length - 2 Step 2
                Dim U As USECKA = PRIAMKA_Z_DVOCH_BODOV(BODY_RIADKU.BOD(J), BODY_RIADKU.BOD(J + 1))
                Dim SMER_RIADKU As Double = uhol_vektora_v_rovine360(U)
                U = PRIAMKA_Z_DVOCH_BODOV(BOD_V_ROVINE(BODY_RIADKU.BOD(J), NABEH, SMER_RIADKU + 180), BOD_V_ROVINE(BODY_RIADKU.BOD(J + 1), VYBEH, SMER_RIADKU))
                U.Nazov = "RIADOK"
                ReDim Preserve USEKY(R).USECKY(USEKY(R).USECKY.Length - 1 + 1)
                USEKY(R).USECKY(USEKY(R).USECKY.Length - 1) = U
            Next
        Next

        ' poradie usekov: bez zon po riadkoch, so zonami po suvislych oblastiach (usek nadvazuje na
        ' usek predosleho riadku, s ktorym sa prekryva)
        Dim ZONY As New List(Of List(Of USECKA()))
        If ROZDELIT_NA_ZONY = False Then
            ZONY.Add(New List(Of USECKA()))
            For R = 0 To USEKY.Length - 1
                ZONY(0).Add(USEKY(R).USECKY)
            Next
        Else
            Dim POSLEDNY_RIADOK As New List(Of Integer)
            For R = 0 To USEKY.Length - 1
                Dim OBSADENE As New List(Of Integer)
                For Each U As USECKA In USEKY(R).USECKY
                    Dim ZONA As Integer = -1
                    For Z = 0 To ZONY.Count - 1
                        If POSLEDNY_RIADOK(Z) = R - 1 And OBSADENE.Contains(Z) = False Then
                            If USEKY_SA_PREKRYVAJU(ZONY(Z)(ZONY(Z).Count - 1)(0), U) = True Then ZONA = Z : Exit For
                        End If
                    Next
                    If ZONA = -1 Then
                        ZONY.Add(New List(Of USECKA()))
                        POSLEDNY_RIADOK.Add(R)
                        ZONA = ZONY.Count - 1
                    End If
                    ZONY(ZONA).Add(New USECKA() {U})
                    POSLEDNY_RIADOK(ZONA) = R
                    OBSADENE.Add(ZONA)
                Next
            Next
        End If

        For Each ZONA As List(Of USECKA()) In ZONY
            Dim PREDOSLY As USECKA = Nothing
            Dim OBJEKTY(-1) As OBJEKTY_PROFILU
            Dim STRIDAT As Boolean = False
            For Each RIADOK As USECKA() In ZONA
                ' optimalne: kazdy druhy riadok opacnym smerom (cik-cak), aj jeho useky od konca
                Dim USEKY_RIADKU() As USECKA = RIADOK
                If OPTIMALNE = True And STRIDAT = True Then USEKY_RIADKU = RIADOK.Reverse().Select(Function(X) PREVRAT_PRIAMKU(X)).ToArray()
                If RIADOK.Length > 0 Then STRIDAT = PREVRAT_JUMPER(STRIDAT)
                For Each U As USECKA In USEKY_RIADKU
                    U.Nazov = "RIADOK"
                    If OBJEKTY.Length > 0 Then
                        Dim PREJAZD As Double = DLZKA_USECKY(PARAMETER_L_X2Y2(PREDOSLY), PARAMETER_L_X1Y1(U))
                        If OPTIMALNE = True And PREJAZD <= KRATKY_PREJAZD Then
                            OBJEKTY = NAPOJ_RIADOK(OBJEKTY, U, PLYNULE_NAPOJENIE_RIADKOV)
                        Else
                            ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)
                            VYSTUP(VYSTUP.Length - 1) = DRAHA_RIADKOV(OBJEKTY, VYSTUP.Length - 1)
                            ReDim OBJEKTY(-1)
                        End If
                    End If
                    If OBJEKTY.Length = 0 Then OBJEKTY = PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(OBJEKTY, OBJEKT_USECKA(U))
                    PREDOSLY = U
                Next
            Next
            If OBJEKTY.Length > 0 Then
                ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)
                VYSTUP(VYSTUP.Length - 1) = DRAHA_RIADKOV(OBJEKTY, VYSTUP.Length - 1)
            End If
        Next

        Return VYSTUP
    End Function

    ''' <summary>
    ''' Skrutkovica v kazdom strede zavitu: priemer drahy z velkeho (vnutorny) alebo maleho
    ''' (vonkajsi) priemeru a priemeru nastroja (s korekciou priamo po priemere zavitu), stupanie
    ''' STUPANIE na otacku. Nastroj s POCET_STUPANI_NASTROJA zubami robi jednu otacku na kazdy
    ''' posun o tolko stupani, jednozubovy ide jednou skrutkovicou cez celu dlzku. Pravy zavit zhora
    ''' nadol ide v smere hodinovych ruciciek (G02).
    ''' </summary>
    Public Function FREZOVANIE_ZAVITU(ByVal BODY() As B, ByVal P As PARAMETRE_ZAVITU) As UNIVERZALNY_PROFIL_STR()
        Dim VYSTUP(-1) As UNIVERZALNY_PROFIL_STR
        If BODY Is Nothing OrElse P.STUPANIE <= 0 Then Return VYSTUP

        Dim POLOMER_DRAHY As Double
        If P.VNUTORNY = True Then POLOMER_DRAHY = P.VELKY_PRIEMER / 2 Else POLOMER_DRAHY = P.MALY_PRIEMER / 2
        If P.S_KOREKCIOU = False Then
            If P.VNUTORNY = True Then POLOMER_DRAHY = POLOMER_DRAHY - P.PRIEMER_NASTROJA / 2 Else POLOMER_DRAHY = POLOMER_DRAHY + P.PRIEMER_NASTROJA / 2
        End If
        If POLOMER_DRAHY <= 0 Then Return VYSTUP
        ' nabeh zacina BEZPECNA_VZDIALENOST_NABEH od steny na strane nastroja
        Dim POLOMER_NABEHU As Double
        If P.VNUTORNY = True Then POLOMER_NABEHU = Math.Max(POLOMER_DRAHY - P.BEZPECNA_VZDIALENOST_NABEH, 0) Else POLOMER_NABEHU = POLOMER_DRAHY + P.BEZPECNA_VZDIALENOST_NABEH

        Dim SMER_HOD_RUC As Boolean = (P.PRAVY = P.ZHORA_NA_DOL)
        Dim POCET_ZUBOV As Integer = Math.Max(P.POCET_STUPANI_NASTROJA, 1)
        Dim DLZKA_ZAVITU As Double = Math.Abs(P.START_Z - P.CIEL_Z)

        ' Z useky skrutkovice zhora nadol: jednozubovy cela dlzka, viaczubovy po jednej otacke
        Dim USEKY_Z As New List(Of Double())
        If POCET_ZUBOV = 1 Then
            USEKY_Z.Add(New Double() {P.START_Z, P.CIEL_Z})
        Else
            Dim POCET_ZABEROV As Integer = Math.Max(CInt(Math.Ceiling(DLZKA_ZAVITU / (POCET_ZUBOV * P.STUPANIE) - 0.000001)), 1)
            For Z = 1 To POCET_ZABEROV
                Dim KONIEC As Double = Math.Max(P.START_Z - Z * POCET_ZUBOV * P.STUPANIE, P.CIEL_Z)
                USEKY_Z.Add(New Double() {KONIEC + P.STUPANIE, KONIEC})
            Next
        End If
        If P.ZHORA_NA_DOL = False Then
            USEKY_Z.Reverse()
            For Z = 0 To USEKY_Z.Count - 1
                USEKY_Z(Z) = New Double() {USEKY_Z(Z)(1), USEKY_Z(Z)(0)}
            Next
        End If

        For Each STRED As B In BODY
            Dim OBJEKTY(-1) As OBJEKTY_PROFILU
            Dim UHOL As Double = P.START_UHOL
            For Each USEK_Z As Double() In USEKY_Z
                Dim ZACIATOK As B = BOD_V_ROVINE(STRED, POLOMER_DRAHY, UHOL)
                Dim NABEH_L As USECKA = PRIAMKA_Z_DVOCH_BODOV(BOD_V_ROVINE(STRED, POLOMER_NABEHU, UHOL), ZACIATOK)
                OBJEKTY = PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(OBJEKTY, OBJEKT_USECKA(NABEH_L, USEK_Z(0), USEK_Z(0), P.POSUV_ZAREZANIA_XY))
                ' polotacky, kazda zmeni Z o pol stupania; posledna je kratsia
                Dim OSTAVA_UHOL As Double = 360 * Math.Abs(USEK_Z(0) - USEK_Z(1)) / P.STUPANIE
                Dim Z_AKT As Double = USEK_Z(0)
                Dim SMER_Z As Double = Math.Sign(USEK_Z(1) - USEK_Z(0))
                Do While OSTAVA_UHOL > 0.001
                    Dim ROZSTUP As Double = Math.Min(180, OSTAVA_UHOL)
                    Dim OBLUK As OBJEKTY_PROFILU
                    OBLUK.JE_K = True
                    OBLUK.JE_L = False
                    OBLUK.K = KRUZNICA_START_BODOM_A_STREDOM(ZACIATOK, STRED, False, SMER_HOD_RUC, ROZSTUP)
                    OBLUK.START_P = ZACIATOK
                    OBLUK.END_P = OPACNY_BOD_VYBERU_K(ZACIATOK, OBLUK.K)
                    OBLUK.START_P_Z_VALUE = Z_AKT
                    Z_AKT = Z_AKT + SMER_Z * P.STUPANIE * ROZSTUP / 360
                    OBLUK.END_P_Z_VALUE = Z_AKT
                    OBLUK.POSUV = P.POSUV_PRACOVNY
                    OBJEKTY = PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(OBJEKTY, OBLUK)
                    ZACIATOK = OBLUK.END_P
                    If SMER_HOD_RUC = True Then UHOL = UHOL - ROZSTUP Else UHOL = UHOL + ROZSTUP
                    OSTAVA_UHOL = OSTAVA_UHOL - ROZSTUP
                Loop
                Dim VYBEH_L As USECKA = PRIAMKA_Z_DVOCH_BODOV(ZACIATOK, BOD_V_ROVINE(STRED, POLOMER_NABEHU, UHOL))
                OBJEKTY = PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(OBJEKTY, OBJEKT_USECKA(VYBEH_L, Z_AKT, Z_AKT, P.POSUV_NA_DALSI_ZABER))
                UHOL = P.START_UHOL
            Next

            Dim DRAHA As UNIVERZALNY_PROFIL_STR = UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV(OBJEKTY)
            DRAHA.POLE_OBJEKTOV = OZNAC_NAVAZNOST(DRAHA.POLE_OBJEKTOV, False)
            DRAHA.NAZOV = "ZAVIT"
            DRAHA.STARTOVACI_BOD = OBJEKTY(0).START_P
            DRAHA.UZATVORENY = False
            DRAHA.DLZKA_PROFILU = DLZKA_PROFILU(DRAHA)
            ReDim DRAHA.VYSKY_Z(0)
            DRAHA.VYSKY_Z(0).START_Z = P.START_Z
            DRAHA.VYSKY_Z(0).CIEL_Z = P.CIEL_Z
            DRAHA.VYSKY_Z(0).BEZPECNY_Z_ZAREZANIA = P.PREJAZD
            If P.S_KOREKCIOU = True Then
                If P.VNUTORNY <> SMER_HOD_RUC Then DRAHA.NABEH.KOREKCIA = "G41" Else DRAHA.NABEH.KOREKCIA = "G42"
                DRAHA.VYBEH.KOREKCIA = "G40"
            End If
            ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)
            VYSTUP(VYSTUP.Length - 1) = DRAHA
        Next

        Return VYSTUP
    End Function

    ''' <summary>
    ''' Skosenu hranu (sirka VYSKA_HRANY, uhol UHOL_HRANY) frezuje nastroj s radiusom po vrstvach
    ''' UBYTOK_NA_ZABER od START_Z: v kazdej hlbke je draha profil odsadeny o vzdialenost nastroja od
    ''' skosenia (ODSTUP_RADIUSOVEJ_FREZY_OD_ZRAZENIA). Jedna draha na profil a vrstvu.
    ''' </summary>
    Public Function OPERACIA_RIADKOVAT_HRANU(ByVal PROFILY() As UNIVERZALNY_PROFIL_STR, ByVal ZVARIT_DO_PREDU As Boolean, ByVal STRATEGIA As Integer, ByVal PRIEMER_NASTROJA As Double, ByVal RADIUS_FREZY As Double, ByVal VYSKA_HRANY As Double, ByVal UHOL_HRANY As Double, ByVal STRMA_STENA_NA_ZACIATKU As Boolean, ByVal ROVINNA_OBLAST_NA_SPODU As Boolean, ByVal VYSKY_HLBKY As VYSKY_HLBKY, ByVal PRIDAVOK_XY As Double, ByVal PREJAZD_CEZ_UZATVORENIE As Double, ByVal ZACIATOK_NABEHU As Integer, ByVal PREDLZENIE_START As Double, ByVal PREDLZENIE_KONIEC As Double, ByVal DLZKA_NABEHU As Double, ByVal NAJAZD_NA_BEZPECNE_Z As Double, ByVal POSUV As Double, ByVal PRISUV As Double) As UNIVERZALNY_PROFIL_STR()
        Dim HLBKA As Double = Math.Tan(STUPNE_NA_RADIANY(UHOL_HRANY)) * VYSKA_HRANY
        Dim HLBKY() As Double = HLADINY_RIADKOVANIA(HLBKA, VYSKY_HLBKY.UBYTOK_NA_ZABER)
        Dim ODSTUPY(HLBKY.Length - 1) As Double
        ReDim FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR(HLBKY.Length - 1)
        For H = 0 To HLBKY.Length - 1
            ODSTUPY(H) = ODSTUP_RADIUSOVEJ_FREZY_OD_ZRAZENIA(UHOL_HRANY, VYSKA_HRANY, -HLBKY(H), PRIEMER_NASTROJA, RADIUS_FREZY)
            FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR(H).INDEX = H
            FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR(H).X_COOR = ODSTUPY(H)
            FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR(H).Z_COOR = HLBKY(H)
        Next
        Return RIADKOVANIE_PO_HLADINACH(PROFILY, ZVARIT_DO_PREDU, STRATEGIA, ODSTUPY, HLBKY, VYSKY_HLBKY, PRIDAVOK_XY, PREJAZD_CEZ_UZATVORENIE, ZACIATOK_NABEHU, PREDLZENIE_START, PREDLZENIE_KONIEC, DLZKA_NABEHU, NAJAZD_NA_BEZPECNE_Z, POSUV, PRISUV)
    End Function

    ''' <summary>
    ''' Zaoblenu hranu s polomerom POLOMER_ZAOBLENIE (POZITIVNY_NEGATIVNY_PREJAZD: vypukle, inak
    ''' vydute) frezuje nastroj s radiusom po vrstvach UBYTOK_NA_ZABER od START_Z do hlbky polomeru.
    ''' </summary>
    Public Function OPERACIA_RIADKOVAT_ZAOBLENIE(ByVal PROFILY() As UNIVERZALNY_PROFIL_STR, ByVal STRANA_C As Boolean, ByVal STRATEGIA As Integer, ByVal PRIEMER_FREZY As Double, ByVal RADIUS_FREZY As Double, ByVal POLOMER_ZAOBLENIE As Double, ByVal RADIUS_ZAOBLENIA_SO_ZNAMENKOM As Boolean, ByVal FR_EK As Boolean, ByVal VYSKY_HLBKY_PARAMETRE As VYSKY_HLBKY, ByVal PRIDAVOK_XY As Double, ByVal PREJAZD_CEZ_UZATVORENIE As Double, ByVal ZACIATOK_NABEHU As Integer, ByVal PREDLZENIE_ZACIATOK As Double, ByVal PREDLZENIE_KONIEC As Double, ByVal NABEH As Double, ByVal NAJAZD_NA_BEZPECNE_Z As Double, ByVal POSUV As Double, ByVal PRISUV As Double, ByVal POZITIVNY_NEGATIVNY_PREJAZD As Boolean) As UNIVERZALNY_PROFIL_STR()
        Dim HLBKY() As Double = HLADINY_RIADKOVANIA(POLOMER_ZAOBLENIE, VYSKY_HLBKY_PARAMETRE.UBYTOK_NA_ZABER)
        Dim ODSTUPY(HLBKY.Length - 1) As Double
        ReDim FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(HLBKY.Length - 1)
        For H = 0 To HLBKY.Length - 1
            If POZITIVNY_NEGATIVNY_PREJAZD = True Then
                ODSTUPY(H) = ODSTUP_RADIUSOVEJ_FREZY_OD_ZAOBLENIA_POZITIVNY(POLOMER_ZAOBLENIE, -HLBKY(H), PRIEMER_FREZY, RADIUS_FREZY)
            Else
                ODSTUPY(H) = ODSTUP_RADIUSOVEJ_FREZY_OD_ZAOBLENIA_NEGATIVNY(POLOMER_ZAOBLENIE, -HLBKY(H), PRIEMER_FREZY, RADIUS_FREZY)
            End If
            FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(H).INDEX = H
            FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(H).X_COOR = ODSTUPY(H)
            FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(H).Z_COOR = HLBKY(H)
        Next
        Return RIADKOVANIE_PO_HLADINACH(PROFILY, STRANA_C, STRATEGIA, ODSTUPY, HLBKY, VYSKY_HLBKY_PARAMETRE, PRIDAVOK_XY, PREJAZD_CEZ_UZATVORENIE, ZACIATOK_NABEHU, PREDLZENIE_ZACIATOK, PREDLZENIE_KONIEC, NABEH, NAJAZD_NA_BEZPECNE_Z, POSUV, PRISUV)
    End Function

    ''' <summary>
    ''' Parametre cyklu wave: mriezka s krokom VELKOST_MRIEZKY pod uhlom UHOL_MRIEZKY cez profily;
    ''' body mriezky vo vnutri profilov (cervene) a mimo nich (cierne) sa zoskupia do suvislych
    ''' skupin, kazda s vonkajsim obrysom a vnutornymi okrajmi. Profil sa na test vnutra rozlozi
    ''' na body vzdialene najviac KROK_OBRYSU.
    ''' </summary>
    Public Function RARAMETRE_FREZOVANIA_Z_PROFILU(ByVal P() As UNIVERZALNY_PROFIL_STR, ByVal VELKOST_MRIEZKY As Integer, ByVal UHOL_MRIEZKY As Integer, ByVal KROK_OBRYSU As Double) As PARAMETRE_FREZOVANIA_Z_PROFULU_STR
        Dim VYSTUP As PARAMETRE_FREZOVANIA_Z_PROFULU_STR
        VYSTUP.CERVENE_GRUPY = New GRUPA() {}
        VYSTUP.CIERNE_GRUPY = New GRUPA() {}
        If P Is Nothing OrElse P.Length = 0 OrElse VELKOST_MRIEZKY <= 0 Then Return VYSTUP

        Dim OBRYS As New Drawing2D.GraphicsPath(Drawing2D.FillMode.Alternate)
        Dim VSETKY As New List(Of B)
        For Each PR As UNIVERZALNY_PROFIL_STR In P
            Dim BODY_OBRYSU() As B = CESTA_Z_PRVKOV_NA_PROFILE(PR.POLE_OBJEKTOV, KROK_OBRYSU, PR.NAZOV)
            If BODY_OBRYSU.Length < 3 Then Continue For
            OBRYS.AddPolygon(BODY_OBRYSU.Select(Function(X) New PointF(CSng(X.X), CSng(X.Y))).ToArray())
            VSETKY.AddRange(BODY_OBRYSU)
        Next
        If VSETKY.Count < 3 Then Return VYSTUP

        Dim MRIEZKA As JEDNOTKOVY_GRID_STR = JEDNOTKOVY_GRID_Z_BODOV(POLOTOVAR_Z_BODOV_V_ROVINE(VSETKY.ToArray(), VELKOST_MRIEZKY, UHOL_MRIEZKY), VELKOST_MRIEZKY)
        Dim CERVENE As New List(Of B)
        Dim CIERNE As New List(Of B)
        For Each RIADOK As BODY_A_INDEX In MRIEZKA.BODY
            For Each BOD_M As B In RIADOK.BODY
                If OBRYS.IsVisible(CSng(BOD_M.X), CSng(BOD_M.Y)) = True Then
                    BOD_M.FARBA = Color.Red
                    CERVENE.Add(BOD_M)
                Else
                    BOD_M.FARBA = Color.Black
                    CIERNE.Add(BOD_M)
                End If
            Next
        Next
        If MRIEZKA.BODY Is Nothing OrElse MRIEZKA.BODY.Length = 0 OrElse MRIEZKA.BODY(0).BODY Is Nothing Then Return VYSTUP
        Dim POCIATOK As B = MRIEZKA.BODY(0).BODY(0)
        VYSTUP.CERVENE_GRUPY = GRUPY_BODOV(CERVENE.ToArray(), VELKOST_MRIEZKY, UHOL_MRIEZKY, POCIATOK)
        VYSTUP.CIERNE_GRUPY = GRUPY_BODOV(CIERNE.ToArray(), VELKOST_MRIEZKY, UHOL_MRIEZKY, POCIATOK)
        Return VYSTUP
    End Function

#End Region

#Region "POMOCNE FUNKCIE DRAH"

    ''' <summary>
    ''' Z zabery z vysok a hlbok; nelegitimne vysky (napr. pocas zadavania v dialogu) daju prazdne
    ''' pole namiesto hlasenia z VYSKY_A_HLBKY_VYPOCET.
    ''' </summary>
    Private Function ZABERY_Z(ByVal VH As VYSKY_HLBKY) As CIELOVE_PARAMETRE_Z_STR()
        Dim LU As LEGITIMITA_UROVNI_Z_STR = LEGITIMITA_UROVNI_Z(VH)
        If LU.LEGITIMITA = False Or LU.ZABER_JE_NULOVY = True Or VH.UBYTOK_NA_ZABER <= 0 Then Return New CIELOVE_PARAMETRE_Z_STR() {}
        Return CIELOVE_PARAMETRE_Z(VH)
    End Function

    ''' <summary>
    ''' Profil odsadeny na stranu A (EKVIDISTANTA_LEFT) alebo B; uzatvoreny zacina prvkom podla
    ''' HLADAJ_VHODNY_START, rozdelenym v strede, aby nabeh bol uprostred prvku.
    ''' </summary>
    Private Function DRAHA_ODSADENA(ByVal P As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal STRANA_A As Boolean, ByVal MIN_R As Double, ByVal ZACIATOK_NABEHU_INDEX As Integer) As UNIVERZALNY_PROFIL_STR
        Dim UZATVORENY As Boolean = P.POLE_OBJEKTOV(0).START_P_USED
        If UZATVORENY = True Then
            Dim INDEX_STARTU As Integer = HLADAJ_VHODNY_START(P.POLE_OBJEKTOV, Math.Max(ZACIATOK_NABEHU_INDEX, 0))
            For J = 1 To INDEX_STARTU
                P = POSUN_ZACIATOK_UNIVERZALENHO_PROFILU_O_1_NAHOR(P)
            Next
        End If
        Dim DRAHA As UNIVERZALNY_PROFIL_STR = P
        If ODSADENIE > 0 Then
            If STRANA_A = True Then
                DRAHA = EKVIDISTANTA_LEFT(P, ODSADENIE, MIN_R, P.NAZOV)
            Else
                DRAHA = EKVIDISTANTA_RIGHT(P, ODSADENIE, MIN_R, P.NAZOV)
            End If
        End If
        If DRAHA.POLE_OBJEKTOV.Length = 0 Then Return DRAHA
        If UZATVORENY = True And DRAHA.POLE_OBJEKTOV.Length > 1 Then
            Dim STRED As BOD_NA_PROFILE_VYSLEDOK = BOD_NA_PROFILE(DRAHA, DLZKA_OBJEKTOV_PROFILU(New OBJEKTY_PROFILU() {DRAHA.POLE_OBJEKTOV(0)}) / 2)
            DRAHA.POLE_OBJEKTOV = SPOJ_OBJEKTY_PROFILOV(STRED.UPRAVENY_PROFIL_OD_BODU_DO_KONCA.POLE_OBJEKTOV, STRED.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV)
        End If
        DRAHA.POLE_OBJEKTOV = OZNAC_NAVAZNOST(DRAHA.POLE_OBJEKTOV, UZATVORENY)
        Return DRAHA
    End Function

    ''' <summary>
    ''' Uzatvorena draha pokracuje cez uzatvorenie o PREJAZD, otvorena sa predlzi na zaciatku a na
    ''' konci (po smere pohybu).
    ''' </summary>
    Private Function DOKONCI_DRAHU(ByVal DRAHA As UNIVERZALNY_PROFIL_STR, ByVal UZATVORENY As Boolean, ByVal PREJAZD As Double, ByVal PREDLZENIE_ZACIATOK As Double, ByVal PREDLZENIE_KONIEC As Double) As UNIVERZALNY_PROFIL_STR
        If DRAHA.POLE_OBJEKTOV.Length = 0 Then Return DRAHA
        If UZATVORENY = True Then
            If PREJAZD > 0 Then
                Dim DLZKA As Double = DLZKA_PROFILU(DRAHA)
                Dim CELE_KOLA As Integer = CInt(Math.Floor(PREJAZD / DLZKA))
                Dim KOLO() As OBJEKTY_PROFILU = KOPIA_POLA_OBJEKTOV_PROFILU(DRAHA.POLE_OBJEKTOV)
                For J = 1 To CELE_KOLA
                    DRAHA.POLE_OBJEKTOV = SPOJ_OBJEKTY_PROFILOV(DRAHA.POLE_OBJEKTOV, KOLO)
                Next
                Dim ZVYSOK As Double = PREJAZD - CELE_KOLA * DLZKA
                If ZVYSOK > 0.001 Then
                    DRAHA.POLE_OBJEKTOV = SPOJ_OBJEKTY_PROFILOV(DRAHA.POLE_OBJEKTOV, BOD_NA_PROFILE(UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV(KOLO), ZVYSOK).UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV)
                End If
            End If
        Else
            If PREDLZENIE_ZACIATOK > 0 Or PREDLZENIE_KONIEC > 0 Then DRAHA = PREDLZ_PROFIL_NA_ZACIATKU_A_KONCI(DRAHA, PREDLZENIE_ZACIATOK, PREDLZENIE_KONIEC)
        End If
        DRAHA.POLE_OBJEKTOV = OZNAC_NAVAZNOST(DRAHA.POLE_OBJEKTOV, UZATVORENY)
        DRAHA.UZATVORENY = UZATVORENY
        DRAHA.DLZKA_PROFILU = DLZKA_PROFILU(DRAHA)
        DRAHA.STARTOVACI_BOD = DRAHA.POLE_OBJEKTOV(0).START_P
        Return DRAHA
    End Function

    ''' <summary>
    ''' Nabeh (NABEH_ALEBO_VYBEH True) na zaciatok drahy alebo vybeh z jej konca. Typ 1 je plynuly
    ''' oblukom z NABEH_VYBEH na strane nastroja, typ 2 kolmica dlzky DLZKA, typ 0 ziadny.
    ''' </summary>
    Private Function NABEH_VYBEH_DRAHY(ByVal DRAHA As UNIVERZALNY_PROFIL_STR, ByVal TYP As Integer, ByVal UHOL As Double, ByVal POLOMER As Double, ByVal DLZKA As Double, ByVal KOLME_PRIBLIZENIE As Double, ByVal NASTROJ_VLAVO As Boolean, ByVal POLOMER_NASTROJA As Double, ByVal NABEH_ALEBO_VYBEH As Boolean) As NABEH_VYBEH_STR
        Dim VYSLEDOK As NABEH_VYBEH_STR = Nothing
        If DRAHA.POLE_OBJEKTOV.Length = 0 Then Return VYSLEDOK
        Dim BOD_DRAHY As B
        If NABEH_ALEBO_VYBEH = True Then BOD_DRAHY = DRAHA.POLE_OBJEKTOV(0).START_P Else BOD_DRAHY = DRAHA.POLE_OBJEKTOV(DRAHA.POLE_OBJEKTOV.Length - 1).END_P
        Dim SMER As Double = SMER_POHYBU_DRAHY(DRAHA, NABEH_ALEBO_VYBEH)
        Dim NORMALA_SMER As Double
        If NASTROJ_VLAVO = True Then NORMALA_SMER = SMER + 90 Else NORMALA_SMER = SMER - 90

        If TYP = 1 And POLOMER > 0 Then
            Dim PARAMETRE As NABEH_VYBEH_PARAMETRE
            PARAMETRE.UHOL = UHOL
            PARAMETRE.POLOMER = POLOMER
            PARAMETRE.DLZKA = DLZKA
            PARAMETRE.KOLME_PRIB = KOLME_PRIBLIZENIE
            ' NABEH_VYBEH berie usecku v smere pohybu (pri nabehu proti nemu) a stranu oblúka
            Dim SMERNICA As USECKA
            If NABEH_ALEBO_VYBEH = True Then
                SMERNICA = PRIAMKA_Z_DVOCH_BODOV(BOD_DRAHY, BOD_V_ROVINE(BOD_DRAHY, POLOMER, SMER + 180))
            Else
                SMERNICA = PRIAMKA_Z_DVOCH_BODOV(BOD_DRAHY, BOD_V_ROVINE(BOD_DRAHY, POLOMER, SMER))
            End If
            VYSLEDOK = NABEH_VYBEH(SMERNICA, NASTROJ_VLAVO, PARAMETRE, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH)
        End If

        If TYP = 2 And DLZKA > 0 Then
            Dim KOLMICA_DRAHY As USECKA = PRIAMKA_Z_DVOCH_BODOV(BOD_V_ROVINE(BOD_DRAHY, DLZKA, NORMALA_SMER), BOD_DRAHY)
            If NABEH_ALEBO_VYBEH = True Then
                VYSLEDOK.L_NABEH = KOLMICA_DRAHY
                If NASTROJ_VLAVO = True Then VYSLEDOK.KOREKCIA = "G41" Else VYSLEDOK.KOREKCIA = "G42"
            Else
                VYSLEDOK.L_NABEH = PREVRAT_PRIAMKU(KOLMICA_DRAHY)
                VYSLEDOK.KOREKCIA = "G40"
            End If
        End If
        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' STARTOVACI_BOD je prvy bod nabehu (alebo zaciatok drahy), NABEHOVY_VEKTOR vedie z neho na
    ''' drahu; normalove vektory ukazuju od drahy na stranu nastroja.
    ''' </summary>
    Private Function VEKTORY_NABEHU_A_VYBEHU(ByVal DRAHA As UNIVERZALNY_PROFIL_STR, ByVal NASTROJ_VLAVO As Boolean, ByVal POLOMER_NASTROJA As Double) As UNIVERZALNY_PROFIL_STR
        If DRAHA.POLE_OBJEKTOV.Length = 0 Then Return DRAHA
        Dim ZACIATOK As B = DRAHA.POLE_OBJEKTOV(0).START_P
        Dim KONIEC As B = DRAHA.POLE_OBJEKTOV(DRAHA.POLE_OBJEKTOV.Length - 1).END_P
        Dim OTOCENIE As Double = 90
        If NASTROJ_VLAVO = False Then OTOCENIE = -90

        DRAHA.STARTOVACI_BOD = ZACIATOK
        If DLZKA_USECKY(DRAHA.NABEH.L_NABEH) > 0 Then DRAHA.STARTOVACI_BOD = PARAMETER_L_X1Y1(DRAHA.NABEH.L_NABEH)
        If DLZKA_USECKY(DRAHA.NABEH.L_KOLME_PRIBLIZENIE) > 0 Then DRAHA.STARTOVACI_BOD = PARAMETER_L_X1Y1(DRAHA.NABEH.L_KOLME_PRIBLIZENIE)
        Dim VYBEH_KONIEC As B = KONIEC
        If DLZKA_USECKY(DRAHA.VYBEH.L_NABEH) > 0 Then VYBEH_KONIEC = PARAMETER_L_X2Y2(DRAHA.VYBEH.L_NABEH)
        If DLZKA_USECKY(DRAHA.VYBEH.L_KOLME_PRIBLIZENIE) > 0 Then VYBEH_KONIEC = PARAMETER_L_X2Y2(DRAHA.VYBEH.L_KOLME_PRIBLIZENIE)

        DRAHA.NABEHOVY_VEKTOR = PRIAMKA_Z_DVOCH_BODOV(DRAHA.STARTOVACI_BOD, ZACIATOK)
        DRAHA.VYBEHOVY_VEKTOR = PRIAMKA_Z_DVOCH_BODOV(KONIEC, VYBEH_KONIEC)
        DRAHA.NABEHOVY_NORMALOVY_VEKTOR = PRIAMKA_Z_DVOCH_BODOV(ZACIATOK, BOD_V_ROVINE(ZACIATOK, POLOMER_NASTROJA, SMER_POHYBU_DRAHY(DRAHA, True) + OTOCENIE))
        DRAHA.VYBEHOVY_NORMALOVY_VEKTOR = PRIAMKA_Z_DVOCH_BODOV(KONIEC, BOD_V_ROVINE(KONIEC, POLOMER_NASTROJA, SMER_POHYBU_DRAHY(DRAHA, False) + OTOCENIE))
        Return DRAHA
    End Function

    ''' <summary>
    ''' Uhol smeru pohybu na zaciatku (NA_ZACIATKU True) alebo na konci drahy; na obluku je to
    ''' dotycnica podla smeru obluka.
    ''' </summary>
    Private Function SMER_POHYBU_DRAHY(ByVal DRAHA As UNIVERZALNY_PROFIL_STR, ByVal NA_ZACIATKU As Boolean) As Double
        Dim O As OBJEKTY_PROFILU
        Dim BOD_O As B
        If NA_ZACIATKU = True Then
            O = DRAHA.POLE_OBJEKTOV(0)
            BOD_O = O.START_P
        Else
            O = DRAHA.POLE_OBJEKTOV(DRAHA.POLE_OBJEKTOV.Length - 1)
            BOD_O = O.END_P
        End If
        If O.JE_K = True Then
            Dim RADIALNY As Double = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(O.K), BOD_O)
            If INTERPOLACIA_SMER_HOD_RUC(O.K, O.START_P, O.END_P).V_SMERE_HOD_RUC = True Then Return RADIALNY - 90
            Return RADIALNY + 90
        End If
        Return uhol_vektora_v_rovine360(O.START_P, O.END_P)
    End Function

    ''' <summary>
    ''' Prvky za sebou nadvazuju; uzatvoreny retazec ma pouzite vsetky konce, otvoreny nie zaciatok
    ''' prveho a koniec posledneho.
    ''' </summary>
    Private Function OZNAC_NAVAZNOST(ByVal OBJEKTY() As OBJEKTY_PROFILU, ByVal UZATVORENY As Boolean) As OBJEKTY_PROFILU()
        For J = 0 To OBJEKTY.Length - 1
            OBJEKTY(J).START_P_USED = UZATVORENY Or J > 0
            OBJEKTY(J).END_P_USED = UZATVORENY Or J < OBJEKTY.Length - 1
        Next
        Return OBJEKTY
    End Function

    ''' <summary>
    ''' Kopia jedneho kola drahy so Z rovnomerne klesajucim po dlzke od Z_ZACIATOK po Z_KONIEC.
    ''' </summary>
    Private Function KOLO_V_Z(ByVal KOLO() As OBJEKTY_PROFILU, ByVal Z_ZACIATOK As Double, ByVal Z_KONIEC As Double) As OBJEKTY_PROFILU()
        Dim VYSLEDOK() As OBJEKTY_PROFILU = KOPIA_POLA_OBJEKTOV_PROFILU(KOLO)
        Dim PODIEL() As Double = PERCENTO_KON_B_OBJEKTU_NA_PROFILE(VYSLEDOK)
        For J = 0 To VYSLEDOK.Length - 1
            Dim PODIEL_ZACIATKU As Double = 0
            If J > 0 Then PODIEL_ZACIATKU = PODIEL(J - 1)
            VYSLEDOK(J).START_P_Z_VALUE = Z_ZACIATOK + (Z_KONIEC - Z_ZACIATOK) * PODIEL_ZACIATKU
            VYSLEDOK(J).END_P_Z_VALUE = Z_ZACIATOK + (Z_KONIEC - Z_ZACIATOK) * PODIEL(J)
        Next
        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Hlbky vrstiev pod START_Z: po UBYTOK az po HLBKA, posledna presne v HLBKA.
    ''' </summary>
    Private Function HLADINY_RIADKOVANIA(ByVal HLBKA As Double, ByVal UBYTOK As Double) As Double()
        Dim HLBKY(-1) As Double
        If HLBKA <= 0 Or UBYTOK <= 0 Or Double.IsNaN(HLBKA) Or Double.IsInfinity(HLBKA) Then Return HLBKY
        Dim POCET As Integer = CInt(Math.Ceiling(HLBKA / UBYTOK - 0.000001))
        ReDim HLBKY(POCET - 1)
        For H = 1 To POCET
            HLBKY(H - 1) = Math.Min(H * UBYTOK, HLBKA)
        Next
        Return HLBKY
    End Function

    ''' <summary>
    ''' Spolocna cast riadkovania hrany a zaoblenia: pre kazdy profil a vrstvu draha odsadena o
    ''' ODSTUP(vrstvy) + PRIDAVOK_XY v Z = START_Z - hlbka. STRATEGIA 1 susledne, 2 nesusledne, 3
    ''' striedavo po vrstvach.
    ''' </summary>
    Private Function RIADKOVANIE_PO_HLADINACH(ByVal PROFILY() As UNIVERZALNY_PROFIL_STR, ByVal STRANA_A As Boolean, ByVal STRATEGIA As Integer, ByVal ODSTUPY() As Double, ByVal HLBKY() As Double, ByVal VYSKY As VYSKY_HLBKY, ByVal PRIDAVOK_XY As Double, ByVal PREJAZD_CEZ_UZATVORENIE As Double, ByVal ZACIATOK_NABEHU As Integer, ByVal PREDLZENIE_START As Double, ByVal PREDLZENIE_KONIEC As Double, ByVal DLZKA_NABEHU As Double, ByVal NAJAZD_NA_BEZPECNE_Z As Double, ByVal POSUV As Double, ByVal PRISUV As Double) As UNIVERZALNY_PROFIL_STR()
        Dim VYSTUP(-1) As UNIVERZALNY_PROFIL_STR
        If PROFILY Is Nothing Then Return VYSTUP
        For I = 0 To PROFILY.Length - 1
            If PROFILY(I).POLE_OBJEKTOV Is Nothing OrElse PROFILY(I).POLE_OBJEKTOV.Length = 0 Then Continue For
            Dim UZATVORENY As Boolean = PROFILY(I).POLE_OBJEKTOV(0).START_P_USED
            For H = 0 To HLBKY.Length - 1
                Dim ODSADENIE As Double = ODSTUPY(H) + PRIDAVOK_XY
                If ODSADENIE <= 0 Or Double.IsNaN(ODSADENIE) Then Continue For
                Dim DRAHA As UNIVERZALNY_PROFIL_STR = DRAHA_ODSADENA(KOPIA_PROFILU(PROFILY(I)), ODSADENIE, STRANA_A, 0, ZACIATOK_NABEHU)
                If DRAHA.POLE_OBJEKTOV.Length = 0 Then Continue For
                Dim SUSLEDNE As Boolean = (STRATEGIA <> 2)
                If STRATEGIA = 3 And H Mod 2 = 1 Then SUSLEDNE = False
                Dim PREVRATIT As Boolean = (STRANA_A <> SUSLEDNE)
                If PREVRATIT = True Then DRAHA = PREVRAT_PROFIL_PONECHAJ_NORMALY(DRAHA)
                DRAHA = DOKONCI_DRAHU(DRAHA, UZATVORENY, PREJAZD_CEZ_UZATVORENIE, PREDLZENIE_START, PREDLZENIE_KONIEC)
                Dim Z As Double = VYSKY.START_Z - HLBKY(H)
                For J = 0 To DRAHA.POLE_OBJEKTOV.Length - 1
                    DRAHA.POLE_OBJEKTOV(J).START_P_Z_VALUE = Z
                    DRAHA.POLE_OBJEKTOV(J).END_P_Z_VALUE = Z
                    DRAHA.POLE_OBJEKTOV(J).POSUV = POSUV
                Next
                DRAHA.NABEH = NABEH_VYBEH_DRAHY(DRAHA, 2, 0, 0, DLZKA_NABEHU, 0, (STRANA_A <> PREVRATIT), 0, True)
                DRAHA.VYBEH = NABEH_VYBEH_DRAHY(DRAHA, 2, 0, 0, DLZKA_NABEHU, 0, (STRANA_A <> PREVRATIT), 0, False)
                DRAHA = VEKTORY_NABEHU_A_VYBEHU(DRAHA, (STRANA_A <> PREVRATIT), 0)
                ReDim DRAHA.VYSKY_Z(0)
                DRAHA.VYSKY_Z(0).START_Z = Z
                DRAHA.VYSKY_Z(0).CIEL_Z = Z
                DRAHA.VYSKY_Z(0).BEZPECNY_Z_ZAREZANIA = Z + NAJAZD_NA_BEZPECNE_Z
                DRAHA.NAZOV = PROFILY(I).NAZOV & " Z" & FormatNumber(Z, 3)
                ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)
                VYSTUP(VYSTUP.Length - 1) = DRAHA
            Next
        Next
        Return VYSTUP
    End Function

    Private Function OBJEKT_USECKA(ByVal L As USECKA, Optional ByVal Z_ZACIATOK As Double = 0, Optional ByVal Z_KONIEC As Double = 0, Optional ByVal POSUV As Double = 0) As OBJEKTY_PROFILU
        Dim O As OBJEKTY_PROFILU
        O.JE_L = True
        O.JE_K = False
        O.L = L
        O.START_P = PARAMETER_L_X1Y1(L)
        O.END_P = PARAMETER_L_X2Y2(L)
        O.START_P_Z_VALUE = Z_ZACIATOK
        O.END_P_Z_VALUE = Z_KONIEC
        O.POSUV = POSUV
        Return O
    End Function

    Private Function SKRAT_PRIAMKU_NA_OBOCH_KONCOCH(ByVal L As USECKA, ByVal SKRATENIE As Double) As USECKA
        Dim SMER As Double = uhol_vektora_v_rovine360(L)
        Dim DLZKA As Double = DLZKA_USECKY(L)
        Return PRIAMKA_Z_DVOCH_BODOV(BOD_V_ROVINE(PARAMETER_L_X1Y1(L), SKRATENIE, SMER), BOD_V_ROVINE(PARAMETER_L_X1Y1(L), DLZKA - SKRATENIE, SMER))
    End Function

    ''' <summary>
    ''' Priesecniky riadku s prvkami vsetkych profilov, bez duplicit, zoradene od zaciatku riadku.
    ''' Neparny pocet (riadok sa dotkne vrcholu) sa skrati o posledny bod.
    ''' </summary>
    Private Function PRIESECNIKY_RIADKU_S_PROFILMI(ByVal RIADOK As USECKA, ByVal PROFILY() As UNIVERZALNY_PROFIL_STR) As B()
        Dim BODY(-1) As B
        For Each PR As UNIVERZALNY_PROFIL_STR In PROFILY
            For Each O As OBJEKTY_PROFILU In PR.POLE_OBJEKTOV
                If O.JE_L = True Then
                    Dim PP As PRIESECNIK_PRIAM_PRIAM_STRIHANIE = PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(RIADOK, O.L)
                    If PP.SKUTOCNE_SA_PRETINAJU = True Then
                        ReDim Preserve BODY(BODY.Length - 1 + 1)
                        BODY(BODY.Length - 1) = PP.PRIESECNIK_P_P
                    End If
                End If
                If O.JE_K = True Then
                    Dim PK As PRIESECNIK_KRUZNICE_A_USECKY = PRIESECNIK_MYS_KRUH_PRIAMKA(O.K, RIADOK)
                    If PK.p1_ok = True And PK.p1_je_na_obluku = True Then
                        ReDim Preserve BODY(BODY.Length - 1 + 1)
                        BODY(BODY.Length - 1) = PK.priesecnik_p1
                    End If
                    If PK.p2_ok = True And PK.p2_je_na_obluku = True Then
                        ReDim Preserve BODY(BODY.Length - 1 + 1)
                        BODY(BODY.Length - 1) = PK.priesecnik_p2
                    End If
                End If
            Next
        Next
        BODY = USPPORIADAJ_BODY_NA_PRIAMKE(RIADOK, ODSTRAN_DUPLICITNE_BODY_K(BODY, 0.001))
        If BODY.Length Mod 2 = 1 Then ReDim Preserve BODY(BODY.Length - 2)
        Return BODY
    End Function

    Private Function USEKY_SA_PREKRYVAJU(ByVal L1 As USECKA, ByVal L2 As USECKA) As Boolean
        ' priemet useku L2 na smer L1 (riadky su rovnobezne)
        Dim SMER As Double = STUPNE_NA_RADIANY(uhol_vektora_v_rovine360(L1))
        Dim A1 As Double = L1.X1 * Math.Cos(SMER) + L1.Y1 * Math.Sin(SMER)
        Dim A2 As Double = L1.X2 * Math.Cos(SMER) + L1.Y2 * Math.Sin(SMER)
        Dim B1 As Double = L2.X1 * Math.Cos(SMER) + L2.Y1 * Math.Sin(SMER)
        Dim B2 As Double = L2.X2 * Math.Cos(SMER) + L2.Y2 * Math.Sin(SMER)
        Return Math.Min(Math.Max(A1, A2), Math.Max(B1, B2)) > Math.Max(Math.Min(A1, A2), Math.Min(B1, B2))
    End Function

    ''' <summary>
    ''' Prida riadok na koniec retazca: priamou usecou, alebo plynule oblukom z DVA_RIADKY_NAPOJENIE,
    ''' ked sa da.
    ''' </summary>
    Private Function NAPOJ_RIADOK(ByVal OBJEKTY() As OBJEKTY_PROFILU, ByVal RIADOK As USECKA, ByVal PLYNULE As Boolean) As OBJEKTY_PROFILU()
        Dim POSLEDNY As OBJEKTY_PROFILU = OBJEKTY(OBJEKTY.Length - 1)
        If PLYNULE = True Then
            Dim NAPOJENIE As VYSTUP_NAPOJENIE_PRIAMOK = DVA_RIADKY_NAPOJENIE(POSLEDNY.L, RIADOK, True)
            If NAPOJENIE.LEGITIMITA_VYSLEDKU = True AndAlso NAPOJENIE.NAPOJENIE_KRUZNICA.Polomer > 0 Then
                Dim OBLUK As OBJEKTY_PROFILU
                OBLUK.JE_K = True
                OBLUK.K = NAPOJENIE.NAPOJENIE_KRUZNICA
                OBLUK.START_P = PARAMETER_L_X2Y2(NAPOJENIE.UPRAVENA_L1)
                OBLUK.END_P = PARAMETER_L_X1Y1(NAPOJENIE.UPRAVENA_L2)
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(OPACNY_BOD_KRUHU(OBLUK.START_P, OBLUK.K), OBLUK.END_P, 0.001) = True Then
                    OBJEKTY(OBJEKTY.Length - 1) = OBJEKT_USECKA(NAPOJENIE.UPRAVENA_L1)
                    OBJEKTY = PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(OBJEKTY, OBLUK)
                    Return PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(OBJEKTY, OBJEKT_USECKA(NAPOJENIE.UPRAVENA_L2))
                End If
            End If
        End If
        Dim PREJAZD As USECKA = PRIAMKA_Z_DVOCH_BODOV(POSLEDNY.END_P, PARAMETER_L_X1Y1(RIADOK))
        PREJAZD.Nazov = "MEDZIPREJAZD"
        OBJEKTY = PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(OBJEKTY, OBJEKT_USECKA(PREJAZD))
        Return PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(OBJEKTY, OBJEKT_USECKA(RIADOK))
    End Function

    ''' <summary>
    ''' Druhy koniec obluka K k bodu BOD (koncove body obluka z PARAMETER_C_START_P/END_P), bez
    ''' hlasenia, ked BOD nie je koncom.
    ''' </summary>
    Private Function OPACNY_BOD_KRUHU(ByVal BOD As B, ByVal K As KRUH) As B
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, PARAMETER_C_START_P(K), 0.001) = True Then Return PARAMETER_C_END_P(K)
        Return PARAMETER_C_START_P(K)
    End Function

    Private Function DRAHA_RIADKOV(ByVal OBJEKTY() As OBJEKTY_PROFILU, ByVal PORADIE As Integer) As UNIVERZALNY_PROFIL_STR
        ' riadky su cervene, hrubky 2, plnou ciarou, ako riadky medzi useckami
        For J = 0 To OBJEKTY.Length - 1
            If OBJEKTY(J).JE_L Then OBJEKTY(J).L.FARBA = Color.Red : OBJEKTY(J).L.Hrubka_Ciary = 2 : OBJEKTY(J).L.Typ_Ciary = Drawing2D.DashStyle.Solid
            If OBJEKTY(J).JE_K Then OBJEKTY(J).K.farba_ciary = Color.Red : OBJEKTY(J).K.hrubka_ciary = 2 : OBJEKTY(J).K.typ_ciary = Drawing2D.DashStyle.Solid
        Next
        Dim DRAHA As UNIVERZALNY_PROFIL_STR = UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV(OZNAC_NAVAZNOST(OBJEKTY, False))
        DRAHA.NAZOV = "RIADOK_" & PORADIE
        DRAHA.STARTOVACI_BOD = OBJEKTY(0).START_P
        DRAHA.NABEHOVY_VEKTOR = OBJEKTY(0).L
        DRAHA.VYBEHOVY_VEKTOR = OBJEKTY(OBJEKTY.Length - 1).L
        DRAHA.UZATVORENY = False
        DRAHA.DLZKA_PROFILU = DLZKA_PROFILU(DRAHA)
        Return DRAHA
    End Function

    ''' <summary>
    ''' Suvisle skupiny bodov mriezky (FindConnectedGroups) s vonkajsim obrysom a vnutornymi okrajmi.
    ''' </summary>
    Private Function GRUPY_BODOV(ByVal BODY() As B, ByVal VELKOST_MRIEZKY As Double, ByVal UHOL_MRIEZKY As Double, ByVal POCIATOK As B) As GRUPA()
        Dim GRUPY(-1) As GRUPA
        For Each SKUPINA As PointGroup In FindConnectedGroups(BODY, VELKOST_MRIEZKY, UHOL_MRIEZKY, POCIATOK.X, POCIATOK.Y)
            ReDim Preserve GRUPY(GRUPY.Length - 1 + 1)
            GRUPY(GRUPY.Length - 1).VSETKY_BODY = SKUPINA.Points
            GRUPY(GRUPY.Length - 1).BODY_VONKAJSIE = Vypocitaj_obal_po_bodoch(SKUPINA.Points, VELKOST_MRIEZKY, STUPNE_NA_RADIANY(UHOL_MRIEZKY))
            GRUPY(GRUPY.Length - 1).BODY_VNUTORNE = Vnutorne_Okraje_Z_Bodov(SKUPINA.Points, VELKOST_MRIEZKY, STUPNE_NA_RADIANY(UHOL_MRIEZKY))
        Next
        Return GRUPY
    End Function

#End Region

End Class
