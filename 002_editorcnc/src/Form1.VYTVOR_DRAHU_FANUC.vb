' Turns a parsed program, one entry per line, into a chain of 3D path segments, walking the lines
' in order and keeping modal state across them: the active work offset (G54–G58), absolute or
' incremental mode, and one shared motion-or-cycle code. Coordinates given on a line update a
' persistent target. A tool change (an M tool-change entry or G30 on that line) then takes
' priority and moves to the tool-change reference point; otherwise the modal code picks a drilling
' cycle, a rapid, a feed move or an arc, each built by a path helper. Every segment is appended to
' the returned array tagged with its line index, while marker points go to BODYDRAHY and messages
' to TOOLPATH_ERRORS, which this method only appends to and never clears. After emitting, each
' branch reads the carried tool position back from the end of the last segment.
Imports System
Imports System.Drawing.Drawing2D


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the toolpath for the whole list X in one pass. Position, target, offset and mode all
    ''' live in locals, so each call starts again from the default position with G54, G90 and no
    ''' active motion code.
    ''' </summary>
    Public Function VYTVOR_DRAHU_FANUC(ByVal X As List(Of RIADKY)) As Line3D()
        ' Returns Nothing only when the list holds exactly one entry. An empty list skips the loop
        ' and returns the empty array from below.
        If X.Count - 1 = 0 Then Return Nothing  'Ak je prazdny program tak vykoncim podprogram vrati prazdny "nothing"

        ' Grows one element at a time with ReDim Preserve; each element's LINE field is set to the
        ' index of the list entry that produced it.
        Dim N() As Line3D = New Line3D() {} 'vytvorim si prazdne pole do ktoreho budem ukladat naformatovane data z pola kodov


        'ZOZNAM VSETKYCH BODOV KTORE BUDEM POTREBOVAT 
        Dim DEFAULT_POINT_POS As Point3D
        ' The settings values are read once at the start, so changing them while this runs has no
        ' effect on this call.
        DEFAULT_POINT_POS.POPIS = "DEFAULT_POINT_POS"
        DEFAULT_POINT_POS.X = Moznosti_stroja.NumericUpDown_Vychodzia_pozicia_X.Value
        DEFAULT_POINT_POS.Y = Moznosti_stroja.NumericUpDown_Vychodzia_pozicia_Y.Value
        DEFAULT_POINT_POS.Z = Moznosti_stroja.NumericUpDown_Vychodzia_pozicia_Z.Value

        ' Used twice: as the target of tool-change moves, and as the fallback for any axis that
        ' has not been given since the last tool change.
        Dim REF_POINT_TOOL_CHANGE As Point3D
        REF_POINT_TOOL_CHANGE.POPIS = "REF P. TOOL CHANGE"
        REF_POINT_TOOL_CHANGE.X = Moznosti_stroja.NumericUpDown_TOOL_CHANGE_REF_X.Value
        REF_POINT_TOOL_CHANGE.Y = Moznosti_stroja.NumericUpDown_TOOL_CHANGE_REF_Y.Value
        REF_POINT_TOOL_CHANGE.Z = Moznosti_stroja.NumericUpDown_TOOL_CHANGE_REF_Z.Value

        Dim REF_POINT_MACHINE_MIN As Point3D
        REF_POINT_MACHINE_MIN.POPIS = "REF P. MACHINE MIN"
        REF_POINT_MACHINE_MIN.X = Moznosti_stroja.NumericUpDown_ref_machine_min_x.Value
        REF_POINT_MACHINE_MIN.Y = Moznosti_stroja.NumericUpDown_ref_machine_min_y.Value
        REF_POINT_MACHINE_MIN.Z = Moznosti_stroja.NumericUpDown_ref_machine_min_z.Value

        Dim REF_POINT_MACHINE_MAX As Point3D
        REF_POINT_MACHINE_MAX.POPIS = "REF P. MACHINE MAX"
        REF_POINT_MACHINE_MAX.X = Moznosti_stroja.NumericUpDown_ref_machine_max_x.Value
        REF_POINT_MACHINE_MAX.Y = Moznosti_stroja.NumericUpDown_ref_machine_max_y.Value
        REF_POINT_MACHINE_MAX.Z = Moznosti_stroja.NumericUpDown_ref_machine_max_z.Value

        ' The five work offsets G54 to G58 are read from settings here. The G-code loop copies one
        ' of them into ABSOLUTE_NULL_BOD whenever its code appears.
        Dim G54_POINT As Point3D
        G54_POINT.POPIS = "G54"
        G54_POINT.X = Moznosti_stroja.NumericUpDown_g54_x.Value
        G54_POINT.Y = Moznosti_stroja.NumericUpDown_g54_y.Value
        G54_POINT.Z = Moznosti_stroja.NumericUpDown_g54_z.Value

        Dim G55_POINT As Point3D
        G55_POINT.POPIS = "G55"
        G55_POINT.X = Moznosti_stroja.NumericUpDown_g55_x.Value
        G55_POINT.Y = Moznosti_stroja.NumericUpDown_g55_y.Value
        G55_POINT.Z = Moznosti_stroja.NumericUpDown_g55_z.Value

        Dim G56_POINT As Point3D
        G56_POINT.POPIS = "G56"
        G56_POINT.X = Moznosti_stroja.NumericUpDown_g56_x.Value
        G56_POINT.Y = Moznosti_stroja.NumericUpDown_g56_y.Value
        G56_POINT.Z = Moznosti_stroja.NumericUpDown_g56_z.Value

        Dim G57_POINT As Point3D
        G57_POINT.POPIS = "G57"
        G57_POINT.X = Moznosti_stroja.NumericUpDown_g57_x.Value
        G57_POINT.Y = Moznosti_stroja.NumericUpDown_g57_y.Value
        G57_POINT.Z = Moznosti_stroja.NumericUpDown_g57_z.Value

        Dim G58_POINT As Point3D
        G58_POINT.POPIS = "G58"
        G58_POINT.X = Moznosti_stroja.NumericUpDown_g58_x.Value
        G58_POINT.Y = Moznosti_stroja.NumericUpDown_g58_y.Value
        G58_POINT.Z = Moznosti_stroja.NumericUpDown_g58_z.Value



        'TOTO JE BOD NA KTORY URCC NULY V OBRABACIE
        Dim ABSOLUTE_NULL_BOD As Point3D
        ' The active work offset. Targets in CIEL are relative to it, while POZICIA_UZLU and the
        ' reference points are not, which is why the code subtracts ABSOLUTE_NULL_BOD when turning
        ' a reference point into a target.
        ABSOLUTE_NULL_BOD = G54_POINT
        ABSOLUTE_NULL_BOD.POPIS = G54_POINT.POPIS


        'DEFAULT NASTAVENIA PRI ZACIATKU PREKLADU
        Dim POSUVNY_KOD_G90_G91 As Boolean = True   'True =90 False = 91 
        Dim POSUVNY_KOD_G00_G01_G02_G03 As Integer = 0
        Dim POSUVNY_KOD_G81_G82_G83_G84 As Integer = 0
        Dim UI As Integer = 0



        ' Holds one code shared by motions and cycles: -1 for none, 0 to 3 for G00–G03, 81 to 84
        ' for the drilling cycles. While it is -1, a line only produces output if it triggers a
        ' tool change.
        Dim POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE As Integer = -1

        Dim POZICIA_UZLU As Point3D = DEFAULT_POINT_POS
        ' Persists across lines, so an axis missing on a line keeps its value from the last line
        ' that gave it or from the last tool change.
        Dim CIEL As New Point3D
        CIEL.POPIS = "CIEL"
        CIEL.X = 0
        CIEL.Y = 0
        CIEL.Z = 0

        Dim CIEL_IJK As New Point3D
        CIEL_IJK.POPIS = "CIEL_IJK"
        CIEL_IJK.X = 0
        CIEL_IJK.Y = 0
        CIEL_IJK.Z = 0

        ' The last R value seen. It is passed both to the R-form arc and, as a parameter, to every
        ' drilling-cycle helper.
        Dim O_POLOMER As Double = 0
        Dim O_POLOMER_JE_ZADANY_CEZ_R As Boolean = False    'ak by sa nenasiel polomer ktory chcem
        Dim O_POLOMER_CEZ_Q_na_vrtacie_cykly As Double = 0

        ' Once set to True nothing here resets it. The retract height below is therefore fixed by
        ' the first drilling cycle of the whole program.
        Dim Z_OFFSET_G98__JE_AKTIVNE_ As Boolean = False
        Dim Z_OFFSET_G98__POCETIADKO_VRTNI As Double = 0


        ' Set by an M tool-change entry on the current line or by a G30 on the current line. It is
        ' cleared again inside the tool-change branch, so each trigger gives one move.
        Dim GCODE_TOOL_CHANGE As Boolean = False
        ' Declared outside the loop, so each flag means "this axis was given at some point since
        ' the last tool change" and not only on this line.
        Dim ZADANE_MOVE_X As Boolean = False
        Dim ZADANE_MOVE_Y As Boolean = False
        Dim ZADANE_MOVE_Z As Boolean = False

        ' One pass per program line. Continue For skips lines that have nothing to move, and Exit
        ' For after a bad arc stops the pass and returns the segments built so far.
        For cc = 0 To X.Count - 1

            ' Reset per line so that an R given on an earlier line does not make a later arc use
            ' the radius form.
            O_POLOMER_JE_ZADANY_CEZ_R = False
            ' These two flags, unlike ZADANE_MOVE_X/Y/Z, cover only the current line and decide
            ' whether G00, G01 or an arc has anything to do.
            Dim ZADANE_MOVE_XYZ As Boolean = False
            Dim ZADANE_MOVE_IJK As Boolean = False

#Region "COORDINATE INPUT"
            ' A parameter counts only when its LINE field equals the current index cc. An entry
            ' whose LINE differs leaves CIEL unchanged and does not mark the axis as given.
            If X(cc).PARAMETRE_KODU.X.LINE = cc Then
                CIEL.X = X(cc).PARAMETRE_KODU.X.PLAVAJUCE_C
                ZADANE_MOVE_XYZ = True
                ZADANE_MOVE_X = True
            End If
            If X(cc).PARAMETRE_KODU.Y.LINE = cc Then
                CIEL.Y = X(cc).PARAMETRE_KODU.Y.PLAVAJUCE_C
                ZADANE_MOVE_XYZ = True
                ZADANE_MOVE_Y = True
            End If
            If X(cc).PARAMETRE_KODU.Z.LINE = cc Then
                CIEL.Z = X(cc).PARAMETRE_KODU.Z.PLAVAJUCE_C
                ZADANE_MOVE_XYZ = True
                ZADANE_MOVE_Z = True
            End If

            If X(cc).PARAMETRE_KODU.I.LINE = cc Then
                CIEL_IJK.X = X(cc).PARAMETRE_KODU.I.PLAVAJUCE_C
                ZADANE_MOVE_IJK = True
            End If
            If X(cc).PARAMETRE_KODU.J.LINE = cc Then
                CIEL_IJK.Y = X(cc).PARAMETRE_KODU.J.PLAVAJUCE_C
                ZADANE_MOVE_IJK = True
            End If
            If X(cc).PARAMETRE_KODU.K.LINE = cc Then
                CIEL_IJK.Z = X(cc).PARAMETRE_KODU.K.PLAVAJUCE_C
                ZADANE_MOVE_IJK = True
            End If

            ' Only an R on this very line sets the flag, which is what chooses the R form over IJK
            ' for an arc further down.
            If X(cc).PARAMETRE_KODU.R.LINE = cc Then
                O_POLOMER = X(cc).PARAMETRE_KODU.R.PLAVAJUCE_C
                O_POLOMER_JE_ZADANY_CEZ_R = True
            End If
            ' Stored whenever it appears on this line and kept for later lines otherwise.
            If X(cc).PARAMETRE_KODU.Q.LINE = cc Then
                O_POLOMER_CEZ_Q_na_vrtacie_cykly = X(cc).PARAMETRE_KODU.Q.PLAVAJUCE_C
            End If
#End Region

            'kontrola kodov Mcode
            For cc0 = 0 To X(cc).PARAMETRE_KODU.TOOL_CHANGE_M_ALL.Length - 1
                ' Only tool-change entries whose LINE equals cc trigger the move, so an entry
                ' carried from an earlier line does not repeat it.
                If cc = X(cc).PARAMETRE_KODU.TOOL_CHANGE_M_ALL(cc0).LINE Then GCODE_TOOL_CHANGE = True
            Next

            'kontrola kodov Gcode
            For cc1 = 0 To X(cc).PARAMETRE_KODU.G_CODES.Length - 1


            ' No LINE test is applied to the offset codes, so an entry seen on any line re-selects
            ' that offset. If several offset codes appear, the last one in array order wins.
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 54 Then ABSOLUTE_NULL_BOD = G54_POINT
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 55 Then ABSOLUTE_NULL_BOD = G55_POINT
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 56 Then ABSOLUTE_NULL_BOD = G56_POINT
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 57 Then ABSOLUTE_NULL_BOD = G57_POINT
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 58 Then ABSOLUTE_NULL_BOD = G58_POINT

            ' G30 moves to the tool change reference point and is handled like a tool change on
            ' the line that holds it, as the G codes carry on to later lines.
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 30 And X(cc).PARAMETRE_KODU.G_CODES(cc1).LINE = cc Then GCODE_TOOL_CHANGE = True

            ' G90 and G91 are also applied without a LINE test; with both present, the later entry
            ' in the array decides.
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 90 Then POSUVNY_KOD_G90_G91 = True  'nastavenie absolutneho posuvu 
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 91 Then POSUVNY_KOD_G90_G91 = False  'nastavenie inkremetalneho posuvu 


            ' Motion codes and cycle codes overwrite the same variable, so a G00–G03 cancels a
            ' running cycle and a G81–G84 replaces the motion mode.
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 0 Then POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 0 'posuvny kod
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 1 Then POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 1 'posuvny kod
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 2 Then POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 2 'posuvny kod
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 3 Then POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 3 'posuvny kod


            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 81 Then POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 81 'vrtaci cyklus
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 82 Then POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 82 'vrtaci cyklus
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 83 Then POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 83 'vrtaci cyklus
            If X(cc).PARAMETRE_KODU.G_CODES(cc1).CELE_C = 84 Then POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 84 'vrtaci cyklus

            Next

            ' Checked before the modal code, so a line with a tool change never also runs its
            ' motion or cycle, even if coordinates were given.
            If GCODE_TOOL_CHANGE = True Then     'presun na referencny bod vymeny nastroja
                ' Clearing the axes makes any axis left out of the following moves fall back to
                ' the reference point, with an error logged.
                ZADANE_MOVE_X = False
                ZADANE_MOVE_Y = False
                ZADANE_MOVE_Z = False

                ' One straight line from the current position to the reference point. Both ends
                ' are outside the work offset, so no offset or G90/G91 handling is applied.
                Dim R_REFERENCE_POINT_TOOL_CHANGE_AS_line As Line3D
                R_REFERENCE_POINT_TOOL_CHANGE_AS_line.X1 = POZICIA_UZLU.X
                R_REFERENCE_POINT_TOOL_CHANGE_AS_line.Y1 = POZICIA_UZLU.Y
                R_REFERENCE_POINT_TOOL_CHANGE_AS_line.Z1 = POZICIA_UZLU.Z
                R_REFERENCE_POINT_TOOL_CHANGE_AS_line.X2 = REF_POINT_TOOL_CHANGE.X
                R_REFERENCE_POINT_TOOL_CHANGE_AS_line.Y2 = REF_POINT_TOOL_CHANGE.Y
                R_REFERENCE_POINT_TOOL_CHANGE_AS_line.Z2 = REF_POINT_TOOL_CHANGE.Z
                R_REFERENCE_POINT_TOOL_CHANGE_AS_line.LINE = cc

                ' Rapid-style moves share this red dotted pen, which is set again on each piece
                ' after splitting.
                Dim MARKER_TOOLCHANGE_stevec As Pen = New Pen(Brushes.Red, 1)
                MARKER_TOOLCHANGE_stevec.DashStyle = DashStyle.Dot
                R_REFERENCE_POINT_TOOL_CHANGE_AS_line.STYL = MARKER_TOOLCHANGE_stevec


                'docasny zoznam trojrozmernych ciar ktore v nom vytvorim zdelenim z vacsieho
                Dim R_SEGMENTS As List(Of Line3D) = New List(Of Line3D)

                ' The straight move goes to SplitMove, and the list it returns is what ends up in
                ' N and in the markers.
                R_SEGMENTS = SplitMove(R_REFERENCE_POINT_TOOL_CHANGE_AS_line, True)
                For ccr = 0 To R_SEGMENTS.Count - 1


                    ' Appending pattern: with N of length 3, ReDim Preserve N(3) makes length 4
                    ' and the new piece is written to N(3).
                    ReDim Preserve N(N.Length - 1 + 1)
                    N(N.Length - 1) = R_SEGMENTS(ccr)
                    N(N.Length - 1).LINE = cc
                    N(N.Length - 1).STYL = MARKER_TOOLCHANGE_stevec

                Next
                ' Taken from the end of the last element of N, which assumes at least one segment
                ' has been appended by now.
                POZICIA_UZLU.X = N(N.Length - 1).X2
                POZICIA_UZLU.Y = N(N.Length - 1).Y2
                POZICIA_UZLU.Z = N(N.Length - 1).Z2

                GCODE_TOOL_CHANGE = False
                ' Marker points for the pieces, labelled with this line's text and the tool-change
                ' tag.
                BODYDRAHY.AddRange(BODY_DRAHY(R_SEGMENTS.ToArray, RIADOK_NA_RETAZEC(cc) & " (VYMENA)"))


                'ciel sa nastavi na referencny bod vymeny nastroja
                CIEL.X = REF_POINT_TOOL_CHANGE.X - ABSOLUTE_NULL_BOD.X
                CIEL.Y = REF_POINT_TOOL_CHANGE.Y - ABSOLUTE_NULL_BOD.Y
                CIEL.Z = REF_POINT_TOOL_CHANGE.Z - ABSOLUTE_NULL_BOD.Z


                ' Cancels the motion code, so the lines after a tool change stay still until a new
                ' G00–G03 or G81–G84 appears.
                POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = -1


                'vykonanie prikazu  G81
            ElseIf POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 81 Then
                Dim O_HLBKA_VRTACIEHO_CYKLU_GCODE_81 As Double = O_POLOMER_CEZ_Q_na_vrtacie_cykly


                ' The retract height is taken once, at the first drilling cycle, from the Z value
                ' stored on the previous line. Nothing in this function resets it, and a cycle on
                ' the first line takes the current position instead.
                If Z_OFFSET_G98__JE_AKTIVNE_ = False Then
                    Z_OFFSET_G98__JE_AKTIVNE_ = True
                    Z_OFFSET_G98__POCETIADKO_VRTNI = If(cc > 0, X(cc - 1).PARAMETRE_KODU.Z.PLAVAJUCE_C, POZICIA_UZLU.Z - ABSOLUTE_NULL_BOD.Z)
                End If

                'CEZ G98 G99 sa urci navrat vrtacieho cyklu
                Dim G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_81 As Boolean = False
                For G98_G99_code_GCODE_81 = 0 To X(cc).PARAMETRE_KODU.G_CODES.Length - 1
                    If X(cc).PARAMETRE_KODU.G_CODES(G98_G99_code_GCODE_81).CELE_C = 98 Then G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_81 = True : Exit For

                    If X(cc).PARAMETRE_KODU.G_CODES(G98_G99_code_GCODE_81).CELE_C = 99 Then G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_81 = False : Exit For

                Next

                'Výpočet základovej polohy
                Dim STOJANOVA_POZICIA_GCODE_81 As New Point3D
                ' In a single-line If, every colon-separated statement after Else belongs to the
                ' Else, so the error entry is added only when the axis has not been given since
                ' the last tool change.
                If ZADANE_MOVE_X = True Then STOJANOVA_POZICIA_GCODE_81.X = CIEL.X Else STOJANOVA_POZICIA_GCODE_81.X = REF_POINT_TOOL_CHANGE.X - ABSOLUTE_NULL_BOD.X : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate X"
                If ZADANE_MOVE_Y = True Then STOJANOVA_POZICIA_GCODE_81.Y = CIEL.Y Else STOJANOVA_POZICIA_GCODE_81.Y = REF_POINT_TOOL_CHANGE.Y - ABSOLUTE_NULL_BOD.Y : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Y"
                If ZADANE_MOVE_Z = True Then STOJANOVA_POZICIA_GCODE_81.Z = CIEL.Z Else STOJANOVA_POZICIA_GCODE_81.Z = REF_POINT_TOOL_CHANGE.Z - ABSOLUTE_NULL_BOD.Z : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Z"

                Dim CYKLUS_G81_DRAHA As List(Of Line3D) = New List(Of Line3D)
                ' The helper gets the mode, current position, hole position, active offset, last R
                ' value, retract height and G98/G99 flag, and returns the cycle's segments in
                ' order.
                CYKLUS_G81_DRAHA = draha_vrtaci_cyklus_G81(POSUVNY_KOD_G90_G91, POZICIA_UZLU, STOJANOVA_POZICIA_GCODE_81, ABSOLUTE_NULL_BOD, O_POLOMER, Z_OFFSET_G98__POCETIADKO_VRTNI, G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_81)
                ' Every cycle segment is tagged with this line's index and keeps whatever style
                ' the helper gave it.
                For PREPLN_1 = 0 To CYKLUS_G81_DRAHA.Count - 1
                    ReDim Preserve N(N.Length - 1 + 1)
                    N(N.Length - 1) = CYKLUS_G81_DRAHA(PREPLN_1)
                    N(N.Length - 1).LINE = cc
                Next


                ' One yellow marker per segment end. Only the first four get a text naming the
                ' stage of the cycle; any further ones keep an empty label.
                For nj = 0 To CYKLUS_G81_DRAHA.Count - 1
                    Dim tmpos0 As Point3D
                    tmpos0.POPIS = ""
                    tmpos0.FARBA = Color.Yellow
                    tmpos0.X = CYKLUS_G81_DRAHA(nj).X2
                    tmpos0.Y = CYKLUS_G81_DRAHA(nj).Y2
                    tmpos0.Z = CYKLUS_G81_DRAHA(nj).Z2
                    If nj = 0 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (PREJAZD NA POZICIU VRTANIA) " & CStr(nj)
                    If nj = 1 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (NABEH NA START HLBKU) " & CStr(nj)
                    If nj = 2 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (POHYB DO CIELOVEJ HLBKY) " & CStr(nj)
                    If nj = 3 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (NAVRAT NA PREJAZDOVU VYSKU) " & CStr(nj)
                    BODYDRAHY.Add(tmpos0)

                Next

                ' The next line starts from the end of the cycle's last segment, which depends on
                ' the G98/G99 choice made in the helper.
                POZICIA_UZLU.X = N(N.Length - 1).X2
                POZICIA_UZLU.Y = N(N.Length - 1).Y2
                POZICIA_UZLU.Z = N(N.Length - 1).Z2

                'vykonanie prikazu  G82
            ElseIf POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 82 Then
                Dim O_HLBKA_VRTACIEHO_CYKLU_GCODE_82 As Double = O_POLOMER_CEZ_Q_na_vrtacie_cykly

                ' Shares the same once-only retract height with the other cycles, so whichever
                ' cycle runs first fixes it for all.
                If Z_OFFSET_G98__JE_AKTIVNE_ = False Then
                    Z_OFFSET_G98__JE_AKTIVNE_ = True
                    Z_OFFSET_G98__POCETIADKO_VRTNI = If(cc > 0, X(cc - 1).PARAMETRE_KODU.Z.PLAVAJUCE_C, POZICIA_UZLU.Z - ABSOLUTE_NULL_BOD.Z)
                End If

                'CEZ G98 G99 sa urci navrat vrtacieho cyklu
                Dim G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_82 As Boolean = False
                For G98_G99_code_GCODE_82 = 0 To X(cc).PARAMETRE_KODU.G_CODES.Length - 1
                    If X(cc).PARAMETRE_KODU.G_CODES(G98_G99_code_GCODE_82).CELE_C = 98 Then G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_82 = True : Exit For

                    If X(cc).PARAMETRE_KODU.G_CODES(G98_G99_code_GCODE_82).CELE_C = 99 Then G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_82 = False : Exit For

                Next

                'Výpočet základovej polohy
                Dim STOJANOVA_POZICIA_GCODE_82 As New Point3D
                If ZADANE_MOVE_X = True Then STOJANOVA_POZICIA_GCODE_82.X = CIEL.X Else STOJANOVA_POZICIA_GCODE_82.X = REF_POINT_TOOL_CHANGE.X - ABSOLUTE_NULL_BOD.X : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate X"
                If ZADANE_MOVE_Y = True Then STOJANOVA_POZICIA_GCODE_82.Y = CIEL.Y Else STOJANOVA_POZICIA_GCODE_82.Y = REF_POINT_TOOL_CHANGE.Y - ABSOLUTE_NULL_BOD.Y : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Y"
                If ZADANE_MOVE_Z = True Then STOJANOVA_POZICIA_GCODE_82.Z = CIEL.Z Else STOJANOVA_POZICIA_GCODE_82.Z = REF_POINT_TOOL_CHANGE.Z - ABSOLUTE_NULL_BOD.Z : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Z"

                Dim CYKLUS_G82_DRAHA As List(Of Line3D) = New List(Of Line3D)
                ' Same argument list as for G81, so switching between cycles changes only the
                ' helper that draws the path.
                CYKLUS_G82_DRAHA = draha_vrtaci_cyklus_G82(POSUVNY_KOD_G90_G91, POZICIA_UZLU, STOJANOVA_POZICIA_GCODE_82, ABSOLUTE_NULL_BOD, O_POLOMER, Z_OFFSET_G98__POCETIADKO_VRTNI, G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_82)

                For PREPLN_1 = 0 To CYKLUS_G82_DRAHA.Count - 1
                    ReDim Preserve N(N.Length - 1 + 1)
                    N(N.Length - 1) = CYKLUS_G82_DRAHA(PREPLN_1)
                    N(N.Length - 1).LINE = cc
                Next

                For nj = 0 To CYKLUS_G82_DRAHA.Count - 1
                    Dim tmpos0 As Point3D
                    tmpos0.POPIS = ""
                    tmpos0.FARBA = Color.Yellow
                    tmpos0.X = CYKLUS_G82_DRAHA(nj).X2
                    tmpos0.Y = CYKLUS_G82_DRAHA(nj).Y2
                    tmpos0.Z = CYKLUS_G82_DRAHA(nj).Z2
                    If nj = 0 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (PREJAZD NA POZICIU VRTANIA) " & CStr(nj)
                    If nj = 1 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (NABEH NA START HLBKU) " & CStr(nj)
                    If nj = 2 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (POHYB DO CIELOVEJ HLBKY) " & CStr(nj)
                    If nj = 3 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (NAVRAT NA PREJAZDOVU VYSKU) " & CStr(nj)
                    BODYDRAHY.Add(tmpos0)
                Next


                POZICIA_UZLU.X = N(N.Length - 1).X2
                POZICIA_UZLU.Y = N(N.Length - 1).Y2
                POZICIA_UZLU.Z = N(N.Length - 1).Z2

                'vykonanie prikazu  G83
            ElseIf POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 83 Then
                Dim O_HLBKA_VRTACIEHO_CYKLU_GCODE_83 As Double = O_POLOMER_CEZ_Q_na_vrtacie_cykly

                If Z_OFFSET_G98__JE_AKTIVNE_ = False Then
                    Z_OFFSET_G98__JE_AKTIVNE_ = True
                    Z_OFFSET_G98__POCETIADKO_VRTNI = If(cc > 0, X(cc - 1).PARAMETRE_KODU.Z.PLAVAJUCE_C, POZICIA_UZLU.Z - ABSOLUTE_NULL_BOD.Z)
                End If

                'CEZ G98 G99 sa urci navrat vrtacieho cyklu
                Dim G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_83 As Boolean = False
                For G98_G99_code_GCODE_83 = 0 To X(cc).PARAMETRE_KODU.G_CODES.Length - 1
                    If X(cc).PARAMETRE_KODU.G_CODES(G98_G99_code_GCODE_83).CELE_C = 98 Then G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_83 = True : Exit For

                    If X(cc).PARAMETRE_KODU.G_CODES(G98_G99_code_GCODE_83).CELE_C = 99 Then G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_83 = False : Exit For

                Next


                'Výpočet základovej polohy
                Dim STOJANOVA_POZICIA_GCODE_83 As New Point3D
                If ZADANE_MOVE_X = True Then STOJANOVA_POZICIA_GCODE_83.X = CIEL.X Else STOJANOVA_POZICIA_GCODE_83.X = REF_POINT_TOOL_CHANGE.X - ABSOLUTE_NULL_BOD.X : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate X"
                If ZADANE_MOVE_Y = True Then STOJANOVA_POZICIA_GCODE_83.Y = CIEL.Y Else STOJANOVA_POZICIA_GCODE_83.Y = REF_POINT_TOOL_CHANGE.Y - ABSOLUTE_NULL_BOD.Y : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Y"
                If ZADANE_MOVE_Z = True Then STOJANOVA_POZICIA_GCODE_83.Z = CIEL.Z Else STOJANOVA_POZICIA_GCODE_83.Z = REF_POINT_TOOL_CHANGE.Z - ABSOLUTE_NULL_BOD.Z : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Z"

                Dim CYKLUS_G83_DRAHA As List(Of Line3D) = New List(Of Line3D)
                ' Retract height, G98/G99 flag and last R value are passed exactly as for the
                ' other cycles.
                CYKLUS_G83_DRAHA = draha_vrtaci_cyklus_G83(POSUVNY_KOD_G90_G91, POZICIA_UZLU, STOJANOVA_POZICIA_GCODE_83, ABSOLUTE_NULL_BOD, O_POLOMER, Z_OFFSET_G98__POCETIADKO_VRTNI, G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_83)

                For PREPLN_1 = 0 To CYKLUS_G83_DRAHA.Count - 1
                    ReDim Preserve N(N.Length - 1 + 1)
                    N(N.Length - 1) = CYKLUS_G83_DRAHA(PREPLN_1)
                    N(N.Length - 1).LINE = cc
                Next


                ' Markers reuse the four G81 label texts by segment index.
                For nj = 0 To CYKLUS_G83_DRAHA.Count - 1
                    Dim tmpos0 As Point3D
                    tmpos0.POPIS = ""
                    tmpos0.FARBA = Color.Yellow
                    tmpos0.X = CYKLUS_G83_DRAHA(nj).X2
                    tmpos0.Y = CYKLUS_G83_DRAHA(nj).Y2
                    tmpos0.Z = CYKLUS_G83_DRAHA(nj).Z2
                    If nj = 0 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (PREJAZD NA POZICIU VRTANIA) " & CStr(nj)
                    If nj = 1 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (NABEH NA START HLBKU) " & CStr(nj)
                    If nj = 2 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (POHYB DO CIELOVEJ HLBKY) " & CStr(nj)
                    If nj = 3 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (NAVRAT NA PREJAZDOVU VYSKU) " & CStr(nj)
                    BODYDRAHY.Add(tmpos0)
                Next


                POZICIA_UZLU.X = N(N.Length - 1).X2
                POZICIA_UZLU.Y = N(N.Length - 1).Y2
                POZICIA_UZLU.Z = N(N.Length - 1).Z2

                'vykonanie prikazu  G84
            ElseIf POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 84 Then

                Dim O_HLBKA_VRTACIEHO_CYKLU_GCODE_84 As Double = O_POLOMER_CEZ_Q_na_vrtacie_cykly
                If Z_OFFSET_G98__JE_AKTIVNE_ = False Then
                    Z_OFFSET_G98__JE_AKTIVNE_ = True
                    Z_OFFSET_G98__POCETIADKO_VRTNI = If(cc > 0, X(cc - 1).PARAMETRE_KODU.Z.PLAVAJUCE_C, POZICIA_UZLU.Z - ABSOLUTE_NULL_BOD.Z)
                End If

                'CEZ G98 G99 sa urci navrat vrtacieho cyklu
                Dim G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_84 As Boolean = False
                For G98_G99_code_GCODE_84 = 0 To X(cc).PARAMETRE_KODU.G_CODES.Length - 1
                    If X(cc).PARAMETRE_KODU.G_CODES(G98_G99_code_GCODE_84).CELE_C = 98 Then G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_84 = True : Exit For

                    If X(cc).PARAMETRE_KODU.G_CODES(G98_G99_code_GCODE_84).CELE_C = 99 Then G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_84 = False : Exit For

                Next

                'Výpočet základovej polohy
                Dim STOJANOVA_POZICIA_GCODE_84 As New Point3D
                If ZADANE_MOVE_X = True Then STOJANOVA_POZICIA_GCODE_84.X = CIEL.X Else STOJANOVA_POZICIA_GCODE_84.X = REF_POINT_TOOL_CHANGE.X - ABSOLUTE_NULL_BOD.X : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate X"
                If ZADANE_MOVE_Y = True Then STOJANOVA_POZICIA_GCODE_84.Y = CIEL.Y Else STOJANOVA_POZICIA_GCODE_84.Y = REF_POINT_TOOL_CHANGE.Y - ABSOLUTE_NULL_BOD.Y : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Y"
                If ZADANE_MOVE_Z = True Then STOJANOVA_POZICIA_GCODE_84.Z = CIEL.Z Else STOJANOVA_POZICIA_GCODE_84.Z = REF_POINT_TOOL_CHANGE.Z - ABSOLUTE_NULL_BOD.Z : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Z"

                Dim CYKLUS_G84_DRAHA As List(Of Line3D) = New List(Of Line3D)
                ' The G84 path helper receives the same seven arguments as the other cycles.
                CYKLUS_G84_DRAHA = draha_vrtaci_cyklus_G84(POSUVNY_KOD_G90_G91, POZICIA_UZLU, STOJANOVA_POZICIA_GCODE_84, ABSOLUTE_NULL_BOD, O_POLOMER, Z_OFFSET_G98__POCETIADKO_VRTNI, G98_G99_ZCYKLUS_ZISTI_OFFSET_GCODE_84)

                For PREPLN_1 = 0 To CYKLUS_G84_DRAHA.Count - 1
                        ReDim Preserve N(N.Length - 1 + 1)
                        N(N.Length - 1) = CYKLUS_G84_DRAHA(PREPLN_1)
                        N(N.Length - 1).LINE = cc
                    Next

                ' Markers are labelled from the segment index only, not from the cycle code.
                For nj = 0 To CYKLUS_G84_DRAHA.Count - 1
                    Dim tmpos0 As Point3D
                    tmpos0.POPIS = ""
                    tmpos0.FARBA = Color.Yellow
                    tmpos0.X = CYKLUS_G84_DRAHA(nj).X2
                    tmpos0.Y = CYKLUS_G84_DRAHA(nj).Y2
                    tmpos0.Z = CYKLUS_G84_DRAHA(nj).Z2
                    If nj = 0 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (PREJAZD NA POZICIU VRTANIA) " & CStr(nj)
                    If nj = 1 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (NABEH NA START HLBKU) " & CStr(nj)
                    If nj = 2 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (POHYB DO CIELOVEJ HLBKY) " & CStr(nj)
                    If nj = 3 Then tmpos0.POPIS = RETAZEC_SURADNIC_XYZ_PODLA_NUL_BODU(tmpos0, ABSOLUTE_NULL_BOD) & " G81 (NAVRAT NA PREJAZDOVU VYSKU) " & CStr(nj)
                    BODYDRAHY.Add(tmpos0)
                Next

                POZICIA_UZLU.X = N(N.Length - 1).X2
                POZICIA_UZLU.Y = N(N.Length - 1).Y2
                POZICIA_UZLU.Z = N(N.Length - 1).Z2

            ElseIf POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 0 Then

                'S G00 mozen pohnut so vsetkymy osami zaroven
                If ZADANE_MOVE_XYZ = False Then Continue For 'ak riadok neobsahuje X,Y,Z tak sa nic nevykona

                'vypocet bodu pre cielovu suradnicu

                Dim POSUV_CELE_SURADNICE As New Point3D
                ' An axis not given since the last tool change falls back to the reference point
                ' relative to the offset, with an error entry added.
                If ZADANE_MOVE_X = True Then POSUV_CELE_SURADNICE.X = CIEL.X Else POSUV_CELE_SURADNICE.X = REF_POINT_TOOL_CHANGE.X - ABSOLUTE_NULL_BOD.X : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate X"
                If ZADANE_MOVE_Y = True Then POSUV_CELE_SURADNICE.Y = CIEL.Y Else POSUV_CELE_SURADNICE.Y = REF_POINT_TOOL_CHANGE.Y - ABSOLUTE_NULL_BOD.Y : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Y"
                If ZADANE_MOVE_Z = True Then
                    POSUV_CELE_SURADNICE.Z = CIEL.Z
                Else
                    ' Z falls back the same way, but the message depends on whether this line
                    ' itself selects a work offset.
                    POSUV_CELE_SURADNICE.Z = REF_POINT_TOOL_CHANGE.Z - ABSOLUTE_NULL_BOD.Z

                    'ak je na riadku nulovy bod G54-G58 tak sa caka na Z offset
                    Dim Z_OFFSET_NAJDENY As Boolean = False
                    Dim Z_OFFSET_KOD As String = ""
                    ' Only an offset code whose LINE equals cc counts; the first match ends the
                    ' search and its number goes into the message.
                    For cz = 0 To X(cc).PARAMETRE_KODU.G_CODES.Length - 1
                        If X(cc).PARAMETRE_KODU.G_CODES(cz).CELE_C = 54 Or X(cc).PARAMETRE_KODU.G_CODES(cz).CELE_C = 55 Or X(cc).PARAMETRE_KODU.G_CODES(cz).CELE_C = 56 Or X(cc).PARAMETRE_KODU.G_CODES(cz).CELE_C = 57 Or X(cc).PARAMETRE_KODU.G_CODES(cz).CELE_C = 58 Then
                            If cc = X(cc).PARAMETRE_KODU.G_CODES(cz).LINE Then
                                Z_OFFSET_NAJDENY = True
                                Z_OFFSET_KOD = CStr(X(cc).PARAMETRE_KODU.G_CODES(cz).CELE_C)
                                Exit For
                            End If
                        End If
                    Next

                    ' With an offset code on this line, the missing Z is reported as waiting for
                    ' that offset rather than as a missing coordinate.
                    If Z_OFFSET_NAJDENY = True Then
                        ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1)
                        TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Z Offset waiting [" & Z_OFFSET_KOD & "]"
                    Else
                        ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1)
                        TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Z"
                    End If
                End If


                'vyhradne pre vsetke G00
                Dim R_REFERENCE_POINT_AS_line As Line3D = DRAHA_LINEARNA_INTERPOLACIA(POSUVNY_KOD_G90_G91, POZICIA_UZLU, POSUV_CELE_SURADNICE, ABSOLUTE_NULL_BOD)


                R_REFERENCE_POINT_AS_line.LINE = cc


                ' Same red dotted pen as the tool-change move, applied to every piece after
                ' splitting.
                Dim MARKER_G00_STEVEC As Pen = New Pen(Brushes.Red, 1)
                MARKER_G00_STEVEC.DashStyle = DashStyle.Dot
                R_REFERENCE_POINT_AS_line.STYL = MARKER_G00_STEVEC


                'docasny zoznam trojrozmernych ciar ktore v nom vytvorim zdelenim z vacsieho
                Dim R_SEGMENTS As List(Of Line3D) = New List(Of Line3D)

                ' Unlike G01, rapid moves go through SplitMove before being appended.
                R_SEGMENTS = SplitMove(R_REFERENCE_POINT_AS_line, True)
                For ccr = 0 To R_SEGMENTS.Count - 1

                    ReDim Preserve N(N.Length - 1 + 1)
                    N(N.Length - 1) = R_SEGMENTS(ccr)
                    N(N.Length - 1).LINE = cc
                    N(N.Length - 1).STYL = MARKER_G00_STEVEC
                Next
                ' Position follows the end of the last appended piece.
                POZICIA_UZLU.X = N(N.Length - 1).X2
                POZICIA_UZLU.Y = N(N.Length - 1).Y2
                POZICIA_UZLU.Z = N(N.Length - 1).Z2


                ' Marker labels for rapids also carry the line index after the tag.
                BODYDRAHY.AddRange(BODY_DRAHY(R_SEGMENTS.ToArray, RIADOK_NA_RETAZEC(cc) & " (RYCHLOPOSUV)  " & cc))


                '======================================

                'vyhradne pre vsetke G01
            ElseIf POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 1 Then

                If ZADANE_MOVE_XYZ = False Then Continue For 'ak riadok neobsahuje X,Y,Z tak sa nic nevykona

                'definovanie cieloveho bodu
                Dim POSUV_CELE_SURADNICE As New Point3D

                ' The same fallback rules as for G00, but a missing Z always logs a plain
                ' missing-coordinate error here.
                If ZADANE_MOVE_X = True Then POSUV_CELE_SURADNICE.X = CIEL.X Else POSUV_CELE_SURADNICE.X = REF_POINT_TOOL_CHANGE.X - ABSOLUTE_NULL_BOD.X : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate X"
                If ZADANE_MOVE_Y = True Then POSUV_CELE_SURADNICE.Y = CIEL.Y Else POSUV_CELE_SURADNICE.Y = REF_POINT_TOOL_CHANGE.Y - ABSOLUTE_NULL_BOD.Y : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Y"
                If ZADANE_MOVE_Z = True Then POSUV_CELE_SURADNICE.Z = CIEL.Z Else POSUV_CELE_SURADNICE.Z = REF_POINT_TOOL_CHANGE.Z - ABSOLUTE_NULL_BOD.Z : ReDim Preserve TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1 + 1) : TOOLPATH_ERRORS(TOOLPATH_ERRORS.Length - 1) = "Line [" & cc & "] Missing coordinate Z"


                ReDim Preserve N(N.Length - 1 + 1)
                ' Appended directly and tagged with cc; its end point becomes the new position
                ' below.
                N(N.Length - 1) = DRAHA_LINEARNA_INTERPOLACIA(POSUVNY_KOD_G90_G91, POZICIA_UZLU, POSUV_CELE_SURADNICE, ABSOLUTE_NULL_BOD)
                N(N.Length - 1).LINE = cc


                POZICIA_UZLU.X = N(N.Length - 1).X2
                POZICIA_UZLU.Y = N(N.Length - 1).Y2
                POZICIA_UZLU.Z = N(N.Length - 1).Z2


                Dim R_SEGMENTS As List(Of Line3D) = New List(Of Line3D)
                ' Wrapped in a one-element list so the same marker builder can be reused for a
                ' single segment.
                R_SEGMENTS.Add(N(N.Length - 1))

                BODYDRAHY.AddRange(BODY_DRAHY(R_SEGMENTS.ToArray, RIADOK_NA_RETAZEC(cc) & " (PRACOVNY POSUV)"))

            ElseIf POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 2 Or POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 3 Then
                'vyhradne pre kruhové interpolácie G02 G03

                If ZADANE_MOVE_XYZ = False And ZADANE_MOVE_IJK = False Then

                    ' A line with neither target nor IJK values shows a message box and ends the
                    ' whole loop, so no later lines are converted and the partial array is
                    ' returned.
                    MsgBox("Chyba oblúka na riadku: " & cc)
                    Exit For

                End If

                Dim SMER_HODINOVICH_RUCICIEK As String = Nothing

                Dim SMER_HODINOVICH_ZAOKRUHLOVACI_KOD_BOOL As Boolean = False
                ' True means G02 and False means G03; the text is only used in the marker label.
                If POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 2 Then SMER_HODINOVICH_ZAOKRUHLOVACI_KOD_BOOL = True : SMER_HODINOVICH_RUCICIEK = "SMER HR"
                If POSUVNY_KOD_G81_G82_G83_G84_ZCYKLUS_NA_EXECUTE = 3 Then SMER_HODINOVICH_ZAOKRUHLOVACI_KOD_BOOL = False : SMER_HODINOVICH_RUCICIEK = "PROTI-SMER HR"

                ' An R on this line selects the radius form; otherwise the arc uses CIEL_IJK,
                ' including any I, J or K values kept from earlier lines.
                Dim R_KRUH_CEZ_R_POLOMER As Boolean = O_POLOMER_JE_ZADANY_CEZ_R 'ak je true tak plati že zadanie cez R , ak false tak znamená že zadanie cez IJK
                Dim R_SEGMENTS As List(Of Line3D) = New List(Of Line3D)

                ' Exactly one of these two helpers runs for each arc, and both receive the same
                ' last argument, 0.1.
                If R_KRUH_CEZ_R_POLOMER = True Then R_SEGMENTS = draha_kruhova_interpolacia_FANUC_R(POSUVNY_KOD_G90_G91, POZICIA_UZLU, CIEL, ABSOLUTE_NULL_BOD, SMER_HODINOVICH_ZAOKRUHLOVACI_KOD_BOOL, O_POLOMER, 0.1) 'CEZ R
                If R_KRUH_CEZ_R_POLOMER = False Then R_SEGMENTS = draha_kruhova_interpolacia_FANUC_IJK(POSUVNY_KOD_G90_G91, POZICIA_UZLU, CIEL, ABSOLUTE_NULL_BOD, SMER_HODINOVICH_ZAOKRUHLOVACI_KOD_BOOL, CIEL_IJK, 0.1) 'CEZ IJK

                ' Arc pieces are tagged with cc and keep the style the helper gave them.
                For PREPLN_1 = 0 To R_SEGMENTS.Count - 1
                    ReDim Preserve N(N.Length - 1 + 1)
                    N(N.Length - 1) = R_SEGMENTS(PREPLN_1)
                    N(N.Length - 1).LINE = cc
                Next


                ' Reads the end of the last element of N, so the arc helper's final piece decides
                ' where the next line starts.
                POZICIA_UZLU.X = N(N.Length - 1).X2
                POZICIA_UZLU.Y = N(N.Length - 1).Y2
                POZICIA_UZLU.Z = N(N.Length - 1).Z2

                ' Marker labels for arcs include the direction text chosen above.
                BODYDRAHY.AddRange(BODY_DRAHY(R_SEGMENTS.ToArray, RIADOK_NA_RETAZEC(cc) & " (KRUHOVA INTERPOLACIA) " & SMER_HODINOVICH_RUCICIEK))

            End If


        Next cc

        ' Holds every segment in program order; each element's LINE field points back to its
        ' source line.
        Return N

    End Function


End Class
