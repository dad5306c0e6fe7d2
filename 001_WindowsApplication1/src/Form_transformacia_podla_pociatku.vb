''' <summary>
''' Calculation of the points of the drawing in the coordinate system of a zero point. ListBox1
''' lists Form1.NULOVY_BOD in order (the menu item fills it); choosing one transforms every point of
''' Form1.BOD into TRANSFORMACIA_PODLA_POCIATKU_BOD and lists the results in ListBox2. The drawing
''' itself is not changed.
''' </summary>
Public Class Form_transformacia_podla_pociatku

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ListBox2.Items.Clear()
        If ListBox1.SelectedIndex = -1 Then Exit Sub

        ReDim Preserve Form1.TRANSFORMACIA_PODLA_POCIATKU_BOD(Form1.BOD.Length - 1)
        For I = 0 To Form1.BOD.Length - 1
            Form1.TRANSFORMACIA_PODLA_POCIATKU_BOD(I) = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(Form1.BOD(I), Form1.NULOVY_BOD(ListBox1.SelectedIndex))
            ListBox2.Items.Add(Form1.BOD(I).Popis & "   X=: " & FormatNumber(Form1.TRANSFORMACIA_PODLA_POCIATKU_BOD(I).X, 3) & "   Y=: " & FormatNumber(Form1.TRANSFORMACIA_PODLA_POCIATKU_BOD(I).Y, 3))
        Next
        Form1.TRANSFORMACIA_PODLA_POCIATKU_FAZA = 1
    End Sub

    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form1 has no cancel routine for this calculation, so its state is reset here.
    ''' </summary>
    Private Sub Form_transformacia_podla_pociatku_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.TRANSFORMACIA_PODLA_POCIATKU = False
        Form1.TRANSFORMACIA_PODLA_POCIATKU_FORMULAR_ZOBRAZENY = False
        Form1.TRANSFORMACIA_PODLA_POCIATKU_FAZA = -1
        ReDim Preserve Form1.TRANSFORMACIA_PODLA_POCIATKU_BOD(-1)
    End Sub

End Class
