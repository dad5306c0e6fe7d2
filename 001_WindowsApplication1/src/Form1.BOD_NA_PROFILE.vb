' Finds the point that lies a given distance along a profile made of line and arc elements, and
' splits the profile at that point. BOD_NA_PROFILE first builds a table of element lengths and
' walks it to find the element holding the point. It then places the point on that element, either
' offset along a line or turned by a proportional angle around an arc's center, and adds two
' 20-unit normal lines through it. Next it builds a head profile that ends at the point and a tail
' profile that starts there. The click handlers below toggle grid and antialias state, or change
' the zoom and pan of POHLAD(INDEX_POHLADU), and each redraws through KRESLIC.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Panel_GRID_SETTING_Click reads this flag: when True a click only clears the instructions,
    ''' when False it also sets up the grid-setting instruction.
    ''' </summary>
    Public FORMULAR_GRID_SETTING As Boolean
    Public FORMULAR_GRID_GRID_NAHLAD() As USECKA
    Public FORMULAR_GRID_SETTING_BOD As B
    Public FORMULAR_GRID_SETTING_BOD_DEFINOVANY As Boolean
    Public FORMULAR_GRID_SETTING_BOD_DEFINUJ As Boolean
    ''' <summary>
    ''' ANTIALIAS and SMOT are switched together in Panel_ANTIALIAS_Click: True goes with
    ''' SmoothingMode.AntiAlias and False with SmoothingMode.None.
    ''' </summary>
    Public ANTIALIAS As Boolean
    Public SMOT As SmoothingMode

    ''' <summary>
    ''' Panel backgrounds. Panel_ANTIALIAS_Click swaps between IKONA_VIEW_PORT_NO_AA and
    ''' IKONA_VIEW_PORT_AA, and Panel_GRID_LOOKING_Click swaps between IKONA_GRID_LOOK_OFF and
    ''' IKONA_GRID_LOOK_ON.
    ''' </summary>
    Public IKONA_VIEW_PORT_NO_AA As Bitmap
    Public IKONA_VIEW_PORT As Bitmap
    Public IKONA_VIEW_PORT_BC As Bitmap
    Public IKONA_VIEW_PORT_MOVE_DOWN As Bitmap
    Public IKONA_VIEW_PORT_MOVE_LEFT As Bitmap
    Public IKONA_VIEW_PORT_MOVE_RIGHT As Bitmap
    Public IKONA_VIEW_PORT_MOVE_UP As Bitmap
    Public IKONA_VIEW_PORT_NEW As Bitmap
    Public IKONA_VIEW_PORT_PLANE0 As Bitmap
    Public IKONA_VIEW_PORT_R_L As Bitmap
    Public IKONA_VIEW_PORT_R_R As Bitmap
    Public IKONA_VIEW_PORT_ZOOM As Bitmap
    Public IKONA_VIEW_PORT_ZOOM0 As Bitmap
    Public IKONA_VIEW_PORT_ZOOM_IN As Bitmap
    Public IKONA_VIEW_PORT_ZOOM_OUT As Bitmap
    Public IKONA_VIEW_PORT_AA As Bitmap
    Public IKONA_GRID_LOOK_ON As Bitmap
    Public IKONA_GRID_LOOK_SET_OFF As Bitmap
    Public IKONA_GRID_LOOK_SET_ON As Bitmap
    Public IKONA_GRID_LOOK_OFF As Bitmap

    ''' <summary>
    ''' OD_ZACIATKU is a distance measured from the start of P. The result holds the point, its
    ''' element index, the left and right normals, the head profile up to the point and the tail
    ''' profile from the point, along with the length of each.
    ''' </summary>
    Public Function BOD_NA_PROFILE(ByVal P As UNIVERZALNY_PROFIL_STR, ByVal OD_ZACIATKU As Double) As BOD_NA_PROFILE_VYSLEDOK
        Dim VYSLEDOK As BOD_NA_PROFILE_VYSLEDOK
        Dim P_PRVOTNY As UNIVERZALNY_PROFIL_STR
        Dim P_VYSLEDOK As UNIVERZALNY_PROFIL_STR
        Dim START_P, END_P, PRVY_BOD_NA_DRUHOM_PROFILE, STRED_K, X_BOD As B
        Dim UHOL_STARTU, J, ROZDIEL_DLZOK_D1, A As Double
        Dim DLZKA_P As Double
        Dim INDEX_TVORIACEHO_PRVKU As Integer
        Dim INDEX_LENGHT(-1) As TYP_INDEX_DLZKA_STR
        Dim D2 As Double

        ' The result objects are created before any work, so the early return below still hands
        ' back initialised fields.
        VYSLEDOK.P = New B
        VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU = New UNIVERZALNY_PROFIL_STR
        VYSLEDOK.UPRAVENY_PROFIL_OD_BODU_DO_KONCA = New UNIVERZALNY_PROFIL_STR

        Dim K_PREDLZENA_KRUZNICA As PREDLZENA_KRUZNICA

        ' The whole-profile length comes from DLZKA_PROFILU and is kept apart from the
        ' INDEX_LENGHT sums built below.
        VYSLEDOK.DLZKA_PRIMARNEHO_PROFILU = DLZKA_PROFILU(P)

        VYSLEDOK.NORMALOVY_VEKTOR_LEFT = New USECKA
        VYSLEDOK.NORMALOVY_VEKTOR_RIGHT = New USECKA

        '1. NAJDEME INDEX TVORIACEHO PRVKU, NA KTOROM LEZI BOD
        'ZISKAME dlzky tvoriacich prvkov profilu

        VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD = 0

        ' INDEX_LENGHT gets one entry per object whose JE_L or JE_K is set, holding that object's
        ' length. Later code uses positions in INDEX_LENGHT directly as indexes into
        ' P.POLE_OBJEKTOV, so the two line up only when every object is a line or an arc.
        For I = 0 To P.POLE_OBJEKTOV.Length - 1
            If P.POLE_OBJEKTOV(I).JE_L = True Then
                J = DLZKA_USECKY(P.POLE_OBJEKTOV(I).L)
                ' INDEX_LENGHT starts empty, since it was declared with bound -1, and each ReDim
                ' Preserve adds one slot at the end.
                ReDim Preserve INDEX_LENGHT(INDEX_LENGHT.Length - 1 + 1)
                INDEX_LENGHT(INDEX_LENGHT.Length - 1).DLZKA = J
                INDEX_LENGHT(INDEX_LENGHT.Length - 1).JE_L = True
                INDEX_LENGHT(INDEX_LENGHT.Length - 1).JE_K = False
                INDEX_LENGHT(INDEX_LENGHT.Length - 1).INDEX = I
            End If
            If P.POLE_OBJEKTOV(I).JE_K = True Then
                J = DLZKA_OBLUKU(P.POLE_OBJEKTOV(I).K)
                ReDim Preserve INDEX_LENGHT(INDEX_LENGHT.Length - 1 + 1)
                INDEX_LENGHT(INDEX_LENGHT.Length - 1).DLZKA = J
                INDEX_LENGHT(INDEX_LENGHT.Length - 1).JE_L = False
                INDEX_LENGHT(INDEX_LENGHT.Length - 1).JE_K = True
                INDEX_LENGHT(INDEX_LENGHT.Length - 1).INDEX = I
            End If
        Next
        Dim CELKOVA_DLZKA_OBJEKTOV As Double

        INDEX_TVORIACEHO_PRVKU = -1
        CELKOVA_DLZKA_OBJEKTOV = 0
        ' Takes the first element whose running total reaches OD_ZACIATKU. With lengths 10, 5, 8
        ' and OD_ZACIATKU 12, the totals are 10 and then 15, so element 1 is chosen. A distance of
        ' exactly 10 would choose element 0.
        For D1 = 0 To INDEX_LENGHT.Length - 1
            CELKOVA_DLZKA_OBJEKTOV = CELKOVA_DLZKA_OBJEKTOV + INDEX_LENGHT(D1).DLZKA
            If OD_ZACIATKU <= CELKOVA_DLZKA_OBJEKTOV Then
                INDEX_TVORIACEHO_PRVKU = D1
                Exit For
            End If
        Next
        ' Shown as a message. When the distance is past the end, INDEX_TVORIACEHO_PRVKU keeps
        ' -1 from the search above and the empty result is returned.
        If OD_ZACIATKU > CELKOVA_DLZKA_OBJEKTOV Then MsgBox("Prekročeny limit dlzky! OD ZACIATKU:=" & OD_ZACIATKU & " > DLZKA=:" & CELKOVA_DLZKA_OBJEKTOV)
        ' On this early return the point is the freshly created B and the index is still 0. The
        ' split profiles are left empty.
        If INDEX_TVORIACEHO_PRVKU = -1 Then Return VYSLEDOK


        ' Line case. The point is placed from a base point along the direction of the line.
        If INDEX_LENGHT(INDEX_TVORIACEHO_PRVKU).JE_L = True Then
            'AK JE TVORIACI PRVOK USECKA
            STRED_K = New B
            START_P = New B
            UHOL_STARTU = 0

            END_P = New B  ' BOD APLIKACIE
            DLZKA_P = 0

            ' For any element but the first, DLZKA_P sums the lengths up to and including this
            ' element, and the base point is the element's end. The offset below is then zero or
            ' negative, so the point steps back from the end.
            If INDEX_TVORIACEHO_PRVKU <> 0 Then
                'dlzka po koniec tvoriaceho prvku, bod sa polozi spat od jeho konca
                For AD = 0 To INDEX_TVORIACEHO_PRVKU
                    DLZKA_P = DLZKA_P + INDEX_LENGHT(AD).DLZKA
                Next

                START_P = P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).START_P
                END_P = P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).END_P
                UHOL_STARTU = uhol_vektora_v_rovine360(START_P, END_P)

                END_P = P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).END_P
            End If

            ' For the first element DLZKA_P stays 0 and the base point is the element's start, so
            ' the offset equals OD_ZACIATKU and goes forward.
            If INDEX_TVORIACEHO_PRVKU = 0 Then
                START_P = P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).START_P
                END_P = P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).END_P
                UHOL_STARTU = uhol_vektora_v_rovine360(START_P, END_P)

                END_P = P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).START_P
            End If

            'TU SME URCILI START_P, END_P, UHOL_STARTU A DLZKU PO TVORIACI PRVOK
            ROZDIEL_DLZOK_D1 = OD_ZACIATKU - DLZKA_P

            ' Worked example with lengths 10, 5 and OD_ZACIATKU 12: DLZKA_P is 15 and
            ' ROZDIEL_DLZOK_D1 is -3. The point is therefore 3 back from the end of element 1,
            ' which is 2 from its start.
            VYSLEDOK.P.X = END_P.X + COS_ALFA_ZMENENY(UHOL_STARTU, ROZDIEL_DLZOK_D1)
            VYSLEDOK.P.Y = END_P.Y + SIN_ALFA_ZMENENY(UHOL_STARTU, ROZDIEL_DLZOK_D1)

            ' The normals are built by BOD_V_ROVINE with 20 and the line angle +90 for the left
            ' one, and with 20 and -90 for the right one.
            X_BOD = BOD_V_ROVINE(VYSLEDOK.P, 20, UHOL_STARTU + 90)

            VYSLEDOK.NORMALOVY_VEKTOR_LEFT = PRIAMKA_Z_DVOCH_BODOV(VYSLEDOK.P, X_BOD)

            PRVY_BOD_NA_DRUHOM_PROFILE = BOD_V_ROVINE(VYSLEDOK.P, 20, UHOL_STARTU - 90)
            VYSLEDOK.NORMALOVY_VEKTOR_RIGHT = PRIAMKA_Z_DVOCH_BODOV(VYSLEDOK.P, PRVY_BOD_NA_DRUHOM_PROFILE)

        End If

        ' Arc case. The distance into the element becomes an angle in proportion to the arc's
        ' sweep, rozstupovy_uhol.
        If INDEX_LENGHT(INDEX_TVORIACEHO_PRVKU).JE_K = True Then
            'AK JE TVORIACI PRVOK KRUZNICA
            STRED_K = New B
            START_P = New B

            UHOL_STARTU = 0
            END_P = New B
            DLZKA_P = 0
            D2 = 0

            If INDEX_TVORIACEHO_PRVKU <> 0 Then
                For AD = 0 To INDEX_TVORIACEHO_PRVKU
                    DLZKA_P = DLZKA_P + INDEX_LENGHT(AD).DLZKA
                Next

                'POMERNY LUK: dlzku od zaciatku prevedieme na uhol na oblúku
                Dim POMER_D2, CELA_DLZKA, ROZDIEL_DLZOK_D2, CELY_ROZJSTUP_UHOLA_D2, USEK_UHLA_D2 As Double

                ' Both divisions by 100 cancel out, so D2 = sweep × offset / arc length. With arc
                ' length 20, sweep 90 and offset -5, USEK_UHLA_D2 is -25 and D2 is -22.5.
                CELA_DLZKA = INDEX_LENGHT(INDEX_TVORIACEHO_PRVKU).DLZKA
                ROZDIEL_DLZOK_D2 = OD_ZACIATKU - DLZKA_P
                POMER_D2 = CELA_DLZKA / 100
                USEK_UHLA_D2 = ROZDIEL_DLZOK_D2 / POMER_D2

                ' The arc's center is reached through PARAMETER_C_STRED_KRUZNICE.
                CELY_ROZJSTUP_UHOLA_D2 = P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K.rozstupovy_uhol

                POMER_D2 = CELY_ROZJSTUP_UHOLA_D2 / 100

                D2 = POMER_D2 * USEK_UHLA_D2

                ' For an element after the first, the offset is zero or negative and the angle is
                ' measured from the center to END_P, so D2 turns back from the arc's end.
                UHOL_STARTU = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K), P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).END_P)
                STRED_K = PARAMETER_C_STRED_KRUZNICE(P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K)

            End If


            If INDEX_TVORIACEHO_PRVKU = 0 Then
                Dim POMER_D2, CELA_DLZKA, ROZDIEL_DLZOK_D2, CELY_ROZJSTUP_UHOLA_D2, USEK_UHLA_D2 As Double

                CELA_DLZKA = INDEX_LENGHT(INDEX_TVORIACEHO_PRVKU).DLZKA
                ROZDIEL_DLZOK_D2 = OD_ZACIATKU - DLZKA_P
                POMER_D2 = CELA_DLZKA / 100
                USEK_UHLA_D2 = ROZDIEL_DLZOK_D2 / POMER_D2

                CELY_ROZJSTUP_UHOLA_D2 = P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K.rozstupovy_uhol
                POMER_D2 = CELY_ROZJSTUP_UHOLA_D2 / 100
                D2 = POMER_D2 * USEK_UHLA_D2

                ' For the first element, DLZKA_P is 0, so D2 is zero or positive and is measured
                ' from the center to START_P.
                UHOL_STARTU = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K), P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).START_P)
                STRED_K = PARAMETER_C_STRED_KRUZNICE(P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K)

            End If

            'JE TO KRUZNICA A MUSIM ZISTIT JEJ SMER
            Dim SMER_HOD_RUC As SMER_HOD_RUC
            ' The turning direction decides the sign of D2. Clockwise arcs subtract it from the
            ' start angle and counter-clockwise arcs add it.
            SMER_HOD_RUC = INTERPOLACIA_SMER_HOD_RUC(P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K, P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).START_P, P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).END_P)
            If SMER_HOD_RUC.V_SMERE_HOD_RUC = True Then

                ' The point lies at radius Polomer and angle UHOL_STARTU - D2. The left normal
                ' follows that same radial angle and the right normal goes 180 degrees opposite.
                VYSLEDOK.P.X = STRED_K.X + COS_ALFA_ZMENENY(UHOL_STARTU - D2, P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K.Polomer)
                VYSLEDOK.P.Y = STRED_K.Y + SIN_ALFA_ZMENENY(UHOL_STARTU - D2, P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K.Polomer)

                X_BOD = BOD_V_ROVINE(VYSLEDOK.P, 20, UHOL_STARTU - D2)

                VYSLEDOK.NORMALOVY_VEKTOR_LEFT = PRIAMKA_Z_DVOCH_BODOV(VYSLEDOK.P, X_BOD)

                PRVY_BOD_NA_DRUHOM_PROFILE = BOD_V_ROVINE(VYSLEDOK.P, 20, UHOL_STARTU - D2 + 180)
                VYSLEDOK.NORMALOVY_VEKTOR_RIGHT = PRIAMKA_Z_DVOCH_BODOV(VYSLEDOK.P, PRVY_BOD_NA_DRUHOM_PROFILE)

            End If


            SMER_HOD_RUC = INTERPOLACIA_SMER_HOD_RUC(P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K, P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).START_P, P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).END_P)
            If SMER_HOD_RUC.PROTISMER_HOD_RUC = True Then

                ' In the counter-clockwise case the angle is UHOL_STARTU + D2. The normals are
                ' swapped compared with the clockwise case: the left one uses +180 and the right
                ' one uses the radial angle.
                VYSLEDOK.P.X = STRED_K.X + COS_ALFA_ZMENENY(UHOL_STARTU + D2, P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K.Polomer)
                VYSLEDOK.P.Y = STRED_K.Y + SIN_ALFA_ZMENENY(UHOL_STARTU + D2, P.POLE_OBJEKTOV(INDEX_TVORIACEHO_PRVKU).K.Polomer)

                X_BOD = BOD_V_ROVINE(VYSLEDOK.P, 20, UHOL_STARTU + D2 + 180)
                VYSLEDOK.NORMALOVY_VEKTOR_LEFT = PRIAMKA_Z_DVOCH_BODOV(VYSLEDOK.P, X_BOD)

                PRVY_BOD_NA_DRUHOM_PROFILE = BOD_V_ROVINE(VYSLEDOK.P, 20, UHOL_STARTU + D2)
                VYSLEDOK.NORMALOVY_VEKTOR_RIGHT = PRIAMKA_Z_DVOCH_BODOV(VYSLEDOK.P, PRVY_BOD_NA_DRUHOM_PROFILE)

            End If

        End If

        VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD = INDEX_TVORIACEHO_PRVKU

        ' The head profile is a copy of P cut down to elements 0 through the found index. Its last
        ' element is trimmed below so that it ends at the point.
        VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU = KOPIA_PROFILU(P)
        ReDim Preserve VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD + 0)

        ' A zero distance leaves the head profile with no elements. In that case the trimming
        ' below and DLZKA_PROFILU_OD_ZACIATKU_PO_BOD are skipped.
        If OD_ZACIATKU = 0 Then ReDim Preserve VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(-1)


        'V UPRAVENOM PROFILE OD ZACIATKU ZMENIM KONCIACU USECKU ALEBO OBLUK Z TVORIACEHO PRVKU

        If OD_ZACIATKU <> 0 Then

            ' Line case of trimming. The line keeps its start and direction, and a new end is set
            ' at the point.
            If VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).JE_L = True Then
                'ak je tvoriaci prvok usecka
                '1. ziskam dlzku od 0 po tvoriaci prvok vratane
                '2. ziskam jej uhol
                '3. z uhla (sinus, cosinus) urcim koniec tak, aby ostala len cast po bod

                Dim UHOL_PREDLZENEJ_USECKY As Double
                Dim USECKA_PREDLZENA As USECKA
                Dim USECKA_VYSLEDNY_VEKTOR As USECKA
                Dim BOD_A, BOD_B As B
                Dim DLZKA_USECKY_PREDLZENEJ As Double

                BOD_A = VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).START_P
                BOD_B = VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).END_P

                UHOL_PREDLZENEJ_USECKY = uhol_vektora_v_rovine360(BOD_A, BOD_B)

                USECKA_PREDLZENA.Nazov = "NOVA_L"
                USECKA_PREDLZENA.X1 = BOD_A.X
                USECKA_PREDLZENA.Y1 = BOD_A.Y

                J = 0

                ' J is the running length up to and including the last kept element, which matches
                ' DLZKA_P above.
                For D1 = 0 To VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD
                    J = J + INDEX_LENGHT(D1).DLZKA
                Next


                Dim CELKOVA_DLZKA_USECKY As Double

                CELKOVA_DLZKA_USECKY = DLZKA_USECKY(BOD_A, BOD_B)

                ' The new length is CELKOVA_DLZKA_USECKY - (J - OD_ZACIATKU). With a 5-long line,
                ' J 15 and OD_ZACIATKU 12, that gives 5 - 3 = 2.
                USECKA_PREDLZENA.X2 = BOD_A.X + COS_ALFA_ZMENENY(UHOL_PREDLZENEJ_USECKY, CELKOVA_DLZKA_USECKY - (J - OD_ZACIATKU))
                USECKA_PREDLZENA.Y2 = BOD_A.Y + SIN_ALFA_ZMENENY(UHOL_PREDLZENEJ_USECKY, CELKOVA_DLZKA_USECKY - (J - OD_ZACIATKU))

                'zapiseme ju do vysledneho profilu od zaciatku
                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).START_P = PARAMETER_L_X1Y1(USECKA_PREDLZENA)
                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).END_P = PARAMETER_L_X2Y2(USECKA_PREDLZENA)
                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).L = USECKA_PREDLZENA

                Dim NORMALA_LEFT, NORMALA_RIGHT As USECKA
                Dim S As B

                NORMALA_LEFT = VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).NORMALA_LEFT
                NORMALA_RIGHT = VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).NORMALA_RIGHT
                ' The element's existing normals are moved to start at the midpoint of the
                ' shortened line.
                S = PARAMETER_L_STRED_PRIAMKY(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).L)

                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).NORMALA_LEFT = POSUN_PRIAMKU_X1_Y1_DO_P(NORMALA_LEFT, S)
                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).NORMALA_RIGHT = POSUN_PRIAMKU_X1_Y1_DO_P(NORMALA_RIGHT, S)
            End If

            'AK JE TVORIACI PRVOK KRUZNICA
            If VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).JE_K = True Then

                Dim P_START, P_END As B
                Dim UHOL_OBLUKU_D2, DLZKA_OBLUKU_D2 As Double
                Dim D3_KRUHOVE As KRUH
                Dim D3_START, D3_END As B

                P_START = VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).START_P
                P_END = VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).END_P

                J = 0

                ' D2 is reused here as a loop counter. The arc angle it held was already used to
                ' place the point.
                For D2 = 0 To VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD
                    J = J + INDEX_LENGHT(D2).DLZKA
                Next

                DLZKA_OBLUKU_D2 = DLZKA_OBLUKU(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).K)

                D3_KRUHOVE = VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).K
                ' The arc is changed from P_START by -(J - OD_ZACIATKU), so with J 15 and
                ' OD_ZACIATKU 12 it is shortened by 3.
                K_PREDLZENA_KRUZNICA = PREDLZIT_KRUZNICU_OD_BODU(P_START, D3_KRUHOVE, -1 * (J - OD_ZACIATKU))
                D3_KRUHOVE = K_PREDLZENA_KRUZNICA.PREDLZENE_K
                D3_START = PARAMETER_C_START_P(D3_KRUHOVE)
                D3_END = PARAMETER_C_END_P(D3_KRUHOVE)

                P_END = New B
                ' A new arc whose ends meet within 0.001 is reported as a full 360 degree circle.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(D3_START, D3_END, 0.001) = True Then MsgBox("Chyba predlzenia. Vzniknuta kružnica je 360stupnova")

                ' P_END is taken as whichever end of the new arc is not P_START. If neither end
                ' matches within 0.001, P_END stays as the fresh B made above.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P_START, D3_START, 0.001) = True Then P_END = D3_END
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P_START, D3_END, 0.001) = True Then P_END = D3_START

                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).START_P = P_START
                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).END_P = P_END
                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).K = D3_KRUHOVE


                ' Both normals are recomputed by OPRAV_NORMALU_K against the changed arc.
                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).NORMALA_LEFT = _
                               OPRAV_NORMALU_K(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).K, _
                                               VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).NORMALA_LEFT)

                VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).NORMALA_RIGHT = _
                    OPRAV_NORMALU_K(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).K, _
                                    VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU.POLE_OBJEKTOV.Length - 1).NORMALA_RIGHT)


            End If

            ' This length is set only when OD_ZACIATKU is not 0.
            VYSLEDOK.DLZKA_PROFILU_OD_ZACIATKU_PO_BOD = DLZKA_PROFILU(VYSLEDOK.UPRAVENY_PROFIL_OD_ZACIATKU)

        End If

        DLZKA_P = DLZKA_PROFILU(P)

        'vytvorenie profilu od bodu do konca

        Dim D3_D4, DD1 As Double

        ' D3_D4 is the length left after the point, J is the length of the found element and all
        ' elements after it, and DD1 is the part of the found element left after the point. With
        ' lengths 10, 5, 8, a total of 23 and OD_ZACIATKU 12: D3_D4 = 11, J = 13, DD1 = 5 - 2 = 3.
        D3_D4 = DLZKA_P - OD_ZACIATKU

        J = 0
        For D4 = VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD To INDEX_LENGHT.Length - 1
            J = J + INDEX_LENGHT(D4).DLZKA
        Next

        DD1 = INDEX_LENGHT(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).DLZKA - (J - D3_D4)


        '1. prvy objekt zacina v najdenom bode a konci na konci tvoriaceho prvku

        Dim USECKA_SKRATENA As USECKA
        Dim USECKA_OBRATENA As USECKA
        Dim Y_UHOL As Double

        ' There is one slot for the found element and one for each element after it, so 3 objects
        ' with index 1 give 2 slots.
        ReDim Preserve P_VYSLEDOK.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 1 - VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD + 0)

        ' With DD1 = 0 the point is at the element's end and this block is skipped.
        ' UPRAVENY_PROFIL_OD_BODU_DO_KONCA is then built from the elements after it only.
        If DD1 <> 0 Then
            ' Line case of the tail. The line is walked backwards from its end by DD1, then stored
            ' forward, from the point to the original end.
            If P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).JE_L = True Then

                USECKA_OBRATENA.Nazov = "Tvoriaci_prvok_l"
                USECKA_OBRATENA.X1 = P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).END_P.X
                USECKA_OBRATENA.Y1 = P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).END_P.Y
                USECKA_OBRATENA.X2 = P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).START_P.X
                USECKA_OBRATENA.Y2 = P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).START_P.Y

                Y_UHOL = uhol_vektora_v_rovine360(USECKA_OBRATENA)

                USECKA_SKRATENA.Nazov = "Vysledny_upraveny_L"
                USECKA_SKRATENA.X1 = USECKA_OBRATENA.X1
                USECKA_SKRATENA.Y1 = USECKA_OBRATENA.Y1
                USECKA_SKRATENA.X2 = USECKA_OBRATENA.X1 + COS_ALFA_ZMENENY(Y_UHOL, DD1)
                USECKA_SKRATENA.Y2 = USECKA_OBRATENA.Y1 + SIN_ALFA_ZMENENY(Y_UHOL, DD1)

                ' X2Y2 is the point and X1Y1 is the original end, so the tail keeps the original
                ' direction.
                P_VYSLEDOK.POLE_OBJEKTOV(0).START_P = PARAMETER_L_X2Y2(USECKA_SKRATENA)
                P_VYSLEDOK.POLE_OBJEKTOV(0).END_P = PARAMETER_L_X1Y1(USECKA_SKRATENA)

                P_VYSLEDOK.POLE_OBJEKTOV(0).JE_L = True
                P_VYSLEDOK.POLE_OBJEKTOV(0).JE_K = False

                P_VYSLEDOK.POLE_OBJEKTOV(0).L = PRIAMKA_Z_DVOCH_BODOV(P_VYSLEDOK.POLE_OBJEKTOV(0).START_P, P_VYSLEDOK.POLE_OBJEKTOV(0).END_P)

                Dim LL1, LL2 As USECKA
                Dim SK As B

                LL1 = P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).NORMALA_LEFT
                LL2 = P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).NORMALA_RIGHT

                ' The original element's normals are moved to the midpoint of the new, shorter
                ' line.
                SK = PARAMETER_L_STRED_PRIAMKY(P_VYSLEDOK.POLE_OBJEKTOV(0).L)


                P_VYSLEDOK.POLE_OBJEKTOV(0).NORMALA_LEFT = POSUN_PRIAMKU_X1_Y1_DO_P(LL1, SK)
                P_VYSLEDOK.POLE_OBJEKTOV(0).NORMALA_RIGHT = POSUN_PRIAMKU_X1_Y1_DO_P(LL2, SK)

            End If
            If P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).JE_K = True Then

                'podla stredu kruznice, koncoveho bodu a smeru
                Dim STRED_KRUZNICE As B
                Dim PP As B
                Dim KONCOVY_BOD_K As B
                Dim SMERR As SMER_HOD_RUC
                STRED_KRUZNICE = PARAMETER_C_STRED_KRUZNICE(P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K)
                KONCOVY_BOD_K = P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).END_P
                ' START_P and END_P are passed swapped, so SMERR gives the direction of the arc
                ' walked back from its end.
                SMERR = INTERPOLACIA_SMER_HOD_RUC(P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K, P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).END_P, P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).START_P)
                Dim K_SKRATENA As KRUH
                Dim T As Boolean
                T = SMERR.V_SMERE_HOD_RUC
                ' A new arc is built from the original end and center with length DD1, using the
                ' reversed direction flag T.
                K_SKRATENA = KRUZNICA_START_BODOM_A_STREDOM(KONCOVY_BOD_K, STRED_KRUZNICE, True, T, DD1)

                ' The new arc's start is its end opposite KONCOVY_BOD_K, which is the point.
                P_VYSLEDOK.POLE_OBJEKTOV(0).START_P = OPACNY_BOD_VYBERU_K(KONCOVY_BOD_K, K_SKRATENA)
                P_VYSLEDOK.POLE_OBJEKTOV(0).END_P = KONCOVY_BOD_K

                P_VYSLEDOK.POLE_OBJEKTOV(0).JE_K = True
                P_VYSLEDOK.POLE_OBJEKTOV(0).JE_L = False
                P_VYSLEDOK.POLE_OBJEKTOV(0).K = K_SKRATENA

                P_VYSLEDOK.POLE_OBJEKTOV(0).NORMALA_LEFT = OPRAV_NORMALU_K(P_VYSLEDOK.POLE_OBJEKTOV(0).K, P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).NORMALA_LEFT)
                P_VYSLEDOK.POLE_OBJEKTOV(0).NORMALA_RIGHT = OPRAV_NORMALU_K(P_VYSLEDOK.POLE_OBJEKTOV(0).K, P.POLE_OBJEKTOV(VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).NORMALA_RIGHT)

            End If

            '2. skopirovat zvysne objekty

            Dim Index_LLL As Integer = -1
            ' Index_LLL runs from 0. Slot 0 already holds the shortened element and is skipped,
            ' and each later element is copied unchanged into the next slot.
            For dx = VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD To INDEX_LENGHT.Length - 1
                Index_LLL = Index_LLL + 1
                If dx = VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD Then

                Else
                    P_VYSLEDOK.POLE_OBJEKTOV(Index_LLL) = P.POLE_OBJEKTOV(dx)
                End If

            Next
            ' Only POLE_OBJEKTOV of the tail profile is assigned. Its other fields keep the values
            ' from the New made at the start.
            VYSLEDOK.UPRAVENY_PROFIL_OD_BODU_DO_KONCA.POLE_OBJEKTOV = P_VYSLEDOK.POLE_OBJEKTOV
            VYSLEDOK.DLZKA_PROFILU_OD_BODU_PO_KONIEC = DLZKA_PROFILU(VYSLEDOK.UPRAVENY_PROFIL_OD_BODU_DO_KONCA)

        Else
            ' When DD1 is 0 the found element is left out completely. If it is the last element,
            ' the bound becomes -1 and the tail has no elements.
            ReDim P_VYSLEDOK.POLE_OBJEKTOV(P.POLE_OBJEKTOV.Length - 2 - VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD)
            For dx = VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD + 1 To INDEX_LENGHT.Length - 1
                P_VYSLEDOK.POLE_OBJEKTOV(dx - VYSLEDOK.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD - 1) = P.POLE_OBJEKTOV(dx)
            Next
            VYSLEDOK.UPRAVENY_PROFIL_OD_BODU_DO_KONCA.POLE_OBJEKTOV = P_VYSLEDOK.POLE_OBJEKTOV
            VYSLEDOK.DLZKA_PROFILU_OD_BODU_PO_KONIEC = DLZKA_PROFILU(VYSLEDOK.UPRAVENY_PROFIL_OD_BODU_DO_KONCA)
        End If

        Return VYSLEDOK
    End Function
    ''' <summary>
    ''' Uses VB Mod on Double, so the result keeps the sign of CITATEL: 370 Mod 360 gives 10 and -10
    ''' Mod 360 gives -10. A zero MENOVATEL gives NaN.
    ''' </summary>
    Public Function ZVYSOK_PO_DELENI(ByVal CITATEL As Double, ByVal MENOVATEL As Double) As Double
        Return CITATEL Mod MENOVATEL
    End Function
    ''' <summary>
    ''' Both the panel and the menu item run this handler. It always clears the instructions first,
    ''' and only when FORMULAR_GRID_SETTING is False does it set up the grid-setting instruction.
    ''' </summary>
    Private Sub Panel_GRID_SETTING_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_GRID_SETTING.Click, DefinovaťToolStripMenuItem.Click
        If FORMULAR_GRID_SETTING = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_GRID_SETTING()
        End If
    End Sub

    Private Sub Panel_GRID_LOOKING_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_GRID_LOOKING.Click
        ' Flips GRID_LOCKING and shows the matching icon, then redraws so the change takes effect.
        If GRID_LOCKING = True Then
            Panel_GRID_LOOKING.BackgroundImage = IKONA_GRID_LOOK_OFF
            GRID_LOCKING = False
        Else
            Panel_GRID_LOOKING.BackgroundImage = IKONA_GRID_LOOK_ON
            GRID_LOCKING = True
        End If


        KRESLIC()
    End Sub

    Private Sub Panel_ANTIALIAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_ANTIALIAS.Click
        If ANTIALIAS = True Then
            ANTIALIAS = False
            Panel_ANTIALIAS.BackgroundImage = IKONA_VIEW_PORT_NO_AA
            SMOT = System.Drawing.Drawing2D.SmoothingMode.None
        Else
            ANTIALIAS = True
            Panel_ANTIALIAS.BackgroundImage = IKONA_VIEW_PORT_AA
            SMOT = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        End If

        KRESLIC()
    End Sub

    Private Sub Panel_ZOOM_ZERO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_ZOOM_ZERO.Click
        ' Resets the current view's position, offset and angle to 0 and its scale to 1.
        POHLAD(INDEX_POHLADU).X = 0
        POHLAD(INDEX_POHLADU).Y = 0

        POHLAD(INDEX_POHLADU).X_Posun = 0
        POHLAD(INDEX_POHLADU).Y_Posun = 0
        POHLAD(INDEX_POHLADU).Uhol = 0
        POHLAD(INDEX_POHLADU).Mierka = 1
        KRESLIC()
    End Sub

    Private Sub Panel_ZOOM_MINUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_ZOOM_MINUS.Click
        ' Each step multiplies the scale by 0.9, with 0.05 as the floor. For example 1 becomes
        ' 0.9, and 0.055 would become 0.0495, which is raised to 0.05.
        POHLAD(INDEX_POHLADU).Mierka = POHLAD(INDEX_POHLADU).Mierka - POHLAD(INDEX_POHLADU).Mierka / 10
        If POHLAD(INDEX_POHLADU).Mierka <= 0.05 Then
            POHLAD(INDEX_POHLADU).Mierka = 0.05
        End If
        KRESLIC()
    End Sub

    Private Sub Panel_ZOOM_PLUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_ZOOM_PLUS.Click
        ' Each step multiplies the scale by 1.1, with 100000 as the cap. For example 1 becomes
        ' 1.1, and 95000 would become 104500, which is set to 100000.
        If POHLAD(INDEX_POHLADU).Mierka + POHLAD(INDEX_POHLADU).Mierka / 10 > 100000 Then
            POHLAD(INDEX_POHLADU).Mierka = 100000
        Else
            POHLAD(INDEX_POHLADU).Mierka = POHLAD(INDEX_POHLADU).Mierka + POHLAD(INDEX_POHLADU).Mierka / 10
        End If

        KRESLIC()
    End Sub

    Private Sub Panel_MOVE_LEFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_MOVE_LEFT.Click
        ' Panning changes X_Posun or Y_Posun by a fixed 10 per click and then redraws.
        POHLAD(INDEX_POHLADU).X_Posun = POHLAD(INDEX_POHLADU).X_Posun - 10
        KRESLIC()
    End Sub

    Private Sub Panel_MOVE_RIGHT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_MOVE_RIGHT.Click
        POHLAD(INDEX_POHLADU).X_Posun = POHLAD(INDEX_POHLADU).X_Posun + 10
        KRESLIC()
    End Sub

    Private Sub Panel_MOVE_UP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_MOVE_UP.Click
        POHLAD(INDEX_POHLADU).Y_Posun = POHLAD(INDEX_POHLADU).Y_Posun + 10
        KRESLIC()
    End Sub

End Class
