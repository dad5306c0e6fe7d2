''' <summary>
''' Lets the user build a two-point dimension by setting mode flags on Form1 that say which point is
''' being picked next, while the chosen points and their "defined" flags are read back from Form1's
''' shared fields. AKTUALIZUJ_KOTU rebuilds a preview into
''' Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_VYSLEDOK whenever the type or placement option changes.
''' Button4 appends the finished dimension to Form1.KOTA, and every way of closing ends in
''' FormClosing, which clears all shared fields so the next session starts empty.
''' </summary>
Public Class Form_KOTA_DVA_BODY

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Exactly one of the three DEFINUJ flags is left True, so picking modes are exclusive;
        ' clearing PRIMARNY_DEFINOVANY makes the preview and Button4 wait until this point is
        ' picked again.
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINOVANY = False
    End Sub

    ''' <summary>
    ''' Same pattern as Button1, but arms picking of the secondary point and invalidates the old
    ''' one.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINOVANY = False

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button being unchecked and the one being checked, so
    ''' switching type recomputes the preview twice; the second call sees the final state.
    ''' </summary>
    Private Sub RadioButton_typ0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ0.CheckedChanged
        Me.AKTUALIZUJ_KOTU()
    End Sub

    ''' <summary>
    ''' Does nothing unless both points are defined and a placement exists, either stored or taken
    ''' from the mouse; otherwise the previous preview result is left as it was.
    ''' </summary>
    Sub AKTUALIZUJ_KOTU()
        Dim DVA_BODY_x As Form1.DVA_BODY_KOTA_STR
        Dim TYP As Integer

        If Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINOVANY And Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINOVANY And (Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINOVANY Or Me.CheckBox_pozicia_mysi.Checked) Then

            ' Stays -1 if no type radio button is checked, and that -1 is passed on to
            ' KOTA_DVA_BODY_GRAFIKA unchanged.
            TYP = -1
            If Me.RadioButton_typ0.Checked Then TYP = 0
            If Me.RadioButton_typ1.Checked Then TYP = 1
            If Me.RadioButton_typ2.Checked Then TYP = 2

            DVA_BODY_x.PRIMARNY_P = Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_BOD
            DVA_BODY_x.SEKUNDARNY_P = Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_BOD
            ' The two checks below test opposite values, so exactly one of them replaces this
            ' Nothing.
            DVA_BODY_x.UMIESTNENIE_P = Nothing
            DVA_BODY_x.TYP = TYP

            If Me.CheckBox_pozicia_mysi.Checked = False Then DVA_BODY_x.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_BOD
            ' Takes Form1.SKUTOCNY_YX_Z_PANELU as it is at the moment of the call, so the preview
            ' changes only when this method runs again.
            If Me.CheckBox_pozicia_mysi.Checked = True Then DVA_BODY_x.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU

            Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_VYSLEDOK = Form1.KOTA_DVA_BODY_GRAFIKA(DVA_BODY_x.PRIMARNY_P, DVA_BODY_x.SEKUNDARNY_P, DVA_BODY_x.UMIESTNENIE_P, TYP)

        End If
    End Sub

   
    Private Sub RadioButton_typ1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ1.CheckedChanged
        Me.AKTUALIZUJ_KOTU()
    End Sub

    Private Sub RadioButton_typ2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ2.CheckedChanged
        Me.AKTUALIZUJ_KOTU()
    End Sub

    Private Sub Form_KOTA_PRIAMKOVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Arms picking of the placement point and discards any earlier one.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINOVANY = False
    End Sub

    ''' <summary>
    ''' Toggling switches the preview between the stored placement point and the current mouse
    ''' position.
    ''' </summary>
    Private Sub CheckBox_pozicia_mysi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_pozicia_mysi.CheckedChanged
        Me.AKTUALIZUJ_KOTU()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim DVA_BODY_x As Form1.DVA_BODY_KOTA_STR
        Dim TYP As Integer

        ' Repeats AKTUALIZUJ_KOTU's condition and field setup; the two copies must be kept in
        ' step, or the saved dimension can differ from the preview.
        If Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINOVANY And Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINOVANY And (Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINOVANY Or Me.CheckBox_pozicia_mysi.Checked) Then

            TYP = -1
            If Me.RadioButton_typ0.Checked Then TYP = 0
            If Me.RadioButton_typ1.Checked Then TYP = 1
            If Me.RadioButton_typ2.Checked Then TYP = 2

            DVA_BODY_x.PRIMARNY_P = Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_BOD
            DVA_BODY_x.SEKUNDARNY_P = Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_BOD
            DVA_BODY_x.UMIESTNENIE_P = Nothing
            DVA_BODY_x.TYP = TYP

            If Me.CheckBox_pozicia_mysi.Checked = False Then DVA_BODY_x.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_BOD
            If Me.CheckBox_pozicia_mysi.Checked = True Then DVA_BODY_x.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU

            ' Grows KOTA by one and keeps existing entries; for example, with a length of 3 the
            ' bounds become 0 to 3 and the new entry sits at Length - 1 = 3. KOTA must not be
            ' Nothing here.
            ReDim Preserve Form1.KOTA(0 To Form1.KOTA.Length - 1 + 1)

            ' Marks the new entry as holding two-point dimension data.
            Form1.KOTA(Form1.KOTA.Length - 1).DVA_BODY_KOTA_JE = True

            Form1.KOTA(Form1.KOTA.Length - 1).DVA_BODY_KOTA.PRIMARNY_P = DVA_BODY_x.PRIMARNY_P
            Form1.KOTA(Form1.KOTA.Length - 1).DVA_BODY_KOTA.SEKUNDARNY_P = DVA_BODY_x.SEKUNDARNY_P
            Form1.KOTA(Form1.KOTA.Length - 1).DVA_BODY_KOTA.UMIESTNENIE_P = DVA_BODY_x.UMIESTNENIE_P
            Form1.KOTA(Form1.KOTA.Length - 1).DVA_BODY_KOTA.TYP = DVA_BODY_x.TYP
            ' The graphics are computed again from the saved values rather than copied from the
            ' preview result.
            Form1.KOTA(Form1.KOTA.Length - 1).DVA_BODY_KOTA.GRAFIKA = Form1.KOTA_DVA_BODY_GRAFIKA(DVA_BODY_x.PRIMARNY_P, DVA_BODY_x.SEKUNDARNY_P, DVA_BODY_x.UMIESTNENIE_P, TYP)
        Else
            ' Leaves the form open so the user can finish defining the points.
            MsgBox("Kótovací prvok nieje plne definovany!")
            Exit Sub
        End If
        ' Closing raises FormClosing, which clears the shared fields after the entry has been
        ' stored.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, whether saved, cancelled or closed from the window frame, and resets
    ''' every shared flag, point and preview result.
    ''' </summary>
    Private Sub Form_KOTA_PRIAMKOVA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVA_BODY_VYSLEDOK = Nothing
    End Sub

    ''' <summary>
    ''' Closes without adding anything to KOTA; the preview is discarded by FormClosing.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
End Class
