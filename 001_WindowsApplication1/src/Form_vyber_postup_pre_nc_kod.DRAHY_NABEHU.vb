' Turns lead-in and lead-out paths into NC program text for two controller dialects (the FANUC and
' HEIDENHAIN routines), and keeps a few output options of this form. PROFIL_Z_NABEHU flattens an
' approach or departure structure into a three-segment array, and the DRAHA_NABEHU_* functions
' walk such an array, number the blocks and pass each segment to a per-segment formatter. The arc
' formatter here writes two blocks per arc, so its callers advance the line counter twice for
' every arc. Instruction words are read from text boxes on Form_NASTAVENIA, and coordinates are
' shifted to the chosen zero point through Form1 helpers. The option check boxes are written to a
' settings file and pushed to the editor form.
Imports System.IO
Partial Public Class Form_vyber_postup_pre_nc_kod
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds an arc as two blocks. The first is numbered RIADOK and holds the arc-centre token
    ''' with the centre X/Y. The second is numbered RIADOK+1 and holds the move token, an optional
    ''' correction token, the end X/Y/Z, the direction token and the feed. For example, RIADOK "7"
    ''' yields blocks 7 and 8, which is why callers increment their counter again after each call.
    ''' RIADOK is parsed with CDbl, so it must be numeric text.
    ''' </summary>
    Function RIADOK_INTERPOLACIE_HEIDENHAIN_CIRCULAR(ByVal RIADOK As String, ByVal OBJEKT_PROFILU As Form1.OBJEKTY_PROFILU, ByVal NUL_BOD As Form1.POCIATOK_FREZOVANIA, ByVal POSUV As Double, ByVal UROVEN_Z As Double, ByVal S_KOREKCIOU As Boolean, ByVal G41_G42 As Boolean, ByVal REGISTER_KOREKCIE_D As Integer, ByVal ZRUSENIE_KOREKCIE As Boolean) As String
        ' KOREKCE stays empty unless S_KOREKCIOU is set; G41_G42 True picks the left-side token
        ' and False the right-side one.
        Dim KOREKCE As String = ""
        If S_KOREKCIOU = True Then
            If G41_G42 = True Then KOREKCE = Form_NASTAVENIA.TextBox_H_korekcia_z_lava.Text
            If G41_G42 = False Then KOREKCE = Form_NASTAVENIA.TextBox_H_korekcia_z_prava.Text
        End If

        Dim riadok_kruhovej_interpolacie As String = "" 'vystup
        ' Only the end point and the centre are shifted to the zero point and written out; the
        ' start point serves only to find the direction.
        Dim END_P As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(OBJEKT_PROFILU.END_P, NUL_BOD) 'koncovy bod transformovany
        ' Direction is derived from the circle and the raw start and end points, before any
        ' zero-point shift.
        Dim smerHodinRuc As Form1.SMER_HOD_RUC = Form1.INTERPOLACIA_SMER_HOD_RUC(OBJEKT_PROFILU.K, OBJEKT_PROFILU.START_P, OBJEKT_PROFILU.END_P)
        Dim SMER As Boolean = smerHodinRuc.V_SMERE_HOD_RUC

        'STRED OBLOUKA KOTY
        Dim STRED As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(Form1.PARAMETER_C_STRED_KRUZNICE(OBJEKT_PROFILU.K), NUL_BOD)
        Dim G_N_circular_interpolation As String = ""
        ' The direction flag chooses between the clockwise and counter-clockwise token texts from
        ' the settings form.
        If SMER = True Then G_N_circular_interpolation = Form_NASTAVENIA.TextBox_H_kruhova_interpolacie_smer_hr.Text
        If SMER = False Then G_N_circular_interpolation = Form_NASTAVENIA.TextBox_H_kruhova_interpolacie_protismer_hr.Text


        Dim circular_interpolation As String = ""
        Dim movement_by_circular As String = ""
        ' The three variants differ only in the token after the move token: the side correction,
        ' the cancel token, or nothing. When S_KOREKCIOU is True, ZRUSENIE_KOREKCIE is ignored.
        If S_KOREKCIOU = True Then
            circular_interpolation = RIADOK & " " & Form_NASTAVENIA.TextBox_H_stred_obluka.Text & " X" & Form1.CISLO(STRED.X) & " Y" & Form1.CISLO(STRED.Y) & Environment.NewLine
            ' Addition binds tighter than &, so CDbl(RIADOK) + 1 is computed first: RIADOK "7"
            ' gives "8", not "71".
            movement_by_circular = CDbl(RIADOK) + 1 & " " & Form_NASTAVENIA.TextBox_H_pohyb_po_obluku.Text & " " & KOREKCE & " X" & Form1.CISLO(END_P.X) & " Y" & Form1.CISLO(END_P.Y) & " Z" & Form1.CISLO(UROVEN_Z) & " " & G_N_circular_interpolation & " " & Form_NASTAVENIA.TextBox_H_posuv.Text & Form1.CISLO(POSUV) & Environment.NewLine
            riadok_kruhovej_interpolacie = circular_interpolation + movement_by_circular
        End If


        If S_KOREKCIOU = False Then
            If ZRUSENIE_KOREKCIE = True Then
                circular_interpolation = RIADOK & " " & Form_NASTAVENIA.TextBox_H_stred_obluka.Text & " X" & Form1.CISLO(STRED.X) & " Y" & Form1.CISLO(STRED.Y) & Environment.NewLine
                ' The cancel token goes on the move block, so the correction is dropped on this
                ' arc's movement.
                movement_by_circular = CDbl(RIADOK) + 1 & " " & Form_NASTAVENIA.TextBox_H_pohyb_po_obluku.Text & " " & Form_NASTAVENIA.TextBox_H_zrusenie_korekcie_polomeru.Text & " X" & Form1.CISLO(END_P.X) & " Y" & Form1.CISLO(END_P.Y) & " Z" & Form1.CISLO(UROVEN_Z) & " " & G_N_circular_interpolation & " " & Form_NASTAVENIA.TextBox_H_posuv.Text & Form1.CISLO(POSUV) & Environment.NewLine
                riadok_kruhovej_interpolacie = circular_interpolation + movement_by_circular
            End If
            If ZRUSENIE_KOREKCIE = False Then
                circular_interpolation = RIADOK & " " & Form_NASTAVENIA.TextBox_H_stred_obluka.Text & " X" & Form1.CISLO(STRED.X) & " Y" & Form1.CISLO(STRED.Y) & Environment.NewLine
                movement_by_circular = CDbl(RIADOK) + 1 & " " & Form_NASTAVENIA.TextBox_H_pohyb_po_obluku.Text & " X" & Form1.CISLO(END_P.X) & " Y" & Form1.CISLO(END_P.Y) & " Z" & Form1.CISLO(UROVEN_Z) & " " & G_N_circular_interpolation & " " & Form_NASTAVENIA.TextBox_H_posuv.Text & Form1.CISLO(POSUV) & Environment.NewLine
                riadok_kruhovej_interpolacie = circular_interpolation + movement_by_circular
            End If
        End If


        ' Every flag combination reaches one branch, so the result is always two blocks, each
        ' ending in a newline.
        Return riadok_kruhovej_interpolacie


    End Function


    ''' <summary>
    ''' Always returns exactly three segments, because both branches resize to index 2. For an
    ''' approach (True) the order is perpendicular approach line, lead line, arc. For a departure
    ''' (False) it is arc, lead line, perpendicular line: the same pieces in reverse order. JE_L and
    ''' JE_K on each element tell consumers whether L or K is the valid geometry.
    ''' </summary>
    Function PROFIL_Z_NABEHU(ByVal NABEH As Form1.NABEH_VYBEH_STR, ByVal NABEH_VYBEH As Boolean) As Form1.OBJEKTY_PROFILU()
        ' Bound -1 declares an empty array; ReDim Preserve then grows it to three elements,
        ' indexes 0 to 2.
        Dim PROFIL_PRIAME_OBJEKTY(-1) As Form1.OBJEKTY_PROFILU
        If NABEH_VYBEH = True Then
            ReDim Preserve PROFIL_PRIAME_OBJEKTY(2)
            'ZO startu na start nabehu_vybehu
            PROFIL_PRIAME_OBJEKTY(0).L = NABEH.L_KOLME_PRIBLIZENIE
            ' Endpoints are derived from the stored line through the Form1 helpers, so START_P and
            ' END_P match L.
            PROFIL_PRIAME_OBJEKTY(0).START_P = Form1.PARAMETER_L_X1Y1(NABEH.L_KOLME_PRIBLIZENIE)
            PROFIL_PRIAME_OBJEKTY(0).END_P = Form1.PARAMETER_L_X2Y2(NABEH.L_KOLME_PRIBLIZENIE)
            PROFIL_PRIAME_OBJEKTY(0).JE_L = True
            PROFIL_PRIAME_OBJEKTY(0).JE_K = False
            'REZANIE KONTURY
            'ZO START NABEH DO KOEC NABEHU
            PROFIL_PRIAME_OBJEKTY(1).L = NABEH.L_NABEH
            PROFIL_PRIAME_OBJEKTY(1).START_P = Form1.PARAMETER_L_X1Y1(NABEH.L_NABEH)
            PROFIL_PRIAME_OBJEKTY(1).END_P = Form1.PARAMETER_L_X2Y2(NABEH.L_NABEH)
            PROFIL_PRIAME_OBJEKTY(1).JE_L = True
            PROFIL_PRIAME_OBJEKTY(1).JE_K = False

            'TEST NA OBLOUK
            PROFIL_PRIAME_OBJEKTY(2).K = NABEH.C.C
            PROFIL_PRIAME_OBJEKTY(2).START_P = NABEH.C.C_START_P
            PROFIL_PRIAME_OBJEKTY(2).END_P = NABEH.C.C_END_P
            PROFIL_PRIAME_OBJEKTY(2).JE_L = False
            PROFIL_PRIAME_OBJEKTY(2).JE_K = True


        End If

        ' Only the order of the segments is reversed here; each segment's own start and end are
        ' taken unchanged from NABEH.
        If NABEH_VYBEH = False Then

            ReDim Preserve PROFIL_PRIAME_OBJEKTY(2)

            'REZANIE KONTURY
            'ZO START NABEH DO KOEC NABEHU
            PROFIL_PRIAME_OBJEKTY(0).K = NABEH.C.C
            PROFIL_PRIAME_OBJEKTY(0).START_P = NABEH.C.C_START_P
            PROFIL_PRIAME_OBJEKTY(0).END_P = NABEH.C.C_END_P
            PROFIL_PRIAME_OBJEKTY(0).JE_K = True
            PROFIL_PRIAME_OBJEKTY(0).JE_L = False

            'ZO START NABEH DO KOEC NABEHU
            PROFIL_PRIAME_OBJEKTY(1).L = NABEH.L_NABEH
            PROFIL_PRIAME_OBJEKTY(1).START_P = Form1.PARAMETER_L_X1Y1(NABEH.L_NABEH)
            PROFIL_PRIAME_OBJEKTY(1).END_P = Form1.PARAMETER_L_X2Y2(NABEH.L_NABEH)
            PROFIL_PRIAME_OBJEKTY(1).JE_L = True
            PROFIL_PRIAME_OBJEKTY(1).JE_K = False


            'ZO KONCA NABEH DO KOEC KOLMEHO PRIBLIZNIA
            PROFIL_PRIAME_OBJEKTY(2).L = NABEH.L_KOLME_PRIBLIZENIE
            PROFIL_PRIAME_OBJEKTY(2).START_P = Form1.PARAMETER_L_X1Y1(NABEH.L_KOLME_PRIBLIZENIE)
            PROFIL_PRIAME_OBJEKTY(2).END_P = Form1.PARAMETER_L_X2Y2(NABEH.L_KOLME_PRIBLIZENIE)
            PROFIL_PRIAME_OBJEKTY(2).JE_L = True
            PROFIL_PRIAME_OBJEKTY(2).JE_K = False
        End If

        Return PROFIL_PRIAME_OBJEKTY
    End Function


    ''' <summary>
    ''' Concatenates one block per segment through RIADOK_INTERPOLACIE_FANUC, incrementing the
    ''' counter before each call so the first block gets RIADOK+1. For example, RIADOK 10 with three
    ''' segments numbers them 11, 12 and 13. RIADOK is ByVal, so the increments stay local. An empty
    ''' array returns an empty string.
    ''' </summary>
    Function DRAHA_NABEHU_FANUC(ByVal RIADOK As Integer, ByVal OBJEKTY_PROFILU() As Form1.OBJEKTY_PROFILU, ByVal NUL_BOD As Form1.POCIATOK_FREZOVANIA, ByVal POSUV As Double, ByVal UROVEN_Z As Double, ByVal S_KOREKCIOU As Boolean, ByVal G41_G42 As Boolean, ByVal REGISTER_KOREKCIE_D As Integer, ByVal ZRUSENIE_KOREKCIE_NA_KONCI As Boolean) As String
        Dim TEMP_TEXT As String = ""

        ' Without correction, every segment passes correction off and G41_G42 False. The exception
        ' is the last segment when ZRUSENIE_KOREKCIE_NA_KONCI is set: it passes the cancel flag
        ' True and the real G41_G42.
        If S_KOREKCIOU = False Then
            For INDEX = 0 To OBJEKTY_PROFILU.Length - 1
                If INDEX = OBJEKTY_PROFILU.Length - 1 Then
                    If ZRUSENIE_KOREKCIE_NA_KONCI = True Then
                        RIADOK += 1
                        TEMP_TEXT += RIADOK_INTERPOLACIE_FANUC(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, False, G41_G42, REGISTER_KOREKCIE_D, True)
                        ' Continue For skips the general call below, so the last segment is not
                        ' emitted twice.
                        Continue For
                    End If
                End If
                RIADOK += 1
                TEMP_TEXT += RIADOK_INTERPOLACIE_FANUC(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, False, False, REGISTER_KOREKCIE_D, False)
            Next
        End If

        ' With correction, only the first segment switches correction on; later segments pass it
        ' off but keep G41_G42. ZRUSENIE_KOREKCIE_NA_KONCI is not consulted in this branch.
        If S_KOREKCIOU = True Then
            For INDEX = 0 To OBJEKTY_PROFILU.Length - 1
                If INDEX = 0 Then
                    RIADOK += 1
                    TEMP_TEXT += RIADOK_INTERPOLACIE_FANUC(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, True, G41_G42, REGISTER_KOREKCIE_D, False)
                Else
                    RIADOK += 1
                    TEMP_TEXT += RIADOK_INTERPOLACIE_FANUC(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, False, G41_G42, REGISTER_KOREKCIE_D, False)
                End If
            Next
        End If

        Return TEMP_TEXT
    End Function


    ''' <summary>
    ''' Same structure as the FANUC walker, but it dispatches each segment by JE_L or JE_K: a line
    ''' uses one number and an arc uses two. Trace with RIADOK 10 and an approach profile (line,
    ''' line, arc): the lines get 11 and 12, the arc 13 and 14, and the counter ends at 14. A
    ''' departure profile (arc, line, line) gives 11-12, then 13 and 14.
    ''' </summary>
    Function DRAHA_NABEHU_HEIDENHAIN(ByVal RIADOK As Integer, ByVal OBJEKTY_PROFILU() As Form1.OBJEKTY_PROFILU, ByVal NUL_BOD As Form1.POCIATOK_FREZOVANIA, ByVal POSUV As Double, ByVal UROVEN_Z As Double, ByVal S_KOREKCIOU As Boolean, ByVal G41_G42 As Boolean, ByVal REGISTER_KOREKCIE_D As Integer, ByVal ZRUSENIE_KOREKCIE_NA_KONCI As Boolean) As String
        Dim TEMP_TEXT As String = ""


        If S_KOREKCIOU = False Then

            For INDEX = 0 To OBJEKTY_PROFILU.Length - 1
                If INDEX = OBJEKTY_PROFILU.Length - 1 Then
                    If ZRUSENIE_KOREKCIE_NA_KONCI = True Then
                        If OBJEKTY_PROFILU(INDEX).JE_L = True Then
                            RIADOK += 1
                            TEMP_TEXT += RIADOK_INTERPOLACIE_HEIDENHAIN_LINEAR(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, False, G41_G42, REGISTER_KOREKCIE_D, True)
                        End If
                        If OBJEKTY_PROFILU(INDEX).JE_K = True Then
                            RIADOK += 1
                            TEMP_TEXT += RIADOK_INTERPOLACIE_HEIDENHAIN_CIRCULAR(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, False, G41_G42, REGISTER_KOREKCIE_D, True)
                            ' This second increment accounts for the arc's second block, which the
                            ' formatter numbers RIADOK+1, so the next segment's number stays
                            ' unique.
                            RIADOK += 1
                        End If
                        Continue For
                    End If
                End If
                If OBJEKTY_PROFILU(INDEX).JE_L = True Then
                    RIADOK += 1
                    TEMP_TEXT += RIADOK_INTERPOLACIE_HEIDENHAIN_LINEAR(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, False, False, REGISTER_KOREKCIE_D, False)
                End If
                If OBJEKTY_PROFILU(INDEX).JE_K = True Then
                    RIADOK += 1
                    TEMP_TEXT += RIADOK_INTERPOLACIE_HEIDENHAIN_CIRCULAR(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, False, False, REGISTER_KOREKCIE_D, False)
                    RIADOK += 1
                End If
            Next
        End If

        If S_KOREKCIOU = True Then

            For INDEX = 0 To OBJEKTY_PROFILU.Length - 1
                ' The first segment switches correction on, with G41_G42 choosing the side,
                ' whether it is a line or an arc.
                If INDEX = 0 Then
                    If OBJEKTY_PROFILU(INDEX).JE_L = True Then
                        RIADOK += 1
                        TEMP_TEXT += RIADOK_INTERPOLACIE_HEIDENHAIN_LINEAR(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, True, G41_G42, REGISTER_KOREKCIE_D, False)
                    End If
                    If OBJEKTY_PROFILU(INDEX).JE_K = True Then
                        RIADOK += 1
                        TEMP_TEXT += RIADOK_INTERPOLACIE_HEIDENHAIN_CIRCULAR(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, True, G41_G42, REGISTER_KOREKCIE_D, False)
                        RIADOK += 1
                    End If
                Else
                    If OBJEKTY_PROFILU(INDEX).JE_L = True Then
                        RIADOK += 1
                        TEMP_TEXT += RIADOK_INTERPOLACIE_HEIDENHAIN_LINEAR(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, False, G41_G42, REGISTER_KOREKCIE_D, False)
                    End If
                    If OBJEKTY_PROFILU(INDEX).JE_K = True Then
                        RIADOK += 1
                        TEMP_TEXT += RIADOK_INTERPOLACIE_HEIDENHAIN_CIRCULAR(RIADOK, OBJEKTY_PROFILU(INDEX), NUL_BOD, POSUV, UROVEN_Z, False, G41_G42, REGISTER_KOREKCIE_D, False)
                        RIADOK += 1
                    End If
                End If
            Next
        End If

        Return TEMP_TEXT
    End Function


    ''' <summary>
    ''' Emits one straight block to the line's end point (X2Y2) shifted to the zero point, at height
    ''' Z_SUR; the line's start point is not used. For an approach with correction, it adds the side
    ''' token, the feed and a register word built from CELE_CISLO(REGISTER_D). For a departure with
    ''' correction, it adds the cancel token and the feed instead. Without correction, both cases
    ''' give only the linear token and the feed.
    ''' </summary>
    Function DRAHA_NABEHU_VYBEH_NA_PRIAMO_FANUC(ByVal RIADOK As Integer, ByVal L As Form1.USECKA, ByVal S_KOREKCIOU As Boolean, ByVal G41_G42 As Boolean, ByVal NUL_B As Form1.POCIATOK_FREZOVANIA, ByVal POSUV As Double, ByVal NABEH_VYBEH As Boolean, ByVal REGISTER_D As Integer, ByVal Z_SUR As Double) As String
        Dim BOD_POHYBU As New Form1.B
        BOD_POHYBU = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(Form1.PARAMETER_L_X2Y2(L), NUL_B)
        Dim BOD_POHYBU_TEXT As String = "X" & Form1.CISLO(BOD_POHYBU.X) & " Y" & Form1.CISLO(BOD_POHYBU.Y) & " Z" & Form1.CISLO(Z_SUR)
        Dim PRIDAVANIE_INSTRUKCIE As String = ""
        If NABEH_VYBEH = True Then
            If S_KOREKCIOU = True Then
                Dim KOREKCIA As String = ""
                If G41_G42 = True Then KOREKCIA = Form_NASTAVENIA.TextBox_fanuc_krekcia_polomeru_zlava.Text
                If G41_G42 = False Then KOREKCIA = Form_NASTAVENIA.TextBox_fanuc_krekcia_polomeru_zprava.Text
                PRIDAVANIE_INSTRUKCIE = Form_NASTAVENIA.TextBox_fanuc_linearna_interpolacia.Text & " " & KOREKCIA & " " & Form_NASTAVENIA.TextBox_fanuc_posuv.Text & Form1.CISLO(POSUV) & " " & Form_NASTAVENIA.TextBox_fanuc_korekcia_polomeru.Text & CELE_CISLO(REGISTER_D)
            End If
            If S_KOREKCIOU = False Then PRIDAVANIE_INSTRUKCIE = Form_NASTAVENIA.TextBox_fanuc_linearna_interpolacia.Text & " " & Form_NASTAVENIA.TextBox_fanuc_posuv.Text & Form1.CISLO(POSUV)

        End If
        If NABEH_VYBEH = False Then
            If S_KOREKCIOU = True Then
                PRIDAVANIE_INSTRUKCIE = Form_NASTAVENIA.TextBox_fanuc_linearna_interpolacia.Text & " " & Form_NASTAVENIA.TextBox_fanuc_zrusenie_korekcie_polomeru.Text & " " & Form_NASTAVENIA.TextBox_fanuc_posuv.Text & Form1.CISLO(POSUV)
            End If
            If S_KOREKCIOU = False Then PRIDAVANIE_INSTRUKCIE = Form_NASTAVENIA.TextBox_fanuc_linearna_interpolacia.Text & " " & Form_NASTAVENIA.TextBox_fanuc_posuv.Text & Form1.CISLO(POSUV)

        End If


        ' Block order here is number, instruction, then coordinates.
        Return CISLO_RIADKU(RIADOK) & " " & PRIDAVANIE_INSTRUKCIE & " " & BOD_POHYBU_TEXT & Environment.NewLine
    End Function
    ''' <summary>
    ''' Makes the same choices as the FANUC straight block, with three differences: the line number
    ''' is written raw without CISLO_RIADKU, there is no register word, and the feed comes after the
    ''' coordinates.
    ''' </summary>
    Function DRAHA_NABEHU_VYBEH_NA_PRIAMO_HEIDENHAIN(ByVal RIADOK As Integer, ByVal L As Form1.USECKA, ByVal S_KOREKCIOU As Boolean, ByVal G41_G42 As Boolean, ByVal NUL_B As Form1.POCIATOK_FREZOVANIA, ByVal POSUV As Double, ByVal NABEH_VYBEH As Boolean, ByVal REGISTER_D As Integer, ByVal Z_SUR As Double) As String
        Dim BOD_POHYBU As New Form1.B
        BOD_POHYBU = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(Form1.PARAMETER_L_X2Y2(L), NUL_B)
        Dim BOD_POHYBU_TEXT As String = "X" & Form1.CISLO(BOD_POHYBU.X) & " Y" & Form1.CISLO(BOD_POHYBU.Y) & " Z" & Form1.CISLO(Z_SUR)
        Dim PRIDAVANIE_INSTRUKCIE As String = ""
        If NABEH_VYBEH = True Then
            If S_KOREKCIOU = True Then
                Dim KOREKCIA As String = ""
                If G41_G42 = True Then KOREKCIA = Form_NASTAVENIA.TextBox_H_korekcia_z_lava.Text
                If G41_G42 = False Then KOREKCIA = Form_NASTAVENIA.TextBox_H_korekcia_z_prava.Text
                PRIDAVANIE_INSTRUKCIE = Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text & " " & KOREKCIA
            End If
            If S_KOREKCIOU = False Then PRIDAVANIE_INSTRUKCIE = Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text
        End If
        If NABEH_VYBEH = False Then
            If S_KOREKCIOU = True Then
                PRIDAVANIE_INSTRUKCIE = Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text & " " & Form_NASTAVENIA.TextBox_H_zrusenie_korekcie_polomeru.Text
            End If
            If S_KOREKCIOU = False Then PRIDAVANIE_INSTRUKCIE = Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text
        End If
        ' The feed is appended at the end of the block here, whereas the FANUC version places it
        ' among the instruction words.
        Return RIADOK & " " & PRIDAVANIE_INSTRUKCIE & " " & BOD_POHYBU_TEXT & " " & Form_NASTAVENIA.TextBox_H_posuv.Text & Form1.CISLO(POSUV) & Environment.NewLine
    End Function

    Private Sub Form_vyber_postup_pre_nc_kod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Form_vyber_postup_pre_nc_kod_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing this form, by any means, always calls Form1.ZRUS_VSETKY_INSTRUKCIE.
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    ''' <summary>
    ''' Writes three lines in a fixed order: controller choice (true when the FANUC radio is
    ''' checked), syntax colouring, and open simulator. Each line is "&lt;true&gt;" or
    ''' "&lt;false&gt;", then a label and ";". The paired complementary Ifs guarantee exactly one
    ''' line per setting.
    ''' </summary>
    Sub ULOZIT_NASTAVENIA_DO_SUBORU_CNC_VYSTUP() 'Hlavne pre otvorenie form editor a potom simulacia buder mat projekt v starom rozmere
        'Z POLE Ulozenie do suboru
        Dim tempString As String = ""
        If RadioButton_FANUC.Checked = True Then tempString += "<true> - fanuc or heidenhein ;" + Environment.NewLine
        If RadioButton_FANUC.Checked = False Then tempString += "<false> - fanuc or heidenhein ;" + Environment.NewLine
        If CheckBox_zvyrazni_syntax.Checked = True Then tempString += "<true> - syntax color ;" + Environment.NewLine
        If CheckBox_zvyrazni_syntax.Checked = False Then tempString += "<false> - syntax color ;" + Environment.NewLine
        If CheckBox_otvorit_simulator.Checked = False Then tempString += "<false> - open simulator ;" + Environment.NewLine
        If CheckBox_otvorit_simulator.Checked = True Then tempString += "<true> - open simulator ;" + Environment.NewLine
        Dim FILE_SETTING_NAME As String = "frm_cnc_output"
        ' The file lies under the application startup folder in SILEXDATA and FRMSETTING.
        ' WriteAllText replaces any existing content and throws if that folder does not exist.
        Dim TEXT_SETTING_FILE As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "FRMSETTING" & Path.DirectorySeparatorChar & FILE_SETTING_NAME
        System.IO.File.WriteAllText(TEXT_SETTING_FILE, tempString)
    End Sub

    Private Sub CheckBox_zvyrazni_syntax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_zvyrazni_syntax.CheckedChanged
        ' Keeps Form_EDITOR.ZAFARBIT equal to the check box on every change.
        If CheckBox_zvyrazni_syntax.Checked = True Then Form_EDITOR.ZAFARBIT = True
        If CheckBox_zvyrazni_syntax.Checked = False Then Form_EDITOR.ZAFARBIT = False
    End Sub




    ''' <summary>
    ''' Example: "a", "b" and "c" joined by newlines, with maxLines 2, return "a" and "b" joined by
    ''' one newline. A trailing newline counts as an extra empty line. A maxLines of zero or less
    ''' returns an empty string, because Take yields nothing. Only Environment.NewLine is treated as
    ''' a separator, so a bare line feed does not split.
    ''' </summary>
    Function TruncateLines(ByVal input As String, ByVal maxLines As Integer) As String
        ' Prevent errors with null/empty input
        If String.IsNullOrEmpty(input) Then Return String.Empty

        ' Split string into array of lines. Keep empty lines (don't remove them).
        Dim lines() As String = input.Split({Environment.NewLine}, StringSplitOptions.None)

        ' Return input unaltered if less than max lines
        If lines.Length <= maxLines Then Return input

        ' Join lines using Linq
        Return String.Join(Environment.NewLine, lines.Take(maxLines))
    End Function


    ''' <summary>
    ''' While HEIDENHAIN is selected, any change forces the box off. The assignment raises
    ''' CheckedChanged once more, but that pass sets False again without a change, so it does not
    ''' loop.
    ''' </summary>
    Private Sub CheckBox_otvorit_simulator_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_otvorit_simulator.CheckedChanged
        If RadioButton_HEIDENHAIN.Checked = True Then CheckBox_otvorit_simulator.Checked = False
    End Sub
End Class
