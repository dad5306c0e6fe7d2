' Trims the selected line or arc where it meets the drawing's other lines and circles, and deletes
' or keeps the pieces on either side of the clicked point. For a line, the crossing points and the
' line's two ends are sorted into two sides by their direction from the click. On each side the
' nearest point bounds the removed piece and the farthest point bounds what stays. For a circle,
' the crossings and arc ends are gathered, merged when they nearly coincide, and passed to
' VRAT_VYSLEDNE_BODY_OSTRIHANEJ_KRUZNICE; the resulting arcs are then read from the shared
' STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA array. Each case deletes the element, rewrites it in
' place, or rewrites it and appends a second piece, then refills ZNACKA_BODU with labelled markers
' at the new end points before VYNULUJ_STRIHANIE_PRVKOV runs.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Drawing
Imports System.IO.Ports
Imports System.Management
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The line part runs when VYBRANA_STRIHANA_PRIAMKA_BOLEAN is set, and the circle part runs
    ''' when VYBRANA_STRIHANA_KRUZNICA_BOLEAN is set; if both flags are true, both parts run in that
    ''' order. X only chooses which element and index are trimmed. All geometry comes from the
    ''' form's PRIAMKA and KRUZNICA arrays, the stored click point and the mouse fields.
    ''' </summary>
    Public Sub OREZ_PRVKY(ByVal X As SELEKTOVANY_PRVOK_PRE_OREZANIE)

        '######################################## PRE PRIAMKY ##############################
