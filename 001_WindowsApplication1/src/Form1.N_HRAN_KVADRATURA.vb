' Holds the main form's state flags and icons for the regular-polygon, three-point-arc, history
' and nesting instructions, along with the toolbar click handlers that switch them on and off and
' a few geometry helpers. Each handler first calls ZRUS_VSETKY_INSTRUKCIE, then starts its own
' instruction only if that instruction was not already active, so a second click on an active tool
' just cancels it. The ZRUS_INSTRUKCIU_* routines close the matching child form if it is open,
' restore the panel's off icon and reset the flags, points and arrays that instruction uses.
' N_HRAN builds the edges of a regular polygon from a center and a start point.
' ZAVED_INSTRUKCIU_KVADRATURA loads the nesting form with two sample stock sheets and seven sample
' parts, then shows the form and asks it to refresh.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Printing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'PREMENNE PRE DETEKCIU
    'DETEKOVANE BODY XYZ
    'DETEKOVANE USECKY XYZ
    'DETEKOVANE KRUZNICE XYZ
    'DETEKOVANE USECKY XY PRE KRESLENIE NA CISTO

    'NAZVY UDAJOV KTORE SA MAJU ZAZNAMENAT
    Public ZNACKA_POPIS() As ZNACKA_POPISOK

    'DEFINUJ FORM KVADRATURA
    Public FORMULAR_KVADRATURA As Boolean
    Public FORMULAR_KVADRATURA_ZOBRAZENY As Boolean

    ''' <summary>
    ''' Both ZAVED_INSTRUKCIU_KVADRATURA and ZRUS_INSTRUKCIU_KVADRATURA reset these seven arrays,
    ''' and ZNACKA_POPIS, to zero length rather than Nothing, so Length can be read on them
    ''' afterwards. When the instruction starts, only the stock array and the part array are filled.
    ''' </summary>
    Public FORMULAR_KVADRATURA_POLOTOVAR() As Utvar
    Public FORMULAR_KVADRATURA_DIEL() As Utvar
    Public FORMULAR_KVADRATURA_VYSTUP() As Utvar
    Public FORMULAR_KVADRATURA_NEUMIESTNENE() As Utvar
    Public FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON() As POLYGON
    Public FORMULAR_KVADRATURA_VYSTUP_POLYGONY() As POLYGON
    Public FORMULAR_KVADRATURA_POLOTOVAR_POLYGONY() As POLYGON
  

    ''' <summary>
    ''' Stays False while ZAVED_INSTRUKCIU_KVADRATURA fills the nesting form's combo boxes and
    ''' lists, and becomes True just before the form is shown.
    ''' </summary>
    Public FORMULAR_KVADRATURA_HODNOTY_DOSADENE_DO_FORMULARU As Boolean
    'DEFINUJ NSTRENY VYSEC (nUholnik)
    Public FORMULAR_N_UHOLNIK As Boolean
    Public FORMULAR_N_UHOLNIK_TYP As Integer
    Public FORMULAR_N_UHOLNIK_ZOBRAZENY As Boolean

    ''' <summary>
    ''' Each point or segment below is paired with a _DEFINOVANY or _DEFINOVANA flag.
    ''' ZRUS_INSTRUKCIU_N_UHOLNIK clears every value together with its flag.
    ''' </summary>
    Public FORMULAR_N_UHOLNIK_STRED_BOD As B
    Public FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY As Boolean

    Public FORMULAR_N_UHOLNIK_START_BOD As B
    Public FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY As Boolean

    Public FORMULAR_N_UHOLNIK_USECKA_START As USECKA
    Public FORMULAR_N_UHOLNIK_USECKA_START_DEFINOVANA As Boolean

    Public FORMULAR_N_UHOLNIK_OBJEKT() As USECKA
    Public FORMULAR_N_UHOLNIK_LEGITIMITA As Boolean

    ''' <summary>
    ''' The history panel's click handler tests only FORMULAR_HYSTORIA, not the shown flag, to
    ''' decide whether a click cancels the instruction or starts it.
    ''' </summary>
    Public FORMULAR_HYSTORIA As Boolean
    Public FORMULAR_HYSTORIA_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_HYSTORIA_SELEKTOVANY_INDEX_V_LISTBOXE As Integer

    'FORMULAR TYP CIARY

    'DEFINUJ FORMULAR KRUZNICA STRED A START BOD
    'DEFINUJ FORMULAR KRUZNICA TRI BODY NA OBLUKU

    Public IKONA_KOS As Bitmap
    ''' <summary>
    ''' The ON and OFF images are swapped onto the toolbar panel by the matching ZAVED_ and ZRUS_
    ''' routines, so the panel icon reflects whether the instruction is active.
    ''' </summary>
    Public IKONA_KVADRATURA_ON As Bitmap
    Public IKONA_KVADRATURA_OFF As Bitmap

    Public IKONA_FILE_NEW As Bitmap
    Public IKONA_FILE_IMPORT_DXF As Bitmap
    Public IKONA_FILE_SAVE As Bitmap
    Public IKONA_FILE_OPEN As Bitmap

    Public IKONA_HTML_EXPORT As Bitmap


    Public DRAW_CIRCLE_THRE_POINTS_OFF As Bitmap
    Public DRAW_CIRCLE_THRE_POINTS_ON As Bitmap
    Public DRAW_N_HRAN_OFF As Bitmap


    Private Sub Panel_C_troma_bodmi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel_C_troma_bodmi.Click
        ' Either flag counts as active, so the click only cancels. Otherwise all instructions are
        ' cancelled before this one starts, so state from another tool is not carried over.
        If FORMULAR_C_TROMA_BODMI_NA_OBLUKU Or FORMULAR_C_TROMA_BODMI_NA_OBLUKU_FORMULAR_ZOBRAZENY Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_OBLUK_TROMA_BODMI()
        End If
    End Sub

    Private Sub Panel_hystoria_list_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Panel_hystoria_list.ClientSizeChanged

    End Sub

    Private Sub Panel_hystoria_list_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel_hystoria_list.Click
        If FORMULAR_HYSTORIA Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_HYSTORIA_LIST()
        End If
    End Sub


    'FUNKCIA PRE KONTROLU BODOV V ARRAY, OBSAHUJU BODY DUPLICITY?
    Function BODY_OBSAHUJU_DUPLICITY(ByVal BODY() As B) As Boolean
        ' Compares every ordered pair of distinct indices with a tolerance of 0.0001, so each
        ' matching pair is found twice and the work grows with the square of the array length. The
        ' counter starts at -1, and any single match makes the result True. An empty array or a
        ' one-point array returns False. For example, three points where only the first two lie
        ' within tolerance give two hits, (0,1) and (1,0), and the result is True.
        Dim DUPLICITA As Boolean = False
        Dim DUPLICITNE_POLOZKY As Integer
        DUPLICITNE_POLOZKY = -1
        For i As Integer = 0 To BODY.Length - 1
            For x As Integer = 0 To BODY.Length - 1
                If i = x Then
                Else
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BODY(i), BODY(x), 0.0001) = True Then
                        DUPLICITNE_POLOZKY = DUPLICITNE_POLOZKY + 1
                    End If
                End If
            Next
        Next
        If DUPLICITNE_POLOZKY = -1 Then
        Else
            DUPLICITA = True
        End If
        Return DUPLICITA
    End Function

    Private Sub Panel_C_dvoma_bodmi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel_C_dvoma_bodmi.Click
        If FORMULAR_C_START_BODOM_A_STREDOM Or FORMULAR_C_START_BODOM_A_STREDOM_FORMULAR_ZOBRAZENY Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_OBLUK_START_BODOM_A_STREDOM()
        End If
        
    End Sub

    Function DETEKOVANE_SU() As Boolean
        Dim DETEKOVANE As Boolean = False
        ' Length - 1 > -1 means the array is non-empty. VB's Or does not short-circuit, so all
        ' four arrays are read and each must be allocated, even if it is empty.
        If DETEKOVANE_BODY_DETEKCIA.Length - 1 > -1 Or DETEKOVANE_USECKY_DETEKCIA.Length - 1 > -1 Or _
           DETEKOVANE_KRUZNICE_DETEKCIA.Length - 1 > -1 Or DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX.Length - 1 > -1 Then
            DETEKOVANE = True
        Else
            Return DETEKOVANE
        End If
        Return DETEKOVANE
    End Function

    Private Sub Panel_n_uholnik_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel_n_uholnik.Click
        If FORMULAR_N_UHOLNIK Or FORMULAR_N_UHOLNIK_ZOBRAZENY Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_N_UHOLNIK()
        End If
       
    End Sub

    ''' <summary>
    ''' Returns the polygon's edges as VRCHOLOV segments, built from VRCHOLOV+1 vertices whose last
    ''' vertex repeats the first angle plus 360 and so closes the outline. TYP 1 puts the vertices
    ''' at the distance from STRED to START, and TYP 2 offsets them by half a step. Any other TYP
    ''' returns an empty array. VRCHOLOV is used as a divisor, so it is expected to be positive.
    ''' </summary>
    Function N_HRAN(ByVal STRED As B, ByVal START As B, ByVal VRCHOLOV As Integer, ByVal TYP As Integer) As USECKA()
        Dim USECKY_N_HRAN() As USECKA
        ReDim USECKY_N_HRAN(-1)
        'TYP 1 kruznicovo
        If TYP = 1 Then
            Dim UHOL_STARTOVY As Double
            UHOL_STARTOVY = uhol_vektora_v_rovine360(PRIAMKA_Z_DVOCH_BODOV(STRED, START))

            Dim VRCHOLY_N_HRANU() As B
            ' The upper bound VRCHOLOV gives VRCHOLOV+1 slots, which leaves room for the closing
            ' vertex.
            ReDim VRCHOLY_N_HRANU(VRCHOLOV)

            Dim UHOL_INKREMENT As Double = 360 / VRCHOLOV
            For I As Integer = 0 To VRCHOLY_N_HRANU.Length - 1
                ' Every vertex uses the same distance, STRED to START, and its angle is stepped
                ' from the start segment's angle. For example, with VRCHOLOV = 6 and a start angle
                ' of 30, the angles are 30, 90, 150, 210, 270, 330 and 390, and vertex 0 lies in
                ' the direction of START.
                VRCHOLY_N_HRANU(I) = BOD_V_ROVINE(STRED, DLZKA_USECKY(STRED, START), UHOL_STARTOVY + UHOL_INKREMENT * I)
            Next
            ' Starts at 1 so that each segment joins vertex I-1 to vertex I. Seven vertices
            ' therefore give six edges.
            For I As Integer = 1 To VRCHOLY_N_HRANU.Length - 1
                ReDim Preserve USECKY_N_HRAN(USECKY_N_HRAN.Length - 1 + 1)
                USECKY_N_HRAN(USECKY_N_HRAN.Length - 1) = PRIAMKA_Z_DVOCH_BODOV(VRCHOLY_N_HRANU(I - 1), VRCHOLY_N_HRANU(I))
            Next
        End If
        'TYP 2 stranovo
        If TYP = 2 Then
            Dim UHOL_STARTOVY As Double
            UHOL_STARTOVY = uhol_vektora_v_rovine360(PRIAMKA_Z_DVOCH_BODOV(STRED, START))
            Dim USECKA_I_KOLMICA As USECKA
            Dim PRIAMKA_POD_UHLOM As USECKA


            ' The vertex distance for TYP 2 is measured from STRED to the point where the line
            ' returned by KOLMICA meets a ray from STRED at half the angular step.
            USECKA_I_KOLMICA = KOLMICA(PRIAMKA_Z_DVOCH_BODOV(STRED, START), False, True, False, False, False, False, 20, 0, 2)
            ' The ray is 20 units long at UHOL_STARTOVY + 180/VRCHOLOV. For example, with VRCHOLOV
            ' = 4 and a start angle of 0, it points at 45.
            PRIAMKA_POD_UHLOM = PRIAMKA_Z_DVOCH_BODOV(STRED, BOD_V_ROVINE(STRED, 20, UHOL_STARTOVY + 360 / VRCHOLOV / 2))
            Dim BOD_PRIESEKU As B = priesecnik(USECKA_I_KOLMICA, PRIAMKA_POD_UHLOM)

            Dim VZDILENOST_PRIESECNIKU As Double
            VZDILENOST_PRIESECNIKU = DLZKA_USECKY(PRIAMKA_Z_DVOCH_BODOV(STRED, BOD_PRIESEKU))


            Dim VRCHOLY_N_HRANU() As B
            ReDim VRCHOLY_N_HRANU(VRCHOLOV)

            Dim UHOL_INKREMENT As Double = 360 / VRCHOLOV
            For I As Integer = 0 To VRCHOLY_N_HRANU.Length - 1
                If I = 0 Then
                    ' Every vertex is shifted by half a step, so the START direction falls midway
                    ' between two vertices. For example, with VRCHOLOV = 4 and a start angle of 0,
                    ' the angles are 45, 135, 225, 315 and 405. The I = 0 branch gives the same
                    ' value the general formula would.
                    VRCHOLY_N_HRANU(I) = BOD_V_ROVINE(STRED, VZDILENOST_PRIESECNIKU, UHOL_STARTOVY + UHOL_INKREMENT / 2)
                Else
                    VRCHOLY_N_HRANU(I) = BOD_V_ROVINE(STRED, VZDILENOST_PRIESECNIKU, UHOL_STARTOVY + UHOL_INKREMENT * I + UHOL_INKREMENT / 2)
                End If
            Next

            For I As Integer = 1 To VRCHOLY_N_HRANU.Length - 1
                ReDim Preserve USECKY_N_HRAN(USECKY_N_HRAN.Length - 1 + 1)
                USECKY_N_HRAN(USECKY_N_HRAN.Length - 1) = PRIAMKA_Z_DVOCH_BODOV(VRCHOLY_N_HRANU(I - 1), VRCHOLY_N_HRANU(I))
            Next

        End If
        Return USECKY_N_HRAN
    End Function

    'ZRUS FORMULAR N HRAN
    Sub ZRUS_INSTRUKCIU_N_UHOLNIK()
        ' Closes the default instance of Form_n_hran only if one is open. The state is reset
        ' whether or not the form was open, and KRESLIC then redraws the view without the
        ' instruction's objects.
        If Application.OpenForms.OfType(Of Form_n_hran).Any Then
            Form_n_hran.Close()
        Else
        End If
        FORMULAR_N_UHOLNIK = False
        FORMULAR_N_UHOLNIK_ZOBRAZENY = False
        FORMULAR_N_UHOLNIK_STRED_BOD = Nothing
        FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = False
        FORMULAR_N_UHOLNIK_START_BOD = Nothing
        FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = False
        FORMULAR_N_UHOLNIK_USECKA_START = Nothing
        FORMULAR_N_UHOLNIK_USECKA_START_DEFINOVANA = False
        ' ReDim Preserve to -1 leaves an empty array rather than Nothing.
        ReDim Preserve FORMULAR_N_UHOLNIK_OBJEKT(-1)
        FORMULAR_N_UHOLNIK_LEGITIMITA = False

        Panel_n_uholnik.BackgroundImage = DRAW_N_HRAN_OFF

        KRESLIC()
    End Sub
    'ZRUS FORMULAR KRUZNICA TRI BODY NA OBLUKU
    Sub ZRUS_INSTRUKCIU_OBLUK_TROMA_BODMI()
        ' Resets the three arc points, their flags, the result and the point-selection string.
        ' This routine does not call KRESLIC.
        If Application.OpenForms.OfType(Of Form_kruznica_troma_bodmi_na_obluku).Any Then
            Form_kruznica_troma_bodmi_na_obluku.Close()
        Else

        End If
        Panel_C_troma_bodmi.BackgroundImage = DRAW_CIRCLE_THRE_POINTS_OFF
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_FORMULAR_ZOBRAZENY = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD = ""
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD_DEFINOVANY = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD = Nothing
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD_DEFINOVANY = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD = Nothing
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD_DEFINOVANY = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD = Nothing
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK = Nothing
    End Sub
    'ZRUS INSTRUKCIU ZMENA TYPU CIARY
    Sub ZRUS_INSTRUKCIU_NASTAVENIE_CIARY()
        ' The shown flag is cleared here only when no Form_TYP_CIARY is open. When one is open,
        ' the form is closed instead.
        If Application.OpenForms.OfType(Of Form_TYP_CIARY).Any Then
            Form_TYP_CIARY.Close()
        Else
            REFERENCNA_CIARA_FORMULAR_ZOBRAZENY = False
        End If
    End Sub
    'ZRUS INSTRUCIU KVADRATURA
    Sub ZRUS_INSTRUKCIU_KVADRATURA()
        ' Closes the nesting form if it is open, switches the panel icon off and empties every
        ' stock, part, output, unplaced and label array.
        If Application.OpenForms.OfType(Of Form_KVADRATURA).Any Then
            Form_KVADRATURA.Close()
        Else
        End If
        Panel_KVADRATURA.BackgroundImage = IKONA_KVADRATURA_OFF
        FORMULAR_KVADRATURA = False
        FORMULAR_KVADRATURA_ZOBRAZENY = False
        ReDim Preserve FORMULAR_KVADRATURA_POLOTOVAR(-1)
        ReDim Preserve FORMULAR_KVADRATURA_DIEL(-1)
        ReDim Preserve FORMULAR_KVADRATURA_NEUMIESTNENE(-1)
        ReDim Preserve FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(-1)
        ReDim Preserve FORMULAR_KVADRATURA_VYSTUP(-1)
        ReDim Preserve FORMULAR_KVADRATURA_VYSTUP_POLYGONY(-1)
        ReDim Preserve FORMULAR_KVADRATURA_POLOTOVAR_POLYGONY(-1)
        ReDim Preserve ZNACKA_POPIS(-1)
    End Sub

    'ZAVIEDOL INSTRUKCIU KVADRATURA
    Sub ZAVED_INSTRUKCIU_KVADRATURA()
        ' The arrays are emptied first so that the sample entries below are the only entries, even
        ' if a previous session left data behind.
        Panel_KVADRATURA.BackgroundImage = IKONA_KVADRATURA_ON
        FORMULAR_KVADRATURA = True
        FORMULAR_KVADRATURA_ZOBRAZENY = True
        FORMULAR_KVADRATURA_HODNOTY_DOSADENE_DO_FORMULARU = False
        'PRADZDNE HODNOTY
        ReDim Preserve FORMULAR_KVADRATURA_POLOTOVAR(-1)
        ReDim Preserve FORMULAR_KVADRATURA_DIEL(-1)
        ReDim Preserve FORMULAR_KVADRATURA_NEUMIESTNENE(-1)
        ReDim Preserve FORMULAR_KVADRATURA_NEUMIESTNENE_POLYGON(-1)
        ReDim Preserve FORMULAR_KVADRATURA_VYSTUP(-1)
        ReDim Preserve FORMULAR_KVADRATURA_VYSTUP_POLYGONY(-1)
        ReDim Preserve FORMULAR_KVADRATURA_POLOTOVAR_POLYGONY(-1)
        ReDim Preserve ZNACKA_POPIS(-1)


        Dim POLOZENIE_FORMULARA As New Point

        POLOZENIE_FORMULARA.X = Me.Location.X
        ' Places the nesting form at the main form's X and 250 pixels below its top.
        POLOZENIE_FORMULARA.Y = Me.Location.Y + 250

        Form_KVADRATURA.Location = POLOZENIE_FORMULARA

        PREKLAD_KVADRATURA()

        ' Setting SelectedIndex to 0 requires at least one item in each combo box, or it throws
        ' ArgumentOutOfRangeException.
        Form_KVADRATURA.ComboBox_typ_objektu.SelectedIndex = 0
        Form_KVADRATURA.ComboBox_strategia.SelectedIndex = 0
        Form_KVADRATURA.ComboBox_operatory.SelectedIndex = 0


        '*********************************************************************
        Dim Polotovar As Utvar
        Dim ListaPolotovarov As List(Of Utvar)
        ListaPolotovarov = New List(Of Utvar)

        ' The same Polotovar variable is refilled for each sample, and every field is set again.
        ' Erase clears PodUtvary so the next entry starts with no sub-shapes.
        With Polotovar
            .Nazov = "STOCK1"
            .Farba = Color.Red
            .Mnozstvo = 0
            .U = New Rectangle(0, 0, 600, 200)
            .ID = 0
            .UmiestneneMnozstvo = 0
            .Rotovany = False
            Erase .PodUtvary
        End With
        ListaPolotovarov.Add(Polotovar)
        With Polotovar
            .Nazov = "STOCK2"
            .Farba = Color.Blue
            .Mnozstvo = 0
            .U = New Rectangle(0, 0, 400, 120)
            .ID = 0
            .UmiestneneMnozstvo = 0
            .Rotovany = False
            Erase .PodUtvary
        End With
        ListaPolotovarov.Add(Polotovar)

        ' The array grows by one slot per list entry. Because it was emptied above, it ends up
        ' holding exactly the two stocks in list order.
        For I As Integer = 0 To ListaPolotovarov.Count - 1
            ReDim Preserve FORMULAR_KVADRATURA_POLOTOVAR(FORMULAR_KVADRATURA_POLOTOVAR.Length - 1 + 1)
            FORMULAR_KVADRATURA_POLOTOVAR(FORMULAR_KVADRATURA_POLOTOVAR.Length - 1) = ListaPolotovarov(I)
        Next

        Form_KVADRATURA.ListBox_polotovary.Items.Clear()

        ' Filled from the array, so list box index i corresponds to array index i right after
        ' loading.
        For I As Integer = 0 To FORMULAR_KVADRATURA_POLOTOVAR.Length - 1
            Form_KVADRATURA.ListBox_polotovary.Items.Add(FORMULAR_KVADRATURA_POLOTOVAR(I))
        Next

        Dim Diel As Utvar
        Dim ListaDielov As List(Of Utvar)
        ListaDielov = New List(Of Utvar)


        ' Seven sample parts with quantities that total 231 pieces and a combined area of 268185.
        ' For example, ITEM01 contributes 60 × 20 × 40 = 48000 and ITEM05 contributes 39 × 17 × 70
        ' = 46410.
        With Diel
            .Nazov = "ITEM01"
            .Farba = Color.LightPink
            .Mnozstvo = 40
            .U = New Rectangle(0, 0, 60, 20)
            .ID = 0
            .UmiestneneMnozstvo = 0
            .Rotovany = False
            Erase .PodUtvary
        End With
        ListaDielov.Add(Diel)

        With Diel
            .Nazov = "ITEM02"
            .Farba = Color.Orange
            .Mnozstvo = 25
            .U = New Rectangle(0, 0, 40, 80)
            .ID = 0
            .UmiestneneMnozstvo = 0
            .Rotovany = False
            Erase .PodUtvary
        End With
        ListaDielov.Add(Diel)

        With Diel
            .Nazov = "ITEM03"
            .Farba = Color.YellowGreen
            .Mnozstvo = 18
            .U = New Rectangle(0, 0, 20, 70)
            .ID = 0
            .UmiestneneMnozstvo = 0
            .Rotovany = False
            Erase .PodUtvary
        End With
        ListaDielov.Add(Diel)

        With Diel
            .Nazov = "ITEM04"
            .Farba = Color.Yellow
            .Mnozstvo = 40
            .U = New Rectangle(0, 0, 17, 60)
            .ID = 0
            .UmiestneneMnozstvo = 0
            .Rotovany = False
            Erase .PodUtvary
        End With
        ListaDielov.Add(Diel)

        With Diel
            .Nazov = "ITEM05"
            .Farba = Color.Violet
            .Mnozstvo = 70
            .U = New Rectangle(0, 0, 39, 17)
            .ID = 0
            .UmiestneneMnozstvo = 0
            .Rotovany = False
            Erase .PodUtvary
        End With
        ListaDielov.Add(Diel)

        With Diel
            .Nazov = "ITEM06"
            .Farba = Color.Turquoise
            .Mnozstvo = 15
            .U = New Rectangle(0, 0, 25, 25)
            .ID = 0
            .UmiestneneMnozstvo = 0
            .Rotovany = False
            Erase .PodUtvary
        End With
        ListaDielov.Add(Diel)

        With Diel
            .Nazov = "ITEM07"
            .Farba = Color.Teal
            .Mnozstvo = 23
            .U = New Rectangle(0, 0, 10, 80)
            .ID = 0
            .UmiestneneMnozstvo = 0
            .Rotovany = False
            Erase .PodUtvary
        End With
        ListaDielov.Add(Diel)

        For I As Integer = 0 To ListaDielov.Count - 1
            ReDim Preserve FORMULAR_KVADRATURA_DIEL(FORMULAR_KVADRATURA_DIEL.Length - 1 + 1)
            FORMULAR_KVADRATURA_DIEL(FORMULAR_KVADRATURA_DIEL.Length - 1) = ListaDielov(I)
        Next

        Form_KVADRATURA.ListBox_diely.Items.Clear()

        For I As Integer = 0 To FORMULAR_KVADRATURA_DIEL.Length - 1
            Form_KVADRATURA.ListBox_diely.Items.Add(FORMULAR_KVADRATURA_DIEL(I))
        Next

        Form_KVADRATURA.Panel_zmazat_polotovar.BackgroundImage = IKONA_KOS
        Form_KVADRATURA.Panel_zmazat_diel.BackgroundImage = IKONA_KOS

        Form_KVADRATURA.Panel_up_polot.BackgroundImage = POSTUP_UP_ARROW
        Form_KVADRATURA.Panel_down_polot.BackgroundImage = POSTUP_DOWN_ARROW
        Form_KVADRATURA.Panel_up_diel.BackgroundImage = POSTUP_UP_ARROW
        Form_KVADRATURA.Panel_down_diel.BackgroundImage = POSTUP_DOWN_ARROW

        Form_KVADRATURA.Panel_nove_rozvrhnutie.BackgroundImage = IKONA_FILE_NEW
        Form_KVADRATURA.Panel_nacitat_rozvrhnutie.BackgroundImage = IKONA_FILE_OPEN
        Form_KVADRATURA.Panel_ulozit_rozvrhnutie.BackgroundImage = IKONA_FILE_SAVE


        Form_KVADRATURA.Panel_html_export.BackgroundImage = IKONA_HTML_EXPORT

        ' Set only after every control has been filled, so that Show and AKTUALIZUJ_KVADRATURU run
        ' with the flag already True.
        FORMULAR_KVADRATURA_HODNOTY_DOSADENE_DO_FORMULARU = True
        Form_KVADRATURA.Show()
        Form_KVADRATURA.AKTUALIZUJ_KVADRATURU()

    End Sub

End Class
