' When a combo box entry is chosen, shows that entry's NUL_BOD name in the label, then calls
' Form1.OBNOV_LISTBOX_POSTUP.
Imports System.Xml.Serialization
Imports Microsoft.VisualBasic.FileIO
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

    Private Sub ComboBox_POSTUP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_POSTUP.SelectedIndexChanged

        ' SelectedIndex is -1 when nothing is selected, so the POSTUP lookup below is skipped.
        If ComboBox_POSTUP.SelectedIndex < 0 Then Exit Sub

        'vypis nazov nul bodu
        Me.Label_NAZOV_NUL_BODU.Text = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).NUL_BOD.NAZOV

        ' prekresli polozky
        Form1.OBNOV_LISTBOX_POSTUP()

    End Sub

End Class
