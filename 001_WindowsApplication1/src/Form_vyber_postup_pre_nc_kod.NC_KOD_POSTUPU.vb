Imports System.IO
''' <summary>
''' Vystup postupu do NC kodu: Ok prejde kroky zvoleneho postupu v poradi a zlozi program FANUC
''' alebo HEIDENHAIN z emitorov dialogu (CISLO_RIADKU, NAJDI_*, VRAT_*, RIADOK_INTERPOLACIE_*,
''' DRAHA_NABEHU_*, RETAZEC_*) a z retazcov kodov vo Form_NASTAVENIA. Cisla riadkov idu po jednom
''' bloku; RIADOK je vzdy cislo posledneho zapisaneho bloku.
''' </summary>
Partial Public Class Form_vyber_postup_pre_nc_kod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rejects the click when nothing is selected or the chosen procedure has no steps. Otherwise
    ''' it saves the settings, builds the whole program with NC_KOD_POSTUPU while the line-counter
    ''' window is shown, loads the result into the editor, optionally highlights it and optionally
    ''' starts the simulator. It then closes the dialog.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        ' OrElse short-circuits, so POSTUP is never indexed with -1, and Length is never read when
        ' OPERACIE_FREZA is Nothing.
        If ComboBox1.SelectedIndex = -1 OrElse Form1.POSTUP(ComboBox1.SelectedIndex).OPERACIE_FREZA Is Nothing OrElse Form1.POSTUP(ComboBox1.SelectedIndex).OPERACIE_FREZA.Length = 0 Then
            MsgBox(Form1.PREKLAD_CNC_VYSTUP_MSG_NIEJE_POSTUP)
            Exit Sub
        End If
        ' The index and dialect are read once, so generation, the editor title and the simulator
        ' file name all use the same choice.
        Dim INDEX_POSTUPU As Integer = ComboBox1.SelectedIndex
        Dim FANUC As Boolean = RadioButton_FANUC.Checked
        ULOZIT_NASTAVENIA_DO_SUBORU_CNC_VYSTUP()

        Me.Cursor = Cursors.WaitCursor
        ' The counter window is labelled and shown before generation starts, because
        ' NC_KOD_POSTUPU runs synchronously on this thread and can take a while.
        Form_POCITADLO_RIADKOV.Label_popis_cislovania.Text = Form1.PREKLAD_CNC_VYSTUP
        Form_POCITADLO_RIADKOV.Show()
        Dim PROGRAM As String = NC_KOD_POSTUPU(INDEX_POSTUPU, FANUC)

        ' text sa vklada bez farbenia po riadkoch, cely program zafarbi HIGLIGHT_ALL_LINES_*
        Form_EDITOR.SYSTEM_CODE = FANUC
        ' The flag is raised only around the single bulk Text assignment and lowered right after
        ' it, so it brackets exactly one change of the editor text.
        Form_EDITOR.ISHIGLIGHTNING = True
        Form_EDITOR.RichTextBox1.Text = PROGRAM
        Form_EDITOR.ISHIGLIGHTNING = False
        Form_EDITOR.Text = Form1.PREKLAD_CNC_VYSTUP & " - " & Form1.POSTUP(INDEX_POSTUPU).NAZOV_POSTUPU
        Form_EDITOR.Show()
        ' Highlighting runs after Show and covers the whole text in one pass, choosing the routine
        ' by the same FANUC flag that chose the dialect.
        If CheckBox_zvyrazni_syntax.Checked = True Then
            If FANUC = True Then Form_EDITOR.HIGLIGHT_ALL_LINES_FANUC()
            If FANUC = False Then Form_EDITOR.HIGLIGHT_ALL_LINES_HEIDENHAIN()
        End If
        ' Reached only after generation and editor setup finish without an exception, so the
        ' counter window and wait cursor are cleared only on that path.
        Form_POCITADLO_RIADKOV.Close()
        Me.Cursor = Cursors.Arrow

        ' simulator (len FANUC, dialog ho pri HEIDENHAIN odskrtne) je editor NC kodu editor_cnc.exe
        ' vedla programu, otvori subor z prikazoveho riadku
        If CheckBox_otvorit_simulator.Checked = True Then
            ' The returned Process is not kept; the simulator runs independently of this dialog.
            OTVOR_SIMULATOR(PROGRAM, Form1.POSTUP(INDEX_POSTUPU).NAZOV_POSTUPU)
        End If

        ' The dialog closes only after the program has been handed to the editor and, if asked, to
        ' the simulator.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Zapise program do docasneho suboru NAZOV.nc a spusti s nim (absolutna cesta na prikazovom
    ''' riadku) editor_cnc.exe z priecinka programu.
    ''' </summary>
    Public Function OTVOR_SIMULATOR(ByVal PROGRAM As String, ByVal NAZOV As String) As Process
        ' The procedure name is used as the file name unchanged, so a procedure named Frame A
        ' gives Frame A.nc in the temp folder. File.WriteAllText replaces an earlier file of that
        ' name, and characters that are invalid in file names make the library calls throw.
        Dim SUBOR As String = Path.Combine(Path.GetTempPath(), NAZOV & ".nc")
        File.WriteAllText(SUBOR, PROGRAM)
        ' The path is wrapped in double quotes so that a temp folder or procedure name containing
        ' spaces still reaches editor_cnc.exe as one argument. The executable is looked up in the
        ' folder of the running application.
        Return Process.Start(Path.Combine(Application.StartupPath, "editor_cnc.exe"), """" & SUBOR & """")
    End Function

    ''' <summary>
    ''' Cely NC program postupu POSTUP_INDEX: hlavicka, kroky v poradi (polotovar, nastroj, vrtacie
    ''' cykly, drahy frezovacich operacii) a koniec programu z RETAZEC_KONIEC_PROGRAMU.
    ''' </summary>
    Public Function NC_KOD_POSTUPU(ByVal POSTUP_INDEX As Integer, ByVal FANUC As Boolean) As String
        ' Block numbering starts at 0. NC_RIADOK increments before writing, so the first numbered
        ' block is 1, and RIADOK always holds the number of the last block written.
        Dim RIADOK As Integer = 0
        Dim NC As String = ""
        Dim NAZOV As String = Form1.POSTUP(POSTUP_INDEX).NAZOV_POSTUPU
        ' Index of the last step. Button_OK_Click guarantees that the array is non-empty before
        ' calling.
        Dim POSLEDNY As Integer = Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA.Length - 1

        If FANUC = True Then
            NC = Form_NASTAVENIA.TextBox_fanuc_zaciatok_suboru.Text & Environment.NewLine
            ' The program number is the procedure index plus one, padded to four digits: index 6
            ' gives 0007. PadLeft never truncates, so indexes above 9998 give longer numbers.
            NC += Form_NASTAVENIA.TextBox_fanuc_cislo_programu.Text & (POSTUP_INDEX + 1).ToString.PadLeft(4, "0"c) & " " & KOMENTAR(NAZOV, True) & Environment.NewLine
            ' FANUC header lines are unnumbered; the absolute-programming and zero-point block is
            ' the first numbered block, N1.
            NC += NC_RIADOK(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_absolutne_programovanie.Text & " " & Form_NASTAVENIA.TextBox_fanuc_nulovy_bod.Text)
        Else
            ' The HEIDENHAIN header is written directly as block 0 without advancing RIADOK, so
            ' the next NC_RIADOK call still yields 1.
            NC = CStr(RIADOK) & " " & Form_NASTAVENIA.TextBox_H_zaciatok_programu.Text & " " & NAZOV & " " & Form_NASTAVENIA.TextBox_H_jednotky.Text & Environment.NewLine
        End If

        ' prvy nastroj postupu, predvolba po poslednom nastroji
        Dim PRVY_NASTROJ As Integer = NAJDI_DALSI_NASTROJ_V_POSTUPE(POSTUP_INDEX, -1, 0, 0)

        ' Steps are emitted strictly in stored order. RIADOK is passed ByRef through every
        ' emitter, so numbering continues unbroken across steps.
        For J As Integer = 0 To POSLEDNY
            ' Codes 1 to 5 are tool changes, 10 to 12 drilling, and 100 stock. Any other code goes
            ' to milling, including codes that NC_FREZOVANIE's own Select does not list; for
            ' those, its feeds stay 0.
            Select Case Form1.POSTUP(POSTUP_INDEX).OPERACIE_FREZA(J).OPERACIA
                Case 1, 2, 3, 4, 5
                    NC += NC_NASTROJ(POSTUP_INDEX, J, RIADOK, FANUC, PRVY_NASTROJ)
                Case 10, 11, 12
                    NC += NC_VRTANIE(POSTUP_INDEX, J, RIADOK, FANUC)
                Case 100
                    NC += NC_POLOTOVAR(POSTUP_INDEX, J, RIADOK, FANUC)
                Case Else
                    NC += NC_FREZOVANIE(POSTUP_INDEX, J, RIADOK, FANUC)
            End Select
        Next

        ' For HEIDENHAIN, a non-empty end string gets the same name and units as the header, so
        ' the closing line mirrors the opening one. An empty end string is left empty.
        Dim KONIEC As String = RETAZEC_KONIEC_PROGRAMU(POSTUP_INDEX, POSLEDNY, RIADOK, FANUC)
        If FANUC = False And KONIEC <> "" Then KONIEC += " " & NAZOV & " " & Form_NASTAVENIA.TextBox_H_jednotky.Text
        NC += KONIEC
        Return NC
    End Function

    ''' <summary>
    ''' Jeden cislovany blok; RIADOK sa zvysi o jeden.
    ''' </summary>
    Private Function NC_RIADOK(ByRef RIADOK As Integer, ByVal FANUC As Boolean, ByVal BLOK As String) As String
        ' Increment first, then write, so the returned block carries the new number and RIADOK
        ' equals it afterwards.
        RIADOK += 1
        ' FANUC numbers are formatted by CISLO_RIADKU; HEIDENHAIN uses the plain decimal number.
        If FANUC = True Then Return CISLO_RIADKU(RIADOK) & " " & BLOK & Environment.NewLine
        Return CStr(RIADOK) & " " & BLOK & Environment.NewLine
    End Function

    ''' <summary>
    ''' Pocet blokov v texte z emitora (kazdy konci novym riadkom).
    ''' </summary>
    Private Function POCET_RIADKOV(ByVal TEXT As String) As Integer
        ' Counts newline occurrences from the length lost when they are removed. With two blocks
        ' of 5 characters each, each ending in a two-character newline, 14 minus 10 is 4, and 4 \
        ' 2 gives 2. An empty string gives 0, and a final line without a newline is not counted.
        Return (TEXT.Length - TEXT.Replace(Environment.NewLine, "").Length) \ Environment.NewLine.Length
    End Function

    ''' <summary>
    ''' FANUC comments are enclosed between the start and end markers from settings; HEIDENHAIN
    ''' comments get only the prefix.
    ''' </summary>
    Private Function KOMENTAR(ByVal TEXT As String, ByVal FANUC As Boolean) As String
        If FANUC = True Then Return Form_NASTAVENIA.TextBox_fanuc_zaciatok_komentara.Text & TEXT & Form_NASTAVENIA.TextBox_fanuc_koniec_komentara.Text
        Return Form_NASTAVENIA.TextBox_H_komentar.Text & TEXT
    End Function

    ''' <summary>
    ''' The point is first shifted by the procedure's zero point, and only then are X and Y
    ''' formatted with Form1.CISLO.
    ''' </summary>
    Private Function XY(ByVal BOD As Form1.B, ByVal NUL_BOD As Form1.POCIATOK_FREZOVANIA) As String
        Dim T As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(BOD, NUL_BOD)
        Return "X" & Form1.CISLO(T.X) & " Y" & Form1.CISLO(T.Y)
    End Function

    ''' <summary>
    ''' Rychloposuv na SURADNICE; HEIDENHAIN s R0 a F MAX.
    ''' </summary>
    Private Function NC_RYCHLOPOSUV(ByRef RIADOK As Integer, ByVal FANUC As Boolean, ByVal SURADNICE As String) As String
        ' Every rapid move uses exactly one block number. On FANUC it is the rapid code followed
        ' by the coordinates.
        If FANUC = True Then Return NC_RIADOK(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_rychloposuv.Text & " " & SURADNICE)
        ' HEIDENHAIN has no separate rapid word here, so a rapid move is a linear block with
        ' radius compensation cancelled and rapid feed. Callers therefore never need to cancel
        ' compensation separately on HEIDENHAIN.
        Return NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text & " " & SURADNICE & " " & Form_NASTAVENIA.TextBox_H_zrusenie_korekcie_polomeru.Text & " " & Form_NASTAVENIA.TextBox_H_rychloposuv.Text)
    End Function

    ''' <summary>
    ''' Vymena nastroja (kroky 1 az 5): vypnutie chladenia a vretena predosleho nastroja, volanie
    ''' nastroja, otacky najblizsej operacie, prejazd nad jej prvy bod a zapnutie chladenia.
    ''' </summary>
    Private Function NC_NASTROJ(ByVal P As Integer, ByVal J As Integer, ByRef RIADOK As Integer, ByVal FANUC As Boolean, ByVal PRVY_NASTROJ As Integer) As String
        ' The tool change itself holds only the tool number, rotation switch, diameter and
        ' coolant. The speed, first point and clearance height come from the nearest following
        ' operation, found through the NAJDI_* lookups.
        Dim O As Form1.FREZOVACIE_OPERACIE = Form1.POSTUP(P).OPERACIE_FREZA(J)
        ' The cooling-off and spindle-stop emitters are given the current RIADOK, and the caller
        ' then advances it by the number of lines each returned. The spindle text is therefore
        ' numbered after the cooling text.
        Dim NC As String = RETAZEC_ZRUSENIA_CHLADENIA(P, J, RIADOK, FANUC)
        RIADOK += POCET_RIADKOV(NC)
        Dim VRETENO As String = RETAZEC_ZASTAVENIA_VRETENA(P, J, RIADOK, FANUC)
        RIADOK += POCET_RIADKOV(VRETENO)
        NC += VRETENO

        Dim NUL_BOD As Form1.POCIATOK_FREZOVANIA = Form1.POSTUP(P).NUL_BOD
        Dim T As String = CELE_CISLO(O.CELE_CISLO(0))
        ' Clearance Z of the nearest operation, used as the first height after the change.
        Dim PREJAZD As String = "Z" & Form1.CISLO(CDbl(NAJDI_NAJBLIZSI_PREJAZD(P, J)))
        ' First XY point of the nearest operation, shifted to the zero point.
        Dim PRVY_BOD As String = XY(NAJDI_NAJBLIZSIU_SURADNICU_V_POSTUPE(P, J), NUL_BOD)

        If FANUC = True Then
            ' Looks ahead for the tool after this one, with PRVY_NASTROJ as the fallback, so the
            ' tool magazine can be pre-positioned.
            Dim DALSI As Integer = NAJDI_DALSI_NASTROJ_V_POSTUPE(P, J, O.CELE_CISLO(0), PRVY_NASTROJ)
            Dim VYMENA As String = Form_NASTAVENIA.TextBox_fanuc_pozicia_nastroja.Text & T & " " & Form_NASTAVENIA.TextBox_fanuc_vymena_nastroja.Text
            ' A second tool-position word is added only when the next tool differs. Tool 3
            ' followed by tool 3 gives no extra word; tool 3 followed by tool 5 appends the
            ' position code with 5.
            If DALSI <> O.CELE_CISLO(0) Then VYMENA += " " & Form_NASTAVENIA.TextBox_fanuc_pozicia_nastroja.Text & CELE_CISLO(DALSI)
            Dim SMER As String = Form_NASTAVENIA.TextBox_fanuc_otacky_vpravo.Text
            ' PREPINAC(0) True means right-hand rotation, and False means left-hand rotation.
            If O.PREPINAC(0) = False Then SMER = Form_NASTAVENIA.TextBox_fanuc_otacky_vlavo.Text
            NC += NC_RIADOK(RIADOK, True, KOMENTAR(O.RETAZEC(0), True))
            NC += NC_RIADOK(RIADOK, True, VYMENA)
            ' FANUC asks for the nearest speed with selector 1, and HEIDENHAIN asks with selector
            ' 2.
            NC += NC_RIADOK(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_otacky.Text & NAJDI_NAJBLIZSIE_OTACKY(P, J, 1) & " " & SMER)
            ' On FANUC, XY is reached first at rapid in absolute mode with the zero point
            ' selected. The clearance Z follows in the next block together with the tool-length
            ' compensation register for the same tool number.
            NC += NC_RIADOK(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_rychloposuv.Text & " " & Form_NASTAVENIA.TextBox_fanuc_absolutne_programovanie.Text & " " & Form_NASTAVENIA.TextBox_fanuc_nulovy_bod.Text & " " & PRVY_BOD)
            NC += NC_RIADOK(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_nacitanie_dlzkovej_korekcie.Text & " " & PREJAZD & " " & Form_NASTAVENIA.TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja.Text & T)
            ' Each enabled coolant gets its own block, so zero to three blocks follow, in the
            ' order water, air, internal.
            If O.CHLADENIE.VODA = True Then NC += NC_RIADOK(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_chladenie_voda_zapnut.Text)
            If O.CHLADENIE.VZDUCH = True Then NC += NC_RIADOK(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_chladenie_vzduch_zapnut.Text)
            If O.CHLADENIE.VNUTORNE = True Then NC += NC_RIADOK(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_vnutorne_chladenie_zapnut.Text)
        Else
            ' nazov operacie z NAJDI_..._H, chyba uz ma bodkociarku
            Dim OPERACIA As String = NAJDI_NAJBLIZSI_NAZOV_OPERACIE_H(P, J)
            ' Only names that do not already start with the comment prefix are wrapped, so the
            ' prefix never appears twice.
            If OPERACIA.StartsWith(Form_NASTAVENIA.TextBox_H_komentar.Text) = False Then OPERACIA = KOMENTAR(OPERACIA, False)
            Dim SMER As String = Form_NASTAVENIA.TextBox_H_roztocenie_vretena_vpravo.Text
            If O.PREPINAC(0) = False Then SMER = Form_NASTAVENIA.TextBox_H_roztocenie_vretena_vlavo.Text
            ' The tool definition always writes length 0. The radius is half of
            ' PLAVAJUCE_CISLO(0): a value of 10 gives radius 5.
            NC += NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_definicia_nastroja.Text & " " & T & " " & Form_NASTAVENIA.TextBox_H_dlzka_nastroja.Text & Form1.CISLO(0) & " " & Form_NASTAVENIA.TextBox_H_polomer_nastroja.Text & Form1.CISLO(O.PLAVAJUCE_CISLO(0) / 2))
            NC += NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_volanie_nastroja.Text & " " & T & " Z " & Form_NASTAVENIA.TextBox_H_otacky.Text & NAJDI_NAJBLIZSIE_OTACKY(P, J, 2) & " " & OPERACIA)
            ' The HEIDENHAIN order is the reverse of FANUC: first a rapid move to clearance Z,
            ' then the rapid XY move to the first point. The spindle start rides on that XY block.
            NC += NC_RYCHLOPOSUV(RIADOK, False, PREJAZD)
            NC += NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text & " " & PRVY_BOD & " " & Form_NASTAVENIA.TextBox_H_zrusenie_korekcie_polomeru.Text & " " & Form_NASTAVENIA.TextBox_H_rychloposuv.Text & " " & SMER)
            If O.CHLADENIE.VODA = True Then NC += NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_chladenie_voda_zap.Text)
            If O.CHLADENIE.VZDUCH = True Then NC += NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_chladenie_vzduch_zap.Text)
            If O.CHLADENIE.VNUTORNE = True Then NC += NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_chladenie_vnutorne_voda_zap.Text)
        End If
        Return NC
    End Function

    ''' <summary>
    ''' Polotovar (krok 100): HEIDENHAIN BLK FORM z rohov polotovaru, FANUC komentar.
    ''' </summary>
    Private Function NC_POLOTOVAR(ByVal P As Integer, ByVal J As Integer, ByRef RIADOK As Integer, ByVal FANUC As Boolean) As String
        ' RETAZEC(0) holds the stock name; it is used both for matching and as the fallback
        ' comment.
        Dim NAZOV As String = Form1.POSTUP(P).OPERACIE_FREZA(J).RETAZEC(0)
        ' FANUC gets only a comment naming the stock, with no geometry.
        If FANUC = True Then Return NC_RIADOK(RIADOK, True, KOMENTAR(NAZOV, True))
        For Each POL As Form1.OBRABACI_POLOTOVAR In Form1.POLOTOVAR
            ' Stock is matched by exact name, and the first match returns, so a duplicate name
            ' later in the list is never used.
            If POL.VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU = NAZOV Then
                With POL.VYSTUPNE_PARAMETRE_POLOTOVARU
                    ' BLK FORM 0.1 je najmensi bod (ROH2, spodny pridavok pod nulou), 0.2 najvacsi (ROH1)
                    Return NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_bod_polotovaru1.Text & " Z X" & Form1.CISLO(.VYSTUP_ROH2_HEIDENHAIN_X) & " Y" & Form1.CISLO(.VYSTUP_ROH2_HEIDENHAIN_Y) & " Z" & Form1.CISLO(-.VYSTUP_ROH2_HEIDENHAIN_Z)) &
                           NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_bod_polotovaru2.Text & " X" & Form1.CISLO(.VYSTUP_ROH1_HEIDENHAIN_X) & " Y" & Form1.CISLO(.VYSTUP_ROH1_HEIDENHAIN_Y) & " Z" & Form1.CISLO(.VYSTUP_ROH1_HEIDENHAIN_Z))
                End With
            End If
        Next
        ' When no stock has this name, HEIDENHAIN also gets only a comment.
        Return NC_RIADOK(RIADOK, False, KOMENTAR(NAZOV, False))
    End Function

    ''' <summary>
    ''' Vrtacie cykly: navrtavanie (10) G81/G82 alebo CYCL DEF 200, degresivne vrtanie (11) G83 alebo
    ''' 200 so zaberom Q202, zavitovanie (12) G84 alebo 207. Zoznam dier z BODY, navrat podla
    ''' PREPINAC(0) (True prejazd G98, False nabeh G99).
    ''' </summary>
    Private Function NC_VRTANIE(ByVal P As Integer, ByVal J As Integer, ByRef RIADOK As Integer, ByVal FANUC As Boolean) As String
        Dim O As Form1.FREZOVACIE_OPERACIE = Form1.POSTUP(P).OPERACIE_FREZA(J)
        Dim NUL_BOD As Form1.POCIATOK_FREZOVANIA = Form1.POSTUP(P).NUL_BOD
        ' PLAVAJUCE_CISLO(0) is the clearance height for all three cycles, whereas the other
        ' values are laid out differently per cycle.
        Dim PREJAZD As Double = O.PLAVAJUCE_CISLO(0)
        Dim POVRCH, NABEH, HLBKA, POSUV, ZABER, VYDRZ As Double
        ' casova vydrz (PREPINAC(1)) maju navrtavanie a zavitovanie, degresivne vrtanie nie
        Dim S_VYDRZOU As Boolean = False
        ' Deep drilling (11) never uses a dwell, whatever PREPINAC(1) says.
        If O.OPERACIA <> 11 Then S_VYDRZOU = O.PREPINAC(1)
        If O.OPERACIA = 10 Then
            NABEH = O.PLAVAJUCE_CISLO(1) : POVRCH = O.PLAVAJUCE_CISLO(2) : HLBKA = O.PLAVAJUCE_CISLO(3) : POSUV = O.PLAVAJUCE_CISLO(4) : VYDRZ = O.PLAVAJUCE_CISLO(5)
            ' Spot drilling reaches the whole depth in one infeed: surface 0 and depth -5 give an
            ' infeed of 5.
            ZABER = Math.Abs(HLBKA - POVRCH)
        Else
            POVRCH = O.PLAVAJUCE_CISLO(1) : HLBKA = O.PLAVAJUCE_CISLO(2) : NABEH = O.PLAVAJUCE_CISLO(3)
        End If
        ' In a single-line If, every statement after Then, including the one after the colon, is
        ' conditional, so POSUV is read from index 5 only for code 11.
        If O.OPERACIA = 11 Then ZABER = O.PLAVAJUCE_CISLO(4) : POSUV = O.PLAVAJUCE_CISLO(5)
        ' zavitovanie: PREPINAC(2) posuvom, inak stupanim na otacku
        Dim STUPANIE As Double
        If O.OPERACIA = 12 Then
            VYDRZ = O.PLAVAJUCE_CISLO(5)
            If O.PREPINAC(2) = True Then
                POSUV = O.PLAVAJUCE_CISLO(4)
                ' Pitch is feed divided by spindle speed, with the speed clamped to at least 1 so
                ' that 0 cannot divide. Feed 150 at speed 100 gives pitch 1.5.
                STUPANIE = POSUV / Math.Max(O.CELE_CISLO(0), 1)
            Else
                STUPANIE = O.PLAVAJUCE_CISLO(6)
                ' Pitch times speed gives the feed: pitch 1.25 at speed 400 gives feed 500.
                POSUV = STUPANIE * O.CELE_CISLO(0)
            End If
        End If

        ' Both dialects open with a comment block and a rapid move to clearance height before the
        ' cycle.
        Dim NC As String = NC_RIADOK(RIADOK, FANUC, KOMENTAR(O.RETAZEC(0), FANUC))
        NC += NC_RYCHLOPOSUV(RIADOK, FANUC, "Z" & Form1.CISLO(PREJAZD))
        If FANUC = True Then
            Dim CYKLUS As String = Form_NASTAVENIA.TextBox_fanuc_navrtavanie_obyc.Text
            ' The dwell variant of the cycle is chosen only for spot drilling; tapping signals its
            ' dwell through the P-word.
            If O.OPERACIA = 10 And S_VYDRZOU = True Then CYKLUS = Form_NASTAVENIA.TextBox_fanuc_navrtavanie_s_cas_vydrz.Text
            If O.OPERACIA = 11 Then CYKLUS = Form_NASTAVENIA.TextBox_fanuc_vrtat_degresivne.Text
            If O.OPERACIA = 12 Then CYKLUS = Form_NASTAVENIA.TextBox_fanuc_zavitovy_cyklus.Text
            Dim NAVRAT As String = Form_NASTAVENIA.TextBox_fanuc_navrat_na_prejazd.Text
            ' PREPINAC(0) False returns the tool to the initial R level instead of the clearance
            ' plane.
            If O.PREPINAC(0) = False Then NAVRAT = Form_NASTAVENIA.TextBox_fanuc_navrat_na_inicialnu_r.Text
            ' The parameter order is depth, then R level, then the optional dwell, then the infeed
            ' for deep drilling only, then feed.
            Dim PARAMETRE As String = " " & Form_NASTAVENIA.TextBox_fanuc_vrtanie_hlbka.Text & Form1.CISLO(HLBKA) & " " & Form_NASTAVENIA.TextBox_fanuc_vrtanie_nabeh.Text & Form1.CISLO(NABEH)
            If S_VYDRZOU = True Then PARAMETRE += " " & Form_NASTAVENIA.TextBox_fanuc_vrtanie_casova_vydrz.Text & CELE_CISLO(VYDRZ)
            If O.OPERACIA = 11 Then PARAMETRE += " " & Form_NASTAVENIA.TextBox_fanuc_vrtanie_hlbka_zaberu.Text & Form1.CISLO(ZABER)
            PARAMETRE += " " & Form_NASTAVENIA.TextBox_fanuc_posuv.Text & Form1.CISLO(POSUV)
            ' The cycle is modal. The first hole carries the return mode, cycle code and all
            ' parameters, and later holes are bare XY blocks. With no holes, only the cancel block
            ' is written.
            For I As Integer = 0 To O.BODY.Length - 1
                If I = 0 Then
                    NC += NC_RIADOK(RIADOK, True, NAVRAT & " " & CYKLUS & " " & XY(O.BODY(I), NUL_BOD) & PARAMETRE)
                Else
                    NC += NC_RIADOK(RIADOK, True, XY(O.BODY(I), NUL_BOD))
                End If
            Next
            ' The cycle is always cancelled before the final retract.
            NC += NC_RIADOK(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_zrusenie_vrtacieho_cyklu.Text)
        Else
            Dim CYKLUS As String = Form_NASTAVENIA.TextBox_H_vrtanie.Text
            ' Q-parameter numbers and values are paired by position, so the two arrays must stay
            ' the same length and order.
            Dim Q_CISLA() As Integer = {200, 201, 206, 202, 210, 203, 204, 211}
            ' Heights are relative to the surface. Surface 5, R level 7, depth -10 and clearance
            ' 50 give Q200=2, Q201=-15, Q203=5 and Q204=45. For spot drilling Q202 is the full
            ' depth, so there is one plunge.
            Dim Q_HODNOTY() As Double = {NABEH - POVRCH, HLBKA - POVRCH, POSUV, ZABER, 0, POVRCH, PREJAZD - POVRCH, 0}
            ' Q211 stays 0 unless a dwell is on; then it is VYDRZ divided by 1000, so 500 becomes
            ' 0.5.
            If S_VYDRZOU = True Then Q_HODNOTY(7) = VYDRZ / 1000
            If O.OPERACIA = 12 Then
                CYKLUS = Form_NASTAVENIA.TextBox_H_zavitovanie.Text
                ' Tapping replaces both arrays with five entries, where Q239 carries the pitch
                ' worked out above.
                Q_CISLA = {200, 201, 239, 203, 204}
                Q_HODNOTY = {NABEH - POVRCH, HLBKA - POVRCH, STUPANIE, POVRCH, PREJAZD - POVRCH}
            End If
            NC += NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_definicia_cyklu.Text & " " & CYKLUS)
            ' Each Q parameter gets its own numbered block: eight for drilling and five for
            ' tapping.
            For I As Integer = 0 To Q_CISLA.Length - 1
                NC += NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_premenna_cyklu_Q.Text & Q_CISLA(I) & "=" & Form1.CISLO(Q_HODNOTY(I)))
            Next
            For I As Integer = 0 To O.BODY.Length - 1
                ' Each hole is one rapid linear block that also calls the defined cycle, so every
                ' hole takes exactly one block number.
                NC += NC_RIADOK(RIADOK, False, Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text & " " & XY(O.BODY(I), NUL_BOD) & " " & Form_NASTAVENIA.TextBox_H_zrusenie_korekcie_polomeru.Text & " " & Form_NASTAVENIA.TextBox_H_rychloposuv.Text & " " & Form_NASTAVENIA.TextBox_H_vyvolanie_cyklu.Text)
            Next
        End If
        ' A closing rapid move to clearance height ends every drilling step in both dialects.
        NC += NC_RYCHLOPOSUV(RIADOK, FANUC, "Z" & Form1.CISLO(PREJAZD))
        Return NC
    End Function

    ''' <summary>
    ''' Frezovacie operacie s drahami v PROFILY (20 az 25, 30, 40). Posuvy, vysky a korekcia podla
    ''' rozlozenia PLAVAJUCE_CISLO/CELE_CISLO/PREPINAC v OK dialogu operacie.
    ''' </summary>
    Private Function NC_FREZOVANIE(ByVal P As Integer, ByVal J As Integer, ByRef RIADOK As Integer, ByVal FANUC As Boolean) As String
        Dim O As Form1.FREZOVACIE_OPERACIE = Form1.POSTUP(P).OPERACIE_FREZA(J)
        Dim VH As New Form1.VYSKY_HLBKY
        Dim POSUV, PRISUV As Double
        Dim S_KOREKCIOU As Boolean = False
        Dim REGISTER_D As Integer = 0
        ' Indexes 0 to 3 share one layout in every milling dialog: clearance, start Z, target Z
        ' and infeed per pass.
        VH.PREJAZD = O.PLAVAJUCE_CISLO(0)
        VH.START_Z = O.PLAVAJUCE_CISLO(1)
        VH.CIELOVA_Z = O.PLAVAJUCE_CISLO(2)
        VH.UBYTOK_NA_ZABER = O.PLAVAJUCE_CISLO(3)
        ' Codes 24, 25 and 40 leave Z_DO_ZABERU at 0, so their plunge starts at START_Z. Codes not
        ' listed here leave POSUV and PRISUV at 0.
        Select Case O.OPERACIA
            Case 20
                VH.Z_DO_ZABERU = O.PLAVAJUCE_CISLO(11) : POSUV = O.PLAVAJUCE_CISLO(10) : PRISUV = O.PLAVAJUCE_CISLO(12)
            Case 21, 30
                VH.Z_DO_ZABERU = O.PLAVAJUCE_CISLO(5) : POSUV = O.PLAVAJUCE_CISLO(6) : PRISUV = O.PLAVAJUCE_CISLO(7)
                ' Pocket-type codes 21 and 30 take the compensation switch from PREPINAC(1); code
                ' 40 takes it from PREPINAC(2).
                S_KOREKCIOU = O.PREPINAC(1) : REGISTER_D = O.CELE_CISLO(1)
            Case 22, 23
                VH.Z_DO_ZABERU = O.PLAVAJUCE_CISLO(4) : POSUV = O.PLAVAJUCE_CISLO(6) : PRISUV = O.PLAVAJUCE_CISLO(7)
            Case 24, 25
                POSUV = O.PLAVAJUCE_CISLO(6) : PRISUV = O.PLAVAJUCE_CISLO(7)
            Case 40
                POSUV = O.PLAVAJUCE_CISLO(4) : PRISUV = O.PLAVAJUCE_CISLO(5)
                S_KOREKCIOU = O.PREPINAC(2) : REGISTER_D = O.CELE_CISLO(1)
        End Select

        ' zabery v Z operacie pre drahy, ktore nenesu vlastne VYSKY_Z
        Dim ZABERY() As Form1.CIELOVE_PARAMETRE_Z_STR = {}
        ' Step-downs are computed only when the Z levels pass LEGITIMITA_UROVNI_Z and the infeed
        ' is positive.
        If Form1.LEGITIMITA_UROVNI_Z(VH).LEGITIMITA = True And VH.UBYTOK_NA_ZABER > 0 Then ZABERY = Form1.CIELOVE_PARAMETRE_Z(VH)
        ' Otherwise, or when no step-downs come back, there is a single pass. For example, start
        ' 0, target -3 and Z_DO_ZABERU 2 give one plunge from 2 down to -3.
        If ZABERY.Length = 0 Then
            ReDim ZABERY(0)
            ZABERY(0).START_Z = VH.START_Z
            ZABERY(0).CIEL_Z = VH.CIELOVA_Z
            ZABERY(0).BEZPECNY_Z_ZAREZANIA = VH.START_Z + VH.Z_DO_ZABERU
        End If

        ' The comment block is written even when the operation has no paths.
        Dim NC As String = NC_RIADOK(RIADOK, FANUC, KOMENTAR(O.RETAZEC(0), FANUC))
        If O.PROFILY Is Nothing Then Return NC
        For Each DRAHA As Form1.UNIVERZALNY_PROFIL_STR In O.PROFILY
            ' drazka wave: pohyb nastroja (vlny a prejazdy) je v POLE_OBJEKTOV_OSTAVAJUCICH1,
            ' POLE_OBJEKTOV je os drazky
            If O.OPERACIA = 23 AndAlso DRAHA.POLE_OBJEKTOV_OSTAVAJUCICH1 IsNot Nothing AndAlso DRAHA.POLE_OBJEKTOV_OSTAVAJUCICH1.Length > 0 Then DRAHA.POLE_OBJEKTOV = DRAHA.POLE_OBJEKTOV_OSTAVAJUCICH1
            ' A path's own VYSKY_Z replaces the operation-wide passes for that path only.
            Dim ZABERY_DRAHY() As Form1.CIELOVE_PARAMETRE_Z_STR = ZABERY
            If DRAHA.VYSKY_Z IsNot Nothing AndAlso DRAHA.VYSKY_Z.Length > 0 Then ZABERY_DRAHY = DRAHA.VYSKY_Z
            ' drazka wave so zarezanim: v kazdom zabere najprv zarezanie po spirale (ZAREZANIA_WAVE
            ' prveho prvku, jedno na zaber, nesie Z), potom vlny v cielovej hlbke zaberu
            Dim ZAREZANIA() As Form1.ZAREZANIE_SPIRALA_A_ROZIDENIE_STR = Nothing
            ' Plunges are taken only when the wave option is on and the path has at least one
            ' element.
            If O.OPERACIA = 23 AndAlso O.PREPINAC(1) = True AndAlso DRAHA.POLE_OBJEKTOV.Length > 0 Then ZAREZANIA = DRAHA.POLE_OBJEKTOV(0).ZAREZANIA_WAVE
            ' Plunges are used only when there is exactly one per pass and every one is
            ' legitimate. Otherwise the path falls through to normal emission below.
            If ZAREZANIA IsNot Nothing AndAlso ZAREZANIA.Length = ZABERY_DRAHY.Length AndAlso ZAREZANIA.All(Function(X) X.LEGITIMITA) Then
                For Z As Integer = 0 To ZABERY_DRAHY.Length - 1
                    Dim VLNY() As Form1.OBJEKTY_PROFILU = Form1.KOPIA_POLA_OBJEKTOV_PROFILU(DRAHA.POLE_OBJEKTOV)
                    For K As Integer = 0 To VLNY.Length - 1
                        ' Every wave element is pinned to this pass's target depth. Because the
                        ' elements then carry non-zero Z, NC_DRAHA treats the joined list as
                        ' having its own heights. With a target of exactly 0, the waves read as
                        ' flat.
                        VLNY(K).START_P_Z_VALUE = ZABERY_DRAHY(Z).CIEL_Z
                        VLNY(K).END_P_Z_VALUE = ZABERY_DRAHY(Z).CIEL_Z
                    Next
                    Dim ZABER_WAVE As Form1.UNIVERZALNY_PROFIL_STR = DRAHA
                    ZABER_WAVE.POLE_OBJEKTOV = Form1.SPOJ_OBJEKTY_PROFILOV(ZAREZANIA(Z).POLE_OBJEKTOV_PROFILU, VLNY)
                    ' The joined list is also stored in POLE_OBJEKTOV_OSTAVAJUCICH1, because
                    ' NC_DRAHA checks that field first and would otherwise take a different list.
                    ZABER_WAVE.POLE_OBJEKTOV_OSTAVAJUCICH1 = ZABER_WAVE.POLE_OBJEKTOV
                    ' Each pass is a separate one-pass path, so each gets its own rapid approach,
                    ' plunge and retract.
                    NC += NC_DRAHA(P, RIADOK, FANUC, ZABER_WAVE, {ZABERY_DRAHY(Z)}, VH.PREJAZD, POSUV, PRISUV, S_KOREKCIOU, REGISTER_D)
                Next
                ' The pass loop already emitted this path, so the normal call below is skipped.
                Continue For
            End If
            NC += NC_DRAHA(P, RIADOK, FANUC, DRAHA, ZABERY_DRAHY, VH.PREJAZD, POSUV, PRISUV, S_KOREKCIOU, REGISTER_D)
        Next
        Return NC
    End Function

    ''' <summary>
    ''' True, ak objekty nesu Z v START_P_Z_VALUE a END_P_Z_VALUE (spirala, zavit, riadkovanie).
    ''' </summary>
    Private Function NESIE_Z(ByVal OBJEKTY() As Form1.OBJEKTY_PROFILU) As Boolean
        ' Reports whether any element has a non-zero start or end Z. A path lying entirely at Z 0
        ' therefore counts as having no heights of its own.
        If OBJEKTY Is Nothing Then Return False
        For Each O As Form1.OBJEKTY_PROFILU In OBJEKTY
            If O.START_P_Z_VALUE <> 0 Or O.END_P_Z_VALUE <> 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Priamy presun z bodu A v ZA do bodu B v ZB (zarezanie, napojenie prvkov drahy).
    ''' </summary>
    Private Function OBJEKT_PRESUNU(ByVal A As Form1.B, ByVal ZA As Double, ByVal B As Form1.B, ByVal ZB As Double) As Form1.OBJEKTY_PROFILU
        ' When A equals B, this builds a purely vertical move, which is how plunges are built.
        ' Otherwise it builds a connector between two points.
        Dim O As New Form1.OBJEKTY_PROFILU
        O.JE_L = True
        O.L = Form1.PRIAMKA_Z_DVOCH_BODOV(A, B)
        O.START_P = A
        O.END_P = B
        O.START_P_Z_VALUE = ZA
        O.END_P_Z_VALUE = ZB
        Return O
    End Function

    ''' <summary>
    ''' Jeden prvok drahy emitorom dialektu; HEIDENHAIN oblúk berie dve cisla riadkov.
    ''' </summary>
    Private Function NC_PRVOK(ByRef RIADOK As Integer, ByVal FANUC As Boolean, ByVal O As Form1.OBJEKTY_PROFILU, ByVal NUL_BOD As Form1.POCIATOK_FREZOVANIA, ByVal POSUV As Double, ByVal Z As Double, ByVal S_KOREKCIOU As Boolean, ByVal G41_G42 As Boolean, ByVal REGISTER_D As Integer) As String
        Dim NC As String
        ' One number is reserved before the emitter runs, and the emitter receives it.
        RIADOK += 1
        If FANUC = True Then
            NC = RIADOK_INTERPOLACIE_FANUC(RIADOK, O, NUL_BOD, POSUV, Z, S_KOREKCIOU, G41_G42, REGISTER_D, False)
        ElseIf O.JE_K = True Then
            NC = RIADOK_INTERPOLACIE_HEIDENHAIN_CIRCULAR(RIADOK, O, NUL_BOD, POSUV, Z, S_KOREKCIOU, G41_G42, REGISTER_D, False)
        Else
            NC = RIADOK_INTERPOLACIE_HEIDENHAIN_LINEAR(RIADOK, O, NUL_BOD, POSUV, Z, S_KOREKCIOU, G41_G42, REGISTER_D, False)
        End If
        ' The emitter's extra lines are added afterwards, so a two-line HEIDENHAIN arc advances
        ' RIADOK by two in total.
        RIADOK += POCET_RIADKOV(NC) - 1
        Return NC
    End Function

    ''' <summary>
    ''' Jedna draha nastroja: pre kazdy zaber rychloposuv nad zaciatok, zarezanie posuvom PRISUV,
    ''' nabeh (oblukom cez PROFIL_Z_NABEHU alebo priamo), prvky drahy, vybeh a navrat na prejazd.
    ''' Korekcia (G41/G42, RL/RR) podla NABEH.KOREKCIA drahy, ak ju operacia zapina.
    ''' </summary>
    Private Function NC_DRAHA(ByVal P As Integer, ByRef RIADOK As Integer, ByVal FANUC As Boolean, ByVal DRAHA As Form1.UNIVERZALNY_PROFIL_STR, ByVal ZABERY() As Form1.CIELOVE_PARAMETRE_Z_STR, ByVal PREJAZD As Double, ByVal POSUV As Double, ByVal PRISUV As Double, ByVal S_KOREKCIOU As Boolean, ByVal REGISTER_D As Integer) As String
        Dim NC As String = ""
        Dim NUL_BOD As Form1.POCIATOK_FREZOVANIA = Form1.POSTUP(P).NUL_BOD
        Dim OBJEKTY() As Form1.OBJEKTY_PROFILU = DRAHA.POLE_OBJEKTOV
        ' An empty path produces nothing, not even a retract.
        If OBJEKTY Is Nothing OrElse OBJEKTY.Length = 0 Then Return NC
        ' po spirale nesie cela draha klesajuce Z v POLE_OBJEKTOV_OSTAVAJUCICH1
        If NESIE_Z(DRAHA.POLE_OBJEKTOV_OSTAVAJUCICH1) = True Then OBJEKTY = DRAHA.POLE_OBJEKTOV_OSTAVAJUCICH1
        Dim VLASTNE_Z As Boolean = NESIE_Z(OBJEKTY)
        ' When the path carries its own depths, only the first pass is kept, because the elements
        ' themselves descend.
        If VLASTNE_Z = True Then ZABERY = {ZABERY(0)}

        ' Compensation applies only when the operation enables it and the approach is marked G41
        ' or G42. Any approach other than G41, including G42, sets G41_G42 to False.
        Dim KOREKCIA As Boolean = S_KOREKCIOU And (DRAHA.NABEH.KOREKCIA = "G41" Or DRAHA.NABEH.KOREKCIA = "G42")
        Dim G41_G42 As Boolean = (DRAHA.NABEH.KOREKCIA = "G41")
        ' An arc approach wins. A straight approach is used only when there is no arc radius and
        ' the approach line has length.
        Dim NABEH_OBLUK As Boolean = DRAHA.NABEH.C.C.Polomer > 0
        Dim NABEH_PRIAMO As Boolean = NABEH_OBLUK = False And Form1.DLZKA_USECKY(DRAHA.NABEH.L_NABEH) > 0
        Dim VYBEH_OBLUK As Boolean = DRAHA.VYBEH.C.C.Polomer > 0
        Dim VYBEH_PRIAMO As Boolean = VYBEH_OBLUK = False And Form1.DLZKA_USECKY(DRAHA.VYBEH.L_NABEH) > 0

        ' The plunge point is the first element's start, or the start of the arc approach, or the
        ' first point of the approach line.
        Dim START As Form1.B = OBJEKTY(0).START_P
        Dim NABEH() As Form1.OBJEKTY_PROFILU = {}
        If NABEH_OBLUK = True Then NABEH = PROFIL_Z_NABEHU(DRAHA.NABEH, True) : START = NABEH(0).START_P
        If NABEH_PRIAMO = True Then START = Form1.PARAMETER_L_X1Y1(DRAHA.NABEH.L_NABEH)

        For Each ZABER As Form1.CIELOVE_PARAMETRE_Z_STR In ZABERY
            Dim Z As Double = ZABER.CIEL_Z
            If VLASTNE_Z = True Then Z = OBJEKTY(0).START_P_Z_VALUE
            ' Each pass moves at rapid to XY, then at rapid to the safe plunge height.
            NC += NC_RYCHLOPOSUV(RIADOK, FANUC, XY(START, NUL_BOD))
            NC += NC_RYCHLOPOSUV(RIADOK, FANUC, "Z" & Form1.CISLO(ZABER.BEZPECNY_Z_ZAREZANIA))
            ' The plunge runs at the infeed feed PRISUV without compensation, and it is skipped
            ' when the safe height already equals the cutting Z.
            If ZABER.BEZPECNY_Z_ZAREZANIA <> Z Then NC += NC_PRVOK(RIADOK, FANUC, OBJEKT_PRESUNU(START, ZABER.BEZPECNY_Z_ZAREZANIA, START, Z), NUL_BOD, PRISUV, Z, False, G41_G42, REGISTER_D)

            Dim POSLEDNY As Form1.B = START
            ' Compensation is switched on by the first cutting move only, and every later move
            ' passes False.
            Dim KOREKCIA_PRVEHO As Boolean = KOREKCIA
            If NABEH_OBLUK = True Then
                Dim TEXT As String
                If FANUC = True Then TEXT = DRAHA_NABEHU_FANUC(RIADOK, NABEH, NUL_BOD, POSUV, Z, KOREKCIA, G41_G42, REGISTER_D, False) Else TEXT = DRAHA_NABEHU_HEIDENHAIN(RIADOK, NABEH, NUL_BOD, POSUV, Z, KOREKCIA, G41_G42, REGISTER_D, False)
                RIADOK += POCET_RIADKOV(TEXT)
                NC += TEXT
                ' After an arc approach, POSLEDNY is the end of its last element, so the connector
                ' check below starts from there.
                POSLEDNY = NABEH(NABEH.Length - 1).END_P
                KOREKCIA_PRVEHO = False
            End If
            If NABEH_PRIAMO = True Then
                ' A straight approach uses one block number, reserved here before its emitter is
                ' called.
                RIADOK += 1
                If FANUC = True Then NC += DRAHA_NABEHU_VYBEH_NA_PRIAMO_FANUC(RIADOK, DRAHA.NABEH.L_NABEH, KOREKCIA, G41_G42, NUL_BOD, POSUV, True, REGISTER_D, Z) Else NC += DRAHA_NABEHU_VYBEH_NA_PRIAMO_HEIDENHAIN(RIADOK, DRAHA.NABEH.L_NABEH, KOREKCIA, G41_G42, NUL_BOD, POSUV, True, REGISTER_D, Z)
                POSLEDNY = Form1.PARAMETER_L_X2Y2(DRAHA.NABEH.L_NABEH)
                KOREKCIA_PRVEHO = False
            End If

            For Each O As Form1.OBJEKTY_PROFILU In OBJEKTY
                Dim Z_ZACIATOK As Double = Z
                Dim Z_KONIEC As Double = Z
                If VLASTNE_Z = True Then Z_ZACIATOK = O.START_P_Z_VALUE : Z_KONIEC = O.END_P_Z_VALUE
                Dim POSUV_PRVKU As Double = POSUV
                ' A positive feed stored on the element overrides the path feed for that element
                ' and for its connector.
                If O.POSUV > 0 Then POSUV_PRVKU = O.POSUV
                ' prvky, ktore nenadvazuju (zabery zavitu), sa napoja priamym presunom
                If Form1.DLZKA_USECKY(POSLEDNY, O.START_P) > 0.001 Or Math.Abs(Z - Z_ZACIATOK) > 0.001 Then
                    NC += NC_PRVOK(RIADOK, FANUC, OBJEKT_PRESUNU(POSLEDNY, Z, O.START_P, Z_ZACIATOK), NUL_BOD, POSUV_PRVKU, Z_ZACIATOK, KOREKCIA_PRVEHO, G41_G42, REGISTER_D)
                    KOREKCIA_PRVEHO = False
                End If
                NC += NC_PRVOK(RIADOK, FANUC, O, NUL_BOD, POSUV_PRVKU, Z_KONIEC, KOREKCIA_PRVEHO, G41_G42, REGISTER_D)
                KOREKCIA_PRVEHO = False
                POSLEDNY = O.END_P
                ' Z follows each element's end height, so the next connector check compares
                ' against where the tool really is.
                Z = Z_KONIEC
            Next

            Dim ZRUSENA As Boolean = False
            If VYBEH_OBLUK = True Then
                Dim TEXT As String
                ' An arc exit passes False for switching compensation on and passes KOREKCIA in
                ' the last argument.
                If FANUC = True Then TEXT = DRAHA_NABEHU_FANUC(RIADOK, PROFIL_Z_NABEHU(DRAHA.VYBEH, False), NUL_BOD, POSUV, Z, False, G41_G42, REGISTER_D, KOREKCIA) Else TEXT = DRAHA_NABEHU_HEIDENHAIN(RIADOK, PROFIL_Z_NABEHU(DRAHA.VYBEH, False), NUL_BOD, POSUV, Z, False, G41_G42, REGISTER_D, KOREKCIA)
                RIADOK += POCET_RIADKOV(TEXT)
                NC += TEXT
                ZRUSENA = True
            End If
            If VYBEH_PRIAMO = True Then
                RIADOK += 1
                If FANUC = True Then NC += DRAHA_NABEHU_VYBEH_NA_PRIAMO_FANUC(RIADOK, DRAHA.VYBEH.L_NABEH, KOREKCIA, G41_G42, NUL_BOD, POSUV, False, REGISTER_D, Z) Else NC += DRAHA_NABEHU_VYBEH_NA_PRIAMO_HEIDENHAIN(RIADOK, DRAHA.VYBEH.L_NABEH, KOREKCIA, G41_G42, NUL_BOD, POSUV, False, REGISTER_D, Z)
                ZRUSENA = True
            End If
            ' On FANUC with compensation and no exit move, the radius cancel code rides on the
            ' retract block. After an exit move the retract is plain. On HEIDENHAIN every rapid
            ' move already cancels radius compensation.
            If FANUC = True And KOREKCIA = True And ZRUSENA = False Then
                NC += NC_RYCHLOPOSUV(RIADOK, True, Form_NASTAVENIA.TextBox_fanuc_zrusenie_korekcie_polomeru.Text & " Z" & Form1.CISLO(PREJAZD))
            Else
                NC += NC_RYCHLOPOSUV(RIADOK, FANUC, "Z" & Form1.CISLO(PREJAZD))
            End If
        Next
        Return NC
    End Function

End Class
