''' <summary>
''' Lets the user pick one candidate from the results that Form1 computes for two input circles, and
''' then apply it to the drawing. ZMENN_ZAOBLI_HRANU_KK runs Form1.KRUH_KRUH_ZAOBLENIE for the
''' current NumericUpDown1 value and lists one row per entry of Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK.
''' It may also preselect a row at random. The owner-drawn list shows validity icons for each row,
''' and selecting a row updates Form1's preview state and redraws. Button_ok either inserts the
''' chosen circle as a full circle, or inserts it and trims both input circles, depending on the
''' radio buttons. Every list index must match the result index at the same position, because every
''' handler reads the results array by list index.
''' </summary>
Public Class Form_zaobli_kruh_kruh
    ''' <summary>
    ''' The last non-negative list selection, whether or not that row is legitimate. It stays 0
    ''' until a row is selected, so Button_ok re-checks the legitimacy flags of the entry it points
    ''' at.
    ''' </summary>
    Public LISTBOX_SELECTED_INDEX_AKT As Integer
    Private Sub Form_zaobli_kruh_kruh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub


    ''' <summary>
    ''' Does nothing unless Form1.ZAOBLENIE_HRANY_K_K_UDALOST.FAZA is 2. The list is cleared first,
    ''' so the rebuilt rows line up one-to-one with the results array.
    ''' </summary>
    Public Sub ZMENN_ZAOBLI_HRANU_KK()
        ListBox1.Items.Clear()
        If (Form1.ZAOBLENIE_HRANY_K_K_UDALOST.FAZA = 2) Then
            ' Calls Form1.KRUH_KRUH_ZAOBLENIE eight times, once for each combination of the three
            ' trailing 0/1 arguments, each time with the same two input circles and the current
            ' NumericUpDown1 value.
            Form1.KRUH_KRUH_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.KRUZNICA, NumericUpDown1.Value, 0, 0, 0)
            Form1.KRUH_KRUH_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.KRUZNICA, NumericUpDown1.Value, 0, 0, 1)
            Form1.KRUH_KRUH_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.KRUZNICA, NumericUpDown1.Value, 1, 0, 0)
            Form1.KRUH_KRUH_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.KRUZNICA, NumericUpDown1.Value, 1, 0, 1)
            Form1.KRUH_KRUH_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.KRUZNICA, NumericUpDown1.Value, 0, 1, 0)
            Form1.KRUH_KRUH_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.KRUZNICA, NumericUpDown1.Value, 0, 1, 1)
            Form1.KRUH_KRUH_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.KRUZNICA, NumericUpDown1.Value, 1, 1, 0)
            Form1.KRUH_KRUH_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.KRUZNICA, NumericUpDown1.Value, 1, 1, 1)
            Dim VYVEREN_HODOTY_ZAOBLENI() As Integer = {} 'uchovava index verejnych hodnot zoznamu. tento vyvereny zoznam sa indexuje s indexom ZAOBLENIE_KRUH_KRUH_VYSLEDOK
            For i = 0 To (Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK.Length) - 1
                ' Every result gets a row, legitimate or not, so row i always describes result i.
                ListBox1.Items.Add(Form1.PREKLAD_ZAOBLNIE_KK_LIST_BOX_RET_RIESENIE + (i + 1).ToString)
                If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(i).FUNKCIA_LEGITIMNA And Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(i).VYSLEDNA_K1_LEGITIMITA_STRIHU And Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(i).VYSLEDNA_K2_LEGITIMITA_STRIHU Then
                    ' Grows the array by one element while keeping its contents. The new last slot
                    ' then receives i.
                    ReDim Preserve VYVEREN_HODOTY_ZAOBLENI(VYVEREN_HODOTY_ZAOBLENI.Length - 1 + 1)
                    VYVEREN_HODOTY_ZAOBLENI(VYVEREN_HODOTY_ZAOBLENI.Length - 1) = i
                End If
            Next
            Dim ZVOLENA_HODNOTA As Integer
            ' Int(Length * Rnd()) gives a value from 0 to Length-1. For example, with 3 candidates
            ' and Rnd() = 0.7, Int(2.1) = 2 selects the third candidate. With no candidates the
            ' value is 0 and is not used.
            ZVOLENA_HODNOTA = Int((VYVEREN_HODOTY_ZAOBLENI.Length) * Rnd())

            ' Preselection happens only once until the flag is cleared again.
            ' NumericUpDown1_ValueChanged clears it, so each change of the value picks a fresh
            ' random candidate.
            If Form1.ZAOBLENIE_HRANY_K_K_UZ_DEFINOVANY_VARIANT = False Then
                Form1.ZAOBLENIE_HRANY_K_K_UZ_DEFINOVANY_VARIANT = True
                ' If no result passed the checks, the code falls back to the first row.
                If (VYVEREN_HODOTY_ZAOBLENI.Length - 1) = -1 Then
                    ' Setting SelectedIndex raises ListBox1_SelectedIndexChanged when the index
                    ' changes, and that handler updates Form1's preview state and redraws.
                    ListBox1.SelectedIndex = 0
                    Form1.ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.K = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_KRUZNICA
                Else
                    ListBox1.SelectedIndex = VYVEREN_HODOTY_ZAOBLENI(ZVOLENA_HODNOTA)
                    Form1.ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.K = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(VYVEREN_HODOTY_ZAOBLENI(ZVOLENA_HODNOTA)).VYSLEDNA_KRUZNICA
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Paints one row. The text starts at x = 20, and the icons sit at fixed offsets of 2, 120,
    ''' 135, 150, 170, 200 and 220 pixels. Moving the text or any icon means keeping these columns
    ''' from overlapping.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem

        e.DrawBackground()
        ' The background is drawn first, and an index of -1 (an empty list) stops before the
        ' results array is read.
        If e.Index < 0 Then Exit Sub

        Using PISMO As New Font("Courier New", 8)
            ' Rows whose result is not FUNKCIA_LEGITIMNA are drawn in light gray, but they can
            ' still be selected.
            If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(e.Index).FUNKCIA_LEGITIMNA = True Then
                e.Graphics.DrawString(Me.ListBox1.Items(e.Index).ToString(), PISMO, Brushes.Black, 20, e.Bounds.Y, StringFormat.GenericDefault)
            Else
                e.Graphics.DrawString(Me.ListBox1.Items(e.Index).ToString(), PISMO, Brushes.LightGray, 20, e.Bounds.Y, StringFormat.GenericDefault)
            End If
        End Using
        If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(e.Index).FUNKCIA_LEGITIMNA = True Then
            e.Graphics.DrawImage(Form1.OK_SMAL, e.Bounds.X + 2, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.NOT_OK_SMAL, e.Bounds.X + 2, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(e.Index).BOD_NA_OBLUKU1 = True Then
            e.Graphics.DrawImage(Form1.ON_K_SMAL, e.Bounds.X + 120, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.NOT_ON_K_SMAL, e.Bounds.X + 120, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(e.Index).BOD_NA_OBLUKU2 = True Then
            e.Graphics.DrawImage(Form1.ON_K_SMAL, e.Bounds.X + 135, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.NOT_ON_K_SMAL, e.Bounds.X + 135, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(e.Index).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True Then
            e.Graphics.DrawImage(Form1.TRIANGLE_LEGITIMITY_OK, e.Bounds.X + 150, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.TRIANGLE_LEGITIMITY_NOT_OK, e.Bounds.X + 150, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(e.Index).VYSLEDNA_KRUZNICA_LEGITIMITA = True Then
            e.Graphics.DrawImage(Form1.CIRCLE_CENTER_LEGITIMITY_OK, e.Bounds.X + 170, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.CIRCLE_CENTER_LEGITIMITY_NOT, e.Bounds.X + 170, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(e.Index).BOD_MALY_NA_K1 = True Then
            e.Graphics.DrawImage(Form1.CIRCLE_CUT_LEGITIMITY_OK, e.Bounds.X + 200, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.CIRCLE_CUT_LEGITIMITY_NOT, e.Bounds.X + 200, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(e.Index).BOD_MALY_NA_K2 = True Then
            e.Graphics.DrawImage(Form1.CIRCLE_CUT_LEGITIMITY_OK, e.Bounds.X + 220, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.CIRCLE_CUT_LEGITIMITY_NOT, e.Bounds.X + 220, e.Bounds.Y)
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected result into Form1.ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE and
    ''' redraws through Form1.KRESLIC.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim AKTUALNY_INDEX As Integer = ListBox1.SelectedIndex
        ' The index is -1 after Items.Clear or when nothing is selected.
        If AKTUALNY_INDEX < 0 Then Exit Sub
        If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(AKTUALNY_INDEX).FUNKCIA_LEGITIMNA = True Then
            LISTBOX_SELECTED_INDEX_AKT = AKTUALNY_INDEX
            ' ReDim Preserve to upper bound -1 empties Form1.ZNACKA_BODU before the redraw.
            ReDim Preserve Form1.ZNACKA_BODU(-1)
            Form1.ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.K = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(AKTUALNY_INDEX).VYSLEDNA_KRUZNICA
            Form1.ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.VERIFIKATOR = 1
            Form1.ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.VYBRANY_INDEX_V_LISTBOXE = AKTUALNY_INDEX
            Form1.KRESLIC()
        Else
            LISTBOX_SELECTED_INDEX_AKT = AKTUALNY_INDEX
            ReDim Preserve Form1.ZNACKA_BODU(-1)
            Form1.ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.VERIFIKATOR = 0
            Form1.KRESLIC()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag before rebuilding lets ZMENN_ZAOBLI_HRANU_KK choose and show a new
    ''' preselection for the new value.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Form1.ZAOBLENIE_HRANY_K_K_UZ_DEFINOVANY_VARIANT = False
        ZMENN_ZAOBLI_HRANU_KK()
        Form1.KRESLIC()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        ' The two radio buttons choose the action. If neither branch condition holds, the click
        ' does nothing and the form stays open.
        If RadioButton_iba_dotycnicu.Checked = True And RadioButton_upravit_zaobleny_prvok.Checked = False Then

            ' Inserting only the circle requires FUNKCIA_LEGITIMNA and
            ' UHLY_V_TROJUHOLNIKU_LEGITIMNITA on the entry at LISTBOX_SELECTED_INDEX_AKT.
            If (Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).FUNKCIA_LEGITIMNA And Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).UHLY_V_TROJUHOLNIKU_LEGITIMNITA) Then

                ' A negative start or span angle only shows a message box, and the insertion still
                ' goes ahead below.
                If Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_KRUZNICA.START_UHOL < 0 Or Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_KRUZNICA.rozstupovy_uhol < 0 Then
                    MsgBox("CHYBNÁ KRUžNICA NA VYSTuPE OšETRIŤ")
                End If


                ' KRUH is copied into a local variable, so renaming and restyling it leaves the
                ' results array unchanged.
                Dim KRUZNICA As Form1.KRUH
                KRUZNICA = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_KRUZNICA
                KRUZNICA.nazov = Form1.PREKLAD_ZAOBLNIE_KK_NAZOV_VLOZENEJ_KRUZNICE
                KRUZNICA.farba_ciary = Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.KRUZNICA.farba_ciary
                ' The start angle is forced to 0 and the span to 360, so the inserted element is a
                ' full circle whatever arc the result held.
                KRUZNICA.START_UHOL = 0
                KRUZNICA.rozstupovy_uhol = 360
                Dim POLE_KRUZNIC(0) As Form1.KRUH
                POLE_KRUZNIC(0) = KRUZNICA
                ' The circle is wrapped in a one-element array because
                ' PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC takes an array.
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(POLE_KRUZNIC)

                ReDim Preserve Form1.ZNACKA_BODU(-1)
                ' The history entry is recorded after the insertion, so it includes the new
                ' circle.
                Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_ZAOBLNIE_KK_HYSTORIA_IBA_VLOZENIE_OBLUKU)
                ' The shown-flag is cleared before Close, and the FormClosed handler then runs
                ' Form1.ZRUS_VSETKY_INSTRUKCIE.
                Form1.FORM_ZAOBLI_KRUH_KRUH_ZOBRAZENY = False
                Me.Close()
            Else
                ReDim Preserve Form1.ZNACKA_BODU(-1)
                MsgBox(Form1.PREKLAD_ZAOBLNIE_KK_MSG_TENTO_VYBER_UPRAVY_NIEJE_MOZNY)
            End If

        ElseIf RadioButton_iba_dotycnicu.Checked = False And RadioButton_upravit_zaobleny_prvok.Checked = True Then
            Dim FUNKCIA_LEGITIMNA As Boolean = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).FUNKCIA_LEGITIMNA
            Dim UHLY_V_TROJUHOLNIKU_LEGITIMNITA As Boolean = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).UHLY_V_TROJUHOLNIKU_LEGITIMNITA
            Dim VYSLEDNA_K1_LEGITIMITA_STRIHU As Boolean = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_K1_LEGITIMITA_STRIHU
            Dim VYSLEDNA_K2_LEGITIMITA_STRIHU As Boolean = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_K2_LEGITIMITA_STRIHU
            Dim VYSLEDNA_KRUZNICA_LEGITIMITA As Boolean = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_KRUZNICA_LEGITIMITA
            Dim BOD_MALY_NA_K1 As Boolean = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).BOD_MALY_NA_K1
            Dim BOD_MALY_NA_K2 As Boolean = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).BOD_MALY_NA_K2
            Dim BOD_NA_OBLUKU1 As Boolean = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).BOD_NA_OBLUKU1
            Dim BOD_NA_OBLUKU2 As Boolean = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).BOD_NA_OBLUKU2
            ' This branch checks K1 cut, K2 cut and circle legitimacy. Comparing a Boolean with 0
            ' is true only for False, so a single failing flag blocks the change.
            If VYSLEDNA_K1_LEGITIMITA_STRIHU = 0 Or VYSLEDNA_K2_LEGITIMITA_STRIHU = 0 Or VYSLEDNA_KRUZNICA_LEGITIMITA = 0 Then
                ReDim Preserve Form1.ZNACKA_BODU(-1)
                MsgBox(Form1.PREKLAD_ZAOBLNIE_KK_MSG_TENTO_VYBER_UPRAVY_NIEJE_MOZNY)
            Else
                Dim INDEX_V_POLY_KRUZNIC As Integer = Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.INDEX_V_POLY_KRUZNIC
                Dim INDEX_V_POLY_KRUZNIC_01 As Integer = Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.INDEX_V_POLY_KRUZNIC
                Dim KRUZNICA As Form1.KRUH
                KRUZNICA = Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_KRUZNICA
                ' Unlike the full-circle branch, this branch keeps the result's own angles and
                ' takes thickness, color and line style from Form1.REFERENCNA_CIARA.
                KRUZNICA.nazov = Form1.PREKLAD_ZAOBLNIE_KK_NAZOV_ZAOBLENIA
                KRUZNICA.hrubka_ciary = Form1.REFERENCNA_CIARA.HRUBKA
                KRUZNICA.farba_ciary = Form1.REFERENCNA_CIARA.FARBA
                KRUZNICA.typ_ciary = Form1.REFERENCNA_CIARA.STYL
                Dim POLE_KRUZNIC(0) As Form1.KRUH
                POLE_KRUZNIC(0) = KRUZNICA
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(POLE_KRUZNIC)

                Form1.UPRAV_KRUZNICU(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP.INDEX_V_POLY_KRUZNIC, Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_K1.START_UHOL, Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_K1.rozstupovy_uhol)
                Form1.UPRAV_KRUZNICU(Form1.ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP.INDEX_V_POLY_KRUZNIC, Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_K2.START_UHOL, Form1.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_K2.rozstupovy_uhol)
                ' History is recorded once, after the insertion and both trims, so all three
                ' changes are in one entry.
                Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_ZAOBLNIE_KK_HYSTORIA_UPRAVA_PRVKOV)
                Form1.FORM_ZAOBLI_KRUH_KRUH_ZOBRAZENY = False
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Form_zaobli_kruh_kruh_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub NumericUpDown1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown1.KeyPress
        ' Keystrokes in NumericUpDown1 are passed to Form1's shared numeric up-down key handler.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub Button_zrus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        ' Closes without changing any elements. Cleanup still runs in FormClosed.
        Me.Close()
    End Sub

    Private Sub Form_zaobli_kruh_kruh_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close, whether through OK, Cancel or the window's close box.
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
