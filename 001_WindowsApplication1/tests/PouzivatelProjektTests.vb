''' <summary>
''' Ulohy ako ich spusta pouzivatel: projekt ulozeny panelom Ulozit sa najde v strome
''' dialogu Otvorit aj pri jeho dalsom otvoreni, zmena jazyka prelozi aj stavovy riadok a
''' rozvrhnutie kvadratury sa ulozi do priecinka KVAD a nacita z neho.
''' </summary>
Public Class PouzivatelProjektTests

    ''' <summary>
    ''' V dialogu suboru (Mono) napise meno suboru a stlaci Save alebo Open.
    ''' </summary>
    Private Shared Sub MENO_SUBORU(ByVal D As Form, ByVal MENO As String)
        ' The helper takes the first control whose type is exactly ComboBox, with no subclasses,
        ' and skips any whose text holds a "*" pattern.
        D.Controls.OfType(Of ComboBox)().First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso Not C.Text.Contains("*")).Text = MENO
        ' It matches a button captioned either Save or Open, so one helper serves both save and
        ' open dialogs.
        D.Controls.OfType(Of Button)().First(Function(C) C.Text = "Save" OrElse C.Text = "Open").PerformClick()
    End Sub

    <Fact>
    Sub Projekt_ulozeny_po_prvom_otvoreni_dialogu_je_v_strome_a_Ok_ho_otvori()
        Dim F = SPUSTENY_FORM1()
        Dim O = WindowsApplication1.My.MyProject.Forms.Form_OpenFile
        ' A GUID in the name keeps this file from clashing with other projects in the shared
        ' PROJECTS folder.
        Dim MENO As String = "Projekt_" & Guid.NewGuid().ToString("N") & ".silex"
        Dim CESTA As String = Path.Combine(Application.StartupPath, "SILEXDATA", "PROJECTS", MENO)
        ' dialog Otvorit raz otvoreny a zavrety, az potom sa projekt nakresli a ulozi
        V_MODALNOM(Sub() UDALOST(F.Panel_OPEN_FILE, "OnClick"), Sub(D) D.Close())
        F.PRIAMKA = {USECKA(0, 0, 100, 0), USECKA(100, 0, 100, 50)}
        F.KRUZNICA = {OBLUK(50, 50, 20, 0, 360)}
        Try
            V_MODALNOM(Sub() UDALOST(F.Panel_SAVE_FILE, "OnClick"), Sub(D) MENO_SUBORU(D, MENO))
            Assert.True(File.Exists(CESTA))
            ' The drawing is cleared so that the counts asserted after reopening can only come
            ' from the saved file.
            F.NOVY_PROJEKT()

            V_MODALNOM(Sub() UDALOST(F.Panel_OPEN_FILE, "OnClick"),
                       Sub(D)
                           ' Single requires exactly one node with this name under the selected
                           ' folder node and throws if there is none or more than one.
                           Dim UZOL = O.TreeView1.SelectedNode.Nodes.Cast(Of TreeNode)().Single(Function(U) U.Text = MENO)
                           O.TreeView1.SelectedNode = UZOL
                           ' The labels read "text: count". The part after the last colon,
                           ' trimmed, gives 2 lines and 1 circle.
                           Assert.Equal("2", O.Label_lines.Text.Split(":"c).Last().Trim())
                           Assert.Equal("1", O.Label_circles.Text.Split(":"c).Last().Trim())
                           O.Button_accept.PerformClick()
                       End Sub)
            Assert.Equal(2, F.PRIAMKA.Length)
            Assert.Equal(50.0, F.PRIAMKA(1).Y2)
            Assert.Equal(20.0, Assert.Single(F.KRUZNICA).Polomer)
        Finally
            ' The file is deleted in Finally, so a failed assertion does not leave it in the
            ' projects folder.
            File.Delete(CESTA)
        End Try
    End Sub

    <Fact>
    Sub Zmena_jazyka_prelozi_panely_aj_stavovy_riadok_a_zapise_nastavenie()
        Dim F = SPUSTENY_FORM1()
        Dim NASTAVENIE As String = Path.Combine(Application.StartupPath, "SILEXDATA", "FRMSETTING", "frm_lang")
        ' ZMEN opens the language dialog and selects the row at the code's index in
        ' SKRATKY_JAZYKOV. An unknown code would give index -1.
        Dim ZMEN = Sub(JAZYK As String)
                       UDALOST(F.Panel_LANGUAGE_SETTING, "OnClick")
                       Dim J = WindowsApplication1.My.MyProject.Forms.Form_LANG
                       Assert.True(J.Visible)
                       J.ListBox1.SelectedIndex = Array.IndexOf(J.SKRATKY_JAZYKOV, JAZYK)
                       J.Button_OK.PerformClick()
                   End Sub
        Try
            ZMEN("EN")
            Assert.Equal("File:", F.GroupBox_subor.Text)
            Assert.StartsWith("Points[0]", F.Stavovy_riadok.Text)
            Assert.StartsWith("<EN>", File.ReadAllText(NASTAVENIE))
        Finally
            ' Slovak is restored in Finally, so a failure in English leaves neither the form nor
            ' the frm_lang setting in English for other tests.
            ZMEN("SK")
        End Try
        Assert.Equal("Súbor:", F.GroupBox_subor.Text)
        Assert.StartsWith("Body[0]", F.Stavovy_riadok.Text)
        Assert.StartsWith("<SK>", File.ReadAllText(NASTAVENIE))
    End Sub

    <Fact>
    Sub Rozvrhnutie_kvadratury_sa_ulozi_do_KVAD_a_nacita_rovnake()
        Dim F = SPUSTENY_FORM1()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KVADRATURA
        Dim MENO As String = "Kvad_" & Guid.NewGuid().ToString("N") & ".slxkvad"
        Dim CESTA As String = Path.Combine(Application.StartupPath, "SILEXDATA", "KVAD", MENO)
        UDALOST(F.Panel_KVADRATURA, "OnClick")
        UDALOST(D.Panel_nove_rozvrhnutie, "OnClick")
        D.ComboBox_typ_objektu.SelectedIndex = 0
        D.TextBox_nazov.Text = "PLECH"
        D.NumericUpDown_x.Value = 200
        D.NumericUpDown_y.Value = 100
        D.NumericUpDown_mnozstvo.Value = 2
        D.Button_pridat.PerformClick()
        ' rovnake meno znova: cislovane mena PLECH1, PLECH2 uz existuju, nic sa neprida
        Assert.Equal({"Tento názov polotovaru už existuje!"}, SPRAVY(Sub() D.Button_pridat.PerformClick()))
        ' The rejected second add leaves the two stock entries unchanged.
        Assert.Equal(2, F.FORMULAR_KVADRATURA_POLOTOVAR.Length)
        D.ComboBox_typ_objektu.SelectedIndex = 1
        D.TextBox_nazov.Text = "DIEL"
        D.NumericUpDown_x.Value = 90
        D.NumericUpDown_y.Value = 40
        D.NumericUpDown_mnozstvo.Value = 7
        D.Button_pridat.PerformClick()
        D.Button_ok.PerformClick()
        Dim VYSTUP = F.FORMULAR_KVADRATURA_VYSTUP.Select(Function(U) U.PolotovarID & ":" & U.U.ToString()).ToArray()
        Assert.Equal(7, VYSTUP.Length)
        Try
            V_MODALNOM(Sub() UDALOST(D.Panel_ulozit_rozvrhnutie, "OnClick"), Sub(X) MENO_SUBORU(X, MENO))
            Assert.True(File.Exists(CESTA))
            ' A new layout empties the output, so the later equality must come from the loaded
            ' file.
            UDALOST(D.Panel_nove_rozvrhnutie, "OnClick")
            Assert.Empty(F.FORMULAR_KVADRATURA_VYSTUP)

            ' nacitanie neukaze ziadnu spravu; kazdy polotovar je jeden kus
            Assert.Empty(SPRAVY(Sub() V_MODALNOM(Sub() UDALOST(D.Panel_nacitat_rozvrhnutie, "OnClick"), Sub(X) MENO_SUBORU(X, MENO))))
            Assert.Equal({"PLECH1", "PLECH2"}, F.FORMULAR_KVADRATURA_POLOTOVAR.Select(Function(U) U.Nazov).ToArray())
            Assert.Equal({1, 1}, F.FORMULAR_KVADRATURA_POLOTOVAR.Select(Function(U) U.Mnozstvo).ToArray())
            Assert.Equal(7, Assert.Single(F.FORMULAR_KVADRATURA_DIEL).Mnozstvo)
            Assert.Equal(2, D.ListBox_polotovary.Items.Count)
            Assert.Equal(VYSTUP, F.FORMULAR_KVADRATURA_VYSTUP.Select(Function(U) U.PolotovarID & ":" & U.U.ToString()).ToArray())
        Finally
            ' The file is deleted and the dialog closed even when an assertion fails.
            File.Delete(CESTA)
            D.Close()
        End Try
    End Sub

End Class
