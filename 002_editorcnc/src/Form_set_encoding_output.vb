''' <summary>
''' Writes Form1's RETAZEC contents to a file, using the file extension and text encoding picked in
''' two combo boxes. Button1 checks the extension, builds a save dialog from it, then checks the
''' encoding, joins the CH values of each RETAZEC entry's RIADOK items into one line, and writes all
''' lines in that encoding. Button2 closes the form.
''' </summary>
Public Class Form_set_encoding_output


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' With no extension picked, SelectedItem is Nothing, so the user is asked to choose one
        ' before the dialog opens.
        If ComboBox_koncovka_suboru.SelectedItem Is Nothing Then
            MessageBox.Show("Please choose a file extension.")
            Exit Sub
        End If
        Dim koncovka_suboru As String = ComboBox_koncovka_suboru.SelectedItem.ToString()
        Dim sfd As New SaveFileDialog
        sfd.FileName = "cnc_output." & koncovka_suboru
        sfd.DefaultExt = koncovka_suboru.ToLower
        sfd.AddExtension = True
        ' The display text and the pattern are separated by "|", so picking "TXT" gives "TXT file
        ' (*.txt)|*.txt".
        sfd.Filter = koncovka_suboru & " file (*." & koncovka_suboru.ToLower & ")|*." & koncovka_suboru.ToLower

        If (sfd.ShowDialog() = DialogResult.OK) Then

            If ComboBox_typ_kodovania.SelectedItem Is Nothing Then
                MessageBox.Show("Please choose an encoding.")
                Exit Sub
            End If
            Dim typ_kodovania As String = ComboBox_typ_kodovania.SelectedItem.ToString()
            ' GetEncoding throws for a name it does not recognise.
            Dim Encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(typ_kodovania)
            Dim lines As List(Of String) = New List(Of String)
            'prekopirovanie toho isteho co je vo zvyku ale do listu a riadka
            Dim i As Integer
            For i = 0 To My.Forms.Form1.RETAZEC.Count - 1
                Dim temp As String = ""
                Dim j As Integer
                For j = 0 To My.Forms.Form1.RETAZEC(i).RIADOK.Count - 1
                    temp = temp & My.Forms.Form1.RETAZEC(i).RIADOK(j).CH
                Next
                lines.Add(temp)
            Next
            ' Each entry gets a line break after it and any existing file is overwritten, so an
            ' empty RETAZEC gives an empty file.
            IO.File.WriteAllLines(sfd.FileName, lines, Encoding)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
