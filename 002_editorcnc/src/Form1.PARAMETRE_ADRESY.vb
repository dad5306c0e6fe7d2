Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    '================== PREMENNE VYKRESLOVACIE/EDITOR ==================

    '================== PREMENNE VYKRESLOVACIE/EDITOR ==================

    '======================PARAMETRE_ADRESY=======================
    ''' <summary>
    ''' Builds the address state for one editor row. Addresses not written on the row keep the
    ''' previous row's stored values, so rows must be parsed top to bottom. After a change on row N,
    ''' later rows stay stale until they are parsed again.
    ''' </summary>
    Function PARAMETRE_ADRESY(ByVal LINE As Integer) As PARAMETRE_ADRESY_STR
        ' These empty arrays stay only for row 0. For any other row, the previous row's stored
        ' parameters replace the whole result just below.
        ReDim Preserve PARAMETRE_ADRESY.G_CODES(-1)
        ReDim Preserve PARAMETRE_ADRESY.M_CODES(-1)
        ReDim Preserve PARAMETRE_ADRESY.TOOL_CHANGE_M_ALL(-1)
        ReDim Preserve PARAMETRE_ADRESY.T_ALL(-1)
        'Metoda by mala prejst skop a pri jednom priebehu nasielj vsetky parametre:
        'G,M
        'F,S,X,Y,Z,I,J,K,P,Q,R (Zatial len tie na ktore sa pozeram pri editacii. Ostatne by su zadarmo pri tomto)

        '======================================================ODTIAL======================================================
        'Vo vzstupe by sme mali mat G a M kody v poradi ktom ako su v riadku na tomto riadku:
        If LINE <> 0 Then PARAMETRE_ADRESY = RETAZEC(LINE - 1).PARAMETRE_KODU 'uz mame parametre z line predch. ak pouzite tieto++++++++++++++++++


        ' Each entry holds the address name, the text after the letter, its start index in the row
        ' and an error flag.
        Dim SPRACUJ_RIADOK As CAST_OODELENA_SEPARATORMY() = DETEGUJ_ADRESY(LINE)  'Tuto mame teraz riadok rozneseny na jedlotlive adresy
        Dim I_ADR As Integer
        ' Entries flagged with an error are skipped, so a bad value leaves the carried-over value
        ' in place. For single-valued addresses, a later occurrence on the same row overwrites an
        ' earlier one.
        For I_ADR = 0 To SPRACUJ_RIADOK.Length - 1 'Teraz ideme tato najst vsetky doplnkove parametre 
            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_G" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.G_CODES = PRIADAJ_ALEBO_ZMEN_G_KOD(SPRACUJ_RIADOK(I_ADR), PARAMETRE_ADRESY.G_CODES, LINE)

            End If

            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_M" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                ' The tool-change M number is read from the machine options text box, so editing
                ' it there changes which M code is treated as a tool change. A matching code is
                ' recorded both here in TOOL_CHANGE_M_ALL and below in M_CODES.
                If PREVEZMI_INTEGER_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV) = _
                    PREVEZMI_INTEGER_ZO_STRING(Moznosti_stroja.TextBox_vymena_nstroja.Text) Then
                    ' Grows the array by one, since the new upper bound equals the old length. For
                    ' example, an empty array of length 0 becomes one element at index 0.
                    ReDim Preserve PARAMETRE_ADRESY.TOOL_CHANGE_M_ALL(PARAMETRE_ADRESY.TOOL_CHANGE_M_ALL.Length - 1 + 1)
                    PARAMETRE_ADRESY.TOOL_CHANGE_M_ALL(PARAMETRE_ADRESY.TOOL_CHANGE_M_ALL.Length - 1).CELE_C = PREVEZMI_INTEGER_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV)
                    PARAMETRE_ADRESY.TOOL_CHANGE_M_ALL(PARAMETRE_ADRESY.TOOL_CHANGE_M_ALL.Length - 1).LINE = LINE
                    PARAMETRE_ADRESY.TOOL_CHANGE_M_ALL(PARAMETRE_ADRESY.TOOL_CHANGE_M_ALL.Length - 1).INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
                End If
                PARAMETRE_ADRESY.M_CODES = PRIADAJ_ALEBO_ZMEN_M_KOD(SPRACUJ_RIADOK(I_ADR), PARAMETRE_ADRESY.M_CODES, LINE)
            End If


            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_F" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                ' Floating addresses are parsed with the editor's separators, while S and H below
                ' are parsed as integers.
                PARAMETRE_ADRESY.F.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.F.LINE = LINE
                PARAMETRE_ADRESY.F.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If

            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_X" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.X.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.X.LINE = LINE
                PARAMETRE_ADRESY.X.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If
            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_Y" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.Y.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.Y.LINE = LINE
                PARAMETRE_ADRESY.Y.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If
            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_Z" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.Z.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.Z.LINE = LINE
                PARAMETRE_ADRESY.Z.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If




            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_I" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.I.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.I.LINE = LINE
                PARAMETRE_ADRESY.I.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If
            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_J" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.J.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.J.LINE = LINE
                PARAMETRE_ADRESY.J.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If
            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_K" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.K.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.K.LINE = LINE
                PARAMETRE_ADRESY.K.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If

            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_P" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.P.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.P.LINE = LINE
                PARAMETRE_ADRESY.P.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If
            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_Q" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.Q.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.Q.LINE = LINE
                PARAMETRE_ADRESY.Q.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If
            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_R" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.R.PLAVAJUCE_C = PREVEZMI_DOUBE_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV, SEPARATORY)
                PARAMETRE_ADRESY.R.LINE = LINE
                PARAMETRE_ADRESY.R.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If


            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_S" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.S.CELE_C = PREVEZMI_INTEGER_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV)
                PARAMETRE_ADRESY.S.LINE = LINE
                PARAMETRE_ADRESY.S.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If

            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_H" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                PARAMETRE_ADRESY.H.CELE_C = PREVEZMI_INTEGER_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV)
                PARAMETRE_ADRESY.H.LINE = LINE
                PARAMETRE_ADRESY.H.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If

            If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_T" Then
                If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                ' Every T on the row is appended in row order, so several T words on one row are
                ' all kept.
                ReDim Preserve PARAMETRE_ADRESY.T_ALL(PARAMETRE_ADRESY.T_ALL.Length - 1 + 1)
                PARAMETRE_ADRESY.T_ALL(PARAMETRE_ADRESY.T_ALL.Length - 1).CELE_C = PREVEZMI_INTEGER_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV)
                PARAMETRE_ADRESY.T_ALL(PARAMETRE_ADRESY.T_ALL.Length - 1).LINE = LINE
                PARAMETRE_ADRESY.T_ALL(PARAMETRE_ADRESY.T_ALL.Length - 1).INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
            End If
        Next

        'Teraz vrat nam aktualny kod nastroja ak existuje - lebo ak existuje(to je nieco ako posledny kod nastroja pouzitev s alebo pred linou)
        'tak nebudeme pocitat plavajuce nuly, ak neexistuje, musime pocitat plavajuce nuly podla posuvov v G...)

        '==================
        Dim TOOL_CHANGE_FOUND As Boolean = False
        Dim I_TCH_M_ALL, I_RIADOK As Integer

        ' T_ACT is reassigned only when a tool-change M code in M_CODES is marked with this row.
        ' Otherwise it keeps the value carried from the previous row, or the default on row 0.
        For I_TCH_M_ALL = 0 To PARAMETRE_ADRESY.M_CODES.Length - 1
            If TOOL_CHANGE_FOUND = True Then Exit For
            If PARAMETRE_ADRESY.M_CODES(I_TCH_M_ALL).CELE_C = PREVEZMI_INTEGER_ZO_STRING(Moznosti_stroja.TextBox_vymena_nstroja.Text) Then
                If PARAMETRE_ADRESY.M_CODES(I_TCH_M_ALL).LINE = LINE Then
                    'aj v ostanych riadkoch s M06 ktore nemaju T parameter(to zat. znamena treba zostupit od tohto linu nahor), 
                    'pridelime kod nastroja upravy T kody ale treba to pridat do ADRESA
                    For I_RIADOK = LINE To 0 Step -1
                        ' The search climbs from this row toward row 0, and the first row whose
                        ' stored T_ALL is set ends it.
                        If TOOL_CHANGE_FOUND = True Then Exit For '-----------
                        ' This reads the parameters saved earlier for that row. For the current row
                        ' it reads the ones being built now.
                        Dim T_ALL_RIADKU As ADRESA() = RETAZEC(I_RIADOK).PARAMETRE_KODU.T_ALL
                        If I_RIADOK = LINE Then T_ALL_RIADKU = PARAMETRE_ADRESY.T_ALL
                        If T_ALL_RIADKU Is Nothing = True Then
                            Dim ADRESA_T As New ADRESA
                            Dim T_FOUND As Boolean = False
                            ' The T value is taken from the row being parsed, whichever row the
                            ' search has reached. If several T words are present, the last one
                            ' wins.
                            For I_ADR = 0 To SPRACUJ_RIADOK.Length - 1
                                If SPRACUJ_RIADOK(I_ADR).NAZOV = "FANUC_T" Then
                                    If SPRACUJ_RIADOK(I_ADR).CHYBA = True Then Continue For
                                    T_FOUND = True
                                    ADRESA_T.LINE = LINE
                                    ADRESA_T.CELE_C = PREVEZMI_INTEGER_ZO_STRING(SPRACUJ_RIADOK(I_ADR).PREMENNA_ZA_ADRESOV)
                                    ADRESA_T.INDEX_CHAR = SPRACUJ_RIADOK(I_ADR).START_INDEX
                                    ADRESA_T.PLAVAJUCE_C = 0
                                    ADRESA_T.OP = False
                                    ADRESA_T.RET = Nothing
                                End If
                            Next
                            If T_FOUND = True Then
                                PARAMETRE_ADRESY.T_ACT = ADRESA_T
                                TOOL_CHANGE_FOUND = True
                                Exit For
                            End If
                        Else
                            ' An empty stored T_ALL means no T code was recorded up to that row.
                            If T_ALL_RIADKU.Length - 1 = -1 Then
                                ' This placeholder marks a tool change with no T code before it.
                                ' LINE and INDEX_CHAR of -1 cannot match a real row or character,
                                ' and OP with RET "FANUC_T" flags the missing address.
                                Dim ADRESA_T_ZACIATOK As New ADRESA
                                'Not found so earlier - this have to be FIRST TOOL CHANGE so there have to be found FIRST T CODE 
                                ADRESA_T_ZACIATOK.INDEX_CHAR = -1
                                ADRESA_T_ZACIATOK.LINE = -1
                                ADRESA_T_ZACIATOK.OP = True
                                ADRESA_T_ZACIATOK.CELE_C = 0
                                ADRESA_T_ZACIATOK.RET = "FANUC_T"

                                ADRESA_T_ZACIATOK.PLAVAJUCE_C = 0
                                PARAMETRE_ADRESY.T_ACT = ADRESA_T_ZACIATOK
                            Else
                                ' Takes the last T appended to that row's stored T_ALL.
                                PARAMETRE_ADRESY.T_ACT = T_ALL_RIADKU(T_ALL_RIADKU.Length - 1)
                                'Nasli sme dokonca ten kod ktory tu bol naposledy pouzity, cize ide o riadok kde je M06
                            End If
                            TOOL_CHANGE_FOUND = True
                            Exit For
                        End If
                    Next
                End If
            End If
        Next
        '==================

        '======================================================DOTIAL======================================================
    End Function
    '======================PARAMETRE_ADRESY=======================

    '===================================================__________PODPROGRAMY__________===================================================

    'PROC. ivita FUNCKIE PODPLOGGRAMOV
    Private Sub NovyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovyToolStripMenuItem.Click, Panel_new_file.Click
        NOVY_SUBOR()
    End Sub

    ''' <summary>
    ''' Starts a new program. Text and row state are reset first, then the drawing state, and both
    ''' views are redrawn last so they show the cleared state.
    ''' </summary>
    Public Sub NOVY_SUBOR()
        STRING_CODE = " "
        PROCEDURA_PISMO({STRING_CODE})
        Dim CLEAR_COLOR_LINE As Integer
        ' Runs over every row present after the text load above.
        For CLEAR_COLOR_LINE = 0 To RETAZEC.Count - 1
            ZVYRAZNI_RIADOK(CLEAR_COLOR_LINE)
        Next

        CURSOR_LINE = 0
        CURSOR_POS_X = -1
        ZRUS_VYBER()
        ' Removes the first element of row 0's RIADOK. This relies on row 0 having at least one
        ' element after the text load.
        RETAZEC(0).RIADOK.RemoveAt(0)


        POCET_VYKRESLENI_EDITORA = -1
        ' These lists are cleared in place, so they must already exist.
        BODYDRAHY.Clear()
        MOUSE_POINTS.Clear()
        ' Resizing to -1 leaves empty arrays, and Preserve has nothing to keep here.
        ReDim Preserve TOOLPATH(-1)
        ReDim Preserve TOOLPATH_ERRORS(-1)
        ReDim Preserve TOOLPATH_HIGLIGHTED(-1)
        ' The scroll is set back to the top before redrawing so the editor draws from row 0.
        VIEWPORT_POS.Y = 0 'Resetovanie aktualnej polohy riadku na ktorom sme!!!
        NASTAV_SCROOL(VIEWPORT_POS.Y)
        KRESLIC_EDITORA()
        KRESLIC_3D()
    End Sub

End Class
