''' <summary>
''' Collects the names of profiles chosen in a combo box into the shared array
''' Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY and mirrors that array in the list box. A selection
''' is accepted only when the profile's first object has both its start and end point used. Button1
''' turns the stored names back into profiles and passes them to
''' Form1.RARAMETRE_FREZOVANIA_Z_PROFILU. It then hands the points of every resulting group to
''' Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV. Button_vymaz empties the array and the list box.
''' </summary>
Public Class Form_parametre_cyklu_wave
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim index As Integer

        index = ComboBox1.SelectedIndex
        ' Or evaluates both flags, and either one being False rejects the profile.
        If Form1.UNIVERZALNY_PROFIL(index).POLE_OBJEKTOV(0).START_P_USED = False Or Form1.UNIVERZALNY_PROFIL(index).POLE_OBJEKTOV(0).END_P_USED = False Then
            MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_NIEJE_UZATVORENY_A_PRETO_NEVHODNY_PRE_OPERACIU)
        Else
            ' Grows the array by one and keeps the existing names, so a length of 2 becomes 3 and
            ' the new name lands at index 2. Repeated selections of the same profile are added
            ' again.
            ReDim Preserve Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY(0 To Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY.Length - 1 + 1)
            Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY(Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY.Length - 1) = Form1.UNIVERZALNY_PROFIL(index).NAZOV
            ' The list box is rebuilt from the whole array, so it always matches the array's
            ' order.
            Me.ListBox1.Items.Clear()
            For i As Integer = 0 To Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY.Length - 1
                Me.ListBox1.Items.Add(Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY(i))
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        Dim stopky_2 As New Stopwatch
        stopky_2.Start()


        Dim BB_PROFILOV_VSETKY_BODY As New List(Of Form1.B)
        Dim US_PROFILOV_VSETKY_USECKY As New List(Of Form1.USECKA)

        Dim univerzalny_profil_obdlznik As New List(Of Form1.UNIVERZALNY_PROFIL_STR)

        For i As Integer = 0 To Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY.Length - 1
            Dim index_1 As Integer = Form1.INDEX_PROFILU_S_NAZVOM(Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY(i))
            ' A name with no matching profile is skipped, so the profile list can be shorter than
            ' the name array.
            If index_1 = -1 Then

            Else
                univerzalny_profil_obdlznik.Add(Form1.UNIVERZALNY_PROFIL(index_1))
            End If
        Next


        Dim param_frez_z_profilu As Form1.PARAMETRE_FREZOVANIA_Z_PROFULU_STR
        param_frez_z_profilu = Form1.RARAMETRE_FREZOVANIA_Z_PROFILU(univerzalny_profil_obdlznik.ToArray(), 20, 30, 9.99)


        For i As Integer = 0 To param_frez_z_profilu.CERVENE_GRUPY.Length - 1
            ' CERVENE_GRUPY points are passed first, then CIERNE_GRUPY points.
            Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(param_frez_z_profilu.CERVENE_GRUPY(i).VSETKY_BODY)
        Next

        For i As Integer = 0 To param_frez_z_profilu.CIERNE_GRUPY.Length - 1
            Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(param_frez_z_profilu.CIERNE_GRUPY(i).VSETKY_BODY)
        Next


    End Sub

    Private Sub Button_vymaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_vymaz.Click


        ' Bound -1 leaves a zero-length array. The next selection then computes Length-1+1 = 0 and
        ' gets exactly one slot.
        ReDim Preserve Form1.FORMULAR_PARAMETRE_CYKLU_WAVE_PROFILY(-1)
        Me.ListBox1.Items.Clear()

    End Sub
End Class
