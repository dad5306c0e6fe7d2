' Fills the edit boxes from the parsed parameters of the line under the cursor and shows every
' stored G, M, tool and coordinate address with its line and character position in a message box.
' It also converts address text to numbers and merges a newly read G or M code into an existing
' code list. A merge replaces an entry from the same modal group instead of adding the new code
' beside it. Each merge builds a new array from the incoming one, overwrites matching group
' members in place, and appends the code only when no entry holds its value yet.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads everything from RETAZEC(CURSOR_LINE), so CURSOR_LINE must index an existing entry. S
    ''' and H show the integer part CELE_C, while the other addresses show the floating value
    ''' PLAVAJUCE_C.
    ''' </summary>
    Private Sub Panel_CODE_DoubleClick(sender As Object, e As EventArgs) Handles Panel_CODE.DoubleClick


        TextBox_F.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.F.PLAVAJUCE_C
        TextBox_X.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.X.PLAVAJUCE_C
        TextBox_Y.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.Y.PLAVAJUCE_C
        TextBox_Z.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.Z.PLAVAJUCE_C
        TextBox_I.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.I.PLAVAJUCE_C
        TextBox_J.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.J.PLAVAJUCE_C
        TextBox_K.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.K.PLAVAJUCE_C


        TextBox_P.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.P.PLAVAJUCE_C
        TextBox_Q.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.Q.PLAVAJUCE_C
        TextBox_R.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.R.PLAVAJUCE_C
        TextBox_S.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.S.CELE_C

        TextBox_H.Text = RETAZEC(CURSOR_LINE).PARAMETRE_KODU.H.CELE_C

        ' The last 90 or 91 in the list wins. If neither code is present, TextBox_ABS_INC keeps
        ' whatever text it had before. The integer is converted to the string "90" or "91" on
        ' assignment.
        For N = 0 To RETAZEC(CURSOR_LINE).PARAMETRE_KODU.G_CODES.Length - 1
            If RETAZEC(CURSOR_LINE).PARAMETRE_KODU.G_CODES(N).CELE_C = 90 Then TextBox_ABS_INC.Text = (90)
            If RETAZEC(CURSOR_LINE).PARAMETRE_KODU.G_CODES(N).CELE_C = 91 Then TextBox_ABS_INC.Text = (91)

        Next

        ' In informacie pre ladenie  ako aj editovanie :)

        Dim A, B, C, D, E_TEXT, F As String


        ' Each section string lists one address per row as "value LINE=n CHAR=m", using the line
        ' and character position stored when the code was parsed.
        A = "" ' IN INFO AKE G KODY a ich lini V TEXTE
        For n = 0 To RETAZEC(CURSOR_LINE).PARAMETRE_KODU.G_CODES.Length - 1
            A &= RETAZEC(CURSOR_LINE).PARAMETRE_KODU.G_CODES(n).CELE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.G_CODES(n).LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.G_CODES(n).INDEX_CHAR & Environment.NewLine
        Next

        B = "" ' IN INFO AKE M KODY a ich lini V TEXTE
        For n = 0 To RETAZEC(CURSOR_LINE).PARAMETRE_KODU.M_CODES.Length - 1
            B &= RETAZEC(CURSOR_LINE).PARAMETRE_KODU.M_CODES(n).CELE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.M_CODES(n).LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.M_CODES(n).INDEX_CHAR & Environment.NewLine
        Next

        C = "" ' IN INFO AKE TALL KODY a ich lini V TEXTE
        For n = 0 To RETAZEC(CURSOR_LINE).PARAMETRE_KODU.T_ALL.Length - 1
            C &= RETAZEC(CURSOR_LINE).PARAMETRE_KODU.T_ALL(n).CELE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.T_ALL(n).LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.T_ALL(n).INDEX_CHAR & Environment.NewLine
        Next

        ' Tool changes get their own section, separate from the T addresses collected in C.
        F = "" ' IN INFO AKE vsetky zmeny nastroja KODY a ich lini V TEXTE G a M KODY
        For n = 0 To RETAZEC(CURSOR_LINE).PARAMETRE_KODU.TOOL_CHANGE_M_ALL.Length - 1
            F &= RETAZEC(CURSOR_LINE).PARAMETRE_KODU.TOOL_CHANGE_M_ALL(n).CELE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.TOOL_CHANGE_M_ALL(n).LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.TOOL_CHANGE_M_ALL(n).INDEX_CHAR & Environment.NewLine
        Next

        ' Coordinates and arc centres are single addresses, not arrays, so each one is written
        ' once even if its values were never set.
        D = "" ' IN INFO AKE COORIDNATIE a ich lini V TEXTE
        D &= "X " & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.X.PLAVAJUCE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.X.LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.X.INDEX_CHAR & Environment.NewLine
        D &= "Y " & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.Y.PLAVAJUCE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.Y.LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.Y.INDEX_CHAR & Environment.NewLine
        D &= "Z " & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.Z.PLAVAJUCE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.Z.LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.Z.INDEX_CHAR & Environment.NewLine

        D &= "I " & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.I.PLAVAJUCE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.I.LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.I.INDEX_CHAR & Environment.NewLine
        D &= "J " & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.J.PLAVAJUCE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.J.LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.J.INDEX_CHAR & Environment.NewLine
        D &= "K " & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.K.PLAVAJUCE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.K.LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.K.INDEX_CHAR & Environment.NewLine

        E_TEXT = "" ' IN INFO AKE T_ACT a ich lini V TEXTE
        E_TEXT &= "T_ACT " & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.T_ACT.CELE_C & " LINE=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.T_ACT.LINE & " CHAR=" & RETAZEC(CURSOR_LINE).PARAMETRE_KODU.T_ACT.INDEX_CHAR & Environment.NewLine

        ' Sections appear in a fixed order: G, M, T, tool changes, coordinates, then T_ACT.
        MsgBox("(G-CODES)" & Environment.NewLine & A & Environment.NewLine & "(M-CODES)" & Environment.NewLine & B & Environment.NewLine & "(T-CODES-ALL)" & Environment.NewLine & C & Environment.NewLine & "(TOOL_CHANGES_ALL)" & Environment.NewLine & F & Environment.NewLine & "(COOR-CODES)" & Environment.NewLine & D & Environment.NewLine & "(T_ACT)" & Environment.NewLine & E_TEXT)


    End Sub

    ''' <summary>
    ''' Each listed separator becomes the current culture's number decimal separator before
    ''' parsing. Example: "12.5" with {"."} on a culture using "," becomes "12,5" and parses as
    ''' 12.5.
    ''' </summary>
    Function PREVEZMI_DOUBE_ZO_STRING(STR As String, SEPARATORY() As String) As Double
        Dim DESATINNA = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

        Dim pomocny_STR As String = STR

        ' Separators are replaced in list order. If the culture already uses a listed separator,
        ' that replacement changes nothing.
        For N = 0 To SEPARATORY.Length - 1
            pomocny_STR = pomocny_STR.Replace(SEPARATORY(N), DESATINNA) ' nahradím MATLAB/Java/ delilec na oficiálny systémový decimal delilec napr ","
        Next


        Dim VR_DOUBLE As Double

        ' TryParse uses the current culture, so text such as "1.2.3" or "abc" fails. Unparseable
        ' text returns -0.001 instead of throwing.
        If (Double.TryParse(pomocny_STR, VR_DOUBLE) = True) Then
            Return CDbl(pomocny_STR)
        Else
            Return -0.001
        End If

    End Function

    ''' <summary>
    ''' Integer.Parse throws on text like "1.5" or a blank value. The Integer result is widened to
    ''' Double, and the callers narrow it back to Integer.
    ''' </summary>
    Function PREVEZMI_INTEGER_ZO_STRING(STR As String) As Double

        Return Integer.Parse(STR)

    End Function

    ''' <summary>
    ''' Merges the G code held in X into G_KODY for program line LINE and returns the merged array.
    ''' X.PREMENNA_ZA_ADRESOV must be integer text, because the parse above throws otherwise.
    ''' </summary>
    Function PRIADAJ_ALEBO_ZMEN_G_KOD(X As CAST_OODELENA_SEPARATORMY, G_KODY() As ADRESA, LINE As Integer) As ADRESA()
        Dim HODNOTA_INTEGER_ZO_STRINGU As Integer = PREVEZMI_INTEGER_ZO_STRING(X.PREMENNA_ZA_ADRESOV)

        Dim pomocny_gkody() As ADRESA = New ADRESA() {}

        ' The array grows by one slot per incoming element, and all six fields are carried over.
        ' The result has the same order and length as G_KODY before any append.
        For N = 0 To G_KODY.Length - 1

            ReDim Preserve pomocny_gkody(pomocny_gkody.Length - 1 + 1)

            pomocny_gkody(pomocny_gkody.Length - 1).CELE_C = G_KODY(N).CELE_C
            pomocny_gkody(pomocny_gkody.Length - 1).PLAVAJUCE_C = G_KODY(N).PLAVAJUCE_C
            pomocny_gkody(pomocny_gkody.Length - 1).OP = G_KODY(N).OP
            pomocny_gkody(pomocny_gkody.Length - 1).RET = G_KODY(N).RET
            pomocny_gkody(pomocny_gkody.Length - 1).LINE = G_KODY(N).LINE
            pomocny_gkody(pomocny_gkody.Length - 1).INDEX_CHAR = G_KODY(N).INDEX_CHAR

        Next

        ' kontrola novoUlozeneho kodu voci všetkým programovaciam adresarov , priemer /radius ...
        For S = 0 To pomocny_gkody.Length - 1

            ' A branch fires only when the new code and the existing entry belong to the same
            ' group list. The entry then takes the new code, its line and its start index, while
            ' PLAVAJUCE_C, OP and RET keep their old values. Example: existing 90 with new 91,
            ' both in the ABS_INC list, becomes 91 at the new position.
            If ZOZNAM_TYP_PROGRAMOVANIA_ABS_INC.Contains(HODNOTA_INTEGER_ZO_STRINGU) = True And ZOZNAM_TYP_PROGRAMOVANIA_ABS_INC.Contains(pomocny_gkody(S).CELE_C) = True Then
                pomocny_gkody(S).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
                pomocny_gkody(S).LINE = LINE
                pomocny_gkody(S).INDEX_CHAR = X.START_INDEX
            ElseIf ZOZNAM_ROVIN_FREZOVANIA.Contains(HODNOTA_INTEGER_ZO_STRINGU) = True And ZOZNAM_ROVIN_FREZOVANIA.Contains(pomocny_gkody(S).CELE_C) = True Then
                pomocny_gkody(S).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
                pomocny_gkody(S).LINE = LINE
                pomocny_gkody(S).INDEX_CHAR = X.START_INDEX
            ElseIf ZOZNAM_TYPOV_POSUVU.Contains(HODNOTA_INTEGER_ZO_STRINGU) = True And ZOZNAM_TYPOV_POSUVU.Contains(pomocny_gkody(S).CELE_C) = True Then
                pomocny_gkody(S).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
                pomocny_gkody(S).LINE = LINE
                pomocny_gkody(S).INDEX_CHAR = X.START_INDEX
            ElseIf ZOZNAM_ROVIN_FREZOVANIA.Contains(HODNOTA_INTEGER_ZO_STRINGU) = True And ZOZNAM_ROVIN_FREZOVANIA.Contains(pomocny_gkody(S).CELE_C) = True Then
                pomocny_gkody(S).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
                pomocny_gkody(S).LINE = LINE
                pomocny_gkody(S).INDEX_CHAR = X.START_INDEX
            ElseIf ZOZNAM_TYPOV_KOREKCIE.Contains(HODNOTA_INTEGER_ZO_STRINGU) = True And ZOZNAM_TYPOV_KOREKCIE.Contains(pomocny_gkody(S).CELE_C) = True Then
                pomocny_gkody(S).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
                pomocny_gkody(S).LINE = LINE
                pomocny_gkody(S).INDEX_CHAR = X.START_INDEX
            Else
                ' NIC
            End If

        Next

        ' After replacement, the new value is already present when a group branch fired, so
        ' nothing is appended. A new value equal to an entry outside every list is also not
        ' appended, and that entry keeps its old LINE and INDEX_CHAR.
        Dim TYP_BOOLEAN As Boolean = False
        ' kontrola ci sa uz rovnaky kod nenachadza v zozname ak nie pridaj:)
        For N = 0 To pomocny_gkody.Length - 1
            If HODNOTA_INTEGER_ZO_STRINGU = pomocny_gkody(N).CELE_C Then TYP_BOOLEAN = True
        Next

        If TYP_BOOLEAN = False Then
            ' An appended entry sets only CELE_C, LINE and INDEX_CHAR, so its other fields stay at
            ' their defaults. Example: [17] merged with a code in no matching group becomes [17,
            ' code].
            ReDim Preserve pomocny_gkody(pomocny_gkody.Length - 1 + 1)
            pomocny_gkody(pomocny_gkody.Length - 1).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
            pomocny_gkody(pomocny_gkody.Length - 1).LINE = LINE
            pomocny_gkody(pomocny_gkody.Length - 1).INDEX_CHAR = X.START_INDEX
        End If


        Return pomocny_gkody

    End Function

    ''' <summary>
    ''' Does the same merge as the G version, using the spindle and coolant lists plus the machine's
    ''' tool-change number read from the Moznosti_stroja form.
    ''' </summary>
    Function PRIADAJ_ALEBO_ZMEN_M_KOD(X As CAST_OODELENA_SEPARATORMY, M_KODY() As ADRESA, LINE As Integer) As ADRESA()

        Dim HODNOTA_INTEGER_ZO_STRINGU As Integer = PREVEZMI_INTEGER_ZO_STRING(X.PREMENNA_ZA_ADRESOV)

        Dim POMOCNY_MKODY() As ADRESA = New ADRESA() {}

        For N = 0 To M_KODY.Length - 1

            ReDim Preserve POMOCNY_MKODY(POMOCNY_MKODY.Length - 1 + 1)

            POMOCNY_MKODY(POMOCNY_MKODY.Length - 1).CELE_C = M_KODY(N).CELE_C
            POMOCNY_MKODY(POMOCNY_MKODY.Length - 1).PLAVAJUCE_C = M_KODY(N).PLAVAJUCE_C
            POMOCNY_MKODY(POMOCNY_MKODY.Length - 1).OP = M_KODY(N).OP
            POMOCNY_MKODY(POMOCNY_MKODY.Length - 1).RET = M_KODY(N).RET
            POMOCNY_MKODY(POMOCNY_MKODY.Length - 1).LINE = M_KODY(N).LINE
            POMOCNY_MKODY(POMOCNY_MKODY.Length - 1).INDEX_CHAR = M_KODY(N).INDEX_CHAR

        Next

        ' kontrola z novou vlozeneho kodu voci vsetkym uz vlozenym znackam
        For N = 0 To POMOCNY_MKODY.Length - 1

            ' Spindle and coolant codes replace an earlier code of the same group in place,
            ' keeping the list at one entry per group.
            If ZOZNAM_OVLADANIA_VRETENA.Contains(HODNOTA_INTEGER_ZO_STRINGU) = True And ZOZNAM_OVLADANIA_VRETENA.Contains(POMOCNY_MKODY(N).CELE_C) = True Then
                POMOCNY_MKODY(N).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
                POMOCNY_MKODY(N).LINE = LINE
                POMOCNY_MKODY(N).INDEX_CHAR = X.START_INDEX
            ElseIf ZOZNAM_OVLADANIA_CHLADENIA.Contains(HODNOTA_INTEGER_ZO_STRINGU) = True And ZOZNAM_OVLADANIA_CHLADENIA.Contains(POMOCNY_MKODY(N).CELE_C) = True Then
                POMOCNY_MKODY(N).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
                POMOCNY_MKODY(N).LINE = LINE
                POMOCNY_MKODY(N).INDEX_CHAR = X.START_INDEX
            ElseIf HODNOTA_INTEGER_ZO_STRINGU = PREVEZMI_INTEGER_ZO_STRING(My.Forms.Moznosti_stroja.TextBox_vymena_nstroja.Text) And POMOCNY_MKODY(N).CELE_C = PREVEZMI_INTEGER_ZO_STRING(My.Forms.Moznosti_stroja.TextBox_vymena_nstroja.Text) Then
                POMOCNY_MKODY(N).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
                POMOCNY_MKODY(N).LINE = LINE
                POMOCNY_MKODY(N).INDEX_CHAR = X.START_INDEX
            Else
                'nič
            End If

        Next

        ' As in the G merge, an append happens only when no entry, replaced or original, already
        ' holds the new value, so duplicates never arise from repeated codes.
        Dim TYP_BOOLEAN As Boolean = False
        ' kontrola ci sa uz rovnaky kod nenachadza v zozname ak nie pridaj:)
        For N = 0 To POMOCNY_MKODY.Length - 1
            If HODNOTA_INTEGER_ZO_STRINGU = POMOCNY_MKODY(N).CELE_C Then TYP_BOOLEAN = True
        Next

        If TYP_BOOLEAN = False Then
            ReDim Preserve POMOCNY_MKODY(POMOCNY_MKODY.Length - 1 + 1)
            POMOCNY_MKODY(POMOCNY_MKODY.Length - 1).CELE_C = HODNOTA_INTEGER_ZO_STRINGU
            POMOCNY_MKODY(POMOCNY_MKODY.Length - 1).LINE = LINE
            POMOCNY_MKODY(POMOCNY_MKODY.Length - 1).INDEX_CHAR = X.START_INDEX
        End If


        Return POMOCNY_MKODY

    End Function

End Class
