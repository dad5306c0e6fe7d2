' Keeps the approach and exit settings of the profiling operation form consistent. Each type combo
' box enables only the angle, radius, length and perpendicular-approach inputs its chosen index
' uses: index 0 disables all four, 1 enables all four, and 2 keeps only the length. A mirror check
' box copies the approach type onto the exit and locks the exit controls. The field
' COMBO_BOX_VYBEH_OLD_VALUE carries the exit type across mirror on and off so it can be restored.
' Changes to strategy, start, approach or exit type and to the mirror check box end by calling
' OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP.
Option Explicit On
Imports System.Math

Partial Public Class Form_OPERACIE_PROFILOVAT
    Inherits System.Windows.Forms.Form

    Private Sub ComboBox_typ_nabehu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_typ_nabehu.SelectedIndexChanged
        ' When CheckBox_s_korekciou is checked, index 0 is refused: a message is shown and the
        ' selection is set to 1. That assignment raises this event again, so the nested run sets
        ' the inputs for index 1 and calls the refresh. The outer run then continues with index 1
        ' as well, so the refresh runs twice.
        If CheckBox_s_korekciou.Checked = True And ComboBox_typ_nabehu.SelectedIndex = 0 Then 'BEZ KOREKCIE JE MOZNY LEN NABEH KUZELOVOU ZONOU
            MsgBox(Form1.PREKLAD_OPERACIA_PROFILOVAT_MSG_PRI_REZIME_BEZ_KOREKCIE_NIEJE_MOZNA_VOLBA_BEZ_NABEHU)
            ComboBox_typ_nabehu.SelectedIndex = 1
        End If

        If ComboBox_typ_nabehu.SelectedIndex = 0 Then
            Label_nabeh_uhol.Enabled = False
            Label_nabeh_R.Enabled = False
            Label_nabeh_dlzka_usecky.Enabled = False
            Label_nabeh_kolme_priblizenie.Enabled = False
            NumericUpDown_uhol_nabehu.Enabled = False
            NumericUpDown_nabeh_R.Enabled = False
            NumericUpDown_dlzka_nabehu.Enabled = False
            NumericUpDown_kolme_priblizenie_nabeh.Enabled = False
        End If
        If ComboBox_typ_nabehu.SelectedIndex = 1 Then
            Label_nabeh_uhol.Enabled = True
            Label_nabeh_R.Enabled = True
            Label_nabeh_dlzka_usecky.Enabled = True
            Label_nabeh_kolme_priblizenie.Enabled = True
            NumericUpDown_uhol_nabehu.Enabled = True
            NumericUpDown_nabeh_R.Enabled = True
            NumericUpDown_dlzka_nabehu.Enabled = True
            NumericUpDown_kolme_priblizenie_nabeh.Enabled = True
        End If
        If ComboBox_typ_nabehu.SelectedIndex = 2 Then
            Label_nabeh_uhol.Enabled = False
            Label_nabeh_R.Enabled = False
            Label_nabeh_dlzka_usecky.Enabled = True
            Label_nabeh_kolme_priblizenie.Enabled = False
            NumericUpDown_uhol_nabehu.Enabled = False
            NumericUpDown_nabeh_R.Enabled = False
            NumericUpDown_dlzka_nabehu.Enabled = True
            NumericUpDown_kolme_priblizenie_nabeh.Enabled = False
        End If
        ' While mirrored, the exit copies the approach type, but the exit handler returns early
        ' because its combo is disabled. The stored old value follows the approach, so unmirroring
        ' restores the last mirrored type. For example, with exit 2, mirroring with approach 1
        ' stores 2, changing the approach to 0 stores 0, and unmirroring sets the exit to 0.
        If (CheckBox_rovnaky_nabeh_vybeh.Checked = True) Then
            ComboBox_typ_vybehu.SelectedIndex = ComboBox_typ_nabehu.SelectedIndex
            COMBO_BOX_VYBEH_OLD_VALUE = ComboBox_typ_nabehu.SelectedIndex
        End If
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()

    End Sub


    Private Sub CheckBox_rovnaky_nabeh_vybeh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_rovnaky_nabeh_vybeh.CheckedChanged
        If CheckBox_rovnaky_nabeh_vybeh.Checked = True Then  'priebeh nabehu a vybehu je rovnaky- zakaze sa prislusny combobox
            ComboBox_typ_vybehu.Enabled = False
            ' The exit type is saved before the approach type is copied over it below. The exit
            ' inputs are disabled here directly because the exit handler ignores changes while its
            ' combo is disabled.
            COMBO_BOX_VYBEH_OLD_VALUE = ComboBox_typ_vybehu.SelectedIndex

            Label_vybeh_uhol.Enabled = False
            Label_vybeh_R.Enabled = False
            Label_vybeh_dlzka_usecky.Enabled = False
            Label_vybeh_kolme_priblizenie.Enabled = False
            NumericUpDown_uhol_vybehu.Enabled = False
            NumericUpDown_vybeh_R.Enabled = False
            NumericUpDown_dlzka_vybehu.Enabled = False
            NumericUpDown_kolme_priblizenie_vybeh.Enabled = False

            ComboBox_typ_vybehu.SelectedIndex = ComboBox_typ_nabehu.SelectedIndex
        End If
        If CheckBox_rovnaky_nabeh_vybeh.Checked = False Then  'priebeh nabehu a vybehu je alebny- povoli sa prislusny combobox
            ' Clearing to -1 while still disabled is ignored by the exit handler. After enabling,
            ' assigning the saved index is always a real change, so the exit handler runs and sets
            ' the exit inputs even when the saved index equals the mirrored one.
            ComboBox_typ_vybehu.SelectedIndex = -1
            ComboBox_typ_vybehu.Enabled = True
            ' -1 means no exit type was selected; it falls back to 1, the type with all inputs
            ' enabled.
            If COMBO_BOX_VYBEH_OLD_VALUE = -1 Then COMBO_BOX_VYBEH_OLD_VALUE = 1

            ComboBox_typ_vybehu.SelectedIndex = COMBO_BOX_VYBEH_OLD_VALUE
        End If
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub

    Private Sub CheckBox_ucelene_zony_naraz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBox_strategia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_strategia.SelectedIndexChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub

    Private Sub ComboBox_zaciatok_nabehu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_zaciatok_nabehu.SelectedIndexChanged
        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub

    Private Sub ComboBox_typ_vybehu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_typ_vybehu.SelectedIndexChanged

        ' While mirrored, the check box handler owns the exit inputs and the approach handler
        ' drives this index, so nothing is recomputed here.
        If ComboBox_typ_vybehu.Enabled = False Then Exit Sub

        If CheckBox_s_korekciou.Checked = True And ComboBox_typ_vybehu.SelectedIndex = 0 Then 'BEZ KOREKCIE JE MOZNY LEN NABEH KUZELOVOU ZONOU
            MsgBox(Form1.PREKLAD_OPERACIA_PROFILOVAT_MSG_PRI_REZIME_BEZ_KOREKCIE_NIEJE_MOZNA_VOLBA_BEZ_NABEHU)
            ComboBox_typ_vybehu.SelectedIndex = 1
        End If

        If ComboBox_typ_vybehu.SelectedIndex = 0 Then
            Label_vybeh_uhol.Enabled = False
            Label_vybeh_R.Enabled = False
            Label_vybeh_dlzka_usecky.Enabled = False
            Label_vybeh_kolme_priblizenie.Enabled = False
            NumericUpDown_uhol_vybehu.Enabled = False
            NumericUpDown_vybeh_R.Enabled = False
            NumericUpDown_dlzka_vybehu.Enabled = False
            NumericUpDown_kolme_priblizenie_vybeh.Enabled = False
        End If
        If ComboBox_typ_vybehu.SelectedIndex = 1 Then
            Label_vybeh_uhol.Enabled = True
            Label_vybeh_R.Enabled = True
            Label_vybeh_dlzka_usecky.Enabled = True
            Label_vybeh_kolme_priblizenie.Enabled = True
            NumericUpDown_uhol_vybehu.Enabled = True
            NumericUpDown_vybeh_R.Enabled = True
            NumericUpDown_dlzka_vybehu.Enabled = True
            NumericUpDown_kolme_priblizenie_vybeh.Enabled = True
        End If
        If ComboBox_typ_vybehu.SelectedIndex = 2 Then
            Label_vybeh_uhol.Enabled = False
            Label_vybeh_R.Enabled = False
            Label_vybeh_dlzka_usecky.Enabled = True
            Label_vybeh_kolme_priblizenie.Enabled = False
            NumericUpDown_uhol_vybehu.Enabled = False
            NumericUpDown_vybeh_R.Enabled = False
            NumericUpDown_dlzka_vybehu.Enabled = True
            NumericUpDown_kolme_priblizenie_vybeh.Enabled = False
        End If

        OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
    End Sub


    Private Sub TextBox_nazov_operacie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_operacie.KeyPress
        ' Keystrokes in the operation name go through Form1's shared keypress handling.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

    Private Sub Form_OPERACIE_PROFILOVAT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form directly, without any further checks.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub NumericUpDown_otacky_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_otacky.ValueChanged

    End Sub
End Class
