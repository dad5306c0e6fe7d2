' Plans a groove machined along each given profile as a chain of wave motions, and works out the Z
' depth of each pass for it. DRAZKA_WAVE copies and orients each profile, places stations along it
' at a fixed spacing (optionally also just before each element end), and builds a short tangent
' segment at every station. Each segment becomes a wave object through OBJEKT_WAVE; these are
' joined by rapid straight connectors into one contour stored on the profile copy.
' CIELOVE_PARAMETRE_Z supplies the per-pass Z schedule used both for that copy and, when spiral
' entry is requested, for one ZAREZAT_PO_SPIRALE_A_ROZIST call per pass.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Math
Partial Public Class Form1
    Inherits Form


    'SUBOR PRE NASTAVENIE ROVINNYCH PLOCH A JEDNODUCHYCH PRIAMOCINARYCH PRISMATICKYCH OSOVYCH OTVOROV

    Public Structure CIELOVE_PARAMETRE_Z_STR

        Public START_Z As Double
        ''' <summary>
        ''' Height the tool drops to before plunging into this pass: the pass START_Z raised by
        ''' Z_DO_ZABERU.
        ''' </summary>
        Public BEZPECNY_Z_ZAREZANIA As Double
        Public CIEL_Z As Double

    End Structure
    ''' <summary>
    ''' Splits the depth range into pass records using the whole-pass count and remainder from
    ''' VYSKY_A_HLBKY_VYPOCET; the passes step down from START_Z by UBYTOK_NA_ZABER, and any
    ''' remainder adds a last pass ending exactly at CIELOVA_Z.
    ''' </summary>
    Public Function CIELOVE_PARAMETRE_Z(ByVal VH As VYSKY_HLBKY) As CIELOVE_PARAMETRE_Z_STR()


        Dim CV(1) As CIELOVE_PARAMETRE_Z_STR
        ' Replaces the two-element array with an empty one, so the result is empty unless a branch
        ' below adds passes.
        CV = {}

        Dim VV As VYSKY_HLBKY_VYSLEDOK

        VV = VYSKY_A_HLBKY_VYPOCET(VH)


        ' No whole pass fits but some depth remains: a single pass goes straight from START_Z to
        ' CIELOVA_Z.
        If VV.POCET_CELYCH_ZABEROV = 0 And VV.ZVYSOK_DELENIA <> 0 Then


            ReDim Preserve CV(0)

            CV(0).BEZPECNY_Z_ZAREZANIA = VH.START_Z + VH.Z_DO_ZABERU

            CV(0).START_Z = VH.START_Z
            CV(0).CIEL_Z = VH.CIELOVA_Z

            CIELOVE_PARAMETRE_Z = CV
            Exit Function

        End If

        If VV.POCET_CELYCH_ZABEROV <> 0 Then

            ' Redimensioning to upper bound -1 gives an empty array, so the loop's first append
            ' lands at index 0.
            ReDim Preserve CV(-1)

            ' Pass i runs from START_Z - UBYTOK*(i-1) down to START_Z - UBYTOK*i. Example: START_Z
            ' 0, UBYTOK 2, Z_DO_ZABERU 1 and two whole passes give (start 0, target -2, safe 1)
            ' and (start -2, target -4, safe -1).
            For i = 1 To VV.POCET_CELYCH_ZABEROV

                ReDim Preserve CV(CV.Length - 1 + 1)

                CV(CV.Length - 1).BEZPECNY_Z_ZAREZANIA = VH.START_Z - VH.UBYTOK_NA_ZABER * (i - 1) + VH.Z_DO_ZABERU

                CV(CV.Length - 1).START_Z = VH.START_Z - VH.UBYTOK_NA_ZABER * (i - 1)


                CV(CV.Length - 1).CIEL_Z = VH.START_Z - VH.UBYTOK_NA_ZABER * (i)

            Next

            ' The remainder pass continues from the previous pass's target; in the example above
            ' with CIELOVA_Z -5 it becomes start -4, target -5, safe -3.
            If VV.ZVYSOK_DELENIA <> 0 Then

                ReDim Preserve CV(CV.Length - 1 + 1)

                CV(CV.Length - 1).BEZPECNY_Z_ZAREZANIA = CV(CV.Length - 1 - 1).CIEL_Z + VH.Z_DO_ZABERU
                CV(CV.Length - 1).START_Z = CV(CV.Length - 1 - 1).CIEL_Z
                CV(CV.Length - 1).CIEL_Z = VH.CIELOVA_Z

            End If
            CIELOVE_PARAMETRE_Z = CV
            Exit Function

        End If
        ' Reached only when both the pass count and the remainder are zero, returning the empty
        ' array.
        CIELOVE_PARAMETRE_Z = CV

    End Function

#If ZDVOJENA_DEKLARACIA Then
    ''' <summary>
    ''' Compiled only when the conditional compilation constant ZDVOJENA_DEKLARACIA is defined.
    ''' </summary>
    Public Structure PARAMETRE_ZAREZAT_A_ROZIST_PO_SPIRALE
        Public VH As VYSKY_HLBKY
        Public OPZ As OSOVY_PROFIL_PARAMETRE_ZAREZANIE_STR

    End Structure

    Public Structure ZAREZANIE_SPIRALA_A_ROZIDENIE_STR

        Public BOD_A_INDEX() As BOD_A_INDEX

        Public VYSTUPNY_POLOMER As Double

        Public CIARY As CIARY_SPIRALA_STR()


    End Structure

    ''' <summary>
    ''' Lays out a circle of entry points, one per pass up to PREJAZD. For each pass it asks
    ''' PRIAMOCIARA_KONICA_BODY_VYSLEDNE for points, finds the one farthest from the first circle
    ''' point, and builds lines from that pass's circle point to the PRAVA_STRANA points up to that
    ''' index.
    ''' </summary>
    Public Function ZAREZAT_PO_SPIRALE_A_ROZIST(ByVal ST As PARAMETRE_ZAREZAT_A_ROZIST_PO_SPIRALE) As ZAREZANIE_SPIRALA_A_ROZIDENIE_STR


        Dim CV As New ZAREZANIE_SPIRALA_A_ROZIDENIE_STR

        CV.BOD_A_INDEX = {}
        CV.CIARY = {}

        Dim PRV_KRUHOVY_VYSTUPNY_BOD As B

        With ST


            ' Each zero-parameter check only shows a message; execution continues with the zero
            ' value.
            If .VH.Z_DO_ZABERU = 0 Then Z_DO_ZABERU_MSGBOX()

            If .OPZ.D_NASTROJ = 0 Then D_NASTROJA_MSGBOX()

            If .OPZ.PERCENTO_POLOMERU_FR_PRE_ZAREZANIE = 0 Then PERCENTO_POLOMERU_FR_PRE_ZAREZANIE_MSGBOX()

            If .OPZ.ROZSTEC_ROZCHADZANIA = 0 Then ROZSTEC_ROZCHADZANIA_MSGBOX()

            If .OPZ.SEGMENTOV_NA_OBEH = 0 Then SEGMENTOV_NA_OBEH_MSGBOX()

            If .OPZ.VELKY_PRIEMER_OTVORU = 0 Then VELKY_PRIEMER_OTVORU_MSGBOX()

            If .OPZ.VYBEH_NA_KONCI_OD_STENY = 0 Then VYBEH_NA_KONCI_OD_STENY_MSGBOX()

            Dim KPV As KRUZNICA_PARAMETRE_VSTUPNY


            ' Entry circle radius is half the tool diameter scaled by the factor as given, e.g.
            ' D_NASTROJ 10 and factor 0.4 give 2.
            KPV.POLOMER = .OPZ.D_NASTROJ / 2 * .OPZ.PERCENTO_POLOMERU_FR_PRE_ZAREZANIE

            ' The circle gets the requested segment count plus CONST_POCET_BODOV_MIMO_SEGMENT
            ' points.
            KPV.MNOZINA_BODOV_NA_KRUZNICI = .OPZ.SEGMENTOV_NA_OBEH + CONST_POCET_BODOV_MIMO_SEGMENT

            KPV.P = .OPZ.ST_P

            KPV.POC_BOD_SMER_HOD_RUC = .OPZ.START_UHOL
            KPV.SMER_HOD_RUC = .OPZ.SMER_HOD_RUC

            Dim KV As KRUZNICA_VYSLEDNA

            KV = BODY_KRUZNICE(KPV)

            '------------------------------------------

            Dim PKV As PRIAMOCIARA_KONICA_VSTUPNA
            Dim PKBv As PRIAMOCIARA_KONICA_BODY_VYSLEDNE
            Dim PKp As PRIAMOCIARA_KONICA_POLOMER_VYSLEDNY

            ReDim PKBv.A_POLOMER_SUB(.VH.PREJAZD)

            ' KV.BODY(i) is read for every i up to PREJAZD, so the circle must hold at least
            ' PREJAZD + 1 points.
            For i = 0 To .VH.PREJAZD

                PKV.P1 = KV.BODY(i).P
                PKV.D1 = .OPZ.D_NASTROJ / 2 * .OPZ.PERCENTO_POLOMERU_FR_PRE_ZAREZANIE

                PKV.ROZSTEC_ROZCHADZANIA = .OPZ.ROZSTEC_ROZCHADZANIA

                PKV.VELKY_PRIEMER_OTVORU = .OPZ.VELKY_PRIEMER_OTVORU

                ' Target depth is passed as the sum of START_Z and CIELOVA_Z.
                PKV.CIELOVA_HLBKA = .VH.START_Z + .VH.CIELOVA_Z
                PKV.UBYTOK_NA_ZABER = .VH.UBYTOK_NA_ZABER

                PKV.ro = .OPZ.VYBEH_NA_KONCI_OD_STENY

                PKBv = PRIAMOCIARA_KONICA_BODY_VYSLEDNE(PKV)

                ReDim CV.CIARY(0)
                ReDim CV.CIARY(0).CIARA(PKBv.A_POLOMER_SUB(i).LENGTH - 1 - 1)

                For j = 0 To PKBv.A_POLOMER_SUB(i).LENGTH - 1 - 1


                    CV.CIARY(0).CIARA(j).BOD2 = PKBv.A_POLOMER_SUB(i).PRAVA_STRANA(j + 1)

                Next

                ReDim Preserve CV.BOD_A_INDEX(i)
                If i = 0 Then
                    ReDim CV.BOD_A_INDEX(0)
                End If

                Dim MAX_POLOMER As Double

                ' Seeds the search with element 0, then scans all points; the <= comparison makes
                ' a tie pick the later index.
                MAX_POLOMER = ODSTUP_DVOCH_BODOV(KV.BODY(0).P, PKBv.A_POLOMER_SUB(i).POLE(0))

                For j = 0 To PKBv.A_POLOMER_SUB(i).LENGTH - 1

                    If MAX_POLOMER <= ODSTUP_DVOCH_BODOV(KV.BODY(0).P, PKBv.A_POLOMER_SUB(i).POLE(j)) Then

                        CV.BOD_A_INDEX(i).INDEX_V_POLY_BODOV = (j)
                        MAX_POLOMER = ODSTUP_DVOCH_BODOV(KV.BODY(0).P, PKBv.A_POLOMER_SUB(i).POLE(j))
                        CV.BOD_A_INDEX(i).POINT = PKBv.A_POLOMER_SUB(i).POLE(j)

                    End If
                Next


            Next

            ' Lines per pass are sized by the farthest-point index, so an index of 0 yields an
            ' empty line array for that pass. BOD2 values are read from PKBv as the last loop
            ' iteration above left it.
            For j = 0 To .VH.PREJAZD

                ReDim Preserve CV.CIARY(j)
                ReDim CV.CIARY(j).CIARA(CV.BOD_A_INDEX(j).INDEX_V_POLY_BODOV - 1)

                For i = 0 To CV.BOD_A_INDEX(j).INDEX_V_POLY_BODOV - 1
                    CV.CIARY(j).CIARA(i).BOD2 = PKBv.A_POLOMER_SUB(j).PRAVA_STRANA(i + 1)
                Next

            Next

            ' Every line of pass i starts at that pass's circle point KV.BODY(i).
            For i = 0 To .VH.PREJAZD

                For j = 0 To CV.BOD_A_INDEX(i).INDEX_V_POLY_BODOV - 1

                    CV.CIARY(i).CIARA(j).BOD1 = KV.BODY(i).P

                Next

            Next

            Dim Tt As Double

            ' Exit radius is the hole radius minus the entry circle radius, e.g.
            ' VELKY_PRIEMER_OTVORU 20 and entry radius 2 give 8.
            Tt = .OPZ.VELKY_PRIEMER_OTVORU / 2 - .OPZ.D_NASTROJ / 2 * .OPZ.PERCENTO_POLOMERU_FR_PRE_ZAREZANIE

            CV.VYSTUPNY_POLOMER = Tt

            PRV_KRUHOVY_VYSTUPNY_BOD = BOD_V_ROVINE(KV.BODY(0).P, Tt, .OPZ.START_UHOL)

            Return CV

        End With


    End Function
