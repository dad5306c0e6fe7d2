''' <summary>
''' Previews and applies the splitting of the element at
''' Form1.KRUZNICA(ROZDELENIE_KRUZNICE_KRUZNICA_INDEX) into PRIAMKY, BODY or KRUZNICE, with all
''' state held on the Form1 default instance. Each radio button or segment-count change calls
''' AKTUALIZUJ_INSTRUKCIU_ROZDEL_OBLUK. It asks PARAMETER_C_ROZBIT_NA_PRVKY for the pieces (mode 0,
''' 1 or 2), stores them in ROZDELENIE_KRUZNICE_VYSTUP, builds the preview markers and redraws.
''' Button2 appends the stored pieces to Form1's collections, optionally removes the source element,
''' then ends split mode through ZRUS_ROZDELENIE_OBLUKU. Button1 and closing the form end split mode
''' the same way without applying anything.
''' </summary>
Public Class Form_rozdelit_obluk

    Private Sub RadioButton_segmentovat_na_priamky_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_segmentovat_na_priamky.CheckedChanged
        AKTUALIZUJ_INSTRUKCIU_ROZDEL_OBLUK()
    End Sub

    Public Sub AKTUALIZUJ_INSTRUKCIU_ROZDEL_OBLUK()
        ' The preview is rebuilt only when split mode is on, this form is flagged visible and
        ' phase is 1; otherwise only the redraw below runs.
        If Form1.ROZDELENIE_KRUZNIC And Form1.ROZDELENIE_KRUZNICE_FORMULAR_VIDITELNY And Form1.ROZDELENIE_KRUZNICE_FAZA = 1 Then

            If RadioButton_segmentovat_na_priamky.Checked = True Then
                ' Mode 0 yields PRIAMKY; the output array is resized to the returned count before
                ' it is copied element by element.
                ReDim Preserve Form1.ROZDELENIE_KRUZNICE_VYSTUP.PRIAMKY(Form1.PARAMETER_C_ROZBIT_NA_PRVKY(Form1.KRUZNICA(Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX), NumericUpDown_POCET_SEGMENTOV.Value, 0).PRIAMKY.Length - 1)
                Form1.ROZDELENIE_KRUZNICE_VYSTUP.SU_PRIAMKY = Form1.PARAMETER_C_ROZBIT_NA_PRVKY(Form1.KRUZNICA(Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX), NumericUpDown_POCET_SEGMENTOV.Value, 0).SU_PRIAMKY
                ' One blue arrow marker per segment, and an empty point-marker array, so only the
                ' segments are highlighted in this mode.
                ReDim Preserve Form1.ZNACKA_SIPKA_VEKTORA(Form1.ROZDELENIE_KRUZNICE_VYSTUP.PRIAMKY.Length - 1)
                ReDim Preserve Form1.ZNACKA_BODU(-1)
                For i As Integer = 0 To Form1.ROZDELENIE_KRUZNICE_VYSTUP.PRIAMKY.Length - 1
                    Form1.ROZDELENIE_KRUZNICE_VYSTUP.PRIAMKY(i) = Form1.PARAMETER_C_ROZBIT_NA_PRVKY(Form1.KRUZNICA(Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX), NumericUpDown_POCET_SEGMENTOV.Value, 0).PRIAMKY(i)
                    Form1.ZNACKA_SIPKA_VEKTORA(i).PRIAMKA = Form1.ROZDELENIE_KRUZNICE_VYSTUP.PRIAMKY(i)
                    Form1.ZNACKA_SIPKA_VEKTORA(i).FARBA = Color.Blue
                Next
            End If

            ' Mode 1 yields BODY; both marker arrays are emptied, so the points get no extra
            ' preview marker.
            If RadioButton_vlozit_body.Checked = True Then
                ReDim Preserve Form1.ROZDELENIE_KRUZNICE_VYSTUP.BODY(Form1.PARAMETER_C_ROZBIT_NA_PRVKY(Form1.KRUZNICA(Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX), NumericUpDown_POCET_SEGMENTOV.Value, 1).BODY.Length - 1)
                Form1.ROZDELENIE_KRUZNICE_VYSTUP.SU_BODY = Form1.PARAMETER_C_ROZBIT_NA_PRVKY(Form1.KRUZNICA(Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX), NumericUpDown_POCET_SEGMENTOV.Value, 1).SU_BODY
                ReDim Preserve Form1.ZNACKA_SIPKA_VEKTORA(-1)
                ReDim Preserve Form1.ZNACKA_BODU(-1)
                For i As Integer = 0 To Form1.ROZDELENIE_KRUZNICE_VYSTUP.BODY.Length - 1
                    Form1.ROZDELENIE_KRUZNICE_VYSTUP.BODY(i) = Form1.PARAMETER_C_ROZBIT_NA_PRVKY(Form1.KRUZNICA(Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX), NumericUpDown_POCET_SEGMENTOV.Value, 1).BODY(i)
                Next
            End If

            ' Mode 2 yields sub-arcs, each previewed by a point marker at its start point rather
            ' than by arrows.
            If RadioButton_rozdelit_na_obluky.Checked = True Then
                ReDim Preserve Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE(Form1.PARAMETER_C_ROZBIT_NA_PRVKY(Form1.KRUZNICA(Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX), NumericUpDown_POCET_SEGMENTOV.Value, 2).KRUZNICE.Length - 1)
                Form1.ROZDELENIE_KRUZNICE_VYSTUP.SU_KRUZNICE = Form1.PARAMETER_C_ROZBIT_NA_PRVKY(Form1.KRUZNICA(Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX), NumericUpDown_POCET_SEGMENTOV.Value, 2).SU_KRUZNICE
                ReDim Preserve Form1.ZNACKA_SIPKA_VEKTORA(-1)
                ReDim Preserve Form1.ZNACKA_BODU(Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE.Length - 1)
                For i As Integer = 0 To Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE.Length - 1
                    Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE(i) = Form1.PARAMETER_C_ROZBIT_NA_PRVKY(Form1.KRUZNICA(Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX), NumericUpDown_POCET_SEGMENTOV.Value, 2).KRUZNICE(i) ' CHYBAJUCA MODIFIKACIA KRUZNICE
                    Form1.ZNACKA_BODU(i).BOD.X = Form1.PARAMETER_C_START_P(Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE(i)).X
                    Form1.ZNACKA_BODU(i).BOD.Y = Form1.PARAMETER_C_START_P(Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE(i)).Y
                    ' The label uses a 1-based number and two angles rounded to 3 decimals, so the
                    ' third arc gets "3 Alfa=:" followed by its START_UHOL.
                    Form1.ZNACKA_BODU(i).KOMENTAR = i + 1 & " Alfa=:" & FormatNumber(Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE(i).START_UHOL, 3) & " Beta=:" & FormatNumber(Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE(i).rozstupovy_uhol, 3)
                    Form1.ZNACKA_BODU(i).RADIUS = 100
                    ' The marker angle is taken from the arc's centre (X, Y) towards its start
                    ' point.
                    Form1.ZNACKA_BODU(i).UHOL = Form1.uhol_vektora_v_rovine360(Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE(i).X, Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE(i).Y, Form1.ZNACKA_BODU(i).BOD.X, Form1.ZNACKA_BODU(i).BOD.Y)
                Next
            End If

        End If


        ' The redraw runs even when the guard failed, so the canvas always matches the current
        ' Form1 state.
        Form1.KRESLIC()
    End Sub

    Private Sub Form_rozdelit_obluk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Changing the count recomputes the whole preview from the source element, not from the
    ''' previous result.
    ''' </summary>
    Private Sub NumericUpDown_POCET_SEGMENTOV_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_POCET_SEGMENTOV.ValueChanged
        AKTUALIZUJ_INSTRUKCIU_ROZDEL_OBLUK()
    End Sub

    ''' <summary>
    ''' Closing, like Button1, discards the preview and split state before Form1 redraws.
    ''' </summary>
    Private Sub Form_rozdelit_obluk_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.ZRUS_ROZDELENIE_OBLUKU()
        Form1.KRESLIC()
    End Sub

    Private Sub RadioButton_vlozit_body_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_vlozit_body.CheckedChanged
        AKTUALIZUJ_INSTRUKCIU_ROZDEL_OBLUK()
    End Sub

    Private Sub RadioButton_rozdelit_na_obluky_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_rozdelit_na_obluky.CheckedChanged
        AKTUALIZUJ_INSTRUKCIU_ROZDEL_OBLUK()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Nothing is applied unless split mode is in phase 1 and the form is flagged visible.
        If Form1.ROZDELENIE_KRUZNIC And Form1.ROZDELENIE_KRUZNICE_FAZA = 1 And Form1.ROZDELENIE_KRUZNICE_FORMULAR_VIDITELNY = True Then


            If RadioButton_rozdelit_na_obluky.Checked = True Then
                ' Requires both the SU_ flag set by the preview and at least one stored piece; an
                ' empty result leaves the form open and changes nothing.
                If Form1.ROZDELENIE_KRUZNICE_VYSTUP.SU_KRUZNICE And Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE.Length - 1 >= 0 Then
                    Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(Form1.ROZDELENIE_KRUZNICE_VYSTUP.KRUZNICE)
                    If CheckBox_ponechat_tvoriaci_prvok.Checked = False Then
                        Dim ar As Integer() = {Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX}
                        ' The returned array is built from the full collection before the resize
                        ' below, and the final assignment makes it the new Form1.KRUZNICA.
                        Dim br = Form1.VYMAZ_KRUZNICE(Form1.KRUZNICA, ar)
                        ReDim Preserve Form1.KRUZNICA(Form1.KRUZNICA.Length - 2)
                        Form1.KRUZNICA = br
                    End If
                    ' Split state is cleared only after the pieces are appended and the source
                    ' handled, then the form is hidden and Form1 redrawn.
                    Form1.ZRUS_ROZDELENIE_OBLUKU()
                    Me.Hide()
                    Form1.KRESLIC()
                End If
            End If

            ' Same sequence as the arc branch, but the points go through
            ' PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV.
            If RadioButton_vlozit_body.Checked = True Then
                If Form1.ROZDELENIE_KRUZNICE_VYSTUP.SU_BODY And Form1.ROZDELENIE_KRUZNICE_VYSTUP.BODY.Length - 1 >= 0 Then
                    Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(Form1.ROZDELENIE_KRUZNICE_VYSTUP.BODY)
                    If CheckBox_ponechat_tvoriaci_prvok.Checked = False Then
                        Dim ar As Integer() = {Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX}
                        Dim br = Form1.VYMAZ_KRUZNICE(Form1.KRUZNICA, ar)
                        ReDim Preserve Form1.KRUZNICA(Form1.KRUZNICA.Length - 2)
                        Form1.KRUZNICA = br
                    End If
                    Form1.ZRUS_ROZDELENIE_OBLUKU()
                    Me.Hide()
                    Form1.KRESLIC()
                End If
            End If

            ' Same sequence for segments, appended through
            ' PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK.
            If RadioButton_segmentovat_na_priamky.Checked = True Then
                If Form1.ROZDELENIE_KRUZNICE_VYSTUP.SU_PRIAMKY And Form1.ROZDELENIE_KRUZNICE_VYSTUP.PRIAMKY.Length - 1 >= 0 Then
                    Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.ROZDELENIE_KRUZNICE_VYSTUP.PRIAMKY)
                    If CheckBox_ponechat_tvoriaci_prvok.Checked = False Then
                        Dim ar As Integer() = {Form1.ROZDELENIE_KRUZNICE_KRUZNICA_INDEX}
                        Dim br = Form1.VYMAZ_KRUZNICE(Form1.KRUZNICA, ar)
                        ReDim Preserve Form1.KRUZNICA(Form1.KRUZNICA.Length - 2)
                        Form1.KRUZNICA = br
                    End If
                    Form1.ZRUS_ROZDELENIE_OBLUKU()
                    Me.Hide()
                    Form1.KRESLIC()
                End If
            End If

        End If

        ' Phase 0 in split mode means no element has been picked yet, so the user is told instead
        ' of anything being applied.
        If Form1.ROZDELENIE_KRUZNIC And Form1.ROZDELENIE_KRUZNICE_FAZA = 0 Then
            MsgBox("Nieje defonovaný prvok pre rozdelenie obluku")
        End If
        ' Arrow markers are cleared on every click, whichever branch ran.
        ReDim Preserve Form1.ZNACKA_SIPKA_VEKTORA(-1)
    End Sub

    ''' <summary>
    ''' Cancels without applying: split state is cleared, the form is hidden rather than closed, and
    ''' Form1 redraws.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.ZRUS_ROZDELENIE_OBLUKU()
        Me.Hide()
        Form1.KRESLIC()
    End Sub

    Private Sub NumericUpDown_POCET_SEGMENTOV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_POCET_SEGMENTOV.KeyPress
        ' e is passed ByVal, so assigning the result changes only the local reference; any
        ' filtering of the key has to come from changes the helper makes to the same event object.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
End Class
