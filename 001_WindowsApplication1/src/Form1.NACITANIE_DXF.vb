' Part of the main form, holding profile helpers, two tool offset formulas, a language button
' handler and a DXF reader that turns LINE, ARC, CIRCLE and SPLINE entities into lines and arcs.
' ParseDxf empties DXF_IMPORT_STR, then walks the file's lines and hands each recognised entity to
' its parser, which reads group code/value pairs until the next "0" code. Each parser returns that
' index so the walk resumes there. Each parser adds its result to DXF_IMPORT_STR.L or
' DXF_IMPORT_STR.K only when the matching check box on Form_dxf_import is ticked. Splines are
' sampled with a Catmull-Rom curve and then approximated by three-point arcs or lines.
Option Strict Off
Imports System.IO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Microsoft
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public FORMULAR_VYBER_JAZYKA As Boolean
    ''' <summary>
    ''' Read by the language panel click handler to choose between cancelling instructions and also
    ''' starting a language change; nothing in this file assigns it.
    ''' </summary>
    Public FORMULAR_VYBER_JAZYKA_ZOBRAZENY As Boolean
    ''' <summary>
    ''' Shared output of the DXF parsers: L collects lines and K collects arcs and circles; ParseDxf
    ''' empties both before each read, so a second import replaces rather than extends.
    ''' </summary>
    Public DXF_IMPORT_STR As DXF_IMPORT
    ''' <summary>
    ''' Appends the value KOPIA_PROFILU returns for UP to UNIVERZALNY_PROFIL, with its NAZOV
    ''' replaced by the given name.
    ''' </summary>
    Public Sub PRIPOJ_UNIVERZALNY_PROFIL(ByVal UP As UNIVERZALNY_PROFIL_STR, ByVal NAZOV As String)
        Dim X As UNIVERZALNY_PROFIL_STR
        X = KOPIA_PROFILU(UP)
        X.NAZOV = NAZOV
        ReDim Preserve UNIVERZALNY_PROFIL(UNIVERZALNY_PROFIL.Length - 1 + 1)
        UNIVERZALNY_PROFIL(UNIVERZALNY_PROFIL.Length - 1) = X
    End Sub
    ''' <summary>
    ''' Grows UNIVERZALNY_PROFIL once and fills the new tail; names are NAZOV plus the position in
    ''' the whole array, not in UP, so with 3 existing profiles and NAZOV "P" the added ones are
    ''' "P3", "P4", and so on.
    ''' </summary>
    Public Sub PRIPOJ_UNIVERZALNE_PROFILY(ByVal UP() As UNIVERZALNY_PROFIL_STR, ByVal NAZOV As String)
        Dim Y As Integer
        Dim I, K1, K2, K3 As Integer
        K1 = UNIVERZALNY_PROFIL.Length
        K2 = UP.Length
        K3 = K1 + K2
        ReDim Preserve UNIVERZALNY_PROFIL(K3 - 1)
        Y = 0
        For I = K1 To K3 - 1 Step +1
            UNIVERZALNY_PROFIL(I) = KOPIA_PROFILU(UP(Y))
            UNIVERZALNY_PROFIL(I).NAZOV = (NAZOV & CStr(I))
            Y = Y + 1
        Next I
    End Sub
    ''' <summary>
    ''' Reads StartupPath\SILEXDATA\FRMSETTING\NAZOV_SUBORU and returns every text found between
    ''' "&lt;" and "&gt;" with INDEX set to its order of appearance; a missing file yields an empty
    ''' array, not Nothing.
    ''' </summary>
    Public Function PRECITAJ_NASTAVENIA_FORMULARU(ByVal NAZOV_SUBORU As String) As RETAZEC_A_INDEX_STR()
        Dim M() As String
        Dim I As Integer
        Dim L() As RETAZEC_A_INDEX_STR = New RETAZEC_A_INDEX_STR() {}
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & System.IO.Path.DirectorySeparatorChar & "SILEXDATA" & System.IO.Path.DirectorySeparatorChar & "FRMSETTING" & System.IO.Path.DirectorySeparatorChar & NAZOV_SUBORU) = True Then
            Dim Y As String
            Y = System.IO.File.ReadAllText(System.Windows.Forms.Application.StartupPath & System.IO.Path.DirectorySeparatorChar & "SILEXDATA" & System.IO.Path.DirectorySeparatorChar & "FRMSETTING" & System.IO.Path.DirectorySeparatorChar & NAZOV_SUBORU)
            M = Form_OpenFile.EXTRAHUJ_PREMENNE("<", ">", Y)
            For I = 0 To M.Length - 1 Step +1
                ReDim Preserve L(L.Length - 1 + 1)
                L(L.Length - 1).INDEX = I
                L(L.Length - 1).RETAZEC = M(I)
            Next I
        Else
        End If
        Return L
    End Function
    ''' <summary>
    ''' Returns an adjusted copy in which only arc objects (JE_K) get both normals recomputed by
    ''' OPRAV_NORMALU_K from their arc; line objects pass through unchanged.
    ''' </summary>
    Public Function OPRAV_NORMALY_PROFILU(ByVal X As UNIVERZALNY_PROFIL_STR)
        Dim I As Integer
        Dim Y As UNIVERZALNY_PROFIL_STR
        Y = KOPIA_PROFILU(X)
        For I = 0 To Y.POLE_OBJEKTOV.Length - 1 Step +1
            If Y.POLE_OBJEKTOV(I).JE_L = True Then
            End If
            If Y.POLE_OBJEKTOV(I).JE_K = True Then
                Y.POLE_OBJEKTOV(I).NORMALA_LEFT = OPRAV_NORMALU_K(Y.POLE_OBJEKTOV(I).K, Y.POLE_OBJEKTOV(I).NORMALA_LEFT)
                Y.POLE_OBJEKTOV(I).NORMALA_RIGHT = OPRAV_NORMALU_K(Y.POLE_OBJEKTOV(I).K, Y.POLE_OBJEKTOV(I).NORMALA_RIGHT)
            End If
        Next I
        Return Y
    End Function
    ''' <summary>
    ''' Measures BOD's distance to the midpoint of each line and to the point PARAMETER_C_CENTER_P
    ''' gives for each arc, then returns the INDEX of the first entry after sorting. An object
    ''' flagged both JE_L and JE_K adds two entries.
    ''' </summary>
    Public Function NAJBLIZSII_STREDOVY_BOD_OBJEKTOV_PROFILU_KU_BODU_INDEX(ByVal X() As OBJEKTY_PROFILU, ByVal BOD As B) As Integer
        Dim I, J, K As Integer
        Dim B() As PREMENNA_A_INDEX = New PREMENNA_A_INDEX() {}
        J = -1
        B = New PREMENNA_A_INDEX() {}
        For I = 0 To X.Length - 1 Step +1
            If X(I).JE_L = True Then
                ReDim Preserve B(B.Length - 1 + 1)
                B(B.Length - 1).INDEX = I
                B(B.Length - 1).PREMENNA = DLZKA_USECKY(PARAMETER_L_STRED_PRIAMKY(X(I).L), BOD)
            End If
            If X(I).JE_K = True Then
                ReDim Preserve B(B.Length - 1 + 1)
                B(B.Length - 1).INDEX = I
                B(B.Length - 1).PREMENNA = DLZKA_USECKY(PARAMETER_C_CENTER_P(X(I).K), BOD)
            End If
        Next I
        ' The result is the nearest object only if TRIEDIT_PODLA_VELKOSTI_DLZOK places the
        ' smallest distance first; if X holds no line or arc, B is empty and B(0) throws
        ' IndexOutOfRangeException.
        B = TRIEDIT_PODLA_VELKOSTI_DLZOK(B)
        J = B(0).INDEX
        Return J
    End Function
    Public Function TAZISKO_TROJUHOLNIKA(ByVal P1 As B, ByVal P2 As B, ByVal P3 As B) As B
        Dim X, Y As Double
        Dim BOD As B
        BOD.Popis = "T"
        ' X and Y are Double, so the mean keeps its fraction. For example, X values 0, 1, 1
        ' give 0.667.
        X = (P1.X + P2.X + P3.X) / 3
        Y = (P1.Y + P2.Y + P3.Y) / 3
        BOD.X = X
        BOD.Y = Y
        Return BOD
    End Function
    ''' <summary>
    ''' HLBKA_AKT is taken as a negative depth. A zero or positive value only shows a message box,
    ''' and the computation still runs and returns a value.
    ''' </summary>
    Public Function ODSTUP_RADIUSOVEJ_FREZY_OD_ZAOBLENIA_POZITIVNY(ByVal RADIUS_HRANY As Double, ByVal HLBKA_AKT As Double, ByVal PRIEMER_NASTROJA As Double, ByVal ZAOBLENIE_NASTROJA As Double) As Double
        Dim A, B, C As Double
        Dim h As TROJUHOLNIK_SSS
        Dim ALFA As Double
        Dim N As Double
        Dim P As Double
        N = 0.0
        If HLBKA_AKT >= 0 Then
            MsgBox("Chyba")
        End If
        ' Both sides are measured to the tool's corner radius: A from the edge centre, B reduced
        ' by the depth because HLBKA_AKT is negative.
        A = RADIUS_HRANY + ZAOBLENIE_NASTROJA
        B = RADIUS_HRANY + HLBKA_AKT + ZAOBLENIE_NASTROJA
        C = TROJUHOLNIK_PRAVOUHLY_STRANA(A, B)
        h = TROJUHOLNIK_STRANA_STRANA_STRANA(C, B, A)
        ALFA = h.ALFA
        P = SIN(STUPNE_NA_RADIANY(ALFA)) * RADIUS_HRANY
        ' The result adds the tool's flat part, half the diameter minus its corner radius, to C;
        ' for diameter 10 and corner radius 2 that adds 3.
        N = C + (PRIEMER_NASTROJA / 2 - ZAOBLENIE_NASTROJA)
        ODSTUP_RADIUSOVEJ_FREZY_OD_ZAOBLENIA_POZITIVNY = N
    End Function
    ''' <summary>
    ''' Like the positive variant, a non-negative HLBKA_AKT only raises a message box. The base
    ''' result BC may be replaced by either of the two depth cases below, and the later check wins
    ''' if both hold.
    ''' </summary>
    Public Function ODSTUP_RADIUSOVEJ_FREZY_OD_ZAOBLENIA_NEGATIVNY(ByVal RADIUS_HRANY As Double, ByVal HLBKA_AKT As Double, ByVal PRIEMER_NASTROJA As Double, ByVal ZAOBLENIE_NASTROJA As Double) As Double
        Dim N As Double
        N = 0.0
        If HLBKA_AKT >= 0 Then
            MsgBox("Chyba")
        End If
        Dim BB, A, H, O, BC, C, VB, VA, VC As Double
        Dim X As TROJUHOLNIK_SSS
        Dim BETA As Double
        A = RADIUS_HRANY - ZAOBLENIE_NASTROJA
        BB = HLBKA_AKT * -1.0 - ZAOBLENIE_NASTROJA
        C = TROJUHOLNIK_PRAVOUHLY_STRANA(A, BB)
        X = TROJUHOLNIK_STRANA_STRANA_STRANA(A, BB, C)
        BETA = X.BETA
        H = SIN(STUPNE_NA_RADIANY(BETA)) * RADIUS_HRANY
        O = COS(STUPNE_NA_RADIANY(BETA)) * RADIUS_HRANY
        ' Default case: the distance follows from the edge radius minus the side C, shifted by the
        ' tool's half diameter and corner radius.
        BC = RADIUS_HRANY - (C - PRIEMER_NASTROJA / 2) - ZAOBLENIE_NASTROJA
        N = BC
        ' Depth shallower than the tool's corner radius, for example corner 2 and depth -1 gives 1
        ' > 0. The contact then lies on the tool's corner, so only the corner triangle with sides
        ' r and r - |depth| is used.
        If HLBKA_AKT + ZAOBLENIE_NASTROJA > 0 Then
            VB = ZAOBLENIE_NASTROJA
            VA = ZAOBLENIE_NASTROJA - HLBKA_AKT * -1.0
            VC = TROJUHOLNIK_PRAVOUHLY_STRANA(VB, VA)
            N = VC + (PRIEMER_NASTROJA / 2 - ZAOBLENIE_NASTROJA)
        End If
        ' Depth greater than the edge radius: the tool passes below the rounded edge, so the edge
        ' radius is added to the corner offset computed from the depth beyond it (|depth| - R).
        If HLBKA_AKT * -1.0 > RADIUS_HRANY Then
            VB = ZAOBLENIE_NASTROJA
            VA = ZAOBLENIE_NASTROJA - ((HLBKA_AKT * -1.0 - RADIUS_HRANY))
            VC = TROJUHOLNIK_PRAVOUHLY_STRANA(VB, VA)
            N = RADIUS_HRANY + (VC + (PRIEMER_NASTROJA / 2 - ZAOBLENIE_NASTROJA))
        End If
        ODSTUP_RADIUSOVEJ_FREZY_OD_ZAOBLENIA_NEGATIVNY = N
    End Function
    ''' <summary>
    ''' Always cancels the pending instructions first; a new language change instruction is started
    ''' only when FORMULAR_VYBER_JAZYKA is False. The flag itself is not changed here.
    ''' </summary>
    Private Sub Panel_LANGUAGE_SETTING_Click(sender As Object, e As EventArgs) Handles Panel_LANGUAGE_SETTING.Click
        If FORMULAR_VYBER_JAZYKA = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_ZMENA_JAZYKA()
        End If
    End Sub

