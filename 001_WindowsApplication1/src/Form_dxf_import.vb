' Previews a DXF file on a panel and hands its lines and arcs to Form1 when confirmed. Opening a
' file or toggling a checkbox parses it through Form1, fills the list with one number per parsed
' entry and selects them all; each selection change rebuilds VYBRANE_INDEXI and redraws.
' KRESLIC_DXF_IMPORT fits the scale to the bounds of all entries from VYPOCET_MIERKY, maps each
' point through OTOC_DXF and paints only the selected entries, while mouse dragging moves the
' drawing centre held in S. Shared state lives in Form1, above all the imported array and the
' ready flag that decides which of the two drawing routines does anything. OK names every line and
' arc after the text box and passes all entries, selected or not, to Form1 before closing.
Imports System.Drawing.Drawing2D
Public Class Form_dxf_import
    ''' <summary>
    ''' Positions of the selected list items; because the list holds 0 to n-1 in order, each
    ''' position is also an index into Form1's imported array.
    ''' </summary>
    Private VYBRANE_INDEXI() As Integer = {}
    ''' <summary>
    ''' Holds the drawing centre on the panel in X and Y, plus the scale, offsets and angle used for
    ''' every drawn point; dragging changes only X and Y.
    ''' </summary>
    Private S As Form1.B

    ''' <summary>
    ''' Path of the last opened file, kept so that checkbox changes can parse the same file again.
    ''' </summary>
    Private CESTA As String = ""

    Private MOVE_X As Double = 0.0
    Private MOVE_Y As Double = 0.0
    ''' <summary>
    ''' MOUSE_DOWN marks an active drag; MOVE_X_LAST and MOVE_Y_LAST hold the offset from cursor to
    ''' drawing centre taken when the button went down.
    ''' </summary>
    Private MOUSE_DOWN As Boolean = False
    Private MOUSE_POS_X As Double = 0.0
    Private MOUSE_POS_Y As Double = 0.0
    Private MOVE_X_LAST As Double = 0.0
    Private MOVE_Y_LAST As Double = 0.0

    Private Sub Form_dxf_import_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts the drawing centre at the middle of the panel, e.g. 194.5 for a 389 px wide
        ' panel; dragging moves it from here.
        S.X = (Panel1.Width / 2)
        S.Y = (Panel1.Height / 2)
    End Sub

    ''' <summary>
    ''' Redraws the preview only while Form1 reports a parsed file; otherwise it does nothing, which
    ''' matters while list selection events fire during loading.
    ''' </summary>
    Public Sub KRESLIC_DXF_IMPORT()
        If Form1.FORMULAR_IMPORT_DXF_VSETKO_PRIPRAVENE = True Then
            S.Popis = "STRED_PANELU"

            ' Bounds come from every entry, not only the selected ones, so deselecting items does
            ' not change the scale.
            Dim ROZM As PARAMETRE_SCALE = VYPOCET_MIERKY(Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT)
            Dim X, Y As Double

            X = ROZM.MAX_X - ROZM.MIN_X
            Y = ROZM.MAX_Y - ROZM.MIN_Y
            ' The width is fitted: 100 drawing units across a 389 px panel gives 3.89 px per
            ' unit. If the bounds have zero width, the height is fitted instead; with no extent
            ' at all the previous scale stays.
            If X > 0 Then
                S.Mierka = (Panel1.Width / X)
            ElseIf Y > 0 Then
                S.Mierka = (Panel1.Height / Y)
            End If

            Dim obrazok_graf As New Bitmap(Panel1.Width, Panel1.Height)
            Dim g As Graphics = Graphics.FromImage(obrazok_graf)

            g.SmoothingMode = SmoothingMode.AntiAlias
            g.InterpolationMode = InterpolationMode.Bicubic

            g.Clear(Color.Black)

            ' A file without entries has nothing to select, so the message is drawn before the loop.
            If Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT.Length() - 1 = -1 Then
                Using PISMO As New Font("Courier New", 12)
                    g.DrawString(Form1.PREKLAD_DXF_IMPORT_GRAFIKA_TEXT_NIEJE_ZIADNA_GEOMETRIA, PISMO, Brushes.Yellow, 0, 0) 'nepripajane data z indexu 
                End Using
            End If
            ' With no selection the loop body never runs and the panel is just cleared to black.
            For I = 0 To VYBRANE_INDEXI.Length - 1
                For Z = 0 To Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(VYBRANE_INDEXI(I)).L.Length() - 1
                    Dim A As Form1.USECKA
                    A = Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(VYBRANE_INDEXI(I)).L(Z)
                    ' Screen X adds the mapped X to the centre while screen Y subtracts it,
                    ' because panel Y grows downward and drawing Y upward. X_Posun and Y_Posun
                    ' enter twice: unscaled here and scaled inside OTOC_DXF.
                    g.DrawLine(Pens.White, Single.Parse(S.X + S.X_Posun + OTOC_DXF(A.X1, A.Y1, S.Mierka, S.X_Posun, S.Y_Posun).X_new), Single.Parse(S.Y - S.Y_Posun - OTOC_DXF(A.X1, A.Y1, S.Mierka, S.X_Posun, S.Y_Posun).Y_new), Single.Parse(S.X + S.X_Posun + OTOC_DXF(A.X2, A.Y2, S.Mierka, S.X_Posun, S.Y_Posun).X_new), Single.Parse(S.Y - S.Y_Posun - OTOC_DXF(A.X2, A.Y2, S.Mierka, S.X_Posun, S.Y_Posun).Y_new))
                Next
                For Z = 0 To Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(VYBRANE_INDEXI(I)).K.Length() - 1
                    Dim A As Form1.KRUH
                    A = Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(VYBRANE_INDEXI(I)).K(Z)

                    ' DrawArc takes the bounding square of the circle: the mapped centre minus the
                    ' scaled radius, with a side of twice the scaled radius, e.g. radius 5 at
                    ' scale 3.89 gives a 38.9 px square. The start angle is offset by S.Uhol and
                    ' the sweep is negated, since GDI+ sweeps clockwise on screen for positive
                    ' values.
                    g.DrawArc(Pens.White, Single.Parse(S.X + S.X_Posun + OTOC_DXF(A.X, A.Y, S.Mierka, S.X_Posun, S.Y_Posun).X_new) - Single.Parse(A.Polomer * S.Mierka), Single.Parse(S.Y - S.Y_Posun - OTOC_DXF(A.X, A.Y, S.Mierka, S.X_Posun, S.Y_Posun).Y_new) - Single.Parse(A.Polomer * S.Mierka), Single.Parse(A.Polomer * S.Mierka * 2), Single.Parse(A.Polomer * S.Mierka * 2), Single.Parse(A.START_UHOL - S.Uhol), Single.Parse(-A.rozstupovy_uhol))
                Next
            Next
            ' Drawing to an off-screen bitmap first means one DrawImage call puts a finished frame
            ' on the panel.
            Using gPanel As Graphics = Panel1.CreateGraphics()
                gPanel.DrawImage(obrazok_graf, 0, 0)
            End Using

            obrazok_graf.Dispose()
            g.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Counterpart of KRESLIC_DXF_IMPORT for the state before any file is parsed: clears the panel
    ''' and shows the no-file message.
    ''' </summary>
    Public Sub KRESLIC_DXF_IMPORT_NO_FILE()
        If Form1.FORMULAR_IMPORT_DXF_VSETKO_PRIPRAVENE = False Then
            Dim obrazok_graf As New Bitmap(Panel1.Width, Panel1.Height)
            Dim g As Graphics = Graphics.FromImage(obrazok_graf)

            g.SmoothingMode = SmoothingMode.AntiAlias
            g.InterpolationMode = InterpolationMode.Bicubic

            g.Clear(Color.Black)

            g.DrawString(Form1.PREKLAD_DXF_IMPORT_GRAFIKA_TEXT_NIEJE_SUBOR_DXF, New Font("Courier New", 12), Brushes.Yellow, 0, 0)

            Panel1.CreateGraphics().DrawImage(obrazok_graf, 0, 0)

            obrazok_graf.Dispose()
            g.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Copies the interface texts from Form1's translation fields; the text box gets a default
    ''' geometry name that OK later appends to each item name.
    ''' </summary>
    Public Sub PREKLAD_DXF_IMPORT()
        Me.Text = Form1.PREKLAD_DXF_IMPORT
        Label_nazov_geometrie.Text = Form1.PREKLAD_DXF_IMPORT_LABEL_NAZOV_GEOMETRIE
        Button_open_dxf.Text = Form1.PREKLAD_DXF_IMPORT_BUTTON_OTVORIT_DXF_SUBOR
        Button_zrus.Text = Form1.PREKLAD_DXF_IMPORT_BUTTON_ZRUSIT
        Button_ok.Text = Form1.PREKLAD_DXF_IMPORT_BUTTON_OK

        TextBox_nazov_geomerie.Text = Form1.PREKLAD_DXF_IMPORT_TEXTBOX_GEOMETRIA_NAZOV
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs however the form closes, after OK and after cancel alike.
    ''' </summary>
    Private Sub Form_dxf_import_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    Private Sub Button_open_dxf_Click(sender As Object, e As EventArgs) Handles Button_open_dxf.Click
        Dim openFileDialog1 As New OpenFileDialog()

        ' Set the properties of the open file dialog.
        openFileDialog1.Title = Form1.PREKLAD_DXF_IMPORT
        openFileDialog1.Filter = "DXF (*.dxf)|*.dxf"
        openFileDialog1.RestoreDirectory = True

        ' Show the open file dialog.
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim sfilepath As String = openFileDialog1.FileName
            ' Stored before parsing so AKTUALIZUJ_FUNKCIU_DXF can repeat the same parse.
            CESTA = sfilepath
            Form1.ParseDxf(sfilepath)
            ' The entries are built from Form1.DXF_IMPORT_STR as it stands after ParseDxf, so
            ' these two calls must stay in this order.
            Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT = Form1.SEPARACIA_VRSTIEV(Form1.DXF_IMPORT_STR)
            ListBox1.Items().Clear()
            For I = 0 To Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT.Length() - 1
                ListBox1.Items().Add(I)
            Next
            ' Each SetSelected raises SelectedIndexChanged, which rebuilds VYBRANE_INDEXI; for the
            ' first file the ready flag is still False, so those events draw nothing and the
            ' explicit call below draws once the flag is set.
            For I = 0 To ListBox1.Items.Count - 1
                ListBox1.SetSelected(I, True)
            Next
            Form1.FORMULAR_IMPORT_DXF_VSETKO_PRIPRAVENE = True

            KRESLIC_DXF_IMPORT()
        End If
    End Sub

    ''' <summary>
    ''' Maps a drawing point to panel offsets from the drawing centre: the point is shifted by the
    ''' offsets and scaled, e.g. X 10, X_POSUN 2 and MIERKA 3 give 24, then passed through Form1's
    ''' angle helpers. ALFA_POSUNUTY is fixed at 0, so no extra rotation is added.
    ''' </summary>
    Public Function OTOC_DXF(ByVal X As Double, ByVal Y As Double, ByVal MIERKA As Double, ByVal X_POSUN As Double, ByVal Y_POSUN As Double) As Form1.BOD_NOVY
        ' Exact zeros in the input are moved before scaling; a zero after scaling can still occur
        ' when a coordinate equals its offset.
        If X = 0 Then X = 0.001
        If Y = 0 Then Y = 0.001
        Dim ALFA_POSUNUTY As Double = 0
        X = X * MIERKA - (X_POSUN * MIERKA)
        Y = Y * MIERKA - (Y_POSUN * MIERKA)

        Dim HLADANE_DLZKA_UHOL As Double
        Dim POMOCNA_DLZKA_UHOL As Double

        Dim VYSLEDOK As Form1.BOD_NOVY

        ' One half of this condition holds whenever Y >= 0, so this branch covers the upper
        ' half-plane.
        If ((X >= 0 And Y >= 0) Or (X <= 0 And Y >= 0)) Then
            HLADANE_DLZKA_UHOL = Form1.COS_X(Form1.F_ABS(X, Y), X) + ALFA_POSUNUTY
            VYSLEDOK.X_new = Form1.COS_ALFA_ZMENENY(HLADANE_DLZKA_UHOL, Form1.F_ABS(X, Y))
            VYSLEDOK.Y_new = Form1.SIN_ALFA_ZMENENY(HLADANE_DLZKA_UHOL, Form1.F_ABS(X, Y))
        End If

        ' This branch covers Y <= 0, so for Y exactly 0 it runs after the first and its values
        ' win. It swaps the F_ABS arguments and the roles of the SIN and COS helpers, and shifts
        ' the angle by 270 degrees.
        If ((X <= 0 And Y <= 0) Or (X >= 0 And Y <= 0)) Then
            POMOCNA_DLZKA_UHOL = Form1.COS_X(Form1.F_ABS(X, Y), X) - 180 - (90 + ALFA_POSUNUTY)
            VYSLEDOK.X_new = Form1.SIN_ALFA_ZMENENY(POMOCNA_DLZKA_UHOL, Form1.F_ABS(Y, X))
            VYSLEDOK.Y_new = Form1.COS_ALFA_ZMENENY(POMOCNA_DLZKA_UHOL, Form1.F_ABS(Y, X))
        End If
        If X = 0 And Y = 0 Then
            VYSLEDOK.X_new = 0
            VYSLEDOK.Y_new = 0
        End If
        ' Every result is nudged by +0.002 in X and -0.002 in Y, the origin case included.
        VYSLEDOK.X_new = VYSLEDOK.X_new + 0.002
        VYSLEDOK.Y_new = VYSLEDOK.Y_new - 0.002
        Return VYSLEDOK
    End Function

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Grows by one element per selected item; with nothing selected it stays empty and the
        ' redraw only clears the panel.
        Dim IND() As Integer = {}
        For I = 0 To ListBox1.Items.Count - 1
            If ListBox1.GetSelected(I) = True Then
                ReDim Preserve IND(IND.Length - 1 + 1)
                IND(IND.Length - 1) = I
            End If
        Next
        VYBRANE_INDEXI = IND
        KRESLIC_DXF_IMPORT()
    End Sub

    ''' <summary>
    ''' Axis-aligned bounds of the imported geometry; all four fields stay 0 when there are no
    ''' points.
    ''' </summary>
    Structure PARAMETRE_SCALE
        Dim MAX_X As Double
        Dim MIN_X As Double
        Dim MAX_Y As Double
        Dim MIN_Y As Double
    End Structure

    ''' <summary>
    ''' Collects every line end, each arc's start, centre and end, and the points from splitting
    ''' each arc, then sorts each axis so the first and last elements give minimum and maximum. E.g.
    ''' one line from (0,0) to (100,50) gives X 0 to 100 and Y 0 to 50. Arc centres are included, so
    ''' the bounds can reach past what is drawn.
    ''' </summary>
    Public Function VYPOCET_MIERKY(ByVal X() As Form1.DXF_IMPORT) As PARAMETRE_SCALE
        'nacitanie vsetkych bodov z usecky a kruho a priradenie poces min a max X Y !
        Dim VYSLEDOK As PARAMETRE_SCALE
        Dim OSX(-1) As Double
        Dim OSY(-1) As Double
        For I = 0 To X.Length() - 1
            For N = 0 To X(I).L.Length() - 1
                ReDim Preserve OSX(OSX.Length - 1 + 1)
                OSX(OSX.Length - 1) = Form1.PARAMETER_L_X1Y1(X(I).L(N)).X
                ReDim Preserve OSY(OSY.Length - 1 + 1)
                OSY(OSY.Length - 1) = Form1.PARAMETER_L_X1Y1(X(I).L(N)).Y

                ReDim Preserve OSX(OSX.Length - 1 + 1)
                OSX(OSX.Length - 1) = Form1.PARAMETER_L_X2Y2(X(I).L(N)).X
                ReDim Preserve OSY(OSY.Length - 1 + 1)
                OSY(OSY.Length - 1) = Form1.PARAMETER_L_X2Y2(X(I).L(N)).Y
            Next

            For N = 0 To X(I).K.Length() - 1
                ' The arguments 20 and 1 are passed as they stand; the returned BODY points add to
                ' the bounds along with the three named arc points.
                Dim VSTUP As Form1.VYSTUP_ROZDELENIA_OBLUKU = Form1.PARAMETER_C_ROZBIT_NA_PRVKY(X(I).K(N), 20, 1)
                Dim BODY() As Form1.B = VSTUP.BODY

                ReDim Preserve OSX(OSX.Length - 1 + 1)
                OSX(OSX.Length - 1) = Form1.PARAMETER_C_START_P(X(I).K(N)).X
                ReDim Preserve OSY(OSY.Length - 1 + 1)
                OSY(OSY.Length - 1) = Form1.PARAMETER_C_START_P(X(I).K(N)).Y

                ReDim Preserve OSX(OSX.Length - 1 + 1)
                OSX(OSX.Length - 1) = Form1.PARAMETER_C_CENTER_P(X(I).K(N)).X
                ReDim Preserve OSY(OSY.Length - 1 + 1)
                OSY(OSY.Length - 1) = Form1.PARAMETER_C_CENTER_P(X(I).K(N)).Y

                ReDim Preserve OSX(OSX.Length - 1 + 1)
                OSX(OSX.Length - 1) = Form1.PARAMETER_C_END_P(X(I).K(N)).X
                ReDim Preserve OSY(OSY.Length - 1 + 1)
                OSY(OSY.Length - 1) = Form1.PARAMETER_C_END_P(X(I).K(N)).Y

                For K = 0 To BODY.Length - 1
                    ReDim Preserve OSX(OSX.Length - 1 + 1)
                    OSX(OSX.Length - 1) = BODY(K).X
                    ReDim Preserve OSY(OSY.Length - 1 + 1)
                    OSY(OSY.Length - 1) = BODY(K).Y
                Next


            Next


        Next

        Array.Sort(OSX)
        Array.Sort(OSY)

        ' With no points VYSLEDOK is returned unset, so all bounds are 0 and KRESLIC_DXF_IMPORT
        ' keeps the previous scale.
        If OSX.Length - 1 < 0 Then Return VYSLEDOK
        If OSY.Length - 1 < 0 Then Return VYSLEDOK

        Dim SX_Max As Double
        Dim SX_Min As Double

        Dim SY_Max As Double
        Dim SY_Min As Double

        SX_Min = OSX(0)
        SX_Max = OSX(OSX.Length - 1)

        SY_Min = OSY(0)
        SY_Max = OSY(OSY.Length - 1)

        VYSLEDOK.MAX_X = SX_Max
        VYSLEDOK.MIN_X = SX_Min
        VYSLEDOK.MAX_Y = SY_Max
        VYSLEDOK.MIN_Y = SY_Min

        Return VYSLEDOK
    End Function

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown
        MOUSE_DOWN = True

        ' Stores the offset from cursor to centre so the drawing does not jump to the cursor, e.g.
        ' centre 200 and a press at 250 give -50.
        MOVE_X_LAST = S.X - e.X
        MOVE_Y_LAST = S.Y - e.Y

    End Sub

    Private Sub Panel1_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel1.MouseUp
        MOUSE_DOWN = False
        MOVE_X = 0.0
        MOVE_Y = 0.0
        Return

    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove
        If MOUSE_DOWN = True Then
            ' Continuing the example, moving to 300 puts the centre at 250, so the drawing follows
            ' the cursor by the same distance.
            S.X = MOVE_X_LAST + e.X
            S.Y = MOVE_Y_LAST + e.Y

        End If
        ' Redraws on every move, dragging or not.
        KRESLIC_DXF_IMPORT()
        Return

    End Sub

    Private Sub Panel1_MouseClick(sender As Object, e As MouseEventArgs) Handles Panel1.MouseClick


    End Sub

    Private Sub Panel1_MouseLeave(sender As Object, e As EventArgs) Handles Panel1.MouseLeave
        ' Leaving the panel ends any drag, so moving back in does not keep moving the drawing
        ' until the next press.
        MOUSE_DOWN = False
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Button_ok_Click(sender As Object, e As EventArgs) Handles Button_ok.Click
        ' VB's And evaluates both sides; the check needs at least one entry and a parsed file.
        If Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT.Length() - 1 > -1 And Form1.FORMULAR_IMPORT_DXF_VSETKO_PRIPRAVENE = True Then
            For I = 0 To Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT.Length() - 1

                ' Numbering restarts at 0 in each entry, so the same name, e.g. L0 followed by the
                ' text, can appear in several entries.
                For Z = 0 To Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(I).L.Length() - 1
                    Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(I).L(Z).Nazov = "L" & Z & " " & TextBox_nazov_geomerie.Text
                Next

                For Z = 0 To Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(I).K.Length() - 1
                    Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(I).K(Z).nazov = "K" & Z & " " & TextBox_nazov_geomerie.Text
                Next
            Next
            ' All entries are passed on, whether or not they are selected in the list.
            For I = 0 To Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT.Length - 1
                Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(I).L)
                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(I).K)
            Next
            ' Closing raises FormClosed, which also calls Form1.ZRUS_VSETKY_INSTRUKCIE.
            Me.Close()
        Else
            MsgBox(Form1.PREKLAD_DXF_IMPORT_MSG_TEXT)
        End If
    End Sub

    Private Sub CheckBox_lines_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_lines.CheckedChanged
        AKTUALIZUJ_FUNKCIU_DXF()
    End Sub

    ''' <summary>
    ''' Reparses the stored path and rebuilds the list with every entry selected; before a file is
    ''' opened the flag is False and only the cursor changes. The checkbox states are not read in
    ''' this form.
    ''' </summary>
    Public Sub AKTUALIZUJ_FUNKCIU_DXF()
        Me.Cursor = Cursors.WaitCursor
        If Form1.FORMULAR_IMPORT_DXF_VSETKO_PRIPRAVENE = True Then
            Form1.ParseDxf(CESTA)
            Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT = Form1.SEPARACIA_VRSTIEV(Form1.DXF_IMPORT_STR)
            ListBox1.Items().Clear()
            For I = 0 To Form1.FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT.Length() - 1
                ListBox1.Items().Add(I)
            Next
            For I = 0 To ListBox1.Items.Count - 1
                ListBox1.SetSelected(I, True)
            Next


            KRESLIC_DXF_IMPORT()

        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub CheckBox_arcs_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_arcs.CheckedChanged
        AKTUALIZUJ_FUNKCIU_DXF()

    End Sub
    Private Sub CheckBox_LWPOLYLINE_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_LWPOLYLINE.CheckedChanged
        AKTUALIZUJ_FUNKCIU_DXF()

    End Sub
    Private Sub CheckBox_POLYLINE_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_POLYLINE.CheckedChanged
        AKTUALIZUJ_FUNKCIU_DXF()

    End Sub
    Private Sub CheckBox_circle_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_circle.CheckedChanged
        AKTUALIZUJ_FUNKCIU_DXF()
    End Sub
    Private Sub CheckBox_spline_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_spline.CheckedChanged
        AKTUALIZUJ_FUNKCIU_DXF()
    End Sub

    ''' <summary>
    ''' Shown is used rather than Load, since the panel must be on screen for the CreateGraphics
    ''' drawing to stay visible.
    ''' </summary>
    Private Sub Form_dxf_import_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        KRESLIC_DXF_IMPORT_NO_FILE()

    End Sub
End Class
