' Builds an offset copy of a profile made of line and arc objects, shifted by ODSADENIE through
' the ..._LEFT helper functions, and returns it as a new profile named MENO. A profile with a
' single element, or a closed profile of one line and one arc, goes straight to a dedicated
' helper. Otherwise each neighbouring pair of elements is offset by a pair helper, and the pair
' results are stitched together in order: each shared element keeps its start from the earlier
' pair and takes its end from the later pair. When the first start and the last end coincide
' within 0.001, the last-to-first pair is offset as well to close the loop. Last, every object's
' START_P_USED and END_P_USED flags are set according to whether the result is closed.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' X.POLE_OBJEKTOV must hold at least one object, because index 0 is read before any length
    ''' check. Each object is expected to have JE_L (line, in L) or JE_K (arc, in K) set. ODSADENIE
    ''' and MIN_R are passed to the helpers unchanged, and MENO becomes the result's NAZOV.
    ''' </summary>
    Public Function EKVIDISTANTA_LEFT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MIN_R As Double, ByVal MENO As String) As UNIVERZALNY_PROFIL_STR
        ' Result shell with every field reset to an empty array, a new structure, False or 0. Only
        ' NAZOV and POLE_OBJEKTOV receive content. The early-return paths return the helper's own
        ' structure instead of this one.
        Dim VYSLEDNE_EKVDIDISTANTY As New UNIVERZALNY_PROFIL_STR
        VYSLEDNE_EKVDIDISTANTY.NAZOV = MENO
        VYSLEDNE_EKVDIDISTANTY.INF = ""
        VYSLEDNE_EKVDIDISTANTY.SITUACIA = ""
        VYSLEDNE_EKVDIDISTANTY.POLE_OBJEKTOV = New OBJEKTY_PROFILU() {}
        VYSLEDNE_EKVDIDISTANTY.UZLY = New B() {}
        VYSLEDNE_EKVDIDISTANTY.VYSKY_Z = New CIELOVE_PARAMETRE_Z_STR() {}
        VYSLEDNE_EKVDIDISTANTY.POLE_OBJEKTOV_OSTAVAJUCICH1 = New OBJEKTY_PROFILU() {}
        VYSLEDNE_EKVDIDISTANTY.POLE_OBJEKTOV_OSTAVAJUCICH2 = New OBJEKTY_PROFILU() {}
        VYSLEDNE_EKVDIDISTANTY.POLE_OBJEKTOV_OSTAVAJUCICH3 = New OBJEKTY_PROFILU() {}
        VYSLEDNE_EKVDIDISTANTY.NABEH = New NABEH_VYBEH_STR
        VYSLEDNE_EKVDIDISTANTY.VYBEH = New NABEH_VYBEH_STR
        VYSLEDNE_EKVDIDISTANTY.DLZKA_PROFILU = 0
        VYSLEDNE_EKVDIDISTANTY.NABEHOVY_NORMALOVY_VEKTOR = New USECKA
        VYSLEDNE_EKVDIDISTANTY.NABEHOVY_VEKTOR = New USECKA
        VYSLEDNE_EKVDIDISTANTY.POMOCNY_OPERATOR = False
        VYSLEDNE_EKVDIDISTANTY.STARTOVACI_BOD = New B
        VYSLEDNE_EKVDIDISTANTY.TYP_NABEHU = New NABEH_VYBEH_TYP
        VYSLEDNE_EKVDIDISTANTY.UKONCENY = False
        VYSLEDNE_EKVDIDISTANTY.UZATVORENY = False
        VYSLEDNE_EKVDIDISTANTY.VYBEHOVY_NORMALOVY_VEKTOR = New USECKA
        VYSLEDNE_EKVDIDISTANTY.VYBEHOVY_VEKTOR = New USECKA

        ' Accumulates the stitched offset objects in profile order and becomes the result's
        ' POLE_OBJEKTOV.
        Dim CELKOVY_EKVIDISTANTY_PROFIL() As OBJEKTY_PROFILU
        ' Holds the offset of the closing last-to-first pair and is used only when the profile is
        ' closed.
        Dim VYSEDNA_EKVIDISTANTA() As OBJEKTY_PROFILU
        ' True when the profile is closed. It decides whether the closing pair is offset and how
        ' the endpoint flags are set.
        Dim MOZNOST_KOREKCIE_POLOMERU As Boolean

        ' One entry per adjacent pair of input elements, in order. OBJEKTY holds the pair helper's
        ' output, and exactly one TYP_ flag records the pair's types (LL, LK, KL or KK), which
        ' drives the stitching below.
        Dim POLE_ZAOBLENI_EKVIDISTANTY() As ZAOBLENIA_EKVIDISTANTY = {}
        MOZNOST_KOREKCIE_POLOMERU = False
        ' Closure test: the start of the first object and the end of the last object are compared
        ' with an absolute tolerance of 0.001.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(X.POLE_OBJEKTOV(0).START_P, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).END_P, 0.001) = True Then
            MOZNOST_KOREKCIE_POLOMERU = True
        Else
            MOZNOST_KOREKCIE_POLOMERU = False
        End If
        ' VB's And does not short-circuit, so every operand is evaluated. A lone line is offset by
        ' its own helper and skips all stitching.
        If X.POLE_OBJEKTOV.Length - 1 = 0 And X.POLE_OBJEKTOV(0).JE_L = True Then
            Return EKVIDISTANTA_PRIAMKA_LEFT(X, ODSADENIE, MENO)
        ElseIf X.POLE_OBJEKTOV.Length - 1 = 0 And X.POLE_OBJEKTOV(0).JE_K = True And X.POLE_OBJEKTOV(0).K.rozstupovy_uhol <> 360 Then
            Return EKVIDISTANTA_KRUZNICA_LEFT(X, ODSADENIE, MENO)
        ElseIf X.POLE_OBJEKTOV.Length - 1 = 1 Then
            If X.POLE_OBJEKTOV(0).JE_L = True And X.POLE_OBJEKTOV(1).JE_K = True Then
                If MOZNOST_KOREKCIE_POLOMERU = True Then
                    Return EKVIDISTANTA_SPECIALNY_PRIPAD_LK_UZATVORENA_LEFT(X, ODSADENIE, MIN_R, MENO)
                End If
            End If
            If X.POLE_OBJEKTOV(0).JE_K = True And X.POLE_OBJEKTOV(1).JE_L = True Then
                If MOZNOST_KOREKCIE_POLOMERU = True Then
                    Return EKVIDISTANTA_SPECIALNY_PRIPAD_KL_UZATVORENA_LEFT(X, ODSADENIE, MIN_R, MENO)
                End If
            End If
        End If
        ' n input objects give n-1 pairs (i, i+1); one object gives none. Each iteration appends
        ' one entry to POLE_ZAOBLENI_EKVIDISTANTY, provided the objects carry exactly one of JE_L
        ' or JE_K.
        For i = 0 To X.POLE_OBJEKTOV.Length - 2 Step 1
            If X.POLE_OBJEKTOV(i).JE_L = True And X.POLE_OBJEKTOV(i + 1).JE_L = True Then
                '///////////////////////////////////PRIAMKA a PRIAMKA/////////////////////////////////////////
                Dim VS() As OBJEKTY_PROFILU = EKVIDISTANTA_PRIAMKA_PRIAMKA_LEFT(X.POLE_OBJEKTOV(i).L, X.POLE_OBJEKTOV(i + 1).L, X.POLE_OBJEKTOV(i).START_P, ODSADENIE, MIN_R)
                ' Grows the array by one. The new upper bound equals the old Length, so the new
                ' slot is the last one and the existing entries are kept.
                ReDim Preserve POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1 + 1)
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).OBJEKTY = VS
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_LL = True
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_LK = False
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_KL = False
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_KK = False
            End If
            ' Line followed by arc. The line is passed first and the arc second, together with the
            ' start point of element i.
            If X.POLE_OBJEKTOV(i).JE_L = True And X.POLE_OBJEKTOV(i + 1).JE_K = True Then
                '///////////////////////////////////PRIAMKA a KRUH////////////////////////////////////////////
                Dim VS() As OBJEKTY_PROFILU = EKVIDISTANTA_PRIAMKA_KRUH_LEFT(X.POLE_OBJEKTOV(i).L, X.POLE_OBJEKTOV(i + 1).K, X.POLE_OBJEKTOV(i).START_P, ODSADENIE, MIN_R)
                ReDim Preserve POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1 + 1)
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).OBJEKTY = VS
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_LL = False
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_LK = True
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_KL = False
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_KK = False
            End If
            If X.POLE_OBJEKTOV(i).JE_K = True And X.POLE_OBJEKTOV(i + 1).JE_L = True Then
                '///////////////////////////////////KRUH a PRIAMKA////////////////////////////////////////////
                Dim VS() As OBJEKTY_PROFILU = EKVIDISTANTA_KRUH_PRIAMKA_LEFT(X.POLE_OBJEKTOV(i + 1).L, X.POLE_OBJEKTOV(i).K, X.POLE_OBJEKTOV(i).START_P, ODSADENIE, MIN_R)
                ReDim Preserve POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1 + 1)
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).OBJEKTY = VS
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_LL = False
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_LK = False
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_KL = True
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_KK = False
            End If
            ' Arc followed by arc. Both arcs are passed in profile order.
            If X.POLE_OBJEKTOV(i).JE_K = True And X.POLE_OBJEKTOV(i + 1).JE_K = True Then
                '///////////////////////////////////KRUH a KRUH/////////////////////////////////////////////
                Dim VS() As OBJEKTY_PROFILU = EKVIDISTANTA_KRUH_KRUH_LEFT(X.POLE_OBJEKTOV(i).K, X.POLE_OBJEKTOV(i + 1).K, X.POLE_OBJEKTOV(i).START_P, ODSADENIE, MIN_R)
                ReDim Preserve POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1 + 1)
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).OBJEKTY = VS
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_LL = False
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_LK = False
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_KL = False
                POLE_ZAOBLENI_EKVIDISTANTY(POLE_ZAOBLENI_EKVIDISTANTY.Length - 1).TYP_KK = True
            End If
        Next
        ' Starts the stitched profile as an empty array (Length 0) so that each append below can
        ' grow it with ReDim Preserve.
        ReDim CELKOVY_EKVIDISTANTY_PROFIL(-1)
        ' Stitching rule: element i is the last object of pair i-1 and the first object of pair i.
        ' So for i > 0, the accumulated last object gets its end replaced by OBJEKTY(0).END_P of
        ' pair i, and objects 1 onward of pair i are appended. Example: two pairs with 3 objects
        ' each give 3 + (3 - 1) = 5 objects.
        For i = 0 To POLE_ZAOBLENI_EKVIDISTANTY.Length - 1
            ' The first pair has nothing before it, so all of its objects are appended unchanged.
            If i = 0 Then
                For j = 0 To POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY.Length - 1
                    ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(j)
                Next
            Else
                ' The shared element is a line. Its end moves to the end of pair i's first object,
                ' and the line is rebuilt from the START_P of pair i-1's last object, which is the
                ' start of the accumulated last object. Without the rebuild, L would disagree with
                ' START_P/END_P.
                If POLE_ZAOBLENI_EKVIDISTANTY(i - 1).TYP_LL = True And POLE_ZAOBLENI_EKVIDISTANTY(i).TYP_LL = True Then
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(POLE_ZAOBLENI_EKVIDISTANTY(i - 1).OBJEKTY(POLE_ZAOBLENI_EKVIDISTANTY(i - 1).OBJEKTY.Length - 1).START_P, POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P)
                    For k = 1 To POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY.Length - 1 Step 1
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(k)
                    Next
                End If
                ' Line-line followed by line-arc: the shared element is again a line, so it gets
                ' the same end replacement and line rebuild.
                If POLE_ZAOBLENI_EKVIDISTANTY(i - 1).TYP_LL = True And POLE_ZAOBLENI_EKVIDISTANTY(i).TYP_LK = True Then
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(POLE_ZAOBLENI_EKVIDISTANTY(i - 1).OBJEKTY(POLE_ZAOBLENI_EKVIDISTANTY(i - 1).OBJEKTY.Length - 1).START_P, POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P)
                    For k = 1 To POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY.Length - 1 Step 1
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(k)
                    Next
                End If
                ' The shared element is an arc. OBLUK_START_BODOM_A_CIELOVYM_BODOM takes the
                ' current arc, its kept start point and the new end point, and returns the arc
                ' assigned to K. END_P is set first, but the call reads the target point from pair
                ' i directly, so the order does not matter.
                If POLE_ZAOBLENI_EKVIDISTANTY(i - 1).TYP_LK = True And POLE_ZAOBLENI_EKVIDISTANTY(i).TYP_KL = True Then
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P)
                    For k = 1 To POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY.Length - 1 Step 1
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(k)
                    Next
                End If
                ' Line-arc followed by arc-arc: the shared arc is rebuilt the same way as in the
                ' branch above.
                If POLE_ZAOBLENI_EKVIDISTANTY(i - 1).TYP_LK = True And POLE_ZAOBLENI_EKVIDISTANTY(i).TYP_KK = True Then
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P)
                    For k = 1 To POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY.Length - 1 Step 1
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(k)
                    Next
                End If
                ' Arc-arc followed by arc-line: the shared element is the arc, so its end is moved
                ' and the arc is rebuilt.
                If POLE_ZAOBLENI_EKVIDISTANTY(i - 1).TYP_KK = True And POLE_ZAOBLENI_EKVIDISTANTY(i).TYP_KL = True Then
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P)
                    For k = 1 To POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY.Length - 1 Step 1
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(k)
                    Next
                End If
                ' Arc-line followed by line-line: the shared element is a line, rebuilt through
                ' the earlier start and the new end.
                If POLE_ZAOBLENI_EKVIDISTANTY(i - 1).TYP_KL = True And POLE_ZAOBLENI_EKVIDISTANTY(i).TYP_LL = True Then
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(POLE_ZAOBLENI_EKVIDISTANTY(i - 1).OBJEKTY(POLE_ZAOBLENI_EKVIDISTANTY(i - 1).OBJEKTY.Length - 1).START_P, POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P)
                    For k = 1 To POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY.Length - 1 Step 1
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(k)
                    Next
                End If
                ' Arc-line followed by line-arc: the shared line is handled as in the line-line
                ' branches.
                If POLE_ZAOBLENI_EKVIDISTANTY(i - 1).TYP_KL = True And POLE_ZAOBLENI_EKVIDISTANTY(i).TYP_LK = True Then
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(POLE_ZAOBLENI_EKVIDISTANTY(i - 1).OBJEKTY(POLE_ZAOBLENI_EKVIDISTANTY(i - 1).OBJEKTY.Length - 1).START_P, POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P)
                    For k = 1 To POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY.Length - 1 Step 1
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(k)
                    Next
                End If
                ' Arc-arc followed by arc-arc: the shared arc is rebuilt and the remaining objects
                ' are appended. Together these eight branches cover every type sequence in which
                ' consecutive pairs share an element.
                If POLE_ZAOBLENI_EKVIDISTANTY(i - 1).TYP_KK = True And POLE_ZAOBLENI_EKVIDISTANTY(i).TYP_KK = True Then
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(0).END_P)
                    For k = 1 To POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY.Length - 1 Step 1
                        ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                        CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = POLE_ZAOBLENI_EKVIDISTANTY(i).OBJEKTY(k)
                    Next
                End If
            End If
        Next
        ' A lone full-circle arc yields no pairs, so it is offset directly.
        If CELKOVY_EKVIDISTANTY_PROFIL.Length = 0 And X.POLE_OBJEKTOV.Length = 1 And X.POLE_OBJEKTOV(0).JE_K = True Then Return EKVIDISTANTA_KRUZNICA_LEFT(X, ODSADENIE, MENO)

        ' For a closed profile, the pair (last element, first element) is offset with the same
        ' pair helpers. The stitched profile is then joined to it at both ends, so the first
        ' object's start and the last object's end match the closing pair.
        If MOZNOST_KOREKCIE_POLOMERU = True Then
            ' Closing pair of two lines. The last input element is passed first, together with its
            ' own START_P.
            If X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).JE_L = True And X.POLE_OBJEKTOV(0).JE_L = True Then
                VYSEDNA_EKVIDISTANTA = EKVIDISTANTA_PRIAMKA_PRIAMKA_LEFT(X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).L, X.POLE_OBJEKTOV(0).L, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).START_P, ODSADENIE, MIN_R)
                ' The start of the first offset object becomes the start of the closing pair's
                ' last object, and its line is then rebuilt through its existing end.
                CELKOVY_EKVIDISTANTY_PROFIL(0).START_P = VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).START_P
                CELKOVY_EKVIDISTANTY_PROFIL(0).L = PRIAMKA_Z_DVOCH_BODOV(VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P)
                ' The end of the last offset object becomes the end of the closing pair's first
                ' object, and its line is rebuilt from its existing start.
                CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = VYSEDNA_EKVIDISTANTA(0).END_P
                CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, VYSEDNA_EKVIDISTANTA(0).END_P)
                ' A closing result with three objects has its middle object appended after the
                ' last element, so the chain runs back into the first object's new start. Example:
                ' a closed square of four lines stitches to 4 + 2·(3 - 1) = 8 objects if each pair
                ' returns 3, plus 1 here, giving 9. A two-object result adds nothing.
                If VYSEDNA_EKVIDISTANTA.Length - 1 = 2 Then
                    ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = VYSEDNA_EKVIDISTANTA(1)
                End If
            End If
            If X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).JE_L = True And X.POLE_OBJEKTOV(0).JE_K = True Then
                VYSEDNA_EKVIDISTANTA = EKVIDISTANTA_PRIAMKA_KRUH_LEFT(X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).L, X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).START_P, ODSADENIE, MIN_R)
                ' The first element is an arc. It is rebuilt from the closing pair's last arc and
                ' that arc's start to the existing END_P of object 0. The START_P on the next line
                ' uses the same point, so swapping the two lines would change nothing.
                CELKOVY_EKVIDISTANTY_PROFIL(0).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).K, VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P)
                CELKOVY_EKVIDISTANTY_PROFIL(0).START_P = VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).START_P
                CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = VYSEDNA_EKVIDISTANTA(0).END_P
                ' The last element is a line, so it is rebuilt from its existing start to the new
                ' end.
                CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, VYSEDNA_EKVIDISTANTA(0).END_P)
                If VYSEDNA_EKVIDISTANTA.Length - 1 = 2 Then
                    ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = VYSEDNA_EKVIDISTANTA(1)
                End If
            End If
            If X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).JE_K = True And X.POLE_OBJEKTOV(0).JE_L = True Then
                ' For the arc-then-line helper, the line (first element) is passed before the arc
                ' (last element), the same order as in the pair loop.
                VYSEDNA_EKVIDISTANTA = EKVIDISTANTA_KRUH_PRIAMKA_LEFT(X.POLE_OBJEKTOV(0).L, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).K, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).START_P, ODSADENIE, MIN_R)
                CELKOVY_EKVIDISTANTY_PROFIL(0).START_P = VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).START_P
                CELKOVY_EKVIDISTANTY_PROFIL(0).L = PRIAMKA_Z_DVOCH_BODOV(VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P)
                ' K is rebuilt from the object's current START_P to the closing pair's first end
                ' before END_P is assigned, so the arc and its stored end agree.
                CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, VYSEDNA_EKVIDISTANTA(0).END_P)
                CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = VYSEDNA_EKVIDISTANTA(0).END_P
                If VYSEDNA_EKVIDISTANTA.Length - 1 = 2 Then
                    ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = VYSEDNA_EKVIDISTANTA(1)
                End If
            End If
            ' Both closing elements are arcs, so the first and last offset objects are each
            ' rebuilt through OBLUK_START_BODOM_A_CIELOVYM_BODOM.
            If X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).JE_K = True And X.POLE_OBJEKTOV(0).JE_K = True Then
                VYSEDNA_EKVIDISTANTA = EKVIDISTANTA_KRUH_KRUH_LEFT(X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).K, X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(X.POLE_OBJEKTOV.Length - 1).START_P, ODSADENIE, MIN_R)
                CELKOVY_EKVIDISTANTY_PROFIL(0).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).K, VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P)
                CELKOVY_EKVIDISTANTY_PROFIL(0).START_P = VYSEDNA_EKVIDISTANTA(VYSEDNA_EKVIDISTANTA.Length - 1).START_P
                CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).K, CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).START_P, VYSEDNA_EKVIDISTANTA(0).END_P)
                CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1).END_P = VYSEDNA_EKVIDISTANTA(0).END_P
                If VYSEDNA_EKVIDISTANTA.Length - 1 = 2 Then
                    ReDim Preserve CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 + 1)
                    CELKOVY_EKVIDISTANTY_PROFIL(CELKOVY_EKVIDISTANTY_PROFIL.Length - 1) = VYSEDNA_EKVIDISTANTA(1)
                End If
            End If
        End If
        ' In a closed result every object's start and end joins a neighbour, so all flags are set
        ' to True.
        If MOZNOST_KOREKCIE_POLOMERU = True Then
            For i = 0 To CELKOVY_EKVIDISTANTY_PROFIL.Length - 1
                CELKOVY_EKVIDISTANTY_PROFIL(i).START_P_USED = True
                CELKOVY_EKVIDISTANTY_PROFIL(i).END_P_USED = True
            Next
        End If
        ' Open result: only the outer start of the first object and the outer end of the last
        ' object are set to False.
        If MOZNOST_KOREKCIE_POLOMERU = False Then
            For i = 0 To CELKOVY_EKVIDISTANTY_PROFIL.Length - 1
                ' A single object counts as joined at both ends only if its own start and end
                ' coincide within 0.001. An empty profile skips this loop entirely.
                If CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 = 0 Then
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(CELKOVY_EKVIDISTANTY_PROFIL(0).START_P, CELKOVY_EKVIDISTANTY_PROFIL(0).END_P, 0.001) Then
                        CELKOVY_EKVIDISTANTY_PROFIL(i).START_P_USED = True
                        CELKOVY_EKVIDISTANTY_PROFIL(i).END_P_USED = True
                    Else
                        CELKOVY_EKVIDISTANTY_PROFIL(i).START_P_USED = False
                        CELKOVY_EKVIDISTANTY_PROFIL(i).END_P_USED = False
                    End If
                Else
                    ' The first of several objects has a free start and a joined end.
                    If i = 0 Then
                        CELKOVY_EKVIDISTANTY_PROFIL(i).START_P_USED = False
                        CELKOVY_EKVIDISTANTY_PROFIL(i).END_P_USED = True
                    Else
                        ' Interior objects are joined at both ends.
                        If i > 0 And i < CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 Then
                            CELKOVY_EKVIDISTANTY_PROFIL(i).START_P_USED = True
                            CELKOVY_EKVIDISTANTY_PROFIL(i).END_P_USED = True
                        Else
                            ' The last object has a joined start and a free end.
                            If i = CELKOVY_EKVIDISTANTY_PROFIL.Length - 1 Then
                                CELKOVY_EKVIDISTANTY_PROFIL(i).START_P_USED = True
                                CELKOVY_EKVIDISTANTY_PROFIL(i).END_P_USED = False
                            Else
                            End If
                        End If
                    End If
                End If
            Next
        End If
        ' The stitched objects become the result. Every other field keeps the reset values from
        ' the start of the function.
        VYSLEDNE_EKVDIDISTANTY.POLE_OBJEKTOV = CELKOVY_EKVIDISTANTY_PROFIL
        Return VYSLEDNE_EKVDIDISTANTY
    End Function
End Class
