' Serialises the form's drawing state into one block of text for a project file. Each item becomes
' a record: a bracketed tag such as [@BOD], then key=:[value] fields, then a semicolon and a line
' break. PRIPRAV_RETAZEC_PRVKOV writes the point, segment and arc records from whatever arrays it
' is given. PRIPRAV_RETAZEC calls it with the form's own arrays, then appends viewports, profiles,
' origins, blanks, colours and the text from PRIPRAV_RETAZEC_POSTUPU, and ends with a per-pixel
' dump of a bitmap. That dump relies on a fixed order of steps: ULOZ_SUBOR_PROCEDURA is raised,
' KRESLIC runs, ULOZ_SUBOR_BITMAPA is read, and the flag is lowered again.
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True only while PRIPRAV_RETAZEC calls KRESLIC and reads ULOZ_SUBOR_BITMAPA, and False after
    ''' that. Because it is public, other code can test it to tell a save-time drawing apart from an
    ''' ordinary one.
    ''' </summary>
    Public ULOZ_SUBOR_PROCEDURA As Boolean


    ''' <summary>
    ''' The records of the given points, segments and arcs, as the project file holds them. A
    ''' sprite file is these records alone.
    ''' </summary>
    Public Function PRIPRAV_RETAZEC_PRVKOV(ByVal BOD() As B, ByVal PRIAMKA() As USECKA, ByVal KRUZNICA() As KRUH) As String

        ' Built up by plain concatenation, so an empty input array adds no records. Numbers and
        ' colour bytes become text through the language's default conversion, which means decimal
        ' separators follow the current culture.
        Dim RETAZEC As String = ""

        ' Fields are written in this fixed order: position, name, colour components, shift, scale,
        ' angle, ID and anchor. Values go in as they are, with no escaping of brackets or
        ' semicolons.
        For i = 0 To BOD.Length - 1

            Dim XX As String = "X=:[" & BOD(i).X & "]"
            Dim YY As String = "Y=:[" & BOD(i).Y & "]"
            Dim NAZOV As String = "N=:[" & BOD(i).Popis & "]"

            Dim C_R As String = "C_R=:[" & BOD(i).FARBA.R & "]"
            Dim C_G As String = "C_G=:[" & BOD(i).FARBA.G & "]"
            Dim C_B As String = "C_B=:[" & BOD(i).FARBA.B & "]"

            Dim XM As String = "XM=:[" & BOD(i).X_Posun & "]"
            Dim YM As String = "YM=:[" & BOD(i).Y_Posun & "]"
            Dim SCALE As String = "SCALE=:[" & BOD(i).Mierka & "]"
            Dim ALFA As String = "ALFA=:[" & BOD(i).Uhol & "]"

            Dim ID As String = "ID=:[" & BOD(i).ID & "]"
            Dim KOTVA As String = "KOTVA=:[" & BOD(i).KOTVA & "]"

            ' Example: a point at X=1, Y=2 named A starts its line as
            ' "[@BOD]X=:[1]Y=:[2]N=:[A]C_R=:[..." and ends with ";" and a line break.
            Dim PRVKY_TEXT As String = XX & YY & NAZOV & C_R & C_G & C_B & XM & YM & SCALE & ALFA & ID & KOTVA
            RETAZEC = RETAZEC & "[@BOD]" & PRVKY_TEXT & ";" & Environment.NewLine
        Next
        '-----------------------------------------------------------------------------------------------------------------------

        For i = 0 To PRIAMKA.Length - 1

            ' A segment record holds both endpoints first, then name, line type (TC), line
            ' thickness (HC), colour, ID and anchor.
            Dim X1 As String = "X1=:[" & PRIAMKA(i).X1 & "]"
            Dim Y1 As String = "Y1=:[" & PRIAMKA(i).Y1 & "]"

            Dim X2 As String = "X2=:[" & PRIAMKA(i).X2 & "]"
            Dim Y2 As String = "Y2=:[" & PRIAMKA(i).Y2 & "]"

            Dim NAZOV As String = "N=:[" & PRIAMKA(i).Nazov & "]"

            Dim TYP_CIARY As String = "TC=:[" & PRIAMKA(i).Typ_Ciary & "]"
            Dim HRUBKA_CIARY As String = "HC=:[" & PRIAMKA(i).Hrubka_Ciary & "]"

            Dim C_R As String = "C_R=:[" & PRIAMKA(i).FARBA.R & "]"
            Dim C_G As String = "C_G=:[" & PRIAMKA(i).FARBA.G & "]"
            Dim C_B As String = "C_B=:[" & PRIAMKA(i).FARBA.B & "]"

            Dim ID As String = "ID=:[" & PRIAMKA(i).ID & "]"
            Dim KOTVA As String = "KOTVA=:[" & PRIAMKA(i).KOTVA & "]"

            Dim PRVKY_TEXT As String = X1 & Y1 & X2 & Y2 & NAZOV & TYP_CIARY & HRUBKA_CIARY & C_R & C_G & C_B & ID & KOTVA
            RETAZEC = RETAZEC & "[@USECKA]" & PRVKY_TEXT & ";" & Environment.NewLine
        Next

        ' Arc records use STU for START_UHOL and ROU for rozstupovy_uhol. They take their colour
        ' from farba_ciary rather than from a FARBA field.
        For i = 0 To KRUZNICA.Length - 1
            Dim SX As String = "X=:[" & KRUZNICA(i).X & "]"
            Dim SY As String = "Y=:[" & KRUZNICA(i).Y & "]"
            Dim SR As String = "R=:[" & KRUZNICA(i).Polomer & "]"
            Dim STU As String = "STU=:[" & KRUZNICA(i).START_UHOL & "]"
            Dim SRU As String = "ROU=:[" & KRUZNICA(i).rozstupovy_uhol & "]"
            Dim NAZOV As String = "N=:[" & KRUZNICA(i).nazov & "]"
            Dim TC As String = "TC=:[" & KRUZNICA(i).typ_ciary & "]"
            Dim HC As String = "HC=:[" & KRUZNICA(i).hrubka_ciary & "]"
            Dim CFR As String = "C_R=:[" & KRUZNICA(i).farba_ciary.R & "]"
            Dim CFG As String = "C_G=:[" & KRUZNICA(i).farba_ciary.G & "]"
            Dim CFB As String = "C_B=:[" & KRUZNICA(i).farba_ciary.B & "]"

            Dim ID As String = "ID=:[" & KRUZNICA(i).ID & "]"
            Dim KOTVA As String = "KOTVA=:[" & KRUZNICA(i).KOTVA & "]"

            Dim PRVKY_TEXT As String = SX & SY & SR & STU & SRU & NAZOV & TC & HC & CFR & CFG & CFB & ID & KOTVA

            RETAZEC = RETAZEC & "[@KRUZNICA]" & PRVKY_TEXT & ";" & Environment.NewLine
        Next

        Return RETAZEC
    End Function

    ''' <summary>
    ''' Has side effects as well as a result: it toggles ULOZ_SUBOR_PROCEDURA and runs KRESLIC. The
    ''' sections always appear in the order of the code below, with the pixel dump last.
    ''' </summary>
    Public Function PRIPRAV_RETAZEC() As String
        'funkcia ktora vracia struktury v podobe textu

        Dim RETAZEC As String = PRIPRAV_RETAZEC_PRVKOV(BOD, PRIAMKA, KRUZNICA)

        ' One [@WIEVPORT] record per view, holding only name, shift, scale and angle. The tag is
        ' written with this exact spelling.
        For i = 0 To POHLAD.Length - 1
            Dim NAZOV As String = "N=:[" & POHLAD(i).Popis & "]"
            Dim XM As String = "XM=:[" & POHLAD(i).X_Posun & "]"
            Dim YM As String = "YM=:[" & POHLAD(i).Y_Posun & "]"
            Dim SCALE As String = "SCALE=:[" & POHLAD(i).Mierka & "]"
            Dim ALFA As String = "ALFA=:[" & POHLAD(i).Uhol & "]"
            Dim PRVKY_TEXT As String = NAZOV & XM & YM & SCALE & ALFA
            RETAZEC = RETAZEC & "[@WIEVPORT]" & PRVKY_TEXT & ";" & Environment.NewLine
        Next
        ' The current view index is written in brackets with no key, for example
        ' "[@WIEVPORT_INDEX][2];".
        Dim PR_INDEX_POHLADU = "[" & Me.INDEX_POHLADU & "]"
        RETAZEC = RETAZEC & "[@WIEVPORT_INDEX]" & PR_INDEX_POHLADU & ";" & Environment.NewLine

        '---------------------------------------------------------------------------------------------------
        For i = 0 To UNIVERZALNY_PROFIL.Length - 1

            ' For each profile, nine parallel string arrays start empty and grow as its objects
            ' are visited. Only the entries for the current object are joined into TXT_PROFIL.
            Dim TXT_PROFIL As String = ""
            Dim PRVKY_PROFIL As String = "N=:[" & UNIVERZALNY_PROFIL(i).NAZOV & "]"
            Dim N_TYPOV_L As String()
            N_TYPOV_L = {}

            Dim N_BODOV_L As String()
            N_BODOV_L = {}

            Dim N_BODOV_K As String()
            N_BODOV_K = {}

            Dim P_NORMALY_R As String()
            P_NORMALY_R = {}

            Dim P_NORMALY_L As String()
            P_NORMALY_L = {}

            Dim P_START_POINT As String()
            P_START_POINT = {}

            Dim P_END_POINT As String()
            P_END_POINT = {}

            Dim P_ST_P_USED As String()
            P_ST_P_USED = {}

            Dim P_EN_P_USED As String()
            P_EN_P_USED = {}

            ' Each object adds one segment to the profile line. The segment holds a type marker
            ' carrying the index a, the geometry of its line (JE_L) or arc (JE_K), the right and
            ' left normals, the start and end points, and their used flags.
            For a = 0 To UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV.Length - 1

                '-----------------------------------------------------------------------------------------
                If UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).JE_L = True Then
                    ' ReDim Preserve X(X.Length - 1 + 1) grows the array by one slot. With Length
                    ' 3 the new upper bound is 3, so Length becomes 4 and the new value goes to
                    ' index 3.
                    ReDim Preserve N_TYPOV_L(N_TYPOV_L.Length - 1 + 1)
                    N_TYPOV_L(N_TYPOV_L.Length - 1) = "TYPE=:[OBJ_TRUE=" & a & "]"

                    Dim L_X1 As String = "L_X1=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).L.X1 & "]"
                    Dim L_Y1 As String = "L_Y1=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).L.Y1 & "]"
                    Dim L_X2 As String = "L_X2=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).L.X2 & "]"
                    Dim L_Y2 As String = "L_Y2=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).L.Y2 & "]"

                    ReDim Preserve N_BODOV_L(N_BODOV_L.Length - 1 + 1)
                    N_BODOV_L(N_BODOV_L.Length - 1) = L_X1 & L_Y1 & L_X2 & L_Y2
                End If
                '--------------------------------------------------------------------------------------------
                If UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).JE_K = True Then
                    ReDim Preserve N_TYPOV_L(N_TYPOV_L.Length - 1 + 1)
                    N_TYPOV_L(N_TYPOV_L.Length - 1) = "TYPE=:[OBJ_FALSE=" & a & "]"

                    Dim K_X As String = "K_X=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).K.X & "]"
                    Dim K_Y As String = "K_Y=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).K.Y & "]"
                    Dim K_R As String = "K_R=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).K.Polomer & "]"

                    Dim K_STU As String = "K_STU=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).K.START_UHOL & "]"
                    Dim K_ROU As String = "K_ROU=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).K.rozstupovy_uhol & "]"

                    ReDim Preserve N_BODOV_K(N_BODOV_K.Length - 1 + 1)
                    N_BODOV_K(N_BODOV_K.Length - 1) = K_X & K_Y & K_R & K_STU & K_ROU

                End If
                '-----------------------------------------------------------
                Dim NR_X1 As String = "NR_X1=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).NORMALA_RIGHT.X1 & "]"
                Dim NR_Y1 As String = "NR_Y1=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).NORMALA_RIGHT.Y1 & "]"
                Dim NR_X2 As String = "NR_X2=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).NORMALA_RIGHT.X2 & "]"
                Dim NR_Y2 As String = "NR_Y2=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).NORMALA_RIGHT.Y2 & "]"

                ' The normal, point and flag arrays grow once for every object, whatever its
                ' flags, so their newest index always equals a.
                ReDim Preserve P_NORMALY_R(P_NORMALY_R.Length - 1 + 1)
                P_NORMALY_R(P_NORMALY_R.Length - 1) = NR_X1 & NR_Y1 & NR_X2 & NR_Y2

                '-------------------------------------------------------------
                Dim NL_X1 As String = "NL_X1=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).NORMALA_LEFT.X1 & "]"
                Dim NL_Y1 As String = "NL_Y1=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).NORMALA_LEFT.Y1 & "]"
                Dim NL_X2 As String = "NL_X2=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).NORMALA_LEFT.X2 & "]"
                Dim NL_Y2 As String = "NL_Y2=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).NORMALA_LEFT.Y2 & "]"

                ReDim Preserve P_NORMALY_L(P_NORMALY_L.Length - 1 + 1)
                P_NORMALY_L(P_NORMALY_L.Length - 1) = NL_X1 & NL_Y1 & NL_X2 & NL_Y2

                '------------------------------------------------------------------------------
                Dim ST_P_X As String = "ST_P_X=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).START_P.X & "]"
                Dim ST_P_Y As String = "ST_P_Y=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).START_P.Y & "]"
                ReDim Preserve P_START_POINT(P_START_POINT.Length - 1 + 1)
                P_START_POINT(P_START_POINT.Length - 1) = ST_P_X & ST_P_Y
                '-------------------------------------------------------------------------------
                Dim EN_P_X As String = "EN_P_X=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).END_P.X & "]"
                Dim EN_P_Y As String = "EN_P_Y=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).END_P.Y & "]"
                ReDim Preserve P_END_POINT(P_END_POINT.Length - 1 + 1)
                P_END_POINT(P_END_POINT.Length - 1) = EN_P_X & EN_P_Y
                '-------------------------------------------------------------------
                Dim ST_P_USD As String = "ST_P_USED=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).START_P_USED & "]"
                ReDim Preserve P_ST_P_USED(P_ST_P_USED.Length - 1 + 1)
                P_ST_P_USED(P_ST_P_USED.Length - 1) = ST_P_USD
                '-------------------------------------------------------------------
                Dim EN_P_USD As String = "EN_P_USED=:[" & UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).END_P_USED & "]"
                ReDim Preserve P_EN_P_USED(P_EN_P_USED.Length - 1 + 1)
                P_EN_P_USED(P_EN_P_USED.Length - 1) = EN_P_USD
                '------------------------------------------------------------------------------
                Dim CaraPreNormalu As String = ""
                ' Picks the geometry entry appended for this object. If both flags are true, the
                ' arc entry replaces the line entry. If neither is true, the segment carries no
                ' geometry.
                If UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).JE_L = True Then CaraPreNormalu = N_BODOV_L(N_BODOV_L.Length - 1)
                If UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(a).JE_K = True Then CaraPreNormalu = N_BODOV_K(N_BODOV_K.Length - 1)

                ' N_TYPOV_L(a) matches this object only while every object so far has had exactly
                ' one of JE_L and JE_K set. Example: a line at index 0 and an arc at index 1 give
                ' "TYPE=:[OBJ_TRUE=0]L_X1=...EN_P_USED=:[...]TYPE=:[OBJ_FALSE=1]K_X=...".
                TXT_PROFIL = TXT_PROFIL & N_TYPOV_L(a) & CaraPreNormalu & P_NORMALY_R(a) & P_NORMALY_L(a) & P_START_POINT(a) & P_END_POINT(a) & P_ST_P_USED(a) & P_EN_P_USED(a)

            Next

            ' The whole profile becomes a single [@PROFIL] line, with its objects told apart by
            ' the TYPE=:[...] markers. A profile with no objects writes only its name.
            Dim PROFIL_TEXT As String = PRVKY_PROFIL & TXT_PROFIL
            RETAZEC = RETAZEC & "[@PROFIL]" & PROFIL_TEXT & ";" & Environment.NewLine

            '-------------------------------------------------------------------------------

        Next

        ' Origin records use the keys X and Y twice, first for POCIATOK and then for SMER. The two
        ' pairs can only be told apart by their position in the record.
        For i = 0 To NULOVY_BOD.Length - 1
            Dim NAZOV As String = "NAZOV=:[" & NULOVY_BOD(i).NAZOV & "]"
            Dim PX As String = "X=:[" & NULOVY_BOD(i).POCIATOK.X & "]"
            Dim PY As String = "Y=:[" & NULOVY_BOD(i).POCIATOK.Y & "]"
            Dim SX As String = "X=:[" & NULOVY_BOD(i).SMER.X & "]"
            Dim SY As String = "Y=:[" & NULOVY_BOD(i).SMER.Y & "]"
            Dim PRVKY_TEXT As String = NAZOV & PX & PY & SX & SY

            RETAZEC = RETAZEC & "[@POCIATOK]" & PRVKY_TEXT & ";" & Environment.NewLine

        Next
        '-------------------------------------------------------------------------------

        For i = 0 To POLOTOVAR.Length - 1
            ' The T_X/T_Y values and the F_X1 to F_Y2 values are all written whatever TYP holds.
            ' PRIDAVOK_HORNY_Z and PRIDAVOK_SPODNY_Z follow as P_UP_Z and P_DO_Z.
            Dim NAZOV As String = "NAZOV=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU & "]"
            Dim NUL_B As String = "NUL_B=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_NUL_BODU & "]"
            Dim TYP As String = "TYP=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.TYP & "]"
            Dim PROFIL_ As String = "PROFIL=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_PROFILU & "]"
            Dim TRUE_X As String = "T_X=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.TYP_TRUE_PRIDAVOK_X & "]"
            Dim TRUE_Y As String = "T_Y=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.TYP_TRUE_PRIDAVOK_Y & "]"
            Dim FALSE_X1 As String = "F_X1=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.TYP_FALSE_PARAMETER_X1 & "]"
            Dim FALSE_Y1 As String = "F_Y1=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.TYP_FALSE_PARAMETER_Y1 & "]"
            Dim FALSE_X2 As String = "F_X2=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.TYP_FALSE_PARAMETER_X2 & "]"
            Dim FALSE_Y2 As String = "F_Y2=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.TYP_FALSE_PARAMETER_Y2 & "]"
            Dim P_UP_Z As String = "P_UP_Z=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.PRIDAVOK_HORNY_Z & "]"
            Dim P_DO_Z As String = "P_DO_Z=:[" & POLOTOVAR(i).VSTUPNE_PARAMETRE_POLOTOVARU.PRIDAVOK_SPODNY_Z & "]"
            Dim PRVKY_TEXT As String = NAZOV & NUL_B & TYP & PROFIL_ & TRUE_X & TRUE_Y & FALSE_X1 & FALSE_Y1 & FALSE_X2 & FALSE_Y2 & P_UP_Z & P_DO_Z

            RETAZEC = RETAZEC & "[@POLOTOVAR]" & PRVKY_TEXT & ";" & Environment.NewLine
        Next

        Dim POZADIE = FARBA_POZADIA
        ' Colour lines pack all three components into a single R key, separated by colons. For
        ' example, a white background gives "[@POZADIE]R=:[255:255:255];". Alpha is not written.
        Dim TXT_POZADIE = "[@POZADIE]R=:[" & POZADIE.R & ":" & POZADIE.G & ":" & POZADIE.B & "];" & Environment.NewLine
        RETAZEC += TXT_POZADIE

        Dim GRID_1 = GRID_FARBA_ZAMERIAVAC
        Dim GRID_2 = GRID_FARBA_RAMCEK
        Dim GRID_3 = GRID_FARBA_POZADIE_RAMCEKU
        Dim GRID_4 = GRID_FARBA_TEXT


        ' The four grid colours always follow the background in this order: pointer, frame, frame
        ' background, text.
        Dim TXT_GRID_1 = "[@UKAZOVATEL]R=:[" & GRID_1.R & ":" & GRID_1.G & ":" & GRID_1.B & "];" & Environment.NewLine
        Dim TXT_GRID_2 = "[@FARBA_RAMCEK]R=:[" & GRID_2.R & ":" & GRID_2.G & ":" & GRID_2.B & "];" & Environment.NewLine
        Dim TXT_GRID_3 = "[@FARBA_POZADIE_RAMCEKU]R=:[" & GRID_3.R & ":" & GRID_3.G & ":" & GRID_3.B & "];" & Environment.NewLine
        Dim TXT_GRID_4 = "[@FARBA_TEXTU]R=:[" & GRID_4.R & ":" & GRID_4.G & ":" & GRID_4.B & "];" & Environment.NewLine
        RETAZEC = RETAZEC & TXT_GRID_1 & TXT_GRID_2 & TXT_GRID_3 & TXT_GRID_4

        '--------------------PRIPRAV RETAZEC POSTUPU --------------------------
        Dim TEXT_POSTUPU As String = PRIPRAV_RETAZEC_POSTUPU()
        ' The process text is appended as returned, with no tag or separator added here. Any
        ' record framing comes from PRIPRAV_RETAZEC_POSTUPU itself.
        RETAZEC = RETAZEC & TEXT_POSTUPU

        ' The flag is raised just before KRESLIC runs. ULOZ_SUBOR_BITMAPA is read only after
        ' KRESLIC returns, so its size is taken at that point.
        ULOZ_SUBOR_PROCEDURA = True
        KRESLIC()
        ' L holds one entry per pixel. If the width or height is 0, the upper bound is -1, the
        ' array is empty, and no [@M] lines are written.
        Dim L(ULOZ_SUBOR_BITMAPA.Width * ULOZ_SUBOR_BITMAPA.Height - 1) As INF_PIXEL
        ' Starts at -1 because it is incremented before use, so the first pixel lands at index 0.
        ' Rows form the outer loop, so pixel (x, y) sits at y * Width + x. For example, (1, 2) in
        ' a bitmap 3 pixels wide sits at index 7.
        Dim COUNTER As Integer = -1
        For ry = 0 To ULOZ_SUBOR_BITMAPA.Height - 1
            For rx = 0 To ULOZ_SUBOR_BITMAPA.Width - 1
                COUNTER += 1
                L(COUNTER).x = rx
                L(COUNTER).y = ry
                ' GetPixel is called once per channel, so three times per pixel, and alpha is
                ' dropped.
                L(COUNTER).r = ULOZ_SUBOR_BITMAPA.GetPixel(rx, ry).R
                L(COUNTER).g = ULOZ_SUBOR_BITMAPA.GetPixel(rx, ry).G
                L(COUNTER).b = ULOZ_SUBOR_BITMAPA.GetPixel(rx, ry).B
            Next
        Next
        ' The flag is reset only on the normal path. No Try/Finally surrounds this block, so an
        ' exception from KRESLIC or GetPixel leaves it True.
        ULOZ_SUBOR_PROCEDURA = False


        ' A StringBuilder collects the pixel section, which has one line per pixel, width times
        ' height lines in all.
        Dim builder As StringBuilder = New StringBuilder()


        For i = 0 To L.Length - 1
            Dim PIXEL1 As String = "" & L(i).x & ":" & L(i).y & ":"
            Dim PIXEL2 As String = L(i).r & ":" & L(i).g & ":" & L(i).b & ":"
            ' Pixel lines have no key=:[ ] pairs. They hold colon-separated x:y:r:g:b with a
            ' trailing colon, for example "[@M]:1:2:255:0:0:;".
            Dim PIXEL As String = "[@M]:" & PIXEL1 & PIXEL2
            builder.Append(PIXEL & ";" & Environment.NewLine)
        Next

        ' The pixel dump is the final section, so it always comes after the process text.
        RETAZEC = RETAZEC & builder.ToString


        Return RETAZEC
    End Function
End Class
