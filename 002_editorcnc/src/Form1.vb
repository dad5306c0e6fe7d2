' Sets up the CNC program editor window, reads the machine's code numbers from the Moznosti_stroja
' options window, and draws the program text with its own scrollbar onto the code panel.
' PROCEDURA_PISMO turns raw text lines into RETAZEC, a list of lines made of per-character records
' that each carry text, colours, width and an error flag. KRESLIC_EDITORA reads RETAZEC together
' with the shared VIEWPORT_POS offset, cursor, selection and scrollbar fields, and paints one full
' frame on an off-screen bitmap before copying it to Panel_CODE. The Paint event calls the
' renderer, and MouseDown records whether the press landed on the scrollbar thumb, which changes
' the thumb colour on the next repaint. Form1_Load loads the code lists and sets layout and scroll
' limits before it creates the empty document and scrolls.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'SCROOL podla vertikoalnej polohy textu v editore

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'do lista3 vytvorit tlacitko REFRESH 3D
        ICO_3D_REFRESH.MakeTransparent(Color.White)
        ' MakeTransparent turns the white pixels of each icon transparent, so the panel behind
        ' shows through where the icon is white.
        Panel_3D_REFRESH.BackgroundImage = ICO_3D_REFRESH

        ICO_SAVE_FILE.MakeTransparent(Color.White)
        Panel_save_file.BackgroundImage = ICO_SAVE_FILE

        ICO_OPEN_FILE.MakeTransparent(Color.White)
        Panel_open_file.BackgroundImage = ICO_OPEN_FILE

        ICO_NEW_FILE.MakeTransparent(Color.White)
        Panel_new_file.BackgroundImage = ICO_NEW_FILE

        ' The two viewport icons are only made transparent here; this method puts neither of them
        ' on a panel.
        ICO_VIEWPORT_KEY.MakeTransparent(Color.White)
        ICO_VIEWPORT_MOUSE.MakeTransparent(Color.White)

        'zalozka - Othografic view port 
        AddHandler Panel_3DVIEW.MouseWheel, New MouseEventHandler(AddressOf Panel_3DVIEW_MOSEWHEEL)

        ' The code lists are read from the options window before any document exists, so every
        ' later use of the ZOZNAM arrays sees the configured numbers.
        NACITAJ_ZOZNAMY_KODOV()

        NACITAJ_NASTAVENIE_HIGHLIGHTING()

        ' Text starts 60 pixels from the left edge of the panel, leaving a column for line
        ' numbers; a Y of 0 shows the first line at the top.
        VIEWPORT_POS.X = 60
        VIEWPORT_POS.Y = 0

        ' The thumb may travel only between the up and down buttons, which are squares
        ' VELKOST_TEXTU pixels high at the top and bottom of the scrollbar.
        SCROOL_VERTICAL_POSITION_MIN_VALUE = VELKOST_TEXTU
        SCROOL_VERTICAL_POSITION_MAX_VALUE = Panel_CODE.Height - VELKOST_TEXTU

        ' The thumb starts right under the up button.
        SCROOL_VERICAL_AREA_RANGE.Y = VELKOST_TEXTU

        ' Y = -1 puts the stored mouse position above the panel, so no hit test can match the
        ' thumb before the mouse has moved.
        MOUSE_POS.X = 0
        MOUSE_POS.Y = -1

        ' The code panel fills the gap up to the 3D view, and the 3D view takes the rest of the
        ' form width minus a 40 pixel margin; the camera fit below needs these final sizes.
        Panel_CODE.Width = Panel_3DVIEW.Location.X - Panel_CODE.Location.X
        Panel_3DVIEW.Width = Me.Width - Panel_CODE.Width - 40

        ' Fits the 3D camera to WorldPoint, using the size of the 3D panel that was just computed.
        SetupCameraToFitPoints(WorldPoint, Panel_3DVIEW.Width, Panel_3DVIEW.Height)

        'program zacina s prazdnym dokumentom
        NOVY_SUBOR()

        ' Scroll state is set from the starting vertical offset only after NOVY_SUBOR has created
        ' the document.
        NASTAV_SCROOL(VIEWPORT_POS.Y)

        'rozlozenie podla konecnej velkosti okna (po zmene mierky podla pisma)
        Form1_SizeChanged(Me, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' Nacita zoznamy G a M kodov z okna Moznosti_stroja (pri starte a po zatvoreni okna).
    ''' </summary>
    Sub NACITAJ_ZOZNAMY_KODOV()

        ' Integer.Parse throws a FormatException on an empty or non-numeric text box, which stops
        ' the method and leaves the remaining entries unchanged.
        ZOZNAM_TYPOV_POSUVU(0) = Integer.Parse(Moznosti_stroja.TextBox_rychloposuv.Text)
        ZOZNAM_TYPOV_POSUVU(1) = Integer.Parse(Moznosti_stroja.TextBox_prac_posuv.Text)
        ZOZNAM_TYPOV_POSUVU(2) = Integer.Parse(Moznosti_stroja.TextBox_kruhova_interpolacia_smer_hr.Text)
        ZOZNAM_TYPOV_POSUVU(3) = Integer.Parse(Moznosti_stroja.TextBox_kruhova_interpolacia_proti_smer_hr.Text)
        ZOZNAM_TYPOV_POSUVU(4) = Integer.Parse(Moznosti_stroja.TextBox_vrtanie_obycajne.Text)
        ZOZNAM_TYPOV_POSUVU(5) = Integer.Parse(Moznosti_stroja.TextBox_vrtanie_s_cas_vydrz.Text)
        ZOZNAM_TYPOV_POSUVU(6) = Integer.Parse(Moznosti_stroja.TextBox_vrtanie_degresivne.Text)
        ZOZNAM_TYPOV_POSUVU(7) = Integer.Parse(Moznosti_stroja.TextBox_vrtanie_zavitovanie.Text)
        ZOZNAM_TYPOV_POSUVU(8) = Integer.Parse(Moznosti_stroja.TextBox_vrtanie_zrus.Text)

        ZOZNAM_ROVIN_FREZOVANIA(0) = Integer.Parse(Moznosti_stroja.TextBox_rovina_xy.Text)
        ZOZNAM_ROVIN_FREZOVANIA(1) = Integer.Parse(Moznosti_stroja.TextBox_rovina_zx.Text)
        ZOZNAM_ROVIN_FREZOVANIA(2) = Integer.Parse(Moznosti_stroja.TextBox_rovina_yz.Text)

        ZOZNAM_TYPOV_KOREKCIE(0) = Integer.Parse(Moznosti_stroja.TextBox_korekcia_zlava.Text)
        ZOZNAM_TYPOV_KOREKCIE(1) = Integer.Parse(Moznosti_stroja.TextBox_korekcia_zprava.Text)
        ZOZNAM_TYPOV_KOREKCIE(2) = Integer.Parse(Moznosti_stroja.TextBox_vypnut_korekciu.Text)

        ' These five entries are fixed values here instead of being read from the options window.
        ZOZNAM_NULOVYCH_BODOV(0) = 54
        ZOZNAM_NULOVYCH_BODOV(1) = 55
        ZOZNAM_NULOVYCH_BODOV(2) = 56
        ZOZNAM_NULOVYCH_BODOV(3) = 57
        ZOZNAM_NULOVYCH_BODOV(4) = 58

        ZOZNAM_TYP_PROGRAMOVANIA_ABS_INC(0) = Integer.Parse(Moznosti_stroja.TextBox_absolutne.Text)
        ZOZNAM_TYP_PROGRAMOVANIA_ABS_INC(1) = Integer.Parse(Moznosti_stroja.TextBox_inkrementalne.Text)

        ZOZNAM_OVLADANIA_VRETENA(0) = Integer.Parse(Moznosti_stroja.TextBox_spindle_forward.Text)
        ZOZNAM_OVLADANIA_VRETENA(1) = Integer.Parse(Moznosti_stroja.TextBox_spindle_backward.Text)
        ZOZNAM_OVLADANIA_VRETENA(2) = Integer.Parse(Moznosti_stroja.TextBox_spindle_stop.Text)
        ZOZNAM_OVLADANIA_VRETENA(3) = Integer.Parse(Moznosti_stroja.TextBox_spindle_emulsion_and_forward.Text)
        ZOZNAM_OVLADANIA_VRETENA(4) = Integer.Parse(Moznosti_stroja.TextBox_spindle_emulsion_and_backward.Text)

        ZOZNAM_OVLADANIA_CHLADENIA(0) = Integer.Parse(Moznosti_stroja.TextBox_emulsion_on.Text)
        ZOZNAM_OVLADANIA_CHLADENIA(1) = Integer.Parse(Moznosti_stroja.TextBox_vzduch_on.Text)
        ZOZNAM_OVLADANIA_CHLADENIA(2) = Integer.Parse(Moznosti_stroja.TextBox_chladenie_off.Text)

    End Sub

    ''' <summary>
    ''' Draws the whole editor in one pass: striped line backgrounds, line numbers, per-character
    ''' colours, selection, error underlines, the caret, a scrollbar with two tick rulers and the
    ''' thumb, then copies the frame to Panel_CODE.
    ''' </summary>
    Public Sub KRESLIC_EDITORA()

        Dim bmp As Bitmap
        Dim g As Graphics
        Dim P_STR As Point
        Dim P_MM As Point
        Dim POCIATOK As Integer
        Dim KONIEC As Integer
        Dim kocka As Pen
        Dim POSY_MIN As Double
        Dim POSY_MAX As Double
        Dim PREVRATENY_JUMPER As Boolean
        Dim zobrazit_po_riadkov As Integer
        Dim pocet_riadkov_klesanie As Integer
        Dim POSUN_X As Single

        POCET_VYKRESLENI_EDITORA = POCET_VYKRESLENI_EDITORA + 1
        Label_pocet_vykresleni_editora.Text = POCET_VYKRESLENI_EDITORA

        'spustit pri posune viewportu
        If STRING_CODE = "" Then
            ' The repaint counter shown in the label goes up even when there is no text and
            ' nothing is drawn.
            Exit Sub
        End If

        bmp = New Bitmap(Panel_CODE.Width, Panel_CODE.Height)
        g = Graphics.FromImage(bmp)

        g.FillRectangle(Brushes.White, 0, 0, Panel_CODE.Width, Panel_CODE.Height)
        g.SmoothingMode = SmoothingMode.AntiAlias

        'POSOUVANIE pozadia podla viewportu
        P_STR.X = Single.Parse(CURSOR_POS_X)
        P_STR.Y = CURSOR_LINE
        kocka = New Pen(Brushes.Black, 4)

        'nastavenie viewportu pre posun
        POSUN_X = VIEWPORT_POS.X
        ' The caret x is the left offset plus the widths of characters 0 through CURSOR_POS_X
        ' inclusive, so the caret sits on the right edge of that character.
        For n = 0 To CInt(CURSOR_POS_X)
            POSUN_X = POSUN_X + RETAZEC(CURSOR_LINE).RIADOK(n).BOD_X
        Next

        'posuv riadku - vertikalny posuv - povodne som pouzil jednoduchy viewport
        POSY_MIN = CURSOR_LINE * VELKOST_TEXTU + VIEWPORT_POS.Y
        ' The caret spans one text row plus 6 pixels; with CURSOR_LINE 3, VELKOST_TEXTU 20 and
        ' VIEWPORT_POS.Y -40 it runs from y 20 to y 46, and it is drawn after the line loop so it
        ' lies over the text.
        POSY_MAX = CURSOR_LINE * VELKOST_TEXTU + VELKOST_TEXTU + 6 + VIEWPORT_POS.Y

        '################################################################################################################################
        '######## pozadie

        If SHIFT = True Then

            ' While SHIFT is set, a small blue square is drawn at panel point 200,200.
            g.FillRectangle(Brushes.Blue, 200, 200, 10, 10)

        End If

        ' Translucent brushes: selection is sky blue at alpha 100, and the row bands are black at
        ' alpha 5 and alpha 10, so they only tint what is already drawn.
        Dim BG_COLOR_PREVRATENY As SolidBrush = New SolidBrush(Color.FromArgb((100), System.Drawing.Color.LightSkyBlue))
        Dim FONT_CISLO As New Font("Courier New", 10)
        Dim PAS_SVETLY As New SolidBrush(Color.FromArgb((5), 0, 0, 0))
        Dim PAS_TMAVY As New SolidBrush(Color.FromArgb((10), 0, 0, 0))

        ' Number of rows that fit on the panel; a height of 400 with VELKOST_TEXTU 20 gives 20
        ' rows.
        zobrazit_po_riadkov = Panel_CODE.Height / Integer.Parse(VELKOST_TEXTU) 'vypocet pocet zobrazenych riadkov
        POCIATOK = 0
        KONIEC = 0
        pocet_riadkov_klesanie = 0
        PREVRATENY_JUMPER = False

        'prechod a vytvorenie pozadia riadkov
        'spracovat pre RIADKY alebo PRVY roven zoznamu RETAZEC
        For c = 0 To RETAZEC.Count - 1

            ' The band flag is updated for every line, hidden lines included, so the light and
            ' dark pattern follows the line index and does not shift as the view scrolls.
            PREVRATENY_JUMPER = PREVRAT_JUMPER(PREVRATENY_JUMPER)
            Dim posun_zaciatok As Boolean = False
            Dim posun_koniec As Boolean = False

            'vypocitanie POCIATOK , KONIEC RIADKU na ktory je mozne sa skocit JUMP not Safe verzon jumpu
            POCIATOK = CInt(VIEWPORT_POS.Y * (-1) / VELKOST_TEXTU)

            ' POCIATOK is the first visible line; VIEWPORT_POS.Y -100 with VELKOST_TEXTU 20 gives
            ' 5, and CInt rounds to the nearest integer, so -50 gives 2.5 and rounds to 2.
            If (c < POCIATOK) Then 'detekcia ci je jumper v kodu vo viditelnom rozmedzy
                posun_zaciatok = True
            End If

            ' KONIEC is the last visible line; with POCIATOK 5 and 20 visible rows it is 24, and
            ' lines outside 5 through 24 skip all drawing.
            KONIEC = CInt(VIEWPORT_POS.Y * (-1) / VELKOST_TEXTU + zobrazit_po_riadkov - 1)

            If c > KONIEC Then 'detekcia ci je jumper v kodu vo viditelnom rozmedzy
                posun_koniec = True
            End If

            If (posun_zaciatok = True) Then
                GoTo END_FOR
            End If

            If (posun_koniec = True) Then
                GoTo END_FOR
            End If

            pocet_riadkov_klesanie = pocet_riadkov_klesanie + 1

            '######################################################
            '######  LINE NUMBER
            g.DrawString(c, FONT_CISLO, Brushes.LightGray, 0, c * VELKOST_TEXTU + VIEWPORT_POS.Y)
            '######################################################
            '###### POSUVY riadkov na pozadie

            For v = 0 To RETAZEC(c).RIADOK.Count - 1

                ' SHIFT_X adds the widths of characters 0 through v, so SHIFT_X minus the width of
                ' v is the left edge of character v; this sum is recomputed for each character.
                Dim SHIFT_X As Single = VIEWPORT_POS.X

                'jumper PREVRATENY LEN SOM POUZIL PRE PRACU S KLAVESNICOU V INPUTOPM POLI
                For n = 0 To v
                    SHIFT_X = SHIFT_X + RETAZEC(c).RIADOK(n).BOD_X
                Next

                Dim FG_ZNAK As SolidBrush = New SolidBrush(RETAZEC(c).RIADOK(v).FARBA_TEXTU)

                Using BG_ZNAK As New SolidBrush(RETAZEC(c).RIADOK(v).FARBA_POZADIA)
                    ' The character cell is shifted 3 pixels right and 1 down from where the text
                    ' is drawn, and it is as wide as the character's BOD_X.
                    g.FillRectangle(BG_ZNAK, (SHIFT_X - RETAZEC(c).RIADOK(v).BOD_X) + 3, (Single.Parse(c * VELKOST_TEXTU)) + 1 + VIEWPORT_POS.Y, RETAZEC(c).RIADOK(v).BOD_X, Single.Parse(VELKOST_TEXTU))
                End Using

                ' The glyph is drawn in the character's own text colour; a selected character is
                ' painted over with the blue overlay and blue text just after this.
                g.DrawString(RETAZEC(c).RIADOK(v).CH, FONT_TEXT, FG_ZNAK, SHIFT_X - RETAZEC(c).RIADOK(v).BOD_X, c * VELKOST_TEXTU + VIEWPORT_POS.Y)
                FG_ZNAK.Dispose()

                If CHAR_IN_AREA(c, v, SELECTED_AREA) = True Then
                    g.FillRectangle(BG_COLOR_PREVRATENY, (SHIFT_X - RETAZEC(c).RIADOK(v).BOD_X) + 3, (Single.Parse(c * VELKOST_TEXTU)) + 1 + VIEWPORT_POS.Y, RETAZEC(c).RIADOK(v).BOD_X, Single.Parse(VELKOST_TEXTU))
                    g.DrawString(RETAZEC(c).RIADOK(v).CH, FONT_TEXT, Brushes.Blue, SHIFT_X - RETAZEC(c).RIADOK(v).BOD_X, c * VELKOST_TEXTU + VIEWPORT_POS.Y)
                End If

                If RETAZEC(c).RIADOK(v).CHYBA = True Then
                    'vykreslenie chyby
                    Dim CHY_P As Point
                    Dim CHY_K As Point
                    ' The underline x is v times this character's width, which equals its left
                    ' edge only while all characters in the line share one width, as
                    ' PROCEDURA_PISMO assigns; it is drawn 3 pixels above the bottom of the row.
                    CHY_P.X = (CSng(v) * RETAZEC(c).RIADOK(v).BOD_X + VIEWPORT_POS.X) + 3
                    CHY_P.Y = (Single.Parse(c * VELKOST_TEXTU) - 3) + VIEWPORT_POS.Y + VELKOST_TEXTU
                    CHY_K.X = (CHY_P.X + VELKOST_TEXTU - 3)
                    CHY_K.Y = (Single.Parse(c * VELKOST_TEXTU) - 3) + VIEWPORT_POS.Y + VELKOST_TEXTU
                    ' A red 3 pixel line with a 1 pixel yellow line on top of it gives a
                    ' two-coloured underline.
                    Using PERO_CERVENE As New Pen(Brushes.Red, 3), PERO_ZLTE As New Pen(Brushes.Yellow, 1)
                        g.DrawLine(PERO_CERVENE, CHY_P, CHY_K)
                        g.DrawLine(PERO_ZLTE, CHY_P, CHY_K)
                    End Using
                End If

            Next

            ' Each visible row gets a light or dark band depending on the flag; the band stops
            ' VELKOST_TEXTU pixels short of the right edge so it does not cover the scrollbar.
            If PREVRATENY_JUMPER = True Then
                g.FillRectangle(PAS_SVETLY, 0, (Single.Parse(c * VELKOST_TEXTU)) + 1 + VIEWPORT_POS.Y, Panel_CODE.Width - VELKOST_TEXTU, Single.Parse(VELKOST_TEXTU))
            End If

            If PREVRATENY_JUMPER = False Then
                g.FillRectangle(PAS_TMAVY, 0, (Single.Parse(c * VELKOST_TEXTU)) + 1 + VIEWPORT_POS.Y, Panel_CODE.Width - VELKOST_TEXTU, Single.Parse(VELKOST_TEXTU))
            End If

END_FOR:
        Next
        '###############################################################################################################################
        '### VERTIKALNA LINKA U JEDNOTLIVYCH RIADKOV (ko zaciatku textu)
        g.DrawLine(kocka, (POSUN_X + 3), Single.Parse(POSY_MIN), (POSUN_X + 3), Single.Parse(POSY_MAX))
        '###############################################################################################################################
        '### Posuvny VERTIKALNY scrool
        Dim VR_SCR_AREA As Rectangle
        Dim UP_BUT As Rectangle
        Dim DOWN_BUT As Rectangle

        ' The scrollbar is a column VELKOST_TEXTU wide at the right edge, cleared to white over
        ' anything drawn there before.
        VR_SCR_AREA.X = Panel_CODE.Width - VELKOST_TEXTU
        VR_SCR_AREA.Y = 0
        VR_SCR_AREA.Width = VELKOST_TEXTU
        VR_SCR_AREA.Height = Panel_CODE.Height

        g.FillRectangle(Brushes.White, VR_SCR_AREA)
        g.FillRectangle(Brushes.Black, Panel_CODE.Width - VELKOST_TEXTU, 0, VELKOST_TEXTU, VELKOST_TEXTU)

        'arrow UP
        Dim ARROW_UP(2) As Point
        ' Triangle inset 5 pixels from the sides of the top square, with its tip 5 pixels from the
        ' top edge.
        ARROW_UP(0).X = Panel_CODE.Width - VELKOST_TEXTU + 5
        ARROW_UP(0).Y = VELKOST_TEXTU - 5
        ARROW_UP(1).X = Panel_CODE.Width - VELKOST_TEXTU / 2
        ARROW_UP(1).Y = 5
        ARROW_UP(2).X = Panel_CODE.Width - 5
        ARROW_UP(2).Y = VELKOST_TEXTU - 5

        g.FillPolygon(Brushes.White, ARROW_UP)

        'BOTTOM
        g.FillRectangle(Brushes.Black, Panel_CODE.Width - VELKOST_TEXTU, Panel_CODE.Height - VELKOST_TEXTU, VELKOST_TEXTU, VELKOST_TEXTU)

        Dim ARROW_DOWN(2) As Point
        ' Same triangle turned over inside the bottom square.
        ARROW_DOWN(0).X = Panel_CODE.Width - VELKOST_TEXTU + 5
        ARROW_DOWN(0).Y = Panel_CODE.Height - VELKOST_TEXTU + 5
        ARROW_DOWN(1).X = Panel_CODE.Width - VELKOST_TEXTU / 2
        ARROW_DOWN(1).Y = Panel_CODE.Height - 5
        ARROW_DOWN(2).X = Panel_CODE.Width - 5
        ARROW_DOWN(2).Y = Panel_CODE.Height - VELKOST_TEXTU + 5

        g.FillPolygon(Brushes.White, ARROW_DOWN)

        'nastavenie BOX-u pohybu scroolbaru

        UP_BUT.X = Panel_CODE.Width - VELKOST_TEXTU
        ' The button rectangles are saved to shared fields on every repaint, so they follow the
        ' current panel size.
        UP_BUT.Y = 0
        UP_BUT.Width = VELKOST_TEXTU
        UP_BUT.Height = VELKOST_TEXTU
        SCROOL_VERTICAL_UP_BUTTON_AREA = UP_BUT

        DOWN_BUT.X = Panel_CODE.Width - VELKOST_TEXTU
        DOWN_BUT.Y = Panel_CODE.Height - VELKOST_TEXTU
        DOWN_BUT.Width = VELKOST_TEXTU
        DOWN_BUT.Height = VELKOST_TEXTU
        SCROOL_VERTICAL_DOWN_BUTTON_AREA = DOWN_BUT

        ' Tick spacing of the fixed ruler: the track between the buttons divided into 100 steps;
        ' 20 visible rows at 20 pixels give (400 - 40) / 100 = 3.6 pixels.
        Dim RIADKOVY_POSUV As Double = ((zobrazit_po_riadkov * VELKOST_TEXTU) - (2 * VELKOST_TEXTU)) / 100 'krok scroolu ... poktial chcme aby bol 100% celkova vyska dalsimi riadkami delena sirka 100.

        Dim AREA_SCR_POSY As Integer 'Vx Y cislo kam sa nastavi bod znacky

        ' The fixed ruler starts right under the up button.
        AREA_SCR_POSY = VELKOST_TEXTU 'minimalni poloha na ciselnej vertikalnej linke
        Dim POSUVY As Integer
        POSUVY = -1
        Dim POSUV_LINE As Integer = 0

        '###############################################################################################################################
        '### Posuvny HORIZONTNALNA CISELNY scrool - pozadie

        Do
            ' The counter goes 0 to 9 and restarts: 0 gives a 10 pixel red tick, 5 a 7 pixel green
            ' tick, all others 2 pixel grey ticks, drawn leftwards from the scrollbar edge; 101
            ' ticks mark 0 to 100 percent.
            POSUVY += 1
            'zistic ktory je nasobok 5
            Dim body_startX As Integer = Panel_CODE.Width - VELKOST_TEXTU - 2
            Dim bodY_color As Color

            bodY_color = Color.Gray

            If POSUVY = 5 Then
                bodY_color = Color.LimeGreen
                body_startX = Panel_CODE.Width - VELKOST_TEXTU - 7
            End If

            If POSUVY = 10 Then
                POSUVY = 0
                bodY_color = Color.Red
                body_startX = Panel_CODE.Width - VELKOST_TEXTU - 10
            End If

            If POSUVY = 0 Then
                bodY_color = Color.Red
                body_startX = Panel_CODE.Width - VELKOST_TEXTU - 10
            End If

            Dim BOD_Y_AREA_Y As Single

            ' Tick n sits n steps below the start; with a 3.6 pixel step and VELKOST_TEXTU 20,
            ' tick 10 lands at y 56.
            BOD_Y_AREA_Y = AREA_SCR_POSY + (POSUV_LINE * RIADKOVY_POSUV)
            Using PERO_BOD As New Pen(bodY_color, 0)
                g.DrawLine(PERO_BOD, Panel_CODE.Width - VELKOST_TEXTU, BOD_Y_AREA_Y, body_startX, BOD_Y_AREA_Y)
            End Using

            POSUV_LINE += 1

        Loop While POSUV_LINE <= 100

        '###############################################################################################################################
        '### posun TEXTU - CODE PRIEZORU
        Dim SCR_LIN_POSUV As Double = ((RETAZEC.Count * VELKOST_TEXTU) / 100) 'krok scroolu ... poktial chcme aby bol 100% celkova vyska dalsimi riadkami delena sirka 100.
        ' The second ruler divides the full document height into 100 steps; 250 lines at 20 pixels
        ' give 50 pixels per step.
        Dim AREA_SCR_POSY_SCROLL As Integer 'Vx Y cislo kam sa nastavi bod znacky
        AREA_SCR_POSY_SCROLL = 0
        Dim POSUVY_SCR As Integer
        POSUVY_SCR = -1
        Dim POSUV_LINE_SCR As Integer = 0

        '###############################################################################################################################
        '### Posuvny HORIZONTNALNA CISELNY scrool - poloha textu v kode.

        Do
            POSUVY_SCR += 1
            Dim body_startX_SCR As Integer = Panel_CODE.Width - VELKOST_TEXTU - 18
            Dim bodY_color As Color

            bodY_color = Color.Gray

            If POSUVY_SCR = 5 Then
                bodY_color = Color.LimeGreen
                body_startX_SCR = Panel_CODE.Width - VELKOST_TEXTU - 17
            End If

            If POSUVY_SCR = 10 Then
                POSUVY_SCR = 0
                bodY_color = Color.Red
                body_startX_SCR = Panel_CODE.Width - VELKOST_TEXTU - 15
            End If

            If POSUVY_SCR = 0 Then
                bodY_color = Color.Red
                body_startX_SCR = Panel_CODE.Width - VELKOST_TEXTU - 15
            End If

            Dim BOD_Y_AREA_Y As Single

            ' Subtracting VIEWPORT_POS.Y * -1 adds the vertical offset, so this ruler moves with
            ' the text; with a 50 pixel step and offset -1000, tick 20 is at y 0.
            BOD_Y_AREA_Y = (AREA_SCR_POSY_SCROLL + (POSUV_LINE_SCR * SCR_LIN_POSUV)) - (VIEWPORT_POS.Y * -1)

            Using PERO_BOD_SCR As New Pen(bodY_color, 0)
                g.DrawLine(PERO_BOD_SCR, Panel_CODE.Width - VELKOST_TEXTU - 20, BOD_Y_AREA_Y, body_startX_SCR, BOD_Y_AREA_Y)
            End Using
            POSUV_LINE_SCR += 1

        Loop While POSUV_LINE_SCR <= 100

        Using FONT_PERCENT As New Font("Courier New", 6)
            ' The thumb is filled in the on colour while the mouse holds it and the off colour
            ' otherwise; both cases print the scroll percentage rounded to a whole number.
            If (SCROOL_VERTICAL_AREA_RANGE_IN = True) Then
                Using BG_ON As New SolidBrush(SCROOL_VERTICAL_AREA_RANGE_COLOR_ON)
                    g.FillRectangle(BG_ON, SCROOL_VERICAL_AREA_RANGE)
                End Using
                g.DrawString(FormatNumber(SCROOL_VERTICAL_PERCENT, 0), FONT_PERCENT, Brushes.White, SCROOL_VERICAL_AREA_RANGE.X, SCROOL_VERICAL_AREA_RANGE.Y)

            Else
                Using BG_OFF As New SolidBrush(SCROOL_VERTICAL_AREA_RANGE_COLOR_OFF)
                    g.FillRectangle(BG_OFF, SCROOL_VERICAL_AREA_RANGE)
                End Using
                g.DrawString(FormatNumber(SCROOL_VERTICAL_PERCENT, 0), FONT_PERCENT, Brushes.White, SCROOL_VERICAL_AREA_RANGE.X, SCROOL_VERICAL_AREA_RANGE.Y)
            End If
        End Using

        ' Full-height line at the text's left offset, 3 pixels grey under 1 pixel black,
        ' separating line numbers from the text.
        P_MM.X = VIEWPORT_POS.X
        P_MM.Y = 0
        P_STR.X = VIEWPORT_POS.X
        P_STR.Y = Panel_CODE.Height

        Using PERO_SIVE As New Pen(Brushes.DarkGray, 3), PERO_CIERNE As New Pen(Brushes.Black, 1)
            g.DrawLine(PERO_SIVE, P_MM, P_STR)
            g.DrawLine(PERO_CIERNE, P_MM, P_STR)
        End Using

        ' The finished frame is copied to the panel in one DrawImage call, so the panel never
        ' shows a partly drawn frame.
        Using PANEL_G As Graphics = Panel_CODE.CreateGraphics
            PANEL_G.DrawImage(bmp, 0, 0)
        End Using

        ' Pens, brushes, font, bitmap and Graphics created in this method are released here; the
        ' per-character ones were released inside the loop.
        kocka.Dispose()
        BG_COLOR_PREVRATENY.Dispose()
        FONT_CISLO.Dispose()
        PAS_SVETLY.Dispose()
        PAS_TMAVY.Dispose()
        bmp.Dispose()
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds RETAZEC from text lines, one character record per character, all with black text on
    ''' white, an empty value and the same width measured from the letter A in FONT_TEXT.
    ''' </summary>
    Public Sub PROCEDURA_PISMO(ByVal RIADKY_TEXTU() As String)
        'charakter = char_cnc , slovo = Texty , 
        Dim bmp As Bitmap
        Dim g As Graphics
        Dim WWW As Integer
        Dim RXB As CHARAKTERY

        '#########################################################
        '################# NAPLNENIE RIADKOV ####################
        bmp = New Bitmap(10, 10)
        g = Graphics.FromImage(bmp)

        Dim T As StringFormat
        ' GenericTypographic with MeasureTrailingSpaces measures the glyph without extra padding
        ' and would count trailing spaces, so the width matches what is placed side by side when
        ' drawing.
        T = New StringFormat(StringFormat.GenericTypographic)

        T.FormatFlags = T.FormatFlags Or _
        StringFormatFlags.MeasureTrailingSpaces
        T.Trimming = StringTrimming.None

        'zapisie vsetko pismeno pre pismeno do string list List(Of ITEM), a premennej RIADOK
        'a vytvori sa pre kazde pismeno zvlast jeho premanna BOD

        WWW = g.MeasureString("A", Me.FONT_TEXT, New Point(0, 0), T).Width

        ' The 10 by 10 bitmap only provides a Graphics to measure with; the measured width is kept
        ' in WWW and rounded to a whole number of pixels.
        bmp.Dispose()
        g.Dispose()

        Dim zoznam As List(Of RIADKY) = New List(Of RIADKY)
        Dim POMOCNY_RIADOK As RIADKY
        Dim LIST_BOD As List(Of CHARAKTERY)

        'prazdny subor je dokument s jednym prazdnym riadkom, ako po NOVY_SUBOR
        If RIADKY_TEXTU.Length = 0 Then RIADKY_TEXTU = {""}

        For i = 0 To RIADKY_TEXTU.Length - 1

            ' A new character list is made for each line; the entry added to zoznam and
            ' POMOCNY_RIADOK point to the same list, so the characters added below land in that
            ' line.
            LIST_BOD = New List(Of CHARAKTERY)
            POMOCNY_RIADOK.RIADOK = LIST_BOD
            POMOCNY_RIADOK.PARAMETRE_KODU = New PARAMETRE_ADRESY_STR
            zoznam.Add(POMOCNY_RIADOK)

            ' The colours, value and width are reset for each line, so every character starts with
            ' the same defaults.
            RXB.FARBA_TEXTU = Color.Black
            RXB.FARBA_POZADIA = Color.White
            RXB.HODNOTA = ""
            RXB.BOD_X = WWW

            For n = 0 To RIADKY_TEXTU(i).Length - 1

                ' Each character becomes a one-letter string in CH; an empty line gets an entry in
                ' zoznam with no characters.
                RXB.CH = RIADKY_TEXTU(i).Substring(n, 1)
                zoznam(i).RIADOK.Add(RXB)

            Next

        Next

        ' RETAZEC is swapped for the new list only after all lines are built.
        RETAZEC = zoznam

    End Sub

    ''' <summary>
    ''' Every paint request redraws the whole editor; KRESLIC_EDITORA draws through its own panel
    ''' Graphics and leaves e.Graphics unused.
    ''' </summary>
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel_CODE.Paint
        KRESLIC_EDITORA()
    End Sub

    ''' <summary>
    ''' Starts a thumb drag if the press lands on the scrollbar thumb.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel_CODE.MouseDown

        ' Focus moves to the code panel so later key presses go to it.
        Panel_CODE.Focus()
        MOUSE_POS_STLACENE.X = e.X
        MOUSE_POS_STLACENE.Y = e.Y

        'Oznacovacie/kurzorove tlacitko
        'Po stlaceni konktretneho tlacitka v nastaveny interval sa uloz poloha
        'Posun kurzora vo vsetkych rezimoch / viewportu
        'vyznacenie textu s dalsimi posibilitamy podla stlacenych klaves

        'Podla polohy X -> mediaXY urci ci sa nachadza v jedn z oblasti 

        'Pri MouseDow ziisti sa na ktorom tlacitku sa nachadza kurzor a ak sa v danom okamihu
        'nachadza v SCROOL-TEXTAREA -> potom sa predstavenie posunu listu posieli na posun

        If MOUSE_IN_RECTEANGLE(MOUSE_POS, SCROOL_VERICAL_AREA_RANGE) = True Then
            ' The hit test uses the stored MOUSE_POS, not the position carried in e.
            SCROOL_VERTICAL_AREA_RANGE_IN = True
            SCROOL_VERTICAL_AREA_RANGE_IN_STLACENY = True

            ' The grab offset inside the thumb: pressing at y 130 on a thumb whose top is at y 120
            ' stores 10.
            SCROOL_VERTICAL_PO_STLACENI_POS_Y = MOUSE_POS_STLACENE.Y - SCROOL_VERICAL_AREA_RANGE.Y

        Else
            ' A press anywhere else clears both thumb flags, so the next repaint uses the off
            ' colour.
            SCROOL_VERTICAL_AREA_RANGE_IN = False
            SCROOL_VERTICAL_AREA_RANGE_IN_STLACENY = False
        End If

    End Sub

End Class