#Region "PRE PRIAMKY"

        If X.VYBRANA_STRIHANA_PRIAMKA_BOLEAN = True Then 'PRIESECIKY
            Dim s() As PRIESECNIK_PRIAM_PRIAM_STRIHANIE


            ' s gets one slot per line, including the selected line tested against itself, so s(i)
            ' always refers to PRIAMKA(i). Only entries flagged SKUTOCNE_SA_PRETINAJU are used
            ' further on.
            ReDim s(PRIAMKA.Length - 1)

            For i = 0 To PRIAMKA.Length - 1
                s(i) = PRIESECNIK_NA_PRIAMKE_S_PRIAMKOV(PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX), PRIAMKA(i))
            Next

            'SPRACUJ PRIESECNIKY KRUH X PRIAMKA
            Dim Y() As B
            ' Y starts empty and grows by one slot each time a point is accepted, while
            ' Pomocne_SCP holds the last filled index, so Pomocne_SCP always equals Y.Length - 1.
            ReDim Y(-1)
            Dim Pomocne_SCP As Integer = -1

            For i = 0 To KRUZNICA.Length - 1
                ' A circle whose crossings are flagged as certainly absent adds nothing, not even
                ' its arc start and end points, because those checks also sit in the Else part.
                If PRIESECNIK_MYS_KRUH_PRIAMKA(KRUZNICA(i), PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX)).priesecniky_neexistuju_urcite = True Then
                Else

                    ' A crossing is kept only when it is valid (p1_ok) and also lies on the drawn
                    ' part of the arc, so crossings with the missing part of an arc do not cut the
                    ' line. Each check calls PRIESECNIK_MYS_KRUH_PRIAMKA again with the same
                    ' arguments.
                    If PRIESECNIK_MYS_KRUH_PRIAMKA(KRUZNICA(i), PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX)).p1_ok = True Then
                        If PRIESECNIK_MYS_KRUH_PRIAMKA(KRUZNICA(i), PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX)).p1_je_na_obluku = True Then
                            Pomocne_SCP = Pomocne_SCP + 1
                            ReDim Preserve Y(Y.Length - 1 + 1)
                            Y(Pomocne_SCP) = PRIESECNIK_MYS_KRUH_PRIAMKA(KRUZNICA(i), PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX)).priesecnik_p1
                            Y(Pomocne_SCP).Popis = "P1-1"
                        End If
                    End If

                    ' The second crossing passes the same two tests on its own, so a circle can
                    ' add zero, one or two crossing points.
                    If PRIESECNIK_MYS_KRUH_PRIAMKA(KRUZNICA(i), PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX)).p2_ok = True Then
                        If PRIESECNIK_MYS_KRUH_PRIAMKA(KRUZNICA(i), PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX)).p2_je_na_obluku = True Then
                            Pomocne_SCP = Pomocne_SCP + 1
                            ReDim Preserve Y(Y.Length - 1 + 1)
                            Y(Pomocne_SCP) = PRIESECNIK_MYS_KRUH_PRIAMKA(KRUZNICA(i), PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX)).priesecnik_p2
                            Y(Pomocne_SCP).Popis = "P2-1"
                        End If
                    End If


                    'TERAZ MAM PRIESECNIKY tak vysledok premietni na PRIAMKU
                    'preco pouzivame BOD_NA_PRIAMKE a PARAMETER_C_START_P a PARAMETER_C_END_P
                    'pretoze co ak mam poruseny PRIESECNIK_MYS_KRUH_PRIAMKA, tak parameter_c_start_p a bod_na_priamke to opravi
                    Dim BOD_IN_C_START_P As B
                    ' The arc's start and end points become cut points too when BOD_NA_PRIAMKE
                    ' confirms they lie on the selected line. An arc that only touches the line
                    ' with one end can therefore still split it.
                    BOD_IN_C_START_P = PARAMETER_C_START_P(KRUZNICA(i))

                    Dim BOD_IN_C_END_P As B
                    BOD_IN_C_END_P = PARAMETER_C_END_P(KRUZNICA(i))

                    If BOD_NA_PRIAMKE(BOD_IN_C_START_P, PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX)).VERIFIKATOR = True Then
                        Pomocne_SCP = Pomocne_SCP + 1
                        ReDim Preserve Y(Y.Length - 1 + 1)
                        Y(Pomocne_SCP) = BOD_IN_C_START_P
                        Y(Pomocne_SCP).Popis = "PK_START"
                    End If

                    If BOD_NA_PRIAMKE(BOD_IN_C_END_P, PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX)).VERIFIKATOR = True Then
                        Pomocne_SCP = Pomocne_SCP + 1
                        ReDim Preserve Y(Y.Length - 1 + 1)
                        Y(Pomocne_SCP) = BOD_IN_C_END_P
                        Y(Pomocne_SCP).Popis = "PK_END"
                    End If

                End If
            Next

            ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_K_BODY(-1)
            ' The circle-related points (crossings and touching arc ends) become the K set, kept
            ' in the shared field so the drawing can show them.
            STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_K_BODY = Y


            'SPRACUJ PRIESECNIKY PRIAMKA X PRIAMKA
            'SPRACUJ PRIESECNIKY V STRIHANIE USECKY U BODY
            Dim Pomocne_INDEXER_SUS As Integer = -1
            ' The line-crossing U set is emptied first, so points from an earlier trim do not
            ' remain in it.
            ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_U_BODY(-1)


            For i = 0 To s.Length - 1
                If s(i).SKUTOCNE_SA_PRETINAJU = True Then
                    Pomocne_INDEXER_SUS = Pomocne_INDEXER_SUS + 1
                    ' Only real crossings of the selected line with other lines are appended; the
                    ' array grows by one slot each time.
                    ReDim Preserve STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_U_BODY(Pomocne_INDEXER_SUS)
                    STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_U_BODY(Pomocne_INDEXER_SUS) = s(i).PRIESECNIK_P_P
                End If
            Next

            'SKUTOCNA_PRIAMKA- teraz mam Z koncove body a priesecniky tak spravim z nich B
            Dim POMOCNE_B() As B

            ' The selected line's two ends join the candidates so that each side of the click has
            ' an outer limit. When a side has no crossing, its end is the only point on that side.
            ReDim POMOCNE_B(1)
            POMOCNE_B(0).Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE
            POMOCNE_B(0).X = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).X1
            POMOCNE_B(0).Y = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Y1
            POMOCNE_B(0).X_Posun = 0
            POMOCNE_B(0).Y_Posun = 0
            POMOCNE_B(0).Uhol = 0
            POMOCNE_B(0).Mierka = 1
            POMOCNE_B(0).KOTVA = False
            POMOCNE_B(0).FARBA = Color.Red

            POMOCNE_B(1).Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE
            POMOCNE_B(1).X = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).X2
            POMOCNE_B(1).Y = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Y2
            POMOCNE_B(1).X_Posun = 0
            POMOCNE_B(1).Y_Posun = 0
            POMOCNE_B(1).Uhol = 0
            POMOCNE_B(1).Mierka = 1
            POMOCNE_B(1).KOTVA = False
            POMOCNE_B(1).FARBA = Color.Red

            ' Z is sized to hold exactly the U points, the K points and the two ends, and it is
            ' filled in that order. For example, 3 U points and 2 K points give a size of 7.
            Dim POMOCNE_SELEKTOVACI_ROZMER As Integer = (STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_U_BODY.Length + STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_K_BODY.Length + 2)

            Dim Z(POMOCNE_SELEKTOVACI_ROZMER - 1) As B

            Dim Z_INDEXER As Integer = -1

            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_U_BODY.Length - 1
                Z_INDEXER = Z_INDEXER + 1
                Z(Z_INDEXER) = STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_U_BODY(i)
            Next

            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_K_BODY.Length - 1
                Z_INDEXER = Z_INDEXER + 1
                Z(Z_INDEXER) = STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_USECKY_K_BODY(i)
            Next

            For i = 0 To POMOCNE_B.Length - 1
                Z_INDEXER = Z_INDEXER + 1
                Z(Z_INDEXER) = POMOCNE_B(i)
            Next

            STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_PRIAMKA = Z


            Dim UHOL_SHG_POL As Double : Dim UHOL_SHG_KOH As Double : Dim Z1(-1) As B : Dim Z2(-1) As B

            ' The directions from the click to end 1 and to end 2 are the two reference directions
            ' for the side test below. End 1 is later tested with the same coordinates, so it
            ' always matches the first direction.
            UHOL_SHG_POL = uhol_vektora_v_rovine360(STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X, STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y, PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).X1, PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Y1)
            UHOL_SHG_KOH = uhol_vektora_v_rovine360(STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X, STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y, PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).X2, PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Y2)

            Dim Pomocne_LB As Integer = -1
            Dim Pomocne_RB As Integer = -1

            For i = 0 To Z.Length - 1
                ' Points are sorted into sides by their direction from the click, compared within
                ' 0.01 degrees and across the 0/360 boundary, so 44.996 and 45.004 both match 45.00
                ' and 359.999 matches 0. A point whose direction matches neither end, such as a
                ' crossing off the line, goes to neither side.
                If STRIHANIE_ROVNAKY_SMER(uhol_vektora_v_rovine360(STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X, STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y, Z(i).X, Z(i).Y), UHOL_SHG_POL) Then
                    ' The first direction is tested first, so a point that matches both directions
                    ' goes only into Z1. This happens when both ends lie in the same direction
                    ' from the click.
                    Pomocne_LB = Pomocne_LB + 1
                    ReDim Preserve Z1(Pomocne_LB)
                    Z1(Pomocne_LB) = Z(i)
                Else
                    If STRIHANIE_ROVNAKY_SMER(uhol_vektora_v_rovine360(STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X, STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y, Z(i).X, Z(i).Y), UHOL_SHG_KOH) Then
                        Pomocne_RB = Pomocne_RB + 1
                        ReDim Preserve Z2(Pomocne_RB)
                        Z2(Pomocne_RB) = Z(i)
                    Else
                    End If
                End If
            Next

            STRIHANIE_PRVKOV_GRAFIKA_LEFT_B_STRIHANIE_PRIAMKA = Z1
            STRIHANIE_PRVKOV_GRAFIKA_RIGHT_B_STRIHANIE_PRIAMKA = Z2

            ' Each left-side point is turned into its straight distance from the click. The array
            ' is sized from the side list, so before duplicates are merged its indexes match Z1.
            Dim Pomocne_DLZKY_L(STRIHANIE_PRVKOV_GRAFIKA_LEFT_B_STRIHANIE_PRIAMKA.Length - 1) As Double
            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_LEFT_B_STRIHANIE_PRIAMKA.Length - 1
                Pomocne_DLZKY_L(i) = DLZKA_USECKY(STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X, STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y, STRIHANIE_PRVKOV_GRAFIKA_LEFT_B_STRIHANIE_PRIAMKA(i).X, STRIHANIE_PRVKOV_GRAFIKA_LEFT_B_STRIHANIE_PRIAMKA(i).Y)
            Next

            Dim Pomocne_DLZKY_P(STRIHANIE_PRVKOV_GRAFIKA_RIGHT_B_STRIHANIE_PRIAMKA.Length - 1) As Double
            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_RIGHT_B_STRIHANIE_PRIAMKA.Length - 1
                Pomocne_DLZKY_P(i) = DLZKA_USECKY(STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X, STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y, STRIHANIE_PRVKOV_GRAFIKA_RIGHT_B_STRIHANIE_PRIAMKA(i).X, STRIHANIE_PRVKOV_GRAFIKA_RIGHT_B_STRIHANIE_PRIAMKA(i).Y)
            Next

            ' Distances closer than 0.0001 merge into one, for example an end point that is also
            ' an arc end. Without this, a side holding only its end point could report two
            ' distances and be handled as if it had a real cut point.
            Pomocne_DLZKY_L = ODSTRAN_DUPLICITNE_DOUBLE(Pomocne_DLZKY_L, 0.0001)
            Pomocne_DLZKY_P = ODSTRAN_DUPLICITNE_DOUBLE(Pomocne_DLZKY_P, 0.0001)

            ' After sorting in ascending order, index 0 is the cut point nearest the click on that
            ' side and the last index is the farthest point on that side.
            Array.Sort(Pomocne_DLZKY_L)
            Array.Sort(Pomocne_DLZKY_P)

            Dim Pomocne_UHOL_SHG_POL As Double : Dim Pomocne_UHOL_SHG_KOH As Double
            Pomocne_UHOL_SHG_POL = UHOL_SHG_POL
            Pomocne_UHOL_SHG_KOH = UHOL_SHG_KOH

            Dim Pomocne_DLZKA_KOH_L As Double : Dim Pomocne_DLZKA_KOH_P As Double : Dim Pomocne_DLZKA_POL_L As Double : Dim Pomocne_DLZKA_POL_P As Double
            Pomocne_DLZKA_KOH_L = Pomocne_DLZKY_L(Pomocne_DLZKY_L.Length - 1) : Pomocne_DLZKA_KOH_P = Pomocne_DLZKY_P(Pomocne_DLZKY_P.Length - 1) : Pomocne_DLZKA_POL_L = Pomocne_DLZKY_L(0) : Pomocne_DLZKA_POL_P = Pomocne_DLZKY_P(0)

            Dim Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL As B : Dim Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH As B

            ' POL is rebuilt from the click, the first direction and the smallest left distance,
            ' not copied from a stored point, which makes it the nearest cut point toward end 1.
            ' KOH below does the same toward end 2. Example: a click with crossings 2 units away
            ' on both sides and ends 5 units away gives distance lists {2, 5} on each side, so POL
            ' and KOH each lie 2 units from the click.
            Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL.X = STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X + COS_ALFA_ZMENENY(Pomocne_UHOL_SHG_POL, Pomocne_DLZKY_L(0))
            Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL.Y = STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y + SIN_ALFA_ZMENENY(Pomocne_UHOL_SHG_POL, Pomocne_DLZKY_L(0))
            Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL.Popis = ""

            Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH.X = STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X + COS_ALFA_ZMENENY(Pomocne_UHOL_SHG_KOH, Pomocne_DLZKY_P(0))
            Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH.Y = STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y + SIN_ALFA_ZMENENY(Pomocne_UHOL_SHG_KOH, Pomocne_DLZKY_P(0))
            Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH.Popis = ""

            ' STRIHANIE_VYSEC runs from the nearest left cut point to the nearest right one. It
            ' keeps the line's thickness, and its ID is set to the line's index, not to the line's
            ' own ID.
            STRIHANIE_VYSEC.X1 = Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL.X
            STRIHANIE_VYSEC.Y1 = Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL.Y
            STRIHANIE_VYSEC.X2 = Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH.X
            STRIHANIE_VYSEC.Y2 = Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH.Y
            STRIHANIE_VYSEC.ID = X.VYBRANA_STRIHANA_PRIAMKA_INDEX

            STRIHANIE_VYSEC.Hrubka_Ciary = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Hrubka_Ciary
            'SKUTOCNE_STRIHANIE

            'GENERUJ NOVE VYSLEDKY STRIHANIA
            ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1)
            ' Result 0 is the part that stays on the end 1 side and runs from the nearest to the
            ' farthest left distance. Result 1 is the same on the end 2 side. In the example
            ' above, each runs from distance 2 to distance 5, a 3-unit piece.
            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).X1 = Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL.X
            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).Y1 = Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL.Y
            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).X2 = STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X + COS_ALFA_ZMENENY(Pomocne_UHOL_SHG_POL, Pomocne_DLZKY_L(Pomocne_DLZKY_L.Length - 1))
            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).Y2 = STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y + SIN_ALFA_ZMENENY(Pomocne_UHOL_SHG_POL, Pomocne_DLZKY_L(Pomocne_DLZKY_L.Length - 1))
            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).Nazov = "XX"

            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).X1 = Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH.X
            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).Y1 = Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH.Y
            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).X2 = STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.X + COS_ALFA_ZMENENY(Pomocne_UHOL_SHG_KOH, Pomocne_DLZKY_P(Pomocne_DLZKY_P.Length - 1))
            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).Y2 = STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK.Y + SIN_ALFA_ZMENENY(Pomocne_UHOL_SHG_KOH, Pomocne_DLZKY_P(Pomocne_DLZKY_P.Length - 1))
            STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).Nazov = "XX"

            ' When each side has exactly one distance, no cut point lies between the click and
            ' either end, so nothing would remain. The whole line is then deleted, and its two end
            ' markers are labelled as a deleted segment.
            If Pomocne_DLZKY_L.Length - 1 = 0 And Pomocne_DLZKY_P.Length - 1 = 0 Then

                ReDim Preserve ZNACKA_BODU(1)
                Dim TEST_POL As B : TEST_POL.Popis = PREKLAD_STRIHANIE_PRVKOV_ZMAZANA_USECKA : TEST_POL.X = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).X1 : TEST_POL.Y = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Y1
                Dim TEST_KOH As B : TEST_KOH.Popis = PREKLAD_STRIHANIE_PRVKOV_ZMAZANA_USECKA : TEST_KOH.X = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).X2 : TEST_KOH.Y = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Y2
                ZNACKA_BODU(0).BOD = TEST_POL : ZNACKA_BODU(0).KOMENTAR = TEST_POL.Popis : ZNACKA_BODU(0).RADIUS = 150 : ZNACKA_BODU(0).UHOL = 45
                ZNACKA_BODU(1).BOD = TEST_KOH : ZNACKA_BODU(1).KOMENTAR = TEST_KOH.Popis : ZNACKA_BODU(1).RADIUS = 150 : ZNACKA_BODU(1).UHOL = 225

                Dim M(0) As Integer : M(0) = X.VYBRANA_STRIHANA_PRIAMKA_INDEX

                ' VYMAZ_USEKCKI receives an array of indexes, here only the selected one. Removing
                ' it shifts the lines that follow, so the mouse selection of lines is cleared as
                ' well.
                PRIAMKA = VYMAZ_USEKCKI(PRIAMKA, M)
                TREENODE_VYBRANY_RVOK_JUMPER = False


                ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA(-1)

            Else
                ' Only end 1 lies on the left side, so everything from the click to end 1 is
                ' removed. The line is rewritten in place as result 1 and keeps its ID, anchor,
                ' colour, thickness and line type.
                If Pomocne_DLZKY_L.Length - 1 = 0 Then
                    ReDim Preserve ZNACKA_BODU(1)
                    Dim TEST_vysledok As USECKA : TEST_vysledok.Nazov = PREKLAD_STRIHANIE_PRVKOV_OSTRIHANA_USECKA
                    TEST_vysledok.ID = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).ID
                    TEST_vysledok.KOTVA = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).KOTVA
                    TEST_vysledok.Hrubka_Ciary = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Hrubka_Ciary
                    TEST_vysledok.FARBA = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).FARBA
                    TEST_vysledok.Typ_Ciary = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Typ_Ciary
                    TEST_vysledok.X1 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).X1
                    TEST_vysledok.Y1 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).Y1
                    TEST_vysledok.X2 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).X2
                    TEST_vysledok.Y2 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).Y2
                    UPRAV_PRIAMKU(TEST_vysledok, X.VYBRANA_STRIHANA_PRIAMKA_INDEX)
                    ' The outer condition rules out both sides having exactly one distance, so
                    ' this case and the next one never both run. The emptied results are therefore
                    ' not read again.
                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(-1)

                    ' Both markers carry the line's index in brackets, so the label shows which
                    ' entry of PRIAMKA was trimmed.
                    Dim TEST_POL As B : TEST_POL.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE + " [" + X.VYBRANA_STRIHANA_PRIAMKA_INDEX.ToString + "]" : TEST_POL.X = TEST_vysledok.X1 : TEST_POL.Y = TEST_vysledok.Y1
                    Dim TEST_KOH As B : TEST_KOH.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE + " [" + X.VYBRANA_STRIHANA_PRIAMKA_INDEX.ToString + "]" : TEST_KOH.X = TEST_vysledok.X2 : TEST_KOH.Y = TEST_vysledok.Y2
                    ZNACKA_BODU(0).BOD = TEST_POL : ZNACKA_BODU(0).KOMENTAR = TEST_POL.Popis : ZNACKA_BODU(0).RADIUS = 150 : ZNACKA_BODU(0).UHOL = 45
                    ZNACKA_BODU(1).BOD = TEST_KOH : ZNACKA_BODU(1).KOMENTAR = TEST_KOH.Popis : ZNACKA_BODU(1).RADIUS = 150 : ZNACKA_BODU(1).UHOL = 225
                End If

                ' This mirrors the case above: only end 2 lies on the right side, so the line is
                ' rewritten in place as result 0.
                If Pomocne_DLZKY_P.Length - 1 = 0 Then
                    ReDim Preserve ZNACKA_BODU(1)

                    Dim TEST_vysledok As USECKA : TEST_vysledok.Nazov = PREKLAD_STRIHANIE_PRVKOV_OSTRIHANA_USECKA
                    TEST_vysledok.ID = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).ID
                    TEST_vysledok.KOTVA = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).KOTVA
                    TEST_vysledok.Hrubka_Ciary = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Hrubka_Ciary
                    TEST_vysledok.FARBA = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).FARBA
                    TEST_vysledok.Typ_Ciary = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Typ_Ciary
                    TEST_vysledok.X1 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).X1
                    TEST_vysledok.Y1 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).Y1
                    TEST_vysledok.X2 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).X2
                    TEST_vysledok.Y2 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).Y2
                    UPRAV_PRIAMKU(TEST_vysledok, X.VYBRANA_STRIHANA_PRIAMKA_INDEX)
                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(-1)

                    Dim TEST_POL As B : TEST_POL.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE + " [" + X.VYBRANA_STRIHANA_PRIAMKA_INDEX.ToString + "]" : TEST_POL.X = TEST_vysledok.X1 : TEST_POL.Y = TEST_vysledok.Y1
                    Dim TEST_KOH As B : TEST_KOH.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE + " [" + X.VYBRANA_STRIHANA_PRIAMKA_INDEX.ToString + "]" : TEST_KOH.X = TEST_vysledok.X2 : TEST_KOH.Y = TEST_vysledok.Y2
                    ZNACKA_BODU(0).BOD = TEST_POL : ZNACKA_BODU(0).KOMENTAR = TEST_POL.Popis : ZNACKA_BODU(0).RADIUS = 150 : ZNACKA_BODU(0).UHOL = 45
                    ZNACKA_BODU(1).BOD = TEST_KOH : ZNACKA_BODU(1).KOMENTAR = TEST_KOH.Popis : ZNACKA_BODU(1).RADIUS = 150 : ZNACKA_BODU(1).UHOL = 225
                End If

                ' When cut points lie on both sides, the removed piece is in the middle. The
                ' selected line becomes result 0, and result 1 is appended as a new line, so one
                ' line turns into two.
                If Pomocne_DLZKY_L.Length - 1 > 0 And Pomocne_DLZKY_P.Length - 1 > 0 Then
                    ReDim Preserve ZNACKA_BODU(3) 'GENERUJ ZNACKY pre vyslednu usecku a vysek

                    Dim TEST_vysledok As USECKA
                    TEST_vysledok.Nazov = PREKLAD_STRIHANIE_PRVKOV_OSTRIHANA_USECKA
                    TEST_vysledok.ID = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).ID
                    TEST_vysledok.KOTVA = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).KOTVA
                    TEST_vysledok.Hrubka_Ciary = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Hrubka_Ciary
                    TEST_vysledok.FARBA = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).FARBA
                    TEST_vysledok.Typ_Ciary = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Typ_Ciary
                    TEST_vysledok.X1 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).X1
                    TEST_vysledok.Y1 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).Y1
                    TEST_vysledok.X2 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).X2
                    TEST_vysledok.Y2 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(0).Y2
                    ' The selected line is rewritten before result 1 is read below; the results
                    ' array is emptied only after both pieces have been built.
                    UPRAV_PRIAMKU(TEST_vysledok, X.VYBRANA_STRIHANA_PRIAMKA_INDEX)
                    Dim TEST_POL As B
                    TEST_POL.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE + " [" + X.VYBRANA_STRIHANA_PRIAMKA_INDEX.ToString + "]"
                    TEST_POL.X = TEST_vysledok.X1
                    TEST_POL.Y = TEST_vysledok.Y1
                    Dim TEST_KOH As B

                    TEST_KOH.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE + " [" + X.VYBRANA_STRIHANA_PRIAMKA_INDEX.ToString + "]"
                    TEST_KOH.X = TEST_vysledok.X2
                    TEST_KOH.Y = TEST_vysledok.Y2

                    ZNACKA_BODU(0).BOD = TEST_POL
                    ZNACKA_BODU(0).KOMENTAR = TEST_POL.Popis
                    ZNACKA_BODU(0).RADIUS = 150
                    ZNACKA_BODU(0).UHOL = 45

                    ZNACKA_BODU(1).BOD = TEST_KOH
                    ZNACKA_BODU(1).KOMENTAR = TEST_KOH.Popis
                    ZNACKA_BODU(1).RADIUS = 150
                    ZNACKA_BODU(1).UHOL = 135

                    'VYSEK
                    Dim TEST_VYSLEDOK_2 As USECKA
                    ' The appended piece copies the original style and anchor but gets a fresh ID
                    ' from GENEROVANE_NAHODNE_OSEMIESTNE_CISLO. Its name is replaced before it is
                    ' passed to PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK.
                    TEST_VYSLEDOK_2.Nazov = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Nazov
                    TEST_VYSLEDOK_2.ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
                    TEST_VYSLEDOK_2.KOTVA = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).KOTVA
                    TEST_VYSLEDOK_2.Hrubka_Ciary = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Hrubka_Ciary
                    TEST_VYSLEDOK_2.FARBA = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).FARBA
                    TEST_VYSLEDOK_2.Typ_Ciary = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Typ_Ciary
                    TEST_VYSLEDOK_2.X1 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).X1
                    TEST_VYSLEDOK_2.Y1 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).Y1
                    TEST_VYSLEDOK_2.X2 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).X2
                    TEST_VYSLEDOK_2.Y2 = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(1).Y2
                    Dim XSA(0) As USECKA
                    XSA(0) = TEST_VYSLEDOK_2
                    XSA(0).Nazov = PREKLAD_STRIHANIE_PRVKOV_NOVY_VYSLEDOK_STRIHANIA
                    PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(XSA)
                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA(-1)
                    Dim TEST_POL_2 As B
                    TEST_POL_2.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE + " [" + X.VYBRANA_STRIHANA_PRIAMKA_INDEX.ToString + "]"
                    TEST_POL_2.X = TEST_VYSLEDOK_2.X1
                    TEST_POL_2.Y = TEST_VYSLEDOK_2.Y1
                    Dim TEST_KOH_2 As B
                    TEST_KOH_2.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE + " [" + X.VYBRANA_STRIHANA_PRIAMKA_INDEX.ToString + "]"
                    TEST_KOH_2.X = TEST_VYSLEDOK_2.X2
                    TEST_KOH_2.Y = TEST_VYSLEDOK_2.Y2

                    ' Markers 0 and 1 sit on the ends of the rewritten line and markers 2 and 3 on
                    ' the ends of the appended line. Their angles of 45, 135, 135 and 225 set
                    ' where each label is drawn around its point.
                    ZNACKA_BODU(2).BOD = TEST_POL_2
                    ZNACKA_BODU(2).KOMENTAR = TEST_POL_2.Popis
                    ZNACKA_BODU(2).RADIUS = 150
                    ZNACKA_BODU(2).UHOL = 135

                    ZNACKA_BODU(3).BOD = TEST_KOH_2
                    ZNACKA_BODU(3).KOMENTAR = TEST_KOH_2.Popis
                    ZNACKA_BODU(3).RADIUS = 150
                    ZNACKA_BODU(3).UHOL = 225
                End If

                ' Each nearest cut point is rounded to two decimals, away from zero, and compared
                ' with the ends of the line now stored at the selected index. A message box
                ' appears only when all four coordinates match. Example: 3.004 rounds to 3.00 and
                ' matches an end at 3, while 3.006 rounds to 3.01 and does not.
                If Math.Round(Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL.X, 2, MidpointRounding.AwayFromZero) = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).X1 And Math.Round(Pomocne_B_STRIHANA_USECKA_PRIAMKY_POL.Y, 2, MidpointRounding.AwayFromZero) = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Y1 And Math.Round(Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH.X, 2, MidpointRounding.AwayFromZero) = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).X2 And Math.Round(Pomocne_B_STRIHANA_USECKA_PRIAMKY_KOH.Y, 2, MidpointRounding.AwayFromZero) = PRIAMKA(X.VYBRANA_STRIHANA_PRIAMKA_INDEX).Y2 Then
                    MsgBox("PRIPAD KED VYBERIEM KONCOVE BODY PRIAMKY ASI ZIADNE STRIHANIE")
                End If
            End If

        End If

