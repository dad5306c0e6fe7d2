' Scales a chosen set of points, segments and circles about an origin, keeping all working state
' in shared fields on Form1. Button_pridat fills Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID
' with the IDs of objects matching a name. AKTUALIZUJ_ZMENA_MIERKY then rebuilds three preview
' arrays, scaled about Form1.FORMULAR_ZMENA_MIERKY_POCIATOK by the NumericUpDown factor, and
' redraws. OK hands the previews to Form1 to add and can delete the source objects. Closing by any
' route calls Form1.ZRUS_VSETKY_INSTRUKCIE.
Imports System.Drawing.Drawing2D
Public Class Form_SCALE

    Private Sub Form_SCALE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Recomputes the scaled preview from the current selection and factor, then asks Form1 to
    ''' redraw it.
    ''' </summary>
    Public Sub AKTUALIZUJ_ZMENA_MIERKY()
        ' Until Form1 marks the form data as filled in, the whole recomputation is skipped.
        If Form1.FORMULAR_ZMENA_MIERKY_DATA_DOSADENE_DO_FORMUARU Then

            ' The list is refilled in the same order as the ID array, because
            ' ListBox_objekty_DrawItem reads that array at e.Index.
            ListBox_objekty.Items.Clear()
            For index_id As Integer = 0 To Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID.Length - 1
                ListBox_objekty.Items.Add(Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(index_id))
            Next
            ' ReDim to upper bound -1 empties each preview array. Each call starts from scratch,
            ' so repeated factor changes never stack scaled copies.
            ReDim Preserve Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD(-1)
            ReDim Preserve Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(-1)
            ReDim Preserve Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(-1)

            Dim indexi_bodov As Integer() = {}
            Dim indexi_priamok As Integer() = {}
            Dim indexi_kruzic As Integer() = {}
            ' Sorts the selected IDs by object type (0 point, 1 segment, 2 circle) into indices
            ' for Form1.BOD, PRIAMKA and KRUZNICA. IDs of any other type are ignored.
            For index_id As Integer = 0 To Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID.Length - 1
                If Form1.TYP_OBJEKTU_PODLA_ID(Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(index_id)) = 0 Then
                    ' Grows the array by one slot and writes into the new last slot. For example,
                    ' length 2 becomes upper bound 2, which is length 3.
                    ReDim Preserve indexi_bodov(indexi_bodov.Length - 1 + 1)
                    indexi_bodov(indexi_bodov.Length - 1) = Form1.INDEX_BODU_PODLA_ID(Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(index_id))
                ElseIf Form1.TYP_OBJEKTU_PODLA_ID(Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(index_id)) = 1 Then
                    ReDim Preserve indexi_priamok(indexi_priamok.Length - 1 + 1)
                    indexi_priamok(indexi_priamok.Length - 1) = Form1.INDEX_PRIAMKY_PODLA_ID(Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(index_id))
                ElseIf Form1.TYP_OBJEKTU_PODLA_ID(Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(index_id)) = 2 Then
                    ReDim Preserve indexi_kruzic(indexi_kruzic.Length - 1 + 1)
                    indexi_kruzic(indexi_kruzic.Length - 1) = Form1.INDEX_KRUZNICE_PODLA_ID(Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(index_id))
                Else
                End If
            Next
            ' The factor comes from the NumericUpDown's Decimal value, converted to Double.
            Dim z As Double = NumericUpDown1.Value
            ' One counter runs through all three loops, so generated names are numbered across
            ' types. With text "X", two points and one segment, the names are "X 1", "X 2" and "X
            ' 3".
            Dim c As Integer = 0


            For index_bodu = 0 To indexi_bodov.Length - 1
                c = c + 1
                ReDim Preserve Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD.Length - 1 + 1)
                ' The scaled point is built by Form1.ZMENA_MIERKY_BOD. Its color is then copied
                ' from the source, so the preview keeps the original's color whatever the scaling
                ' function returns.
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD.Length - 1) = Form1.ZMENA_MIERKY_BOD(Form1.FORMULAR_ZMENA_MIERKY_POCIATOK, Form1.BOD(indexi_bodov(index_bodu)), z)
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD.Length - 1).FARBA = Form1.BOD(indexi_bodov(index_bodu)).FARBA
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD.Length - 1).Popis = TextBox_geometria.Text + " " + CStr(c)
            Next
            For index_usecky = 0 To indexi_priamok.Length - 1
                c = c + 1
                ReDim Preserve Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA.Length - 1 + 1)
                ' Segments follow the same pattern, copying color, line type and thickness from
                ' the source after scaling.
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA.Length - 1) = Form1.ZMENA_MIERKY_USECKA(Form1.FORMULAR_ZMENA_MIERKY_POCIATOK, Form1.PRIAMKA(indexi_priamok(index_usecky)), z)
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA.Length - 1).FARBA = Form1.PRIAMKA(indexi_priamok(index_usecky)).FARBA
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA.Length - 1).Typ_Ciary = Form1.PRIAMKA(indexi_priamok(index_usecky)).Typ_Ciary
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA.Length - 1).Hrubka_Ciary = Form1.PRIAMKA(indexi_priamok(index_usecky)).Hrubka_Ciary
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA.Length - 1).Nazov = TextBox_geometria.Text + " " + CStr(c)
            Next
            For index_obluka = 0 To indexi_kruzic.Length - 1
                c = c + 1
                ReDim Preserve Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA.Length - 1 + 1)
                ' Circles are scaled the same way, with color, line type and thickness carried
                ' over from the source.
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA.Length - 1) = Form1.ZMENA_MIERKY_KRUH(Form1.FORMULAR_ZMENA_MIERKY_POCIATOK, Form1.KRUZNICA(indexi_kruzic(index_obluka)), z)
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA.Length - 1).farba_ciary = Form1.KRUZNICA(indexi_kruzic(index_obluka)).farba_ciary
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA.Length - 1).typ_ciary = Form1.KRUZNICA(indexi_kruzic(index_obluka)).typ_ciary
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA.Length - 1).hrubka_ciary = Form1.KRUZNICA(indexi_kruzic(index_obluka)).hrubka_ciary
                Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA.Length - 1).nazov = TextBox_geometria.Text + " " + CStr(c)
            Next

            ' Redraws so the preview objects appear on the main drawing.
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Button_definuj_bod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_definuj_bod.Click
        ' Clears Form1's flag that says the origin is defined, and marks the button red while that
        ' holds.
        Form1.FORMULAR_ZMENA_MIERKY_POCIATOK_DEFINOVANY = False
        Button_definuj_bod.BackColor = Drawing.Color.Red
    End Sub

    ''' <summary>
    ''' Owner-draws each list row as a type icon followed by a translated type label.
    ''' </summary>
    Private Sub ListBox_objekty_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_objekty.DrawItem
        ' An index of -1 arrives when there is no item to draw, so nothing is painted.
        If e.Index = -1 Then
            Exit Sub
        End If

        e.DrawBackground()
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' The row index is used directly as an index into the ID array. This only works while the
        ' list and that array stay in the same order.
        Dim original_identifikator_id As Integer = Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID(e.Index)
        Dim typ_id As Integer = Form1.TYP_OBJEKTU_PODLA_ID(original_identifikator_id)

        ' The font is created and disposed for each drawn row.
        Using pismo As New Font("Courier New", 8)
        If typ_id = 0 Then
            e.Graphics.DrawImage(Form1.IKONA_SELECTED_POINT, e.Bounds.X + 1, e.Bounds.Y + 1)
            ' The label starts 16 pixels right of the row edge, leaving room for the icon drawn at
            ' offset 1.
            e.Graphics.DrawString(Form1.PREKLAD_SKICA_BOD, pismo, Brushes.Black, CSng(e.Bounds.X + 16), CSng(e.Bounds.Y + 1))
        End If
        If typ_id = 1 Then
            e.Graphics.DrawImage(Form1.IKONA_SELECTED_LINE, e.Bounds.X + 1, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.PREKLAD_SKICA_USECKA, pismo, Brushes.Black, CSng(e.Bounds.X + 16), CSng(e.Bounds.Y + 1))
        End If
        If typ_id = 2 Then
            e.Graphics.DrawImage(Form1.IKONA_SELECTED_C, e.Bounds.X + 1, e.Bounds.Y + 1)
            e.Graphics.DrawString(Form1.PREKLAD_SKICA_OBLUK, pismo, Brushes.Black, CSng(e.Bounds.X + 16), CSng(e.Bounds.Y + 1))
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Re-runs the preview whenever the factor changes, but only once the form data are in place.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If Form1.FORMULAR_ZMENA_MIERKY_DATA_DOSADENE_DO_FORMUARU Then
            Call AKTUALIZUJ_ZMENA_MIERKY()
        End If
    End Sub

    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        ' The commit happens only while Form1 reports both the scale mode and this form as active.
        ' Otherwise OK does nothing and the form stays open.
        If Form1.FORMULAR_ZMENA_MIERKY And Form1.FORMULAR_ZMENA_MIERKY_FORMULAR_ZOBRAZENY Then

            ' Length - 1 > -1 means the array is non-empty. Empty preview arrays are not passed
            ' on.
            If Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD.Length - 1 > -1 Then
                For index_bodov = 0 To Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD.Length - 1
                    ' Replaces the numbered preview names with the plain textbox text, so every
                    ' committed object shares the same name.
                    Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD(index_bodov).Popis = TextBox_geometria.Text
                Next
                ' Hands the scaled points to Form1 to add to its point collection.
                Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_BOD)
            End If

            If Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA.Length - 1 > -1 Then
                For index_poloprimiek = 0 To Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA.Length - 1
                    Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA(index_poloprimiek).Nazov = TextBox_geometria.Text
                Next
                Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_USECKA)
            End If

            If Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA.Length - 1 > -1 Then
                For index_kruznic = 0 To Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA.Length - 1
                    Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA(index_kruznic).nazov = TextBox_geometria.Text
                Next
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(Form1.FORMULAR_ZMENA_MIERKY_VYSTUP_KRUZNICA)
            End If
            ' Removing source objects happens after the new ones are added. The ID lookup
            ' therefore resolves indices against the already-extended arrays.
            If CheckBox_odstranit_tvoriace_prvky.Checked = True Then
                Dim indexi_objektov As Form1.INDEXI_OBJEKTOV = Form1.INDEXI_OBJEKTOV_PODLA_ID(Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID)

                Form1.BOD = Form1.VYMAZ_BODY(Form1.BOD, indexi_objektov.P)
                Form1.PRIAMKA = Form1.VYMAZ_USEKCKI(Form1.PRIAMKA, indexi_objektov.L)
                Form1.KRUZNICA = Form1.VYMAZ_KRUZNICE(Form1.KRUZNICA, indexi_objektov.K)
            End If

            ' Closing raises FormClosed, which runs Form1.ZRUS_VSETKY_INSTRUKCIE.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every way the form closes: OK, Cancel, or the window's own close button.
    ''' </summary>
    Private Sub Form_SCALE_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Call Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    ''' <summary>
    ''' Collects the IDs of all points, segments and circles whose name matches the textbox. The
    ''' result replaces the current selection instead of extending it.
    ''' </summary>
    Private Sub Button_pridat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pridat.Click
        Dim nazov As String = TextBox_insert_geometry_names.Text

        Dim indexi_objektov_geometry_names As Integer() = Form1.INDEXI_BODOV_PODLA_NAZVU(nazov, Form1.BOD)
        Dim indexi_objektov_geometry_names_u As Integer() = Form1.INDEXI_USECIEK_PODLA_NAZVU(nazov, Form1.PRIAMKA)
        Dim indexi_objektov_geometry_names_c As Integer() = Form1.INDEXI_OBLUKOV_PODLA_NAZVU(nazov, Form1.KRUZNICA)
        Dim temp_b_po As Integer() = {}
        Dim temp_u_p As Integer() = {}
        Dim temp_o_p As Integer() = {}
        Dim vsetky_objekty As Integer() = {}
        For index_b = 0 To indexi_objektov_geometry_names.Length - 1
            ReDim Preserve temp_b_po(temp_b_po.Length - 1 + 1)
            temp_b_po(temp_b_po.Length - 1) = Form1.BOD(indexi_objektov_geometry_names(index_b)).ID
        Next
        For index_u = 0 To indexi_objektov_geometry_names_u.Length - 1
            ReDim Preserve temp_u_p(temp_u_p.Length - 1 + 1)
            temp_u_p(temp_u_p.Length - 1) = Form1.PRIAMKA(indexi_objektov_geometry_names_u(index_u)).ID
        Next
        For index_c = 0 To indexi_objektov_geometry_names_c.Length - 1
            ReDim Preserve temp_o_p(temp_o_p.Length - 1 + 1)
            temp_o_p(temp_o_p.Length - 1) = Form1.KRUZNICA(indexi_objektov_geometry_names_c(index_c)).ID
        Next
        ' IDs are concatenated as points first, then segments, then circles. That order is also
        ' the order of rows in the list.
        For index_b = 0 To temp_b_po.Length - 1
            ReDim Preserve vsetky_objekty(vsetky_objekty.Length - 1 + 1)
            vsetky_objekty(vsetky_objekty.Length - 1) = temp_b_po(index_b)
        Next
        For index_u = 0 To temp_u_p.Length - 1
            ReDim Preserve vsetky_objekty(vsetky_objekty.Length - 1 + 1)
            vsetky_objekty(vsetky_objekty.Length - 1) = temp_u_p(index_u)
        Next
        For index_c = 0 To temp_o_p.Length - 1
            ReDim Preserve vsetky_objekty(vsetky_objekty.Length - 1 + 1)
            vsetky_objekty(vsetky_objekty.Length - 1) = temp_o_p(index_c)
        Next

        Form1.FORMULAR_ZMENA_MIERKY_INDENTIFIKATORY_ID = vsetky_objekty
        ' Rebuilds the list and preview. This has no effect until Form1 has set the data-filled
        ' flag.
        AKTUALIZUJ_ZMENA_MIERKY()
    End Sub

    Private Sub NumericUpDown1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown1.KeyPress
        ' Passes the key press to Form1's shared NumericUpDown key filter.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Cancel closes without adding anything. The preview arrays are left as they are, and
    ''' FormClosed still runs.
    ''' </summary>
    Private Sub Button_zrus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub
End Class
