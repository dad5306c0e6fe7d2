' Assembles the right-hand offset, at distance ODSADENIE, of a profile made of line (JE_L) and arc
' (JE_K) objects, and returns it as a new profile named MENO. A single line, a single arc that is
' not a full 360 circle, and a closed two-object line/arc loop are handed whole to dedicated
' helpers. Every other profile is processed corner by corner: one EKVIDISTANTA_*_RIGHT call per
' adjacent pair of source objects, chosen by the types of the two sides. The per-corner results
' overlap by one offset object, so they are stitched together by trimming that shared object to
' both corners and appending the rest. A closed profile gets one extra corner between its last and
' first objects, and then each output object's START_P_USED and END_P_USED flags are set from its
' position and from closedness.
Option Explicit On
Option Compare Binary
Imports System
Imports System.Security.Cryptography
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " EKVIDISTANTA RIGHT" 
        ''' <summary>
        ''' X.POLE_OBJEKTOV must hold at least one object, because index 0 is read before any other
        ''' check; an empty array raises IndexOutOfRangeException there. MIN_R is only passed on to
        ''' the corner helpers and the closed two-object helpers. The early returns give back the
        ''' helper's own profile, so the result shell built below is used only on the general path.
        ''' </summary>
        Function EKVIDISTANTA_RIGHT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MIN_R As Double, ByVal MENO As String) As UNIVERZALNY_PROFIL_STR
            ' Result shell: only NAZOV and, at the very end, POLE_OBJEKTOV receive real data;
            ' every other field keeps the default set here.
            Dim VYSLEDNE_EKVIDISTANTY As New UNIVERZALNY_PROFIL_STR
            VYSLEDNE_EKVIDISTANTY.NAZOV = MENO

            VYSLEDNE_EKVIDISTANTY.INF = ""
            VYSLEDNE_EKVIDISTANTY.SITUACIA = ""
            ' ReDim to -1 makes each array field zero-length rather than Nothing, so code that
            ' reads .Length on the result does not meet a null array.
            ReDim VYSLEDNE_EKVIDISTANTY.POLE_OBJEKTOV(-1)
            ReDim VYSLEDNE_EKVIDISTANTY.UZLY(-1)
            ReDim VYSLEDNE_EKVIDISTANTY.VYSKY_Z(-1)
            ReDim VYSLEDNE_EKVIDISTANTY.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
            ReDim VYSLEDNE_EKVIDISTANTY.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
            ReDim VYSLEDNE_EKVIDISTANTY.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)

            ' Each structure-typed field gets a fresh default instance, so nothing is shared with
            ' X.
            VYSLEDNE_EKVIDISTANTY.NABEH = New NABEH_VYBEH_STR
            VYSLEDNE_EKVIDISTANTY.VYBEH = New NABEH_VYBEH_STR
            VYSLEDNE_EKVIDISTANTY.DLZKA_PROFILU = 0
            VYSLEDNE_EKVIDISTANTY.NABEHOVY_NORMALOVY_VEKTOR = New USECKA
            VYSLEDNE_EKVIDISTANTY.NABEHOVY_VEKTOR = New USECKA
            VYSLEDNE_EKVIDISTANTY.POMOCNY_OPERATOR = False
            VYSLEDNE_EKVIDISTANTY.STARTOVACI_BOD = New B
            VYSLEDNE_EKVIDISTANTY.TYP_NABEHU = New NABEH_VYBEH_TYP
            VYSLEDNE_EKVIDISTANTY.UKONCENY = False
            VYSLEDNE_EKVIDISTANTY.UZATVORENY = False
            VYSLEDNE_EKVIDISTANTY.VYBEHOVY_NORMALOVY_VEKTOR = New USECKA
            VYSLEDNE_EKVIDISTANTY.VYBEHOVY_VEKTOR = New USECKA

            ' JE_UZATVORENY selects the two different endings below: the extra closing corner with
            ' all flags set, or the open-end flag pattern.
            Dim JE_UZATVORENY As Boolean
            Dim CELKOVY_EKVIDISTANTY_PROFIL() As OBJEKTY_PROFILU
            ' Declared with upper bound -1, this array starts with zero length, so the ReDim
            ' Preserve Length - 1 + 1 idiom below grows it by exactly one slot each time.
            Dim ZAOBLENIE_EKVIDISTANTY(-1) As ZAOBLENIA_EKVIDISTANTY

            JE_UZATVORENY = False
            ' Closed means the first START_P and the last END_P agree within 1/1000, i.e. 0.001 in
            ' drawing units, so tiny rounding gaps still count as a closed loop.
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(X.POLE_OBJEKTOV(0).START_P, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).END_P, 1 / 1000) = True Then
                JE_UZATVORENY = True
            Else
                JE_UZATVORENY = False
            End If

            ' One line alone has no corners, so the whole offset comes from the single-line
            ' helper.
            If X.POLE_OBJEKTOV.Length - 1 = 0 And X.POLE_OBJEKTOV(0).JE_L = True Then
                Return EKVIDISTANTA_PRIAMKA_RIGHT(X, ODSADENIE, MENO)
            End If

            If X.POLE_OBJEKTOV.Length - 1 = 0 And X.POLE_OBJEKTOV(0).JE_K = True Then
                ' A single arc goes to the circle helper only when rozstupovy_uhol is not 360. A
                ' full 360 arc falls through: the pair loop does not run for one object, the merge
                ' stays empty, and the check after the merge sends it to the same helper.
                If X.POLE_OBJEKTOV(0).K.rozstupovy_uhol <> 360 Then Return EKVIDISTANTA_KRUZNICA_RIGHT(X, ODSADENIE, MENO)
            End If

            ' Only closed two-object loops of a line and an arc take these shortcuts. An open
            ' line/arc pair, or a closed line/line or arc/arc pair, goes through the general
            ' corner loop.
            If X.POLE_OBJEKTOV.Length - 1 = 1 Then
                If X.POLE_OBJEKTOV(0).JE_L = True And X.POLE_OBJEKTOV(1).JE_K = True Then
                    If JE_UZATVORENY = True Then Return EKVIDISTANTA_SPECIALNY_PRIPAD_LK_UZATVORENA_RIGHT(X, ODSADENIE, MIN_R, MENO)
                End If
                If X.POLE_OBJEKTOV(0).JE_K = True And X.POLE_OBJEKTOV(1).JE_L = True Then
                    If JE_UZATVORENY = True Then Return EKVIDISTANTA_SPECIALNY_PRIPAD_KL_UZATVORENA_RIGHT(X, ODSADENIE, MIN_R, MENO)
                End If
            End If

            ' For n source objects the loop visits n - 1 adjacent pairs (I, I + 1). Each pair
            ' appends one entry to ZAOBLENIE_EKVIDISTANTY, and the entry's TYP_* flag records
            ' which helper produced it. A pair in which an object has neither JE_L nor JE_K set
            ' adds no entry.
            For I = 0 To X.POLE_OBJEKTOV.Length - 2
                If X.POLE_OBJEKTOV(I).JE_L = True And X.POLE_OBJEKTOV(I + 1).JE_L = True Then
                    ' The corner helper receives both source segments, the START_P of the first
                    ' one, ODSADENIE and MIN_R, and returns that corner's offset objects in path
                    ' order.
                    Dim E1 As OBJEKTY_PROFILU() = EKVIDISTANTA_PRIAMKA_PRIAMKA_RIGHT(X.POLE_OBJEKTOV(I).L, X.POLE_OBJEKTOV(I + 1).L, X.POLE_OBJEKTOV(I).START_P, ODSADENIE, MIN_R)

                    ReDim Preserve ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1 + 1)
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).OBJEKTY = E1
                    ' Exactly one TYP_* flag is True per entry. The merge loop reads the previous
                    ' entry's flags to decide whether the overlapping object is a line or an arc.
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_LL = True
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_LK = False
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_KL = False
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_KK = False
                End If

                If X.POLE_OBJEKTOV(I).JE_L = True And X.POLE_OBJEKTOV(I + 1).JE_K = True Then
                    Dim E2 As OBJEKTY_PROFILU() = EKVIDISTANTA_PRIAMKA_KRUH_RIGHT(X.POLE_OBJEKTOV(I).L, X.POLE_OBJEKTOV(I + 1).K, X.POLE_OBJEKTOV(I).START_P, ODSADENIE, MIN_R)

                    ReDim Preserve ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1 + 1)
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).OBJEKTY = E2
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_LL = False
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_LK = True
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_KL = False
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_KK = False
                End If

                If X.POLE_OBJEKTOV(I).JE_K = True And X.POLE_OBJEKTOV(I + 1).JE_L = True Then
                    ' For an arc-then-line corner the line (I + 1) is passed first and the arc (I)
                    ' second, the reverse of path order. The START_P passed is still that of
                    ' object I, the arc. The closing arc/line corner below uses the same argument
                    ' order.
                    Dim E3 As OBJEKTY_PROFILU() = EKVIDISTANTA_KRUH_PRIAMKA_RIGHT(X.POLE_OBJEKTOV(I + 1).L, X.POLE_OBJEKTOV(I).K, X.POLE_OBJEKTOV(I).START_P, ODSADENIE, MIN_R)

                    ReDim Preserve ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1 + 1)
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).OBJEKTY = E3
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_LL = False
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_LK = False
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_KL = True
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_KK = False
                End If

                If X.POLE_OBJEKTOV(I).JE_K = True And X.POLE_OBJEKTOV(I + 1).JE_K = True Then
                    Dim E4 As OBJEKTY_PROFILU() = EKVIDISTANTA_KRUH_KRUH_RIGHT(X.POLE_OBJEKTOV(I).K, X.POLE_OBJEKTOV(I + 1).K, X.POLE_OBJEKTOV(I).START_P, ODSADENIE, MIN_R)

                    ReDim Preserve ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1 + 1)
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).OBJEKTY = E4
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_LL = False
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_LK = False
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_KL = False
                    ZAOBLENIE_EKVIDISTANTY(ZAOBLENIE_EKVIDISTANTY.Length - 1).TYP_KK = True
                End If
            Next

            ' CELKOVY_EKVIDISTANTY_PROFIL starts empty. A lone full-circle arc yields no pairs and
            ' is offset directly below.
            ReDim CELKOVY_EKVIDISTANTY_PROFIL(-1)
            ' Merge: CELKOVY_EKVIDISTANTY_PROFIL is built in path order from the per-corner
            ' entries. Its length grows by (objects in entry) - 1 for every entry after the first.
            For I = 0 To ZAOBLENIE_EKVIDISTANTY.Length - 1
                ' The first corner has no predecessor, so all of its objects are copied unchanged.
                If I = 0 Then
                    For J = 0 To ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY.Length - 1
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(J)
                    Next
                Else
                    If ZAOBLENIE_EKVIDISTANTY(I - 1).TYP_LL = True And ZAOBLENIE_EKVIDISTANTY(I).TYP_LL = True Then
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P
                        ' The shared object is a line, because entry I - 1 ended on a line, so the
                        ' line is rebuilt from the kept start to the new end.
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(ZAOBLENIE_EKVIDISTANTY(I - 1).OBJEKTY(ZAOBLENIE_EKVIDISTANTY(I - 1).OBJEKTY.Length - 1).START_P, ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P)
                        ' Entry element 0 has just been merged into the existing object, so
                        ' copying starts at index 1.
                        For G = 1 To ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY.Length - 1
                            ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                            CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(G)
                        Next

                        ' The jump to label 20 skips the remaining type tests, so at most one of
                        ' the eight branches runs per entry.
                        GoTo 20
                    End If

                    ' The eight branches cover every case in which the previous entry's second
                    ' type matches this entry's first type. An entry matching none of them is left
                    ' out of the profile entirely.
                    If ZAOBLENIE_EKVIDISTANTY(I - 1).TYP_LL = True And ZAOBLENIE_EKVIDISTANTY(I).TYP_LK = True Then
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(ZAOBLENIE_EKVIDISTANTY(I - 1).OBJEKTY(ZAOBLENIE_EKVIDISTANTY(I - 1).OBJEKTY.Length - 1).START_P, ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P)
                        For G = 1 To ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY.Length - 1
                            ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                            CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(G)
                        Next

                        GoTo 20
                    End If

                    ' The shared object is an arc, so instead of building a new line, its K is
                    ' rebuilt by OBLUK_START_BODOM_A_CIELOVYM_BODOM from the existing arc, its
                    ' kept START_P and the new end point.
                    If ZAOBLENIE_EKVIDISTANTY(I - 1).TYP_LK = True And ZAOBLENIE_EKVIDISTANTY(I).TYP_KL = True Then
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P)
                        For G = 1 To ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY.Length - 1
                            ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                            CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(G)
                        Next

                        GoTo 20
                    End If

                    If ZAOBLENIE_EKVIDISTANTY(I - 1).TYP_LK = True And ZAOBLENIE_EKVIDISTANTY(I).TYP_KK = True Then
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P)
                        For G = 1 To ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY.Length - 1
                            ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                            CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(G)
                        Next

                        GoTo 20
                    End If

                    If ZAOBLENIE_EKVIDISTANTY(I - 1).TYP_KK = True And ZAOBLENIE_EKVIDISTANTY(I).TYP_KL = True Then
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P)
                        For G = 1 To ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY.Length - 1
                            ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                            CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(G)
                        Next

                        GoTo 20
                    End If

                    ' After an arc-then-line entry the shared object is the line, so it is rebuilt
                    ' as a line, just as in the two line-first branches.
                    If ZAOBLENIE_EKVIDISTANTY(I - 1).TYP_KL = True And ZAOBLENIE_EKVIDISTANTY(I).TYP_LL = True Then
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(ZAOBLENIE_EKVIDISTANTY(I - 1).OBJEKTY(ZAOBLENIE_EKVIDISTANTY(I - 1).OBJEKTY.Length - 1).START_P, ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P)
                        For G = 1 To ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY.Length - 1
                            ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                            CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(G)
                        Next

                        GoTo 20
                    End If

                    If ZAOBLENIE_EKVIDISTANTY(I - 1).TYP_KL = True And ZAOBLENIE_EKVIDISTANTY(I).TYP_LK = True Then
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(ZAOBLENIE_EKVIDISTANTY(I - 1).OBJEKTY(ZAOBLENIE_EKVIDISTANTY(I - 1).OBJEKTY.Length - 1).START_P, ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P)
                        For G = 1 To ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY.Length - 1
                            ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                            CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(G)
                        Next

                        GoTo 20
                    End If

                    If ZAOBLENIE_EKVIDISTANTY(I - 1).TYP_KK = True And ZAOBLENIE_EKVIDISTANTY(I).TYP_KK = True Then
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(0).END_P)
                        For G = 1 To ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY.Length - 1
                            ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                            CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = ZAOBLENIE_EKVIDISTANTY(I).OBJEKTY(G)
                        Next

                        GoTo 20
                    End If
                End If
