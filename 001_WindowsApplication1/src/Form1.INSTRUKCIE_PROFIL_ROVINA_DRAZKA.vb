' Fills the Form_POLOTOVAR dialog from a PARAMETRE_POLOTOVARU record, derives the next name in a
' numbered naming series, and turns one stored operation of POSTUP into a call to
' PROFILOVANIE_Z_PROFILU, RIADKY_Z_PROFILU or DRAZKA_Z_PROFILU. The three ZAVED_INSTRUKCIU_*
' functions share one pattern. Each resolves the operation's TVORIACE_PROFILY names against the
' shared UNIVERZALNY_PROFIL list, unpacks the operation's numbered PLAVAJUCE_CISLO, CELE_CISLO and
' PREPINAC slots into named values, and returns whatever the generator produces. Every method
' reads the Form1 arrays POSTUP, UNIVERZALNY_PROFIL, NULOVY_BOD and POLOTOVAR directly, so these
' must be filled before any method here is called.
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies PP into the dialog's controls, rebuilds both selection lists from the shared arrays,
    ''' and locks the NULOVY_BOD choice when an operation with code 100 refers to this record by
    ''' name. It then marks the result as valid and lets the dialog refresh itself.
    ''' </summary>
    Public Sub DOPLN_DATA_DO_FORMULARU_POLOTOVAR(ByVal PP As PARAMETRE_POLOTOVARU)

        Form_POLOTOVAR.TextBox_polotovar_nazov.Text = PP.NAZOV_POLOTOVARU
        ' Both TYP branches write the same stored values into every numeric field, and only the
        ' radio buttons differ, so values of the inactive mode survive a mode switch. A stored
        ' value outside a NumericUpDown's Minimum/Maximum raises ArgumentOutOfRangeException here.
        If PP.TYP = True Then
            Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Checked = True
            Form_POLOTOVAR.RadioButton_inkrementalne_ku_nul_bodu.Checked = False
            Form_POLOTOVAR.NumericUpDown_profil_x.Value = PP.TYP_TRUE_PRIDAVOK_X
            Form_POLOTOVAR.NumericUpDown_profil_y.Value = PP.TYP_TRUE_PRIDAVOK_Y
            Form_POLOTOVAR.NumericUpDown_nul_bod_x1.Value = PP.TYP_FALSE_PARAMETER_X1
            Form_POLOTOVAR.NumericUpDown_nul_bod_y1.Value = PP.TYP_FALSE_PARAMETER_Y1
            Form_POLOTOVAR.NumericUpDown_nul_bod_x2.Value = PP.TYP_FALSE_PARAMETER_X2
            Form_POLOTOVAR.NumericUpDown_nul_bod_y2.Value = PP.TYP_FALSE_PARAMETER_Y2
            Form_POLOTOVAR.NumericUpDown_horny_z.Value = PP.PRIDAVOK_HORNY_Z
            Form_POLOTOVAR.NumericUpDown_dolny_z.Value = PP.PRIDAVOK_SPODNY_Z
        End If

        If PP.TYP = False Then
            Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Checked = False
            Form_POLOTOVAR.RadioButton_inkrementalne_ku_nul_bodu.Checked = True
            Form_POLOTOVAR.NumericUpDown_profil_x.Value = PP.TYP_TRUE_PRIDAVOK_X
            Form_POLOTOVAR.NumericUpDown_profil_y.Value = PP.TYP_TRUE_PRIDAVOK_Y
            Form_POLOTOVAR.NumericUpDown_nul_bod_x1.Value = PP.TYP_FALSE_PARAMETER_X1
            Form_POLOTOVAR.NumericUpDown_nul_bod_y1.Value = PP.TYP_FALSE_PARAMETER_Y1
            Form_POLOTOVAR.NumericUpDown_nul_bod_x2.Value = PP.TYP_FALSE_PARAMETER_X2
            Form_POLOTOVAR.NumericUpDown_nul_bod_y2.Value = PP.TYP_FALSE_PARAMETER_Y2
            Form_POLOTOVAR.NumericUpDown_horny_z.Value = PP.PRIDAVOK_HORNY_Z
            Form_POLOTOVAR.NumericUpDown_dolny_z.Value = PP.PRIDAVOK_SPODNY_Z
        End If


        ' The list is cleared before it is refilled, so calling this method again does not add
        ' duplicate entries.
        Form_POLOTOVAR.ComboBox_profily.Items.Clear()

        For I = 0 To UNIVERZALNY_PROFIL.Length - 1

            Form_POLOTOVAR.ComboBox_profily.Items.Add(UNIVERZALNY_PROFIL(I).NAZOV)

        Next I

        Dim V1, V2, V3 As Integer
        V1 = INDEX_PROFILU_S_NAZVOM(PP.NAZOV_PROFILU)
        ' ComboBox accepts -1 as "nothing selected". Any index below -1, or past the last item,
        ' throws.
        Form_POLOTOVAR.ComboBox_profily.SelectedIndex = V1

        ' Length - 1 = -1 means UNIVERZALNY_PROFIL is empty, so the controls that need a profile
        ' are disabled.
        If UNIVERZALNY_PROFIL.Length - 1 = -1 Then
            Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Enabled = False
            Form_POLOTOVAR.ComboBox_profily.Enabled = False
            Form_POLOTOVAR.NumericUpDown_profil_x.Enabled = False
            Form_POLOTOVAR.NumericUpDown_profil_y.Enabled = False
        Else
            Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Enabled = True
            Form_POLOTOVAR.ComboBox_profily.Enabled = True
            Form_POLOTOVAR.NumericUpDown_profil_x.Enabled = True
            Form_POLOTOVAR.NumericUpDown_profil_y.Enabled = True
        End If

        Form_POLOTOVAR.ComboBox_NUL_BOD.Items.Clear()

        For I = 0 To NULOVY_BOD.Length - 1
            Form_POLOTOVAR.ComboBox_NUL_BOD.Items.Add(NULOVY_BOD(I).NAZOV)
        Next I


        V2 = INDEX_NUL_BODU_S_NAZVOM(PP.NAZOV_NUL_BODU)
        Form_POLOTOVAR.ComboBox_NUL_BOD.SelectedIndex = V2

        ' In the TYP = False mode the first profile replaces the selection made from
        ' PP.NAZOV_PROFILU above. The length test guards against setting index 0 on an empty
        ' combo, which would throw.
        If PP.TYP = False And UNIVERZALNY_PROFIL.Length - 1 > -1 Then
            Form_POLOTOVAR.ComboBox_profily.SelectedIndex = 0
        End If

        Dim OBSADENY As Boolean = False

        ' Every operation of every POSTUP entry is checked, and the scan does not stop at the
        ' first match. OBSADENY only records whether at least one operation with code 100 names
        ' this record in its RETAZEC(0).
        For J = 0 To POSTUP.Length - 1
            For K = 0 To POSTUP(J).OPERACIE_FREZA.Length - 1
                If POSTUP(J).OPERACIE_FREZA(K).OPERACIA = 100 Then
                    V3 = INDEX_POLOTOVARU_S_NAZVOM(PP.NAZOV_POLOTOVARU)

                    ' The name is read back through POLOTOVAR(V3) rather than taken from PP, so V3
                    ' must be a valid index into POLOTOVAR whenever a code-100 operation exists.
                    If POLOTOVAR(V3).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU = POSTUP(J).OPERACIE_FREZA(K).RETAZEC(0) Then
                        OBSADENY = True
                    End If
                End If

            Next K
        Next J

        ' A referenced record keeps its current NULOVY_BOD, and the user sees why the choice is
        ' greyed out.
        If OBSADENY = True Then
            Form_POLOTOVAR.Label_nul_bod.Enabled = False
            Form_POLOTOVAR.ComboBox_NUL_BOD.Enabled = False
            Form_POLOTOVAR.Label_upozornenie.Text = "Nulovy bod viazany na postup!"
        Else
            Form_POLOTOVAR.Label_nul_bod.Enabled = True
            Form_POLOTOVAR.ComboBox_NUL_BOD.Enabled = True
            Form_POLOTOVAR.Label_upozornenie.Text = ""
        End If

        ' The flag is set before AKTUALIZUJ_POLOTOVAR runs, so that call already sees it as True.
        FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = True
        Form_POLOTOVAR.AKTUALIZUJ_POLOTOVAR()


    End Sub


    ''' <summary>
    ''' Returns POSLEDNY with its first run of decimal digits increased by one and zero-padded to
    ''' the run's length. A name with no digits gets "001" appended.
    ''' </summary>
    Public Function NOVY_NAZOV_NULOVEHO_BODU(ByVal POSLEDNY As String) As String
        NOVY_NAZOV_NULOVEHO_BODU = ""

        ' The ten entries become the strings "0" to "9" through implicit Integer-to-String
        ' conversion. Contains compares whole one-character substrings, so only the ASCII digits
        ' 0-9 count as part of the number.
        Dim POSLEDNY_CHAR(9) As String
        For I = 0 To POSLEDNY_CHAR.Length - 1
            POSLEDNY_CHAR(I) = I
        Next I

        Dim INDEX As Integer
        Dim KONIEC As Boolean
        Dim POCET_PRVKOV As Integer

        ' INDEX = -1 means no digit has been seen yet. POCET_PRVKOV starts at 1 because the digit
        ' that sets INDEX is already counted.
        INDEX = -1
        KONIEC = False
        POCET_PRVKOV = 1

        For J = 0 To POSLEDNY.Length - 1

            If KONIEC = True Then Exit For
            ' The first digit fixes INDEX, and the loop skips to the next character. For "A7B",
            ' INDEX becomes 1 at the '7', and at the 'B' the second block ends the run with length
            ' 1, which gives "A8B".
            If INDEX = -1 Then
                If POSLEDNY_CHAR.Contains(POSLEDNY.Substring(J, 1)) = True Then
                    INDEX = J

                    ' A single digit in the last position ends the scan with a run length of 1.
                    ' For "A9", 9 + 1 = 10, and PadLeft never truncates, so the result is "A10".
                    If J = POSLEDNY.Length - 1 Then
                        KONIEC = True
                        Exit For
                    Else
                        Continue For
                    End If
                End If
            End If

            ' Once a run has started, the first non-digit ends it. Later digits are ignored:
            ' "P1X2" becomes "P2X2".
            If INDEX <> -1 Then
                If POSLEDNY_CHAR.Contains(POSLEDNY.Substring(J, 1)) = False Then
                    KONIEC = True
                Else
                    If POSLEDNY_CHAR.Contains(POSLEDNY.Substring(J, 1)) = True Then
                        POCET_PRVKOV = POCET_PRVKOV + 1
                        If J = POSLEDNY.Length - 1 Then KONIEC = True
                    Else
                        '  should never occur
                    End If

                End If
            End If
        Next J

        ' KONIEC stays False only when POSLEDNY has no digit at all, including the empty string. A
        ' name without digits therefore becomes that name plus "001", and an empty string becomes
        ' "001".
        If KONIEC = False Then
            NOVY_NAZOV_NULOVEHO_BODU = POSLEDNY & "001"
        Else
            Dim NOVY_CISLO As Integer
            ' A run with a value beyond Integer.MaxValue, such as ten nines, makes Integer.Parse
            ' throw OverflowException.
            NOVY_CISLO = Integer.Parse(POSLEDNY.Substring(INDEX, POCET_PRVKOV)) + 1
            ' The found digits are parsed and the next number is padded with zeros to the run's
            ' length: "NB001" gives NOVY_CISLO 2, and the result is "NB002". Only the digit run
            ' itself is replaced; the rest of the name is kept as it is.
            NOVY_NAZOV_NULOVEHO_BODU = POSLEDNY.Substring(0, INDEX) & NOVY_CISLO.ToString().PadLeft(POCET_PRVKOV, "0"c) & POSLEDNY.Substring(INDEX + POCET_PRVKOV)

        End If

    End Function

    ''' <summary>
    ''' Uses the same digit-run scan and increment as NOVY_NAZOV_NULOVEHO_BODU, kept as a separate
    ''' copy, so any change to the naming rule has to be made in both. For example, "V99" gives run
    ''' "99", then 100, then "V100".
    ''' </summary>
    Public Function NOVY_NAZOV_POHLADU(ByVal POSLEDNY As String) As String
        NOVY_NAZOV_POHLADU = ""

        Dim POSLEDNY_CHAR(9) As String
        For I = 0 To POSLEDNY_CHAR.Length - 1
            POSLEDNY_CHAR(I) = I
        Next I

        Dim INDEX As Integer
        Dim KONIEC As Boolean
        Dim POCET_PRVKOV As Integer

        INDEX = -1
        KONIEC = False
        POCET_PRVKOV = 1

        For J = 0 To POSLEDNY.Length - 1

            If KONIEC = True Then Exit For
            If INDEX = -1 Then
                If POSLEDNY_CHAR.Contains(POSLEDNY.Substring(J, 1)) = True Then
                    INDEX = J

                    If J = POSLEDNY.Length - 1 Then
                        KONIEC = True
                        Exit For
                    Else
                        Continue For
                    End If
                End If
            End If

            If INDEX <> -1 Then
                If POSLEDNY_CHAR.Contains(POSLEDNY.Substring(J, 1)) = False Then
                    KONIEC = True
                Else
                    If POSLEDNY_CHAR.Contains(POSLEDNY.Substring(J, 1)) = True Then
                        POCET_PRVKOV = POCET_PRVKOV + 1
                        If J = POSLEDNY.Length - 1 Then KONIEC = True
                    Else
                        '  should never occur
                    End If

                End If
            End If
        Next J

        If KONIEC = False Then
            NOVY_NAZOV_POHLADU = POSLEDNY & "001"
        Else
            Dim NOVY_CISLO As Integer
            NOVY_CISLO = Integer.Parse(POSLEDNY.Substring(INDEX, POCET_PRVKOV)) + 1
            NOVY_NAZOV_POHLADU = POSLEDNY.Substring(0, INDEX) & NOVY_CISLO.ToString().PadLeft(POCET_PRVKOV, "0"c) & POSLEDNY.Substring(INDEX + POCET_PRVKOV)

        End If

    End Function


    ''' <summary>
    ''' Collects the profiles named by the operation, unpacks its stored parameters into the NABEH,
    ''' VYBEH, VYSKY_HLBKY and NABEH_VYBEH_TYP groups plus single values, and returns the result of
    ''' PROFILOVANIE_Z_PROFILU.
    ''' </summary>
    Public Function ZAVED_INSTRUKCIU_PROFILOVANIE(ByVal POSTUP_INDEX As Integer, ByVal OPERACIA_INDEX As Integer) As UNIVERZALNY_PROFIL_STR()
        ZAVED_INSTRUKCIU_PROFILOVANIE = New UNIVERZALNY_PROFIL_STR() {}

        Dim TVORIACE_PROFILY() As String
        TVORIACE_PROFILY = New String() {}

        ' Out-of-range POSTUP_INDEX or OPERACIA_INDEX throws IndexOutOfRangeException here, before
        ' any profile lookup.
        For I = 0 To POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).TVORIACE_PROFILY.Length - 1
            ReDim Preserve TVORIACE_PROFILY(TVORIACE_PROFILY.Length)
            TVORIACE_PROFILY(TVORIACE_PROFILY.Length - 1) = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).TVORIACE_PROFILY(I)
        Next I
        Dim VYSLEDNY_PROFIL() As UNIVERZALNY_PROFIL_STR
        VYSLEDNY_PROFIL = New UNIVERZALNY_PROFIL_STR() {}

        ' The result follows the order of the operation's name list, not the order of
        ' UNIVERZALNY_PROFIL. A name with no matching profile is skipped without error. A name
        ' shared by several profiles adds every one of them.
        For J = 0 To TVORIACE_PROFILY.Length - 1
            For K = 0 To UNIVERZALNY_PROFIL.Length - 1
                If TVORIACE_PROFILY(J) = UNIVERZALNY_PROFIL(K).NAZOV Then
                    ReDim Preserve VYSLEDNY_PROFIL(VYSLEDNY_PROFIL.Length)
                    VYSLEDNY_PROFIL(VYSLEDNY_PROFIL.Length - 1) = UNIVERZALNY_PROFIL(K)
                End If
            Next K
        Next J



        Dim DRUH_OPERACIE As Double
        Dim UHOL_FREZY As Double
        Dim SMER_FREZY As Double
        Dim NATACANIE_ROZMER As Double
        Dim POSUV_OD_HRANY As Double
        Dim POSUVOV_RYCHLOSTI_POMER As Double
        Dim SPINDLE_SMER As Boolean
        Dim SPINDLE_OTACKY As Boolean
        Dim SPINDLE_OTACKY_OBMEDZENIE_SIRKY_PRIEMERU_NASTROJA As Boolean
        Dim UBERANIE_POLOTOVARU_POSUVOM_VYPNUTE As Boolean
        Dim SPINDLE_ZAPNUTE As Boolean
        Dim NABEH As NABEH
        Dim VYBEH As VYBEH
        Dim VYSKY_HLBKY As VYSKY_HLBKY
        Dim TYPY_NABEH_A_VYBEH As NABEH_VYBEH_TYP
        Dim DRUH_PRISTROJA As Boolean
        Dim PRERUSENE As Boolean
        Dim CISLO_PRERUSENIA As Integer

        ' For this operation type the PLAVAJUCE_CISLO slots are laid out as follows: 0-3 and 5 are
        ' heights, 4 is DRUH_OPERACIE, 8-10 are angle, direction and NATACANIE_ROZMER, 11-18 are
        ' NABEH/VYBEH, and 20-21 are feed values.
        DRUH_OPERACIE = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(4)
        UHOL_FREZY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(8)
        SMER_FREZY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(9)
        NATACANIE_ROZMER = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(10)
        POSUV_OD_HRANY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(20)
        POSUVOV_RYCHLOSTI_POMER = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(21)

        SPINDLE_SMER = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(0)
        SPINDLE_OTACKY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(1)
        SPINDLE_OTACKY_OBMEDZENIE_SIRKY_PRIEMERU_NASTROJA = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(3)
        UBERANIE_POLOTOVARU_POSUVOM_VYPNUTE = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(4)
        ' SPINDLE_ZAPNUTE becomes True only for PREPINAC(3) = True together with PREPINAC(4) =
        ' False. The other three combinations leave it False.
        SPINDLE_ZAPNUTE = False
        If SPINDLE_OTACKY_OBMEDZENIE_SIRKY_PRIEMERU_NASTROJA = True And UBERANIE_POLOTOVARU_POSUVOM_VYPNUTE = False Then SPINDLE_ZAPNUTE = True
        If SPINDLE_OTACKY_OBMEDZENIE_SIRKY_PRIEMERU_NASTROJA = False And UBERANIE_POLOTOVARU_POSUVOM_VYPNUTE = True Then SPINDLE_ZAPNUTE = False

        DRUH_PRISTROJA = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(2)
        NABEH.UHOL_NABEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(11)
        NABEH.POLOMER_OBLUKU_NABEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(12)
        NABEH.DLZKA_NABEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(13)
        NABEH.KOLME_PRIBLIZENIE_NABEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(14)
        VYBEH.UHOL_VYBEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(15)
        VYBEH.POLOMER_OBLUKU_VYBEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(16)
        VYBEH.DLZKA_VYBEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(17)
        VYBEH.KOLME_PRIBLIZENIE_VYBEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(18)
        VYSKY_HLBKY.PREJAZD = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(0)
        VYSKY_HLBKY.Z_DO_ZABERU = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(5)
        VYSKY_HLBKY.START_Z = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(1)
        VYSKY_HLBKY.CIELOVA_Z = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(2)
        VYSKY_HLBKY.UBYTOK_NA_ZABER = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(3)
        ' CELE_CISLO(3) and (4) hold the NABEH and VYBEH types, and CELE_CISLO(2) holds
        ' CISLO_PRERUSENIA, which goes with the PREPINAC(6) flag.
        TYPY_NABEH_A_VYBEH.TYP_NABEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).CELE_CISLO(3)
        TYPY_NABEH_A_VYBEH.TYP_VYBEH = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).CELE_CISLO(4)
        PRERUSENE = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(6)
        CISLO_PRERUSENIA = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).CELE_CISLO(2)
        ZAVED_INSTRUKCIU_PROFILOVANIE = PROFILOVANIE_Z_PROFILU(VYSLEDNY_PROFIL, DRUH_OPERACIE, UHOL_FREZY, SMER_FREZY, NATACANIE_ROZMER, SPINDLE_SMER, SPINDLE_OTACKY, SPINDLE_ZAPNUTE, NABEH, VYBEH, POSUV_OD_HRANY, POSUVOV_RYCHLOSTI_POMER, DRUH_PRISTROJA, VYSKY_HLBKY, TYPY_NABEH_A_VYBEH, PRERUSENE, CISLO_PRERUSENIA)

    End Function

    ''' <summary>
    ''' Resolves the operation's profiles the same way as ZAVED_INSTRUKCIU_PROFILOVANIE, reads its
    ''' parameters, and returns the result of RIADKY_Z_PROFILU.
    ''' </summary>
    Public Function ZAVED_INSTRUKCIU_FREZOVAT_ROVINU(ByVal POSTUP_INDEX As Integer, ByVal OPERACIA_INDEX As Integer) As UNIVERZALNY_PROFIL_STR()
        ZAVED_INSTRUKCIU_FREZOVAT_ROVINU = New UNIVERZALNY_PROFIL_STR() {}

        Dim TVORIACE_PROFILY() As String
        TVORIACE_PROFILY = New String() {}

        For I = 0 To POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).TVORIACE_PROFILY.Length - 1
            ReDim Preserve TVORIACE_PROFILY(TVORIACE_PROFILY.Length)
            TVORIACE_PROFILY(TVORIACE_PROFILY.Length - 1) = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).TVORIACE_PROFILY(I)
        Next I
        Dim VYSLEDNY_PROFIL() As UNIVERZALNY_PROFIL_STR
        VYSLEDNY_PROFIL = New UNIVERZALNY_PROFIL_STR() {}

        For J = 0 To TVORIACE_PROFILY.Length - 1
            For K = 0 To UNIVERZALNY_PROFIL.Length - 1
                If TVORIACE_PROFILY(J) = UNIVERZALNY_PROFIL(K).NAZOV Then
                    ReDim Preserve VYSLEDNY_PROFIL(VYSLEDNY_PROFIL.Length)
                    VYSLEDNY_PROFIL(VYSLEDNY_PROFIL.Length - 1) = UNIVERZALNY_PROFIL(K)
                End If
            Next K
        Next J


        'Parametre :
        Dim NUL_BOD As POCIATOK_FREZOVANIA
        Dim UHOL_FREZY As Double
        Dim UHLOVA_POZICIA As Double
        Dim PLOCHA_Z As Double
        Dim SIRKA_PREJAZDU As Double
        Dim POCET_PREJAZDOV As Double
        Dim POSUV As Double
        Dim SPINDLE_OTACKY As Boolean
        Dim SPINDLE_SMER As Boolean
        Dim RADIANY As Boolean

        ' NUL_BOD is taken from the POSTUP entry, not from the operation, so all operations of one
        ' POSTUP share it.
        NUL_BOD = POSTUP(POSTUP_INDEX).NUL_BOD
        UHOL_FREZY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(6)
        PLOCHA_Z = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(4)
        SIRKA_PREJAZDU = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(5)
        POSUV = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(8)
        UHLOVA_POZICIA = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(9)
        POCET_PREJAZDOV = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(7)
        ' PREPINAC(0) is SPINDLE_OTACKY and PREPINAC(1) is SPINDLE_SMER here, the reverse of
        ' ZAVED_INSTRUKCIU_PROFILOVANIE. PLAVAJUCE_CISLO 4-9 likewise have their own meanings for
        ' this operation type.
        SPINDLE_OTACKY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(0)
        SPINDLE_SMER = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(1)
        RADIANY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(2)

        ZAVED_INSTRUKCIU_FREZOVAT_ROVINU = RIADKY_Z_PROFILU(VYSLEDNY_PROFIL, NUL_BOD, UHOL_FREZY, PLOCHA_Z, SIRKA_PREJAZDU, POSUV, UHLOVA_POZICIA, POCET_PREJAZDOV, SPINDLE_OTACKY, SPINDLE_SMER, RADIANY)

    End Function


    ''' <summary>
    ''' Resolves the operation's profiles the same way as the other ZAVED_INSTRUKCIU_* functions,
    ''' reads the stored parameters, and returns the result of DRAZKA_Z_PROFILU.
    ''' </summary>
    Public Function ZAVED_INSTRUKCIU_DRAZKA_OBYC(ByVal POSTUP_INDEX As Integer, ByVal OPERACIA_INDEX As Integer) As UNIVERZALNY_PROFIL_STR()
        ZAVED_INSTRUKCIU_DRAZKA_OBYC = New UNIVERZALNY_PROFIL_STR() {}

        Dim TVORIACE_PROFILY() As String
        TVORIACE_PROFILY = New String() {}

        For I = 0 To POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).TVORIACE_PROFILY.Length - 1
            ReDim Preserve TVORIACE_PROFILY(TVORIACE_PROFILY.Length)
            TVORIACE_PROFILY(TVORIACE_PROFILY.Length - 1) = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).TVORIACE_PROFILY(I)
        Next I
        Dim VYSLEDNY_PROFIL() As UNIVERZALNY_PROFIL_STR
        VYSLEDNY_PROFIL = New UNIVERZALNY_PROFIL_STR() {}

        For J = 0 To TVORIACE_PROFILY.Length - 1
            For K = 0 To UNIVERZALNY_PROFIL.Length - 1
                If TVORIACE_PROFILY(J) = UNIVERZALNY_PROFIL(K).NAZOV Then
                    ReDim Preserve VYSLEDNY_PROFIL(VYSLEDNY_PROFIL.Length)
                    VYSLEDNY_PROFIL(VYSLEDNY_PROFIL.Length - 1) = UNIVERZALNY_PROFIL(K)
                End If
            Next K
        Next J



        Dim DRUH_DRAZKY As Integer
        Dim SIRKA_DRAZKY As Double
        Dim UHOL_DRAZKY As Double
        Dim NATACANIE_ROZMER As Double
        Dim SMER_DRAZKY As Boolean
        Dim VYSKA_HLBKA As VYSKY_HLBKY

        ' DRUH_DRAZKY is the only value here read from CELE_CISLO. NATACANIE_ROZMER comes from
        ' PLAVAJUCE_CISLO(5), whereas ZAVED_INSTRUKCIU_PROFILOVANIE reads it from slot 10.
        DRUH_DRAZKY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).CELE_CISLO(0)
        NATACANIE_ROZMER = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(5)
        SIRKA_DRAZKY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(8)
        UHOL_DRAZKY = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(9)

        SMER_DRAZKY = False
        ' SMER_DRAZKY simply takes the value of PREPINAC(0).
        If POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PREPINAC(0) = True Then
            SMER_DRAZKY = True
        Else
            SMER_DRAZKY = False
        End If

        ' Z_DO_ZABERU comes from PLAVAJUCE_CISLO(4) here but from slot 5 in
        ' ZAVED_INSTRUKCIU_PROFILOVANIE. The other height slots, 0-3, match that function.
        VYSKA_HLBKA.PREJAZD = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(0)
        VYSKA_HLBKA.Z_DO_ZABERU = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(4)
        VYSKA_HLBKA.START_Z = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(1)
        VYSKA_HLBKA.CIELOVA_Z = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(2)
        VYSKA_HLBKA.UBYTOK_NA_ZABER = POSTUP(POSTUP_INDEX).OPERACIE_FREZA(OPERACIA_INDEX).PLAVAJUCE_CISLO(3)

        ZAVED_INSTRUKCIU_DRAZKA_OBYC = DRAZKA_Z_PROFILU(VYSLEDNY_PROFIL, NATACANIE_ROZMER, DRUH_DRAZKY, SMER_DRAZKY, UHOL_DRAZKY, SIRKA_DRAZKY, VYSKA_HLBKA)

    End Function

End Class
