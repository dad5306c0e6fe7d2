Public Class Form_bod_setting

    Private Sub Form_bod_setting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Copies the editor controls into Form1.BOD at the index shown in Label_INDEX, then redraws
    ''' through Form1.KRESLIC. It returns at once while Form1's filled-in flag is False, so nothing
    ''' is written back until that flag is set.
    ''' </summary>
    Sub AKTUALIZUJ_BOD_SETTING()
        If Form1.FORMULAR_BOD_SETTING_DOSADENE_HODNOTY_DO_FORMULARU = False Then
            Exit Sub
        End If

        'MODIFIKACIA bodu
        Dim INDEX_bod_setting As Integer = Integer.Parse(Label_INDEX.Text)
        Form1.BOD(INDEX_bod_setting).Popis = TextBox_NAZOV.Text
        Form1.BOD(INDEX_bod_setting).X = NumericUpDown_X.Value
        Form1.BOD(INDEX_bod_setting).Y = NumericUpDown_Y.Value
        Form1.BOD(INDEX_bod_setting).FARBA = Panel_FARBA.BackColor

        ' Only list indices 0 and 1 set KOTVA, so with no selection (-1) the point keeps its
        ' previous anchor value.
        If ListBox_kotva.SelectedIndex = 0 Then Form1.BOD(INDEX_bod_setting).KOTVA = True '"TRUE"
        If ListBox_kotva.SelectedIndex = 1 Then Form1.BOD(INDEX_bod_setting).KOTVA = False '"FALSE"

        Form1.KRESLIC()

    End Sub

    ''' <summary>
    ''' Sets the window title, labels and button text from Form1's translation strings.
    ''' </summary>
    Sub PREKLAD_BOD_SETTING()
        Me.Text = Form1.PREKLAD_NASTAVENIE_BODU
        Label_text_nazov.Text = Form1.PREKLAD_NASTAVENIE_BODU_LABEL_NAZOV
        Label_text_farba.Text = Form1.PREKLAD_NASTAVENIE_BODU_LABEL_FARBA
        Label_text_kotva.Text = Form1.PREKLAD_NASTAVENIE_BODU_LABEL_KOTVA
        Button_generuj_novy_id.Text = Form1.PREKLAD_NASTAVENIE_BODU_BUTTON_NOVY_ID
    End Sub


    ''' <summary>
    ''' Each editor change event calls AKTUALIZUJ_BOD_SETTING, so the point updates as the user
    ''' edits.
    ''' </summary>
    Private Sub TextBox_NAZOV_TextChanged(sender As Object, e As EventArgs) Handles TextBox_NAZOV.TextChanged
        AKTUALIZUJ_BOD_SETTING()
    End Sub

    Private Sub NumericUpDown_X_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_X.ValueChanged
        AKTUALIZUJ_BOD_SETTING()
    End Sub

    Private Sub NumericUpDown_Y_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Y.ValueChanged
        AKTUALIZUJ_BOD_SETTING()
    End Sub

    Private Sub ListBox_kotva_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox_kotva.SelectedIndexChanged
        AKTUALIZUJ_BOD_SETTING()
    End Sub

    Private Sub Panel_FARBA_Click(sender As Object, e As EventArgs) Handles Panel_FARBA.Click
        ' Cancelling the dialog leaves both the panel color and the point unchanged.
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Panel_FARBA.BackColor = ColorDialog1.Color

            Label_color_r.Text = Panel_FARBA.BackColor.R
            Label_color_g.Text = Panel_FARBA.BackColor.G
            Label_color_b.Text = Panel_FARBA.BackColor.B
            AKTUALIZUJ_BOD_SETTING()
        End If
    End Sub

    Private Sub Button_generuj_novy_id_Click(sender As Object, e As EventArgs) Handles Button_generuj_novy_id.Click
        ' The new ID is written to the point directly, so it is stored even when the flag makes
        ' AKTUALIZUJ_BOD_SETTING return early.
        Dim novy_ID As Integer = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
        Label_id.Text = novy_ID

        'MODIFIKACIA ID
        Dim INDEX_bod_setting As Integer = Integer.Parse(Label_INDEX.Text)
        Form1.BOD(INDEX_bod_setting).ID = novy_ID
        AKTUALIZUJ_BOD_SETTING()
    End Sub


    ''' <summary>
    ''' Resets all three Form1 flags, so AKTUALIZUJ_BOD_SETTING writes nothing until Form1 sets the
    ''' filled-in flag again.
    ''' </summary>
    Private Sub Form_bod_setting_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Form1.FORMULAR_BOD_SETTING = False
        Form1.FORMULAR_BOD_SETTING_ZOBRAZENY = False
        Form1.FORMULAR_BOD_SETTING_DOSADENE_HODNOTY_DO_FORMULARU = False
    End Sub
End Class
