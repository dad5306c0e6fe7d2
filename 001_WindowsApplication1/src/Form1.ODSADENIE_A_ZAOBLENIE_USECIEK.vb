' Partial part of the main form that computes a shifted parallel copy of a line segment, holds the
' settings and data for rounded corners between two segments and for selected segments, provides
' segment-length helpers, and handles enter, leave and mouse-down on the drawing panel. The
' shifted copy is built in three steps: EKVIDISTANTA_USECKY_BA gets a point from
' function_posun_do_stredu, OTOCXY_E turns it into an offset vector using the current view's
' scale, and that vector is added to both endpoints. Most state lives in public fields that small
' setter subs write, and only some of those setters call KRESLIC afterwards. The mouse handlers
' keep their state in MYS and read the active POHLAD entry, chosen by INDEX_POHLADU.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public POSUVNIK_STROMU_MYS_NA_POSUVNIKU, POSUVNIK_STROMU_MYS_STLACENA As Boolean
    Public ROTACIA_ROTOVANIE As Boolean
#Region "ekvidista"
    Public ekvidistanta_usecky_odsadenie As Double

    ''' <summary>
    ''' Builds a copy of segment (x1,y1)-(x2,y2) moved by a single vector: the point from
    ''' function_posun_do_stredu goes through OTOCXY_E with radius r and smer True, and the returned
    ''' X_new/Y_new is added to both endpoints, so length and direction stay unchanged. Line style,
    ''' colour, name and width come from the ekvidistanta fields, not from the input.
    ''' </summary>
    Public Function EKVIDISTANTA_USECKY_BA(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal r As Double) As USECKA
        Dim E1 As USECKA
        Dim E3 As Double
        Dim uhol As Double
        Dim NA As New BOD_NOVY
        uhol = uhol_vektora_v_rovine(x1 - x2, y1 - y2, x2 - x1, y2 - y1)
        Dim bod As B
        bod = function_posun_do_stredu(x1, y1, x2, y2)
        Dim XX As Double = bod.X
        Dim YY As Double = bod.Y

        E3 = F_ABS(XX, YY)

        NA = OTOCXY_E(XX, YY, uhol, r, True)

        E1.X1 = x1 + NA.X_new
        E1.Y1 = y1 + NA.Y_new
        E1.X2 = x2 + NA.X_new
        E1.Y2 = y2 + NA.Y_new


        E1.Typ_Ciary = ekvidistanta_tc
        E1.FARBA = farba_ekvidistanty_usecky_pre_vlozenie
        E1.Nazov = ekvidistanta_usecky_nazov
        E1.Hrubka_Ciary = ekvidistanta_usecky_hrubka_ciary
        Return E1
    End Function

    Public Function OTOCXY_E(ByVal X As Double, ByVal Y As Double, ByVal alfa1 As Double, ByVal r As Double, ByVal smer As Boolean) As BOD_NOVY
        Dim F, F2 As Double
        Dim bod As New BOD_NOVY
        ' Both coordinates are scaled by the current view's Mierka before the sign tests, so the
        ' branch chosen depends on the scaled values.
        X = X * POHLAD(INDEX_POHLADU).Mierka
        Y = Y * POHLAD(INDEX_POHLADU).Mierka
        Dim pom As Double
        ' smer only decides whether pom is +90 or -90, which is added to the value in either
        ' branch below.
        If smer Then pom = 90
        If Not smer Then pom = -90

        ' Handles Y >= 0 with either sign of X: the value from COS_X is shifted by pom and passed
        ' to COS_ALFA_ZMENENY for X and SIN_ALFA_ZMENENY for Y.
        If X >= 0 And Y >= 0 Or X <= 0 And Y >= 0 Then
            F = COS_X(F_ABS(X, Y), X) + pom


            bod.X_new = COS_ALFA_ZMENENY(F, r)
            bod.Y_new = SIN_ALFA_ZMENENY(F, r)

        End If
        ' Handles Y <= 0: the shift becomes pom - 270, and the cos and sin helpers swap roles
        ' between X and Y. When Y is exactly 0, both blocks run and this one's result replaces the
        ' first.
        If X <= 0 And Y <= 0 Or X >= 0 And Y <= 0 Then
            F2 = COS_X(F_ABS(X, Y), X) - 180 - 90 + pom
            bod.X_new = SIN_ALFA_ZMENENY(F2, r)
            bod.Y_new = COS_ALFA_ZMENENY(F2, r)
        End If


        ' At the origin the offset is forced to (0,0), overriding whatever either branch produced.
        If X = 0 And Y = 0 Then
            bod.X_new = 0
            bod.Y_new = 0
        End If
        Return bod
    End Function
    ''' <summary>
    ''' Only stores the value; EKVIDISTANTA_USECKY_BA takes its distance from its own r argument
    ''' instead.
    ''' </summary>
    Public Sub EKVIDISTANTE_USECKY_ZMEN_ODSADENIE(ByVal X As Double)
        ekvidistanta_usecky_odsadenie = X
    End Sub
    Public Sub ekvidistanta_typ_ciary_prevezmi(ByVal x As Drawing2D.DashStyle)
        ekvidistanta_tc = x
    End Sub


    Public Sub ZMEN_PREMENNU_FARBA_EKVIDISTANTY(ByVal x As Color)

        farba_ekvidistanty_usecky_pre_vlozenie = x
    End Sub


    Public Sub ZMEN_HRUBKU_CIARY_EKVIDISTANTA_USECKA(ByVal X As Integer)

        ekvidistanta_usecky_hrubka_ciary = X

    End Sub
