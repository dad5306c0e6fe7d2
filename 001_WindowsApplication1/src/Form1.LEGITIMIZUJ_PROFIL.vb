' Geometry helpers for a profile built from lines and arcs. They cover extending an arc from one
' of its ends, building a line from two points, giving every element of a profile one walking
' direction, naming profiles, sorting element lengths, and rotating the element array.
' LEGITIMIZUJ_PROFIL is the central routine. It chains each element's start to the previous
' element's end within a tolerance of 0.001, uses PRIAMKA_Z_DVOCH_BODOV or PREVRAT_PRIAMKU to make
' stored lines match that direction, sets the open/closed USED flags, and computes left and right
' normals. DLZKY_A_INDEXI_PROFILU produces the length-and-index pairs that
' TRIEDIT_PODLA_VELKOSTI_DLZOK sorts.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Text.ASCIIEncoding
Imports System.IO.Ports


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    '*************************************************************
    'Formular predlžiť kružnicu od bodu
    '*************************************************************
    Public FORMULAR_PREDLZENIE_OBLUKU_OD_BODU As Boolean
    ''' <summary>
    ''' Public state shared with the arc-extension form. Each _DEFINOVANY/_DEFINOVANA flag records
    ''' whether the matching point or circle has been set, and VYSLEDOK holds the result of
    ''' PREDLZIT_KRUZNICU_OD_BODU.
    ''' </summary>
    Public FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD As B
    Public FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD_DEFINOVANY As Boolean
    Public FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA As KRUH
    Public FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA_DEFINOVANA As Boolean
    Public FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK As PREDLZENA_KRUZNICA


    ''' <summary>
    ''' Turns on the extension mode and clears the point, the circle, their flags and the previous
    ''' result before showing the form, so each opening starts with no inputs chosen.
    ''' </summary>
    Private Sub PredlžiťKružnicuOdBoduToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PredlžiťKružnicuOdBoduToolStripMenuItem.Click
        FORMULAR_PREDLZENIE_OBLUKU_OD_BODU = True
        FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_FORMULAR_ZOBRAZENY = True

        FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD = Nothing
        FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_BOD_DEFINOVANY = False

        FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA = Nothing
        FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_KRUZNICA_DEFINOVANA = False

        FORMULAR_PREDLZENIE_OBLUKU_OD_BODU_VYSLEDOK = Nothing

        Form_predlzit_obluk_od_bodu.Show()

    End Sub

    ''' <summary>
    ''' Converts a linear extension into an angle by proportion with the arc's own length,
    ''' PREDLZENIE * sweep / length. Example: an arc of length 50 with a 90° sweep and an extension
    ''' of 10 gives 10 * 90 / 50 = 18°. A negative PREDLZENIE therefore shortens the arc. If BOD
    ''' matches neither end, the function returns PREDLZENE_K as Nothing with LEGITIMITA_PREDLZENIA
    ''' False.
    ''' </summary>
    Public Function PREDLZIT_KRUZNICU_OD_BODU(ByVal BOD As B, ByVal K As KRUH, ByVal PREDLZENIE As Double) As PREDLZENA_KRUZNICA
        Dim RET As PREDLZENA_KRUZNICA = Nothing
        RET.PREDLZENE_K = Nothing
        RET.LEGITIMITA_PREDLZENIA = False

        Dim C_L As Double = DLZKA_OBLUKU(K)
        Dim PREDL_UHOL As Double = PREDLZENIE * K.rozstupovy_uhol / C_L


        ' BOD at the arc's start: the start angle is kept and only the sweep changes. The result
        ' is legitimate only when the new sweep lies strictly between 0 and 360. Example: 300 + 70
        ' = 370 gives False, 300 + 50 = 350 gives True, and exactly 360 or any value up to 0 gives
        ' False.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, PARAMETER_C_START_P(K), 0.001) = True Then
            RET.PREDLZENE_K = K
            RET.PREDLZENE_K.rozstupovy_uhol = RET.PREDLZENE_K.rozstupovy_uhol + PREDL_UHOL
            If RET.PREDLZENE_K.rozstupovy_uhol > 360.0 Then
                RET.LEGITIMITA_PREDLZENIA = False
            End If
            If RET.PREDLZENE_K.rozstupovy_uhol < 360.0 Then
                RET.LEGITIMITA_PREDLZENIA = True
            End If
            If RET.PREDLZENE_K.rozstupovy_uhol = 360.0 Then
                RET.LEGITIMITA_PREDLZENIA = False
            End If
            If RET.PREDLZENE_K.rozstupovy_uhol <= 0.0 Then
                RET.LEGITIMITA_PREDLZENIA = False
            End If
        End If

        ' BOD at the arc's end: the start angle and the sweep each receive the same PREDL_UHOL.
        ' When BOD matches both ends (a closed arc), this block runs after the start block and its
        ' result replaces the earlier one.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, PARAMETER_C_END_P(K), 0.001) = True Then
            RET.PREDLZENE_K = K

            RET.PREDLZENE_K.START_UHOL = RET.PREDLZENE_K.START_UHOL + PREDL_UHOL
            RET.PREDLZENE_K.rozstupovy_uhol = RET.PREDLZENE_K.rozstupovy_uhol + PREDL_UHOL

            ' Wraps the start angle once into range. Example: 350 + 30 = 380 becomes 20, and -10
            ' becomes 350. A value of exactly 360 is left as 360, and a value more than one turn
            ' out of range is corrected only once.
            If RET.PREDLZENE_K.START_UHOL > 360 Then
                RET.PREDLZENE_K.START_UHOL = RET.PREDLZENE_K.START_UHOL - 360
            End If
            If RET.PREDLZENE_K.START_UHOL < 0 Then
                RET.PREDLZENE_K.START_UHOL = 360 + RET.PREDLZENE_K.START_UHOL
            End If

            ' Same legitimacy rule as the start case: the sweep must be above 0 and below 360.
            If RET.PREDLZENE_K.rozstupovy_uhol > 360.0 Then
                RET.LEGITIMITA_PREDLZENIA = False
            End If
            If RET.PREDLZENE_K.rozstupovy_uhol < 360.0 Then
                RET.LEGITIMITA_PREDLZENIA = True
            End If
            If RET.PREDLZENE_K.rozstupovy_uhol = 360.0 Then
                RET.LEGITIMITA_PREDLZENIA = False
            End If
            If RET.PREDLZENE_K.rozstupovy_uhol <= 0.0 Then
                RET.LEGITIMITA_PREDLZENIA = False
            End If

        End If

        Return RET
    End Function

    ''' <summary>
    ''' The first argument becomes X1Y1 and the second X2Y2, so argument order sets the line's
    ''' direction. Colour, width and style are left at their defaults, which is why callers copy
    ''' them back from the old line.
    ''' </summary>
    Public Function PRIAMKA_Z_DVOCH_BODOV(ByVal X1 As B, ByVal X2 As B) As USECKA
        Dim L As USECKA
        L.Nazov = "L_TWO_POINTS"

        L.X1 = X1.X
        L.Y1 = X1.Y
        L.X2 = X2.X
        L.Y2 = X2.Y

        Return L
    End Function

    ''' <summary>
    ''' Returns the profile with START_P/END_P set for every element along one walking direction,
    ''' stored lines turned to match, USED flags set, and normals computed. A closed profile and an
    ''' open profile follow different paths. A single element is handled apart, and normals are
    ''' computed for every case at the end.
    ''' </summary>
    Public Function LEGITIMIZUJ_PROFIL(ByVal UP As UNIVERZALNY_PROFIL_STR) As UNIVERZALNY_PROFIL_STR

        ' Closed path: runs only when the last element has both START_P_USED and END_P_USED and
        ' the profile has at least two elements.
        If UP.POLE_OBJEKTOV(UP.POLE_OBJEKTOV.Length - 1).START_P_USED And UP.POLE_OBJEKTOV(UP.POLE_OBJEKTOV.Length - 1).END_P_USED And UP.POLE_OBJEKTOV.Length - 1 > 0 Then

            ' The walk starts from element 0's stored START_P. For each element, the endpoint that
            ' matches START_MAIN within 0.001 picks the other endpoint as END_MAIN. If neither
            ' endpoint matches, END_MAIN keeps the previous element's value. Example: a line
            ' stored as (10,0)-(0,0) with start (0,0) matches X2, so END_MAIN is (10,0) and the
            ' line is rebuilt as (0,0)->(10,0).
            Dim START_MAIN As B = UP.POLE_OBJEKTOV(0).START_P 'startovy bod v p_main 
            Dim END_MAIN As B = Nothing
            For i = 0 To UP.POLE_OBJEKTOV.Length - 2

                If UP.POLE_OBJEKTOV(i).JE_L = True Then
                    Dim X1 As B = PARAMETER_L_X1Y1(UP.POLE_OBJEKTOV(i).L)
                    Dim X2 As B = PARAMETER_L_X2Y2(UP.POLE_OBJEKTOV(i).L)
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(START_MAIN, X1, 0.001) = True Then
                        END_MAIN = X2
                    End If
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(START_MAIN, X2, 0.001) = True Then
                        END_MAIN = X1
                    End If
                End If

                If UP.POLE_OBJEKTOV(i).JE_K = True Then
                    Dim X1 As B = PARAMETER_C_START_P(UP.POLE_OBJEKTOV(i).K)
                    Dim X2 As B = PARAMETER_C_END_P(UP.POLE_OBJEKTOV(i).K)
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(START_MAIN, X1, 0.001) = True Then
                        END_MAIN = X2
                    End If
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(START_MAIN, X2, 0.001) = True Then
                        END_MAIN = X1
                    End If
                End If

                ' Arcs keep K unchanged and only START_P/END_P record the walking direction; lines
                ' are rebuilt so X1Y1 is the start, keeping their colour, width and style.
                UP.POLE_OBJEKTOV(i).START_P = START_MAIN
                UP.POLE_OBJEKTOV(i).END_P = END_MAIN
                If UP.POLE_OBJEKTOV(i).JE_L = True Then
                    Dim STYL As USECKA = UP.POLE_OBJEKTOV(i).L
                    UP.POLE_OBJEKTOV(i).L = PRIAMKA_Z_DVOCH_BODOV(START_MAIN, END_MAIN)
                    UP.POLE_OBJEKTOV(i).L.FARBA = STYL.FARBA : UP.POLE_OBJEKTOV(i).L.Hrubka_Ciary = STYL.Hrubka_Ciary : UP.POLE_OBJEKTOV(i).L.Typ_Ciary = STYL.Typ_Ciary
                End If
                ' The end just found becomes the start for the next element, which chains the
                ' elements in array order.
                START_MAIN = END_MAIN 'posun naspat na zachodzom princípe!!!na princíp progresívny!!
                ' The loop stops at the second-to-last element, so on its final pass it also
                ' orients the last element, starting that element from the END_MAIN just found.
                If i = UP.POLE_OBJEKTOV.Length - 2 Then 'Ak je posledny
                    'nastaviť propojenie takto:
                    Dim NEXT_END As B = Nothing
                    If UP.POLE_OBJEKTOV(i + 1).JE_L = True Then
                        Dim NX1 As B = PARAMETER_L_X1Y1(UP.POLE_OBJEKTOV(i + 1).L)
                        Dim NX2 As B = PARAMETER_L_X2Y2(UP.POLE_OBJEKTOV(i + 1).L)
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(END_MAIN, NX1, 0.001) = True Then
                            NEXT_END = NX2
                        End If
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(END_MAIN, NX2, 0.001) = True Then
                            NEXT_END = NX1
                        End If
                    End If

                    If UP.POLE_OBJEKTOV(i + 1).JE_K = True Then
                        Dim KX1 As B = PARAMETER_C_START_P(UP.POLE_OBJEKTOV(i + 1).K)
                        Dim KX2 As B = PARAMETER_C_END_P(UP.POLE_OBJEKTOV(i + 1).K)
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(END_MAIN, KX1, 0.001) = True Then
                            NEXT_END = KX2
                        End If
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(END_MAIN, KX2, 0.001) = True Then
                            NEXT_END = KX1
                        End If
                    End If
                    UP.POLE_OBJEKTOV(i + 1).START_P = END_MAIN
                    UP.POLE_OBJEKTOV(i + 1).END_P = NEXT_END
                    If UP.POLE_OBJEKTOV(i + 1).JE_L = True Then
                        Dim STYL As USECKA = UP.POLE_OBJEKTOV(i + 1).L
                        UP.POLE_OBJEKTOV(i + 1).L = PRIAMKA_Z_DVOCH_BODOV(END_MAIN, NEXT_END)
                        UP.POLE_OBJEKTOV(i + 1).L.FARBA = STYL.FARBA : UP.POLE_OBJEKTOV(i + 1).L.Hrubka_Ciary = STYL.Hrubka_Ciary : UP.POLE_OBJEKTOV(i + 1).L.Typ_Ciary = STYL.Typ_Ciary
                    End If
                End If

            Next

            'dalej zisti či je splnená podmienka uzavretia polygónu čo je start profilu = end_profulu
            Dim XSTART As B = UP.POLE_OBJEKTOV(0).START_P
            ' After the walk, the closure condition is that element 0's start equals the last
            ' element's end. A mismatch only shows a message, and the reoriented profile is still
            ' returned.
            Dim XEND As B = UP.POLE_OBJEKTOV(UP.POLE_OBJEKTOV.Length - 1).END_P

            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(XSTART, XEND, 0.001) = True Then
                'ok
            Else
                MsgBox("Chyba napojenia start a koniec niesu na sebe")
            End If

        End If

        'dalej kontrolovať tvar start a end profilu... ak je start alebo end otvorený tvar!!

        Dim XX1 As Boolean = UP.POLE_OBJEKTOV(UP.POLE_OBJEKTOV.Length - 1).START_P_USED
        ' The open path is read from the same flags as the closed path, so the two branches never
        ' both run. The open path applies when either USED flag of the last element is False.
        Dim XX2 As Boolean = UP.POLE_OBJEKTOV(UP.POLE_OBJEKTOV.Length - 1).END_P_USED

        Dim START_END_OPEN As Boolean = False

        If XX1 = False Or XX2 = False Then
            START_END_OPEN = True
        End If

        If START_END_OPEN = True And UP.POLE_OBJEKTOV.Length - 1 > 0 Then

            ' For each adjacent pair, the shared point is found by trying the four endpoint
            ' pairings in a fixed order, and the first match wins. Lines and arcs both supply
            ' their stored START_P/END_P here. If no pairing matches, COMMON_POINT stays Nothing.
            For i = 0 To UP.POLE_OBJEKTOV.Length - 2
                Dim P_L_X1Y1 As B = Nothing
                Dim P_L_X2Y2 As B = Nothing
                Dim P_R_X1Y1 As B = Nothing
                Dim P_R_X2Y2 As B = Nothing

                If UP.POLE_OBJEKTOV(i).JE_L = True Then
                    P_L_X1Y1 = UP.POLE_OBJEKTOV(i).START_P
                    P_L_X2Y2 = UP.POLE_OBJEKTOV(i).END_P
                End If
                If UP.POLE_OBJEKTOV(i).JE_K = True Then
                    P_L_X1Y1 = UP.POLE_OBJEKTOV(i).START_P
                    P_L_X2Y2 = UP.POLE_OBJEKTOV(i).END_P
                End If

                If UP.POLE_OBJEKTOV(i + 1).JE_L = True Then
                    P_R_X1Y1 = UP.POLE_OBJEKTOV(i + 1).START_P
                    P_R_X2Y2 = UP.POLE_OBJEKTOV(i + 1).END_P
                End If
                If UP.POLE_OBJEKTOV(i + 1).JE_K = True Then
                    P_R_X1Y1 = UP.POLE_OBJEKTOV(i + 1).START_P
                    P_R_X2Y2 = UP.POLE_OBJEKTOV(i + 1).END_P
                End If

                Dim COMMON_POINT As B = Nothing

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P_L_X1Y1, P_R_X1Y1, 0.001) = True Then
                    COMMON_POINT = P_L_X1Y1
                Else
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P_L_X1Y1, P_R_X2Y2, 0.001) = True Then
                        COMMON_POINT = P_L_X1Y1
                    Else
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P_L_X2Y2, P_R_X1Y1, 0.001) = True Then
                            COMMON_POINT = P_L_X2Y2
                        Else
                            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(P_L_X2Y2, P_R_X2Y2, 0.001) = True Then
                                COMMON_POINT = P_L_X2Y2
                            Else
                                'ERROR!

                            End If
                        End If
                    End If
                End If

                'START_P a END_P NÁSLEDUJÚCICH DVOCH PROFILOV

                Dim OPACNY_BOD_L As B = Nothing
                ' Each element's opposite point is its endpoint that is not the shared one. The
                ' left element is then set to end at the shared point and the right element to
                ' start there. Because element i+1 is set again in the next pair using these
                ' updated points, the direction spreads along the chain. Example: A (0,0)-(5,0)
                ' and B stored (5,5)-(5,0) share (5,0), so B becomes (5,0)->(5,5).
                Dim OPACNY_BOD_R As B = Nothing
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(COMMON_POINT, P_L_X1Y1, 0.001) = True Then
                    OPACNY_BOD_L = P_L_X2Y2
                End If
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(COMMON_POINT, P_L_X2Y2, 0.001) = True Then
                    OPACNY_BOD_L = P_L_X1Y1
                End If

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(COMMON_POINT, P_R_X1Y1, 0.001) = True Then
                    OPACNY_BOD_R = P_R_X2Y2
                End If
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(COMMON_POINT, P_R_X2Y2, 0.001) = True Then
                    OPACNY_BOD_R = P_R_X1Y1
                End If


                If UP.POLE_OBJEKTOV(i).JE_L Then
                    UP.POLE_OBJEKTOV(i).START_P = OPACNY_BOD_L
                    UP.POLE_OBJEKTOV(i).END_P = COMMON_POINT
                End If
                If UP.POLE_OBJEKTOV(i).JE_K Then
                    UP.POLE_OBJEKTOV(i).START_P = OPACNY_BOD_L
                    UP.POLE_OBJEKTOV(i).END_P = COMMON_POINT
                End If

                If UP.POLE_OBJEKTOV(i + 1).JE_L Then
                    UP.POLE_OBJEKTOV(i + 1).START_P = COMMON_POINT
                    UP.POLE_OBJEKTOV(i + 1).END_P = OPACNY_BOD_R
                End If
                If UP.POLE_OBJEKTOV(i + 1).JE_K Then
                    UP.POLE_OBJEKTOV(i + 1).START_P = COMMON_POINT
                    UP.POLE_OBJEKTOV(i + 1).END_P = OPACNY_BOD_R
                End If


                ' A stored line is turned with PREVRAT_PRIAMKU only when its X1Y1/X2Y2 do not
                ' already equal START_P/END_P in that order. Arcs keep their K, and only their
                ' START_P/END_P carry the direction.
                If UP.POLE_OBJEKTOV(i).JE_L Then
                    Dim ULOZENY_X1Y1 As B = PARAMETER_L_X1Y1(UP.POLE_OBJEKTOV(i).L)
                    Dim ULOZENY_X2Y2 As B = PARAMETER_L_X2Y2(UP.POLE_OBJEKTOV(i).L)

                    Dim UZ_ORIENTOVANA As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(ULOZENY_X1Y1, UP.POLE_OBJEKTOV(i).START_P, 0.001) And BODY_POROVNAJ_CI_SU_V_TOLERNACII(ULOZENY_X2Y2, UP.POLE_OBJEKTOV(i).END_P, 0.001)
                    If UZ_ORIENTOVANA = True Then
                        'a nemusis to nic robit 
                    Else
                        UP.POLE_OBJEKTOV(i).L = PREVRAT_PRIAMKU(UP.POLE_OBJEKTOV(i).L)
                    End If
                End If

                If UP.POLE_OBJEKTOV(i + 1).JE_L Then
                    Dim ULOZENY_X1Y1 As B = PARAMETER_L_X1Y1(UP.POLE_OBJEKTOV(i + 1).L)
                    Dim ULOZENY_X2Y2 As B = PARAMETER_L_X2Y2(UP.POLE_OBJEKTOV(i + 1).L)

                    Dim UZ_ORIENTOVANA As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(ULOZENY_X1Y1, UP.POLE_OBJEKTOV(i + 1).START_P, 0.001) And BODY_POROVNAJ_CI_SU_V_TOLERNACII(ULOZENY_X2Y2, UP.POLE_OBJEKTOV(i + 1).END_P, 0.001)
                    If UZ_ORIENTOVANA = True Then
                        'A nemusis to nic robit
                    Else
                        UP.POLE_OBJEKTOV(i + 1).L = PREVRAT_PRIAMKU(UP.POLE_OBJEKTOV(i + 1).L)
                    End If
                End If

            Next

            ' Marks the open ends: element 0's start and the last element's end are set unused.
            ' Element 0's end and the last element's start are set used. No other element's flags
            ' are changed.
            UP.POLE_OBJEKTOV(0).START_P_USED = False
            UP.POLE_OBJEKTOV(0).END_P_USED = True
            UP.POLE_OBJEKTOV(UP.POLE_OBJEKTOV.Length - 1).START_P_USED = True
            UP.POLE_OBJEKTOV(UP.POLE_OBJEKTOV.Length - 1).END_P_USED = False

        End If

        ' A single element: a line is always treated as open. An arc is marked closed only when
        ' its start and end points coincide within 0.001, as for a full circle.
        If UP.POLE_OBJEKTOV.Length - 1 = 0 Then
            'Ak je len jeden jediný profil v profile tak to zistí jeho tvar ak je čiastočne otvaraný!!
            If UP.POLE_OBJEKTOV(0).JE_L = True Then 'A ak je to len jeden jediný profil....
                UP.POLE_OBJEKTOV(0).START_P_USED = False
                UP.POLE_OBJEKTOV(0).END_P_USED = False
            End If

            If UP.POLE_OBJEKTOV(0).JE_K = True Then 'A ak je to len jeden jediný profil....

                Dim T0 As B = PARAMETER_C_START_P(UP.POLE_OBJEKTOV(0).K)
                Dim T1 As B = PARAMETER_C_END_P(UP.POLE_OBJEKTOV(0).K)

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(T0, T1, 0.001) = True Then
                    UP.POLE_OBJEKTOV(0).START_P_USED = True
                    UP.POLE_OBJEKTOV(0).END_P_USED = True
                Else
                    UP.POLE_OBJEKTOV(0).START_P_USED = False
                    UP.POLE_OBJEKTOV(0).END_P_USED = False
                End If

            End If
        End If


        ' Runs for every element after orientation. Each line's normals are built from a temporary
        ' START_P->END_P line, so left and right follow the walking direction rather than the
        ' stored order; their length is 20.0.
        For i = 0 To UP.POLE_OBJEKTOV.Length - 1

            If UP.POLE_OBJEKTOV(i).JE_L = True Then
                Dim USEK_AA As USECKA = PRIAMKA_Z_DVOCH_BODOV(UP.POLE_OBJEKTOV(i).START_P, UP.POLE_OBJEKTOV(i).END_P)
                UP.POLE_OBJEKTOV(i).NORMALA_RIGHT = NORMALA_L(USEK_AA, 20.0, False)
                UP.POLE_OBJEKTOV(i).NORMALA_LEFT = NORMALA_L(USEK_AA, 20.0, True)
            End If

            If UP.POLE_OBJEKTOV(i).JE_K = True Then
                ' The direction flag V_SMERE_HOD_RUC swaps the True/False argument of NORMALA_C, so RIGHT and
                ' LEFT stay relative to the walking direction; their length is half the radius.
                Dim SMERxHODxRUC As SMER_HOD_RUC = INTERPOLACIA_SMER_HOD_RUC(UP.POLE_OBJEKTOV(i).K, UP.POLE_OBJEKTOV(i).START_P, UP.POLE_OBJEKTOV(i).END_P)
                If SMERxHODxRUC.V_SMERE_HOD_RUC = True Then

                    UP.POLE_OBJEKTOV(i).NORMALA_RIGHT = NORMALA_C(UP.POLE_OBJEKTOV(i).K, UP.POLE_OBJEKTOV(i).K.Polomer / 2.0, True)
                    UP.POLE_OBJEKTOV(i).NORMALA_LEFT = NORMALA_C(UP.POLE_OBJEKTOV(i).K, UP.POLE_OBJEKTOV(i).K.Polomer / 2.0, False)

                Else
                    UP.POLE_OBJEKTOV(i).NORMALA_RIGHT = NORMALA_C(UP.POLE_OBJEKTOV(i).K, UP.POLE_OBJEKTOV(i).K.Polomer / 2.0, False)
                    UP.POLE_OBJEKTOV(i).NORMALA_LEFT = NORMALA_C(UP.POLE_OBJEKTOV(i).K, UP.POLE_OBJEKTOV(i).K.Polomer / 2.0, True)
                End If
            End If
        Next


        Return UP
    End Function

    ''' <summary>
    ''' Finds the first run of digits in the name and increments it. Example: "PROFIL12A" gives
    ''' "PROFIL13A". A name with no digits, including an empty name, gets "001" appended, so "ABC"
    ''' gives "ABC001".
    ''' </summary>
    Public Function NOVY_NAZOV_PROFILU(ByVal POSLEDNY As String) As String
        Dim NOVY As String = ""
        Dim CISLA() As String = New String(9) {}
        For i = 0 To CISLA.Length - 1
            CISLA(i) = CStr(i)
        Next
        Dim RETRACE As Boolean = False
        Dim RETRACE_POS As Integer = -1
        Dim RETRACE_POS_LENGTH As Integer = 1

        For i = 0 To POSLEDNY.Length - 1

            If RETRACE = True Then
                Exit For
            End If

            ' Only the first digit run counts. The run ends at the first non-digit after it, which
            ' sets RETRACE and stops the loop on the next pass, or at the end of the string.
            If RETRACE_POS = -1 Then
                If CISLA.Contains(POSLEDNY.Substring(i, 1)) = True Then
                    RETRACE_POS = i
                    If i = POSLEDNY.Length - 1 Then
                        RETRACE = True
                        Exit For
                    Else
                        Continue For
                    End If
                End If
            End If

            If RETRACE_POS <> -1 Then
                If CISLA.Contains(POSLEDNY.Substring(i, 1)) = False Then
                    RETRACE = True
                Else
                    If CISLA.Contains(POSLEDNY.Substring(i, 1)) = True Then
                        RETRACE_POS_LENGTH = RETRACE_POS_LENGTH + 1
                        If i = POSLEDNY.Length - 1 Then
                            RETRACE = True
                        End If
                    Else
                        'pass
                    End If
                End If
            Else
                'pass
            End If

        Next

        Select Case RETRACE
            Case False
                NOVY = POSLEDNY + "001"
            Case True
                ' XSUB is the run's numeric value without leading zeros, and Replace changes every
                ' occurrence of it. Example: "P007" gives XSUB "7" and "P008". "P09" gives "P010".
                ' "A1B1" gives "A2B2". A digit run too large for Integer makes Integer.Parse
                ' throw.
                Dim XSUB As String = CStr(Integer.Parse(POSLEDNY.Substring(RETRACE_POS, RETRACE_POS_LENGTH)))
                Dim XINC As Integer = Integer.Parse(POSLEDNY.Substring(RETRACE_POS, RETRACE_POS_LENGTH)) + 1
                NOVY = POSLEDNY.Replace(XSUB, CStr(XINC))
        End Select

        Return NOVY
    End Function

    ''' <summary>
    ''' Sorts ascending by PREMENNA and carries INDEX along with each value. A one-element input
    ''' comes back as the same array. An empty input gives an empty copy, because Length - 1 is -1
    ''' and the loops do not run.
    ''' </summary>
    Public Function TRIEDIT_PODLA_VELKOSTI_DLZOK(ByVal X() As PREMENNA_A_INDEX) As PREMENNA_A_INDEX()
        If X.Length - 1 = 0 Then
            Return X
        Else

            Dim RET() As PREMENNA_A_INDEX = New PREMENNA_A_INDEX(X.Length - 1) {}
            For i = 0 To RET.Length - 1
                RET(i).INDEX = X(i).INDEX
                RET(i).PREMENNA = X(i).PREMENNA
            Next

            ' Each pass swaps only the first out-of-order adjacent pair and then rescans from the
            ' start. Sorting ends when a full pass makes no swap. Equal values are never swapped,
            ' so their relative order is kept. Example: [5,2,9] becomes [2,5,9] after one swap,
            ' and the next pass finds nothing to swap.
            Do
                Dim PARAMETER As Boolean = False
                For i = 0 To RET.Length - 2
                    If RET(i).PREMENNA > RET(i + 1).PREMENNA Then
                        PARAMETER = True
                        Dim AT As PREMENNA_A_INDEX
                        AT.INDEX = RET(i).INDEX
                        AT.PREMENNA = RET(i).PREMENNA
                        Dim BT As PREMENNA_A_INDEX
                        BT.INDEX = RET(i + 1).INDEX
                        BT.PREMENNA = RET(i + 1).PREMENNA
                        RET(i).INDEX = BT.INDEX
                        RET(i).PREMENNA = BT.PREMENNA
                        RET(i + 1).INDEX = AT.INDEX
                        RET(i + 1).PREMENNA = AT.PREMENNA
                        Exit For
                    End If
                Next

                If PARAMETER = True Then
                    Continue Do
                Else
                    Exit Do
                End If
            Loop
            Return RET
        End If
    End Function

    ''' <summary>
    ''' Returns one length-and-index pair per line or arc, where INDEX is the element's position in
    ''' POLE_OBJEKTOV. Elements with neither flag are skipped, so indices can have gaps. An element
    ''' with both flags set produces two entries. Line lengths come from the stored L coordinates.
    ''' The array starts empty and grows by one with each ReDim Preserve.
    ''' </summary>
    Public Function DLZKY_A_INDEXI_PROFILU(ByVal X As UNIVERZALNY_PROFIL_STR) As PREMENNA_A_INDEX()
        Dim RET() As PREMENNA_A_INDEX = New PREMENNA_A_INDEX(-1) {}
        For i = 0 To X.POLE_OBJEKTOV.Length - 1
            If X.POLE_OBJEKTOV(i).JE_L = True Then
                Dim DLZKA As Double = DLZKA_USECKY(X.POLE_OBJEKTOV(i).L.X1, X.POLE_OBJEKTOV(i).L.Y1, X.POLE_OBJEKTOV(i).L.X2, X.POLE_OBJEKTOV(i).L.Y2)
                ReDim Preserve RET(RET.Length - 1 + 1)
                RET(RET.Length - 1).INDEX = i
                RET(RET.Length - 1).PREMENNA = DLZKA
            End If

            If X.POLE_OBJEKTOV(i).JE_K = True Then
                Dim DLZKA As Double = DLZKA_OBLUKU(X.POLE_OBJEKTOV(i).K)
                ReDim Preserve RET(RET.Length - 1 + 1)
                RET(RET.Length - 1).INDEX = i
                RET(RET.Length - 1).PREMENNA = DLZKA
            End If
        Next

        Return RET
    End Function

    ''' <summary>
    ''' Rotates the elements down by one: the last element becomes first and every other element
    ''' moves up one index. Example: [A,B,C] becomes [C,A,B]. The buffer copy is needed because
    ''' writing forward in place would overwrite each source slot before it is read.
    ''' </summary>
    Public Function POSUN_ZACIATOK_UNIVERZALENHO_PROFILU_O_1_NADOL(ByVal UP As UNIVERZALNY_PROFIL_STR) As UNIVERZALNY_PROFIL_STR
        Dim BUFFER(UP.POLE_OBJEKTOV.Length - 1) As OBJEKTY_PROFILU
        For i = 0 To BUFFER.Length - 1
            BUFFER(i) = UP.POLE_OBJEKTOV(i)
        Next

        For i = 0 To UP.POLE_OBJEKTOV.Length - 1
            If i = 0 Then
                UP.POLE_OBJEKTOV(i) = BUFFER(BUFFER.Length - 1)
            End If
            If i > 0 Then
                UP.POLE_OBJEKTOV(i) = BUFFER(i - 1)
            End If
        Next
        Return UP
    End Function

    ''' <summary>
    ''' Rotates up by one, the inverse of the downward shift. Example: [A,B,C] becomes [B,C,A].
    ''' Copying each slot from its successor in ascending order reads i+1 before it is overwritten,
    ''' so only the first element needs saving in ZERO.
    ''' </summary>
    Public Function POSUN_ZACIATOK_UNIVERZALENHO_PROFILU_O_1_NAHOR(ByVal UP As UNIVERZALNY_PROFIL_STR) As UNIVERZALNY_PROFIL_STR
        Dim ZERO As OBJEKTY_PROFILU = UP.POLE_OBJEKTOV(0)
        'prvy profil nahadzem na koniec!

        For i = 0 To UP.POLE_OBJEKTOV.Length - 1
            If i < UP.POLE_OBJEKTOV.Length - 1 Then
                UP.POLE_OBJEKTOV(i) = UP.POLE_OBJEKTOV(i + 1)
            Else
                UP.POLE_OBJEKTOV(i) = ZERO
            End If
        Next

        Return UP
    End Function

End Class
