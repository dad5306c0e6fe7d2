' Builds the closing pieces of generated NC code for one process in Form1.POSTUP, in either Fanuc
' or Heidenhain form chosen by a Boolean flag. Three lookup helpers walk OPERACIE_FREZA backwards
' from a position to the nearest operation whose OPERACIA code is 1 to 5, stepping over any other
' code. The three string builders use the same backward scan to decide which coolant-off,
' spindle-stop and program-end lines to emit. All command text is read from text boxes on
' Form_NASTAVENIA at call time. Each builder numbers its lines from RIADOK + 1 upward; RIADOK is
' passed by value, so how many numbers were used shows only in the returned text.
Partial Public Class Form_vyber_postup_pre_nc_kod
    Inherits Form

    ''' <summary>
    ''' Returns, as text, the OPERACIA code of the nearest operation at or before AKT_POS whose code
    ''' is 1 to 5. The scan includes AKT_POS itself and indexes the array without a bounds check, so
    ''' AKT_POS must be a valid index. Example: codes (2, 0, 7) with AKT_POS 2 skip 7 and 0 and
    ''' return "2". With no match, or with AKT_POS below 0 so the loop never runs, the result is
    ''' "ZIADEN TYP".
    ''' </summary>
    Public Function VRAT_NAJBLIZSI_TYP_NASTROJA_NAHOR(ByVal POSTUP_INDEX As Integer, ByVal AKT_POS As Integer) As String
        Dim AKT_POS_OPER As String = "ZIADEN TYP"
        Dim J As Integer

        For J = AKT_POS To 0 Step -1
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 1 Then
                ' The integer code becomes its decimal text on assignment to the String variable,
                ' so the result is "1" to "5" rather than a number.
                AKT_POS_OPER = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 2 Then
                AKT_POS_OPER = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 3 Then
                AKT_POS_OPER = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 4 Then
                AKT_POS_OPER = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 5 Then
                AKT_POS_OPER = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA
                Exit For
            End If
        Next
        Return AKT_POS_OPER
    End Function

    ''' <summary>
    ''' Uses the same backward scan as the method above but returns the matching index instead of
    ''' the code. RETAZEC_KONIEC_PROGRAMU uses the -1 result to skip the closing block. Example:
    ''' codes (4, 0, 0) with AKT_POS 2 return 0.
    ''' </summary>
    Public Function VRAT_NAJBLIZSIU_POZICIU_NASTROJA_NAHOR(ByVal POSTUP_INDEX As Integer, ByVal AKT_POS As Integer) As Integer
        Dim NAJBLIZSIA_POZICIA = New Integer
        Dim J As Integer

        ' Sets -1 as the not-found marker, replacing the 0 from New Integer, which could not be
        ' told apart from index 0.
        NAJBLIZSIA_POZICIA = -1
        For J = AKT_POS To 0 Step -1
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 1 Then
                NAJBLIZSIA_POZICIA = J
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 2 Then
                NAJBLIZSIA_POZICIA = J
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 3 Then
                NAJBLIZSIA_POZICIA = J
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 4 Then
                NAJBLIZSIA_POZICIA = J
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 5 Then
                NAJBLIZSIA_POZICIA = J
                Exit For
            End If
        Next
        Return NAJBLIZSIA_POZICIA
    End Function

    ''' <summary>
    ''' Returns PREPINAC(0) of the nearest operation with code 1 to 5 at or before AKT_POS,
    ''' converted to Boolean. It returns False when there is no match, so a missing match looks the
    ''' same as a stored False.
    ''' </summary>
    Public Function VRAT_NAJBLIZSIU_ORIENTACIU_OTACOK_NAHOR(ByVal POSTUP_INDEX As Integer, ByVal AKT_POS As Integer) As Boolean
        Dim ORIENTACIA As Boolean = False
        Dim J As Integer

        For J = AKT_POS To 0 Step -1
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 1 Then
                ORIENTACIA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PREPINAC(0)
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 2 Then
                ORIENTACIA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PREPINAC(0)
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 3 Then
                ORIENTACIA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PREPINAC(0)
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 4 Then
                ORIENTACIA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PREPINAC(0)
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 5 Then
                ORIENTACIA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).PREPINAC(0)
                Exit For
            End If
        Next
        Return ORIENTACIA
    End Function

    ''' <summary>
    ''' Builds one numbered line that switches off the coolant of the nearest operation with code 1
    ''' to 5, searching strictly before AKT_POS. A line is written only when exactly one of
    ''' VNUTORNE, VODA or VZDUCH is set and ZIADNE is not; any other mix yields an empty string.
    ''' Example: RIADOK 10, Heidenhain, VODA only gives "11 " plus TextBox_H_chladenie_voda_vyp.Text
    ''' and a newline. With AKT_POS 0 the loop never runs and the result is empty.
    ''' </summary>
    Public Function RETAZEC_ZRUSENIA_CHLADENIA(ByVal POSTUP_INDEX As Integer, ByVal AKT_POS As Integer, ByVal RIADOK As Integer, ByVal FANUC_OR_HEIDENHAIN As Boolean) As String
        Dim RETAZEC As String = ""
        Dim CHLADENIE_STRUKTURA = New Form1.CHLADENIE_STR
        CHLADENIE_STRUKTURA.VNUTORNE = False
        CHLADENIE_STRUKTURA.VODA = False
        CHLADENIE_STRUKTURA.ZIADNE = False
        CHLADENIE_STRUKTURA.VZDUCH = False

        For J = AKT_POS - 1 To 0 Step -1   'v postupe sa nezmenilo chladenie alebo sa zrusilo ale to sa vrati spat vtedy vyvola prikaz na vypnutie chladenia ak zrusil chladenie tak uz do prikazov v N kode nebude patriit preto vypne chladenie pri tejto pozicii    
            ' When AKT_POS - 1 lies past the last index, the first pass returns empty here instead
            ' of reading outside the array. Later passes only move to smaller indexes, so only the
            ' first pass can trigger this.
            If J > Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1 Then
                Return RETAZEC
                Exit Function
            End If
            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 1 Then
                CHLADENIE_STRUKTURA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CHLADENIE
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 2 Then
                CHLADENIE_STRUKTURA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CHLADENIE
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 3 Then
                CHLADENIE_STRUKTURA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CHLADENIE
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 4 Then
                CHLADENIE_STRUKTURA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CHLADENIE
                Exit For
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 5 Then
                CHLADENIE_STRUKTURA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).CHLADENIE
                Exit For
            End If
        Next

        ' If every flag is False, either no earlier operation was found (the flags keep their
        ' initial False) or the operation carries no coolant setting. Nothing is emitted in either
        ' case.
        If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = False Then Return RETAZEC

        If FANUC_OR_HEIDENHAIN = True Then      'FANUC
            If CHLADENIE_STRUKTURA.VNUTORNE = True And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = False Then
                ' Fanuc line numbers are built by CISLO_RIADKU, whereas the Heidenhain lines below
                ' use the plain number from CStr.
                RETAZEC = CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_vnutorne_chladenie_vypnut.Text & System.Environment.NewLine
            End If
            If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = True And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = False Then
                RETAZEC = CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_chladenie_voda_vypnut.Text & System.Environment.NewLine
            End If
            If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = True And CHLADENIE_STRUKTURA.ZIADNE = False Then
                RETAZEC = CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_chladenie_vzduch_vypnut.Text & System.Environment.NewLine
            End If
        End If

        If FANUC_OR_HEIDENHAIN = False Then     'HEIDENHAIN
            If CHLADENIE_STRUKTURA.VNUTORNE = True And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = False Then
                RETAZEC = CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_chladenie_vnutorne_voda_vyp.Text & System.Environment.NewLine
            End If
            If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = True And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = False Then
                RETAZEC = CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_chladenie_voda_vyp.Text & System.Environment.NewLine
            End If
            If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = True And CHLADENIE_STRUKTURA.ZIADNE = False Then
                RETAZEC = CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_chladenie_vzduch_vyp.Text & System.Environment.NewLine
            End If
        End If

        Return RETAZEC

    End Function

    ''' <summary>
    ''' Produces the closing block only when AKT_POS is the last index of OPERACIE_FREZA; any other
    ''' position gives an empty string. The coolant is taken from the nearest operation with code 1
    ''' to 5 at or before AKT_POS, whereas RETAZEC_ZRUSENIA_CHLADENIA starts one step earlier.
    ''' </summary>
    Public Function RETAZEC_KONIEC_PROGRAMU(ByVal POSTUP_INDEX As Integer, ByVal AKT_POS As Integer, ByVal RIADOK As Integer, ByVal FANUC_OR_HEIDENHAIN As Boolean) As String
        'v'RIADOK' je cislo kodu
        Dim RETAZEC As String = ""
        Dim POS As Integer

        If (Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1) = AKT_POS Then        'ukoncovacia operacia
            POS = VRAT_NAJBLIZSIU_POZICIU_NASTROJA_NAHOR(POSTUP_INDEX, AKT_POS)
            ' If no operation up to the end has code 1 to 5, no closing block is written at all,
            ' not even the program end.
            If POS = -1 Then Return ""
            Dim CHLADENIE_STRUKTURA = New Form1.CHLADENIE_STR           'v ukoncujucej operacii vypnutie otacok a chladenia
            CHLADENIE_STRUKTURA.VNUTORNE = False
            CHLADENIE_STRUKTURA.VODA = False
            CHLADENIE_STRUKTURA.ZIADNE = False
            CHLADENIE_STRUKTURA.VZDUCH = False
            CHLADENIE_STRUKTURA = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(POS).CHLADENIE
            ' ZIADNE alone means there is no coolant to switch off. For Fanuc this gives the
            ' spindle stop at RIADOK + 1, the program end at RIADOK + 2, then the file-end text
            ' with no number and no closing newline.
            If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = True Then
                If FANUC_OR_HEIDENHAIN = True Then
                    Return RETAZEC & CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_otacky_vypnut.Text & System.Environment.NewLine & CISLO_RIADKU(RIADOK + 2) & " " & Form_NASTAVENIA.TextBox_fanuc_koniec_programu.Text & System.Environment.NewLine & Form_NASTAVENIA.TextBox_fanuc_koniec_suboru.Text
                End If
                If FANUC_OR_HEIDENHAIN = False Then
                    ' The Heidenhain text here has no trailing newline and holds only the program
                    ' end line.
                    Return RETAZEC & CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_koniec_programu.Text
                End If
            End If

            ' With exactly one coolant flag set, Fanuc output has three numbered lines (spindle
            ' stop, coolant off, program end at RIADOK + 1 to + 3), followed by the unnumbered
            ' file-end text.
            If FANUC_OR_HEIDENHAIN = True Then      'fanuc
                If CHLADENIE_STRUKTURA.VNUTORNE = True And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = False Then
                    RETAZEC = CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_otacky_vypnut.Text & System.Environment.NewLine & CISLO_RIADKU(RIADOK + 2) & " " & Form_NASTAVENIA.TextBox_fanuc_vnutorne_chladenie_vypnut.Text & System.Environment.NewLine & CISLO_RIADKU(RIADOK + 3) & " " & Form_NASTAVENIA.TextBox_fanuc_koniec_programu.Text & System.Environment.NewLine & Form_NASTAVENIA.TextBox_fanuc_koniec_suboru.Text
                    Return RETAZEC
                End If
                If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = True And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = False Then
                    RETAZEC = CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_otacky_vypnut.Text & System.Environment.NewLine & CISLO_RIADKU(RIADOK + 2) & " " & Form_NASTAVENIA.TextBox_fanuc_chladenie_voda_vypnut.Text & System.Environment.NewLine & CISLO_RIADKU(RIADOK + 3) & " " & Form_NASTAVENIA.TextBox_fanuc_koniec_programu.Text & System.Environment.NewLine & Form_NASTAVENIA.TextBox_fanuc_koniec_suboru.Text
                    Return RETAZEC
                End If
                If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = True And CHLADENIE_STRUKTURA.ZIADNE = False Then
                    RETAZEC = CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_otacky_vypnut.Text & System.Environment.NewLine & CISLO_RIADKU(RIADOK + 2) & " " & Form_NASTAVENIA.TextBox_fanuc_chladenie_vzduch_vypnut.Text & System.Environment.NewLine & CISLO_RIADKU(RIADOK + 3) & " " & Form_NASTAVENIA.TextBox_fanuc_koniec_programu.Text & System.Environment.NewLine & Form_NASTAVENIA.TextBox_fanuc_koniec_suboru.Text
                    Return RETAZEC
                End If
            End If
            ' Heidenhain output has two numbered lines, coolant off and then program end, with no
            ' spindle-stop line and no trailing newline. Example: RIADOK 20 with VZDUCH gives "21
            ' " plus the air-off text, a newline, then "22 " plus the program-end text.
            If FANUC_OR_HEIDENHAIN = False Then     'heidenhain
                If CHLADENIE_STRUKTURA.VNUTORNE = True And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = False Then
                    RETAZEC = CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_chladenie_vnutorne_voda_vyp.Text & System.Environment.NewLine & CStr(RIADOK + 2) & " " & Form_NASTAVENIA.TextBox_H_koniec_programu.Text
                    Return RETAZEC
                End If
                If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = True And CHLADENIE_STRUKTURA.VZDUCH = False And CHLADENIE_STRUKTURA.ZIADNE = False Then
                    RETAZEC = CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_chladenie_voda_vyp.Text & System.Environment.NewLine & CStr(RIADOK + 2) & " " & Form_NASTAVENIA.TextBox_H_koniec_programu.Text
                    Return RETAZEC
                End If
                If CHLADENIE_STRUKTURA.VNUTORNE = False And CHLADENIE_STRUKTURA.VODA = False And CHLADENIE_STRUKTURA.VZDUCH = True And CHLADENIE_STRUKTURA.ZIADNE = False Then
                    RETAZEC = CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_chladenie_vzduch_vyp.Text & System.Environment.NewLine & CStr(RIADOK + 2) & " " & Form_NASTAVENIA.TextBox_H_koniec_programu.Text
                    Return RETAZEC
                End If
            End If
        End If

        ' This is reached when AKT_POS is not the last index or when the flags match none of the
        ' patterns above, such as all False or two flags set. Both cases return an empty string.
        Return RETAZEC
    End Function

    ''' <summary>
    ''' Emits one spindle-stop line numbered RIADOK + 1 if any operation with code 1 to 5 exists
    ''' strictly before AKT_POS; otherwise it returns an empty string. One test of each Boolean pair
    ''' always holds, so the first match ends the method, and which operation matched never changes
    ''' the text.
    ''' </summary>
    Public Function RETAZEC_ZASTAVENIA_VRETENA(ByVal POSTUP_INDEX As Integer, ByVal AKT_POS As Integer, ByVal RIADOK As Integer, ByVal FANUC_OR_HEIDENHAIN As Boolean) As String
        Dim RETAZEC As String = ""

        For J As Integer = AKT_POS - 1 To 0 Step -1
            ' Applies the same first-pass guard as RETAZEC_ZRUSENIA_CHLADENIA: if AKT_POS - 1 lies
            ' past the last index, the method returns empty.
            If J > Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1 Then Return RETAZEC : Exit Function

            If Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 1 Then
                ' Fanuc uses the same spindle-off text that RETAZEC_KONIEC_PROGRAMU writes, while
                ' Heidenhain uses TextBox_H_stop_otacaniu_vretena.Text.
                If FANUC_OR_HEIDENHAIN = True Then Return CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_otacky_vypnut.Text & System.Environment.NewLine
                If FANUC_OR_HEIDENHAIN = False Then Return CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_stop_otacaniu_vretena.Text & System.Environment.NewLine
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 2 Then
                If FANUC_OR_HEIDENHAIN = True Then Return CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_otacky_vypnut.Text & System.Environment.NewLine
                If FANUC_OR_HEIDENHAIN = False Then Return CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_stop_otacaniu_vretena.Text & System.Environment.NewLine
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 3 Then
                If FANUC_OR_HEIDENHAIN = True Then Return CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_otacky_vypnut.Text & System.Environment.NewLine
                If FANUC_OR_HEIDENHAIN = False Then Return CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_stop_otacaniu_vretena.Text & System.Environment.NewLine
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 4 Then
                If FANUC_OR_HEIDENHAIN = True Then Return CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_otacky_vypnut.Text & System.Environment.NewLine
                If FANUC_OR_HEIDENHAIN = False Then Return CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_stop_otacaniu_vretena.Text & System.Environment.NewLine
            ElseIf Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA = 5 Then
                If FANUC_OR_HEIDENHAIN = True Then Return CISLO_RIADKU(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_fanuc_otacky_vypnut.Text & System.Environment.NewLine
                If FANUC_OR_HEIDENHAIN = False Then Return CStr(RIADOK + 1) & " " & Form_NASTAVENIA.TextBox_H_stop_otacaniu_vretena.Text & System.Environment.NewLine
            End If

        Next

        ' Returns empty when AKT_POS is 0 or less, or when every earlier operation has a code
        ' outside 1 to 5.
        Return RETAZEC
    End Function

End Class
