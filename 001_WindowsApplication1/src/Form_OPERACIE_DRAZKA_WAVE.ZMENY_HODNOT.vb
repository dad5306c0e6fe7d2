' Lets the user edit a groove operation's settings and keep the operation's instruction in step
' with those edits. Most value and check changes call OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP to
' rebuild it. Key presses in the numeric fields and the name box go through shared Form1 filter
' helpers. The profile list mirrors the Form1 array
' FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED, so a list position is also an array index.
' Closing the form by any route resets the dialog's shared Form1 state and then calls
' Form1.KRESLIC.
Imports System.Drawing.Drawing2D
Partial Public Class Form_OPERACIE_DRAZKA_WAVE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing goes through the FormClosing handler below, so cancelling also runs the full reset
    ''' of the shared Form1 state.
    ''' </summary>
    Private Sub Button_ZRUSIT_Click(sender As System.Object, e As System.EventArgs) Handles Button_ZRUSIT.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Form1 holds this dialog's flags, arrays and edit index, so they outlive the form and must be
    ''' reset here. KRESLIC is called last, after every assignment above it, so it runs against the
    ''' already cleared state.
    ''' </summary>
    Private Sub Form_OPERACIE_DRAZKA_WAVE_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_OPERACIA_DRAZKA_WAVE = False
        Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_FORMULAR_ZOBRAZENY = False

        ' ReDim Preserve with upper bound -1 leaves a zero-length array with Length 0, not
        ' Nothing. Loops written as 0 To Length - 1, like the one in Button_zmazat_Click, then run
        ' zero times instead of failing.
        ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(-1)
        ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_PROFILY_VYSTUP(-1)
        ' Edit mode is switched off and its index set to -1 together, so the flag and the index
        ' never disagree after closing.
        Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA = False
        Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA_INDEX = -1
        ' MINI_SIPKA is emptied the same way, as a zero-length array, before the redraw below.
        ReDim Preserve Form1.MINI_SIPKA(-1)
        Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_PREMENNE_DOSADENE_DO_FORMULARU = False
        Form1.KRESLIC()

    End Sub

    ''' <summary>
    ''' Each handler that calls OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP rebuilds the whole instruction
    ''' from the current control values. Every small change therefore takes effect at once, and
    ''' nothing has to be tracked between calls.
    ''' </summary>
    Private Sub NumericUpDown_sirka_drazky_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_sirka_drazky.ValueChanged

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub NumericUpDown_otacky_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_otacky.ValueChanged

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    ''' <summary>
    ''' Unlike most fields, this handler's body is empty, so changing this value starts no rebuild
    ''' from here.
    ''' </summary>
    Private Sub NumericUpDown_posuv_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_posuv.ValueChanged

    End Sub

    ''' <summary>
    ''' When the side changes, WinForms raises CheckedChanged on the button being cleared and on the
    ''' one being set. Switching from A to B therefore runs this handler and the B handler, and the
    ''' instruction is rebuilt twice with the same final state.
    ''' </summary>
    Private Sub RadioButton_strana_A_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_strana_A.CheckedChanged

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub RadioButton_strana_B_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_strana_B.CheckedChanged


        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    ''' <summary>
    ''' The two If blocks cover Checked True and False, so the three spiral entry fields are enabled
    ''' exactly when this box is checked. The rebuild runs after the Enabled states change, whatever
    ''' the new state is.
    ''' </summary>
    Private Sub CheckBox_zarezanie_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_zarezanie.CheckedChanged

        If CheckBox_zarezanie.Checked = True Then
            NumericUpDown_hlbka_zaberu_spiraly.Enabled = True
            NumericUpDown_zaber_ap_spirala.Enabled = True
            NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Enabled = True
        End If
        If CheckBox_zarezanie.Checked = False Then
            NumericUpDown_hlbka_zaberu_spiraly.Enabled = False
            NumericUpDown_zaber_ap_spirala.Enabled = False
            NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Enabled = False
        End If

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()

    End Sub

    Private Sub NumericUpDown_predlzit_start_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_predlzit_start.ValueChanged

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub NumericUpDown_predlzit_koniec_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_predlzit_koniec.ValueChanged

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub NumericUpDown_zaber_ap_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_zaber_ap.ValueChanged

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub CheckBox_susledne_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_susledne.CheckedChanged

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub NumericUpDown_nabeh_do_dalsieho_zaberu_ValueChanged(sender As System.Object, e As System.EventArgs)

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub CheckBox_medzizaber_v_rohoch_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_medzizaber_v_rohoch.CheckedChanged

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    ''' <summary>
    ''' Key filtering for this field is handed to Form1's shared numeric helper. The other numeric
    ''' KeyPress handlers below use the same call, so they all accept input by the same rules.
    ''' </summary>
    Private Sub NumericUpDown_sirka_drazky_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_sirka_drazky.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_zaber_ap_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_zaber_ap.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_priemer_nastroja_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_nastroja.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_otacky_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_otacky.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_posuv_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_prisuv_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prisuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_prejazd_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_start_hlbka_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ubytok_na_zaber.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)


    End Sub

    Private Sub NumericUpDown_nabeh_Z_do_zaberu_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_Z_do_zaberu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_predlzit_start_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlzit_start.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_predlzit_koniec_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlzit_koniec.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_nabeh_do_zaberu_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_do_zaberu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_vybeh_zo_zaberu_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_vybeh_zo_zaberu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub


    ''' <summary>
    ''' This ValueChanged body is empty too, so a new tool diameter is not pushed into the
    ''' instruction from this handler.
    ''' </summary>
    Private Sub NumericUpDown_priemer_nastroja_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged

    End Sub

    Private Sub NumericUpDown_hlbka_zaberu_spiraly_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_hlbka_zaberu_spiraly.ValueChanged
        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()

    End Sub

    Private Sub NumericUpDown_zaber_ap_spirala_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_zaber_ap_spirala.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_zaber_ap_spirala_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_zaber_ap_spirala.ValueChanged
        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()

    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As System.Object, e As System.EventArgs)

    End Sub


    Private Sub NumericUpDown_percento_polomeru_nastroja_pre_zarezanie_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.ValueChanged
        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub NumericUpDown_hlbka_zaberu_spiraly_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_hlbka_zaberu_spiraly.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub NumericUpDown_percento_polomeru_nastroja_pre_zarezanie_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, which is what this guard checks. The selected
    ''' index goes to Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE as a one-element array, and the array
    ''' it returns replaces the shared profile array.
    ''' </summary>
    Private Sub Button_zmazat_Click(sender As System.Object, e As System.EventArgs) Handles Button_zmazat.Click
        If ListBox_drazka_wave_profily.SelectedIndex <> -1 Then
            ' x(0) declares a one-element array with upper bound 0, so it holds exactly the one
            ' index being deleted.
            Dim x(0) As Integer
            x(0) = ListBox_drazka_wave_profily.SelectedIndex
            Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED = Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED, x)

            ' The list is cleared and refilled from the array, not trimmed with RemoveAt, so entry
            ' k2 always shows element k2's NAZOV. For example, if the returned array has two
            ' elements, the list ends with entries 0 and 1 matching them. Clearing Items also
            ' drops the selection, so the next delete needs a new choice.
            ListBox_drazka_wave_profily.Items.Clear()
            For k2 As Integer = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1
                ListBox_drazka_wave_profily.Items.Add(Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(k2).NAZOV)
            Next

            ' The rebuild runs only after the list and array agree, so it sees the profiles that
            ' remain.
            OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
        Else
            ' With no selection, the user sees a translated prompt, and neither the array nor the
            ' instruction changes.
            MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_VYBER_PROFIL_PRE_ZMAZANIE)
        End If
    End Sub

    ''' <summary>
    ''' The XY allowance feeds the rebuild in the same way as the other machining values.
    ''' </summary>
    Private Sub NumericUpDown_pridavok_xy_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_pridavok_xy.ValueChanged
        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub NumericUpDown_pridavok_xy_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pridavok_xy.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    ''' <summary>
    ''' The name box uses the separate text helper, not the numeric one, because it takes free text.
    ''' </summary>
    Private Sub TextBox_nazov_operacie_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_operacie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Changes to this field and to the two lead fields below also rebuild the instruction at once.
    ''' </summary>
    Private Sub NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.ValueChanged
        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()

    End Sub

    Private Sub NumericUpDown_nabeh_do_zaberu_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_nabeh_do_zaberu.ValueChanged
        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
    End Sub

    Private Sub NumericUpDown_vybeh_zo_zaberu_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_vybeh_zo_zaberu.ValueChanged

        OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()

    End Sub

    ''' <summary>
    ''' This handler and the start-depth handler below have empty bodies, so those values start no
    ''' rebuild here.
    ''' </summary>
    Private Sub NumericUpDown_prejazd_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_prejazd.ValueChanged

    End Sub

    Private Sub NumericUpDown_start_hlbka_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_start_hlbka.ValueChanged

    End Sub

    ''' <summary>
    ''' Escape uses the same Close path as the cancel button, so the FormClosing reset and redraw
    ''' run here too.
    ''' </summary>
    Private Sub Form_OPERACIE_DRAZKA_WAVE_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
