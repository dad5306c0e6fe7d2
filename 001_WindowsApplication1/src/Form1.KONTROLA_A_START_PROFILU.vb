' Checks and measures machining profiles made of line and arc objects. The validators test whether
' a profile's objects form a continuous closed chain, whether its arcs suit tool-radius
' compensation, and whether a secondary profile has at least as many usable objects as a primary
' one. The length helpers turn each object's line or arc length into a cumulative or single share
' of the whole profile. HLADAJ_VHODNY_START chooses a starting object by passing the profile to
' one of the longest or shortest index finders. Each of those builds index-and-length records,
' sorts them with TRIEDIT_PODLA_VELKOSTI_DLZOK and reads one end of the sorted array.
Imports System.Math
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits Form

#Region "EMO SILEX V3"

#Region "GRAFIKA MAX KOD BOL"
    ''' <summary>
    ''' Returns True only for a profile that passes every check below in order: it is not empty, its
    ''' first object has START_P_USED set, its objects join end to start within 0.001, and no single
    ''' object starts and ends at the same point. The one exception is a lone full arc, which is
    ''' accepted before the last check.
    ''' </summary>
    Public Function KONTROLA_NAVAZNOSTI_BODOV_NA_UZAVRETOM_PROFILE(ByVal P As UNIVERZALNY_PROFIL_STR) As Boolean
        Dim VYSLEDOK As Boolean = False

        If P.POLE_OBJEKTOV.Length - 1 = -1 Then
            VYSLEDOK = False
            Return VYSLEDOK
        End If

        ' The first object's START_P_USED flag must be set, or the profile is rejected before any
        ' geometry is compared.
        If P.POLE_OBJEKTOV(0).START_P_USED = False Then
            VYSLEDOK = False
            Return VYSLEDOK
        End If

        ' A single object can close only as a full circle. A lone line is rejected, and a lone arc
        ' passes only when its sweep is exactly 360 and its start and end points coincide.
        If P.POLE_OBJEKTOV.Length - 1 = 0 Then
            Dim K_B1 As New B
            Dim K_B2 As New B

            If P.POLE_OBJEKTOV(0).JE_L = True Then
                VYSLEDOK = False
                Return VYSLEDOK
            End If

            If P.POLE_OBJEKTOV(0).JE_K = True Then
                K_B1 = P.POLE_OBJEKTOV(0).START_P
                K_B2 = P.POLE_OBJEKTOV(0).END_P

                If P.POLE_OBJEKTOV(0).K.rozstupovy_uhol = 360 Then
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(K_B1, K_B2, 0.001) = True Then
                        VYSLEDOK = True
                        Return VYSLEDOK
                    End If
                Else
                    ' Both branches return False, so a single arc with a sweep other than 360 is
                    ' rejected whether or not its endpoints meet.
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(K_B1, K_B2, 0.001) = True Then
                        VYSLEDOK = False
                        Return VYSLEDOK
                    Else
                        VYSLEDOK = False
                        Return VYSLEDOK
                    End If
                End If
            End If
        End If

        ' X counts matching joints between neighbours, from object 0 to the last, and the loop
        ' stops at the first gap. For example, with 3 objects there are 2 joints, X reaches 2 and
        ' VYSLEDOK becomes True.
        If P.POLE_OBJEKTOV.Length - 1 > 0 Then
            Dim X As Integer = 0
            Dim B1 As New B
            Dim B2 As New B

            For A_1 As Integer = 0 To P.POLE_OBJEKTOV.Length - 1
                If (A_1 + 1) > P.POLE_OBJEKTOV.Length - 1 Then Exit For
                B1 = New B
                B2 = New B

                B1 = P.POLE_OBJEKTOV(A_1).END_P
                B2 = P.POLE_OBJEKTOV(A_1 + 1).START_P

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(B1, B2, 0.001) = True Then
                    X = X + 1
                Else
                    VYSLEDOK = False
                    Return VYSLEDOK
                End If
            Next

            If X = P.POLE_OBJEKTOV.Length - 1 Then VYSLEDOK = True
        End If

        ' Rejects the profile if any one object has its own start and end within 0.001 of each
        ' other. This also applies to a 360 arc in a chain of several objects.
        For A_1 As Integer = 0 To P.POLE_OBJEKTOV.Length - 1
            Dim K1 As New B
            Dim K2 As New B

            K1 = P.POLE_OBJEKTOV(A_1).START_P
            K2 = P.POLE_OBJEKTOV(A_1).END_P
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(K1, K2, 0.001) = True Then
                VYSLEDOK = False
                Return VYSLEDOK
            End If
        Next
        Return VYSLEDOK
    End Function
