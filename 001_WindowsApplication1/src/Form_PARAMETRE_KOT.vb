''' <summary>
''' Lists, for the KOTA entry chosen in ListBox_KOTY, the points, lines and circles it refers to.
''' The entry is read from the shared Form1.KOTA array, and Form1's RETAZEC_* helpers turn each
''' referenced object into text. Separate flags on the entry decide which of three list boxes get
''' filled. Closing the form resets two Form1 flags.
''' </summary>
Public Class Form_PARAMETRE_KOT
    Private Sub ListBox_KOTY_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_KOTY.SelectedIndexChanged
        ' j is used directly as the position in Form1.KOTA, so the order of items in ListBox_KOTY
        ' must match the order of that array.
        Dim j As Integer = ListBox_KOTY.SelectedIndex
        ' The flag checks are independent rather than ElseIf, and each matching branch clears all
        ' three lists before filling them. If two flags were true, for example PRIAMKA_KOTA_JE and
        ' POLOMEROVA_KOTA_JE, only the later branch's data would remain visible.
        If Form1.KOTA(j).DVA_BODY_KOTA_JE Then
            ListBox_BODY.Items.Clear()
            ListBox_PRIAMKY.Items.Clear()
            ListBox_KRUZNICE.Items.Clear()
            ' This branch alone adds its three points without the "UMIESTNENIE: " prefix, in the
            ' order primary, secondary, then placement.
            ListBox_BODY.Items.Add(Form1.RETAZEC_BODU(Form1.KOTA(j).DVA_BODY_KOTA.PRIMARNY_P))
            ListBox_BODY.Items.Add(Form1.RETAZEC_BODU(Form1.KOTA(j).DVA_BODY_KOTA.SEKUNDARNY_P))
            ListBox_BODY.Items.Add(Form1.RETAZEC_BODU(Form1.KOTA(j).DVA_BODY_KOTA.UMIESTNENIE_P))

        End If
        If Form1.KOTA(j).PRIAMKA_KOTA_JE Then
            ListBox_BODY.Items.Clear()
            ListBox_PRIAMKY.Items.Clear()
            ListBox_KRUZNICE.Items.Clear()

            ListBox_BODY.Items.Add("UMIESTNENIE: " & Form1.RETAZEC_BODU(Form1.KOTA(j).PRIAMKA_KOTA.UMIESTNENIE_P))

            ' The line's position in Form1's collection is found by its ID through
            ' INDEX_PRIAMKY_PODLA_ID and shown in brackets after its text.
            ListBox_PRIAMKY.Items.Add(Form1.RETAZEC_PRIAMKY(Form1.KOTA(j).PRIAMKA_KOTA.PRIMARNA_L) & " Index=: [" & Form1.INDEX_PRIAMKY_PODLA_ID(Form1.KOTA(j).PRIAMKA_KOTA.PRIMARNA_L.ID) & "]")


        End If
        If Form1.KOTA(j).POLOMEROVA_KOTA_JE Then
            ListBox_BODY.Items.Clear()
            ListBox_PRIAMKY.Items.Clear()
            ListBox_KRUZNICE.Items.Clear()
            ListBox_BODY.Items.Add("UMIESTNENIE: " & Form1.RETAZEC_BODU(Form1.KOTA(j).POLOMEROVA_KOTA.UMIESTNENIE_P))
            ' Circles get the same text-plus-index format, with the index looked up by ID through
            ' INDEX_KRUZNICE_PODLA_ID.
            ListBox_KRUZNICE.Items.Add(Form1.RETAZEC_KRUZNICE(Form1.KOTA(j).POLOMEROVA_KOTA.K) & " Index=: [" & Form1.INDEX_KRUZNICE_PODLA_ID(Form1.KOTA(j).POLOMEROVA_KOTA.K.ID) & "]")

        End If
        If Form1.KOTA(j).PRIEMEROVA_KOTA_JE Then
            ListBox_BODY.Items.Clear()
            ListBox_PRIAMKY.Items.Clear()
            ListBox_KRUZNICE.Items.Clear()
            ListBox_BODY.Items.Add("UMIESTNENIE: " & Form1.RETAZEC_BODU(Form1.KOTA(j).PRIEMEROVA_KOTA.UMIESTNENIE_P))
            ListBox_KRUZNICE.Items.Add(Form1.RETAZEC_KRUZNICE(Form1.KOTA(j).PRIEMEROVA_KOTA.K) & " Index=: [" & Form1.INDEX_KRUZNICE_PODLA_ID(Form1.KOTA(j).PRIEMEROVA_KOTA.K.ID) & "]")

        End If
        If Form1.KOTA(j).OBLUKOVA_UHLOVA_KOTA_JE Then


        End If
        If Form1.KOTA(j).UHLOVA_DVE_PRIAMKY_KOTA_JE Then
            ListBox_BODY.Items.Clear()
            ListBox_PRIAMKY.Items.Clear()
            ListBox_KRUZNICE.Items.Clear()
            ListBox_BODY.Items.Add("UMIESTNENIE: " & Form1.RETAZEC_BODU(Form1.KOTA(j).UHLOVA_DVE_PRIAMKY_KOTA.UMIESTNENIE_P))
            ' Both lines are listed, primary first, so ListBox_PRIAMKY holds two entries for this
            ' kind.
            ListBox_PRIAMKY.Items.Add(Form1.RETAZEC_PRIAMKY(Form1.KOTA(j).UHLOVA_DVE_PRIAMKY_KOTA.PRIMARNA_L) & " Index=: [" & Form1.INDEX_PRIAMKY_PODLA_ID(Form1.KOTA(j).UHLOVA_DVE_PRIAMKY_KOTA.PRIMARNA_L.ID) & "]")
            ListBox_PRIAMKY.Items.Add(Form1.RETAZEC_PRIAMKY(Form1.KOTA(j).UHLOVA_DVE_PRIAMKY_KOTA.SEKUNDARNA_L) & " Index=: [" & Form1.INDEX_PRIAMKY_PODLA_ID(Form1.KOTA(j).UHLOVA_DVE_PRIAMKY_KOTA.SEKUNDARNA_L.ID) & "]")

        End If
        If Form1.KOTA(j).DVE_SUSTREDNE_K_KOTA_JE Then
            ListBox_BODY.Items.Clear()
            ListBox_PRIAMKY.Items.Clear()
            ListBox_KRUZNICE.Items.Clear()
            ListBox_BODY.Items.Add("UMIESTNENIE: " & Form1.RETAZEC_BODU(Form1.KOTA(j).DVE_SUSTREDNE_K_KOTA.UMIESTNENIE_P))

            ' Both circles are listed, primary first, so ListBox_KRUZNICE holds two entries here.
            ListBox_KRUZNICE.Items.Add(Form1.RETAZEC_KRUZNICE(Form1.KOTA(j).DVE_SUSTREDNE_K_KOTA.PRIMARNA_K) & " Index=: [" & Form1.INDEX_KRUZNICE_PODLA_ID(Form1.KOTA(j).DVE_SUSTREDNE_K_KOTA.PRIMARNA_K.ID) & "]")
            ListBox_KRUZNICE.Items.Add(Form1.RETAZEC_KRUZNICE(Form1.KOTA(j).DVE_SUSTREDNE_K_KOTA.SEKUNDARNA_K) & " Index=: [" & Form1.INDEX_KRUZNICE_PODLA_ID(Form1.KOTA(j).DVE_SUSTREDNE_K_KOTA.SEKUNDARNA_K.ID) & "]")

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closing raises FormClosing, which resets the Form1 flags.
        Me.Close()
    End Sub

    Private Sub Form_PARAMETRE_KOT_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Both flags are cleared on every close path, whether through Button1 or the window's own
        ' close control.
        Form1.FORMULAR_PARAMETRE_KOT = False
        Form1.FORMULAR_PARAMETRE_KOT_ZOBRAZENY = False
    End Sub
End Class
