' Hit-tests the current mouse position in SKUTOCNY_YX_Z_PANELU against every drawing entity kept
' on the form and records which ones it catches. Points, zero points, lines and circles are each
' scanned in turn, and the index of every caught entity goes into a form-level *_DETEKCIA array
' together with flags for which part was caught. Those arrays then choose which entities are
' passed to PRIES_MYS, PRIES_MYS_K and PRIES_MYS_KRUH_PRIAMKA to compute intersections near the
' cursor. Dimensions are scanned only when KOTOVANIE is set, and the NX line layer only when
' KRESLENIE_USECKY_NX is set. Every result is written to shared form fields, so callers read those
' fields after this Sub returns.
Option Explicit On

Imports Microsoft.Win32

Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Detekcia bodu+useciek+kruznic"

    ''' <summary>
    ''' Rebuilds every detection result from scratch on each call, so a result describes only the
    ''' current cursor position. Each result array is built locally from an empty array declared
    ''' with upper bound -1, then assigned to its form field, so an entity type with nothing caught
    ''' leaves a zero-length array, not Nothing.
    ''' </summary>
    Public Sub DETEKUJ_BODY()
        ' While ROTACIA_ROTOVANIE is set the Sub returns before touching anything, so all
        ' detection and intersection fields keep their values from the last call made outside
        ' rotation.
        If ROTACIA_ROTOVANIE Then Exit Sub

        '---------------------------------------------------------vyhladanie zachytenych bodov

        Dim DETEKOVANE_BODY(-1) As ZACHYTENY_BOD

        Dim zachytene(BOD.Length - 1) As Boolean

        For i = 0 To BOD.Length - 1
            zachytene(i) = L_BOD_A_MYS_POS(BOD(i).X, BOD(i).Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER

            If L_BOD_A_MYS_POS(BOD(i).X, BOD(i).Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER Then
                ' The array grows by one element for each hit, so caught indices come out in
                ' ascending order of i. For example, if points 2 and 5 are caught, DETEKOVANE_BODY
                ' ends as two elements holding 2 and 5.
                ReDim Preserve DETEKOVANE_BODY(DETEKOVANE_BODY.Length)
                DETEKOVANE_BODY(DETEKOVANE_BODY.Length - 1).ZACHYTENY_BOD_INDEX = i
            End If
        Next

        ReDim Preserve DETEKOVANE_BODY_DETEKCIA(DETEKOVANE_BODY.Length - 1)
        ' Assigning the array replaces the field's contents, so the form field now holds exactly
        ' the points caught in this pass.
        DETEKOVANE_BODY_DETEKCIA = DETEKOVANE_BODY
        '---------------------------------------------------------vyhladanie zachytenych bodov


        '---------------------------------------------------------vyhladanie zachytenych nulovych bodov

        Dim DETEKOVANE_NULOVE_BODY(-1) As ZACHYTENY_NULOVY_BOD

        Dim zachytene_nulovy(NULOVY_BOD.Length - 1) As Boolean

        For i = 0 To NULOVY_BOD.Length - 1
            zachytene_nulovy(i) = L_BOD_A_MYS_POS(NULOVY_BOD(i).POCIATOK.X, NULOVY_BOD(i).POCIATOK.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER

            ' Only the POCIATOK coordinate of each zero point is tested against the mouse.
            If L_BOD_A_MYS_POS(NULOVY_BOD(i).POCIATOK.X, NULOVY_BOD(i).POCIATOK.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER Then
                ReDim Preserve DETEKOVANE_NULOVE_BODY(DETEKOVANE_NULOVE_BODY.Length)
                DETEKOVANE_NULOVE_BODY(DETEKOVANE_NULOVE_BODY.Length - 1).ZACHYTENY_NULOVY_BOD_INDEX = i
            End If
        Next

        ReDim Preserve DETEKOVANE_NULOVE_BODY_DETEKCIA(DETEKOVANE_NULOVE_BODY.Length - 1)
        ' Same pattern as for points: the field holds only this pass's zero-point hits, or is
        ' empty.
        DETEKOVANE_NULOVE_BODY_DETEKCIA = DETEKOVANE_NULOVE_BODY
        '---------------------------------------------------------vyhladanie zachytenych nulovych bodov


        '---------------------------------------------------------vyhladanie zachytenych useciek

        Dim DETEKOVANE_USECKY(-1) As ZACHYTENA_USECKA

        Dim zachytene_usecka(PRIAMKA.Length - 1) As Boolean

        For i = 0 To PRIAMKA.Length - 1
            ' Only the ZACHYTENE flag (the mouse is on the line body) is kept here, not the
            ' endpoint or midpoint flags. This array is what cnt_usecka counts later, so a line
            ' caught only at an end or at its midpoint does not count toward the intersection
            ' threshold.
            zachytene_usecka(i) = L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE

            ' A line is recorded if any of four flags holds: start point, end point, midpoint or
            ' line body. Each flag comes from its own call to L_USECKA_A_MYS_POS with the same
            ' arguments. VB's Or does not short-circuit, so all four calls always run.
            If L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_LX1Y1 _
            Or L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_LX2Y2 _
            Or L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_L_CP _
            Or L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE Then

                ' The new element comes in with default values, which matters for
                ' ZACHYTENA_USECKA_BOD_NA_USECKE set further down.
                ReDim Preserve DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length)
                DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_INDEX = i

                If L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_LX1Y1 Then
                    DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_BOD_ZACIATOCNY = True
                Else
                    DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_BOD_ZACIATOCNY = False
                End If

                If L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_LX2Y2 Then
                    DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_BOD_KONCOVY = True
                Else
                    DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_BOD_KONCOVY = False
                End If

                If L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_L_CP Then
                    DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_BOD_STREDOVY = True
                Else
                    DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_BOD_STREDOVY = False
                End If

                If L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE Then
                    DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_BOD_NA_PRIAMKE = True
                    ' BOD_NA_PRIAMKE_ZACHYTENY is copied only when the body is caught. Otherwise
                    ' ZACHYTENA_USECKA_BOD_NA_USECKE keeps the structure default of the freshly
                    ' added element.
                    DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_BOD_NA_USECKE = L_USECKA_A_MYS_POS(PRIAMKA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).BOD_NA_PRIAMKE_ZACHYTENY
                Else
                    DETEKOVANE_USECKY(DETEKOVANE_USECKY.Length - 1).ZACHYTENA_USECKA_BOD_NA_PRIAMKE = False
                End If

            End If
        Next

        ReDim Preserve DETEKOVANE_USECKY_DETEKCIA(DETEKOVANE_USECKY.Length - 1)
        DETEKOVANE_USECKY_DETEKCIA = DETEKOVANE_USECKY
        '---------------------------------------------------------vyhladanie zachytenych useciek


        '---------------------------------------------------------chranenie usciek 

        For i = 0 To DETEKOVANE_USECKY_DETEKCIA.Length - 1
            ' Any recorded index above PRIAMKA's upper bound raises a message box with the text
            ' "chyba", but processing goes on regardless.
            If Not DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX <= PRIAMKA.Length - 1 Then
                MsgBox("chyba")
            End If

        Next

        '---------------------------------------------------------chranenie usciek 


        '---------------------------------------------------------vyhladanie zachytenych kruzniic

        Dim DETEKOVANE_KRUZNICE(-1) As ZACHYTENY_OBLUK

        Dim zachytene_oblok(KRUZNICA.Length - 1) As Boolean

        For i = 0 To KRUZNICA.Length - 1
            ' A circle counts toward cnt_kruznica only when POINT_IN_A_CYRCLE_ZACHYTENY and
            ' POINT_IS_IN_A_CYCRLE are both true. Start, end, centre and centre-angle hits alone
            ' never raise the count.
            zachytene_oblok(i) = L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).POINT_IN_A_CYRCLE_ZACHYTENY _
            And L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).POINT_IS_IN_A_CYCRLE

            ' And binds tighter than Or in VB, so the test reads (POINT_IN_A_CYRCLE_ZACHYTENY And
            ' POINT_IS_IN_A_CYCRLE) Or START Or END Or CENTER_POINT Or CENTER_ANGLE. A circle is
            ' recorded if its radius part meets both checks or any one of the four named points is
            ' caught.
            If L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).POINT_IN_A_CYRCLE_ZACHYTENY _
                And L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).POINT_IS_IN_A_CYCRLE _
                Or L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).START_POINT_ZCHYTENY _
                Or L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).END_POINT_ZCHYTENY _
                Or L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).CENTER_POINT_ZACHYTENY _
                Or L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).CENTER_ANGLE_ZACHYTENY Then

                ReDim Preserve DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length)
                DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_INDEX = i


                If L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).POINT_IN_A_CYRCLE_ZACHYTENY Then
                    ' This flag copies POINT_IN_A_CYRCLE_ZACHYTENY on its own, without
                    ' POINT_IS_IN_A_CYCRLE. It can therefore be True for a circle recorded through
                    ' one of its other points even though the combined radius test failed.
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_ZACHYTENY_POLOMER = True
                Else
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_ZACHYTENY_POLOMER = False
                End If

                If L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).START_POINT_ZCHYTENY Then
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_START_BOD = True
                Else
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_START_BOD = False
                End If

                If L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).END_POINT_ZCHYTENY Then
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_KONCOVY_BOD = True
                Else
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_KONCOVY_BOD = False
                End If


                If L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).CENTER_POINT_ZACHYTENY Then
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_STRED_KRUZNICE = True
                Else
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_STRED_KRUZNICE = False
                End If

                If L_KRUZNICA_A_MYS_POS(KRUZNICA(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).CENTER_ANGLE_ZACHYTENY Then
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_STRED_OBLUKU = True
                Else
                    DETEKOVANE_KRUZNICE(DETEKOVANE_KRUZNICE.Length - 1).ZACHYTENY_OBLUK_STRED_OBLUKU = False
                End If
            End If
        Next

        '---------------------------------------------------------vyhladanie zachytenych kruzniic


        ReDim Preserve DETEKOVANE_KRUZNICE_DETEKCIA(DETEKOVANE_KRUZNICE.Length - 1)
        ' The circle detection field is replaced here, before the intersection step reads it
        ' below.
        DETEKOVANE_KRUZNICE_DETEKCIA = DETEKOVANE_KRUZNICE


        '---------------------------------------------------------vypocet priesecniku
        ' prienik viac useciek na usecku
        Dim cnt_usecka As Integer = 0
        ' Counts lines caught on their body, using the per-line flags filled during the line scan
        ' rather than the detected list.
        For i = 0 To zachytene_usecka.Length - 1
            If zachytene_usecka(i) Then
                cnt_usecka = cnt_usecka + 1
            End If
        Next
        ' prienik viac useciek na usecku

        ' prienik viac kruznic na kruznicu

        Dim cnt_kruznica As Integer = 0
        ' Counts circles that passed the combined radius test, using the per-circle flags from the
        ' circle scan.
        For i = 0 To zachytene_oblok.Length - 1
            If zachytene_oblok(i) Then
                cnt_kruznica = cnt_kruznica + 1
            End If
        Next
        ' prienik viac kruznic na kruznicu

        ' prienik viac useciek na usecku
        If cnt_usecka > 1 Then
            ' The threshold uses cnt_usecka, but the array is built from every detected line,
            ' including lines caught only at an endpoint or midpoint. For example, two body hits
            ' plus one midpoint-only hit give cnt_usecka = 2, and PRIES_MYS receives three lines.
            Dim USECKY(DETEKOVANE_USECKY_DETEKCIA.Length - 1) As USECKA
            For i = 0 To DETEKOVANE_USECKY_DETEKCIA.Length - 1
                USECKY(i) = PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX)
                ' Each copy is tagged with its plain PRIAMKA index as its name, for example 3.
                ' Only the copy is changed; the element in PRIAMKA keeps its own name.
                USECKY(i).Nazov = DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX
            Next
            PRIESECNIKI_DETEKOVANE = PRIES_MYS(USECKY)
        Else
            ' Fewer than two body-caught lines empties the line–line result to zero elements, so
            ' no earlier intersections linger.
            ReDim Preserve PRIESECNIKI_DETEKOVANE(-1)
        End If
        ' prienik viac useciek na usecku

        ' prienik viac kruznic na kruznicu
        If cnt_kruznica > 1 Then
            ' Same construction as for lines: every detected circle is copied, named with its
            ' KRUZNICA index, and passed to PRIES_MYS_K once at least two circles pass the radius
            ' test.
            Dim KRUZNICA_ZACH(DETEKOVANE_KRUZNICE_DETEKCIA.Length - 1) As KRUH
            For i = 0 To DETEKOVANE_KRUZNICE_DETEKCIA.Length - 1
                KRUZNICA_ZACH(i) = KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX)
                KRUZNICA_ZACH(i).nazov = DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX
            Next
            PRIESECNIKI_DETEKOVANE_KRUZNICE = PRIES_MYS_K(KRUZNICA_ZACH)
        Else
            ' With fewer than two qualifying circles, the circle–circle result is emptied.
            ReDim Preserve PRIESECNIKI_DETEKOVANE_KRUZNICE(-1)
        End If
        ' prienik viac kruznic na kruznicu

        ' prienik kruznic na usecak
        If cnt_kruznica >= 1 And cnt_usecka >= 1 Then
            Dim KRUZNICA_ZACH(DETEKOVANE_KRUZNICE_DETEKCIA.Length - 1) As KRUH
            Dim PRIAMKA_ZACH(DETEKOVANE_USECKY_DETEKCIA.Length - 1) As USECKA
            For i = 0 To DETEKOVANE_KRUZNICE_DETEKCIA.Length - 1
                KRUZNICA_ZACH(i) = KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX)
                ' The names here carry brackets, so index 3 becomes "[3]". This differs from the
                ' bare index used for the pairwise arrays above.
                KRUZNICA_ZACH(i).nazov = "[" & DETEKOVANE_KRUZNICE_DETEKCIA(i).ZACHYTENY_OBLUK_INDEX & "]"
            Next
            For i = 0 To DETEKOVANE_USECKY_DETEKCIA.Length - 1
                PRIAMKA_ZACH(i) = PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX)
                PRIAMKA_ZACH(i).Nazov = "[" & DETEKOVANE_USECKY_DETEKCIA(i).ZACHYTENA_USECKA_INDEX & "]"
            Next
            PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY = PRIES_MYS_KRUH_PRIAMKA(KRUZNICA_ZACH, PRIAMKA_ZACH)
        Else
            ' Without at least one qualifying circle and one qualifying line, the circle–line
            ' result is emptied.
            ReDim Preserve PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY(-1)
        End If
        ' prienik kruznic na usecak
        '---------------------------------------------------------vypocet priesecniku

        '---------------------------------------------------------zachytenie kot
        ' zachytenie kot

        If KOTOVANIE Then
            ' The dimension hits reuse the ZACHYTENY_BOD structure, with ZACHYTENY_BOD_INDEX
            ' holding the KOTA index rather than a BOD index.
            Dim zachytene_kota_bod(-1) As ZACHYTENY_BOD

            For i = 0 To KOTA.Length - 1

                ' Every dimension kind whose *_JE flag is set is tested separately through its own
                ' UMIESTNENIE_P. A dimension with several kinds set and several placements caught
                ' is therefore added once per caught placement, so the same index can appear more
                ' than once.
                If KOTA(i).POLOMEROVA_KOTA_JE Then
                    If L_BOD_A_MYS_POS(KOTA(i).POLOMEROVA_KOTA.UMIESTNENIE_P.X, KOTA(i).POLOMEROVA_KOTA.UMIESTNENIE_P.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER Then
                        ReDim Preserve zachytene_kota_bod(zachytene_kota_bod.Length)
                        zachytene_kota_bod(zachytene_kota_bod.Length - 1).ZACHYTENY_BOD_INDEX = i
                    End If
                End If

                If KOTA(i).DVE_SUSTREDNE_K_KOTA_JE Then
                    If L_BOD_A_MYS_POS(KOTA(i).DVE_SUSTREDNE_K_KOTA.UMIESTNENIE_P.X, KOTA(i).DVE_SUSTREDNE_K_KOTA.UMIESTNENIE_P.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER Then
                        ReDim Preserve zachytene_kota_bod(zachytene_kota_bod.Length)
                        zachytene_kota_bod(zachytene_kota_bod.Length - 1).ZACHYTENY_BOD_INDEX = i
                    End If
                End If

                If KOTA(i).PRIEMEROVA_KOTA_JE Then
                    If L_BOD_A_MYS_POS(KOTA(i).PRIEMEROVA_KOTA.UMIESTNENIE_P.X, KOTA(i).PRIEMEROVA_KOTA.UMIESTNENIE_P.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER Then
                        ReDim Preserve zachytene_kota_bod(zachytene_kota_bod.Length)
                        zachytene_kota_bod(zachytene_kota_bod.Length - 1).ZACHYTENY_BOD_INDEX = i
                    End If
                End If

                If KOTA(i).OBLUKOVA_UHLOVA_KOTA_JE Then
                    If L_BOD_A_MYS_POS(KOTA(i).OBLUKOVA_UHLOVA_KOTA.UMIESTNENIE_P.X, KOTA(i).OBLUKOVA_UHLOVA_KOTA.UMIESTNENIE_P.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER Then
                        ReDim Preserve zachytene_kota_bod(zachytene_kota_bod.Length)
                        zachytene_kota_bod(zachytene_kota_bod.Length - 1).ZACHYTENY_BOD_INDEX = i
                    End If
                End If


                If KOTA(i).UHLOVA_DVE_PRIAMKY_KOTA_JE Then
                    If L_BOD_A_MYS_POS(KOTA(i).UHLOVA_DVE_PRIAMKY_KOTA.UMIESTNENIE_P.X, KOTA(i).UHLOVA_DVE_PRIAMKY_KOTA.UMIESTNENIE_P.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER Then
                        ReDim Preserve zachytene_kota_bod(zachytene_kota_bod.Length)
                        zachytene_kota_bod(zachytene_kota_bod.Length - 1).ZACHYTENY_BOD_INDEX = i
                    End If
                End If

                If KOTA(i).PRIAMKA_KOTA_JE Then
                    If L_BOD_A_MYS_POS(KOTA(i).PRIAMKA_KOTA.UMIESTNENIE_P.X, KOTA(i).PRIAMKA_KOTA.UMIESTNENIE_P.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER Then
                        ReDim Preserve zachytene_kota_bod(zachytene_kota_bod.Length)
                        zachytene_kota_bod(zachytene_kota_bod.Length - 1).ZACHYTENY_BOD_INDEX = i
                    End If
                End If

                If KOTA(i).DVA_BODY_KOTA_JE Then
                    If L_BOD_A_MYS_POS(KOTA(i).DVA_BODY_KOTA.UMIESTNENIE_P.X, KOTA(i).DVA_BODY_KOTA.UMIESTNENIE_P.Y, SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).JUMPER Then
                        ReDim Preserve zachytene_kota_bod(zachytene_kota_bod.Length)
                        zachytene_kota_bod(zachytene_kota_bod.Length - 1).ZACHYTENY_BOD_INDEX = i
                    End If
                End If

            Next

            ' This field is rewritten only while KOTOVANIE is on. When KOTOVANIE is off, the field
            ' keeps whatever it held from the last pass made with it on.
            DETEKOVANE_BODY_KOT_DETEKCIA = zachytene_kota_bod

        End If

        ' zachytenie kot
        '---------------------------------------------------------zachytenie kot


        '---------------------------------------------------- kreslenie NX_useck
        ' vrstva nX useciek

        If KRESLENIE_USECKY_NX Then

            Dim DETEKOVANE_USECKY_DETEKCIA_NX(-1) As ZACHYTENA_USECKA


            ' The loop stops at Length - 3, so the last two elements of KRESLENIE_USECKY_NX_POLE
            ' are never tested. With Length 5, only i = 0 to 2 is checked. With fewer than three
            ' elements, the loop does not run and the result stays empty.
            For i = 0 To KRESLENIE_USECKY_NX_POLE.Length - 3

                ' The same four-flag test as for PRIAMKA, applied to the NX layer, with every call
                ' evaluated because Or does not short-circuit.
                If L_USECKA_A_MYS_POS(KRESLENIE_USECKY_NX_POLE(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_LX1Y1 _
       Or L_USECKA_A_MYS_POS(KRESLENIE_USECKY_NX_POLE(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_LX2Y2 _
       Or L_USECKA_A_MYS_POS(KRESLENIE_USECKY_NX_POLE(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_L_CP _
       Or L_USECKA_A_MYS_POS(KRESLENIE_USECKY_NX_POLE(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE Then


                    ReDim Preserve DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length)
                    ' The stored index points into KRESLENIE_USECKY_NX_POLE, not into PRIAMKA, so
                    ' the NX results must be resolved against that array.
                    DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_INDEX = i

                    If L_USECKA_A_MYS_POS(KRESLENIE_USECKY_NX_POLE(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_LX1Y1 Then
                        DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_BOD_ZACIATOCNY = True
                    Else
                        DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_BOD_ZACIATOCNY = False
                    End If

                    If L_USECKA_A_MYS_POS(KRESLENIE_USECKY_NX_POLE(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_LX2Y2 Then
                        DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_BOD_KONCOVY = True
                    Else
                        DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_BOD_KONCOVY = False
                    End If

                    If L_USECKA_A_MYS_POS(KRESLENIE_USECKY_NX_POLE(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE_L_CP Then
                        DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_BOD_STREDOVY = True
                    Else
                        DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_BOD_STREDOVY = False
                    End If


                    If L_USECKA_A_MYS_POS(KRESLENIE_USECKY_NX_POLE(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).ZACHYTENE Then
                        DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_BOD_NA_PRIAMKE = True
                        ' As with PRIAMKA, the point on the line is copied only on a body hit.
                        ' Otherwise the field keeps the default of the new element.
                        DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_BOD_NA_USECKE = L_USECKA_A_MYS_POS(KRESLENIE_USECKY_NX_POLE(i), SKUTOCNY_YX_Z_PANELU.X, SKUTOCNY_YX_Z_PANELU.Y).BOD_NA_PRIAMKE_ZACHYTENY
                    Else
                        DETEKOVANE_USECKY_DETEKCIA_NX(DETEKOVANE_USECKY_DETEKCIA_NX.Length - 1).ZACHYTENA_USECKA_BOD_NA_PRIAMKE = False
                    End If

                End If

            Next

            ' Updated only while KRESLENIE_USECKY_NX is set. Otherwise the previous NX result
            ' remains in place.
            DETEKOVANE_USECKY_DETEKCIA_KRESLENIE_NX = DETEKOVANE_USECKY_DETEKCIA_NX

        End If
        ' vrstva nX useciek
        ' kreslenie NX_useck


    End Sub

#End Region


End Class
