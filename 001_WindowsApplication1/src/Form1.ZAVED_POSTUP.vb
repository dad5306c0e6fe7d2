' Shows a progress window while walking every procedure in POSTUP. For each operation it shows a
' translated name, advances a red progress bar, and either empties or rebuilds that operation's
' PROFILY array according to its numeric OPERACIA code. ZAVED_POSTUP drives the run: it counts all
' operations first to size each bar step, then calls KRESLIC_PANELU_NACITAVANIA after each
' recognized operation to repaint the bar. The PREKLAD_ZAVADZAM_POSTUP_* strings supply every
' caption shown, so they must be filled before ZAVED_POSTUP runs. At the end ZNACKA_BODU is
' emptied and the progress window is closed.
Imports System.IO.Ports
Imports System.Threading
Imports System.Management
Imports Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caption of the progress window; ZAVED_POSTUP only reads this and the other
    ''' PREKLAD_ZAVADZAM_POSTUP_* strings, so they must already hold the translated texts when it is
    ''' called.
    ''' </summary>
    Public PREKLAD_ZAVADZAM_POSTUP As String
    Public PREKLAD_ZAVADZAM_POSTUP_ZAVITOVANIE As String

    ''' <summary>
    ''' Operation-name captions keyed by OPERACIA code in ZAVED_POSTUP: this one for 1, ZAVITNIK for
    ''' 5, VALCOVA_FREZA for 2, FT_T for 3, FREZA_NA_ZAVIT for 4, POLOTOVAR for 100, VRTANIE for 11,
    ''' NAVRTAVANIE for 10.
    ''' </summary>
    Public PREKLAD_ZAVADZAM_POSTUP_VRTACI_NASTROJ As String
    Public PREKLAD_ZAVADZAM_POSTUP_ZAVITNIK As String
    Public PREKLAD_ZAVADZAM_POSTUP_VALCOVA_FREZA As String
    Public PREKLAD_ZAVADZAM_POSTUP_FT_T As String
    Public PREKLAD_ZAVADZAM_POSTUP_FREZA_NA_ZAVIT As String
    Public PREKLAD_ZAVADZAM_POSTUP_POLOTOVAR As String
    Public PREKLAD_ZAVADZAM_POSTUP_VRTANIE As String
    Public PREKLAD_ZAVADZAM_POSTUP_NAVRTAVANIE As String
    ''' <summary>
    ''' Captions for the codes whose PROFILY is rebuilt: FREZOVANIE_ROVINY for 20, PROFILOVANIE for
    ''' 21, FREZOVAT_DRAZKU for 22, DRAZKA_WAVE for 23, FREZOVAT_ZAPICH for 30, FREZOVANIE_ZAVITU
    ''' for 40.
    ''' </summary>
    Public PREKLAD_ZAVADZAM_POSTUP_FREZOVANIE_ROVINY As String
    Public PREKLAD_ZAVADZAM_POSTUP_PROFILOVANIE As String
    Public PREKLAD_ZAVADZAM_POSTUP_FREZOVAT_DRAZKU As String
    Public PREKLAD_ZAVADZAM_POSTUP_DRAZKA_WAVE As String
    Public PREKLAD_ZAVADZAM_POSTUP_FREZOVAT_ZAPICH As String
    Public PREKLAD_ZAVADZAM_POSTUP_FREZOVANIE_ZAVITU As String
    ''' <summary>
    ''' Fixed captions placed beside the changing procedure-name and operation-name labels.
    ''' </summary>
    Public PREKLAD_ZAVADZAM_POSTUP_LABEL_POSTUP As String
    Public PREKLAD_ZAVADZAM_POSTUP_LABEL_OPERACIA As String
    ''' <summary>
    ''' Captions for codes 24 and 25, whose PROFILY is rebuilt by the RIADKOVANIE builders.
    ''' </summary>
    Public PREKLAD_ZAVADZAM_POSTUP_RIADKOVANIE_HRANY As String
    Public PREKLAD_ZAVADZAM_POSTUP_RIADKOVANIE_ZAOBLENIA As String

    ''' <summary>
    ''' Runs the whole pass in one call: show the window, count operations, then handle each
    ''' operation in order. Labels are refreshed explicitly throughout, because the loop keeps the
    ''' thread busy and a plain Text change would not repaint until it finished.
    ''' </summary>
    Public Sub ZAVED_POSTUP()


        Form_ZAVADZAM_POSTUP.Text = PREKLAD_ZAVADZAM_POSTUP
        Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Text = PREKLAD_ZAVADZAM_POSTUP_LABEL_POSTUP
        Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Text = PREKLAD_ZAVADZAM_POSTUP_LABEL_OPERACIA

        ' The window is shown before the loop so it is visible while the operations are processed.
        Form_ZAVADZAM_POSTUP.Show()

        Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
        Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

        Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
        Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()


        ' The bar step is derived from the form's width, while the bar is drawn on Panel1.
        ' Anything wider than the panel is clipped by the bitmap in KRESLIC_PANELU_NACITAVANIA.
        Dim SIRKA_FORM As Double = Form_ZAVADZAM_POSTUP.Width

        Dim INKREMENT As Double
        Dim POCET As Integer = 0

        ' First pass only counts operations across all procedures, so that each one gets an equal
        ' slice of the bar.
        For I = 0 To POSTUP.Length - 1
            For J = 0 To POSTUP(I).OPERACIE_FREZA.Length - 1
                POCET = POCET + 1
            Next
        Next


        ' Example: a 600-pixel-wide form and 4 operations give INKREMENT = 150, so the bar is 150,
        ' 300, 450 and then 600 pixels wide. With no operations, this Double division yields
        ' Infinity instead of throwing, and the loop below does nothing.
        INKREMENT = SIRKA_FORM / POCET

        ' Running bar width in pixels. It grows only in recognized branches, so an operation whose
        ' code matches no branch leaves a gap and the bar ends short of full width.
        Dim NAKRES As Double = 0

        For I = 0 To POSTUP.Length - 1
            For J = 0 To POSTUP(I).OPERACIE_FREZA.Length - 1

                ' Each code is tested in a separate If, not ElseIf, so OPERACIA is re-read for
                ' every test. Codes that match no branch get no label update but still take the
                ' one-second pause below.
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 1 Then
                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_VRTACI_NASTROJ

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                    ' ReDim Preserve with upper bound -1 leaves PROFILY as a zero-length array.
                    ' Operations of this kind therefore end with no profile data instead of stale
                    ' data from an earlier pass.
                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)
                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)
                End If


                ' Code 2: same pattern as code 1, with PROFILY emptied after the bar advances.
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 2 Then
                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_VALCOVA_FREZA

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)
                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)

                End If
                ' Codes 3, 4, 5, 11 and 10 below follow the same label, advance and empty pattern,
                ' differing only in the caption shown.
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 3 Then
                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_FT_T

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)
                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)

                End If
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 4 Then
                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_FREZA_NA_ZAVIT

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)
                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)

                End If
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 5 Then
                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_ZAVITNIK

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)
                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)
                End If


                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 11 Then
                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_VRTANIE

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)
                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)

                End If
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 10 Then
                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_NAVRTAVANIE

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)
                    ReDim Preserve POSTUP(I).OPERACIE_FREZA(J).PROFILY(-1)

                End If
                ' Code 100 only updates the labels and the bar; unlike the other codes, it neither
                ' empties nor rebuilds PROFILY.
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 100 Then
                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_POLOTOVAR

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)
                End If
                ' From here on, each code replaces PROFILY with the array returned by its
                ' ZAVED_INSTRUKCIU_* builder, which receives the procedure and operation indexes.
                ' The builder runs before the bar advances, so the bar marks finished operations.
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 21 Then

                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_PROFILOVANIE

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    ' Assigned from the builder's result, so whatever PROFILY held before is
                    ' discarded.
                    POSTUP(I).OPERACIE_FREZA(J).PROFILY = ZAVED_INSTRUKCIU_PROFILOVANIE(I, J)
                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                End If
                ' Code 20 rebuilds PROFILY through ZAVED_INSTRUKCIU_FREZOVAT_ROVINU.
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 20 Then

                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_FREZOVANIE_ROVINY

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    POSTUP(I).OPERACIE_FREZA(J).PROFILY = ZAVED_INSTRUKCIU_FREZOVAT_ROVINU(I, J)
                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                End If
                ' Codes 22, 23, 24, 25, 30 and 40 below each call their own builder in the same
                ' way.
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 22 Then

                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_FREZOVAT_DRAZKU

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    POSTUP(I).OPERACIE_FREZA(J).PROFILY = ZAVED_INSTRUKCIU_DRAZKA_OBYC(I, J)
                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                End If
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 23 Then

                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_DRAZKA_WAVE

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    POSTUP(I).OPERACIE_FREZA(J).PROFILY = ZAVED_INSTRUKCIU_DRAZKA_WAVE(I, J)
                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                End If
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 24 Then

                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_RIADKOVANIE_HRANY

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    POSTUP(I).OPERACIE_FREZA(J).PROFILY = ZAVED_INSTRUKCIU_RIADKOVANIE_HRANY(I, J)
                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                End If
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 25 Then

                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_RIADKOVANIE_ZAOBLENIA

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    POSTUP(I).OPERACIE_FREZA(J).PROFILY = ZAVED_INSTRUKCIU_RIADKOVANIE_ZAOBLENIA(I, J)
                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                End If
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 30 Then

                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_FREZOVAT_ZAPICH

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    POSTUP(I).OPERACIE_FREZA(J).PROFILY = ZAVED_INSTRUKCIU_FREZUJ_ZAPICH(I, J)
                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                End If
                If POSTUP(I).OPERACIE_FREZA(J).OPERACIA = 40 Then

                    Form_ZAVADZAM_POSTUP.Label_postup.Text = POSTUP(I).NAZOV_POSTUPU
                    Form_ZAVADZAM_POSTUP.Label_operacia.Text = PREKLAD_ZAVADZAM_POSTUP_FREZOVANIE_ZAVITU

                    Form_ZAVADZAM_POSTUP.Label_postup.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_operacia.Refresh()

                    Form_ZAVADZAM_POSTUP.Label_OPERACIA_LABEL.Refresh()
                    Form_ZAVADZAM_POSTUP.Label_POSTUP_LABEL.Refresh()

                    POSTUP(I).OPERACIE_FREZA(J).PROFILY = ZAVED_INSTRUKCIU_FREZUJ_ZAVIT(I, J)
                    NAKRES = NAKRES + INKREMENT

                    KRESLIC_PANELU_NACITAVANIA(NAKRES)

                End If


                ' One-second pause after every operation, recognized or not. Example: 12
                ' operations keep the window up for at least 12 seconds on top of the builders'
                ' own time.
                Threading.Thread.Sleep(1000)

            Next
        Next

        ' Empties ZNACKA_BODU with the same ReDim Preserve to upper bound -1 used for PROFILY.
        ReDim Preserve ZNACKA_BODU(-1)
        ' The window shown at the start is closed only after every operation has been handled.
        Form_ZAVADZAM_POSTUP.Close()

    End Sub

    ''' <summary>
    ''' Redraws the whole progress bar: a black background with a red bar from the left edge,
    ''' INKREMENT_POSUNUTIA pixels wide and the panel's full height. The argument is the total
    ''' width, not a step.
    ''' </summary>
    Public Sub KRESLIC_PANELU_NACITAVANIA(ByVal INKREMENT_POSUNUTIA As Double)

        ' The bar is composed off-screen in a bitmap of the panel's size and drawn in one call, so
        ' the panel never shows a half-drawn frame.
        Dim bmp As New Bitmap(Form_ZAVADZAM_POSTUP.Panel1.Width, Form_ZAVADZAM_POSTUP.Panel1.Height)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        gr.FillRectangle(Brushes.Black, 0, 0, Form_ZAVADZAM_POSTUP.Panel1.Width, Form_ZAVADZAM_POSTUP.Panel1.Height)

        ' CStr and Single.Parse both use the current culture, so the Double passes through text to
        ' a Single without a decimal-separator mismatch.
        gr.FillRectangle(Brushes.Red, 0.0F, 0.0F, Single.Parse(CStr(INKREMENT_POSUNUTIA)), CSng(Form_ZAVADZAM_POSTUP.Panel1.Height))
        ' Drawing through CreateGraphics is not kept by the panel: if the panel repaints itself,
        ' the bar disappears until the next call redraws it.
        Using grPanel As Graphics = Form_ZAVADZAM_POSTUP.Panel1.CreateGraphics()
            grPanel.DrawImage(bmp, 0, 0) 'draw the image
        End Using
        bmp.Dispose()
        gr.Dispose()

    End Sub


    ''' <summary>
    ''' Restores this form if it is minimized, then raises it above other windows. Restoring comes
    ''' first because BringToFront alone does not un-minimize a form.
    ''' </summary>
    Public Sub HLAVNY_FORMULAR_DO_POPREDIA()

        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        Me.BringToFront()
    End Sub


End Class