#End Region


#Region "EMO SILEX V2"
    ''' <summary>
    ''' Checks the arcs of a profile against tool-radius compensation. Line objects are never
    ''' examined.
    ''' </summary>
    Public Function LEGITIMITA_OBLUKOV_KOREKCIE(ByVal P As UNIVERZALNY_PROFIL_STR, ByVal POLOMER_NASTROJA As Double, ByVal S_KOREKCIOU As Boolean, ByVal STRANA As Boolean) As Boolean
        Dim VYSLEDOK As Boolean = True
        ' Without compensation, every arc must have a positive radius and a nonzero sweep angle.
        If S_KOREKCIOU = False Then
            For A_1 As Integer = 0 To P.POLE_OBJEKTOV.Length - 1
                If P.POLE_OBJEKTOV(A_1).JE_K = True Then
                    If P.POLE_OBJEKTOV(A_1).K.Polomer <= 0 Or P.POLE_OBJEKTOV(A_1).K.rozstupovy_uhol = 0 Then
                        VYSLEDOK = False
                        Return VYSLEDOK
                    End If
                End If
            Next

            VYSLEDOK = True
        Else
            ' With compensation, a line is drawn from the arc centre to the end point (X2,Y2) of
            ' the arc's normal on the chosen side, where STRANA True means NORMALA_RIGHT. If that
            ' line is shorter than the radius, the normal ends inside the circle, and the arc must
            ' then be at least as large as the tool. Example: radius 2, tool radius 3, normal end
            ' 1.5 from the centre gives KR True and a result of False.
            If S_KOREKCIOU = True Then
                Dim NORM As USECKA
                Dim KR As Boolean

                For A_1 As Integer = 0 To P.POLE_OBJEKTOV.Length - 1
                    If P.POLE_OBJEKTOV(A_1).JE_K = True Then
                        If P.POLE_OBJEKTOV(A_1).K.Polomer <= 0 Then
                            VYSLEDOK = False
                            Exit For
                        End If

                        NORM = New USECKA

                        If STRANA = True Then NORM = P.POLE_OBJEKTOV(A_1).NORMALA_RIGHT
                        If STRANA = False Then NORM = P.POLE_OBJEKTOV(A_1).NORMALA_LEFT
                        Dim C As USECKA = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_C_STRED_KRUZNICE(P.POLE_OBJEKTOV(A_1).K), PARAMETER_L_X2Y2(NORM))

                        KR = False
                        If DLZKA_USECKY(C) > P.POLE_OBJEKTOV(A_1).K.Polomer Then KR = False
                        If DLZKA_USECKY(C) < P.POLE_OBJEKTOV(A_1).K.Polomer Then KR = True

                        If KR = True Then
                            If P.POLE_OBJEKTOV(A_1).K.Polomer < POLOMER_NASTROJA Then
                                VYSLEDOK = False
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        End If

        Return VYSLEDOK
    End Function

#End Region


