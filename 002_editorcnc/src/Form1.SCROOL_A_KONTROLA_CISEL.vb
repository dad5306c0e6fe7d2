' Part of the main form that holds the helpers for checking the number after an address letter in
' a program line, plus the mouse, resize and scrollbar handling of the code panel and the 3D view.
' PRIPOJ_NA_VYRAZ_PLAVAJUCE_CISLO takes the characters that follow a found token and passes them
' to LEGITIMITA_DOUBLE. The code panel keeps its vertical offset in VIEWPORT_POS.Y as pixels, zero
' or negative in steps of VELKOST_TEXTU. The wheel and resize handlers change that offset, call
' NASTAV_SCROOL to rebuild the thumb rectangle SCROOL_VERICAL_AREA_RANGE, and only then call
' KRESLIC_EDITORA. The splitter beside the 3D view uses three flags: a hover flag set by mouse
' moves near a left edge, a drag flag toggled by clicks, and moves during a drag that are passed
' to POSUN_SCROOL_HORIZONTLANY_3DVIEW in form coordinates.
Partial Public Class Form1

    Inherits Form
    '===========================
    '2. VIDIET CELY BODY DRAHY LINIE

    '===========================
    '5. POUZIVATELSKE PREMENNE

    '### NACITANIE DO PAMATE RIADKAPRE POUZIVATELSKE RIADKOVANIE
    Function PRIPOJ_NA_VYRAZ_PLAVAJUCE_CISLO(X As CAST_OODELENA_SEPARATORMY, RETAZEC As String) As CAST_OODELENA_SEPARATORMY
        ' Y is a field-by-field copy of the token X. The later steps overwrite only
        ' PREMENNA_ZA_ADRESOV and CHYBA.
        Dim Y As CAST_OODELENA_SEPARATORMY
        Y.NAZOV = X.NAZOV
        Y.START_INDEX = X.START_INDEX
        Y.END_INDEX = X.END_INDEX
        Y.FARBA = X.FARBA
        Y.FARBA_POZADIA = X.FARBA_POZADIA
        Y.OP = X.OP
        ReDim Preserve Y.VYLUCIT_Z_VYBERU(-1)
        ' Assigning an array copies the reference, so Y and X share the same VYLUCIT_Z_VYBERU
        ' array. The empty ReDim above is replaced by this assignment.
        Y.VYLUCIT_Z_VYBERU = X.VYLUCIT_Z_VYBERU
        Y.PREMENNA_ZA_ADRESOV = X.PREMENNA_ZA_ADRESOV
        Y.PREMENNA_PRED_ADRESOV = X.PREMENNA_PRED_ADRESOV
        '-----------------------------------
        Dim KONCIC_TEXTU As Integer = Y.END_INDEX
        Dim HODNOTA As String = "" '#PREM1#
        Dim HODNOTA_NAJDENA As Boolean = False
        Dim pOCET_PLAVAJUCICH_CISEL As Integer = 0
        '# VYTVORENIE SUBORU VSTUPU PRE PROCEDURU ANALYZY PRIPASTIA VYRAZU Z RIADKA
        Dim VALIDATOR() As String
        ' VALIDATOR is the set of allowed characters: every entry of PLAVAJUCE_CISLA followed by
        ' every entry of SEPARATORY.
        ReDim VALIDATOR(-1)
        '#PRIPISANIE PRVNYCH BLOKOV TYPU PLAVAJUCICH ZNAKOV
        For i As Integer = 0 To PLAVAJUCE_CISLA.Length - 1
            ReDim Preserve VALIDATOR(VALIDATOR.Length - 1 + 1)
            VALIDATOR(VALIDATOR.Length - 1) = PLAVAJUCE_CISLA(i)
        Next i
        '#PRIPISANIE OSTATNÝCH BLOKOV TYPU SEPARATOROV
        For i As Integer = 0 To SEPARATORY.Length - 1
            ReDim Preserve VALIDATOR(VALIDATOR.Length - 1 + 1)
            VALIDATOR(VALIDATOR.Length - 1) = SEPARATORY(i)
        Next i
        ' Counts the unbroken run of allowed characters and stops at the first character outside
        ' the set. If the token ends the line, the loop does not run and the count stays 0.
        For i As Integer = KONCIC_TEXTU + 1 To RETAZEC.Length - 1
            If HODNOTA_NAJDENA = True Then Exit For
            If VALIDATOR.Contains(RETAZEC(i)) Then pOCET_PLAVAJUCICH_CISEL = pOCET_PLAVAJUCICH_CISEL + 1 Else HODNOTA_NAJDENA = True : Exit For
        Next i
        ' With an empty run the token is flagged as an error, because the address letter has no
        ' value.
        If pOCET_PLAVAJUCICH_CISEL = 0 Then Y.CHYBA = True
        If pOCET_PLAVAJUCICH_CISEL > 0 Then Y.CHYBA = False
        ' Example: for line "X-12.5 Y3" with END_INDEX 0, and with digits, signs and '.' in the
        ' allowed set, the run is "-12.5", which stops at the space. A count of 0 gives an empty
        ' string here.
        Y.PREMENNA_ZA_ADRESOV = RETAZEC.Substring(KONCIC_TEXTU + 1, pOCET_PLAVAJUCICH_CISEL)
        ' A run made only of allowed characters can still be malformed, for example "1-2", so it
        ' is checked again as a number.
        If LEGITIMITA_DOUBLE(Y.PREMENNA_ZA_ADRESOV) = False Then Y.CHYBA = True
        Return Y
    End Function
    ''' <summary>
    ''' Returns True unless one of the filters rejects X. Because the function value starts as True
    ''' and no filter fails for an empty string, "" passes.
    ''' </summary>
    Function LEGITIMITA_DOUBLE(X As String) As Boolean
        '#-1#ZABRANA PISANIA + - . . + - .  MEDZI CISLEPRI PRIDAVANI
        LEGITIMITA_DOUBLE = True
        ' Rejects strings made only of a sign, or of a sign and a dot, and a single space, since
        ' none of them carries digits.
        If X = "-" Then Return False
        If X = "+" Then Return False
        If X = ".+" Then Return False
        If X = "+." Then Return False
        If X = "-." Then Return False
        If X = ".-" Then Return False
        If X = " " Then Return False
        For i As Integer = 0 To SEPARATORY.Length - 1
            If X = SEPARATORY(i) Then Return False
        Next i
        '#-2#ZABRANA - VICENASOBNEJ PRITOMNOSTI SEPARATOROV V CISLE
        Dim pocet_separatorov As Integer = 0
        For convert_double As Integer = 0 To X.Length - 1
            For d As Integer = 0 To SEPARATORY.Length - 1
                If X.Substring(convert_double, 1) = SEPARATORY(d) Then pocet_separatorov = pocet_separatorov + 1
            Next d
        Next convert_double
        ' Allows at most one separator character in total. With '.' in SEPARATORY, "1.2.3" is
        ' rejected.
        If pocet_separatorov > 1 Then Return False
        '#-3#KONTROLA NA MALE PISMENA V CISLE
        Dim MALE_PISMENO_JE_V_STRINGU As Integer = 0
        For convert_double As Integer = 0 To X.Length - 1
            If X.Substring(convert_double, 1) = "" Then MALE_PISMENO_JE_V_STRINGU = MALE_PISMENO_JE_V_STRINGU + 1
        Next convert_double
        If MALE_PISMENO_JE_V_STRINGU > 1 Then Return False
        '#-4#FILTER KOTROLA ZLE UMIESTNENYCH +- V CISLE
        Dim POZITIVNE As Boolean = False
        Dim NEGATIVNE As Boolean = False
        For p As Integer = 0 To X.Length - 1
            If X.Substring(p, 1) = "+" Then POZITIVNE = True
            If X.Substring(p, 1) = "-" Then NEGATIVNE = True
        Next p
        ' A number may not contain both '+' and '-'.
        If POZITIVNE = True And NEGATIVNE = True Then Return False
        '#-5#FILTER KOTROLA VIACERYCH + V CISLE
        Dim POCET_NEGATIVNE As Integer = 0
        Dim POCET_POZITIVNE As Integer = 0
        For p As Integer = 0 To X.Length - 1
            If X.Substring(p, 1) = "+" Then POCET_POZITIVNE = POCET_POZITIVNE + 1
            If X.Substring(p, 1) = "-" Then POCET_NEGATIVNE = POCET_NEGATIVNE + 1

        Next p
        ' Each sign may appear at most once.
        If POCET_POZITIVNE > 1 Then Return False
        If POCET_NEGATIVNE > 1 Then Return False
        '#-6#FILTER VIACNASOBNE ZNAMIENKA ZNAMIENKO MUSI BYT IBA NA ZACIATKU
        For p As Integer = 0 To X.Length - 1
            If X.Substring(p, 1) = "+" Then If p > 0 Then Return False
            If X.Substring(p, 1) = "-" Then If p > 0 Then Return False
        Next p
    End Function

    '===============================================================================
    '2. VSTUP
    '2.4. JEDNA DO SEBA ANALIZA A REULOVANIE SYNTAXE PROGRAMU
    Function STR_INT1_INT_2_BOOLEAN_OSTRAN_ROVNAKE_STR(VSTUP() As STR_INT1_INT2_BOOLEAN) As STR_INT1_INT2_BOOLEAN()
        '#CIL TOT E OSTRANIT AKSOMARI TYPU KLUC= HODNOTA NAJPRV SA TO CELE POUSPORIADA # ZACIATOC OSTRANI ZACIATOK
        Dim VYSTUP() As STR_INT1_INT2_BOOLEAN
        ReDim VYSTUP(-1)
        '================
        '#1. krotk PRVNY SERTOL KEY RIETAZEC
        For i As Integer = 0 To VSTUP.Length - 1
            'PRVNY KROK URCENIE NA ZACITKUNI KROK VYBERU PRVEHO VSTUPU K
            If i = 0 Then
                ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)
                VYSTUP(VYSTUP.Length - 1).STR = VSTUP(i).STR
                VYSTUP(VYSTUP.Length - 1).CELE_CISLO_1 = VSTUP(i).CELE_CISLO_1
                VYSTUP(VYSTUP.Length - 1).CELE_CISLO_2 = VSTUP(i).CELE_CISLO_2
                VYSTUP(VYSTUP.Length - 1).OP = VSTUP(i).OP
                'DAKAZDE DALSI SLUCAJ VSTUPU AK UZ VO VYSTUPE JE HOVORIME O OBDOBI
            Else
                Dim JE_UZ_TYPU_ABCD_VO_VYSTUPE As Boolean = False
                ' Linear search of the output built so far, so the whole pass is quadratic in the
                ' input length.
                For t As Integer = 0 To VYSTUP.Length - 1 'ABCD
                    If VYSTUP(t).STR = VSTUP(i).STR Then JE_UZ_TYPU_ABCD_VO_VYSTUPE = True
                Next t
                'AK UZ TRIELI TYTOTO OKRUH VO VYSTUPE NOVY DOSTAR NEDAVAM 
                If JE_UZ_TYPU_ABCD_VO_VYSTUPE = False Then
                    ReDim Preserve VYSTUP(VYSTUP.Length - 1 + 1)
                    VYSTUP(VYSTUP.Length - 1).STR = VSTUP(i).STR
                    VYSTUP(VYSTUP.Length - 1).CELE_CISLO_1 = VSTUP(i).CELE_CISLO_1
                    VYSTUP(VYSTUP.Length - 1).CELE_CISLO_2 = VSTUP(i).CELE_CISLO_2
                    VYSTUP(VYSTUP.Length - 1).OP = VSTUP(i).OP
                End If
            End If
        Next i
        Return VYSTUP
    End Function

    '####PRIMITIVNA FUNCIA VOLANA OPAKOVANE # S PARAMETROM VNUTORNE ROBI
    Function POCET_VYSKYTOV_JEDNEHO_ZNAKU_V_RETAZCI(X As String, HLADANY As String) As Integer
        If HLADANY.Length - 1 <> 0 Then MsgBox("CHYBA! Funkcia može hľadať iba jedno písmeno.")
        ' The result starts at -1, so it is one less than the number of matches: "G01" searched
        ' for "0" gives 0, and no match gives -1.
        POCET_VYSKYTOV_JEDNEHO_ZNAKU_V_RETAZCI = -1
        For i As Integer = 0 To X.Length - 1
            If X(i) = HLADANY Then POCET_VYSKYTOV_JEDNEHO_ZNAKU_V_RETAZCI = POCET_VYSKYTOV_JEDNEHO_ZNAKU_V_RETAZCI + 1
        Next i
    End Function


    ''' <summary>
    ''' Checks only that X has as many START_ZNAK as END_ZNAK characters. The order is not checked,
    ''' so ")(" also returns True.
    ''' </summary>
    Function KONTROLA_ZATVORIEK(X As String, START_ZNAK As String, END_ZNAK As String) As Boolean
        KONTROLA_ZATVORIEK = False
        '#Y NOVY SUBOR POUCITOSTI NOVA KONTROLA
        Dim STAV As Integer = 0
        For i As Integer = 0 To X.Length - 1
            '#=TOLLE YE FASTA PODMIENKA # WAY
            If X(i) = START_ZNAK Then STAV = STAV + 1
            ' If START_ZNAK and END_ZNAK are the same character, both lines fire and STAV stays 0,
            ' so the result is True.
            If X(i) = END_ZNAK Then STAV = STAV - 1
        Next i
        If STAV = 0 Then KONTROLA_ZATVORIEK = True Else KONTROLA_ZATVORIEK = False
    End Function

    ''' <summary>
    ''' True when VYRAZ's index range lies inside VO_VYRAZE's range, ends included. Example: a host
    ''' of 2..9 holds 4..6 and also 2..9 itself, but not 1..5.
    ''' </summary>
    Function VYRAZ_VO_VYRAZE(VYRAZ As CAST_OODELENA_SEPARATORMY, VO_VYRAZE As CAST_OODELENA_SEPARATORMY) As Boolean
        VYRAZ_VO_VYRAZE = False
        Dim KONCIC_JE_MENSI_AKO_POCIATOK_HOSTITELA As Boolean = False
        If VO_VYRAZE.START_INDEX <= VYRAZ.START_INDEX Then KONCIC_JE_MENSI_AKO_POCIATOK_HOSTITELA = True
        Dim POCIATOK_HOSTITELE_JE_MENSI_AKO_KONIEC As Boolean = False
        If VO_VYRAZE.END_INDEX >= VYRAZ.END_INDEX Then POCIATOK_HOSTITELE_JE_MENSI_AKO_KONIEC = True
        If KONCIC_JE_MENSI_AKO_POCIATOK_HOSTITELA = True And POCIATOK_HOSTITELE_JE_MENSI_AKO_KONIEC = True Then VYRAZ_VO_VYRAZE = True
    End Function

    '===============================================================================
    '3. LOGICKE FRAHNOTA
    Function PREVRAT_JUMPER(OP As Boolean) As Boolean
        If OP = True Then PREVRAT_JUMPER = False Else PREVRAT_JUMPER = True
    End Function

