''' <summary>
''' Form_POSUN lets the user gather sketch objects by name, pick two reference points through the
''' Panel_pociatok and Panel_ciel panels, and preview transformed copies built by
''' Form1.POSUNUTIE_BOD, POSUNUTIE_USECKA and POSUNUTIE_KRUH from the NumericUpDown_mierka and
''' NumericUpDown_rotacia values. All working state lives in shared Form1 fields:
''' FORMULAR_POSUNUTIE_OBJEKTY_ID holds the selected IDs, the _DEFINUJ and _DEFINOVANY flags track
''' which point is being picked and which are set, and three FORMULAR_POSUNUTIE_VYSTUP arrays hold
''' the preview that Form1.KRESLIC draws. Button_pridat fills the ID list, and AKTUALIZUJ_POSUN then
''' rebuilds the preview after every selection or numeric change. Button_OK appends the preview to
''' Form1's collections and can delete the source objects, and every close ends in
''' Form1.ZRUS_VSETKY_INSTRUKCIE.
''' </summary>
Public Class Form_POSUN

    Private Sub Form_POSUN_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every close, whether it comes from Button_OK, Button_zrusit or the window
        ' frame, so the cleanup in Form1.ZRUS_VSETKY_INSTRUKCIE is never skipped.
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub


    Private Sub Panel_pociatok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_pociatok.Click
        ' The old point is dropped by assigning a fresh Form1.B, and the point is marked as being
        ' picked but not yet defined. The other point's picking flag is cleared so only one point
        ' is in pick mode at a time, and the other panel's icon follows its own defined flag.
        ' Nothing in this class sets a _DEFINOVANY flag back to True.
        Form1.FORMULAR_POSUNUTIE_POCIATOK = New Form1.B
        Form1.FORMULAR_POSUNUTIE_POCIATOK_DEFINUJ = True
        Form1.FORMULAR_POSUNUTIE_POCIATOK_DEFINOVANY = False
        Form1.FORMULAR_POSUNUTIE_CIEL_DEFINUJ = False
        Panel_pociatok.BackgroundImage = Form1.IKONA_ZACHYT_BOD_SELECT
        If Not (Form1.FORMULAR_POSUNUTIE_CIEL_DEFINOVANY) Then
            Panel_ciel.BackgroundImage = Form1.IKONA_ZACHYT_BOD_NOT
        Else
            Panel_ciel.BackgroundImage = Form1.IKONA_ZACHYT_BOD_OK
        End If
    End Sub

    Private Sub Panel_ciel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_ciel.Click
        ' This mirrors Panel_pociatok_Click with the roles swapped. It resets
        ' FORMULAR_POSUNUTIE_CIEL, puts it in pick mode, and stops picking of the other point.
        Form1.FORMULAR_POSUNUTIE_CIEL = New Form1.B
        Form1.FORMULAR_POSUNUTIE_CIEL_DEFINUJ = True
        Form1.FORMULAR_POSUNUTIE_CIEL_DEFINOVANY = False
        Form1.FORMULAR_POSUNUTIE_POCIATOK_DEFINUJ = False
        Panel_ciel.BackgroundImage = Form1.IKONA_ZACHYT_BOD_SELECT
        If Not (Form1.FORMULAR_POSUNUTIE_POCIATOK_DEFINOVANY) Then
            Panel_pociatok.BackgroundImage = Form1.IKONA_ZACHYT_BOD_NOT
        Else
            Panel_pociatok.BackgroundImage = Form1.IKONA_ZACHYT_BOD_OK
        End If

    End Sub
    ''' <summary>
    ''' The preview is rebuilt from scratch on each call. It is reached from Button_pridat_Click and
    ''' from both ValueChanged handlers, so a change to either number causes a full recompute and
    ''' redraw.
    ''' </summary>
    Public Sub AKTUALIZUJ_POSUN()
        ' With an empty selection the list and the preview output arrays are emptied.
        If ((Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID.Length - 1) <> -1) Then
            ' The list holds raw IDs, and their visible text comes from ListBox_objekty_DrawItem,
            ' which reads FORMULAR_POSUNUTIE_OBJEKTY_ID by the same index. List order must
            ' therefore match the array order.
            ListBox_objekty.Items.Clear()
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''''''''''NATLACIM OBJEKTY''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            For i = 0 To (Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID.Length - 1) Step 1
                ListBox_objekty.Items.Add(Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID(i))
            Next

            ''''''''''''''''''POSUNUTIE''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If Form1.FORMULAR_POSUNUTIE_POCIATOK_DEFINOVANY And Form1.FORMULAR_POSUNUTIE_CIEL_DEFINOVANY Then
                ' ReDim Preserve to -1 leaves zero-length arrays, which discards the previous
                ' preview before the rebuild. When either point is undefined, this whole block is
                ' skipped, so the old preview arrays stay and no redraw happens.
                ReDim Preserve Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD(-1)
                ReDim Preserve Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA(-1)
                ReDim Preserve Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(-1)
                ''''''''''''''''''VITAME OBJEKTY TYPU BOD, USECKA, OBLUK'''''''''''''''''
                Dim objekty_bod() As Integer = {}
                ' Type code 0 routes an ID to BOD indices, 1 to PRIAMKA and 2 to KRUZNICA, and any
                ' other code is ignored. Each hit grows its array by one, since Length - 1 + 1 is
                ' the old length and becomes the new upper bound. For example, types {1,0,1} give
                ' one point index and two line indices, kept in selection order.
                Dim objekty_usecka() As Integer = {}
                Dim objekty_kruznica() As Integer = {}

                For i = 0 To (Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID.Length - 1) Step 1
                    If Form1.TYP_OBJEKTU_PODLA_ID(Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID(i)) = 0 Then
                        ReDim Preserve objekty_bod(objekty_bod.Length - 1 + 1)
                        objekty_bod(objekty_bod.Length - 1) = Form1.INDEX_BODU_PODLA_ID(Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID(i))
                    ElseIf Form1.TYP_OBJEKTU_PODLA_ID(Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID(i)) = 1 Then
                        ReDim Preserve objekty_usecka(objekty_usecka.Length - 1 + 1)
                        objekty_usecka(objekty_usecka.Length - 1) = Form1.INDEX_PRIAMKY_PODLA_ID(Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID(i))
                    ElseIf Form1.TYP_OBJEKTU_PODLA_ID(Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID(i)) = 2 Then
                        ReDim Preserve objekty_kruznica(objekty_kruznica.Length - 1 + 1)
                        objekty_kruznica(objekty_kruznica.Length - 1) = Form1.INDEX_KRUZNICE_PODLA_ID(Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID(i))
                    Else
                    End If
                Next

                ''''''''''''''''''DEFINOVANIE PREMENNYCH ROTACIA A POSUNUTIE''''''''''''''''''
                Dim Posunutie As Double = System.Convert.ToDouble(Me.NumericUpDown_mierka.Value)
                Dim Rotacia As Double = System.Convert.ToDouble(Me.NumericUpDown_rotacia.Value)
                Dim auto_id As Integer = 0
                ''''''''''''''''''SPRACUJ OBJEKTY TYPU BOD'''''''''''''''''''''''''
                For i = 0 To (objekty_bod.Length - 1) Step 1
                    auto_id = auto_id + 1
                    ReDim Preserve Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD(Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD.Length - 1 + 1)
                    ' The transformed point is taken from POSUNUTIE_BOD and then gets the source
                    ' colour copied onto it. Its Popis becomes the TextBox_geometria text, a space
                    ' and the counter, for example "G 1" when the text is "G".
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD(Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD.Length - 1) = Form1.POSUNUTIE_BOD(Form1.FORMULAR_POSUNUTIE_POCIATOK, Form1.FORMULAR_POSUNUTIE_CIEL, Form1.BOD(objekty_bod(i)), Posunutie, Rotacia)
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD(Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD.Length - 1).FARBA = Form1.BOD(objekty_bod(i)).FARBA
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD(Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD.Length - 1).Popis = Me.TextBox_geometria.Text & " " & auto_id
                Next
                ''''''''''''''''''SPRACUJ OBJEKTY TYPU USECKA'''''''''''''''''''''''''
                For i = 0 To (objekty_usecka.Length - 1)
                    auto_id = auto_id + 1
                    ReDim Preserve Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA(Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA.Length - 1 + 1)
                    ' After the transform, the line copies colour, line type and thickness from
                    ' its source, then gets the numbered name.
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA(Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA.Length - 1) = Form1.POSUNUTIE_USECKA(Form1.FORMULAR_POSUNUTIE_POCIATOK, Form1.FORMULAR_POSUNUTIE_CIEL, Form1.PRIAMKA(objekty_usecka(i)), Posunutie, Rotacia)
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA(Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA.Length - 1).FARBA = Form1.PRIAMKA(objekty_usecka(i)).FARBA
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA(Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA.Length - 1).Typ_Ciary = Form1.PRIAMKA(objekty_usecka(i)).Typ_Ciary
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA(Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA.Length - 1).Hrubka_Ciary = Form1.PRIAMKA(objekty_usecka(i)).Hrubka_Ciary
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA(Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA.Length - 1).Nazov = Me.TextBox_geometria.Text & " " & auto_id
                Next
                ''''''''''''''''''SPRACUJ OBJEKTY TYPU KRUZNICA'''''''''''''''''''''''''
                For i = 0 To (objekty_kruznica.Length - 1)
                    auto_id = auto_id + 1
                    ReDim Preserve Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA.Length - 1 + 1)
                    ' Circles follow the same pattern as lines, using the lower-case field names
                    ' of the KRUZNICA element.
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA.Length - 1) = Form1.POSUNUTIE_KRUH(Form1.FORMULAR_POSUNUTIE_POCIATOK, Form1.FORMULAR_POSUNUTIE_CIEL, Form1.KRUZNICA(objekty_kruznica(i)), Posunutie, Rotacia)
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA.Length - 1).farba_ciary = Form1.KRUZNICA(objekty_kruznica(i)).farba_ciary
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA.Length - 1).typ_ciary = Form1.KRUZNICA(objekty_kruznica(i)).typ_ciary
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA.Length - 1).hrubka_ciary = Form1.KRUZNICA(objekty_kruznica(i)).hrubka_ciary
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA.Length - 1).nazov = Me.TextBox_geometria.Text & " " & auto_id
                Next


                ' With a non-empty selection, redraw happens only when both points are defined
                ' and the outputs have been rebuilt.
                Form1.KRESLIC()
            End If

        Else
            ' With nothing selected, the list is emptied, and the three previews are cleared and
            ' redrawn whether or not the points are defined.
            ListBox_objekty.Items.Clear()
            ReDim Preserve Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD(-1)
            ReDim Preserve Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA(-1)
            ReDim Preserve Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(-1)
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub ListBox_objekty_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_objekty.DrawItem

        ' Index is -1 when there is no item to paint. Returning here avoids reading
        ' FORMULAR_POSUNUTIE_OBJEKTY_ID(-1).
        If e.Index = -1 Then Return
        e.DrawBackground()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' This relies on list item e.Index matching FORMULAR_POSUNUTIE_OBJEKTY_ID at that same
        ' position, as AKTUALIZUJ_POSUN fills them together.
        Dim id_objektu As Integer = Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID(e.Index)
        Dim typ_objektu As Integer = Form1.TYP_OBJEKTU_PODLA_ID(id_objektu)

        ' A font is created for each painted item and disposed by Using. The icon sits 1 pixel in
        ' from the item's corner, and the label starts at X + 16, to the right of the icon. Type
        ' codes match those in AKTUALIZUJ_POSUN, and any other code paints only the background.
        Using pismo As New Font("Courier New", 8)
        If typ_objektu = 0 Then
            e.Graphics.DrawImage(Form1.IKONA_SELECTED_POINT, e.Bounds.X + 1, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.PREKLAD_SKICA_BOD, pismo, Brushes.Black, e.Bounds.X + 16, e.Bounds.Y + 1)
        End If
        If typ_objektu = 1 Then
            e.Graphics.DrawImage(Form1.IKONA_SELECTED_LINE, e.Bounds.X + 1, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.PREKLAD_SKICA_USECKA, pismo, Brushes.Black, e.Bounds.X + 16, e.Bounds.Y + 1)
        End If
        If typ_objektu = 2 Then
            e.Graphics.DrawImage(Form1.IKONA_SELECTED_C, e.Bounds.X + 1, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.PREKLAD_SKICA_OBLUK, pismo, Brushes.Black, e.Bounds.X + 16, e.Bounds.Y + 1)
        End If
        End Using


    End Sub

    Private Sub Form_POSUN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Each change of the rotation value rebuilds the preview through AKTUALIZUJ_POSUN.
    ''' </summary>
    Private Sub NumericUpDown_rotacia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_rotacia.ValueChanged
        AKTUALIZUJ_POSUN()
    End Sub

    ''' <summary>
    ''' The NumericUpDown_mierka value feeds the Posunutie argument of every transform, so each
    ''' change rebuilds the preview.
    ''' </summary>
    Private Sub NumericUpDown_mierka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_mierka.ValueChanged
        AKTUALIZUJ_POSUN()

    End Sub


    ''' <summary>
    ''' The click acts only when both Form1.FORMULAR_POSUNUTIE and FORMULAR_POSUNUTIE_ZOBRAZENY are
    ''' True. Otherwise nothing is committed and the form stays open.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        '''''''''''''''''VEROBUNKOVA VALIDACIA VSTUPOV'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Form1.FORMULAR_POSUNUTIE And Form1.FORMULAR_POSUNUTIE_ZOBRAZENY Then
            ''''''''''''''''''MENOVANIE BODOV'''''''''''''''''''''''''''
            If (Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD.Length - 1) > -1 Then
                ' The numbered preview names are overwritten with the plain TextBox_geometria
                ' text, so every committed object of one run shares a single name.
                ' Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV then receives the whole array.
                For i = 0 To (Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD.Length - 1) Step 1
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD(i).Popis = Me.TextBox_geometria.Text
                Next
                Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(Form1.FORMULAR_POSUNUTIE_VYSTUP_BOD)
            End If
            ''''''''''''''''''MENOVANIE USEKCKI'''''''''''''''''''''''''''
            If (Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA.Length - 1) > -1 Then
                ' Lines are renamed and handed over the same way as points.
                For i = 0 To (Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA.Length - 1) Step 1
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA(i).Nazov = Me.TextBox_geometria.Text
                Next
                Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.FORMULAR_POSUNUTIE_VYSTUP_USECKA)
            End If
            ''''''''''''''''''MENOVANIE OBLUKOV'''''''''''''''''''''''''''
            If (Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA.Length - 1) > -1 Then
                ' Circles are renamed and handed over the same way, through their own PRIPOJ
                ' method.
                For i = 0 To (Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA.Length - 1) Step 1
                    Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA(i).nazov = Me.TextBox_geometria.Text
                Next
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(Form1.FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA)
            End If
            ''''''''''''''''''ODSTRANENIE OBJEKTOV'''''''''''''''''''''''''''
            If Me.CheckBox_odstranit_tvoriace_prvky.Checked Then
                ' Deletion happens only after the preview copies have been appended. The selected
                ' IDs are resolved to indices split into P, L and K, and each collection is
                ' replaced by the array its VYMAZ method returns.
                Dim indexi_objektov As Form1.INDEXI_OBJEKTOV = Form1.INDEXI_OBJEKTOV_PODLA_ID(Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID)
                Form1.BOD = Form1.VYMAZ_BODY(Form1.BOD, indexi_objektov.P)
                Form1.PRIAMKA = Form1.VYMAZ_USEKCKI(Form1.PRIAMKA, indexi_objektov.L)
                Form1.KRUZNICA = Form1.VYMAZ_KRUZNICE(Form1.KRUZNICA, indexi_objektov.K)
            End If
            ' Closing fires FormClosed, which runs Form1.ZRUS_VSETKY_INSTRUKCIE.
            Me.Close()
        End If

    End Sub

    Private Sub Button_pridat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pridat.Click
        ' One text box is searched against all three collections, and the found indices are turned
        ' into object IDs.
        Dim mena_objektov As String = Me.TextBox_insert_geometry_names.Text
        '''''''''''''''''''VYHLADAJ OBJEKTY S TAKYMTO NAZVOM'''''''''''''''''
        Dim Indexi_objektov_BOD() As Integer = Form1.INDEXI_BODOV_PODLA_NAZVU(mena_objektov, Form1.BOD)
        Dim Indexi_objektov_PRIAMKA() As Integer = Form1.INDEXI_USECIEK_PODLA_NAZVU(mena_objektov, Form1.PRIAMKA)
        Dim Indexi_objektov_KRUZNICA() As Integer = Form1.INDEXI_OBLUKOV_PODLA_NAZVU(mena_objektov, Form1.KRUZNICA)
        '''''''''''''''''HLADAM IDCKA OBJEKTOV KTORE SU VO MNOZINE'''''''''''''''
        Dim id_bodov() As Integer = {}
        For i = 0 To (Indexi_objektov_BOD.Length - 1) Step 1
            ReDim Preserve id_bodov(id_bodov.Length - 1 + 1)
            id_bodov(id_bodov.Length - 1) = Form1.BOD(Indexi_objektov_BOD(i)).ID
        Next
        Dim id_usecok() As Integer = {}
        For i = 0 To (Indexi_objektov_PRIAMKA.Length - 1) Step 1
            ReDim Preserve id_usecok(id_usecok.Length - 1 + 1)
            id_usecok(id_usecok.Length - 1) = Form1.PRIAMKA(Indexi_objektov_PRIAMKA(i)).ID
        Next
        Dim id_oblukov() As Integer = {}
        For i = 0 To (Indexi_objektov_KRUZNICA.Length - 1) Step 1
            ReDim Preserve id_oblukov(id_oblukov.Length - 1 + 1)
            id_oblukov(id_oblukov.Length - 1) = Form1.KRUZNICA(Indexi_objektov_KRUZNICA(i)).ID
        Next
        '''''''''''''''''''POSKLADAJ SI ID OBJEKTOV'''''''''''''''''
        Dim indexator() As Integer = {}
        For i = 0 To (id_bodov.Length - 1) Step 1
            ReDim Preserve indexator(indexator.Length - 1 + 1)
            indexator(indexator.Length - 1) = id_bodov(i)
        Next
        For i = 0 To (id_usecok.Length - 1) Step 1
            ReDim Preserve indexator(indexator.Length - 1 + 1)
            indexator(indexator.Length - 1) = id_usecok(i)
        Next
        For i = 0 To (id_oblukov.Length - 1) Step 1
            ReDim Preserve indexator(indexator.Length - 1 + 1)
            indexator(indexator.Length - 1) = id_oblukov(i)
        Next

        ' The new list replaces the earlier selection instead of adding to it. The preview is then
        ' rebuilt.
        Form1.FORMULAR_POSUNUTIE_OBJEKTY_ID = indexator
        AKTUALIZUJ_POSUN()


    End Sub

    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        ' Cancelling adds nothing, but the close still runs ZRUS_VSETKY_INSTRUKCIE.
        Me.Close()
    End Sub

    Private Sub NumericUpDown_rotacia_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_rotacia.KeyPress
        ' e is a ByVal parameter, so reassigning it does not reach the caller. Any effect on the
        ' keystroke comes from what the helper does to the args object itself.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_mierka_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_mierka.KeyPress
        ' This handler works the same way as the rotation handler, through the numeric-input
        ' helper.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub TextBox_insert_geometry_names_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_insert_geometry_names.KeyPress
        ' Text boxes use the separate TEXTBOX helper, with the same ByVal reassignment pattern.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub


    Private Sub TextBox_geometria_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_geometria.KeyPress
        ' TextBox_geometria names the preview and committed objects, and its keystrokes pass
        ' through the same TEXTBOX helper.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub
End Class