#End Region

        'KRUZNICE

#Region "PRE KRUZNICE"
        If X.VYBRANA_STRIHANA_KRUZNICA_BOLEAN = True Then

            ' Z is indexed like KRUZNICA and includes the selected circle tested against itself.
            ' Only the real-crossing flags decide which points are used.
            Dim Z(KRUZNICA.Length - 1) As PRIESECNIK_KRUH_KRUH_STRIHANIE


            For i = 0 To KRUZNICA.Length - 1
                Z(i) = PRIESECNIK_KRUH_KRUH(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX), KRUZNICA(i))
            Next

            Dim Pomocne_KK_INDEXER As Integer = -1


            Dim Y(-1) As B

            For i = 0 To Z.Length - 1
                ' Each pair of circles can give zero, one or two real crossings. When both are
                ' real, the indexer moves ahead by two and KK1 and KK2 fill the two new slots.
                ' Example: with the indexer at 1, it becomes 3, KK1 goes to Y(2) and KK2 to Y(3).
                If Z(i).SKUTOCNE_SA_PRETINAJU_KK1 = True And Z(i).SKUTOCNE_SA_PRETINAJU_KK2 = True Then
                    Pomocne_KK_INDEXER = Pomocne_KK_INDEXER + 2
                    ReDim Preserve Y(Pomocne_KK_INDEXER)
                    Y(Pomocne_KK_INDEXER - 1) = Z(i).KK1
                    Y(Pomocne_KK_INDEXER) = Z(i).KK2
                Else
                    If Z(i).SKUTOCNE_SA_PRETINAJU_KK1 = True And Z(i).SKUTOCNE_SA_PRETINAJU_KK2 = False Then
                        Pomocne_KK_INDEXER = Pomocne_KK_INDEXER + 1
                        ReDim Preserve Y(Pomocne_KK_INDEXER)
                        Y(Pomocne_KK_INDEXER) = Z(i).KK1
                    Else
                        If Z(i).SKUTOCNE_SA_PRETINAJU_KK1 = False And Z(i).SKUTOCNE_SA_PRETINAJU_KK2 = True Then
                            Pomocne_KK_INDEXER = Pomocne_KK_INDEXER + 1
                            ReDim Preserve Y(Pomocne_KK_INDEXER)
                            Y(Pomocne_KK_INDEXER) = Z(i).KK2
                        Else

                        End If
                    End If
                End If
            Next

            STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_K_BODY = Y

            Dim U() As B
            ReDim U(-1)

            Dim Pomocne_UX As Integer = -1
            Dim Pomocne_KX(0) As KRUH
            Pomocne_KX(0) = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX)

            For i = 0 To PRIAMKA.Length - 1
                ' Crossings with each line follow the same rules as in the line part: a crossing
                ' counts only when it is valid and lies on the drawn part of the arc.
                If PRIESECNIK_MYS_KRUH_PRIAMKA(Pomocne_KX(0), PRIAMKA(i)).priesecniky_neexistuju_urcite = True Then
                Else

                    If PRIESECNIK_MYS_KRUH_PRIAMKA(Pomocne_KX(0), PRIAMKA(i)).p1_ok = True Then
                        If PRIESECNIK_MYS_KRUH_PRIAMKA(Pomocne_KX(0), PRIAMKA(i)).p1_je_na_obluku = True Then
                            Pomocne_UX = Pomocne_UX + 1
                            ReDim Preserve U(U.Length - 1 + 1)
                            U(Pomocne_UX) = PRIESECNIK_MYS_KRUH_PRIAMKA(Pomocne_KX(0), PRIAMKA(i)).priesecnik_p1
                            U(Pomocne_UX).Popis = "P1-1"
                        End If
                    End If


                    If PRIESECNIK_MYS_KRUH_PRIAMKA(Pomocne_KX(0), PRIAMKA(i)).p2_ok = True Then
                        If PRIESECNIK_MYS_KRUH_PRIAMKA(Pomocne_KX(0), PRIAMKA(i)).p2_je_na_obluku = True Then
                            Pomocne_UX = Pomocne_UX + 1
                            ReDim Preserve U(U.Length - 1 + 1)
                            U(Pomocne_UX) = PRIESECNIK_MYS_KRUH_PRIAMKA(Pomocne_KX(0), PRIAMKA(i)).priesecnik_p2
                            U(Pomocne_UX).Popis = "P2-1"
                        End If
                    End If
                End If
            Next
            STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_U_BODY = U


            Dim KONCOV_BOD_SLUZI_SAKO_BODY_OBLUKU As Boolean = False

            Dim KONCOVE_BODY(-1) As B

            ' A sweep of exactly 360 marks a full circle, which has no end points, so none are
            ' added and the flag passes this to the result calculation. Any other sweep, even
            ' 359.999, counts as an arc, and its start and end become candidate cut points
            ' labelled SB and KB.
            If KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).rozstupovy_uhol = 360 Then
                KONCOV_BOD_SLUZI_SAKO_BODY_OBLUKU = True
            Else
                ReDim Preserve KONCOVE_BODY(1)
                KONCOVE_BODY(0) = L_KRUZNICA_A_MYS_POS(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX), MYS.X, MYS.Y).START_POINT
                KONCOVE_BODY(0).Popis = "SB"
                KONCOVE_BODY(1) = L_KRUZNICA_A_MYS_POS(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX), MYS.X, MYS.Y).END_POINT
                KONCOVE_BODY(1).Popis = "KB"
                KONCOV_BOD_SLUZI_SAKO_BODY_OBLUKU = False
            End If
            STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_KONCOVE_BODY = KONCOVE_BODY

            Dim MYS_A_KRUZNICA_POINT_IN_A_CYRCLE As B
            ' The click position comes from SKUTOCNY_YX_Z_PANELU, not from MYS, and is mapped onto
            ' the circle through POINT_IN_A_CYRCLE. That point chooses which part of the arc is
            ' removed.
            MYS_A_KRUZNICA_POINT_IN_A_CYRCLE.X = L_KRUZNICA_A_MYS_POS(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).POINT_IN_A_CYRCLE.X
            MYS_A_KRUZNICA_POINT_IN_A_CYRCLE.Y = L_KRUZNICA_A_MYS_POS(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).POINT_IN_A_CYRCLE.Y
            MYS_A_KRUZNICA_POINT_IN_A_CYRCLE.Popis = "KLIK_BOD"

            ' A click that is not on the drawn arc only triggers a warning. The code then goes on
            ' with that same point.
            If BOD_NA_OBLUKU_ARC(MYS_A_KRUZNICA_POINT_IN_A_CYRCLE, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX)) = True Then
            Else
                MsgBox("VYBRANY BOD KLIK NIEJE NA OBLUKU")
            End If

            STRIHANIE_PRVKOV_GRAFIKA_POCIATOK_STRIHANIA_KLIK_K = MYS_A_KRUZNICA_POINT_IN_A_CYRCLE
            Dim Pomocne_VHODNE_V_KRUZNICE As Integer = -1

            ' POM starts empty because the indexer begins at -1. It receives the circle crossings,
            ' then the line crossings, then the arc ends, and the same indexer keeps counting
            ' across all three loops.
            Dim POM(Pomocne_VHODNE_V_KRUZNICE) As B

            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_K_BODY.Length - 1
                Pomocne_VHODNE_V_KRUZNICE = Pomocne_VHODNE_V_KRUZNICE + 1
                ReDim Preserve POM(Pomocne_VHODNE_V_KRUZNICE)
                POM(Pomocne_VHODNE_V_KRUZNICE) = STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_K_BODY(i)
            Next

            Dim TEXT_KMK As String = ""
            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_K_BODY.Length - 1
                ' Each line of this text holds a point's index and its direction angle seen from
                ' the circle centre.
                TEXT_KMK = TEXT_KMK + "STRIHANIE_KK=: [" + i.ToString + "] " + CStr(uhol_vektora_v_rovine360(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y, STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_K_BODY(i).X, STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_K_BODY(i).Y)) + System.Environment.NewLine
            Next


            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_U_BODY.Length - 1
                Pomocne_VHODNE_V_KRUZNICE = Pomocne_VHODNE_V_KRUZNICE + 1
                ReDim Preserve POM(Pomocne_VHODNE_V_KRUZNICE)
                POM(Pomocne_VHODNE_V_KRUZNICE) = STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_U_BODY(i)
            Next

            Dim TEXT_KMKX As String = ""
            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_U_BODY.Length - 1
                TEXT_KMKX = TEXT_KMKX + "STRIHANIE_KU=: [" + i.ToString + "] " + CStr(uhol_vektora_v_rovine360(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y, STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_U_BODY(i).X, STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_U_BODY(i).Y)) + System.Environment.NewLine
            Next

            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_KONCOVE_BODY.Length - 1
                Pomocne_VHODNE_V_KRUZNICE = Pomocne_VHODNE_V_KRUZNICE + 1
                ReDim Preserve POM(Pomocne_VHODNE_V_KRUZNICE)
                POM(Pomocne_VHODNE_V_KRUZNICE) = STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_KONCOVE_BODY(i)
            Next
            Dim TEXT_KMKXM As String = ""
            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_KONCOVE_BODY.Length - 1
                TEXT_KMKXM = TEXT_KMKXM + "STRIHANIE_S_E_P=: [" + i.ToString + "] " + CStr(uhol_vektora_v_rovine360(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y, STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_KONCOVE_BODY(i).X, STRIHANIE_PRVKOV_GRAFIKA_STRIHANIE_KRUZNICE_KONCOVE_BODY(i).Y)) + System.Environment.NewLine
            Next

            ' The shared field receives every candidate point before near-duplicates are merged.
            STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_KRUZNICA = POM

            Dim INPUT_STR_CYRK() As B
            Dim OUTPUT_STR_CYRK() As B
            Dim TEXT_T As String = ""

            For i = 0 To STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_KRUZNICA.Length - 1
                TEXT_T = TEXT_T + "STRIHANIE_ALL=: [" + i.ToString + "] " + CStr(uhol_vektora_v_rovine360(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y, STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_KRUZNICA(i).X, STRIHANIE_PRVKOV_GRAFIKA_VSETKY_B_STRIHANIE_KRUZNICA(i).Y)) + System.Environment.NewLine
            Next

            ' Points within 0.001 of each other merge into one, for example an arc end that is
            ' also a crossing, so one position does not count as two cut points.
            INPUT_STR_CYRK = ODSTRAN_DUPLICITNE_BODY_K(POM, 0.001)


            Dim TEXTe As String = System.Environment.NewLine
            For i = 0 To INPUT_STR_CYRK.Length - 1
                TEXTe = TEXTe + "[" + i.ToString + "] " + CStr(uhol_vektora_v_rovine360(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y, INPUT_STR_CYRK(i).X, INPUT_STR_CYRK(i).Y)) + System.Environment.NewLine
            Next

            ' The call receives the circle, the merged points, the click point on the circle and
            ' the full-circle flag. The cases below read the shared
            ' STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA, not OUTPUT_STR_CYRK, so that array's
            ' content at this point decides whether the arc is deleted, trimmed or split.
            OUTPUT_STR_CYRK = VRAT_VYSLEDNE_BODY_OSTRIHANEJ_KRUZNICE(KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX), INPUT_STR_CYRK, MYS_A_KRUZNICA_POINT_IN_A_CYRCLE, KONCOV_BOD_SLUZI_SAKO_BODY_OBLUKU)

            If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA.Length - 1 = -1 Then

                ReDim Preserve ZNACKA_BODU(1)
                ' No arc remains, so the circle is deleted. The marker positions are computed
                ' before VYMAZ_KRUZNICE and therefore still read the original circle. The start is
                ' drawn at 360 - START_UHOL and the end at that value plus the sweep, so
                ' START_UHOL 30 with a sweep of 90 gives 330 and 420.
                Dim START As B : START.Popis = PREKLAD_STRIHANIE_PRVKOV_ZMAZANY_OBLUK : START.X = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X + COS_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer) : START.Y = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y + SIN_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer)
                Dim KONIEC As B : KONIEC.Popis = PREKLAD_STRIHANIE_PRVKOV_ZMAZANY_OBLUK : KONIEC.X = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X + COS_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL + KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).rozstupovy_uhol, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer) : KONIEC.Y = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y + SIN_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL + KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).rozstupovy_uhol, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer)

                ZNACKA_BODU(0).BOD = START : ZNACKA_BODU(0).KOMENTAR = START.Popis : ZNACKA_BODU(0).RADIUS = 150 : ZNACKA_BODU(0).UHOL = 45
                ZNACKA_BODU(1).BOD = KONIEC : ZNACKA_BODU(1).KOMENTAR = KONIEC.Popis : ZNACKA_BODU(1).RADIUS = 150 : ZNACKA_BODU(1).UHOL = 225

                Dim M(0) As Integer : M(0) = X.VYBRANA_STRIHANA_KRUZNICA_INDEX

                ' As with lines, removing an entry shifts the circles that follow, so the mouse
                ' selection of circles is cleared.
                KRUZNICA = VYMAZ_KRUZNICE(KRUZNICA, M)
                TREENODE_VYBRANY_RVOK_JUMPER = False


                ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA(-1)
            Else
                If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA.Length - 1 = 0 Then


                    ' A negative start or sweep only triggers a warning; the values are still
                    ' applied in the next call.
                    If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL < 0 Or STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol < 0 Then
                        MsgBox("ZLA VYSTUPNA HODNOTA PRIPAD 0")
                    End If

                    ' One arc remains, and the selected circle is rewritten in place with the new
                    ' start angle and sweep. The cut section and the results are emptied only
                    ' after they have been read.
                    Call UPRAV_KRUZNICU(X.VYBRANA_STRIHANA_KRUZNICA_INDEX, STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL, STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol)
                    KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).nazov = PREKLAD_STRIHANIE_PRVKOV_OSTRIHANY_OBLUK
                    ReDim Preserve STRIHANIE_VYSEC_KRUH(-1)
                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(-1)

                    ReDim Preserve ZNACKA_BODU(1)
                    ' These markers are computed after UPRAV_KRUZNICU, so they mark the ends of
                    ' the trimmed arc, not the original ones.
                    Dim START_5 As B : START_5.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_OBLUKU + " [" + X.VYBRANA_STRIHANA_KRUZNICA_INDEX.ToString + "]" : START_5.X = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X + COS_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer) : START_5.Y = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y + SIN_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer)
                    Dim KONIEC_5 As B : KONIEC_5.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_OBLUKU + " [" + X.VYBRANA_STRIHANA_KRUZNICA_INDEX.ToString + "]" : KONIEC_5.X = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X + COS_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL + KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).rozstupovy_uhol, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer) : KONIEC_5.Y = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y + SIN_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL + KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).rozstupovy_uhol, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer)
                    ZNACKA_BODU(0).BOD = START_5 : ZNACKA_BODU(0).KOMENTAR = START_5.Popis : ZNACKA_BODU(0).RADIUS = 150 : ZNACKA_BODU(0).UHOL = 45
                    ZNACKA_BODU(1).BOD = KONIEC_5 : ZNACKA_BODU(1).KOMENTAR = KONIEC_5.Popis : ZNACKA_BODU(1).RADIUS = 150 : ZNACKA_BODU(1).UHOL = 135
                End If

                If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA.Length - 1 = 1 Then
                    'MAM DVA VYSLEDKY oblok a vysek

                    Call UPRAV_KRUZNICU(X.VYBRANA_STRIHANA_KRUZNICA_INDEX, STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL, STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol) 'ORIENTACIA
                    KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).nazov = PREKLAD_STRIHANIE_PRVKOV_OSTRIHANY_OBLUK 'ORIENTACIA
                    If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL < 0 Or STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol < 0 Then
                        MsgBox("ZLA VYSTUPNA HODNOTA PRIPAD 1")
                    End If

                    Dim VYSTUP As KRUH
                    VYSTUP.nazov = PREKLAD_STRIHANIE_PRVKOV_NOVY_VYSLEDOK_STRIHANIA
                    ' The new arc copies the centre, radius, style and anchor from the entry at
                    ' the selected index, read after that entry was updated. It gets a fresh ID,
                    ' and its start and sweep come from result 1.
                    VYSTUP.Polomer = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer
                    VYSTUP.farba_ciary = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).farba_ciary
                    VYSTUP.typ_ciary = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).typ_ciary
                    VYSTUP.hrubka_ciary = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).hrubka_ciary
                    VYSTUP.ID = GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
                    VYSTUP.KOTVA = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).KOTVA
                    VYSTUP.X = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X
                    VYSTUP.Y = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y
                    VYSTUP.START_UHOL = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL
                    VYSTUP.rozstupovy_uhol = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol
                    Dim XSA(0) As KRUH
                    XSA(0) = VYSTUP

                    PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(XSA)

                    If VYSTUP.START_UHOL < 0 Or VYSTUP.rozstupovy_uhol < 0 Then
                        MsgBox("ZLA VYSTUPNA HODNOTA PRIPAD 2")
                    End If

                    ' Both shared arrays are emptied only after the rewrite and the append have
                    ' read them.
                    ReDim Preserve STRIHANIE_VYSEC_KRUH(-1)
                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(-1)

                    ReDim Preserve ZNACKA_BODU(3)
                    Dim START_5 As B : START_5.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_OBLUKU + " [" + X.VYBRANA_STRIHANA_KRUZNICA_INDEX.ToString + "]" : START_5.X = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X + COS_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer) : START_5.Y = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y + SIN_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer)
                    Dim KONIEC_5 As B : KONIEC_5.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_OBLUKU + " [" + X.VYBRANA_STRIHANA_KRUZNICA_INDEX.ToString + "]" : KONIEC_5.X = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).X + COS_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL + KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).rozstupovy_uhol, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer) : KONIEC_5.Y = KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Y + SIN_ALFA_ZMENENY(360 - KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).START_UHOL + KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).rozstupovy_uhol, KRUZNICA(X.VYBRANA_STRIHANA_KRUZNICA_INDEX).Polomer)
                    ' In the split case the label angles are random values from 0 to 360, not the
                    ' fixed angles used elsewhere.
                    ZNACKA_BODU(0).BOD = START_5 : ZNACKA_BODU(0).KOMENTAR = START_5.Popis : ZNACKA_BODU(0).RADIUS = 150 : ZNACKA_BODU(0).UHOL = GENERUJ_NAHODNE_CISLO_0_DO_360()
                    ZNACKA_BODU(1).BOD = KONIEC_5 : ZNACKA_BODU(1).KOMENTAR = KONIEC_5.Popis : ZNACKA_BODU(1).RADIUS = 150 : ZNACKA_BODU(1).UHOL = GENERUJ_NAHODNE_CISLO_0_DO_360()
                    'GENERUJ ZNACKY pre OBLOK A VYSEK
                    Dim POS_X As B : POS_X.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_OBLUKU + " [" + (KRUZNICA.Length - 1).ToString + "]"
                    ' Markers 2 and 3 use the last entry of KRUZNICA, read after the append above,
                    ' and their labels show that entry's index.
                    POS_X.X = KRUZNICA(KRUZNICA.Length - 1).X + COS_ALFA_ZMENENY(360 - KRUZNICA(KRUZNICA.Length - 1).START_UHOL, KRUZNICA(KRUZNICA.Length - 1).Polomer)
                    POS_X.Y = KRUZNICA(KRUZNICA.Length - 1).Y + SIN_ALFA_ZMENENY(360 - KRUZNICA(KRUZNICA.Length - 1).START_UHOL, KRUZNICA(KRUZNICA.Length - 1).Polomer)


                    Dim POS_Y As B : POS_Y.Popis = PREKLAD_STRIHANIE_PRVKOV_BOD_NA_OBLUKU + " [" + (KRUZNICA.Length - 1).ToString + "]"
                    POS_Y.X = KRUZNICA(KRUZNICA.Length - 1).X + COS_ALFA_ZMENENY(360 - KRUZNICA(KRUZNICA.Length - 1).START_UHOL + KRUZNICA(KRUZNICA.Length - 1).rozstupovy_uhol, KRUZNICA(KRUZNICA.Length - 1).Polomer)
                    POS_Y.Y = KRUZNICA(KRUZNICA.Length - 1).Y + SIN_ALFA_ZMENENY(360 - KRUZNICA(KRUZNICA.Length - 1).START_UHOL + KRUZNICA(KRUZNICA.Length - 1).rozstupovy_uhol, KRUZNICA(KRUZNICA.Length - 1).Polomer)

                    ZNACKA_BODU(2).BOD = POS_X : ZNACKA_BODU(2).KOMENTAR = POS_X.Popis : ZNACKA_BODU(2).RADIUS = 150 : ZNACKA_BODU(2).UHOL = GENERUJ_NAHODNE_CISLO_0_DO_360()
                    ZNACKA_BODU(3).BOD = POS_Y : ZNACKA_BODU(3).KOMENTAR = POS_Y.Popis : ZNACKA_BODU(3).RADIUS = 150 : ZNACKA_BODU(3).UHOL = GENERUJ_NAHODNE_CISLO_0_DO_360()
                End If
            End If

        End If

#End Region
        ' This reset runs after whichever parts ran, including when neither flag was set.
        Call VYNULUJ_STRIHANIE_PRVKOV()


    End Sub

    ' True when two directions in degrees differ by at most 0.01, taking 0 and 360 as the same.
    Private Function STRIHANIE_ROVNAKY_SMER(ByVal a As Double, ByVal b As Double) As Boolean
        ' The difference is reduced to the range 0 to 360, and then the shorter way round is
        ' taken. Example: 359.995 and 0.003 differ by 359.992, so the shorter way is 0.008, which
        ' is within 0.01 and gives True; 10 and 10.02 differ by 0.02 and give False.
        Dim d As Double = Math.Abs(a - b) Mod 360
        Return Math.Min(d, 360 - d) <= 0.01
    End Function


End Class
