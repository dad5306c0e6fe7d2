' Turns parsed CNC motion and drilling commands into chains of 3D line segments, each carrying the
' pen it is drawn with, and holds the editor form handlers that rebuild and redraw that path. A
' linear move gives one segment. Arcs given by I/J centre offsets or by a radius R each work out a
' centre and radius, then share one routine that splits the arc into short chords. Drilling cycles
' give four chained segments. End points are resolved either absolutely against the work offset or
' incrementally from the current position. The refresh and open-by-argument routines empty the
' shared path, error and point collections before new data is built from the editor lines.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits Form


#Region "MATH"
    ''' <summary>
    ''' Returns one segment from the current machine position to the programmed point. In absolute
    ''' mode the end is workOffset + point; in incremental mode it is current position + point.
    ''' Example: offset (0,0,-100) with point (10,20,5) gives (10,20,-95) absolutely, while current
    ''' (5,5,0) with the same point gives (15,25,5) incrementally. Unlike the arc routines, neither
    ''' end is rounded. The segment is drawn as a solid 1-pixel blue line.
    ''' </summary>
    Public Function DRAHA_LINEARNA_INTERPOLACIA(abs_inc As Boolean, aktualnaMachinePozicia As Point3D, programovyBod As Point3D, workOffset As Point3D) As Line3D
        Dim novaDraha As Line3D
        Dim pero As Pen
        Dim startPoint As Point3D = aktualnaMachinePozicia
        Dim endPoint As Point3D

        If abs_inc Then
            'Absolutny mod suradnic
            'Pripocita aj g54 workoffset a podprogramove offsety
            endPoint = New Point3D(workOffset.X + programovyBod.X, workOffset.Y + programovyBod.Y, workOffset.Z + programovyBod.Z)
        Else
            'Inkrementálny mod suradnic
            endPoint = New Point3D(aktualnaMachinePozicia.X + programovyBod.X, aktualnaMachinePozicia.Y + programovyBod.Y, aktualnaMachinePozicia.Z + programovyBod.Z)
        End If

        With novaDraha
            .X1 = startPoint.X
            .Y1 = startPoint.Y
            .Z1 = startPoint.Z

            .X2 = endPoint.X
            .Y2 = endPoint.Y
            .Z2 = endPoint.Z
        End With

        pero = New Pen(Brushes.Blue, 1)
        pero.DashStyle = DashStyle.Solid

        novaDraha.STYL = pero
        Return novaDraha

    End Function


    'Generovanie tolerancnej toolpath kruhovej interpolacie
    Public Function R3(ByVal v As Double) As Double
        ' Rounds to three decimal places with Math.Round's default midpoint-to-even rule, e.g.
        ' 1.23456 becomes 1.235. Arc start, end, centre and every tessellated point pass through
        ' it, so arc coordinates stay at 0.001 resolution.
        Return Math.Round(v, 3)
    End Function

    ''' <summary>
    ''' Arc defined by centre offsets. The centre is start + (I, J) in the XY plane at the start's
    ''' Z, and the radius is the length of (I, J); the K component is not used. Example: start
    ''' (10,0,0) with I=-10, J=0 gives centre (0,0,0) and radius 10. The tolerance, 0.01 by default,
    ''' is the allowed chord deviation passed to GenerujObluk. When the end is within 0.01 of the
    ''' start, that routine draws a full circle.
    ''' </summary>
    Public Function draha_kruhova_interpolacia_FANUC_IJK(abs_inc As Boolean,
                                                         aktualnaMachinePozicia As Point3D,
                                                         programovyKoncovyBod As Point3D,
                                                         workOffset As Point3D,
                                                         clockwise As Boolean,
                                                         ijk As Point3D,
                                                         Optional tolerance As Double = 0.01) As List(Of Line3D)
        Dim startPoint As Point3D
        Dim endPoint As Point3D

        Dim tol As Double = 0.0001

        Dim center As Point3D
        Dim radius As Double

        startPoint = GetStartPoint(aktualnaMachinePozicia)
        endPoint = GetEndPoint(abs_inc, startPoint, programovyKoncovyBod, workOffset)

        center = New Point3D(R3(startPoint.X + ijk.X),
                             R3(startPoint.Y + ijk.Y),
                             startPoint.Z)
        radius = Math.Sqrt(ijk.X * ijk.X + ijk.Y * ijk.Y)

        Return GenerujObluk(startPoint, endPoint, center, radius, clockwise, tolerance)
    End Function

    ''' <summary>
    ''' Arc defined by a signed radius. The centre lies on the perpendicular bisector of the chord
    ''' from start to end, at distance h = sqrt(|R² - (d/2)²|) from the chord midpoint. Positive R
    ''' picks the centre that yields the shorter arc in the requested direction; negative R picks
    ''' the opposite side and so the longer arc. Coinciding start and end throw, because a radius
    ''' alone cannot place the centre of a full circle.
    ''' </summary>
    Public Function draha_kruhova_interpolacia_FANUC_R(abs_inc As Boolean,
                                                       aktualnaMachinePozicia As Point3D,
                                                       programovyKoncovyBod As Point3D,
                                                       workOffset As Point3D,
                                                       clockwise As Boolean,
                                                       radiusValue As Double,
                                                       tolerance As Double) As List(Of Line3D)
        Dim tol As Double = 0.0001
        Dim startPoint As Point3D
        Dim endPoint As Point3D
        Dim center As Point3D

        Dim dx As Double
        Dim dy As Double
        Dim d As Double
        Dim midX As Double
        Dim midY As Double
        Dim h As Double
        Dim ux As Double
        Dim uy As Double
        Dim radius As Double
        Dim sign As Double

        startPoint = GetStartPoint(aktualnaMachinePozicia)
        endPoint = GetEndPoint(abs_inc, startPoint, programovyKoncovyBod, workOffset)

        ' The centre is computed from the rounded radius, so the arc matches what the rest of the
        ' routine sees.
        radiusValue = R3(radiusValue)

        dx = endPoint.X - startPoint.X
        dy = endPoint.Y - startPoint.Y
        d = Math.Sqrt(dx * dx + dy * dy)

        ' A chord shorter than tol (0.0001) is treated as start equal to end.
        If d < tol Then Throw New Exception("R mód nepodporuje plný kruh.")

        midX = (startPoint.X + endPoint.X) / 2.0
        midY = (startPoint.Y + endPoint.Y) / 2.0
        ' Abs keeps the square root real even when |R| is smaller than half the chord length.
        h = Math.Sqrt(Math.Abs(radiusValue * radiusValue - (d / 2.0) ^ 2))
        ' (ux, uy) is the unit chord direction rotated 90° counter-clockwise, i.e. pointing to the
        ' left of travel from start to end.
        ux = -dy / d
        uy = dx / d
        ' Worked example: start (0,0), end (10,0), R=10, counter-clockwise gives d=10, midpoint
        ' (5,0), h=8.660, (ux,uy)=(0,1), sign=+1 and centre (5,8.66), so the arc sweeps +60°. With
        ' R=-10 the sign flips, the centre becomes (5,-8.66) and the sweep becomes +300°.
        sign = If(clockwise, -1, 1)
        If radiusValue < 0 Then sign *= -1
        center = New Point3D(R3(midX + sign * h * ux),
                             R3(midY + sign * h * uy),
                             startPoint.Z)
        ' The sign of R has already chosen the centre, so only the magnitude goes on.
        radius = Math.Abs(radiusValue)

        Return GenerujObluk(startPoint, endPoint, center, radius, clockwise, tolerance)
    End Function


    ''' <summary>
    ''' Splits an arc around a given centre into chord segments. It sweeps from the start angle in
    ''' the requested direction and moves Z linearly, so a Z change produces a helix. The segment
    ''' count is the largest of three values: the tolerance-based count, one segment per 10 units of
    ''' arc length, and 4.
    ''' </summary>
    Private Function GenerujObluk(startPoint As Point3D, endPoint As Point3D,
                                  center As Point3D, radius As Double,
                                  clockwise As Boolean, tolerance As Double) As List(Of Line3D)

        Dim segmenty As New List(Of Line3D)

        ' Atan2 gives angles in -π..π measured around the centre, so the raw difference below can
        ' lie anywhere in (-2π, 2π).
        Dim startAngle As Double = Math.Atan2(startPoint.Y - center.Y, startPoint.X - center.X)
        Dim endAngle As Double = Math.Atan2(endPoint.Y - center.Y, endPoint.X - center.X)
        Dim chord As Double = Math.Sqrt((startPoint.X - endPoint.X) ^ 2 + (startPoint.Y - endPoint.Y) ^ 2)

        Dim sweep As Double
        Dim arcLength As Double
        Dim maxSegLen As Double
        Dim angleStep As Double
        Dim segs As Double
        Dim minSegs As Double
        ' Start and end closer than 0.01 count as a full circle of ±2π in the chosen direction.
        If chord < 0.01 Then
            sweep = If(clockwise, -2 * Math.PI, 2 * Math.PI)
        Else
            ' The difference is normalised so clockwise sweeps are zero or negative and
            ' counter-clockwise sweeps zero or positive. Example: start 170°, end -170°: the raw
            ' value is -340°, which is kept when clockwise and becomes +20° when
            ' counter-clockwise.
            sweep = endAngle - startAngle
            If clockwise Then
                If sweep > 0 Then sweep -= 2 * Math.PI
            Else
                If sweep < 0 Then sweep += 2 * Math.PI
            End If
        End If

        arcLength = Math.Abs(sweep) * radius
        ' This is an angle, not a length: the central angle whose chord stays within tolerance of
        ' the arc. Example: r=10, tol=0.01 gives 2·acos(0.999) ≈ 0.0894 rad. A 60° sweep (1.047
        ' rad) then needs ceil(11.7)=12 segments; its arc length of 10.47 gives minSegs 2, so 12
        ' stays and each step is 5°.
        maxSegLen = 2 * Math.Acos(1 - (tolerance / radius))
        ' NaN appears when tolerance/radius exceeds 2, or when the radius is zero and the division
        ' gives infinity. Falling back to the whole sweep makes the angular count 1, so the
        ' minimums below decide.
        If maxSegLen <= 0 OrElse Double.IsNaN(maxSegLen) Then maxSegLen = Math.Abs(sweep)
        segs = Math.Ceiling(Math.Abs(sweep) / maxSegLen)
        ' Keeps each segment no longer than about 10 units of arc.
        minSegs = Math.Ceiling(arcLength / 10)
        If segs < minSegs Then segs = minSegs
        If segs < 4 Then segs = 4
        ' The step carries the sweep's sign, so the same loop walks clockwise or
        ' counter-clockwise.
        angleStep = sweep / segs
        Dim currentStart = startPoint
        Dim p As Point3D
        Dim x As Double, y As Double, z As Double
        Dim seg As Line3D

        ' i runs 1..segs, so the last point sits at startAngle + sweep. That point is on the
        ' circle, and it matches endPoint as far as endPoint lies at the radius from the centre.
        For i = 1 To segs
            Dim currentAngle = startAngle + angleStep * i

            x = R3(center.X + radius * Math.Cos(currentAngle))
            y = R3(center.Y + radius * Math.Sin(currentAngle))

            ' The fraction i/segs reaches exactly 1 on the last step, so the final Z equals
            ' endPoint.Z.
            z = R3(startPoint.Z + (endPoint.Z - startPoint.Z) * (i / segs))

            p = New Point3D(x, y, z)

            ' Each segment starts where the previous one ended, and the first starts at
            ' startPoint, so the list forms one connected chain.
            seg.X1 = currentStart.X : seg.Y1 = currentStart.Y : seg.Z1 = currentStart.Z
            seg.X2 = p.X : seg.Y2 = p.Y : seg.Z2 = p.Z

            Dim pen = New Pen(Brushes.Blue, 1)
            pen.DashStyle = DashStyle.Solid
            seg.STYL = pen

            segmenty.Add(seg)

            currentStart = p
        Next

        Return segmenty
    End Function

    Private Function GetStartPoint(pos As Point3D) As Point3D
        ' Rounding the start to 0.001 lets the chord, angle and centre calculations work on the
        ' same grid as the end point.
        GetStartPoint = New Point3D(R3(pos.X), R3(pos.Y), R3(pos.Z))
    End Function

    Private Function GetEndPoint(abs_inc As Boolean, startPoint As Point3D,
                                programovyKoncovyBod As Point3D,
                                workOffset As Point3D) As Point3D
        ' Absolute mode gives workOffset + programmed point; incremental mode gives the already
        ' rounded start + programmed point. Each axis is rounded to three decimals.
        If abs_inc Then
            Return New Point3D(R3(workOffset.X + programovyKoncovyBod.X),
                               R3(workOffset.Y + programovyKoncovyBod.Y),
                               R3(workOffset.Z + programovyKoncovyBod.Z))
        Else
            Return New Point3D(R3(startPoint.X + programovyKoncovyBod.X),
                               R3(startPoint.Y + programovyKoncovyBod.Y),
                               R3(startPoint.Z + programovyKoncovyBod.Z))
        End If
    End Function

#End Region
    'Finding

#Region "FIND_COMMANDS"
    ''' <summary>
    ''' Formats a point as a four-line text block: the comment followed by "    LINE= " and the line
    ''' number, then X, Y and Z each on its own line. Every line, including the last, ends with
    ''' Environment.NewLine.
    ''' </summary>
    Public Function RETAZEC_BODU(ByVal X As Point3D, ByVal LINE As Integer, ByVal KOMENTAR As String) As String
        Dim BOD1 As String = ""

        BOD1 = BOD1 & KOMENTAR & "    LINE= " & LINE & Environment.NewLine
        BOD1 = BOD1 & X.X & Environment.NewLine
        BOD1 = BOD1 & X.Y & Environment.NewLine
        BOD1 = BOD1 & X.Z & Environment.NewLine
        Return BOD1
    End Function
