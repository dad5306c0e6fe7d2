''' <summary>
''' A dialog that builds a diameter dimension from a circle and a placement point kept in shared
''' fields of Form1. Button2 and Button3 set Form1 to pick the circle or the placement point and
''' clear the matching "defined" flag. AKTUALIZUJ_KOTU recomputes the preview graphic whenever both
''' inputs are present, and takes the placement from the live mouse position when the checkbox is
''' ticked. Button4 appends the finished dimension to Form1.KOTA and closes the dialog, and closing
''' resets the shared picking state so the next session starts empty.
''' </summary>
Public Class Form_KOTA_PRIEMEROVA
    Private Sub Form_KOTA_PRIEMEROVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub AKTUALIZUJ_KOTU()
        ' Needs a defined circle plus either a stored placement point or the live mouse position.
        ' Otherwise the earlier preview in VYSLEDOK is left unchanged.
        If Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINOVANA And _
        (Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINOVANY Or _
        CheckBox_pozicia_mysi.Checked) Then
            Dim P As Form1.PRIEMEROVA_KOTA_STR
            P.K = Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA
            ' The two Ifs below are complementary, so exactly one of them assigns the placement.
            P.UMIESTNENIE_P = Nothing
            If CheckBox_pozicia_mysi.Checked = False Then
                P.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_BOD
            End If
            If CheckBox_pozicia_mysi.Checked Then
                P.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU
            End If
            ' Only the preview result is stored here; nothing is added to KOTA until Button4.
            Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_VYSLEDOK = Form1.KOTA_PRIEMERU_GRAFIKA(P.K, P.UMIESTNENIE_P)

        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clearing the defined flag blocks AKTUALIZUJ_KOTU and Button4 until a new circle is
        ' picked.
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINOVANA = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINOVANY = False
    End Sub
    Private Sub CheckBox_pozicia_mysi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_pozicia_mysi.CheckedChanged
        ' Switches the placement source at once between the stored point and the mouse, so the
        ' preview is redrawn.
        AKTUALIZUJ_KOTU()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Close()
    End Sub
    ''' <summary>
    ''' Runs on every close, including the one after Button4, so an entry already added to KOTA
    ''' stays while the picking state is cleared.
    ''' </summary>
    Private Sub Form_KOTA_PRIEMEROVA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINOVANA = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_VYSLEDOK = Nothing
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINOVANA And _
        (Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINOVANY Or CheckBox_pozicia_mysi.Checked) Then
            Dim P As Form1.PRIEMEROVA_KOTA_STR
            P.K = Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA
            P.UMIESTNENIE_P = Nothing
            If CheckBox_pozicia_mysi.Checked = False Then
                P.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_BOD
            End If
            If CheckBox_pozicia_mysi.Checked Then
                P.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU
            End If

            ' Grows KOTA by one and keeps the existing entries. For example, length 3 becomes 4,
            ' and the new entry is index 3. KOTA must already be allocated.
            ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
            Form1.KOTA(Form1.KOTA.Length - 1).PRIEMEROVA_KOTA_JE = True
            Form1.KOTA(Form1.KOTA.Length - 1).PRIEMEROVA_KOTA.K = P.K
            Form1.KOTA(Form1.KOTA.Length - 1).PRIEMEROVA_KOTA.UMIESTNENIE_P = P.UMIESTNENIE_P
            Form1.KOTA(Form1.KOTA.Length - 1).PRIEMEROVA_KOTA.GRAFIKA = Form1.KOTA_PRIEMERU_GRAFIKA(P.K, P.UMIESTNENIE_P)

        Else
            MsgBox("Kótovací prvok nieje plne definovany!")
            ' Leaves the dialog open so the user can finish defining the inputs.
            Exit Sub
        End If
        Close()
    End Sub

End Class
