' Loads syntax-highlighting rules from settings files into the shared array HI_AR, then uses a
' named rule to find matching segments in one line of text. NACITAJ_NASTAVENIE_HIGHLIGHTING must
' run before SEPARUJ_PODLA_VYRAZU, because the lookup reads HI_AR by rule name.
' SEPARUJ_PODLA_VYRAZU either finds a fixed string, or pairs start and end positions into
' candidate segments. It then runs the candidates through forbidden-character, required-character,
' length and first-only filters, using the OP flag and VYMAZ_VSETKY_TRUE_VYBERU. Each surviving
' segment can then be passed to PRIPOJ_NA_VYRAZ_CELE_CISLO, which captures the digits that follow
' it.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Font
Imports System.Drawing.FontStyle
Imports System.Windows.Forms
Imports System.Collections.Generic


Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Each file in the folder yields one HIGHLIGHTING entry, read from fixed line positions 0 to
    ''' 21, so a file with fewer than 22 lines throws on the missing index.
    ''' </summary>
    Sub NACITAJ_NASTAVENIE_HIGHLIGHTING()
        Dim Cesta As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "FRMSETTING_HIGHLIGHTING" & Path.DirectorySeparatorChar
        ' Emptying HI_AR first makes a repeated call replace the loaded rules instead of appending
        ' duplicates.
        ReDim Preserve HI_AR(-1)


        Dim SUBORY() As String = Directory.GetFiles(Cesta)


        For i = 0 To SUBORY.Length - 1
            Dim RIADKY() As String = File.ReadAllLines(SUBORY(i))
            ' Grows the array by one slot; every following assignment writes into that last slot.
            ReDim Preserve HI_AR(0 To HI_AR.Length - 1 + 1)

            HI_AR(HI_AR.Length - 1).MENO = RIADKY(0)


            ' Only the exact lowercase text "true" or "false" sets a flag; any other text leaves
            ' the new element's default value.
            If RIADKY(1) = "true" Then HI_AR(HI_AR.Length - 1).START_NA_ZACIATKU = True
            If RIADKY(1) = "false" Then HI_AR(HI_AR.Length - 1).START_NA_ZACIATKU = False

            HI_AR(HI_AR.Length - 1).START_CHAR = RIADKY(2)


            If RIADKY(3) = "true" Then HI_AR(HI_AR.Length - 1).KONIEC_NA_KONCI = True
            If RIADKY(3) = "false" Then HI_AR(HI_AR.Length - 1).KONIEC_NA_KONCI = False

            HI_AR(HI_AR.Length - 1).KONIEC_CHAR = RIADKY(4)

            HI_AR(HI_AR.Length - 1).VO_VNUTRY_NESNMIE_MAT = RIADKY(5)
            HI_AR(HI_AR.Length - 1).VO_VNUTRY_MUSI_MAT = RIADKY(6)


            If RIADKY(7) = "true" Then HI_AR(HI_AR.Length - 1).IBA_CELY_VYRAZ = True
            If RIADKY(7) = "false" Then HI_AR(HI_AR.Length - 1).IBA_CELY_VYRAZ = False

            If RIADKY(8) = "true" Then HI_AR(HI_AR.Length - 1).LIMITOVANA_DLZKA = True
            If RIADKY(8) = "false" Then HI_AR(HI_AR.Length - 1).LIMITOVANA_DLZKA = False

            HI_AR(HI_AR.Length - 1).MAX_DLZKA_OD_STARTU = CInt(RIADKY(9))

            HI_AR(HI_AR.Length - 1).PRVY_PRED_ZACIATKOM_NESMIE_OBSAHOVAT = RIADKY(10)

            ' Values other than "0" to "3" leave PO_PRIDRUZIT at its default.
            If RIADKY(11) = "0" Then HI_AR(HI_AR.Length - 1).PO_PRIDRUZIT = 0
            If RIADKY(11) = "1" Then HI_AR(HI_AR.Length - 1).PO_PRIDRUZIT = 1
            If RIADKY(11) = "2" Then HI_AR(HI_AR.Length - 1).PO_PRIDRUZIT = 2
            If RIADKY(11) = "3" Then HI_AR(HI_AR.Length - 1).PO_PRIDRUZIT = 3


            HI_AR(HI_AR.Length - 1).PRVY_PO_KONCI_NESMIE_OBSAHOVAT = RIADKY(12)


            If RIADKY(13) = "0" Then HI_AR(HI_AR.Length - 1).PRED_PRIDRUZIT = 0
            If RIADKY(13) = "1" Then HI_AR(HI_AR.Length - 1).PRED_PRIDRUZIT = 1
            If RIADKY(13) = "2" Then HI_AR(HI_AR.Length - 1).PRED_PRIDRUZIT = 2
            If RIADKY(13) = "3" Then HI_AR(HI_AR.Length - 1).PRED_PRIDRUZIT = 3


            If RIADKY(14) = "true" Then HI_AR(HI_AR.Length - 1).MUSI_OBSAHOVAT_CELY_AKO_JE = True
            If RIADKY(14) = "false" Then HI_AR(HI_AR.Length - 1).MUSI_OBSAHOVAT_CELY_AKO_JE = False

            If RIADKY(15) = "true" Then HI_AR(HI_AR.Length - 1).MUSI_OBSAHOVAT_ZOHLADNIT_MNOZSTVO = True
            If RIADKY(15) = "false" Then HI_AR(HI_AR.Length - 1).MUSI_OBSAHOVAT_ZOHLADNIT_MNOZSTVO = False
            HI_AR(HI_AR.Length - 1).IBA_CELY_VYRAZ_STR = RIADKY(16)


            ' Colors are stored as "R:G:B" decimal components, for example "255:0:0", and each
            ' component is parsed separately.
            Dim FARBA_TEXTU() As String = RIADKY(17).Split(":")
            HI_AR(HI_AR.Length - 1).FARBA_TEXTU = Color.FromArgb(Integer.Parse(FARBA_TEXTU(0)), Integer.Parse(FARBA_TEXTU(1)), Integer.Parse(FARBA_TEXTU(2)))

            Dim FARBA_POZADIA() As String = RIADKY(18).Split(":")
            HI_AR(HI_AR.Length - 1).FARBA_POZADIA = Color.FromArgb(Integer.Parse(FARBA_POZADIA(0)), Integer.Parse(FARBA_POZADIA(1)), Integer.Parse(FARBA_POZADIA(2)))

            Dim FARBA_RAMCEKU() As String = RIADKY(19).Split(":")
            HI_AR(HI_AR.Length - 1).FARBA_RAMCEKU = Color.FromArgb(Integer.Parse(FARBA_RAMCEKU(0)), Integer.Parse(FARBA_RAMCEKU(1)), Integer.Parse(FARBA_RAMCEKU(2)))


            If RIADKY(20) = "true" Then HI_AR(HI_AR.Length - 1).VRATIT_IBA_PRVY_VYSKYT = True
            If RIADKY(20) = "false" Then HI_AR(HI_AR.Length - 1).VRATIT_IBA_PRVY_VYSKYT = False

            HI_AR(HI_AR.Length - 1).VYLUCENE_Z_ADRESY = RIADKY(21).Split(":")


        Next


    End Sub

    ''' <summary>
    ''' Returns the segments of RIADOK matched by the rule named VYRAZ, each with inclusive
    ''' START_INDEX and END_INDEX and the rule's colors. An unknown rule name returns an empty array
    ''' after showing a message.
    ''' </summary>
    Function SEPARUJ_PODLA_VYRAZU(VYRAZ As String, RIADOK As String) As CAST_OODELENA_SEPARATORMY()
        Dim ODDELENA() As CAST_OODELENA_SEPARATORMY
        ReDim ODDELENA(-1)


        Dim VYBRANY_VYRAZ As HIGHLIGHTING
        VYBRANY_VYRAZ = Nothing


        Dim NASIEL As Boolean = False
        ' Linear search by name; the first rule with that name is used.
        For i = 0 To HI_AR.Length - 1
            If VYRAZ = HI_AR(i).MENO Then
                VYBRANY_VYRAZ = HI_AR(i)
                NASIEL = True
                Exit For
            End If
        Next

        If NASIEL = False Then
            MsgBox("Chyba tento vyraz neexistuje v zozname výrazov")
            Return ODDELENA
        End If


        ' Whole-expression mode reports every position where IBA_CELY_VYRAZ_STR occurs literally,
        ' including overlapping occurrences.
        If VYBRANY_VYRAZ.IBA_CELY_VYRAZ = True Then
            Dim VYRAZ_STR As String = VYBRANY_VYRAZ.IBA_CELY_VYRAZ_STR

            ' Contains is a quick pre-check that skips the character-by-character scan when the
            ' string is absent from the line.
            If RIADOK.Contains(VYRAZ_STR) = True Then
                For i = 0 To RIADOK.Length - 1
                    If RIADOK(i) = VYRAZ_STR(0) Then
                        ' SUCTI starts at -1 and counts matching characters, so a full match
                        ' leaves it at length-1. For RIADOK "G01X10" and "X1", i=3 matches both
                        ' characters, giving SUCTI=1 and the segment 3..4.
                        Dim SUCTI = -1
                        For a = 0 To VYRAZ_STR.Length - 1

                            ' Stops the comparison when the string would run past the end of the
                            ' line; SUCTI then stays below length-1, so no segment is added.
                            If i + VYRAZ_STR.Length - 1 > RIADOK.Length - 1 Then
                                Exit For
                            End If


                            If RIADOK(i + a) = VYRAZ_STR(a) Then
                                SUCTI = SUCTI + 1

                            End If

                        Next


                        If SUCTI = VYRAZ_STR.Length - 1 Then


                            ReDim Preserve ODDELENA(0 To ODDELENA.Length - 1 + 1)
                            ODDELENA(ODDELENA.Length - 1).NAZOV = VYBRANY_VYRAZ.MENO
                            ODDELENA(ODDELENA.Length - 1).START_INDEX = i
                            ODDELENA(ODDELENA.Length - 1).END_INDEX = i + (VYRAZ_STR.Length - 1)
                            ODDELENA(ODDELENA.Length - 1).OP = False
                            ODDELENA(ODDELENA.Length - 1).FARBA = VYBRANY_VYRAZ.FARBA_TEXTU
                            ODDELENA(ODDELENA.Length - 1).FARBA_POZADIA = VYBRANY_VYRAZ.FARBA_POZADIA
                            ODDELENA(ODDELENA.Length - 1).VYLUCIT_Z_VYBERU = VYBRANY_VYRAZ.VYLUCENE_Z_ADRESY

                        End If


                    End If

                Next

            End If

        End If


        ' Range mode builds every start/end combination and then filters the combinations, so one
        ' line can give many overlapping segments.
        If VYBRANY_VYRAZ.IBA_CELY_VYRAZ = False Then

            Dim PRVY_PRED_ZACIATKOM(-1) As Integer
            ' START_NA_ZACIATKU uses index 0 as the only start candidate; otherwise every position
            ' holding any character of START_CHAR is a candidate.
            If VYBRANY_VYRAZ.START_NA_ZACIATKU = True Then
                ReDim Preserve PRVY_PRED_ZACIATKOM(0 To PRVY_PRED_ZACIATKOM.Length - 1 + 1)
                PRVY_PRED_ZACIATKOM(PRVY_PRED_ZACIATKOM.Length - 1) = 0
            Else


                For i = 0 To RIADOK.Length - 1
                    For a = 0 To VYBRANY_VYRAZ.START_CHAR.Length - 1

                        If RIADOK(i) = VYBRANY_VYRAZ.START_CHAR(a) Then

                            ReDim Preserve PRVY_PRED_ZACIATKOM(0 To PRVY_PRED_ZACIATKOM.Length - 1 + 1)
                            PRVY_PRED_ZACIATKOM(PRVY_PRED_ZACIATKOM.Length - 1) = i

                        End If

                    Next

                Next


            End If
            '---------------------------------------------------------------------
            Dim PRVY_PO_KONCI(-1) As Integer
            ' KONIEC_NA_KONCI uses the last index as the only end candidate; otherwise every
            ' position of any KONIEC_CHAR character is a candidate.
            If VYBRANY_VYRAZ.KONIEC_NA_KONCI = True Then
                ReDim Preserve PRVY_PO_KONCI(0 To PRVY_PO_KONCI.Length - 1 + 1)
                PRVY_PO_KONCI(PRVY_PO_KONCI.Length - 1) = RIADOK.Length - 1
            Else
                For i = 0 To RIADOK.Length - 1
                    For a = 0 To VYBRANY_VYRAZ.KONIEC_CHAR.Length - 1
                        If RIADOK(i) = VYBRANY_VYRAZ.KONIEC_CHAR(a) Then


                            ReDim Preserve PRVY_PO_KONCI(0 To PRVY_PO_KONCI.Length - 1 + 1)
                            PRVY_PO_KONCI(PRVY_PO_KONCI.Length - 1) = i


                        End If

                    Next

                Next

            End If
            '--------------------------------------------
            For i = 0 To PRVY_PRED_ZACIATKOM.Length - 1
                For x = 0 To PRVY_PO_KONCI.Length - 1
                    ' Pairs are kept only when the start is not after the end. Starts are visited
                    ' in position order, so the output is ordered by start, then by end. For
                    ' starts {1,4} and ends {3,6}, this gives 1..3, 1..6 and 4..6.
                    If PRVY_PRED_ZACIATKOM(i) <= PRVY_PO_KONCI(x) Then
                        ReDim Preserve ODDELENA(0 To ODDELENA.Length - 1 + 1)
                        ODDELENA(ODDELENA.Length - 1).NAZOV = VYBRANY_VYRAZ.MENO
                        ODDELENA(ODDELENA.Length - 1).START_INDEX = PRVY_PRED_ZACIATKOM(i)
                        ODDELENA(ODDELENA.Length - 1).END_INDEX = PRVY_PO_KONCI(x)
                        ODDELENA(ODDELENA.Length - 1).OP = False
                        ODDELENA(ODDELENA.Length - 1).FARBA = VYBRANY_VYRAZ.FARBA_TEXTU
                        ODDELENA(ODDELENA.Length - 1).FARBA_POZADIA = VYBRANY_VYRAZ.FARBA_POZADIA
                        ODDELENA(ODDELENA.Length - 1).VYLUCIT_Z_VYBERU = VYBRANY_VYRAZ.VYLUCENE_Z_ADRESY


                    End If


                Next

            Next

            '-----------------------------------------------------------------
            For i = 0 To ODDELENA.Length - 1

                ' Forbidden characters (VO_VNUTRY_NESNMIE_MAT) are searched from just after the
                ' start; with an end-of-line end, the scan also includes the last character.
                If VYBRANY_VYRAZ.KONIEC_NA_KONCI = True Then

                    ' A segment starting at the last index has no characters after its start, so
                    ' it is skipped here and flagged in the next pass.
                    If ODDELENA(i).START_INDEX = RIADOK.Length - 1 Then
                        Continue For
                    End If

                    For z = ODDELENA(i).START_INDEX + 1 To RIADOK.Length - 1

                        For a = 0 To VYBRANY_VYRAZ.VO_VNUTRY_NESNMIE_MAT.Length - 1
                            Dim CHAR_NESMIE As String = VYBRANY_VYRAZ.VO_VNUTRY_NESNMIE_MAT.Substring(a, 1)
                            Dim CHAR_NA_DANOM_INDEXE As String = RIADOK.Substring(z, 1)

                            If CHAR_NESMIE = CHAR_NA_DANOM_INDEXE Then
                                ' OP=True marks the segment as rejected; VYMAZ_VSETKY_TRUE_VYBERU
                                ' is applied to the array after each marking pass.
                                ODDELENA(i).OP = True
                            End If

                        Next

                    Next

                End If

                If VYBRANY_VYRAZ.KONIEC_NA_KONCI = False Then

                    If ODDELENA(i).START_INDEX = RIADOK.Length - 1 Then
                        Continue For
                    End If

                    ' With a character end, only the characters strictly between start and end are
                    ' checked, so the start and end characters themselves may be forbidden ones.
                    For z = ODDELENA(i).START_INDEX + 1 To ODDELENA(i).END_INDEX - 1

                        For a = 0 To VYBRANY_VYRAZ.VO_VNUTRY_NESNMIE_MAT.Length - 1
                            Dim CHAR_NESMIE As String = VYBRANY_VYRAZ.VO_VNUTRY_NESNMIE_MAT.Substring(a, 1)
                            Dim CHAR_NA_DANOM_INDEXE As String = RIADOK.Substring(z, 1)

                            If CHAR_NESMIE = CHAR_NA_DANOM_INDEXE Then
                                ODDELENA(i).OP = True
                            End If

                        Next

                    Next

                End If
            Next


            '--------------------------------------------------

            ODDELENA = VYMAZ_VSETKY_TRUE_VYBERU(ODDELENA)
            '---------------------------------------------------------------------------------------------------------------------------------------------            
            For i = 0 To ODDELENA.Length - 1

                ' Segments that begin on the last character are flagged. In end-of-line mode,
                ' Continue For also skips the required-content checks for them.
                If VYBRANY_VYRAZ.KONIEC_NA_KONCI = True Then
                    If ODDELENA(i).START_INDEX = RIADOK.Length - 1 Then
                        ODDELENA(i).OP = True
                        Continue For
                    End If
                End If


                If VYBRANY_VYRAZ.KONIEC_NA_KONCI = False Then
                    If ODDELENA(i).START_INDEX = RIADOK.Length - 1 Then
                        ODDELENA(i).OP = True
                    End If
                End If

                ' In whole-text mode, the interior (start+1 to end-1) must contain
                ' VO_VNUTRY_MUSI_MAT as one substring; an empty requirement accepts every segment.
                If VYBRANY_VYRAZ.MUSI_OBSAHOVAT_CELY_AKO_JE = True Then

                    Dim VO_VNUTRY_MUSI_MAT As String = VYBRANY_VYRAZ.VO_VNUTRY_MUSI_MAT
                    If VO_VNUTRY_MUSI_MAT = "" Then Continue For


                    Dim CELY_VYRAZ_V_RIADKU As String = ""

                    For z = ODDELENA(i).START_INDEX + 1 To ODDELENA(i).END_INDEX - 1
                        CELY_VYRAZ_V_RIADKU = CELY_VYRAZ_V_RIADKU & RIADOK.Substring(z, 1)
                    Next
                    If CELY_VYRAZ_V_RIADKU.Contains(VO_VNUTRY_MUSI_MAT) Then
                        Continue For
                    End If
                    ODDELENA(i).OP = True
                End If

                '-----------------------------------------------------------------
                If VYBRANY_VYRAZ.MUSI_OBSAHOVAT_CELY_AKO_JE = False Then


                    ' Builds one entry per required character, with CELE_CISLO_1 counting the
                    ' other positions in the requirement that hold the same character. For "XYX",
                    ' both X entries get 1 and Y gets 0.
                    Dim ZOZNAM() As STR_INT1_INT2_BOOLEAN
                    ReDim ZOZNAM(0 To VYBRANY_VYRAZ.VO_VNUTRY_MUSI_MAT.Length - 1)
                    For z = 0 To ZOZNAM.Length - 1
                        ZOZNAM(z).STR = VYBRANY_VYRAZ.VO_VNUTRY_MUSI_MAT.Substring(z, 1)
                        ZOZNAM(z).CELE_CISLO_1 = 0
                    Next

                    For z = 0 To VYBRANY_VYRAZ.VO_VNUTRY_MUSI_MAT.Length - 1
                        For zz = 0 To VYBRANY_VYRAZ.VO_VNUTRY_MUSI_MAT.Length - 1
                            If z = zz Then Continue For

                            If VYBRANY_VYRAZ.VO_VNUTRY_MUSI_MAT.Substring(z, 1) = VYBRANY_VYRAZ.VO_VNUTRY_MUSI_MAT.Substring(zz, 1) Then
                                ZOZNAM(z).CELE_CISLO_1 = ZOZNAM(z).CELE_CISLO_1 + 1
                            End If
                        Next
                    Next
              

                    ' The list is passed through STR_INT1_INT_2_BOOLEAN_OSTRAN_ROVNAKE_STR before
                    ' checking; with an empty requirement it stays empty, and no segment is
                    ' flagged here.
                    ZOZNAM = STR_INT1_INT_2_BOOLEAN_OSTRAN_ROVNAKE_STR(ZOZNAM)

                    '------------------------------------------------------------

                    Dim CELY_VYRAZ_V_RIADKU As String = ""

                    For z = ODDELENA(i).START_INDEX + 1 To ODDELENA(i).END_INDEX - 1
                        CELY_VYRAZ_V_RIADKU = CELY_VYRAZ_V_RIADKU & RIADOK.Substring(z, 1)
                    Next

                    ' When quantity matters, each listed character must appear in the interior,
                    ' and its count there must equal CELE_CISLO_1; otherwise the segment is
                    ' flagged.
                    If VYBRANY_VYRAZ.MUSI_OBSAHOVAT_ZOHLADNIT_MNOZSTVO = True Then
                        For z = 0 To ZOZNAM.Length - 1
                            If CELY_VYRAZ_V_RIADKU.Contains(ZOZNAM(z).STR) Then

                                Dim POCET_RIBODNYCH_CHARAKTEROV_V_CELOM_RIADKU As Integer
                                POCET_RIBODNYCH_CHARAKTEROV_V_CELOM_RIADKU = POCET_VYSKYTOV_JEDNEHO_ZNAKU_V_RETAZCI(CELY_VYRAZ_V_RIADKU, ZOZNAM(z).STR)
                                If POCET_RIBODNYCH_CHARAKTEROV_V_CELOM_RIADKU <> ZOZNAM(z).CELE_CISLO_1 Then
                                    ODDELENA(i).OP = True
                                End If
                            Else
                                ODDELENA(i).OP = True

                            End If


                        Next
                    Else
                        ' Without quantity, each listed character only needs to appear at least
                        ' once in the interior.
                        For z = 0 To ZOZNAM.Length - 1
                            If CELY_VYRAZ_V_RIADKU.Contains(ZOZNAM(z).STR) Then
                                Continue For
                            Else
                                ODDELENA(i).OP = True
                            End If

                        Next
                    End If


                    '----------------------------------------------------------------------

                End If

            Next


            '---------------------------------------------------------------------------------------------------------------------------------------------
            ODDELENA = VYMAZ_VSETKY_TRUE_VYBERU(ODDELENA)
        End If


        ' LIMITOVANA_DLZKA keeps only segments whose inclusive length equals MAX_DLZKA_OD_STARTU
        ' exactly; start 2 and end 5 give length 4. The flag is reassigned for every segment, so
        ' this pass alone decides OP.
        If VYBRANY_VYRAZ.LIMITOVANA_DLZKA = True Then
            For i = 0 To ODDELENA.Length - 1

                If ODDELENA(i).END_INDEX - ODDELENA(i).START_INDEX + 1 = VYBRANY_VYRAZ.MAX_DLZKA_OD_STARTU Then
                    ODDELENA(i).OP = False
                Else
                    ODDELENA(i).OP = True
                End If
            Next
        End If


        ODDELENA = VYMAZ_VSETKY_TRUE_VYBERU(ODDELENA)


        ' Keeps only the earliest segment, which is the lowest position in whole-expression mode
        ' and the lowest start, then lowest end, in range mode. An empty array is left unchanged.
        If VYBRANY_VYRAZ.VRATIT_IBA_PRVY_VYSKYT = True Then
            If ODDELENA.Length - 1 > -1 Then
                ReDim Preserve ODDELENA(0 To 0)
            End If


        End If


        ODDELENA = VYMAZ_VSETKY_TRUE_VYBERU(ODDELENA)
        ' PO_PRIDRUZIT picks what is attached after each segment: 0 is an integer and 1 a floating
        ' number, while 2 and 3 attach nothing.
        If VYBRANY_VYRAZ.PO_PRIDRUZIT = 0 Then
            For i = 0 To ODDELENA.Length - 1
                ODDELENA(i) = PRIPOJ_NA_VYRAZ_CELE_CISLO(ODDELENA(i), RIADOK)
            Next
        End If


        If VYBRANY_VYRAZ.PO_PRIDRUZIT = 1 Then
            For i = 0 To ODDELENA.Length - 1
                ODDELENA(i) = PRIPOJ_NA_VYRAZ_PLAVAJUCE_CISLO(ODDELENA(i), RIADOK)
            Next
        End If


        If VYBRANY_VYRAZ.PO_PRIDRUZIT = 2 Then

        End If

        If VYBRANY_VYRAZ.PO_PRIDRUZIT = 3 Then


        End If

        Return ODDELENA

    End Function




    ''' <summary>
    ''' Returns a copy of X with PREMENNA_ZA_ADRESOV set to the unbroken run of CISLA characters
    ''' right after END_INDEX, and CHYBA set when that run is empty.
    ''' </summary>
    Function PRIPOJ_NA_VYRAZ_CELE_CISLO(X As CAST_OODELENA_SEPARATORMY, RETAZEC As String) As CAST_OODELENA_SEPARATORMY
        Dim RETURN_VALUES As CAST_OODELENA_SEPARATORMY

        RETURN_VALUES.NAZOV = X.NAZOV
        RETURN_VALUES.START_INDEX = X.START_INDEX
        RETURN_VALUES.END_INDEX = X.END_INDEX
        RETURN_VALUES.FARBA = X.FARBA
        RETURN_VALUES.FARBA_POZADIA = X.FARBA_POZADIA
        RETURN_VALUES.OP = X.OP
        ' The emptied array is replaced on the next line by the array held in X.
        ReDim Preserve RETURN_VALUES.VYLUCIT_Z_VYBERU(-1)
        RETURN_VALUES.VYLUCIT_Z_VYBERU = X.VYLUCIT_Z_VYBERU
        RETURN_VALUES.PREMENNA_ZA_ADRESOV = X.PREMENNA_ZA_ADRESOV
        RETURN_VALUES.PREMENNA_PRED_ADRESOV = X.PREMENNA_PRED_ADRESOV

        Dim INDEX_POSLEDNY_ZA = RETURN_VALUES.END_INDEX
        Dim RETAZEC_CISEL = ""
        Dim PISMENO_SA_OBJAVILO As Boolean = False

        Dim POCET_HODNOTOVYCH_CISEL As Integer

        POCET_HODNOTOVYCH_CISEL = 0


        ' Counts characters from END_INDEX+1 until the first character not in CISLA. For "X123Y"
        ' with END_INDEX 0, the count is 3 if CISLA holds the digits.
        For i = INDEX_POSLEDNY_ZA + 1 To RETAZEC.Length - 1
            If PISMENO_SA_OBJAVILO = True Then
                Exit For
            End If
            If CISLA.Contains(RETAZEC.Chars(i)) Then
                POCET_HODNOTOVYCH_CISEL = POCET_HODNOTOVYCH_CISEL + 1

            Else
                PISMENO_SA_OBJAVILO = True
                Exit For
            End If

        Next

        ' CHYBA is True exactly when no qualifying character directly follows the segment,
        ' including when the segment ends at the last character.
        If POCET_HODNOTOVYCH_CISEL = 0 Then
            RETURN_VALUES.CHYBA = True
        End If
        If POCET_HODNOTOVYCH_CISEL > 0 Then
            RETURN_VALUES.CHYBA = False
        End If


        ' When END_INDEX is the last index, this is Substring(RETAZEC.Length, 0), which returns an
        ' empty string.
        RETURN_VALUES.PREMENNA_ZA_ADRESOV = RETAZEC.Substring(INDEX_POSLEDNY_ZA + 1, POCET_HODNOTOVYCH_CISEL)

        Return RETURN_VALUES


    End Function


End Class