#End Region

#Region "G81"
    ''' <summary>
    ''' Builds a drilling cycle as four chained segments, each starting where the previous ended:
    ''' move to the hole XY at the LAST_Z level, rapid to R, feed to the hole bottom, then retract.
    ''' Example in absolute mode with workOffset.Z=-50, LAST_Z=10, R=2 and programmed Z=-15: the
    ''' levels are -40, -48 and -65, then back to -40 when TYP_PREJAZDU is True or to -48 when
    ''' False.
    ''' </summary>
    Public Function draha_vrtaci_cyklus_G81(abs_inc As Boolean,
                                                aktualnaMachinePozicia As Point3D,
                                                programovyBod As Point3D,
                                                workOffset As Point3D,
                                                R As Double,
                                                LAST_Z As Double, TYP_PREJAZDU As Boolean) As List(Of Line3D)


        Dim output = New List(Of Line3D)
        Dim drahaK1, drahaK2, drahaR As Line3D
        Dim endPoint As Point3D
        Dim startPoint As Point3D = aktualnaMachinePozicia
        Dim penModra As Pen
        Dim penZelena As Pen
        Dim penRed As Pen

        ' The first target's Z comes from LAST_Z, not from the programmed Z. The programmed Z is
        ' used only as the hole bottom in step 3.
        If abs_inc Then
            'Absolutny mod suradnic
            'Pripocita aj g54 workoffset a podprogramove offsety
            endPoint = New Point3D(workOffset.X + programovyBod.X, workOffset.Y + programovyBod.Y, workOffset.Z + LAST_Z)
        Else
            'Inkrementálny mod suradnic
            endPoint = New Point3D(aktualnaMachinePozicia.X + programovyBod.X, aktualnaMachinePozicia.Y + programovyBod.Y, aktualnaMachinePozicia.Z + LAST_Z)
        End If
        '******************************************************************************
        '*************** Krok číslo 1 (posun do roviny XY bez zmeny Z)
        '******************************************************************************

        With drahaK1
            .X1 = startPoint.X
            .Y1 = startPoint.Y
            .Z1 = startPoint.Z

            .X2 = endPoint.X
            .Y2 = endPoint.Y
            .Z2 = endPoint.Z
        End With

        penModra = New Pen(Brushes.Blue, 1)
        penModra.DashStyle = DashStyle.Dash

        drahaK1.STYL = penModra
        output.Add(drahaK1)


        '******************************************************************************
        '*************** Krok číslo 2 (rýchly posun do hodnoty R bod R v zázname od ktorého sa má vŕtať)
        '******************************************************************************
        With drahaK2
            .X1 = drahaK1.X2
            .Y1 = drahaK1.Y2
            .Z1 = drahaK1.Z2

            .X2 = drahaK1.X2
            .Y2 = drahaK1.Y2
            ' The R level is measured from workOffset.Z in both coordinate modes, while XY in
            ' incremental mode is relative to the current position.
            .Z2 = workOffset.Z + R
        End With


        penZelena = New Pen(Brushes.Blue, 1)
        penZelena.DashStyle = DashStyle.Dash
        drahaK2.STYL = penZelena
        output.Add(drahaK2)

        '******************************************************************************
        '*************** Krok číslo 3 (vítaci posun v obrábacom pohybe)
        '******************************************************************************
        Dim DRAHA_DO_Z As Line3D

        With DRAHA_DO_Z
            .X1 = drahaK2.X2
            .Y1 = drahaK2.Y2
            .Z1 = drahaK2.Z2

            .X2 = drahaK2.X2
            .Y2 = drahaK2.Y2
            ' The hole bottom is likewise workOffset.Z + programmed Z regardless of abs_inc.
            .Z2 = workOffset.Z + programovyBod.Z
        End With

        ' The feed into the material is drawn red and 3 pixels wide, while all rapid steps are
        ' dashed blue lines of 1 pixel, so cutting moves stand out.
        penRed = New Pen(Brushes.Red, 3)
        penRed.DashStyle = DashStyle.Solid

        DRAHA_DO_Z.STYL = penRed
        output.Add(DRAHA_DO_Z)
        '******************************************************************************
        '*************** Krok číslo 4 (rýchly posun na bod návratu)
        '******************************************************************************

        With drahaR
            .X1 = DRAHA_DO_Z.X2
            .Y1 = DRAHA_DO_Z.Y2
            .Z1 = DRAHA_DO_Z.Z2

            .X2 = DRAHA_DO_Z.X2
            .Y2 = DRAHA_DO_Z.Y2
        End With

        ' The retract level is the LAST_Z level when TYP_PREJAZDU is True and the R level when
        ' False; both are measured from workOffset.Z.
        If TYP_PREJAZDU = True Then drahaR.Z2 = workOffset.Z + LAST_Z
        If TYP_PREJAZDU = False Then drahaR.Z2 = workOffset.Z + R


        penModra = New Pen(Brushes.Blue, 1)
        penModra.DashStyle = DashStyle.Dash
        drahaR.STYL = penModra
        output.Add(drahaR)

        Return output

    End Function

#End Region

#Region "G82"
    ''' <summary>
    ''' Builds the same four segments, with the same levels, pens and retract choice, as
    ''' draha_vrtaci_cyklus_G81 for the same inputs.
    ''' </summary>
    Public Function draha_vrtaci_cyklus_G82(abs_inc As Boolean,
                                            aktualnaMachinePozicia As Point3D,
                                            programovyBod As Point3D,
                                            workOffset As Point3D,
                                            R As Double,
                                            LAST_Z As Double, TYP_PREJAZDU As Boolean) As List(Of Line3D)


        Dim output = New List(Of Line3D)
        Dim drahaK1, drahaK2, drahaR As Line3D
        Dim endPoint As Point3D
        Dim startPoint As Point3D = aktualnaMachinePozicia
        Dim penModra As Pen
        Dim penZelena As Pen
        Dim penRed As Pen

        If abs_inc Then
            'Absolutny mod suradnic
            'Pripocita aj g54 workoffset a podprogramove offsety
            endPoint = New Point3D(workOffset.X + programovyBod.X, workOffset.Y + programovyBod.Y, workOffset.Z + LAST_Z)
        Else
            'Inkrementálny mod suradnic
            endPoint = New Point3D(aktualnaMachinePozicia.X + programovyBod.X, aktualnaMachinePozicia.Y + programovyBod.Y, aktualnaMachinePozicia.Z + LAST_Z)
        End If
        '******************************************************************************
        '*************** Krok číslo 1 (posun do roviny XY bez zmeny Z)
        '******************************************************************************

        With drahaK1
            .X1 = startPoint.X
            .Y1 = startPoint.Y
            .Z1 = startPoint.Z

            .X2 = endPoint.X
            .Y2 = endPoint.Y
            .Z2 = endPoint.Z
        End With

        penModra = New Pen(Brushes.Blue, 1)
        penModra.DashStyle = DashStyle.Dash

        drahaK1.STYL = penModra
        output.Add(drahaK1)


        '******************************************************************************
        '*************** Krok číslo 2 (rýchly posun do hodnoty R bod R v zázname od ktorého sa má vŕtať)
        '******************************************************************************
        With drahaK2
            .X1 = drahaK1.X2
            .Y1 = drahaK1.Y2
            .Z1 = drahaK1.Z2

            .X2 = drahaK1.X2
            .Y2 = drahaK1.Y2
            .Z2 = workOffset.Z + R
        End With


        penZelena = New Pen(Brushes.Blue, 1)
        penZelena.DashStyle = DashStyle.Dash
        drahaK2.STYL = penZelena
        output.Add(drahaK2)

        '******************************************************************************
        '*************** Krok číslo 3 (vítaci posun v obrábacom pohybe)
        '******************************************************************************
        Dim DRAHA_DO_Z As Line3D

        With DRAHA_DO_Z
            .X1 = drahaK2.X2
            .Y1 = drahaK2.Y2
            .Z1 = drahaK2.Z2

            .X2 = drahaK2.X2
            .Y2 = drahaK2.Y2
            .Z2 = workOffset.Z + programovyBod.Z
        End With

        penRed = New Pen(Brushes.Red, 3)
        penRed.DashStyle = DashStyle.Solid

        DRAHA_DO_Z.STYL = penRed
        output.Add(DRAHA_DO_Z)
        '******************************************************************************
        '*************** Krok číslo 4 (rýchly posun na bod návratu)
        '******************************************************************************

        With drahaR
            .X1 = DRAHA_DO_Z.X2
            .Y1 = DRAHA_DO_Z.Y2
            .Z1 = DRAHA_DO_Z.Z2

            .X2 = DRAHA_DO_Z.X2
            .Y2 = DRAHA_DO_Z.Y2
        End With

        If TYP_PREJAZDU = True Then drahaR.Z2 = workOffset.Z + LAST_Z
        If TYP_PREJAZDU = False Then drahaR.Z2 = workOffset.Z + R


        penModra = New Pen(Brushes.Blue, 1)
        penModra.DashStyle = DashStyle.Dash
        drahaR.STYL = penModra
        output.Add(drahaR)

        Return output

    End Function

#End Region

#Region "G83"
    ''' <summary>
    ''' Builds the same four segments, with the same levels, pens and retract choice, as
    ''' draha_vrtaci_cyklus_G81 for the same inputs.
    ''' </summary>
    Public Function draha_vrtaci_cyklus_G83(abs_inc As Boolean,
                                                aktualnaMachinePozicia As Point3D,
                                                programovyBod As Point3D,
                                                workOffset As Point3D,
                                                R As Double,
                                                LAST_Z As Double, TYP_PREJAZDU As Boolean) As List(Of Line3D)


        Dim output = New List(Of Line3D)
        Dim drahaK1, drahaK2, drahaR As Line3D
        Dim endPoint As Point3D
        Dim startPoint As Point3D = aktualnaMachinePozicia
        Dim penModra As Pen
        Dim penZelena As Pen
        Dim penRed As Pen

        If abs_inc Then
            'Absolutny mod suradnic
            'Pripocita aj g54 workoffset a podprogramove offsety
            endPoint = New Point3D(workOffset.X + programovyBod.X, workOffset.Y + programovyBod.Y, workOffset.Z + LAST_Z)
        Else
            'Inkrementálny mod suradnic
            endPoint = New Point3D(aktualnaMachinePozicia.X + programovyBod.X, aktualnaMachinePozicia.Y + programovyBod.Y, aktualnaMachinePozicia.Z + LAST_Z)
        End If
        '******************************************************************************
        '*************** Krok číslo 1 (posun do roviny XY bez zmeny Z)
        '******************************************************************************

        With drahaK1
            .X1 = startPoint.X
            .Y1 = startPoint.Y
            .Z1 = startPoint.Z

            .X2 = endPoint.X
            .Y2 = endPoint.Y
            .Z2 = endPoint.Z
        End With

        penModra = New Pen(Brushes.Blue, 1)
        penModra.DashStyle = DashStyle.Dash

        drahaK1.STYL = penModra
        output.Add(drahaK1)


        '******************************************************************************
        '*************** Krok číslo 2 (rýchly posun do hodnoty R bod R v zázname od ktorého sa má vŕtať)
        '******************************************************************************
        With drahaK2
            .X1 = drahaK1.X2
            .Y1 = drahaK1.Y2
            .Z1 = drahaK1.Z2

            .X2 = drahaK1.X2
            .Y2 = drahaK1.Y2
            .Z2 = workOffset.Z + R
        End With


        penZelena = New Pen(Brushes.Blue, 1)
        penZelena.DashStyle = DashStyle.Dash
        drahaK2.STYL = penZelena
        output.Add(drahaK2)

        '******************************************************************************
        '*************** Krok číslo 3 (vítaci posun v obrábacom pohybe)
        '******************************************************************************
        Dim DRAHA_DO_Z As Line3D

        With DRAHA_DO_Z
            .X1 = drahaK2.X2
            .Y1 = drahaK2.Y2
            .Z1 = drahaK2.Z2

            .X2 = drahaK2.X2
            .Y2 = drahaK2.Y2
            .Z2 = workOffset.Z + programovyBod.Z
        End With

        penRed = New Pen(Brushes.Red, 3)
        penRed.DashStyle = DashStyle.Solid

        DRAHA_DO_Z.STYL = penRed
        output.Add(DRAHA_DO_Z)
        '******************************************************************************
        '*************** Krok číslo 4 (rýchly posun na bod návratu)
        '******************************************************************************

        With drahaR
            .X1 = DRAHA_DO_Z.X2
            .Y1 = DRAHA_DO_Z.Y2
            .Z1 = DRAHA_DO_Z.Z2

            .X2 = DRAHA_DO_Z.X2
            .Y2 = DRAHA_DO_Z.Y2
        End With

        If TYP_PREJAZDU = True Then drahaR.Z2 = workOffset.Z + LAST_Z
        If TYP_PREJAZDU = False Then drahaR.Z2 = workOffset.Z + R


        penModra = New Pen(Brushes.Blue, 1)
        penModra.DashStyle = DashStyle.Dash
        drahaR.STYL = penModra
        output.Add(drahaR)

        Return output

    End Function

#End Region

#Region "G84"
    ''' <summary>
    ''' Builds the same four segments, with the same levels, pens and retract choice, as
    ''' draha_vrtaci_cyklus_G81 for the same inputs.
    ''' </summary>
    Public Function draha_vrtaci_cyklus_G84(abs_inc As Boolean,
                                            aktualnaMachinePozicia As Point3D,
                                            programovyBod As Point3D,
                                            workOffset As Point3D,
                                            R As Double,
                                            LAST_Z As Double, TYP_PREJAZDU As Boolean) As List(Of Line3D)


        Dim output = New List(Of Line3D)
        Dim drahaK1, drahaK2, drahaR As Line3D
        Dim endPoint As Point3D
        Dim startPoint As Point3D = aktualnaMachinePozicia
        Dim penModra As Pen
        Dim penZelena As Pen
        Dim penRed As Pen

        If abs_inc Then
            'Absolutny mod suradnic
            'Pripocita aj g54 workoffset a podprogramove offsety
            endPoint = New Point3D(workOffset.X + programovyBod.X, workOffset.Y + programovyBod.Y, workOffset.Z + LAST_Z)
        Else
            'Inkrementálny mod suradnic
            endPoint = New Point3D(aktualnaMachinePozicia.X + programovyBod.X, aktualnaMachinePozicia.Y + programovyBod.Y, aktualnaMachinePozicia.Z + LAST_Z)
        End If
        '******************************************************************************
        '*************** Krok číslo 1 (posun do roviny XY bez zmeny Z)
        '******************************************************************************

        With drahaK1
            .X1 = startPoint.X
            .Y1 = startPoint.Y
            .Z1 = startPoint.Z

            .X2 = endPoint.X
            .Y2 = endPoint.Y
            .Z2 = endPoint.Z
        End With

        penModra = New Pen(Brushes.Blue, 1)
        penModra.DashStyle = DashStyle.Dash

        drahaK1.STYL = penModra
        output.Add(drahaK1)


        '******************************************************************************
        '*************** Krok číslo 2 (rýchly posun do hodnoty R bod R v zázname od ktorého sa má vŕtať)
        '******************************************************************************
        With drahaK2
            .X1 = drahaK1.X2
            .Y1 = drahaK1.Y2
            .Z1 = drahaK1.Z2

            .X2 = drahaK1.X2
            .Y2 = drahaK1.Y2
            .Z2 = workOffset.Z + R
        End With


        penZelena = New Pen(Brushes.Blue, 1)
        penZelena.DashStyle = DashStyle.Dash
        drahaK2.STYL = penZelena
        output.Add(drahaK2)

        '******************************************************************************
        '*************** Krok číslo 3 (vítaci posun v obrábacom pohybe)
        '******************************************************************************
        Dim DRAHA_DO_Z As Line3D

        With DRAHA_DO_Z
            .X1 = drahaK2.X2
            .Y1 = drahaK2.Y2
            .Z1 = drahaK2.Z2

            .X2 = drahaK2.X2
            .Y2 = drahaK2.Y2
            .Z2 = workOffset.Z + programovyBod.Z
        End With

        penRed = New Pen(Brushes.Red, 3)
        penRed.DashStyle = DashStyle.Solid

        DRAHA_DO_Z.STYL = penRed
        output.Add(DRAHA_DO_Z)
        '******************************************************************************
        '*************** Krok číslo 4 (rýchly posun na bod návratu)
        '******************************************************************************

        With drahaR
            .X1 = DRAHA_DO_Z.X2
            .Y1 = DRAHA_DO_Z.Y2
            .Z1 = DRAHA_DO_Z.Z2

            .X2 = DRAHA_DO_Z.X2
            .Y2 = DRAHA_DO_Z.Y2
        End With

        If TYP_PREJAZDU = True Then drahaR.Z2 = workOffset.Z + LAST_Z
        If TYP_PREJAZDU = False Then drahaR.Z2 = workOffset.Z + R


        penModra = New Pen(Brushes.Blue, 1)
        penModra.DashStyle = DashStyle.Dash
        drahaR.STYL = penModra
        output.Add(drahaR)

        Return output

    End Function

#End Region


    ''' <summary>
    ''' Returns True when |A - B| ≤ TOLERANCIA, checking the sign of the difference instead of
    ''' taking an absolute value. Example: A=1.0005, B=1.0, tolerance 0.001 gives a difference of
    ''' 0.0005, so True; A=1.002 gives False. A tolerance of zero or below only shows a message and
    ''' the check continues, so then only an exact match returns True.
    ''' </summary>
    Public Function DVE_HODNOTY_ROVNOST(A As Double, B As Double, TOLERANCIA As Double) As Boolean
        Dim VELKOST_TOLERANCIE_ABS As Double
        If TOLERANCIA <= 0 Then MsgBox("TOLERANCIA NESMIE BIŤ 0 A MUSI BIT KLADNA HODNOTA NAPRIKLAD 0.001 !")
        ' False is the default for differences outside the tolerance. It also covers a NaN
        ' difference, because NaN fails all three comparisons below.
        DVE_HODNOTY_ROVNOST = False
        VELKOST_TOLERANCIE_ABS = (A - B)
        If VELKOST_TOLERANCIE_ABS = 0 Then
            DVE_HODNOTY_ROVNOST = True
            Exit Function
        End If
        If VELKOST_TOLERANCIE_ABS < 0 Then
            If TOLERANCIA * -1 <= VELKOST_TOLERANCIE_ABS Then
                DVE_HODNOTY_ROVNOST = True
                Exit Function
            End If
        End If
        If VELKOST_TOLERANCIE_ABS > 0 Then
            If TOLERANCIA >= VELKOST_TOLERANCIE_ABS Then
                DVE_HODNOTY_ROVNOST = True
                Exit Function
            End If
        End If
    End Function

    ''' <summary>
    ''' Collects the end point of every segment, in order, as a green point labelled POPIS. The
    ''' first segment's start is not included, so n segments give n points. An empty array gives an
    ''' empty list; LINES must not be Nothing.
    ''' </summary>
    Public Function BODY_DRAHY(ByVal LINES() As Line3D, ByVal POPIS As String) As List(Of Point3D)
        BODY_DRAHY = New List(Of Point3D)


        For i = 0 To LINES.Length - 1
            Dim BOD1 As Point3D
            BOD1.X = LINES(i).X2
            BOD1.Y = LINES(i).Y2
            BOD1.Z = LINES(i).Z2
            BOD1.FARBA = Color.Green
            BOD1.POPIS = POPIS
            BODY_DRAHY.Add(BOD1)
        Next

    End Function


