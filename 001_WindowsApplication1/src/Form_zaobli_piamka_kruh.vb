' Dialog for rounding the corner between a circle and a line, working on the shared state in
' Form1. When the radius changes, ZMENN_ZAOBLI_HRANU_PK runs Form1.KRUH_PRIAMKA_ZAOBLENIE for
' every combination of its three flags and lists each entry of
' Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK in an owner-drawn list box with status icons. Picking a
' legitimate entry stores it in Form1 as the previewed fillet and redraws. The OK button either
' inserts only the fillet circle or also trims the input circle and line, records a history step
' and closes. Every close ends with Form1.ZRUS_VSETKY_INSTRUKCIE.
Partial Public Class Form_zaobli_piamka_kruh
    ''' <summary>
    ''' Index of the last list entry whose FUNKCIA_LEGITIMNA was True when it was selected. Picking
    ''' a non-legitimate entry leaves it unchanged, so the OK button acts on that earlier entry, or
    ''' on entry 0 before any legitimate pick.
    ''' </summary>
    Private LISTBOX_SELECTED_INDEX_AKT As Integer = 0
    ''' <summary>
    ''' Closing raises FormClosed, which clears Form1's pending instructions.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub
    Private Sub Form_zaobli_piamka_kruh_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' A radius change clears the flag first, so ZMENN_ZAOBLI_HRANU_PK picks a fresh default entry
    ''' instead of keeping the previous one.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Form1.ZAOBLENIE_HRANY_P_K_UZ_DEFINOVANY_VARIANT = False ' toto nastavujem tu lebo to nesmie spustit form1.kreslic.zmen_parameter_zaobleni_p_k
        Call ZMENN_ZAOBLI_HRANU_PK()
        ' Only in phase 2 does the recompute produce results, so the redraw is limited to that
        ' phase as well.
        If Form1.ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 2 Then
            Call Form1.KRESLIC()
        End If
    End Sub
    ''' <summary>
    ''' Public so Form1 can also call it; when ZAOBLENIE_HRANY_P_K_UZ_DEFINOVANY_VARIANT is already
    ''' True, those calls rebuild the list but leave the current selection alone.
    ''' </summary>
    Public Sub ZMENN_ZAOBLI_HRANU_PK()
        ListBox1.Items.Clear()
        If Form1.ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 2 Then
            ' The eight calls below cover all eight combinations of the last three Boolean
            ' arguments, in the order FFF, FFT, FTT, FTF, TTT, TTF, TFT, TFF, using the stored
            ' input circle and line and the current radius.
            Call Form1.KRUH_PRIAMKA_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP.PRIAMKA, NumericUpDown1.Value, False, False, False)
            Call Form1.KRUH_PRIAMKA_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP.PRIAMKA, NumericUpDown1.Value, False, False, True)
            Call Form1.KRUH_PRIAMKA_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP.PRIAMKA, NumericUpDown1.Value, False, True, True)
            Call Form1.KRUH_PRIAMKA_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP.PRIAMKA, NumericUpDown1.Value, False, True, False)
            Call Form1.KRUH_PRIAMKA_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP.PRIAMKA, NumericUpDown1.Value, True, True, True)
            Call Form1.KRUH_PRIAMKA_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP.PRIAMKA, NumericUpDown1.Value, True, True, False)
            Call Form1.KRUH_PRIAMKA_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP.PRIAMKA, NumericUpDown1.Value, True, False, True)
            Call Form1.KRUH_PRIAMKA_ZAOBLENIE(Form1.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP.KRUZNICA, Form1.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP.PRIAMKA, NumericUpDown1.Value, True, False, False)

            ' vytvorenie polevektora a maximalneho indexu z moznych riesenie
            Dim POLE_VHODNYCH_INDEXOV(-1) As Int32
            ' The list gets one row per entry of Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK, so list
            ' index U and array index U always refer to the same candidate, which DrawItem and the
            ' selection handler rely on.
            For U = 0 To Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK.Length - 1
                ' Because + binds tighter than &, U + 1 is added before joining, so U = 0 gives
                ' the caption text followed by "1".
                ListBox1.Items.Add(Form1.PREKLAD_ZAOBLNIE_PK_LIST_BOX_RET_RIESENIE & U + 1)

                ' na mieste indexov sa nachadzaju len indexy zaobleni kt. su aj legitimne
                If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(U).FUNKCIA_LEGITIMNA And Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(U).VYSLEDNA_UPRAVENA_PRIAMKA_LEGITIMITA And Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(U).VYSLEDNA_KRUZNICA_KRUZNICA_KP_LEGITIMITA And Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(U).BOD_NA_PRIAMKE And Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(U).BOD_NA_OBLUKU Then    ' a zaklad je aj ten ze je to legitiimne riesenie zaoblenia
                    ' Grows the array by one slot on each match. If entries 1 and 4 pass all five
                    ' checks, the array ends as {1, 4}.
                    ReDim Preserve POLE_VHODNYCH_INDEXOV(POLE_VHODNYCH_INDEXOV.Length - 1 + 1) ' vytvorim dalsi prvok v poly a vpisem doÿneho vypoctany validny index
                    POLE_VHODNYCH_INDEXOV(POLE_VHODNYCH_INDEXOV.Length - 1) = U
                End If

            Next U

            ' Int(Length * Rnd()) falls in 0 to Length - 1. With three suitable entries and Rnd()
            ' = 0.7, Int(2.1) = 2 picks the third one. With no suitable entries the result is 0
            ' and is not used.
            Dim POMOC_RAND_CISLO As Int32 = Int(POLE_VHODNYCH_INDEXOV.Length * Rnd())
            If Form1.ZAOBLENIE_HRANY_P_K_UZ_DEFINOVANY_VARIANT = False Then ' ke varoatn uz je definovany nemenim ho ale pouzival sa doteraz

                ' Setting the flag before assigning SelectedIndex means the SelectedIndexChanged
                ' handler it triggers already sees the variant as chosen.
                Form1.ZAOBLENIE_HRANY_P_K_UZ_DEFINOVANY_VARIANT = True ' aby sa zmenil iba pri zmene polomeru alebo vstupnom  zaoblovanÿom prvku
                If POLE_VHODNYCH_INDEXOV.Length - 1 = -1 Then   ' ak je tu index 1 to uklada index a neboolean - preto index -1
                    ' ak neni ziadne riesenie potom nic
                    ListBox1.SelectedIndex = 0
                Else
                    ' Assigning SelectedIndex raises ListBox1_SelectedIndexChanged, which stores
                    ' the preview and redraws.
                    ListBox1.SelectedIndex = POLE_VHODNYCH_INDEXOV(POMOC_RAND_CISLO)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Owner-drawn row. The caption is drawn at x = 20, in black for a legitimate entry and light
    ''' gray otherwise. Pass and fail icons follow at x offsets 2, 120, 135, 155, 175, 200 and 220,
    ''' each chosen by one Boolean of the same result entry.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem

        e.DrawBackground()
        ' A negative index means there is no item to paint, so only the background is drawn.
        If e.Index < 0 Then Exit Sub
        Using PISMO As New Font("Courier New", 8)
            ' The Courier New font is created per row and disposed by the Using block.
            If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(e.Index).FUNKCIA_LEGITIMNA Then    'kodka pod nieze kely nie je legitimna sa nevypise
                e.Graphics.DrawString(ListBox1.Items(e.Index).ToString(), PISMO, Brushes.Black, 20, e.Bounds.Y, StringFormat.GenericDefault)
            Else
                e.Graphics.DrawString(ListBox1.Items(e.Index).ToString(), PISMO, Brushes.LightGray, 20, e.Bounds.Y, StringFormat.GenericDefault)
            End If
        End Using
        ' Only this icon shows FUNKCIA_LEGITIMNA. The icons after it show the individual checks,
        ' so a row can carry mixed icons.
        If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(e.Index).FUNKCIA_LEGITIMNA = True Then ' indexon je OK
            e.Graphics.DrawImage(Form1.OK_SMAL, e.Bounds.X + 2, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.NOT_OK_SMAL, e.Bounds.X + 2, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(e.Index).BOD_NA_OBLUKU = True Then ' indexon je OK
            e.Graphics.DrawImage(Form1.ON_K_SMAL, e.Bounds.X + 120, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.NOT_ON_K_SMAL, e.Bounds.X + 120, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(e.Index).BOD_NA_PRIAMKE = True Then ' indexon je OK
            e.Graphics.DrawImage(Form1.ON_L_SMAL, e.Bounds.X + 135, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.NOT_ON_L_SMAL, e.Bounds.X + 135, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(e.Index).TROJUHOLNIK_UHLY_LEGITIMITA = True Then ' indexon je OK
            e.Graphics.DrawImage(Form1.TRIANGLE_LEGITIMITY_OK, e.Bounds.X + 155, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.TRIANGLE_LEGITIMITY_NOT_OK, e.Bounds.X + 155, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(e.Index).KRUZNICA_LEGITIMITA = True Then ' indexon je OK
            e.Graphics.DrawImage(Form1.CIRCLE_CENTER_LEGITIMITY_OK, e.Bounds.X + 175, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.CIRCLE_CENTER_LEGITIMITY_NOT, e.Bounds.X + 175, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(e.Index).VYSLEDNA_UPRAVENA_PRIAMKA_LEGITIMITA = True Then ' indexon je OK
            e.Graphics.DrawImage(Form1.LINE_CUT_LEGITIMITY_OK, e.Bounds.X + 200, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.LINE_CUT_LEGITIMITY_NOT, e.Bounds.X + 200, e.Bounds.Y)
        End If
        If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(e.Index).VYSLEDNA_KRUZNICA_KRUZNICA_KP_LEGITIMITA = True Then ' indexon je OK
            e.Graphics.DrawImage(Form1.CIRCLE_CUT_LEGITIMITY_OK, e.Bounds.X + 220, e.Bounds.Y)
        Else
            e.Graphics.DrawImage(Form1.CIRCLE_CUT_LEGITIMITY_NOT, e.Bounds.X + 220, e.Bounds.Y)
        End If
    End Sub
    Private Sub Form_zaobli_piamka_kruh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Reads the result array at the selected index, so it depends on the list having been filled
    ''' from that same array.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim index As Int32 = ListBox1.SelectedIndex
        ' A legitimate pick becomes the preview: point marks are emptied, the fillet circle and
        ' list index are stored in Form1 with VERIFIKATOR True, and the drawing is refreshed.
        If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(index).FUNKCIA_LEGITIMNA Then
            LISTBOX_SELECTED_INDEX_AKT = index
            ' ReDim Preserve to upper bound -1 leaves ZNACKA_BODU with zero elements.
            ReDim Preserve Form1.ZNACKA_BODU(-1)
            Form1.ZAOBLENIE_PRIAMKA_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.K = Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(index).VYSLEDNA_KRUZNICA
            Form1.ZAOBLENIE_PRIAMKA_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.VERIFIKATOR = True
            Form1.ZAOBLENIE_PRIAMKA_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.VYBRANY_INDEX_V_LISTBOXE = ListBox1.SelectedIndex
            ' na zobrazeni pocitaneho zaoblenia som nastavil tu prec kreslit
            Call Form1.KRESLIC()

        Else                'bola vybrana chybna kombinacia 
            ' For a non-legitimate pick the marks are cleared and VERIFIKATOR set False, so the
            ' redraw shows no fillet preview.
            ReDim Preserve Form1.ZNACKA_BODU(-1)
            ' ak neni ziadne riesenie potom nic
            Form1.ZAOBLENIE_PRIAMKA_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.VERIFIKATOR = False
            Call Form1.KRESLIC()
        End If
    End Sub

    ''' <summary>
    ''' The two radio buttons select the action. Each success path closes the form. A rejected
    ''' choice shows a message and exits, leaving the dialog open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        ' Tests the stored index, not the list's current selection, because a non-legitimate
        ' selection never updates LISTBOX_SELECTED_INDEX_AKT.
        If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).FUNKCIA_LEGITIMNA = True Then ' ak index je legitiimny vybrany const. zaobleni potom urobi to co ma
            If RadioButton_iba_kruznicu.Checked = True Then
                ' Only the fillet circle is added, styled like Form1.REFERENCNA_CIARA and given an
                ' ID from Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO. The input circle and line
                ' stay as they are.
                Dim KRUZNICA As Form1.KRUH = Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_KRUZNICA
                KRUZNICA.nazov = Form1.PREKLAD_ZAOBLNIE_PK_NAZOV_VLOZENEJ_KRUZNICE
                KRUZNICA.hrubka_ciary = Form1.REFERENCNA_CIARA.HRUBKA
                KRUZNICA.farba_ciary = Form1.REFERENCNA_CIARA.FARBA
                KRUZNICA.typ_ciary = Form1.REFERENCNA_CIARA.STYL
                KRUZNICA.ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO
                ' -----------------------------------------------------------------

                Dim KRUHY_NA_PRIPOJENIE(0) As Form1.KRUH
                KRUHY_NA_PRIPOJENIE(0) = KRUZNICA
                ' PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC takes an array, so the single
                ' circle is wrapped in a one-element array.
                Call Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(KRUHY_NA_PRIPOJENIE)

                ReDim Preserve Form1.ZNACKA_BODU(-1)    ' vymazanie vsetkych oznacenich zaobleni
                Call Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_ZAOBLNIE_PK_HYSTORIA_IBA_VLOZENIE_OBLUKU)
                Me.Close()

            End If
            If RadioButton_upravit_zaobleny_prvok.Checked = True Then

                ' Editing needs both trimmed results to be legitimate, in addition to
                ' FUNKCIA_LEGITIMNA.
                If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_UPRAVENA_PRIAMKA_LEGITIMITA And Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_KRUZNICA_KRUZNICA_KP_LEGITIMITA Then
                    Dim KRUZNICA As Form1.KRUH = Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_UPRAVENA_KRUZNICA
                    KRUZNICA.nazov = Form1.PREKLAD_ZAOBLNIE_PK_NAZOV_ZAOBLENIA
                    KRUZNICA.hrubka_ciary = Form1.REFERENCNA_CIARA.HRUBKA
                    KRUZNICA.farba_ciary = Form1.REFERENCNA_CIARA.FARBA
                    KRUZNICA.typ_ciary = Form1.REFERENCNA_CIARA.STYL
                    KRUZNICA.ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO
                    ' -----------------------------------------------------------------

                    Dim KRUHY_NA_PRIPOJENIE(0) As Form1.KRUH
                    KRUHY_NA_PRIPOJENIE(0) = KRUZNICA
                    Call Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(KRUHY_NA_PRIPOJENIE)
                    ' The new fillet arc is appended first. Then the input circle, found by its
                    ' stored index, gets the start angle and sweep from
                    ' VYSLEDNA_UPRAVENA_KRUZNICA_KP, and the line at its stored index is replaced
                    ' by the trimmed copy with a fresh ID.
                    Call Form1.UPRAV_KRUZNICU(Form1.ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP.INDEX_V_POLY_KRUZNIC, Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_UPRAVENA_KRUZNICA_KP.START_UHOL, Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_UPRAVENA_KRUZNICA_KP.rozstupovy_uhol)
                    Dim PRIAMKA As Form1.USECKA = Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_UPRAVENA_PRIAMKA
                    PRIAMKA.ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO
                    Call Form1.UPRAV_PRIAMKU(PRIAMKA, Form1.ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP.INDEX_V_POLY_USECIEK)
                    ' The history entry comes after all edits, so one step covers the whole
                    ' rounding.
                    Call Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_ZAOBLNIE_PK_HYSTORIA_UPRAVA_PRVKOV)
                    Me.Close()
                Else

                    MsgBox(Form1.PREKLAD_ZAOBLNIE_PK_MSG_TENTO_VYBER_UPRAVY_NIEJE_MOZNY)
                    Exit Sub

                End If

            End If
        Else            'bola vybrana chybna kombinacia . zaroven fialga chyboveho vielstu zostava vyplnena potom

            ' In insert-only mode, a non-legitimate entry clears the point marks before the
            ' message is shown.
            If RadioButton_iba_kruznicu.Checked = True Then
                ReDim Preserve Form1.ZNACKA_BODU(-1)    ' vymazanie vsetkych oznacenich zaobleni
                MsgBox(Form1.PREKLAD_ZAOBLNIE_PK_MSG_TENTO_VYBER_UPRAVY_NIEJE_MOZNY)
                Exit Sub
            End If
            If RadioButton_upravit_zaobleny_prvok.Checked = True Then    'bola vybrana chybna kombinacia . zaroven fialga chyboveho vielstu zostava vyplnena potom
                ' In edit mode, the message appears only when a trim check fails. If both trim
                ' checks pass, execution falls through to the end with no action.
                If Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_UPRAVENA_PRIAMKA_LEGITIMITA = False Or Form1.ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(LISTBOX_SELECTED_INDEX_AKT).VYSLEDNA_KRUZNICA_KRUZNICA_KP_LEGITIMITA = False Then
                    MsgBox(Form1.PREKLAD_ZAOBLNIE_PK_MSG_TENTO_VYBER_UPRAVY_NIEJE_MOZNY)
                    Exit Sub
                End If
            End If
        End If
        ' Reached after a successful insert or edit, since Me.Close does not leave the method, and
        ' on every path that does not Exit Sub.
        Form1.FORM_ZAOBLI_PRIAMKA_KRUH_ZOBRAZENY = False
    End Sub
    Private Sub NumericUpDown1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown1.KeyPress
        ' e is passed ByVal, so assigning it changes only the local variable. Only changes the
        ' helper makes to the event object itself reach the control.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub Form_zaobli_piamka_kruh_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs on every close, whether from Zrus, a successful OK or the window frame.
        Call Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub
End Class
