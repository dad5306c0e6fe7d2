' Handles keyboard editing and navigation for the code panel, working on RETAZEC, a list of lines
' that each hold a RIADOK list of character cells. The cursor is CURSOR_LINE plus CURSOR_POS_X,
' the index of the character left of the caret, so -1 means the caret stands before the first
' character. The view is VIEWPORT_POS.Y, a negative pixel offset where -Y / VELKOST_TEXTU gives
' the first visible line and Panel_CODE.Height / VELKOST_TEXTU gives the visible row count. The
' branches first change text, cursor and offset, then pass the new state to ZVYRAZNI_RIADOK,
' NASTAV_SCROOL and KRESLIC_EDITORA in that order; Home and End skip ZVYRAZNI_RIADOK. Unless SHIFT
' is set, ZRUS_VYBER runs before a move, and with an active SELECTED_AREA, VYMAZ_VYBER runs before
' the Space, Delete, Enter or Backspace edit.
Partial Public Class Form1
    Inherits Form


    ''' <summary>
    ''' Runs before the panel's KeyDown; one If/ElseIf chain picks the key, and any key not listed
    ''' here leaves the state unchanged.
    ''' </summary>
    Private Sub Panel1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles Panel_CODE.PreviewKeyDown

        ' Without this, arrow keys and similar keys would be taken by the form for focus movement
        ' and would never reach the panel's key handling.
        e.IsInputKey = True ' pouzit ved na riadeni po okne

        ' Taken before any branch moves the cursor, so it describes the state before the key; only
        ' PageDown and PageUp read it.
        Dim PARAMS As PARAMETRE_VIEW_PORTU = VIEWPORT_PARAMETRE()


        If e.KeyCode = Keys.Right Then

            ' The caret is after the last character (on an empty line both sides are -1), so Right
            ' wraps to the next line instead of stepping.
            If CURSOR_POS_X = RETAZEC(CURSOR_LINE).RIADOK.Count - 1 Then ' hranica: cursor je za poslednym pismenom riadku

                If SHIFT = False Then
                    ZRUS_VYBER()
                End If

                ' On the last line of the document there is nothing to wrap to, so the view is
                ' only refreshed.
                If (CURSOR_LINE + 1) = RETAZEC.Count Then 'testovanie posledneho riadka v retazci

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()
                Else
                    CURSOR_LINE += 1
                    CURSOR_POS_X = -1 ' toto je nastvenie na zaciatok textu
                    If CURSOR_LINE > CInt((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU) + CInt(Panel_CODE.Height / VELKOST_TEXTU) - 1 Then VIEWPORT_POS.Y -= VELKOST_TEXTU

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                End If


            Else 'Musime testovat ci sa posuvame vpravo pomocou cursoru alebo pomocou vyberu textu 

                If SHIFT = False Then
                    ZRUS_VYBER()
                End If

                ' The end-of-line case was handled above, so stepping one character right stays
                ' inside the line.
                CURSOR_POS_X += 1

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

            End If

            ''''''lAVA SA ŠIPKA'''''''
        ElseIf e.KeyCode = Keys.Left Then


            If SHIFT = False Then
                ZRUS_VYBER()
            End If



            ' ak je cursor na zaciatku a je to prvy viditelny riadok tak treba posunut rolovacie okno a taktiez sa treba zalamat
            ' ak je zacursorovany riadok na prvej pozicii a nie prvy vo view liste
            If ((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU > 0 And (VIEWPORT_POS.Y * -1) / VELKOST_TEXTU = CURSOR_LINE) And CURSOR_POS_X = -1 Then

                If RETAZEC(CURSOR_LINE - 1).RIADOK.Count - 1 < CURSOR_POS_X Then

                    CURSOR_LINE -= 1
                    CURSOR_POS_X = RETAZEC(CURSOR_LINE).RIADOK.Count - 1
                    VIEWPORT_POS.Y += VELKOST_TEXTU

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                Else

                    CURSOR_LINE -= 1
                    VIEWPORT_POS.Y += VELKOST_TEXTU
                    CURSOR_POS_X = RETAZEC(CURSOR_LINE).RIADOK.Count - 1


                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                End If
                'ak sme na zaciatku a sme na pozicii pred nulou
            ElseIf CURSOR_POS_X = -1 Then

                If CURSOR_LINE = 0 Then ' cursor je na prvom riadku tak nemusime testovat vyssie riadky

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                Else


                    ' The cursor is not on the top visible row here, so the previous line is
                    ' already on screen and no scroll is needed.
                    CURSOR_LINE -= 1
                    CURSOR_POS_X = RETAZEC(CURSOR_LINE).RIADOK.Count - 1

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                End If
                'Ak sme vnutri riadku, len posunieme cursor dolava
            Else


                ' Inside a line the caret just steps back past one character.
                CURSOR_POS_X -= 1

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()


            End If
            ''''''HORE'''''
        ElseIf e.KeyCode = Keys.Up Then

            If SHIFT = False Then
                ZRUS_VYBER()
            End If

            If CURSOR_LINE = 0 Then

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

                Exit Sub
            End If

            If ((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU > 0 And (VIEWPORT_POS.Y * -1) / VELKOST_TEXTU = CURSOR_LINE) Then

                ' The column is kept unless the line above is shorter; e.g. caret 7 moving to a
                ' line of 4 characters becomes 3, the end of that line.
                If RETAZEC(CURSOR_LINE - 1).RIADOK.Count - 1 < CURSOR_POS_X Then

                    CURSOR_LINE -= 1
                    CURSOR_POS_X = RETAZEC(CURSOR_LINE).RIADOK.Count - 1
                    VIEWPORT_POS.Y += VELKOST_TEXTU

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                    Exit Sub
                Else

                    CURSOR_LINE -= 1
                    VIEWPORT_POS.Y += VELKOST_TEXTU
                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                    Exit Sub
                End If

            Else

                ' Same column rule as above, without scrolling, because the line above is already
                ' visible.
                If RETAZEC(CURSOR_LINE - 1).RIADOK.Count - 1 < CURSOR_POS_X Then

                    CURSOR_LINE -= 1
                    CURSOR_POS_X = RETAZEC(CURSOR_LINE).RIADOK.Count - 1

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                    Exit Sub
                Else

                    CURSOR_LINE -= 1
                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                End If

            End If

            '''DOLE
        ElseIf e.KeyCode = Keys.Down Then

            Dim xPOSABS, xNorParts As Integer

            ' xPOSABS is the first visible line and xNorParts the visible row count; both are
            ' rounded when the Double result is stored as Integer.
            xPOSABS = VIEWPORT_POS.Y * -1 / VELKOST_TEXTU

            xNorParts = (Panel_CODE.Height / Integer.Parse(VELKOST_TEXTU))    '--> kolko riadkov ma vyska okna

            ' The cursor is on the last visible row, so moving down also has to scroll.
            If xPOSABS + xNorParts - 1 = CURSOR_LINE Then 'riadok je posledny vo viewliste

                If SHIFT = False Then
                    ZRUS_VYBER()
                End If



                ' The last line of the document has nothing below it.
                If RETAZEC.Count - 1 = CURSOR_LINE Then

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                    Exit Sub
                Else

                    ' The view scrolls down one line before the move; the column is then limited
                    ' to the new line's length, as with Up.
                    VIEWPORT_POS.Y -= VELKOST_TEXTU

                    If RETAZEC(CURSOR_LINE + 1).RIADOK.Count - 1 < CURSOR_POS_X Then

                        CURSOR_LINE += 1
                        CURSOR_POS_X = RETAZEC(CURSOR_LINE).RIADOK.Count - 1


                        ZVYRAZNI_RIADOK(CURSOR_LINE)

                        NASTAV_SCROOL(VIEWPORT_POS.Y)

                        KRESLIC_EDITORA()

                        Exit Sub
                    Else

                        CURSOR_LINE += 1
                        ZVYRAZNI_RIADOK(CURSOR_LINE)

                        NASTAV_SCROOL(VIEWPORT_POS.Y)

                        KRESLIC_EDITORA()

                        Exit Sub

                    End If
                End If

            Else ''riadok nie je posledny

                If SHIFT = False Then
                    ZRUS_VYBER()
                End If

                ' Not on the last visible row, but the document may still end here.
                If CURSOR_LINE = RETAZEC.Count - 1 Then

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                    Exit Sub
                End If

                If RETAZEC(CURSOR_LINE + 1).RIADOK.Count - 1 < CURSOR_POS_X Then

                    CURSOR_LINE += 1
                    CURSOR_POS_X = RETAZEC(CURSOR_LINE).RIADOK.Count - 1

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                Else

                    CURSOR_LINE += 1

                    ZVYRAZNI_RIADOK(CURSOR_LINE)

                    NASTAV_SCROOL(VIEWPORT_POS.Y)

                    KRESLIC_EDITORA()

                    Exit Sub
                End If


            End If
            '''''PG DOWN'''''
        ElseIf e.KeyCode = Keys.PageDown Then

            If SHIFT = False Then
                ZRUS_VYBER()
            End If

            ' When either PARAMS flag is set, PageDown leaves the cursor and view as they are and
            ' only refreshes.
            If PARAMS.NA_OBR_MENEJ_AKO_CELY_RET = True Or PARAMS.NA_OBR_ROVNAKO_AKO_CELY_RET Then

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

                Exit Sub

            ElseIf PARAMS.ZBYTOK_DO_DOLA_RIADKOV >= RIADKOV_NA_OBRAZOVKE() Then

                ' At least a full page remains below, so the view and the cursor both move by
                ' RIADKOV_NA_OBRAZOVKE() lines and the cursor keeps its row on screen.
                VIEWPORT_POS.Y -= RIADKOV_NA_OBRAZOVKE() * VELKOST_TEXTU

                CURSOR_LINE += RIADKOV_NA_OBRAZOVKE()

                ' The caret drops to the line start when the new line's character count is not
                ' above PARAMS.CURSOR_X_POS_PRED; otherwise CURSOR_POS_X is kept.
                If RETAZEC(CURSOR_LINE).RIADOK.Count <= PARAMS.CURSOR_X_POS_PRED Then
                    CURSOR_POS_X = -1
                End If

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

                Exit Sub

            ElseIf PARAMS.ZBYTOK_DO_DOLA_RIADKOV < RIADKOV_NA_OBRAZOVKE() Then


                Dim ROZDIEL As Integer

                ROZDIEL = CURSOR_LINE - ((VIEWPORT_POS.Y / VELKOST_TEXTU) * -1)
                VIEWPORT_POS.Y = ((RETAZEC.Count - RIADKOV_NA_OBRAZOVKE()) * VELKOST_TEXTU) * -1
                CURSOR_LINE = (((VIEWPORT_POS.Y) / VELKOST_TEXTU) * -1) + ROZDIEL

                If RETAZEC(CURSOR_LINE).RIADOK.Count <= PARAMS.CURSOR_X_POS_PRED Then
                    CURSOR_POS_X = -1
                End If

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

                Exit Sub

            End If

            '''''PG UP'''''
        ElseIf e.KeyCode = Keys.PageUp Then

            If SHIFT = False Then
                ZRUS_VYBER()
            End If

            If PARAMS.NA_OBR_MENEJ_AKO_CELY_RET = True Or PARAMS.NA_OBR_ROVNAKO_AKO_CELY_RET = True Then

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

                Exit Sub

            ElseIf PARAMS.ZBYTOK_DO_HORA_RIADKOV >= RIADKOV_NA_OBRAZOVKE() Then

                ' A full page remains above, so the view and the cursor move up together by one
                ' page.
                VIEWPORT_POS.Y += RIADKOV_NA_OBRAZOVKE() * VELKOST_TEXTU

                CURSOR_LINE -= RIADKOV_NA_OBRAZOVKE()

                If RETAZEC(CURSOR_LINE).RIADOK.Count <= PARAMS.CURSOR_X_POS_PRED Then
                    CURSOR_POS_X = -1
                End If

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

                Exit Sub

            ElseIf PARAMS.ZBYTOK_DO_HORA_RIADKOV < RIADKOV_NA_OBRAZOVKE() Then


                Dim ROZDIEL As Integer

                ROZDIEL = CURSOR_LINE - ((VIEWPORT_POS.Y / VELKOST_TEXTU) * -1)
                VIEWPORT_POS.Y = 0
                CURSOR_LINE = (((VIEWPORT_POS.Y) / VELKOST_TEXTU) * -1) + ROZDIEL

                If RETAZEC(CURSOR_LINE).RIADOK.Count <= PARAMS.CURSOR_X_POS_PRED Then
                    CURSOR_POS_X = -1
                End If

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

                Exit Sub

            End If

            '''' dalsie testy'''''''''''''''''''''''''''''''''''
            ''test stlaceni Space    
        ElseIf e.KeyCode = Keys.Space Then


            ' With a selection, the selected text is deleted first and a space is then inserted at
            ' the caret.
            If SELECTED_AREA.VYBRANE = True Then

                VYMAZ_VYBER(SELECTED_AREA)

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                ' If the deletion left the cursor above the first visible line, the view scrolls
                ' so the cursor line becomes the top row.
                If ((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU) > CURSOR_LINE Then VIEWPORT_POS.Y = (CURSOR_LINE * VELKOST_TEXTU) * -1

                ' The small bitmap only provides a Graphics object to measure text with.
                Dim bitmap1 As New Bitmap(10, 10)
                Dim grafic1 As Graphics = Graphics.FromImage(bitmap1)

                Dim vstup As CHARAKTERY
                vstup.FARBA_TEXTU = Color.White
                vstup.CH = " "
                vstup.FARBA_POZADIA = Color.White
                vstup.HODNOTA = ""

                Dim SF As New StringFormat(StringFormat.GenericTypographic)
                ' GenericTypographic leaves trailing spaces out of the measured width, so without
                ' MeasureTrailingSpaces a lone space would measure zero and BOD_X would be 0.
                SF.FormatFlags = SF.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
                SF.Trimming = StringTrimming.None

                vstup.BOD_X = grafic1.MeasureString(vstup.CH, FONT_TEXT, New Point(0, 0), SF).Width
                SF.Dispose()
                RETAZEC(CURSOR_LINE).RIADOK.Insert(CURSOR_POS_X + 1, vstup) ' vstupujeme na pozicii svoju stranu cim to poslunieme o jeden

                ' e.g. line "G01" with caret 0 gets the space at index 1, giving "G 01", and the
                ' caret moves to 1, just after the space.
                CURSOR_POS_X += 1

                bitmap1.Dispose()
                grafic1.Dispose()

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

            Else

                ' Without a selection the same space cell is built and inserted, after the usual
                ' selection reset.
                If SHIFT = False Then
                    ZRUS_VYBER()
                End If

                Dim bitmap1 As New Bitmap(10, 10)
                Dim grafic1 As Graphics = Graphics.FromImage(bitmap1)

                Dim VSTUPNE_POLE As CHARAKTERY
                VSTUPNE_POLE.FARBA_TEXTU = Color.White
                VSTUPNE_POLE.CH = " "
                VSTUPNE_POLE.FARBA_POZADIA = Color.White
                VSTUPNE_POLE.HODNOTA = ""

                Dim SF As New StringFormat(StringFormat.GenericTypographic)
                SF.FormatFlags = SF.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
                SF.Trimming = StringTrimming.None

                VSTUPNE_POLE.BOD_X = grafic1.MeasureString(VSTUPNE_POLE.CH, FONT_TEXT, New Point(0, 0), SF).Width
                SF.Dispose()

                RETAZEC(CURSOR_LINE).RIADOK.Insert(CURSOR_POS_X + 1, VSTUPNE_POLE) ' vstupujeme na pozicii svoju stranu cim to poslunieme o jeden
                CURSOR_POS_X += 1

                bitmap1.Dispose()
                grafic1.Dispose()

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

            End If
            '''''DEL''''''''''''''
        ElseIf e.KeyCode = Keys.Delete Then

            If SELECTED_AREA.VYBRANE = True Then

                VYMAZ_VYBER(SELECTED_AREA)

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                If ((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU) > CURSOR_LINE Then VIEWPORT_POS.Y = (CURSOR_LINE * VELKOST_TEXTU) * -1

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

                Exit Sub
            Else

                If SELECTED_AREA.VYBRANE = False Then

                    ' At the end of the last line there is no character and no next line to join.
                    ' This test runs first, so the join branches below can read CURSOR_LINE + 1.
                    If CURSOR_LINE = RETAZEC.Count - 1 And CURSOR_POS_X = RETAZEC(RETAZEC.Count - 1).RIADOK.Count - 1 Then

                        MsgBox("sI NA KONCI")
                        ZVYRAZNI_RIADOK(CURSOR_LINE)
                        NASTAV_SCROOL(VIEWPORT_POS.Y)
                        KRESLIC_EDITORA()
                        Exit Sub

                    ElseIf RETAZEC(CURSOR_LINE).RIADOK.Count - 1 > CURSOR_POS_X And CURSOR_POS_X > -2 Then
                        ' Removes the character right of the caret, at index CURSOR_POS_X + 1, and
                        ' the caret stays where it is; the > -2 test also admits the line-start
                        ' position -1.
                        RETAZEC(CURSOR_LINE).RIADOK.RemoveRange(CURSOR_POS_X + 1, 1)

                        ZVYRAZNI_RIADOK(CURSOR_LINE)
                        NASTAV_SCROOL(VIEWPORT_POS.Y)
                        KRESLIC_EDITORA()
                        Exit Sub

                    ElseIf RETAZEC(CURSOR_LINE).RIADOK.Count - 1 = CURSOR_POS_X And CURSOR_POS_X > -1 Then

                        ' At the end of a line, a copy of the next line's cells from
                        ' KOPIA_JEDNEHO_RIADKU is appended and the next line is removed; e.g. "G0"
                        ' + "X1" becomes "G0X1" with the caret still after "0".
                        RETAZEC(CURSOR_LINE).RIADOK.AddRange(KOPIA_JEDNEHO_RIADKU(RETAZEC(CURSOR_LINE + 1)).RIADOK)

                        RETAZEC.RemoveAt(CURSOR_LINE + 1)
                        ZVYRAZNI_RIADOK(CURSOR_LINE)
                        NASTAV_SCROOL(VIEWPORT_POS.Y)
                        KRESLIC_EDITORA()

                        Exit Sub

                    ElseIf RETAZEC(CURSOR_LINE).RIADOK.Count - 1 = CURSOR_POS_X And CURSOR_POS_X = -1 Then

                        ' The same join for an empty current line, where the caret -1 equals Count
                        ' - 1.
                        RETAZEC(CURSOR_LINE).RIADOK.AddRange(KOPIA_JEDNEHO_RIADKU(RETAZEC(CURSOR_LINE + 1)).RIADOK)

                        RETAZEC.RemoveAt(CURSOR_LINE + 1)
                        ZVYRAZNI_RIADOK(CURSOR_LINE)
                        NASTAV_SCROOL(VIEWPORT_POS.Y)
                        KRESLIC_EDITORA()

                        Exit Sub

                    End If

                End If
            End If
            '''' enter
        ElseIf e.KeyCode = Keys.Enter Then

            If SELECTED_AREA.VYBRANE = True Then

                VYMAZ_VYBER(SELECTED_AREA)

                If ((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU) > CURSOR_LINE Then VIEWPORT_POS.Y = (CURSOR_LINE * VELKOST_TEXTU) * -1

                Dim PRVY_RIADOK As RIADKY
                PRVY_RIADOK.RIADOK = New List(Of CHARAKTERY)
                PRVY_RIADOK.PARAMETRE_KODU = New PARAMETRE_ADRESY_STR

                ' The empty line goes before the cursor line, and the increment below keeps the
                ' cursor on the same text, which now sits one index lower.
                RETAZEC.Insert(CURSOR_LINE, PRVY_RIADOK)
                ' The new line gets its address state, which the next line builds on.
                ZVYRAZNI_RIADOK(CURSOR_LINE)
                CURSOR_LINE += 1

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

            Else

                If SHIFT = False Then
                    ZRUS_VYBER()
                End If

                Dim RIADOK_SEM, RIADOK_NOVY As RIADKY

                ' Number of characters left of the caret; these stay on the upper line.
                Dim POCETTRAN As Integer = CURSOR_POS_X + 1
                RIADOK_SEM = RETAZEC(CURSOR_LINE)

                ' Both parts are turned into lists with ToList before the Clear below, because
                ' Take and Skip are lazy and would otherwise read the emptied list.
                Dim RIADOK_STARY_ZOZ As List(Of CHARAKTERY) = RIADOK_SEM.RIADOK.Take(POCETTRAN).ToList
                Dim RIADOK_NOVY_ZOZ As List(Of CHARAKTERY) = RIADOK_SEM.RIADOK.Skip(POCETTRAN).ToList

                ' The existing entry keeps its PARAMETRE_KODU and gets the tail, while the head
                ' goes into a new entry inserted before it; e.g. "G01X5" with caret 2 splits into
                ' "G01" above and "X5", where the cursor lands at -1.
                RETAZEC(CURSOR_LINE).RIADOK.Clear()

                For i As Integer = 0 To RIADOK_NOVY_ZOZ.Count - 1
                    RETAZEC(CURSOR_LINE).RIADOK.Add(RIADOK_NOVY_ZOZ.Item(i))
                Next

                RIADOK_NOVY.RIADOK = RIADOK_STARY_ZOZ
                RIADOK_NOVY.PARAMETRE_KODU = New PARAMETRE_ADRESY_STR

                RETAZEC.Insert(CURSOR_LINE, RIADOK_NOVY) ' pridame ho pred aktualny riadok

                ' The head line is processed before the tail line, top to bottom.
                ZVYRAZNI_RIADOK(CURSOR_LINE)

                CURSOR_LINE += 1 'ZVYSIME CURSOR O NOVE PRIDANY RIADOK

                'NATIVANIE'
                ZVYRAZNI_RIADOK(CURSOR_LINE)
                CURSOR_POS_X = -1

                Dim CIARA, CIARA_NA_POS_ROVINA As Integer

                CIARA = ((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU)

                ' CIARA_NA_POS_ROVINA is the first row below the window; if the cursor moved onto
                ' it, the view scrolls down one line.
                CIARA_NA_POS_ROVINA = CIARA + (Panel_CODE.Height / VELKOST_TEXTU)

                If CIARA_NA_POS_ROVINA - 1 < CURSOR_LINE Then

                    VIEWPORT_POS.Y -= VELKOST_TEXTU

                End If
                'NATIVANIE'
                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

            End If
            '''''''''BACK''''''''''
        ElseIf e.KeyCode = Keys.Back Then

            ' A selection is deleted the same way as with Delete.
            If SELECTED_AREA.VYBRANE = True Then
                VYMAZ_VYBER(SELECTED_AREA)
                ZVYRAZNI_RIADOK(CURSOR_LINE)
                If ((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU) > CURSOR_LINE Then VIEWPORT_POS.Y = (CURSOR_LINE * VELKOST_TEXTU) * -1
                NASTAV_SCROOL(VIEWPORT_POS.Y)
                KRESLIC_EDITORA()
                Exit Sub
            End If

            If SHIFT = False Then
                ZRUS_VYBER()
            End If


            ' At the very start of the document there is nothing to delete; only the scroll and
            ' redraw run.
            If CURSOR_POS_X = -1 And CURSOR_LINE = 0 Then

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()
                Exit Sub

            ElseIf CURSOR_POS_X = -1 Then 'ZMAZE TO a poskladam dva riadky do jedneho

                Dim HORNY_RIADOK, DOLNY_RIADOK, NOVY As RIADKY
                Dim LC As Integer
                ' LC is the index of the upper line's last character, taken before the merge so
                ' the caret lands at the join; e.g. "G0" + "X1" gives LC 1 and the caret after
                ' "0".
                HORNY_RIADOK = RETAZEC(CURSOR_LINE - 1)
                LC = HORNY_RIADOK.RIADOK.Count - 1
                DOLNY_RIADOK = RETAZEC(CURSOR_LINE)

                NOVY.RIADOK = New List(Of CHARAKTERY)

                For i As Integer = 0 To HORNY_RIADOK.RIADOK.Count - 1
                    NOVY.RIADOK.Add(HORNY_RIADOK.RIADOK.Item(i))
                Next

                For i As Integer = 0 To DOLNY_RIADOK.RIADOK.Count - 1
                    NOVY.RIADOK.Add(DOLNY_RIADOK.RIADOK.Item(i))
                Next

                ' Removing the lower line first does not shift the upper line's index. Its list is
                ' cleared and refilled in place, so that entry keeps its own PARAMETRE_KODU.
                RETAZEC.RemoveAt(CURSOR_LINE)
                RETAZEC(CURSOR_LINE - 1).RIADOK.Clear()

                For i As Integer = 0 To NOVY.RIADOK.Count - 1
                    RETAZEC(CURSOR_LINE - 1).RIADOK.Add(NOVY.RIADOK.Item(i))
                Next

                CURSOR_LINE -= 1
                CURSOR_POS_X = LC
                ' The merged line may lie above the first visible line, so the view is moved to
                ' put it on top.
                If ((VIEWPORT_POS.Y * -1) / VELKOST_TEXTU) > CURSOR_LINE Then VIEWPORT_POS.Y = (CURSOR_LINE * VELKOST_TEXTU) * -1

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

            Else

                ' Removes the character left of the caret and moves the caret back; e.g. "G01"
                ' with caret 2 becomes "G0" with caret 1.
                RETAZEC(CURSOR_LINE).RIADOK.RemoveAt(CURSOR_POS_X)
                CURSOR_POS_X -= 1

                ZVYRAZNI_RIADOK(CURSOR_LINE)

                NASTAV_SCROOL(VIEWPORT_POS.Y)

                KRESLIC_EDITORA()

            End If


            ''' HOME'''''
        ElseIf e.KeyCode = Keys.Home Then

            If SHIFT = False Then
                ZRUS_VYBER()
            End If

            ' Home puts the caret before the first character, without a ZVYRAZNI_RIADOK call.
            CURSOR_POS_X = -1

            NASTAV_SCROOL(VIEWPORT_POS.Y)

            KRESLIC_EDITORA()

            'END
        ElseIf e.KeyCode = Keys.End Then

            If SHIFT = False Then
                ZRUS_VYBER()
            End If

            ' End puts the caret after the last character; on an empty line this gives -1.
            CURSOR_POS_X = RETAZEC(CURSOR_LINE).RIADOK.Count - 1

            NASTAV_SCROOL(VIEWPORT_POS.Y)

            KRESLIC_EDITORA()

        End If

    End Sub

End Class
