' Lets the user choose an interface language from an owner-drawn list box whose rows pair by index
' with the codes in SKRATKY_JAZYKOV, so that array must be filled before rows are drawn or
' selected. Selecting a row shows a preview text for that code and moves a green frame onto the
' row's flag. OK takes a two-letter code from the item text, saves it to a settings file and has
' Form1 translate itself and record the choice. Every close, whether by OK or cancel, ends in
' Form1.ZRUS_VSETKY_INSTRUKCIE.
Imports System.Windows.Forms
Imports System.IO
Imports System.String
Public Class Form_LANG
    ''' <summary>
    ''' Read by list index in DrawItem and SelectedIndexChanged, so it needs at least as many
    ''' entries as ListBox1 has items.
    ''' </summary>
    Public SKRATKY_JAZYKOV() As String = {}  'načítané skratky jazykov zo zložky

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Close()
    End Sub

    Private Sub Form_LANG_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        ' Index -1 means no row is selected, so only a message appears and the form stays open.
        If ListBox1.SelectedIndex = -1 Then
            MsgBox("Nieje vyber jazyka")
        Else
            ULOZIT_NASTAVENIA_DO_SUBORU_LANG_A_NASTAVIT_JAZYK()

            Close()
        End If
    End Sub

    Sub ULOZIT_NASTAVENIA_DO_SUBORU_LANG_A_NASTAVIT_JAZYK()
        Dim TEXT_VSTUPNY, POMOCNY, RETAZEC, text_SAVE As String
        Dim INDEX_POMOCNY As Integer

        TEXT_VSTUPNY = ListBox1.Items(ListBox1.SelectedIndex)
        INDEX_POMOCNY = 0
        ' The code is the two characters after the first underscore, e.g. "x_SK" gives "SK". With
        ' no underscore the start stays 0, so "ENGLISH" yields "NG". Substring throws if fewer
        ' than two characters follow.
        For I As Integer = 0 To TEXT_VSTUPNY.Length - 1
            If TEXT_VSTUPNY(I) = "_" Then
                INDEX_POMOCNY = I
                Exit For
            End If
        Next
        RETAZEC = TEXT_VSTUPNY.Substring(INDEX_POMOCNY + 1, 2)

        'SAVE THIS - ULOZENIE DO TEXTOVÉHO SÚBORU
        text_SAVE = "<" + RETAZEC + "> - language setting;" + System.Environment.NewLine
        POMOCNY = "frm_lang"
        ' The file ends up as "<SK> - language setting;" plus a newline, replacing any earlier
        ' contents.
        Dim windowsDir As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "FRMSETTING" & Path.DirectorySeparatorChar & "" & POMOCNY
        File.WriteAllText(windowsDir, text_SAVE)

        ' Runs only after the write succeeds, because an exception from WriteAllText skips the
        ' rest.
        Form1.PREKLAD(RETAZEC)
        Form1.AKTUALIZUJ_STAVOVY_RIADOK()

        '--ULOŽENIE ULOŽENIE NASTAVENIA- INDEX JAZYKA
        Form1.NASTAVENIA_LANG(0).INDEX = ListBox1.SelectedIndex
        ' Only element 0 of NASTAVENIA_LANG holds the language choice.
        Form1.NASTAVENIA_LANG(0).RETAZEC = RETAZEC
    End Sub

    Private Sub Form_LANG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        ' Repaints every row so the frame from DrawItem follows the new selection.
        ListBox1.Invalidate()

        Dim pom As String
        Dim My_NAME_LANG As String = SKRATKY_JAZYKOV(ListBox1.SelectedIndex)
        pom = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "LANG" & Path.DirectorySeparatorChar & "PREVIEWS" & Path.DirectorySeparatorChar
        ' The preview file is named by the bare code with no extension, e.g. PREVIEWS\SK.
        Dim cesta As String = pom + My_NAME_LANG
        RichTextBox1.Text = File.ReadAllText(cesta)
    End Sub

    Private Sub ListBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        If e.Index < 0 Then
            Exit Sub
        End If
        Dim key As String = _
            SKRATKY_JAZYKOV(e.Index)

        ' Exact, case-sensitive matches; a code without a branch leaves its row without a flag.
        If key = "CZ" Then
            e.Graphics.DrawImage(Form1.IKONA_CZ, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "CZ" Then
            e.Graphics.DrawImage(Form1.IKONA_CZ, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "CZ" Then
            e.Graphics.DrawImage(Form1.IKONA_CZ, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "DE" Then
            e.Graphics.DrawImage(Form1.IKONA_DE, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "EN" Then
            e.Graphics.DrawImage(Form1.IKONA_EN, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "FR" Then
            e.Graphics.DrawImage(Form1.IKONA_FR, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "IT" Then
            e.Graphics.DrawImage(Form1.IKONA_IT, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "PL" Then
            e.Graphics.DrawImage(Form1.IKONA_PL, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "RU" Then
            e.Graphics.DrawImage(Form1.IKONA_RU, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "SK" Then
            e.Graphics.DrawImage(Form1.IKONA_SK, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If
        If key = "SP" Then
            e.Graphics.DrawImage(Form1.IKONA_SP, e.Bounds.X + 2, e.Bounds.Y + 1, 50, 32)
        End If

        If e.Index = ListBox1.SelectedIndex Then
            Using framePen As New Pen(Brushes.LimeGreen, 4)
                ' Width 32 * 1.625 = 52 and height 30 at offset 1,1 frame the 50 by 32 flag drawn
                ' at offset 2,1.
                e.Graphics.DrawRectangle(framePen, e.Bounds.X + 1, e.Bounds.Y + 1, CSng(32 * 1.625), 32 - 2)
            End Using
        Else
        End If
    End Sub
End Class
