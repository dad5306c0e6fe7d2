Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Jedna uloha editora na test, cez jeho vlastne ovladace a predvolene instancie.
''' </summary>
<Collection("Editor")>
Public Class PraceTesty

    ''' <summary>
    ''' Builds mouse arguments with a click count of 1 only when a button is given. Plain moves and
    ''' wheel turns therefore carry no click; koliesko is the wheel delta, where one notch is ±120.
    ''' </summary>
    Private Shared Function Mys(x As Integer, y As Integer, Optional tlacidlo As MouseButtons = MouseButtons.None, Optional koliesko As Integer = 0) As MouseEventArgs
        Return New MouseEventArgs(tlacidlo, If(tlacidlo = MouseButtons.None, 0, 1), x, y, koliesko)
    End Function

    <Fact>
    Sub Novy_dokument_z_tlacidla()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' A two-line program is opened first so that New has text and a toolpath
                          ' to clear.
                          Editor.Otvor(f, "G0 X0 Y0 Z5", "G1 X10")
                          Editor.Udalost(f.Panel_new_file, "OnClick", EventArgs.Empty)
                          ' One empty row joins to "". The toolpath must become an empty array,
                          ' not keep the old segments.
                          Assert.Equal("", Editor.Text(f))
                          Assert.Empty(CType(Editor.Pole(f, "TOOLPATH"), editor_cnc.Line3D()))
                      End Sub)
    End Sub

    <Fact>
    Sub Otvorenie_z_tlacidla_ukaze_priebeh()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' The shared lists are cleared so the asserts below only see windows and
                          ' messages from this open.
                          Editor.VideneOkna.Clear()
                          Editor.Spravy.Clear()
                          Editor.Otvor(f, "G0 X1 Y2 Z3", "G1 X10 Y20", "G1 X0 Y0 Z50")
                          Assert.Equal("G0 X1 Y2 Z3|G1 X10 Y20|G1 X0 Y0 Z50", Editor.Text(f))
                          ' The test timer records window type names only when it ticks. This
                          ' passes only if the progress window is still open while the open pumps
                          ' messages.
                          Assert.Contains("Form_DETECT_ADRESS", Editor.VideneOkna)
                          ' The MsgBox starting "Súbor načítaný" was closed by the test timer,
                          ' which stored its text in Spravy.
                          Assert.Contains(Editor.Spravy, Function(s) s.StartsWith("Súbor načítaný"))

                          ' kratsi subor, ked je kurzor na konci posledneho riadku
                          Editor.Klaves(f, Keys.Down)
                          ' Two Down presses and End put the cursor at the end of the third, last
                          ' line. That column is past anything in the one-line file opened next.
                          Editor.Klaves(f, Keys.Down)
                          Editor.Klaves(f, Keys.End)
                          ' Opening the shorter file with the cursor beyond it must give the new
                          ' text and must not produce a message starting "Chyba".
                          Editor.Otvor(f, "G1 X7")
                          Assert.Equal("G1 X7", Editor.Text(f))
                          Assert.DoesNotContain(Editor.Spravy, Function(s) s.StartsWith("Chyba"))
                      End Sub)
    End Sub

    <Fact>
    Sub Subor_z_prikazoveho_riadku_sa_otvori_pri_starte()
        Dim cesta = Editor.Docasny("argument.nc")
        Dim chybny = Editor.Docasny("chybny.nc")
        File.WriteAllLines(cesta, {"G0 X0 Y0 Z5", "G1 X10"})
        ' In the third line the arc starts and ends at X20 Y0, so start equals end, and the radius
        ' is given by R.
        File.WriteAllLines(chybny, {"G90 G54", "G0 X20 Y0 Z5", "G2 X20 Y0 R20", "M30"})
        Editor.Spusti(Sub()
                          ' Closing the main form makes Okno show a new default instance, so the
                          ' startup flags are read again as at program start.
                          Editor.Okno().Close()
                          Dim aplikacia = editor_cnc.My.MyProject.Application
                          ' OnStartup is protected, so it is invoked by reflection. It raises
                          ' Startup, and MyApplication_Startup then copies CommandLine(0) into
                          ' Form1.DEFINOVANY_ARGUMENTOM_FILE.
                          Dim start = GetType(WindowsFormsApplicationBase).GetMethod("OnStartup", BindingFlags.NonPublic Or BindingFlags.Instance)
                          start.Invoke(aplikacia, {New StartupEventArgs(New ReadOnlyCollection(Of String)({cesta}))})
                          Dim f = Editor.Okno()
                          Assert.Equal("G0 X0 Y0 Z5|G1 X10", Editor.Text(f))
                          Assert.Equal(Editor.G54()(0) + 10, Editor.KoniecRiadku(f, 1)(0))

                          ' chyba drahy (plny kruh cez R): subor sa nacita, chyba sa ukaze ako pri Otvorit, editor bezi dalej
                          f.Close()
                          Editor.Spravy.Clear()
                          ' The same start path is run with the faulty file, after clearing the
                          ' earlier messages.
                          start.Invoke(aplikacia, {New StartupEventArgs(New ReadOnlyCollection(Of String)({chybny}))})
                          f = Editor.Okno()
                          Assert.Equal("G90 G54|G0 X20 Y0 Z5|G2 X20 Y0 R20|M30", Editor.Text(f))
                          ' The path error appears as a MsgBox, yet the text is fully loaded and
                          ' the form stays visible.
                          Assert.Contains("Chyba pri čítaní súboru: R mód nepodporuje plný kruh.", Editor.Spravy)
                          Assert.True(f.Visible)

                          ' obnova 3D pohladu a Ok pravidiel zvyraznovania na tom istom programe: ta ista sprava, editor bezi dalej
                          Editor.Spravy.Clear()
                          ' A 3D refresh and then Ok (Button3) in the highlighting dialog each
                          ' rebuild the path from the same text.
                          Editor.Udalost(f.Panel_3D_REFRESH, "OnClick", EventArgs.Empty)
                          f.NastavenieZvýraznovaniaToolStripMenuItem.PerformClick()
                          editor_cnc.My.MyProject.Forms.Form_setting_zvyraznovanie.Button3.PerformClick()
                          ' Each of the two rebuilds must report the error exactly once, so
                          ' exactly two identical messages are expected.
                          Assert.Equal({"Chyba pri čítaní súboru: R mód nepodporuje plný kruh.", "Chyba pri čítaní súboru: R mód nepodporuje plný kruh."}, Editor.Spravy)
                          Assert.Equal("G90 G54|G0 X20 Y0 Z5|G2 X20 Y0 R20|M30", Editor.Text(f))
                      End Sub)
    End Sub

    <Fact>
    Sub Ulozenie_zapise_zvolene_kodovanie_a_koncovku()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          Editor.Otvor(f, "G0 X0 Y0 Z5", "G1 X10")
                          ' Save first shows Form_set_encoding_output. The file dialog only comes
                          ' after Button1 on it.
                          Editor.Udalost(f.Panel_save_file, "OnClick", EventArgs.Empty)
                          Dim d = editor_cnc.My.MyProject.Forms.Form_set_encoding_output
                          Assert.True(d.Visible)
                          d.ComboBox_typ_kodovania.SelectedItem = "utf-8"
                          d.ComboBox_koncovka_suboru.SelectedItem = "TXT"
                          Dim cesta = Editor.Docasny("vystup.txt")
                          ' This is set just before Button1, so the Save dialog that Button1 opens
                          ' gets this path from the test timer.
                          Editor.SuborPreDialog = cesta
                          d.Button1.PerformClick()
                          Assert.Equal({"G0 X0 Y0 Z5", "G1 X10"}, File.ReadAllLines(cesta))
                          ' Choosing "utf-8" must write the UTF-8 byte order mark EF BB BF ahead
                          ' of the text. ReadAllLines above skips that mark.
                          Assert.Equal({&HEF, &HBB, &HBF}, File.ReadAllBytes(cesta).Take(3).Select(Function(b) CInt(b)).ToArray())
                          ' bez zvolenej koncovky sa program opyta, nespadne
                          d.ComboBox_koncovka_suboru.SelectedIndex = -1
                          ' With no extension chosen, Button1 must show "Please choose a file
                          ' extension." and must not throw.
                          d.Button1.PerformClick()
                          Assert.Contains("Please choose a file extension.", Editor.Spravy)
                          d.Button2.PerformClick()
                      End Sub)
    End Sub

    <Fact>
    Sub Zatvorit_zatvori_okno_editora()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' Zatvorit closes and disposes the form. The next Okno call then gets a
                          ' new default instance.
                          f.ZatvoritToolStripMenuItem.PerformClick()
                          Assert.True(f.IsDisposed)
                      End Sub)
    End Sub

    <Fact>
    Sub Pisanie_a_klavesy_upravia_text()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' NOVY_SUBOR is called directly to get an empty document without going
                          ' through the Open dialog.
                          f.NOVY_SUBOR()
                          Editor.Pis(f, "G1 X5")
                          Assert.Equal("G1 X5", Editor.Text(f))
                          Editor.Klaves(f, Keys.Left)
                          Editor.Klaves(f, Keys.Enter)
                          ' Left puts the cursor between "X" and "5", and Enter splits the line
                          ' there. In Text, the two rows are joined with "|".
                          Assert.Equal("G1 X|5", Editor.Text(f))
                          ' Backspace at the start of the second row joins the rows back into one.
                          Editor.Klaves(f, Keys.Back)
                          Assert.Equal("G1 X5", Editor.Text(f))
                          Editor.Klaves(f, Keys.Back)
                          Editor.Pis(f, "Y")
                          Assert.Equal("G1 Y5", Editor.Text(f))
                          ' After replacing X with Y, index 3 is the "Y". It must be coloured by a
                          ' highlighting rule, not left black.
                          Assert.NotEqual(Color.Black.ToArgb(), f.RETAZEC(0).RIADOK(3).FARBA_TEXTU.ToArgb())
                          Editor.Klaves(f, Keys.Home)
                          Editor.Klaves(f, Keys.Delete)
                          Editor.Klaves(f, Keys.End)
                          Editor.Pis(f, "0")
                          ' Home and Delete remove the "G", and End then appends "0", so the
                          ' result is "1 Y50".
                          Assert.Equal("1 Y50", Editor.Text(f))
                      End Sub)
    End Sub

    <Fact>
    Sub Vyber_so_Shift_a_sipkami_zmaze_Delete_aj_Backspace()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          f.NOVY_SUBOR()
                          Editor.Pis(f, "G1 X10")
                          Editor.Klaves(f, Keys.Home)
                          ' The Shift key is sent on its own before the shifted arrows, as a
                          ' keyboard reports it. Every selection in this test starts this way.
                          Editor.Klaves(f, Keys.ShiftKey Or Keys.Shift)
                          For i = 1 To 3
                              Editor.Klaves(f, Keys.Right Or Keys.Shift)
                          Next
                          Dim vyber As editor_cnc.SE_AR = Editor.Pole(f, "SELECTED_AREA")
                          ' After three Shift+Right presses from Home, characters 0–2 ("G1 ") are
                          ' inside SELECTED_AREA and character 3 ("X") is not. The end at the
                          ' cursor is therefore exclusive.
                          Assert.Equal({True, True, True, False}, Enumerable.Range(0, 4).Select(Function(i) f.CHAR_IN_AREA(0, i, vyber)).ToArray())
                          Editor.Klaves(f, Keys.Delete)
                          ' Delete removes only the selected "G1 ", so "X10" is left.
                          Assert.Equal("X10", Editor.Text(f))

                          Editor.Klaves(f, Keys.End)
                          Editor.Klaves(f, Keys.ShiftKey Or Keys.Shift)
                          Editor.Klaves(f, Keys.Left Or Keys.Shift)
                          Editor.Klaves(f, Keys.Back)
                          ' Shift+Left from End selects the final "0". Backspace must remove just
                          ' that selection, not one more character.
                          Assert.Equal("X1", Editor.Text(f))

                          ' Enter s vyberom: vyber zmizne, nad riadkom pribudne prazdny riadok
                          Editor.Klaves(f, Keys.ShiftKey Or Keys.Shift)
                          Editor.Klaves(f, Keys.Home Or Keys.Shift)
                          ' The whole "X1" is selected from the end back to Home before Enter.
                          Editor.Klaves(f, Keys.Enter)
                          Editor.Klaves(f, Keys.Right)
                          ' Enter must remove the selected text and leave two empty rows ("|").
                          ' The Right press after it must not change that.
                          Assert.Equal("|", Editor.Text(f))

                          ' vyber cez dva riadky
                          f.NOVY_SUBOR()
                          Editor.Pis(f, "G1 X10")
                          Editor.Klaves(f, Keys.Enter)
                          Editor.Pis(f, "G2 Y5")
                          ' "G2 Y5" has 5 characters, so the cursor is at column 5. Up keeps it
                          ' there on row 0, between "1" and "0" of "G1 X10".
                          Editor.Klaves(f, Keys.Up)
                          Editor.Klaves(f, Keys.ShiftKey Or Keys.Shift)
                          Editor.Klaves(f, Keys.Down Or Keys.Shift)
                          Editor.Klaves(f, Keys.Delete)
                          ' Shift+Down selects from (0,5) to (1,5), that is "0", the line break
                          ' and "G2 Y5". Delete therefore leaves "G1 X1".
                          Assert.Equal("G1 X1", Editor.Text(f))
                      End Sub)
    End Sub

    <Fact>
    Sub Mys_umiestni_kurzor_posuva_text_a_deliace_ciary_a_okno_sa_prisposobi()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          Editor.Otvor(f, Enumerable.Range(0, 100).Select(Function(i) "G1 X" & i).ToArray())
                          Dim p = f.Panel_CODE
                          ' The BOD_X of the first character is used as the width of one
                          ' character. text_x is the left edge of the text, taken from
                          ' VIEWPORT_POS.
                          Dim sirka = f.RETAZEC(0).RIADOK(0).BOD_X
                          Dim text_x As Integer = CType(Editor.Pole(f, "VIEWPORT_POS"), Point).X

                          ' klik do tretieho znaku piateho riadku: kurzor pred nim
                          Editor.Udalost(p, "OnMouseMove", Mys(CInt(text_x + 2.5 * sirka), 5 * 16 + 8))
                          Editor.Udalost(p, "OnMouseDown", Mys(CInt(text_x + 2.5 * sirka), 5 * 16 + 8, MouseButtons.Left))
                          Editor.Udalost(p, "OnClick", EventArgs.Empty)
                          ' Messages are pumped so that the focus change from the click is
                          ' processed before it is checked.
                          Editor.Pockaj()
                          Assert.Equal(5, Editor.Pole(f, "CURSOR_LINE"))
                          Assert.Equal(1.0, Editor.Pole(f, "CURSOR_POS_X"))
                          Assert.True(p.Focused)

                          ' koliesko (mys nad panelom kodu) a tlacidlo dole posunu text o riadok
                          Cursor.Position = p.PointToScreen(New Point(10, 10))
                          Editor.Udalost(p, "OnMouseWheel", Mys(10, 10, koliesko:=-120))
                          ' One notch back scrolls the text by one 16 px row.
                          Assert.Equal(-16, CType(Editor.Pole(f, "VIEWPORT_POS"), Point).Y)
                          ' The point 8 px inside the bottom-right corner is on the down arrow. A
                          ' click there scrolls one more row, giving -32.
                          Editor.Udalost(p, "OnMouseMove", Mys(p.Width - 8, p.Height - 8))
                          Editor.Udalost(p, "OnClick", EventArgs.Empty)
                          Assert.Equal(-32, CType(Editor.Pole(f, "VIEWPORT_POS"), Point).Y)

                          ' tahanie posuvnika
                          Dim bezec As Rectangle = Editor.Pole(f, "SCROOL_VERICAL_AREA_RANGE")
                          Editor.Udalost(p, "OnMouseMove", Mys(bezec.X + 8, bezec.Y + 5))
                          Editor.Udalost(p, "OnMouseMove", Mys(bezec.X + 8, bezec.Y + 6))
                          Editor.Udalost(p, "OnMouseDown", Mys(bezec.X + 8, bezec.Y + 6, MouseButtons.Left))
                          Editor.Udalost(p, "OnMouseMove", Mys(bezec.X + 8, bezec.Y + 206))
                          Editor.Udalost(p, "OnMouseUp", Mys(bezec.X + 8, bezec.Y + 206, MouseButtons.Left))
                          Assert.True(CType(Editor.Pole(f, "VIEWPORT_POS"), Point).Y < -32 * 4)

                          ' deliaca ciara cisel riadkov
                          Editor.Udalost(p, "OnMouseMove", Mys(text_x, 10))
                          Editor.Udalost(p, "OnClick", EventArgs.Empty)
                          Editor.Udalost(p, "OnMouseMove", Mys(100, 10))
                          Editor.Udalost(p, "OnClick", EventArgs.Empty)
                          Assert.Equal(100, CType(Editor.Pole(f, "VIEWPORT_POS"), Point).X)

                          ' deliaca ciara medzi kodom a 3D pohladom
                          Dim v = f.Panel_3DVIEW
                          Dim kod_sirka = p.Width, v_x = v.Left, v_pravy = v.Right
                          ' These coordinates are relative to the 3D view. x = 2 is on its left
                          ' edge, the divider, and the click picks that divider up.
                          Editor.Udalost(v, "OnMouseMove", Mys(2, 100))
                          Editor.Udalost(v, "OnClick", EventArgs.Empty)
                          ' Moving to -100 puts the divider 100 px to the left. The drop is a
                          ' click on the form itself, because that point is outside the 3D view.
                          Editor.Udalost(v, "OnMouseMove", Mys(-100, 100))
                          GetType(Form).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                          ' A later move to -50 after the drop must not move the divider again.
                          Editor.Udalost(v, "OnMouseMove", Mys(-50, 100))
                          ' The code panel is 100 px narrower and the view's left edge moved by
                          ' 100, while the view's right edge stays where it was.
                          Assert.Equal({kod_sirka - 100, v_x - 100, v_pravy}, {p.Width, v.Left, v.Right})

                          ' zmena velkosti okna
                          f.Height -= 100
                          ' The panel height is whole 16 px rows plus 1. For example, a form
                          ' height of 600 gives floor(370/16) = 23, so 23·16+1 = 369.
                          Assert.Equal(Math.Floor((f.Height - 230) / 16) * 16 + 1, p.Height)
                          ' The 3D view must take the same height as the code panel.
                          Assert.Equal(p.Height, v.Height)
                          f.Height += 100
                      End Sub)
    End Sub

    <Fact>
    Sub Pravidla_zvyraznovania_sa_upravia_pridaju_zmazu_a_Ok_ich_pouzije()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          Dim priecinok = Path.Combine(Application.StartupPath, "SILEXDATA", "FRMSETTING_HIGHLIGHTING")
                          ' The rules folder is the copy Editor.Start placed under StartupPath.
                          ' FANUC_X is saved first because this test rewrites it, and the Finally
                          ' block restores it.
                          Dim povodne_x = File.ReadAllText(Path.Combine(priecinok, "FANUC_X"))
                          Try
                              Editor.Otvor(f, "G1 X10")
                              Editor.Spravy.Clear()
                              f.NastavenieZvýraznovaniaToolStripMenuItem.PerformClick()
                              Dim d = editor_cnc.My.MyProject.Forms.Form_setting_zvyraznovanie
                              Assert.True(d.Visible)
                              ' The dialog must list one entry for each rule loaded into HI_AR.
                              Assert.Equal(f.HI_AR.Length, d.ListBox1.Items.Count)

                              ' uprava farby pravidla FANUC_X
                              d.ListBox1.SelectedItem = "FANUC_X"
                              ' Selecting FANUC_X must load its rule into the fields; its start
                              ' text is "X".
                              Assert.Equal("X", d.TextBox_hladany_vyraz_start.Text)
                              d.Panel_farba_pisma.BackColor = Color.Lime
                              ' Button5 saves the edit to the selected rule, here with a Lime font
                              ' colour.
                              d.Button5.PerformClick()

                              ' pridanie a zmazanie pravidla
                              d.TextBox_nazov.Text = "TEST_N"
                              d.TextBox_hladany_vyraz_start.Text = "N"
                              d.TextBox_hladany_vyraz_koniec.Text = "N"
                              ' Button1 adds a new rule file named after TextBox_nazov, and the
                              ' list must show it.
                              d.Button1.PerformClick()
                              Assert.True(File.Exists(Path.Combine(priecinok, "TEST_N")))
                              Assert.Contains("TEST_N", d.ListBox1.Items.Cast(Of String))
                              d.ListBox1.SelectedItem = "TEST_N"
                              ' Button6 deletes the selected TEST_N, and its file must be gone.
                              d.Button6.PerformClick()
                              Assert.False(File.Exists(Path.Combine(priecinok, "TEST_N")))

                              ' neplatne meno pri uprave ukaze spravu programu
                              d.TextBox_nazov.Text = ""
                              ' An empty name when editing must give the program's message, not an
                              ' exception.
                              d.Button5.PerformClick()
                              Assert.Contains(Editor.Spravy, Function(s) s.StartsWith("Nieje možné upraviť"))

                              ' prazdne meno pri pridani ukaze spravu programu a nic nezapise
                              Dim subory = Directory.GetFiles(priecinok).Length
                              ' An empty name when adding must give a message, create no file and
                              ' leave the list size equal to HI_AR.
                              d.Button1.PerformClick()
                              Assert.Contains(Editor.Spravy, Function(s) s.StartsWith("Nastavenie musí mať meno"))
                              Assert.Equal(subory, Directory.GetFiles(priecinok).Length)
                              Assert.Equal(f.HI_AR.Length, d.ListBox1.Items.Count)

                              ' Ok (Button3) must close the dialog and apply the rules again to
                              ' the open text.
                              d.Button3.PerformClick()
                              Assert.False(d.Visible)
                              ' Index 3 of "G1 X10" is the "X", so it must now carry the Lime
                              ' colour saved for FANUC_X.
                              Assert.Equal(Color.Lime.ToArgb(), f.RETAZEC(0).RIADOK(3).FARBA_TEXTU.ToArgb())
                          Finally
                              File.WriteAllText(Path.Combine(priecinok, "FANUC_X"), povodne_x)
                              If File.Exists(Path.Combine(priecinok, "TEST_N")) Then File.Delete(Path.Combine(priecinok, "TEST_N"))
                              ' Restoring the file alone is not enough. Reloading puts the
                              ' original rules back into HI_AR for the tests that run after this
                              ' one.
                              f.NACITAJ_NASTAVENIE_HIGHLIGHTING()
                          End Try
                      End Sub)
    End Sub

    <Fact>
    Sub Pravidlo_bez_volby_v_zoznamoch_sa_zapise_a_nacita_rovnako()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' A new instance is used, not the shared default dialog, so no other
                          ' test sees its fields. It is disposed in Finally.
                          Dim d As New editor_cnc.Form_setting_zvyraznovanie()
                          Dim subor = Path.Combine(Application.StartupPath, "SILEXDATA", "FRMSETTING_HIGHLIGHTING", "TEST_KOLO")
                          Try
                              d.TextBox_nazov.Text = "TEST_KOLO"
                              d.TextBox_hladany_vyraz_start.Text = "N"
                              ' Both combo boxes are left with no selection, which is the case
                              ' being written and read back.
                              d.ComboBox_za_vyskytom_pridruzit.SelectedIndex = -1
                              d.ComboBox_pred_vyskytom_pridruzit.SelectedIndex = -1
                              d.Panel_farba_pisma.BackColor = Color.FromArgb(1, 2, 3)
                              d.Panel_farba_ramcek.BackColor = Color.FromArgb(4, 5, 6)
                              d.CheckBox_vratit_iba_prvy_vyskyt.Checked = True
                              d.ListBox_vylucit_z_adresy.Items.Add("FANUC_G")
                              d.ListBox_vylucit_z_adresy.SetSelected(0, True)
                              d.ULOZIT_NASTAVENIA_DO_SUBORU_CNC_VYSTUP()
                              ' The rule file must have 22 lines, the same as the number of fields
                              ' in HIGHLIGHTING.
                              Assert.Equal(22, File.ReadAllLines(subor).Length)

                              f.NACITAJ_NASTAVENIE_HIGHLIGHTING()
                              ' Single also checks that exactly one loaded rule has this name
                              ' after the reload.
                              Dim h = f.HI_AR.Single(Function(x) x.MENO = "TEST_KOLO")
                              Assert.Equal("N", h.START_CHAR)
                              ' With no selection, reading back must give 3.
                              Assert.Equal(3, h.PO_PRIDRUZIT)
                              Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb(), h.FARBA_TEXTU.ToArgb())
                              Assert.Equal(Color.FromArgb(4, 5, 6).ToArgb(), h.FARBA_RAMCEKU.ToArgb())
                              Assert.True(h.VRATIT_IBA_PRVY_VYSKYT)
                              ' The selected exclusion, FANUC_G, must come back as the only entry.
                              Assert.Equal({"FANUC_G"}, h.VYLUCENE_Z_ADRESY)
                          Finally
                              d.Dispose()
                              If File.Exists(subor) Then File.Delete(subor)
                              f.NACITAJ_NASTAVENIE_HIGHLIGHTING()
                          End Try
                      End Sub)
    End Sub

    <Fact>
    Sub Volba_syntaxe_presunie_zaskrtnutie()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' Choosing one syntax must uncheck the other, in both directions.
                          f.Heidenhain_SyntaxToolStripMenuItem.PerformClick()
                          Assert.Equal({False, True}, {f.Fanuc_ToolStripMenuItem.Checked, f.Heidenhain_SyntaxToolStripMenuItem.Checked})
                          f.Fanuc_ToolStripMenuItem.PerformClick()
                          Assert.Equal({True, False}, {f.Fanuc_ToolStripMenuItem.Checked, f.Heidenhain_SyntaxToolStripMenuItem.Checked})
                      End Sub)
    End Sub

    <Fact>
    Sub Moznosti_stroja_sa_ukazu_a_zoznamy_kodov_sa_po_zatvoreni_nacitaju()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          For Each kod In {"79", "80"}
                              ' The test timer calls this for each modal window. Other windows are
                              ' skipped with False; for Moznosti_stroja it sets the cancel code,
                              ' closes the window and returns True, which clears the handler.
                              Editor.InyDialog = Function(okno)
                                                     If Not TypeOf okno Is editor_cnc.Moznosti_stroja Then Return False
                                                     CType(okno, editor_cnc.Moznosti_stroja).TextBox_vrtanie_zrus.Text = kod
                                                     okno.Close()
                                                     Return True
                                                 End Function
                              f.MožnostiStrojaToolStripMenuItem.PerformClick()
                              ' Once the modal dialog has closed, index 8 of ZOZNAM_TYPOV_POSUVU
                              ' must hold the typed code. Two different codes are used so a list
                              ' that was not reloaded fails.
                              Assert.Equal(CInt(kod), CType(Editor.Pole(f, "ZOZNAM_TYPOV_POSUVU"), Integer())(8))
                          Next
                      End Sub)
    End Sub

    <Fact>
    Sub Dvojklik_ukaze_modalny_stav_riadku()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          Editor.Otvor(f, "G90 G0 X0 Y0 Z5", "G1 Z-1 F100 S800", "G1 X10", "G91 Y2")
                          ' CURSOR_LINE is set directly so the double-click reads row 2 ("G1
                          ' X10").
                          Editor.NastavPole(f, "CURSOR_LINE", 2)
                          Editor.Udalost(f.Panel_CODE, "OnDoubleClick", EventArgs.Empty)
                          ' The expected state after row 2 gathers values from earlier rows: X10
                          ' from row 2, Y0 from row 0, Z-1, F100 and S800 from row 1, and 90 from
                          ' row 0.
                          Assert.Equal({"10", "0", "-1", "100", "800", "90"}, {f.TextBox_X.Text, f.TextBox_Y.Text, f.TextBox_Z.Text, f.TextBox_F.Text, f.TextBox_S.Text, f.TextBox_ABS_INC.Text})
                          Editor.NastavPole(f, "CURSOR_LINE", 3)
                          Editor.Udalost(f.Panel_CODE, "OnDoubleClick", EventArgs.Empty)
                          ' For row 3 ("G91 Y2"), Y must read 2 and the mode 91.
                          Assert.Equal({"2", "91"}, {f.TextBox_Y.Text, f.TextBox_ABS_INC.Text})
                      End Sub)
    End Sub

    <Fact>
    Sub Draha_s_oblukmi_vymenou_nastroja_nulovymi_bodmi_a_chybami()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' Row 2 is a clockwise arc from (0,0) to (20,0) with R10, so its centre
                          ' is (10,0). Row 3 returns from (20,0) counter-clockwise around I-10 J0,
                          ' which is the same centre. Row 5 has X but no Y.
                          Editor.Otvor(f, "G0 X0 Y0 Z5", "G1 Z0", "G2 X20 Y0 R10", "G3 X0 Y0 I-10 J0", "T2 M06", "G55 G1 X5", "G0 X0 Y0 Z5")
                          Editor.Udalost(f.Panel_3D_REFRESH, "OnClick", EventArgs.Empty)
                          Dim n = Editor.G54()
                          Dim m = editor_cnc.My.MyProject.Forms.Moznosti_stroja
                          Dim draha As editor_cnc.Line3D() = Editor.Pole(f, "TOOLPATH")
                          Assert.Equal({n(0) + 20, n(1), n(2)}, Editor.KoniecRiadku(f, 2))
                          ' Both arcs pass over the centre at Y+10. The tolerance is 2 decimal
                          ' places because the arc is drawn as short segments.
                          Assert.Equal(n(1) + 10, draha.Where(Function(l) l.LINE = 2).Max(Function(l) l.Y2), 2)
                          Assert.Equal({n(0), n(1), n(2)}, Editor.KoniecRiadku(f, 3))
                          Assert.Equal(n(1) + 10, draha.Where(Function(l) l.LINE = 3).Max(Function(l) l.Y2), 2)
                          ' Row 4 (T2 M06) must end at the tool-change point set in
                          ' Moznosti_stroja.
                          Assert.Equal({CDbl(m.NumericUpDown_TOOL_CHANGE_REF_X.Value), m.NumericUpDown_TOOL_CHANGE_REF_Y.Value, m.NumericUpDown_TOOL_CHANGE_REF_Z.Value}, Editor.KoniecRiadku(f, 4))
                          ' Row 6 must end at the G55 origin with Z+5, since row 5 switched the
                          ' origin to G55.
                          Assert.Equal({CDbl(m.NumericUpDown_g55_x.Value), m.NumericUpDown_g55_y.Value, m.NumericUpDown_g55_z.Value + 5}, Editor.KoniecRiadku(f, 6))
                          ' The error for row 5 names its missing Y coordinate.
                          Assert.Contains("Line [5] Missing coordinate Y", CType(Editor.Pole(f, "TOOLPATH_ERRORS"), String()))

                          ' G30 ide na bod vymeny nastroja len na svojom riadku, nulovy bod ostava G54
                          Editor.Otvor(f, "G0 X0 Y0 Z5", "G91 G30 Z0", "G90 G0 X10 Y0", "G1 X20")
                          Editor.Udalost(f.Panel_3D_REFRESH, "OnClick", EventArgs.Empty)
                          ' Row 1 (G91 G30 Z0) must end at the tool-change point.
                          Assert.Equal({CDbl(m.NumericUpDown_TOOL_CHANGE_REF_X.Value), m.NumericUpDown_TOOL_CHANGE_REF_Y.Value, m.NumericUpDown_TOOL_CHANGE_REF_Z.Value}, Editor.KoniecRiadku(f, 1))
                          ' Rows 2 and 3 must again be G54 plus X10 and X20, so G30 did not change
                          ' the origin.
                          Assert.Equal({n(0) + 10, n(1), n(0) + 20}, {Editor.KoniecRiadku(f, 2)(0), Editor.KoniecRiadku(f, 2)(1), Editor.KoniecRiadku(f, 3)(0)})

                          ' oblúk bez suradnic: sprava programu, nie pad
                          Editor.Spravy.Clear()
                          Editor.Otvor(f, "G0 X0 Y0 Z5", "G2")
                          ' "G2" with no coordinates must give the message naming row 1, and
                          ' Spusti must not rethrow an error.
                          Assert.Contains("Chyba oblúka na riadku: 1", Editor.Spravy)
                      End Sub)
    End Sub

    <Fact>
    Sub Vrtacie_cykly_G81_az_G84_maju_styri_useky_s_vrtanim_do_hlbky()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          Editor.Otvor(f, "G0 X0 Y0 Z50", "G81 X10 Y0 Z-5 R2 F80", "G83 X20 Y0 Z-8 R2 Q2", "G82 X30 Y0 Z-6 R2 P100", "G84 X40 Y0 Z-7 R2")
                          Dim n = Editor.G54()
                          Dim draha As editor_cnc.Line3D() = Editor.Pole(f, "TOOLPATH")
                          For Each cyklus In {New With {.Riadok = 1, .X = 10.0, .Z = -5.0}, New With {.Riadok = 2, .X = 20.0, .Z = -8.0}, New With {.Riadok = 3, .X = 30.0, .Z = -6.0}, New With {.Riadok = 4, .X = 40.0, .Z = -7.0}}
                              Dim c = cyklus
                              Dim koncy = draha.Where(Function(l) l.LINE = c.Riadok).Select(Function(l) l.Z2 - n(2)).ToArray()
                              ' Each cycle row must give four segments whose ends sit, relative to
                              ' the G54 Z origin, at 50 (the previous height), 2 (R), the hole
                              ' depth, and 2 again. For example, G81 Z-5 gives {50, 2, -5, 2}.
                              Assert.Equal({50.0, 2.0, c.Z, 2.0}, koncy)
                              ' All four segments of a cycle row end at the hole's X.
                              Assert.All(draha.Where(Function(l) l.LINE = c.Riadok), Sub(l) Assert.Equal(n(0) + c.X, l.X2))
                          Next

                          ' cyklus na prvom riadku programu
                          Editor.Otvor(f, "G81 X10 Y0 Z-5 R2 F80", "X20")
                          draha = Editor.Pole(f, "TOOLPATH")
                          ' With the cycle on row 0 there is no earlier height, so the first
                          ' segment is skipped. Only R, the depth and R again are checked: {2, -5,
                          ' 2}.
                          Assert.Equal({2.0, -5.0, 2.0}, draha.Where(Function(l) l.LINE = 0).Skip(1).Select(Function(l) l.Z2 - n(2)).ToArray())
                      End Sub)
    End Sub

    <Fact>
    Sub Pohlad_3D_sa_prisposobi_priblizi_otoci_posunie_a_ukaze_popis_bodu()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          Editor.Otvor(f, "G0 X0 Y0 Z5", "G1 Z-1", "G1 X10 Y10")
                          Dim v = f.Panel_3DVIEW
                          Dim body As List(Of editor_cnc.Point3D) = Editor.Pole(f, "BODYDRAHY")
                          Dim sx, sy As Single
                          For Each b In body
                              ' After opening, every path point must project inside the 3D panel,
                              ' which shows the view was fitted to the path.
                              f.ProjectPoint(b, sx, sy, v.Width, v.Height)
                              Assert.InRange(sx, 0, v.Width)
                              Assert.InRange(sy, 0, v.Height)
                          Next

                          Dim vzdialenost = Function() As Double
                                                Dim k As editor_cnc.Point3D = Editor.Pole(f, "CameraPos")
                                                Dim c As editor_cnc.Point3D = Editor.Pole(f, "CameraTarget")
                                                Return Math.Sqrt((k.X - c.X) ^ 2 + (k.Y - c.Y) ^ 2 + (k.Z - c.Z) ^ 2)
                                            End Function
                          Dim d0 = vzdialenost()
                          Editor.Udalost(v, "OnMouseWheel", Mys(100, 100, koliesko:=120))
                          ' One notch forward over the 3D view scales the distance by 0.8. For
                          ' example, 100 becomes 80.
                          Assert.Equal(d0 * 0.8, vzdialenost(), 6)

                          Dim pozicia As editor_cnc.Point3D = Editor.Pole(f, "CameraPos")
                          Editor.Udalost(v, "OnMouseDown", Mys(100, 100, MouseButtons.Right))
                          Editor.Udalost(v, "OnMouseMove", Mys(150, 120))
                          Editor.Udalost(v, "OnMouseUp", Mys(150, 120, MouseButtons.Right))
                          ' A right-button drag must move the camera and keep its distance to the
                          ' target.
                          Assert.NotEqual(pozicia.X, CType(Editor.Pole(f, "CameraPos"), editor_cnc.Point3D).X)
                          Assert.Equal(d0 * 0.8, vzdialenost(), 6)

                          Dim ciel As editor_cnc.Point3D = Editor.Pole(f, "CameraTarget")
                          Editor.Udalost(v, "OnMouseDown", Mys(100, 100, MouseButtons.Middle))
                          Editor.Udalost(v, "OnMouseMove", Mys(130, 100))
                          Editor.Udalost(v, "OnMouseUp", Mys(130, 100, MouseButtons.Middle))
                          ' A middle-button drag must move the target and also keep the distance.
                          Assert.NotEqual(ciel.X, CType(Editor.Pole(f, "CameraTarget"), editor_cnc.Point3D).X)
                          Assert.Equal(d0 * 0.8, vzdialenost(), 6)

                          f.ProjectPoint(body.Last, sx, sy, v.Width, v.Height)
                          ' The mouse is moved onto the last path point's projected pixel. Its
                          ' label must then be in MOUSE_POINTS.
                          Editor.Udalost(v, "OnMouseMove", Mys(CInt(sx), CInt(sy)))
                          Assert.Contains(body.Last.POPIS, CType(Editor.Pole(f, "MOUSE_POINTS"), List(Of editor_cnc.Point3D)).Select(Function(b) b.POPIS))

                          Dim kreslenia As Integer = Editor.Pole(f, "POCET_KRESLENI")
                          Using g = v.CreateGraphics()
                              Editor.Udalost(v, "OnPaint", New PaintEventArgs(g, v.ClientRectangle))
                          End Using
                          ' Each paint must raise POCET_KRESLENI by exactly one.
                          Assert.Equal(kreslenia + 1, Editor.Pole(f, "POCET_KRESLENI"))

                          ' bod za kamerou nie je blizko kliku v rohu (0, 0)
                          Dim kamera As editor_cnc.Point3D = Editor.Pole(f, "CameraPos")
                          Dim terc As editor_cnc.Point3D = Editor.Pole(f, "CameraTarget")
                          ' 2·camera − target lies as far behind the camera as the target is in
                          ' front. For example, camera (0,0,10) and target (0,0,0) give (0,0,20).
                          Dim za As New editor_cnc.Point3D(2 * kamera.X - terc.X, 2 * kamera.Y - terc.Y, 2 * kamera.Z - terc.Z)
                          ' A point behind the camera must not be reported as near the click at
                          ' pixel (0,0).
                          Assert.False(f.IsMouseNearProjectedPoint(0, 0, za, v.Width, v.Height))
                      End Sub)
    End Sub

End Class