#Region "EMO SILEX V1"
    ''' <summary>
    ''' Compares usable object counts. POCET_SECUNDARY starts at the secondary's last index, and one
    ''' is subtracted for each line shorter than 0.001 and each arc with a non-positive radius or
    ''' zero sweep. Both sides are therefore counts minus one. Example: 5 secondary objects with one
    ''' zero-length line give 3, a primary of 4 objects also gives 3, and the result is True.
    ''' </summary>
    Public Function KONTROLA_POCTU_A_STAVU_PROFILOV_V_PROFILOVANI(ByVal P_PRIMAL As UNIVERZALNY_PROFIL_STR, ByVal P_SECUNDARY As UNIVERZALNY_PROFIL_STR) As Boolean
        Dim VYSLEDOK As Boolean = False
        Dim POCET_PRIMAL As Integer
        Dim POCET_SECUNDARY As Integer = P_SECUNDARY.POLE_OBJEKTOV.Length - 1

        For A_1 As Integer = 0 To P_SECUNDARY.POLE_OBJEKTOV.Length - 1
            If P_SECUNDARY.POLE_OBJEKTOV(A_1).JE_L = True Then
                Dim I As Double = DLZKA_USECKY(PRIAMKA_Z_DVOCH_BODOV(P_SECUNDARY.POLE_OBJEKTOV(A_1).START_P, P_SECUNDARY.POLE_OBJEKTOV(A_1).END_P))
                If DVE_HODNOTY_ROVNOST(I, 0, 0.001) = True Then POCET_SECUNDARY = POCET_SECUNDARY - 1
            End If

            If P_SECUNDARY.POLE_OBJEKTOV(A_1).JE_K = True Then
                If P_SECUNDARY.POLE_OBJEKTOV(A_1).K.Polomer <= 0 Or P_SECUNDARY.POLE_OBJEKTOV(A_1).K.rozstupovy_uhol = 0 Then
                    POCET_SECUNDARY = POCET_SECUNDARY - 1
                End If
            End If
        Next

        POCET_PRIMAL = P_PRIMAL.POLE_OBJEKTOV.Length - 1

        If POCET_SECUNDARY < POCET_PRIMAL Then
            VYSLEDOK = False
        Else
            VYSLEDOK = True
        End If

        Return VYSLEDOK
    End Function
