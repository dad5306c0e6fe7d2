' Turns one profile element into the text of a single CNC program block, with one dialect for
' Fanuc-style lines and arcs and one for Heidenhain-style straight lines. Both methods follow the
' same path. The element's end point is shifted into the zero-point frame with
' Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU, each number is formatted with Form1.CISLO, and the block
' is built from address words read from the Form_NASTAVENIA text boxes, so changing those boxes
' changes the output without code changes. S_KOREKCIOU outranks ZRUSENIE_KOREKCIE: when
' compensation is on, the cancel flag is ignored, and G41_G42 then picks the left or right
' compensation box. Each returned block ends with Environment.NewLine, so callers can join the
' results directly. A straight element of zero length in both XY and Z also raises a message box,
' but its block is still returned.
Partial Public Class Form_vyber_postup_pre_nc_kod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the empty string when neither JE_L nor JE_K is set. If both are set, the line block
    ''' is followed by the arc block in one string. RIADOK is passed through CISLO_RIADKU before
    ''' use, unlike the Heidenhain method, which writes it unchanged. REGISTER_KOREKCIE_D is only
    ''' used when S_KOREKCIOU is True.
    ''' </summary>
    Public Function RIADOK_INTERPOLACIE_FANUC(ByVal RIADOK As String, _
                                              ByVal OBJEKT_PROFILU As Form1.OBJEKTY_PROFILU, _
                                              ByVal NUL_BOD As Form1.POCIATOK_FREZOVANIA, _
                                              ByVal POSUV As Double, _
                                              ByVal UROVEN_Z As Double, _
                                              ByVal S_KOREKCIOU As Boolean, _
                                              ByVal G41_G42 As Boolean, _
                                              ByVal REGISTER_KOREKCIE_D As Integer, _
                                              ByVal ZRUSENIE_KOREKCIE As Boolean) As String

        '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim NC_KOD_VZTAHUJUCI_SA_KOREKCIU As String = ""
        ' Builds the compensation fragment once so the line and arc branches can share it. Because
        ' & binds looser than +, the register number is appended after the two text box values and
        ' the space between them. For example, if the left box held G41 and the register box held
        ' D, register 3 would give "G41 D3".
        If S_KOREKCIOU = True Then
            ' True selects the box read for compensation from the left; False selects the box for
            ' compensation from the right. The second If tests the opposite value, so exactly one
            ' of the two runs.
            If G41_G42 = True Then
                NC_KOD_VZTAHUJUCI_SA_KOREKCIU = Form_NASTAVENIA.TextBox_fanuc_krekcia_polomeru_zlava.Text + " " + Form_NASTAVENIA.TextBox_fanuc_korekcia_polomeru.Text & REGISTER_KOREKCIE_D
            End If

            If G41_G42 = False Then
                NC_KOD_VZTAHUJUCI_SA_KOREKCIU = Form_NASTAVENIA.TextBox_fanuc_krekcia_polomeru_zprava.Text + " " + Form_NASTAVENIA.TextBox_fanuc_korekcia_polomeru.Text & REGISTER_KOREKCIE_D
            End If

        End If

        '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim NC_KOD As String = ""

        ' Straight element: only the end point is written, so the move starts from wherever the
        ' previous block left the tool.
        If OBJEKT_PROFILU.JE_L = True Then
            Dim TRANSFORMOVANY_BOD_L As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(OBJEKT_PROFILU.END_P, NUL_BOD)

            Dim NC_KOD_PRIAMKA As String = ""
            ' The word order with compensation is: line number, linear move code, compensation
            ' fragment, feed address plus feed value, then X, Y and Z. The Z value is the UROVEN_Z
            ' argument, not a coordinate of the element.
            If S_KOREKCIOU = True Then
                NC_KOD_PRIAMKA = CISLO_RIADKU(RIADOK) + " " + Form_NASTAVENIA.TextBox_fanuc_linearna_interpolacia.Text + " " + _
                                 NC_KOD_VZTAHUJUCI_SA_KOREKCIU + " " + _
                                 Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + " X" + _
                                 Form1.CISLO(TRANSFORMOVANY_BOD_L.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_L.Y) + " Z" + Form1.CISLO(UROVEN_Z) + _
                                 Environment.NewLine

            End If

            ' Without compensation, the block either inserts the cancel code before the feed word
            ' or leaves it out entirely. The rest of the word order matches the compensated block.
            If S_KOREKCIOU = False Then


                If ZRUSENIE_KOREKCIE = True Then
                    NC_KOD_PRIAMKA = CISLO_RIADKU(RIADOK) + " " + Form_NASTAVENIA.TextBox_fanuc_linearna_interpolacia.Text + " " + _
                                     Form_NASTAVENIA.TextBox_fanuc_zrusenie_korekcie_polomeru.Text + " " + _
                                     Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + " X" + _
                                     Form1.CISLO(TRANSFORMOVANY_BOD_L.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_L.Y) + " Z" + Form1.CISLO(UROVEN_Z) + _
                                     Environment.NewLine
                End If

                If ZRUSENIE_KOREKCIE = False Then
                    NC_KOD_PRIAMKA = CISLO_RIADKU(RIADOK) + " " + Form_NASTAVENIA.TextBox_fanuc_linearna_interpolacia.Text + " " + _
                                     Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + " X" + _
                                     Form1.CISLO(TRANSFORMOVANY_BOD_L.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_L.Y) + " Z" + Form1.CISLO(UROVEN_Z) + _
                                     Environment.NewLine
                End If
            End If

            ' The block is appended before the length test below, so a warning never suppresses
            ' the output.
            NC_KOD += NC_KOD_PRIAMKA

            ''testovanie dlĺžky vystupnej dráhy
            If Form1.DLZKA_USECKY(OBJEKT_PROFILU.START_P, OBJEKT_PROFILU.END_P) = 0 Then

                ' Runs only when start and end coincide in XY. The two Z values are placed on the
                ' Y axis of two points with X=0, so DLZKA_USECKY measures their Z difference. For
                ' example, Z values 5 and -2 give a length of 7 and no warning; only equal values
                ' trigger the message.
                Dim TEST_VR As New Form1.B
                TEST_VR.Popis = "P1"
                TEST_VR.X = 0
                TEST_VR.Y = OBJEKT_PROFILU.START_P_Z_VALUE

                Dim TEST_VZ As New Form1.B
                TEST_VZ.Popis = "P2"
                TEST_VZ.X = 0
                TEST_VZ.Y = OBJEKT_PROFILU.END_P_Z_VALUE

                If Form1.DLZKA_USECKY(TEST_VR, TEST_VZ) = 0 Then
                    MsgBox("Chybná dlžka vystupnej dráhy priamky!")
                End If


            End If
            ''testovanie dlĺžky výstupnej dráhy
        End If
        '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
        If OBJEKT_PROFILU.JE_K = True Then
            ' An arc of up to 180 degrees is written with a positive radius word. An arc above 180
            ' degrees goes to the branch below, which offers two output formats.
            If OBJEKT_PROFILU.K.rozstupovy_uhol <= 180 Then

                ' The arc end point is transformed in the same way as the line end point; the
                ' start point is implied by the previous block.
                Dim TRANSFORMOVANY_BOD_K As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(OBJEKT_PROFILU.END_P, NUL_BOD)

                ' The rotation direction is derived from the circle and the untransformed start
                ' and end points. V_SMERE_HOD_RUC then picks the clockwise or counter-clockwise
                ' code.
                Dim SMER_NC_KODU As Form1.SMER_HOD_RUC = Form1.INTERPOLACIA_SMER_HOD_RUC(OBJEKT_PROFILU.K, _
                                                                                         OBJEKT_PROFILU.START_P, _
                                                                                         OBJEKT_PROFILU.END_P)

                Dim cislo_nc_kodu As Boolean = SMER_NC_KODU.V_SMERE_HOD_RUC

                Dim txt_nc_kod As String = ""

                ' When .V_SMERE_HOD_RUC is True the smer_hod_ruc text box is used, otherwise the
                ' protismer_hod_ruc one.
                If cislo_nc_kodu = True Then
                    txt_nc_kod = Form_NASTAVENIA.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc.Text
                End If
                If cislo_nc_kodu = False Then

                    txt_nc_kod = Form_NASTAVENIA.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc.Text

                End If


                Dim NC_KOD_OBLUK As String = ""
                ' An arc block adds the radius address and the radius after Z. Otherwise it uses
                ' the same word order and the same three compensation variants as the line block.
                If S_KOREKCIOU = True Then
                    NC_KOD_OBLUK = CISLO_RIADKU(RIADOK) + " " + txt_nc_kod + " " + NC_KOD_VZTAHUJUCI_SA_KOREKCIU + " " + _
                                                                 Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + _
                                                                 " X" + Form1.CISLO(TRANSFORMOVANY_BOD_K.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_K.Y) + " Z" + Form1.CISLO(UROVEN_Z) + _
                                                                 " " + Form_NASTAVENIA.TextBox_fanuc_polomer_kruznice.Text + Form1.CISLO(OBJEKT_PROFILU.K.Polomer) + _
                                                                 Environment.NewLine
                End If


                If S_KOREKCIOU = False Then

                    If ZRUSENIE_KOREKCIE = True Then
                        NC_KOD_OBLUK = CISLO_RIADKU(RIADOK) + " " + txt_nc_kod + " " + _
                                       Form_NASTAVENIA.TextBox_fanuc_zrusenie_korekcie_polomeru.Text + " " + _
                                       Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + " X" + Form1.CISLO(TRANSFORMOVANY_BOD_K.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_K.Y) + " Z" + Form1.CISLO(UROVEN_Z) + _
                                       " " + Form_NASTAVENIA.TextBox_fanuc_polomer_kruznice.Text + Form1.CISLO(OBJEKT_PROFILU.K.Polomer) + _
                                       Environment.NewLine
                    End If

                    If ZRUSENIE_KOREKCIE = False Then

                        NC_KOD_OBLUK = CISLO_RIADKU(RIADOK) + " " + txt_nc_kod + " " + _
                                       Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + _
                                       " X" + Form1.CISLO(TRANSFORMOVANY_BOD_K.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_K.Y) + " Z" + Form1.CISLO(UROVEN_Z) + _
                                       " " + Form_NASTAVENIA.TextBox_fanuc_polomer_kruznice.Text + Form1.CISLO(OBJEKT_PROFILU.K.Polomer) + _
                                       Environment.NewLine

                    End If


                End If

                ' Concatenated onto whatever the line branch may already have produced.
                NC_KOD = NC_KOD + NC_KOD_OBLUK
            End If

            ' For arcs above 180 degrees, the format comes from two radio buttons in the settings
            ' form. If neither is checked, no arc block is appended and the method returns only
            ' any line block.
            If OBJEKT_PROFILU.K.rozstupovy_uhol > 180 Then

                '---------------------------------------------
                If Form_NASTAVENIA.RadioButton_vacsi_ako_180_xyr.Checked = True Then

                    ' XYR format: the same block as the short arc, except that the radius is
                    ' negated. On Fanuc-style controls, a negative R selects the longer of the two
                    ' possible arcs. For example, Polomer 10 is written as the radius address
                    ' followed by -10.
                    Dim TRANSFORMOVANY_BOD_K As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(OBJEKT_PROFILU.END_P, NUL_BOD)

                    Dim SMER_NC_KODU As Form1.SMER_HOD_RUC = Form1.INTERPOLACIA_SMER_HOD_RUC(OBJEKT_PROFILU.K, _
                                                                                             OBJEKT_PROFILU.START_P, _
                                                                                             OBJEKT_PROFILU.END_P)

                    Dim cislo_nc_kodu As Boolean = SMER_NC_KODU.V_SMERE_HOD_RUC


                    Dim txt_nc_kod As String = ""

                    If cislo_nc_kodu = True Then
                        txt_nc_kod = Form_NASTAVENIA.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc.Text
                    End If
                    If cislo_nc_kodu = False Then

                        txt_nc_kod = Form_NASTAVENIA.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc.Text

                    End If

                    Dim NC_KOD_OBLUK As String = ""

                    If S_KOREKCIOU = True Then
                        ' The only difference from the short-arc compensated block is Polomer * -1
                        ' in the radius word.
                        NC_KOD_OBLUK = CISLO_RIADKU(RIADOK) + " " + txt_nc_kod + " " + NC_KOD_VZTAHUJUCI_SA_KOREKCIU + " " + _
                                                                    Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + _
                                                                    " X" + Form1.CISLO(TRANSFORMOVANY_BOD_K.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_K.Y) + " Z" + Form1.CISLO(UROVEN_Z) + _
                                                                    " " + Form_NASTAVENIA.TextBox_fanuc_polomer_kruznice.Text + Form1.CISLO((OBJEKT_PROFILU.K.Polomer * -1)) + _
                                                                    Environment.NewLine

                    End If

                    If S_KOREKCIOU = False Then

                        If ZRUSENIE_KOREKCIE = True Then
                            NC_KOD_OBLUK = CISLO_RIADKU(RIADOK) + " " + txt_nc_kod + " " + _
                                           Form_NASTAVENIA.TextBox_fanuc_zrusenie_korekcie_polomeru.Text + " " + _
                                           Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + _
                                           " X" + Form1.CISLO(TRANSFORMOVANY_BOD_K.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_K.Y) + " Z" + Form1.CISLO(UROVEN_Z) + _
                                           " " + Form_NASTAVENIA.TextBox_fanuc_polomer_kruznice.Text + Form1.CISLO((OBJEKT_PROFILU.K.Polomer * -1)) + _
                                           Environment.NewLine
                        End If

                        If ZRUSENIE_KOREKCIE = False Then
                            NC_KOD_OBLUK = CISLO_RIADKU(RIADOK) + " " + txt_nc_kod + " " + _
                                           Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + _
                                           " X" + Form1.CISLO(TRANSFORMOVANY_BOD_K.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_K.Y) + " Z" + Form1.CISLO(UROVEN_Z) + _
                                           " " + Form_NASTAVENIA.TextBox_fanuc_polomer_kruznice.Text + Form1.CISLO((OBJEKT_PROFILU.K.Polomer * -1)) + _
                                           Environment.NewLine
                        End If
                    End If
                    ' Appended inside the XYR branch, so the IJ branch below can still add its own
                    ' block if its radio button is also checked.
                    NC_KOD = NC_KOD + NC_KOD_OBLUK
                End If
                '---------------------------------------------

                If Form_NASTAVENIA.RadioButton_vacsi_ako_180_ij.Checked = True Then
                    ' IJ format: the start point, the circle centre and the end point are all
                    ' transformed with the same zero point. Their differences are therefore
                    ' independent of the zero-point shift.
                    Dim TRANSFORMOVANY_BOD_START_P As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(OBJEKT_PROFILU.START_P, NUL_BOD)
                    ' The centre comes from Form1.PARAMETER_C_STRED_KRUZNICE applied to the circle
                    ' before it is transformed.
                    Dim TRANSFORMOVANY_BOD_S As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(Form1.PARAMETER_C_STRED_KRUZNICE(OBJEKT_PROFILU.K), NUL_BOD)
                    Dim TRANSFORMOVANY_BOD_K As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(OBJEKT_PROFILU.END_P, NUL_BOD)

                    Dim I_CISLO As Double = TRANSFORMOVANY_BOD_S.X - TRANSFORMOVANY_BOD_START_P.X
                    Dim J_CISLO As Double = TRANSFORMOVANY_BOD_S.Y - TRANSFORMOVANY_BOD_START_P.Y
                    ' K_CISLO only carries the Z level; it is written after a Z address, not as a
                    ' K word.
                    Dim K_CISLO As Double = UROVEN_Z


                    ' The direction choice is the same as in the other two arc branches, so
                    ' G02/G03-style codes are consistent across all formats.
                    Dim SMER_NC_KODU As Form1.SMER_HOD_RUC = Form1.INTERPOLACIA_SMER_HOD_RUC(OBJEKT_PROFILU.K, _
                                                                                             OBJEKT_PROFILU.START_P, _
                                                                                             OBJEKT_PROFILU.END_P)


                    Dim cislo_nc_kodu As Boolean = SMER_NC_KODU.V_SMERE_HOD_RUC

                    Dim txt_nc_kod As String = ""

                    If cislo_nc_kodu = True Then
                        txt_nc_kod = Form_NASTAVENIA.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc.Text
                    End If
                    If cislo_nc_kodu = False Then

                        txt_nc_kod = Form_NASTAVENIA.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc.Text

                    End If
                    '"G02 X 10 Y 10 I 0 J 20 Z 5"
                    Dim NC_KOD_OBLUK As String = ""


                    '(X,Y)
                    If S_KOREKCIOU = True Then
                        NC_KOD_OBLUK = CISLO_RIADKU(RIADOK) + " " + txt_nc_kod + " " + NC_KOD_VZTAHUJUCI_SA_KOREKCIU + " " + _
                                                                     Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + _
                                                                     " X" + Form1.CISLO(TRANSFORMOVANY_BOD_K.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_K.Y) + _
                                                                     " I" + Form1.CISLO(I_CISLO) + " J" + Form1.CISLO(J_CISLO) + " Z" + Form1.CISLO(K_CISLO) + " " + _
                                                                     Environment.NewLine

                    End If


                    If S_KOREKCIOU = False Then

                        If ZRUSENIE_KOREKCIE = True Then
                            NC_KOD_OBLUK = CISLO_RIADKU(RIADOK) + " " + txt_nc_kod + " " + _
                                                                         Form_NASTAVENIA.TextBox_fanuc_zrusenie_korekcie_polomeru.Text + " " + _
                                                                         Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + _
                                                                         " X" + Form1.CISLO(TRANSFORMOVANY_BOD_K.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_K.Y) + _
                                                                         " I" + Form1.CISLO(I_CISLO) + " J" + Form1.CISLO(J_CISLO) + " Z" + Form1.CISLO(K_CISLO) + " " + _
                                                                         Environment.NewLine


                        End If

                        If ZRUSENIE_KOREKCIE = False Then
                            NC_KOD_OBLUK = CISLO_RIADKU(RIADOK) + " " + txt_nc_kod + " " + _
                                           Form_NASTAVENIA.TextBox_fanuc_posuv.Text + Form1.CISLO(POSUV) + _
                                           " X" + Form1.CISLO(TRANSFORMOVANY_BOD_K.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_K.Y) + " I" + Form1.CISLO(I_CISLO) + " J" + Form1.CISLO(J_CISLO) + " Z" + Form1.CISLO(K_CISLO) + " " + _
                                           Environment.NewLine
                        End If
                    End If
                    '(X,Y)


                    NC_KOD = NC_KOD + NC_KOD_OBLUK

                End If

            End If


        End If
        '-------------------------------------------------------------------------------------------------------------------------------------------------------------------

        Return NC_KOD
        '-------------------------------------------------------------------------------------------------------------------------------------------------------------------

    End Function


    ''' <summary>
    ''' Heidenhain-style output is produced for straight moves only; the element's arc fields are
    ''' not read. RIADOK is written unchanged as the block label. The feed word comes last, after X,
    ''' Y and Z. REGISTER_KOREKCIE_D is not read here.
    ''' </summary>
    Public Function RIADOK_INTERPOLACIE_HEIDENHAIN_LINEAR(ByVal RIADOK As String, _
                                                          ByVal OBJEKT_PROFILU As Form1.OBJEKTY_PROFILU, _
                                                          ByVal NUL_BOD As Form1.POCIATOK_FREZOVANIA, _
                                                          ByVal POSUV As Double, _
                                                          ByVal UROVEN_Z As Double, _
                                                          ByVal S_KOREKCIOU As Boolean, _
                                                          ByVal G41_G42 As Boolean, _
                                                          ByVal REGISTER_KOREKCIE_D As Integer, _
                                                          ByVal ZRUSENIE_KOREKCIE As Boolean) As String

        '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim H_KOREKCIA_NC_KOD As String = ""
        ' The compensation word is a single text box value, left or right by G41_G42, with no
        ' register number appended.
        If S_KOREKCIOU = True Then
            If G41_G42 = True Then
                H_KOREKCIA_NC_KOD = Form_NASTAVENIA.TextBox_H_korekcia_z_lava.Text

            End If

            If G41_G42 = False Then
                H_KOREKCIA_NC_KOD = Form_NASTAVENIA.TextBox_H_korekcia_z_prava.Text

            End If

        End If

        '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim NC_KOD As String = ""

        ' The same zero-point transformation as the Fanuc line block, so both dialects give
        ' identical coordinates for one element.
        Dim TRANSFORMOVANY_BOD_L As Form1.B = Form1.TRANSFORMUJ_BOD_PODLA_NUL_BODU(OBJEKT_PROFILU.END_P, NUL_BOD)

        Dim NC_KOD_PRIAMKA As String = ""
        If S_KOREKCIOU = True Then
            ' The compensation word is followed directly by " X", so it sits immediately before
            ' the coordinates. The linear code is separated from it by one space.
            NC_KOD_PRIAMKA = RIADOK + " " + Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text + " " + _
                             H_KOREKCIA_NC_KOD + _
                             " X" + Form1.CISLO(TRANSFORMOVANY_BOD_L.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_L.Y) + " Z" + Form1.CISLO(UROVEN_Z) + " " + _
                             Form_NASTAVENIA.TextBox_H_posuv.Text + Form1.CISLO(POSUV) + _
                             Environment.NewLine

        End If

        If S_KOREKCIOU = False Then


            ' The cancel word takes the place of the compensation word, with the same spacing.
            If ZRUSENIE_KOREKCIE = True Then
                NC_KOD_PRIAMKA = RIADOK + " " + Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text + " " + _
                                 Form_NASTAVENIA.TextBox_H_zrusenie_korekcie_polomeru.Text + _
                                 " X" + Form1.CISLO(TRANSFORMOVANY_BOD_L.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_L.Y) + " Z" + Form1.CISLO(UROVEN_Z) + " " + _
                                 Form_NASTAVENIA.TextBox_H_posuv.Text + Form1.CISLO(POSUV) + _
                                 Environment.NewLine
            End If

            If ZRUSENIE_KOREKCIE = False Then
                ' Without either word, the X address follows the linear move code directly after
                ' its leading space.
                NC_KOD_PRIAMKA = RIADOK + " " + Form_NASTAVENIA.TextBox_H_linearna_interpolacia.Text + _
                                 " X" + Form1.CISLO(TRANSFORMOVANY_BOD_L.X) + " Y" + Form1.CISLO(TRANSFORMOVANY_BOD_L.Y) + " Z" + Form1.CISLO(UROVEN_Z) + " " + _
                                 Form_NASTAVENIA.TextBox_H_posuv.Text + Form1.CISLO(POSUV) + _
                                 Environment.NewLine
            End If
        End If

        ' Appended before the length check, as in the Fanuc method.
        NC_KOD += NC_KOD_PRIAMKA

        ''testovanie dlĺžky vystupnej dráhy
        If Form1.DLZKA_USECKY(OBJEKT_PROFILU.START_P, OBJEKT_PROFILU.END_P) = 0 Then

            ' The same zero-length test as the Fanuc line branch: the Z start and end values are
            ' compared through points on the Y axis, and equal values trigger the warning.
            Dim TEST_VR As New Form1.B
            TEST_VR.Popis = "P1"
            TEST_VR.X = 0
            TEST_VR.Y = OBJEKT_PROFILU.START_P_Z_VALUE

            Dim TEST_VZ As New Form1.B
            TEST_VZ.Popis = "P2"
            TEST_VZ.X = 0
            TEST_VZ.Y = OBJEKT_PROFILU.END_P_Z_VALUE

            If Form1.DLZKA_USECKY(TEST_VR, TEST_VZ) = 0 Then
                MsgBox("Chybná dlžka vystupnej dráhy priamky!")
            End If


        End If
        ''testovanie dlĺžky výstupnej dráhy

        Return NC_KOD
        '-------------------------------------------------------------------------------------------------------------------------------------------------------------------

    End Function

End Class
