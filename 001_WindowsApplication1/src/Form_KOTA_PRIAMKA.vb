''' <summary>
''' A dialog that builds one line dimension from selections held in shared fields on Form1, and
''' appends that dimension to Form1's KOTA array. Button2 and Button3 each clear one selection, set
''' its DEFINUJ flag and turn off the other pick mode, so only one pick is armed at a time. Changes
''' to the type radio buttons and the mouse-position checkbox call AKTUALIZUJ_KOTU, which writes a
''' preview graphic into FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK. Button4 repeats the same checks
''' and builds, then stores the result and closes the form. FormClosing always resets every shared
''' field, so the next opening starts empty.
''' </summary>
Public Class Form_KOTA_PRIAMKA

    Private Sub Form_KOTA_PRIAMKA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Works only when a line is defined and there is a placement: either a stored point, or the
    ''' mouse checkbox is ticked. If not, VYSLEDOK keeps its previous value.
    ''' </summary>
    Public Sub AKTUALIZUJ_KOTU()
        'Aktualizuje grafiku formularova ktoveho prvku
        Dim PRIAMKA_KOTA As Form1.PRIAMKA_KOTA_STR
        If Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINOVANY And (Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINOVANY Or CheckBox_pozicia_mysi.Checked = True) Then
            ' Each check is a separate If, so the last checked button sets the value. If no button
            ' is checked, TYP stays -1.
            Dim TYP As Integer = -1
            If RadioButton_typ0.Checked = True Then TYP = 0
            If RadioButton_typ1.Checked = True Then TYP = 1
            If RadioButton_typ2.Checked = True Then TYP = 2
            If RadioButton_typ3.Checked = True Then TYP = 3
            If RadioButton_typ4.Checked = True Then TYP = 4
            If RadioButton_typ5.Checked = True Then TYP = 5

            PRIAMKA_KOTA.PRIMARNA_L = Nothing
            ' Types 0 to 2 use the line as selected. Types 3 to 5, and -1, pass it through
            ' PREVRAT_PRIAMKU first. For example, TYP -1 falls into the Else branch.
            If TYP = 0 Or TYP = 1 Or TYP = 2 Then
                PRIAMKA_KOTA.PRIMARNA_L = Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L
            Else : PRIAMKA_KOTA.PRIMARNA_L = Form1.PREVRAT_PRIAMKU(Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L)
            End If
            PRIAMKA_KOTA.UMIESTNENIE_P = Nothing
            PRIAMKA_KOTA.TYP = TYP
            ' With the checkbox cleared, the placement is the stored point. With it ticked, the
            ' placement is SKUTOCNY_YX_Z_PANELU, and the stored point is ignored.
            If CheckBox_pozicia_mysi.Checked = False Then PRIAMKA_KOTA.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD
            If CheckBox_pozicia_mysi.Checked = True Then
                PRIAMKA_KOTA.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU
            End If
            ' Only the preview is updated here. Nothing is added to KOTA.
            Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK = Form1.KOTA_PRIAMKA_GRAFIKA(PRIAMKA_KOTA.PRIMARNA_L, PRIAMKA_KOTA.UMIESTNENIE_P, TYP)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, including after Button4. Button4 therefore copies its data into KOTA
    ''' before calling Me.Close.
    ''' </summary>
    Private Sub Form_KOTA_PRIAMKA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_FORMULAR_ZOBRAZENY = False

        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINOVANY = False

        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINOVANY = False

        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK = Nothing
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'pric na vyber prvej primky
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L = Nothing
        ' Arms line picking and marks the line as not yet defined.
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINOVANY = False
        ' Disarms placement picking, so the two pick modes are never both on from this form.
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINUJ = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'vyber umiestnenia koty
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD = Nothing
        ' Arms placement picking. It disarms line picking at the end, mirroring Button2.
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINUJ = False
    End Sub

    Private Sub CheckBox_pozicia_mysi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_pozicia_mysi.CheckedChanged

        ' The placement source changes with this box, so the preview is rebuilt at once.
        AKTUALIZUJ_KOTU()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub


    Private Sub RadioButton_typ0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ0.CheckedChanged
        ' CheckedChanged fires both on the button losing its check and on the one gaining it, so
        ' changing the type calls AKTUALIZUJ_KOTU twice.
        AKTUALIZUJ_KOTU()
    End Sub

    Private Sub RadioButton_typ1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ1.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub
    Private Sub RadioButton_typ2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ2.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'ulozenie nastaveni k naslednemu ulozeniu ako kota
        If Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINOVANY And (Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINOVANY Or CheckBox_pozicia_mysi.Checked = True) Then
            Dim TYP As Integer = -1
            If RadioButton_typ0.Checked = True Then TYP = 0
            If RadioButton_typ1.Checked = True Then TYP = 1
            If RadioButton_typ2.Checked = True Then TYP = 2
            If RadioButton_typ3.Checked = True Then TYP = 3
            If RadioButton_typ4.Checked = True Then TYP = 4
            If RadioButton_typ5.Checked = True Then TYP = 5


            Dim PRIAMKA_KOTA As Form1.PRIAMKA_KOTA_STR

            PRIAMKA_KOTA.PRIMARNA_L = Nothing
            If TYP = 0 Or TYP = 1 Or TYP = 2 Then
                PRIAMKA_KOTA.PRIMARNA_L = Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L
            Else : PRIAMKA_KOTA.PRIMARNA_L = Form1.PREVRAT_PRIAMKU(Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L)
            End If

            PRIAMKA_KOTA.UMIESTNENIE_P = Nothing
            PRIAMKA_KOTA.TYP = TYP
            If CheckBox_pozicia_mysi.Checked = False Then PRIAMKA_KOTA.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD
            If CheckBox_pozicia_mysi.Checked = True Then
                PRIAMKA_KOTA.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU
            End If


            ' The upper bound Length - 1 + 1 equals the old Length, so the array grows by one.
            ' Three elements (0..2) become four (0..3), and the new dimension goes at index 3.
            ' KOTA must already be an array, possibly empty, for Length to be read.
            ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
            Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA_JE = True
            ' The graphic is built from the line as it was possibly passed through
            ' PREVRAT_PRIAMKU.
            Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.GRAFIKA = Form1.KOTA_PRIAMKA_GRAFIKA(PRIAMKA_KOTA.PRIMARNA_L, PRIAMKA_KOTA.UMIESTNENIE_P, TYP)
            ' The line is stored as selected, not the possibly reversed one, alongside TYP.
            Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.PRIMARNA_L = Form1.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L
            Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.UMIESTNENIE_P = PRIAMKA_KOTA.UMIESTNENIE_P
            Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.TYP = TYP
        Else : MsgBox("Kótovací prvok nieje plne definovany!") : Exit Sub
        End If
        ' Closing fires FormClosing, which clears all the shared selection fields.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to RadioButton_typ5.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ5.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub


    ''' <summary>
    ''' Wired to RadioButton_typ4.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ4.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub

    ''' <summary>
    ''' Wired to RadioButton_typ3.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ3.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub
End Class