#Region "SCROOL"
    '10.644 POVODNE
    '======================FUNCIANOVYNOVY DEFINICIA===========================
    '=================HIBRIDNY SCROOL TATKOVSKY A DESKTOPOVY=================
    Sub NASTAV_SCROOL(Y_POSUN As Integer)
        Const MIN_VELKOST_BARU As Integer = 10
        Dim VELKOST_BARU, VELKOST_PANELU_W, VELKOST_PANELU_H, POSUN_BARU, START_POSUNU_BARU, ROZDIEL_OD_DMHU, VELKOST_BAR, SCROLL_MAX As Integer
        Dim POSUN_PERC As Double
        '#1. VIRTUALNA PANEL VELKOST
        Dim POCET_RIADKOV_ZOBRAZENYCH_NA_OBRAZOVKE As Integer
        '#--SCROOL VERTIKAL
        Dim ROZSAH_POSUVU_ROLL As Integer = VIEWPORT_POS.Y / VELKOST_TEXTU * -1

        POCET_RIADKOV_ZOBRAZENYCH_NA_OBRAZOVKE = RIADKOV_NA_OBRAZOVKE() 'zdalo sa urcite nerozbijem

        ' When the view is scrolled so far that fewer than a screen's worth of lines remain, for
        ' example after lines were deleted, the view moves back by one line. Only one line is
        ' moved per call.
        If ROZSAH_POSUVU_ROLL > 0 And RETAZEC.Count > POCET_RIADKOV_ZOBRAZENYCH_NA_OBRAZOVKE Then
            If RETAZEC.Count - ROZSAH_POSUVU_ROLL < POCET_RIADKOV_ZOBRAZENYCH_NA_OBRAZOVKE Then
                VIEWPORT_POS.Y = VIEWPORT_POS.Y + VELKOST_TEXTU
                Y_POSUN = VIEWPORT_POS.Y
            End If
        End If

        ' The thumb always occupies a strip one text-size wide at the right edge of the code
        ' panel.
        SCROOL_VERICAL_AREA_RANGE.X = Panel_CODE.Width - VELKOST_TEXTU 'mierne starty
        SCROOL_VERICAL_AREA_RANGE.Width = VELKOST_TEXTU 'bez rozpoctu

        Dim VELKOST_VYSKA_PANELU As Integer = Panel_CODE.Height
        Dim VELKOST_VPANELU_VERTICAL As Integer = RETAZEC.Count * VELKOST_TEXTU
        ' When the whole document fits, the thumb fills the track between the top and bottom
        ' margins, each one text-size high, and the position is reported as 100.
        If VELKOST_VPANELU_VERTICAL < VELKOST_VYSKA_PANELU Then
            SCROOL_VERICAL_AREA_RANGE.Y = VELKOST_TEXTU 'bez posunuty hore maly hore okraj
            SCROOL_VERICAL_AREA_RANGE.Height = VELKOST_VYSKA_PANELU - (VELKOST_TEXTU * 2)
            SCROOL_VERTICAL_PERCENT = 100
            Exit Sub
        End If
        '#---STRAT TUNNING SCROOL VERLICAL DESKTOP---
        SCROLL_MAX = RETAZEC.Count
        VELKOST_BARU = VELKOST_TEXTU
        ' VELKOST_BAR is the number of whole lines that fit in the panel. VELKOST_PANELU_H is the
        ' track height and VELKOST_PANELU_W is the thumb length, in proportion to visible lines
        ' over total lines, with a minimum of 10 px.
        VELKOST_BAR = Panel_CODE.Height \ VELKOST_BARU
        VELKOST_PANELU_H = Panel_CODE.Height - 2 * VELKOST_BARU ' Only scrollbar area
        VELKOST_PANELU_W = VELKOST_PANELU_H * (VELKOST_BAR / SCROLL_MAX)
        VELKOST_PANELU_W = Math.Max(VELKOST_PANELU_W, MIN_VELKOST_BARU)
        POSUN_BARU = -Y_POSUN \ VELKOST_BARU
        ' The scrollable range is clamped to at least 1 to avoid dividing by zero.
        ROZDIEL_OD_DMHU = SCROLL_MAX - VELKOST_BAR
        If ROZDIEL_OD_DMHU < 1 Then ROZDIEL_OD_DMHU = 1
        POSUN_PERC = POSUN_BARU / ROZDIEL_OD_DMHU
        ' Example: panel height 401, text size 20 and 100 lines give 20 visible lines, a 361 track
        ' and a 72 thumb. An offset of -800 gives 40 lines out of a range of 80, which is 0.5, so
        ' the thumb top is 20 + CInt(144.5) = 164 and the percent is 50.
        START_POSUNU_BARU = VELKOST_BARU + CInt((VELKOST_PANELU_H - VELKOST_PANELU_W) * POSUN_PERC)
        SCROOL_VERICAL_AREA_RANGE.Y = START_POSUNU_BARU
        SCROOL_VERICAL_AREA_RANGE.Height = VELKOST_PANELU_W
        SCROOL_VERTICAL_PERCENT = POSUN_PERC * 100

    End Sub

    ''' <summary>
    ''' The wheel reaches Panel_CODE because it has focus, even when the mouse is over the 3D view.
    ''' Over the 3D view the event is passed on for zooming.
    ''' </summary>
    Private Sub Panel1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_CODE.MouseWheel
        'koliesko pride panelu s fokusom (Panel_CODE, aj ked je mys nad 3D pohladom): nad 3D pohladom priblizuje
        If Panel_3DVIEW.ClientRectangle.Contains(Panel_3DVIEW.PointToClient(MousePosition)) Then Panel_3DVIEW_MOSEWHEEL(sender, e) : Exit Sub
        '#===POSUN SCROOLU VERTICAL=====
        '#===TATKOVKSY====
        If e.Delta < 1 Then
            Dim POCET_RIADKOV_ZOBRAZENYCH_NA_OBRAZOVKE As Integer = Panel_CODE.Height / VELKOST_TEXTU
            If VIEWPORT_POS.Y < (RETAZEC.Count - 1) * VELKOST_TEXTU * -1 + POCET_RIADKOV_ZOBRAZENYCH_NA_OBRAZOVKE * VELKOST_TEXTU Then Exit Sub
            VIEWPORT_POS.Y = VIEWPORT_POS.Y - VELKOST_TEXTU

            '#SCROOL=====
            NASTAV_SCROOL(VIEWPORT_POS.Y)
            ' The thumb is recomputed from the new offset before the editor is redrawn.
            KRESLIC_EDITORA()

        End If
        '#===STO BOOM=====
        If e.Delta > 1 Then
            ' Scrolling up stops at offset 0, the first line.
            If VIEWPORT_POS.Y < 0 Then
                VIEWPORT_POS.Y = VIEWPORT_POS.Y + VELKOST_TEXTU

                '#SCROOL=====
                NASTAV_SCROOL(VIEWPORT_POS.Y)
                KRESLIC_EDITORA()

            End If
        End If
    End Sub

    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        '#DYNAMICKA ZMENA VELKOSTI DIALOGU
        Dim CELKEM_WIDG_HEIGHT As Integer = Me.Height - 230
        Dim POCET_RIADKOV_HEIGHT As Double = Math.Floor(CELKEM_WIDG_HEIGHT / VELKOST_TEXTU)
        Label_SIZE_Y.Text = POCET_RIADKOV_HEIGHT
        Panel_CODE.Height = POCET_RIADKOV_HEIGHT * VELKOST_TEXTU + 1
        ' The 3D view matches the code panel's height and takes the width left of it. The group
        ' box sits directly below the code panel.
        Panel_3DVIEW.Height = Panel_CODE.Height
        GroupBox1.Width = Me.Width - 40
        Panel_3DVIEW.Width = Me.Width - Panel_CODE.Width - 40
        GroupBox1.Location = New Point(Panel_CODE.Location.X, Panel_CODE.Location.Y + Panel_CODE.Height)
        'posuvnik podla novej vysky panelu (uz nacitaneho dokumentu: SizeChanged pride aj z InitializeComponent)
        If RETAZEC IsNot Nothing Then NASTAV_SCROOL(VIEWPORT_POS.Y)
        KRESLIC_EDITORA()
        KRESLIC_3D()

    End Sub

    '#5. funkcia
    Private Sub Panel_3DVIEW_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_3DVIEW.MouseMove
        ' A drag on either splitter shows the horizontal-move cursor.
        If NA_POSUVNIKU_3DVIEW_CLICK = True Or NA_POSUVNIKU_CISEL_CLICK = True Then
            Cursor = Cursors.NoMoveHoriz
        Else
            Cursor = Cursors.Arrow
        End If
        '3D VIDIET PART
        Dim deltaX As Integer = e.X - lastMouseX
        Dim deltaY As Integer = e.Y - lastMouseY
        lastMouseX = e.X
        lastMouseY = e.Y

        If isPanning Then
            PanCamera(deltaX, deltaY, Panel_3DVIEW.Width, Panel_3DVIEW.Height)
            KRESLIC_3D()
        ElseIf isRotating Then
            RotateCameraAroundTargetXY(deltaX, deltaY)
            KRESLIC_3D()
        End If

        '#TLACIDLO SCROOLU=====
        '#====NOVA GENERACIA=====
        If NA_POSUVNIKU_3DVIEW_CLICK = True Then
            MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU.X = Panel_3DVIEW.Location.X + e.X
            MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU.Y = Panel_3DVIEW.Location.Y + e.Y
            Call POSUN_SCROOL_HORIZONTLANY_3DVIEW(MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU)

        Else
            ' The 1 to 4 px strip at the panel's left edge counts as the splitter grip.
            If e.X > 0 And e.X < 5 Then
                NA_POSUVNIKU_3DVIEW = True

                '#KURZOR=====
                Me.Cursor = Cursors.NoMoveHoriz
            Else
                NA_POSUVNIKU_3DVIEW = False
                Cursor = Cursors.Arrow

                ' Collects the path points within 5 px of the mouse into MOUSE_POINTS.
                MOUSE_POINTS.Clear()
                Dim POCET_BODOV As Integer = -1
                For i As Integer = 0 To BODYDRAHY.Count - 1
                    POCET_BODOV = POCET_BODOV + 1
                    If IsMouseNearProjectedPoint(e.X, e.Y, BODYDRAHY(i), Panel_3DVIEW.Width, Panel_3DVIEW.Height, 5) = True Then
                        MOUSE_POINTS.Add(BODYDRAHY(i))
                    End If
                Next
                ' After the loop, POCET_BODOV always equals BODYDRAHY.Count - 1, including -1 for
                ' an empty list, so the 3D view is redrawn on every move off the grip.
                If POCET_BODOV = BODYDRAHY.Count - 1 Then KRESLIC_3D()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the camera and its target by the same vector in the screen plane, so the view
    ''' direction and the distance stay the same.
    ''' </summary>
    Public Sub PanCamera(dx As Integer, dy As Integer, panelWidth As Integer, panelHeight As Integer)
        ' The view vector is normalized, so CameraPos must differ from CameraTarget and UpVector
        ' must not be parallel to the view. Otherwise a normalizing length is zero.
        Dim viewDirX As Double = CameraPos.X - CameraTarget.X
        Dim viewDirY As Double = CameraPos.Y - CameraTarget.Y
        Dim viewDirZ As Double = CameraPos.Z - CameraTarget.Z
        Dim viewDistance As Double = Math.Sqrt(viewDirX * viewDirX + viewDirY * viewDirY + viewDirZ * viewDirZ)

        viewDirX /= viewDistance
        viewDirY /= viewDistance
        viewDirZ /= viewDistance

        ' right is UpVector crossed with the view direction. camUp is the view direction crossed
        ' with right, which gives an up axis at right angles to both.
        Dim rightX As Double = UpVector.Y * viewDirZ - UpVector.Z * viewDirY
        Dim rightY As Double = UpVector.Z * viewDirX - UpVector.X * viewDirZ
        Dim rightZ As Double = UpVector.X * viewDirY - UpVector.Y * viewDirX
        Dim rightLen As Double = Math.Sqrt(rightX * rightX + rightY * rightY + rightZ * rightZ)

        rightX /= rightLen
        rightY /= rightLen
        rightZ /= rightLen

        Dim camUpX As Double = viewDirY * rightZ - viewDirZ * rightY
        Dim camUpY As Double = viewDirZ * rightX - viewDirX * rightZ
        Dim camUpZ As Double = viewDirX * rightY - viewDirY * rightX

        ' The pan step is 1% of the camera distance per pixel, so panning feels the same at any
        ' zoom. Example: distance 200 and a 10 px drag give a move of 20 units.
        Dim panSpeed As Double = viewDistance * 0.01

        ' dx is negated and dy is not, so the scene follows the mouse in both directions.
        Dim moveX As Double = -dx * panSpeed
        Dim moveY As Double = dy * panSpeed

        ' Apply pan translation
        CameraPos.X += moveX * rightX + moveY * camUpX
        CameraPos.Y += moveX * rightY + moveY * camUpY
        CameraPos.Z += moveX * rightZ + moveY * camUpZ

        CameraTarget.X += moveX * rightX + moveY * camUpX
        CameraTarget.Y += moveX * rightY + moveY * camUpY
        CameraTarget.Z += moveX * rightZ + moveY * camUpZ
    End Sub

    ''' <summary>
    ''' A click on the grip toggles the splitter drag. Starting a drag records the panel's current
    ''' location, and ending a drag clears it.
    ''' </summary>
    Private Sub Panel_3DVIEW_Click(sender As Object, e As EventArgs) Handles Panel_3DVIEW.Click
        If NA_POSUVNIKU_3DVIEW = True Then
            If NA_POSUVNIKU_3DVIEW_CLICK = True Then
                NA_POSUVNIKU_3DVIEW_CLICK = False
                NA_POSUVNIKU_3DVIEW_STARY_BOD = Nothing
            Else
                NA_POSUVNIKU_3DVIEW_CLICK = True

                NA_POSUVNIKU_3DVIEW_STARY_BOD = Nothing
                NA_POSUVNIKU_3DVIEW_STARY_BOD.X = Panel_3DVIEW.Location.X
                NA_POSUVNIKU_3DVIEW_STARY_BOD.Y = Panel_3DVIEW.Location.Y
            End If
        Else
        End If

    End Sub


    ''' <summary>
    ''' Same drag and hover logic as the 3D view handler. Here e is already relative to the form, so
    ''' no offset is added.
    ''' </summary>
    Private Sub Form1_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        '#TLACIDLO SCROOLU=====
        '#====NOVA GENERACIA=====
        If NA_POSUVNIKU_3DVIEW_CLICK = True Then
            MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU.X = e.X
            MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU.Y = e.Y
            Call POSUN_SCROOL_HORIZONTLANY_3DVIEW(MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU)
        Else
            If e.X > 0 And e.X < 5 Then
                NA_POSUVNIKU_3DVIEW = True
            Else
                NA_POSUVNIKU_3DVIEW = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click on the form itself ends any splitter drag and clears the hover flag and the stored
    ''' point.
    ''' </summary>
    Private Sub Form1_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        If NA_POSUVNIKU_3DVIEW_CLICK = True Then
            NA_POSUVNIKU_3DVIEW = False
            NA_POSUVNIKU_3DVIEW_STARY_BOD = Nothing
            NA_POSUVNIKU_3DVIEW_CLICK = False
        End If
    End Sub
#End Region

End Class
