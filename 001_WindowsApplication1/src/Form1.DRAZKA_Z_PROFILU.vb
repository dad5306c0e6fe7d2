' Produces, for each input profile, a processed copy that may be reversed and extended at both
' ends, plus one or two extra object lists (POLE_OBJEKTOV_OSTAVAJUCICH1 and
' POLE_OBJEKTOV_OSTAVAJUCICH2) that depend on the PREVEDENIE mode and on how the total depth
' divides into passes. DRAZKA_Z_PROFILU drives the work. It calls
' PREDLZ_PROFIL_NA_ZACIATKU_A_KONCI for the end extensions, PARNE_NEPARNE for the pass-count
' parity, and SPOJ_OBJEKTY_PROFILOV and EXTRAHUJ_OBJEKTY_PROFILU_Z_UNIVERZALNEHO_PROFILU to
' flatten and concatenate line and arc objects. Extension runs before any splitting, so every
' split length is measured on the already extended profile.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "OPERACIE S PROFILMI"

    ''' <summary>
    ''' Returns one processed profile per input profile, but only when PREVEDENIE is 0 to 4.
    ''' PREVEDENIE does not change inside the loop, so any other value yields an empty array. Modes
    ''' 0, 3 and 4 are handled identically; modes 1 and 2 also read VYSKY_A_HLBKY to work out a
    ''' partial-length pass.
    ''' </summary>
    Function DRAZKA_Z_PROFILU(ByVal P() As UNIVERZALNY_PROFIL_STR, ByVal PRIEMER_NASTROJA As Double, ByVal PREVEDENIE As Integer, ByVal SMER As Boolean, ByVal PREDLZENIE_START As Double, ByVal PREDLZENIE_KONIEC As Double, ByVal VYSKY_A_HLBKY As VYSKY_HLBKY) As UNIVERZALNY_PROFIL_STR()
        ' Starts empty (upper bound -1) and grows by one slot per accepted profile, so index
        ' Length - 1 is always the profile being built in the current iteration.
        Dim DRAZKA(-1) As UNIVERZALNY_PROFIL_STR

        For i = 0 To P.Length - 1
            If PREVEDENIE = 0 Or PREVEDENIE = 1 Or PREVEDENIE = 2 Or PREVEDENIE = 3 Or PREVEDENIE = 4 Then

                ' ReDim Preserve to Length - 1 + 1 enlarges the array by exactly one element and
                ' keeps the earlier results.
                ReDim Preserve DRAZKA(DRAZKA.Length - 1 + 1)
                DRAZKA(DRAZKA.Length - 1) = KOPIA_PROFILU(P(i))

                If SMER = True Then
                    'nechaj kopiu ako ju bolo 
                End If

                If SMER = False Then
                    ' With SMER False the copy is reversed before the extension step, so
                    ' PREDLZENIE_START is applied to the reversed profile's start.
                    DRAZKA(DRAZKA.Length - 1) = KOPIA_PROFILU(PREVRAT_PROFIL_PONECHAJ_NORMALY(DRAZKA(DRAZKA.Length - 1)))
                End If

                If P(i).POLE_OBJEKTOV(0).START_P_USED = True Then
                    'nechaj kopiu ako ju bolo 
                End If

                ' The test reads the first object of the original P(i), not the possibly reversed
                ' copy, so every input profile must have at least one object. Only profiles whose
                ' first object has START_P_USED False get extended.
                If P(i).POLE_OBJEKTOV(0).START_P_USED = False Then
                    DRAZKA(DRAZKA.Length - 1) = PREDLZ_PROFIL_NA_ZACIATKU_A_KONCI(DRAZKA(DRAZKA.Length - 1), PREDLZENIE_START, PREDLZENIE_KONIEC)
                End If

                ' For modes 0, 3 and 4 the first remaining list is just the reversed objects of
                ' the extended profile; the profile's own POLE_OBJEKTOV keeps its direction.
                If PREVEDENIE = 0 Or PREVEDENIE = 3 Or PREVEDENIE = 4 Then
                    Dim PREVRATENY_PROFIL As UNIVERZALNY_PROFIL_STR = PREVRAT_PROFIL_PONECHAJ_NORMALY(DRAZKA(DRAZKA.Length - 1))
                    DRAZKA(DRAZKA.Length - 1).POLE_OBJEKTOV_OSTAVAJUCICH1 = EXTRAHUJ_OBJEKTY_PROFILU_Z_UNIVERZALNEHO_PROFILU(PREVRATENY_PROFIL)
                End If

                If PREVEDENIE = 1 Then
                    'DRAZKA NA HLBKU
                    Dim PREVRATENE As UNIVERZALNY_PROFIL_STR

                    Dim DLZKA_PROFI1 As Double = DLZKA_PROFILU(DRAZKA(DRAZKA.Length - 1))

                    Dim ZACIATOK_PROFILU = VYSKY_A_HLBKY.START_Z
                    Dim CELKOVA_Z = VYSKY_A_HLBKY.CIELOVA_Z
                    Dim UBYTOK = VYSKY_A_HLBKY.UBYTOK_NA_ZABER
                    ' The depth to cut is START_Z minus CIELOVA_Z, e.g. start 0 and target -7 give
                    ' 7.
                    Dim POTREBNA_HLBKA_Z = ZACIATOK_PROFILU + (CELKOVA_Z * -1)
                    Dim ZOSTATOK_PO_DELENI_NASTROJ_Z = ZVYSOK_PO_DELENI(POTREBNA_HLBKA_Z, UBYTOK)

                    Dim DLZKA_PROFILU01 As Double = DLZKA_PROFI1 / 100
                    Dim ZABER01 As Double = UBYTOK / 100
                    Dim POCET_ZABEROV01 As Double = ZOSTATOK_PO_DELENI_NASTROJ_Z / ZABER01
                    ' The /100 factors cancel, so POTREBNA_DLZKA_PROFILU = profile length *
                    ' remainder / UBYTOK. Example: length 50, UBYTOK 2 and remainder 1 give 0.5 *
                    ' (1 / 0.02) = 25, half the profile.
                    Dim POTREBNA_DLZKA_PROFILU As Double = DLZKA_PROFILU01 * POCET_ZABEROV01

                    ' A zero remainder leaves POLE_OBJEKTOV_OSTAVAJUCICH1 as it came from the
                    ' copy; no partial pass is built.
                    If ZOSTATOK_PO_DELENI_NASTROJ_Z = 0 Then
                        'nerob nasledovne =
                        'VYPOCITAJ ZOSTATOK = ak je 0 tak pusti dlzku proftilu nerež na pozadi 
                    Else
                        ' BOD_NA_PROFILE splits the profile at POTREBNA_DLZKA_PROFILU.
                        ' UPRAVENY_PROFIL_OD_ZACIATKU is the part before that point and
                        ' UPRAVENY_PROFIL_OD_BODU_DO_KONCA the part after it; despite its name,
                        ' PREVRATENE holds the leading part, not a reversed one.
                        PREVRATENE = BOD_NA_PROFILE(DRAZKA(DRAZKA.Length - 1), POTREBNA_DLZKA_PROFILU).UPRAVENY_PROFIL_OD_ZACIATKU
                        Dim PREVRATENE2 As UNIVERZALNY_PROFIL_STR = BOD_NA_PROFILE(DRAZKA(DRAZKA.Length - 1), POTREBNA_DLZKA_PROFILU).UPRAVENY_PROFIL_OD_BODU_DO_KONCA

                        Dim POINTER00 As B = BOD_NA_PROFILE(DRAZKA(DRAZKA.Length - 1), POTREBNA_DLZKA_PROFILU).P

                        Dim POINTER_1 As UNIVERZALNY_PROFIL_STR = PREVRATENE

                        ' UBOUND1 keeps the old length so the loop fills only the new slots; ReDim
                        ' Preserve to Length - 1 + n grows the array by n, and fg walks the source
                        ' from index 0.
                        Dim UBOUND1 As Integer
                        UBOUND1 = POINTER_1.POLE_OBJEKTOV.Length
                        ReDim Preserve POINTER_1.POLE_OBJEKTOV(POINTER_1.POLE_OBJEKTOV.Length - 1 + PREVRATENE2.POLE_OBJEKTOV.Length)
                        Dim fg As Integer = -1
                        For g2 As Integer = UBOUND1 To POINTER_1.POLE_OBJEKTOV.Length - 1
                            fg = fg + 1
                            POINTER_1.POLE_OBJEKTOV(g2) = PREVRATENE2.POLE_OBJEKTOV(fg)
                        Next

                        ' A second append adds PREVRATENE's objects again, giving leading part,
                        ' trailing part, then leading part. Since POINTER_1 was assigned from
                        ' PREVRATENE, whether PREVRATENE.POLE_OBJEKTOV here is the grown array
                        ' depends on whether UNIVERZALNY_PROFIL_STR is a reference type or a
                        ' structure.
                        Dim UBOUND2 As Integer
                        UBOUND2 = POINTER_1.POLE_OBJEKTOV.Length
                        ReDim Preserve POINTER_1.POLE_OBJEKTOV(POINTER_1.POLE_OBJEKTOV.Length - 1 + PREVRATENE.POLE_OBJEKTOV.Length)
                        Dim fg2 As Integer = -1
                        For g2 As Integer = UBOUND2 To POINTER_1.POLE_OBJEKTOV.Length - 1
                            fg2 = fg2 + 1
                            POINTER_1.POLE_OBJEKTOV(g2) = PREVRATENE.POLE_OBJEKTOV(fg2)
                        Next


                        ' Only the concatenated object array is kept on the current profile.
                        DRAZKA(DRAZKA.Length - 1).POLE_OBJEKTOV_OSTAVAJUCICH1 = POINTER_1.POLE_OBJEKTOV
                    End If

                End If

                If PREVEDENIE = 2 Then
                    'drazka na hlbku s kolonkou
                    Dim DLZKA_PROFI1 As Double = DLZKA_PROFILU(DRAZKA(DRAZKA.Length - 1))

                    ' Mode 2 stores the reversed objects in POLE_OBJEKTOV_OSTAVAJUCICH1 before
                    ' anything else. The odd-count branch below splits that list, and the
                    ' even-count branch appends it.
                    Dim PREVRATENE As UNIVERZALNY_PROFIL_STR = PREVRAT_PROFIL_PONECHAJ_NORMALY(DRAZKA(DRAZKA.Length - 1))

                    DRAZKA(DRAZKA.Length - 1).POLE_OBJEKTOV_OSTAVAJUCICH1 = EXTRAHUJ_OBJEKTY_PROFILU_Z_UNIVERZALNEHO_PROFILU(PREVRATENE)

                    Dim ZACIATOK_PROFILU = VYSKY_A_HLBKY.START_Z
                    Dim CELKOVA_Z = VYSKY_A_HLBKY.CIELOVA_Z
                    Dim UBYTOK = VYSKY_A_HLBKY.UBYTOK_NA_ZABER
                    Dim POTREBNA_HLBKA_Z = ZACIATOK_PROFILU + (CELKOVA_Z * -1)
                    Dim ZOSTATOK_PO_DELENI_NASTROJ_Z = ZVYSOK_PO_DELENI(POTREBNA_HLBKA_Z, UBYTOK)
                    ' Math.Truncate drops the fraction, e.g. depth 7 with UBYTOK 2 gives 3 full
                    ' passes. The parity of this count chooses which direction the partial pass is
                    ' cut from.
                    Dim POCET_ZABEROV As Integer = CInt(Math.Truncate(POTREBNA_HLBKA_Z / UBYTOK))

                    Dim PARNY_POCET_ZABEROV As Boolean = False
                    '---NASTAVENIE ZOSTATKU AK JE KONIEC STLPCA V PARNE ALEBO NEPARNE POCTE-----
                    If PARNE_NEPARNE(POCET_ZABEROV) = True Then PARNY_POCET_ZABEROV = True
                    ' PARNY_POCET_ZABEROV ends up equal to the result of PARNE_NEPARNE; the two
                    ' lines cover both outcomes.
                    If PARNE_NEPARNE(POCET_ZABEROV) = False Then PARNY_POCET_ZABEROV = False
                    '-----------------------------------------------------------------------------
                    Dim DLZKA_PROFILU01 As Double = DLZKA_PROFI1 / 100
                    Dim ZABER01 As Double = UBYTOK / 100
                    Dim POCET_ZABEROV01 As Double = ZOSTATOK_PO_DELENI_NASTROJ_Z / ZABER01
                    ' Same length rule as mode 1: profile length * remainder / UBYTOK.
                    Dim POTREBNA_DLZKA_PROFILU As Double = DLZKA_PROFILU01 * POCET_ZABEROV01

                    If ZOSTATOK_PO_DELENI_NASTROJ_Z = 0 Then
                        'nerob nasledovne =
                        'VYPOCITAJ ZOSTATOK = ak je 0 tak pusti dlzku proftilu nerež na pozadi 
                    End If

                    If ZOSTATOK_PO_DELENI_NASTROJ_Z <> 0 Then

                        ' Even pass count: the forward profile is split at POTREBNA_DLZKA_PROFILU,
                        ' and the result is leading part, trailing part, then the reversed
                        ' objects.
                        If PARNY_POCET_ZABEROV = True Then

                            ' The split works on a KOPIA_PROFILU copy of the current profile, done
                            ' once for each part.
                            Dim VPRAVO1 As OBJEKTY_PROFILU() = EXTRAHUJ_OBJEKTY_PROFILU_Z_UNIVERZALNEHO_PROFILU(
                            BOD_NA_PROFILE(KOPIA_PROFILU(DRAZKA(DRAZKA.Length - 1)), POTREBNA_DLZKA_PROFILU).UPRAVENY_PROFIL_OD_ZACIATKU)

                            Dim VLAVO1 As OBJEKTY_PROFILU() = EXTRAHUJ_OBJEKTY_PROFILU_Z_UNIVERZALNEHO_PROFILU(
                            BOD_NA_PROFILE(KOPIA_PROFILU(DRAZKA(DRAZKA.Length - 1)), POTREBNA_DLZKA_PROFILU).UPRAVENY_PROFIL_OD_BODU_DO_KONCA)

                            ' PROSTRED99 is a SKOPIRUJ_PROFILY copy of the reversed list stored
                            ' above, so POLE_OBJEKTOV_OSTAVAJUCICH1 stays as it was.
                            Dim PROSTRED99 As OBJEKTY_PROFILU() = SKOPIRUJ_PROFILY(DRAZKA(DRAZKA.Length - 1).POLE_OBJEKTOV_OSTAVAJUCICH1)

                            ' SPOJ_OBJEKTY_PROFILOV appends its second argument to a copy of its
                            ' first, so two calls give the three-part order.
                            Dim SPOJENE00 As OBJEKTY_PROFILU() = SPOJ_OBJEKTY_PROFILOV(VPRAVO1, VLAVO1)
                            SPOJENE00 = SPOJ_OBJEKTY_PROFILOV(SPOJENE00, PROSTRED99)

                            DRAZKA(DRAZKA.Length - 1).POLE_OBJEKTOV_OSTAVAJUCICH2 = SKOPIRUJ_PROFILY(SPOJENE00)

                        End If

                        '---NASTAVENIE ZOSTATKU AK JE KONIEC STLPCA V PARNE ALEBO NEPARNE POCTE-----
                        If PARNY_POCET_ZABEROV = False Then

                            ' Odd pass count: the split is done on a profile rebuilt from the
                            ' reversed list, so the length is measured from the other end of the
                            ' contour.
                            Dim VPRAVO1 As OBJEKTY_PROFILU() = EXTRAHUJ_OBJEKTY_PROFILU_Z_UNIVERZALNEHO_PROFILU(
                            BOD_NA_PROFILE(UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV(DRAZKA(DRAZKA.Length - 1).POLE_OBJEKTOV_OSTAVAJUCICH1), POTREBNA_DLZKA_PROFILU).UPRAVENY_PROFIL_OD_ZACIATKU)

                            Dim VLAVO1 As OBJEKTY_PROFILU() = EXTRAHUJ_OBJEKTY_PROFILU_Z_UNIVERZALNEHO_PROFILU(
                            BOD_NA_PROFILE(UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV(DRAZKA(DRAZKA.Length - 1).POLE_OBJEKTOV_OSTAVAJUCICH1), POTREBNA_DLZKA_PROFILU).UPRAVENY_PROFIL_OD_BODU_DO_KONCA)

                            ' The forward objects of the current profile close the list, mirroring
                            ' the even case where the reversed list comes last.
                            Dim PROSTRED00 As OBJEKTY_PROFILU() = EXTRAHUJ_OBJEKTY_PROFILU_Z_UNIVERZALNEHO_PROFILU(DRAZKA(DRAZKA.Length - 1))
                            Dim SPOJENE00 As OBJEKTY_PROFILU() = SPOJ_OBJEKTY_PROFILOV(VPRAVO1, VLAVO1)
                            SPOJENE00 = SPOJ_OBJEKTY_PROFILOV(SPOJENE00, PROSTRED00)

                            ' POLE_OBJEKTOV_OSTAVAJUCICH2 gets the joined list, and
                            ' POLE_OBJEKTOV_OSTAVAJUCICH1 still holds the plain reversed objects.
                            DRAZKA(DRAZKA.Length - 1).POLE_OBJEKTOV_OSTAVAJUCICH2 = SKOPIRUJ_PROFILY(SPOJENE00)

                        End If

                    End If

                End If

            End If
        Next
        Return DRAZKA

    End Function


    ''' <summary>
    ''' Extends only the first and last objects of a profile; interior objects are left untouched.
    ''' An empty POLE_OBJEKTOV gives Length - 1 = -1, which matches neither branch, so P is returned
    ''' unchanged. Each extension is applied only when the helper reports LEGITIMITA_PREDLZENIA
    ''' True; otherwise that end stays as it was.
    ''' </summary>
    Function PREDLZ_PROFIL_NA_ZACIATKU_A_KONCI(ByVal P As UNIVERZALNY_PROFIL_STR, ByVal PREDLZENIE_NA_ZACIATKU As Double, ByVal PREDLZENIE_NA_KONCI As Double) As UNIVERZALNY_PROFIL_STR

        ' Single object: both extensions act on the same object, the start first and then the end,
        ' and the end step anchors on the START_P just written.
        If P.POLE_OBJEKTOV.Length - 1 = 0 Then
            '#PREDLZENIE##PRIAMKY 1 ######################################################################
            If P.POLE_OBJEKTOV(0).JE_L = True Then

                Dim PRIAMKA_START_P As B
                ' To lengthen the start, the current END_P is the fixed point passed to
                ' PREDLZ_PRIAMKU_OD_BODU.
                PRIAMKA_START_P = P.POLE_OBJEKTOV(0).END_P
                Dim PREDLZENA As PREDLZENA_PRIAMKA
                PREDLZENA = PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(0).L, PREDLZENIE_NA_ZACIATKU)
                If PREDLZENA.LEGITIMITA_PREDLZENIA = True Then
                    'PREDLZENIE##PRIAMKY 1
                    P.POLE_OBJEKTOV(0).START_P = PARAMETER_L_X2Y2(PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(0).L, PREDLZENIE_NA_ZACIATKU).PREDLZENE_L)
                    P.POLE_OBJEKTOV(0).END_P = PARAMETER_L_X1Y1(PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(0).L, PREDLZENIE_NA_ZACIATKU).PREDLZENE_L)
                    P.POLE_OBJEKTOV(0).L.X1 = P.POLE_OBJEKTOV(0).START_P.X
                    P.POLE_OBJEKTOV(0).L.Y1 = P.POLE_OBJEKTOV(0).START_P.Y
                    P.POLE_OBJEKTOV(0).L.X2 = P.POLE_OBJEKTOV(0).END_P.X
                    P.POLE_OBJEKTOV(0).L.Y2 = P.POLE_OBJEKTOV(0).END_P.Y
                End If
                ' The end is extended the same way, now anchored at START_P, and the extended
                ' X2/Y2 becomes END_P.
                PRIAMKA_START_P = P.POLE_OBJEKTOV(0).START_P
                PREDLZENA = PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(0).L, PREDLZENIE_NA_KONCI)
                If PREDLZENA.LEGITIMITA_PREDLZENIA = True Then
                    'PREDLZENIE##PRIAMKY 1
                    P.POLE_OBJEKTOV(0).END_P = PARAMETER_L_X2Y2(PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(0).L, PREDLZENIE_NA_KONCI).PREDLZENE_L)
                    P.POLE_OBJEKTOV(0).START_P = PARAMETER_L_X1Y1(PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(0).L, PREDLZENIE_NA_KONCI).PREDLZENE_L)
                    P.POLE_OBJEKTOV(0).L.X1 = P.POLE_OBJEKTOV(0).START_P.X
                    P.POLE_OBJEKTOV(0).L.Y1 = P.POLE_OBJEKTOV(0).START_P.Y
                    P.POLE_OBJEKTOV(0).L.X2 = P.POLE_OBJEKTOV(0).END_P.X
                    P.POLE_OBJEKTOV(0).L.Y2 = P.POLE_OBJEKTOV(0).END_P.Y
                End If
            End If
            '#PREDLZENIE##PRIAMKY 1 ######################################################################


            '#PREDLZENIE##KRUZNICE 1 #####################################################################
            If P.POLE_OBJEKTOV(0).JE_K = True Then
                Dim KRUZNICA_START_P As B
                ' The arc's start extension also anchors on END_P.
                KRUZNICA_START_P = P.POLE_OBJEKTOV(0).END_P
                Dim VYSLEDOK_PREDLZENIE_KRUZNICE As PREDLZENA_KRUZNICA
                VYSLEDOK_PREDLZENIE_KRUZNICE = PREDLZIT_KRUZNICU_OD_BODU(KRUZNICA_START_P, P.POLE_OBJEKTOV(0).K, PREDLZENIE_NA_ZACIATKU)
                If VYSLEDOK_PREDLZENIE_KRUZNICE.LEGITIMITA_PREDLZENIA = True Then
                    Dim PREDLZENA_KRUZNICA1 As KRUH

                    PREDLZENA_KRUZNICA1 = PREDLZIT_KRUZNICU_OD_BODU(KRUZNICA_START_P, P.POLE_OBJEKTOV(0).K, PREDLZENIE_NA_ZACIATKU).PREDLZENE_K
                    Dim START_P As B
                    Dim END_P As B
                    ' PARAMETER_C_START_P and PARAMETER_C_END_P return the arc's own endpoints,
                    ' whose order need not match the profile direction.
                    START_P = PARAMETER_C_START_P(PREDLZENA_KRUZNICA1)
                    END_P = PARAMETER_C_END_P(PREDLZENA_KRUZNICA1)

                    '100516 ------------------------------------
                    Dim START_P1 As B
                    Dim END_P1 As B
                    ' The endpoint within 0.001 of the anchor becomes END_P. When the arc's own
                    ' start is the anchor, the pair is swapped. The anchor is expected to coincide
                    ' with one of the two arc endpoints.
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KRUZNICA_START_P, START_P, 0.001) = True Then
                        END_P1 = START_P
                        START_P1 = END_P
                    End If

                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KRUZNICA_START_P, END_P, 0.001) = True Then
                        END_P1 = END_P
                        START_P1 = START_P
                    End If

                    P.POLE_OBJEKTOV(0).K = PREDLZENA_KRUZNICA1

                    P.POLE_OBJEKTOV(0).START_P = START_P1
                    P.POLE_OBJEKTOV(0).END_P = END_P1
                    '-100516 ------------------------------------
                End If

                'Predlz kruznicu na konci
                KRUZNICA_START_P = P.POLE_OBJEKTOV(0).START_P
                ' The end extension anchors on START_P. Here a match with the arc's own start
                ' keeps the arc order and a match with its end swaps it, the mirror of the start
                ' case.
                VYSLEDOK_PREDLZENIE_KRUZNICE = PREDLZIT_KRUZNICU_OD_BODU(KRUZNICA_START_P, P.POLE_OBJEKTOV(0).K, PREDLZENIE_NA_KONCI)
                If VYSLEDOK_PREDLZENIE_KRUZNICE.LEGITIMITA_PREDLZENIA = True Then
                    Dim PREDLZENA_KRUZNICA2 As KRUH

                    PREDLZENA_KRUZNICA2 = PREDLZIT_KRUZNICU_OD_BODU(KRUZNICA_START_P, P.POLE_OBJEKTOV(0).K, PREDLZENIE_NA_KONCI).PREDLZENE_K
                    Dim START_P2 As B
                    Dim END_P2 As B
                    START_P2 = PARAMETER_C_START_P(PREDLZENA_KRUZNICA2)
                    END_P2 = PARAMETER_C_END_P(PREDLZENA_KRUZNICA2)

                    '-100516 ------------------------------------
                    Dim START_P3 As B
                    Dim END_P3 As B
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KRUZNICA_START_P, START_P2, 0.001) = True Then
                        END_P3 = END_P2
                        START_P3 = START_P2
                    End If

                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KRUZNICA_START_P, END_P2, 0.001) = True Then
                        END_P3 = START_P2
                        START_P3 = END_P2
                    End If

                    P.POLE_OBJEKTOV(0).K = PREDLZENA_KRUZNICA2
                    P.POLE_OBJEKTOV(0).START_P = START_P3
                    P.POLE_OBJEKTOV(0).END_P = END_P3
                End If
            End If
            '#PREDLZENIE##KRUZNICE 1 #####################################################################


        End If

        'ak ma dva objekty  ------------------------------------------
        If P.POLE_OBJEKTOV.Length - 1 > 0 Then
            '#PREDLZENIE##PRIAMKY ###########################################################################
            If P.POLE_OBJEKTOV(0).JE_L = True Then

                Dim PRIAMKA_START_P As B

                PRIAMKA_START_P = P.POLE_OBJEKTOV(0).END_P
                Dim PREDLZENA As PREDLZENA_PRIAMKA
                PREDLZENA = PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(0).L, PREDLZENIE_NA_ZACIATKU)

                If PREDLZENA.LEGITIMITA_PREDLZENIA = True Then
                    'PREDLZENIE##PRIAMKY 1
                    P.POLE_OBJEKTOV(0).START_P = PARAMETER_L_X2Y2(PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(0).L, PREDLZENIE_NA_ZACIATKU).PREDLZENE_L)
                    P.POLE_OBJEKTOV(0).END_P = PARAMETER_L_X1Y1(PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(0).L, PREDLZENIE_NA_ZACIATKU).PREDLZENE_L)
                    P.POLE_OBJEKTOV(0).L.X1 = P.POLE_OBJEKTOV(0).START_P.X
                    P.POLE_OBJEKTOV(0).L.Y1 = P.POLE_OBJEKTOV(0).START_P.Y
                    P.POLE_OBJEKTOV(0).L.X2 = P.POLE_OBJEKTOV(0).END_P.X
                    P.POLE_OBJEKTOV(0).L.Y2 = P.POLE_OBJEKTOV(0).END_P.Y
                End If
            End If

            If P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).JE_L = True Then

                Dim PRIAMKA_START_P As B

                ' The last line's START_P stays fixed, and the extended X2/Y2 end becomes its new
                ' END_P.
                PRIAMKA_START_P = P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).START_P
                Dim PREDLZENA As PREDLZENA_PRIAMKA
                PREDLZENA = PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).L, PREDLZENIE_NA_KONCI)

                If PREDLZENA.LEGITIMITA_PREDLZENIA = True Then
                    'PREDLZENIE##PRIAMKY 1
                    P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).END_P = PARAMETER_L_X2Y2(PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).L, PREDLZENIE_NA_KONCI).PREDLZENE_L)
                    P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).START_P = PARAMETER_L_X1Y1(PREDLZ_PRIAMKU_OD_BODU(PRIAMKA_START_P, P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).L, PREDLZENIE_NA_KONCI).PREDLZENE_L)
                    P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).L.X1 = P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).START_P.X
                    P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).L.Y1 = P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).START_P.Y
                    P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).L.X2 = P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).END_P.X
                    P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).L.Y2 = P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).END_P.Y
                End If
            End If
            '#PREDLZENIE##PRIAMKY ##########################################################################


            '#PREDLZENIE##KRUZNICE #############################################################################################################################
            If P.POLE_OBJEKTOV(0).JE_K = True Then
                Dim KRUZNICA_START_P As B
                ' The first arc is treated exactly as in the single-object start case: anchor on
                ' END_P, and swap when the arc's own start is the anchor.
                KRUZNICA_START_P = P.POLE_OBJEKTOV(0).END_P
                Dim VYSLEDOK_PREDLZENIE_KRUZNICE As PREDLZENA_KRUZNICA
                VYSLEDOK_PREDLZENIE_KRUZNICE = PREDLZIT_KRUZNICU_OD_BODU(KRUZNICA_START_P, P.POLE_OBJEKTOV(0).K, PREDLZENIE_NA_ZACIATKU)

                If VYSLEDOK_PREDLZENIE_KRUZNICE.LEGITIMITA_PREDLZENIA = True Then
                    Dim PREDLZENA_KRUZNICA1 As KRUH
                    PREDLZENA_KRUZNICA1 = PREDLZIT_KRUZNICU_OD_BODU(KRUZNICA_START_P, P.POLE_OBJEKTOV(0).K, PREDLZENIE_NA_ZACIATKU).PREDLZENE_K
                    Dim START_P As B
                    Dim END_P As B
                    START_P = PARAMETER_C_START_P(PREDLZENA_KRUZNICA1)
                    END_P = PARAMETER_C_END_P(PREDLZENA_KRUZNICA1)

                    Dim START_P1 As B
                    Dim END_P1 As B

                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KRUZNICA_START_P, START_P, 0.001) = True Then
                        END_P1 = START_P
                        START_P1 = END_P
                    End If

                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KRUZNICA_START_P, END_P, 0.001) = True Then
                        END_P1 = END_P
                        START_P1 = START_P
                    End If

                    P.POLE_OBJEKTOV(0).K = PREDLZENA_KRUZNICA1

                    P.POLE_OBJEKTOV(0).START_P = START_P1
                    P.POLE_OBJEKTOV(0).END_P = END_P1
                End If
            End If

            If P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).JE_K = True Then
                Dim KRUZNICA_START_P As B

                ' The last arc follows the single-object end rule: anchor on START_P, keep the arc
                ' order when its own start matches, and swap when its end matches.
                KRUZNICA_START_P = P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).START_P

                Dim VYSLEDOK_PREDLZENIE_KRUZNICE As PREDLZENA_KRUZNICA
                VYSLEDOK_PREDLZENIE_KRUZNICE = PREDLZIT_KRUZNICU_OD_BODU(KRUZNICA_START_P, P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).K, PREDLZENIE_NA_KONCI)

                If VYSLEDOK_PREDLZENIE_KRUZNICE.LEGITIMITA_PREDLZENIA = True Then
                    Dim PREDLZENA_KRUZNICA1 As KRUH
                    PREDLZENA_KRUZNICA1 = PREDLZIT_KRUZNICU_OD_BODU(KRUZNICA_START_P, P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).K, PREDLZENIE_NA_KONCI).PREDLZENE_K
                    Dim START_P As B
                    Dim END_P As B
                    START_P = PARAMETER_C_START_P(PREDLZENA_KRUZNICA1)
                    END_P = PARAMETER_C_END_P(PREDLZENA_KRUZNICA1)

                    Dim START_P1 As B
                    Dim END_P1 As B

                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KRUZNICA_START_P, START_P, 0.001) = True Then
                        END_P1 = END_P
                        START_P1 = START_P
                    End If

                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KRUZNICA_START_P, END_P, 0.001) = True Then
                        END_P1 = START_P
                        START_P1 = END_P
                    End If

                    P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).K = PREDLZENA_KRUZNICA1

                    P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).START_P = START_P1
                    P.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1).END_P = END_P1
                End If
            End If


            '#PREDLZENIE##KRUZNICE #############################################################################################################################

        End If

        Return P

    End Function

    ''' <summary>
    ''' Returns True when ZVYSOK_PO_DELENI(CISLO, 2) is 0. DRAZKA_Z_PROFILU reads True as an even
    ''' pass count.
    ''' </summary>
    Function PARNE_NEPARNE(ByVal CISLO As Integer) As Boolean
        Dim ROZHODNUTIE As Boolean = False
        If ZVYSOK_PO_DELENI(CISLO, 2) = 0 Then
            ROZHODNUTIE = True
        Else
            ROZHODNUTIE = False
        End If
        Return ROZHODNUTIE
    End Function

    ''' <summary>
    ''' Returns a copy of CIEL with the objects of NA_PRIPOJENIE appended in order. Only objects
    ''' flagged as line or arc are appended. An object with neither flag shows a message box and is
    ''' skipped; one with both flags shows a message box and is appended twice, because both checks
    ''' below pass.
    ''' </summary>
    Function SPOJ_OBJEKTY_PROFILOV(ByVal CIEL() As OBJEKTY_PROFILU, ByVal NA_PRIPOJENIE() As OBJEKTY_PROFILU) As OBJEKTY_PROFILU()

        Dim SPOJENE() As OBJEKTY_PROFILU

        SPOJENE = SKOPIRUJ_PROFILY(CIEL)

        For i = 0 To NA_PRIPOJENIE.Length - 1
            If NA_PRIPOJENIE(i).JE_L = False And NA_PRIPOJENIE(i).JE_K = False Then
                MsgBox("Chyba spajania!")
            End If

            If NA_PRIPOJENIE(i).JE_L = True And NA_PRIPOJENIE(i).JE_K = True Then
                MsgBox("Chyba spajania!")
            End If

            If NA_PRIPOJENIE(i).JE_L = True Then
                ' Each accepted object grows SPOJENE by one slot via ReDim Preserve, keeping the
                ' earlier entries.
                ReDim Preserve SPOJENE(SPOJENE.Length - 1 + 1)
                SPOJENE(SPOJENE.Length - 1) = NA_PRIPOJENIE(i)
            End If
            If NA_PRIPOJENIE(i).JE_K = True Then
                ReDim Preserve SPOJENE(SPOJENE.Length - 1 + 1)
                SPOJENE(SPOJENE.Length - 1) = NA_PRIPOJENIE(i)
            End If
        Next

        Return SPOJENE

    End Function


    ''' <summary>
    ''' Flattens a profile's POLE_OBJEKTOV into a plain object array using the same flag filter as
    ''' SPOJ_OBJEKTY_PROFILOV: neither flag shows a message and is skipped, and both flags show a
    ''' message and are added twice. It starts from an empty array, so a profile with no objects
    ''' yields an empty array.
    ''' </summary>
    Function EXTRAHUJ_OBJEKTY_PROFILU_Z_UNIVERZALNEHO_PROFILU(ByVal UNI_P As UNIVERZALNY_PROFIL_STR) As OBJEKTY_PROFILU()
        Dim OBJEKTY_PROFILU(-1) As OBJEKTY_PROFILU

        For i = 0 To UNI_P.POLE_OBJEKTOV.Length - 1
            If UNI_P.POLE_OBJEKTOV(i).JE_L = False And UNI_P.POLE_OBJEKTOV(i).JE_K = False Then
                MsgBox("Chyba spajania!")
            End If

            If UNI_P.POLE_OBJEKTOV(i).JE_L = True And UNI_P.POLE_OBJEKTOV(i).JE_K = True Then
                MsgBox("Chyba spajania!")
            End If

            If UNI_P.POLE_OBJEKTOV(i).JE_L = True Then
                ReDim Preserve OBJEKTY_PROFILU(OBJEKTY_PROFILU.Length - 1 + 1)
                OBJEKTY_PROFILU(OBJEKTY_PROFILU.Length - 1) = UNI_P.POLE_OBJEKTOV(i)
            End If
            If UNI_P.POLE_OBJEKTOV(i).JE_K = True Then
                ReDim Preserve OBJEKTY_PROFILU(OBJEKTY_PROFILU.Length - 1 + 1)
                OBJEKTY_PROFILU(OBJEKTY_PROFILU.Length - 1) = UNI_P.POLE_OBJEKTOV(i)
            End If
        Next

        Return OBJEKTY_PROFILU

    End Function

#End Region


End Class
