' Opens the dialogs for defining a blank and for building row paths from profiles, and computes
' the rectangular boundary that encloses a set of profiles. Both menu handlers first check the
' shared NULOVY_BOD and UNIVERZALNY_PROFIL arrays. They then fill the dialog's combo boxes from
' those arrays and set the public state fields below, and only after that show the dialog.
' AUTOMATICKA_HRANICA_RIADKOVANIA moves profile points into a zero point's local frame, takes
' their padded bounding box there and maps its corners back with TRANSFORMUJ_NASPAT.
' FREZOVACI_POSTUP_KLON copies an operation record so that the copy's arrays are separate from the
' source's.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True, together with the _FORMULAR_ZOBRAZENY flag, when VKruzniciToolStripMenuItem_Click
    ''' opens the profile-path dialog.
    ''' </summary>
    Public FORMULAR_DRAHA_Z_PROFILU As Boolean
    ''' <summary>
    ''' Emptied each time the profile-path dialog opens, so results from an earlier session do not
    ''' carry over.
    ''' </summary>
    Public FORMULAR_DRAHA_Z_PROFILU_VYSTUP() As UNIVERZALNY_PROFIL_STR

    Public FORMULAR_DRAHA_Z_PROFILU_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED As UNIVERZALNY_PROFIL_STR()
    ''' <summary>
    ''' Working parameters of the profile-path dialog; its point, segment, row and intersection
    ''' arrays are all reset to empty on each opening.
    ''' </summary>
    Public FORMULAR_DRAHA_Z_PROFILU_P As PARAM_DRAHA_PROFIL

    ''' <summary>
    ''' State of the blank dialog. PolotovarToolStripMenuItem_Click sets both open flags, clears
    ''' UPRAVA, and sets LEGITIMNY_VYSLEDOK just before the first AKTUALIZUJ_POLOTOVAR call.
    ''' </summary>
    Public FORMULAR_OPERACIA_POLOTOVAR As Boolean
    Public FORMULAR_OPERACIA_POLOTOVAR_P As OBRABACI_POLOTOVAR
    Public FORMULAR_OPERACIA_POLOTOVAR_RETAZEC_STAREHO As String
    Public FORMULAR_OPERACIA_POLOTOVAR_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_OPERACIA_POLOTOVAR_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_POLOTOVAR_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK As Boolean

    ''' <summary>
    ''' Returns a copy of X in which every array is newly allocated and filled element by element,
    ''' so resizing or replacing slots in the copy leaves X's arrays untouched. Each array of X must
    ''' exist, since reading Length on Nothing throws; an empty array gives ReDim to -1 and an empty
    ''' copy.
    ''' </summary>
    Public Function FREZOVACI_POSTUP_KLON(X As FREZOVACIE_OPERACIE) As FREZOVACIE_OPERACIE
        Dim C As FREZOVACIE_OPERACIE

        C.OPERACIA = X.OPERACIA
        ' C's arrays start as Nothing; ReDim Preserve on Nothing simply allocates an array with
        ' the given upper bound.
        ReDim Preserve C.RETAZEC(X.RETAZEC.Length - 1)
        For I = 0 To X.RETAZEC.Length - 1
            C.RETAZEC(I) = X.RETAZEC(I)
        Next

        ReDim Preserve C.BODY(X.BODY.Length - 1)
        For I = 0 To X.BODY.Length - 1
            C.BODY(I) = X.BODY(I)
        Next

        ReDim Preserve C.CELE_CISLO(X.CELE_CISLO.Length - 1)
        For I = 0 To X.CELE_CISLO.Length - 1
            C.CELE_CISLO(I) = X.CELE_CISLO(I)
        Next

        ReDim Preserve C.PREPINAC(X.PREPINAC.Length - 1)
        For I = 0 To X.PREPINAC.Length - 1
            C.PREPINAC(I) = X.PREPINAC(I)
        Next

        ReDim Preserve C.PLAVAJUCE_CISLO(X.PLAVAJUCE_CISLO.Length - 1)
        For I = 0 To X.PLAVAJUCE_CISLO.Length - 1
            C.PLAVAJUCE_CISLO(I) = X.PLAVAJUCE_CISLO(I)
        Next

        ReDim Preserve C.PROFILY(X.PROFILY.Length - 1)
        For I = 0 To X.PROFILY.Length - 1
            C.PROFILY(I) = X.PROFILY(I)
        Next

        ReDim Preserve C.TVORIACE_PROFILY(X.TVORIACE_PROFILY.Length - 1)
        For I = 0 To X.TVORIACE_PROFILY.Length - 1
            C.TVORIACE_PROFILY(I) = X.TVORIACE_PROFILY(I)
        Next

        C.CHLADENIE = X.CHLADENIE

        Return C
    End Function

    Private Sub PolotovarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PolotovarToolStripMenuItem.Click
        ' The geometry-only checkbox is re-enabled on every opening of the blank dialog.
        Form_POLOTOVAR.CheckBox_nevytvarat_polotovar_iba_geometriu.Enabled = True

        ' Length - 1 = -1 means NULOVY_BOD is empty; the dialog is then never filled or shown.
        If NULOVY_BOD.Length - 1 = -1 Then
            MsgBox("Funkcia sa ndeá spustiť lebo nieje žiaden nulový bod.")
        Else
            Form_POLOTOVAR.ComboBox_NUL_BOD.Items.Clear()
            For I = 0 To NULOVY_BOD.Length - 1
                Form_POLOTOVAR.ComboBox_NUL_BOD.Items.Add(NULOVY_BOD(I).NAZOV)
            Next

            Form_POLOTOVAR.ComboBox_profily.Items.Clear()
            For I = 0 To UNIVERZALNY_PROFIL.Length - 1
                Form_POLOTOVAR.ComboBox_profily.Items.Add(UNIVERZALNY_PROFIL(I).NAZOV)
            Next

            ' The dialog opens 200 px right of and 150 px below the main form's corner; for
            ' example, a main form at (100, 50) puts it at (300, 200).
            Dim LOK1 As Point = New Point
            LOK1.X = Me.Location.X + 200
            LOK1.Y = Me.Location.Y + 150
            Form_POLOTOVAR.Location = LOK1

            FORMULAR_OPERACIA_POLOTOVAR = True
            FORMULAR_OPERACIA_POLOTOVAR_FORMULAR_ZOBRAZENY = True
            FORMULAR_OPERACIA_POLOTOVAR_UPRAVA = False
            FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = False

            ' Inside this branch NULOVY_BOD is known to be non-empty, so this flag ends True and
            ' the first zero point gets selected.
            Dim UL_BOD_FLAG_can_load As Boolean = False
            If NULOVY_BOD.Length - 1 = -1 Then UL_BOD_FLAG_can_load = False
            If NULOVY_BOD.Length - 1 > -1 Then UL_BOD_FLAG_can_load = True
            If UL_BOD_FLAG_can_load = True Then Form_POLOTOVAR.ComboBox_NUL_BOD.SelectedIndex = 0

            Dim PROFIL_can_load As Boolean = False
            If UNIVERZALNY_PROFIL.Length - 1 = -1 Then
                PROFIL_can_load = False
            End If

            ' Without profiles the allowance-to-profile mode and its inputs are disabled, leaving
            ' only the incremental mode usable.
            If UNIVERZALNY_PROFIL.Length - 1 = -1 Then
                Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Enabled = False
                Form_POLOTOVAR.ComboBox_profily.Enabled = False
                Form_POLOTOVAR.NumericUpDown_profil_x.Enabled = False
                Form_POLOTOVAR.NumericUpDown_profil_y.Enabled = False
            Else
                Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Enabled = True
                Form_POLOTOVAR.ComboBox_profily.Enabled = True
                Form_POLOTOVAR.NumericUpDown_profil_x.Enabled = True
                Form_POLOTOVAR.NumericUpDown_profil_y.Enabled = True
            End If
            If UNIVERZALNY_PROFIL.Length - 1 > -1 Then PROFIL_can_load = True
            If PROFIL_can_load = True Then Form_POLOTOVAR.ComboBox_profily.SelectedIndex = 0

            ' With both a zero point and profiles, the profile-based mode is preselected;
            ' otherwise the incremental mode is. In either case the radio button is set before
            ' AKTUALIZUJ_POLOTOVAR recomputes the blank, so the first computation follows the
            ' chosen mode.
            If UL_BOD_FLAG_can_load And PROFIL_can_load Then
                Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Checked = True
                FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = True
                Form_POLOTOVAR.AKTUALIZUJ_POLOTOVAR()

            Else
                Form_POLOTOVAR.RadioButton_inkrementalne_ku_nul_bodu.Checked = True
                FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = True
                Form_POLOTOVAR.AKTUALIZUJ_POLOTOVAR()


            End If


            ' The dialog is shown and the main view redrawn only after the flags are set and the
            ' blank is computed.
            Form_POLOTOVAR.Show()
            Call KRESLIC()

        End If
    End Sub

    ''' <summary>
    ''' Maps P from the zero point's local frame back to drawing coordinates. The axis angle from
    ''' POCIATOK towards SMER is added to P's own polar angle, P's distance from the local origin is
    ''' kept, and the resulting polar offset is added to POCIATOK. The returned Popis is always
    ''' replaced with a fixed text.
    ''' </summary>
    Public Function TRANSFORMUJ_NASPAT(NUL_B As POCIATOK_FREZOVANIA, P As B) As B
        Dim C As B
        C.Popis = "TRANSFORMOVANY NASPAT"

        Dim UHOL_OSI, UHOL_BODU, DLZKA_b As Double

        ' A point on the local X axis, e.g. (2, 0), has a point angle of zero, so it lands 2 units
        ' from POCIATOK in the direction of SMER.
        UHOL_OSI = uhol_vektora_v_rovine360(NUL_B.POCIATOK.X, NUL_B.POCIATOK.Y, NUL_B.SMER.X, NUL_B.SMER.Y)
        UHOL_BODU = uhol_vektora_v_rovine360(0, 0, P.X, P.Y)
        DLZKA_b = F_ABS(P.X, P.Y)

        C.X = NUL_B.POCIATOK.X + COS_ALFA_ZMENENY(UHOL_OSI + UHOL_BODU, DLZKA_b)
        C.Y = NUL_B.POCIATOK.Y + SIN_ALFA_ZMENENY(UHOL_OSI + UHOL_BODU, DLZKA_b)
        ' A point at the origin has no angle (NaN); like TRANSFORMUJ_BOD_PODLA_NUL_BODU, it maps
        ' onto the origin.
        If Double.IsNaN(C.X) = True Or Double.IsInfinity(C.X) = True Then C.X = NUL_B.POCIATOK.X
        If Double.IsNaN(C.Y) = True Or Double.IsInfinity(C.Y) = True Then C.Y = NUL_B.POCIATOK.Y

        Return C
    End Function

    Private Sub VKruzniciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VKruzniciToolStripMenuItem.Click
        ' Both a zero point and at least one profile are required; missing inputs are reported by
        ' message boxes and the dialog stays closed.
        If NULOVY_BOD.Length - 1 < 0 Then
            MsgBox("Nieje nulový bod!")
            If UNIVERZALNY_PROFIL.Length - 1 < 0 Then MsgBox("Nieje ziaden profil!")
        Else
            If UNIVERZALNY_PROFIL.Length - 1 < 0 Then
                MsgBox("Nieje ziaden profil!")
                If NULOVY_BOD.Length - 1 < 0 Then MsgBox("Nieje nulový bod!")
            Else
                FORMULAR_DRAHA_Z_PROFILU = True
                FORMULAR_DRAHA_Z_PROFILU_FORMULAR_ZOBRAZENY = True

                ' Every working array of the parameters is reset to empty (upper bound -1), so the
                ' new session starts with no points, segments, rows or intersections.
                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.BODY(-1)
                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.BODY_TRANSFORMOVANE(-1)
                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.BODY_POLOTOVARU(-1)
                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.USECKY_POLOTOVARU(-1)

                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.BODY_POLOTOVARU_TRANS(-1)
                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.USECKY_POLOTOVARU_TRANS(-1)

                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.RIADKY_MEDZI_USECKAMI_POLOTOVARU(-1)
                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_P.PRIESECNIKY_PROFILOV_A_RIADKOV(-1)

                ' The profile array is emptied before the dialog is first touched: creating it and
                ' selecting a zero point already recompute the rows from this array.
                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED(-1)
                ReDim Preserve FORMULAR_DRAHA_Z_PROFILU_VYSTUP(-1)
                Form_draha_RIADKY_Z_PROFILU.ComboBox1.Items.Clear()
                For I = 0 To NULOVY_BOD.Length - 1
                    Form_draha_RIADKY_Z_PROFILU.ComboBox1.Items.Add(NULOVY_BOD(I).NAZOV)
                Next
                ' Index 0 is valid because the outer check guarantees that NULOVY_BOD has at least
                ' one entry.
                Form_draha_RIADKY_Z_PROFILU.ComboBox1.SelectedIndex = 0

                Form_draha_RIADKY_Z_PROFILU.ListBox1.Items.Clear()

                Form_draha_RIADKY_Z_PROFILU.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the rectangular boundary around all points of PROF, aligned with the zero point's
    ''' axis turned by NATOCENIE and widened by ODSADENIE on every side. The result holds the
    ''' gathered points and the same points in the local frame. It also holds four corners and four
    ''' edges in the local frame, and the corners and edges mapped back to drawing coordinates.
    ''' </summary>
    Public Function AUTOMATICKA_HRANICA_RIADKOVANIA(NUL_B As POCIATOK_FREZOVANIA, NATOCENIE As Double, PROF As UNIVERZALNY_PROFIL_STR(), ODSADENIE As Double) As AUTOMATICKA_HRANICA
        Dim C As AUTOMATICKA_HRANICA

        C.BODY = Nothing
        C.USECKY_POLOTOVARU = Nothing
        C.BODY_TRANSFORMOVANE = Nothing
        C.BODY_POLOTOVARU = Nothing
        C.BODY_POLOTOVARU_TRANS = Nothing
        C.USECKY_POLOTOVARU_TRANS = Nothing


        Dim UHOL_OSI, Xmin, Ymin, Xmax, Ymax As Double

        UHOL_OSI = uhol_vektora_v_rovine360(NUL_B.POCIATOK.X, NUL_B.POCIATOK.Y, NUL_B.SMER.X, NUL_B.SMER.Y) + NATOCENIE

        'zloženie bodov
        Dim XX(-1) As B

        Dim VV() As B
        Dim FARBA As Drawing.Color

        ' One random color is drawn per profile, so all points of a profile share it.
        For I = 0 To PROF.Length - 1
            FARBA = Drawing.Color.FromArgb(GENERUJ_NAHODNE_CISLO_0_DO_255, GENERUJ_NAHODNE_CISLO_0_DO_255, GENERUJ_NAHODNE_CISLO_0_DO_255)

            VV = VSETKY_BODY_PROFILU(PROF(I))
            For II = 0 To VV.Length - 1
                ' The array grows by one slot per point; XX.Length - 1 + 1 is the new upper bound.
                ReDim Preserve XX(XX.Length - 1 + 1)
                XX(XX.Length - 1) = VV(II)
                XX(XX.Length - 1).FARBA = FARBA
            Next
        Next

        C.BODY = XX

        'transformacia bodov hranice
        ReDim Preserve C.BODY_TRANSFORMOVANE(C.BODY.Length - 1)
        For I = 0 To C.BODY.Length - 1
            ' The zero point is turned by NATOCENIE before transforming, so the box is
            ' axis-aligned in the rotated frame rather than in the original one.
            C.BODY_TRANSFORMOVANE(I) = TRANSFORMUJ_BOD_PODLA_NUL_BODU(C.BODY(I), NATOC_NUL_BOD(NUL_B, NATOCENIE))
        Next

        'hladanie hranic hranici
        Dim ZORAD_X(0 To C.BODY.Length - 1) As Double
        Dim ZORAD_Y(0 To C.BODY.Length - 1) As Double
        For I = 0 To C.BODY_TRANSFORMOVANE.Length - 1
            ZORAD_X(I) = C.BODY_TRANSFORMOVANE(I).X
            ZORAD_Y(I) = C.BODY_TRANSFORMOVANE(I).Y
        Next

        Array.Sort(ZORAD_X)
        Array.Sort(ZORAD_Y)
        Xmax = ZORAD_X(ZORAD_X.Length - 1)
        Ymax = ZORAD_Y(ZORAD_Y.Length - 1)
        Xmin = ZORAD_X(0)
        Ymin = ZORAD_Y(0)


        'pricitanie a odcitanieodsadenie od body
        Xmax = Xmax + ODSADENIE
        Ymax = Ymax + ODSADENIE
        Xmin = Xmin - ODSADENIE
        Ymin = Ymin - ODSADENIE


        'body hranice blanku
        ReDim Preserve C.BODY_POLOTOVARU(3)
        C.BODY_POLOTOVARU(0).Popis = "NAJVACSI"
        C.BODY_POLOTOVARU(0).X = Xmax
        C.BODY_POLOTOVARU(0).Y = Ymax
        C.BODY_POLOTOVARU(1).Popis = "NAJVACSI"
        C.BODY_POLOTOVARU(1).X = Xmin
        C.BODY_POLOTOVARU(1).Y = Ymax
        C.BODY_POLOTOVARU(2).Popis = "NAJMENSI"
        C.BODY_POLOTOVARU(2).X = Xmin
        C.BODY_POLOTOVARU(2).Y = Ymin
        C.BODY_POLOTOVARU(3).Popis = "NAJMENSI"
        C.BODY_POLOTOVARU(3).X = Xmax
        C.BODY_POLOTOVARU(3).Y = Ymin

        'usecky hranice blanku
        ReDim Preserve C.USECKY_POLOTOVARU(3)
        C.USECKY_POLOTOVARU(0).Nazov = "LINE_A"
        C.USECKY_POLOTOVARU(0).X1 = C.BODY_POLOTOVARU(0).X
        C.USECKY_POLOTOVARU(0).Y1 = C.BODY_POLOTOVARU(0).Y
        C.USECKY_POLOTOVARU(0).X2 = C.BODY_POLOTOVARU(1).X
        C.USECKY_POLOTOVARU(0).Y2 = C.BODY_POLOTOVARU(1).Y

        C.USECKY_POLOTOVARU(1).Nazov = "LINE_B"
        C.USECKY_POLOTOVARU(1).X1 = C.BODY_POLOTOVARU(1).X
        C.USECKY_POLOTOVARU(1).Y1 = C.BODY_POLOTOVARU(1).Y
        C.USECKY_POLOTOVARU(1).X2 = C.BODY_POLOTOVARU(2).X
        C.USECKY_POLOTOVARU(1).Y2 = C.BODY_POLOTOVARU(2).Y

        C.USECKY_POLOTOVARU(2).Nazov = "LINE_C"
        C.USECKY_POLOTOVARU(2).X1 = C.BODY_POLOTOVARU(2).X
        C.USECKY_POLOTOVARU(2).Y1 = C.BODY_POLOTOVARU(2).Y
        C.USECKY_POLOTOVARU(2).X2 = C.BODY_POLOTOVARU(3).X
        C.USECKY_POLOTOVARU(2).Y2 = C.BODY_POLOTOVARU(3).Y

        C.USECKY_POLOTOVARU(3).Nazov = "LINE_D"
        C.USECKY_POLOTOVARU(3).X1 = C.BODY_POLOTOVARU(3).X
        C.USECKY_POLOTOVARU(3).Y1 = C.BODY_POLOTOVARU(3).Y
        C.USECKY_POLOTOVARU(3).X2 = C.BODY_POLOTOVARU(0).X
        C.USECKY_POLOTOVARU(3).Y2 = C.BODY_POLOTOVARU(0).Y

        'body hranice blanku TRANS
        ReDim Preserve C.BODY_POLOTOVARU_TRANS(3)
        C.BODY_POLOTOVARU_TRANS(0).Popis = "NAJVACSI"
        C.BODY_POLOTOVARU_TRANS(0) = TRANSFORMUJ_NASPAT(NATOC_NUL_BOD(NUL_B, NATOCENIE), C.BODY_POLOTOVARU(0))
        C.BODY_POLOTOVARU_TRANS(1).Popis = "NAJVACSI"
        C.BODY_POLOTOVARU_TRANS(1) = TRANSFORMUJ_NASPAT(NATOC_NUL_BOD(NUL_B, NATOCENIE), C.BODY_POLOTOVARU(1))
        C.BODY_POLOTOVARU_TRANS(2).Popis = "NAJMENSI"
        C.BODY_POLOTOVARU_TRANS(2) = TRANSFORMUJ_NASPAT(NATOC_NUL_BOD(NUL_B, NATOCENIE), C.BODY_POLOTOVARU(2))
        C.BODY_POLOTOVARU_TRANS(3).Popis = "NAJMENSI"
        C.BODY_POLOTOVARU_TRANS(3) = TRANSFORMUJ_NASPAT(NATOC_NUL_BOD(NUL_B, NATOCENIE), C.BODY_POLOTOVARU(3))

        'usecky hranice blanku trans
        ReDim Preserve C.USECKY_POLOTOVARU_TRANS(3)
        C.USECKY_POLOTOVARU_TRANS(0).Nazov = "LINE_A"
        C.USECKY_POLOTOVARU_TRANS(0).X1 = C.BODY_POLOTOVARU_TRANS(0).X
        C.USECKY_POLOTOVARU_TRANS(0).Y1 = C.BODY_POLOTOVARU_TRANS(0).Y
        C.USECKY_POLOTOVARU_TRANS(0).X2 = C.BODY_POLOTOVARU_TRANS(1).X
        C.USECKY_POLOTOVARU_TRANS(0).Y2 = C.BODY_POLOTOVARU_TRANS(1).Y

        C.USECKY_POLOTOVARU_TRANS(1).Nazov = "LINE_B"
        C.USECKY_POLOTOVARU_TRANS(1).X1 = C.BODY_POLOTOVARU_TRANS(1).X
        C.USECKY_POLOTOVARU_TRANS(1).Y1 = C.BODY_POLOTOVARU_TRANS(1).Y
        C.USECKY_POLOTOVARU_TRANS(1).X2 = C.BODY_POLOTOVARU_TRANS(2).X
        C.USECKY_POLOTOVARU_TRANS(1).Y2 = C.BODY_POLOTOVARU_TRANS(2).Y

        C.USECKY_POLOTOVARU_TRANS(2).Nazov = "LINE_C"
        C.USECKY_POLOTOVARU_TRANS(2).X1 = C.BODY_POLOTOVARU_TRANS(2).X
        C.USECKY_POLOTOVARU_TRANS(2).Y1 = C.BODY_POLOTOVARU_TRANS(2).Y
        C.USECKY_POLOTOVARU_TRANS(2).X2 = C.BODY_POLOTOVARU_TRANS(3).X
        C.USECKY_POLOTOVARU_TRANS(2).Y2 = C.BODY_POLOTOVARU_TRANS(3).Y

        C.USECKY_POLOTOVARU_TRANS(3).Nazov = "LINE_D"
        C.USECKY_POLOTOVARU_TRANS(3).X1 = C.BODY_POLOTOVARU_TRANS(3).X
        C.USECKY_POLOTOVARU_TRANS(3).Y1 = C.BODY_POLOTOVARU_TRANS(3).Y
        C.USECKY_POLOTOVARU_TRANS(3).X2 = C.BODY_POLOTOVARU_TRANS(0).X
        C.USECKY_POLOTOVARU_TRANS(3).Y2 = C.BODY_POLOTOVARU_TRANS(0).Y

        Return C
    End Function

End Class
