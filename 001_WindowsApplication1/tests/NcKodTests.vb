''' <summary>
''' Kroky postupu sa upravuju dvojklikom a postup sa preklada do NC kodu FANUC alebo
''' HEIDENHAIN. Postup ide cestou programu: nastroj v postupe, operacia z dialogu (profil stvorca 40x40
''' z Form_LIST_PROFILOV, diery do bufra dialogu), nulovy bod v (10, 20).
''' </summary>
Public Class NcKodTests

    ''' <summary>
    ''' xUnit creates a new instance of the class for every test, so this field, P, V and the
    ''' constructor run again before each test. F is whatever SPUSTENY_FORM1 returns, and every
    ''' helper below reads the step list F.POSTUP through it.
    ''' </summary>
    Private ReadOnly F As Form1 = SPUSTENY_FORM1()
    ''' <summary>
    ''' P and V are the My.Forms default instances, the same objects the program's own code reaches,
    ''' so clicks made here act on the windows the tested code reads.
    ''' </summary>
    Private ReadOnly P As Form_POSTUP = WindowsApplication1.My.MyProject.Forms.Form_POSTUP
    Private ReadOnly V As Form_vyber_postup_pre_nc_kod = WindowsApplication1.My.MyProject.Forms.Form_vyber_postup_pre_nc_kod

    Sub New()
        ' Replaces the whole profile array with one square, so index 0 passed to VYBER_PROFIL
        ' always means STVOREC with corners (0,0) and (40,40).
        F.UNIVERZALNY_PROFIL = {PROFIL_Z_BODOV("STVOREC", True, 0, 0, 40, 0, 40, 40, 0, 40)}
    End Sub

    ''' <summary>
    ''' Postup s nulovym bodom (10, 20) a nastrojom z dialogu D (T3, priemer 10, vreteno vpravo,
    ''' voda), zvolenym klikom na jeho panel.
    ''' </summary>
    Private Sub POSTUP_S_NASTROJOM(ByVal PANEL_NASTROJA As Control, ByVal D As Form)
        ' XY subtracts this zero point (10, 20), and every coordinate in the generated programs is
        ' shifted by it.
        NOVY_POSTUP(10, 20)
        UDALOST(PANEL_NASTROJA, "OnDoubleClick")
        ' Controls.Find with True also searches nested containers. The lambda returns Object, so
        ' the lines below can set Text, Value or SelectedIndex by late binding on any control
        ' type. A wrong name throws at the (0) index.
        Dim PRVOK = Function(MENO As String) As Object
                        Return D.Controls.Find(MENO, True)(0)
                    End Function
        PRVOK("TextBox_popis").Text = "NASTROJ"
        ' Position 3 becomes T3 and TOOL DEF 3 in the programs, and diameter 10 becomes R5.000 in
        ' the HEIDENHAIN tool definition.
        PRVOK("NumericUpDown_POZICIA").Value = 3
        PRVOK("NumericUpDown_PRIEMER").Value = 10
        ' Coolant index 1 is what later yields M08; the HEIDENHAIN test sets index 0 to get a
        ' program without coolant.
        PRVOK("ComboBox_OTACANIE_VRETENA").SelectedIndex = 0
        PRVOK("ComboBox_CHLADENIE").SelectedIndex = 1
        ' SPRAVY must return nothing for the OK click; any entry fails the setup before an
        ' operation is added.
        Assert.Empty(SPRAVY(Sub() PRVOK("Button_ok").PerformClick()))
        ' The single click after saving is what selects this tool for the operation added next.
        UDALOST(PANEL_NASTROJA, "OnClick")
    End Sub

    ''' <summary>
    ''' Frezou profilovanie stvorca s korekciou zvonka (strana B), plynuly nabeh a vybeh, zabery
    ''' po 3 mm do -6.
    ''' </summary>
    Private Function POSTUP_S_KONTUROU() As Form1.FREZOVACIE_OPERACIE
        ' Step 0 of the procedure is this tool, so the profiling step saved below lands at index
        ' 1.
        POSTUP_S_NASTROJOM(P.Panel_nastroj_freza, WindowsApplication1.My.MyProject.Forms.Form_NASTROJ_FR_VAL)
        UDALOST(P.Panel_OPERACIE2, "OnDoubleClick")
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_OPERACIE_PROFILOVAT
        VYBER_PROFIL(D.Button_pridaj_profil, 0)
        D.CheckBox_s_korekciou.Checked = True
        D.RadioButton_strana_B.Checked = True
        ' Register 3 is what appears as D3 in the FANUC compensation line.
        D.NumericUpDown_register_korekcie.Value = 3
        D.NumericUpDown_start_hlbka.Value = 0
        D.NumericUpDown_cielova_hlbka.Value = -6
        ' From 0 to -6 at 3 mm a pass gives two passes, at Z-3 and Z-6, which is why the NC tests
        ' expect two approach and two exit lines.
        D.NumericUpDown_ubytok_na_zaber.Value = 3
        D.Button_OK.PerformClick()
        ' Returns the step as stored by OK, not the dialog values, so callers check what the
        ' procedure keeps.
        Return F.POSTUP(0).OPERACIE_FREZA(1)
    End Function

    Private Shared Function RIADKY(ByVal PROGRAM As String) As String()
        ' StringSplitOptions.None keeps empty pieces, so a blank line or a trailing newline in a
        ' program becomes an element and fails the per-line numbering checks.
        Return PROGRAM.Split({Environment.NewLine}, StringSplitOptions.None)
    End Function

    ''' <summary>
    ''' Bod drahy v suradniciach nuloveho bodu (10, 20), ako ho pise NC kod.
    ''' </summary>
    Private Function XY(ByVal B As Form1.B) As String
        ' Example: the square corner (40, 40) becomes "X" & F.CISLO(30) & " Y" & F.CISLO(20), the
        ' " X30.000 Y20.000" the FANUC test looks for.
        Return "X" & F.CISLO(B.X - 10) & " Y" & F.CISLO(B.Y - 20)
    End Function

    <Fact>
    Sub Dvojklik_na_krok_otvori_jeho_dialog_s_hodnotami_a_OK_ho_prepise_na_mieste()
        POSTUP_S_KONTUROU()

        ' Index 0 of the list is the tool step and index 1 the profiling step.
        P.ListBox_POSTUP.SelectedIndex = 1
        UDALOST(P.ListBox_POSTUP, "OnDoubleClick")
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_OPERACIE_PROFILOVAT
        Assert.True(D.Visible)
        ' This flag is set when the dialog is opened from an existing step; the length check after
        ' OK shows the step is replaced, not appended.
        Assert.True(F.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA)
        Assert.Equal(-6D, D.NumericUpDown_cielova_hlbka.Value)
        Assert.Equal(3D, D.NumericUpDown_register_korekcie.Value)
        Assert.True(D.CheckBox_s_korekciou.Checked)
        Assert.True(D.RadioButton_strana_B.Checked)
        Assert.Equal({"STVOREC"}, D.ListBox_profilovanie_profily.Items.Cast(Of String)().ToArray())
        D.NumericUpDown_cielova_hlbka.Value = -9
        D.Button_OK.PerformClick()

        Assert.Equal(2, F.POSTUP(0).OPERACIE_FREZA.Length)
        Dim KROK = F.POSTUP(0).OPERACIE_FREZA(1)
        ' PLAVAJUCE_CISLO(2) of a profiling step holds its target depth.
        Assert.Equal(-9.0, KROK.PLAVAJUCE_CISLO(2))
        Assert.Equal({"STVOREC"}, KROK.TVORIACE_PROFILY)
        ' With start 0 and 3 mm per pass kept, depth -9 recomputes the path into three passes: -3,
        ' -6 and -9.
        Assert.Equal({-3.0, -6.0, -9.0}, KROK.PROFILY(0).VYSKY_Z.Select(Function(Z) Z.CIEL_Z).ToArray())

        P.ListBox_POSTUP.SelectedIndex = 0
        UDALOST(P.ListBox_POSTUP, "OnDoubleClick")
        Dim N = WindowsApplication1.My.MyProject.Forms.Form_NASTROJ_FR_VAL
        Assert.Equal("NASTROJ", N.TextBox_popis.Text)
        Assert.Equal(10D, N.NumericUpDown_PRIEMER.Value)
        Assert.Equal(1, N.ComboBox_CHLADENIE.SelectedIndex)
        N.NumericUpDown_PRIEMER.Value = 12
        N.Button_ok.PerformClick()

        Assert.Equal(2, F.POSTUP(0).OPERACIE_FREZA.Length)
        ' Editing the tool stores the new diameter in PLAVAJUCE_CISLO(0) and keeps operation codes
        ' 2 (tool) and 21 (profiling) in their order.
        Assert.Equal(12.0, F.POSTUP(0).OPERACIE_FREZA(0).PLAVAJUCE_CISLO(0))
        Assert.Equal(2, F.POSTUP(0).OPERACIE_FREZA(0).OPERACIA)
        Assert.Equal(21, F.POSTUP(0).OPERACIE_FREZA(1).OPERACIA)
    End Sub

    <Fact>
    Sub NC_Kod_Ok_ulozi_volby_a_ukaze_zafarbeny_program_v_editore()
        ' OK in the NC code dialog rewrites this file, so its text is kept here and written back
        ' in Finally whatever the asserts do.
        Dim NASTAVENIA As String = Path.Combine(Application.StartupPath, "SILEXDATA", "FRMSETTING", "frm_cnc_output")
        Dim POVODNE As String = File.ReadAllText(NASTAVENIA)
        POSTUP_S_KONTUROU()
        Try
            F.ZAVED_INSTRUKCIU_CNC_KOD()
            Assert.True(V.Visible)
            V.RadioButton_HEIDENHAIN.Checked = True
            V.CheckBox_zvyrazni_syntax.Checked = True
            V.Button_OK.PerformClick()

            Dim E = WindowsApplication1.My.MyProject.Forms.Form_EDITOR
            Assert.True(E.Visible)
            ' RichTextBox stores line breaks as a bare LF, so they are turned back into
            ' Environment.NewLine before comparing with the generated HEIDENHAIN program.
            Assert.Equal(V.NC_KOD_POSTUPU(0, False), E.RichTextBox1.Text.Replace(vbLf, Environment.NewLine))
            Assert.StartsWith("0 BEGIN PGM POSTUP1 MM", E.RichTextBox1.Text)
            ' HEIDENHAIN farby: cislo bloku, L a suradnica
            Dim RIADOK = E.RichTextBox1.GetFirstCharIndexFromLine(Array.FindIndex(E.RichTextBox1.Lines, Function(X) X.Contains(" L X")))
            E.RichTextBox1.Select(RIADOK, 1)
            Assert.Equal(Color.SteelBlue.ToArgb(), E.RichTextBox1.SelectionColor.ToArgb())
            ' IndexOf from that line start plus 1 skips the space and selects the letter L itself.
            E.RichTextBox1.Select(E.RichTextBox1.Text.IndexOf(" L X", RIADOK) + 1, 1)
            Assert.Equal(Color.Red.ToArgb(), E.RichTextBox1.SelectionColor.ToArgb())
            ' The file holds three flags in a fixed order: false because HEIDENHAIN, not FANUC,
            ' was chosen, true for syntax colour and false for the simulator.
            Assert.Equal("<false> - fanuc or heidenhein ;" & Environment.NewLine & "<true> - syntax color ;" & Environment.NewLine & "<false> - open simulator ;" & Environment.NewLine, File.ReadAllText(NASTAVENIA))
            Assert.False(WindowsApplication1.My.MyProject.Forms.Form_POCITADLO_RIADKOV.Visible)
            ' V is disposed after a successful OK, and the field still points to that disposed
            ' form.
            Assert.True(V.IsDisposed)
            E.Close()
        Finally
            ' This runs even on failure, so other tests and later program starts read the original
            ' options.
            File.WriteAllText(NASTAVENIA, POVODNE)
        End Try
    End Sub

    <Fact>
    Sub Postup_bez_krokov_nevytvori_program()
        POSTUP_S_NASTROJOM(P.Panel_nastroj_freza, WindowsApplication1.My.MyProject.Forms.Form_NASTROJ_FR_VAL)
        ' jediny krok postupu (nastroj) zmazany v okne postupu
        P.ListBox_POSTUP.SelectedIndex = 0
        ' Deleting the only step leaves the procedure with no steps at all.
        P.Button_delete_item.PerformClick()
        Assert.Empty(F.POSTUP(0).OPERACIE_FREZA)
        F.ZAVED_INSTRUKCIU_CNC_KOD()
        ' OK on an empty procedure gives exactly one message, opens no editor and leaves V open.
        Assert.Single(SPRAVY(Sub() V.Button_OK.PerformClick()))
        Assert.False(WindowsApplication1.My.MyProject.Forms.Form_EDITOR.Visible)
        Assert.True(V.Visible)
        ' Closes the dialog that the refused OK left open.
        V.Close()
    End Sub

    <Fact>
    Sub FANUC_kontura_ma_vymenu_nastroja_nabeh_s_korekciou_drahu_v_nulovom_bode_a_koniec()
        Dim KROK = POSTUP_S_KONTUROU()
        Dim PROGRAM As String = V.NC_KOD_POSTUPU(0, True)
        Dim R = RIADKY(PROGRAM)

        ' The header is the % line, then the program number with its name, then block 1 with G90
        ' and G54.
        Assert.Equal({"%", "O0001 (POSTUP1)", "N0001 G90 G54"}, R.Take(3).ToArray())
        ' bloky cislovane po jednom, bez medzier
        For I = 2 To R.Length - 2
            ' Example: R(2) must start with "N0001 " and R(3) with "N0002 "; the closing "%" is
            ' outside the loop.
            Assert.StartsWith("N" & (I - 1).ToString("0000") & " ", R(I))
        Next
        Assert.Contains("N0003 T3 M06", R)
        ' The spindle speed is the integer CELE_CISLO(0) of the stored step, with M03 for spindle
        ' index 0.
        Assert.Contains("N0004 S" & KROK.CELE_CISLO(0) & " M03", R)
        Assert.Contains("N0007 M08", R)
        ' nabeh s korekciou a jej zrusenie na vybehu, v kazdom zabere
        Assert.Equal(2, R.Count(Function(X) X.Contains(" G01 G41 D3 ")))
        Assert.Equal(2, R.Count(Function(X) X.Contains(" G40 ")))
        Assert.True(R.Any(Function(X) X.Contains(" G02 ") Or X.Contains(" G03 ")))
        ' prvky drahy v suradniciach nuloveho bodu, v hlbkach zaberov
        Dim DRAHA = Assert.Single(KROK.PROFILY)
        For Each O In DRAHA.POLE_OBJEKTOV
            ' Each path element's end point must occur at both pass depths.
            Assert.Contains(" " & XY(O.END_P) & " Z-3.000", PROGRAM)
            Assert.Contains(" " & XY(O.END_P) & " Z-6.000", PROGRAM)
        Next
        ' This is the corner (40, 40) in zero-point coordinates at the first pass depth; with
        ' compensation the path runs on the profile itself.
        Assert.Contains(" X30.000 Y20.000 Z-3.000", PROGRAM)
        ' Each line is cut after its first space to drop the block number. "%" has no space, so
        ' IndexOf gives -1 and Substring(0) keeps it whole.
        Assert.Equal({"M05", "M09", "M30", "%"}, R.Skip(R.Length - 4).Select(Function(X) X.Substring(X.IndexOf(" ") + 1)).ToArray())

        ' oblúk nad 180 stupnov s I J a s korekciou ma hlbku v slove Z
        Dim N = WindowsApplication1.My.MyProject.Forms.Form_NASTAVENIA
        N.RadioButton_vacsi_ako_180_ij.Checked = True
        Try
            ' With start (10, 0), the expected I-10.000 J0.000 places the centre at (0, 0), 10 mm
            ' from both start (10, 0) and end (0, -10).
            Dim OBLUK_270 As New Form1.OBJEKTY_PROFILU With {.JE_K = True, .K = OBLUK(0, 0, 10, 0, 270), .START_P = BOD(10, 0), .END_P = BOD(0, -10)}
            Dim NUL_BOD As New Form1.POCIATOK_FREZOVANIA With {.SMER = BOD(1, 0)}
            Assert.Contains(" I-10.000 J0.000 Z-3.000 ", V.RIADOK_INTERPOLACIE_FANUC("1", OBLUK_270, NUL_BOD, 100, -3, True, True, 3, False))
        Finally
            N.RadioButton_vacsi_ako_180_xyr.Checked = True
            ' Both buttons are reset, so later tests again get arcs written with R.
            N.RadioButton_vacsi_ako_180_ij.Checked = False
        End Try
    End Sub

    <Fact>
    Sub Kody_z_okna_Nastavenie_idu_do_programu_aj_po_jeho_zatvoreni()
        POSTUP_S_KONTUROU()
        Dim N = WindowsApplication1.My.MyProject.Forms.Form_NASTAVENIA
        ' The texts are changed while the window is open, and the window is closed before the
        ' program is built, so the codes must outlive the window.
        N.Show()
        N.TextBox_fanuc_krekcia_polomeru_zlava.Text = "G41.1"
        N.TextBox_fanuc_vymena_nastroja.Text = "M6"
        N.Close()
        Try
            Dim PROGRAM As String = V.NC_KOD_POSTUPU(0, True)
            ' M6 replaces M06 after T3, and G41.1 replaces G41 before D3.
            Assert.Contains("N0003 T3 M6" & Environment.NewLine, PROGRAM)
            Assert.Contains(" G01 G41.1 D3 ", PROGRAM)
        Finally
            ' Restores the default codes for the tests that follow.
            N.TextBox_fanuc_krekcia_polomeru_zlava.Text = "G41"
            N.TextBox_fanuc_vymena_nastroja.Text = "M06"
        End Try
    End Sub

    <Fact>
    Sub HEIDENHAIN_kontura_ma_bloky_L_a_C_cislovane_od_nuly()
        Dim KROK = POSTUP_S_KONTUROU()
        Dim PROGRAM As String = V.NC_KOD_POSTUPU(0, False)
        Dim R = RIADKY(PROGRAM)

        ' Blocks are numbered from 0 with no gaps; a blank line would fail here because it has no
        ' number.
        For I = 0 To R.Length - 1
            Assert.StartsWith(I & " ", R(I))
        Next
        Assert.Equal("0 BEGIN PGM POSTUP1 MM", R(0))
        Assert.Equal(R.Length - 1 & " END PGM POSTUP1 MM", R(R.Length - 1))
        ' Position 3, length 0 and radius 5, which is half of the diameter 10 set in
        ' POSTUP_S_NASTROJOM.
        Assert.Equal("1 TOOL DEF 3 L0.000 R5.000", R(1))
        Assert.Equal("2 TOOL CALL 3 Z S" & KROK.CELE_CISLO(0) & " ;" & KROK.RETAZEC(0), R(2))
        ' One compensated approach per pass, and there are two passes.
        Assert.Equal(2, R.Count(Function(X) X.Contains(" L RL X") Or X.Contains(" L RR X")))
        ' oblúk je stred CC a pohyb C so smerom DR na dalsom cisle bloku
        Dim C = Array.FindIndex(R, Function(X) X.Contains(" CC X"))
        ' The C block directly follows the CC block that sets the centre; Z-3.000 shows the first
        ' arc found is in the first pass.
        Assert.Matches("^" & C + 1 & " C X-?\d+\.\d{3} Y-?\d+\.\d{3} Z-3\.000 DR[+-] F", R(C + 1))
        Dim DRAHA = Assert.Single(KROK.PROFILY)
        For Each O In DRAHA.POLE_OBJEKTOV
            ' Each path element ends at the second pass depth as a linear move with a feed.
            Assert.Contains(" L " & XY(O.END_P) & " Z-6.000 F", PROGRAM)
        Next

        ' nabeh a vybeh na priamo: funkcia L a jej korekcia pred suradnicami, posuv na konci
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_OPERACIE_PROFILOVAT
        P.ListBox_POSTUP.SelectedIndex = 1
        UDALOST(P.ListBox_POSTUP, "OnDoubleClick")
        ' Index 2 of both combos gives the straight approach and exit checked below.
        D.ComboBox_typ_nabehu.SelectedIndex = 2
        D.ComboBox_typ_vybehu.SelectedIndex = 2
        D.Button_OK.PerformClick()
        R = RIADKY(V.NC_KOD_POSTUPU(0, False))
        ' Two compensated approaches, one per pass, each ending with the feed; the Z digit allows
        ' either depth.
        Assert.Equal(2, R.Count(Function(X) Text.RegularExpressions.Regex.IsMatch(X, "^\d+ L R[LR] X-?\d+\.\d{3} Y-?\d+\.\d{3} Z-[36]\.000 F\d+\.\d{3}$")))
        ' Two exits cancel compensation with R0.
        Assert.Equal(2, R.Count(Function(X) Text.RegularExpressions.Regex.IsMatch(X, "^\d+ L R0 X-?\d+\.\d{3} Y-?\d+\.\d{3} Z-[36]\.000 F\d+\.\d{3}$")))

        ' nastroj bez chladenia: koniec programu ide hned za posledny blok, bez prazdneho riadku
        P.ListBox_POSTUP.SelectedIndex = 0
        UDALOST(P.ListBox_POSTUP, "OnDoubleClick")
        Dim N = WindowsApplication1.My.MyProject.Forms.Form_NASTROJ_FR_VAL
        N.ComboBox_CHLADENIE.SelectedIndex = 0
        N.Button_ok.PerformClick()
        R = RIADKY(V.NC_KOD_POSTUPU(0, False))
        ' The block before END has number Length - 2, so nothing, not even an empty line, lies
        ' between the last move and the end.
        Assert.StartsWith(R.Length - 2 & " ", R(R.Length - 2))
        Assert.Equal(R.Length - 1 & " END PGM POSTUP1 MM", R(R.Length - 1))
    End Sub

    <Fact>
    Sub Navrtavanie_a_degresivne_vrtanie_su_vrtacie_cykly_na_dierach_oboch_syntaxi()
        POSTUP_S_NASTROJOM(P.Panel_nastroj_vrtak, WindowsApplication1.My.MyProject.Forms.Form_NASTROJ_VRTAK)
        UDALOST(P.Panel_OPERACIE1, "OnDoubleClick")
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_OPERACIE_NAVRTAT
        ' The holes are written straight into the dialog buffer. With zero point (10, 20) they
        ' come out as X5 Y5 and X35 Y35.
        F.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B = {BOD(15, 25), BOD(45, 55)}
        ' Return to the clearance plane shows up as G98 and as the G00 Z50.000 before the cycle.
        D.RadioButton_navrat_na_prejazd.Checked = True
        D.CheckBox_casova_vydrz.Checked = False
        D.NumericUpDown_startovacia_rovina.Value = 0
        D.NumericUpDown_cielova_hlbka.Value = -5
        D.Button_ok.PerformClick()
        ' degresivne vrtanie tych istych dier: hlbka zaberu, bez casovej vydrze
        UDALOST(P.Panel_OPERACIE2, "OnDoubleClick")
        F.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B = {BOD(15, 25), BOD(45, 55)}
        ' The degressive dialog is accepted with its own values, which give the depth -10 and
        ' Q2.000 checked below.
        WindowsApplication1.My.MyProject.Forms.Form_OPERACIE_DEGRESIVNE_VRTAT.Button_ok.PerformClick()

        Dim R = RIADKY(V.NC_KOD_POSTUPU(0, True))
        Dim CYKLUS = Array.FindIndex(R, Function(X) X.Contains(" G81 "))
        Assert.EndsWith(" G00 Z50.000", R(CYKLUS - 1))
        Assert.EndsWith(" G98 G81 X5.000 Y5.000 Z-5.000 R2.000 F200.000", R(CYKLUS))
        ' The second hole repeats the cycle with only its coordinates, and G80 ends the cycle
        ' after the last hole.
        Assert.EndsWith(" X35.000 Y35.000", R(CYKLUS + 1))
        Assert.EndsWith(" G80", R(CYKLUS + 2))
        Assert.Contains(R, Function(X) X.EndsWith(" G98 G83 X5.000 Y5.000 Z-10.000 R2.000 Q2.000 F350.000"))

        Dim H = RIADKY(V.NC_KOD_POSTUPU(0, False))
        ' The cycle definition is followed by its parameters one per block, so offsets from DEF
        ' pick them out.
        Dim DEF = Array.FindIndex(H, Function(X) X.EndsWith(" CYCL DEF 200"))
        Assert.EndsWith(" Q200=2.000", H(DEF + 1))
        ' Q201 carries the same -5 depth as Z-5.000 in G81, and Q204 below the same 50 as the G00
        ' Z50.000.
        Assert.EndsWith(" Q201=-5.000", H(DEF + 2))
        Assert.Contains(" Q204=50.000", H(DEF + 7))
        ' Each hole is a rapid linear move without compensation that calls the defined cycle with
        ' M99.
        Assert.EndsWith(" L X5.000 Y5.000 R0 F MAX M99", H(DEF + 9))
        Assert.EndsWith(" L X35.000 Y35.000 R0 F MAX M99", H(DEF + 10))
        ' The last CYCL DEF 200 belongs to the degressive step; its -10 and Q202=2 match Z-10.000
        ' and Q2.000 of the FANUC G83.
        Dim DEF2 = Array.FindLastIndex(H, Function(X) X.EndsWith(" CYCL DEF 200"))
        Assert.EndsWith(" Q201=-10.000", H(DEF2 + 2))
        Assert.EndsWith(" Q202=2.000", H(DEF2 + 4))
    End Sub

    <Fact>
    Sub Simulator_otvori_editor_cnc_vedla_programu_so_suborom_programu()
        ' stavba dava editor 002 a jeho pravidla vedla programu, priecinky SILEXDATA sa spoja
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "editor_cnc.exe")))
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "SILEXDATA", "FRMSETTING_HIGHLIGHTING", "FANUC_X")))
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "SILEXDATA", "FRMSETTING", "frm_cnc_output")))

        POSTUP_S_KONTUROU()
        Dim PROGRAM As String = V.NC_KOD_POSTUPU(0, True)
        Dim EDITOR As Process = V.OTVOR_SIMULATOR(PROGRAM, "POSTUP1")
        Try
            Dim SUBOR = Path.Combine(Path.GetTempPath(), "POSTUP1.nc")
            ' The file path is passed in quotes, so a temp path with spaces stays one argument.
            Assert.Equal("""" & SUBOR & """", EDITOR.StartInfo.Arguments)
            Assert.Equal(PROGRAM, File.ReadAllText(SUBOR))
            ' Waits three seconds and requires the editor to be still running, so a start that
            ' ends at once fails the test.
            Threading.Thread.Sleep(3000)
            Assert.False(EDITOR.HasExited)
        Finally
            ' editor zavrety a jeho okno prec, kym sa tento proces znova pyta na polohu mysi
            If Not EDITOR.HasExited Then EDITOR.Kill()
            EDITOR.WaitForExit()
            Threading.Thread.Sleep(1000)
        End Try
    End Sub

End Class
