' Resets the drawing to an empty project, filters keys typed into numeric and text inputs, copies
' line records and builds the geometry of point-to-point dimensions. A dimension starts in the
' menu handler. It clears the two-point form state held in the public fields and then shows
' Form_KOTA_DVA_BODY. KOTA_DVA_BODY_GRAFIKA and KOTA_PRIAMKA_GRAFIKA pick a builder by TYP.
' KOTA_DVA_BODY_ABS returns extension lines, a dimension line, two arrow direction vectors, the
' distance and a letter naming the construction it used. SIPKA_KOTA turns a line and a tip point
' into a three-point arrowhead sized by the active view's Mierka, and KOTA_DVA_BODY_ABS hands
' BOD_SMEROVY to KOLMICA through a shared field.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label passed by NOVY_PROJEKT to PROCEDURA_VYTVOR_HYSTORIU as the text of the new-project
    ''' history entry.
    ''' </summary>
    Public PREKLAD_HYSTORIA_NOVY_PROJEKT As String

    ''' <summary>
    ''' Message text shown above the list of blocked characters when
    ''' OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX rejects a key.
    ''' </summary>
    Public PREKLAD_OSETRENIE_KLAVESOVEHO_VSTUPU_TEXTBOX As String

    ''' <summary>
    ''' Set True by the menu handler when a two-point dimension is started. Together with the
    ''' DVA_BODY fields it keeps the input form's state between events.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_UMIESTNENIE_KOTY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_VYSLEDOK As GRAFIKA_KOTY_DVA_BODY
    ''' <summary>
    ''' The POLOMER and PRIEMER groups follow the same layout around a KRUH input. Each has a circle
    ''' with its own pair of flags, a placement point with its pair, and a result record.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_POLOMER As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_POLOMER_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA As KRUH
    Public FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINOVANA As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_POLOMER_VYSLEDOK As GRAFIKA_KOTY_POLOMEROVEJ
    Public FORMULAR_KOTOVACI_PRVOK_PRIEMER As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIEMER_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA As KRUH
    Public FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINOVANA As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIEMER_KRUZNICA_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINOVANY As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIEMER_UMIESTNENIE_KOTY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_PRIEMER_VYSLEDOK As GRAFIKA_KOTY_PRIEMEROVEJ


    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_FORMULAR_ZOBRAZENY As Boolean

    ''' <summary>
    ''' The primary and secondary points each carry a DEFINUJ and a DEFINOVANY flag. The menu
    ''' handler sets all four flags to False but clears only the primary point value.
    ''' </summary>
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINOVANY As Boolean


    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINUJ As Boolean
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_BOD As B
    Public FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINOVANY As Boolean


    Public TREENODE_VYBRANY_RVOK_JUMPER As Boolean

    ''' <summary>
    ''' Dimension records of the project, emptied by NOVY_PROJEKT.
    ''' </summary>
    Public KOTA() As KOTOVACI_PRVOK

    ''' <summary>
    ''' Mouse selection kept as separate BOD, PRIAMKA and KRUZNICA arrays, each emptied by
    ''' NOVY_PROJEKT.
    ''' </summary>
    Public SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU As SELEKTOVANE


    ''' <summary>
    ''' Returns the form to an empty project: one view at zero position and offset with scale 1 and
    ''' angle 0, every listed entity array emptied, then a history entry and a redraw. KRESLIC runs
    ''' last, so the screen is repainted without the removed entities.
    ''' </summary>
    Public Sub NOVY_PROJEKT()
        ' ReDim Preserve to upper bound 0 keeps just the first view. The assignments below then
        ' overwrite its position, offsets, scale and angle.
        ReDim Preserve POHLAD(0)
        POHLAD(0).Popis = "WIEVPORT01"
        POHLAD(0).X = 0
        POHLAD(0).Y = 0
        POHLAD(0).X_Posun = 0
        POHLAD(0).Y_Posun = 0
        ' Scale 1 also gives SIPKA_KOTA a non-zero divisor, since it divides arrow size by the
        ' active view's Mierka.
        POHLAD(0).Mierka = 1

        POHLAD(0).Uhol = 0
        INDEX_POHLADU = 0

        ' An upper bound of -1 creates a zero-length array, so each collection is empty rather
        ' than Nothing and its loops run zero times.
        ReDim Preserve BOD(-1)
        ReDim Preserve PRIAMKA(-1)

        ReDim Preserve KRUZNICA(-1)
        ReDim Preserve POLOTOVAR(-1)


        ReDim Preserve NULOVY_BOD(-1)

        ReDim Preserve POSTUP(-1)
        ReDim Preserve UNIVERZALNY_PROFIL(-1)

        ReDim Preserve KOTA(-1)


        TREENODE_VYBRANY_RVOK_JUMPER = False


        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA(-1)


        ReDim Preserve ZNACKA_BODU(-1)

        PROCEDURA_VYTVOR_HYSTORIU(PREKLAD_HYSTORIA_NOVY_PROJEKT)
        KRESLIC()
    End Sub


    Private Sub Panel_NEW_PROJECT_Click(sender As Object, e As EventArgs) Handles Panel_NEW_PROJECT.Click
        NOVY_PROJEKT()
    End Sub


    ''' <summary>
    ''' Copies a USECKA member by member into the function's return variable: name, both end points,
    ''' line type and width, KOTVA, ID, TREEVIEW and FARBA.
    ''' </summary>
    Public Function KOPIA_PRIAMKY(L As USECKA) As USECKA
        KOPIA_PRIAMKY.Nazov = L.Nazov
        KOPIA_PRIAMKY.X1 = L.X1
        KOPIA_PRIAMKY.Y1 = L.Y1

        KOPIA_PRIAMKY.X2 = L.X2
        KOPIA_PRIAMKY.Y2 = L.Y2

        KOPIA_PRIAMKY.Typ_Ciary = L.Typ_Ciary
        KOPIA_PRIAMKY.Hrubka_Ciary = L.Hrubka_Ciary
        KOPIA_PRIAMKY.KOTVA = L.KOTVA
        KOPIA_PRIAMKY.ID = L.ID

        KOPIA_PRIAMKY.TREEVIEW = L.TREEVIEW
        KOPIA_PRIAMKY.FARBA = L.FARBA
    End Function




    ''' <summary>
    ''' Maps both '.' and ',' to the first character of the current culture's decimal separator, so
    ''' either key enters a valid separator. For example, under a culture that uses ',' a typed '.'
    ''' comes back as ','. Other keys pass through unchanged, and the same argument object is
    ''' returned.
    ''' </summary>
    Public Function OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e As System.Windows.Forms.KeyPressEventArgs) As System.Windows.Forms.KeyPressEventArgs


        If (e.KeyChar = "." OrElse e.KeyChar = ",") Then
            e.KeyChar = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator(0)
        End If

        Return e
    End Function


    ''' <summary>
    ''' Each listed character matches an empty branch and falls through to the message and the
    ''' KeyChar replacement. Any other key reaches the Else branch and is returned untouched.
    ''' </summary>
    Public Function OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e As System.Windows.Forms.KeyPressEventArgs) As System.Windows.Forms.KeyPressEventArgs

        If (e.KeyChar = "<" OrElse e.KeyChar = ">") Then
        ElseIf (e.KeyChar = "/") Then
        ElseIf (e.KeyChar = "\") Then
        ElseIf (e.KeyChar = ",") Then
        ElseIf (e.KeyChar = ".") Then
        ElseIf (e.KeyChar = ";") Then
        ElseIf (e.KeyChar = ":") Then
        ElseIf (e.KeyChar = "[") Then
        ElseIf (e.KeyChar = "]") Then
        ElseIf (e.KeyChar = "@") Then
        ElseIf (e.KeyChar = "=") Then
        ElseIf (e.KeyChar = "{") Then
        ElseIf (e.KeyChar = "}") Then
        Else
            Return e
        End If

        MsgBox(PREKLAD_OSETRENIE_KLAVESOVEHO_VSTUPU_TEXTBOX & Environment.NewLine & Environment.NewLine & "/ \ < > , . ; @ { } = :")
        ' The caller receives a null character in place of the blocked one.
        e.KeyChar = ChrW(0)
        Return e
    End Function


    ''' <summary>
    ''' Resets the mode flags, the primary point and all primary and secondary flags before Show, so
    ''' Form_KOTA_DVA_BODY opens on cleared state.
    ''' </summary>
    Private Sub PriamkováToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PriamkováToolStripMenuItem.Click
        FORMULAR_KOTOVACI_PRVOK_DVA_BODY = True
        FORMULAR_KOTOVACI_PRVOK_DVA_BODY_FORMULAR_ZOBRAZENY = True
        FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_BOD = Nothing
        FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINOVANY = False
        FORMULAR_KOTOVACI_PRVOK_DVA_BODY_PRIMARNY_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINUJ = False
        FORMULAR_KOTOVACI_PRVOK_DVA_BODY_SEKUNDARNY_DEFINOVANY = False


        Form_KOTA_DVA_BODY.Show()
    End Sub

        ''' <summary>
        ''' Dispatches on TYP: 0 and 3 go to KOTA_PRIAMKA_ABS, 1 and 4 to KOTA_PRIAMKA_X, 2 and 5 to
        ''' KOTA_PRIAMKA_Y. A matched TYP replaces the whole result with the builder's. The defaults
        ''' set first reach the caller only for other values: TYP 6 returns empty geometry, an empty
        ''' RETAZEC_PREVEDENIA and the placement point.
        ''' </summary>
        Public Function KOTA_PRIAMKA_GRAFIKA(L As USECKA, BOD_SMEROVY As B, TYP As Integer) As GRAFIKA_KOTY_PRIAMKOVEJ

        KOTA_PRIAMKA_GRAFIKA.USECKA1 = Nothing
        KOTA_PRIAMKA_GRAFIKA.USECKA2 = Nothing
        KOTA_PRIAMKA_GRAFIKA.KOTA = Nothing
        KOTA_PRIAMKA_GRAFIKA.VEKTOR_SIPKY1 = Nothing
        KOTA_PRIAMKA_GRAFIKA.VEKTOR_SIPKY2 = Nothing
        KOTA_PRIAMKA_GRAFIKA.RETAZEC_PREVEDENIA = ""

        KOTA_PRIAMKA_GRAFIKA.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        If TYP = 0 Then KOTA_PRIAMKA_GRAFIKA = KOTA_PRIAMKA_ABS(L, BOD_SMEROVY)
        If TYP = 1 Then KOTA_PRIAMKA_GRAFIKA = KOTA_PRIAMKA_X(L, BOD_SMEROVY)
        If TYP = 2 Then KOTA_PRIAMKA_GRAFIKA = KOTA_PRIAMKA_Y(L, BOD_SMEROVY)

        If TYP = 3 Then KOTA_PRIAMKA_GRAFIKA = KOTA_PRIAMKA_ABS(L, BOD_SMEROVY)
        If TYP = 4 Then KOTA_PRIAMKA_GRAFIKA = KOTA_PRIAMKA_X(L, BOD_SMEROVY)
        If TYP = 5 Then KOTA_PRIAMKA_GRAFIKA = KOTA_PRIAMKA_Y(L, BOD_SMEROVY)

    End Function

    ''' <summary>
    ''' Same dispatch for two points, but only TYP 0, 1 and 2 call a builder. Any other TYP,
    ''' including 3 to 5, returns the defaults with just BOD_UMIESTNENIA_KOTY set.
    ''' </summary>
    Public Function KOTA_DVA_BODY_GRAFIKA(BOD_A As B, BOD_B As B, BOD_SMEROVY As B, TYP As Integer) As GRAFIKA_KOTY_DVA_BODY
        KOTA_DVA_BODY_GRAFIKA.USECKA1 = Nothing
        KOTA_DVA_BODY_GRAFIKA.USECKA2 = Nothing
        KOTA_DVA_BODY_GRAFIKA.KOTA = Nothing
        KOTA_DVA_BODY_GRAFIKA.VEKTOR_SIPKY1 = Nothing
        KOTA_DVA_BODY_GRAFIKA.VEKTOR_SIPKY2 = Nothing
        KOTA_DVA_BODY_GRAFIKA.RETAZEC_PREVEDENIA = ""

        KOTA_DVA_BODY_GRAFIKA.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY

        If TYP = 0 Then KOTA_DVA_BODY_GRAFIKA = KOTA_DVA_BODY_ABS(BOD_A, BOD_B, BOD_SMEROVY)
        If TYP = 1 Then KOTA_DVA_BODY_GRAFIKA = KOTA_DVA_BODY_X(BOD_A, BOD_B, BOD_SMEROVY)
        If TYP = 2 Then KOTA_DVA_BODY_GRAFIKA = KOTA_DVA_BODY_Y(BOD_A, BOD_B, BOD_SMEROVY)
    End Function


    ''' <summary>
    ''' X(0) is the tip at SURADNICA_SPICU. X(1) and X(2) are offset from it at the line's angle
    ''' plus and minus ODKLON_SIPKY, with length VELKOST divided by the active view's Mierka. For
    ''' example, VELKOST 10 at Mierka 2 gives barbs 5 drawing units long. L supplies just its angle
    ''' and the zero-length check; its position is not used.
    ''' </summary>
    Public Function SIPKA_KOTA(L As USECKA, VELKOST As Double, C As Color, SURADNICA_SPICU As B) As MINI_SIPKA_STR
        Dim B_POMOCNY As B
        Dim D As Double
        Dim UHOL As Double
        Dim ODKLON_SIPKY As Double

        ' Three points, indices 0 to 2.
        ReDim Preserve SIPKA_KOTA.X(2)
        SIPKA_KOTA.FARBA = C
        ODKLON_SIPKY = 160
        B_POMOCNY = SURADNICA_SPICU
        UHOL = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)

        D = DLZKA_USECKY(L)
        ' A zero-length L has no defined direction. Both branches compute the same points, and the
        ' zero case only shows a message box first.
        If D <> 0 Then
            SIPKA_KOTA.X(0).X = B_POMOCNY.X
            SIPKA_KOTA.X(0).Y = B_POMOCNY.Y

            SIPKA_KOTA.X(1).X = B_POMOCNY.X + COS_ALFA_ZMENENY(UHOL + ODKLON_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            SIPKA_KOTA.X(1).Y = B_POMOCNY.Y + SIN_ALFA_ZMENENY(UHOL + ODKLON_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)

            SIPKA_KOTA.X(2).X = B_POMOCNY.X + COS_ALFA_ZMENENY(UHOL - ODKLON_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            SIPKA_KOTA.X(2).Y = B_POMOCNY.Y + SIN_ALFA_ZMENENY(UHOL - ODKLON_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
        End If

        If D = 0 Then
            MsgBox("CHYBA VELKOSTI SMEROVEHO VEKTORA PRE SIPKU FUNKCIA SIPKA_KOTA(L,VELKOST,FARBA,SURADNICA_SPICU)" & Environment.NewLine & "Nulová dlžka priamky!")

            SIPKA_KOTA.X(0).X = B_POMOCNY.X
            SIPKA_KOTA.X(0).Y = B_POMOCNY.Y

            SIPKA_KOTA.X(1).X = B_POMOCNY.X + COS_ALFA_ZMENENY(UHOL + ODKLON_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            SIPKA_KOTA.X(1).Y = B_POMOCNY.Y + SIN_ALFA_ZMENENY(UHOL + ODKLON_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)

            SIPKA_KOTA.X(2).X = B_POMOCNY.X + COS_ALFA_ZMENENY(UHOL - ODKLON_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
            SIPKA_KOTA.X(2).Y = B_POMOCNY.Y + SIN_ALFA_ZMENENY(UHOL - ODKLON_SIPKY, VELKOST / POHLAD(INDEX_POHLADU).Mierka)
        End If

    End Function

    ''' <summary>
    ''' Measures the straight distance between BOD_A and BOD_B and places the dimension through
    ''' BOD_SMEROVY. RETAZEC_PREVEDENIA records the construction used. A means BOD_SMEROVY lies
    ''' between the dimension line's ends. B means it lies outside them. C means it lies outside and
    ''' BOD_A and BOD_B coincide.
    ''' </summary>
    Public Function KOTA_DVA_BODY_ABS(BOD_A As B, BOD_B As B, BOD_SMEROVY As B) As GRAFIKA_KOTY_DVA_BODY

        '##################################################################################################
        KOTA_DVA_BODY_ABS.USECKA1 = Nothing
        KOTA_DVA_BODY_ABS.USECKA2 = Nothing
        KOTA_DVA_BODY_ABS.KOTA = Nothing
        KOTA_DVA_BODY_ABS.VEKTOR_SIPKY1 = Nothing
        KOTA_DVA_BODY_ABS.VEKTOR_SIPKY2 = Nothing
        KOTA_DVA_BODY_ABS.RETAZEC_PREVEDENIA = ""
        KOTA_DVA_BODY_ABS.BOD_UMIESTNENIA_KOTY = BOD_SMEROVY
        '############################################################

        Dim PRIAMKA_POMOCNA As USECKA


        ' Helper line from A to B whose perpendicular gives the extension lines' direction.
        PRIAMKA_POMOCNA = PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B)
        ' Per the comment on the KOLMICA call, the perpendicular passes through BOD_SMEROVY, and
        ' this shared field is how that point reaches KOLMICA. It must be assigned before the
        ' call.
        KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD = BOD_SMEROVY
        Dim KOLMICA_POMOCNA As USECKA


        KOLMICA_POMOCNA = KOLMICA(PRIAMKA_POMOCNA, False, False, False, False, False, True, 0, 0, 0) 'KOLMICA IDE CEZ SMEROVY BOD BOD_SMEROVY --> KOLMICA NA DELKU PRIAMKY_POMOCNEJ
        ' Both extension lines are built from the same reversed perpendicular and differ only in
        ' the start point given, BOD_A or BOD_B.
        Dim USECKA1 As USECKA = POSUN_PRIAMKU_X1_Y1_DO_P(PREVRAT_PRIAMKU(KOLMICA_POMOCNA), BOD_A)
        USECKA1.FARBA = Color.LightGray

        Dim USECKA2 As USECKA = POSUN_PRIAMKU_X1_Y1_DO_P(PREVRAT_PRIAMKU(KOLMICA_POMOCNA), BOD_B)
        USECKA2.FARBA = Color.LightGray
        Dim BOD_ZPRIAMKA1 As B
        Dim BOD_ZPRIAMKA2 As B
        ' Far ends of the extension lines, which become the two ends of the dimension line
        ' KOTA_POMOCNA.
        BOD_ZPRIAMKA1 = PARAMETER_L_X2Y2(USECKA1)
        BOD_ZPRIAMKA2 = PARAMETER_L_X2Y2(USECKA2)
        Dim KOTA_POMOCNA As USECKA = PRIAMKA_Z_DVOCH_BODOV(BOD_ZPRIAMKA1, BOD_ZPRIAMKA2)
        KOTA_POMOCNA.FARBA = Color.Red
        KOTA_DVA_BODY_ABS.USECKA1 = USECKA1
        KOTA_DVA_BODY_ABS.USECKA2 = USECKA2
        KOTA_DVA_BODY_ABS.KOTA = KOTA_POMOCNA
        Dim DLZKA_PRIAMKY As Double = DLZKA_USECKY(BOD_A, BOD_B)
        Dim DLZKA1 As Double = DLZKA_USECKY(BOD_SMEROVY, BOD_ZPRIAMKA1)
        Dim DLZKA2 As Double = DLZKA_USECKY(BOD_SMEROVY, BOD_ZPRIAMKA2)

        Dim UHOL As Double = 0
        ' True when BOD_SMEROVY is nearer end 2 than end 1; on a tie it stays False. SMER1 is then
        ' taken toward the farther end, so the angle is not measured over a near-zero distance.
        Dim PRIAMKU_X1_Y1_MENSIA_AKO_X2_Y2 As Boolean = False
        If DLZKA1 < DLZKA2 Then PRIAMKU_X1_Y1_MENSIA_AKO_X2_Y2 = False
        If DLZKA2 < DLZKA1 Then PRIAMKU_X1_Y1_MENSIA_AKO_X2_Y2 = True


        Dim SMER1 As Double = 0
        Dim BOD_XA As New B
        Dim BOD_XB As New B

        ' By the triangle inequality, DLZKA1 + DLZKA2 equals the dimension line's length within
        ' 0.001 only when BOD_SMEROVY lies on the segment between its ends. Example with ends
        ' (0,0) and (10,0): BOD_SMEROVY (3,0) gives 3 + 7 = 10, so case A, the flag stays False
        ' and SMER1 points toward end 2. BOD_SMEROVY (13,0) gives 13 + 3, not 10, so case B.
        If DVE_HODNOTY_ROVNOST(DLZKA1 + DLZKA2, DLZKA_USECKY(KOTA_POMOCNA), 0.001) = True Then
            KOTA_DVA_BODY_ABS.RETAZEC_PREVEDENIA = "A"
            If PRIAMKU_X1_Y1_MENSIA_AKO_X2_Y2 = True Then
                SMER1 = uhol_vektora_v_rovine360(BOD_SMEROVY, BOD_ZPRIAMKA1)

                ' Each arrow point lies 10 from its end, one at SMER1 and the other at SMER1 +
                ' 180. VEKTOR_SIPKY1 (red) and VEKTOR_SIPKY2 (blue) run from the ends toward them.
                BOD_XA = BOD_V_ROVINE(BOD_ZPRIAMKA1, 10, SMER1)
                BOD_XB = BOD_V_ROVINE(BOD_ZPRIAMKA2, 10, SMER1 + 180)
            End If
            If PRIAMKU_X1_Y1_MENSIA_AKO_X2_Y2 = False Then
                SMER1 = uhol_vektora_v_rovine360(BOD_SMEROVY, BOD_ZPRIAMKA2)
                BOD_XA = BOD_V_ROVINE(BOD_ZPRIAMKA1, 10, SMER1 + 180)
                BOD_XB = BOD_V_ROVINE(BOD_ZPRIAMKA2, 10, SMER1)
            End If

            KOTA_DVA_BODY_ABS.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZPRIAMKA1, BOD_XA)
            KOTA_DVA_BODY_ABS.VEKTOR_SIPKY1.FARBA = Color.Red

            KOTA_DVA_BODY_ABS.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZPRIAMKA2, BOD_XB)
            KOTA_DVA_BODY_ABS.VEKTOR_SIPKY2.FARBA = Color.Blue
        Else
            ' Arrow points are chosen as in case A, but KOTA runs from the end farther from
            ' BOD_SMEROVY out to BOD_SMEROVY. In the (13,0) example the flag is True, so KOTA goes
            ' from (0,0) to (13,0), spanning both ends.
            KOTA_DVA_BODY_ABS.RETAZEC_PREVEDENIA = "B"

            If PRIAMKU_X1_Y1_MENSIA_AKO_X2_Y2 = True Then
                SMER1 = uhol_vektora_v_rovine360(BOD_SMEROVY, BOD_ZPRIAMKA1)

                BOD_XA = BOD_V_ROVINE(BOD_ZPRIAMKA1, 10, SMER1)
                BOD_XB = BOD_V_ROVINE(BOD_ZPRIAMKA2, 10, SMER1 + 180)

                KOTA_DVA_BODY_ABS.KOTA.X1 = PARAMETER_L_X2Y2(KOTA_DVA_BODY_ABS.USECKA1).X
                KOTA_DVA_BODY_ABS.KOTA.Y1 = PARAMETER_L_X2Y2(KOTA_DVA_BODY_ABS.USECKA1).Y
                KOTA_DVA_BODY_ABS.KOTA.X2 = BOD_SMEROVY.X
                KOTA_DVA_BODY_ABS.KOTA.Y2 = BOD_SMEROVY.Y
            End If
            If PRIAMKU_X1_Y1_MENSIA_AKO_X2_Y2 = False Then
                SMER1 = uhol_vektora_v_rovine360(BOD_SMEROVY, BOD_ZPRIAMKA2)
                BOD_XA = BOD_V_ROVINE(BOD_ZPRIAMKA1, 10, SMER1 + 180)
                BOD_XB = BOD_V_ROVINE(BOD_ZPRIAMKA2, 10, SMER1)

                KOTA_DVA_BODY_ABS.KOTA.X1 = PARAMETER_L_X2Y2(KOTA_DVA_BODY_ABS.USECKA2).X
                KOTA_DVA_BODY_ABS.KOTA.Y1 = PARAMETER_L_X2Y2(KOTA_DVA_BODY_ABS.USECKA2).Y
                KOTA_DVA_BODY_ABS.KOTA.X2 = BOD_SMEROVY.X
                KOTA_DVA_BODY_ABS.KOTA.Y2 = BOD_SMEROVY.Y
            End If

            KOTA_DVA_BODY_ABS.VEKTOR_SIPKY1 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZPRIAMKA1, BOD_XA)
            KOTA_DVA_BODY_ABS.VEKTOR_SIPKY1.FARBA = Color.Red

            KOTA_DVA_BODY_ABS.VEKTOR_SIPKY2 = PRIAMKA_Z_DVOCH_BODOV(BOD_ZPRIAMKA2, BOD_XB)
            KOTA_DVA_BODY_ABS.VEKTOR_SIPKY2.FARBA = Color.Blue

            ' This uses a tighter tolerance (0.0001) than the 0.001 checks below. When BOD_A and
            ' BOD_B coincide, the A-to-B line has no direction, so case C rebuilds everything from
            ' the direction BOD_A to BOD_SMEROVY. It overwrites the lines and vectors set just
            ' above.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_B, 0.0001) = True Then
                KOTA_DVA_BODY_ABS.RETAZEC_PREVEDENIA = "C"

                Dim _PRIAMKA_POMOCNA As USECKA = PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_SMEROVY)
                ' A KOLMICA with 600 passed, a line from BOD_A to its end, then KOLMICA_DO_BODU
                ' toward BOD_SMEROVY give _PRIESECNIK. Both extension lines end at _PRIESECNIK's
                ' end point.
                Dim _KOLMICA_NA_PRIAMKU As USECKA = KOLMICA(_PRIAMKA_POMOCNA, False, True, False, False, False, False, 600, 0, 0)
                Dim _PRIAMKA_POMOCNA1 As USECKA = PRIAMKA_Z_DVOCH_BODOV(BOD_A, PARAMETER_L_X2Y2(_KOLMICA_NA_PRIAMKU))
                Dim _PRIESECNIK As USECKA = KOLMICA_DO_BODU(_PRIAMKA_POMOCNA1, BOD_SMEROVY)
                KOTA_DVA_BODY_ABS.USECKA1 = PRIAMKA_Z_DVOCH_BODOV(BOD_A, PARAMETER_L_X2Y2(_PRIESECNIK))
                KOTA_DVA_BODY_ABS.USECKA1.FARBA = Color.Gray
                KOTA_DVA_BODY_ABS.USECKA2 = PRIAMKA_Z_DVOCH_BODOV(BOD_B, PARAMETER_L_X2Y2(_PRIESECNIK))
                KOTA_DVA_BODY_ABS.USECKA2.FARBA = Color.Gray

                KOTA_DVA_BODY_ABS.KOTA = _PRIESECNIK
                KOTA_DVA_BODY_ABS.KOTA.FARBA = Color.Red

                Dim UHOL_POMOCNE As Double = uhol_vektora_v_rovine360(BOD_A, BOD_SMEROVY)

                BOD_XA = BOD_V_ROVINE(BOD_A, 10, UHOL_POMOCNE + 90)
                BOD_XB = BOD_V_ROVINE(BOD_B, 10, UHOL_POMOCNE - 90)

                ' Both arrow vectors are KOLMICA results on USECKA1 with 20 passed; they differ
                ' only in the last argument, 0 versus 1.
                KOTA_DVA_BODY_ABS.VEKTOR_SIPKY1 = KOLMICA(KOTA_DVA_BODY_ABS.USECKA1, False, True, False, False, False, False, 20, 0, 0)
                KOTA_DVA_BODY_ABS.VEKTOR_SIPKY1.FARBA = Color.Red

                KOTA_DVA_BODY_ABS.VEKTOR_SIPKY2 = KOLMICA(KOTA_DVA_BODY_ABS.USECKA1, False, True, False, False, False, False, 20, 0, 1)

                KOTA_DVA_BODY_ABS.VEKTOR_SIPKY2.FARBA = Color.Blue

            End If

        End If


        ' If all three points coincide within 0.001, only a message is shown; the result is still
        ' built and returned.
        Dim BODY01 As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_B, 0.001)
        Dim BODY02 As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A, BOD_SMEROVY, 0.001)
        Dim BODY12 As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_B, BOD_SMEROVY, 0.001)

        ' VB evaluates = before And, so this is the same as all three flags being True.
        If BODY01 And BODY02 And BODY12 = True Then
            MsgBox("SPECIALNY PRIPAD AK SU TRI BODY NA SEBE!!! " & "FUNKCIA KOTA SMER ABS")
        End If

        ' HODNOTA is the plain distance between BOD_A and BOD_B whatever construction was chosen:
        ' 10 in the example above, and about 0 in case C.
        KOTA_DVA_BODY_ABS.HODNOTA = DLZKA_USECKY(BOD_A, BOD_B)
    End Function



End Class