#Region "EDITOR CNC KOD"
    ''' <summary>
    ''' Rebuilds the text of one editor line by joining the CH of every entry in its RIADOK, in
    ''' order. INDEX must be a valid position in RETAZEC, and a line with no entries gives "".
    ''' </summary>
    Public Function RIADOK_NA_RETAZEC(ByVal INDEX As Integer) As String
        Dim output As String = ""
        For i = 0 To RETAZEC.Item(INDEX).RIADOK.Count - 1
            output = output & RETAZEC.Item(INDEX).RIADOK(i).CH
        Next

        RIADOK_NA_RETAZEC = output
    End Function
#End Region

#Region "button1"
    ''' <summary>
    ''' Splits one move into steps taken in a fixed order: an optional diagonal with equal X and Y
    ''' travel, then X, then Y, then Z. All XY steps stay at the start Z, so Z changes last.
    ''' Example: (0,0,0)→(10,4,5) with diagonalFirst gives (4,4,0), then (10,4,0), then (10,4,5).
    ''' Without it the steps are (10,0,0), (10,4,0), (10,4,5). Axes with no change add no step, and
    ''' STYL is left unset.
    ''' </summary>
    Public Function SplitMove(line As Line3D, diagonalFirst As Boolean) As List(Of Line3D)
        Dim result As New List(Of Line3D)

        Dim x1 As Double = line.X1
        Dim y1 As Double = line.Y1
        Dim z1 As Double = line.Z1

        Dim dx As Double = line.X2 - line.X1
        Dim dy As Double = line.Y2 - line.Y1
        Dim dz As Double = line.Z2 - line.Z1

        ' 1) Diagonálny úsek (aj keď nie je v každej osi zmena!)
        If diagonalFirst Then
            ' The diagonal runs the shorter of |dx| and |dy| so both axes move by the same amount.
            ' If either axis has no travel, diagLen is 0 and no diagonal is added.
            Dim diagLen As Double = Math.Min(Math.Abs(dx), Math.Abs(dy))
            If diagLen > 0 Then
                Dim x2 As Double = x1 + Math.Sign(dx) * diagLen
                Dim y2 As Double = y1 + Math.Sign(dy) * diagLen

                result.Add(New Line3D() With {
                .X1 = x1, .Y1 = y1, .Z1 = z1,
                .X2 = x2, .Y2 = y2, .Z2 = z1
            })

                x1 = x2
                y1 = y2

                ' After the diagonal, at least one of dx and dy is now zero, so only one straight
                ' XY step can follow.
                dx = line.X2 - x1
                dy = line.Y2 - y1
            End If
        End If

        ' 2) Rovný úsek v X
        If dx <> 0 Then
            result.Add(New Line3D() With {
            .X1 = x1, .Y1 = y1, .Z1 = z1,
            .X2 = line.X2, .Y2 = y1, .Z2 = z1
        })
            x1 = line.X2
        End If

        ' 3) Rovný úsek v Y
        If dy <> 0 Then
            ' x1 already holds line.X2 if an X step was added, so the Y step starts at the corner
            ' reached so far.
            result.Add(New Line3D() With {
            .X1 = x1, .Y1 = y1, .Z1 = z1,
            .X2 = x1, .Y2 = line.Y2, .Z2 = z1
        })
            y1 = line.Y2
        End If

        ' 4) Rovný úsek v Z
        If dz <> 0 Then
            result.Add(New Line3D() With {
            .X1 = x1, .Y1 = y1, .Z1 = z1,
            .X2 = x1, .Y2 = y1, .Z2 = line.Z2
        })
        End If

        Return result
    End Function
#End Region

#Region "FORM1"

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
    End Sub

    Private Sub Panel1_Click_1(sender As Object, e As EventArgs) Handles Panel_3D_REFRESH.Click
        Try
            ' Any exception from rebuilding or drawing is shown in a message box instead of
            ' leaving the click handler.
            OBNOV_GRAFIKU()
        Catch ex As Exception
            MessageBox.Show("Chyba pri čítaní súboru: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "OBNOV GRAFIKU"
    Public Sub OBNOV_GRAFIKU()
        ' The order matters: the path collections are emptied first so nothing from the previous
        ' build remains. Each editor line then goes through ZVYRAZNI_RIADOK before
        ' VYTVOR_DRAHU_FANUC rebuilds TOOLPATH from RETAZEC and KRESLIC_3D draws it. Exceptions
        ' pass to the caller, and both callers shown catch them.
        BODYDRAHY.Clear()

        ' ReDim Preserve with an upper bound of -1 leaves a zero-length array, not Nothing.
        ReDim Preserve TOOLPATH_ERRORS(-1)
        ReDim Preserve TOOLPATH(-1)

        For i = 0 To RETAZEC.Count - 1
            ZVYRAZNI_RIADOK(i)

        Next
        TOOLPATH = VYTVOR_DRAHU_FANUC(RETAZEC)

        KRESLIC_3D()
    End Sub


#End Region

#Region "MENU SAVE FILE AS"
    Private Sub UlozitAkoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UlozitAkoToolStripMenuItem.Click, UlozitToolStripMenuItem.Click, Panel_save_file.Click
        SAVE_FILE()
    End Sub

    Public Sub SAVE_FILE()

        Dim enc As EncodingInfo
        ' Fills the output dialog with every encoding name the platform reports, preselects ASCII
        ' by its web name, adds five file extensions with NC preselected, and places the dialog
        ' 100 pixels right of and below this form. Show is modeless, so SAVE_FILE returns before
        ' the user chooses. Each call appends these entries again to whatever the combo boxes
        ' already hold.
        Dim encodings As EncodingInfo() = Encoding.GetEncodings
        For Each enc In encodings
            Form_set_encoding_output.ComboBox_typ_kodovania.Items.Add(enc.Name)
        Next
        Form_set_encoding_output.ComboBox_typ_kodovania.SelectedItem = Encoding.ASCII.WebName

        Form_set_encoding_output.ComboBox_koncovka_suboru.Items.Add("NC")
        Form_set_encoding_output.ComboBox_koncovka_suboru.Items.Add("TAP")
        Form_set_encoding_output.ComboBox_koncovka_suboru.Items.Add("TXT")
        Form_set_encoding_output.ComboBox_koncovka_suboru.Items.Add("MPF")
        Form_set_encoding_output.ComboBox_koncovka_suboru.Items.Add("H")
        Form_set_encoding_output.ComboBox_koncovka_suboru.SelectedItem = "NC"

        Form_set_encoding_output.StartPosition = FormStartPosition.Manual
        Form_set_encoding_output.Location = New Point(Me.Location.X + 100, Me.Location.Y + 100)
        Form_set_encoding_output.Show()

    End Sub
#End Region

#Region "New Soubor argument from Shortcut Open With...."
    Private Sub Panel_3DVIEW_Enter(sender As Object, e As EventArgs) Handles Panel_3DVIEW.Enter


    End Sub
    Public Sub NOVY_SUBOR_ARGUMENTOM(ByVal X As String)
        ' A relative path is resolved against the application's startup folder rather than the
        ' current directory. A missing file only shows a message and leaves the loaded data as it
        ' was.
        If Not System.IO.Path.IsPathRooted(X) Then
            X = System.IO.Path.Combine(Application.StartupPath, X)
        End If

        If Not File.Exists(X) Then
            MsgBox("Súbor neexistuje: " & X)
            Exit Sub
        End If

        Dim FILE_INPUT() As String
        Dim CONTENT As String = System.IO.File.ReadAllText(X)
        ' StringReader.ReadLine accepts CRLF, LF or CR line ends and returns Nothing only at the
        ' end of the text, so an empty file gives an empty array.
        Dim sr As New System.IO.StringReader(CONTENT)


        Dim linesList As New List(Of String)

        Do
            Dim Line As String = sr.ReadLine()
            If Line Is Nothing Then Exit Do
            linesList.Add(Line)
        Loop

        FILE_INPUT = linesList.ToArray()


        ' The previous path data is cleared before the new lines go to PROCEDURA_PISMO.
        BODYDRAHY.Clear()

        ReDim Preserve TOOLPATH_ERRORS(-1)
        ReDim Preserve TOOLPATH(-1)
        PROCEDURA_PISMO(FILE_INPUT)

    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Startup order: load the file named by the argument if one was given, reset scrolling,
        ' set the viewport parameters, and focus the code panel. The path is then rebuilt with
        ' errors reported rather than thrown, the camera is fitted to WorldPoint for the panel
        ' size, and both views are drawn. The value VIEWPORT_PARAMETRE returns is not kept here.
        If DEFINOVANY_ARGUMENTOM = True Then NOVY_SUBOR_ARGUMENTOM(DEFINOVANY_ARGUMENTOM_FILE)
        NASTAV_SCROOL(0)
        VIEWPORT_PARAMETRE()
        Panel_CODE.Focus()
        Panel_CODE.TabStop = True

        Try
            OBNOV_GRAFIKU()
        Catch ex As Exception
            MessageBox.Show("Chyba pri čítaní súboru: " & ex.Message)
        End Try
        SetupCameraToFitPoints(WorldPoint, Panel_3DVIEW.Width, Panel_3DVIEW.Height)
        KRESLIC_3D()
        KRESLIC_EDITORA()

    End Sub


#End Region

#Region "EDITOR"
    Public Function RIADKOV_NA_OBRAZOVKE() As Integer
        Dim output As Integer = -1
        ' Counts the whole text lines that fit: floor(panel height / text size), e.g. 600 / 20
        ' gives 30. A result of zero shows a message but 0 is still returned.
        output = Math.Floor(Panel_CODE.Height / VELKOST_TEXTU)
        If output = 0 Then MsgBox("CHYBA!!")
        Return output
    End Function

    Public Function VIEWPORT_PARAMETRE() As PARAMETRE_VIEW_PORTU
        'Ak zostane 0 znamena to, že sa pozícia viewport znázornuje v prvom a poslednom riadku
        'Ak zostane zaporná hodnota podla poctu riadkov je koniec celeho skriptu
        'Vo view porte vidim iba cast skriptu
        VIEWPORT_PARAMETRE.NA_OBR_MENEJ_AKO_CELY_RET = False
        ' Describes how the script relates to the visible window and records the line count,
        ' cursor line and cursor X as they were before editing. Example: 100 lines, 30 visible,
        ' VIEWPORT_POS.Y = -200 and VELKOST_TEXTU 20 give 10 hidden lines above and 100 - 30 - 10
        ' = 60 hidden below.
        VIEWPORT_PARAMETRE.NA_OBR_ROVNAKO_AKO_CELY_RET = False
        VIEWPORT_PARAMETRE.ZBYTOK_DO_HORA_RIADKOV = -1
        VIEWPORT_PARAMETRE.ZBYTOK_DO_DOLA_RIADKOV = -1
        VIEWPORT_PARAMETRE.COUNT_PRED_EDITACIOU = RETAZEC.Count
        VIEWPORT_PARAMETRE.CURSOR_LINE_PRED = CURSOR_LINE
        VIEWPORT_PARAMETRE.CURSOR_X_POS_PRED = CURSOR_POS_X

        ' When the count equals the visible lines, the equal flag is set, but the remainders still
        ' come from the Else branch below.
        If RETAZEC.Count = RIADKOV_NA_OBRAZOVKE() Then VIEWPORT_PARAMETRE.NA_OBR_ROVNAKO_AKO_CELY_RET = True
        If RETAZEC.Count < RIADKOV_NA_OBRAZOVKE() Then
            VIEWPORT_PARAMETRE.NA_OBR_MENEJ_AKO_CELY_RET = True

            VIEWPORT_PARAMETRE.ZBYTOK_DO_HORA_RIADKOV = 0
            VIEWPORT_PARAMETRE.ZBYTOK_DO_DOLA_RIADKOV = 0
        Else
            VIEWPORT_PARAMETRE.NA_OBR_MENEJ_AKO_CELY_RET = False

            ' VIEWPORT_POS.Y is zero or negative as the text scrolls up, so negating it and
            ' dividing by the line height gives the number of lines hidden above.
            VIEWPORT_PARAMETRE.ZBYTOK_DO_HORA_RIADKOV = VIEWPORT_POS.Y / VELKOST_TEXTU * -1
            VIEWPORT_PARAMETRE.ZBYTOK_DO_DOLA_RIADKOV = RETAZEC.Count - RIADKOV_NA_OBRAZOVKE() - VIEWPORT_POS.Y / VELKOST_TEXTU * -1
        End If
    End Function

    Private Sub Panel_3DVIEW_MouseLeave(sender As Object, e As EventArgs) Handles Panel_3DVIEW.MouseLeave
    End Sub

#End Region

End Class