#Region "11.2.4.3.1. Príprava dát pre export do formátu DXF"

#End Region

#Region "11.2.4.1.1. Exportuj rez do *.DXF"

#End Region

#Region "11.2.4.4.1 Otvorenie súboru *.DXF"

#End Region

    'PLYTVANIE
    Public Sub ParseDxf(ByVal path As String)
        ' Whole file in memory; DXF alternates a group code line and a value line, and entity
        ' names appear as value lines after a "0" code.
        Dim lines() As String = System.IO.File.ReadAllLines(path)
        Dim i As Integer = 0
        ' ReDim to upper bound -1 leaves zero-length arrays, so the parsers can append with Length
        ' - 1 + 1.
        ReDim Preserve DXF_IMPORT_STR.L(-1)
        ReDim Preserve DXF_IMPORT_STR.K(-1)
        ' Any line equal to an entity name starts a parser at the line after it, which is its
        ' first group code. The parser runs even when its check box is cleared, so the index still
        ' skips that entity's pairs.
        While i < lines.Length
            Dim tag As String = lines(i).Trim()
            If tag = "LINE" Then
                i = ParseLine(lines, i + 1, Form_dxf_import.CheckBox_lines.Checked)
            ElseIf tag = "ARC" Then
                i = ParseArc(lines, i + 1, Form_dxf_import.CheckBox_arcs.Checked)
            ElseIf tag = "CIRCLE" Then
                i = ParseCircle(lines, i + 1, Form_dxf_import.CheckBox_circle.Checked)
            ElseIf tag = "SPLINE" Then
                i = ParseSpline(lines, i + 1, Form_dxf_import.CheckBox_spline.Checked)
            ElseIf tag = "LWPOLYLINE" Then
                i = ParseLwPolyline(lines, i + 1, Form_dxf_import.CheckBox_LWPOLYLINE.Checked)
            ElseIf tag = "POLYLINE" Then
                i = ParsePolyline(lines, i + 1, Form_dxf_import.CheckBox_POLYLINE.Checked)
            Else
                i += 1
            End If
        End While
    End Sub

