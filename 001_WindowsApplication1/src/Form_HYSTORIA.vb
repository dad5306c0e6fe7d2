''' <summary>
''' Lists the undo snapshots of Form1.HYSTORIA; row i of ListBox1 stands for HYSTORIA(i), as
''' ZAVED_INSTRUKCIU_HYSTORIA_LIST fills it. Ok brings the drawing back to the chosen snapshot.
''' </summary>
Public Class Form_HYSTORIA

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Form1.FORMULAR_HYSTORIA_SELEKTOVANY_INDEX_V_LISTBOXE = ListBox1.SelectedIndex
    End Sub

    ''' <summary>
    ''' With no row selected nothing happens. Otherwise the snapshot is loaded and becomes the
    ''' current position, so the next undo step goes back from it.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If ListBox1.SelectedIndex = -1 Then
            System.Media.SystemSounds.Beep.Play()
            Exit Sub
        End If
        Form1.ZAVED_HYSTORIU(ListBox1.SelectedIndex)
        Form1.HYSTORIA_AKTUALNA_POZICIA = ListBox1.SelectedIndex
        Me.Close()
    End Sub

    Private Sub ListBox1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDoubleClick
        Button_ok.PerformClick()
    End Sub

    Private Sub Button_zrus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after Ok, Cancel and the title-bar button alike.
    ''' </summary>
    Private Sub Form_HYSTORIA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
