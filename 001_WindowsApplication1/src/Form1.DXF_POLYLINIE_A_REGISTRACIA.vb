' Turns polyline entities from the lines of a DXF text file into straight-segment (USECKA) and arc
' (KRUH) records, stores them in DXF_IMPORT_STR, and can regroup such records by layer name. Both
' polyline parsers read group-code/value line pairs from a start index and return the index where
' the caller should go on, so they are meant to be driven by a loop over the file lines.
' Separately, the license state is checked from files in a REG folder under the startup path,
' which sets a shared flag, swaps the register panel icon and writes a status log; a machine
' fingerprint can also be saved there. Click handlers toggle the import and register modes, and
' small helpers work out right-triangle sides and add single points.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'MIESTO NA TVOJE GLOBALNE PREMENNE - T.J. PREMENNE KTORE SU DOSTUPNE ZO VSETKYCH PART-OV FORMU "Partial Public Class Form1"

    Public AKTIVOVANY_NEAKTIVOVANY As Boolean
    ''' <summary>
    ''' Created with the form; ULOZ_IDETIFIKATOR_KOMPU writes its GetMachineFingerprint result to
    ''' disk.
    ''' </summary>
    Public HARDWARE_KEY As New SystemIdentifier
    ''' <summary>
    ''' Read by Panel_register_Click: when True, a click only cancels all instructions instead of
    ''' starting registration.
    ''' </summary>
    Public FORMULAR_REGISTRACIA As Boolean
    Public FORMULAR_REGISTRACIA_FORMULAR_ZOBRATENY As Boolean
    ''' <summary>
    ''' KONTROLA_REGISTRACIE puts one of these two icons on Panel_register, locked when validation
    ''' fails and unlocked when it passes, so both should be loaded before that call.
    ''' </summary>
    Public IKONA_LOCKED_KEY As Bitmap
    Public IKONA_UNLOCKED_KEY As Bitmap


    ''' <summary>
    ''' Reads one LWPOLYLINE entity as group-code/value line pairs from startIndex. startIndex must
    ''' point past the entity's own "0"/LWPOLYLINE pair, because any "0" code ends the scan. The
    ''' return value is the index of that next "0" code line, so the caller resumes at the following
    ''' entity. Each pair of consecutive vertices becomes a straight segment or an arc, and flag bit
    ''' 1 adds a closing segment; records are stored only when IMPORT is True.
    ''' </summary>
    Private Function ParseLwPolyline(ByVal lines As String(), ByVal startIndex As Integer, ByVal IMPORT As Boolean) As Integer
        Dim currentLine As Integer = startIndex
        Dim isClosed As Boolean = False
        Dim layerName As String = ""
        Dim vertexCount As Integer = 0

        ' Passed as the last argument to OBLUK_TROMA_BODMI for every arc from this parser;
        ' ParsePolyline passes the same 0.001 as a literal.
        Const DxfImport_CircleSegment As Double = 0.001
        Dim polylinePoints As New List(Of PointF)()
        ' bulges(i) belongs to the segment from vertex i to vertex i+1; an entry at index
        ' points.Count-1, if present, belongs to the closing segment.
        Dim bulges As New List(Of Single)() ' Zoznam buğiek pre kaûdÈ segmentu
        Do While currentLine < lines.Length
            Dim Var_code As String = lines(currentLine).Trim()
            Dim Var_value As String = lines(currentLine + 1).Trim()
            ' In DXF, group 8 is the layer, 90 the vertex count, 70 the flags, 10/20 a vertex X/Y,
            ' 42 a bulge, and 0 the start of the next entity.
            Select Case Var_code
                Case "8" 'LAYER
                    layerName = Var_value
                Case "90" ' Ziskaj pocet bodov krivky
                    vertexCount = Int32.Parse(Var_value)
                Case "70" ' uzatvarací bod MOZNE UZATVORENIE KRIVKY
                    ' Only bit 1 of the flags is tested; for example 129 And 1 = 1, so the
                    ' polyline is closed.
                    isClosed = CBool(Int32.Parse(Var_value) And 1)
                Case "10" ' X suradnica
                    Dim x As Single = Single.Parse(Var_value)
                    ' Y is read three lines ahead, which assumes the layout code 10, X, code 20, Y
                    ' with nothing in between.
                    Dim y As Single = Single.Parse(lines(currentLine + 3).Trim())
                    polylinePoints.Add(New PointF(x, y))
                    currentLine += 4 ' Skipnutie ÔalöieÔ suradnice - X aj Y
                    ' Continue Do skips the common += 2 below, which would otherwise move past one
                    ' more pair.
                    Continue Do
                Case "42" 'HODNOTA BULGE
                    'IDENTIFIKUJU OBLOUKY A ICH SMER
                    Dim bulge As Single = Single.Parse(Var_value)
                    ' Earlier vertices without a 42 code are padded with 0, so bulges(i) always
                    ' belongs to segment i.
                    Do While bulges.Count < polylinePoints.Count - 1
                        bulges.Add(0)
                    Loop
                    ' Example: three vertices with a single 42 after the second one. At that point
                    ' points.Count = 2, padding gives [0], and the add gives [0, b], so segment 0
                    ' is straight and segment 1 is an arc.
                    bulges.Add(bulge)
                Case Else
                    If Var_code = "0" Then
                        ' currentLine stays on this "0" line and is returned, so the next entity's
                        ' header is not consumed.
                        Exit Do
                    End If
            End Select
            ' Prechod na ÔalöiÔ kÛd polÌËka
            currentLine += 2
        Loop

        ' Pridanie bulge 0 pre poslednú hranu, ak je to potrebné
        Do While bulges.Count < polylinePoints.Count - 1
            ' After this, each of the Count-1 open segments has an entry; a bulge read after the
            ' last vertex remains as an extra entry and is used only for closing.
            bulges.Add(0)
        Loop


        ' Nakresli Ëiary medzi bodmi polylniePoints
        For i As Integer = 0 To polylinePoints.Count - 2
            Dim point1 As PointF = polylinePoints(i)
            Dim point2 As PointF = polylinePoints(i + 1)
            Dim bulge As Single = bulges(i)

            ' A zero bulge gives a straight segment; any other value sends the segment through
            ' ComputeBulgePoint and OBLUK_TROMA_BODMI.
            If bulge = 0 Then

                ' The segment endpoints are copied into the two arguments PRIAMKA_Z_DVOCH_BODOV
                ' takes; the Popis strings only label them.
                Dim P1, P2 As B
                With P1
                    .Popis = "X1Y1"
                    .X = point1.X
                    .Y = point1.Y
                End With
                With P2
                    .Popis = "X2Y2"
                    .X = point2.X
                    .Y = point2.Y
                End With
                Dim MX As USECKA
                MX = PRIAMKA_Z_DVOCH_BODOV(P1, P2)

                ' Every imported segment and arc is styled the same way: red, width 1, solid. Each
                ' is named after its layer so SEPARACIA_VRSTIEV can group it later.
                With MX
                    .Nazov = layerName
                    .FARBA = Color.Red
                    .Hrubka_Ciary = 1
                    .Typ_Ciary = DashStyle.Solid
                End With
                If IMPORT Then
                    ' ReDim Preserve grows the array by one slot for each record and copies the
                    ' existing elements each time; the new record goes into the last slot. When
                    ' IMPORT is False, the record is built but stored nowhere.
                    ReDim Preserve DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1 + 1)
                    DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1) = MX
                End If
            Else

                ' The ComputeBulgePoint result is passed as the middle of three points, between
                ' the segment's start and end. The K field of the OBLUK_TROMA_BODMI result becomes
                ' the stored arc record.
                Dim XY = ComputeBulgePoint(point1, point2, bulge)
                'STREDOVE BODY
                Dim XY_SP, XY_C, XY_EP As B
                With XY_C      '! C ako center
                    .Popis = "C_XY_CENTER_ARC"
                    .X = XY.X
                    .Y = XY.Y
                End With
                With XY_SP    '! SP ako start point
                    .Popis = "C_XY_START_P"
                    .X = point1.X
                    .Y = point1.Y
                End With
                With XY_EP  '! EP ako end point
                    .Popis = "C_XY_END_P"
                    .X = point2.X
                    .Y = point2.Y
                End With

                Dim MYOBLUK As KRUH
                Dim VYSL_OB As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(XY_SP, XY_C, XY_EP, DxfImport_CircleSegment) '0.001
                MYOBLUK = VYSL_OB.K

                With MYOBLUK
                    .nazov = layerName
                    .farba_ciary = Color.Red
                    .hrubka_ciary = 1
                    .typ_ciary = DashStyle.Solid
                End With
                If IMPORT Then
                    ReDim Preserve DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1 + 1)
                    DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1) = MYOBLUK
                End If
            End If

        Next


        ' Uzatvorenie polylinie, ak je to potrebné
        If isClosed Then

            ' The closing segment runs from the last vertex back to the first.
            Dim point1 As PointF = polylinePoints(polylinePoints.Count - 1)
            Dim point2 As PointF = polylinePoints(0) ' Návrat na prv˝ bod pre uzavretie
            Dim bulge As Single = 0

            ' Only a 42 read after the last vertex makes bulges as long as the points. For
            ' example, three vertices give [0, 0, b] and the closing segment becomes an arc;
            ' otherwise it is straight.
            If bulges.Count >= polylinePoints.Count Then
                bulge = bulges.Last()
            End If

            If bulge = 0 Then

                Dim P1, P2 As B
                With P1
                    .Popis = "X1Y1"
                    .X = point1.X
                    .Y = point1.Y
                End With
                With P2
                    .Popis = "X2Y2"
                    .X = point2.X
                    .Y = point2.Y
                End With
                Dim MX As USECKA
                MX = PRIAMKA_Z_DVOCH_BODOV(P1, P2)
                With MX
                    .Nazov = layerName
                    .FARBA = Color.Red
                    .Hrubka_Ciary = 1
                    .Typ_Ciary = DashStyle.Solid
                End With
                If IMPORT Then
                    ReDim Preserve DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1 + 1)
                    DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1) = MX
                End If
            Else

                Dim XY = ComputeBulgePoint(point1, point2, bulge)
                'STREDOVE BODY
                Dim XY_SP, XY_C, XY_EP As B
                With XY_C      '! C ako center
                    .Popis = "C_XY_CENTER_ARC"
                    .X = XY.X
                    .Y = XY.Y
                End With
                With XY_SP    '! SP ako start point
                    .Popis = "C_XY_START_P"
                    .X = point1.X
                    .Y = point1.Y
                End With
                With XY_EP  '! EP ako end point
                    .Popis = "C_XY_END_P"
                    .X = point2.X
                    .Y = point2.Y
                End With

                Dim MYOBLUK As KRUH
                Dim VYSL_OB As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(XY_SP, XY_C, XY_EP, DxfImport_CircleSegment) '0.001
                MYOBLUK = VYSL_OB.K

                With MYOBLUK
                    .nazov = layerName
                    .farba_ciary = Color.Red
                    .hrubka_ciary = 1
                    .typ_ciary = DashStyle.Solid
                End With
                If IMPORT Then
                    ReDim Preserve DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1 + 1)
                    DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1) = MYOBLUK
                End If
            End If

        End If

        ' Returns the index of the "0" code that ended the entity, or a value at or past
        ' lines.Length if the data ran out first.
        Return currentLine
    End Function

    Public Function SEPARACIA_VRSTIEV(ByVal X As DXF_IMPORT) As DXF_IMPORT()

        Dim VYSLEDKY As DXF_IMPORT() = New DXF_IMPORT() {}
        Dim A(-1) As String
        'FUNKCIA NAJDE NAZVY VRSTIEV
        For I As Integer = 0 To X.L.Length - 1
            ReDim Preserve A(0 To A.Length - 1 + 1)
            A(A.Length - 1) = X.L(I).Nazov
        Next
        For I As Integer = 0 To X.K.Length - 1
            ReDim Preserve A(0 To A.Length - 1 + 1)
            A(A.Length - 1) = X.K(I).nazov
        Next
        'ODSTRANI DUPLICITNE NAZVY VRSTIEV
        Dim FINAL_LAYERS = ODSTRAN_DUPLICITNE_RETAZCE(A)

        'vytvori objekty pre separacu vrstiev podla nazvov vrstiev
        For I As Integer = 0 To FINAL_LAYERS.Length - 1
            ReDim Preserve VYSLEDKY(0 To VYSLEDKY.Length - 1 + 1)
            With VYSLEDKY(VYSLEDKY.Length - 1)
                ' Each new element gets empty K and L arrays so the Length reads in the
                ' distribution loop start from zero.
                ReDim Preserve .K(-1)
                ReDim Preserve .L(-1)
            End With
        Next

        'TERAZ TREBA USECKY PREHADZAT DO PRISLUSNE usecka a kresbA DO POLI
        For I As Integer = 0 To FINAL_LAYERS.Length - 1
            ' Each layer pass scans every entry, so the work grows with the number of layers times
            ' the number of entries.
            For j As Integer = 0 To X.L.Length - 1
                If X.L(j).Nazov = FINAL_LAYERS(I) Then
                    ReDim Preserve VYSLEDKY(I).L(0 To VYSLEDKY(I).L.Length - 1 + 1)
                    VYSLEDKY(I).L(VYSLEDKY(I).L.Length - 1) = X.L(j)
                End If
            Next
            For j As Integer = 0 To X.K.Length - 1
                If X.K(j).nazov = FINAL_LAYERS(I) Then
                    ReDim Preserve VYSLEDKY(I).K(0 To VYSLEDKY(I).K.Length - 1 + 1)
                    VYSLEDKY(I).K(VYSLEDKY(I).K.Length - 1) = X.K(j)
                End If
            Next
        Next

        Return VYSLEDKY

    End Function
    ''' <summary>
    ''' Returns the strings of X with later duplicates dropped, in first-occurrence order: {a, b, a,
    ''' c} gives {a, b, c}. An empty X gives an empty array. Contains compares exactly and is
    ''' case-sensitive, and the result grows by one slot per kept string.
    ''' </summary>
    Public Function ODSTRAN_DUPLICITNE_RETAZCE(ByVal X As String()) As String()

        Dim A As String() = New String() {}
        For I As Integer = 0 To X.Length - 1
            ' The first string is taken without a check because nothing has been collected yet.
            If I = 0 Then
                ReDim Preserve A(0 To A.Length - 1 + 1)

                A(A.Length - 1) = X(I)
            Else
                If A.Contains(X(I)) Then

                Else

                    ReDim Preserve A(0 To A.Length - 1 + 1)

                    A(A.Length - 1) = X(I)
                End If

            End If

        Next

        Return A

    End Function
    ''' <summary>
    ''' Reads one classic POLYLINE entity whose vertices follow as separate VERTEX entities ending
    ''' with SEQEND. A header pass takes the layer (8) and the closed flag (bit 1 of 70) up to the
    ''' first 0/VERTEX pair. A second pass reads the 10, 20 and 42 values of each vertex. Points and
    ''' bulges then become segments and arcs the same way as in ParseLwPolyline.
    ''' </summary>
    Private Function ParsePolyline(ByVal lines As String(), ByVal startIndex As Integer, ByVal IMPORT As Boolean) As Integer
        Dim currentLine As Integer = startIndex
        Dim isClosed As Boolean = False
        Dim layerName As String = ""

        Dim polylinePoints As New List(Of PointF)()
        Dim bulges As New List(Of Single)() ' Zoznam buğiek pre kaûdÈ segmentu

        ' SK»ADOVÃ EXPLICITNÕ ROZPOZNANIE
        Do While currentLine < lines.Length ' Kontrola, aby sme neprekroËili dÂûku poæa
            Dim code As String = lines(currentLine).Trim()
            Dim value As String = lines(currentLine + 1).Trim()

            Select Case code
                Case "8"
                    layerName = value
                    ' Z√≠skanie n√°zvu vrstvy (layer name)
                Case "70"
                    isClosed = (Int32.Parse(value) And 1) <> 0

                ' Only a 0 code followed by VERTEX ends the header, and other 0 codes do not.
                ' currentLine stays on that pair so the vertex loop handles it.
                Case "0"
                    If value = "VERTEX" Then
                        Exit Do
                    End If
            End Select

            ' Prechod na ÔalöiÔ kÛd polÌËka
            currentLine += 2
        Loop

        Do While currentLine < lines.Length

            ' SEQEND ends the vertex list and leaves currentLine on its 0 line.
            If lines(currentLine).Trim() = "0" AndAlso lines(currentLine + 1).Trim() = "SEQEND" Then
                Exit Do
            End If

            If lines(currentLine).Trim() = "0" AndAlso lines(currentLine + 1).Trim() = "VERTEX" Then


                ' A missing 10, 20 or 42 code leaves 0. A vertex without coordinates therefore
                ' lands at the origin, and one without a bulge gives a straight segment.
                Dim x As Single = 0
                Dim y As Single = 0
                Dim bulge As Single = 0
                ' SK»ADOVÃ EXPLICITNÕ ROZPOZNANIE
                Dim c As Integer = currentLine + 2
                Do While c < lines.Length ' Kontrola, aby sme neprekroËili dÂûku poæa
                    Dim code As String = lines(c).Trim()
                    Dim value As String = lines(c + 1).Trim()

                    Select Case code
                        Case "10"
                            x = Single.Parse(value)
                            ' Z√≠skanie X koordin√°tu
                        Case "20"
                            y = Single.Parse(value)
                            ' Z√≠skanie Y koordin√°tu
                        Case "42" ' ROZPOZNANIE OBLOUKOV JE TU V 42 BULGE NIE V 70
                            bulge = Single.Parse(value)
                        Case "0"
                            ' Najdeme Ëi uû dosiahli kon  segmentu PoliszeË
                            Exit Do
                    End Select

                    ' Prechod na Ôalöiu dvojicu kÛd a hodnota
                    c += 2
                Loop

                polylinePoints.Add(New PointF(x, y))
                ' Every vertex adds exactly one bulge, 0 when it has no 42 code, so bulges(i)
                ' always pairs with vertex i here.
                bulges.Add(bulge)

                currentLine = c
            Else
                ' Pairs that are neither VERTEX nor SEQEND are stepped over two lines at a time.
                currentLine += 2
            End If


        Loop

        ' Vykreslenie v≈°etk˝ch segmentov polylinie
        For i As Integer = 0 To polylinePoints.Count - 2
            Dim point1 As PointF = polylinePoints(i)
            Dim point2 As PointF = polylinePoints(i + 1)
            Dim bulge As Single = bulges(i)

            If bulge = 0 Then

                Dim P1, P2 As B
                With P1
                    .Popis = "X1Y1"
                    .X = point1.X
                    .Y = point1.Y
                End With
                With P2
                    .Popis = "X2Y2"
                    .X = point2.X
                    .Y = point2.Y
                End With
                Dim MX As USECKA
                MX = PRIAMKA_Z_DVOCH_BODOV(P1, P2)
                With MX
                    .Nazov = layerName
                    .FARBA = Color.Red
                    .Hrubka_Ciary = 1
                    .Typ_Ciary = DashStyle.Solid
                End With
                If IMPORT Then
                    ReDim Preserve DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1 + 1)
                    DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1) = MX
                End If
            Else

                Dim XY = ComputeBulgePoint(point1, point2, bulge)
                'STREDOVE BODY
                Dim XY_SP, XY_C, XY_EP As B
                With XY_C      '! C ako center
                    .Popis = "C_XY_CENTER_ARC"
                    .X = XY.X
                    .Y = XY.Y
                End With
                With XY_SP    '! SP ako start point
                    .Popis = "C_XY_START_P"
                    .X = point1.X
                    .Y = point1.Y
                End With
                With XY_EP  '! EP ako end point
                    .Popis = "C_XY_END_P"
                    .X = point2.X
                    .Y = point2.Y
                End With

                Dim MYOBLUK As KRUH
                ' 0.001 here matches DxfImport_CircleSegment in ParseLwPolyline.
                Dim VYSL_OB As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(XY_SP, XY_C, XY_EP, 0.001)
                MYOBLUK = VYSL_OB.K

                With MYOBLUK
                    .nazov = layerName
                    .farba_ciary = Color.Red
                    .hrubka_ciary = 1
                    .typ_ciary = DashStyle.Solid
                End With
                If IMPORT Then
                    ReDim Preserve DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1 + 1)
                    DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1) = MYOBLUK
                End If
            End If

        Next
        ' Here bulges always has one entry per vertex, so the closing segment takes the last
        ' vertex's bulge. A nonzero value closes with an arc, and zero closes with a line. At
        ' least two vertices are needed.
        If isClosed AndAlso polylinePoints.Count > 1 Then

            Dim point1 As PointF = polylinePoints.Last()
            Dim point2 As PointF = polylinePoints.First()
            Dim bulge As Single = If(bulges.Count = polylinePoints.Count, bulges.Last(), 0)

            If bulge = 0 Then

                Dim P1, P2 As B
                With P1
                    .Popis = "X1Y1"
                    .X = point1.X
                    .Y = point1.Y
                End With
                With P2
                    .Popis = "X2Y2"
                    .X = point2.X
                    .Y = point2.Y
                End With
                Dim MX As USECKA
                MX = PRIAMKA_Z_DVOCH_BODOV(P1, P2)
                With MX
                    .Nazov = layerName
                    .FARBA = Color.Red
                    .Hrubka_Ciary = 1
                    .Typ_Ciary = DashStyle.Solid
                End With
                If IMPORT Then
                    ReDim Preserve DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1 + 1)
                    DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1) = MX
                End If
            Else

                Dim XY = ComputeBulgePoint(point1, point2, bulge)
                'STREDOVE BODY
                Dim XY_SP, XY_C, XY_EP As B
                With XY_C      '! C ako center
                    .Popis = "C_XY_CENTER_ARC"
                    .X = XY.X
                    .Y = XY.Y
                End With
                With XY_SP    '! SP ako start point
                    .Popis = "C_XY_START_P"
                    .X = point1.X
                    .Y = point1.Y
                End With
                With XY_EP  '! EP ako end point
                    .Popis = "C_XY_END_P"
                    .X = point2.X
                    .Y = point2.Y
                End With

                Dim MYOBLUK As KRUH
                Dim VYSL_OB As VYSTUP_OBLUK_TROMA_BODMI = OBLUK_TROMA_BODMI(XY_SP, XY_C, XY_EP, 0.001)
                MYOBLUK = VYSL_OB.K

                With MYOBLUK
                    .nazov = layerName
                    .farba_ciary = Color.Red
                    .hrubka_ciary = 1
                    .typ_ciary = DashStyle.Solid
                End With
                If IMPORT Then
                    ReDim Preserve DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1 + 1)
                    DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1) = MYOBLUK
                End If
            End If

        End If

        ' currentLine sits on the SEQEND 0 line, so adding 2 returns the line after the SEQEND
        ' name.
        Return currentLine + 2


    End Function
    ''' <summary>
    ''' Works as a toggle. If the DXF import form is active and shown, a click only cancels all
    ''' instructions; otherwise it cancels them and starts the DXF import instruction.
    ''' </summary>
    Private Sub Panel_DXF_import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_DXF_import.Click
        If FORMULAR_IMPORT_DXF = True And FORMULAR_IMPORT_DXF_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_IMPORT_DXF()
        End If
    End Sub
    ''' <summary>
    ''' Writes the HARDWARE_KEY fingerprint to machine_id_code in the REG folder and overwrites any
    ''' earlier file. File.WriteAllText throws if the folder does not exist.
    ''' </summary>
    Public Sub ULOZ_IDETIFIKATOR_KOMPU()
        Dim NAZOV_SUBORU_ENTER_KEY_CODE As String = "machine_id_code"
        Dim ENTER_KEY_CODE As String

        ENTER_KEY_CODE = Application.StartupPath & IO.Path.DirectorySeparatorChar & "SILEXDATA" & IO.Path.DirectorySeparatorChar & "REG" & IO.Path.DirectorySeparatorChar & NAZOV_SUBORU_ENTER_KEY_CODE

        System.IO.File.WriteAllText(ENTER_KEY_CODE, HARDWARE_KEY.GetMachineFingerprint())


    End Sub
    ''' <summary>
    ''' Decides the activation state from the email and serial key files in the REG folder. Each
    ''' file is read only if it exists, and otherwise its value stays empty. The ValidateLicense
    ''' result alone then sets AKTIVOVANY_NEAKTIVOVANY and the Panel_register icon. Each step
    ''' appends a line to A, and A is finally written to license_statut_info_str, replacing the
    ''' previous log.
    ''' </summary>
    Public Sub KONTROLA_REGISTRACIE()

        Dim A As String = ""
        ' The flag is cleared first, so it stays False if anything below throws before validation.
        AKTIVOVANY_NEAKTIVOVANY = False

        A = A & "/defaul setting..." & Environment.NewLine

        Dim validator As LicenseValidator = New LicenseValidator()

        A = A & "/validator_running..." & Environment.NewLine

        Dim email As String = ""
        Dim key As String = ""

        Dim NAZOV_SUBORU_EMAIL_ADDRESS As String = "email_code"
        Dim NAZOV_SUBORU_KEY_CODE As String = "serial_key_code"
        Dim EMAIL_ADDRESS As String
        Dim ENTER_EMAIL_ADDRESS As String
        Dim KEY_CODE As String
        Dim BOOL_EMAIL_FORMAT As Boolean

        ENTER_EMAIL_ADDRESS = Application.StartupPath & IO.Path.DirectorySeparatorChar & "SILEXDATA" & IO.Path.DirectorySeparatorChar & "REG" & IO.Path.DirectorySeparatorChar & NAZOV_SUBORU_EMAIL_ADDRESS
        KEY_CODE = Application.StartupPath & IO.Path.DirectorySeparatorChar & "SILEXDATA" & IO.Path.DirectorySeparatorChar & "REG" & IO.Path.DirectorySeparatorChar & NAZOV_SUBORU_KEY_CODE

        If System.IO.File.Exists(ENTER_EMAIL_ADDRESS) Then
            EMAIL_ADDRESS = Application.StartupPath & IO.Path.DirectorySeparatorChar & "SILEXDATA" & IO.Path.DirectorySeparatorChar & "REG" & IO.Path.DirectorySeparatorChar & NAZOV_SUBORU_EMAIL_ADDRESS
            email = System.IO.File.ReadAllText(EMAIL_ADDRESS)

            A = A & "/email_readed..." & Environment.NewLine
            ' The format check only adds a log line; validation below runs either way.
            BOOL_EMAIL_FORMAT = Form_REGISTER.IsValidEmailFormat(email)
            If BOOL_EMAIL_FORMAT Then
                A = A & "/email_status_ok..." & Environment.NewLine
            Else
                A = A & "/email_status_failed..." & Environment.NewLine
            End If
        Else
            A = A & "/email_file_not_found..." & Environment.NewLine
        End If

        If System.IO.File.Exists(KEY_CODE) Then
            KEY_CODE = Application.StartupPath & IO.Path.DirectorySeparatorChar & "SILEXDATA" & IO.Path.DirectorySeparatorChar & "REG" & IO.Path.DirectorySeparatorChar & NAZOV_SUBORU_KEY_CODE
            key = System.IO.File.ReadAllText(KEY_CODE)
            A = A & "/key_file_loaded..." & Environment.NewLine
        Else
            A = A & "/key_file_dot_found..." & Environment.NewLine
        End If

        ' Both branches set the flag and the icon, so a repeated call always reflects the latest
        ' result.
        If validator.ValidateLicense(email, key) Then
            AKTIVOVANY_NEAKTIVOVANY = True
            A = A & "/license_verify_ok..." & Environment.NewLine
            Panel_register.BackgroundImage = IKONA_UNLOCKED_KEY
        Else
            AKTIVOVANY_NEAKTIVOVANY = False
            A = A & "/license_verify_failed..." & Environment.NewLine
            Panel_register.BackgroundImage = IKONA_LOCKED_KEY
        End If

        Dim ENTER_STATUS_INFO_STR As String
        ENTER_STATUS_INFO_STR = "license_statut_info_str"
        Dim LICENSE_STATUS_FILE_PATH As String

        LICENSE_STATUS_FILE_PATH = Application.StartupPath & IO.Path.DirectorySeparatorChar & "SILEXDATA" & IO.Path.DirectorySeparatorChar & "REG" & IO.Path.DirectorySeparatorChar & ENTER_STATUS_INFO_STR
        ' WriteAllText replaces the whole log, so only the most recent check is kept.
        System.IO.File.WriteAllText(LICENSE_STATUS_FILE_PATH, A)




    End Sub

    ''' <summary>
    ''' Works as a toggle on FORMULAR_REGISTRACIA: when it is True, a click only cancels all
    ''' instructions; otherwise it also starts the registration instruction.
    ''' </summary>
    Private Sub Panel_register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_register.Click
        If FORMULAR_REGISTRACIA = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_REGISTRACIA()
        End If
    End Sub


    Public Function PREPONA_PRAVOUHLEHO_TROJUHOLNIKA_X_SIDE__Y_SIDE(ByVal X_SIDE As Double, ByVal Y_SIDE As Double) As Double


        Return ODMOCNINA(NA_N_TU(X_SIDE, 2) + NA_N_TU(Y_SIDE, 2))


    End Function
    ''' <summary>
    ''' Builds the opposite leg from X_SIDE and ALFA with
    ''' PROTILAHLA_PRAVOUHLEHO_TROJUHOLNIKA_X_SIDE_ALFA, then passes both legs to F_ABS.
    ''' </summary>
    Public Function PREPONA_PRAVOUHLEHO_TROJUHOLNIKA_X_SIDE_ALFA(ByVal X_SIDE As Double, ByVal ALFA As Double) As Double

        Return F_ABS(X_SIDE, PROTILAHLA_PRAVOUHLEHO_TROJUHOLNIKA_X_SIDE_ALFA(X_SIDE, ALFA))

    End Function
    Public Function PROTILAHLA_PRAVOUHLEHO_TROJUHOLNIKA_X_SIDE_ALFA(ByVal X_SIDE As Double, ByVal ALFA As Double) As Double

        ' Opposite leg = adjacent leg × tan(angle). Math.Tan works in radians, so ALFA goes
        ' through STUPNE_NA_RADIANY first. The result grows without bound as the converted angle
        ' nears a right angle.
        Return X_SIDE * Math.Tan(STUPNE_NA_RADIANY(ALFA))

    End Function
    ''' <summary>
    ''' Wraps one point in a one-element array, sets FARBA on that array element, and passes the
    ''' array to PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV, which takes arrays.
    ''' </summary>
    Public Sub PRIPOJ_BOD_JEDEN(ByVal P As B, ByVal FARBA As Color)

        Dim A(0) As B
        A(0) = P
        A(0).FARBA = FARBA
        PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(A)

    End Sub
End Class