#End Region
#Region "R_MEDZI_USECKAMI"
    Public formular_vlozenie_radiusu_medzi_usecky As Boolean

    Public farba_upravenych_prkov_radius_medzi_useckami As Color
    Public hrubka_ciar_upravenych_prvkov_radius_medzi_useckami As Integer
    Public typ_ciary_upravenych_prvkov_radius_medzi_useckami As Drawing2D.DashStyle
    Public nazov_upravenych_prvkov_radius_medzi_useckami As String
    Public velkost_zaoblenia_prvkov_radius_medzi_useckami As Double

    Private Sub RádiusMedziÚsečkamiToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RádiusMedziÚsečkamiToolStripMenuItem.Click
        Form8_r_medzi_priamkami.Show()
    End Sub
    Public Sub zmen_premennu_formular_vloz_radius_medzi_priamky(ByVal x As Boolean)
        formular_vlozenie_radiusu_medzi_usecky = x
    End Sub


    ''' <summary>
    ''' Setters in this region store the value and then call KRESLIC, unlike the offset setters
    ''' above and the selection style setters below, which only store.
    ''' </summary>
    Public Sub ZMEN_PREMENNU_FARBA_PRIAMOK_RADIUSOV(ByVal C As Color)

        farba_upravenych_prkov_radius_medzi_useckami = C
        KRESLIC()
    End Sub

    Public Sub ZMEN_PREMENNU_TYP_CIARY_RADIUSOV_PRIAMOK(ByVal X As Drawing2D.DashStyle)
        typ_ciary_upravenych_prvkov_radius_medzi_useckami = X
        KRESLIC()
    End Sub

    Public Sub ZMEN_PREMENNU_POLOMER_RADIUSOV_PRIAMOK(ByVal X As Double)
        velkost_zaoblenia_prvkov_radius_medzi_useckami = X
        KRESLIC()
    End Sub

    Public Sub ZMEN_PREMENNU_NAZOV_RADIUSOV_PRIAMOK(ByVal X As String)
        nazov_upravenych_prvkov_radius_medzi_useckami = X
        KRESLIC()
    End Sub

    Public Sub ZMEN_PREMENNU_HRUBKA_CIARY_RADIUSOV_PRIAMOK(ByVal X As Integer)
        hrubka_ciar_upravenych_prvkov_radius_medzi_useckami = X
        KRESLIC()
    End Sub


    Public Sub NACITAJ_PRIAMKY()
        Form_vloz_usecky.ZAPIS(PRIAMKA)

    End Sub
    Public ZAOBLENE_ROHY_MEDZI_PRIAMKAMI() As ZAOBLENY_ROH

    Public Sub PREVEZMI_USECKY_Z_FORM8_DO_FORM1_RMU(ByVal x As ZAOBLENY_ROH())
        ' The assignment below makes ZAOBLENE_ROHY_MEDZI_PRIAMKAMI refer to the caller's array itself, not a copy, so
        ' later changes made through x show up here. A Nothing argument throws at x.Length.
        ReDim Preserve ZAOBLENE_ROHY_MEDZI_PRIAMKAMI(x.Length - 1)
        ZAOBLENE_ROHY_MEDZI_PRIAMKAMI = x

    End Sub

    ''' <summary>
    ''' Each field is written through the function's implicit return variable, so no Return is
    ''' needed; nove_zaoblenie_priamok runs three times with the same inputs, once per field taken.
    ''' </summary>
    Public Function R_MEDZI_USECKAMI(ByVal L1 As USECKA, ByVal L2 As USECKA, ByVal R As Double) As ZAOBLENY_ROH


        R_MEDZI_USECKAMI.C = nove_zaoblenie_priamok(L1, L2, R).vysledna_kruznica
        R_MEDZI_USECKAMI.L1_VYSTUPNA = nove_zaoblenie_priamok(L1, L2, R).l1_vystup_upraveny
        R_MEDZI_USECKAMI.L2_VYSTUPNA = nove_zaoblenie_priamok(L1, L2, R).l2_vystup_upraveny
    End Function