#Region "11.2.4.4.1.1 Načítavanie prvkov DXF"

    'LINE
    Private Function ParseLine(ByVal lines() As String, ByVal startIndex As Integer, ByVal IMPORT As Boolean) As Integer
        Dim VC1, VC2 As B
        Dim L As USECKA
        Dim X1, X2, Y1, Y2 As Double
        Dim NAZOV As String = ""
        Dim i As Integer = startIndex
        While (i < lines.Length)
            Dim A1 As String = (lines(i).Trim())
            Dim V1 As String = lines(i + 1).Trim()
            Select Case (A1)
                Case "10"
                    X1 = Double.Parse(V1)
                Case "20"
                    Y1 = Double.Parse(V1)
                Case "11"
                    X2 = Double.Parse(V1)
                Case "21"
                    Y2 = Double.Parse(V1)
                Case "8"
                    NAZOV = V1
                ' Stops on the next entity's "0" code without advancing, so the returned index
                ' points at it and ParseDxf reads the following entity name next.
                Case "0"
                    GoTo 1
            End Select
            i = i + 2
        End While
1:
        VC1.Popis = "X1Y1"
        VC1.X = X1
        VC1.Y = Y1

        VC2.Popis = "X2Y2"
        VC2.X = X2
        VC2.Y = Y2

        L = PRIAMKA_Z_DVOCH_BODOV(VC1, VC2)
        L.Nazov = NAZOV
        L.FARBA = Color.Red
        L.Hrubka_Ciary = 1
        L.Typ_Ciary = DashStyle.Solid
        If IMPORT = True Then
            ReDim Preserve DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1 + 1)
            DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1) = L
        End If
        Return i
    End Function

    'ARC
    Private Function ParseArc(ByVal lines() As String, ByVal startIndex As Integer, ByVal IMPORT As Boolean) As Integer
        Dim K As KRUH
        Dim CX, CY, RAD, ang1, ang2 As Double
        Dim uhol As Double
        Dim p1, p2 As B
        Dim NAZOV As String = ""
        Dim i As Integer = startIndex
        While (i < lines.Length)
            Dim A1 As String = (lines(i).Trim())
            Dim V1 As String = lines(i + 1).Trim()
            Select Case (A1)
                Case "10"
                    CX = Double.Parse(V1)
                Case "20"
                    CY = Double.Parse(V1)
                Case "40"
                    RAD = Double.Parse(V1)
                Case "50"
                    ang1 = Double.Parse(V1)
                Case "51"
                    ang2 = Double.Parse(V1)
                Case "8"
                    NAZOV = V1
                Case "0"
                    GoTo 1
            End Select
            i = i + 2

        End While

