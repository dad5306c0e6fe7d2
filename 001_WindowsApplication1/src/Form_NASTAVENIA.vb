Partial Public Class Form_NASTAVENIA
    Inherits System.Windows.Forms.Form

#Region "PLATNE PRE—OBA"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


#End Region

    ''' <summary>
    ''' Zatvorenie okna ho len skryje: emitory NC kodu a kreslenie citaju nastavenia priamo z jeho
    ''' poli (predvolena instancia), zatvorenim by sa vratili na predvolene hodnoty.
    ''' </summary>
    Private Sub Form_NASTAVENIA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

#Region "GRAFICKE NASTAVENIA"

#End Region

#Region "NUMERIC"

    ''' <summary>
    ''' KeyPress fires before the typed character reaches the control, so rejecting a key here keeps
    ''' it out of the field. The checks live in the shared Form1 routine, so every numeric field
    ''' follows the same rules.
    ''' </summary>
    Private Sub NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni.KeyPress
        ' e is passed ByVal, so assigning the result only replaces this local copy. Key filtering
        ' reaches the control only through changes the shared routine makes on the
        ' KeyPressEventArgs object it receives, such as setting Handled.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub


#End Region

End Class
