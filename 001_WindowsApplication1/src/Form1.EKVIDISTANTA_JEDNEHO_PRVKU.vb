' Builds single-element offset profiles and lengthens or shortens the last element of a profile
' array, inside Form1. Each offset function reads only the first element of its input
' UNIVERZALNY_PROFIL_STR. It returns a new profile whose other fields are reset to empty or
' default values. The line variants offset with EKVIDISTANTA, and the arc variants use
' EKVIDISTANTA_KRUH, choosing the side from the arc's sense of rotation. In every method the
' geometry (L or K, START_P, END_P) is set first and the normals are rebuilt from it afterwards,
' so that order must be kept.
Option Strict Off

Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes only the final element of PO and leaves all earlier elements as they were. The start
    ''' point of that element stays fixed and its end moves, so a profile can be lengthened or
    ''' shortened at its tail. PO must hold at least one element, because the last index is read
    ''' directly.
    ''' </summary>
    Function PREDLZ_ALEBO_SKRAT_PROFIL_NA_KONCI(ByVal PO() As OBJEKTY_PROFILU, ByVal DLZKA As Double) As OBJEKTY_PROFILU()

        ' The sign of DLZKA chooses the action: a positive value lengthens and a negative value
        ' shortens.
        Dim PREDLZOVANIE As Boolean = False
        If DLZKA < 0 Then PREDLZOVANIE = False
        If DLZKA > 0 Then PREDLZOVANIE = True
        ' A zero length returns the very same array that was passed in, not a copy of it.
        If DLZKA = 0 Then Return PO


        ' X is a new array of the same length that is filled element by element from PO. Only its
        ' last entry is then rewritten.
        Dim X(PO.Length - 1) As OBJEKTY_PROFILU
        For n As Integer = 0 To PO.Length - 1
            X(n) = PO(n)
        Next
        ' Line case. In both of its branches the new end is placed on the ray from START_P through
        ' the old END_P.
        If X(X.Length - 1).JE_L = True Then
            Dim dlzka_povodnej As Double = DLZKA_USECKY(X(X.Length - 1).START_P, X(X.Length - 1).END_P)

            Dim x1 As B = X(X.Length - 1).START_P
            Dim x2 As B = X(X.Length - 1).END_P


            ' This angle of the original segment is kept, so the changed segment keeps its
            ' direction.
            Dim uhol_vektora As Double = uhol_vektora_v_rovine360(x1, x2)
            Dim dlzka_noveho As Double

            If PREDLZOVANIE = True Then
                X(X.Length - 1).JE_L = True
                X(X.Length - 1).JE_K = False
                ' Example: an original length of 10 with DLZKA 4 gives a new length of 14,
                ' measured from START_P.
                dlzka_noveho = dlzka_povodnej + DLZKA
                ' The start point is left unchanged; only END_P is recomputed.
                X(X.Length - 1).START_P = X(X.Length - 1).START_P
                ' BOD_V_ROVINE places the new end at the new length along the kept angle, and L is
                ' then rebuilt from the two points.
                X(X.Length - 1).END_P = BOD_V_ROVINE(X(X.Length - 1).START_P, dlzka_noveho, uhol_vektora)
                X(X.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(X(X.Length - 1).START_P, X(X.Length - 1).END_P)
                ' The normals are moved to the midpoint of the new L, so they must come after L is
                ' rebuilt.
                X(X.Length - 1).NORMALA_LEFT = POSUN_PRIAMKU_X1_Y1_DO_P(X(X.Length - 1).NORMALA_LEFT, PARAMETER_L_STRED_PRIAMKY(X(X.Length - 1).L))
                X(X.Length - 1).NORMALA_RIGHT = POSUN_PRIAMKU_X1_Y1_DO_P(X(X.Length - 1).NORMALA_RIGHT, PARAMETER_L_STRED_PRIAMKY(X(X.Length - 1).L))
                Return X
            End If

            If PREDLZOVANIE = False Then
                ' Shortening by the whole length or more is refused. Example: a length of 10 with
                ' DLZKA -10 returns PO unchanged.
                If dlzka_povodnej <= DLZKA * -1 Then
                    Return PO
                End If
                If dlzka_povodnej > DLZKA * -1 Then
                    X(X.Length - 1).JE_L = True
                    X(X.Length - 1).JE_K = False
                    ' Example: a length of 10 with DLZKA -3 gives 10 - 3 = 7.
                    dlzka_noveho = dlzka_povodnej - DLZKA * -1
                    X(X.Length - 1).START_P = X(X.Length - 1).START_P
                    X(X.Length - 1).END_P = BOD_V_ROVINE(X(X.Length - 1).START_P, dlzka_noveho, uhol_vektora)
                    X(X.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(X(X.Length - 1).START_P, X(X.Length - 1).END_P)
                    X(X.Length - 1).NORMALA_LEFT = POSUN_PRIAMKU_X1_Y1_DO_P(X(X.Length - 1).NORMALA_LEFT, PARAMETER_L_STRED_PRIAMKY(X(X.Length - 1).L))
                    X(X.Length - 1).NORMALA_RIGHT = POSUN_PRIAMKU_X1_Y1_DO_P(X(X.Length - 1).NORMALA_RIGHT, PARAMETER_L_STRED_PRIAMKY(X(X.Length - 1).L))
                    Return X
                End If
            End If


        End If

        ' Arc case. The signed DLZKA goes unchanged to PREDLZIT_KRUZNICU_OD_BODU, which handles
        ' both lengthening and shortening from the fixed start point.
        If X(X.Length - 1).JE_K = True Then

            Dim dlzka_povodnej_oblukua As Double = DLZKA_OBLUKU(X(X.Length - 1).K)
            Dim bodSTART As B = X(X.Length - 1).START_P

            Dim PKNV As PREDLZENA_KRUZNICA
            PKNV = PREDLZIT_KRUZNICU_OD_BODU(bodSTART, X(X.Length - 1).K, DLZKA)
            ' The change is applied only when the helper reports LEGITIMITA_PREDLZENIA; otherwise
            ' the code falls through to the final Return.
            If PKNV.LEGITIMITA_PREDLZENIA = True Then

                X(X.Length - 1).JE_L = False
                X(X.Length - 1).JE_K = True
                ' The extended circle replaces K before END_P and the normals are worked out,
                ' because both of those steps read the new K.
                X(X.Length - 1).K = PREDLZIT_KRUZNICU_OD_BODU(bodSTART, X(X.Length - 1).K, DLZKA).PREDLZENE_K
                X(X.Length - 1).START_P = bodSTART
                ' The new end is taken from the start point and the changed arc, so START_P stays
                ' where it was.
                X(X.Length - 1).END_P = OPACNY_BOD_VYBERU_K(bodSTART, X(X.Length - 1).K)
                ' Both normals are corrected against the new K, so they must follow its
                ' assignment.
                X(X.Length - 1).NORMALA_LEFT = OPRAV_NORMALU_K(X(X.Length - 1).K, X(X.Length - 1).NORMALA_LEFT)
                X(X.Length - 1).NORMALA_RIGHT = OPRAV_NORMALU_K(X(X.Length - 1).K, X(X.Length - 1).NORMALA_RIGHT)

                Return X

            End If

        End If
        ' This is reached when the arc change is not legitimate or when neither of the last
        ' element's flags matched. X then holds the same elements as PO.
        Return X

    End Function

    ''' <summary>
    ''' Offsets the single line in X.POLE_OBJEKTOV(0) by ODSADENIE and returns a new one-element
    ''' profile named MENO. EKVIDISTANTA receives True here, while the left-hand variant passes
    ''' False.
    ''' </summary>
    Function EKVIDISTANTA_PRIAMKA_RIGHT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MENO As String) As UNIVERZALNY_PROFIL_STR
        'POMOCNA KONSTRUKCIA
        If X.POLE_OBJEKTOV(0).JE_L = True And X.POLE_OBJEKTOV(0).JE_K = True Then
            ' These checks only show a message. Execution goes on and builds the offset anyway.
            MsgBox("CHYBA VSTUPU")
        End If
        If X.POLE_OBJEKTOV(0).JE_L = False And X.POLE_OBJEKTOV(0).JE_K = False Then
            MsgBox("CHYBA VSTUPU")
        End If
        If X.POLE_OBJEKTOV(0).JE_K = True Then
            MsgBox("CHYBA VSTUPU - NESMIE BIT K MOZE BI IBA L")
        End If
        '====================================================================
        'PRESNA KONSTRUKCIA
        Dim PR As USECKA
        ' Every field of the result is set explicitly here, so nothing from X is carried over
        ' except the geometry of its first element.
        Dim Profil As UNIVERZALNY_PROFIL_STR
        Profil.NAZOV = MENO
        Profil.INF = ""
        Profil.SITUACIA = ""
        ' An upper bound of -1 gives each array zero elements, so the arrays are not left as
        ' Nothing.
        ReDim Preserve Profil.POLE_OBJEKTOV(-1)
        ReDim Preserve Profil.UZLY(-1)
        ReDim Preserve Profil.VYSKY_Z(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        Profil.NABEH = Nothing
        Profil.VYBEH = Nothing
        Profil.DLZKA_PROFILU = 0
        Profil.NABEHOVY_NORMALOVY_VEKTOR = Nothing
        Profil.NABEHOVY_VEKTOR = Nothing
        Profil.POMOCNY_OPERATOR = False
        Profil.STARTOVACI_BOD = Nothing

        Profil.TYP_NABEHU = Nothing
        Profil.UKONCENY = False
        Profil.UZATVORENY = False
        Profil.VYBEHOVY_NORMALOVY_VEKTOR = Nothing
        Profil.VYBEHOVY_VEKTOR = Nothing

        ' Only element 0 of the input is used; any further elements of X are ignored.
        PR = PRIAMKA_Z_DVOCH_BODOV(X.POLE_OBJEKTOV(0).START_P, X.POLE_OBJEKTOV(0).END_P)  'PRIAMKA UROVNE PODLAHY

        ' The result holds exactly one element, which is the offset line.
        ReDim Preserve Profil.POLE_OBJEKTOV(0)

        Profil.POLE_OBJEKTOV(0).JE_K = False
        Profil.POLE_OBJEKTOV(0).JE_L = True
        Profil.POLE_OBJEKTOV(0).L = EKVIDISTANTA(PR, ODSADENIE, True)

        ' The endpoints are read back from the offset L, so START_P and END_P always match that
        ' line.
        Profil.POLE_OBJEKTOV(0).START_P = PARAMETER_L_X1Y1(Profil.POLE_OBJEKTOV(0).L)
        Profil.POLE_OBJEKTOV(0).END_P = PARAMETER_L_X2Y2(Profil.POLE_OBJEKTOV(0).L)
        ' Both normals are 20 units long; the Boolean argument picks the left or the right side.
        Profil.POLE_OBJEKTOV(0).NORMALA_LEFT = NORMALA_L(Profil.POLE_OBJEKTOV(0).L, 20, True)
        Profil.POLE_OBJEKTOV(0).NORMALA_RIGHT = NORMALA_L(Profil.POLE_OBJEKTOV(0).L, 20, False)

        Return Profil

    End Function
    ''' <summary>
    ''' This is the same as the right-hand line variant except for the offset call. It passes False
    ''' to EKVIDISTANTA and then applies PREVRAT_PRIAMKU to the result.
    ''' </summary>
    Function EKVIDISTANTA_PRIAMKA_LEFT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MENO As String) As UNIVERZALNY_PROFIL_STR
        'POMOCNA KONSTRUKCIA
        If X.POLE_OBJEKTOV(0).JE_L = True And X.POLE_OBJEKTOV(0).JE_K = True Then
            ' The message only informs the user; the construction continues afterwards.
            MsgBox("CHYBA VSTUPU")
        End If
        If X.POLE_OBJEKTOV(0).JE_L = False And X.POLE_OBJEKTOV(0).JE_K = False Then
            MsgBox("CHYBA VSTUPU")
        End If
        If X.POLE_OBJEKTOV(0).JE_K = True Then
            MsgBox("CHYBA VSTUPU - NESMIE BIT K MOZE BI IBA L")
        End If
        '====================================================================
        'PRESNA KONSTRUKCIA
        Dim PR As USECKA
        ' The fields are reset to the same defaults as in the right-hand variant.
        Dim Profil As UNIVERZALNY_PROFIL_STR
        Profil.NAZOV = MENO
        Profil.INF = ""
        Profil.SITUACIA = ""
        ReDim Preserve Profil.POLE_OBJEKTOV(-1)
        ReDim Preserve Profil.UZLY(-1)
        ReDim Preserve Profil.VYSKY_Z(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        Profil.NABEH = Nothing
        Profil.VYBEH = Nothing
        Profil.DLZKA_PROFILU = 0
        Profil.NABEHOVY_NORMALOVY_VEKTOR = Nothing
        Profil.NABEHOVY_VEKTOR = Nothing
        Profil.POMOCNY_OPERATOR = False
        Profil.STARTOVACI_BOD = Nothing

        Profil.TYP_NABEHU = Nothing
        Profil.UKONCENY = False
        Profil.UZATVORENY = False
        Profil.VYBEHOVY_NORMALOVY_VEKTOR = Nothing
        Profil.VYBEHOVY_VEKTOR = Nothing

        ' Only the first element of the input is turned into a line here.
        PR = PRIAMKA_Z_DVOCH_BODOV(X.POLE_OBJEKTOV(0).START_P, X.POLE_OBJEKTOV(0).END_P)  'PRIAMKA UROVNE PODLAHY

        ReDim Preserve Profil.POLE_OBJEKTOV(0)

        Profil.POLE_OBJEKTOV(0).JE_K = False
        Profil.POLE_OBJEKTOV(0).JE_L = True
        ' PREVRAT_PRIAMKU is applied before the endpoints are read, so START_P and END_P come from
        ' the transformed line.
        Profil.POLE_OBJEKTOV(0).L = PREVRAT_PRIAMKU(EKVIDISTANTA(PR, ODSADENIE, False))

        ' Because START_P and END_P are taken from the final L, they stay consistent with it.
        Profil.POLE_OBJEKTOV(0).START_P = PARAMETER_L_X1Y1(Profil.POLE_OBJEKTOV(0).L)
        Profil.POLE_OBJEKTOV(0).END_P = PARAMETER_L_X2Y2(Profil.POLE_OBJEKTOV(0).L)
        ' The normals use the same length of 20 as the right-hand variant.
        Profil.POLE_OBJEKTOV(0).NORMALA_LEFT = NORMALA_L(Profil.POLE_OBJEKTOV(0).L, 20, True)
        Profil.POLE_OBJEKTOV(0).NORMALA_RIGHT = NORMALA_L(Profil.POLE_OBJEKTOV(0).L, 20, False)

        Return Profil

    End Function

    ''' <summary>
    ''' Offsets the single arc in X.POLE_OBJEKTOV(0) to the left. With no As clause this function is
    ''' typed Object, and under Option Strict Off callers receive the profile boxed.
    ''' </summary>
    Function EKVIDISTANTA_KRUZNICA_LEFT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MENO As String)
        'POMOCNA KONSTRUKCIA
        If X.POLE_OBJEKTOV(0).JE_L = True And X.POLE_OBJEKTOV(0).JE_K = True Then
            ' The check only warns; the method still goes on to read K and build the result.
            MsgBox("CHYBA VSTUPU")
        End If
        If X.POLE_OBJEKTOV(0).JE_L = False And X.POLE_OBJEKTOV(0).JE_K = False Then
            MsgBox("CHYBA VSTUPU")
        End If
        If X.POLE_OBJEKTOV(0).JE_L = True Then
            MsgBox("CHYBA VSTUPU - NESMIE BIT L MOZE BI IBA K")
        End If

        '====================================================================
        'PRESNA KONSTRUKCIA

        Dim PC1, PC2 As B
        ' The new endpoints are found by keeping each original point's angle about the original
        ' centre and changing only its distance.
        Dim TS_PRVY As B
        Dim U, V As Double

        Dim SMER_OBLUKA As SMER_HOD_RUC

        ' The result is initialised field by field in the same way as in the line variants.
        Dim Profil As UNIVERZALNY_PROFIL_STR
        Profil.NAZOV = MENO
        Profil.INF = ""
        Profil.SITUACIA = ""
        ReDim Preserve Profil.POLE_OBJEKTOV(-1)
        ReDim Preserve Profil.UZLY(-1)
        ReDim Preserve Profil.VYSKY_Z(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        Profil.NABEH = Nothing
        Profil.VYBEH = Nothing
        Profil.DLZKA_PROFILU = 0
        Profil.NABEHOVY_NORMALOVY_VEKTOR = Nothing
        Profil.NABEHOVY_VEKTOR = Nothing
        Profil.POMOCNY_OPERATOR = False
        Profil.STARTOVACI_BOD = Nothing

        Profil.TYP_NABEHU = Nothing
        Profil.UKONCENY = False
        Profil.UZATVORENY = False
        Profil.VYBEHOVY_NORMALOVY_VEKTOR = Nothing
        Profil.VYBEHOVY_VEKTOR = Nothing
        TS_PRVY = X.POLE_OBJEKTOV(0).START_P
        PC1 = PARAMETER_C_CENTER_P(X.POLE_OBJEKTOV(0).K)
        PC2 = X.POLE_OBJEKTOV(0).END_P
        ' SMER_OBLUKA.V_SMERE_HOD_RUC selects the offset side passed to EKVIDISTANTA_KRUH and whether the
        ' endpoint radius grows or shrinks. The right-hand variant uses the opposite choice for
        ' each value of V_SMERE_HOD_RUC.
        SMER_OBLUKA = INTERPOLACIA_SMER_HOD_RUC(X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(0).START_P, X.POLE_OBJEKTOV(0).END_P)

        Dim KRU As KRUH
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then KRU = EKVIDISTANTA_KRUH(X.POLE_OBJEKTOV(0).K, ODSADENIE, False)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then KRU = EKVIDISTANTA_KRUH(X.POLE_OBJEKTOV(0).K, ODSADENIE, True)

        ' The result is a one-element profile that holds the offset circle.
        ReDim Preserve Profil.POLE_OBJEKTOV(0)
        Profil.POLE_OBJEKTOV(0).JE_K = True
        Profil.POLE_OBJEKTOV(0).JE_L = False
        Profil.POLE_OBJEKTOV(0).K = KRU


        ' U is the angle from the original centre to the original start. TS_DRUHY reuses it, so
        ' the new start lies on the same ray.
        U = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).START_P)
        Dim TS_DRUHY As B
        ' Example: with Polomer 50 and ODSADENIE 5, V_SMERE_HOD_RUC True places the new start at radius 55 and
        ' V_SMERE_HOD_RUC False at 45.
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then TS_DRUHY = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).K.Polomer + ODSADENIE, U)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then TS_DRUHY = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).K.Polomer - ODSADENIE, U)

        ' V does the same for the original end, so TS_TRETI lies on the ray through the old END_P.
        V = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).END_P)
        Dim TS_TRETI As B
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then TS_TRETI = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).K.Polomer + ODSADENIE, V)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then TS_TRETI = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).K.Polomer - ODSADENIE, V)


        ' The endpoints are taken from the original centre and radius and are not derived from KRU
        ' itself.
        Profil.POLE_OBJEKTOV(0).START_P = TS_DRUHY
        Profil.POLE_OBJEKTOV(0).END_P = TS_TRETI

        ' The normals are computed from the new K, so they must follow its assignment. Which side
        ' counts as left or right also flips with V_SMERE_HOD_RUC.
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then Profil.POLE_OBJEKTOV(0).NORMALA_LEFT = NORMALA_C(Profil.POLE_OBJEKTOV(0).K, 20, False)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then Profil.POLE_OBJEKTOV(0).NORMALA_RIGHT = NORMALA_C(Profil.POLE_OBJEKTOV(0).K, 20, True)

        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then Profil.POLE_OBJEKTOV(0).NORMALA_LEFT = NORMALA_C(Profil.POLE_OBJEKTOV(0).K, 20, True)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then Profil.POLE_OBJEKTOV(0).NORMALA_RIGHT = NORMALA_C(Profil.POLE_OBJEKTOV(0).K, 20, False)
        Return Profil

    End Function

    ''' <summary>
    ''' This is the right-hand twin of EKVIDISTANTA_KRUZNICA_LEFT. Every choice that depends on
    ''' V_SMERE_HOD_RUC is swapped, and the return type is Object in the same way.
    ''' </summary>
    Function EKVIDISTANTA_KRUZNICA_RIGHT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MENO As String)
        'POMOCNA KONSTRUKCIA
        If X.POLE_OBJEKTOV(0).JE_L = True And X.POLE_OBJEKTOV(0).JE_K = True Then
            ' The message is advisory only; the method still continues.
            MsgBox("CHYBA VSTUPU")
        End If
        If X.POLE_OBJEKTOV(0).JE_L = False And X.POLE_OBJEKTOV(0).JE_K = False Then
            MsgBox("CHYBA VSTUPU")
        End If
        If X.POLE_OBJEKTOV(0).JE_L = True Then
            MsgBox("CHYBA VSTUPU - NESMIE BIT L MOZE BI IBA K")
        End If

        '====================================================================
        'PRESNA KONSTRUKCIA

        Dim PC1, PC2 As B
        ' As in the left-hand variant, the new endpoints keep the original angles about the
        ' original centre.
        Dim TS_PRVY As B
        Dim U, V As Double

        Dim SMER_OBLUKA As SMER_HOD_RUC

        Dim Profil As UNIVERZALNY_PROFIL_STR
        Profil.NAZOV = MENO
        Profil.INF = ""
        Profil.SITUACIA = ""
        ReDim Preserve Profil.POLE_OBJEKTOV(-1)
        ReDim Preserve Profil.UZLY(-1)
        ReDim Preserve Profil.VYSKY_Z(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve Profil.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        Profil.NABEH = Nothing
        Profil.VYBEH = Nothing
        Profil.DLZKA_PROFILU = 0
        Profil.NABEHOVY_NORMALOVY_VEKTOR = Nothing
        Profil.NABEHOVY_VEKTOR = Nothing
        Profil.POMOCNY_OPERATOR = False
        Profil.STARTOVACI_BOD = Nothing

        Profil.TYP_NABEHU = Nothing
        Profil.UKONCENY = False
        Profil.UZATVORENY = False
        Profil.VYBEHOVY_NORMALOVY_VEKTOR = Nothing
        Profil.VYBEHOVY_VEKTOR = Nothing
        TS_PRVY = X.POLE_OBJEKTOV(0).START_P
        PC1 = PARAMETER_C_CENTER_P(X.POLE_OBJEKTOV(0).K)
        PC2 = X.POLE_OBJEKTOV(0).END_P
        ' The rotation direction is computed from the original K and its endpoints, before any
        ' offset is made.
        SMER_OBLUKA = INTERPOLACIA_SMER_HOD_RUC(X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(0).START_P, X.POLE_OBJEKTOV(0).END_P)

        Dim KRU As KRUH
        ' This mirrors the left-hand variant: V_SMERE_HOD_RUC True passes True here and shrinks the radius by
        ' ODSADENIE.
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then KRU = EKVIDISTANTA_KRUH(X.POLE_OBJEKTOV(0).K, ODSADENIE, True)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then KRU = EKVIDISTANTA_KRUH(X.POLE_OBJEKTOV(0).K, ODSADENIE, False)

        ' The output holds exactly one arc element.
        ReDim Preserve Profil.POLE_OBJEKTOV(0)
        Profil.POLE_OBJEKTOV(0).JE_K = True
        Profil.POLE_OBJEKTOV(0).JE_L = False
        Profil.POLE_OBJEKTOV(0).K = KRU


        ' The start angle is measured from the original circle's centre, so the moved start stays
        ' on the same radial line.
        U = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).START_P)
        Dim TS_DRUHY As B
        ' Example: with Polomer 50 and ODSADENIE 5, V_SMERE_HOD_RUC True gives radius 45 and V_SMERE_HOD_RUC False gives 55.
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then TS_DRUHY = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).K.Polomer - ODSADENIE, U)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then TS_DRUHY = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).K.Polomer + ODSADENIE, U)

        ' The end angle is measured in the same way for the original END_P.
        V = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).END_P)
        Dim TS_TRETI As B
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then TS_TRETI = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).K.Polomer - ODSADENIE, V)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then TS_TRETI = BOD_V_ROVINE(PARAMETER_C_STRED_KRUZNICE(X.POLE_OBJEKTOV(0).K), X.POLE_OBJEKTOV(0).K.Polomer + ODSADENIE, V)


        ' START_P and END_P are placed at Polomer minus or plus ODSADENIE, matching the side
        ' picked for KRU.
        Profil.POLE_OBJEKTOV(0).START_P = TS_DRUHY
        Profil.POLE_OBJEKTOV(0).END_P = TS_TRETI

        ' The normals come from the new K with length 20, and the side assignment is the same as
        ' in the left-hand variant.
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then Profil.POLE_OBJEKTOV(0).NORMALA_LEFT = NORMALA_C(Profil.POLE_OBJEKTOV(0).K, 20, False)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = True Then Profil.POLE_OBJEKTOV(0).NORMALA_RIGHT = NORMALA_C(Profil.POLE_OBJEKTOV(0).K, 20, True)

        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then Profil.POLE_OBJEKTOV(0).NORMALA_LEFT = NORMALA_C(Profil.POLE_OBJEKTOV(0).K, 20, True)
        If SMER_OBLUKA.V_SMERE_HOD_RUC = False Then Profil.POLE_OBJEKTOV(0).NORMALA_RIGHT = NORMALA_C(Profil.POLE_OBJEKTOV(0).K, 20, False)

        Return Profil

    End Function


End Class