#End If

    ''' <summary>
    ''' Builds the same pass schedule as CIELOVE_PARAMETRE_Z.
    ''' </summary>
    Public Function CIELOVE_PROFILY_A_POLOMERY(ByVal VH As VYSKY_HLBKY)


        Dim CV(1) As CIELOVE_PARAMETRE_Z_STR
        CV = {}

        Dim VV As VYSKY_HLBKY_VYSLEDOK

        VV = VYSKY_A_HLBKY_VYPOCET(VH)


        If VV.POCET_CELYCH_ZABEROV = 0 And VV.ZVYSOK_DELENIA <> 0 Then


            ReDim Preserve CV(0)

            CV(0).BEZPECNY_Z_ZAREZANIA = VH.START_Z + VH.Z_DO_ZABERU

            CV(0).START_Z = VH.START_Z
            CV(0).CIEL_Z = VH.CIELOVA_Z

            CIELOVE_PROFILY_A_POLOMERY = CV
            Exit Function

        End If

        If VV.POCET_CELYCH_ZABEROV <> 0 Then

            ' Unlike CIELOVE_PARAMETRE_Z, this keeps one element at index 0 with default zero
            ' fields, so the pass records start at index 1.
            ReDim Preserve CV(0)

            For i = 1 To VV.POCET_CELYCH_ZABEROV

                ReDim Preserve CV(CV.Length - 1 + 1)

                CV(CV.Length - 1).BEZPECNY_Z_ZAREZANIA = VH.START_Z - VH.UBYTOK_NA_ZABER * (i - 1) + VH.Z_DO_ZABERU

                CV(CV.Length - 1).START_Z = VH.START_Z - VH.UBYTOK_NA_ZABER * (i - 1)


                CV(CV.Length - 1).CIEL_Z = VH.START_Z - VH.UBYTOK_NA_ZABER * (i)

            Next

            If VV.ZVYSOK_DELENIA <> 0 Then

                ReDim Preserve CV(CV.Length - 1 + 1)

                CV(CV.Length - 1).BEZPECNY_Z_ZAREZANIA = CV(CV.Length - 1 - 1).CIEL_Z + VH.Z_DO_ZABERU
                CV(CV.Length - 1).START_Z = CV(CV.Length - 1 - 1).CIEL_Z
                CV(CV.Length - 1).CIEL_Z = VH.CIELOVA_Z

            End If
            CIELOVE_PROFILY_A_POLOMERY = CV
            Exit Function

        End If
        CIELOVE_PROFILY_A_POLOMERY = CV

    End Function

    ''' <summary>
    ''' For every input profile returns an oriented, optionally extended copy carrying the wave
    ''' contour in POLE_OBJEKTOV_OSTAVAJUCICH1, the Z pass schedule in VYSKY_Z, and spiral entries
    ''' on the contour's first element when requested.
    ''' </summary>
    Public Function DRAZKA_WAVE(ByVal P() As UNIVERZALNY_PROFIL_STR,
                          ByVal PRIEMER_NASTROJA As Double, ByVal SMER As Boolean, ByVal PREDLZENIE_START As Double, ByVal PREDLZENIE_KONIEC As Double, ByVal VYSKY_A_HLBKY As VYSKY_HLBKY, ByVal ZABER_AP As Double, ByVal SIRKA_DRAZKY As Double, ByVal SUSLEDNE As Boolean, ByVal POLOMER_VYBEHU As Double, ByVal MEDZIZABER As Boolean, NA_ZACIATKU_ZAREZAT_PO_SPIRALE As Boolean, ByVal ZABER_AP_SPIRALA As Double, ByVal ZABER_Z_SPIRALA As Double, ByVal PERCENTO_POLOMERU_NASTROJA_PRE_ZAREZANIE As Double, ByVal PRIDAVOK_XY As Double, ByVal POSUV As Double, ByVal POSUV_RYCHLEHO_PREJAZDU As Double, ByVal POLOMER_NABEHU As Double) As UNIVERZALNY_PROFIL_STR()

        ' Works with the groove width reduced by the XY allowance, e.g. width 10 and allowance 0.5
        ' give 9.5.
        SIRKA_DRAZKY = SIRKA_DRAZKY - PRIDAVOK_XY


        Dim CV(-1) As UNIVERZALNY_PROFIL_STR

        Dim BIX(-1) As BOD_A_INDEX                  'BOD NA PROFILE A INDEX BODU NA PRVKU PROFILU
        Dim CPZ(-1) As CIELOVE_PARAMETRE_Z_STR
        Dim KOPIA_NABERY() As Double

        Dim O_WAVE() As OBJEKT_WAVE_STR
        Dim O_KONTURA() As OBJEKTY_PROFILU
        Dim PWAVE As PARAMETRE_OBJEKTU_WAVE_SRT
        Dim POCET_WAVE As Integer
        Dim PRI() As PRIAMKA_A_INDEX
        Dim ROZDIEL_DRAZKY As Double
        Dim SMER_HOD_RUC As Boolean
        Dim MERANIE_MEDZIZABER() As Double
        Dim ZAR_SPIR As ZAREZANIE_SPIRALA_A_ROZIDENIE_STR()

        For i = 0 To P.Length - 1

            ' Exactly one entry is appended per input profile, so later CV(i) and CV(CV.Length -
            ' 1) refer to the same copy.
            ReDim Preserve CV(CV.Length - 1 + 1)


            ' SMER False reverses the profile direction while keeping its normals; both paths work
            ' on a copy, leaving P unchanged.
            If SMER = True Then
                CV(CV.Length - 1) = KOPIA_PROFILU(P(i))
            End If

            If SMER = False Then
                CV(CV.Length - 1) = KOPIA_PROFILU(PREVRAT_PROFIL_PONECHAJ_NORMALY(P(i)))
            End If

            If P(i).POLE_OBJEKTOV(0).START_P_USED = True Then

            End If
            ' Profiles whose first element has START_P_USED False are lengthened at both ends by
            ' the given extensions.
            If P(i).POLE_OBJEKTOV(0).START_P_USED = False Then
                CV(CV.Length - 1) = PREDLZ_PROFIL_NA_ZACIATKU_A_KONCI(KOPIA_PROFILU(CV(CV.Length - 1)), PREDLZENIE_START, PREDLZENIE_KONIEC)
            End If

            Dim CELA_DLZKA As Double

            CELA_DLZKA = DLZKA_PROFILU(CV(CV.Length - 1))

            ' Stations sit at 0, ZABER_AP, 2*ZABER_AP and so on; e.g. length 10 and ZABER_AP 3
            ' give Fix(3.33) = 3 and stations 0, 3, 6, 9.
            POCET_WAVE = Fix(CELA_DLZKA / ZABER_AP)
            ReDim KOPIA_NABERY(POCET_WAVE)


            'ZISTIT POMEROVY ROZDIEL SUSEDNYCH SUCASTI DRAZKY ABY SI UROBILI SIRKU
            ReDim MERANIE_MEDZIZABER(CV(CV.Length - 1).POLE_OBJEKTOV.Length - 1)


            ' Accumulates element lengths (line or arc) so MERANIE_MEDZIZABER(j) is the distance
            ' along the profile to the end of element j.
            If MEDZIZABER = True Then

                Dim LDF As Double
                LDF = 0
                For j = 0 To MERANIE_MEDZIZABER.Length - 1

                    Dim LF As Double
                    LF = 0
                    If CV(CV.Length - 1).POLE_OBJEKTOV(j).JE_L = True Then

                        LF = DLZKA_USECKY(CV(CV.Length - 1).POLE_OBJEKTOV(j).START_P, CV(CV.Length - 1).POLE_OBJEKTOV(j).END_P)

                    End If
                    If CV(CV.Length - 1).POLE_OBJEKTOV(j).JE_K = True Then

                        LF = DLZKA_OBLUKU(CV(CV.Length - 1).POLE_OBJEKTOV(j).K)
                    End If

                    LDF = LDF + LF
                    MERANIE_MEDZIZABER(j) = LDF

                Next
            End If


            For j = 0 To KOPIA_NABERY.Length - 1
                KOPIA_NABERY(j) = j * ZABER_AP

            Next

            If MEDZIZABER = True Then

                For j = 0 To MERANIE_MEDZIZABER.Length - 1
                    ReDim Preserve KOPIA_NABERY(KOPIA_NABERY.Length - 1 + 1)
                    ' Adds a station 0.02 before each element end so every element boundary gets a
                    ' wave; the message appears when such a station is not past the profile start.
                    KOPIA_NABERY(KOPIA_NABERY.Length - 1) = MERANIE_MEDZIZABER(j) - 0.02

                    If KOPIA_NABERY(KOPIA_NABERY.Length - 1) <= 0 Then
                        MsgBox("AAAA")
                    End If


                Next

                ' Sorting merges the extra stations into the regular ones so the waves follow
                ' profile order.
                Array.Sort(KOPIA_NABERY)

            End If

            ReDim BIX(KOPIA_NABERY.Length - 1)

            ' Turns each station distance into a profile point plus the index of the element it
            ' falls on, which the segment loop below matches against.
            For j = 0 To BIX.Length - 1
                BIX(j).POINT = BOD_NA_PROFILE(CV(CV.Length - 1), KOPIA_NABERY(j)).P

                BIX(j).INDEX_V_POLY_BODOV = BOD_NA_PROFILE(CV(CV.Length - 1), KOPIA_NABERY(j)).INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD

            Next


            ' Without the extra element-end stations, the profile's end point is appended as a
            ' last station on the last element.
            If MEDZIZABER = False Then

                ReDim Preserve BIX(BIX.Length - 1 + 1)
                BIX(BIX.Length - 1).POINT = CV(CV.Length - 1).POLE_OBJEKTOV(CV(CV.Length - 1).POLE_OBJEKTOV.Length - 1).END_P
                BIX(BIX.Length - 1).INDEX_V_POLY_BODOV = CV(CV.Length - 1).POLE_OBJEKTOV.Length - 1

            End If

            'PRIAMKY

            ROZDIEL_DRAZKY = SIRKA_DRAZKY / 2 - PRIEMER_NASTROJA / 2

            ' ROZDIEL_DRAZKY is how far the tool centre can move off the centreline on each side,
            ' e.g. width 9.5 and tool 6 give 4.75 - 3 = 1.75; it becomes the length of each wave's
            ' base segment.
            ReDim PRI(-1)
            Dim BPS As B
            Dim UHOL As Double

            ' Walks elements in order and, within each, the stations in BIX order, so segments
            ' come out in profile order with one segment per station.
            For j = 0 To CV(CV.Length - 1).POLE_OBJEKTOV.Length - 1

                'LLLLLLLLLLLLLLLLLLLLLLLLLLLLLL
                If CV(CV.Length - 1).POLE_OBJEKTOV(j).JE_L = True Then

                    For k = 0 To BIX.Length - 1

                        If j = BIX(k).INDEX_V_POLY_BODOV Then

                            ReDim Preserve PRI(PRI.Length - 1 + 1)

                            If j = 0 And k = 0 Then

                                ' On a straight element the segment runs from the station in the
                                ' element's start-to-end direction.
                                UHOL = uhol_vektora_v_rovine360(CV(CV.Length - 1).POLE_OBJEKTOV(j).START_P, CV(CV.Length - 1).POLE_OBJEKTOV(j).END_P)
                                BPS = BOD_V_ROVINE(BIX(k).POINT, ROZDIEL_DRAZKY, UHOL)
                                PRI(PRI.Length - 1).PRIAMKA = PRIAMKA_Z_DVOCH_BODOV(BIX(k).POINT, BPS)
                                PRI(PRI.Length - 1).INDEX_V_POLY_USECIEK = j

                            Else

                                UHOL = uhol_vektora_v_rovine360(CV(CV.Length - 1).POLE_OBJEKTOV(j).START_P, CV(CV.Length - 1).POLE_OBJEKTOV(j).END_P)
                                BPS = BOD_V_ROVINE(BIX(k).POINT, ROZDIEL_DRAZKY, UHOL)
                                PRI(PRI.Length - 1).PRIAMKA = PRIAMKA_Z_DVOCH_BODOV(BIX(k).POINT, BPS)

                                PRI(PRI.Length - 1).INDEX_V_POLY_USECIEK = j
                            End If

                        End If
                    Next

                End If

                If CV(CV.Length - 1).POLE_OBJEKTOV(j).JE_K = True Then


                    'KKKKKKKKKKKKKKKKKKKKKKKKKKKKKKKKKKKK
                    For k = 0 To BIX.Length - 1

                        If j = BIX(k).INDEX_V_POLY_BODOV Then

                            ReDim Preserve PRI(PRI.Length - 1 + 1)
                            SMER_HOD_RUC = INTERPOLACIA_SMER_HOD_RUC(CV(CV.Length - 1).POLE_OBJEKTOV(j).K, CV(CV.Length - 1).POLE_OBJEKTOV(j).START_P, CV(CV.Length - 1).POLE_OBJEKTOV(j).END_P).V_SMERE_HOD_RUC
                            Dim ALFA As Double
                            ' ALFA is the direction from the arc centre to the station, i.e. the
                            ' radial direction there.
                            ALFA = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(CV(CV.Length - 1).POLE_OBJEKTOV(j).K), BIX(k).POINT)

                            If j = 0 And k = 0 Then

                                ' ALFA - 90 for clockwise arcs and ALFA + 90 otherwise are both
                                ' perpendicular to the radius, giving a segment along the arc
                                ' tangent in the direction of travel.
                                If SMER_HOD_RUC = True Then

                                    PRI(PRI.Length - 1).PRIAMKA.X1 = BIX(k).POINT.X
                                    PRI(PRI.Length - 1).PRIAMKA.Y1 = BIX(k).POINT.Y
                                    PRI(PRI.Length - 1).PRIAMKA.X2 = BIX(k).POINT.X + COS_ALFA_ZMENENY(ALFA - 90, ROZDIEL_DRAZKY)
                                    PRI(PRI.Length - 1).PRIAMKA.Y2 = BIX(k).POINT.Y + SIN_ALFA_ZMENENY(ALFA - 90, ROZDIEL_DRAZKY)
                                    PRI(PRI.Length - 1).INDEX_V_POLY_USECIEK = j
                                End If
                                If SMER_HOD_RUC = False Then

                                    PRI(PRI.Length - 1).PRIAMKA.X1 = BIX(k).POINT.X
                                    PRI(PRI.Length - 1).PRIAMKA.Y1 = BIX(k).POINT.Y
                                    PRI(PRI.Length - 1).PRIAMKA.X2 = BIX(k).POINT.X + COS_ALFA_ZMENENY(ALFA + 90, ROZDIEL_DRAZKY)
                                    PRI(PRI.Length - 1).PRIAMKA.Y2 = BIX(k).POINT.Y + SIN_ALFA_ZMENENY(ALFA + 90, ROZDIEL_DRAZKY)
                                    PRI(PRI.Length - 1).INDEX_V_POLY_USECIEK = j
                                End If

                            Else

                                If SMER_HOD_RUC = True Then

                                    PRI(PRI.Length - 1).PRIAMKA.X1 = BIX(k).POINT.X
                                    PRI(PRI.Length - 1).PRIAMKA.Y1 = BIX(k).POINT.Y
                                    PRI(PRI.Length - 1).PRIAMKA.X2 = BIX(k).POINT.X + COS_ALFA_ZMENENY(ALFA - 90, ROZDIEL_DRAZKY)
                                    PRI(PRI.Length - 1).PRIAMKA.Y2 = BIX(k).POINT.Y + SIN_ALFA_ZMENENY(ALFA - 90, ROZDIEL_DRAZKY)
                                    PRI(PRI.Length - 1).INDEX_V_POLY_USECIEK = j
                                End If
                                If SMER_HOD_RUC = False Then

                                    PRI(PRI.Length - 1).PRIAMKA.X1 = BIX(k).POINT.X
                                    PRI(PRI.Length - 1).PRIAMKA.Y1 = BIX(k).POINT.Y
                                    PRI(PRI.Length - 1).PRIAMKA.X2 = BIX(k).POINT.X + COS_ALFA_ZMENENY(ALFA + 90, ROZDIEL_DRAZKY)
                                    PRI(PRI.Length - 1).PRIAMKA.Y2 = BIX(k).POINT.Y + SIN_ALFA_ZMENENY(ALFA + 90, ROZDIEL_DRAZKY)
                                    PRI(PRI.Length - 1).INDEX_V_POLY_USECIEK = j
                                End If
                            End If

                        End If
                    Next

                End If



            Next
            ' ZABER_PO_X is simply the negation of SUSLEDNE and sets the rotation direction of
            ' both the waves and the spiral entries.
            Dim ZABER_PO_X As Boolean
            ZABER_PO_X = False
            If SUSLEDNE = True Then

                ZABER_PO_X = False
            Else
                ZABER_PO_X = True

            End If
            ' Recomputed for every profile from the same input, so every profile gets the same Z
            ' schedule.
            CPZ = CIELOVE_PARAMETRE_Z(VYSKY_A_HLBKY)

            Dim PZARSP As PARAMETRE_ZAREZAT_A_ROZIST_PO_SPIRALE
            ReDim ZAR_SPIR(-1)

            ' One spiral entry is planned per Z pass, each descending from that pass's START_Z to
            ' its CIEL_Z in steps of ZABER_Z_SPIRALA.
            If NA_ZACIATKU_ZAREZAT_PO_SPIRALE = True Then


                For z = 0 To CPZ.Length - 1

                    PZARSP.VH.PREJAZD = VYSKY_A_HLBKY.PREJAZD
                    PZARSP.VH.START_Z = CPZ(z).START_Z
                    PZARSP.VH.CIELOVA_Z = CPZ(z).CIEL_Z
                    PZARSP.VH.UBYTOK_NA_ZABER = ZABER_Z_SPIRALA
                    PZARSP.VH.Z_DO_ZABERU = VYSKY_A_HLBKY.Z_DO_ZABERU
                    PZARSP.OPZ.D_NASTROJ = PRIEMER_NASTROJA
                    PZARSP.OPZ.PERCENTO_POLOMERU_FR_PRE_ZAREZANIE = PERCENTO_POLOMERU_NASTROJA_PRE_ZAREZANIE
                    PZARSP.OPZ.ROZSTEC_ROZCHADZANIA = ZABER_AP_SPIRALA
                    ' Segment count, start angle and wall run-out are fixed values here, not taken
                    ' from the parameters.
                    PZARSP.OPZ.SEGMENTOV_NA_OBEH = 5
                    PZARSP.OPZ.SMER_HOD_RUC = ZABER_PO_X
                    PZARSP.OPZ.VELKY_PRIEMER_OTVORU = SIRKA_DRAZKY
                    ' Every spiral is centred on the start point of the profile copy's first
                    ' element.
                    PZARSP.OPZ.ST_P = CV(i).POLE_OBJEKTOV(0).START_P

                    PZARSP.OPZ.START_UHOL = 45
                    PZARSP.OPZ.VYBEH_NA_KONCI_OD_STENY = 0.2

                    ReDim Preserve ZAR_SPIR(ZAR_SPIR.Length - 1 + 1)
                    ZAR_SPIR(ZAR_SPIR.Length - 1) = ZAREZAT_PO_SPIRALE_A_ROZIST(PZARSP)

                Next

            End If

            PWAVE.SIRKA_DRAZKY = SIRKA_DRAZKY
            PWAVE.SMER_HOD_RUC = ZABER_PO_X
            PWAVE.PRIEMER_NASTROJA = PRIEMER_NASTROJA

            ' Lead-in and lead-out are always enabled and smooth, with the given radii.
            PWAVE.NABEH_ZAP = True
            PWAVE.NABEH_PLYNULO = True
            PWAVE.NABEH_PARAMETER1 = POLOMER_NABEHU

            PWAVE.VYBEH_ZAP = True
            PWAVE.VYBEH_PLYNULO = True
            PWAVE.VYBEH_PARAMETER1 = POLOMER_VYBEHU

            PWAVE.ZO_STREDU_NA_ZACIATOK = False
            PWAVE.Z_KONCA_DO_STREDU = False

            ReDim O_WAVE(-1)
            ' One wave object per tangent segment, in the same order as PRI.
            For j = 0 To PRI.Length - 1

                ReDim Preserve O_WAVE(O_WAVE.Length - 1 + 1)

                O_WAVE(O_WAVE.Length - 1) = OBJEKT_WAVE(PRI(j).PRIAMKA, PWAVE)

            Next

            ReDim O_KONTURA(-1)

            'PRVKY O_WAVE

            For j = 0 To O_WAVE.Length - 1


                ' Wave elements are copied into the contour with the cutting feed POSUV.
                For k = 0 To O_WAVE(j).POLE_OBJEKTOV.Length - 1

                    ReDim Preserve O_KONTURA(O_KONTURA.Length - 1 + 1)

                    O_KONTURA(O_KONTURA.Length - 1) = O_WAVE(j).POLE_OBJEKTOV(k)

                    O_KONTURA(O_KONTURA.Length - 1).POSUV = POSUV

                Next

                'PRIAMKY MEDZI O_WAVE

                If j = O_WAVE.Length - 1 Then

                Else

                    ' Between consecutive waves a straight link from the last contour end to the
                    ' next wave's start is inserted with the rapid feed; the last wave gets no
                    ' link.
                    Dim PS As USECKA
                    PS = PRIAMKA_Z_DVOCH_BODOV(O_KONTURA(O_KONTURA.Length - 1).END_P, O_WAVE(j + 1).POLE_OBJEKTOV(0).START_P)
                    PS.FARBA = Color.Black

                    ReDim Preserve O_KONTURA(O_KONTURA.Length - 1 + 1)


                    O_KONTURA(O_KONTURA.Length - 1).JE_L = True
                    O_KONTURA(O_KONTURA.Length - 1).JE_K = False
                    O_KONTURA(O_KONTURA.Length - 1).START_P = PARAMETER_L_X1Y1(PS)
                    O_KONTURA(O_KONTURA.Length - 1).END_P = PARAMETER_L_X2Y2(PS)
                    O_KONTURA(O_KONTURA.Length - 1).L = PS
                    O_KONTURA(O_KONTURA.Length - 1).POSUV = POSUV_RYCHLEHO_PREJAZDU

                End If


            Next


            ' Assigning the contour here means ZAREZANIA_WAVE below is set on its first element.
            CV(i).POLE_OBJEKTOV_OSTAVAJUCICH1 = O_KONTURA

            If NA_ZACIATKU_ZAREZAT_PO_SPIRALE = True Then

                CV(i).POLE_OBJEKTOV_OSTAVAJUCICH1(0).ZAREZANIA_WAVE = ZAR_SPIR
            Else

                ' Without spiral entry the first contour element gets an empty spiral array rather
                ' than keeping any earlier value.
                ReDim Preserve CV(i).POLE_OBJEKTOV_OSTAVAJUCICH1(0).ZAREZANIA_WAVE(-1)

            End If


            ' The same CPZ array object is attached to every profile copy.
            CV(i).VYSKY_Z = CPZ

        Next

        DRAZKA_WAVE = CV

    End Function


    ''' <summary>
    ''' Returns a full circle centred on P: start angle 0 and sweep 360, with style, colour and
    ''' thickness taken from CIARA.
    ''' </summary>
    Public Function KRUZNICA_360_STUPNOV_V_BODE(ByVal P As B, ByVal POLOMER As Double, ByVal CIARA As TYP_CIARY) As KRUH

        KRUZNICA_360_STUPNOV_V_BODE.nazov = "K360_IN_P"
        KRUZNICA_360_STUPNOV_V_BODE.Polomer = POLOMER
        KRUZNICA_360_STUPNOV_V_BODE.typ_ciary = CIARA.STYL
        KRUZNICA_360_STUPNOV_V_BODE.farba_ciary = CIARA.FARBA
        KRUZNICA_360_STUPNOV_V_BODE.hrubka_ciary = CIARA.HRUBKA
        KRUZNICA_360_STUPNOV_V_BODE.START_UHOL = 0
        KRUZNICA_360_STUPNOV_V_BODE.rozstupovy_uhol = 360
        KRUZNICA_360_STUPNOV_V_BODE.X = P.X
        KRUZNICA_360_STUPNOV_V_BODE.Y = P.Y

    End Function
End Class
