' Handles the drawing panel's coordinate work and the start of circle drawing. Mouse pixels become
' drawing coordinates through SURADNICA_MYS_OD_BODU_P0. STVOREC_GRIDU_LOKALIZACIA then snaps that
' point to grid nodes at seven step sizes and stores a square around each node.
' PREVEZMI_NACITANE_HODNOTY puts a loaded project's arrays and colours into the form's shared
' fields. The tool panels switch the line-style, segment and circle instructions on and off. The
' circle tool follows a click sequence: the first click sets the radius, the second sets a
' direction, and PROCEDURA_VERIFIKACIE sorts both angles into quadrants using
' uhol_vektora_v_rovine360.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Threading
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to PROCEDURA_VYTVOR_HYSTORIU at the end of PREVEZMI_NACITANE_HODNOTY, so it must be
    ''' set before that call.
    ''' </summary>
    Public PREKLAD_HYSTORIA_NACITANY_SUBOR As String
    ''' <summary>
    ''' ShowDialog is modal, so this returns only after the open-file form closes.
    ''' </summary>
    Public Sub PROCEDURA_NACITAJ()
        Form_OpenFile.ShowDialog()
    End Sub
    Private Sub OtvoriťToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtvoriťToolStripMenuItem.Click
        PROCEDURA_NACITAJ()
    End Sub
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

    End Sub
    ''' <summary>
    ''' These flags record which drawing instruction is active; the panel click handlers read them
    ''' to decide between cancelling and starting a tool.
    ''' </summary>
    Public REFERENCNA_CIARA_FORMULAR_ZOBRAZENY As Boolean
    Public REFERENCNA_CIARA As TYP_CIARY
    Public KRESLENIE_USECKY_NX As Boolean
    Public KRESLENIE_KRUZNICE As Boolean

    Public KRESLENIE_KRUZNICE_KRUZNICA As KRUH
    Public KRESLENIE_KRUZNICE_KRUZNICA_NAKRESLENA As Boolean
    Public KRESLENIE_KRUZNICE_POLOMER_USECKA As USECKA
    ''' <summary>
    ''' Two phase flags for the circle tool; the click handlers below act only while phase 0 is set
    ''' and phase 1 is not.
    ''' </summary>
    Public FAZA_KRESLENIA_KRUZNICE(1) As Boolean

    ''' <summary>
    ''' Validity flags for the two circle clicks; the first becomes False when the radius gives an
    ''' arc length of about zero.
    ''' </summary>
    Public KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK1 As Boolean
    Public KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK2 As Boolean
    ''' <summary>
    ''' Counts circle-tool clicks; KRESLENIE_KRUZNICE_PRVY_KLIK acts at 1 and
    ''' KRESLENIE_KRUZNICE_DRUHY_KLIK at 2.
    ''' </summary>
    Public KRESLENIE_KRUZNICE_POCITADLO_KLIKOV As Integer
    Public KRESLENIE_KRUZNICE_UHOL As USECKA
    Public KRESLENIE_KRUZNICE_UHOL_CISLO As Double
    ''' <summary>
    ''' Quadrant numbers 1 to 4 that PROCEDURA_VERIFIKACIE gives to the radius line's angle
    ''' (default) and to the cursor's angle (current).
    ''' </summary>
    Public KRESLENIE_KRUZNICE_KVADRANT_DEFAULT As Integer
    Public KRESLENIE_KRUZNICE_KVADRANT_PREKLAPAC As Boolean
    Public KRESLENIE_KRUZNICE_UHOL_PRVA_CIARA As Double
    Public KRESLENIE_KRUZNICE_KVADRANT_AKTUALNY As Integer

    Public NULOVY_BOD() As POCIATOK_FREZOVANIA
    Public UNIVERZALNY_PROFIL() As UNIVERZALNY_PROFIL_STR
    Public POSTUP() As OBRABACI_POSTUP
    Public POLOTOVAR() As OBRABACI_POLOTOVAR

    Public Sub PREVEZMI_FORMULARU_OTVOR_SUBOR(ByVal x As Boolean)
        formular_uz_otvoreny_otvor_subor = x
    End Sub
    ''' <summary>
    ''' Collects every run of consecutive decimal digits as one integer; signs, decimal points and
    ''' all other characters only separate runs. For example, "X-12.5Y3" gives {12, 5, 3}, and an
    ''' empty or digit-free string gives an empty array.
    ''' </summary>
    Public Function EXTRAHUJ_CELE_CISLA_Z_RETAZCA(ByVal X As String) As Integer()
        Dim T1 As String = X
        Dim ZBIERKA_CISEL As Integer() = {}
        Dim POCITADLO_CISIEL As Integer = -1
        Dim ZASOBNIK_CISLA As String = ""
        Dim POCOCIATOK_CISLA As Boolean = False
        ' A run is flushed when a non-digit follows it or when it reaches the end of the string.
        For PL = 0 To T1.Length - 1
            If Char.IsDigit(T1(PL)) Then
                ZASOBNIK_CISLA = ZASOBNIK_CISLA + T1(PL)
                POCOCIATOK_CISLA = True
                ' Clearing the flag on the last character forces the check below to flush a run
                ' that ends the string.
                If PL = T1.Length - 1 Then
                    POCOCIATOK_CISLA = False
                End If
            Else
                POCOCIATOK_CISLA = False
            End If
            If POCOCIATOK_CISLA = False And ZASOBNIK_CISLA.Length > 0 Then
                POCITADLO_CISIEL += 1
                ReDim Preserve ZBIERKA_CISEL(POCITADLO_CISIEL)
                ' The digit string is converted implicitly to Integer; a run larger than
                ' Integer.MaxValue fails here with an overflow.
                ZBIERKA_CISEL(POCITADLO_CISIEL) = ZASOBNIK_CISLA
                ZASOBNIK_CISLA = ""
            End If

        Next
        Return ZBIERKA_CISEL

    End Function
    ''' <summary>
    ''' Loads a project's data into the form. Arrays are reference types, so after these assignments
    ''' the form's fields and the caller share the same arrays. G must hold at least four colours:
    ''' crosshair, text, frame and frame background, in that order.
    ''' </summary>
    Public Sub PREVEZMI_NACITANE_HODNOTY(ByVal WP_INDEX As Integer, ByVal WP() As B, ByVal X() As B, ByVal L() As USECKA, ByVal C() As KRUH, ByVal NB() As POCIATOK_FREZOVANIA, ByVal UP() As UNIVERZALNY_PROFIL_STR, ByVal P As System.Drawing.Color, ByVal G() As System.Drawing.Color, ByVal POS() As OBRABACI_POSTUP, ByVal PL() As OBRABACI_POLOTOVAR)
        Cursor = Cursors.WaitCursor
        ' The assignment on the next line replaces whatever array the ReDim produced.
        ReDim Preserve POHLAD(WP.Length - 1)
        POHLAD = WP
        INDEX_POHLADU = WP_INDEX
        ReDim Preserve BOD(X.Length - 1)
        BOD = X
        ReDim Preserve PRIAMKA(L.Length - 1)
        PRIAMKA = L
        ReDim Preserve KRUZNICA(C.Length - 1)
        KRUZNICA = C
        ReDim Preserve NULOVY_BOD(NB.Length - 1)
        NULOVY_BOD = NB
        ReDim Preserve UNIVERZALNY_PROFIL(UP.Length - 1)
        UNIVERZALNY_PROFIL = UP
        ReDim Preserve POSTUP(POS.Length - 1)
        POSTUP = POS
        ReDim Preserve POLOTOVAR(PL.Length - 1)
        POLOTOVAR = PL
        ' Upper bound -1 leaves KOTA as an empty array, so no dimensions stay from the previous
        ' project.
        ReDim Preserve KOTA(-1)
        ' Output parameters of each stock piece are recomputed from its input parameters, not
        ' taken from the loaded data.
        For T_POLOTOVAR = 0 To POLOTOVAR.Length - 1
            POLOTOVAR(T_POLOTOVAR).VYSTUPNE_PARAMETRE_POLOTOVARU = VYPOCITAJ_POLOTOVAR(POLOTOVAR(T_POLOTOVAR).VSTUPNE_PARAMETRE_POLOTOVARU)
        Next
        ' Runs after the stock pieces are recomputed, so ZAVED_POSTUP sees up-to-date outputs.
        ZAVED_POSTUP()
        FARBA_POZADIA = P
        GRID_FARBA_ZAMERIAVAC = G(0)
        GRID_FARBA_TEXT = G(1)
        GRID_FARBA_RAMCEK = G(2)
        GRID_FARBA_POZADIE_RAMCEKU = G(3)
        ' History is built last, when every array and colour has been loaded.
        PROCEDURA_VYTVOR_HYSTORIU(PREKLAD_HYSTORIA_NACITANY_SUBOR)
        Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Cursor position in drawing coordinates, raw and grid-snapped; the circle methods below
    ''' choose one of the two by GRID_LOCKING.
    ''' </summary>
    Public SKUTOCNY_YX_Z_PANELU As B
    Public SKUTOCNY_YX_Z_PANELU_GRID As B
    Public formular_uz_otvoreny_otvor_subor As Boolean
    ''' <summary>
    ''' Turns a panel mouse position into drawing coordinates. The offset S and the view's X_Posun
    ''' are subtracted, and the result is divided by the view's Mierka. Y is negated because screen
    ''' Y grows downward. Example: MYS.X = 150, S.X = 50, X_Posun = 0, Mierka = 2 gives X = 50. A
    ''' Mierka of zero gives infinite or NaN values, not an exception, because / is floating
    ''' division.
    ''' </summary>
    Public Function SURADNICA_MYS_OD_BODU_P0(ByVal MYS As MYS_PANEL, ByVal S As B, ByVal BOD0 As B) As B
        Dim XY_MYS As B
        Dim XY_MYS_OD_BODU As B
        XY_MYS_OD_BODU.X = (MYS.X - S.X - BOD0.X_Posun) / BOD0.Mierka
        ' Y_Posun is added before the negation, so it has the opposite sign convention to X_Posun.
        XY_MYS_OD_BODU.Y = (MYS.Y - S.Y + BOD0.Y_Posun) * -1 / BOD0.Mierka

        Dim R = F_ABS(XY_MYS_OD_BODU.X, XY_MYS_OD_BODU.Y)
        Dim newX = OTOC_ABS_ALFA_VLOZ(R, POHLAD(INDEX_POHLADU).Uhol).X_new
        Dim newY = OTOC_ABS_ALFA_VLOZ(R, POHLAD(INDEX_POHLADU).Uhol).Y_new

        ' The result is a fresh point with unit scale, zero angle and a red label; other fields of
        ' B keep their default values.
        XY_MYS_OD_BODU.Mierka = 1
        XY_MYS_OD_BODU.FARBA = Color.Red
        XY_MYS_OD_BODU.Popis = "NEW POINT"
        XY_MYS_OD_BODU.Uhol = 0
        Return XY_MYS_OD_BODU

    End Function
    ''' <summary>
    ''' Same conversion as SURADNICA_MYS_OD_BODU_P0, but without dividing by Mierka, so the result
    ''' stays in panel pixel units.
    ''' </summary>
    Public Function SURADNICA_MYS_OD_BODU_P0_BEZ_MIERKY(ByVal MYS As MYS_PANEL, ByVal S As B, ByVal BOD0 As B) As B
        Dim XY_MYS As B
        Dim XY_MYS_OD_BODU As B
        XY_MYS_OD_BODU.X = (MYS.X - S.X - BOD0.X_Posun)
        XY_MYS_OD_BODU.Y = (MYS.Y - S.Y + BOD0.Y_Posun) * -1
        Dim R = F_ABS(XY_MYS_OD_BODU.X, XY_MYS_OD_BODU.Y)
        Dim newX = OTOC_ABS_ALFA_VLOZ(R, BOD(0).Uhol).X_new
        Dim newY = OTOC_ABS_ALFA_VLOZ(R, BOD(0).Uhol).Y_new

        XY_MYS_OD_BODU.Mierka = 1
        XY_MYS_OD_BODU.FARBA = Color.Red
        XY_MYS_OD_BODU.Popis = "NEW POINT"
        XY_MYS_OD_BODU.Uhol = 0
        Return XY_MYS_OD_BODU

    End Function
    Private Sub NovýProjektToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovýProjektToolStripMenuItem.Click
        NOVY_PROJEKT()
    End Sub

    Private Sub Panel1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseHover

    End Sub

    Private Sub Panel1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Leave
        Casovac_zastavenia_mysi.Stop()
    End Sub
    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RichTextBox1_VScroll(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_FARBA_POZADIA.Paint

    End Sub

    ''' <summary>
    ''' Grid display colours, filled from the loaded project in PREVEZMI_NACITANE_HODNOTY.
    ''' </summary>
    Public GRID_FARBA_ZAMERIAVAC As Color
    Public GRID_FARBA_RAMCEK As Color
    Public GRID_FARBA_POZADIE_RAMCEKU As Color
    Public GRID_FARBA_TEXT As Color
    ''' <summary>
    ''' For each grid step, a square (STVOREC) and its centre node (B), recomputed by
    ''' STVOREC_GRIDU_LOKALIZACIA on every call.
    ''' </summary>
    Dim GRID_STVOREC_0001M As STVOREC
    Dim GRID_BOD_0001 As B
    Dim GRID_STVOREC_001M As STVOREC
    Dim GRID_BOD_001 As B
    Dim GRID_STVOREC_01M As STVOREC
    Dim GRID_STVOREC_1M As STVOREC
    Dim GRID_BOD_1 As B
    Dim GRID_STVOREC_10M As STVOREC
    Dim GRID_BOD_10 As B
    Dim GRID_STVOREC_00001M As STVOREC
    Dim GRID_BOD_00001 As B
    Dim GRID_STVOREC_000001M As STVOREC
    Dim GRID_BOD_000001 As B

    ''' <summary>
    ''' Snaps the cursor's drawing position to the nearest grid node for steps 0.001, 0.01, 0.1, 1,
    ''' 10, 100 and 1000. For each step it stores the node and a square one step wide centred on it.
    ''' Corners go X1/Y1 top-left, X2/Y2 top-right, X3/Y3 bottom-right, X4/Y4 bottom-left, with Y
    ''' pointing up. Example with step 0.1 and newX = 12.34: 123.4 rounds to 123, so the node is
    ''' 12.3 and the square spans 12.25 to 12.35.
    ''' </summary>
    Public Sub STVOREC_GRIDU_LOKALIZACIA()

        ' The conversion runs twice, once for each coordinate; both calls see the same MYS and S.
        Dim X = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X
        Dim Y = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y

        ' The point then passes through OTOCXY_Vloz, and all snapping uses its output.
        Dim newX = OTOCXY_Vloz(X, Y).X_new
        Dim newY = OTOCXY_Vloz(X, Y).Y_new

        Dim A As Double
        Dim B000001 As Double
        Dim C00001 As Double
        Dim D0001 As Double
        Dim E001 As Double
        Dim F01 As Double
        Dim G1 As Double
        Dim H10 As Double
        Dim DESATINNE_MIESTA As Integer
        DESATINNE_MIESTA = 0
        ' Rounding to zero decimals picks the nearest multiple of the step, with halves going away
        ' from zero. At step 100, for example, 250 snaps to 300 and -250 to -300.
        A = Math.Round(newX / 0.001, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)
        B000001 = Math.Round(newY / 0.001, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)

        ' Rounding to 5 decimals here and for the node trims floating-point noise from multiplying
        ' by 0.001.
        GRID_STVOREC_000001M.X1 = Math.Round(A * 0.001 - 0.0005, 5, MidpointRounding.AwayFromZero)
        GRID_STVOREC_000001M.Y1 = Math.Round(B000001 * 0.001 + 0.0005, 5, MidpointRounding.AwayFromZero)

        GRID_STVOREC_000001M.X2 = A * 0.001 + 0.0005
        GRID_STVOREC_000001M.Y2 = B000001 * 0.001 + 0.0005

        GRID_STVOREC_000001M.X3 = A * 0.001 + 0.0005
        GRID_STVOREC_000001M.Y3 = B000001 * 0.001 - 0.0005

        GRID_STVOREC_000001M.X4 = A * 0.001 - 0.0005
        GRID_STVOREC_000001M.Y4 = B000001 * 0.001 - 0.0005

        GRID_BOD_000001.X = Math.Round(A * 0.001, 5, MidpointRounding.AwayFromZero)
        GRID_BOD_000001.Y = Math.Round(B000001 * 0.001, 5, MidpointRounding.AwayFromZero)


        ' The same locals are reused, one position further along, for each coarser step; each pair
        ' is reassigned before it is read.
        B000001 = Math.Round(newX / 0.01, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)
        C00001 = Math.Round(newY / 0.01, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)

        GRID_STVOREC_00001M.X1 = B000001 * 0.01 - 0.005
        GRID_STVOREC_00001M.Y1 = C00001 * 0.01 + 0.005

        GRID_STVOREC_00001M.X2 = B000001 * 0.01 + 0.005
        GRID_STVOREC_00001M.Y2 = C00001 * 0.01 + 0.005

        GRID_STVOREC_00001M.X3 = B000001 * 0.01 + 0.005
        GRID_STVOREC_00001M.Y3 = C00001 * 0.01 - 0.005

        GRID_STVOREC_00001M.X4 = B000001 * 0.01 - 0.005
        GRID_STVOREC_00001M.Y4 = C00001 * 0.01 - 0.005

        GRID_BOD_00001.X = Math.Round(B000001 * 0.01, 4, MidpointRounding.AwayFromZero)
        GRID_BOD_00001.Y = Math.Round(C00001 * 0.01, 4, MidpointRounding.AwayFromZero)

        ' Step 0.1; the node is rounded to 4 decimals.
        C00001 = Math.Round(newX / 0.1, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)
        D0001 = Math.Round(newY / 0.1, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)

        GRID_STVOREC_0001M.X1 = C00001 * 0.1 - 0.05
        GRID_STVOREC_0001M.Y1 = D0001 * 0.1 + 0.05

        GRID_STVOREC_0001M.X2 = C00001 * 0.1 + 0.05
        GRID_STVOREC_0001M.Y2 = D0001 * 0.1 + 0.05

        GRID_STVOREC_0001M.X3 = C00001 * 0.1 + 0.05
        GRID_STVOREC_0001M.Y3 = D0001 * 0.1 - 0.05

        GRID_STVOREC_0001M.X4 = C00001 * 0.1 - 0.05
        GRID_STVOREC_0001M.Y4 = D0001 * 0.1 - 0.05

        GRID_BOD_0001.X = Math.Round(C00001 * 0.1, 4, MidpointRounding.AwayFromZero)
        GRID_BOD_0001.Y = Math.Round(D0001 * 0.1, 4, MidpointRounding.AwayFromZero)

        ' Step 1 needs no division; the coordinate is simply rounded to a whole number.
        D0001 = Math.Round(newX, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)
        E001 = Math.Round(newY, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)

        GRID_STVOREC_001M.X1 = D0001 - 0.5
        GRID_STVOREC_001M.Y1 = E001 + 0.5

        GRID_STVOREC_001M.X2 = D0001 + 0.5
        GRID_STVOREC_001M.Y2 = E001 + 0.5

        GRID_STVOREC_001M.X3 = D0001 + 0.5
        GRID_STVOREC_001M.Y3 = E001 - 0.5

        GRID_STVOREC_001M.X4 = D0001 - 0.5
        GRID_STVOREC_001M.Y4 = E001 - 0.5

        GRID_BOD_001.X = Math.Round(D0001, 4, MidpointRounding.AwayFromZero)
        GRID_BOD_001.Y = Math.Round(E001, 4, MidpointRounding.AwayFromZero)

        ' Step 10: divide, round, then multiply back; the half-width is 5.
        E001 = Math.Round(newX / 10, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)
        F01 = Math.Round(newY / 10, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)

        GRID_STVOREC_01M.X1 = E001 * 10 - 5
        GRID_STVOREC_01M.Y1 = F01 * 10 + 5

        GRID_STVOREC_01M.X2 = E001 * 10 + 5
        GRID_STVOREC_01M.Y2 = F01 * 10 + 5

        GRID_STVOREC_01M.X3 = E001 * 10 + 5
        GRID_STVOREC_01M.Y3 = F01 * 10 - 5

        GRID_STVOREC_01M.X4 = E001 * 10 - 5
        GRID_STVOREC_01M.Y4 = F01 * 10 - 5

        GRID_BOD_01.X = Math.Round(E001 * 10, 4, MidpointRounding.AwayFromZero)
        GRID_BOD_01.Y = Math.Round(F01 * 10, 4, MidpointRounding.AwayFromZero)

        ' Step 100: the half-width is 50.
        F01 = Math.Round(newX / 100, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)
        G1 = Math.Round(newY / 100, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)

        GRID_STVOREC_1M.X1 = F01 * 100 - 50
        GRID_STVOREC_1M.Y1 = G1 * 100 + 50

        GRID_STVOREC_1M.X2 = F01 * 100 + 50
        GRID_STVOREC_1M.Y2 = G1 * 100 + 50

        GRID_STVOREC_1M.X3 = F01 * 100 + 50
        GRID_STVOREC_1M.Y3 = G1 * 100 - 50

        GRID_STVOREC_1M.X4 = F01 * 100 - 50
        GRID_STVOREC_1M.Y4 = G1 * 100 - 50

        ' For steps 100 and 1000 the node is rounded to whole numbers, since these multiples are
        ' already integers.
        GRID_BOD_1.X = Math.Round(F01 * 100, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)
        GRID_BOD_1.Y = Math.Round(G1 * 100, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)


        ' Step 1000: the half-width is 500.
        G1 = Math.Round(newX / 1000, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)
        H10 = Math.Round(newY / 1000, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)

        GRID_STVOREC_10M.X1 = G1 * 1000 - 500
        GRID_STVOREC_10M.Y1 = H10 * 1000 + 500

        GRID_STVOREC_10M.X2 = G1 * 1000 + 500
        GRID_STVOREC_10M.Y2 = H10 * 1000 + 500

        GRID_STVOREC_10M.X3 = G1 * 1000 + 500
        GRID_STVOREC_10M.Y3 = H10 * 1000 - 500

        GRID_STVOREC_10M.X4 = G1 * 1000 - 500
        GRID_STVOREC_10M.Y4 = H10 * 1000 - 500

        GRID_BOD_10.X = Math.Round(G1 * 1000, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)
        GRID_BOD_10.Y = Math.Round(H10 * 1000, DESATINNE_MIESTA, MidpointRounding.AwayFromZero)


    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MriežkaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MriežkaToolStripMenuItem.Click


    End Sub
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form_GRID_SETTING.Show()
    End Sub
    ''' <summary>
    ''' Draws a 32×32 preview of a line style into the line-definition panel. The bitmap starts
    ''' black, and the black is made transparent at the end. A band of the line colour's RGB inverse
    ''' is drawn behind the line so the line stands out. The band is 2 × HRUBKA + 2 pixels tall and
    ''' centred on row 16.
    ''' </summary>
    Public Sub PROCEDURA_VYTVOR_IKONU_CIARY(ByVal X As TYP_CIARY)
        Dim OBAZOK_LINIE As New Bitmap(32, 32)
        Dim GRAFIKA_OBAZKU_LINIE As Graphics = Graphics.FromImage(OBAZOK_LINIE)
        GRAFIKA_OBAZKU_LINIE.SmoothingMode = SmoothingMode.None
        GRAFIKA_OBAZKU_LINIE.FillRectangle(Brushes.Black, 0, 0, 32, 32)
        Dim LINIA As Pen
        LINIA = New System.Drawing.Pen(X.FARBA, X.HRUBKA)
        Dim POMOCNY_REGISTER_KOREKCIE As New SolidBrush(Color.FromArgb(255 - X.FARBA.R, 255 - X.FARBA.G, 255 - X.FARBA.B))
        ' The band's top is 16 - (HRUBKA + 1), so it reaches HRUBKA + 1 pixels on each side of the
        ' line.
        GRAFIKA_OBAZKU_LINIE.FillRectangle(POMOCNY_REGISTER_KOREKCIE, 0, 16 - (X.HRUBKA + 1), 32, X.HRUBKA + X.HRUBKA + 2)
        LINIA.DashStyle = X.STYL
        GRAFIKA_OBAZKU_LINIE.DrawLine(LINIA, 0, 16, 32, 16)
        ' A black line would disappear in MakeTransparent(Color.Black), so it is redrawn in the
        ' almost-black (0, 0, 1), which stays opaque.
        If LINIA.Color = Color.Black Then
            Using PERO_KOREKCIE As New Pen(Color.FromArgb(0, 0, 1), X.HRUBKA)
                PERO_KOREKCIE.DashStyle = X.STYL
                GRAFIKA_OBAZKU_LINIE.DrawLine(PERO_KOREKCIE, 0, 16, 32, 16)
            End Using
        End If
        LINIA.Dispose()
        POMOCNY_REGISTER_KOREKCIE.Dispose()
        GRAFIKA_OBAZKU_LINIE.Dispose()

        ' Only pixels that remain exactly black become transparent, meaning the background outside
        ' the band.
        OBAZOK_LINIE.MakeTransparent(Color.Black)
        ' The new image is installed before the old one is disposed, so the panel never holds a
        ' disposed image.
        Dim STARY_OBRAZOK As Image = Panel_line_definition.BackgroundImage
        Panel_line_definition.BackgroundImage = OBAZOK_LINIE
        If STARY_OBRAZOK IsNot Nothing Then STARY_OBRAZOK.Dispose()
    End Sub
    ''' <summary>
    ''' Toggle: clicking while the line-style form is shown only cancels it. Otherwise all
    ''' instructions are cancelled first, so only one tool is ever active, and then the line-style
    ''' instruction starts. The two panels below follow the same pattern for segments and circles.
    ''' </summary>
    Private Sub Panel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_line_definition.Click
        If REFERENCNA_CIARA_FORMULAR_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_TYP_CIARY()
        End If

    End Sub

    Private Sub Panel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_kreslenie_useka.Click
        If KRESLENIE_USECKY_NX = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KRESLENIE_USECKY()
        End If

    End Sub

    Private Sub Panel_kreslenie_kruznice_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_kreslenie_kruznice.Click

        If KRESLENIE_KRUZNICE = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_KRESLENIE_KRUZNICE()
        End If

    End Sub

    Private Sub Button19_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Returns the counterclockwise angle in degrees, in [0, 360), of the vector from (x1, y1) to
    ''' (x2, y2). The angle comes from the dot product with a reference vector (100, 0). Examples:
    ''' to (1, 0) gives 0, to (0, 1) gives 90, to (-1, 0) gives 180, to (0, -1) gives 270.
    ''' Coincident points give 0/0, so the result is NaN.
    ''' </summary>
    Public Shared Function uhol_vektora_v_rovine360(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        Dim L As USECKA
        L.X1 = x1
        L.Y1 = y1
        L.X2 = x2
        L.Y2 = y2
        Dim s1 As Double
        Dim s2 As Double

        Dim SKALARNY_SUCIN As Double
        Dim KOLIKO_KRAT_VAYCI As Double
        Dim kolikorty As Double
        Dim uhol_stupne2 As Double
        Dim pomocna As Boolean
        pomocna = True
        ' s is the first point minus the second, which is the reverse of the vector whose angle is
        ' returned; the 180 added below turns it back.
        s1 = L.X1 - L.X2
        s2 = L.Y1 - L.Y2

        ' acos only covers 0 to 180, so the sign of s2 chooses which half-plane the result falls
        ' in.
        If s2 < 0 Then 'vypocet uhlu  Znamienko uhla
            pomocna = False
        Else
            pomocna = True
        End If
        ' Dot product with (100, 0); the length of 100 cancels out against Sqrt(10000) below,
        ' leaving s1 / |s|.
        SKALARNY_SUCIN = s1 * 100 + s2 * 0
        KOLIKO_KRAT_VAYCI = Math.Sqrt((Math.Pow(s1, 2)) + (Math.Pow(s2, 2))) * Math.Sqrt(10000)   'výpočet dĺžky A

        kolikorty = SKALARNY_SUCIN / KOLIKO_KRAT_VAYCI

        ' The angle between s and +X, from 0 to 180 degrees.
        uhol_stupne2 = Math.Acos(kolikorty) * (180 / Math.PI)

        ' With s2 < 0 the target vector points upward, so the result is 180 - a, in (0, 180].
        ' Otherwise it is 180 + a, in [180, 360].
        If pomocna = False Then
            uhol_stupne2 = (uhol_stupne2 * -1) + 180
        Else
            uhol_stupne2 = 180 + uhol_stupne2
        End If
        ' 360 is folded to 0, so the result stays in [0, 360).
        If uhol_stupne2 = 360 Then
            uhol_stupne2 = 0
        End If
        Return uhol_stupne2
    End Function
    ''' <summary>
    ''' Same calculation as the coordinate overload, taking the start and end points of a segment.
    ''' </summary>
    Public Shared Function uhol_vektora_v_rovine360(ByVal L As USECKA) As Double
        Dim s1 As Double
        Dim s2 As Double

        Dim SKALARNY_SUCIN As Double
        Dim KOLIKO_KRAT_VAYCI As Double
        Dim kolikorty As Double
        Dim uhol_stupne2 As Double
        Dim pomocna As Boolean
        pomocna = True
        s1 = L.X1 - L.X2
        s2 = L.Y1 - L.Y2

        If s2 < 0 Then 'vypocet uhlu  Znamienko uhla
            pomocna = False
        Else
            pomocna = True
        End If
        SKALARNY_SUCIN = s1 * 100 + s2 * 0
        KOLIKO_KRAT_VAYCI = Math.Sqrt((Math.Pow(s1, 2)) + (Math.Pow(s2, 2))) * Math.Sqrt(10000)   'výpočet dĺžky A

        kolikorty = SKALARNY_SUCIN / KOLIKO_KRAT_VAYCI

        uhol_stupne2 = Math.Acos(kolikorty) * (180 / Math.PI)

        If pomocna = False Then
            uhol_stupne2 = (uhol_stupne2 * -1) + 180
        Else
            uhol_stupne2 = 180 + uhol_stupne2

        End If
        If uhol_stupne2 = 360 Then
            uhol_stupne2 = 0
        End If
        Return uhol_stupne2


    End Function

    ''' <summary>
    ''' Same calculation, taking two points; the direction goes from X1Y1 to X2Y2.
    ''' </summary>
    Public Shared Function uhol_vektora_v_rovine360(ByVal X1Y1 As B, ByVal X2Y2 As B) As Double
        Dim L As USECKA
        L.Nazov = "L"
        L.X1 = X1Y1.X
        L.Y1 = X1Y1.Y
        L.X2 = X2Y2.X
        L.Y2 = X2Y2.Y
        Dim s1 As Double
        Dim s2 As Double

        Dim SKALARNY_SUCIN As Double
        Dim KOLIKO_KRAT_VAYCI As Double
        Dim kolikorty As Double
        Dim uhol_stupne2 As Double
        Dim pomocna As Boolean
        pomocna = True
        s1 = L.X1 - L.X2
        s2 = L.Y1 - L.Y2

        If s2 < 0 Then 'vypocet uhlu  Znamienko uhla
            pomocna = False
        Else
            pomocna = True
        End If
        SKALARNY_SUCIN = s1 * 100 + s2 * 0
        KOLIKO_KRAT_VAYCI = Math.Sqrt((Math.Pow(s1, 2)) + (Math.Pow(s2, 2))) * Math.Sqrt(10000)   'výpočet dĺžky A

        kolikorty = SKALARNY_SUCIN / KOLIKO_KRAT_VAYCI

        uhol_stupne2 = Math.Acos(kolikorty) * (180 / Math.PI)

        If pomocna = False Then
            uhol_stupne2 = (uhol_stupne2 * -1) + 180
        Else
            uhol_stupne2 = 180 + uhol_stupne2

        End If
        If uhol_stupne2 = 360 Then
            uhol_stupne2 = 0
        End If
        Return uhol_stupne2

    End Function

    ''' <summary>
    ''' First circle-tool click. It acts only in phase 0 with the click counter at 1. The cursor
    ''' position becomes the end of the radius segment, and the circle becomes a full 360-degree arc
    ''' in the current reference line style.
    ''' </summary>
    Public Sub KRESLENIE_KRUZNICE_PRVY_KLIK()
        If KRESLENIE_KRUZNICE = True And FAZA_KRESLENIA_KRUZNICE(0) = True And FAZA_KRESLENIA_KRUZNICE(1) = False And KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 1 Then
            Dim DX As Double
            Dim DY As Double
            Dim DT2 As Double
            ' With GRID_LOCKING set, the snapped cursor position is used instead of the raw one.
            If Not GRID_LOCKING Then
                KRESLENIE_KRUZNICE_POLOMER_USECKA.X2 = SKUTOCNY_YX_Z_PANELU.X
                KRESLENIE_KRUZNICE_POLOMER_USECKA.Y2 = SKUTOCNY_YX_Z_PANELU.Y
            Else
                KRESLENIE_KRUZNICE_POLOMER_USECKA.X2 = SKUTOCNY_YX_Z_PANELU_GRID.X
                KRESLENIE_KRUZNICE_POLOMER_USECKA.Y2 = SKUTOCNY_YX_Z_PANELU_GRID.Y
            End If

            DX = Math.Abs(KRESLENIE_KRUZNICE_POLOMER_USECKA.X2 - KRESLENIE_KRUZNICE_POLOMER_USECKA.X1)
            DY = Math.Abs(KRESLENIE_KRUZNICE_POLOMER_USECKA.Y2 - KRESLENIE_KRUZNICE_POLOMER_USECKA.Y1)
            ' Radius is F_ABS of the absolute X and Y offsets from the segment's start point
            ' X1/Y1.
            DT2 = F_ABS(DX, DY)
            KRESLENIE_KRUZNICE_KRUZNICA.Polomer = DT2
            KRESLENIE_KRUZNICE_KRUZNICA.START_UHOL = 0
            KRESLENIE_KRUZNICE_KRUZNICA.rozstupovy_uhol = 360
            KRESLENIE_KRUZNICE_KRUZNICA.typ_ciary = REFERENCNA_CIARA.STYL
            KRESLENIE_KRUZNICE_KRUZNICA.farba_ciary = REFERENCNA_CIARA.FARBA
            KRESLENIE_KRUZNICE_KRUZNICA.hrubka_ciary = REFERENCNA_CIARA.HRUBKA
            ' An arc length within 0.001 of zero, for example when the click falls on the start
            ' point, marks the first click invalid.
            If DVE_HODNOTY_ROVNOST(DLZKA_OBLUKU(KRESLENIE_KRUZNICE_KRUZNICA), 0, 0.001) Then
                KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK1 = False
            Else
                KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK1 = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Second circle-tool click, acting only with the counter at 2. It stores the cursor as the end
    ''' of the angle segment and lets PROCEDURA_VERIFIKACIE classify the angles. The second-click
    ''' flag below is set even when the guard does not match.
    ''' </summary>
    Public Sub KRESLENIE_KRUZNICE_DRUHY_KLIK()
        If KRESLENIE_KRUZNICE = True And FAZA_KRESLENIA_KRUZNICE(0) = True And FAZA_KRESLENIA_KRUZNICE(1) = False And KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 2 Then
            If Not GRID_LOCKING Then
                KRESLENIE_KRUZNICE_UHOL.X2 = SKUTOCNY_YX_Z_PANELU.X
                KRESLENIE_KRUZNICE_UHOL.Y2 = SKUTOCNY_YX_Z_PANELU.Y
                PROCEDURA_VERIFIKACIE()
            Else
                KRESLENIE_KRUZNICE_UHOL.X2 = SKUTOCNY_YX_Z_PANELU_GRID.X
                KRESLENIE_KRUZNICE_UHOL.Y2 = SKUTOCNY_YX_Z_PANELU_GRID.Y
                PROCEDURA_VERIFIKACIE()
            End If

        End If
        KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK2 = True
    End Sub


    ''' <summary>
    ''' Compares the cursor's direction from the circle centre with the direction of the radius
    ''' segment. It sets the circle's span to 180 degrees and hands both angles and their quadrants
    ''' to PROCEDURA_VERIFIKACIE_2.
    ''' </summary>
    Public Sub PROCEDURA_VERIFIKACIE()
        Dim D_DEFAULT As Integer
        Dim D_AKTUALNY As Integer
        Dim DX As Double
        Dim DY As Double
        ' The raw or snapped cursor is chosen by GRID_LOCKING, the same choice the click handlers
        ' make.
        If Not GRID_LOCKING Then
            DX = SKUTOCNY_YX_Z_PANELU.X - KRESLENIE_KRUZNICE_KRUZNICA.X
            DY = SKUTOCNY_YX_Z_PANELU.Y - KRESLENIE_KRUZNICE_KRUZNICA.Y
        Else
            DX = SKUTOCNY_YX_Z_PANELU_GRID.X - KRESLENIE_KRUZNICE_KRUZNICA.X
            DY = SKUTOCNY_YX_Z_PANELU_GRID.Y - KRESLENIE_KRUZNICE_KRUZNICA.Y
        End If

        ' The angle of (DX, DY) is the cursor's direction as seen from the centre.
        KRESLENIE_KRUZNICE_UHOL_CISLO = uhol_vektora_v_rovine360(0, 0, DX, DY)
        KRESLENIE_KRUZNICE_UHOL_PRVA_CIARA = uhol_vektora_v_rovine360(KRESLENIE_KRUZNICE_POLOMER_USECKA.X1, KRESLENIE_KRUZNICE_POLOMER_USECKA.Y1, KRESLENIE_KRUZNICE_POLOMER_USECKA.X2, KRESLENIE_KRUZNICE_POLOMER_USECKA.Y2)

        ' Span is fixed at 180 here, replacing the 360 set on the first click.
        KRESLENIE_KRUZNICE_KRUZNICA.rozstupovy_uhol = 180
        Dim DEF As Double = KRESLENIE_KRUZNICE_UHOL_PRVA_CIARA
        Dim AKTUALNY As Double = KRESLENIE_KRUZNICE_UHOL_CISLO


        ' uhol_vektora_v_rovine360 already folds 360 to 0, so this line only covers other sources
        ' of the value.
        If DEF = 360 Then DEF = 0
        ' Each 90-degree band maps to one quadrant: 0 to 90 is 1, 90 to 180 is 2, 180 to 270 is 3,
        ' 270 to 360 is 4. Example: 45 gives 1 and 200 gives 3. A NaN angle matches no band, so
        ' the local stays 0 and the field keeps its earlier value.
        If DEF >= 0 And DEF < 90 Then D_DEFAULT = 1 : KRESLENIE_KRUZNICE_KVADRANT_DEFAULT = D_DEFAULT
        If DEF >= 90 And DEF < 180 Then D_DEFAULT = 2 : KRESLENIE_KRUZNICE_KVADRANT_DEFAULT = D_DEFAULT
        If DEF >= 180 And DEF < 270 Then D_DEFAULT = 3 : KRESLENIE_KRUZNICE_KVADRANT_DEFAULT = D_DEFAULT
        If DEF >= 270 And DEF < 360 Then D_DEFAULT = 4 : KRESLENIE_KRUZNICE_KVADRANT_DEFAULT = D_DEFAULT

        If AKTUALNY = 360 Then AKTUALNY = 0
        If AKTUALNY >= 0 And AKTUALNY < 90 Then D_AKTUALNY = 1 : KRESLENIE_KRUZNICE_KVADRANT_AKTUALNY = D_AKTUALNY
        If AKTUALNY >= 90 And AKTUALNY < 180 Then D_AKTUALNY = 2 : KRESLENIE_KRUZNICE_KVADRANT_AKTUALNY = D_AKTUALNY
        If AKTUALNY >= 180 And AKTUALNY < 270 Then D_AKTUALNY = 3 : KRESLENIE_KRUZNICE_KVADRANT_AKTUALNY = D_AKTUALNY
        If AKTUALNY >= 270 And AKTUALNY < 360 Then D_AKTUALNY = 4 : KRESLENIE_KRUZNICE_KVADRANT_AKTUALNY = D_AKTUALNY
        ' Both the raw angles and their quadrant numbers are passed on, so the next step does not
        ' need to read the fields.
        PROCEDURA_VERIFIKACIE_2(D_DEFAULT, D_AKTUALNY, DEF, AKTUALNY)

    End Sub
End Class
