''' <summary>
''' Dialog that collects entry or exit move settings for a normal already stored in Form1 and passes
''' them to Form1.OBNOV_NABEH_VYBEH after every edit. Each radio button or numeric field change runs
''' DOSAD_NABEH_VYBEH_PARAMETRE, which copies the controls into the form's fields, and then hands
''' those fields to Form1 together with Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA. The fields hold
''' only the values from the last read, so the normal must already be set in Form1 before any
''' control changes. Closing the form clears the related Form1 state and calls Form1.KRESLIC. Key
''' presses in the numeric fields go through one shared helper in Form1.
''' </summary>
Public Class Form_nabeh_vybeh_normala
    Dim NABEH_VYBEH_POLOMER_NASTROJA As Double ' polomer nastroja pre ktory su vypocitane kontury
    Dim NABEH_VYBEH_PARAMETRE As Form1.NABEH_VYBEH_PARAMETRE
    ''' <summary>
    ''' Set to True when RadioButton_SMER_A is checked during a read and to False when
    ''' RadioButton_SMER_B is checked. If neither is checked, the previous value stays, and it
    ''' starts at False.
    ''' </summary>
    Dim STRANA As Boolean
    ''' <summary>
    ''' Set to True when RadioButton_NABEH is checked and to False when RadioButton_VYBEH is
    ''' checked. If neither is checked, the last value read is kept.
    ''' </summary>
    Dim JE_NABEH As Boolean
    Private Sub Form_nabeh_vybeh_normala_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Every way of closing ends the command, so the normal and its preview are not kept after the
    ''' dialog is gone.
    ''' </summary>
    Private Sub Form_nabeh_vybeh_normala_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.NABEHOVE_PARAMETRE_Z_NORMALY = False
        Form1.NABEHOVE_PARAMETRE_Z_NORMALY_FORMULAR_ZOBRAZENY = False
        ' The phase is set to -1 together with the flag resets, so Form1 keeps no phase from this
        ' dialog once it has closed.
        Form1.NABEHOVE_PARAMETRE_Z_NORMALY_FAZA = -1
        Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA_DEFINOVANA = False
        ' Called only after all four resets, so it runs with the command state already cleared.
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Rereads every control on each call, not just the one that changed, so the fields always
    ''' match the whole dialog before they are sent to Form1.
    ''' </summary>
    Sub DOSAD_NABEH_VYBEH_PARAMETRE()
        ' urci smer
        If RadioButton_NABEH.Checked = True Then JE_NABEH = True
        If RadioButton_VYBEH.Checked = True Then JE_NABEH = False
        If RadioButton_SMER_A.Checked = True Then STRANA = True
        If RadioButton_SMER_B.Checked = True Then STRANA = False
        ' NumericUpDown.Value is a Decimal, so each value is converted to Double. The allowed
        ' range comes from each control's own Minimum and Maximum.
        NABEH_VYBEH_POLOMER_NASTROJA = Convert.ToDouble(NumericUpDown_R_nastroj.Value)
        NABEH_VYBEH_PARAMETRE.UHOL = Convert.ToDouble(NumericUpDown_uhol_nabehu.Value)
        NABEH_VYBEH_PARAMETRE.DLZKA = Convert.ToDouble(NumericUpDown_dlzka_nabehu.Value)
        NABEH_VYBEH_PARAMETRE.POLOMER = Convert.ToDouble(NumericUpDown_nabeh_R.Value)
        NABEH_VYBEH_PARAMETRE.KOLME_PRIB = Convert.ToDouble(NumericUpDown_kolme_priblizenie.Value)
    End Sub

    Public Sub NumericUpDown_R_nastroj_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_R_nastroj.ValueChanged
        DOSAD_NABEH_VYBEH_PARAMETRE()
        ' DOSAD_NABEH_VYBEH_PARAMETRE must run first, because OBNOV_NABEH_VYBEH receives the form
        ' fields. Without that call it would get the values from the previous edit.
        Form1.OBNOV_NABEH_VYBEH(Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, NABEH_VYBEH_PARAMETRE, NABEH_VYBEH_POLOMER_NASTROJA, JE_NABEH)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button becomes checked and when it becomes unchecked.
    ''' Switching from A to B therefore runs the reread and the Form1 update once for each button.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_SMER_A.CheckedChanged
        DOSAD_NABEH_VYBEH_PARAMETRE()
        Form1.OBNOV_NABEH_VYBEH(Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, NABEH_VYBEH_PARAMETRE, NABEH_VYBEH_POLOMER_NASTROJA, JE_NABEH)
    End Sub

    Private Sub RadioButton_SMER_B_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_SMER_B.CheckedChanged
        DOSAD_NABEH_VYBEH_PARAMETRE()
        Form1.OBNOV_NABEH_VYBEH(Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, NABEH_VYBEH_PARAMETRE, NABEH_VYBEH_POLOMER_NASTROJA, JE_NABEH)
    End Sub

    Private Sub RadioButton_NABEH_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_NABEH.CheckedChanged
        DOSAD_NABEH_VYBEH_PARAMETRE()
        Form1.OBNOV_NABEH_VYBEH(Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, NABEH_VYBEH_PARAMETRE, NABEH_VYBEH_POLOMER_NASTROJA, JE_NABEH)
    End Sub

    Private Sub RadioButton_VYBEH_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_VYBEH.CheckedChanged
        DOSAD_NABEH_VYBEH_PARAMETRE()
        Form1.OBNOV_NABEH_VYBEH(Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, NABEH_VYBEH_PARAMETRE, NABEH_VYBEH_POLOMER_NASTROJA, JE_NABEH)
    End Sub

    Private Sub NumericUpDown_uhol_nabehu_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_uhol_nabehu.ValueChanged
        DOSAD_NABEH_VYBEH_PARAMETRE()
        Form1.OBNOV_NABEH_VYBEH(Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, NABEH_VYBEH_PARAMETRE, NABEH_VYBEH_POLOMER_NASTROJA, JE_NABEH)
    End Sub

    Private Sub NumericUpDown_nabeh_R_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_nabeh_R.ValueChanged
        DOSAD_NABEH_VYBEH_PARAMETRE()
        Form1.OBNOV_NABEH_VYBEH(Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, NABEH_VYBEH_PARAMETRE, NABEH_VYBEH_POLOMER_NASTROJA, JE_NABEH)
    End Sub

    Private Sub NumericUpDown_dlzka_nabehu_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_dlzka_nabehu.ValueChanged
        DOSAD_NABEH_VYBEH_PARAMETRE()
        Form1.OBNOV_NABEH_VYBEH(Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, NABEH_VYBEH_PARAMETRE, NABEH_VYBEH_POLOMER_NASTROJA, JE_NABEH)
    End Sub

    Private Sub NumericUpDown_kolme_priblizenie_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_kolme_priblizenie.ValueChanged
        DOSAD_NABEH_VYBEH_PARAMETRE()
        Form1.OBNOV_NABEH_VYBEH(Form1.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, NABEH_VYBEH_PARAMETRE, NABEH_VYBEH_POLOMER_NASTROJA, JE_NABEH)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub NumericUpDown_R_nastroj_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_R_nastroj.KeyPress
        ' The event args go to Form1's shared key filter, the same call used for all five numeric
        ' fields, so changing the allowed keys there changes them for every field.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_uhol_nabehu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_nabehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_R_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_R.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_dlzka_nabehu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka_nabehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_kolme_priblizenie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kolme_priblizenie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
End Class
