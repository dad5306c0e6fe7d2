' Paints each row of the owner-drawn ListBox_POSTUP from the operation list of the process chosen
' in ComboBox_POSTUP. It reads Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA with the
' row index as a direct position, so the list box items must line up one-to-one with that
' collection. The OPERACIA code of a row picks one of three layouts: codes 1 to 5 draw a tool row
' with icons and a bracketed number summary, codes 10 to 40 draw an indented sub-row whose marker
' depends on what POSTUP_PREDOSLI_NASTROJ returns for that row, and code 100 draws a single-icon
' row. All images come from Form1, and all text uses the one shared POPIS_FONT. Icons sit on a
' 17-pixel grid at x offsets 1, 18, 35, 52 and 69 from the item bounds.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created once for the type and reused for every item of every form instance, so no Font is
    ''' allocated per DrawItem call; because the font is monospaced, text starting at the same x
    ''' offset keeps equal-length parts aligned from row to row.
    ''' </summary>
    Private Shared ReadOnly POPIS_FONT As New Font("Courier New", 10)

    ''' <summary>
    ''' Runs only when the list box raises DrawItem, which happens in an owner-draw mode, and paints
    ''' a single row into e.Bounds. The operation blocks are separate If statements rather than
    ''' ElseIf, but each compares the same OPERACIA value with a different constant, so at most one
    ''' draws; a code that matches none leaves only the background.
    ''' </summary>
    Private Sub ListBox_POSTUP_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_POSTUP.DrawItem
        ' DrawItem is raised with Index -1 when there is no item to paint, for example in an empty
        ' list; leaving here keeps -1 from being used as a position in OPERACIE_FREZA below.
        If (e.Index = -1) Then Exit Sub

        ' Fills the row with the normal or selected background before the icons and text are drawn
        ' over it; this call is the only source of the selection highlight, since nothing later
        ' draws one.
        e.DrawBackground()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias


        ' Only assigned and read in the sub-operation branches (codes 10 and up); tool rows and
        ' code 100 never touch it.
        Dim PREDOSLI_NASTROJ As PREDOSLI_NASTROJ

        ' Code 1 tool row, whose layout codes 2 to 5 reuse: tool icon at x+1, spin icon at x+18,
        ' coolant icon at x+35, tree marker at x+52 and summary text from x+69, each 1 pixel below
        ' the row top. Only the tool icon at x+1 differs between codes 1 to 4, and code 5 also
        ' changes the text prefixes.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 1 Then
            e.Graphics.DrawImage(Form1.POSTUP_NASTROJ_VRTAK, e.Bounds.X + 1, e.Bounds.Y + 1)
            ' PREPINAC(0) chooses the spin icon: True draws OTACKY_PRAVE and False draws
            ' OTACKY_LAVE, both at x+18.
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = True Then
                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = False Then
                e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If

            ' Each coolant flag that is True draws its own icon at the same x+35 spot, so with
            ' several flags set the icons overlap and the one tested last ends up on top; with
            ' none set the spot stays blank. In this branch the test order is ZIADNE, VODA,
            ' VZDUCH, VNUTORNE.
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.ZIADNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VODA = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VZDUCH = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VNUTORNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            ' Every tool row uses the plain POSTUP_OPERACIA_STROM marker at x+52, without the
            ' lookup that the sub-rows below perform.
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_STROM, e.Bounds.X + 52, e.Bounds.Y + 1)

            ' The text is RETAZEC(0) followed by CELE_CISLO(0) and PLAVAJUCE_CISLO(0) in brackets;
            ' for example RETAZEC(0) = "A", CELE_CISLO(0) = 3 and PLAVAJUCE_CISLO(0) = 6.5 give "A
            ' [T3] [D6.5]".
            Dim POPIS_NASTROJA_1 As String = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0)

            ' Concatenation with & formats a numeric value using the current culture, so on a
            ' system whose culture uses a decimal comma the same value shows as [D6,5].
            Dim POPIS_NASTROJA_2 As String = " [T" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CELE_CISLO(0) & "]"
            Dim POPIS_NASTROJA_3 As String = " [D" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PLAVAJUCE_CISLO(0) & "]"


            ' The text is drawn with Brushes.Black whether or not the row is selected, starting
            ' one pixel below the row top at x+69.
            e.Graphics.DrawString(POPIS_NASTROJA_1 + POPIS_NASTROJA_2 + POPIS_NASTROJA_3, POPIS_FONT, Brushes.Black, e.Bounds.X + 69, e.Bounds.Y + 1)

        End If


        ' Code 2 tool row: same layout and text as code 1, differing in the POSTUP_NASTROJ_FR_VAL
        ' icon at x+1 and in the coolant test order.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 2 Then
            e.Graphics.DrawImage(Form1.POSTUP_NASTROJ_FR_VAL, e.Bounds.X + 1, e.Bounds.Y + 1)
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = True Then
                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = False Then
                e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If

            ' Here, and in the code 3, 4 and 5 branches, VNUTORNE is tested before VZDUCH, the
            ' reverse of the code 1 branch, so when both flags are set the icon left on top
            ' differs between code 1 and the other tool codes.
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.ZIADNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VODA = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If

            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VNUTORNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If

            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VZDUCH = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If


            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_STROM, e.Bounds.X + 52, e.Bounds.Y + 1)

            ' Same "description [Tn] [Dm]" summary as the code 1 branch.
            Dim POPIS_NASTROJA_1 As String = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0)

            Dim POPIS_NASTROJA_2 As String = " [T" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CELE_CISLO(0) & "]"
            Dim POPIS_NASTROJA_3 As String = " [D" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PLAVAJUCE_CISLO(0) & "]"

            e.Graphics.DrawString(POPIS_NASTROJA_1 + POPIS_NASTROJA_2 + POPIS_NASTROJA_3, POPIS_FONT, Brushes.Black, e.Bounds.X + 69, e.Bounds.Y + 1)

        End If

        ' Code 3 tool row, identical to code 2 except for the POSTUP_NASTROJ_FR_T icon at x+1.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 3 Then
            e.Graphics.DrawImage(Form1.POSTUP_NASTROJ_FR_T, e.Bounds.X + 1, e.Bounds.Y + 1)
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = True Then
                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = False Then
                e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If


            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.ZIADNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VODA = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VNUTORNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If

            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VZDUCH = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If


            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_STROM, e.Bounds.X + 52, e.Bounds.Y + 1)

            Dim POPIS_NASTROJA_1 As String = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0)

            Dim POPIS_NASTROJA_2 As String = " [T" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CELE_CISLO(0) & "]"
            Dim POPIS_NASTROJA_3 As String = " [D" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PLAVAJUCE_CISLO(0) & "]"

            e.Graphics.DrawString(POPIS_NASTROJA_1 + POPIS_NASTROJA_2 + POPIS_NASTROJA_3, POPIS_FONT, Brushes.Black, e.Bounds.X + 69, e.Bounds.Y + 1)
        End If


        ' Code 4 tool row, identical to code 2 except for the POSTUP_NASTROJ_FR_ZAV icon at x+1.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 4 Then
            e.Graphics.DrawImage(Form1.POSTUP_NASTROJ_FR_ZAV, e.Bounds.X + 1, e.Bounds.Y + 1)
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = True Then
                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = False Then
                e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If

            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.ZIADNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VODA = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VNUTORNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If

            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VZDUCH = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If


            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_STROM, e.Bounds.X + 52, e.Bounds.Y + 1)

            Dim POPIS_NASTROJA_1 As String = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0)

            Dim POPIS_NASTROJA_2 As String = " [T" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CELE_CISLO(0) & "]"
            Dim POPIS_NASTROJA_3 As String = " [D" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PLAVAJUCE_CISLO(0) & "]"

            e.Graphics.DrawString(POPIS_NASTROJA_1 + POPIS_NASTROJA_2 + POPIS_NASTROJA_3, POPIS_FONT, Brushes.Black, e.Bounds.X + 69, e.Bounds.Y + 1)
        End If


        ' Code 5 tool row with the POSTUP_NASTROJ_ZAVITNIK icon; the icons follow the code 2
        ' layout, but the text prefixes differ.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 5 Then
            e.Graphics.DrawImage(Form1.POSTUP_NASTROJ_ZAVITNIK, e.Bounds.X + 1, e.Bounds.Y + 1)
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = True Then
                e.Graphics.DrawImage(Form1.OTACKY_PRAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PREPINAC(0) = False Then
                e.Graphics.DrawImage(Form1.OTACKY_LAVE, e.Bounds.X + 18, e.Bounds.Y + 1)
            End If

            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.ZIADNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_ZIADNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VODA = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VODA, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If
            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VNUTORNE = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VNUTORNE, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If

            If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CHLADENIE.VZDUCH = True Then
                e.Graphics.DrawImage(Form1.CHLADENIE_VZDUCH, e.Bounds.X + 35, e.Bounds.Y + 1)
            End If


            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_STROM, e.Bounds.X + 52, e.Bounds.Y + 1)

            Dim POPIS_NASTROJA_1 As String = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0)

            ' Unlike codes 1 to 4, the brackets read [T=:n] and [D=:m]; with RETAZEC(0) = "A",
            ' CELE_CISLO(0) = 3 and PLAVAJUCE_CISLO(0) = 6.5 the row shows "A [T=:3] [D=:6.5]".
            Dim POPIS_NASTROJA_2 As String = " [T=:" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).CELE_CISLO(0) & "]"
            Dim POPIS_NASTROJA_3 As String = " [D=:" & Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).PLAVAJUCE_CISLO(0) & "]"

            e.Graphics.DrawString(POPIS_NASTROJA_1 + POPIS_NASTROJA_2 + POPIS_NASTROJA_3, POPIS_FONT, Brushes.Black, e.Bounds.X + 69, e.Bounds.Y + 1)
        End If


        ' Sub-rows leave x+1 to x+35 empty, so they appear indented under a tool row. The marker
        ' at x+52 is POSTUP_OPERACIA_PODSTROM when the ZNAK_PREDOSLEHO returned by
        ' POSTUP_PREDOSLI_NASTROJ for this row equals the value the code expects, and
        ' POSTUP_OPERACIA_PODSTROM_ALERT otherwise. Code 10 expects 1.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 10 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            ' The expected values 1 to 5 are the same numbers as the tool-row OPERACIA codes:
            ' codes 10 and 11 expect 1, codes 20 to 25 expect 2, code 30 expects 3, code 40
            ' expects 4 and code 12 expects 5. For instance, a code 20 row whose lookup yields 1
            ' gets the alert marker.
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 1 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            ' The operation icon goes at x+69 and the text starts at x+102, giving the icon a
            ' 33-pixel slot instead of the 17-pixel step of the other columns; the text is
            ' RETAZEC(0) alone, without the bracketed numbers of tool rows.
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_NAVRTAT, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 11 sub-row: like code 10 and also expecting 1, but with the
        ' POSTUP_OPERACIA_DEGRESIVNE_VRTAT icon.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 11 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 1 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_DEGRESIVNE_VRTAT, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 12 sub-row, the only one that expects 5; it draws the POSTUP_OPERACIA_ZAVITOVAT
        ' icon.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 12 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 5 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_ZAVITOVAT, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Codes 20 to 25 all expect 2 and differ only in the icon drawn at x+69; code 20 draws
        ' POSTUP_OPERACIA_FREZOVAT_ROVINU.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 20 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 2 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_FREZOVAT_ROVINU, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 21: expects 2 and draws the POSTUP_OPERACIA_FREZOVAT_PROFIL icon.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 21 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 2 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_FREZOVAT_PROFIL, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 22: expects 2 and draws the POSTUP_OPERACIA_FREZOVAT_DRAZKU icon.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 22 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 2 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_FREZOVAT_DRAZKU, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 23: expects 2 and draws the POSTUP_OPERACIA_FREZOVAT_DRAZKU_WAVE icon.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 23 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 2 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_FREZOVAT_DRAZKU_WAVE, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 24: expects 2 and draws the POSTUP_OPERACIA_RIADKOVAT_HRANU_SMAL icon.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 24 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 2 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_RIADKOVAT_HRANU_SMAL, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 25: expects 2 and draws the POSTUP_OPERACIA_RIADKOVAT_ZAOBLENIE_SMAL icon.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 25 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 2 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_RIADKOVAT_ZAOBLENIE_SMAL, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 30 is the only sub-row that expects 3.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 30 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 3 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_FREZOVAT_ZAPICH_SMAL, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 40 is the only sub-row that expects 4; any operation code not handled in this
        ' method draws nothing beyond the background.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 40 Then
            PREDOSLI_NASTROJ = POSTUP_PREDOSLI_NASTROJ(e.Index)
            If PREDOSLI_NASTROJ.ZNAK_PREDOSLEHO = 4 Then
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM, e.Bounds.X + 52, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_PODSTROM_ALERT, e.Bounds.X + 52, e.Bounds.Y + 1)
            End If
            e.Graphics.DrawImage(Form1.POSTUP_OPERACIA_FREZOVAT_ZAVIT_SMAL, e.Bounds.X + 69, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 102, e.Bounds.Y + 1)
        End If

        ' Code 100 uses only the first column: its icon at x+1 and its text right after it at
        ' x+18, with no spin, coolant or tree columns.
        If Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).OPERACIA = 100 Then
            ' The normal POSTUP_POLOTOVAR_STROM icon is drawn only when this row is the first item
            ' (index 0); the same code at any later position gets POSTUP_POLOTOVAR_STROM_ALERT
            ' instead.
            If e.Index = 0 Then
                e.Graphics.DrawImage(Form1.POSTUP_POLOTOVAR_STROM, e.Bounds.X + 1, e.Bounds.Y + 1)
            Else
                e.Graphics.DrawImage(Form1.POSTUP_POLOTOVAR_STROM_ALERT, e.Bounds.X + 1, e.Bounds.Y + 1)
            End If
            ' As for sub-rows, the text is RETAZEC(0) alone, without bracketed numbers.
            e.Graphics.DrawString(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(e.Index).RETAZEC(0), POPIS_FONT, Brushes.Black, e.Bounds.X + 18, e.Bounds.Y + 1)
        End If

    End Sub

End Class
