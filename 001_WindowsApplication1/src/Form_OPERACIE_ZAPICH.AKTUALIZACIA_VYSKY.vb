' Edits a grooving operation: it owner-draws a list of profiles with status icons, turns the
' height inputs into a start Z and a target Z with a scaled cross-section preview, and clears
' shared state in Form1 when the window closes. The list drawing reads two Form1 arrays in
' parallel by row index. FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED supplies the name and first
' object, and FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP supplies the geometry that the checks test.
' Input changes all go through AKTUALIZUJ_VYSKU, which refreshes the type picture, writes
' NumericUpDown_start_z and NumericUpDown_cielova_hlbka, paints Panel2 and ends with
' OBNOV_INSTRUKCIU_ZAPICH_POSTUP. The closing handler empties those arrays, and the draw handler's
' length check then skips every row.
Partial Public Class Form_OPERACIE_ZAPICH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row gets a background, a 26x15 profile icon at x+1, three 15x15 status icons at x+28,
    ''' x+45 and x+62, and then the name. The two Form1 arrays are read at the same e.Index, so both
    ''' must stay in step with the list items.
    ''' </summary>
    Private Sub ListBox_zapich_profily_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_zapich_profily.DrawItem
        Dim t As String
        ' WinForms passes -1 when there is no item to draw, for example for an empty list.
        If e.Index = -1 Then
            Exit Sub
        End If
        ' Mono kresli zoznam uz pri Items.Add, skor nez sa drahy prepocitaju; riadok bez drahy sa
        ' nakresli pri Refresh po prepocte.
        If Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP Is Nothing OrElse e.Index > Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP.Length - 1 Then Exit Sub
        e.DrawBackground()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        t = Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(e.Index).NAZOV
        ' The first object's START_P_USED picks the branch: False here, True at the second If. The
        ' two branches differ only in the profile image and the continuity check they call; the
        ' arc and count checks are identical.
        If Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(e.Index).POLE_OBJEKTOV(0).START_P_USED = False Then 'neuzavrety profil
            e.Graphics.DrawImage(Form1.PROFIL_NEUZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)
            If Form1.KONTROLA_NAVAZNOSTI_BODOV_NA_NEUZAVRETOM_PROFILE(Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP(e.Index)) = True Then
                'DRAW LEGITIMITA BODOV NEUZAVRETEHO PROFILU OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_NEUZATVORENEHO_OK, e.Bounds.X + 28, e.Bounds.Y + 1, 15, 15)
            Else
                'DRAW LEGITIMITA NEUZAVRETEHO PROFILU NOT OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_NEUZATVORENEHO_NOT_OK, e.Bounds.X + 28, e.Bounds.Y + 1, 15, 15)
            End If
            ' The tool radius is half of NumericUpDown_priemer_nastroja (diameter 10 gives 5.0).
            ' Because this is evaluated only while painting, a change to the tool, correction or
            ' side controls shows in the icons only when the row is repainted.
            If Form1.LEGITIMITA_OBLUKOV_KOREKCIE(Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP(e.Index), CType(NumericUpDown_priemer_nastroja.Value / 2, Double), CheckBox_s_korekciou.Checked, RadioButton_strana_A.Checked) = True Then
                '# DRAW LEGITIMITA KOREKCIE OBLOUKOV OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_OK, e.Bounds.X + 45, e.Bounds.Y + 1, 15, 15)
            Else
                '# DRAW LEGITIMITA KOREKCIE OBLOUKOV NOT OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_NOT_OK, e.Bounds.X + 45, e.Bounds.Y + 1, 15, 15)
            End If

            ' The count check takes both the list entry and its computed profile, unlike the other
            ' checks, which see only the computed profile.
            If Form1.KONTROLA_POCTU_A_STAVU_PROFILOV_V_PROFILOVANI(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(e.Index), Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP(e.Index)) = True Then
                'DRAW LEGITIMITA VSETKY PROFILY OBSAHUJU POCTY ZAHNUTY N OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_POCET_N_OK, e.Bounds.X + 62, e.Bounds.Y + 1, 15, 15)
            Else
                'DRAW LEGITIMITA VSETKY PROFILY NEOBSAHUJU POCTY ZAHNUTY N NOT OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_POCET_N_NOT_OK, e.Bounds.X + 62, e.Bounds.Y + 1, 15, 15)
            End If

        End If
        ' This is a separate If rather than Else; since START_P_USED is Boolean, exactly one of
        ' the two branches runs per row.
        If Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(e.Index).POLE_OBJEKTOV(0).START_P_USED = True Then 'uzavrety profil
            e.Graphics.DrawImage(Form1.PROFIL_UZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)
            If Form1.KONTROLA_NAVAZNOSTI_BODOV_NA_UZAVRETOM_PROFILE(Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP(e.Index)) = True Then
                'DRAW LEGITIMITA BODOV UZAVRETEHO PROFILU OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_UZATVORENEHO_OK, e.Bounds.X + 28, e.Bounds.Y + 1, 15, 15)
            Else
                'DRAW LEGITIMITA UZAVRETEHO PROFILU NOT OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_UZATVORENEHO_NOT_OK, e.Bounds.X + 28, e.Bounds.Y + 1, 15, 15)
            End If

            If Form1.LEGITIMITA_OBLUKOV_KOREKCIE(Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP(e.Index), CType(NumericUpDown_priemer_nastroja.Value / 2, Double), CheckBox_s_korekciou.Checked, RadioButton_strana_A.Checked) = True Then
                '# DRAW LEGITIMITA KOREKCIE OBLOUKOV OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_OK, e.Bounds.X + 45, e.Bounds.Y + 1, 15, 15)
            Else
                '# DRAW LEGITIMITA KOREKCIE OBLOUKOV NOT OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_NOT_OK, e.Bounds.X + 45, e.Bounds.Y + 1, 15, 15)
            End If

            If Form1.KONTROLA_POCTU_A_STAVU_PROFILOV_V_PROFILOVANI(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(e.Index), Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP(e.Index)) = True Then
                'DRAW LEGITIMITA VSETKY PROFILY OBSAHUJU POCTY ZAHNUTY N OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_POCET_N_OK, e.Bounds.X + 62, e.Bounds.Y + 1, 15, 15)
            Else
                'DRAW LEGITIMITA VSETKY PROFILY NEOBSAHUJU POCTY ZAHNUTY N NOT OK
                e.Graphics.DrawImage(Form1.LEGITIMITA_PROFILU_POCET_N_NOT_OK, e.Bounds.X + 62, e.Bounds.Y + 1, 15, 15)
            End If
        End If
        ' A font is created and disposed for every row. x+79 places the text just past the last
        ' icon, which ends at 62+15=77.
        Using pismo As New Font("Courier New", 10)
            e.Graphics.DrawString(t, pismo, Brushes.Black, e.Bounds.X + 79, e.Bounds.Y + 1)
        End Using
    End Sub

    Private Sub Button_ZRUSIT_Click(sender As System.Object, e As System.EventArgs) Handles Button_ZRUSIT.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets every form-related flag and array in Form1, so the next opening starts from nothing.
    ''' ReDim Preserve to (-1) leaves empty arrays, and UPRAVA_INDEX -1 marks that no entry is being
    ''' edited.
    ''' </summary>
    Private Sub Form_OPERACIE_ZAPICH_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_OPERACIA_ZAPICH = False
        Form1.FORMULAR_OPERACIA_ZAPICH_FORMULAR_ZOBRAZENY = False
        ReDim Preserve Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(-1)
        ReDim Preserve Form1.FORMULAR_OPERACIA_ZAPICH_PROFILY_VYSTUP(-1)
        Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA = False
        Form1.FORMULAR_OPERACIA_ZAPICH_UPRAVA_INDEX = -1
        Form1.FORMULAR_OPERACIA_ZAPICH_PREMENNE_DOSADENE_DO_FORMULARU = False
        ReDim Preserve Form1.ZNACKA_BODU(-1)
        ReDim Preserve Form1.MINI_SIPKA(-1)

    End Sub

    ''' <summary>
    ''' The picture follows ComboBox_typ_definicie indices 0, 1 and 2. Any other index, such as -1
    ''' with nothing selected, leaves the current background unchanged.
    ''' </summary>
    Sub AKTUALIZUJ_BITMAPU_TYP()
        If ComboBox_typ_definicie.SelectedIndex = 0 Then Panel1.BackgroundImage = Form1.OPERACIA_ZAPICH_VYSKA_TYP_A
        If ComboBox_typ_definicie.SelectedIndex = 1 Then Panel1.BackgroundImage = Form1.OPERACIA_ZAPICH_VYSKA_TYP_B
        If ComboBox_typ_definicie.SelectedIndex = 2 Then Panel1.BackgroundImage = Form1.OPERACIA_ZAPICH_VYSKA_TYP_C

    End Sub

    ''' <summary>
    ''' Reads all inputs fresh on every call, so the order in which controls change does not matter.
    ''' The local checks decide whether the preview shows geometry or warning text.
    ''' Form1.LEGITIMITA_UROVNI_Z then decides whether Panel2 is painted at all.
    ''' </summary>
    Sub AKTUALIZUJ_VYSKU()
        Dim premenna_legitimita As Boolean
        Dim premenna_odmeriavacia_z As Double
        Dim premenna_vzdialenost_od_odmeriavacia_z As Double
        Dim premenna_DLZKA_OSTRIA As Double
        Dim premenna_SIRKA_DRAZKY As Double
        Dim premenna_prva_y_pozicia As Double
        Dim premenna_posledna_y_pozicia As Double
        Dim premenna_prejazd As Double

        Dim premenna_pridavok_horny As Double
        Dim premenna_pridavok_dolny As Double
        Dim premenna_ubytok_na_zaber As Double

        ' The type picture is refreshed first, so it matches the combo box even when a check later
        ' fails.
        AKTUALIZUJ_BITMAPU_TYP()

        premenna_pridavok_horny = CType(NumericUpDown_pridavok_horny.Value, Double)
        premenna_pridavok_dolny = CType(NumericUpDown_pridavok_dolny.Value, Double)
        premenna_ubytok_na_zaber = CType(NumericUpDown_ubytok_na_zaber.Value, Double)

        premenna_prejazd = CType(NumericUpDown_prejazd.Value, Double)
        premenna_odmeriavacia_z = CType(NumericUpDown_odmeriavacia_z.Value, Double)

        premenna_vzdialenost_od_odmeriavacia_z = CType(NumericUpDown_vzdialenost_od_odmeriavaciej.Value, Double)
        premenna_SIRKA_DRAZKY = CType(NumericUpDown_sirka_drazky.Value, Double)
        premenna_DLZKA_OSTRIA = CType(NumericUpDown_dlzka_ostria.Value, Double)
        '## START Z
        premenna_prva_y_pozicia = 0
        premenna_posledna_y_pozicia = 0
        ' Each failed check appends its translated message and a newline, so several warnings can
        ' be shown together. Any single failure sets the flag to False.
        premenna_legitimita = True
        Dim VAROVANIE As String = ""
        '## kontrola ci prejazd je mensi ako odmeriavacia
        If premenna_prejazd <= premenna_odmeriavacia_z Then
            premenna_legitimita = False
            VAROVANIE &= Form1.PREKLAD_OPERACIA_ZAPICH_MSG_PREJAZD_JE_MENSI_NEZ_ODMERIAVACIA & Environment.NewLine
        End If
        '## kontrola ci horny dolny pridavok a haberie na odmeriavacej zanechavaju kladnu sirku drazky v zapichu
        If premenna_SIRKA_DRAZKY - premenna_pridavok_horny - premenna_pridavok_dolny < premenna_DLZKA_OSTRIA Then
            premenna_legitimita = False
            VAROVANIE &= Form1.PREKLAD_OPERACIA_ZAPICH_MSG_OSTRIE_NASTROJA_JE_VACSIE_AKO_SIRKA_DRAZKY & Environment.NewLine
        End If
        '## vypocet vysky podla odmeriavacei pre typ zoberania
        If ComboBox_typ_definicie.SelectedIndex = 0 Then
            premenna_prva_y_pozicia = premenna_odmeriavacia_z - premenna_vzdialenost_od_odmeriavacia_z - premenna_pridavok_horny - premenna_DLZKA_OSTRIA
            premenna_posledna_y_pozicia = premenna_odmeriavacia_z - premenna_vzdialenost_od_odmeriavacia_z - premenna_SIRKA_DRAZKY + premenna_pridavok_dolny
        End If
        If ComboBox_typ_definicie.SelectedIndex = 1 Then
            premenna_prva_y_pozicia = premenna_odmeriavacia_z - premenna_vzdialenost_od_odmeriavacia_z + (premenna_SIRKA_DRAZKY / 2) - premenna_pridavok_horny - premenna_DLZKA_OSTRIA
            premenna_posledna_y_pozicia = premenna_odmeriavacia_z - premenna_vzdialenost_od_odmeriavacia_z - (premenna_SIRKA_DRAZKY / 2) + premenna_pridavok_dolny
        End If
        If ComboBox_typ_definicie.SelectedIndex = 2 Then
            premenna_prva_y_pozicia = premenna_odmeriavacia_z - premenna_vzdialenost_od_odmeriavacia_z + premenna_SIRKA_DRAZKY - premenna_pridavok_horny - premenna_DLZKA_OSTRIA
            premenna_posledna_y_pozicia = premenna_odmeriavacia_z - premenna_vzdialenost_od_odmeriavacia_z + premenna_pridavok_dolny
        End If
        '## kontrola ci prva a posledna urovna zahlbovania pri zarezoch presahuje odmeriavaciu rovinu
        If premenna_odmeriavacia_z <= premenna_prva_y_pozicia + premenna_DLZKA_OSTRIA Then
            premenna_legitimita = False
            VAROVANIE &= Form1.PREKLAD_OPERACIA_ZAPICH_MSG_PRVY_ZABER_PRESAHUJE_ODMERIAVACIU_ROVINU & Environment.NewLine
        End If
        If premenna_odmeriavacia_z <= premenna_posledna_y_pozicia + premenna_DLZKA_OSTRIA Then
            premenna_legitimita = False
            VAROVANIE &= Form1.PREKLAD_OPERACIA_ZAPICH_MSG_POSLEDNY_ZABER_PRESAHUJE_ODMERIAVACIU_ROVINU & Environment.NewLine
        End If
        '## kontrola ci ubytok na zaber je mensi ako dlzka ostria
        If premenna_ubytok_na_zaber >= premenna_DLZKA_OSTRIA Then
            premenna_legitimita = False
            VAROVANIE &= Form1.PREKLAD_OPERACIA_ZAPICH_MSG_DLZKA_OSTRIA_JE_MENSIA_AKO_ZABER & Environment.NewLine
        End If

        ' Start sits one step above the first level, while the target is the last level itself.
        ' Using the type 0 example with step 2, start is -9+2=-7 and target is -14.
        Dim vysledna_start_z As Double = premenna_prva_y_pozicia + premenna_ubytok_na_zaber
        Dim vysledna_cielova_z As Double = premenna_posledna_y_pozicia

        ' Setting Value outside a control's Minimum–Maximum raises ArgumentOutOfRangeException, so
        ' the computed Z values must fit those ranges.
        NumericUpDown_start_z.Value = CType(vysledna_start_z, Decimal)
        NumericUpDown_cielova_hlbka.Value = CType(vysledna_cielova_z, Decimal)

        ' These parameters are read back from the controls rather than the locals, so the check
        ' and the calculation use what the controls hold. Z_DO_ZABERU enters only here and plays
        ' no part in the local checks.
        Dim KONTROLA_PARAMETROV As Form1.VYSKY_HLBKY
        KONTROLA_PARAMETROV.CIELOVA_Z = CType(NumericUpDown_cielova_hlbka.Value, Double)
        KONTROLA_PARAMETROV.PREJAZD = CType(NumericUpDown_prejazd.Value, Double)
        KONTROLA_PARAMETROV.START_Z = CType(NumericUpDown_start_z.Value, Double)
        KONTROLA_PARAMETROV.UBYTOK_NA_ZABER = CType(NumericUpDown_ubytok_na_zaber.Value, Double)
        KONTROLA_PARAMETROV.Z_DO_ZABERU = CType(NumericUpDown_nabeh_Z_do_zaberu.Value, Double)

        Dim LEGITIMITA_Z_PARAMETRY As Form1.LEGITIMITA_UROVNI_Z_STR = Form1.LEGITIMITA_UROVNI_Z(KONTROLA_PARAMETROV)

        ' When this check fails, nothing is painted on Panel2 in this call, not even the warning
        ' text.
        If LEGITIMITA_Z_PARAMETRY.LEGITIMITA = True Then
            Dim VYSLEDOK_VYPOCTU As Form1.VYSKY_HLBKY_VYSLEDOK = Form1.VYSKY_A_HLBKY_VYPOCET(KONTROLA_PARAMETROV)
            ' The preview is built in an off-screen bitmap sized to Panel2 and copied onto the
            ' panel in one DrawImage.
            Dim BM As New Bitmap(Panel2.Width, Panel2.Height)
            Dim GR As Graphics = Graphics.FromImage(BM)
            GR.SmoothingMode = Drawing2D.SmoothingMode.None
            GR.Clear(Color.LightSkyBlue)
            If premenna_legitimita = False Then
                Using pismo As New Font("Courier New", 8)
                    GR.DrawString(VAROVANIE, pismo, Brushes.Red, 0, 0)
                End Using
            Else
                '### KRESLIM
                '## ZISTIT JAKY POMER JE MEDZI PREJAZDOM A ROZSAHOM VYSKY
                Dim prejazd_rozsah As Double = KONTROLA_PARAMETROV.PREJAZD - KONTROLA_PARAMETROV.CIELOVA_Z
                prejazd_rozsah = prejazd_rozsah + prejazd_rozsah * 0.1
                If prejazd_rozsah < 0 Then prejazd_rozsah = prejazd_rozsah * (-1)
                '## zistovat pomer dlzky k vyske od bodu 0 ku bodu prejazdu a zmenit tieto hodnoty na y suradnicky
                Dim pomer = Panel2.Height / prejazd_rozsah

                '##############################################################################
                '## POLYGON CELY PRIECNY REZ 8 BODOV ##########################################
                '##############################################################################
                Dim G_POLYGON_POINTS(7) As PointF
                G_POLYGON_POINTS(0).X = 0
                G_POLYGON_POINTS(0).Y = (premenna_prejazd - premenna_odmeriavacia_z) * pomer
                G_POLYGON_POINTS(1).X = 40
                G_POLYGON_POINTS(1).Y = (premenna_prejazd - premenna_odmeriavacia_z) * pomer
                G_POLYGON_POINTS(2).X = 40
                G_POLYGON_POINTS(2).Y = (premenna_prejazd - premenna_prva_y_pozicia - premenna_DLZKA_OSTRIA) * pomer
                G_POLYGON_POINTS(3).X = 20
                G_POLYGON_POINTS(3).Y = (premenna_prejazd - premenna_prva_y_pozicia - premenna_DLZKA_OSTRIA) * pomer
                G_POLYGON_POINTS(4).X = 20
                G_POLYGON_POINTS(4).Y = (premenna_prejazd - premenna_posledna_y_pozicia) * pomer
                G_POLYGON_POINTS(5).X = 40
                G_POLYGON_POINTS(5).Y = (premenna_prejazd - premenna_posledna_y_pozicia) * pomer
                G_POLYGON_POINTS(6).X = 40
                G_POLYGON_POINTS(6).Y = Panel2.Height
                G_POLYGON_POINTS(7).X = 0
                G_POLYGON_POINTS(7).Y = Panel2.Height
                GR.FillPolygon(Brushes.Red, G_POLYGON_POINTS) 'definovany polygon v cervenej
                '##############################################################################
                '## HORNY PRIDAVOK ############################################################
                '##############################################################################
                Dim OBDLZNIK_Y_HORNY As New Rectangle
                OBDLZNIK_Y_HORNY.X = 40
                ' Rectangle fields are Integer, so each Double result is rounded to whole pixels.
                ' The upper allowance strip sits just above the notch top; in the example it
                ' covers y 150–160.
                OBDLZNIK_Y_HORNY.Y = (premenna_prejazd - premenna_prva_y_pozicia - premenna_DLZKA_OSTRIA - premenna_pridavok_horny) * pomer
                OBDLZNIK_Y_HORNY.Width = 10
                OBDLZNIK_Y_HORNY.Height = premenna_pridavok_horny * pomer
                GR.FillRectangle(Brushes.White, OBDLZNIK_Y_HORNY)
                '##############################################################################
                '## DOLNY PRIDAVOK #############################################################
                '##############################################################################
                Dim OBDLZNIK_Y_DOLNY As New Rectangle
                OBDLZNIK_Y_DOLNY.X = 40
                ' The lower allowance strip starts at the last level and extends downward; in the
                ' example it covers y 240–250, which is where the groove bottom at -15 maps.
                OBDLZNIK_Y_DOLNY.Y = (premenna_prejazd - premenna_posledna_y_pozicia) * pomer
                OBDLZNIK_Y_DOLNY.Width = 10
                OBDLZNIK_Y_DOLNY.Height = premenna_pridavok_dolny * pomer
                GR.FillRectangle(Brushes.White, OBDLZNIK_Y_DOLNY)
                '##############################################################################
                '## SIVA OBLAST PRI DRAZKOVANI ################################################
                '##############################################################################
                Dim OBDLZNIK_BIELA_OBLAST As New Rectangle
                ' The gray column is centred, 40 px wide, and runs from the top of the panel down
                ' to the notch top (y 160 in the example).
                OBDLZNIK_BIELA_OBLAST.X = (Panel2.Width / 2) - 20
                OBDLZNIK_BIELA_OBLAST.Y = 0
                OBDLZNIK_BIELA_OBLAST.Width = 40
                OBDLZNIK_BIELA_OBLAST.Height = (premenna_prejazd - premenna_prva_y_pozicia - premenna_DLZKA_OSTRIA) * pomer
                GR.FillRectangle(Brushes.Gray, OBDLZNIK_BIELA_OBLAST) 'hlbka pri drazkovani
                '############################################################################
                '## ZLTY OBDLZNIK NA VYZNACENIE OSTRIA ######################################
                '############################################################################
                Dim OBDLZNIK_ZLTY As New Rectangle
                OBDLZNIK_ZLTY.X = (Panel2.Width / 2) - 40
                ' The yellow band is 80 px wide and one edge length tall, running from first+edge
                ' down to the first level: y 160–190 in the example.
                OBDLZNIK_ZLTY.Y = (premenna_prejazd - premenna_prva_y_pozicia - premenna_DLZKA_OSTRIA) * pomer
                OBDLZNIK_ZLTY.Width = 80
                OBDLZNIK_ZLTY.Height = premenna_DLZKA_OSTRIA * pomer
                GR.FillRectangle(Brushes.Yellow, OBDLZNIK_ZLTY) 'hlbka pri drazkovani
                '############################################################################
                '## CERVENE OBDLZNIKY OSTATNE ZARESY ########################################
                '############################################################################
                If VYSLEDOK_VYPOCTU.POCET_CELYCH_ZABEROV = 0 Then

                Else
                    Dim OBDLZNIK_SIVY As Rectangle
                    For i = 1 To VYSLEDOK_VYPOCTU.POCET_CELYCH_ZABEROV
                        OBDLZNIK_SIVY.X = (Panel2.Width / 2) - 40
                        OBDLZNIK_SIVY.Y = (premenna_prejazd - premenna_prva_y_pozicia - premenna_ubytok_na_zaber + (premenna_ubytok_na_zaber * (i - 1))) * pomer
                        OBDLZNIK_SIVY.Width = 80
                        OBDLZNIK_SIVY.Height = premenna_ubytok_na_zaber * pomer
                        ' A pen is created and disposed on each pass of the loop.
                        Dim renderPen = New Pen(Brushes.Red, 1)
                        renderPen.DashStyle = Drawing2D.DashStyle.Solid
                        If i = 1 Then
                            'pas definuje prvy zaber
                        Else
                            GR.DrawRectangle(renderPen, OBDLZNIK_SIVY)
                        End If
                        renderPen.Dispose()
                    Next

                    ' The blue box is drawn only when DVE_HODNOTY_ROVNOST returns False for
                    ' ZVYSOK_DELENIA against 0 with 0.001. It starts POCET_CELYCH_ZABEROV steps
                    ' down from the start level and is ZVYSOK_DELENIA tall.
                    If Form1.DVE_HODNOTY_ROVNOST(VYSLEDOK_VYPOCTU.ZVYSOK_DELENIA, 0, 0.001) = False Then
                        '############################################################################
                        '## ZVYSOK HLBKY ZARES MODRY ################################################
                        '############################################################################
                        Dim OBDLZNIK_smallest_zvysok As New Rectangle
                        OBDLZNIK_smallest_zvysok.X = (Panel2.Width / 2) - 40
                        OBDLZNIK_smallest_zvysok.Y = (premenna_prejazd - premenna_prva_y_pozicia - premenna_ubytok_na_zaber + (premenna_ubytok_na_zaber * VYSLEDOK_VYPOCTU.POCET_CELYCH_ZABEROV)) * pomer
                        OBDLZNIK_smallest_zvysok.Width = 80
                        OBDLZNIK_smallest_zvysok.Height = VYSLEDOK_VYPOCTU.ZVYSOK_DELENIA * pomer
                        Dim renderPen2 = New Pen(Brushes.Blue, 1)
                        renderPen2.DashStyle = Drawing2D.DashStyle.Solid
                        GR.DrawRectangle(renderPen2, OBDLZNIK_smallest_zvysok)
                        renderPen2.Dispose()
                    End If
                End If
            End If
            ' The finished bitmap is copied to the panel through a temporary Graphics; the bitmap
            ' and its Graphics are then disposed.
            Using panelGR As Graphics = Panel2.CreateGraphics
                panelGR.DrawImage(BM, 0, 0)
            End Using
            BM.Dispose()
            GR.Dispose()

        End If


        ' Runs on every call, whether or not the preview was painted.
        OBNOV_INSTRUKCIU_ZAPICH_POSTUP()

    End Sub




    ''' <summary>
    ''' Each of these handlers simply reruns the full recomputation, which reads every input itself.
    ''' </summary>
    Private Sub RadioButton_TYP_B_CheckedChanged(sender As Object, e As System.EventArgs)
        AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub RadioButton_TYP_A_CheckedChanged(sender As Object, e As System.EventArgs)
        AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub RadioButton_TYP_C_CheckedChanged(sender As Object, e As System.EventArgs)
        AKTUALIZUJ_VYSKU()
    End Sub

    ''' <summary>
    ''' Distance, width and allowance changes all rerun AKTUALIZUJ_VYSKU. That rewrites the start
    ''' and target controls and repaints the preview.
    ''' </summary>
    Private Sub NumericUpDown_vzdialenost_od_odmeriavaciej_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_vzdialenost_od_odmeriavaciej.ValueChanged
        AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub NumericUpDown_sirka_drazky_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_sirka_drazky.ValueChanged
        AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub NumericUpDown_pridavok_horny_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_pridavok_horny.ValueChanged
        AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub NumericUpDown_pridavok_dolny_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_pridavok_dolny.ValueChanged
        AKTUALIZUJ_VYSKU()
    End Sub

    Private Sub NumericUpDown_hlbka_zaberu_ValueChanged(sender As System.Object, e As System.EventArgs)
        AKTUALIZUJ_VYSKU()
    End Sub


End Class