1:
        p1 = PointOnCircle(CX, CY, RAD, ang1)
        p2 = PointOnCircle(CX, CY, RAD, ang2)

        ' Sweep normalised to 0..360 so arcs crossing 0° work: start 350 and end 10 give (10 - 350
        ' + 360) Mod 360 = 20, and the midpoint angle is (350 + 10) Mod 360 = 0.
        uhol = (ang2 - ang1 + 360) Mod 360
        Dim amid As Double = (ang1 + uhol / 2) Mod 360
        Dim PC As B
        PC = PointOnCircle(CX, CY, RAD, amid)
        Dim P1A, P2A, P3A As B
        P3A.Popis = "C_XY_CENTER_ARC"
        P3A.X = PC.X
        P3A.Y = PC.Y

        P1A.Popis = "C_XY_START_P"
        P1A.X = p1.X
        P1A.Y = p1.Y

        P2A.Popis = "C_XY_END_P"
        P2A.X = p2.X
        P2A.Y = p2.Y

        Dim VYSTUP1 As VYSTUP_OBLUK_TROMA_BODMI
        ' Argument order is start, mid-arc point, end, with tolerance 0.001.
        VYSTUP1 = OBLUK_TROMA_BODMI(P1A, P3A, P2A, 0.001)

        K = VYSTUP1.K
        K.nazov = NAZOV
        K.farba_ciary = Color.Red
        K.hrubka_ciary = 1
        K.typ_ciary = DashStyle.Solid
        If IMPORT = True Then
            ReDim Preserve DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1 + 1)
            DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1) = K
        End If
        Return i
    End Function
    'CIRCLE
    Private Function ParseCircle(ByVal lines() As String, ByVal startIndex As Integer, ByVal IMPORT As Boolean) As Integer
        Dim X, Y, R As Double
        Dim K As KRUH
        Dim VB As B
        Dim NAZOV As String = ""
        Dim i As Integer = startIndex
        While (i < lines.Length)
            Dim A1 As String = (lines(i).Trim())
            Dim V1 As String = lines(i + 1).Trim()
            Select Case (A1)
                Case "10"
                    X = Double.Parse(V1)
                Case "20"
                    Y = Double.Parse(V1)
                Case "40"
                    R = Double.Parse(V1)
                Case "8"
                    NAZOV = V1
                Case "0"
                    GoTo 1
            End Select
            i = i + 2
        End While
