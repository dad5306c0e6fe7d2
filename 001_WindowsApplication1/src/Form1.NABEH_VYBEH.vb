' Builds the geometry of a tool's entry or exit move onto a contour from a normal segment, and
' holds the state of an interactive mode that shows it. NABEH_VYBEH turns the normal into a small
' figure of helper segments, fits an arc of the requested radius between two of them, adds a lead
' segment, a perpendicular approach and a tool circle, and picks G02/G03 for the arc and a
' G40/G41/G42 cutter-compensation code. The menu handler starts the mode in phase 0 with no
' normal. OBNOV_NABEH_VYBEH copies a new result into the NABEHOVE_PARAMETRE_Z_NORMALY_* fields
' only when the form is shown, the phase is 1 and a normal is defined, and it redraws either way.
' ZNACKY_PRIAMOK rebuilds the point-marker list from segment endpoints, and the zero-point panel
' starts or cancels an instruction.
Imports System
Imports System.IO.Ports
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '----------------------------------
    'NABEH_VYBE_PARAMETRE
    '----------------------------------

    Public NABEHOVE_PARAMETRE_Z_NORMALY As Boolean
    ''' <summary>
    ''' Phase of the mode. The menu handler sets it to 0, and OBNOV_NABEH_VYBEH recomputes only when
    ''' it is 1.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_FAZA As Integer
    ''' <summary>
    ''' Set True right after the form is shown by the menu handler. It is one of the three
    ''' conditions OBNOV_NABEH_VYBEH checks before recomputing.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_FORMULAR_ZOBRAZENY As Boolean

    ''' <summary>
    ''' Cleared together with the normal when the mode starts. OBNOV_NABEH_VYBEH will not recompute
    ''' until this is True.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA_DEFINOVANA As Boolean
    ''' <summary>
    ''' The segment OBNOV_NABEH_VYBEH passes to NABEH_VYBEH. It is reset to Nothing each time the
    ''' mode is entered.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA As USECKA

    ''' <summary>
    ''' Cached copies of TROJUHOLNIK_STRANA_A to D from the last recompute. When OBNOV_NABEH_VYBEH's
    ''' condition fails they are left as they were, so they can still hold results from an earlier
    ''' run.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_STRANA_A As USECKA
    Public NABEHOVE_PARAMETRE_Z_NORMALY_STRANA_B As USECKA
    Public NABEHOVE_PARAMETRE_Z_NORMALY_STRANA_C As USECKA
    Public NABEHOVE_PARAMETRE_Z_NORMALY_STRANA_D As USECKA

    ''' <summary>
    ''' Copy of the result's INTERSEKCIA, the point B1 where the helper segment meets the normal.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_INTERSEKCIA As B
    ''' <summary>
    ''' Copy of the arc circle C.C fitted with the lead-in radius.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_OBLUK As KRUH

    ''' <summary>
    ''' Arc start and end points. Which end comes from the lead segment depends on
    ''' NABEH_ALEBO_VYBEH.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_C_START_P As B
    Public NABEHOVE_PARAMETRE_Z_NORMALY_C_END_P As B
    ''' <summary>
    ''' Copy of L_NABEH. In the NABEH_ALEBO_VYBEH True cases it has already been reversed by
    ''' PREVRAT_PRIAMKU.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_DLZKA_NABEHU As USECKA
    Public NABEHOVE_PARAMETRE_Z_NORMALY_KOLME_PRIBLIZENIE As USECKA
    Public NABEHOVE_PARAMETRE_Z_NORMALY_NASTROJ As KRUH
    ''' <summary>
    ''' Holds "G02", "G03" or the cleared value, taken from C.TYP_INTERPOLACIE.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_INTERPOLACIA As String
    ''' <summary>
    ''' Holds "G40", "G41", "G42" or the cleared value, taken from KOREKCIA.
    ''' </summary>
    Public NABEHOVE_PARAMETRE_Z_NORMALY_KOREKCIA As String

    ''' <summary>
    ''' Panel_NUL_BOD_Click reads this to choose between only cancelling instructions and also
    ''' starting the zero-point definition.
    ''' </summary>
    Public DEFINICIA_NULOVEHO_BODU As Boolean
    Public DEFINICIA_NULOVEHO_BODU_DOCASNY_PARAMETER_SMERU As B
    ''' <summary>
    ''' Origin and direction points of the zero-point definition, each paired with its own defined
    ''' flag. The direction also has a partly-defined flag.
    ''' </summary>
    Public DEFINICIA_NULOVEHO_BODU_POCIATOK As B
    Public DEFINICIA_NULOVEHO_BODU_POCIATOK_DEFINOVANY As Boolean
    Public DEFINICIA_NULOVEHO_BODU_SMER As B
    Public DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY As Boolean
    Public DEFINICIA_NULOVEHO_BODU_SMER_DEFINOVANY_CIASTOCNE As Boolean

    ''' <summary>
    ''' Set as the background of Form_nabeh_vybeh_normala.Panel_NORMALU each time the mode is
    ''' entered.
    ''' </summary>
    Public IKONA_NABEH_VYBEH As Bitmap
    Function NABEH_VYBEH(NORMALA As USECKA, STRANA As Boolean, PARAMETRE_NABEHU_VYBEHU As NABEH_VYBEH_PARAMETRE, POLOMER_NASTROJA As Double, NABEH_ALEBO_VYBEH As Boolean) As NABEH_VYBEH_STR
        ' The result starts cleared and every member is reset explicitly. A member no step sets is
        ' returned in that state: KOREKCIA when neither tolerance check below matches, and
        ' C.TYP_INTERPOLACIE when both direction flags are equal.
        Dim VYSLEDOK As NABEH_VYBEH_STR = Nothing
        VYSLEDOK.TROJUHOLNIK_STRANA_A = Nothing
        VYSLEDOK.TROJUHOLNIK_STRANA_B = Nothing
        VYSLEDOK.TROJUHOLNIK_STRANA_C = Nothing
        VYSLEDOK.TROJUHOLNIK_STRANA_D = Nothing
        VYSLEDOK.INTERSEKCIA = Nothing
        VYSLEDOK.C = Nothing
        VYSLEDOK.L_NABEH = Nothing
        VYSLEDOK.L_KOLME_PRIBLIZENIE = Nothing
        VYSLEDOK.NASTROJ = Nothing
        VYSLEDOK.KOREKCIA = Nothing

        Dim B1 As B
        Dim B2 As B
        Dim B3 As B
        Dim ALFA As Double
        Dim L1 As USECKA
        Dim L2 As USECKA

        'vypocet
        Select Case STRANA
            Case True
                Select Case NABEH_ALEBO_VYBEH
                    Case True
                        '''vypocitaj prienik
                        Dim L2_10 As USECKA
                        ' First side of the figure, built by KOLMICA from NORMALA with POLOMER as
                        ' its size. The trailing 1 is what separates this from the STRANA
                        ' True/NABEH False and STRANA False/NABEH True branches.
                        L2_10 = KOLMICA(NORMALA, True, False, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.POLOMER, , 1)

                        Dim aktualny_uhol As Double
                        ' Direction measured from L2_10's far end back toward its start. Its
                        ' endpoints are passed in reverse order to get this.
                        aktualny_uhol = uhol_vektora_v_rovine360(L2_10.X2, L2_10.Y2, L2_10.X1, L2_10.Y1)

                        Dim L As USECKA
                        L.X1 = L2_10.X2
                        L.Y1 = L2_10.Y2
                        ' L starts at L2_10's far end and is turned by UHOL away from the back
                        ' direction. Here UHOL is subtracted; the mirrored branches add it.
                        ' Example: with a back direction of 90 and UHOL of 30, this branch uses 60
                        ' and the mirrored ones use 120.
                        L.X2 = L.X1 + COS_ALFA_ZMENENY(aktualny_uhol - PARAMETRE_NABEHU_VYBEHU.UHOL, PARAMETRE_NABEHU_VYBEHU.POLOMER)
                        L.Y2 = L.Y1 + SIN_ALFA_ZMENENY(aktualny_uhol - PARAMETRE_NABEHU_VYBEHU.UHOL, PARAMETRE_NABEHU_VYBEHU.POLOMER)

                        Dim L2_ As USECKA

                        ' Helper built from L with the fixed arguments 20, 0 and 2. priesecnik
                        ' then intersects it with NORMALA, and its X2Y2 is overwritten with that
                        ' point, so L2_ ends on the normal.
                        L2_ = KOLMICA(L, False, True, False, False, False, False, 20, 0, 2)
                        B1 = priesecnik(NORMALA, L2_)
                        L2_.X2 = B1.X
                        L2_.Y2 = B1.Y

                        ' The normal cut short so it runs from its own start to B1. This lets the
                        ' arc be fitted between two segments that meet at B1.
                        Dim NORMALA_1 As USECKA
                        NORMALA_1.X1 = NORMALA.X1
                        NORMALA_1.Y1 = NORMALA.Y1
                        NORMALA_1.X2 = B1.X
                        NORMALA_1.Y2 = B1.Y
                        VYSLEDOK.TROJUHOLNIK_STRANA_A = L2_10
                        VYSLEDOK.TROJUHOLNIK_STRANA_B = L
                        VYSLEDOK.TROJUHOLNIK_STRANA_C = L2_
                        VYSLEDOK.TROJUHOLNIK_STRANA_D = NORMALA_1
                        ' Only the circle is kept from R_MEDZI_USECKAMI, which gets the two
                        ' segments meeting at B1 and the radius POLOMER.
                        VYSLEDOK.C.C = R_MEDZI_USECKAMI(L2_, NORMALA_1, PARAMETRE_NABEHU_VYBEHU.POLOMER).C
                        VYSLEDOK.INTERSEKCIA = B1
                        ' Lead segment built on L, with DLZKA as its size. Its X1Y1 becomes the
                        ' arc start below.
                        VYSLEDOK.L_NABEH = KOLMICA(L, False, True, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.DLZKA)

                        ' The perpendicular approach is sized by KOLME_PRIB plus the tool radius.
                        ' Example: KOLME_PRIB 2 and tool radius 5 give 7.
                        VYSLEDOK.L_KOLME_PRIBLIZENIE = KOLMICA(VYSLEDOK.L_NABEH, False, True, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.KOLME_PRIB + POLOMER_NASTROJA)


                        ' The tool is a full circle (start 0, span 360) with the tool radius. It
                        ' is centred on the approach's X2Y2, read before the approach is reversed
                        ' at the end of this branch.
                        VYSLEDOK.NASTROJ.nazov = "NASTROJ"
                        VYSLEDOK.NASTROJ.Polomer = POLOMER_NASTROJA
                        VYSLEDOK.NASTROJ.START_UHOL = 0
                        VYSLEDOK.NASTROJ.rozstupovy_uhol = 360
                        VYSLEDOK.NASTROJ.X = VYSLEDOK.L_KOLME_PRIBLIZENIE.X2
                        VYSLEDOK.NASTROJ.Y = VYSLEDOK.L_KOLME_PRIBLIZENIE.Y2


                        ' The arc start is the lead segment's X1Y1, read before the lead segment
                        ' is reversed. The end is derived from that start and the circle by
                        ' OPACNY_BOD_VYBERU_K.
                        VYSLEDOK.C.C_START_P = PARAMETER_L_X1Y1(VYSLEDOK.L_NABEH)
                        VYSLEDOK.C.C_END_P = OPACNY_BOD_VYBERU_K(VYSLEDOK.C.C_START_P, VYSLEDOK.C.C)
                        ' G02 needs V_SMERE_HOD_RUC True and PROTISMER_HOD_RUC False, and G03 needs the
                        ' reverse. When both flags are equal neither line fires and
                        ' TYP_INTERPOLACIE stays unset.
                        If INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).V_SMERE_HOD_RUC = True And INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).PROTISMER_HOD_RUC = False Then VYSLEDOK.C.TYP_INTERPOLACIE = "G02"
                        If INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).V_SMERE_HOD_RUC = False And INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).PROTISMER_HOD_RUC = True Then VYSLEDOK.C.TYP_INTERPOLACIE = "G03"


                        ' The lead segment is reversed only after the arc points are fixed. L5 and
                        ' L6 are then built on the reversed segment, so this step has to come
                        ' before them.
                        VYSLEDOK.L_NABEH = PREVRAT_PRIAMKU(VYSLEDOK.L_NABEH)
                        Dim L5 As USECKA
                        ' L5 and L6 differ only in the trailing 1, which gives two candidate end
                        ' points. The approach's end must match one of them to choose the
                        ' compensation side.
                        L5 = KOLMICA(VYSLEDOK.L_NABEH, True, False, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.KOLME_PRIB + POLOMER_NASTROJA)
                        Dim L6 As USECKA
                        L6 = KOLMICA(VYSLEDOK.L_NABEH, True, False, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.KOLME_PRIB + POLOMER_NASTROJA, , 1)
                        Dim B_L5 As B
                        Dim B_L6 As B
                        B_L5 = PARAMETER_L_X2Y2(L5)
                        B_L6 = PARAMETER_L_X2Y2(L6)
                        ' A match with L5 gives G41 and a match with L6 gives G42. The L6 test
                        ' runs second, so if both points match within 0.001 the result is G42. If
                        ' neither matches, KOREKCIA stays cleared.
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2(VYSLEDOK.L_KOLME_PRIBLIZENIE), B_L5, 0.001) Then VYSLEDOK.KOREKCIA = "G41"
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2(VYSLEDOK.L_KOLME_PRIBLIZENIE), B_L6, 0.001) Then VYSLEDOK.KOREKCIA = "G42"
                        ' The approach is reversed last because the two tests above read its X2Y2
                        ' before the reversal. The tool centre was also taken from it earlier.
                        VYSLEDOK.L_KOLME_PRIBLIZENIE = PREVRAT_PRIAMKU(VYSLEDOK.L_KOLME_PRIBLIZENIE)

                    Case False
                        Dim L2_10 As USECKA
                        ' Mirrored geometry: no trailing 1 here, and UHOL is added to the back
                        ' direction below.
                        L2_10 = KOLMICA(NORMALA, True, False, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.POLOMER)

                        Dim aktualny_uhol As Double
                        aktualny_uhol = uhol_vektora_v_rovine360(L2_10.X2, L2_10.Y2, L2_10.X1, L2_10.Y1)

                        Dim L As USECKA
                        L.X1 = L2_10.X2
                        L.Y1 = L2_10.Y2
                        L.X2 = L.X1 + COS_ALFA_ZMENENY(aktualny_uhol + PARAMETRE_NABEHU_VYBEHU.UHOL, PARAMETRE_NABEHU_VYBEHU.POLOMER)
                        L.Y2 = L.Y1 + SIN_ALFA_ZMENENY(aktualny_uhol + PARAMETRE_NABEHU_VYBEHU.UHOL, PARAMETRE_NABEHU_VYBEHU.POLOMER)

                        Dim L2_ As USECKA

                        L2_ = KOLMICA(L, False, True, False, False, False, False, 20, 0, 2)
                        B1 = priesecnik(NORMALA, L2_)
                        ' In this geometry B1 replaces the helper's start (X1Y1) rather than its
                        ' end.
                        L2_.X1 = B1.X
                        L2_.Y1 = B1.Y

                        Dim NORMALA_1 As USECKA
                        NORMALA_1.X1 = NORMALA.X1
                        NORMALA_1.Y1 = NORMALA.Y1
                        NORMALA_1.X2 = B1.X
                        NORMALA_1.Y2 = B1.Y
                        VYSLEDOK.TROJUHOLNIK_STRANA_A = L2_10
                        VYSLEDOK.TROJUHOLNIK_STRANA_B = L
                        VYSLEDOK.TROJUHOLNIK_STRANA_C = L2_
                        VYSLEDOK.TROJUHOLNIK_STRANA_D = NORMALA_1
                        VYSLEDOK.C.C = R_MEDZI_USECKAMI(L2_, NORMALA_1, PARAMETRE_NABEHU_VYBEHU.POLOMER).C
                        VYSLEDOK.INTERSEKCIA = B1
                        ' Unlike the first branch, the lead segment and the approach both get the
                        ' trailing 1 here.
                        VYSLEDOK.L_NABEH = KOLMICA(L, False, True, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.DLZKA, , 1)
                        VYSLEDOK.L_KOLME_PRIBLIZENIE = KOLMICA(VYSLEDOK.L_NABEH, False, True, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.KOLME_PRIB + POLOMER_NASTROJA, , 1)


                        VYSLEDOK.NASTROJ.nazov = "NASTROJ"
                        VYSLEDOK.NASTROJ.Polomer = POLOMER_NASTROJA
                        VYSLEDOK.NASTROJ.START_UHOL = 0
                        VYSLEDOK.NASTROJ.rozstupovy_uhol = 360
                        VYSLEDOK.NASTROJ.X = VYSLEDOK.L_KOLME_PRIBLIZENIE.X2
                        VYSLEDOK.NASTROJ.Y = VYSLEDOK.L_KOLME_PRIBLIZENIE.Y2

                        ' The arc order is reversed here: the lead segment's X1Y1 becomes the arc
                        ' end, and the start is derived from it. Nothing is reversed in this
                        ' branch.
                        VYSLEDOK.C.C_END_P = PARAMETER_L_X1Y1(VYSLEDOK.L_NABEH)
                        VYSLEDOK.C.C_START_P = OPACNY_BOD_VYBERU_K(VYSLEDOK.C.C_END_P, VYSLEDOK.C.C)
                        ' Same G02/G03 choice as in the first branch, applied to the swapped
                        ' points.
                        If INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).V_SMERE_HOD_RUC = True And INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).PROTISMER_HOD_RUC = False Then VYSLEDOK.C.TYP_INTERPOLACIE = "G02"
                        If INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).V_SMERE_HOD_RUC = False And INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).PROTISMER_HOD_RUC = True Then VYSLEDOK.C.TYP_INTERPOLACIE = "G03"

                        ' G40 is set with no tolerance check, so this branch always returns a
                        ' correction code.
                        VYSLEDOK.KOREKCIA = "G40"

                End Select
            ' STRANA False repeats the same steps. Its NABEH True case uses the mirrored geometry
            ' of the STRANA True/NABEH False case, while keeping the arc order and G41/G42 test of
            ' NABEH True.
            Case False
                Select Case NABEH_ALEBO_VYBEH
                    Case True
                        '''vypocitaj prienik
                        Dim L2_10 As USECKA
                        ' No trailing 1 here, which matches the mirrored geometry.
                        L2_10 = KOLMICA(NORMALA, True, False, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.POLOMER)

                        Dim aktualny_uhol As Double
                        aktualny_uhol = uhol_vektora_v_rovine360(L2_10.X2, L2_10.Y2, L2_10.X1, L2_10.Y1)

                        Dim L As USECKA
                        L.X1 = L2_10.X2
                        L.Y1 = L2_10.Y2
                        L.X2 = L.X1 + COS_ALFA_ZMENENY(aktualny_uhol + PARAMETRE_NABEHU_VYBEHU.UHOL, PARAMETRE_NABEHU_VYBEHU.POLOMER)
                        L.Y2 = L.Y1 + SIN_ALFA_ZMENENY(aktualny_uhol + PARAMETRE_NABEHU_VYBEHU.UHOL, PARAMETRE_NABEHU_VYBEHU.POLOMER)

                        Dim L2_ As USECKA

                        L2_ = KOLMICA(L, False, True, False, False, False, False, 20, 0, 2)
                        B1 = priesecnik(NORMALA, L2_)
                        L2_.X1 = B1.X
                        L2_.Y1 = B1.Y

                        Dim NORMALA_1 As USECKA
                        NORMALA_1.X1 = NORMALA.X1
                        NORMALA_1.Y1 = NORMALA.Y1
                        NORMALA_1.X2 = B1.X
                        NORMALA_1.Y2 = B1.Y
                        VYSLEDOK.TROJUHOLNIK_STRANA_A = L2_10
                        VYSLEDOK.TROJUHOLNIK_STRANA_B = L
                        VYSLEDOK.TROJUHOLNIK_STRANA_C = L2_
                        VYSLEDOK.TROJUHOLNIK_STRANA_D = NORMALA_1
                        VYSLEDOK.C.C = R_MEDZI_USECKAMI(L2_, NORMALA_1, PARAMETRE_NABEHU_VYBEHU.POLOMER).C
                        VYSLEDOK.INTERSEKCIA = B1
                        VYSLEDOK.L_NABEH = KOLMICA(L, False, True, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.DLZKA, , 1)

                        VYSLEDOK.L_KOLME_PRIBLIZENIE = KOLMICA(VYSLEDOK.L_NABEH, False, True, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.KOLME_PRIB + POLOMER_NASTROJA, , 1)


                        VYSLEDOK.NASTROJ.nazov = "NASTROJ"
                        VYSLEDOK.NASTROJ.Polomer = POLOMER_NASTROJA
                        VYSLEDOK.NASTROJ.START_UHOL = 0
                        VYSLEDOK.NASTROJ.rozstupovy_uhol = 360
                        VYSLEDOK.NASTROJ.X = VYSLEDOK.L_KOLME_PRIBLIZENIE.X2
                        VYSLEDOK.NASTROJ.Y = VYSLEDOK.L_KOLME_PRIBLIZENIE.Y2

                        VYSLEDOK.C.C_START_P = PARAMETER_L_X1Y1(VYSLEDOK.L_NABEH)
                        VYSLEDOK.C.C_END_P = OPACNY_BOD_VYBERU_K(VYSLEDOK.C.C_START_P, VYSLEDOK.C.C)
                        If INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).V_SMERE_HOD_RUC = True And INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).PROTISMER_HOD_RUC = False Then VYSLEDOK.C.TYP_INTERPOLACIE = "G02"
                        If INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).V_SMERE_HOD_RUC = False And INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).PROTISMER_HOD_RUC = True Then VYSLEDOK.C.TYP_INTERPOLACIE = "G03"


                        ' Reversal, candidate points and the G41/G42 test are the same as in the
                        ' first branch, and happen in the same order.
                        VYSLEDOK.L_NABEH = PREVRAT_PRIAMKU(VYSLEDOK.L_NABEH)
                        Dim L5 As USECKA
                        L5 = KOLMICA(VYSLEDOK.L_NABEH, True, False, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.KOLME_PRIB + POLOMER_NASTROJA)
                        Dim L6 As USECKA
                        L6 = KOLMICA(VYSLEDOK.L_NABEH, True, False, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.KOLME_PRIB + POLOMER_NASTROJA, , 1)
                        Dim B_L5 As B
                        Dim B_L6 As B
                        B_L5 = PARAMETER_L_X2Y2(L5)
                        B_L6 = PARAMETER_L_X2Y2(L6)
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2(VYSLEDOK.L_KOLME_PRIBLIZENIE), B_L5, 0.001) Then VYSLEDOK.KOREKCIA = "G41"
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_L_X2Y2(VYSLEDOK.L_KOLME_PRIBLIZENIE), B_L6, 0.001) Then VYSLEDOK.KOREKCIA = "G42"
                        VYSLEDOK.L_KOLME_PRIBLIZENIE = PREVRAT_PRIAMKU(VYSLEDOK.L_KOLME_PRIBLIZENIE)

                    ' This case uses the same geometry as STRANA True/NABEH True, but with NABEH
                    ' False's arc order and a fixed G40.
                    Case False
                        Dim L2_10 As USECKA
                        L2_10 = KOLMICA(NORMALA, True, False, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.POLOMER, , 1)

                        Dim aktualny_uhol As Double
                        aktualny_uhol = uhol_vektora_v_rovine360(L2_10.X2, L2_10.Y2, L2_10.X1, L2_10.Y1)

                        Dim L As USECKA
                        L.X1 = L2_10.X2
                        L.Y1 = L2_10.Y2
                        L.X2 = L.X1 + COS_ALFA_ZMENENY(aktualny_uhol - PARAMETRE_NABEHU_VYBEHU.UHOL, PARAMETRE_NABEHU_VYBEHU.POLOMER)
                        L.Y2 = L.Y1 + SIN_ALFA_ZMENENY(aktualny_uhol - PARAMETRE_NABEHU_VYBEHU.UHOL, PARAMETRE_NABEHU_VYBEHU.POLOMER)

                        Dim L2_ As USECKA

                        L2_ = KOLMICA(L, False, True, False, False, False, False, 20, 0, 2)
                        B1 = priesecnik(NORMALA, L2_)
                        L2_.X2 = B1.X
                        L2_.Y2 = B1.Y

                        Dim NORMALA_1 As USECKA
                        NORMALA_1.X1 = NORMALA.X1
                        NORMALA_1.Y1 = NORMALA.Y1
                        NORMALA_1.X2 = B1.X
                        NORMALA_1.Y2 = B1.Y
                        VYSLEDOK.TROJUHOLNIK_STRANA_A = L2_10
                        VYSLEDOK.TROJUHOLNIK_STRANA_B = L
                        VYSLEDOK.TROJUHOLNIK_STRANA_C = L2_
                        VYSLEDOK.TROJUHOLNIK_STRANA_D = NORMALA_1
                        VYSLEDOK.C.C = R_MEDZI_USECKAMI(L2_, NORMALA_1, PARAMETRE_NABEHU_VYBEHU.POLOMER).C
                        VYSLEDOK.INTERSEKCIA = B1
                        ' No trailing 1 on the lead segment or the approach, as in the first
                        ' branch.
                        VYSLEDOK.L_NABEH = KOLMICA(L, False, True, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.DLZKA)

                        VYSLEDOK.L_KOLME_PRIBLIZENIE = KOLMICA(VYSLEDOK.L_NABEH, False, True, False, False, False, False, PARAMETRE_NABEHU_VYBEHU.KOLME_PRIB + POLOMER_NASTROJA)

                        VYSLEDOK.NASTROJ.nazov = "NASTROJ"
                        VYSLEDOK.NASTROJ.Polomer = POLOMER_NASTROJA
                        VYSLEDOK.NASTROJ.START_UHOL = 0
                        VYSLEDOK.NASTROJ.rozstupovy_uhol = 360
                        VYSLEDOK.NASTROJ.X = VYSLEDOK.L_KOLME_PRIBLIZENIE.X2
                        VYSLEDOK.NASTROJ.Y = VYSLEDOK.L_KOLME_PRIBLIZENIE.Y2

                        ' The lead segment's X1Y1 is the arc end and the start is derived, as in
                        ' the other NABEH False case.
                        VYSLEDOK.C.C_END_P = PARAMETER_L_X1Y1(VYSLEDOK.L_NABEH)
                        VYSLEDOK.C.C_START_P = OPACNY_BOD_VYBERU_K(VYSLEDOK.C.C_END_P, VYSLEDOK.C.C)
                        If INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).V_SMERE_HOD_RUC = True And INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).PROTISMER_HOD_RUC = False Then VYSLEDOK.C.TYP_INTERPOLACIE = "G02"
                        If INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).V_SMERE_HOD_RUC = False And INTERPOLACIA_SMER_HOD_RUC(VYSLEDOK.C.C, VYSLEDOK.C.C_START_P, VYSLEDOK.C.C_END_P).PROTISMER_HOD_RUC = True Then VYSLEDOK.C.TYP_INTERPOLACIE = "G03"

                        ' Fixed G40, with no tolerance check.
                        VYSLEDOK.KOREKCIA = "G40"
                End Select
        End Select
        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Rebuilds ZNACKA_BODU from scratch, adding a labelled marker at each endpoint of every
    ''' segment in L.
    ''' </summary>
    Sub ZNACKY_PRIAMOK(L() As USECKA)

        ' ReDim Preserve to an upper bound of -1 leaves a zero-length array, so earlier markers
        ' are dropped and each call replaces the list. An empty L leaves it empty. If L is
        ' Nothing, L.Length throws a NullReferenceException.
        ReDim Preserve ZNACKA_BODU(-1)
        For i = 0 To L.Length - 1
            For j = 0 To 1
                ' The array grows by one element per endpoint. For example, 3 segments give 6
                ' markers, indices 0 to 5, with each segment's start marker followed by its end
                ' marker.
                ReDim Preserve ZNACKA_BODU(ZNACKA_BODU.Length - 1 + 1)
                If j = 0 Then
                    ZNACKA_BODU(ZNACKA_BODU.Length - 1).KOMENTAR = L(i).Nazov & "[X1Y1]"
                    ZNACKA_BODU(ZNACKA_BODU.Length - 1).BOD = PARAMETER_L_X1Y1(L(i))
                    ' Every marker gets a radius of 150, and its angle comes from its own call to
                    ' GENERUJ_NAHODNE_CISLO_0_DO_360.
                    ZNACKA_BODU(ZNACKA_BODU.Length - 1).RADIUS = 150
                    ZNACKA_BODU(ZNACKA_BODU.Length - 1).UHOL = GENERUJ_NAHODNE_CISLO_0_DO_360()
                End If
                If j = 1 Then
                    ZNACKA_BODU(ZNACKA_BODU.Length - 1).KOMENTAR = L(i).Nazov & "[X2Y2]"
                    ZNACKA_BODU(ZNACKA_BODU.Length - 1).BOD = PARAMETER_L_X2Y2(L(i))
                    ZNACKA_BODU(ZNACKA_BODU.Length - 1).RADIUS = 150
                    ZNACKA_BODU(ZNACKA_BODU.Length - 1).UHOL = GENERUJ_NAHODNE_CISLO_0_DO_360()
                End If
            Next

        Next

    End Sub

    Private Sub NábehovéParametreZNormályToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NábehovéParametreZNormályToolStripMenuItem.Click

        ' Phase 0 and a cleared normal mean OBNOV_NABEH_VYBEH will not recompute until the phase
        ' becomes 1 and a normal is marked defined.
        NABEHOVE_PARAMETRE_Z_NORMALY = True
        NABEHOVE_PARAMETRE_Z_NORMALY_FAZA = 0
        Form_nabeh_vybeh_normala.Panel_NORMALU.BackgroundImage = IKONA_NABEH_VYBEH
        ' The normal is cleared before Show and KRESLIC, so the first redraw starts without a
        ' normal.
        NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA_DEFINOVANA = False
        NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA = Nothing
        Form_nabeh_vybeh_normala.Show()
        NABEHOVE_PARAMETRE_Z_NORMALY_FORMULAR_ZOBRAZENY = True
        ' Redraws straight away so the new mode's state is shown.
        KRESLIC()

    End Sub

    Sub OBNOV_NABEH_VYBEH(NORMALA As USECKA, STRANA As Boolean, PARAMETRE_NABEHU_VYBEHU As NABEH_VYBEH_PARAMETRE, POLOMER_NASTROJA As Double, NABEH_ALEBO_VYBEH As Boolean)
        ' The condition uses And, not AndAlso, so all three fields are always read. When it fails,
        ' the cached fields keep whatever they held before.
        If NABEHOVE_PARAMETRE_Z_NORMALY_FORMULAR_ZOBRAZENY And NABEHOVE_PARAMETRE_Z_NORMALY_FAZA = 1 And NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA_DEFINOVANA Then
            ' Each cached field is filled from its own NABEH_VYBEH call with the same arguments,
            ' which makes thirteen calls per refresh. The normal used is the stored field.
            NABEHOVE_PARAMETRE_Z_NORMALY_STRANA_A = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).TROJUHOLNIK_STRANA_A
            NABEHOVE_PARAMETRE_Z_NORMALY_STRANA_B = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).TROJUHOLNIK_STRANA_B
            NABEHOVE_PARAMETRE_Z_NORMALY_STRANA_C = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).TROJUHOLNIK_STRANA_C
            NABEHOVE_PARAMETRE_Z_NORMALY_STRANA_D = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).TROJUHOLNIK_STRANA_D
            NABEHOVE_PARAMETRE_Z_NORMALY_OBLUK = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).C.C
            NABEHOVE_PARAMETRE_Z_NORMALY_INTERSEKCIA = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).INTERSEKCIA
            NABEHOVE_PARAMETRE_Z_NORMALY_DLZKA_NABEHU = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).L_NABEH
            NABEHOVE_PARAMETRE_Z_NORMALY_KOLME_PRIBLIZENIE = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).L_KOLME_PRIBLIZENIE
            NABEHOVE_PARAMETRE_Z_NORMALY_NASTROJ = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).NASTROJ
            NABEHOVE_PARAMETRE_Z_NORMALY_C_START_P = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).C.C_START_P
            NABEHOVE_PARAMETRE_Z_NORMALY_C_END_P = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).C.C_END_P
            NABEHOVE_PARAMETRE_Z_NORMALY_INTERPOLACIA = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).C.TYP_INTERPOLACIE
            NABEHOVE_PARAMETRE_Z_NORMALY_KOREKCIA = NABEH_VYBEH(NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA, STRANA, PARAMETRE_NABEHU_VYBEHU, POLOMER_NASTROJA, NABEH_ALEBO_VYBEH).KOREKCIA

        End If

        ' KRESLIC runs whether or not the cached fields were refreshed.
        KRESLIC()
    End Sub
    Private Sub Panel_NUL_BOD_Click(sender As Object, e As EventArgs) Handles Panel_NUL_BOD.Click

        ' When the definition is already active, a click only cancels instructions. Otherwise it
        ' cancels them and then starts the zero-point definition.
        If DEFINICIA_NULOVEHO_BODU = True Then

            ZRUS_VSETKY_INSTRUKCIE()

        Else
            ' Cancelling first means the new definition instruction starts after any pending
            ' instruction has been cleared.
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_DEFINICIA_NULOVEHO_BODU()


        End If

    End Sub
End Class
