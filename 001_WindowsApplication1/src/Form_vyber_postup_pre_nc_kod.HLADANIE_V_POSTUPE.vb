' Answers look-ahead questions about the operation list Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.
' From a given position, each search walks forward to the first entry whose OPERACIA code it
' recognises and returns one value from that entry: a CELE_CISLO number, a RETAZEC name, a
' PLAVAJUCE_CISLO distance or a start point. Only the tool search looks at codes 1 to 5. The other
' four searches share codes 10, 11, 12, 20 to 25, 30 and 40. All of them only read that shared
' global array, so it must be filled before they are called. Two small formatters produce
' whole-number text and prefixed, zero-padded line labels, and the second also updates a counter
' form.
Partial Public Class Form_vyber_postup_pre_nc_kod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns CELE_CISLO(0) of the next entry after AKT_POS whose OPERACIA is 1 to 5. The entry at
    ''' AKT_POS itself is never examined, because each pass looks at J + 1. If no entry matches
    ''' before the end, UPLNE_PRVY is returned. POSLEDNY_POUZITY comes back only when AKT_POS is
    ''' already past the last index and the loop never runs. Example: with five entries, AKT_POS =
    ''' 1, and entry 4 having OPERACIA 1 and CELE_CISLO(0) = 7, passes J = 1 and 2 check entries 2
    ''' and 3, and J = 3 finds entry 4 and returns 7.
    ''' </summary>
    Function NAJDI_DALSI_NASTROJ_V_POSTUPE(ByVal POSTUP_INDEX As Integer, ByVal AKT_POS As Integer, ByVal POSLEDNY_POUZITY As Integer, ByVal UPLNE_PRVY As Integer) As Integer
        Dim DALSI_POUZITY As Integer
        Dim J As Integer
        DALSI_POUZITY = POSLEDNY_POUZITY
        For J = AKT_POS To Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1
            ' This test runs before the J + 1 reads below, so the array is never read past its
            ' end. When AKT_POS equals the last index, it fires on the first pass and returns
            ' UPLNE_PRVY.
            If J = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1 Then DALSI_POUZITY = UPLNE_PRVY : Exit For
            ' Codes 1 to 5 all read the same slot, so any of them ends the scan with that entry's
            ' CELE_CISLO(0).
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 1 Then DALSI_POUZITY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 2 Then DALSI_POUZITY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 3 Then DALSI_POUZITY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 4 Then DALSI_POUZITY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 5 Then DALSI_POUZITY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
        Next
        NAJDI_DALSI_NASTROJ_V_POSTUPE = DALSI_POUZITY
    End Function

    ''' <summary>
    ''' Returns the start point of the next recognised operation after INDEX. The loop begins at
    ''' INDEX + 1 and reads entry J directly, so the entry at INDEX is skipped, as in the other
    ''' searches. INDEX is ByRef but is never changed. Unlisted codes, such as 1 to 5, are stepped
    ''' over.
    ''' </summary>
    Function NAJDI_NAJBLIZSIU_SURADNICU_V_POSTUPE(ByVal POSTUP_INDEX As Integer, ByRef INDEX As Integer) As Form1.B
        Dim NAJBLIZSIA_SURADNICA As Form1.B
        Dim J As Integer
        ' This label marks the fallback result. It is returned when nothing matches, or when a
        ' matched entry's sub-case assigns nothing. Any match replaces the whole value, Popis
        ' included.
        NAJBLIZSIA_SURADNICA.Popis = "NAJBLIZSIA_SURADNICA"
        For J = INDEX + 1 To Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1
            ' vrtacie cykly 10, 11 a 12 zacinaju na prvej diere
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 10 Or Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 11 Or Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 12 Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).BODY(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 20 Then
                ' Code 20 takes the start point only when exactly one of JE_L and JE_K is True. If
                ' both or neither are set, nothing is assigned, but Exit For still stops the
                ' search, so the fallback is returned instead of a later entry's point.
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).JE_L = True And Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).JE_K = False Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).START_P
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).JE_K = True And Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).JE_L = False Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).START_P
                Exit For
            End If
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 21 Then
                ' CELE_CISLO(3) chooses the point: 0 takes the first object's START_P, while 1 and
                ' 2 pass NABEH.L_KOLME_PRIBLIZENIE or NABEH.L_NABEH to Form1.PARAMETER_L_X1Y1. Any
                ' other value assigns nothing but still ends the scan.
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CELE_CISLO(3) = 0 Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).START_P
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CELE_CISLO(3) = 1 Then NAJBLIZSIA_SURADNICA = Form1.PARAMETER_L_X1Y1(Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).NABEH.L_KOLME_PRIBLIZENIE)
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CELE_CISLO(3) = 2 Then NAJBLIZSIA_SURADNICA = Form1.PARAMETER_L_X1Y1(Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).NABEH.L_NABEH)
                Exit For
            End If
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 22 Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).START_P : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 23 Then
                ' PREPINAC(1) chooses the list: True reads POLE_OBJEKTOV and False reads
                ' POLE_OBJEKTOV_OSTAVAJUCICH1, taking element 0's START_P in both cases.
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PREPINAC(1) = True Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).START_P
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PREPINAC(1) = False Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV_OSTAVAJUCICH1(0).START_P
                Exit For
            End If
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 24 Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).START_P : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 25 Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).START_P : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 30 Then
                ' Uses the same CELE_CISLO(3) selection as code 21.
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CELE_CISLO(3) = 0 Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).START_P
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CELE_CISLO(3) = 1 Then NAJBLIZSIA_SURADNICA = Form1.PARAMETER_L_X1Y1(Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).NABEH.L_KOLME_PRIBLIZENIE)
                If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CELE_CISLO(3) = 2 Then NAJBLIZSIA_SURADNICA = Form1.PARAMETER_L_X1Y1(Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).NABEH.L_NABEH)
                Exit For
            End If
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 40 Then NAJBLIZSIA_SURADNICA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PROFILY(0).POLE_OBJEKTOV(0).START_P : Exit For
        Next
        NAJDI_NAJBLIZSIU_SURADNICU_V_POSTUPE = NAJBLIZSIA_SURADNICA
    End Function

    ''' <summary>
    ''' Returns, as text, CELE_CISLO(0) of the next recognised entry after INDEX, or CELE_CISLO(1)
    ''' for code 22. If INDEX is already past the last index, the loop never runs and "XXX" is
    ''' returned.
    ''' </summary>
    Function NAJDI_NAJBLIZSIE_OTACKY(ByVal POSTUP_INDEX As Integer, ByRef INDEX As Integer, ByVal M_S As Integer) As String
        Dim J As Integer
        NAJDI_NAJBLIZSIE_OTACKY = "XXX"
        For J = INDEX To Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1
            ' This branch is reached on the last index, before any J + 1 read. M_S = 1 gives the
            ' message in parentheses and M_S = 2 gives the semicolon-prefixed form. Only these two
            ' values leave the loop here, so callers pass 1 or 2.
            If J + 1 > Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1 Then
                If M_S = 1 Then NAJDI_NAJBLIZSIE_OTACKY = "(ERR - TOOLPATH MISSSING)" : Exit For
                If M_S = 2 Then NAJDI_NAJBLIZSIE_OTACKY = ";ERR - TOOLPATH MISSSING" : Exit For
            End If

            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 10 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 11 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 12 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 20 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 21 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            ' Code 22 is the only case here that reads slot 1 instead of slot 0. The other
            ' searches treat code 22 like the remaining codes.
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 22 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(1) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 23 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 30 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 40 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 24 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 25 Then NAJDI_NAJBLIZSIE_OTACKY = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).CELE_CISLO(0) : Exit For
        Next
    End Function

    ''' <summary>
    ''' Uses the same forward scan, returning RETAZEC(0) of the next recognised entry. When the end
    ''' is reached, the result is always the semicolon-prefixed error text. If INDEX is already past
    ''' the end, "XXX" is returned.
    ''' </summary>
    Function NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H(ByVal POSTUP_INDEX As Integer, ByRef INDEX As Integer) As String
        Dim J As Integer
        NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = "XXX"
        For J = INDEX To Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1
            If J + 1 > Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = ";ERR - TOOLPATH MISSSING" : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 10 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 11 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 12 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 20 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 21 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 22 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 23 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 24 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 25 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 30 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 40 Then NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).RETAZEC(0) : Exit For
        Next
    End Function

    ''' <summary>
    ''' Returns PLAVAJUCE_CISLO(0) of the next recognised entry after INDEX, as text. The starting
    ''' value of -1 comes back as "-1" only when INDEX is past the last index. Reaching the end
    ''' without a match gives 10000.
    ''' </summary>
    Function NAJDI_NAJBLIZSI_PREJAZD(ByVal POSTUP_INDEX As Integer, ByRef INDEX As Integer) As String
        Dim J As Integer
        Dim NAJBLIZSI_PREJAZD As Double
        NAJBLIZSI_PREJAZD = -1

        For J = INDEX To Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1
            If J + 1 > Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1 Then NAJBLIZSI_PREJAZD = 10000 : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 10 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 11 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 12 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 20 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 21 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 22 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 23 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 30 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 40 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 24 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).OPERACIA = 25 Then NAJBLIZSI_PREJAZD = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J + 1).PLAVAJUCE_CISLO(0) : Exit For
        Next
        ' CStr follows the current culture, so 2.5 becomes "2.5" or "2,5" depending on the
        ' system's decimal separator.
        NAJDI_NAJBLIZSI_PREJAZD = CStr(NAJBLIZSI_PREJAZD)
    End Function

    ''' <summary>
    ''' The custom pattern "0" drops all decimals and rounds: 12.4 gives "12" and 12.6 gives "13".
    ''' This function shares its name with the entries' CELE_CISLO arrays, but those are member
    ''' accesses on the entries, not calls to this function.
    ''' </summary>
    Function CELE_CISLO(ByVal X As Double) As String
        CELE_CISLO = String.Format("{0:0}", X)
    End Function

    ''' <summary>
    ''' Joins the prefix text from Form_NASTAVENIA with INDEX padded to at least four digits. With
    ''' prefix "N", INDEX 7 gives "N0007". PadLeft never truncates, so 12345 stays at five digits.
    ''' </summary>
    Function CISLO_RIADKU(ByVal INDEX As Integer) As String
        Dim S As String
        Dim P As String
        S = INDEX.ToString.PadLeft(4, "0"c)
        P = Form_NASTAVENIA.TextBox_fanuc_cislo_riadku.Text
        ' The counter form shows the bare padded number. Refresh repaints both labels immediately
        ' instead of waiting for the message loop, so the display updates even while the caller
        ' keeps the UI thread busy.
        Form_POCITADLO_RIADKOV.Label_riadok.Text = S
        Form_POCITADLO_RIADKOV.Label_riadok.Refresh()
        Form_POCITADLO_RIADKOV.Label_popis_cislovania.Refresh()
        CISLO_RIADKU = P + S
    End Function


End Class