1:
        VB.Popis = "C_XY"
        VB.X = X
        VB.Y = Y
        K.nazov = NAZOV
        K.X = VB.X
        K.Y = VB.Y
        K.Polomer = R
        K.START_UHOL = 0
        K.rozstupovy_uhol = 360.0
        K.farba_ciary = Color.Red
        K.hrubka_ciary = 1
        K.typ_ciary = DashStyle.Solid
        If IMPORT = True Then
            ReDim Preserve DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1 + 1)
            DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1) = K
        End If
        Return i
    End Function
    ''' <summary>
    ''' Converts degrees to radians and returns the point at that angle; centre (0,0), radius 2 and
    ''' 90° give about (0, 2). Popis is left empty.
    ''' </summary>
    Private Function PointOnCircle(ByVal cx As Double, ByVal cy As Double, ByVal r As Double, ByVal angleDeg As Double) As B
        Dim angleRad As Double
        Dim VB As B
        VB.Popis = ""
        angleRad = angleDeg * Math.PI / 180
        Dim x As Double = cx + r * Math.Cos(angleRad)
        Dim y As Double = cy + r * Math.Sin(angleRad)
        VB.X = x
        VB.Y = y
        Return VB
    End Function


    'Catmull-Rom interpolating .SPLINE
    Private Function GenerateSplinePoints(ByVal controlPoints As List(Of PointF), ByVal segmentsPerCurve As Integer) As List(Of PointF)
        Dim result As New List(Of PointF)
        ' Fewer than two control points return an empty list.
        If controlPoints.Count < 2 Then Return result

        Dim pts As New List(Of PointF)
        pts.Add(controlPoints(0))
        pts.AddRange(controlPoints)
        pts.Add(controlPoints(controlPoints.Count - 1))

        For i As Integer = 1 To pts.Count - 3
            Dim p0, p1, p2, p3 As PointF
            p0 = pts(i - 1)
            p1 = pts(i)
            p2 = pts(i + 1)
            p3 = pts(i + 2)

            ' j runs 0..segmentsPerCurve inclusive, so each piece includes both of its end points
            ' and neighbouring pieces share a duplicated joint sample. For example, 3 control
            ' points and 10 segments give 2 × 11 = 22 samples.
            For j As Integer = 0 To segmentsPerCurve
                Dim t As Double = j / CDbl(segmentsPerCurve)
                Dim t2 As Double = t * t
                Dim t3 As Double = t2 * t

                Dim x As Double = 0.5 * ((2 * p1.X) + (-p0.X + p2.X) * t + (2 * p0.X - 5 * p1.X + 4 * p2.X - p3.X) * t2 + (-p0.X + 3 * p1.X - 3 * p2.X + p3.X) * t3)
                Dim y As Double = 0.5 * ((2 * p1.Y) + (-p0.Y + p2.Y) * t + (2 * p0.Y - 5 * p1.Y + 4 * p2.Y - p3.Y) * t2 + (-p0.Y + 3 * p1.Y - 3 * p2.Y + p3.Y) * t3)

                result.Add(New PointF(CSng(x), CSng(y)))
            Next
        Next

        Return result
    End Function
    ''' <summary>
    ''' Only group code 10 points are collected as control points, and the result is sampled at 10
    ''' segments per piece.
    ''' </summary>
    Private Function ParseSpline(ByVal lines() As String, ByVal startIndex As Integer, ByVal IMPORT As Boolean) As Integer
        Dim control As New List(Of PointF)()
        Dim BOD1, BOD2 As B
        Dim K As KRUH
        Dim L As USECKA
        Dim NAZOV As String = ""
        Dim i As Integer = startIndex

        While i < lines.Length
            Dim tag As String = lines(i).Trim()
            Dim value As String = lines(i + 1).Trim()
            If tag = "8" Then
                NAZOV = value
            ElseIf tag = "10" Then
                Dim X As Single = Single.Parse(value)
                Dim Y As Single = Single.Parse(lines(i + 3).Trim())
                control.Add(New PointF(X, Y))
                i = i + 4
                Continue While
            ElseIf tag = "0" Then
                GoTo 1
            End If
            i = i + 2
        End While


