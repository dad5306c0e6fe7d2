' Handles the view buttons, builds and checks arcs defined by a start point and a centre, and runs
' the state of the dialog for that arc tool. It also gathers the snap candidates for a click into
' one labelled point list, adds named profiles, and checks that an open profile forms a connected
' chain. The FORMULAR_C_START_BODOM_A_STREDOM fields are the shared state of the arc tool: the
' menu item sets them before it shows the dialog, and
' ZRUS_INSTRUKCIU_KRUZNICA_START_BODOM_A_STREDOM clears them. DETEKUJ_KLIKOM reads the DETEKOVANE
' and PRIESECNIKI arrays by Length, so each must be an array, possibly empty, and never Nothing.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Math

Imports System.Security.Cryptography

Partial Public Class Form1
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Each entry's ZACHYTENY_BOD_INDEX is an index into BOD, and DETEKUJ_KLIKOM copies that point
  ''' into its result as "POINT".
  ''' </summary>
  Public DETEKOVANE_BODY_DETEKCIA() As ZACHYTENY_BOD
    Public DETEKOVANE_BODY_KOT_DETEKCIA() As ZACHYTENY_BOD
  ''' <summary>
  ''' Each entry indexes PRIAMKA, and three flags pick which of its start, end and middle points are
  ''' candidates, so one line can add up to three points.
  ''' </summary>
  Public DETEKOVANE_USECKY_DETEKCIA() As ZACHYTENA_USECKA
  ''' <summary>
  ''' Each entry indexes KRUZNICA, and four flags pick start, end, circle centre and arc middle, so
  ''' one arc can add up to four points.
  ''' </summary>
  Public DETEKOVANE_KRUZNICE_DETEKCIA() As ZACHYTENY_OBLUK
  ''' <summary>
  ''' The three intersection arrays are copied point for point, labelled INTERSECTION-LL,
  ''' INTERSECTION-CC and INTERSECTION-CL in that order.
  ''' </summary>
  Public PRIESECNIKI_DETEKOVANE() As B
  Public PRIESECNIKI_DETEKOVANE_KRUZNICE() As B
  Public PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY() As B
  ''' <summary>
  ''' The indexes here point into KRESLENIE_USECKY_NX_POLE, not PRIAMKA, and their points get no ID
  ''' from a line.
  ''' </summary>
  Public DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX() As ZACHYTENA_USECKA
  ''' <summary>
  ''' The candidate point taken from each entry is the POCIATOK of NULOVY_BOD at
  ''' ZACHYTENY_NULOVY_BOD_INDEX.
  ''' </summary>
  Public DETEKOVANE_NULOVE_BODY_DETEKCIA() As ZACHYTENY_NULOVY_BOD

  ''' <summary>
  ''' True from the menu click until the tool is cancelled while its dialog is closed.
  ''' </summary>
  Public FORMULAR_C_START_BODOM_A_STREDOM As Boolean
  Public FORMULAR_C_START_BODOM_A_STREDOM_FORMULAR_ZOBRAZENY As Boolean
  Public FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY As Boolean
  Public FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY As Boolean
  ''' <summary>
  ''' The start and centre points mean something only while their matching DEFINOVANY flag is True,
  ''' and both are reset to Nothing together with those flags.
  ''' </summary>
  Public FORMULAR_C_START_BODOM_A_STREDOM_START_BOD As B
  Public FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD As B
  Public FORMULAR_C_START_BODOM_A_STREDOM_VYSLEDOK As KRUH

  ''' <summary>
  ''' The OFF image is put back on Panel_C_dvoma_bodmi when the tool is cancelled.
  ''' </summary>
  Public DRAW_CIRCLE_TWO_POINTS_OFF As Bitmap
    Public DRAW_CIRCLE_TWO_POINTS_ON As Bitmap

  Private Sub Panel_MOVE_DOWN_Click(sender As Object, e As EventArgs) Handles Panel_MOVE_DOWN.Click
    ' Each click shifts the current view's Y offset by 10, and KRESLIC redraws at once so the
    ' change shows.
    POHLAD(INDEX_POHLADU).Y_Posun = POHLAD(INDEX_POHLADU).Y_Posun - 10.0
    KRESLIC()
  End Sub

  Private Sub Panel_ROTATE_LEFT_Click(sender As Object, e As EventArgs) Handles Panel_ROTATE_LEFT.Click
    ' Each click adds 5 to the view angle, and nothing wraps the value, so repeated clicks can
    ' take it past 360 or below 0.
    POHLAD(INDEX_POHLADU).Uhol = POHLAD(INDEX_POHLADU).Uhol + 5
    KRESLIC()
  End Sub

  Private Sub Panel_ROTATE_RIGHT_Click(sender As Object, e As EventArgs) Handles Panel_ROTATE_RIGHT.Click
    POHLAD(INDEX_POHLADU).Uhol = POHLAD(INDEX_POHLADU).Uhol - 5
    KRESLIC()
  End Sub

  Private Sub Panel_NEXT_VIEW_Click(sender As Object, e As EventArgs) Handles Panel_NEXT_VIEW.Click
    DALSI_POHLAD()
  End Sub

  Private Sub Panel_PLANE_FIT_Click(sender As Object, e As EventArgs) Handles Panel_PLANE_FIT.Click
    ' Only the rotation is reset; the X and Y offsets stay as they were.
    POHLAD(INDEX_POHLADU).Uhol = 0.0#
    KRESLIC()
  End Sub

  Private Sub Panel_OPEN_FILE_Click(sender As Object, e As EventArgs) Handles Panel_OPEN_FILE.Click
    PROCEDURA_NACITAJ()
  End Sub

  Private Sub Panel_SAVE_FILE_Click(sender As Object, e As EventArgs) Handles Panel_SAVE_FILE.Click
    PROCEDURA_ULOZIT()
  End Sub

  ''' <summary>
  ''' The centre and radius come straight from the points, and the radius is the centre-to-start
  ''' distance. The sweep is DLZKA_UHOL itself, or when DLZKOU_UHLOM is True, the arc length
  ''' DLZKA_UHOL turned into degrees as 360 * length / circumference. The start angle comes from the
  ''' angle A of the vector from centre to start point. SMER_HOD_RUC picks one of two formulas, both
  ''' worked through below.
  ''' </summary>
  Function KRUZNICA_START_BODOM_A_STREDOM(START_P As B, CENTER_C As B, DLZKOU_UHLOM As Boolean, SMER_HOD_RUC As Boolean, DLZKA_UHOL As Double) As KRUH
    ' A whole circle with the same centre and radius, built only so DLZKA_OBLUKU can give the
    ' circumference; its colour, line style and ID have no effect on the result.
    Dim CELY_KRUH As KRUH

    Dim VYSLEDNY_KRUH As KRUH
    VYSLEDNY_KRUH = New KRUH
    VYSLEDNY_KRUH.nazov = "KRUZNICA_START_BODOM_A_STREDOM"

    VYSLEDNY_KRUH.X = CENTER_C.X
    VYSLEDNY_KRUH.Y = CENTER_C.Y
    Dim DLZKA_POLOMER As Double = DLZKA_USECKY(CENTER_C, START_P)
    VYSLEDNY_KRUH.Polomer = DLZKA_POLOMER

    CELY_KRUH.X = CENTER_C.X
    CELY_KRUH.Y = CENTER_C.Y
    CELY_KRUH.Polomer = DLZKA_POLOMER
    CELY_KRUH.START_UHOL = 0.0#
    CELY_KRUH.rozstupovy_uhol = 360.0#
    CELY_KRUH.nazov = "CELA"
    CELY_KRUH.ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
    CELY_KRUH.farba_ciary = Color.Red
    CELY_KRUH.typ_ciary = DashStyle.Solid
    CELY_KRUH.hrubka_ciary = 1

    Dim DLZKA_CELY_KRUH As Double = DLZKA_OBLUKU(CELY_KRUH)

    ' A is measured from the centre to the start point, so the start point's direction drives both
    ' branches below.
    Dim LINEARNY_SECTOR_START_P_CENTER As Double = uhol_vektora_v_rovine360(CENTER_C, START_P)
    If DLZKOU_UHLOM = True Then
      ' This divides the full circle length by 100, so it is the length of one hundredth of the
      ' circle. The next two lines turn the arc length into hundredths and then
      ' into degrees. Example: if the full length is 100, an arc length of 25 gives 25 hundredths,
      ' and 3.6 * 25 = 90 degrees.
      Dim DLZKA_STOTINY_KRUHU As Double = DLZKA_CELY_KRUH / 100.0#
      Dim POCET_VYPOCITANY As Double = DLZKA_UHOL / DLZKA_STOTINY_KRUHU
      Dim UHOL_KRESLENY As Double = 3.6 * POCET_VYPOCITANY
      ' All three cases give 360 - A + U reduced into [0, 360). Example A = 90, U = 30 gives 300.
      ' A = 20, U = 30 gives 10, which is 370 wrapped. A = U gives 0.
      If SMER_HOD_RUC = True Then
        If LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY > 0 Then VYSLEDNY_KRUH.START_UHOL = 360.0# - (LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY) : VYSLEDNY_KRUH.rozstupovy_uhol = UHOL_KRESLENY
        If LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY < 0 Then VYSLEDNY_KRUH.START_UHOL = (LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY) * -1 : VYSLEDNY_KRUH.rozstupovy_uhol = UHOL_KRESLENY
        If LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY = 0 Then VYSLEDNY_KRUH.START_UHOL = 0.0# : VYSLEDNY_KRUH.rozstupovy_uhol = UHOL_KRESLENY
      End If
      ' The start is 360 - A, and the sweep is U. Example A = 90, U = 30 gives start 270. When A
      ' is within 1e-6 of 0 the start would be 360, so it is set to 0 to keep it inside the range
      ' KONTROLA_KRUZNICE accepts.
      If SMER_HOD_RUC = False Then VYSLEDNY_KRUH.START_UHOL = 360.0# - LINEARNY_SECTOR_START_P_CENTER : VYSLEDNY_KRUH.rozstupovy_uhol = UHOL_KRESLENY : If DVE_HODNOTY_ROVNOST(VYSLEDNY_KRUH.START_UHOL, 360.0#, 0.000001) = True Then VYSLEDNY_KRUH.START_UHOL = 0.0#
    End If
    If DLZKOU_UHLOM = False Then
      ' Here the sweep is taken as given in degrees, with no conversion from length.
      Dim UHOL_KRESLENY As Double = DLZKA_UHOL
      If SMER_HOD_RUC = True Then
        If LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY > 0 Then VYSLEDNY_KRUH.START_UHOL = 360.0# - (LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY) : VYSLEDNY_KRUH.rozstupovy_uhol = UHOL_KRESLENY
        If LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY < 0 Then VYSLEDNY_KRUH.START_UHOL = (LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY) * -1 : VYSLEDNY_KRUH.rozstupovy_uhol = UHOL_KRESLENY
        ' An exact match of the vector angle and the sweep puts the start at 0. The length branch
        ' above has the same case.
        If LINEARNY_SECTOR_START_P_CENTER - UHOL_KRESLENY = 0 Then VYSLEDNY_KRUH.START_UHOL = 0.0# : VYSLEDNY_KRUH.rozstupovy_uhol = UHOL_KRESLENY
      End If
      If SMER_HOD_RUC = False Then VYSLEDNY_KRUH.START_UHOL = 360.0# - LINEARNY_SECTOR_START_P_CENTER : VYSLEDNY_KRUH.rozstupovy_uhol = UHOL_KRESLENY : If DVE_HODNOTY_ROVNOST(VYSLEDNY_KRUH.START_UHOL, 360.0#, 0.000001) = True Then VYSLEDNY_KRUH.START_UHOL = 0.0#
    End If

    ' A failed check only shows a message; the arc is still returned and the caller gets it
    ' unchanged.
    If KONTROLA_KRUZNICE(VYSLEDNY_KRUH) = False Then MsgBox("Chyba kružnice A")
    Return VYSLEDNY_KRUH
  End Function

  ''' <summary>
  ''' When the dialog is open, this only closes it and leaves the flags here as they are. When no
  ''' dialog is open, it clears every tool flag, both points and the result, and switches the panel
  ''' image to OFF.
  ''' </summary>
  Sub ZRUS_INSTRUKCIU_KRUZNICA_START_BODOM_A_STREDOM()
    If Application.OpenForms.OfType(Of Form_obluk_start_bodom_a_stredom).Any = True Then
      Form_obluk_start_bodom_a_stredom.Close()
    Else
      FORMULAR_C_START_BODOM_A_STREDOM = False
      FORMULAR_C_START_BODOM_A_STREDOM_FORMULAR_ZOBRAZENY = False
      FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY = False
      FORMULAR_C_START_BODOM_A_STREDOM_START_BOD = Nothing
      FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY = False
      FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD = Nothing
      FORMULAR_C_START_BODOM_A_STREDOM_VYSLEDOK = Nothing

      Panel_C_dvoma_bodmi.BackgroundImage = DRAW_CIRCLE_TWO_POINTS_OFF
    End If
  End Sub

  ''' <summary>
  ''' Valid arcs have a start in [0, 360] and a sweep that is not zero and not over 360. A start of
  ''' exactly 360 gets a warning but still passes, and a negative sweep is not checked. Each failed
  ''' rule shows its own message, so start 370 with sweep 0 shows two messages and returns False.
  ''' </summary>
  Function KONTROLA_KRUZNICE(K As KRUH) As Boolean
    Dim VYSLEDOK As Boolean = True

    If K.START_UHOL < 0.0# Then MsgBox("Chyba KRUHU! Zly štart uhol < 0") : VYSLEDOK = False
    If K.START_UHOL = 360.0# Then MsgBox("Chyba KRUHU! Zly štart uhol = 360")
    If K.START_UHOL > 360.0# Then MsgBox("Chyba KRUHU! Zly štart uhol > 360") : VYSLEDOK = False

    If K.rozstupovy_uhol = 0.0# Then MsgBox("Chyba KRUHU! Zly rozstupovy uhol = 0") : VYSLEDOK = False
    If K.rozstupovy_uhol > 360.0# Then MsgBox("Chyba KRUHU! Zly rozstupovy uhol > 360") : VYSLEDOK = False

    Return VYSLEDOK
  End Function


  ''' <summary>
  ''' Clearing the points and result here means a pick from an earlier use of the tool is not
  ''' carried into the new dialog.
  ''' </summary>
  Private Sub OblúkStartovacimBodomAStredomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OblúkStartovacimBodomAStredomToolStripMenuItem.Click
    FORMULAR_C_START_BODOM_A_STREDOM = True

    FORMULAR_C_START_BODOM_A_STREDOM_FORMULAR_ZOBRAZENY = True

    FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY = False
    FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY = False
    FORMULAR_C_START_BODOM_A_STREDOM_START_BOD = Nothing
    FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD = Nothing
    FORMULAR_C_START_BODOM_A_STREDOM_VYSLEDOK = Nothing

    Form_obluk_start_bodom_a_stredom.Show()
  End Sub


  ''' <summary>
  ''' Returns the candidate points for the current click, each labelled in Popis. Element 0 is
  ''' always the cursor point, grid-snapped when GRID_LOCKING is on, so the result is never empty.
  ''' After it come, in fixed order, captured points, null points, line points, arc points, the
  ''' three kinds of intersection and the KRESLENIE_USECKY_NX_POLE line points. Line and arc entries
  ''' from PRIAMKA and KRUZNICA also carry the owning element's ID.
  ''' </summary>
  Function DETEKUJ_KLIKOM() As B()
    Dim DETEKOVANE_BODY() As B
    ' ReDim to -1 makes an empty array of Length 0, so the "grow by one, then write the last slot"
    ' pattern below works from the first append.
    ReDim DETEKOVANE_BODY(-1)
    ' VLOZ BOD V BODOVOM SYSTEME
    If GRID_LOCKING = False Then
      ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).X = SKUTOCNY_YX_Z_PANELU.X
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Y = SKUTOCNY_YX_Z_PANELU.Y
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "PLANE_POINT"
    Else
      ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).X = SKUTOCNY_YX_Z_PANELU_GRID.X
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Y = SKUTOCNY_YX_Z_PANELU_GRID.Y
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "PLANE_POINT"
    End If

    For i = 0 To DETEKOVANE_BODY_DETEKCIA.Length - 1
      ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
      ' The whole point is copied from BOD, so fields other than Popis keep the source point's
      ' values.
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = BOD(DETEKOVANE_BODY_DETEKCIA(i).ZACHYTENY_BOD_INDEX)
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "POINT"
    Next

    For i = 0 To DETEKOVANE_NULOVE_BODY_DETEKCIA.Length - 1
      ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = NULOVY_BOD(DETEKOVANE_NULOVE_BODY_DETEKCIA(i).ZACHYTENY_NULOVY_BOD_INDEX).POCIATOK
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "NULL-POINT"
    Next

    For i = 0 To DETEKOVANE_USECKY_DETEKCIA.Length - 1
      If DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_BOD_ZACIATOCNY = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        ' The ID is set after the point is copied, so a consumer can find which PRIAMKA element
        ' the endpoint belongs to.
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_L_X1Y1(PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "L-X1Y1"
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).ID = PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX).ID
      End If
      If DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_BOD_KONCOVY = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_L_X2Y2(PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "L-X2Y2"
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).ID = PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX).ID
      End If
      If DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_BOD_STREDOVY = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_L_STRED_PRIAMKY(PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "L-CENTER-P"
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).ID = PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX).ID
      End If
    Next

    For i = 0 To DETEKOVANE_KRUZNICE_DETEKCIA.Length - 1
      If DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_START_BOD = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        ' Circle centre and arc middle are different points: C-CENTER-P comes from
        ' PARAMETER_C_STRED_KRUZNICE and C-ARC-CENTER from PARAMETER_C_CENTER_P.
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_C_START_P(KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "C-ST-P"
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).ID = KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX).ID
      End If
      If DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_KONCOVY_BOD = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_C_END_P(KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "C-END-P"
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).ID = KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX).ID
      End If
      If DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_STRED_KRUZNICE = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_C_STRED_KRUZNICE(KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "C-CENTER-P"
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).ID = KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX).ID
      End If
      If DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_STRED_OBLUKU = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_C_CENTER_P(KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "C-ARC-CENTER"
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).ID = KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX).ID
      End If
    Next


    For i = 0 To PRIESECNIKI_DETEKOVANE.Length - 1
      ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
      ' Intersection points keep whatever ID they were stored with; only Popis is overwritten.
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PRIESECNIKI_DETEKOVANE(i)
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "INTERSECTION-LL"
    Next
    For i = 0 To PRIESECNIKI_DETEKOVANE_KRUZNICE.Length - 1
      ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PRIESECNIKI_DETEKOVANE_KRUZNICE(i)
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "INTERSECTION-CC"
    Next
    For i = 0 To PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY.Length - 1
      ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY(i)
      DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "INTERSECTION-CL"
    Next

    For i = 0 To DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX.Length - 1
      If DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX(i).ZACHYTENA_USECKA_BOD_ZACIATOCNY = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        ' The labels match those of the PRIAMKA loop, so Popis alone cannot tell the two sources
        ' apart; unlike that loop, no ID is assigned here.
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_L_X1Y1(KRESLENIE_USECKY_NX_POLE(DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX(i).ZACHYTENA_USECKA_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "L-X1Y1"
      End If
      If DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX(i).ZACHYTENA_USECKA_BOD_KONCOVY = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_L_X2Y2(KRESLENIE_USECKY_NX_POLE(DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX(i).ZACHYTENA_USECKA_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "L-X2Y2"
      End If
      If DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX(i).ZACHYTENA_USECKA_BOD_STREDOVY = True Then
        ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1 + 1)
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1) = PARAMETER_L_STRED_PRIAMKY(KRESLENIE_USECKY_NX_POLE(DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX(i).ZACHYTENA_USECKA_INDEX))
        DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).Popis = "L-CENTER-P"
      End If
    Next

    Return DETEKOVANE_BODY
  End Function

  ''' <summary>
  ''' A name already in UNIVERZALNY_PROFIL stops the insert with a message and leaves the array
  ''' unchanged. Otherwise P is appended and the stored element's NAZOV is set to the given name.
  ''' </summary>
  Sub PRIDAJ_UNIVERZLNY_PROFIL(P As UNIVERZALNY_PROFIL_STR, NAZOV_PROFILU As String)
    Dim NAZOV As String = NAZOV_PROFILU
    'KONTROLA DUPLICITY
    For i = 0 To UNIVERZALNY_PROFIL.Length - 1
      ' This parses as (NAZOV = stored name) = True, a plain String equality test.
      If NAZOV = UNIVERZALNY_PROFIL(i).NAZOV = True Then
        MsgBox("Tento názov profilu už existuje! Profil nebude vloženy!")
        Exit Sub
      End If
    Next
    ' UNIVERZALNY_PROFIL must already be an array, even an empty one, because its Length is read.
    ReDim Preserve UNIVERZALNY_PROFIL(UNIVERZALNY_PROFIL.Length - 1 + 1)
    UNIVERZALNY_PROFIL(UNIVERZALNY_PROFIL.Length - 1) = P
    UNIVERZALNY_PROFIL(UNIVERZALNY_PROFIL.Length - 1).NAZOV = NAZOV_PROFILU
  End Sub

  ''' <summary>
  ''' True only for a valid open chain: every arc has a positive radius and a non-zero sweep, and
  ''' the list is not empty. The first element must not have START_P_USED set, each END_P must meet
  ''' the next START_P within tolerance 0.001, and no element may start and end at the same point. A
  ''' profile of one element is decided by the special cases below.
  ''' </summary>
  Function KONTROLA_NAVAZNOSTI_BODOV_NA_NEUZAVRETOM_PROFILE(P As UNIVERZALNY_PROFIL_STR) As Boolean
    Dim VYSLEDOK As Boolean = False
    ' TEST KONTROLA OBLOK LEN O PODMIENKE (rozstupovy_uhol = 0) jeho polomer kladny rozstupovy tiez kladny
    For i = 0 To P.POLE_OBJEKTOV.Length - 1
      If P.POLE_OBJEKTOV(i).JE_K = True Then
        ' This runs before the emptiness check, but on an empty array the loop does nothing, so
        ' the order is harmless.
        If P.POLE_OBJEKTOV(i).K.Polomer <= 0.0# Or P.POLE_OBJEKTOV(i).K.rozstupovy_uhol = 0.0# Then VYSLEDOK = False : Exit Function
      End If
    Next
    ' KONTROLA CI PROFIL OBSAHUJE MINIMALNE JEDEN USECKU ALEBO OBLUK (DIERA AJ VENKLJAS)
    If P.POLE_OBJEKTOV.Length - 1 = -1 Then VYSLEDOK = False : Exit Function

    'KONTROLA na prvy element ci neobsahuje navaznost s elementom index = MAXINDEX
    If P.POLE_OBJEKTOV(0).START_P_USED = True Then MsgBox("KRITICKA CHYBA PROFILU! (ZLY_VSTUPNY_NEUZATVORENY_PROFIL)") : Return False

    Dim BOD_PRVY As B
    BOD_PRVY = Nothing
    Dim BOD_POSLEDNY As B
    BOD_POSLEDNY = Nothing

    ' Lines and arcs give their endpoints the same way. An element flagged as neither is rejected
    ' on the next line.
    If P.POLE_OBJEKTOV(0).JE_L = True Then BOD_PRVY = P.POLE_OBJEKTOV(0).START_P : BOD_POSLEDNY = P.POLE_OBJEKTOV(0).END_P
    If P.POLE_OBJEKTOV(0).JE_K = True Then BOD_PRVY = P.POLE_OBJEKTOV(0).START_P : BOD_POSLEDNY = P.POLE_OBJEKTOV(0).END_P
    If P.POLE_OBJEKTOV(0).JE_L = False And P.POLE_OBJEKTOV(0).JE_K = False Then MsgBox("KRITICKA CHYBA PROFILU!") : Return False

    ' A single line is valid only when its ends differ. A single arc whose ends meet is valid only
    ' with a 360 sweep. A single arc whose ends differ falls through: the join loop finds no
    ' pairs, the count 0 equals Length - 1 = 0, and the result is True.
    If P.POLE_OBJEKTOV.Length - 1 = 0 Then
      If P.POLE_OBJEKTOV(0).JE_L = True Then
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_PRVY, BOD_POSLEDNY, 0.001) = True Then VYSLEDOK = False : Exit Function
        VYSLEDOK = True : Exit Function
      ElseIf P.POLE_OBJEKTOV(0).JE_K = True Then
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_PRVY, BOD_POSLEDNY, 0.001) = True Then
          If P.POLE_OBJEKTOV(0).K.rozstupovy_uhol = 360.0# Then
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_PRVY, BOD_POSLEDNY, 0.001) = True Then
              VYSLEDOK = True : Exit Function
            Else
              VYSLEDOK = False : Exit Function
            End If
          ElseIf P.POLE_OBJEKTOV(0).K.rozstupovy_uhol <> 360.0# Then
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_PRVY, BOD_POSLEDNY, 0.001) = True Then
              VYSLEDOK = False : Exit Function
            Else
              VYSLEDOK = True : Exit Function
            End If
          End If
        End If
      End If
    End If

    ' Counts matching joints and stops at the first gap. Example: three elements joined end to
    ' start give 2 joints, which equals Length - 1, so the chain passes.
    Dim PLATNOST_PRIPOJENIA As Integer = 0
    For i = 0 To P.POLE_OBJEKTOV.Length - 1
      If i + 1 <= P.POLE_OBJEKTOV.Length - 1 Then
        Dim BOD1 As B
        BOD1 = Nothing
        Dim BOD2 As B
        BOD2 = Nothing

        BOD1 = P.POLE_OBJEKTOV(i).END_P
        BOD2 = P.POLE_OBJEKTOV(i + 1).START_P

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD1, BOD2, 0.001) = True Then
          PLATNOST_PRIPOJENIA = PLATNOST_PRIPOJENIA + 1
        Else
          VYSLEDOK = False : Exit Function
        End If

      End If
    Next

    If PLATNOST_PRIPOJENIA = P.POLE_OBJEKTOV.Length - 1 Then VYSLEDOK = True

    ' KONTROLA CI K PRVEMU A POSLEDNEMU NEVEDU OBE DVE HODNOTY RAZ S START AJ S END
    For i = 0 To P.POLE_OBJEKTOV.Length - 1
      Dim BOD1 As B
      BOD1 = Nothing
      Dim BOD2 As B
      BOD2 = Nothing

      BOD1 = P.POLE_OBJEKTOV(i).START_P
      BOD2 = P.POLE_OBJEKTOV(i).END_P

      If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD1, BOD2, 0.001) = True Then VYSLEDOK = False : Exit Function
    Next


    Return VYSLEDOK
  End Function


End Class