#End Region
#Region "VYSELEKTOVANIE_USECIEK"
    Public selektovanie_useciek_formular As Boolean
    Public selektovanie_useciek_farba As Color
    Public selektovanie_useciek_typ_ciary As Drawing2D.DashStyle
    Public selektovanie_useciek_hrubka_ciary As Integer
    ''' <summary>
    ''' ZAPIS_VYSELEKTOVANE_USECKY replaces this reference as a whole and then calls KRESLIC.
    ''' </summary>
    Public selektovanie_useciek_USECKY() As USECKA

    Public Function VRAT_FARBU_SELEKTOVANIE_USECIEK() As Color
        Return selektovanie_useciek_farba
    End Function
    Public Function VRAT_HRUBKU_CIARY_SELEKTOVANIE_USECIEK() As Integer
        Return selektovanie_useciek_hrubka_ciary
    End Function
    Public Function VRAT_TYP_CIARY_SELEKTOVANIE_USECIEK() As Drawing2D.DashStyle
        Return selektovanie_useciek_typ_ciary
    End Function
    Public Sub VRAT_STAV_FORMULARU_USECKA_VLOZENIE(ByVal x As Boolean)
        selektovanie_useciek_formular = x
    End Sub
    Public Sub ZAPIS_VYSELEKTOVANE_USECKY(ByVal X() As USECKA)
        selektovanie_useciek_USECKY = X
        KRESLIC()
    End Sub
    Public Sub ZAPIS_FARBU_CIARY_SELEKTOVANIE_USECIEK(ByVal X As Color)
        selektovanie_useciek_farba = X
    End Sub
    Public Sub ZAPIS_TYP_CIARY_SELEKTOVANIE_USECIEK(ByVal X As Drawing2D.DashStyle)
        selektovanie_useciek_typ_ciary = X
    End Sub
    Public Sub ZAPIS_HRUBKU_CIARY_SELEKTOVANIE_USECIEK(ByVal X As Integer)
        selektovanie_useciek_hrubka_ciary = X
    End Sub
    Public Sub ZAPIS_STAV_FORMULARU_SELEKTOVANIE_USECIEK(ByVal X As Boolean)
        selektovanie_useciek_formular = X
    End Sub
#End Region
#Region "POMOCNE FUNCKIE"
    ''' <summary>
    ''' Euclidean distance, e.g. (0,0) to (3,4) gives sqrt(9 + 16) = 5. The overloads are Shared, so
    ''' they need no form instance, and the B and USECKA versions apply the same formula to their
    ''' fields.
    ''' </summary>
    Public Shared Function DLZKA_USECKY(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double) As Double

        Return Math.Sqrt((X1 - X2) ^ 2 + (Y1 - Y2) ^ 2)
    End Function
    Public Shared Function DLZKA_USECKY(ByVal X1Y1 As B, ByVal X2Y2 As B) As Double

        Return Math.Sqrt((X1Y1.X - X2Y2.X) ^ 2 + (X1Y1.Y - X2Y2.Y) ^ 2)
    End Function
    Public Shared Function DLZKA_USECKY(ByVal L As USECKA) As Double
        Return Math.Sqrt((L.X1 - L.X2) ^ 2 + (L.Y1 - L.Y2) ^ 2)
    End Function
#End Region
#Region "POHLAD a rotacia"
#End Region
#Region "HOTOVE-PRIAMKA"
#End Region

    ''' <summary>
    ''' Clears the detected elements on entry and asks for focus for Panel1.
    ''' </summary>
    Private Sub Panel1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Panel1.MouseEnter
        VYNULUJ_VSETKY_DETEKOVANE_PRVKY()

        Panel1.Focus()
    End Sub

    Private Sub Panel1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Panel1.MouseLeave
        ' Clearing ActiveControl takes focus off the panel, and the detected elements are cleared
        ' again so nothing stays marked once the pointer leaves.
        Me.ActiveControl = Nothing
        Me.Cursor = Cursors.Arrow
        VYNULUJ_VSETKY_DETEKOVANE_PRVKY()

    End Sub
    Private Sub Panel1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' A left press while the right button is not flagged down and the pointer is over the
            ' tree slider only sets the pressed flag; Exit Sub skips the rest of the handler.
            If MYS.PRAVE_TLACITKO_STLAC = False And POSUVNIK_STROMU_MYS_NA_POSUVNIKU = True Then
                POSUVNIK_STROMU_MYS_STLACENA = True
                Exit Sub
            End If
        End If

        ' A right press ends any rotation, marks the right button down, and records both the press
        ' position and the current view's X_Posun/Y_Posun as a snapshot taken at press time.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ROTACIA_ROTOVANIE Then ROTACIA_ROTOVANIE = False
            MYS.PRAVE_TLACITKO_STLAC = True
            MYS.X_POSLEDNY_PANEL = e.X
            MYS.Y_POSLEDNY_PANEL = e.Y

            MYS.X_POSLEDNY_POS_BOD0 = POHLAD(INDEX_POHLADU).X_Posun
            MYS.Y_POSLEDNY_POS_BOD0 = POHLAD(INDEX_POHLADU).Y_Posun

        End If
    End Sub
End Class
