' Builds toolpath geometry for two machining operations on the main form: a spiral plunge that can
' then widen a round hole, and a single arc across a groove with optional entry and exit moves.
' Two menu handlers clear the public fields kept for each operation and then show that operation's
' dialog. Each computing function returns a result structure holding a LEGITIMITA flag, an error
' string and an ordered array of profile elements, where each element is an arc (JE_K with K) or a
' line (JE_L with L). ZAREZAT_PO_SPIRALE_A_ROZIST calls AUTOMATICKY_PRIEMER_ZAREZANIA first to get
' the diameter the plunge can reach, then appends the plunge, a widening spiral and a lead-out in
' cutting order. OBJEKT_WAVE builds one arc from a line and surrounds it with optional lead-in,
' lead-out and straight moves to and from the line's first point.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' State for the spiral plunge and widening operation: an open flag, a shown flag, an optional
    ''' centre point with its defined flag, and the last result.
    ''' ZarezaťPoŠpiraleARozísťToolStripMenuItem_Click clears the point, its flag and the result
    ''' before it shows the dialog.
    ''' </summary>
    Public FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST As Boolean
    Public FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU As B
    Public FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY As Boolean
    Public FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_VYSTUP As ZAREZANIE_SPIRALA_A_ROZIDENIE_STR
    ''' <summary>
    ''' State for the wave operation: an open flag, a shown flag, an optional input line with its
    ''' defined flag, and the last result. ObjektWaveToolStripMenuItem_Click clears the line, its
    ''' flag and the result before it shows the dialog.
    ''' </summary>
    Public FORMULAR_OBJEKT_WAVE As Boolean
    Public FORMULAR_OBJEKT_WAVE_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_OBJEKT_WAVE_VSTUPNA_L As USECKA
    Public FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA As Boolean
    Public FORMULAR_OBJEKT_WAVE_VYSTUP As OBJEKT_WAVE_STR

    Private Sub VýškyHlbkyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VýškyHlbkyToolStripMenuItem.Click
        Form_VYSKY_HLBKY.Show()

    End Sub

    ''' <summary>
    ''' Returns a new array one element longer than the input, with the new object at index 0 and
    ''' every old element moved up by one. An empty input gives a one-element array. A Nothing array
    ''' fails on .Length.
    ''' </summary>
    Function PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_ZACIATOK_POLA_OBJEKTOV_PROFILU(ByVal POLE_OBJEKTOV() As OBJEKTY_PROFILU, ByVal PRIPOJOVANY_OBJEKT As OBJEKTY_PROFILU) As OBJEKTY_PROFILU()
        Dim POLE(POLE_OBJEKTOV.Length - 1 + 1) As OBJEKTY_PROFILU
        Dim INDEX As Integer

        For INDEX = 0 To POLE.Length - 1
            If INDEX = 0 Then
                POLE(INDEX) = PRIPOJOVANY_OBJEKT
            End If
            If INDEX <> 0 Then
                POLE(INDEX) = POLE_OBJEKTOV(INDEX - 1)
            End If
        Next

        Return POLE
    End Function

    ''' <summary>
    ''' Returns a new array one element longer than the input, with every old element kept at its
    ''' index and the new object in the last slot. An empty input gives a one-element array, and the
    ''' input array is left unchanged.
    ''' </summary>
    Function PRIPOJ_JEDEN_OBJEKT_PROFILU_NA_KONIEC_POLA_OBJEKTOV_PROFILU(ByVal POLE_OBJEKTOV() As OBJEKTY_PROFILU, ByVal PRIPOJOVANY_OBJEKT As OBJEKTY_PROFILU) As OBJEKTY_PROFILU()
        Dim POLE(POLE_OBJEKTOV.Length - 1 + 1) As OBJEKTY_PROFILU
        Dim INDEX As Integer

        For INDEX = 0 To POLE.Length - 1
            If INDEX = POLE.Length - 1 Then
                POLE(INDEX) = PRIPOJOVANY_OBJEKT
            Else
                POLE(INDEX) = POLE_OBJEKTOV(INDEX)
            End If

        Next

        Return POLE
    End Function

    ''' <summary>
    ''' Finds the outer diameter that a plunge can cut inside a hole of PRIEMER_OTVORU. The tool
    ''' centre moves on a circle whose radius is ZABER_PERCENT_Z_POLOMERU percent of the tool
    ''' radius. The diameter cut is twice that radius plus the tool radius, clamped to the hole
    ''' diameter.
    ''' </summary>
    Function AUTOMATICKY_PRIEMER_ZAREZANIA(ByVal PRIEMER_NASTROJA As Double, ByVal PRIEMER_OTVORU As Double, ByVal ZABER_PERCENT_Z_POLOMERU As Double) As AUTOMATICKY_PRIEMER_ZAREZANIA_STR
        Dim VYSTUP As AUTOMATICKY_PRIEMER_ZAREZANIA_STR
        Dim POLOMER_NASTROJA As Double
        Dim ZABER_V_MM As Double
        Dim JE_ROWNOST As Boolean
        Dim JE_SO_ZBYTKOM_KU_ZECI As Boolean
        Dim ZBYTOK_KU_ZECI As Double

        ' This only shows a message. A percent of zero or below leaves LEGITIMITA False; other
        ' values are computed as given.
        If ZABER_PERCENT_Z_POLOMERU <= 0 Or ZABER_PERCENT_Z_POLOMERU >= 100 Then MsgBox("Chyba percent min 0>%. max <100%")
        VYSTUP.LEGITIMITA = False
        VYSTUP.PRIEMER_ZAREZANIA_JE_VELKYM_PRIEMEROM = False
        VYSTUP.PRIEMER_ZAREZANIA_JE_SO_ZBYTKOM_KU_STENE = False
        VYSTUP.RETAZEC_CHYBY = ""

        ' A hole no wider than the tool cannot take a spiral, so the result is marked invalid with
        ' an error text. If the hole is wider but the percent is zero or below, neither branch
        ' runs, so LEGITIMITA stays False, the error text stays empty and PRIEMER_ZAREZANIA keeps
        ' its default.
        If PRIEMER_OTVORU <= PRIEMER_NASTROJA Then
            VYSTUP.LEGITIMITA = False
            VYSTUP.PRIEMER_ZAREZANIA = 0
            VYSTUP.RETAZEC_CHYBY = "Priemer otvoru nesmie biť menší alebo rovný priemeru nástroja!"
        End If

        If PRIEMER_OTVORU > PRIEMER_NASTROJA And ZABER_PERCENT_Z_POLOMERU > 0 Then
            VYSTUP.LEGITIMITA = True
            ' This value is one percent of the tool radius, so the next line gives the step in
            ' millimetres. For example, tool 10 and 50 percent: 10/2/100 = 0.05, and 0.05 * 50 =
            ' 2.5 mm.
            POLOMER_NASTROJA = PRIEMER_NASTROJA / 2 / 100
            ZABER_V_MM = POLOMER_NASTROJA * ZABER_PERCENT_Z_POLOMERU
            ' Compares the reach (step plus tool radius) with the hole radius, within 0.0001. When
            ' they match, the plunge alone already cuts the full hole.
            JE_ROWNOST = DVE_HODNOTY_ROVNOST(ZABER_V_MM + PRIEMER_NASTROJA / 2, PRIEMER_OTVORU / 2, 0.0001)
            JE_SO_ZBYTKOM_KU_ZECI = ZABER_V_MM + PRIEMER_NASTROJA / 2 > PRIEMER_OTVORU / 2

            If JE_ROWNOST Then
                VYSTUP.PRIEMER_ZAREZANIA = PRIEMER_OTVORU
                VYSTUP.PRIEMER_ZAREZANIA_JE_VELKYM_PRIEMEROM = True
                VYSTUP.PRIEMER_ZAREZANIA_JE_SO_ZBYTKOM_KU_STENE = False
                VYSTUP.RETAZEC_CHYBY = ""
            End If

            If Not JE_ROWNOST Then

                ' Example: tool 10, hole 30, 50 percent. The reach is 2.5 + 5 = 7.5, which is less
                ' than 15, so the plunge diameter is 15 and a widening pass is still needed.
                VYSTUP.PRIEMER_ZAREZANIA = (ZABER_V_MM + PRIEMER_NASTROJA / 2) * 2
                VYSTUP.PRIEMER_ZAREZANIA_JE_VELKYM_PRIEMEROM = False

                If JE_SO_ZBYTKOM_KU_ZECI Then
                    ZBYTOK_KU_ZECI = ZABER_V_MM + PRIEMER_NASTROJA / 2 - PRIEMER_OTVORU / 2
                    ' When the reach passes the hole radius, the overshoot is taken off twice, and
                    ' the result always equals PRIEMER_OTVORU. Example: tool 10, hole 16, 80
                    ' percent gives a reach of 9 and an overshoot of 1, so 18 - 2 = 16.
                    ' PRIEMER_ZAREZANIA_JE_VELKYM_PRIEMEROM still stays False here.
                    VYSTUP.PRIEMER_ZAREZANIA = (ZABER_V_MM + PRIEMER_NASTROJA / 2) * 2 - ZBYTOK_KU_ZECI * 2
                    VYSTUP.PRIEMER_ZAREZANIA_JE_SO_ZBYTKOM_KU_STENE = True
                End If

                VYSTUP.RETAZEC_CHYBY = ""
            End If
        End If

        Return VYSTUP
    End Function

    Private Sub ZarezaťPoŠpiraleARozísťToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZarezaťPoŠpiraleARozísťToolStripMenuItem.Click
        FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST = True
        FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_FORMULAR_ZOBRAZENY = True
        FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU = Nothing
        FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_BOD_STREDU_DEFINOVANY = False
        FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_VYSTUP = Nothing

        Form_zarezat_po_spirale_a_rozist.Show()

    End Sub

    ''' <summary>
    ''' Chains a spiral plunge in Z, a flat outward spiral at the final depth, and an optional
    ''' straight lead-out. The diameters come from AUTOMATICKY_PRIEMER_ZAREZANIA. Every element is
    ''' appended in the order the tool moves.
    ''' </summary>
    Function ZAREZAT_PO_SPIRALE_A_ROZIST(ByVal PARAMETRE As PARAMETRE_ZAREZAT_A_ROZIST_PO_SPIRALE) As ZAREZANIE_SPIRALA_A_ROZIDENIE_STR
        Dim VYSTUP As ZAREZANIE_SPIRALA_A_ROZIDENIE_STR
        VYSTUP.LEGITIMITA = False
        VYSTUP.RETAZEC_CHYBY = ""
        ' The output array starts with zero elements, not Nothing, so callers can read its Length
        ' even on the early error return.
        ReDim Preserve VYSTUP.POLE_OBJEKTOV_PROFILU(-1)
        Dim AUTO_ZAREZANIE As AUTOMATICKY_PRIEMER_ZAREZANIA_STR = AUTOMATICKY_PRIEMER_ZAREZANIA(PARAMETRE.OPZ.D_NASTROJ, PARAMETRE.OPZ.VELKY_PRIEMER_OTVORU, PARAMETRE.OPZ.PERCENTO_POLOMERU_FR_PRE_ZAREZANIE)
        Dim ZARIEZKA_RUCKY(-1) As OBJEKTY_PROFILU
        Dim POLE_OBJEKTOV() As OBJEKTY_PROFILU
        Dim INDEX_ZARIEZKY As Integer
        Dim ZARIEZKA_KONECNE_Z_VALUE As Double
        Dim PRIEMER_ZARIZENIA_VNC_ABS As Double
        Dim PRIEMER_ROZSIRENIA_VNC_ABS As Double
        Dim ROZSIRENIE_RUCKAT() As OBJEKTY_PROFILU
        Dim POSLEDNY_STRED As B
        Dim ROTACKA As Double
        Dim POSLEDYN_OBJEKT_STOPA_ROZISTA As SPIRALA_VYSTUP
        Dim BOD_ZARIEZKY_POTIAHNUTY_NA_STENU As B
        Dim ROTACNA_VZDIALENOST_OD_STENY As Double
        Dim PRIMKA As USECKA
        Dim PRIMKA_R As USECKA
        Dim i As Integer


        ' An unreachable plunge stops here with an empty element array. The error text from
        ' AUTOMATICKY_PRIEMER_ZAREZANIA is appended below this function's own message.
        If AUTO_ZAREZANIE.LEGITIMITA = False Then
            VYSTUP.RETAZEC_CHYBY = "Nerealizovateľné zarezanie!" & Environment.NewLine & Environment.NewLine & AUTO_ZAREZANIE.RETAZEC_CHYBY
            VYSTUP.LEGITIMITA = False
            Return VYSTUP
        End If

        VYSTUP.LEGITIMITA = True
        ' Gets the plunge elements around ST_P for the computed plunge diameter. Later lines read
        ' the last element, so this call is expected to return at least one.
        ZARIEZKA_RUCKY = SPIRALOVE_ZAREZANIE_V_Z(PARAMETRE.OPZ.ST_P, AUTO_ZAREZANIE.PRIEMER_ZAREZANIA, PARAMETRE.OPZ.D_NASTROJ, PARAMETRE.VH, PARAMETRE.OPZ.SMER_HOD_RUC, PARAMETRE.OPZ.START_UHOL, True, False)
        ReDim POLE_OBJEKTOV(-1)

        For INDEX_ZARIEZKY = 0 To ZARIEZKA_RUCKY.Length - 1
            ReDim Preserve POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1 + 1)
            POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1) = ZARIEZKA_RUCKY(INDEX_ZARIEZKY)
        Next


        ' The final plunge depth is read here. Every widening element below is forced to this Z,
        ' so the widening runs in one plane at the bottom.
        ZARIEZKA_KONECNE_Z_VALUE = ZARIEZKA_RUCKY(ZARIEZKA_RUCKY.Length - 1).END_P_Z_VALUE
        ' Both diameters are for the tool-centre path, so the tool diameter is subtracted.
        ' Example: tool 10, plunge 15, hole 40 gives 5 and 30, so the widening spiral runs from
        ' diameter 5 out to 30.
        PRIEMER_ZARIZENIA_VNC_ABS = AUTO_ZAREZANIE.PRIEMER_ZAREZANIA - PARAMETRE.OPZ.D_NASTROJ
        PRIEMER_ROZSIRENIA_VNC_ABS = PARAMETRE.OPZ.VELKY_PRIEMER_OTVORU - PARAMETRE.OPZ.D_NASTROJ


        ' When the plunge already reaches the full hole, the whole widening block is skipped and
        ' only the lead-out check follows.
        If AUTO_ZAREZANIE.PRIEMER_ZAREZANIA_JE_VELKYM_PRIEMEROM = False Then
            ' Equal centre-path diameters mean there is nothing to widen. The plunge is returned
            ' with an informational text while LEGITIMITA stays True, and the lead-out is skipped
            ' too.
            If (DVE_HODNOTY_ROVNOST(PRIEMER_ZARIZENIA_VNC_ABS, PRIEMER_ROZSIRENIA_VNC_ABS, 0.001) = True) Then
                'ak sa nema zväčsovať výsledny OBJEKT_PROFILU jedine ty kruhove zariezky
                VYSTUP.POLE_OBJEKTOV_PROFILU = POLE_OBJEKTOV
                VYSTUP.RETAZEC_CHYBY = "Rozširenie sa nerealizuje!" & Environment.NewLine & "Priliš malý vonkajši priemer!"
                Return VYSTUP
            End If

            POSLEDNY_STRED = POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).END_P
            ' The widening spiral starts at the angle of the last plunge point about the centre.
            ' This lets the spiral continue from where the plunge ended.
            ROTACKA = uhol_vektora_v_rovine360(PARAMETRE.OPZ.ST_P, POSLEDNY_STRED)
            POSLEDYN_OBJEKT_STOPA_ROZISTA = SPIRALA(PARAMETRE.OPZ.ST_P, PRIEMER_ZARIZENIA_VNC_ABS, PRIEMER_ROZSIRENIA_VNC_ABS, ROTACKA, PARAMETRE.OPZ.SEGMENTOV_NA_OBEH, PARAMETRE.OPZ.ROZSTEC_ROZCHADZANIA, PARAMETRE.OPZ.SMER_HOD_RUC, False, True, True)
            ROZSIRENIE_RUCKAT = POSLEDYN_OBJEKT_STOPA_ROZISTA.OBJEKTY

            For i = 0 To ROZSIRENIE_RUCKAT.Length - 1
                ReDim Preserve POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1 + 1)
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1) = ROZSIRENIE_RUCKAT(i)
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).START_P_Z_VALUE = ZARIEZKA_KONECNE_Z_VALUE
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).END_P_Z_VALUE = ZARIEZKA_KONECNE_Z_VALUE
                ' The first widening element meets the last plunge element, so both shared end
                ' points are marked as used to record the link.
                If i = 0 Then
                    POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 2).END_P_USED = True
                    POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).START_P_USED = True
                End If
            Next

        End If


        '-----------------------------------definovanie výbehu od steny--------------------------------


        If DVE_HODNOTY_ROVNOST(PARAMETRE.OPZ.VYBEH_NA_KONCI_OD_STENY, 0, 0.001) = False Then
            ' The line from the last end point to the hole centre gives the lead-out direction,
            ' and its length is the room available. If that room is shorter than
            ' VYBEH_NA_KONCI_OD_STENY, no lead-out is added.
            PRIMKA = PRIAMKA_Z_DVOCH_BODOV(POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).END_P, PARAMETRE.OPZ.ST_P)
            ROTACNA_VZDIALENOST_OD_STENY = uhol_vektora_v_rovine360(PRIMKA)
            If DLZKA_USECKY(PRIMKA) >= PARAMETRE.OPZ.VYBEH_NA_KONCI_OD_STENY Then
                ' BOD_V_ROVINE is given the last end point, the lead-out length and the angle
                ' toward the centre. A line from the end point to the returned point becomes the
                ' new last element.
                BOD_ZARIEZKY_POTIAHNUTY_NA_STENU = BOD_V_ROVINE(POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).END_P, PARAMETRE.OPZ.VYBEH_NA_KONCI_OD_STENY, ROTACNA_VZDIALENOST_OD_STENY)
                PRIMKA_R = PRIAMKA_Z_DVOCH_BODOV(POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).END_P, BOD_ZARIEZKY_POTIAHNUTY_NA_STENU)
                ReDim Preserve POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1 + 1)
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 2).END_P_USED = True
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).JE_K = False
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).JE_L = True
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).START_P = PARAMETER_L_X1Y1(PRIMKA_R)
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).END_P = PARAMETER_L_X2Y2(PRIMKA_R)
                ' The lead-out copies the Z of the element before it, so it stays at the final
                ' depth. Its end point is left unused because nothing follows it.
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).START_P_Z_VALUE = POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 2).END_P_Z_VALUE
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).END_P_Z_VALUE = POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 2).END_P_Z_VALUE
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).L = PRIMKA_R
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).START_P_USED = True
                POLE_OBJEKTOV(POLE_OBJEKTOV.Length - 1).END_P_USED = False
            End If
        End If


        VYSTUP.POLE_OBJEKTOV_PROFILU = POLE_OBJEKTOV
        Return VYSTUP
    End Function

    ''' <summary>
    ''' Returns a profile named NAZOV whose four element arrays are empty, not Nothing, so callers
    ''' can use Length and ReDim Preserve on them directly. Every other field is set to Nothing,
    ''' which is its default.
    ''' </summary>
    Function PRAZDNY_PROFIL(ByVal NAZOV As String) As UNIVERZALNY_PROFIL_STR
        Dim VYSLEDOK As UNIVERZALNY_PROFIL_STR

        ReDim Preserve VYSLEDOK.POLE_OBJEKTOV(-1)
        ReDim Preserve VYSLEDOK.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve VYSLEDOK.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve VYSLEDOK.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        VYSLEDOK.NAZOV = NAZOV
        VYSLEDOK.DLZKA_PROFILU = Nothing
        VYSLEDOK.INF = Nothing
        VYSLEDOK.NABEH = Nothing
        VYSLEDOK.NABEHOVY_NORMALOVY_VEKTOR = Nothing
        VYSLEDOK.NABEHOVY_VEKTOR = Nothing
        VYSLEDOK.SITUACIA = Nothing
        VYSLEDOK.STARTOVACI_BOD = Nothing
        VYSLEDOK.UKONCENY = Nothing
        VYSLEDOK.UZATVORENY = Nothing
        VYSLEDOK.UZLY = Nothing
        VYSLEDOK.VYBEH = Nothing
        VYSLEDOK.VYBEHOVY_NORMALOVY_VEKTOR = Nothing
        VYSLEDOK.VYBEHOVY_VEKTOR = Nothing
        VYSLEDOK.TYP_NABEHU = Nothing
        VYSLEDOK.VYSKY_Z = Nothing

        Return VYSLEDOK
    End Function

    Private Sub ObjektWaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjektWaveToolStripMenuItem.Click
        FORMULAR_OBJEKT_WAVE = True
        FORMULAR_OBJEKT_WAVE_FORMULAR_ZOBRAZENY = True
        FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA = False
        FORMULAR_OBJEKT_WAVE_VSTUPNA_L = Nothing
        FORMULAR_OBJEKT_WAVE_VYSTUP = Nothing
        Form_objekt_wave.Show()
    End Sub

    ''' <summary>
    ''' Builds an arc across a groove around line L, with a radius equal to half the groove width
    ''' minus the tool radius. Around it come the optional lead-in, lead-out and moves to and from
    ''' L's first point. LEGITIMITA is set only by the width check, and the geometry is built
    ''' whether or not that check passes.
    ''' </summary>
    Function OBJEKT_WAVE(ByVal L As USECKA, ByVal PARAMETRE_OBJEKTU_WAVE As PARAMETRE_OBJEKTU_WAVE_SRT) As OBJEKT_WAVE_STR
        Dim VYSTUP As OBJEKT_WAVE_STR
        Dim KRUZNICA_V_STREDE As KRUH
        Dim KOLMICA_KU_L As USECKA
        Dim KOLMICA_NABEHU_KU_L As USECKA
        Dim KOLMICA_VYBEHU_KU_L As USECKA
        Dim STRED1 As B
        Dim CIARA1 As B
        Dim CIARA2 As B
        Dim NABEH1 As B
        Dim NABEH2 As B
        Dim VYBEH1 As B
        Dim VYBEH2 As B
        Dim STRED2 As B
        Dim PRVY As OBJEKTY_PROFILU
        Dim NABEH3 As OBJEKTY_PROFILU
        Dim STRED3 As B
        Dim VYBEH3 As OBJEKTY_PROFILU
        Dim KRUZNICA_NABEHU As KRUH
        Dim BOD_NABEHU As B
        Dim PRIAMKA_NABEHU As USECKA
        Dim KRUZNICA_VYBEHU As KRUH
        Dim BOD_VYBEHU As B
        Dim PRIAMKA_VYBEHU As USECKA


        ReDim Preserve VYSTUP.POLE_OBJEKTOV(-1)
        VYSTUP.LEGITIMITA = False
        VYSTUP.RETAZEC_CHYBY = ""

        ' The result is valid only when the groove is wider than the tool. A narrower groove still
        ' gets its geometry computed, but it is flagged invalid.
        If PARAMETRE_OBJEKTU_WAVE.SIRKA_DRAZKY > PARAMETRE_OBJEKTU_WAVE.PRIEMER_NASTROJA Then VYSTUP.LEGITIMITA = True

        ' The smooth lead-in amount is clamped before the perpendicular lines below use it.
        ' Example: groove 20 and tool 10 give a step of 5, so a value of 6 becomes 2.5. Values
        ' below the step are kept as given.
        If PARAMETRE_OBJEKTU_WAVE.NABEH_ZAP = True And PARAMETRE_OBJEKTU_WAVE.NABEH_PLYNULO = True Then
            Dim POLOMER_DRAZKY As Double
            Dim POLOMER_FR As Double
            Dim ZABER As Double

            POLOMER_DRAZKY = PARAMETRE_OBJEKTU_WAVE.SIRKA_DRAZKY / 2
            POLOMER_FR = PARAMETRE_OBJEKTU_WAVE.PRIEMER_NASTROJA / 2
            ZABER = POLOMER_DRAZKY - POLOMER_FR

            If ZABER <= PARAMETRE_OBJEKTU_WAVE.NABEH_PARAMETER1 Then
                PARAMETRE_OBJEKTU_WAVE.NABEH_PARAMETER1 = ZABER / 2
            End If
        End If

        ' The same clamp is applied to the lead-out amount. It must also run before
        ' KOLMICA_VYBEHU_KU_L is computed.
        If PARAMETRE_OBJEKTU_WAVE.VYBEH_ZAP = True And PARAMETRE_OBJEKTU_WAVE.VYBEH_PLYNULO = True Then
            Dim POLOMER_DRAZKY As Double
            Dim POLOMER_FR As Double
            Dim ZABER As Double


            POLOMER_DRAZKY = PARAMETRE_OBJEKTU_WAVE.SIRKA_DRAZKY / 2
            POLOMER_FR = PARAMETRE_OBJEKTU_WAVE.PRIEMER_NASTROJA / 2
            ZABER = POLOMER_DRAZKY - POLOMER_FR

            If ZABER <= PARAMETRE_OBJEKTU_WAVE.VYBEH_PARAMETER1 Then
                PARAMETRE_OBJEKTU_WAVE.VYBEH_PARAMETER1 = ZABER / 2
            End If
        End If


        KRUZNICA_V_STREDE = KRUZNICA_PRIAMKOV(L, PARAMETRE_OBJEKTU_WAVE.SIRKA_DRAZKY / 2 - PARAMETRE_OBJEKTU_WAVE.PRIEMER_NASTROJA / 2, 180)

        ' Three perpendiculars to L are built: one at the full step, and two at the step minus the
        ' lead-in and lead-out amounts. Their end points supply the arc start and the centres of
        ' any smooth lead-in and lead-out arcs.
        KOLMICA_KU_L = KOLMICA(L, True, False, False, False, False, False, PARAMETRE_OBJEKTU_WAVE.SIRKA_DRAZKY / 2 - PARAMETRE_OBJEKTU_WAVE.PRIEMER_NASTROJA / 2, 0, 2)
        KOLMICA_NABEHU_KU_L = KOLMICA(L, True, False, False, False, False, False, PARAMETRE_OBJEKTU_WAVE.SIRKA_DRAZKY / 2 - PARAMETRE_OBJEKTU_WAVE.PRIEMER_NASTROJA / 2 - PARAMETRE_OBJEKTU_WAVE.NABEH_PARAMETER1, 0, 2)
        KOLMICA_VYBEHU_KU_L = KOLMICA(L, True, False, False, False, False, False, PARAMETRE_OBJEKTU_WAVE.SIRKA_DRAZKY / 2 - PARAMETRE_OBJEKTU_WAVE.PRIEMER_NASTROJA / 2 - PARAMETRE_OBJEKTU_WAVE.VYBEH_PARAMETER1, 0, 2)


        STRED1 = PARAMETER_C_START_P(KRUZNICA_V_STREDE)
        CIARA1 = PARAMETER_C_END_P(KRUZNICA_V_STREDE)
        CIARA2 = PARAMETER_L_X1Y1(KOLMICA_KU_L)
        NABEH1 = PARAMETER_L_X2Y2(KOLMICA_KU_L)
        VYBEH1 = PARAMETER_L_X1Y1(KOLMICA_NABEHU_KU_L)
        NABEH2 = PARAMETER_L_X2Y2(KOLMICA_NABEHU_KU_L)
        STRED2 = PARAMETER_L_X1Y1(KOLMICA_VYBEHU_KU_L)
        VYBEH2 = PARAMETER_L_X2Y2(KOLMICA_VYBEHU_KU_L)

        Dim SMER As B
        Dim NABEH As B
        Dim VYBEH As B
        SMER = Nothing
        NABEH = Nothing
        VYBEH = Nothing

        ' The direction flag picks which end of each perpendicular is used. The arc start and the
        ' lead-in centre come from the same end, and the lead-out centre comes from the other end.
        ' This matches the lead-out starting at the opposite side of the arc.
        If PARAMETRE_OBJEKTU_WAVE.SMER_HOD_RUC = True Then
            SMER = CIARA2
            NABEH = VYBEH1
            VYBEH = VYBEH2
        Else
            SMER = NABEH1
            NABEH = NABEH2
            VYBEH = STRED2
        End If

        ' The main arc runs from SMER to the point opposite it on the centre circle. Its end,
        ' STRED3, is where the lead-out begins.
        STRED3 = OPACNY_BOD_VYBERU_K(SMER, KRUZNICA_V_STREDE)

        PRVY = Nothing
        PRVY.JE_L = False
        PRVY.JE_K = True
        PRVY.START_P = SMER
        PRVY.END_P = STRED3
        PRVY.K = KRUZNICA_V_STREDE

        '---------------nabeh----------------------------
        NABEH3 = Nothing
        Dim ROTACNA_VZDIALENOST As Double
        Dim RELATIVNY_START_P As B = Nothing
        ' RELATIVNY_START_P tracks where the cutting path begins: SMER with no lead-in, or the
        ' start of the lead-in when one is added. The move from L's first point later goes to this
        ' point.
        RELATIVNY_START_P = SMER


        If PARAMETRE_OBJEKTU_WAVE.NABEH_ZAP = True Then
            If PARAMETRE_OBJEKTU_WAVE.NABEH_PLYNULO = True Then

                ' The lead-in arc is given PREVRAT_JUMPER of the direction, while the lead-out
                ' below gets the direction as is.
                KRUZNICA_NABEHU = KRUZNICA_START_BODOM_A_STREDOM(SMER, NABEH, False, PREVRAT_JUMPER(PARAMETRE_OBJEKTU_WAVE.SMER_HOD_RUC), 90)
                KRUZNICA_NABEHU.farba_ciary = Color.Red
                NABEH3.JE_K = True
                NABEH3.JE_L = False
                NABEH3.K = KRUZNICA_NABEHU
                ' The lead-in arc ends at SMER and starts at the opposite point of its own circle,
                ' so it joins the main arc where the main arc starts.
                NABEH3.END_P = SMER
                NABEH3.START_P = OPACNY_BOD_VYBERU_K(NABEH3.END_P, NABEH3.K)

                RELATIVNY_START_P = NABEH3.START_P

            End If

            If PARAMETRE_OBJEKTU_WAVE.NABEH_PLYNULO = False Then

                ' The straight lead-in points opposite to L's direction. It starts
                ' NABEH_PARAMETER1 away from SMER and ends at SMER.
                ROTACNA_VZDIALENOST = uhol_vektora_v_rovine360(L) + 180
                BOD_NABEHU = BOD_V_ROVINE(SMER, PARAMETRE_OBJEKTU_WAVE.NABEH_PARAMETER1, ROTACNA_VZDIALENOST)
                PRIAMKA_NABEHU = PRIAMKA_Z_DVOCH_BODOV(BOD_NABEHU, SMER)
                PRIAMKA_NABEHU.FARBA = Color.Red


                NABEH3.JE_K = False
                NABEH3.JE_L = True
                NABEH3.L = PRIAMKA_NABEHU
                NABEH3.START_P = PARAMETER_L_X1Y1(NABEH3.L)
                NABEH3.END_P = PARAMETER_L_X2Y2(NABEH3.L)


                RELATIVNY_START_P = NABEH3.START_P
            End If

        End If


        '-----VÝBEH koniec waveeeeee razky-----konec narazu-----------------------------------------------


        VYBEH3 = Nothing
        Dim ROTACNA_VZDIALENOST1 As Double
        Dim Pc As B = Nothing

        ' Pc tracks the last point of the path: STRED3 with no lead-out, or the end of whichever
        ' lead-out is added. The return move to L's first point starts here.
        Pc = STRED3
        If PARAMETRE_OBJEKTU_WAVE.VYBEH_ZAP = True Then
            If PARAMETRE_OBJEKTU_WAVE.VYBEH_PLYNULO = True Then
                ' The lead-out arc starts at STRED3 and ends at the opposite point of its circle.
                ' Unlike the lead-in arc, it keeps the direction flag as given.
                KRUZNICA_VYBEHU = KRUZNICA_START_BODOM_A_STREDOM(STRED3, VYBEH, False, PARAMETRE_OBJEKTU_WAVE.SMER_HOD_RUC, 90)
                KRUZNICA_VYBEHU.farba_ciary = Color.Blue

                VYBEH3.JE_K = True
                VYBEH3.JE_L = False
                VYBEH3.K = KRUZNICA_VYBEHU
                VYBEH3.START_P = STRED3
                VYBEH3.END_P = OPACNY_BOD_VYBERU_K(VYBEH3.START_P, VYBEH3.K)

                Pc = VYBEH3.END_P

            End If

            If PARAMETRE_OBJEKTU_WAVE.VYBEH_PLYNULO = False Then
                ' The straight lead-out also goes opposite to L's direction, from STRED3 out by
                ' VYBEH_PARAMETER1.
                ROTACNA_VZDIALENOST1 = uhol_vektora_v_rovine360(L) + 180
                BOD_VYBEHU = BOD_V_ROVINE(STRED3, PARAMETRE_OBJEKTU_WAVE.VYBEH_PARAMETER1, ROTACNA_VZDIALENOST1)
                PRIAMKA_VYBEHU = PRIAMKA_Z_DVOCH_BODOV(STRED3, BOD_VYBEHU)
                PRIAMKA_VYBEHU.FARBA = Color.Blue

                VYBEH3.JE_K = False
                VYBEH3.JE_L = True
                VYBEH3.L = PRIAMKA_VYBEHU
                VYBEH3.START_P = PARAMETER_L_X1Y1(VYBEH3.L)
                VYBEH3.END_P = PARAMETER_L_X2Y2(VYBEH3.L)
                Pc = VYBEH3.END_P

            End If

        End If


        Dim STRED_NA_ZACIATOK_DRAZKY As OBJEKTY_PROFILU


        ' This move runs from L's first point to the path start, so it must be built after
        ' RELATIVNY_START_P is final.
        If PARAMETRE_OBJEKTU_WAVE.ZO_STREDU_NA_ZACIATOK = True Then
            STRED_NA_ZACIATOK_DRAZKY.JE_K = False
            STRED_NA_ZACIATOK_DRAZKY.JE_L = True
            STRED_NA_ZACIATOK_DRAZKY.L = PRIAMKA_Z_DVOCH_BODOV(PARAMETER_L_X1Y1(L), RELATIVNY_START_P)
            STRED_NA_ZACIATOK_DRAZKY.L.FARBA = Color.Red
            STRED_NA_ZACIATOK_DRAZKY.START_P = PARAMETER_L_X1Y1(STRED_NA_ZACIATOK_DRAZKY.L)
            STRED_NA_ZACIATOK_DRAZKY.END_P = PARAMETER_L_X2Y2(STRED_NA_ZACIATOK_DRAZKY.L)
        End If

        Dim ZO_STREDU_NA_KONIEC_DRAZKY As OBJEKTY_PROFILU
        ' This move runs from the path's last point back to L's first point, so it must be built
        ' after Pc is final.
        If PARAMETRE_OBJEKTU_WAVE.Z_KONCA_DO_STREDU = True Then
            ZO_STREDU_NA_KONIEC_DRAZKY.JE_K = False
            ZO_STREDU_NA_KONIEC_DRAZKY.JE_L = True
            ZO_STREDU_NA_KONIEC_DRAZKY.L = PRIAMKA_Z_DVOCH_BODOV(Pc, PARAMETER_L_X1Y1(L))
            ZO_STREDU_NA_KONIEC_DRAZKY.L.FARBA = Color.Blue
            ZO_STREDU_NA_KONIEC_DRAZKY.START_P = PARAMETER_L_X1Y1(ZO_STREDU_NA_KONIEC_DRAZKY.L)
            ZO_STREDU_NA_KONIEC_DRAZKY.END_P = PARAMETER_L_X2Y2(ZO_STREDU_NA_KONIEC_DRAZKY.L)
        End If

        ' Elements are appended in tool order: the entry move, the lead-in, the main arc, the
        ' lead-out and the return move. Only the main arc is always present. With every flag on
        ' the array has five elements, and with every flag off it has one.
        If PARAMETRE_OBJEKTU_WAVE.ZO_STREDU_NA_ZACIATOK = True Then
            ReDim Preserve VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1 + 1)
            VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1) = STRED_NA_ZACIATOK_DRAZKY
        End If

        If PARAMETRE_OBJEKTU_WAVE.NABEH_ZAP = True Then
            ReDim Preserve VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1 + 1)
            VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1) = NABEH3
        End If




        ReDim Preserve VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1 + 1)
        VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1) = PRVY

        If PARAMETRE_OBJEKTU_WAVE.VYBEH_ZAP = True Then
            ReDim Preserve VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1 + 1)
            VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1) = VYBEH3
        End If

        If PARAMETRE_OBJEKTU_WAVE.Z_KONCA_DO_STREDU = True Then
            ReDim Preserve VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1 + 1)
            VYSTUP.POLE_OBJEKTOV(VYSTUP.POLE_OBJEKTOV.Length - 1) = ZO_STREDU_NA_KONIEC_DRAZKY
        End If


        Return VYSTUP
    End Function

End Class
