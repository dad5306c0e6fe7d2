''' <summary>
''' Dialog for machining a full circle, the 360 degree sibling of
''' Form_vlastnosti_interpolacie_menej_ako_360. The circle is picked in the drawing into
''' VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA; the lead-in, lead-out and tool values of the
''' dialog go to Form1.OBNOV_INTERPOLACIU_360, which computes the geometry that Form1 draws.
''' </summary>
Public Class Form_vlastnosti_interpolacie_rovnych_360

    Dim NABEHOVE_POLOMER_NASTROJA As Double
    Dim NABEHOVE_PARAMETRE As Form1.NABEH
    Dim VYBEHOVE_PARAMETRE As Form1.VYBEH

    ''' <summary>
    ''' Closing the dialog by any route cancels the 360 interpolation instruction.
    ''' </summary>
    Private Sub Form_vlastnosti_interpolacie_rovnych_360_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.ZRUS_INSTRUKCIU_VLASTNOSTI_INTERPOLACIE_360()
    End Sub

    ''' <summary>
    ''' Picking the circle again forgets the previous one and returns to phase 0.
    ''' </summary>
    Private Sub Panel_urci_kruznicu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_urci_kruznicu.Click
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_FAZA = 0
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA_DEFINOVANA = False
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA = New Form1.KRUH
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Copies every control value into the fields, as DOSAD_NABEHOVE_PARAMETRE of the sibling does.
    ''' </summary>
    Sub DOSAD_NABEHOVE_PARAMETRE()
        NABEHOVE_POLOMER_NASTROJA = NumericUpDown_R_nastroj.Value
        NABEHOVE_PARAMETRE.UHOL_NABEH = NumericUpDown_uhol_nabehu.Value
        NABEHOVE_PARAMETRE.DLZKA_NABEH = NumericUpDown_dlzka_nabehu.Value
        NABEHOVE_PARAMETRE.POLOMER_OBLUKU_NABEH = NumericUpDown_nabeh_R.Value
        NABEHOVE_PARAMETRE.KOLME_PRIBLIZENIE_NABEH = NumericUpDown_kolme_priblizenie.Value

        VYBEHOVE_PARAMETRE.UHOL_VYBEH = NumericUpDown_uhol_VYBEHU.Value
        VYBEHOVE_PARAMETRE.DLZKA_VYBEH = NumericUpDown_dlzka_vybehu.Value
        VYBEHOVE_PARAMETRE.POLOMER_OBLUKU_VYBEH = NumericUpDown_VYBEH_R.Value
        VYBEHOVE_PARAMETRE.KOLME_PRIBLIZENIE_VYBEH = NumericUpDown_kolme_priblizenie_VYBEH.Value
    End Sub

    ''' <summary>
    ''' Recomputes the 360 interpolation from the current values; OBNOV_INTERPOLACIU_360 does
    ''' nothing until a circle is defined. The pick of the circle calls this too.
    ''' </summary>
    Public Sub AKTUALIZUJ_INTERPOLACIU_360()
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU_360(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
        If Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_ROVNY_360_KRUZNICA_DEFINOVANA Then Form1.KRESLIC()
    End Sub

    Private Sub NumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_R_nastroj.ValueChanged, NumericUpDown_uhol_nabehu.ValueChanged, NumericUpDown_nabeh_R.ValueChanged, NumericUpDown_dlzka_nabehu.ValueChanged, NumericUpDown_kolme_priblizenie.ValueChanged, NumericUpDown_uhol_VYBEHU.ValueChanged, NumericUpDown_VYBEH_R.ValueChanged, NumericUpDown_dlzka_vybehu.ValueChanged, NumericUpDown_kolme_priblizenie_VYBEH.ValueChanged
        AKTUALIZUJ_INTERPOLACIU_360()
    End Sub

    Private Sub NumericUpDown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_R_nastroj.KeyPress, NumericUpDown_uhol_nabehu.KeyPress, NumericUpDown_nabeh_R.KeyPress, NumericUpDown_dlzka_nabehu.KeyPress, NumericUpDown_kolme_priblizenie.KeyPress, NumericUpDown_uhol_VYBEHU.KeyPress, NumericUpDown_VYBEH_R.KeyPress, NumericUpDown_dlzka_vybehu.KeyPress, NumericUpDown_kolme_priblizenie_VYBEH.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

End Class
