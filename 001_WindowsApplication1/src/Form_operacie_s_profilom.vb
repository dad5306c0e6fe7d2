''' <summary>
''' Lets the user inspect and edit the profiles held in Form1.UNIVERZALNY_PROFIL; all data and
''' drawing state live in Form1, and this form only reads and replaces entries there. Selecting a
''' profile in ListBox1 fills ListBox2 with one text row per element of its POLE_OBJEKTOV and
''' redraws through Form1.KRESLIC. Selecting a row in ListBox2 places two point markers in
''' Form1.ZNACKA_BODU and lists that object's left and right normals in ListBox_normaly, whose rows
''' then mark the chosen normal's endpoints. The buttons pass the selected profile through Form1
''' routines (flip normals, reverse, shift the start, delete, rename) and write the result back at
''' the same index. Closing runs ZRUS_OPERACIE_S_PROFILOM from FormClosing and then
''' ZRUS_VSETKY_INSTRUKCIE from FormClosed.
''' </summary>
Public Class Form_operacie_s_profilom
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared, for example by ListBox1.Items.Clear
        ' in Button5; leaving here keeps -1 from being used as an index into UNIVERZALNY_PROFIL.
        If ListBox1.SelectedIndex = -1 Then

            Exit Sub
        End If
        'toto nestavame
        Form1.OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE1 = ListBox1.SelectedIndex
        ' The rows are rebuilt from scratch on each selection, so they never pile up from earlier
        ' profiles.
        ListBox2.Items.Clear()
        Dim i As Integer
        ' Row i describes POLE_OBJEKTOV(i), and the other handlers use ListBox2.SelectedIndex
        ' directly as the object index.
        For i = 0 To Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV.Length - 1
            ' Each object is expected to have JE_L or JE_K set. If neither is set, only the
            ' message box appears and no row is added for that object. If both are set, two rows
            ' are added, one from each branch below.
            If Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).JE_L = False And Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).JE_K = False Then
                MsgBox("Chyba v profile. nesmie bit false aj priamka aj kruh")
            End If

            If Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).JE_L = True Then
                ' Example: for i = 2 with start (10, 0) and end (10, 5), the row begins "2L=:
                ' X1=:[10.000]  Y1=:[0.000]  X2=:[10.000]  Y2=:[5.000]  ". FormatNumber gives
                ' three decimals and digit grouping by the current culture. The USED flags follow
                ' as True or False, and the Z values follow unformatted.
                Dim L As String = i & "L=: "
                Dim X1 As String = "X1=:["
                Dim X1_value As String = FormatNumber(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).START_P.X, 3)
                Dim X1_2 As String = "]  "
                Dim Y1 As String = "Y1=:["
                Dim Y1_value As String = FormatNumber(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).START_P.Y, 3)
                Dim Y1_2 As String = "]  "

                Dim X2 As String = "X2=:["
                Dim X2_value As String = FormatNumber(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).END_P.X, 3)
                Dim X2_2 As String = "]  "
                Dim Y2 As String = "Y2=:["
                Dim Y2_value As String = FormatNumber(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).END_P.Y, 3)
                Dim Y2_2 As String = "]  "
                Dim S_USED As String = "S_USED" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).START_P_USED & "  "
                Dim E_USED As String = "E_USED" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).END_P_USED & "  "
                Dim ST_Z As String = "ST_Z=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).START_P_Z_VALUE & "  "
                Dim END_P As String = "END_Z=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).END_P_Z_VALUE & "  "

                ListBox2.Items.Add(L & X1 & X1_value & X1_2 & Y1 & Y1_value & Y1_2 & X2 & X2_value & X2_2 & Y2 & Y2_value & Y2_2 & S_USED & E_USED & ST_Z & END_P)
            End If

            If Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).JE_K = True Then
                ' Same row layout as the line branch, with the prefix "K" after the index.
                Dim K As String = i & "K=: "
                Dim X1 As String = "X1=:["
                Dim X1_value As String = FormatNumber(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).START_P.X, 3)
                Dim X1_2 As String = "]  "
                Dim Y1 As String = "Y1=:["
                Dim Y1_value As String = FormatNumber(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).START_P.Y, 3)
                Dim Y1_2 As String = "]  "

                Dim X2 As String = "X2=:["
                Dim X2_value As String = FormatNumber(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).END_P.X, 3)
                Dim X2_2 As String = "]  "
                Dim Y2 As String = "Y2=:["
                Dim Y2_value As String = FormatNumber(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).END_P.Y, 3)
                Dim Y2_2 As String = "]  "
                Dim S_USED As String = "S_USED" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).START_P_USED & "  "
                Dim E_USED As String = "E_USED" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).END_P_USED & "  "
                Dim ST_Z As String = "ST_Z=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).START_P_Z_VALUE & "  "
                Dim END_P As String = "END_Z=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(i).END_P_Z_VALUE & "  "

                ListBox2.Items.Add(K & X1 & X1_value & X1_2 & Y1 & Y1_value & Y1_2 & X2 & X2_value & X2_2 & Y2 & Y2_value & Y2_2 & S_USED & E_USED & ST_Z & END_P)
            End If
        Next

        ' The drawing is refreshed after the selection is recorded.
        Form1.KRESLIC()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        'toto nestavome
        If ListBox2.SelectedIndex = -1 Or ListBox2.SelectedIndex = -1 Then
            Exit Sub
        End If
        If ListBox2.SelectedIndex = -1 Then

        Else
            ' The selected object index is mirrored into Form1 in the same way as the profile
            ' index.
            Form1.OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE2 = ListBox2.SelectedIndex
        End If

        'toto nestavame

        If Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).JE_L = True Then
            ' Redimensioning to upper bound 1 leaves exactly two markers. Any markers above index
            ' 1 are dropped, and entries 0 and 1 are fully overwritten below.
            ReDim Preserve Form1.ZNACKA_BODU(1)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L[" & ListBox2.SelectedIndex & "] START_P"
            ' Marker 0 gets the start point and marker 1 the end point. Both get radius 150 and an
            ' angle from GENERUJ_NAHODNE_CISLO_0_DO_360, so the angle can differ on each
            ' selection.
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360()
            Form1.ZNACKA_BODU(0).BOD = Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).START_P

            Form1.ZNACKA_BODU(1).KOMENTAR = "L[" & ListBox2.SelectedIndex & "] END_P"
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360()
            Form1.ZNACKA_BODU(1).BOD = Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).END_P

            ' Row 0 is always the left normal and row 1 the right one; ListBox_normaly's handler
            ' depends on this order.
            ListBox_normaly.Items.Clear()

            ' The coordinates are concatenated without formatting or separators, so a left normal
            ' from (0,0) to (5,0) shows as " LEFT X1=:0Y1=:0X2=:5Y2=:0".
            ListBox_normaly.Items.Add(" LEFT X1=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT.X1 & "Y1=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT.Y1 & "X2=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT.X2 & "Y2=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT.Y2)
            ListBox_normaly.Items.Add(" RIGHT X1=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT.X1 & "Y1=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT.Y1 & "X2=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT.X2 & "Y2=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT.Y2)
        End If

        ' The arc branch fills the same two markers and normal rows, labelled with "K" instead of
        ' "L".
        If Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).JE_K = True Then
            ReDim Preserve Form1.ZNACKA_BODU(1)
            Form1.ZNACKA_BODU(0).KOMENTAR = "K[" & ListBox2.SelectedIndex & "] START_P"
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360()
            Form1.ZNACKA_BODU(0).BOD = Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).START_P

            Form1.ZNACKA_BODU(1).KOMENTAR = "K[" & ListBox2.SelectedIndex & "] END_P"
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360()
            Form1.ZNACKA_BODU(1).BOD = Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).END_P

            ListBox_normaly.Items.Clear()

            ListBox_normaly.Items.Add(" LEFT X1=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT.X1 & "Y1=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT.Y1 & "X2=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT.X2 & "Y2=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT.Y2)
            ListBox_normaly.Items.Add(" RIGHT X1=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT.X1 & "Y1=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT.Y1 & "X2=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT.X2 & "Y2=:" & Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT.Y2)
        End If

        Form1.KRESLIC()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Close raises FormClosing, so ZRUS_OPERACIE_S_PROFILOM still runs through that handler.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' ZRUS_OPERACIE_S_PROFILOM runs here and then again from FormClosing when Close follows.
        Form1.ZRUS_OPERACIE_S_PROFILOM()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, including Ok and the title bar close; for them this handler is the only
    ''' cleanup.
    ''' </summary>
    Private Sub Form_operacie_s_profilom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.ZRUS_OPERACIE_S_PROFILOM()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' With no profile selected, the button does nothing and shows no message.
        If ListBox1.SelectedIndex = -1 Then Exit Sub

        Dim STRUKTURA As Form1.UNIVERZALNY_PROFIL_STR

        STRUKTURA = Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex)
        ' The stored profile is replaced by the value returned from PREVRAT_NORMALY_PROFILU. Only
        ' the drawing is refreshed afterwards; the ListBox2 and normal rows keep the text from the
        ' last selection.
        STRUKTURA = Form1.PREVRAT_NORMALY_PROFILU(STRUKTURA)
        Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex) = STRUKTURA
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Novy nazov vybrateho profilu z InputBox; prazdny (Zrusit) nic nemeni, nazov ineho profilu sa
    ''' odmietne ako v PRIDAJ_UNIVERZLNY_PROFIL.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ListBox1.SelectedIndex = -1 Then
            MsgBox("Nieje vybraný profil!")
            Exit Sub
        End If
        Dim NAZOV As String = InputBox(Button4.Text, Me.Text, Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).NAZOV)
        ' Keeping the current name is treated the same as cancelling, so the profile is not
        ' reported as a duplicate of itself in the check below.
        If NAZOV = "" Or NAZOV = Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).NAZOV Then Exit Sub
        If Form1.UNIVERZALNY_PROFIL.Any(Function(P) P.NAZOV = NAZOV) Then
            MsgBox("Tento názov profilu už existuje!")
            Exit Sub
        End If
        Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).NAZOV = NAZOV
        ' The list text is updated in place so that row i still shows profile i's name.
        ListBox1.Items(ListBox1.SelectedIndex) = NAZOV
    End Sub

    Private Sub ListBox2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox2.DrawItem

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The index is kept in a local so the same row can be reselected after the profile is
        ' replaced.
        Dim INDEX_LISTBOXU As Integer = ListBox1.SelectedIndex
        Dim STRUKTURA As Form1.UNIVERZALNY_PROFIL_STR

        If (INDEX_LISTBOXU = -1) Then
            MsgBox("Nieje vybraný profil!")
            Exit Sub
        End If

        STRUKTURA = Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex)

        ' The move is allowed only when the first object's START_P_USED is True. The check reads
        ' nothing but object 0's flag.
        If (STRUKTURA.POLE_OBJEKTOV(0).START_P_USED = False) Then
            MsgBox("Nieje možné posúvať objekty profilu lebo nieje uzatvoreny!")
            Exit Sub
        End If


        ' The shifted profile overwrites the old one at the same index. Then the same ListBox1 row
        ' is selected again.
        Form1.UNIVERZALNY_PROFIL(INDEX_LISTBOXU) = Form1.POSUN_ZACIATOK_UNIVERZALENHO_PROFILU_O_1_NADOL(STRUKTURA)
        ListBox1.SetSelected(INDEX_LISTBOXU, True)

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim INDEX_LISTBOXU As Integer = ListBox1.SelectedIndex
        Dim STRUKTURA As Form1.UNIVERZALNY_PROFIL_STR

        If (INDEX_LISTBOXU = -1) Then
            MsgBox("Nieje vybraný profil!")
            Exit Sub
        End If

        STRUKTURA = Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex)

        ' Same precondition as Button6, checked on object 0's START_P_USED.
        If (STRUKTURA.POLE_OBJEKTOV(0).START_P_USED = False) Then
            MsgBox("Nieje možné posúvať objekty profilu lebo nieje uzatvoreny!")
            Exit Sub
        End If
        ' Same flow as Button6, but the shift goes through
        ' POSUN_ZACIATOK_UNIVERZALENHO_PROFILU_O_1_NAHOR.
        Form1.UNIVERZALNY_PROFIL(INDEX_LISTBOXU) = Form1.POSUN_ZACIATOK_UNIVERZALENHO_PROFILU_O_1_NAHOR(STRUKTURA)

        ListBox1.SetSelected(INDEX_LISTBOXU, True)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim INDEX_LISTBOXU As Integer = ListBox1.SelectedIndex
        Dim STRUKTURA As Form1.UNIVERZALNY_PROFIL_STR

        If (INDEX_LISTBOXU = -1) Then
            MsgBox("Nieje vybraný profil!")
            Exit Sub
        End If

        STRUKTURA = Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex)


        ' Unlike Button6 and Button7, this path has no START_P_USED check. Any selected profile is
        ' passed to PREVRAT_PROFIL_PONECHAJ_NORMALY.
        Form1.UNIVERZALNY_PROFIL(INDEX_LISTBOXU) = Form1.PREVRAT_PROFIL_PONECHAJ_NORMALY(STRUKTURA)
        ListBox1.SetSelected(INDEX_LISTBOXU, True)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If ListBox1.SelectedIndex = -1 Then
            MsgBox("Nieje vyber!")
            Exit Sub
        End If

        Dim L() As Integer

        ' VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE takes an array of indices, so the single selected
        ' index is wrapped in a one-element array.
        ReDim L(0)
        L(0) = ListBox1.SelectedIndex
        ' The returned array replaces UNIVERZALNY_PROFIL as a whole, and profiles after the
        ' deleted one move down by one index.
        Form1.UNIVERZALNY_PROFIL = Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(Form1.UNIVERZALNY_PROFIL, L)


        ' ListBox1 is rebuilt from the new array so that row i again matches profile i.
        ListBox1.Items.Clear()

        Dim i As Integer
        For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
            ListBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(i).NAZOV)
        Next

        If (Form1.UNIVERZALNY_PROFIL.Length - 1) > -1 Then



            ' Setting ListBox1 to 0 runs its SelectedIndexChanged handler, which refills ListBox2
            ' before ListBox2's first row is selected. The order of these two lines matters for
            ' that reason.
            ListBox1.SelectedIndex = 0
            ListBox2.SelectedIndex = 0

            Form1.OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE1 = 0
            Form1.OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE2 = 0

        End If


        ' When the last profile is deleted, both lists are emptied and the mirrored indices in
        ' Form1 are set to -1.
        If (Form1.UNIVERZALNY_PROFIL.Length - 1) = -1 Then
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            ListBox1.SelectedIndex = -1
            ListBox2.SelectedIndex = -1

            Form1.OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE1 = -1
            Form1.OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE2 = -1


        End If

        ' The drawing is refreshed in both cases, whether profiles remain or not.
        Form1.KRESLIC()

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If ListBox1.SelectedIndex = -1 Then Exit Sub

        Dim STRUKTURA As Form1.UNIVERZALNY_PROFIL_STR

        ' The steps work on a copy from KOPIA_PROFILU, so the stored profile is touched only by
        ' the final assignment.
        STRUKTURA = Form1.KOPIA_PROFILU(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex))

        ' The normals are flipped first, as in Button3. A fresh copy is then reversed with its
        ' normals kept, as in Button8.
        STRUKTURA = Form1.PREVRAT_NORMALY_PROFILU(STRUKTURA)
        STRUKTURA = Form1.KOPIA_PROFILU(STRUKTURA)
        STRUKTURA = Form1.PREVRAT_PROFIL_PONECHAJ_NORMALY(STRUKTURA)

        ' The combined result replaces the profile at the selected index, and the drawing is
        ' refreshed.
        Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex) = STRUKTURA
        Form1.KRESLIC()

    End Sub

    Private Sub ListBox_normala_left_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_normaly.SelectedIndexChanged
        ' Row 0 is the left normal and row 1 the right, matching the order used when ListBox2's
        ' handler fills the list.
        If ListBox_normaly.SelectedIndex = 0 Then
            ' The two markers are reused for the normal's endpoints, taken from PARAMETER_L_X1Y1
            ' and PARAMETER_L_X2Y2 of NORMALA_LEFT.
            ReDim Preserve Form1.ZNACKA_BODU(1)
            Dim A As Form1.B
            A = Form1.PARAMETER_L_X1Y1(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT)
            Dim B As Form1.B
            B = Form1.PARAMETER_L_X2Y2(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_LEFT)
            Form1.ZNACKA_BODU(0).BOD = A
            Form1.ZNACKA_BODU(0).KOMENTAR = "X1Y1"
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.ZNACKA_BODU(1).BOD = B
            Form1.ZNACKA_BODU(1).KOMENTAR = "X2Y2"
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.KRESLIC()
        End If

        If ListBox_normaly.SelectedIndex = 1 Then
            ' Same as the left branch, but using NORMALA_RIGHT.
            ReDim Preserve Form1.ZNACKA_BODU(1)
            Dim A As Form1.B
            A = Form1.PARAMETER_L_X1Y1(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT)
            Dim B As Form1.B
            B = Form1.PARAMETER_L_X2Y2(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).NORMALA_RIGHT)
            Form1.ZNACKA_BODU(0).BOD = A
            Form1.ZNACKA_BODU(0).KOMENTAR = "X1Y1"
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.ZNACKA_BODU(1).BOD = B
            Form1.ZNACKA_BODU(1).KOMENTAR = "X2Y2"
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Form_operacie_s_profilom_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed fires after FormClosing, so ZRUS_OPERACIE_S_PROFILOM has already run when
        ' ZRUS_VSETKY_INSTRUKCIE is called.
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Both selections are needed because both indices are used to reach the object.
        If ListBox1.SelectedIndex = -1 Or ListBox2.SelectedIndex = -1 Then Exit Sub

        ' A line object is shown through RETAZEC_PRIAMKY of its L field, and an arc object through
        ' RETAZEC_KRUZNICE of its K field. If both flags are set, both messages appear one after
        ' the other.
        If Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).JE_L = True Then
            MsgBox(Form1.RETAZEC_PRIAMKY(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).L))
        End If

        If Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).JE_K = True Then
            MsgBox(Form1.RETAZEC_KRUZNICE(Form1.UNIVERZALNY_PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV(ListBox2.SelectedIndex).K))
        End If


    End Sub


End Class