#End Region


    ''' <summary>
    ''' Builds a tool outline for drawing. It uses the circle K and a concentric copy at 0.8 of K's
    ''' radius, which is always a full 360 circle. Points from the two circles alternate, so POCET_N
    ''' = 4 yields 8 points. PRAVY_LAVY decides which circle supplies the first point of each pair.
    ''' </summary>
    Public Function POLYGON_NASTOJA(ByVal K As KRUH, ByVal POCET_N As Integer, ByVal PRAVY_LAVY As Boolean) As PointF()
        Dim P(-1) As PointF
        Dim K_RAD As New KRUH
        K_RAD.nazov = "NASTROJ"
        K_RAD.Polomer = K.Polomer * 0.8
        K_RAD.START_UHOL = 0
        K_RAD.rozstupovy_uhol = 360
        K_RAD.X = K.X
        K_RAD.Y = K.Y

        Dim bod_1(-1) As B
        Dim bod_2(-1) As B

        ' Both PARAMETER_C_ROZBIT_NA_PRVKY results must contain at least POCET_N points, because
        ' the loop below reads indexes 0 to POCET_N-1 from each.
        If PRAVY_LAVY = False Then
            bod_1 = PARAMETER_C_ROZBIT_NA_PRVKY(K, POCET_N, 1).BODY
            bod_2 = PARAMETER_C_ROZBIT_NA_PRVKY(K_RAD, POCET_N, 1).BODY
        End If

        If PRAVY_LAVY = True Then
            bod_1 = PARAMETER_C_ROZBIT_NA_PRVKY(K_RAD, POCET_N, 1).BODY
            bod_2 = PARAMETER_C_ROZBIT_NA_PRVKY(K, POCET_N, 1).BODY
        End If

        For A1 As Integer = 0 To POCET_N - 1
            ReDim Preserve P(P.Length - 1 + 1)

            ' Each point is rotated by OTOC and shifted by the form's origin S and the current
            ' view's offsets. Y is subtracted so that model Y grows upward on screen. The sum is
            ' converted to text and then parsed as a Single.
            P(P.Length - 1).X = Single.Parse(S.X + POHLAD(INDEX_POHLADU).X_Posun + OTOC(bod_1(A1).X, bod_1(A1).Y).X_new)
            P(P.Length - 1).Y = Single.Parse(S.Y - POHLAD(INDEX_POHLADU).Y_Posun - OTOC(bod_1(A1).X, bod_1(A1).Y).Y_new)

            ReDim Preserve P(P.Length - 1 + 1)

            P(P.Length - 1).X = Single.Parse(S.X + POHLAD(INDEX_POHLADU).X_Posun + OTOC(bod_2(A1).X, bod_2(A1).Y).X_new)
            P(P.Length - 1).Y = Single.Parse(S.Y - POHLAD(INDEX_POHLADU).Y_Posun - OTOC(bod_2(A1).X, bod_2(A1).Y).Y_new)
        Next

        Return P
    End Function
#End Region


#Region "NOVE FUNKCIE SILEX EMO CAD"
    ''' <summary>
    ''' Returns the cumulative share of profile length reached at the end of each object, as a
    ''' fraction from 0 to 1 rather than a percentage. Example: objects of length 30 and 70 give a
    ''' total of 100, one percent is 1, and the results are 0.3 and 1.0.
    ''' </summary>
    Public Function PERCENTO_KON_B_OBJEKTU_NA_PROFILE(ByVal X() As OBJEKTY_PROFILU) As Double()
        Dim VYSLEDOK_P(-1) As Double
        Dim DLZKA_PROFILU As Double = DLZKA_OBJEKTOV_PROFILU(X)
        ' DLZKY_PREMENNE gains one entry per line or arc, so indexing it by A_1 lines up with X
        ' only when each object is exactly one kind. The message boxes below report objects that
        ' break this rule.
        Dim DLZKY_PREMENNE() As PREMENNA_A_INDEX = DLZKY_A_INDEXI_OBJEKTOV_PROFILU(X)

        Dim JEDNO_PERCENTO As Double = DLZKA_PROFILU / 100

        Dim PREMENNA As Double = 0

        For A_1 As Integer = 0 To X.Length - 1
            If X(A_1).JE_L = True Then
                PREMENNA = PREMENNA + DLZKY_PREMENNE(A_1).PREMENNA

                ReDim Preserve VYSLEDOK_P(VYSLEDOK_P.Length - 1 + 1)
                VYSLEDOK_P(VYSLEDOK_P.Length - 1) = (PREMENNA / JEDNO_PERCENTO) / 100 '100 - na percento
            End If

            If X(A_1).JE_K = True Then
                PREMENNA = PREMENNA + DLZKY_PREMENNE(A_1).PREMENNA

                ReDim Preserve VYSLEDOK_P(VYSLEDOK_P.Length - 1 + 1)
                VYSLEDOK_P(VYSLEDOK_P.Length - 1) = (PREMENNA / JEDNO_PERCENTO) / 100 '100 - na percento
            End If

            If X(A_1).JE_L = True And X(A_1).JE_K = True Then MsgBox("Interna chyba! Rovnaké prvky!")
            If X(A_1).JE_L = False And X(A_1).JE_K = False Then MsgBox("Interna chyba! Rovnaké prvky!")
        Next

        Return VYSLEDOK_P
    End Function

    ''' <summary>
    ''' Sums line lengths taken from the L field and arc lengths from DLZKA_OBLUKU. An object with
    ''' neither flag adds nothing.
    ''' </summary>
    Public Function DLZKA_OBJEKTOV_PROFILU(ByVal P() As OBJEKTY_PROFILU) As Double
        Dim DLZKA As Double = 0

        For A_1 As Integer = 0 To P.Length - 1
            If P(A_1).JE_L = True Then DLZKA = DLZKA + DLZKA_USECKY(P(A_1).L)
            If P(A_1).JE_K = True Then DLZKA = DLZKA + DLZKA_OBLUKU(P(A_1).K)
        Next

        Return DLZKA
    End Function

    ''' <summary>
    ''' Records each line or arc length together with its original position in X. Objects with
    ''' neither flag produce no entry, so the result can be shorter than X.
    ''' </summary>
    Public Function DLZKY_A_INDEXI_OBJEKTOV_PROFILU(ByVal X() As OBJEKTY_PROFILU) As PREMENNA_A_INDEX()
        Dim VYSLEDOK_P(-1) As PREMENNA_A_INDEX
        Dim DL As Double
        Dim DLK As Double

        For A_1 As Integer = 0 To X.Length - 1
            If X(A_1).JE_L = True Then 'USECKA
                DL = DLZKA_USECKY(X(A_1).L.X1, X(A_1).L.Y1, X(A_1).L.X2, X(A_1).L.Y2)

                ReDim Preserve VYSLEDOK_P(VYSLEDOK_P.Length - 1 + 1)
                VYSLEDOK_P(VYSLEDOK_P.Length - 1).INDEX = A_1
                VYSLEDOK_P(VYSLEDOK_P.Length - 1).PREMENNA = DL
            End If

            If X(A_1).JE_K = True Then 'OBLUK
                DLK = DLZKA_OBLUKU(X(A_1).K)

                ReDim Preserve VYSLEDOK_P(VYSLEDOK_P.Length - 1 + 1)
                VYSLEDOK_P(VYSLEDOK_P.Length - 1).INDEX = A_1
                VYSLEDOK_P(VYSLEDOK_P.Length - 1).PREMENNA = DLK
            End If
        Next
        Return VYSLEDOK_P
    End Function

    ''' <summary>
    ''' Returns one object's share of DLZKA_PROFILU as a fraction. Example: an element of 25 on a
    ''' profile of 200 gives one percent of 2, which is 12.5 percent and a result of 0.125. A
    ''' profile length of 0 gives an Infinity or NaN result from Double division rather than an
    ''' exception.
    ''' </summary>
    Public Function PERCENTO_VYSKY_ZO_ZABERU_OBJEKTU_PROFILU(ByVal X As OBJEKTY_PROFILU, ByVal DLZKA_PROFILU As Double) As Double
        Dim VYSLEDOK As Double = 0
        Dim DLZKA_PRVKU As Double = 0

        If X.JE_L = True Then
            Dim U As USECKA = PRIAMKA_Z_DVOCH_BODOV(X.START_P, X.END_P)
            DLZKA_PRVKU = DLZKA_USECKY(U)
        End If

        If X.JE_K = True Then DLZKA_PRVKU = DLZKA_OBLUKU(X.K)
        If X.JE_L = True And X.JE_K = True Then MsgBox("Chyba objektu profilu.")
        If X.JE_L = False And X.JE_K = False Then MsgBox("Chyba objektu profilu.")

        Dim JEDNO_PERCENTO As Double = DLZKA_PROFILU / 100
        VYSLEDOK = (DLZKA_PRVKU / JEDNO_PERCENTO) / 100 '100 - na percento

        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Rotates the array left by one, so [a,b,c] becomes [b,c,a]. The caller's array is changed in
    ''' place because arrays pass by reference even ByVal. An empty array throws on L(0).
    ''' </summary>
    Public Function POSUN_EKV_UTVAR_O_JEDEN_NAHOR(ByVal L() As USECKA) As USECKA()
        Dim U_POSLEDNY As USECKA = L(0)

        For A1 As Integer = 0 To L.Length - 1
            If A1 < L.Length - 1 Then
                L(A1) = L(A1 + 1)
            Else
                L(A1) = U_POSLEDNY
            End If
        Next

        Return L
    End Function

    ''' <summary>
    ''' Keeps the segment's start point and direction and sets a new length. The end point is the
    ''' start plus the offsets that COS_ALFA_ZMENENY and SIN_ALFA_ZMENENY return for the segment's
    ''' 0–360 angle and NOVA_DLZKA.
    ''' </summary>
    Public Function UPRAV_DLZKU_PRIAMKY_OD_LX1Y1(ByVal L As USECKA, ByVal NOVA_DLZKA As Double) As USECKA
        Dim NOVA_USECKA As New USECKA
        NOVA_USECKA.Nazov = "UPRAVENA_L_USECKY"

        Dim BOD_ZACIATOK As B = PARAMETER_L_X1Y1(L)
        Dim BOD_KONIEC As B = PARAMETER_L_X2Y2(L)

        Dim UHOL_NATOCENIA As Double = uhol_vektora_v_rovine360(BOD_ZACIATOK, BOD_KONIEC)

        NOVA_USECKA.X1 = BOD_ZACIATOK.X
        NOVA_USECKA.Y1 = BOD_ZACIATOK.Y

        NOVA_USECKA.X2 = BOD_ZACIATOK.X + COS_ALFA_ZMENENY(UHOL_NATOCENIA, NOVA_DLZKA)
        NOVA_USECKA.Y2 = BOD_ZACIATOK.Y + SIN_ALFA_ZMENENY(UHOL_NATOCENIA, NOVA_DLZKA)

        Return NOVA_USECKA
    End Function

    ''' <summary>
    ''' Chooses the index of the starting object by TYP. 0 means the first object, 1 and 2 the
    ''' longest and shortest of any kind, 3 and 5 the longest and shortest line, and 4 and 6 the
    ''' longest and shortest arc. Any other TYP returns 0.
    ''' </summary>
    Public Function HLADAJ_VHODNY_START(ByVal P() As OBJEKTY_PROFILU, ByVal TYP As Integer) As Integer
        Dim VYSLEDOK As Integer = 0
        ' The counters start at -1, so they end as count minus one and -1 means there is no object
        ' of that kind.
        Dim POCET_L As Integer = -1
        Dim POCET_K As Integer = -1

        For A1 As Integer = 0 To P.Length - 1
            If P(A1).JE_L = True Then POCET_L = POCET_L + 1
        Next

        For A1 As Integer = 0 To P.Length - 1
            If P(A1).JE_K = True Then POCET_K = POCET_K + 1
        Next

        If TYP = 0 Then VYSLEDOK = 0
        If TYP = 1 Then VYSLEDOK = NAJDLHSI_OBJEKT_PROFILU_INDEX(P)
        If TYP = 2 Then VYSLEDOK = NAJKRATSI_OBJEKT_PROFILU_INDEX(P)

        If TYP = 3 Then
            ' The line-only and arc-only finders read from a filtered array, so these guards
            ' return 0 rather than index into an empty result.
            If POCET_L = -1 Then
                VYSLEDOK = 0 'NIE JE USECKA
                Return VYSLEDOK
            End If

            VYSLEDOK = NAJDLHSI_OBJEKT_PROFILU_IBA_USECKA_INDEX(P)
        End If

        If TYP = 4 Then
            If POCET_K = -1 Then
                VYSLEDOK = 0 'NIE JE KZUNICA
                Return VYSLEDOK
            End If

            VYSLEDOK = NAJDLHSI_OBJEKT_PROFILU_IBA_KRUZNICA_INDEX(P)
        End If


        If TYP = 5 Then
            If POCET_L = -1 Then
                VYSLEDOK = 0 'NIE JE USECKA
                Return VYSLEDOK
            End If

            VYSLEDOK = NAJKRATSI_OBJEKT_PROFILU_IBA_USECKA_INDEX(P)
        End If

        If TYP = 6 Then
            If POCET_K = -1 Then
                VYSLEDOK = 0 'NIE JE KZUNICA
                Return VYSLEDOK
            End If

            VYSLEDOK = NAJKRATSI_OBJEKT_PROFILU_IBA_KRUZNICA_INDEX(P)
        End If

        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Sorts one length record per object and takes the last sorted entry; the shortest variant
    ''' takes the first. Objects with neither flag keep a default record of length 0 and index 0. An
    ''' empty P leaves nothing to read, so indexing the sorted array fails.
    ''' </summary>
    Public Function NAJDLHSI_OBJEKT_PROFILU_INDEX(ByVal P() As OBJEKTY_PROFILU) As Integer
        Dim VYSLEDOK As Integer = 0
        Dim DLZKY(P.Length - 1) As PREMENNA_A_INDEX

        For A_1 As Integer = 0 To P.Length - 1

            If P(A_1).JE_L = True Then
                Dim U As USECKA = PRIAMKA_Z_DVOCH_BODOV(P(A_1).START_P, P(A_1).END_P)
                DLZKY(A_1).PREMENNA = DLZKA_USECKY(U)
                DLZKY(A_1).INDEX = A_1
            End If

            If P(A_1).JE_K = True Then
                DLZKY(A_1).PREMENNA = DLZKA_OBLUKU(P(A_1).K)
                DLZKY(A_1).INDEX = A_1
            End If

        Next

        ' The choice among equal lengths depends on how TRIEDIT_PODLA_VELKOSTI_DLZOK orders ties.
        DLZKY = TRIEDIT_PODLA_VELKOSTI_DLZOK(DLZKY)
        VYSLEDOK = DLZKY(DLZKY.Length - 1).INDEX


        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Same records and sort as NAJDLHSI_OBJEKT_PROFILU_INDEX, but takes the first sorted entry.
    ''' </summary>
    Public Function NAJKRATSI_OBJEKT_PROFILU_INDEX(ByVal P() As OBJEKTY_PROFILU) As Integer
        Dim VYSLEDOK As Integer = 0
        Dim DLZKY(P.Length - 1) As PREMENNA_A_INDEX

        For A_1 As Integer = 0 To P.Length - 1

            If P(A_1).JE_L = True Then
                Dim U As USECKA = PRIAMKA_Z_DVOCH_BODOV(P(A_1).START_P, P(A_1).END_P)
                DLZKY(A_1).PREMENNA = DLZKA_USECKY(U)
                DLZKY(A_1).INDEX = A_1
            End If

            If P(A_1).JE_K = True Then
                DLZKY(A_1).PREMENNA = DLZKA_OBLUKU(P(A_1).K)
                DLZKY(A_1).INDEX = A_1
            End If

        Next

        DLZKY = TRIEDIT_PODLA_VELKOSTI_DLZOK(DLZKY)
        VYSLEDOK = DLZKY(0).INDEX
        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' First records the length and kind of every object, then copies only the lines, with their
    ''' original indexes, into USECKY before sorting. The last entry is taken. It fails if the
    ''' profile has no line, which HLADAJ_VHODNY_START checks before calling.
    ''' </summary>
    Public Function NAJDLHSI_OBJEKT_PROFILU_IBA_USECKA_INDEX(ByVal P() As OBJEKTY_PROFILU) As Integer
        Dim VYSLEDOK As Integer = 0
        Dim DLZKY(P.Length - 1) As TYP_INDEX_DLZKA_STR
        Dim USECKY() As PREMENNA_A_INDEX

        For A_1 As Integer = 0 To P.Length - 1

            If P(A_1).JE_L = True Then
                Dim U As USECKA = PRIAMKA_Z_DVOCH_BODOV(P(A_1).START_P, P(A_1).END_P)
                DLZKY(A_1).DLZKA = DLZKA_USECKY(U)
                DLZKY(A_1).JE_L = True
                DLZKY(A_1).JE_K = False
                DLZKY(A_1).INDEX = A_1
            End If

            If P(A_1).JE_K = True Then
                DLZKY(A_1).DLZKA = DLZKA_OBLUKU(P(A_1).K)
                DLZKY(A_1).JE_L = False
                DLZKY(A_1).JE_K = True
                DLZKY(A_1).INDEX = A_1
            End If
        Next

        ' ReDim to -1 starts an empty array, so each ReDim Preserve below appends exactly one
        ' element.
        ReDim USECKY(-1)

        For A1 As Integer = 0 To DLZKY.Length - 1
            If DLZKY(A1).JE_L = True Then
                ReDim Preserve USECKY(USECKY.Length - 1 + 1)
                USECKY(USECKY.Length - 1).PREMENNA = DLZKY(A1).DLZKA
                USECKY(USECKY.Length - 1).INDEX = DLZKY(A1).INDEX
            End If
        Next

        USECKY = TRIEDIT_PODLA_VELKOSTI_DLZOK(USECKY)
        VYSLEDOK = USECKY(USECKY.Length - 1).INDEX
        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Same filtering to lines as the longest-line finder, but takes the first sorted entry. At
    ''' least one line is needed.
    ''' </summary>
    Public Function NAJKRATSI_OBJEKT_PROFILU_IBA_USECKA_INDEX(ByVal P() As OBJEKTY_PROFILU) As Integer
        Dim VYSLEDOK As Integer = 0
        Dim DLZKY(P.Length - 1) As TYP_INDEX_DLZKA_STR
        Dim USECKY() As PREMENNA_A_INDEX

        For A_1 As Integer = 0 To P.Length - 1

            If P(A_1).JE_L = True Then
                Dim U As USECKA = PRIAMKA_Z_DVOCH_BODOV(P(A_1).START_P, P(A_1).END_P)
                DLZKY(A_1).DLZKA = DLZKA_USECKY(U)
                DLZKY(A_1).JE_L = True
                DLZKY(A_1).JE_K = False
                DLZKY(A_1).INDEX = A_1
            End If

            If P(A_1).JE_K = True Then
                DLZKY(A_1).DLZKA = DLZKA_OBLUKU(P(A_1).K)
                DLZKY(A_1).JE_L = False
                DLZKY(A_1).JE_K = True
                DLZKY(A_1).INDEX = A_1
            End If
        Next

        ReDim USECKY(-1)

        For A1 As Integer = 0 To DLZKY.Length - 1
            If DLZKY(A1).JE_L = True Then
                ReDim Preserve USECKY(USECKY.Length - 1 + 1)
                USECKY(USECKY.Length - 1).PREMENNA = DLZKY(A1).DLZKA
                USECKY(USECKY.Length - 1).INDEX = DLZKY(A1).INDEX
            End If
        Next

        USECKY = TRIEDIT_PODLA_VELKOSTI_DLZOK(USECKY)
        VYSLEDOK = USECKY(0).INDEX
        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Records every object, then keeps only arcs, using DLZKA_OBLUKU lengths, and returns the
    ''' original index of the last sorted entry. At least one arc is needed.
    ''' </summary>
    Public Function NAJDLHSI_OBJEKT_PROFILU_IBA_KRUZNICA_INDEX(ByVal P() As OBJEKTY_PROFILU) As Integer
        Dim VYSLEDOK As Integer = 0
        Dim DLZKY(P.Length - 1) As TYP_INDEX_DLZKA_STR
        Dim KRUZNICE() As PREMENNA_A_INDEX

        For A_1 As Integer = 0 To P.Length - 1

            If P(A_1).JE_L = True Then
                Dim U As USECKA = PRIAMKA_Z_DVOCH_BODOV(P(A_1).START_P, P(A_1).END_P)
                DLZKY(A_1).DLZKA = DLZKA_USECKY(U)
                DLZKY(A_1).JE_L = True
                DLZKY(A_1).JE_K = False
                DLZKY(A_1).INDEX = A_1
            End If

            If P(A_1).JE_K = True Then
                DLZKY(A_1).DLZKA = DLZKA_OBLUKU(P(A_1).K)
                DLZKY(A_1).JE_L = False
                DLZKY(A_1).JE_K = True
                DLZKY(A_1).INDEX = A_1
            End If
        Next

        ReDim KRUZNICE(-1)

        For A1 As Integer = 0 To DLZKY.Length - 1
            If DLZKY(A1).JE_K = True Then
                ReDim Preserve KRUZNICE(KRUZNICE.Length - 1 + 1)
                KRUZNICE(KRUZNICE.Length - 1).PREMENNA = DLZKY(A1).DLZKA
                KRUZNICE(KRUZNICE.Length - 1).INDEX = DLZKY(A1).INDEX
            End If
        Next

        KRUZNICE = TRIEDIT_PODLA_VELKOSTI_DLZOK(KRUZNICE)
        VYSLEDOK = KRUZNICE(KRUZNICE.Length - 1).INDEX
        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Same arc-only filtering as the longest-arc finder, but returns the first sorted entry's
    ''' original index. At least one arc is needed.
    ''' </summary>
    Public Function NAJKRATSI_OBJEKT_PROFILU_IBA_KRUZNICA_INDEX(ByVal P() As OBJEKTY_PROFILU) As Integer
        Dim VYSLEDOK As Integer = 0
        Dim DLZKY(P.Length - 1) As TYP_INDEX_DLZKA_STR
        Dim KRUZNICE() As PREMENNA_A_INDEX

        For A_1 As Integer = 0 To P.Length - 1

            If P(A_1).JE_L = True Then
                Dim U As USECKA = PRIAMKA_Z_DVOCH_BODOV(P(A_1).START_P, P(A_1).END_P)
                DLZKY(A_1).DLZKA = DLZKA_USECKY(U)
                DLZKY(A_1).JE_L = True
                DLZKY(A_1).JE_K = False
                DLZKY(A_1).INDEX = A_1
            End If

            If P(A_1).JE_K = True Then
                DLZKY(A_1).DLZKA = DLZKA_OBLUKU(P(A_1).K)
                DLZKY(A_1).JE_L = False
                DLZKY(A_1).JE_K = True
                DLZKY(A_1).INDEX = A_1
            End If
        Next

        ReDim KRUZNICE(-1)

        For A1 As Integer = 0 To DLZKY.Length - 1
            If DLZKY(A1).JE_K = True Then
                ReDim Preserve KRUZNICE(KRUZNICE.Length - 1 + 1)
                KRUZNICE(KRUZNICE.Length - 1).PREMENNA = DLZKY(A1).DLZKA
                KRUZNICE(KRUZNICE.Length - 1).INDEX = DLZKY(A1).INDEX
            End If
        Next

        KRUZNICE = TRIEDIT_PODLA_VELKOSTI_DLZOK(KRUZNICE)
        VYSLEDOK = KRUZNICE(0).INDEX
        Return VYSLEDOK
    End Function
#End Region


End Class
