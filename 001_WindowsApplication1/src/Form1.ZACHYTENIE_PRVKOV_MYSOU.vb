' Handles mouse hit-testing and drawing-tool state for the form's drawing panel. A toolbar click
' first cancels every active instruction through ZRUS_VSETKY_INSTRUKCIE; it starts the tool only
' if that tool was not already on, so a second click acts as an off switch. L_BOD_A_MYS_POS is the
' shared snap test. L_USECKA_A_MYS_POS and L_KRUZNICA_A_MYS_POS build helper points for a segment
' or an arc and use it to decide whether the cursor is near each one. Circle drawing keeps its
' progress in shared public flags, a click counter and a phase array, which the reset and
' step-back routines rewrite together. LEGITIMIZACIA_OBLUKU rewrites an arc so that its sweep
' angle is positive.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by LEGITIMIZACIA_OBLUKU to text naming which sign case of start and sweep it took;
    ''' nothing in this class part reads it.
    ''' </summary>
    Private VERIFIKACIA_KRUZNICE_STATUS As String
    ''' <summary>
    ''' Repositioned from the panel size in Panel1_SizeChanged.
    ''' </summary>
    Public S_KOMPAS As KOMPAS

    ' KRESLENI BODU
    Public KRESLENIE_BODU As Boolean
    ''' <summary>
    ''' When point drawing is already on, the click only cancels every instruction. Otherwise all
    ''' instructions are cancelled first so that no other tool stays active, and then point drawing
    ''' is started.
    ''' </summary>
    Private Sub Panel_insert_point_Click(sender As Object, e As EventArgs) Handles Panel_insert_point.Click
        If KRESLENIE_BODU = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KRESLENIE_BODU()
        End If
    End Sub
    ''' <summary>
    ''' Turns the circle tool fully off and restores its idle icon. It clears both phases, both
    ''' click-validity flags, the radius flag, the click counter and the finished flag, so the next
    ''' start begins from a clean state.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_KRESLI_KRUZNICU()
        KRESLENIE_KRUZNICE = False
        Panel_kreslenie_kruznice.BackgroundImage = IKONA_DRAW_CIRCLE
        KRESLENIE_KRUZNICE = False
        FAZA_KRESLENIA_KRUZNICE(0) = False
        FAZA_KRESLENIA_KRUZNICE(1) = False
        KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK1 = False
        KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK2 = False
        KRESLENIE_KRUZNICE_DEFINOVANY_RADIUS = False
        KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 0
        KRESLENIE_KRUZNICE_KRESLENIE_OK = False
    End Sub
    ''' <summary>
    ''' Turns the line tool off and restores its idle icon.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_KRESLI_USECKU()
        KRESLENIE_USECKY_NX = False
        Panel_kreslenie_useka.BackgroundImage = IKONA_DRAW_LINE_XN
        ' ReDim Preserve to upper bound -1 leaves the array with zero elements. This discards the
        ' segments collected so far while keeping an array object rather than Nothing.
        ReDim Preserve KRESLENIE_USECKY_NX_POLE(-1)
    End Sub
    ''' <summary>
    ''' Turns point drawing off, restores its icon and redraws through KRESLIC.
    ''' </summary>
    Public Sub VYNULOVANIE_PROCEDURY_KRESLI_BOD()
        KRESLENIE_BODU = False
        Panel_insert_point.BackgroundImage = IKONA_DRAW_POINT
        KRESLIC()
    End Sub
    ''' <summary>
    ''' Discards only the circle in progress: it clears the phases, click counter, radius flag and
    ''' finished flag. KRESLENIE_KRUZNICE is set True, so the tool stays selected and the next click
    ''' starts a new circle. The icon and the two click-validity flags are left as they are, unlike
    ''' ZRUS_INSTRUKCIU_KRESLI_KRUZNICU.
    ''' </summary>
    Public Sub PROCEDURA_ZRUS_KRESLENIE_KRUZNICE_IBA_KRUZNICU()
        KRESLENIE_KRUZNICE_KRESLENIE_OK = False
        FAZA_KRESLENIA_KRUZNICE(0) = False
        FAZA_KRESLENIA_KRUZNICE(1) = False
        KRESLENIE_KRUZNICE = True
        KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 0
        KRESLENIE_KRUZNICE_DEFINOVANY_RADIUS = False
        KRESLIC()
    End Sub
    ''' <summary>
    ''' Adds the first four entries of KRESLENIE_KRUZNICE_KONTROLNY_SUCET. The array must already
    ''' hold at least four elements, or the indexing throws.
    ''' </summary>
    Public Function KONTROLNY_SUCET_K_K() As Integer
        Dim A As Integer = KRESLENIE_KRUZNICE_KONTROLNY_SUCET(0)
        Dim B As Integer = KRESLENIE_KRUZNICE_KONTROLNY_SUCET(1)
        Dim C As Integer = KRESLENIE_KRUZNICE_KONTROLNY_SUCET(2)
        Dim D As Integer = KRESLENIE_KRUZNICE_KONTROLNY_SUCET(3)
        Return A + B + C + D
    End Function
    ''' <summary>
    ''' Steps back from the second click of a circle. It acts only when the tool is on, the first
    ''' phase is done, the second is not, the radius is defined and exactly two clicks were counted.
    ''' In any other state it returns without changing anything.
    ''' </summary>
    Public Sub PROCEDURA_KRESLENIE_KRUZNICE_KROK_SPAT()
        If KRESLENIE_KRUZNICE = True And
         FAZA_KRESLENIA_KRUZNICE(0) = True And
         FAZA_KRESLENIA_KRUZNICE(1) = False And
         KRESLENIE_KRUZNICE_DEFINOVANY_RADIUS = True And
         KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 2 Then
            FAZA_KRESLENIA_KRUZNICE(0) = True
            KRESLENIE_KRUZNICE_DEFINOVANY_RADIUS = True
            ' Dropping the counter to 1 and clearing the finished flag puts the tool back to its
            ' state after the first click, so the second click can be repeated.
            KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 1
            KRESLENIE_KRUZNICE_KRESLENIE_OK = False
        Else
            Return
        End If
        ' Re-runs the mouse-driven display for the restored state.
        AKTUALIZUJ_POHYB_MYSI()
    End Sub
    ''' <summary>
    ''' Writes the cursor's current screen position back unchanged. On Windows, setting the position
    ''' typically posts a mouse-move message, so the form's mouse-move handling runs again without
    ''' the user moving the mouse.
    ''' </summary>
    Public Sub AKTUALIZUJ_POHYB_MYSI()
        Dim P As New Point
        P = Cursor.Position
        Cursor.Position = P
    End Sub
    ''' <summary>
    ''' Starts as an empty array and is emptied again by ZRUS_INSTRUKCIU_KRESLI_USECKU, so readers
    ''' see zero elements rather than Nothing.
    ''' </summary>
    Public KRESLENIE_USECKY_NX_POLE() As USECKA = {}
    Public KRESLENIE_USECKY_NX_POTVRDZUJEM As Boolean
    '
    '            PROCEDURY KRESLENIA KRUZNICE
    '
    Public KRESLENIE_KRUZNICE_DEFINOVANY_RADIUS As Boolean
    Public KRESLENIE_KRUZNICE_ROVNOST As Boolean
    ''' <summary>
    ''' Not allocated in this part; KONTROLNY_SUCET_K_K reads its indexes 0 to 3.
    ''' </summary>
    Public KRESLENIE_KRUZNICE_KONTROLNY_SUCET() As Integer
    Public KRESLENIE_KRUZNICE_KRESLENIE_OK As Boolean

    Public SELEKTOVANIE_PRVKOV As Boolean


    '  Bitmapy ovládacích ikoniek a ikony
    Public IKONA_DRAW_LINE_XN As Bitmap
    Public IKONA_DRAW_LINE_XN_OZNAC As Bitmap
    Public IKONA_DRAW_TEXT_OFF As Bitmap
    Public IKONA_DRAW_TEXT_ON As Bitmap
    Public IKONA_DRAW_CIRCLE As Bitmap
    Public IKONA_DRAW_CIRCLE_OZNAC As Bitmap
    Public IKONA_DRAW_POINT As Bitmap
    Public IKONA_DRAW_POINT_NX As Bitmap

    ''' <summary>
    ''' Shared snap test for the segment and circle routines. The offset from point B to the mouse
    ''' is stored in X and Y. Its angle comes from uhol_vektora_v_rovine360 measured from the
    ''' origin, and its length from F_ABS.
    ''' </summary>
    Public Function L_BOD_A_MYS_POS(B_X As Double, B_Y As Double, MYS_X As Double, MYS_Y As Double) As VZDIALENOST_BODOV_B_A_MYS
        Dim L, L_CON, X, Y As Double
        Dim S As New VZDIALENOST_BODOV_B_A_MYS
        X = MYS_X - B_X
        Y = MYS_Y - B_Y
        L = Math.Sqrt(X ^ 2 + Y ^ 2)
        S.X = X
        S.Y = Y
        S.L = F_ABS(S.X, S.Y)
        S.UHOL = uhol_vektora_v_rovine360(0, 0, S.X, S.Y)
        L_CON = S.L
        ' The threshold of 10 is applied after multiplying by the current view's Mierka, not in
        ' drawing units. For a distance of 2 and a Mierka of 4, L_CON is 8, so JUMPER is True; a
        ' Mierka of 6 gives 12, and JUMPER is False.
        S.L_CON = L_CON * POHLAD(INDEX_POHLADU).Mierka
        If S.L_CON <= 10 Then
            S.JUMPER = True
        Else
            S.JUMPER = False
        End If
        Return S
    End Function

    ''' <summary>
    ''' Gathers what the hover logic needs for arc C: the centre, start, end and mid-angle points
    ''' from the PARAMETER_C_* helpers, and the point on the circle at the mouse angle. It also
    ''' returns a red helper segment from the centre to the mouse, a snap flag for each point, and
    ''' whether the mouse angle falls inside the arc.
    ''' </summary>
    Public Function L_KRUZNICA_A_MYS_POS(C As KRUH, MYS_X As Double, MYS_Y As Double) As VZDIALENOST_KRUZNIC_KRUZNICA_A_MYS
        Dim END_POINT, START_POINT, CENTER_ANGLE_POINT, CENTER_POINT, POINT_IN_A_CYRCLE As B
        Dim RETAZEC_VZTAHU_START_A_END_UHLU As String
        Dim ROZSTUP_ANGLE_CYRCLE, START_ANGLE_CYRCLE, UHOL_MYS As Double
        Dim S As New VZDIALENOST_KRUZNIC_KRUZNICA_A_MYS
        Dim JUMPER As VZDIALENOST_BODOV_B_A_MYS
        ' The snap tests in this function measure against SKUTOCNY_YX_Z_PANELU, while the helper
        ' segment and UHOL_MYS use the MYS_X and MYS_Y arguments.
        JUMPER = L_BOD_A_MYS_POS(C.X, C.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
        If JUMPER.JUMPER = True Then
            S.CENTER_POINT_ZACHYTENY = True
        Else
            S.CENTER_POINT_ZACHYTENY = False
        End If
        ' === PARAMETER ZAMERANIA STATUSU : S.
        Dim U As New USECKA
        CENTER_POINT.X = C.X
        CENTER_POINT.Y = C.Y
        CENTER_POINT.X_Posun = 0.0
        CENTER_POINT.Y_Posun = 0.0
        CENTER_POINT.Popis = "Cyrcle Center Point"
        CENTER_POINT.Uhol = 0.0
        CENTER_POINT.FARBA = Color.Black
        CENTER_POINT.Mierka = 1.0
        S.CENTER_POINT = CENTER_POINT
        U.X1 = C.X
        U.Y1 = C.Y
        U.X2 = MYS_X
        U.Y2 = MYS_Y
        U.Nazov = "USECKA_PRE_UHOL"
        U.FARBA = Color.Red
        U.Hrubka_Ciary = 1
        U.Typ_Ciary = Drawing2D.DashStyle.Solid
        S.USECKA_MYS = U
        UHOL_MYS = uhol_vektora_v_rovine360(C.X, C.Y, MYS_X, MYS_Y)
        S.UHOL_MYS = UHOL_MYS
        START_POINT.X = PARAMETER_C_START_P(C).X
        START_POINT.Y = PARAMETER_C_START_P(C).Y
        START_POINT.X_Posun = 0.0
        START_POINT.Y_Posun = 0.0
        START_POINT.FARBA = Color.Black
        START_POINT.Uhol = 0.0
        START_POINT.Popis = "X"
        S.START_POINT = START_POINT
        END_POINT.X = PARAMETER_C_END_P(C).X
        END_POINT.Y = PARAMETER_C_END_P(C).Y
        END_POINT.X_Posun = 0.0
        END_POINT.Y_Posun = 0.0
        END_POINT.FARBA = Color.Black
        END_POINT.Uhol = 0.0
        END_POINT.Popis = "X"
        S.END_POINT = END_POINT
        CENTER_ANGLE_POINT = PARAMETER_C_CENTER_P(C)
        S.CENTER_ANGLE_POINT = CENTER_ANGLE_POINT
        JUMPER = L_BOD_A_MYS_POS(START_POINT.X, START_POINT.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
        If JUMPER.JUMPER = True Then
            S.START_POINT_ZCHYTENY = True
        Else
            S.START_POINT_ZCHYTENY = False
        End If
        JUMPER = L_BOD_A_MYS_POS(END_POINT.X, END_POINT.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
        If JUMPER.JUMPER = True Then
            S.END_POINT_ZCHYTENY = True
        Else
            S.END_POINT_ZCHYTENY = False
        End If
        JUMPER = L_BOD_A_MYS_POS(CENTER_ANGLE_POINT.X, CENTER_ANGLE_POINT.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
        If JUMPER.JUMPER = True Then
            S.CENTER_ANGLE_ZACHYTENY = True
        Else
            S.CENTER_ANGLE_ZACHYTENY = False
        End If
        ' Puts a point on the circle in the mouse's direction: COS_ALFA_ZMENENY and
        ' SIN_ALFA_ZMENENY, given UHOL_MYS and the radius, supply the offset from the centre.
        POINT_IN_A_CYRCLE.X = C.X + COS_ALFA_ZMENENY(UHOL_MYS, C.Polomer)
        POINT_IN_A_CYRCLE.Y = C.Y + SIN_ALFA_ZMENENY(UHOL_MYS, C.Polomer)
        POINT_IN_A_CYRCLE.X_Posun = 0.0
        POINT_IN_A_CYRCLE.Y_Posun = 0.0
        POINT_IN_A_CYRCLE.FARBA = Color.Yellow
        POINT_IN_A_CYRCLE.Uhol = 0.0
        POINT_IN_A_CYRCLE.Popis = "X"
        S.POINT_IN_A_CYRCLE = POINT_IN_A_CYRCLE
        JUMPER = L_BOD_A_MYS_POS(POINT_IN_A_CYRCLE.X, POINT_IN_A_CYRCLE.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
        If JUMPER.JUMPER = True Then
            S.POINT_IN_A_CYRCLE_ZACHYTENY = True
        Else
            S.POINT_IN_A_CYRCLE_ZACHYTENY = False
        End If
        START_ANGLE_CYRCLE = C.START_UHOL
        S.START_ANGLE_CYRCLE = START_ANGLE_CYRCLE
        ROZSTUP_ANGLE_CYRCLE = C.rozstupovy_uhol
        S.ROZSTUP_ANGLE_CYRCLE = ROZSTUP_ANGLE_CYRCLE
        ' The three branches below cover START_UHOL being smaller than, greater than and equal to
        ' the sweep. Each compares 360 minus the mouse angle with the arc limits and stores the
        ' compared values as text in RETAZEC_VZTAHU_START_A_END_UHLU.
        RETAZEC_VZTAHU_START_A_END_UHLU = ""
        ' Variant B: the point is outside only when 360 minus the mouse angle lies strictly
        ' between START_UHOL and 360 + START_UHOL - sweep. With start 30 and sweep 90, that range
        ' is 30 to 300. A mouse angle of 20 gives 340 and counts as inside; an angle of 100 gives
        ' 260 and counts as outside.
        If C.START_UHOL < C.rozstupovy_uhol Then
            If 360 - S.UHOL_MYS > C.START_UHOL And 360 - S.UHOL_MYS < 360 + C.START_UHOL - C.rozstupovy_uhol Then
                S.POINT_IS_IN_A_CYCRLE = False
            Else
                S.POINT_IS_IN_A_CYCRLE = True
            End If
            RETAZEC_VZTAHU_START_A_END_UHLU = (720 - (S.UHOL_MYS - 360) * -1) & "OR" & (360 + C.START_UHOL - C.rozstupovy_uhol) & "<" & (360 - S.UHOL_MYS) & "VARIANTA_B"
        End If
        ' Variant A: the point is inside when 360 minus the mouse angle lies strictly between
        ' START_UHOL - sweep and START_UHOL. Start 90 and sweep 60 accept mouse angles strictly
        ' between 270 and 330.
        If C.START_UHOL > C.rozstupovy_uhol Then
            If 360 - S.UHOL_MYS < C.START_UHOL And 360 - S.UHOL_MYS > C.START_UHOL - C.rozstupovy_uhol Then
                S.POINT_IS_IN_A_CYCRLE = True
            Else
                S.POINT_IS_IN_A_CYCRLE = False
            End If
            RETAZEC_VZTAHU_START_A_END_UHLU = (360 - S.UHOL_MYS) & "<" & C.START_UHOL & "AND" & (360 - S.UHOL_MYS) & ">" & (C.START_UHOL - C.rozstupovy_uhol) & "VARIANTA_A"
        End If
        ' Variant C: with start equal to sweep, the lower limit is 0, so inside means 360 minus
        ' the mouse angle lies strictly between 0 and START_UHOL.
        If C.START_UHOL = C.rozstupovy_uhol Then
            If 360 - S.UHOL_MYS < C.START_UHOL And 360 - S.UHOL_MYS > C.START_UHOL - C.rozstupovy_uhol Then
                S.POINT_IS_IN_A_CYCRLE = True
            Else
                S.POINT_IS_IN_A_CYCRLE = False
            End If
            RETAZEC_VZTAHU_START_A_END_UHLU = (360 - S.UHOL_MYS) & "<" & C.START_UHOL & "AND" & (360 - S.UHOL_MYS) & ">" & (C.START_UHOL - C.rozstupovy_uhol) & "VARIANTA_C"
        End If
        S.RETAZEC_VZTAHU_START_A_END_UHLU = RETAZEC_VZTAHU_START_A_END_UHLU
        Return S
    End Function
    ''' <summary>
    ''' Empty and without a Handles clause, like Form1_FormClosed, so it runs only if attached with
    ''' AddHandler.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs)
    End Sub

    Private Sub Panel1_Move(sender As Object, e As EventArgs) Handles Panel1.Move
    End Sub

    ''' <summary>
    ''' Keeps S_KOMPAS 150 pixels in from the right and bottom edges of Panel1 whenever the panel is
    ''' resized.
    ''' </summary>
    Private Sub Panel1_SizeChanged(sender As Object, e As EventArgs) Handles Panel1.SizeChanged
        S_KOMPAS.X = Panel1.Size.Width - 150
        S_KOMPAS.Y = Panel1.Size.Height - 150
    End Sub

    ''' <summary>
    ''' Same toggle pattern as point drawing: a click while selection is on only cancels everything.
    ''' Otherwise the other tools are cancelled before selection starts.
    ''' </summary>
    Private Sub Panel_cursor_select_Click(sender As Object, e As EventArgs) Handles Panel_cursor_select.Click
        If SELEKTOVANIE_PRVKOV = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_SELEKTOVANIE_PRVKOV()
        End If
    End Sub
    ''' <summary>
    ''' Hit-tests the mouse against segment L. Besides snapping to the start, end and midpoint, it
    ''' takes points on L's line that are level with the mouse horizontally and vertically, found
    ''' through axis-parallel helper segments, and reports whether the mouse is close to one. The
    ''' helpers, angles, quadrants and distances are all returned to the caller.
    ''' </summary>
    Public Function L_USECKA_A_MYS_POS(L As USECKA, MYS_X As Double, MYS_Y As Double) As VZDIALENOST_USECIEK_USECKA_A_MYS
        Dim USECKA_X, USECKA2_X, USECKA_Y, USECKA2_Y As USECKA
        Dim UHOL_VEKTORA, UHOL_PRIRADEA_X_P, UHOL_PRIRADEA_Y_P, VZDIAL_L As Double
        Dim KVADRANT, KVADRANT_PRIRADEA_X_P, KVADRANT_PRIRADEA_Y_P As Integer
        Dim BOD_NA_PRIAMKE_ZACHYTENY As B
        Dim S As New VZDIALENOST_USECIEK_USECKA_A_MYS
        Dim STREDOVY_BOD_USECKY As B
        Dim JUMPER As VZDIALENOST_BODOV_B_A_MYS
        UHOL_VEKTORA = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
        ' USECKA_X runs vertically from L's start to the mouse's height, and USECKA_Y runs
        ' horizontally from L's start to the mouse's X. USECKA2_X then runs horizontally from (X1,
        ' MYS_Y) to the mouse, and USECKA2_Y runs vertically from (MYS_X, Y1) to the mouse.
        USECKA_X.X1 = L.X1
        USECKA_X.Y1 = L.Y1
        USECKA_X.X2 = L.X1
        USECKA_X.Y2 = MYS_Y
        USECKA_X.Nazov = "VZDIALENOST_X"
        USECKA_X.Typ_Ciary = Drawing2D.DashStyle.Dot
        USECKA_X.Hrubka_Ciary = 1
        USECKA_X.FARBA = Color.Black
        USECKA_Y.X1 = L.X1
        USECKA_Y.Y1 = L.Y1
        USECKA_Y.X2 = MYS_X
        USECKA_Y.Y2 = L.Y1
        USECKA_Y.Nazov = "VZDIALENOST_Y"
        USECKA_Y.Typ_Ciary = Drawing2D.DashStyle.Dot
        USECKA_Y.Hrubka_Ciary = 1
        USECKA_Y.FARBA = Color.Black
        USECKA2_X.X1 = USECKA_X.X2
        USECKA2_X.Y1 = USECKA_X.Y2
        USECKA2_X.X2 = MYS_X
        USECKA2_X.Y2 = MYS_Y
        USECKA2_X.Nazov = "VZDIALENOST_X"
        USECKA2_X.Typ_Ciary = Drawing2D.DashStyle.Dot
        USECKA2_X.Hrubka_Ciary = 1
        USECKA2_X.FARBA = Color.Black
        USECKA2_Y.X1 = USECKA_Y.X2
        USECKA2_Y.Y1 = USECKA_Y.Y2
        USECKA2_Y.X2 = MYS_X
        USECKA2_Y.Y2 = MYS_Y
        USECKA2_Y.Nazov = "VZDIALENOST_Y"
        USECKA2_Y.Typ_Ciary = Drawing2D.DashStyle.Dot
        USECKA2_Y.Hrubka_Ciary = 1
        USECKA2_Y.FARBA = Color.Black
        S.UHOL = UHOL_VEKTORA
        S.USECKA_X = USECKA_X
        S.USECKA2_X = USECKA2_X
        S.USECKA_Y = USECKA_Y
        S.USECKA2_Y = USECKA2_Y
        ' Each projection is the point priesecnik returns for L and one of the two mouse helpers.
        S.PRIESECNIK_X = priesecnik(L, USECKA2_X)
        S.PRIESECNIK_Y = priesecnik(L, USECKA2_Y)
        Dim ROVNOBEZNOST_MY_MX As Boolean
        ' When a helper is parallel to L within 0.001, the projection is set directly. A vertical
        ' L gets (L.X1, MYS_Y) for PRIESECNIK_Y, and a horizontal L gets (MYS_X, L.Y1) for
        ' PRIESECNIK_X.
        ROVNOBEZNOST_MY_MX = ROVNOBEZNOST(L, USECKA2_Y, 0.001)
        If ROVNOBEZNOST_MY_MX = True Then
            S.PRIESECNIK_Y.X = L.X1
            S.PRIESECNIK_Y.Y = USECKA2_Y.Y2
        End If
        ROVNOBEZNOST_MY_MX = ROVNOBEZNOST(L, USECKA2_X, 0.001)
        If ROVNOBEZNOST_MY_MX = True Then
            S.PRIESECNIK_X.X = USECKA2_X.X2
            S.PRIESECNIK_X.Y = L.Y1
        End If
        ' zistenie začienajuceho kvadrantu a uhlu muidxu   
        If S.UHOL >= 0 And S.UHOL < 90 Then KVADRANT = 1
        If S.UHOL >= 90 And S.UHOL < 180 Then KVADRANT = 2
        If S.UHOL >= 180 And S.UHOL < 270 Then KVADRANT = 3
        If S.UHOL >= 270 And S.UHOL <= 360 Then KVADRANT = 4
        ' Quadrants split 0 to 360 degrees in 90-degree steps, with 360 itself in quadrant 4. An
        ' angle outside that range leaves the quadrant at 0, which matches no direction in the
        ' tests below.
        S.KVADRANT = KVADRANT
        '  zistenie kvadrantú a uhlú P_X
        UHOL_PRIRADEA_X_P = uhol_vektora_v_rovine360(L.X1, L.Y1, S.PRIESECNIK_X.X, S.PRIESECNIK_X.Y)
        S.UHOL_PX = UHOL_PRIRADEA_X_P
        If UHOL_PRIRADEA_X_P >= 0 And UHOL_PRIRADEA_X_P < 90 Then KVADRANT_PRIRADEA_X_P = 1
        If UHOL_PRIRADEA_X_P >= 90 And UHOL_PRIRADEA_X_P < 180 Then KVADRANT_PRIRADEA_X_P = 2
        If UHOL_PRIRADEA_X_P >= 180 And UHOL_PRIRADEA_X_P < 270 Then KVADRANT_PRIRADEA_X_P = 3
        If UHOL_PRIRADEA_X_P >= 270 And UHOL_PRIRADEA_X_P <= 360 Then KVADRANT_PRIRADEA_X_P = 4
        S.KVADRANT_PRES_X = KVADRANT_PRIRADEA_X_P
        ' zistenie kvadrantú a uhlú P_Y
        UHOL_PRIRADEA_Y_P = uhol_vektora_v_rovine360(L.X1, L.Y1, S.PRIESECNIK_Y.X, S.PRIESECNIK_Y.Y)
        S.UHOL_PY = UHOL_PRIRADEA_Y_P
        If UHOL_PRIRADEA_Y_P >= 0 And UHOL_PRIRADEA_Y_P < 90 Then KVADRANT_PRIRADEA_Y_P = 1
        If UHOL_PRIRADEA_Y_P >= 90 And UHOL_PRIRADEA_Y_P < 180 Then KVADRANT_PRIRADEA_Y_P = 2
        If UHOL_PRIRADEA_Y_P >= 180 And UHOL_PRIRADEA_Y_P < 270 Then KVADRANT_PRIRADEA_Y_P = 3
        If UHOL_PRIRADEA_Y_P >= 270 And UHOL_PRIRADEA_Y_P <= 360 Then KVADRANT_PRIRADEA_Y_P = 4
        S.KVADRANT_PRES_Y = KVADRANT_PRIRADEA_Y_P
        ' Preverit infinity & isnan body:
        Dim P1_PRESAHUJE_X, P2_PRESAHUJE_Y As Boolean
        ' P1_PRESAHUJE_X, and through it P1_IS_INFINITY_OR_NaN, is True only when both coordinates
        ' of the X projection are finite. It is False when either coordinate is NaN or infinite;
        ' the Y projection is handled the same way.
        If Double.IsNaN(S.PRIESECNIK_X.X) = True Or
        Double.IsNaN(S.PRIESECNIK_X.Y) = True Or
        Double.IsInfinity(S.PRIESECNIK_X.X) = True Or
           Double.IsInfinity(S.PRIESECNIK_X.Y) = True Then
            P1_PRESAHUJE_X = False
        Else
            P1_PRESAHUJE_X = True
        End If
        If Double.IsNaN(S.PRIESECNIK_Y.X) = True Or
        Double.IsNaN(S.PRIESECNIK_Y.Y) = True Or
        Double.IsInfinity(S.PRIESECNIK_Y.X) = True Or
           Double.IsInfinity(S.PRIESECNIK_Y.Y) = True Then
            P2_PRESAHUJE_Y = False
        Else
            P2_PRESAHUJE_Y = True
        End If
        S.P1_IS_INFINITY_OR_NaN = P1_PRESAHUJE_X
        S.P2_IS_INFINITY_OR_NaN = P2_PRESAHUJE_Y
        Dim VZDIALENOST_X, VZDIALENOST_Y As Double
        ' These distances from L's start are compared with L's length below, so a projection past
        ' the far end is not snapped.
        VZDIALENOST_X = DLZKA_USECKY(L.X1, L.Y1, S.PRIESECNIK_X.X, S.PRIESECNIK_X.Y)
        VZDIALENOST_Y = DLZKA_USECKY(L.X1, L.Y1, S.PRIESECNIK_Y.X, S.PRIESECNIK_Y.Y)
        S.VZDIALENOST_L_OD_MYS_X = VZDIALENOST_X
        S.VZDIALENOST_L_OD_MYS_Y = VZDIALENOST_Y
        VZDIAL_L = DLZKA_USECKY(L.X1, L.Y1, L.X2, L.Y2)
        S.VZDIALENOST_L = VZDIAL_L
        ' a) zachytenie a vyznačenie bodu
        STREDOVY_BOD_USECKY.X = STREDOVY_BOD(L).X
        STREDOVY_BOD_USECKY.Y = STREDOVY_BOD(L).Y
        STREDOVY_BOD_USECKY.X_Posun = 0.0
        STREDOVY_BOD_USECKY.Y_Posun = 0.0
        STREDOVY_BOD_USECKY.Uhol = 0.0
        STREDOVY_BOD_USECKY.Popis = "Line Center Point"
        STREDOVY_BOD_USECKY.Mierka = 1.0

        S.STREDOVY_BOD_USECKY = STREDOVY_BOD_USECKY
        ' Snap priority is start point, then end point, then midpoint, then the projections; each
        ' later test runs only when the earlier ones missed. ZACHYTENE together with the three
        ' specific flags tells the caller which one hit.
        JUMPER = L_BOD_A_MYS_POS(L.X1, L.Y1, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
        If JUMPER.JUMPER = True Then
            S.ZACHYTENE = True
            S.ZACHYTENE_LX1Y1 = True
            S.ZACHYTENE_LX2Y2 = False
            S.ZACHYTENE_L_CP = False
        Else
            S.ZACHYTENE = False
            S.ZACHYTENE_LX1Y1 = False
            S.ZACHYTENE_LX2Y2 = False
            S.ZACHYTENE_L_CP = False
            JUMPER = L_BOD_A_MYS_POS(L.X2, L.Y2, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
            If JUMPER.JUMPER = True Then
                S.ZACHYTENE = True
                S.ZACHYTENE_LX1Y1 = False
                S.ZACHYTENE_LX2Y2 = True
                S.ZACHYTENE_L_CP = False
            Else
                S.ZACHYTENE = False
                S.ZACHYTENE_LX1Y1 = False
                S.ZACHYTENE_LX2Y2 = False
                S.ZACHYTENE_L_CP = False
                JUMPER = L_BOD_A_MYS_POS(STREDOVY_BOD(L).X, STREDOVY_BOD(L).Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
                If JUMPER.JUMPER = True Then
                    S.ZACHYTENE = True
                    S.ZACHYTENE_LX1Y1 = False
                    S.ZACHYTENE_LX2Y2 = False
                    S.ZACHYTENE_L_CP = True
                Else
                    S.ZACHYTENE = False
                    S.ZACHYTENE_LX1Y1 = False
                    S.ZACHYTENE_LX2Y2 = False
                    S.ZACHYTENE_L_CP = False
                    ' ------ Bod P1 & P2 nie sú INFINITY_OR_NaN =     Č !=0
                    ' Zaujíma nás či:
                    ' 1. VZDIALENOST_L_OD_MYS_X < ako VZDIALENOST_L
                    ' 2. KVADRANT = KVADRANT_PRIRADEA_X_P
                    ' Ak teda 1. & 2. = TRUE :
                    ' urobíme test na infinity_or_Na
                    If P1_PRESAHUJE_X = True And P2_PRESAHUJE_Y = True Then

                        ' A projection counts only when it is closer to L's start than L's length
                        ' and lies in the same quadrant as L's direction. The distance rejects
                        ' points past the end, and the quadrant rejects points on the extension
                        ' behind the start.
                        If VZDIALENOST_X < VZDIAL_L And KVADRANT = KVADRANT_PRIRADEA_X_P Then
                            JUMPER = L_BOD_A_MYS_POS(S.PRIESECNIK_X.X, S.PRIESECNIK_X.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
                            If JUMPER.JUMPER = True Then
                                ' A projection hit sets ZACHYTENE alone, with the start, end and
                                ' midpoint flags False; that combination is how the caller tells
                                ' it apart.
                                S.ZACHYTENE = True
                                S.ZACHYTENE_LX1Y1 = False
                                S.ZACHYTENE_LX2Y2 = False
                                S.ZACHYTENE_L_CP = False
                                ' Jumping to KONIEC stops the Y test from overwriting a successful
                                ' X snap.
                                GoTo KONIEC
                            Else
                                S.ZACHYTENE = False
                                S.ZACHYTENE_LX1Y1 = False
                                S.ZACHYTENE_LX2Y2 = False
                                S.ZACHYTENE_L_CP = False
                            End If
                        Else
                            S.ZACHYTENE = False
                            S.ZACHYTENE_LX1Y1 = False
                            S.ZACHYTENE_LX2Y2 = False
                            S.ZACHYTENE_L_CP = False
                        End If

                        If VZDIALENOST_Y < VZDIAL_L And KVADRANT = KVADRANT_PRIRADEA_Y_P Then
                            JUMPER = L_BOD_A_MYS_POS(S.PRIESECNIK_Y.X, S.PRIESECNIK_Y.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
                            If JUMPER.JUMPER = True Then
                                S.ZACHYTENE = True
                                S.ZACHYTENE_LX1Y1 = False
                                S.ZACHYTENE_LX2Y2 = False
                                S.ZACHYTENE_L_CP = False
                            Else
                                S.ZACHYTENE = False
                                S.ZACHYTENE_LX1Y1 = False
                                S.ZACHYTENE_LX2Y2 = False
                                S.ZACHYTENE_L_CP = False
                            End If
                        Else
                            S.ZACHYTENE = False
                            S.ZACHYTENE_LX1Y1 = False
                            S.ZACHYTENE_LX2Y2 = False
                            S.ZACHYTENE_L_CP = False
                        End If
                    End If
                    ' Only the X projection is finite here, so only it is tested.
                    If P1_PRESAHUJE_X = True And P2_PRESAHUJE_Y = False Then
                        If VZDIALENOST_X < VZDIAL_L And KVADRANT = KVADRANT_PRIRADEA_X_P Then
                            JUMPER = L_BOD_A_MYS_POS(S.PRIESECNIK_X.X, S.PRIESECNIK_X.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
                            If JUMPER.JUMPER = True Then
                                S.ZACHYTENE = True
                                S.ZACHYTENE_LX1Y1 = False
                                S.ZACHYTENE_LX2Y2 = False
                                S.ZACHYTENE_L_CP = False
                                GoTo KONIEC
                            Else
                                S.ZACHYTENE = False
                                S.ZACHYTENE_LX1Y1 = False
                                S.ZACHYTENE_LX2Y2 = False
                                S.ZACHYTENE_L_CP = False
                            End If
                        Else
                            S.ZACHYTENE = False
                            S.ZACHYTENE_LX1Y1 = False
                            S.ZACHYTENE_LX2Y2 = False
                            S.ZACHYTENE_L_CP = False
                        End If
                    End If
                    ' Only the Y projection is finite here, so only it is tested.
                    If P1_PRESAHUJE_X = False And P2_PRESAHUJE_Y = True Then
                        If VZDIALENOST_Y < VZDIAL_L And KVADRANT = KVADRANT_PRIRADEA_Y_P Then
                            JUMPER = L_BOD_A_MYS_POS(S.PRIESECNIK_Y.X, S.PRIESECNIK_Y.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y)
                            If JUMPER.JUMPER = True Then
                                S.ZACHYTENE = True
                                S.ZACHYTENE_LX1Y1 = False
                                S.ZACHYTENE_LX2Y2 = False
                                S.ZACHYTENE_L_CP = False
                            Else
                                S.ZACHYTENE = False
                                S.ZACHYTENE_LX1Y1 = False
                                S.ZACHYTENE_LX2Y2 = False
                                S.ZACHYTENE_L_CP = False
                            End If
                        Else
                            S.ZACHYTENE = False
                            S.ZACHYTENE_LX1Y1 = False
                            S.ZACHYTENE_LX2Y2 = False
                            S.ZACHYTENE_L_CP = False
                        End If
                    End If
                End If
            End If
        End If
' BOD_NA_PRIAMKE_ZACHYTENY is filled whether or not anything snapped; the choice below replaces
' this first assignment.
KONIEC:
        BOD_NA_PRIAMKE_ZACHYTENY.Popis = "ZACH_BOD"
        BOD_NA_PRIAMKE_ZACHYTENY.X = S.PRIESECNIK_X.X
        BOD_NA_PRIAMKE_ZACHYTENY.Y = S.PRIESECNIK_X.Y
        BOD_NA_PRIAMKE_ZACHYTENY.X_Posun = 0.0
        BOD_NA_PRIAMKE_ZACHYTENY.Y_Posun = 0.0
        BOD_NA_PRIAMKE_ZACHYTENY.Mierka = 1.0
        BOD_NA_PRIAMKE_ZACHYTENY.Uhol = 0.0
        BOD_NA_PRIAMKE_ZACHYTENY.FARBA = Color.Red
        S.BOD_NA_PRIAMKE_ZACHYTENY = BOD_NA_PRIAMKE_ZACHYTENY
        ' ak sa myš v tomto prípade nenachádza na priamke úsečky ZISKAJ USECKU z bodu B ktorý sa nachádza na priamke ktorá je teraz U1 ak sa nachádza na tejto priamke:
        If DLZKA_USECKY(S.USECKA2_X.X1, S.USECKA2_X.Y1, S.USECKA2_X.X2, S.USECKA2_X.Y2) < DLZKA_USECKY(S.USECKA2_Y.X1, S.USECKA2_Y.Y1, S.USECKA2_Y.X2, S.USECKA2_Y.Y2) Then
            BOD_NA_PRIAMKE_ZACHYTENY.Popis = "ZACH_BOD"
            BOD_NA_PRIAMKE_ZACHYTENY.X = S.PRIESECNIK_X.X
            BOD_NA_PRIAMKE_ZACHYTENY.Y = S.PRIESECNIK_X.Y
            BOD_NA_PRIAMKE_ZACHYTENY.X_Posun = 0.0
            BOD_NA_PRIAMKE_ZACHYTENY.Y_Posun = 0.0
            BOD_NA_PRIAMKE_ZACHYTENY.Mierka = 1.0
            BOD_NA_PRIAMKE_ZACHYTENY.Uhol = 0.0
            BOD_NA_PRIAMKE_ZACHYTENY.FARBA = Color.Red
            S.BOD_NA_PRIAMKE_ZACHYTENY = BOD_NA_PRIAMKE_ZACHYTENY
        Else
            BOD_NA_PRIAMKE_ZACHYTENY.Popis = "ZACH_BOD"
            BOD_NA_PRIAMKE_ZACHYTENY.X = S.PRIESECNIK_Y.X
            BOD_NA_PRIAMKE_ZACHYTENY.Y = S.PRIESECNIK_Y.Y
            BOD_NA_PRIAMKE_ZACHYTENY.X_Posun = 0.0
            BOD_NA_PRIAMKE_ZACHYTENY.Y_Posun = 0.0
            BOD_NA_PRIAMKE_ZACHYTENY.Mierka = 1.0
            BOD_NA_PRIAMKE_ZACHYTENY.Uhol = 0.0
            BOD_NA_PRIAMKE_ZACHYTENY.FARBA = Color.Red
            S.BOD_NA_PRIAMKE_ZACHYTENY = BOD_NA_PRIAMKE_ZACHYTENY
        End If
        Return S
    End Function

    ''' <summary>
    ''' Returns a copy of arc K_VSTUPNA with a positive sweep. A negative sweep is flipped in sign
    ''' and the start angle is moved forward by its size, wrapping past 360 where the branches check
    ''' for it. Position, radius, name and line style are copied unchanged.
    ''' </summary>
    Public Function LEGITIMIZACIA_OBLUKU(K_VSTUPNA As KRUH) As KRUH
        ' PARAMETER KRUHU START UHOL
        Dim Z As New KRUH
        Dim START, ROZSTUP, RO, ST As Double
        ST = K_VSTUPNA.START_UHOL
        RO = K_VSTUPNA.rozstupovy_uhol
        ' Start 0: a sweep of -90 becomes start 90 and sweep 90, and a positive sweep is kept as
        ' given.
        If ST = 0 Then
            If RO < 0 Then
                START = RO * -1
                ROZSTUP = RO * -1
                VERIFIKACIA_KRUZNICE_STATUS = "START = 0  :  ROZSTUP < 0"
                GoTo D
            End If
            If RO > 0 Then
                START = ST
                ROZSTUP = RO
                VERIFIKACIA_KRUZNICE_STATUS = "START = 0  :  ROZSTUP > 0"
                GoTo D
            End If
        Else
        End If

        ' Negative start: with start -30 and sweep -60, the start becomes 360 - 30 + 60 = 390,
        ' which wraps once to 30, with sweep 60. With a positive sweep, the start becomes 360 +
        ' ST, so -30 gives 330.
        If ST < 0 Then
            If RO < 0 Then
                START = 360 + ST + (RO * -1)
                ROZSTUP = RO * -1
                If START >= 360 Then
                    START = START - 360
                    VERIFIKACIA_KRUZNICE_STATUS = "START < 0  :  ROZSTUP < 0 , MODIFIKACIA1"
                End If
                VERIFIKACIA_KRUZNICE_STATUS = "START < 0  :  ROZSTUP < 0"
                GoTo D
            End If
            If RO > 0 Then
                START = 360 + ST - RO + RO
                ROZSTUP = RO
                VERIFIKACIA_KRUZNICE_STATUS = "START < 0  :  ROZSTUP > 0"
                GoTo D
            End If
        Else
        End If

        ' Positive start with a negative sweep: start 300 and sweep -90 give 390, which wraps to
        ' 30, and exactly 360 becomes 0. A positive sweep keeps both angles.
        If ST > 0 Then
            If RO < 0 Then
                START = (RO * -1) + ST
                ROZSTUP = RO * -1
                If START = 360 Then
                    START = 0
                End If
                If START > 360 Then
                    START = START - 360
                End If
                VERIFIKACIA_KRUZNICE_STATUS = "START > 0  :  ROZSTUP < 0"
                GoTo D
            ElseIf RO > 0 Then
                START = ST
                ROZSTUP = RO
                If ROZSTUP > 360 Then
                    MsgBox("TU TO TREBA UPRAVIŤ")
                End If
                VERIFIKACIA_KRUZNICE_STATUS = "START > 0  :  ROZSTUP > 0"
                GoTo D
            Else
            End If
        Else
        End If
' A zero sweep matches no branch, so START and ROZSTUP keep their default of 0, and the returned
' arc has start 0 and sweep 0.
D:
        Z.X = K_VSTUPNA.X
        Z.Y = K_VSTUPNA.Y
        Z.Polomer = K_VSTUPNA.Polomer
        Z.START_UHOL = START
        Z.rozstupovy_uhol = ROZSTUP
        Z.nazov = K_VSTUPNA.nazov
        Z.farba_ciary = K_VSTUPNA.farba_ciary
        Z.typ_ciary = K_VSTUPNA.typ_ciary
        Z.hrubka_ciary = K_VSTUPNA.hrubka_ciary
        Return Z
    End Function

End Class
