' Holds the geometry helpers for profiles, which are arrays of line and arc objects, plus the menu
' state for two tool forms. Reversing a profile runs PREVRAT_PROFIL_PONECHAJ_NORMALY, which walks
' the object array backwards and passes each element through PREVRAT_OBJEKT_PROFILU; the normals
' stay as they were unless PREVRAT_NORMALY_PROFILU is run afterwards. PREDLZ_PRIAMKU_OD_BODU
' extends or shortens a segment from whichever end matches a given point. The public FORMULAR_*
' fields are set by the two menu handlers and cleared by ZRUS_INSTRUKCIU_BOD_NA_PROFILE, and
' Form_predlz_priamku_od_bodu and Form_bod_na_profile rely on that state while they are open.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' State for the line-extension form: the menu handler sets the two flags, clears the input
    ''' point, segment and result, and marks both inputs undefined until they are picked.
    ''' </summary>
    Public FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU As Boolean
    Public FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD As B
    Public FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD_DEFINOVANY As Boolean
    Public FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA As USECKA
    Public FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA_DEFINOVANA As Boolean
    Public FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK As PREDLZENA_PRIAMKA


    ''' <summary>
    ''' State for the point-on-profile tool. BodNaProfileToolStripMenuItem_Click sets it up and
    ''' ZRUS_INSTRUKCIU_BOD_NA_PROFILE clears it, so the two must reset the same fields.
    ''' </summary>
    Public FORMULAR_BOD_NA_PROFILE As Boolean
    Public FORMULAR_BOD_SETTING As Boolean
    Public FORMULAR_BOD_SETTING_DOSADENE_HODNOTY_DO_FORMULARU As Boolean
    Public FORMULAR_BOD_SETTING_ZOBRAZENY As Boolean
    Public FORMULAR_BOD_NA_PROFILE_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_BOD_NA_PROFILE_PROFIL As UNIVERZALNY_PROFIL_STR
    Public FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY As Boolean
    Public FORMULAR_BOD_NA_PROFILE_VYSLEDOK As BOD_NA_PROFILE_VYSLEDOK


    ''' <summary>
    ''' Builds a reversed profile: element k of the result is the flipped element n-1-k of UP.
    ''' NAZOV, INF and VYSKY_Z are kept, the leftover arrays are emptied and every other derived
    ''' field is cleared. Element 0 of UP is read below, so UP needs at least one object.
    ''' </summary>
    Function PREVRAT_PROFIL_PONECHAJ_NORMALY(ByVal UP As UNIVERZALNY_PROFIL_STR) As UNIVERZALNY_PROFIL_STR
        Dim VYSLEDOK As New UNIVERZALNY_PROFIL_STR

        ' Sizes the result to the same count; the loop bounds below read this length before Y
        ' replaces the array.
        ReDim Preserve VYSLEDOK.POLE_OBJEKTOV(UP.POLE_OBJEKTOV.Length - 1)
        ReDim Preserve VYSLEDOK.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve VYSLEDOK.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve VYSLEDOK.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)

        VYSLEDOK.NAZOV = UP.NAZOV
        VYSLEDOK.INF = UP.INF


        VYSLEDOK.NABEH = Nothing
        VYSLEDOK.VYBEH = Nothing
        VYSLEDOK.UZLY = Nothing
        VYSLEDOK.DLZKA_PROFILU = Nothing
        VYSLEDOK.SITUACIA = Nothing
        VYSLEDOK.STARTOVACI_BOD = Nothing
        VYSLEDOK.VYSKY_Z = UP.VYSKY_Z
        VYSLEDOK.NABEHOVY_VEKTOR = Nothing
        VYSLEDOK.NABEHOVY_NORMALOVY_VEKTOR = Nothing
        VYSLEDOK.VYBEHOVY_VEKTOR = Nothing
        VYSLEDOK.VYBEHOVY_NORMALOVY_VEKTOR = Nothing

        Dim Y(UP.POLE_OBJEKTOV.Length - 1) As OBJEKTY_PROFILU
        For I = -1 * (VYSLEDOK.POLE_OBJEKTOV.Length - 1) To 0
            Dim i_prevrateny As Integer = I * -1
            Dim i_povodny As Integer = (i_prevrateny - (UP.POLE_OBJEKTOV.Length - 1)) * -1
            Y(i_prevrateny) = PREVRAT_OBJEKT_PROFILU(UP.POLE_OBJEKTOV(i_povodny))
        Next I
        VYSLEDOK.POLE_OBJEKTOV = Y

        ' The used-point flags are rebuilt from the first original object. When it does not use
        ' its start point, a single object gets both flags off. Longer profiles get both flags on,
        ' except that the new first object drops its start point and the new last object drops its
        ' end point.
        If (UP.POLE_OBJEKTOV(0).START_P_USED = False) Then
            If (UP.POLE_OBJEKTOV.Length - 1 = 0) Then
                VYSLEDOK.POLE_OBJEKTOV(0).START_P_USED = False
                VYSLEDOK.POLE_OBJEKTOV(0).END_P_USED = False
            End If
            If (UP.POLE_OBJEKTOV.Length - 1 > 0) Then
                For I = 0 To VYSLEDOK.POLE_OBJEKTOV.Length - 1
                    VYSLEDOK.POLE_OBJEKTOV(I).START_P_USED = True
                    VYSLEDOK.POLE_OBJEKTOV(I).END_P_USED = True
                Next I

                VYSLEDOK.POLE_OBJEKTOV(0).START_P_USED = False
                VYSLEDOK.POLE_OBJEKTOV(0).END_P_USED = True

                VYSLEDOK.POLE_OBJEKTOV(VYSLEDOK.POLE_OBJEKTOV.Length - 1).START_P_USED = True
                VYSLEDOK.POLE_OBJEKTOV(VYSLEDOK.POLE_OBJEKTOV.Length - 1).END_P_USED = False
            End If
        End If

        ' If the original first object used its start point, every reversed object uses both
        ' points, whatever the flags were before.
        If (UP.POLE_OBJEKTOV(0).START_P_USED = True) Then
            For I = 0 To VYSLEDOK.POLE_OBJEKTOV.Length - 1
                VYSLEDOK.POLE_OBJEKTOV(I).START_P_USED = True
                VYSLEDOK.POLE_OBJEKTOV(I).END_P_USED = True
            Next I
        End If

        PREVRAT_PROFIL_PONECHAJ_NORMALY = VYSLEDOK
    End Function

    ''' <summary>
    ''' Returns L re-oriented so that it starts at P, with its far end moved by PREDLZENIE along L's
    ''' direction. A negative value shortens the segment. LEGITIMITA_PREDLZENIA is False and
    ''' PREDLZENE_L is Nothing when L is degenerate or when the shortening would use up its whole
    ''' length.
    ''' </summary>
    Function PREDLZ_PRIAMKU_OD_BODU(ByVal P As B, ByVal L As USECKA, ByVal PREDLZENIE As Double) As PREDLZENA_PRIAMKA
        Dim VYSLEDOK As New PREDLZENA_PRIAMKA
        VYSLEDOK.PREDLZENE_L = New USECKA
        VYSLEDOK.LEGITIMITA_PREDLZENIA = False
        VYSLEDOK.PREDLZENE_L.Nazov = "PREDLZENA L OD BODU"


        Dim B1Y1 As B 'Suradnice bodu B1
        Dim B2Y2 As B 'Suradnice bodu B2
        Dim uB1Y1 As Double 'uhol voci osu x pod akym vychadza z bodu B1 priamka L
        Dim uSplusB2Y2 As B 'Suradnice posunutej priamky L do bodu P

        Dim UPRAVENA_L_PRIAMKA As USECKA 'uprava parametrov priamky L v prpade nezhodnosti s usekom BoduVyrezu

        'galvny blok vypoctu
        'kontrola na zhodne krajne body

        'Preprisanie bodu P - ten sa nemeni 
        'Preprisanie usecky L dojde k uprave lubovolnej z koncovych bodov priamky L

        uSplusB2Y2 = P
        UPRAVENA_L_PRIAMKA.Nazov = "UPRAVENA_PODLA_P"

        B1Y1 = PARAMETER_L_X1Y1(L)
        B2Y2 = PARAMETER_L_X2Y2(L)

        ' Endpoints closer than 0.001 give no direction, so the function stops here with no
        ' result.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B1Y1, B2Y2, 0.001) = True Then
            VYSLEDOK.LEGITIMITA_PREDLZENIA = False
            VYSLEDOK.PREDLZENE_L = Nothing
            PREDLZ_PRIAMKU_OD_BODU = VYSLEDOK
            Exit Function
        End If


        'preuje zhodu bodov P.x a B1Y1.X v pripade 
        'nezhody vo vsetkych suradnicach kde su P.x a L.X2 prehodi
        If (BODY_POROVNAJ_CI_SU_V_TOLERNACII(uSplusB2Y2, B1Y1, 0.001) = True) Then
            UPRAVENA_L_PRIAMKA.X1 = B1Y1.X
            UPRAVENA_L_PRIAMKA.Y1 = B1Y1.Y
            UPRAVENA_L_PRIAMKA.X2 = B2Y2.X
            UPRAVENA_L_PRIAMKA.Y2 = B2Y2.Y
        End If

        If (BODY_POROVNAJ_CI_SU_V_TOLERNACII(uSplusB2Y2, B2Y2, 0.001) = True) Then
            UPRAVENA_L_PRIAMKA.X1 = B2Y2.X
            UPRAVENA_L_PRIAMKA.Y1 = B2Y2.Y
            UPRAVENA_L_PRIAMKA.X2 = B1Y1.X
            UPRAVENA_L_PRIAMKA.Y2 = B1Y1.Y
        End If

        'ulb vektora V uhol vektora voci rovine X
        uB1Y1 = uhol_vektora_v_rovine360(UPRAVENA_L_PRIAMKA.X1, UPRAVENA_L_PRIAMKA.Y1, UPRAVENA_L_PRIAMKA.X2, UPRAVENA_L_PRIAMKA.Y2)

        VYSLEDOK.PREDLZENE_L.X1 = UPRAVENA_L_PRIAMKA.X1
        VYSLEDOK.PREDLZENE_L.Y1 = UPRAVENA_L_PRIAMKA.Y1
        ' The far end is placed from the kept start using the segment angle and the distance
        ' length + PREDLZENIE; for a 5-long L and PREDLZENIE 2 the distance passed is 7, for -3 it
        ' is 2.
        VYSLEDOK.PREDLZENE_L.X2 = UPRAVENA_L_PRIAMKA.X1 + COS_ALFA_ZMENENY(uB1Y1, DLZKA_USECKY(UPRAVENA_L_PRIAMKA.X1, UPRAVENA_L_PRIAMKA.Y1, UPRAVENA_L_PRIAMKA.X2, UPRAVENA_L_PRIAMKA.Y2) + PREDLZENIE)
        VYSLEDOK.PREDLZENE_L.Y2 = UPRAVENA_L_PRIAMKA.Y1 + SIN_ALFA_ZMENENY(uB1Y1, DLZKA_USECKY(UPRAVENA_L_PRIAMKA.X1, UPRAVENA_L_PRIAMKA.Y1, UPRAVENA_L_PRIAMKA.X2, UPRAVENA_L_PRIAMKA.Y2) + PREDLZENIE)
        VYSLEDOK.LEGITIMITA_PREDLZENIA = True

        ' Shortening by at least the full length would put the end on or past the start, so -5 on
        ' a 5-long L is rejected and the result is cleared.
        If (PREDLZENIE < 0) Then
            If (PREDLZENIE * -1 >= DLZKA_USECKY(UPRAVENA_L_PRIAMKA.X1, UPRAVENA_L_PRIAMKA.Y1, UPRAVENA_L_PRIAMKA.X2, UPRAVENA_L_PRIAMKA.Y2)) Then
                VYSLEDOK.PREDLZENE_L = Nothing
                VYSLEDOK.LEGITIMITA_PREDLZENIA = False
            End If
        End If

        ' With no change in length, the result is rebuilt from L's original endpoints through
        ' PRIAMKA_Z_DVOCH_BODOV, ordered so that the point matching P comes first.
        If (PREDLZENIE = 0) Then
            Dim A1 As B = PARAMETER_L_X1Y1(L)
            Dim B1 As B = PARAMETER_L_X2Y2(L)
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P, A1, 0.001) = True Then
                VYSLEDOK.LEGITIMITA_PREDLZENIA = True
                VYSLEDOK.PREDLZENE_L = PRIAMKA_Z_DVOCH_BODOV(A1, B1)
            End If
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P, B1, 0.001) = True Then
                VYSLEDOK.LEGITIMITA_PREDLZENIA = True
                VYSLEDOK.PREDLZENE_L = PRIAMKA_Z_DVOCH_BODOV(B1, A1)
            End If
        End If

        PREDLZ_PRIAMKU_OD_BODU = VYSLEDOK
    End Function

    ''' <summary>
    ''' Copies L's name, line width, ID, line type, anchor and colour, and moves only its start to
    ''' P; the end stays at L.X2, L.Y2.
    ''' </summary>
    Function DEFINUJ_X1Y1_PRIAMKY_BODOM(ByVal L As USECKA, ByVal P As B) As USECKA
        Dim VYSLEDOK As USECKA

        VYSLEDOK.Nazov = L.Nazov
        VYSLEDOK.Hrubka_Ciary = L.Hrubka_Ciary
        VYSLEDOK.ID = L.ID
        VYSLEDOK.Typ_Ciary = L.Typ_Ciary
        VYSLEDOK.KOTVA = L.KOTVA
        VYSLEDOK.FARBA = L.FARBA

        VYSLEDOK.X1 = P.X
        VYSLEDOK.Y1 = P.Y

        VYSLEDOK.X2 = L.X2
        VYSLEDOK.Y2 = L.Y2

        DEFINUJ_X1Y1_PRIAMKY_BODOM = VYSLEDOK
    End Function
    ''' <summary>
    ''' Mirror of DEFINUJ_X1Y1_PRIAMKY_BODOM: the same attributes are kept, the start stays and the
    ''' end moves to P.
    ''' </summary>
    Function DEFINUJ_X2Y2_PRIAMKY_BODOM(ByVal L As USECKA, ByVal P As B) As USECKA
        Dim VYSLEDOK As USECKA

        VYSLEDOK.Nazov = L.Nazov
        VYSLEDOK.Hrubka_Ciary = L.Hrubka_Ciary
        VYSLEDOK.ID = L.ID
        VYSLEDOK.Typ_Ciary = L.Typ_Ciary
        VYSLEDOK.KOTVA = L.KOTVA
        VYSLEDOK.FARBA = L.FARBA


        VYSLEDOK.X1 = L.X1
        VYSLEDOK.Y1 = L.Y1

        VYSLEDOK.X2 = P.X
        VYSLEDOK.Y2 = P.Y

        DEFINUJ_X2Y2_PRIAMKY_BODOM = VYSLEDOK
    End Function

    ''' <summary>
    ''' Moves L so it starts at P while keeping its angle and length. Only the name is set; ID,
    ''' colour and the other attributes of L are not carried over.
    ''' </summary>
    Function POSUN_PRIAMKU_X1_Y1_DO_P(ByVal L As USECKA, ByVal P As B) As USECKA
        Dim VYSLEDOK As USECKA
        VYSLEDOK.Nazov = "POSUNUTA_L"

        Dim uhol_vektora As Double
        Dim dlzka_vektora As Double

        uhol_vektora = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
        dlzka_vektora = DLZKA_USECKY(L)

        VYSLEDOK.X1 = P.X
        VYSLEDOK.Y1 = P.Y
        VYSLEDOK.X2 = VYSLEDOK.X1 + COS_ALFA_ZMENENY(uhol_vektora, dlzka_vektora)
        VYSLEDOK.Y2 = VYSLEDOK.Y1 + SIN_ALFA_ZMENENY(uhol_vektora, dlzka_vektora)

        POSUN_PRIAMKU_X1_Y1_DO_P = VYSLEDOK
    End Function

    ''' <summary>
    ''' Rebuilds a normal for circle K_NOVY. It starts at PARAMETER_C_CENTER_P, keeps the old
    ''' normal's length and lies along the line between that point and PARAMETER_C_STRED_KRUZNICE; a
    ''' probe point half a radius along the old normal decides which way it points.
    ''' </summary>
    Function OPRAV_NORMALU_K(ByVal K_NOVY As KRUH, ByVal STARA_NORMALA As USECKA) As USECKA
        Dim OPRAVENA_NORMALA As USECKA
        OPRAVENA_NORMALA.Nazov = "OPRAVENA_NORMALA"
        Dim UHOL_STARA_NORMALA As Double
        UHOL_STARA_NORMALA = uhol_vektora_v_rovine360(STARA_NORMALA)

        Dim BOD_PRIESECNIK_NORMALA_KRUH As B
        BOD_PRIESECNIK_NORMALA_KRUH = BOD_V_ROVINE(PARAMETER_L_X1Y1(STARA_NORMALA), K_NOVY.Polomer / 2, UHOL_STARA_NORMALA)


        Dim NORMALA_INA_SMER As Boolean
        NORMALA_INA_SMER = False
        ' A probe closer than Polomer to PARAMETER_C_STRED_KRUZNICE sets the flag. A probe at
        ' exactly Polomer matches neither test, so the flag stays False.
        If (DLZKA_USECKY(PARAMETER_C_STRED_KRUZNICE(K_NOVY), BOD_PRIESECNIK_NORMALA_KRUH) < K_NOVY.Polomer) Then
            NORMALA_INA_SMER = True
        End If
        If (DLZKA_USECKY(PARAMETER_C_STRED_KRUZNICE(K_NOVY), BOD_PRIESECNIK_NORMALA_KRUH) > K_NOVY.Polomer) Then
            NORMALA_INA_SMER = False
        End If
        Dim UHOL_POMOCNA_USECKA As Double = 0
        ' When the flag is set the direction runs from CENTER_P toward STRED_KRUZNICE; otherwise
        ' it runs the opposite way, so both results share one line.
        If (NORMALA_INA_SMER = True) Then
            UHOL_POMOCNA_USECKA = uhol_vektora_v_rovine360(PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_CENTER_P(K_NOVY), PARAMETER_C_STRED_KRUZNICE(K_NOVY)))
        End If
        If (NORMALA_INA_SMER = False) Then
            UHOL_POMOCNA_USECKA = uhol_vektora_v_rovine360(PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(K_NOVY), PARAMETER_C_CENTER_P(K_NOVY)))
        End If

        Dim BOD_STREDU_KRUHU As B
        BOD_STREDU_KRUHU = PARAMETER_C_CENTER_P(K_NOVY)

        Dim DLZKA_STARA_NORMALA As Double
        DLZKA_STARA_NORMALA = DLZKA_USECKY(STARA_NORMALA)


        Dim NOVA_NORMALA_KONCOVY_BOD As B
        NOVA_NORMALA_KONCOVY_BOD = BOD_V_ROVINE(BOD_STREDU_KRUHU, DLZKA_STARA_NORMALA, UHOL_POMOCNA_USECKA)

        OPRAVENA_NORMALA.X1 = BOD_STREDU_KRUHU.X
        OPRAVENA_NORMALA.Y1 = BOD_STREDU_KRUHU.Y
        OPRAVENA_NORMALA.X2 = NOVA_NORMALA_KONCOVY_BOD.X
        OPRAVENA_NORMALA.Y2 = NOVA_NORMALA_KONCOVY_BOD.Y


        OPRAV_NORMALU_K = OPRAVENA_NORMALA
    End Function

    ''' <summary>
    ''' Opens the line-extension form after resetting its state, so a point or segment from an
    ''' earlier run is not reused.
    ''' </summary>
    Private Sub PredlzPriamkuOdBoduToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredlzPriamkuOdBoduToolStripMenuItem.Click
        FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU = True
        FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_FORMULAR_ZOBRAZENY = True
        FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD = Nothing
        FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_BOD_DEFINOVANY = False
        FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA = Nothing
        FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_USECKA_DEFINOVANA = False
        FORMULAR_PREDLZENIE_PRIAMKY_OD_BODU_VYSLEDOK = Nothing

        Form_predlz_priamku_od_bodu.Show()
    End Sub

    ''' <summary>
    ''' Returns False if either coordinate is NaN or infinite. All four tests are evaluated because
    ''' Or does not short-circuit.
    ''' </summary>
    Function LEGITIMITA_BODU(ByVal P As B) As Boolean
        Dim VYSLEDOK As Boolean = True

        If Double.IsNaN(P.X) Or Double.IsNaN(P.Y) Or Double.IsInfinity(P.X) Or Double.IsInfinity(P.Y) Then
            VYSLEDOK = False
        End If
        LEGITIMITA_BODU = VYSLEDOK
    End Function


    ''' <summary>
    ''' Flips one profile object. Normals, type flags, L, K and ZAREZANIA_WAVE are copied, while
    ''' POSUV and the Z values are left at their defaults. Start and end points swap together with
    ''' their used flags.
    ''' </summary>
    Function PREVRAT_OBJEKT_PROFILU(ByVal P As OBJEKTY_PROFILU) As OBJEKTY_PROFILU
        Dim VYSLEDOK As New OBJEKTY_PROFILU
        VYSLEDOK.NORMALA_RIGHT = P.NORMALA_RIGHT
        VYSLEDOK.NORMALA_LEFT = P.NORMALA_LEFT
        VYSLEDOK.JE_K = P.JE_K
        VYSLEDOK.JE_L = P.JE_L
        VYSLEDOK.L = P.L
        VYSLEDOK.K = P.K
        VYSLEDOK.ZAREZANIA_WAVE = P.ZAREZANIA_WAVE
        VYSLEDOK.START_P_USED = False
        VYSLEDOK.END_P_USED = False
        VYSLEDOK.START_P = New B
        VYSLEDOK.END_P = New B
        VYSLEDOK.POMOCNY_OPERATOR = False

        ' For a line the endpoints are also swapped in VYSLEDOK.L, so the segment runs from the
        ' old end back to the old start.
        If (VYSLEDOK.JE_L = True) Then
            VYSLEDOK.START_P = P.END_P
            VYSLEDOK.END_P = P.START_P
            VYSLEDOK.START_P_USED = P.END_P_USED
            VYSLEDOK.END_P_USED = P.START_P_USED


            Dim B1X1Y1 As B
            Dim B2X2Y2 As B

            B1X1Y1 = PARAMETER_L_X1Y1(P.L)
            B2X2Y2 = PARAMETER_L_X2Y2(P.L)

            VYSLEDOK.L.X1 = B2X2Y2.X
            VYSLEDOK.L.Y1 = B2X2Y2.Y
            VYSLEDOK.L.X2 = B1X1Y1.X
            VYSLEDOK.L.Y2 = B1X1Y1.Y

        End If

        ' For an arc only the points and flags swap; K is copied unchanged, so the arc's own
        ' definition is not reversed here.
        If (VYSLEDOK.JE_K = True) Then
            VYSLEDOK.START_P = P.END_P
            VYSLEDOK.END_P = P.START_P
            VYSLEDOK.START_P_USED = P.END_P_USED
            VYSLEDOK.END_P_USED = P.START_P_USED
            VYSLEDOK.K = P.K
        End If

        PREVRAT_OBJEKT_PROFILU = VYSLEDOK
    End Function
    ''' <summary>
    ''' Returns the point reached from N's start along N's direction at distance NOVA_DLZKA_NORMALY,
    ''' which gives the normal a new length but keeps its angle.
    ''' </summary>
    Function NOVE_KONCOVE_BODY_NORMALI_VO_VZDIALENOSTI(ByVal N As USECKA, ByVal NOVA_DLZKA_NORMALY As Double) As B
        Dim uhol_vektora As Double
        Dim VYSLEDOK As New B
        VYSLEDOK.Popis = ""
        uhol_vektora = uhol_vektora_v_rovine360(N.X1, N.Y1, N.X2, N.Y2)


        VYSLEDOK.X = N.X1 + COS_ALFA_ZMENENY(uhol_vektora, NOVA_DLZKA_NORMALY)
        VYSLEDOK.Y = N.Y1 + SIN_ALFA_ZMENENY(uhol_vektora, NOVA_DLZKA_NORMALY)

        NOVE_KONCOVE_BODY_NORMALI_VO_VZDIALENOSTI = VYSLEDOK
    End Function
    ''' <summary>
    ''' Turns both normals of every line and arc object by 180 degrees; objects that are neither are
    ''' skipped. The writes go into P's own object array, which the caller's profile shares, so the
    ''' caller sees the change as well.
    ''' </summary>
    Function PREVRAT_NORMALY_PROFILU(ByVal P As UNIVERZALNY_PROFIL_STR) As UNIVERZALNY_PROFIL_STR
        For I = 0 To P.POLE_OBJEKTOV.Length - 1
            If (P.POLE_OBJEKTOV(I).JE_L = True) Then
                P.POLE_OBJEKTOV(I).NORMALA_RIGHT = ROTUJ_PRIAMKU(P.POLE_OBJEKTOV(I).NORMALA_RIGHT, 180, True)
                P.POLE_OBJEKTOV(I).NORMALA_LEFT = ROTUJ_PRIAMKU(P.POLE_OBJEKTOV(I).NORMALA_LEFT, 180, True)
            End If

            If (P.POLE_OBJEKTOV(I).JE_K = True) Then
                P.POLE_OBJEKTOV(I).NORMALA_RIGHT = ROTUJ_PRIAMKU(P.POLE_OBJEKTOV(I).NORMALA_RIGHT, 180, True)
                P.POLE_OBJEKTOV(I).NORMALA_LEFT = ROTUJ_PRIAMKU(P.POLE_OBJEKTOV(I).NORMALA_LEFT, 180, True)
            End If
        Next I

        PREVRAT_NORMALY_PROFILU = P
    End Function
    ''' <summary>
    ''' Keeps only NAZOV, VYSKY_Z and the four object arrays. Each array is copied into a new one,
    ''' and every other field, INF included, is reset to Nothing or False.
    ''' </summary>
    Function KOPIA_PROFILU(ByVal X As UNIVERZALNY_PROFIL_STR) As UNIVERZALNY_PROFIL_STR
        Dim VYSLEDOK As New UNIVERZALNY_PROFIL_STR

        VYSLEDOK.NAZOV = X.NAZOV
        VYSLEDOK.DLZKA_PROFILU = Nothing
        VYSLEDOK.INF = Nothing
        VYSLEDOK.NABEH = Nothing

        VYSLEDOK.NABEHOVY_NORMALOVY_VEKTOR = Nothing
        VYSLEDOK.NABEHOVY_VEKTOR = Nothing
        VYSLEDOK.SITUACIA = Nothing
        VYSLEDOK.STARTOVACI_BOD = Nothing
        VYSLEDOK.UKONCENY = False
        VYSLEDOK.UZATVORENY = False
        VYSLEDOK.UZLY = Nothing
        VYSLEDOK.VYBEH = Nothing
        VYSLEDOK.VYBEHOVY_NORMALOVY_VEKTOR = Nothing
        VYSLEDOK.VYBEHOVY_VEKTOR = Nothing

        VYSLEDOK.TYP_NABEHU = Nothing
        VYSLEDOK.VYSKY_Z = X.VYSKY_Z


        VYSLEDOK.POLE_OBJEKTOV = KOPIA_POLA_OBJEKTOV_PROFILU(X.POLE_OBJEKTOV)
        VYSLEDOK.POLE_OBJEKTOV_OSTAVAJUCICH1 = KOPIA_POLA_OBJEKTOV_PROFILU(X.POLE_OBJEKTOV_OSTAVAJUCICH1)
        VYSLEDOK.POLE_OBJEKTOV_OSTAVAJUCICH2 = KOPIA_POLA_OBJEKTOV_PROFILU(X.POLE_OBJEKTOV_OSTAVAJUCICH2)
        VYSLEDOK.POLE_OBJEKTOV_OSTAVAJUCICH3 = KOPIA_POLA_OBJEKTOV_PROFILU(X.POLE_OBJEKTOV_OSTAVAJUCICH3)

        KOPIA_PROFILU = VYSLEDOK
    End Function
    ''' <summary>
    ''' A Nothing input returns an empty array rather than Nothing, so callers can always read
    ''' Length on the result.
    ''' </summary>
    Function KOPIA_POLA_OBJEKTOV_PROFILU(ByVal OP() As OBJEKTY_PROFILU) As OBJEKTY_PROFILU()
        Dim NOVE_POLE As List(Of OBJEKTY_PROFILU)
        If (OP Is Nothing) Then
            Dim VYSLEDOK(-1) As OBJEKTY_PROFILU
            KOPIA_POLA_OBJEKTOV_PROFILU = VYSLEDOK
            Exit Function
        End If


        NOVE_POLE = New List(Of OBJEKTY_PROFILU)

        ' Each element is copied field by field into a new list and then into a new array, so
        ' replacing an element in the copy leaves the source array as it is.
        For I = 0 To OP.Length - 1
            Dim POP As OBJEKTY_PROFILU
            POP.END_P = OP(I).END_P
            POP.END_P_USED = OP(I).END_P_USED
            POP.END_P_Z_VALUE = OP(I).END_P_Z_VALUE
            POP.JE_K = OP(I).JE_K
            POP.JE_L = OP(I).JE_L
            POP.L = OP(I).L
            POP.K = OP(I).K
            POP.NORMALA_LEFT = OP(I).NORMALA_LEFT
            POP.NORMALA_RIGHT = OP(I).NORMALA_RIGHT
            POP.POMOCNY_OPERATOR = OP(I).POMOCNY_OPERATOR
            POP.POSUV = OP(I).POSUV
            POP.START_P = OP(I).START_P
            POP.START_P_USED = OP(I).START_P_USED
            POP.START_P_Z_VALUE = OP(I).START_P_Z_VALUE
            POP.ZAREZANIA_WAVE = OP(I).ZAREZANIA_WAVE
            NOVE_POLE.Add(POP)
        Next I
        KOPIA_POLA_OBJEKTOV_PROFILU = NOVE_POLE.ToArray

    End Function
    ''' <summary>
    ''' Adds up segment lengths for line objects and arc lengths for arc objects; an empty profile
    ''' gives 0, and an object flagged as both adds both lengths.
    ''' </summary>
    Function DLZKA_PROFILU(ByVal P As UNIVERZALNY_PROFIL_STR) As Double
        Dim VYSLEDOK As Double = 0
        For I = 0 To P.POLE_OBJEKTOV.Length - 1
            If (P.POLE_OBJEKTOV(I).JE_L = True) Then
                VYSLEDOK = VYSLEDOK + DLZKA_USECKY(P.POLE_OBJEKTOV(I).L)
            End If
            If (P.POLE_OBJEKTOV(I).JE_K = True) Then
                VYSLEDOK = VYSLEDOK + DLZKA_OBLUKU(P.POLE_OBJEKTOV(I).K)

            End If
        Next I
        DLZKA_PROFILU = VYSLEDOK
    End Function

    ''' <summary>
    ''' Clears the form's result list and resets the point-on-profile state before showing the form,
    ''' so earlier results do not carry over.
    ''' </summary>
    Private Sub BodNaProfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BodNaProfileToolStripMenuItem.Click
        Form_bod_na_profile.ListBox_BOD_NA_PROFILE.Items.Clear()

        FORMULAR_BOD_NA_PROFILE = True
        FORMULAR_BOD_NA_PROFILE_FORMULAR_ZOBRAZENY = True
        FORMULAR_BOD_NA_PROFILE_PROFIL = Nothing
        FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY = False
        FORMULAR_BOD_NA_PROFILE_VYSLEDOK = Nothing
        Form_bod_na_profile.Show()
    End Sub
    ''' <summary>
    ''' Ends the point-on-profile tool: the same fields the menu handler set are reset, the form's
    ''' TrackBar1 is disabled and the ZNACKA_BODU array is emptied.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_BOD_NA_PROFILE()
        FORMULAR_BOD_NA_PROFILE = False
        FORMULAR_BOD_NA_PROFILE_FORMULAR_ZOBRAZENY = False
        FORMULAR_BOD_NA_PROFILE_PROFIL = Nothing
        FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY = False
        FORMULAR_BOD_NA_PROFILE_VYSLEDOK = Nothing
        Form_bod_na_profile.TrackBar1.Enabled = False
        ReDim Preserve ZNACKA_BODU(-1)
    End Sub

End Class
