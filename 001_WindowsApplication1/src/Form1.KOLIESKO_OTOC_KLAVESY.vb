' Handles view navigation, keyboard shortcuts and point-placement math for the drawing panel
' Panel1. The mouse wheel either zooms the current view, POHLAD(INDEX_POHLADU), around the cursor
' or, while MYS.PRAVE_TLACITKO_STLAC is True, rotates it in 10-degree steps about a pivot; both
' paths finish by redrawing through KRESLIC. OTOC maps a point into that scaled and rotated view
' using the trigonometric helpers below it. While formular_aktivny is True, zmen_premenne turns
' the values of Form3_Vloz_bod into the point BOD_VLOZENIE. Form1_KeyDown closes open tool and
' operation forms on Escape, clears or deletes the mouse selection, and records deletions through
' PROCEDURA_VYTVOR_HYSTORIU.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Wheel-rotation step counter: plus 1 for each positive Delta and minus 1 for each negative
    ''' one. Unlike POHLAD().Uhol it is never wrapped, so it can grow past 36 or drop below 0.
    ''' </summary>
    Public ROTACIA_INDEXOVANIE As Integer
    ''' <summary>
    ''' Direction of the last rotation step: True after a positive Delta, False after a negative
    ''' one.
    ''' </summary>
    Public ROTACIA_ROTOVANIE_SMER As Boolean

    ''' <summary>
    ''' Passed as jumper1 to zmen_premenne, where True selects a Cartesian x/y offset and False a
    ''' polar length/angle offset. It is changed through
    ''' zmen_premennu_formular_aktivny_x_y_alfa_prepinac.
    ''' </summary>
    Public formular_aktivny_x_y_alfa_prepinac As Boolean
    ''' <summary>
    ''' Passed as jumper2 to zmen_premenne, where True subtracts BOD(0).Uhol from the offset
    ''' direction.
    ''' </summary>
    Public formular_aktivny_akceptovat_rotaciu_skice As Boolean

    ''' <summary>
    ''' For each tool form, Escape closes it only when both the base flag and its _ZOBRAZENY flag
    ''' are True.
    ''' </summary>
    Public FORMULAR_NASTROJ_VRTAK As Boolean
    Public FORMULAR_NASTROJ_VRTAK_UPRAVA As Boolean
    Public FORMULAR_NASTROJ_VRTAK_UPRAVA_INDEX As Integer
    Public FORMULAR_NASTROJ_VRTAK_ZOBRAZENY As Boolean

    Public FORMULAR_NASTROJ_ZAVITNIK As Boolean
    Public FORMULAR_NASTROJ_ZAVITNIK_UPRAVA As Boolean
    Public FORMULAR_NASTROJ_ZAVITNIK_UPRAVA_INDEX As Integer
    Public FORMULAR_NASTROJ_ZAVITNIK_ZOBRAZENY As Boolean

    Public FORMULAR_NASTROJ_FR_VAL As Boolean
    Public FORMULAR_NASTROJ_FR_VAL_UPRAVA As Boolean
    Public FORMULAR_NASTROJ_FR_VAL_UPRAVA_INDEX As Integer
    Public FORMULAR_NASTROJ_FR_VAL_ZOBRAZENY As Boolean

    Public FORMULAR_NASTROJ_FR_T As Boolean
    Public FORMULAR_NASTROJ_FR_T_UPRAVA As Boolean
    Public FORMULAR_NASTROJ_FR_T_UPRAVA_INDEX As Integer
    Public FORMULAR_NASTROJ_FR_T_ZOBRAZENY As Boolean

    Public FORMULAR_NASTROJ_FR_ZAV As Boolean
    Public FORMULAR_NASTROJ_FR_ZAV_UPRAVA As Boolean
    Public FORMULAR_NASTROJ_FR_ZAV_UPRAVA_INDEX As Integer
    Public FORMULAR_NASTROJ_FR_ZAV_ZOBRAZENY As Boolean

    ''' <summary>
    ''' Operation form flags follow the same rule: Escape calls Close on a form only when both its
    ''' base flag and its _FORMULAR_ZOBRAZENY flag are True.
    ''' </summary>
    Public FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE As Boolean
    Public FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_B() As B
    Public FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER As Boolean
    Public FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B() As B
    Public FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE As Boolean
    Public FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_B() As B
    Public FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_FREZOVAT_ROVINU As Boolean
    Public FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_FREZOVAT_ROVINU_PREMENNE_DOSADENE_DO_FORMULARU As Boolean
    Public FORMULAR_OPERACIA_FREZOVAT_ROVINU_PROFILY_VYSTUP() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_FREZOVAT_ROVINU_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_FREZOVAT_ZAVIT As Boolean
    Public FORMULAR_OPERACIA_FREZOVAT_ZAVIT_LISTBOX_ITEMS_ADDED() As B
    Public FORMULAR_OPERACIA_FREZOVAT_ZAVIT_PROFILY_VYSTUP() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_FREZOVAT_ZAVIT_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VNUTORNY_PRIEMER() As KRUH
    Public FORMULAR_OPERACIA_FREZOVAT_ZAVIT_VONKAJSI_PRIEMER() As KRUH
    Public FORMULAR_OPERACIA_FREZOVAT_ZAVIT_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_PROFILOVAT As Boolean
    Public FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_PROFILOVAT_PREMENNE_DOSADENE_DO_FORMULARU As Boolean
    Public FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_PROFILOVAT_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_PROFILOVAT_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_PROFILOVAT_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_ZAPICH As Boolean
    Public FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_ZAPICH_PREMENNE_DOSADENE_DO_FORMULARU As Boolean
    Public FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_ZAPICH_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_ZAPICH_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_ZAPICH_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_DRAZKA As Boolean
    Public FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_DRAZKA_PREMENNE_DOSADENE_DO_FORMULARU As Boolean
    Public FORMULAR_OPERACIA_DRAZKA_PROFILY_VYSTUP() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_DRAZKA_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_DRAZKA_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_DRAZKA_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_DRAZKA_WAVE As Boolean
    Public FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_DRAZKA_WAVE_PREMENNE_DOSADENE_DO_FORMULARU As Boolean
    Public FORMULAR_OPERACIA_DRAZKA_WAVE_PROFILY_VYSTUP() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_DRAZKA_WAVE_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_DRAZKA_WAVE_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_RIADKOVAT_HRANU As Boolean
    Public FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_RIADKOVAT_HRANU_PREMENNE_DOSADENE_DO_FORMULARU As Boolean
    Public FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR() As HRANA_SIMULATOR_STR
    Public FORMULAR_OPERACIA_RIADKOVAT_HRANU_PROFILY_VYSTUP() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_RIADKOVAT_HRANU_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_RIADKOVAT_HRANU_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE As Boolean
    Public FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PREMENNE_DOSADENE_DO_FORMULARU As Boolean
    Public FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR() As HRANA_SIMULATOR_STR
    Public FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PROFILY_VYSTUP() As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA As Boolean
    Public FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA_INDEX As Integer
    Public FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_FORMULAR_ZOBRAZENY As Boolean


    ''' <summary>
    ''' Second selection set. Escape empties it together with SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU,
    ''' but Delete reads only the latter.
    ''' </summary>
    Public SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL As SELEKTOVANE

    Public SELEKTOVANIE_KLAVESNICA_CONTROL_CTRL As Boolean 'kopirovanie prvkov mysou a klavesnicou

    ''' <summary>
    ''' Cursor icons shown on Panel_cursor_select; leaving selection with Escape restores
    ''' IKONA_CURSOR_SELECT_BY_CLICK.
    ''' </summary>
    Public IKONA_CURSOR_SELECT_BY_CLICK As Bitmap
    Public IKONA_CURSOR_DRAW_CIRCLE As Bitmap
    Public IKONA_CURSOR_DRAW_LINE As Bitmap
    Public IKONA_CURSOR_DRAW_POINT As Bitmap
    Public IKONA_CURSOR_KOTA_OFF As Bitmap
    Public IKONA_CURSOR_KOTA_ON As Bitmap
    Public IKONA_CURSOR_SELECT_BY_CLICK_NX As Bitmap

    ''' <summary>
    ''' Without the right button the wheel zooms; with it the wheel rotates. The two If blocks test
    ''' the same flag, and neither one changes it, so exactly one of them runs.
    ''' </summary>
    Private Sub Panel1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseWheel
        'nasleduj˙Ëa podmienka sa vykon· iba v pr˝pade, ak nie je stla?ten˝ prav˝ buton mys
        If MYS.PRAVE_TLACITKO_STLAC = False Then
            ' Zoom in by 10%. The mouse position is measured against the view before and after the
            ' scale change, so the point under the cursor can be kept in place. A Delta of exactly
            ' 1 matches neither branch.
            If e.Delta > 1 Then
                'vypoÌtaù sùraËnice pred a po novej mierke aby mohli byù vypoËÌtanÈ miery posunu
                'predn·soben˝ mierkov˝m faktorom so zmenou mierky
                Dim mys_X_novy1 = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X
                Dim mys_Y_novy1 = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y

                'zmeniù mierku pomocou kolieöka. Povolenie iba po maxim·lu = 100000
                If POHLAD(INDEX_POHLADU).Mierka + (POHLAD(INDEX_POHLADU).Mierka) / 10 > 100000 Then
                    ' The scale is capped at 100000. For example, 95000 would become 104500, so it
                    ' is set to 100000 instead.
                    POHLAD(INDEX_POHLADU).Mierka = 100000
                Else
                    POHLAD(INDEX_POHLADU).Mierka = POHLAD(INDEX_POHLADU).Mierka + (POHLAD(INDEX_POHLADU).Mierka) / 10
                End If

                'nov· sùraËnica mysi s novou mierkou, rozdiel sa prenasobi mierkou a pripocita k posunu
                Dim mys_X_novy2 = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X
                Dim mys_Y_novy2 = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y
                ' The mouse coordinate shift caused by the new scale, multiplied by the new
                ' Mierka, is added to the pan offset. This cancels the drift, so the drawing point
                ' under the cursor stays under it.
                POHLAD(INDEX_POHLADU).X_Posun = POHLAD(INDEX_POHLADU).X_Posun + (mys_X_novy2 - mys_X_novy1) * POHLAD(INDEX_POHLADU).Mierka
                POHLAD(INDEX_POHLADU).Y_Posun = POHLAD(INDEX_POHLADU).Y_Posun + (mys_Y_novy2 - mys_Y_novy1) * POHLAD(INDEX_POHLADU).Mierka

                'prekresli
                KRESLIC()
                ' Each zoom step is recorded as a history entry after redrawing.
                PROCEDURA_VYTVOR_HYSTORIU("Zoom IN")
            End If
            ' Zoom out by 10%, using the same before and after cursor correction as zooming in.
            If e.Delta < 1 Then
                'vypoÌtaù sùraËnice pred a po novej mierke aby mohli byù vypoËÌtanÈ miery posunu
                'predn·soben˝ mierkov˝m faktorom so zmenou mierky

                Dim mys_X_novy1 = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X
                Dim mys_Y_novy1 = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y

                'zmeniù mierku pomocou kolieöka. Povolenie iba po minim·lu = 0.011
                If POHLAD(INDEX_POHLADU).Mierka - (POHLAD(INDEX_POHLADU).Mierka) / 10 < 0.011 Then
                    ' Floor of 0.011. For example, 0.012 would drop to 0.0108, so it is set to
                    ' 0.011.
                    POHLAD(INDEX_POHLADU).Mierka = 0.011
                Else
                    POHLAD(INDEX_POHLADU).Mierka = POHLAD(INDEX_POHLADU).Mierka - (POHLAD(INDEX_POHLADU).Mierka) / 10
                End If

                'nov· sùraËnica mysi s novou mierkou, rozdiel sa prenasobi mierkou a pripocita k posunu
                Dim mys_X_novy2 = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).X
                Dim mys_Y_novy2 = SURADNICA_MYS_OD_BODU_P0(MYS, S, POHLAD(INDEX_POHLADU)).Y

                POHLAD(INDEX_POHLADU).X_Posun = POHLAD(INDEX_POHLADU).X_Posun + (mys_X_novy2 - mys_X_novy1) * POHLAD(INDEX_POHLADU).Mierka
                POHLAD(INDEX_POHLADU).Y_Posun = POHLAD(INDEX_POHLADU).Y_Posun + (mys_Y_novy2 - mys_Y_novy1) * POHLAD(INDEX_POHLADU).Mierka

                'prekresli
                KRESLIC()
                PROCEDURA_VYTVOR_HYSTORIU("Zoom OUT")

            End If
        End If

        'prava klavesa stlacena?
        If MYS.PRAVE_TLACITKO_STLAC = True Then
            'ak je ROTACIA_ROTOVANIE TRUE TAK SA NIC NEDEJE
            If ROTACIA_ROTOVANIE = True Then

            Else
                'vyselektuje sa pohlad, posunie sa sa nami vybrany bod s myzou na pociatok
                '0,0 suradnic. Rotacia priebezne meni uhol nami vybraneho pohladu
                If GRID_LOCKING = True Then
                    ' The pivot is the panel point under the cursor, taken from the grid-snapped
                    ' point when GRID_LOCKING is True. This happens only while ROTACIA_ROTOVANIE
                    ' is False, so later steps keep the same pivot until that flag is cleared.
                    POHLAD(INDEX_POHLADU).X = SKUTOCNY_YX_Z_PANELU_GRID.X
                    POHLAD(INDEX_POHLADU).Y = SKUTOCNY_YX_Z_PANELU_GRID.Y
                End If
                If GRID_LOCKING = False Then
                    POHLAD(INDEX_POHLADU).X = SKUTOCNY_YX_Z_PANELU.X
                    POHLAD(INDEX_POHLADU).Y = SKUTOCNY_YX_Z_PANELU.Y
                End If
                ' The pan offset is set to the cursor distance from S. The Y difference is
                ' negated, so the pivot is drawn where the cursor is.
                POHLAD(INDEX_POHLADU).X_Posun = MYS.X - S.X
                POHLAD(INDEX_POHLADU).Y_Posun = (MYS.Y - S.Y) * -1
            End If

            ' Rotate by +10 degrees and wrap into the range 0 to 359. For example, 355 becomes
            ' 365, which is then reduced to 5.
            If e.Delta > 0 Then
                ROTACIA_INDEXOVANIE += 1
                POHLAD(INDEX_POHLADU).Uhol += 10 '10 stupnov natocenia
                If POHLAD(INDEX_POHLADU).Uhol >= 360 Then '360 = plny uhol
                    POHLAD(INDEX_POHLADU).Uhol -= 360
                End If
                ROTACIA_ROTOVANIE = True
                ROTACIA_ROTOVANIE_SMER = True
            End If

            ' Rotate by -10 degrees and wrap. For example, 5 becomes -5, which is then changed to
            ' 355.
            If e.Delta < 0 Then
                ROTACIA_INDEXOVANIE -= 1
                POHLAD(INDEX_POHLADU).Uhol -= 10
                If POHLAD(INDEX_POHLADU).Uhol < 0 Then
                    POHLAD(INDEX_POHLADU).Uhol = 360 + POHLAD(INDEX_POHLADU).Uhol
                End If
                ROTACIA_ROTOVANIE = True
                ROTACIA_ROTOVANIE_SMER = False
            End If

            'ak je aktivny formular meni x,y, dlzku, uhol podla bodu ===============================================
            If formular_aktivny = True Then
                ' While the point-insert form is open, the insert point is recomputed from the
                ' last element of BOD after each rotation step. This needs BOD to hold at least
                ' one element.
                zmen_premenne(BOD(BOD.Length - 1), Form3_Vloz_bod.NUD_Xnovy.Value, Form3_Vloz_bod.NUD_Ynovy.Value, Form3_Vloz_bod.NUD_Dlzka.Value, Form3_Vloz_bod.NUD_Uhol.Value, formular_aktivny_x_y_alfa_prepinac, formular_aktivny_akceptovat_rotaciu_skice)
            End If
            KRESLIC()
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Every repaint of the panel redraws the whole scene through KRESLIC.
        KRESLIC()
    End Sub

    ''' <summary>
    ''' Converts a drawing point to view coordinates. It scales the point by Mierka and subtracts
    ''' the scaled view origin. It then rotates the point counter-clockwise by Uhol by splitting it
    ''' into a length and an angle. Example with Mierka 1, origin (0,0) and Uhol 90: (1,1) gives
    ''' length 1.414 and angle 45, which becomes 135, giving (-1, 1).
    ''' </summary>
    Function OTOC(X As Double, Y As Double) As BOD_NOVY 'vo funkcii OTOC je algoritmus pre otacanie bodu X,Y
        'podmienka vyluËujuca nulovÈ hodnoty X a Y kv?li uhlov˝m funkciam

        'Uhlov? funkcie ACOS, Asin, Atan2 n·m vracaj˙ uhol v radi·noch
        'pre prevod radi·nov na stupne treba
        'vynasobiù ich 57.29577951308232 = RADIANY*180/PI

        Dim alfaPOHLAD_UHOL As Double
        Dim bod_novy As BOD_NOVY
        Dim UHOLx, UHOLy As Double

        ' This substitution happens before scaling, so a zero input ends up 0.001*Mierka away from
        ' the axis in the scaled coordinates.
        If X = 0.0 Then X = 0.001
        If Y = 0.0 Then Y = 0.001

        'uhol pohladu v stupnoch
        alfaPOHLAD_UHOL = POHLAD(INDEX_POHLADU).Uhol

        'odpoËÌtaù od bodu ktor˝ otoËÌme x a y pohladu
        'transformovaù bod do novÈho s˙radnÈho syst?mu pohladu
        X = X * POHLAD(INDEX_POHLADU).Mierka - (POHLAD(INDEX_POHLADU).X * POHLAD(INDEX_POHLADU).Mierka)
        ' After this step X and Y are relative to the view origin. They can be exactly 0 again,
        ' which the guard further down handles.
        Y = Y * POHLAD(INDEX_POHLADU).Mierka - (POHLAD(INDEX_POHLADU).Y * POHLAD(INDEX_POHLADU).Mierka)

        'najprv natocenie prveho a druheho kvadrantu
        If (X >= 0.0 And Y >= 0.0) Or (X <= 0.0 And Y >= 0.0) Then
            ' COS_X returns 0 to 180 degrees, which equals the true polar angle only for Y >= 0.
            ' In that half plane the view angle is simply added to it.
            UHOLx = COS_X((F_ABS(X, Y)), X) + (alfaPOHLAD_UHOL)
            bod_novy.X_new = COS_ALFA_ZMENENY(UHOLx, F_ABS(X, Y))
            bod_novy.Y_new = SIN_ALFA_ZMENENY(UHOLx, F_ABS(X, Y))
        End If

        'natoËenie tretieho a ötvrtÈho kvadrantu
        If (X <= 0.0 And Y <= 0.0) Or (X >= 0.0 And Y <= 0.0) Then
            ' For Y <= 0 the true angle is -COS_X. Subtracting 270 and swapping sin and cos turns
            ' the result back into cos(angle+Uhol) and sin(angle+Uhol). When Y = 0 both branches
            ' run, and this one overwrites the first with the same values.
            UHOLy = COS_X((F_ABS(X, Y)), X) - 180 - (90 + (alfaPOHLAD_UHOL))
            bod_novy.X_new = SIN_ALFA_ZMENENY(UHOLy, F_ABS(Y, X))
            bod_novy.Y_new = COS_ALFA_ZMENENY(UHOLy, F_ABS(Y, X))
        End If
        'vstupn˝ 0,0 bod
        If X = 0.0 And Y = 0.0 Then
            ' With length 0, COS_X divides 0 by 0 and produces NaN. This guard replaces the NaN
            ' results with the origin.
            bod_novy.X_new = 0.0
            bod_novy.Y_new = 0.0
        End If

        bod_novy.X_new = bod_novy.X_new + 0.002
        bod_novy.Y_new = bod_novy.Y_new - 0.002

        'Vrati nove X Y otoceneho bodu
        Return bod_novy

    End Function

    ''' <summary>
    ''' Euclidean length. It is symmetric, so OTOC may call it as F_ABS(Y, X).
    ''' </summary>
    Public Function F_ABS(ByVal X As Double, ByVal Y As Double) As Double ' Pythagorova veta
        Return Math.Sqrt(X ^ 2 + Y ^ 2)
    End Function

    ''' <summary>
    ''' The parameters have no declared type, so the division is evaluated late-bound. The result is
    ''' in degrees, from -90 to 90, and is NaN when X is larger than ABSOLUTNA_HODNOTA in magnitude
    ''' or when both are 0.
    ''' </summary>
    Function SINUS_X(ByVal ABSOLUTNA_HODNOTA, ByVal X) As Double
        Return Math.Asin(X / (ABSOLUTNA_HODNOTA)) * (180 / Math.PI)
    End Function
    Function SINUS_Y(ByVal ABSOLUTNA_HODNOTA, ByVal Y) As Double
        Return Math.Asin(Y / (ABSOLUTNA_HODNOTA)) * (180 / Math.PI)
    End Function

    ''' <summary>
    ''' Arc cosine in degrees, from 0 to 180. It cannot tell a point above the X axis from one below
    ''' it, which is why OTOC handles the two half planes separately.
    ''' </summary>
    Function COS_X(ByVal ABSOLUTNA_HODNOTA, ByVal X) As Double
        Return Math.Acos(X / (ABSOLUTNA_HODNOTA)) * (180 / Math.PI)
    End Function

    Function COS_Y(ByVal ABSOLUTNA_HODNOTA, ByVal Y) As Double
        Return Math.Acos(Y / (ABSOLUTNA_HODNOTA)) * (180 / Math.PI)
    End Function

    Function SIN_ALFA_ZMENENY(ByVal uhol_zmeny As Double, ByVal absolutna_hodnota As Double) As Double

        Dim sinus As Double
        ' The angle is given in degrees and converted with STUPNE_NA_RADIANY, then scaled by the
        ' vector length.
        sinus = Math.Sin(STUPNE_NA_RADIANY(uhol_zmeny)) * absolutna_hodnota

        ' Rounding to 10 decimals removes floating-point residue. For example, sin(180 degrees) *
        ' 5 gives exactly 0 instead of about 6e-16.
        sinus = Math.Round(sinus, 10)
        Return sinus

    End Function

    Function COS_ALFA_ZMENENY(ByVal uhol_zmeny As Double, ByVal absolutna_hodnota As Double) As Double

        Dim cosinus As Double
        cosinus = Math.Cos(STUPNE_NA_RADIANY(uhol_zmeny)) * absolutna_hodnota

        ' Same rounding as the sine helper. For example, cos(90 degrees) * 5 gives exactly 0.
        cosinus = Math.Round(cosinus, 10)
        Return cosinus

    End Function

    ''' <summary>
    ''' The steps run in order. Escape first closes forms and can then also clear the selection.
    ''' Delete acts whether or not selection mode is on. W switches the view here only when Panel1
    ''' does not have focus.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'bola stlaËen· Esc
        If e.KeyCode = Keys.Escape Then
            ' Each form is handled independently, so several open forms can all be closed by one
            ' Escape press.
            If FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE = True Then
                If FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_NAVRTAT.Close()
                End If
            End If

            If FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER = True Then
                If FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_DEGRESIVNE_VRTAT.Close()
                End If
            End If

            If FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE = True Then
                If FORMULAR_OPERACIA_VRTANIE_ZAVITOVANIE_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_ZAVITOVAT.Close()
                End If
            End If

            If FORMULAR_OPERACIA_POLOTOVAR = True Then
                If FORMULAR_OPERACIA_POLOTOVAR_FORMULAR_ZOBRAZENY = True Then
                    Form_POLOTOVAR.Close()
                End If
            End If

            If FORMULAR_OPERACIA_FREZOVAT_ROVINU = True Then
                If FORMULAR_OPERACIA_FREZOVAT_ROVINU_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_FREZOVAT_ROVINU.Close()
                End If
            End If

            If FORMULAR_OPERACIA_PROFILOVAT = True Then
                If FORMULAR_OPERACIA_PROFILOVAT_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_PROFILOVAT.Close()
                End If
            End If

            If FORMULAR_OPERACIA_DRAZKA = True Then
                If FORMULAR_OPERACIA_DRAZKA_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_DRAZKA.Close()
                End If
            End If

            If FORMULAR_OPERACIA_DRAZKA_WAVE = True Then
                If FORMULAR_OPERACIA_DRAZKA_WAVE_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_DRAZKA_WAVE.Close()
                End If
            End If

            If FORMULAR_OPERACIA_ZAPICH = True Then
                If FORMULAR_OPERACIA_ZAPICH_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_ZAPICH.Close()
                End If
            End If

            If FORMULAR_OPERACIA_FREZOVAT_ZAVIT = True Then
                If FORMULAR_OPERACIA_FREZOVAT_ZAVIT_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_FR_ZAVIT.Close()
                End If
            End If


            If FORMULAR_OPERACIA_RIADKOVAT_HRANU = True Then
                If FORMULAR_OPERACIA_RIADKOVAT_HRANU_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_RIADKOVAT_HRANU.Close()
                End If
            End If

            If FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE = True Then
                If FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_FORMULAR_ZOBRAZENY = True Then
                    Form_OPERACIE_RIADKOVAT_ZAOBLENIE.Close()
                End If
            End If
            If FORMULAR_NASTROJ_VRTAK = True Then
                If FORMULAR_NASTROJ_VRTAK_ZOBRAZENY = True Then
                    Form_NASTROJ_VRTAK.Close()
                End If
            End If

            If FORMULAR_NASTROJ_ZAVITNIK = True Then
                If FORMULAR_NASTROJ_ZAVITNIK_ZOBRAZENY = True Then
                    Form_NASTROJ_ZAVITNIK.Close()
                End If
            End If


            If FORMULAR_NASTROJ_FR_VAL = True Then
                If FORMULAR_NASTROJ_FR_VAL_ZOBRAZENY = True Then
                    Form_NASTROJ_FR_VAL.Close()
                End If
            End If


            If FORMULAR_NASTROJ_FR_T = True Then
                If FORMULAR_NASTROJ_FR_T_ZOBRAZENY = True Then
                    Form_NASTROJ_FR_T.Close()
                End If
            End If

            If FORMULAR_NASTROJ_FR_ZAV = True Then
                If FORMULAR_NASTROJ_FR_ZAV_ZOBRAZENY = True Then
                    Form_NASTROJ_FR_ZAV.Close()
                End If
            End If


        End If

        ' Selection keys work only in selection mode and when none of the point, line or circle
        ' drawing modes is active.
        If SELEKTOVANIE_PRVKOV = True And KRESLENIE_BODU = False And KRESLENIE_USECKY_NX = False And KRESLENIE_KRUZNICE = False Then
            If e.KeyCode = Keys.Escape Then
                SELEKTOVANIE_PRVKOV = False
                ' ReDim to -1 leaves empty arrays of Length 0 rather than Nothing, which the
                ' Length checks under Delete depend on.
                ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD(-1)
                ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA(-1)
                ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA(-1)
                ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL.BOD(-1)
                ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL.PRIAMKA(-1)
                ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL.KRUZNICA(-1)
                Panel_cursor_select.BackgroundImage = IKONA_CURSOR_SELECT_BY_CLICK
                KRESLIC()
                Exit Sub
            End If

            ' The flag is set only on the first Ctrl press and the scene is redrawn only then, so
            ' repeated KeyDown events while Ctrl is held do nothing more.
            If e.KeyCode = Keys.ControlKey Then
                If SELEKTOVANIE_KLAVESNICA_CONTROL_CTRL = True Then

                Else
                    SELEKTOVANIE_KLAVESNICA_CONTROL_CTRL = True
                    KRESLIC()
                End If
            End If
        End If
        ' Delete acts only when the mouse selection holds at least one point, line or circle. It
        ' records one history entry for the whole deletion and returns.
        If e.KeyCode = Keys.Delete Then
            If SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD.Length + SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA.Length + SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA.Length > 0 Then
                If SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD.Length > 0 Then
                    ' Each element type is removed from its own array by its own routine, then its
                    ' selection list is emptied and TREENODE_VYBRANY_RVOK_JUMPER is reset.
                    BOD = VYMAZ_BODY(BOD, SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD)
                    TREENODE_VYBRANY_RVOK_JUMPER = False
                    ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD(-1)
                End If
                If SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA.Length > 0 Then
                    PRIAMKA = VYMAZ_USEKCKI(PRIAMKA, SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA)
                    TREENODE_VYBRANY_RVOK_JUMPER = False
                    ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA(-1)
                End If
                If SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA.Length > 0 Then
                    KRUZNICA = VYMAZ_KRUZNICE(KRUZNICA, SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA)
                    TREENODE_VYBRANY_RVOK_JUMPER = False
                    ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA(-1)
                End If
                PROCEDURA_VYTVOR_HYSTORIU("Mazanie prvkov")
                KRESLIC()
                Exit Sub
            End If
        End If

        ' Ked ma vykres fokus, W uz prepol pohlad Panel1_PreviewKeyDown.
        If e.KeyCode = Keys.W And Not Panel1.Focused Then
            DALSI_POHLAD()
        End If


    End Sub
    ''' <summary>
    ''' Turns on formular_aktivny so that wheel rotation feeds the form values into zmen_premenne.
    ''' It then places the insert form 800 by 200 pixels from this form's top-left corner.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs)
        formular_aktivny = True
        Form3_Vloz_bod.Location = New Point(Me.Location.X + 800, Me.Location.Y + 200)
        'ak je formular vyvolan˝ ako dialog tak vykon·vacie a prekresliacie procedury pred formularom
        'ho nemozu ovplyvnit, iba po jeho zatvoreni
        'aby sa prekreslovali priebezne zmeny bodu pomocou formularu musi byt formular vyvolan˝ ako nemodalny
        Form3_Vloz_bod.Show()
    End Sub


    ''' <summary>
    ''' Sets BOD_VLOZENIE to bod_pociatok plus an offset. With jumper1 True the offset is x and y.
    ''' With jumper1 False it is a polar offset of length abs at angle alfa in degrees. With jumper2
    ''' True the offset direction is turned by -BOD(0).Uhol, which needs BOD to be non-empty.
    ''' </summary>
    Public Sub zmen_premenne(bod_pociatok As B, x As Double, y As Double, abs As Double, alfa As Double, jumper1 As Boolean, jumper2 As Boolean)

        Dim x_novy As Double
        Dim y_novy As Double

        Dim uhol_vektor As Double
        Dim abs_vektor As Double

        'jumper 1 = TRUE

        If jumper1 = True Then
            'jumper 2 = FALSE

            If jumper2 = False Then
                'prepoËet do bodu bod_vloz v y-x.
                x_novy = bod_pociatok.X + x
                y_novy = bod_pociatok.Y + y
            End If

            'jumper 2 = TRUE
            If jumper2 = True Then

                'absol˙tna hodnota
                abs_vektor = F_ABS(x, y)
                'uhol
                uhol_vektor = uhol_vektora_v_rovine360(0, 0, x, y)

                ' The x/y offset is turned into a length and an angle so that BOD(0).Uhol can be
                ' subtracted. For example, offset (0,4) with Uhol 90 gives an angle of 90-90 = 0,
                ' so the point ends up 4 along X.
                x_novy = bod_pociatok.X + COS_ALFA_ZMENENY(uhol_vektor - BOD(0).Uhol, abs_vektor)
                y_novy = bod_pociatok.Y + SIN_ALFA_ZMENENY(uhol_vektor - BOD(0).Uhol, abs_vektor)

            End If
        End If

        'jumper 1 = FALSE

        If Not jumper1 = True Then
            'jumper 2 = FALSE
            If jumper2 = False Then

                ' Polar offset. For example, start (10,5) with alfa 90 and abs 4 gives (10, 9).
                x_novy = bod_pociatok.X + COS_ALFA_ZMENENY(alfa, abs)
                y_novy = bod_pociatok.Y + SIN_ALFA_ZMENENY(alfa, abs)
            End If

            'jumper 2 = TRUE
            If jumper2 = True Then

                ' With BOD(0).Uhol = 30, the same example uses 60 degrees and gives (12, 8.4641).
                x_novy = bod_pociatok.X + COS_ALFA_ZMENENY(alfa - BOD(0).Uhol, abs)
                y_novy = bod_pociatok.Y + SIN_ALFA_ZMENENY(alfa - BOD(0).Uhol, abs)
            End If
        End If
        ' In every branch only the insert point changes, and the scene is then redrawn to show it.
        BOD_VLOZENIE.X = x_novy
        BOD_VLOZENIE.Y = y_novy

        KRESLIC()
    End Sub
    ''' <summary>
    ''' Clearing formular_aktivny stops the wheel handler from calling zmen_premenne.
    ''' </summary>
    Public Sub zmen_premennu_formular_aktivny()
        formular_aktivny = False
    End Sub
    Public Sub zmen_premennu_formular_aktivny_usecka()
        formular_aktivny_vloz_usecka = False
    End Sub
    ''' <summary>
    ''' Sets the mode that the wheel handler passes to zmen_premenne as jumper1.
    ''' </summary>
    Public Sub zmen_premennu_formular_aktivny_x_y_alfa_prepinac(x As Boolean)
        formular_aktivny_x_y_alfa_prepinac = x
    End Sub
    ''' <summary>
    ''' Builds a B value whose coordinates come from OTOCXY_Vloz(X, Y), which is called separately
    ''' for each coordinate. Mierka is fixed at 1 and Uhol at 0, together with the given color and
    ''' description.
    ''' </summary>
    Public Function VLOZ_BOD_X_Y_F(X As Double, Y As Double, FARBA As System.Drawing.Color, POPIS As String) As B
        Dim PBOD As B
        PBOD.X = OTOCXY_Vloz(X, Y).X_new
        PBOD.Y = OTOCXY_Vloz(X, Y).Y_new
        PBOD.Popis = POPIS
        PBOD.FARBA = FARBA
        PBOD.Mierka = 1
        PBOD.Uhol = 0
        Return PBOD
    End Function

End Class
