' A dialog that turns typed text into drawing geometry, keeping its state in shared Form1 fields
' (VKLADANIE_TEXTU_*) rather than on the form. The text, the font, the anchor point or a chosen
' profile, and the minimum length all feed AKTUALIZUJ_NAHLAD, which calls Form1.PROCEDURA_PISMO to
' fill VKLADANIE_TEXTU_VYSTUP and then redraws. OK turns that output into lines and arcs,
' profiles, or both, appends them to the drawing, records history and closes. Closing by any route
' clears all instructions in FormClosed, so the history step must come before Close.
Partial Public Class Form_geometria_z_textu

    Public Sub New()
        InitializeComponent()
        ' Button_ok_Click has no Handles clause, so this AddHandler is its only wiring. Adding a
        ' Handles clause as well would run the insert twice.
        AddHandler Button_ok.Click, AddressOf Button_ok_Click
    End Sub

    Private Sub Form_geometria_z_textu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    Private Sub button_font_type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_font_type.Click
        Dim RETVAL As DialogResult
        RETVAL = FontDialog1.ShowDialog

        ' Any result other than Cancel stores the font in Form1. The next Load therefore shows its
        ' name, and the preview is rebuilt with it.
        If RETVAL <> Windows.Forms.DialogResult.Cancel Then
            Me.button_font_type.Text = FontDialog1.Font.Name
            Form1.VKLADANIE_TEXTU_FONT = FontDialog1.Font
            Call AKTUALIZUJ_NAHLAD()

        End If

    End Sub

    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Ok vlozi nahlad (VKLADANIE_TEXTU_VYSTUP) do vykresu podla volieb: "na vystupe geometriu" ako
    ''' usecky a obluky s nazvom geometrie a stylom referencnej ciary, "na vystupe profil" ako
    ''' profily (kazdy obrys cez ROZBIT_GRUPU_PROFILOV_AK_MA_UZLY) s nazvom profilu. Zatvorenie
    ''' formulara potom zrusi instrukciu a prekresli.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' These lists gather the pieces of every outline in VKLADANIE_TEXTU_VYSTUP, so the output
        ' is appended in one batch per kind.
        Dim USECKY As New List(Of Form1.USECKA)
        Dim OBLUKY As New List(Of Form1.KRUH)
        Dim PROFILY As New List(Of Form1.UNIVERZALNY_PROFIL_STR)

        For I = 0 To Form1.VKLADANIE_TEXTU_VYSTUP.Length - 1
            Dim OBRYS As Form1.VYSTUP_TP = Nothing
            ' Lines and arcs come from the same O_P profile of outline I.
            OBRYS.USECKY = Form1.EXTRAHUJ_USECKY_Z_PROFULU(Form1.VKLADANIE_TEXTU_VYSTUP(I).O_P)
            OBRYS.OBLUKY = Form1.EXTRAHUJ_KRUZNICE_Z_PROFULU(Form1.VKLADANIE_TEXTU_VYSTUP(I).O_P)
            ' geometria aj profil maju styl referencnej ciary
            For J = 0 To OBRYS.USECKY.Length - 1
                ' The reference line style is applied before the pieces are collected and before
                ' any profile is built. Both output kinds therefore carry it.
                OBRYS.USECKY(J).FARBA = Form1.REFERENCNA_CIARA.FARBA
                OBRYS.USECKY(J).Hrubka_Ciary = Form1.REFERENCNA_CIARA.HRUBKA
                OBRYS.USECKY(J).Typ_Ciary = Form1.REFERENCNA_CIARA.STYL
            Next
            For J = 0 To OBRYS.OBLUKY.Length - 1
                OBRYS.OBLUKY(J).farba_ciary = Form1.REFERENCNA_CIARA.FARBA
                OBRYS.OBLUKY(J).hrubka_ciary = Form1.REFERENCNA_CIARA.HRUBKA
                OBRYS.OBLUKY(J).typ_ciary = Form1.REFERENCNA_CIARA.STYL
            Next
            USECKY.AddRange(OBRYS.USECKY)
            OBLUKY.AddRange(OBRYS.OBLUKY)
            If CheckBox_na_vystupe_iba_profil.Checked = True Then
                ' Each outline is split on its own, so one outline's nodes never join another's.
                PROFILY.AddRange(Form1.ROZBIT_GRUPU_PROFILOV_AK_MA_UZLY(OBRYS))
            End If
        Next

        ' The two checkboxes are independent. Both can be on, and if neither is on nothing is
        ' appended, yet history is still recorded and the form closes.
        If CheckBox_na_vystupe_iba_geometriu.Checked = True Then
            Dim NOVE_USECKY() As Form1.USECKA = USECKY.ToArray
            Dim NOVE_OBLUKY() As Form1.KRUH = OBLUKY.ToArray
            For I = 0 To NOVE_USECKY.Length - 1
                NOVE_USECKY(I).Nazov = TextBox_nazov_geometrie.Text
            Next
            For I = 0 To NOVE_OBLUKY.Length - 1
                NOVE_OBLUKY(I).nazov = TextBox_nazov_geometrie.Text
            Next
            ' Both arrays get the same name from TextBox_nazov_geometrie before being appended.
            Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(NOVE_USECKY)
            Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(NOVE_OBLUKY)
        End If

        If CheckBox_na_vystupe_iba_profil.Checked = True Then
            Form1.PRIPOJ_UNIVERZALNE_PROFILY(PROFILY.ToArray, TextBox_nazov_profilu.Text)
        End If

        ' Historia pred zatvorenim, ktore zrusi instrukcie (ako v Form_ekvidistanta).
        Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_GEOMETRIA_Z_TEXTU)
        ' Close raises FormClosed, which clears the instructions.
        Me.Close()
    End Sub

    Private Sub FontDialog1_Apply(ByVal sender As Object, ByVal e As System.EventArgs)



    End Sub

    Private Sub Form_geometria_z_textu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

    End Sub

    Private Sub Form_geometria_z_textu_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the font kept in Form1, so a font picked earlier is shown again.
        Me.button_font_type.Text = Form1.VKLADANIE_TEXTU_FONT.Name

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_vkladany_text.TextChanged
        ' Posledny napisany text sa vrati pri dalsom spusteni (ZAVED_INSTRUKCIU_VKLADANIE_TEXTU).
        Form1.VKLADANIE_TEXTU_TEXT = TextBox_vkladany_text.Text
    End Sub

    Private Sub Form_geometria_z_textu_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on OK, on Zrusit and on closing the window, so every exit clears the
        ' instructions.
        Call Form1.ZRUS_VSETKY_INSTRUKCIE()

    End Sub

    ''' <summary>
    ''' Rebuilds the preview from the shared fields. The mode depends on CheckBox_na_profil: profile
    ''' mode needs a defined profile, and point mode needs a defined point. The text counts only
    ''' when it is non-empty.
    ''' </summary>
    Public Sub AKTUALIZUJ_NAHLAD()

        ' Aktutalizuj náhľad textu

        Dim BOD As PointF
        BOD.X = Form1.VKLADANIE_TEXTU_BOD.X
        BOD.Y = Form1.VKLADANIE_TEXTU_BOD.Y


        ' Kontrola či bol definovany profil Ak CHECKBOX_NA_VYSTUP_NA_PROFIL CHACKNUTY


        Dim SPLINE_PATH_OK As Boolean = False  ' Ak bude TRUE - spline sa podarilo data OK a je možne zobraziť na obrazovku
        If CheckBox_na_profil.Checked = True And Form1.VKLADANIE_TEXTU_PROFIL_DEFINOVANY = True Then
            SPLINE_PATH_OK = True
        End If

        Dim BOD_OK As Boolean = False
        If CheckBox_na_profil.Checked = False And Form1.VKLADANIE_TEXTU_BOD_DEFINOVANY = True Then
            BOD_OK = True
        End If

        Dim TEXT_OK As Boolean = False
        ' Length - 1 = -1 holds only for an empty string.
        If TextBox_vkladany_text.Text.Length - 1 = -1 Then
        Else
            TEXT_OK = True
        End If

        If SPLINE_PATH_OK = True And TEXT_OK = True Then

            ' VYTVOR SPLINE NA PROFILE

            Dim PROFIL_L As Double

            ' The profile length is the limit the text width is checked against.
            PROFIL_L = Form1.DLZKA_PROFILU(Form1.VKLADANIE_TEXTU_PROFIL)

            Dim TextPath As New Drawing2D.GraphicsPath
            TextPath.FillMode = Drawing2D.FillMode.Alternate
            Dim Font1 As Font = Form1.VKLADANIE_TEXTU_FONT
            Dim BODzaciatku As PointF
            BODzaciatku.X = 0
            BODzaciatku.Y = 0
            Using FontFamily1 As New System.Drawing.FontFamily(Font1.FontFamily.Name)
                ' The text is laid out from origin 0,0 at the font size. A point's X is then its
                ' distance from the start of the text.
                TextPath.AddString(TextBox_vkladany_text.Text, FontFamily1, Font1.Style, Font1.Size, BODzaciatku, StringFormat.GenericDefault)
            End Using


            'LEN BODY PRE SKORAVANIE

            Dim VACIE_BODY(TextPath.PointCount - 1) As Form1.B

            For T = 0 To TextPath.PointCount - 1 Step 1
                VACIE_BODY(T).X = TextPath.PathPoints(T).X
                VACIE_BODY(T).Y = TextPath.PathPoints(T).Y
            Next
            TextPath.Dispose()


            ' ZORADZ VACIE_BODY PODLA X

            Array.Sort(VACIE_BODY, Function(AA As Form1.B, BB As Form1.B) BB.X.CompareTo(AA.X))


            ' TEXT JE PRILIS DLHY -> UPOZORNI UZIVATELA

            If VACIE_BODY.Length > 0 AndAlso PROFIL_L < VACIE_BODY(0).X Then


                MsgBox(Form1.PREKLAD_GEOMETRIA_Z_TEXTU_MSG_TEXT_JE_DLZSI_AKO_PROFIL)

                ' Leaving here keeps the previous VKLADANIE_TEXTU_VYSTUP and preview unchanged.
                Exit Sub

            End If

        End If


        ' AKTUALIZUJ NAHLAD

        If BOD_OK = True Or TEXT_OK = True And SPLINE_PATH_OK = True Then

            ' The flag is False while the output is replaced and set True only once
            ' PROCEDURA_PISMO has returned.
            Form1.VKLADANIE_TEXTU_NAHLAD_HOTOVO = False
            ' The point is passed in both modes, and the minimum length comes from the
            ' NumericUpDown as Double.
            Form1.VKLADANIE_TEXTU_VYSTUP = Form1.PROCEDURA_PISMO(Form1.VKLADANIE_TEXTU_FONT, Me.TextBox_vkladany_text.Text, BOD, CDbl(NumericUpDown_min_c_dlzka.Value))

            Form1.VKLADANIE_TEXTU_NAHLAD_HOTOVO = True
            Form1.KRESLIC()
        Else

        End If

    End Sub

    Private Sub FontDialog1_Apply_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontDialog1.Apply

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_aktualizuj_nahlad.Click
        ' The flag records empty text before the preview runs.
        If Me.TextBox_vkladany_text.Text.Length - 1 = -1 Then
            Form1.VKLADANIE_TEXTU_ZIADEN_TEXT = True
        Else
            Form1.VKLADANIE_TEXTU_ZIADEN_TEXT = False

        End If


        Call AKTUALIZUJ_NAHLAD()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_na_profil.CheckedChanged


        If CheckBox_na_profil.Checked = True Then

            Me.ComboBox_profil.Enabled = True
            ' The list is refilled in UNIVERZALNY_PROFIL order on every check.
            ' ComboBox_profil_SelectedIndexChanged uses the selected index directly into that
            ' array.
            Me.ComboBox_profil.Items.Clear()

            For C = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1 Step 1
                Me.ComboBox_profil.Items.Add(Form1.UNIVERZALNY_PROFIL(C).NAZOV)

            Next
            Me.ComboBox_strana.Enabled = True
            Call AKTUALIZUJ_NAHLAD()

        ElseIf CheckBox_na_profil.Checked = False Then
            Me.ComboBox_profil.Items.Clear()
            Me.ComboBox_profil.SelectedIndex = -1
            Me.ComboBox_profil.Enabled = False
            Form1.VKLADANIE_TEXTU_PROFIL_DEFINOVANY = False
            Me.ComboBox_strana.Enabled = False
            ' Resetting the side to index 0 can raise its SelectedIndexChanged, which refreshes
            ' the preview again.
            Me.ComboBox_strana.SelectedIndex = 0
            Call AKTUALIZUJ_NAHLAD()
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_spline_typ.SelectedIndexChanged

        ' Only indices 0 to 2 change the sample image. Any other index keeps the current one.
        If ComboBox_spline_typ.SelectedIndex = 0 Then

            Panel1.BackgroundImage = Form1.SPLINE_TYPE_A
        End If

        If ComboBox_spline_typ.SelectedIndex = 1 Then

            Panel1.BackgroundImage = Form1.SPLINE_TYPE_B
        End If
        If ComboBox_spline_typ.SelectedIndex = 2 Then

            Panel1.BackgroundImage = Form1.SPLINE_TYPE_C
        End If

        Call AKTUALIZUJ_NAHLAD()


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_vyber_bod.Click
        ' RESETUJ bod a profil ##########################################
        Me.CheckBox_na_profil.Checked = False
        Form1.VKLADANIE_TEXTU_BOD_DEFINOVANY = False
        Form1.VKLADANIE_TEXTU_BOD = Nothing
        Form1.VKLADANIE_TEXTU_PROFIL_DEFINOVANY = False
        Form1.VKLADANIE_TEXTU_PROFIL = Nothing



        ' The labels show the point as it stands after the reset.
        Me.Label_bod_x.Text = Form1.VKLADANIE_TEXTU_BOD.X.ToString
        Me.Label_bod_y.Text = Form1.VKLADANIE_TEXTU_BOD.Y.ToString

        Form1.KRESLIC()

    End Sub

    Private Sub ComboBox_profil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_profil.SelectedIndexChanged

        ' The index maps straight into UNIVERZALNY_PROFIL because the items were added in that
        ' order.
        Form1.VKLADANIE_TEXTU_PROFIL = Form1.UNIVERZALNY_PROFIL(Me.ComboBox_profil.SelectedIndex)

        Form1.VKLADANIE_TEXTU_PROFIL_DEFINOVANY = True

        ' Point and profile exclude each other, so choosing a profile drops the point.
        Form1.VKLADANIE_TEXTU_BOD_DEFINOVANY = False
        Form1.VKLADANIE_TEXTU_BOD = Nothing
        Me.Label_bod_x.Text = "Nothing"
        Me.Label_bod_y.Text = "Nothing"

        Call AKTUALIZUJ_NAHLAD()
    End Sub

    Private Sub CheckBox_extrahovat_iba_vrcholy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ComboBox_strana_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_strana.SelectedIndexChanged
        ' A change of side refreshes the preview.
        Call AKTUALIZUJ_NAHLAD()

    End Sub

    Private Sub NumericUpDown_min_c_dlzka_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_min_c_dlzka.KeyPress
        ' Keys go through Form1's shared numeric input handling.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)


    End Sub

    Private Sub NumericUpDown_min_c_dlzka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_min_c_dlzka.ValueChanged
        ' Changing the minimum length rebuilds the preview, because the length is passed to
        ' PROCEDURA_PISMO.
        Call AKTUALIZUJ_NAHLAD()
    End Sub

    Private Sub TextBox_nazov_geometrie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_geometrie.KeyPress
        ' Name boxes use Form1's shared textbox key handling, as TextBox_nazov_profilu does.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)

    End Sub


    Private Sub TextBox_nazov_profilu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_profilu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)


    End Sub
End Class
