' Loads a text or CNC file into the editor, handles mouse input on the code panel, and colours
' each line by the highlighting rules in HI_AR. OPEN_FILE splits the file into lines for
' PROCEDURA_PISMO, which fills RETAZEC. It then calls ZVYRAZNI_RIADOK on every line.
' ZVYRAZNI_RIADOK gets the matched parts from DETEGUJ_ADRESY, which in turn uses
' SEPARUJ_PODLA_VYRAZU and VYMAZ_VSETKY_TRUE_VYBERU. The mouse handlers share form fields:
' MouseMove stores MOUSE_POS and the hover flags, and Click later reads them to place
' CURSOR_LINE/CURSOR_POS_X or scroll. VIEWPORT_POS.Y is a pixel offset that is zero or negative,
' and both the scroll code and the line hit-test depend on it.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the cursor is on the end point of SE (END_LINE at END_CHAR); the start
    ''' point only decides which test applies. A one-line selection counts only when START_CHAR
    ''' differs from END_CHAR, so an empty selection gives False. Forward and backward multi-line
    ''' selections use the same end test.
    ''' </summary>
    Function KURZOR_NA_POZICII_VYBERU(ByVal SE As SE_AR) As Boolean
        KURZOR_NA_POZICII_VYBERU = False
        If SE.START_LINE = SE.END_LINE And SE.START_LINE = CURSOR_LINE Then

            If SE.START_CHAR < SE.END_CHAR Then
                If SE.END_CHAR = CURSOR_POS_X Then
                    KURZOR_NA_POZICII_VYBERU = True
                    Exit Function
                End If
            End If
            If SE.START_CHAR > SE.END_CHAR Then
                If SE.END_CHAR = CURSOR_POS_X Then
                    KURZOR_NA_POZICII_VYBERU = True
                    Exit Function
                End If
            End If
        End If
        If SE.START_LINE < SE.END_LINE And SE.END_LINE = CURSOR_LINE Then
            If SE.END_CHAR = CURSOR_POS_X Then
                KURZOR_NA_POZICII_VYBERU = True
                Exit Function
            End If
        End If
        If SE.START_LINE > SE.END_LINE And SE.END_LINE = CURSOR_LINE Then
            If SE.END_CHAR = CURSOR_POS_X Then
                KURZOR_NA_POZICII_VYBERU = True
                Exit Function
            End If
        End If
    End Function



    'PANEL NA KRESLENIE OKNA EDITORA 


    'SCROOL PARAMETRE

    Private Sub OtvoritToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OtvoritToolStripMenuItem.Click, Panel_open_file.Click
        OPEN_FILE()
    End Sub

    ''' <summary>
    ''' Asks for one file, reads it whole and rebuilds the editor from its lines. Any exception
    ''' while loading or highlighting is caught and shown as a message. Anything changed before the
    ''' failure, such as RETAZEC filled by PROCEDURA_PISMO, stays changed.
    ''' </summary>
    Sub OPEN_FILE()

        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Text a CNC súbory (*.txt;*.nc;*.cnc)|*.txt;*.nc;*.cnc|Všetky súbory (*.*)|*.*"
        openFileDialog1.Title = "Vyber súbor"
        openFileDialog1.Multiselect = False

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                Dim fileContent As String = String.Empty

                ' Načítanie obsahu vybraného súboru do stringu
                fileContent = System.IO.File.ReadAllText(openFileDialog1.FileName)
                ' StringReader.ReadLine splits on CR, LF or CRLF and drops the terminators. A
                ' final line break adds no empty line, and an empty file gives an empty list.
                Dim sr As New StringReader(fileContent)
                Dim radok As String
                Dim zoznam As New List(Of String)


                Do

                    radok = sr.ReadLine

                    If radok Is Nothing Then Exit Do

                    zoznam.Add(radok)

                Loop
                PROCEDURA_PISMO(zoznam.ToArray)
                ' The cursor goes to the start before anything can repaint the new text.
                CURSOR_LINE = 0 : CURSOR_POS_X = -1 : ZRUS_VYBER()
                ' The progress form stays open while every line is highlighted. Refresh is needed
                ' because the loop blocks message processing, so the label would not repaint by
                ' itself.
                Form_DETECT_ADRESS.Show()
                MsgBox("retazec count" & RETAZEC.Count)
                Dim i As Integer


                For i = 0 To RETAZEC.Count - 1
                    ZVYRAZNI_RIADOK(i)
                    Form_DETECT_ADRESS.Label1.Text = "Riadok: " & i & "  z " & (RETAZEC.Count - 1)
                    Form_DETECT_ADRESS.Label1.Refresh()
                Next

                Form_DETECT_ADRESS.Close()

                'preusste editor na prvy riadok 0
                VIEWPORT_POS.Y = 0
                ' Scrolls back to the top, so the view does not keep the offset from the
                ' previously loaded file.
                NASTAV_SCROOL(VIEWPORT_POS.Y)
                KRESLIC_EDITORA()
                OBNOV_GRAFIKU()
                ' Fits the 3D view camera to WorldPoint using the current size of the 3D panel.
                SetupCameraToFitPoints(WorldPoint, Panel_3DVIEW.Width, Panel_3DVIEW.Height)
                MessageBox.Show("Súbor načítaný, počet znakov: " & fileContent.Length)
            Catch ex As Exception
                MessageBox.Show("Chyba pri čítaní súboru: " & ex.Message)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' The test uses strict inequalities, so a point on the border is outside. For X=10 and
    ''' Width=20, only MP.X from 11 to 29 passes.
    ''' </summary>
    Function MOUSE_IN_RECTEANGLE(ByVal MP As Point, ByVal RECT As Rectangle) As Boolean
        MOUSE_IN_RECTEANGLE = False
        If MP.X > RECT.X And MP.X < (RECT.X + RECT.Width) Then
            If MP.Y > RECT.Y And MP.Y < (RECT.Y + RECT.Height) Then
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Runs three separate drags, decided by flags set in Click and elsewhere: the 3D view divider,
    ''' the number-column divider at VIEWPORT_POS.X, and the vertical scroll thumb. With no drag
    ''' active, it only updates hover flags and MOUSE_POS for Click to use.
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_CODE.MouseMove

        If NA_POSUVNIKU_3DVIEW_CLICK Or NA_POSUVNIKU_CISEL_CLICK Then
            Me.Cursor = Cursors.NoMoveHoriz
        Else
            Me.Cursor = Cursors.Arrow
        End If

        If NA_POSUVNIKU_3DVIEW_CLICK = True Then
            ' Converts the panel-relative point to form coordinates before passing it to the 3D
            ' divider code.
            MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU.X = Panel_CODE.Location.X + e.X
            MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU.Y = Panel_CODE.Location.Y + e.Y
            POSUN_SCROOL_HORIZONTLANY_3DVIEW(MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU)
            Exit Sub
        End If

        ' Only X from 1 to 4 px counts as hovering over the 3D view divider at the panel's left
        ' edge.
        If e.X > 0 And e.X < 5 Then
            NA_POSUVNIKU_3DVIEW = True

        Else
            NA_POSUVNIKU_3DVIEW = False

        End If


        If NA_POSUVNIKU_CISEL_CLICK = True Then
            ' The divider is not moved when the pointer is within two text heights of the right
            ' edge, which keeps the code area visible.
            If e.X > Panel_CODE.Width - 2 * VELKOST_TEXTU Then

            Else
                ' The two STARY_BOD terms cancel, so the divider follows the pointer's X exactly.
                VIEWPORT_POS.X = e.X + NA_POSUVNIKU_CISEL_STARY_BOD.X - NA_POSUVNIKU_CISEL_STARY_BOD.X
            End If

            NASTAV_SCROOL(VIEWPORT_POS.Y)
            KRESLIC_EDITORA()
        Else

            ' The pointer counts as on the number-column divider when it is less than 5 px away on
            ' either side.
            If VIEWPORT_POS.X < e.Location.X + 5 And
                VIEWPORT_POS.X > e.Location.X - 5 Then
                NA_POSUVNIKU_CISEL = True
                Me.Cursor = Cursors.NoMoveHoriz
            Else
                NA_POSUVNIKU_CISEL = False
                Me.Cursor = Cursors.Arrow
            End If

            ' Y = -1 means no position has been stored yet, so the current point is used straight
            ' away.
            If MOUSE_POS.Y = -1 Then MOUSE_POS.X = e.Location.X : MOUSE_POS.Y = e.Location.Y

            If SCROOL_VERTICAL_AREA_RANGE_IN_STLACENY = True Then

                Dim Y_pos_up As Integer = VELKOST_TEXTU
                Dim Y_pos_end As Integer = Panel_CODE.Height - VELKOST_TEXTU - SCROOL_VERICAL_AREA_RANGE.Height
                ' SCROOL_VERTICAL_PO_STLACENI_POS_Y is the grab offset inside the thumb, so the
                ' thumb keeps its grip point while dragged.
                Dim Posun_Y As Single = e.Y - SCROOL_VERTICAL_PO_STLACENI_POS_Y

                ' The thumb is clamped to the track between the up and down buttons. Both clamp
                ' branches store MOUSE_POS themselves because they exit before the update at the
                ' end.
                If Posun_Y < Y_pos_up Then

                    MOUSE_POS.X = e.Location.X : MOUSE_POS.Y = e.Location.Y
                    SCROOL_VERICAL_AREA_RANGE.Y = VELKOST_TEXTU
                    ' Besides returning the percentage, F_SCROOL_VERTICAL_PERCENT also moves
                    ' VIEWPORT_POS.Y, which is what actually scrolls the text.
                    SCROOL_VERTICAL_PERCENT = F_SCROOL_VERTICAL_PERCENT(SCROOL_VERICAL_AREA_RANGE)
                    KRESLIC_EDITORA()
                    Exit Sub
                End If
                If Posun_Y > Y_pos_end Then
                    MOUSE_POS.X = e.Location.X : MOUSE_POS.Y = e.Location.Y
                    SCROOL_VERICAL_AREA_RANGE.Y = Panel_CODE.Height - VELKOST_TEXTU - SCROOL_VERICAL_AREA_RANGE.Height
                    SCROOL_VERTICAL_PERCENT = F_SCROOL_VERTICAL_PERCENT(SCROOL_VERICAL_AREA_RANGE)
                    KRESLIC_EDITORA()
                    Exit Sub
                End If

                SCROOL_VERICAL_AREA_RANGE.Y = Posun_Y
                SCROOL_VERTICAL_PERCENT = F_SCROOL_VERTICAL_PERCENT(SCROOL_VERICAL_AREA_RANGE)
                KRESLIC_EDITORA()
            Else
                ' MOUSE_POS here still holds the previous event's point, so the hover test is one
                ' move behind the pointer.
                If MOUSE_IN_RECTEANGLE(MOUSE_POS, SCROOL_VERICAL_AREA_RANGE) = True Then
                    SCROOL_VERTICAL_AREA_RANGE_IN = True

                Else
                    SCROOL_VERTICAL_AREA_RANGE_IN = False
                End If
            End If
            MOUSE_POS.X = e.Location.X : MOUSE_POS.Y = e.Location.Y
        End If
    End Sub


    Private Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_CODE.MouseUp
        MOUSE_POS_UVOLNENE.X = e.X
        MOUSE_POS_UVOLNENE.Y = e.Y
        ' Releasing the button ends the thumb drag, so later moves stop scrolling.
        If SCROOL_VERTICAL_AREA_RANGE_IN_STLACENY = True Then
            SCROOL_VERTICAL_AREA_RANGE_IN_STLACENY = False

        End If
    End Sub

    Private Sub Panel1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_CODE.MouseDoubleClick

    End Sub

    Private Sub Panel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_CODE.MouseLeave

        ' During a thumb drag the hover flag is kept, so the thumb stays in its active state while
        ' the pointer is outside the panel.
        If SCROOL_VERTICAL_AREA_RANGE_IN_STLACENY = False Then
            SCROOL_VERTICAL_AREA_RANGE_IN = False

        End If
    End Sub

    ''' <summary>
    ''' EventArgs has no coordinates here, so the click position is the last MOUSE_POS stored by
    ''' MouseMove. Checks run in priority order: divider drag, empty text, thumb drag, scroll
    ''' buttons, then cursor placement.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_CODE.Click

        ' The divider uses click-to-toggle rather than press-and-hold: a second click anywhere
        ' ends the drag.
        If NA_POSUVNIKU_CISEL_CLICK = True Then
            NA_POSUVNIKU_CISEL_CLICK = False
            NA_POSUVNIKU_CISEL_STARY_BOD = New Point
            KRESLIC_EDITORA()


            Exit Sub
        End If


        ' First click on the hovered divider starts the drag and records the start point.
        If NA_POSUVNIKU_CISEL = True Then
            NA_POSUVNIKU_CISEL_CLICK = True

            NA_POSUVNIKU_CISEL_STARY_BOD.X = MOUSE_POS.X
            NA_POSUVNIKU_CISEL_STARY_BOD.Y = MOUSE_POS.Y
            KRESLIC_EDITORA()
            Exit Sub
        End If

        If RETAZEC.Count = 0 Then KRESLIC_EDITORA() : Exit Sub
        If SCROOL_VERTICAL_AREA_RANGE_IN_STLACENY = True Then KRESLIC_EDITORA() : Exit Sub

        ' Because VIEWPORT_POS.Y is zero or negative, adding one text height moves the view one
        ' line toward the top. At 0 % nothing changes.
        If MOUSE_IN_RECTEANGLE(MOUSE_POS, SCROOL_VERTICAL_UP_BUTTON_AREA) = True Then
            If SCROOL_VERTICAL_PERCENT = 0 Then KRESLIC_EDITORA() : Exit Sub
            VIEWPORT_POS.Y = VIEWPORT_POS.Y + VELKOST_TEXTU
            KRESLIC_EDITORA()
            Exit Sub
        End If
        If MOUSE_IN_RECTEANGLE(MOUSE_POS, SCROOL_VERTICAL_DOWN_BUTTON_AREA) = True Then
            If SCROOL_VERTICAL_PERCENT = 100 Then KRESLIC_EDITORA() : Exit Sub
            VIEWPORT_POS.Y = VIEWPORT_POS.Y - VELKOST_TEXTU
            KRESLIC_EDITORA()
            Exit Sub
        End If

        'POSLEDNE V UMIESTNENIE
        'VIEWPORT_POS.Y je vždy záporná 
        Dim FIRST_LINE_POS As Single = VIEWPORT_POS.Y / VELKOST_TEXTU * -1
        Dim MOUSE_Y As Single = MOUSE_POS.Y / VELKOST_TEXTU
        Dim LINE As Integer = Math.Floor(FIRST_LINE_POS + MOUSE_Y)
        ' A click below the last line puts the cursor on the last line.
        If LINE > RETAZEC.Count - 1 Then
            LINE = RETAZEC.Count - 1
        End If

        Dim RIADOK As RIADKY = RETAZEC.Item(LINE)

        Dim DLZKA_RIADKU As Integer = DLZKA_RIADKU_PX(LINE)
        Dim POCET_CHARAKTEROV As Integer = RIADOK.RIADOK.Count - 1
        ' Subtracting VIEWPORT_POS.X makes X relative to where the text starts, to the right of
        ' the number column.
        Dim POZICIA_X As Integer = MOUSE_POS.X - VIEWPORT_POS.X

        Dim CHARAKTER_POS As Integer = CHARAKTER_NA_POZICII_X(POZICIA_X, LINE)
        CURSOR_POS_X = 0

        CURSOR_LINE = LINE
        CURSOR_POS_X = CHARAKTER_POS
        ' With SHIFT held the selection is kept, so the click extends it to the new cursor
        ' position.
        If SHIFT = False Then ZRUS_VYBER()

        KRESLIC_EDITORA()

    End Sub
    ''' <summary>
    ''' Sums the per-character widths BOD_X, so the result is the line's width in pixels. An empty
    ''' line gives 0.
    ''' </summary>
    Function DLZKA_RIADKU_PX(ByVal RIADOK As Integer) As Integer
        Dim SUMA As Integer = 0
        Dim i As Integer
        For i = 0 To RETAZEC.Item(RIADOK).RIADOK.Count - 1
            SUMA = SUMA + RETAZEC(RIADOK).RIADOK(i).BOD_X
        Next
        Return SUMA
    End Function
    ''' <summary>
    ''' Builds prefix-sum boundaries of the character widths and returns the index of the character
    ''' left of the clicked one, with -1 for the first character. Example: widths 10,10,10 give
    ''' boundaries 0,10,20,30; X=15 lies in the second span (j=2) and returns 0.
    ''' </summary>
    Function CHARAKTER_NA_POZICII_X(ByVal X_POS As Integer, ByVal RIADOK As Integer) As Integer

        CHARAKTER_NA_POZICII_X = -1


        Dim ON_POS_ARRAY As New List(Of Integer)
        Dim SUMA As Integer = 0
        ON_POS_ARRAY.Add(SUMA)

        Dim CH_LINE As Integer

        Dim j As Integer
        For CH_LINE = 0 To RETAZEC(RIADOK).RIADOK.Count - 1

            SUMA = SUMA + RETAZEC(RIADOK).RIADOK(CH_LINE).BOD_X

            ON_POS_ARRAY.Add(SUMA)
        Next

        Dim patrí As Boolean = False

        For j = 1 To ON_POS_ARRAY.Count - 1
            ' The bounds are strict, so an X exactly on a boundary or past the line's end matches
            ' no span. It then falls through to the end-of-line index, and an empty line gives -1.
            If X_POS > ON_POS_ARRAY(j - 1) And X_POS < ON_POS_ARRAY(j) Then

                'vrati sa index - 2
                CHARAKTER_NA_POZICII_X = j - 2

                patrí = True

            End If
        Next

        ' kurzor je na poslednej pozicii
        If patrí = False Then CHARAKTER_NA_POZICII_X = RETAZEC(RIADOK).RIADOK.Count - 1

    End Function
    ''' <summary>
    ''' Turns the thumb position into a 0–100 percentage of the track and sets VIEWPORT_POS.Y to the
    ''' matching first visible line. The thumb position is read from the SCROOL_VERICAL_AREA_RANGE
    ''' field.
    ''' </summary>
    Function F_SCROOL_VERTICAL_PERCENT(ByVal VERTIKALNY_UKAZOVATEL As Rectangle) As Double

        ' vrati stupen posúvania vo vertikalnom smere Y 
        ' vypocet Y_AREA 

        Dim Y_AREA, FAPR, FZAR As Integer
        Dim MDJ As Double
        Dim PRO As Double
        'PRO je výpočet percent
        'MDJ je posun v PX na 1%

        'CELKOVA VYSKA
        Dim Y_pos_up As Integer = VELKOST_TEXTU
        Dim Y_pos_end As Integer = Panel_CODE.Height - VELKOST_TEXTU - SCROOL_VERICAL_AREA_RANGE.Height
        Y_AREA = Y_pos_end - Y_pos_up

        'ZISTI CELU MOZNU VYSKU SCROOLU Y_AREA A URCI HODNOTU NA 1%
        MDJ = Y_AREA / 100
        'zisti ofsset v pixeloch od zaciatku do DOF, zistime aj PRO
        Dim DOF As Double = SCROOL_VERICAL_AREA_RANGE.Y - VELKOST_TEXTU

        PRO = DOF / MDJ
        ' FZAR is the number of lines that fit in the panel. The division result is rounded when
        ' stored in an Integer.
        FZAR = Panel_CODE.Height / VELKOST_TEXTU

        Dim INT1 As Integer
        Dim FLOAT1 As Double
        ' When all lines fit, the function returns 100 and leaves VIEWPORT_POS unchanged.
        If RETAZEC.Count - 1 < FZAR Then
            Return 100

        Else

            INT1 = RETAZEC.Count - FZAR


        End If

        FLOAT1 = INT1 / 100

        ' Example: Height 420, VELKOST_TEXTU 20, thumb 40 give Y_AREA 340 and MDJ 3.4. Thumb Y 190
        ' gives PRO 50. With 121 lines and FZAR 21, INT1 is 100, FAPR is 50, and VIEWPORT_POS.Y
        ' becomes -1000.
        FAPR = PRO * FLOAT1
        'FINAL AKTUALNA POZICIA RIADKU

        VIEWPORT_POS.Y = FAPR * VELKOST_TEXTU * -1

        Return PRO
    End Function
    Private Sub Panel1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_CODE.MouseClick

    End Sub
    ''' <summary>
    ''' Joins the CH of each character in order. An empty array gives an empty string.
    ''' </summary>
    Function CHARAKTERY_NA_STRING(ByVal X() As CHARAKTERY) As String
        Dim SUMA As String = ""
        Dim i As Integer
        For i = 0 To X.Count - 1
            SUMA = SUMA & X(i).CH
        Next
        Return SUMA
    End Function

    Private Sub Panel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_CODE.MouseEnter

    End Sub

    ''' <summary>
    ''' Loads the highlighting rules and lists their names twice: once for editing and once for the
    ''' exclusion list. With no rules the form is not shown, because SelectedIndex = 0 needs at
    ''' least one item.
    ''' </summary>
    Private Sub NastavenieZvýraznovaniaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NastavenieZvýraznovaniaToolStripMenuItem.Click
        NACITAJ_NASTAVENIE_HIGHLIGHTING()
        Form_setting_zvyraznovanie.ListBox1.Items.Clear()
        Dim i As Integer
        For i = 0 To HI_AR.Length - 1
            Form_setting_zvyraznovanie.ListBox1.Items.Add(HI_AR(i).MENO)
        Next

        Form_setting_zvyraznovanie.ListBox_vylucit_z_adresy.Items.Clear()
        For i = 0 To HI_AR.Length - 1
            Form_setting_zvyraznovanie.ListBox_vylucit_z_adresy.Items.Add(HI_AR(i).MENO)
        Next

        If HI_AR.Length - 1 = -1 Then Exit Sub
        Form_setting_zvyraznovanie.ListBox1.SelectedIndex = 0
        Form_setting_zvyraznovanie.Show()

    End Sub
    ''' <summary>
    ''' Finds the highlighted parts of one line. Each HI_AR rule is matched against the line text. A
    ''' part is then dropped when another part, named in its VYLUCIT_Z_VYBERU list, makes
    ''' VYRAZ_VO_VYRAZE return True for the pair.
    ''' </summary>
    Public Function DETEGUJ_ADRESY(ByVal RIADOK As Integer) As CAST_OODELENA_SEPARATORMY()
        ' SPRACOVAVA JEDEN RIADOK

        Dim ZNAK As CHARAKTERY
        Dim CH_STRING As String = ""
        Dim RIADOK_ZVYRAZENY() As CAST_OODELENA_SEPARATORMY
        Dim i As Integer

        For i = 0 To RETAZEC(RIADOK).RIADOK.Count - 1
            CH_STRING = CH_STRING & RETAZEC(RIADOK).RIADOK(i).CH
        Next

        Dim xjj As Integer
        ' Resets every character to black on white, keeping CH, BOD_X and HODNOTA. ZNAK's CHYBA is
        ' never set, so earlier error marks are cleared as well.
        For xjj = 0 To RETAZEC(RIADOK).RIADOK.Count - 1
            ZNAK.CH = RETAZEC(RIADOK).RIADOK(xjj).CH
            ZNAK.FARBA_TEXTU = Color.Black
            ZNAK.BOD_X = RETAZEC(RIADOK).RIADOK(xjj).BOD_X
            ZNAK.FARBA_POZADIA = Color.White
            ZNAK.HODNOTA = RETAZEC(RIADOK).RIADOK(xjj).HODNOTA

            RETAZEC(RIADOK).RIADOK(xjj) = ZNAK

        Next

        'ZMAZ VSETKE NASTAVENIA V RÁMCI JEDNEHO RIADKU

        ReDim RIADOK_ZVYRAZENY(-1)
        Dim OO As Integer
        ' Parts are appended in HI_AR order, and ZVYRAZNI_RIADOK relies on that order.
        For OO = 0 To HI_AR.Length - 1

            Dim RADOK_ROZDELENY() As CAST_OODELENA_SEPARATORMY = SEPARUJ_PODLA_VYRAZU(HI_AR(OO).MENO, CH_STRING)

            Dim jj As Integer
            For jj = 0 To RADOK_ROZDELENY.Length - 1
                ReDim Preserve RIADOK_ZVYRAZENY(RIADOK_ZVYRAZENY.Length - 1 + 1)
                RIADOK_ZVYRAZENY(RIADOK_ZVYRAZENY.Length - 1) = RADOK_ROZDELENY(jj)
            Next
        Next


        Dim ii As Integer, ll As Integer
        ' Only marks parts with OP; removal happens after all pairs are checked, so a part that
        ' will be dropped can still exclude others.
        For ii = 0 To RIADOK_ZVYRAZENY.Length - 1

            Dim VYLUCIT_Z_V() As String = RIADOK_ZVYRAZENY(ii).VYLUCIT_Z_VYBERU

            For ll = 0 To VYLUCIT_Z_V.Length - 1

                Dim nn As Integer = 0


                For nn = 0 To RIADOK_ZVYRAZENY.Length - 1
                    If RIADOK_ZVYRAZENY(nn).NAZOV = VYLUCIT_Z_V(ll) Then

                        If VYRAZ_VO_VYRAZE(RIADOK_ZVYRAZENY(ii), RIADOK_ZVYRAZENY(nn)) = True Then RIADOK_ZVYRAZENY(ii).OP = True
                    End If
                Next

            Next
        Next

        RIADOK_ZVYRAZENY = VYMAZ_VSETKY_TRUE_VYBERU(RIADOK_ZVYRAZENY)
        Return RIADOK_ZVYRAZENY
    End Function
    Sub ZVYRAZNI_RIADOK(ByVal RIADOK As Integer)
        Dim RIADOK_ZVYRAZENY As RIADKY ' jeden RIADOK MA INDEX I 

        'NAJDI CHARAKTERRY  A DANM A CELY RIADOK + CHARAOKETERY NA DANI INDEX ZVYRAZNI

        Dim RADOK_ROZDELENY() As CAST_OODELENA_SEPARATORMY = DETEGUJ_ADRESY(RIADOK)


        Dim ii As Integer
        For ii = 0 To RADOK_ROZDELENY.Length - 1

            Dim START As Integer = RADOK_ROZDELENY(ii).START_INDEX
            Dim KONIEC As Integer = RADOK_ROZDELENY(ii).END_INDEX
            Dim jj As Integer
            Dim Znak As CHARAKTERY
            ' START_INDEX..END_INDEX is inclusive. Where parts overlap, the later part overwrites
            ' the colours, so rules later in HI_AR take precedence.
            For jj = START To KONIEC

                Znak.CH = RETAZEC(RIADOK).RIADOK(jj).CH
                Znak.FARBA_TEXTU = RADOK_ROZDELENY(ii).FARBA
                Znak.FARBA_POZADIA = RADOK_ROZDELENY(ii).FARBA_POZADIA
                Znak.BOD_X = RETAZEC(RIADOK).RIADOK(jj).BOD_X
                Znak.HODNOTA = RETAZEC(RIADOK).RIADOK(jj).HODNOTA
                Znak.CHYBA = RADOK_ROZDELENY(ii).CHYBA


                RETAZEC(RIADOK).RIADOK(jj) = Znak

            Next

        Next
        ' KONTROLNY_RETAZEC is emptied on each call, so it only describes the parts of the most
        ' recently highlighted line.
        ReDim Preserve KONTROLNY_RETAZEC(-1)
        Dim i As Integer
        For i = 0 To RADOK_ROZDELENY.Length - 1

            Dim xt As String = ""
            Dim j As Integer
            For j = 0 To RADOK_ROZDELENY(i).VYLUCIT_Z_VYBERU.Length - 1

                xt = xt & RADOK_ROZDELENY(i).VYLUCIT_Z_VYBERU(j) & ":"

            Next
            ReDim Preserve KONTROLNY_RETAZEC(KONTROLNY_RETAZEC.Length - 1 + 1)
            KONTROLNY_RETAZEC(KONTROLNY_RETAZEC.Length - 1) = "[" & i & "] " & RADOK_ROZDELENY(i).NAZOV & " " & RADOK_ROZDELENY(i).START_INDEX & " " & RADOK_ROZDELENY(i).END_INDEX & " " & RADOK_ROZDELENY(i).OP & " " & xt & " ZA_ADRESOV=" & RADOK_ROZDELENY(i).PREMENNA_ZA_ADRESOV & " CHYBA=" & RADOK_ROZDELENY(i).CHYBA
        Next

        ' PARAMETRE_ADRESY is computed only after the line's characters have been recoloured, and
        ' the updated copy replaces the line in RETAZEC.
        RIADOK_ZVYRAZENY = KOPIA_JEDNEHO_RIADKU(RETAZEC.Item(RIADOK))
        RIADOK_ZVYRAZENY.PARAMETRE_KODU = PARAMETRE_ADRESY(RIADOK)
        RETAZEC(RIADOK) = RIADOK_ZVYRAZENY
    End Sub
    ''' <summary>
    ''' Returns a new array of the parts whose OP is False, in their original order. An empty input
    ''' gives an empty array.
    ''' </summary>
    Function VYMAZ_VSETKY_TRUE_VYBERU(ByVal X() As CAST_OODELENA_SEPARATORMY) As CAST_OODELENA_SEPARATORMY()
        Dim ARRAY() As CAST_OODELENA_SEPARATORMY
        ReDim ARRAY(-1)
        Dim i As Integer
        For i = 0 To X.Length - 1
            If X(i).OP = False Then

                ReDim Preserve ARRAY(ARRAY.Length - 1 + 1)
                ARRAY(ARRAY.Length - 1) = X(i)
            End If

        Next

        Return ARRAY

    End Function

End Class
