' Colors CNC program text in RichTextBox1 by running regular expressions over one line at a time
' and recoloring each match through the selection. HIGHLIGHTLINE picks one of two pattern sets by
' its Boolean flag and passes each pattern to HIGHLIGHTPATTERN. Later patterns paint over earlier
' ones, so their order decides the final color. The TextChanged handler recolors only the caret's
' line, and only while ZAFARBIT is True. The two whole-text routines loop over every line and show
' progress on another form's labels.
Imports System.Text.RegularExpressions

Public Class Form_EDITOR

    ''' <summary>
    ''' Reentrancy flag: coloring changes the selection's formatting, and any TextChanged raised
    ''' meanwhile returns at once while this is True.
    ''' </summary>
    Public ISHIGLIGHTNING As Boolean = False
    ''' <summary>
    ''' The TextChanged handler passes this to HIGHLIGHTLINE: True picks the pattern set that
    ''' HIGLIGHT_ALL_LINES_FANUC uses, False the HEIDENHAIN set.
    ''' </summary>
    Public SYSTEM_CODE As Boolean = True

    ''' <summary>
    ''' Live-coloring switch; while False, typing leaves all colors as they are.
    ''' </summary>
    Public ZAFARBIT As Boolean = False

    ''' <summary>
    ''' Bez user32 (WM_SETREDRAW), aby bezal aj pod Mono: farbenie bezi v jednej slucke bez
    ''' spracovania sprav, takze sa RichTextBox medzitym neprekresli; zastavi sa len jeho layout.
    ''' </summary>
    Public Sub SuspendDrawing(ByVal ctrl As Control)
        ctrl.SuspendLayout()
    End Sub


    Public Sub ResumeDrawing(ByVal ctrl As Control)
        ' Layout resumes first; the control is then repainted once, hence Invalidate.
        ctrl.ResumeLayout()
        ctrl.Invalidate()
    End Sub


    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        If ZAFARBIT = False Then
            Exit Sub
        End If
        If ISHIGLIGHTNING Then
            Return

        End If

        Try
            ISHIGLIGHTNING = True

            ' Caret, selection and its colors are saved because HIGHLIGHTPATTERN moves the
            ' selection; restoring them afterwards keeps typing at the same spot and in the same
            ' color.
            Dim kurzorStart = RichTextBox1.SelectionStart
            Dim kurzorDlzka = RichTextBox1.SelectionLength
            Dim povodnaFarba = RichTextBox1.SelectionColor
            Dim povodnaFarbaPozadia = RichTextBox1.SelectionBackColor
            Dim aktualnyLine As Integer = RichTextBox1.GetLineFromCharIndex(kurzorStart)

            ' This Return still runs the Finally block, so the reentrancy flag is cleared.
            If aktualnyLine < 0 OrElse aktualnyLine >= RichTextBox1.Lines.Length Then
                Return
            End If

            Dim textRiadku As String = RichTextBox1.Lines(aktualnyLine)
            Dim startIndex As Integer = RichTextBox1.GetFirstCharIndexFromLine(aktualnyLine)

            ' The whole line is reset to black on white first, so a token that no longer matches
            ' does not keep its old color.
            RichTextBox1.SelectionStart = startIndex
            RichTextBox1.SelectionLength = textRiadku.Length
            RichTextBox1.SelectionColor = Color.Black
            RichTextBox1.SelectionBackColor = Color.White

            HIGHLIGHTLINE(textRiadku, startIndex, SYSTEM_CODE)

            RichTextBox1.SelectionStart = kurzorStart
            RichTextBox1.SelectionLength = kurzorDlzka
            RichTextBox1.SelectionColor = povodnaFarba
            RichTextBox1.SelectionBackColor = povodnaFarbaPozadia

        Finally

            ISHIGLIGHTNING = False

        End Try
    End Sub

    Public Sub HIGHLIGHTLINE(ByVal LINETEXT As String, ByVal LINESTART As Integer, ByVal FANUC_HEIDENHEIN As Boolean)
        If FANUC_HEIDENHEIN = True Then
            ' Works in two steps: the letter and its number are painted black, then the lookahead
            ' pattern repaints only the letter red. For example "X-12.5" ends with "X" red and
            ' "-12.5" black. Because \d+ needs a digit, a lone "X" stays uncolored.
            HIGHLIGHTPATTERN("[XYZABCRQIJKFGMSTHOD][+-]?\d*\.?\d+", LINETEXT, LINESTART, Color.Black, Color.White) ' Obsah za nasledujúcimi znakmi
            HIGHLIGHTPATTERN("([XYZABCRQIJKFGMSTHOD])(?=[-+]?\d*\.?\d+)", LINETEXT, LINESTART, Color.Red, Color.White) ' nasledujúce znaky
            HIGHLIGHTPATTERN("N\d+", LINETEXT, LINESTART, Color.SteelBlue, Color.WhiteSmoke)
            ' Parenthesized text is painted last, so it overrides any addresses inside the
            ' parentheses.
            HIGHLIGHTPATTERN("\(.*?\)", LINETEXT, LINESTART, Color.Red, Color.Yellow)
        End If
        If FANUC_HEIDENHEIN = False Then
            HIGHLIGHTPATTERN("[XYZFSMQLR][+-]?\d*\.?\d+", LINETEXT, LINESTART, Color.Black, Color.White) ' Obsah za nasledujúcimi znakmi
            HIGHLIGHTPATTERN("([XYZFSMQLR])(?=[-+]?\d*\.?\d+)", LINETEXT, LINESTART, Color.Red, Color.White) ' nasledujúce znaky
            HIGHLIGHTPATTERN("^\d+", LINETEXT, LINESTART, Color.SteelBlue, Color.WhiteSmoke)
            HIGHLIGHTPATTERN("\(.*?\)", LINETEXT, LINESTART, Color.Red, Color.Yellow)
            ' Matches a line that starts with optional blanks and "*", a parenthesized group with
            ' no nesting, or everything from ";" to the end of the line.
            Dim pattern As String = "(?<=^\s*)\*.*$|\([^()]*\)|;.*$"
            HIGHLIGHTPATTERN(pattern, LINETEXT, LINESTART, Color.Red, Color.Yellow)
            HIGHLIGHTPATTERN("(?<=PGM\s)([^\s]+)(?=\sMM)", LINETEXT, LINESTART, Color.Red, Color.Yellow)
            HIGHLIGHTPATTERN("\b(RL|RR)\b", LINETEXT, LINESTART, Color.Red, Color.LightYellow)
            HIGHLIGHTPATTERN("(?<!\w)DR[+-](?!\w)", LINETEXT, LINESTART, Color.Red, Color.LightYellow)
            HIGHLIGHTPATTERN("\bTOOL\s+(CALL|DEF)\b", LINETEXT, LINESTART, Color.Red, Color.White)
            HIGHLIGHTPATTERN("\bCYCL\s+(DEF|CALL)\b", LINETEXT, LINESTART, Color.Green, Color.White)
            HIGHLIGHTPATTERN("\b(BEGIN|END)\s+PGM\b", LINETEXT, LINESTART, Color.Red, Color.White)
            HIGHLIGHTPATTERN("\bF\s+MAX\b", LINETEXT, LINESTART, Color.Red, Color.White)
            HIGHLIGHTPATTERN("\bMM\b", LINETEXT, LINESTART, Color.Red, Color.White)
            HIGHLIGHTPATTERN("\bCC\b", LINETEXT, LINESTART, Color.Red, Color.White)
            ' \b keeps these single letters to standalone words, so "CC" or "LBL" are not touched;
            ' with IgnoreCase a lone "c" or "l" also matches.
            HIGHLIGHTPATTERN("\bC\b", LINETEXT, LINESTART, Color.Red, Color.White)
            HIGHLIGHTPATTERN("\bL\b", LINETEXT, LINESTART, Color.Red, Color.White)
        End If

    End Sub
    ''' <summary>
    ''' The progress label shows the zero-based line and the last index, for example "4 to 9" for
    ''' ten lines. The labels are refreshed by hand because the loop processes no messages.
    ''' </summary>
    Public Sub HIGLIGHT_ALL_LINES_FANUC()
        Me.Cursor = Cursors.WaitCursor
        SuspendDrawing(RichTextBox1)


        For line As Integer = 0 To RichTextBox1.Lines.Length - 1
            Dim start = RichTextBox1.GetFirstCharIndexFromLine(line)
            Dim text = RichTextBox1.Lines(line)

            HIGHLIGHTLINE(text, start, True)

            Form_POCITADLO_RIADKOV.Label_popis_cislovania.Text = "Hihglighting"
            Form_POCITADLO_RIADKOV.Label_popis_cislovania.Refresh()
            Form_POCITADLO_RIADKOV.Label_riadok.Text = line & " to " & RichTextBox1.Lines.Length - 1
            Form_POCITADLO_RIADKOV.Label_riadok.Refresh()
        Next
        ResumeDrawing(RichTextBox1)
        Me.Cursor = Cursors.Arrow

    End Sub
    ''' <summary>
    ''' Same pass as the FANUC routine but with the second pattern set.
    ''' </summary>
    Public Sub HIGLIGHT_ALL_LINES_HEIDENHAIN()
        Me.Cursor = Cursors.WaitCursor
        SuspendDrawing(RichTextBox1)

        For line As Integer = 0 To RichTextBox1.Lines.Length - 1
            Dim start = RichTextBox1.GetFirstCharIndexFromLine(line)
            Dim text = RichTextBox1.Lines(line)

            HIGHLIGHTLINE(text, start, False)

            Form_POCITADLO_RIADKOV.Label_popis_cislovania.Text = "Hihglighting"
            Form_POCITADLO_RIADKOV.Label_popis_cislovania.Refresh()
            Form_POCITADLO_RIADKOV.Label_riadok.Text = line & " to " & RichTextBox1.Lines.Length - 1
            Form_POCITADLO_RIADKOV.Label_riadok.Refresh()
        Next
        ResumeDrawing(RichTextBox1)
        Me.Cursor = Cursors.Arrow
    End Sub
    Public Sub HIGHLIGHTPATTERN(ByVal PATTERN As String, ByVal LINETEXT As String, ByVal LINESTART As Integer, ByVal FARBA As Color, POZADIE As Color)
        ' Every pattern runs case-insensitively. Each match is selected at LINESTART + m.Index, so
        ' LINESTART must be the control's character index of the line's first character. The
        ' colors stay applied to that text after the selection moves on.
        For Each m As Match In Regex.Matches(LINETEXT, PATTERN, RegexOptions.IgnoreCase)
            RichTextBox1.SelectionStart = LINESTART + m.Index
            RichTextBox1.SelectionLength = m.Length
            RichTextBox1.SelectionColor = FARBA
            RichTextBox1.SelectionBackColor = POZADIE
        Next
    End Sub

    ''' <summary>
    ''' Nothing is set up at load, so ZAFARBIT keeps its default False and live coloring starts off.
    ''' </summary>
    Private Sub Form_EDITOR_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