20:
            Next

            ' This return also comes before the closing block below, which indexes element 0 and
            ' the last element and would fail on the empty array.
            If CELKOVY_EKVIDISTANTY_PROFIL.Length = 0 And X.POLE_OBJEKTOV.Length = 1 And X.POLE_OBJEKTOV(0).JE_K = True Then Return EKVIDISTANTA_KRUZNICA_RIGHT(X, ODSADENIE, MENO)

            ' On a closed profile, the last and first source objects form one more corner. Its
            ' entry moves the start of CELKOVY_EKVIDISTANTY_PROFIL(0) and the end of the last
            ' object. Any fillet is appended at the end, so the path finishes where
            ' CELKOVY_EKVIDISTANTY_PROFIL(0) now begins. In the closed three-line example this
            ' gives six objects.
            If JE_UZATVORENY = True Then
                If X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).JE_L = True And X.POLE_OBJEKTOV(0).JE_L = True Then
                    Dim f1 As OBJEKTY_PROFILU() = EKVIDISTANTA_PRIAMKA_PRIAMKA_RIGHT(X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).L, X.POLE_OBJEKTOV(0).L, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).START_P, ODSADENIE, MIN_R)
                    ' The last object of the closing entry is the offset of the first source
                    ' segment, so its START_P is the trimmed start of
                    ' CELKOVY_EKVIDISTANTY_PROFIL(0).
                    CELKOVY_EKVIDISTANTY_PROFIL(0).START_P = f1(f1.Length - 1).START_P
                    ' After START_P moves, the line is rebuilt so that L agrees with the new start
                    ' and the existing END_P.
                    CELKOVY_EKVIDISTANTY_PROFIL(0).L = PRIAMKA_Z_DVOCH_BODOV(f1(f1.Length - 1).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P)

                    ' The first object of the closing entry is the offset of the last source
                    ' segment, so its END_P is where the last object in
                    ' CELKOVY_EKVIDISTANTY_PROFIL must now stop.
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = f1(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, f1(0).END_P)

                    ' Three returned objects mean the corner has a middle object between the two
                    ' trimmed segments; it is appended last, which closes the loop. With two
                    ' objects only the trims are applied.
                    If f1.Length - 1 = 2 Then
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = f1(1)
                    End If

                End If
                ' Closing corner from a last line to a first arc. Element 0 is an arc, so its K is
                ' rebuilt from the helper's trimmed arc, f2's last object, running from that
                ' object's START_P to element 0's existing END_P; START_P is then copied to match.
                ' The last element is a line and is rebuilt up to f2's first END_P.
                If X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).JE_L = True And X.POLE_OBJEKTOV(0).JE_K = True Then

                    Dim f2 As OBJEKTY_PROFILU() = EKVIDISTANTA_PRIAMKA_KRUH_RIGHT(X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).L, X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).START_P, ODSADENIE, MIN_R)

                    CELKOVY_EKVIDISTANTY_PROFIL(0).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(f2(f2.Length - 1).K, f2(f2.Length - 1).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P)
                    CELKOVY_EKVIDISTANTY_PROFIL(0).START_P = f2(f2.Length - 1).START_P

                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = f2(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, f2(0).END_P)

                    ' As in the line/line case, a middle object is appended only when the helper
                    ' returns three objects.
                    If f2.Length - 1 = 2 Then
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = f2(1)
                    End If

                End If
                ' Closing corner from a last arc to a first line. The argument order is line X(0)
                ' first and arc second, and the START_P passed is the last arc's. Element 0, a
                ' line, gets its start moved and is rebuilt. The last element, an arc, is
                ' recomputed from its own START_P to f3's first END_P.
                If X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).JE_K = True And X.POLE_OBJEKTOV(0).JE_L = True Then

                    Dim f3 As OBJEKTY_PROFILU() = EKVIDISTANTA_KRUH_PRIAMKA_RIGHT(X.POLE_OBJEKTOV(0).L, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).K, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).START_P, ODSADENIE, MIN_R)
                    CELKOVY_EKVIDISTANTY_PROFIL(0).START_P = f3(f3.Length - 1).START_P
                    CELKOVY_EKVIDISTANTY_PROFIL(0).L = PRIAMKA_Z_DVOCH_BODOV(f3(f3.Length - 1).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P)

                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, f3(0).END_P)
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = f3(0).END_P

                    ' A three-object result contributes its middle object as the final element of
                    ' the closed path.
                    If f3.Length - 1 = 2 Then
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = f3(1)
                    End If

                End If
                ' Closing corner between two arcs. Element 0 takes its arc from f4's last object,
                ' from that object's START_P to element 0's existing END_P. The last element keeps
                ' its start and is recomputed to end at f4's first END_P.
                If X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).JE_K = True And X.POLE_OBJEKTOV(0).JE_K = True Then

                    Dim f4 As OBJEKTY_PROFILU() = EKVIDISTANTA_KRUH_KRUH_RIGHT(X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).K, X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).START_P, ODSADENIE, MIN_R)

                    CELKOVY_EKVIDISTANTY_PROFIL(0).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(f4(f4.Length - 1).K, f4(f4.Length - 1).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P)
                    CELKOVY_EKVIDISTANTY_PROFIL(0).START_P = f4(f4.Length - 1).START_P

                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, f4(0).END_P)
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = f4(0).END_P

                    ' Again, only a three-object result adds a middle object.
                    If f4.Length - 1 = 2 Then
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = f4(1)
                    End If

                End If

            End If

            ' In a closed path every object has a neighbour at both ends, so both USED flags are
            ' set True for all of them.
            If JE_UZATVORENY = True Then
                For I = 0 To CELKOVY_EKVIDISTANTY_PROFIL.Length - 1
                    CELKOVY_EKVIDISTANTY_PROFIL(I).START_P_USED = True
                    CELKOVY_EKVIDISTANTY_PROFIL(I).END_P_USED = True
                Next
            End If
            If JE_UZATVORENY = False Then
                For I = 0 To CELKOVY_EKVIDISTANTY_PROFIL.Length - 1
                    ' A lone output object on an open path counts as used at both ends only if its
                    ' own start and end coincide within 0.001; otherwise both flags are False.
                    If CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 = 0 Then
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(CELKOVY_EKVIDISTANTY_PROFIL(0).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P, 1 / 1000) = True Then
                            CELKOVY_EKVIDISTANTY_PROFIL(I).START_P_USED = True
                            CELKOVY_EKVIDISTANTY_PROFIL(I).END_P_USED = True
                        Else
                            CELKOVY_EKVIDISTANTY_PROFIL(I).START_P_USED = False
                            CELKOVY_EKVIDISTANTY_PROFIL(I).END_P_USED = False
                        End If

                    ElseIf I = 0 Then
                        ' On an open path the first object's start and the last object's end are
                        ' free ends. Every joint between neighbours is marked used. For four
                        ' objects the flags are (F,T), (T,T), (T,T), (T,F).
                        CELKOVY_EKVIDISTANTY_PROFIL(I).START_P_USED = False
                        CELKOVY_EKVIDISTANTY_PROFIL(I).END_P_USED = True
                    ElseIf I > 0 And I < CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 Then
                        CELKOVY_EKVIDISTANTY_PROFIL(I).START_P_USED = True
                        CELKOVY_EKVIDISTANTY_PROFIL(I).END_P_USED = True
                    ElseIf I = CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 Then
                        ' The last object keeps END_P_USED False, because nothing follows it on an
                        ' open path.
                        CELKOVY_EKVIDISTANTY_PROFIL(I).START_P_USED = True
                        CELKOVY_EKVIDISTANTY_PROFIL(I).END_P_USED = False
                    Else

                    End If
                Next
            End If

            ' Only POLE_OBJEKTOV is filled from the merge. INF, UZLY, VYSKY_Z and the other fields
            ' returned keep the defaults set at the top.
            VYSLEDNE_EKVIDISTANTY.POLE_OBJEKTOV = CELKOVY_EKVIDISTANTY_PROFIL
            Return VYSLEDNE_EKVIDISTANTY

        End Function

#End Region

End Class
