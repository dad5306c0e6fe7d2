''' <summary>
''' Lists every point, segment and arc of the drawing with its name and ID. It changes nothing.
''' </summary>
Public Class Form_identifikatory

    ''' <summary>
    ''' Load runs for each new instance, so every opening shows the drawing as it is then.
    ''' </summary>
    Private Sub Form_identifikatory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        For i = 0 To Form1.BOD.Length - 1
            ListBox1.Items.Add("BOD" & vbTab & Form1.BOD(i).Popis & vbTab & "ID=:" & Form1.BOD(i).ID)
        Next
        For i = 0 To Form1.PRIAMKA.Length - 1
            ListBox1.Items.Add("USECKA" & vbTab & Form1.PRIAMKA(i).Nazov & vbTab & "ID=:" & Form1.PRIAMKA(i).ID)
        Next
        For i = 0 To Form1.KRUZNICA.Length - 1
            ListBox1.Items.Add("KRUZNICA" & vbTab & Form1.KRUZNICA(i).nazov & vbTab & "ID=:" & Form1.KRUZNICA(i).ID)
        Next
    End Sub

    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        Me.Close()
    End Sub

End Class
