''' <summary>
''' Builds a preview of parallel rows (riadky) cut across a set of chosen profiles, shown in the
''' main form's drawing, and can add the result to the main form's profile list. Each control change
''' calls OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU, which reads every setting, calls Form1.RIADKY_Z_PROFILU
''' on the profiles in Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED, stores the result in
''' Form1.FORMULAR_DRAHA_Z_PROFILU_VYSTUP and redraws. All state lives in shared fields on Form1
''' rather than in this form. Closing, by any route, clears the open flags and empties the working
''' arrays so the next opening starts fresh.
''' </summary>
Public Class Form_draha_RIADKY_Z_PROFILU
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Sets Form1's flags that the profile-list form is open and shown before it is filled and
        ' displayed.
        Form1.FORMULAR_LIST_PROFILOV = True
        Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = True
        ' Clearing first stops names from a previous opening being listed twice, so combo index i
        ' matches Form1.UNIVERZALNY_PROFIL(i).
        Form_LIST_PROFILOV.ComboBox1.Items.Clear()
        For i = 0 To (Form1.UNIVERZALNY_PROFIL.Length - 1)
            Form_LIST_PROFILOV.ComboBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(i).NAZOV)
        Next
        ' Places the list form 200 px right of and 150 px below this form's top-left corner; for a
        ' form at (100, 50) it opens at (300, 200).
        Dim OUTLOC As New Point
        OUTLOC.X = Me.Location.X + 200
        OUTLOC.Y = Me.Location.Y + 150
        Form_LIST_PROFILOV.Location = New Point(OUTLOC)
        Form_LIST_PROFILOV.Show()
    End Sub

    Private Sub Form_draha_RIADKY_Z_PROFILU_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Appends the computed rows one at a time, growing Form1.UNIVERZALNY_PROFIL by one slot
        ' per row. With 3 existing profiles and 2 rows, it ends with 5 entries, and the new ones
        ' are renamed "Riadok :0" and "Riadok :1".
        For i = 0 To (Form1.FORMULAR_DRAHA_Z_PROFILU_VYSTUP.Length - 1)
            ReDim Preserve Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
            ' The renaming on the next line works on the array slot, so it reads the new last
            ' index again after the resize.
            Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1) = Form1.FORMULAR_DRAHA_Z_PROFILU_VYSTUP(i)
            Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = "Riadok :" & i
        Next
        ' Closing runs FormClosing, which resets the working arrays; the output is already copied
        ' by then.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close (Button1, Button2 or the window's close box), so the cleanup lives here
    ''' rather than in the buttons.
    ''' </summary>
    Private Sub Form_draha_RIADKY_Z_PROFILU_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_DRAHA_Z_PROFILU = False
        Form1.FORMULAR_DRAHA_Z_PROFILU_FORMULAR_ZOBRAZENY = False

        ' ReDim to upper bound -1 leaves zero-length arrays, not Nothing, so code reading .Length
        ' later still works.
        ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_P.BODY(-1)
        ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_P.BODY_TRANSFORMOVANE(-1)

        ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_P.BODY_POLOTOVARU(-1)
        ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_P.USECKY_POLOTOVARU(-1)
        ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_P.BODY_POLOTOVARU_TRANS(-1)
        ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_P.USECKY_POLOTOVARU_TRANS(-1)
        ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_P.RIADKY_MEDZI_USECKAMI_POLOTOVARU(-1)


        ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_P.PRIESECNIKY_PROFILOV_A_RIADKOV(-1)
        ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED(-1)


        ' The arrows are cleared before KRESLIC so the redraw no longer shows this form's preview.
        ReDim Preserve Form1.MINI_SIPKA(-1)
        Form1.KRESLIC()
    End Sub

    Private Sub NumericUpDown_uhol_riadkov_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_riadkov.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()
    End Sub
    ''' <summary>
    ''' Recomputes and redraws the row preview from the current control values. Every settings
    ''' control and the list removal call it, so the preview always follows the latest input.
    ''' </summary>
    Sub OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()
        Me.Cursor = Cursors.WaitCursor
        ' Skips the work when no zero point is chosen in ComboBox1 or no profile has been added;
        ' for example, with one profile added and SelectedIndex 0 the computation runs. Both
        ' checks use Or, so both are always evaluated.
        If Not (ComboBox1.SelectedIndex = -1 Or Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED.Length - 1 = -1) Then

            Dim NB As Form1.POCIATOK_FREZOVANIA
            ' ComboBox1's item order must match Form1.NULOVY_BOD, since the selected index is used
            ' directly as the array index.
            NB = Form1.NULOVY_BOD(ComboBox1.SelectedIndex)
            Dim UHOL_RIADKOV As Double
            Dim PRIEMER_NASTROJA As Double
            Dim JEMNOST_PRETRAVOVANIA As Double
            Dim NABEH As Double
            Dim VYBEH As Double
            Dim KRATKY_PREJAZD_UHOL As Double
            Dim OPTIMALIZOVAT As Boolean
            Dim UCELIT_NA_ZONY As Boolean
            Dim NAPOJENIE_PLYNULO As Boolean

            ' The NumericUpDown values are Decimal and widen implicitly to Double here.
            UHOL_RIADKOV = NumericUpDown_uhol_riadkov.Value
            PRIEMER_NASTROJA = NumericUpDown_priemer_nastroja.Value
            JEMNOST_PRETRAVOVANIA = NumericUpDown_roztec_riadkov_percenta.Value
            NABEH = NumericUpDown_nabeh.Value
            VYBEH = NumericUpDown_vybeh.Value
            KRATKY_PREJAZD_UHOL = NumericUpDown_kratky_prejazd.Value
            OPTIMALIZOVAT = CheckBox_optimalne.Checked
            UCELIT_NA_ZONY = CheckBox_zony.Checked
            NAPOJENIE_PLYNULO = CheckBox_napojenie_plynulo.Checked


            ' Smooth joining is only offered with optimisation on. With optimisation off, the
            ' checkbox is disabled and its value is passed as False, but its Checked state is kept
            ' for when optimisation is turned back on.
            If OPTIMALIZOVAT = True Then CheckBox_napojenie_plynulo.Enabled = True
            If OPTIMALIZOVAT <> True Then
                CheckBox_napojenie_plynulo.Enabled = False
                NAPOJENIE_PLYNULO = False

            End If

            Dim A() As Form1.UNIVERZALNY_PROFIL_STR
            A = Form1.RIADKY_Z_PROFILU(Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED, NB, UHOL_RIADKOV, PRIEMER_NASTROJA, JEMNOST_PRETRAVOVANIA, NABEH, VYBEH, KRATKY_PREJAZD_UHOL, OPTIMALIZOVAT, UCELIT_NA_ZONY, NAPOJENIE_PLYNULO)
            ' The stored result is what Button1 later copies into the profile list and what
            ' KRESLIC draws.
            Form1.FORMULAR_DRAHA_Z_PROFILU_VYSTUP = A
            Form1.KRESLIC()
        End If
        ' The cursor is restored whether or not the guard let the recomputation run.
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()
    End Sub

    Private Sub NumericUpDown_priemer_nastroja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()
    End Sub
    Private Sub NumericUpDown_roztec_riadkov_percenta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_roztec_riadkov_percenta.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()
    End Sub

    Private Sub NumericUpDown_nabeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()
    End Sub

    Private Sub NumericUpDown_vybeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_vybeh.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()
    End Sub

    Private Sub NumericUpDown_kratky_prejazd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kratky_prejazd.ValueChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()
    End Sub

    Private Sub CheckBox_optimalne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_optimalne.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()

    End Sub

    Private Sub CheckBox_zony_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_zony.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_napojenie_plynulo.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If (ListBox1.SelectedIndex = -1) Then
            MsgBox("Nieje výber!", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' Removes the selected profile, then rebuilds ListBox1 from the shortened array so list
        ' indices stay aligned with array indices.
        Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED = Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED, New Integer() {ListBox1.SelectedIndex})
        ListBox1.Items.Clear()
        For i = 0 To (Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED.Length - 1)
            ListBox1.Items.Add(Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED(i).NAZOV)
        Next
        ' When the last profile is removed, the guard in the recompute skips the work, so no new
        ' output is produced.
        OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()

    End Sub

    Private Sub NumericUpDown_uhol_riadkov_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_riadkov.KeyPress
        ' Only changes the helper makes to the shared args object reach the control; assigning to
        ' the local e has no effect on the caller.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_priemer_nastroja_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_nastroja.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_roztec_riadkov_percenta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_roztec_riadkov_percenta.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_vybeh_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_vybeh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_kratky_prejazd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kratky_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
End Class