1:
        Dim samples As List(Of PointF) = GenerateSplinePoints(control, 10)
        ' Triples overlap on their end sample (0-1-2, 2-3-4, ...), so consecutive pieces join. A
        ' triple touching a repeated joint sample has two points closer than 0.02, so IsValidArc
        ' fails and a line from p1 to p3 is emitted there instead. With an even sample count the
        ' last triple repeats the last sample, so it becomes the line to the end.
        For j As Integer = 0 To samples.Count - 2 Step 2
            Dim p1 As PointF = samples(j)
            Dim p2 As PointF = samples(j + 1)
            Dim p3 As PointF = samples(Math.Min(j + 2, samples.Count - 1))
            ' Three usable samples become an arc. The middle sample is passed as the mid-arc point
            ' (labelled C_XY_CENTER_ARC) and the third as the end, with a finer tolerance than
            ' ParseArc.
            If (IsValidArc(p1, p2, p3, 0.02F)) Then
                Dim p1A, p2A, p3A As B
                p3A.Popis = "C_XY_CENTER_ARC"
                p3A.X = p2.X
                p3A.Y = p2.Y

                p1A.Popis = "C_XY_START_P"
                p1A.X = p1.X
                p1A.Y = p1.Y

                p2A.Popis = "C_XY_END_P"
                p2A.X = p3.X
                p2A.Y = p3.Y

                Dim VYSTUP1 As VYSTUP_OBLUK_TROMA_BODMI
                VYSTUP1 = OBLUK_TROMA_BODMI(p1A, p3A, p2A, 0.00001)

                K = VYSTUP1.K
                K.nazov = NAZOV
                K.farba_ciary = Color.Red
                K.hrubka_ciary = 1
                K.typ_ciary = DashStyle.Solid
                If IMPORT = True Then
                    ReDim Preserve DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1 + 1)
                    DXF_IMPORT_STR.K(DXF_IMPORT_STR.K.Length - 1) = K
                End If
            Else
                ' Fallback when the three samples are too close or collinear: a straight line from
                ' the first to the third sample, so the chain stays continuous.
                BOD1.Popis = "X1Y1"
                BOD1.X = p1.X
                BOD1.Y = p1.Y

                BOD2.Popis = "X2Y2"
                BOD2.X = p3.X
                BOD2.Y = p3.Y

                L = PRIAMKA_Z_DVOCH_BODOV(BOD1, BOD2)
                L.Nazov = NAZOV
                L.FARBA = Color.Red
                L.Hrubka_Ciary = 1
                L.Typ_Ciary = DashStyle.Solid
                If IMPORT = True Then
                    ReDim Preserve DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1 + 1)
                    DXF_IMPORT_STR.L(DXF_IMPORT_STR.L.Length - 1) = L
                End If
            End If
        Next
        ' Returns the index of the terminating "0" code, or the end of the file, just as the other
        ' parsers do.
        Return i
    End Function

    ''' <summary>
    ''' Rejects triples with any pair closer than minDistance, then rejects near-collinear ones. The
    ''' area term is twice the signed triangle area: (0,0),(1,0),(2,0) gives 0 and fails, while
    ''' (0,0),(1,1),(2,0) gives -2 and passes.
    ''' </summary>
    Private Function IsValidArc(ByVal p1 As PointF, ByVal p2 As PointF, ByVal p3 As PointF, Optional ByVal minDistance As Single = 0.02F) As Boolean
        If Distance(p1, p2) < minDistance OrElse Distance(p2, p3) < minDistance OrElse Distance(p1, p3) < minDistance Then
            Return False
        End If
        Dim area As Single = p1.X * (p2.Y - p3.Y) + p2.X * (p3.Y - p1.Y) + p3.X * (p1.Y - p2.Y)
        Return Math.Abs(area) > 0.00001
    End Function

    ''' <summary>
    ''' Euclidean distance, computed in Double and returned as Single.
    ''' </summary>
    Private Function Distance(ByVal a As PointF, ByVal b As PointF) As Single
        Dim dx As Single = a.X - b.X
        Dim dy As Single = a.Y - b.Y
        Return CSng(Math.Sqrt(dx * dx + dy * dy))
    End Function

    ''' <summary>
    ''' Moves the chord midpoint along the chord's left-hand perpendicular by bulge × chord / 2, the
    ''' sagitta for a DXF bulge. For p1 (0,0), p2 (2,0) and bulge 1 this gives (1, 1), the top of a
    ''' half circle; p1 and p2 must differ, since dist divides.
    ''' </summary>
    Private Function ComputeBulgePoint(ByVal p1 As PointF, ByVal p2 As PointF, ByVal bulge As Single) As PointF
        Dim dx As Single = p2.X - p1.X
        Dim dy As Single = p2.Y - p1.Y
        Dim dist As Double = Math.Sqrt(dx * dx + dy * dy)
        Dim offset As Double = (bulge * dist) / 2.0
        Dim ux As Double = -dy / dist
        Dim uy As Double = dx / dist
        Dim mx As Single = (p1.X + p2.X) / 2
        Dim my As Single = (p1.Y + p2.Y) / 2
        Return New PointF(CSng(mx + ux * offset), CSng(my + uy * offset))
    End Function
#End Region

End Class
