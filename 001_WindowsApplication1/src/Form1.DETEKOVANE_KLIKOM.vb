' Works out points and lengths on machining profiles and drives the point-picking list form.
' Profile work starts from BOD_NA_PROFILE: a point found along the profile is offset sideways, and
' a profile's first element can be lengthened or shortened at its start with its end held fixed. A
' tool-distance calculation builds on the small right-triangle and power helpers further down.
' Picking a point fills Form_detekovane_klikom with candidate labels and leaves the chosen-point
' state in the DEFINICIA_BODU_KLIKOM fields, whose array order matches the list box. The sprite
' panels toggle their instruction through ZRUS_VSETKY_INSTRUKCIE, and arc pens are thinned when
' the arc's rozstupovy_uhol falls below a set minimum.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pick state: the mode flag, whether the pick form is shown, and whether a point has been
    ''' chosen. PRIPRAV_FORMULAR_DETEKOVANE_KLIKOM sets them to True, True and False each time it
    ''' opens the list.
    ''' </summary>
    Public DEFINICIA_BODU_KLIKOM, DEFINICIA_BODU_KLIKOM_FORMULAR_ZOBRAZENY, DEFINICIA_BODU_KLIKOM_BOD_DEFINOVANY As Boolean
    ''' <summary>
    ''' The chosen point, reset to Nothing whenever a new candidate list is prepared.
    ''' </summary>
    Public DEFINICIA_BODU_KLIKOM_BOD As B
    ''' <summary>
    ''' Candidate points in the same order as the list box items, so a selected index reads its
    ''' point directly from here.
    ''' </summary>
    Public DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE() As B
    ''' <summary>
    ''' Input string passed to PRIPRAV_FORMULAR_DETEKOVANE_KLIKOM; the value VKLADANIE_SPRITE makes
    ''' that method select the first entry by itself.
    ''' </summary>
    Public DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU As String

    ''' <summary>
    ''' Returns the point VZDIALENOST_NA_PROFILE along the profile, pushed ODSADENIE sideways;
    ''' STRANA True uses NORMALA_LEFT, False uses NORMALA_RIGHT. A line element moves the point
    ''' along the normal's angle. An arc element moves it radially, and the normal only decides
    ''' whether that is toward or away from the centre. If an element is both, the arc block runs
    ''' last and its result wins.
    ''' </summary>
    Function BOD_EKVIDISTANTNE_NA_PROFIL(ByVal PR As UNIVERZALNY_PROFIL_STR, ByVal VZDIALENOST_NA_PROFILE As Double, ByVal ODSADENIE As Double, ByVal STRANA As Boolean) As B
        ' Set before the branches, so a point returned for an element that is neither line nor arc
        ' still carries this label.
        BOD_EKVIDISTANTNE_NA_PROFIL.Popis = "EKV_P"
        Dim RES As BOD_NA_PROFILE_VYSLEDOK = BOD_NA_PROFILE(PR, VZDIALENOST_NA_PROFILE) 'TUTO ZISTUJEM BOD NA PROFILE X VZDIALENOSTI OD LEFT STARTU
        Select Case STRANA
            Case True
                If PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).JE_L = True Then
                    Dim UH1 = uhol_vektora_v_rovine360(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).NORMALA_LEFT)

                    BOD_EKVIDISTANTNE_NA_PROFIL = BOD_V_ROVINE(RES.P, ODSADENIE, UH1)
                End If
                If PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).JE_K = True Then
                    Dim BOD_JE_IDENTICKY_S_BODOM_STREDU As Boolean = False

                    Dim UH1 = uhol_vektora_v_rovine360(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).NORMALA_LEFT) 'AK JE BOD IDENTICKY S BODOM STRDE KRUZNICE, UHOL NORMALY JE IDENTICKY S UHOLOM: STRED-BOD 
                    ' Walks the radius from PARAMETER_C_CENTER_P along the normal's angle. If that
                    ' lands on PARAMETER_C_STRED_KRUZNICE within 0.001, the offset goes from RES.P
                    ' toward that centre (UH2); otherwise it goes from the centre outward through
                    ' RES.P (UH3). Example: centre (0,0), RES.P (5,0), ODSADENIE 1 gives (4,0)
                    ' toward and (6,0) away.
                    Dim BOD_EKV As B = BOD_V_ROVINE(PARAMETER_C_CENTER_P(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K), PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K.Polomer, UH1)

                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_STRED_KRUZNICE(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K), BOD_EKV, 0.001) = True Then BOD_JE_IDENTICKY_S_BODOM_STREDU = True
                    If BOD_JE_IDENTICKY_S_BODOM_STREDU = True Then
                        Dim UH2 = uhol_vektora_v_rovine360(RES.P, PARAMETER_C_STRED_KRUZNICE(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K))
                        BOD_EKVIDISTANTNE_NA_PROFIL = BOD_V_ROVINE(RES.P, ODSADENIE, UH2)
                    End If
                    If BOD_JE_IDENTICKY_S_BODOM_STREDU = False Then
                        Dim UH3 = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K), RES.P)
                        BOD_EKVIDISTANTNE_NA_PROFIL = BOD_V_ROVINE(RES.P, ODSADENIE, UH3)
                    End If

                End If
            ' Mirror of the True case with NORMALA_RIGHT in place of NORMALA_LEFT; keep both
            ' blocks in step when changing either.
            Case False
                If PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).JE_L = True Then
                    Dim UH1 = uhol_vektora_v_rovine360(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).NORMALA_RIGHT)
                    BOD_EKVIDISTANTNE_NA_PROFIL = BOD_V_ROVINE(RES.P, ODSADENIE, UH1)
                End If
                If PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).JE_K = True Then
                    Dim BOD_JE_IDENTICKY_S_BODOM_STREDU As Boolean = False
                    Dim UH1 = uhol_vektora_v_rovine360(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).NORMALA_RIGHT) 'AK JE BOD IDENTICKY S BODOM STRDE KRUZNICE, UHOL NORMALY JE IDENTICKY S UHOLOM: STRED-BOD 
                    Dim BOD_EKV As B = BOD_V_ROVINE(PARAMETER_C_CENTER_P(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K), PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K.Polomer, UH1)
                    If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PARAMETER_C_STRED_KRUZNICE(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K), BOD_EKV, 0.001) = True Then BOD_JE_IDENTICKY_S_BODOM_STREDU = True
                    If BOD_JE_IDENTICKY_S_BODOM_STREDU = True Then
                        Dim UH2 = uhol_vektora_v_rovine360(RES.P, PARAMETER_C_STRED_KRUZNICE(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K))
                        BOD_EKVIDISTANTNE_NA_PROFIL = BOD_V_ROVINE(RES.P, ODSADENIE, UH2)
                    End If
                    If BOD_JE_IDENTICKY_S_BODOM_STREDU = False Then
                        Dim UH3 = uhol_vektora_v_rovine360(PARAMETER_C_STRED_KRUZNICE(PR.POLE_OBJEKTOV(RES.INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD).K), RES.P)
                        BOD_EKVIDISTANTNE_NA_PROFIL = BOD_V_ROVINE(RES.P, ODSADENIE, UH3)
                    End If
                End If
        End Select
    End Function

    ''' <summary>
    ''' Thick arcs (hrubka_ciary above 1) whose rozstupovy_uhol is below the minimum set in
    ''' Form_NASTAVENIA.NumericUpDown_min_ru get width 1; every other arc gets X back as is.
    ''' </summary>
    Function LEGITIMIZUJ_CERUZU_PRE_K(ByVal X As System.Drawing.Pen, ByVal K As KRUH) As System.Drawing.Pen
        ' Pen is a reference type, so CER is the same object as X and the width change below also
        ' shows in the caller's pen.
        Dim CER As System.Drawing.Pen = X
        If K.hrubka_ciary > 1 Then 'ak je hrubka vstupna K <> 1 prekontroluje sa rozstupovy uhol
            'ak je rozstupovy uhol z dovodu ulbozitvanie presadene na 0,000 tak hrubka ciary sa nastavi na 1
            If K.rozstupovy_uhol < CDbl(Form_NASTAVENIA.NumericUpDown_min_ru.Value) Then CER.Width = 1
        Else
            Return X
        End If
        Return CER
    End Function

    ''' <summary>
    ''' Works as a toggle. If the save-sprite instruction or its form is already active, the click
    ''' only cancels every instruction. Otherwise it cancels whatever was running and starts the
    ''' save-sprite instruction.
    ''' </summary>
    Private Sub Panel_save_sprite_Click(sender As Object, e As EventArgs) Handles Panel_save_sprite.Click
        If FORMULAR_ULOZIT_SPRITE = True Or FORMULAR_ULOZIT_SPRITE_FORMULAR_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
            Exit Sub
        End If
        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_ULOZIT_SPRITE()
    End Sub

    ''' <summary>
    ''' Returns the distinct values in order of first appearance, e.g. {3, 1, 3, 2, 1} gives {3, 1,
    ''' 2}, and an empty input gives an empty array. Each value is checked against everything kept
    ''' so far and the array grows by one per kept value, so the work grows with the square of the
    ''' length.
    ''' </summary>
    Function ODSTRAN_DUPLICITNE_INTEGRE(ByVal POLE_INTGEROV() As Integer) As Integer()
        ' Starts as a zero-length array rather than Nothing, so Contains and Length work on the
        ' first pass.
        ODSTRAN_DUPLICITNE_INTEGRE = New Integer(-1) {}
        For Each I As Integer In POLE_INTGEROV
            If ODSTRAN_DUPLICITNE_INTEGRE.Contains(I) = False Then
                ReDim Preserve ODSTRAN_DUPLICITNE_INTEGRE(ODSTRAN_DUPLICITNE_INTEGRE.Length - 1 + 1)
                ODSTRAN_DUPLICITNE_INTEGRE.SetValue(I, ODSTRAN_DUPLICITNE_INTEGRE.Length - 1)
            End If
        Next
    End Function

    ''' <summary>
    ''' Same toggle as Panel_save_sprite_Click, for the FORMULAR_PRIPOJIT_SPRITE instruction and its
    ''' form.
    ''' </summary>
    Private Sub Panel_insert_sprite_Click(sender As Object, e As EventArgs) Handles Panel_insert_sprite.Click
        If FORMULAR_PRIPOJIT_SPRITE = True Or FORMULAR_PRIPOJIT_SPRITE_FORMULAR_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
            Exit Sub
        End If
        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE()
    End Sub

    ''' <summary>
    ''' Builds the candidate list, shows its labels in Form_detekovane_klikom near the cursor and
    ''' resets the pick state. For VKLADANIE_SPRITE it also picks entry 0 itself.
    ''' </summary>
    Sub PRIPRAV_FORMULAR_DETEKOVANE_KLIKOM(ByVal RETAZEC_VSTUPU As String)
        ' Index 0 is always the plane point, taken from the cursor or the grid. The other entries
        ' follow in a fixed order, and the list box index equals the index in
        ' DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE.
        ' Zoznam kandidatov zostavuje DETEKUJ_KLIKOM, ktory ma aj nulove body, stred obluka a body
        ' rozpracovanej ciary a popisy zhodne s ikonami Form_detekovane_klikom. Povodne zostavenie
        ' zoznamu ostava mimo zostavenia.
#If ZDVOJENA_DEKLARACIA Then
        Dim POLE_VS_DETEKOVAT(-1) As B
        ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
        POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "PLANE_POINT"
        If GRID_LOCKING = False Then
            ' The mouse position is rotated by OTOCXY_Vloz and rounded to three decimals away from
            ' zero, e.g. 0.0625 becomes 0.063 and -0.0625 becomes -0.063.
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).X = Math.Round(OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, BOD(0)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, BOD(0)).Y).X_new, 3, MidpointRounding.AwayFromZero)
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Y = Math.Round(OTOCXY_Vloz(SURADNICA_MYS_OD_BODU_P0(MYS, S, BOD(0)).X, SURADNICA_MYS_OD_BODU_P0(MYS, S, BOD(0)).Y).Y_new, 3, MidpointRounding.AwayFromZero)
        Else
            ' With grid locking the plane point is the grid position as given, with no rotation or
            ' rounding.
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).X = SKUTOCNY_YX_Z_PANELU_GRID.X
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Y = SKUTOCNY_YX_Z_PANELU_GRID.Y
        End If
        ' Order after the plane point: captured points, line start, end and middle points, arc
        ' start, end and centre points, then line-line, arc-arc and line-arc intersections. Each
        ' entry's Popis is the label the list box shows.
        For I = 0 To DETEKOVANE_BODY_DETEKCIA.Length - 1
            ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = BOD(DETEKOVANE_BODY_DETEKCIA(I).ZACHYTENY_BOD_INDEX)
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "POINT"
        Next
        For I = 0 To DETEKOVANE_USECKY_DETEKCIA.Length - 1
            If DETEKOVANE_USECKY_DETEKCIA(I).ZACHYTENA_USECKA_BOD_ZACIATOCNY = True Then
                ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = PARAMETER_L_X1Y1(PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(I).ZACHYTENA_USECKA_INDEX))
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "LINE_X1Y1"
            End If
            If DETEKOVANE_USECKY_DETEKCIA(I).ZACHYTENA_USECKA_BOD_KONCOVY = True Then
                ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = PARAMETER_L_X2Y2(PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(I).ZACHYTENA_USECKA_INDEX))
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "LINE_X2Y2"
            End If
            If DETEKOVANE_USECKY_DETEKCIA(I).ZACHYTENA_USECKA_BOD_STREDOVY = True Then
                ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = PARAMETER_L_STRED_PRIAMKY(PRIAMKA(DETEKOVANE_USECKY_DETEKCIA(I).ZACHYTENA_USECKA_INDEX))
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "LINE_CENTER_POINT"
            End If
        Next
        For I = 0 To DETEKOVANE_KRUZNICE_DETEKCIA.Length - 1
            If DETEKOVANE_KRUZNICE_DETEKCIA(I).ZACHYTENY_OBLUK_START_BOD = True Then
                ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = PARAMETER_C_START_P(KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(I).ZACHYTENY_OBLUK_INDEX))
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "ARC_START_POINT"
            End If
            If DETEKOVANE_KRUZNICE_DETEKCIA(I).ZACHYTENY_OBLUK_KONCOVY_BOD = True Then
                ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = PARAMETER_C_END_P(KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(I).ZACHYTENY_OBLUK_INDEX))
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "ARC_END_POINT"
            End If
            If DETEKOVANE_KRUZNICE_DETEKCIA(I).ZACHYTENY_OBLUK_STRED_KRUZNICE = True Then
                ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = PARAMETER_C_STRED_KRUZNICE(KRUZNICA(DETEKOVANE_KRUZNICE_DETEKCIA(I).ZACHYTENY_OBLUK_INDEX))
                POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "ARC_MIDDLE_POINT"
            End If
        Next
        For I = 0 To PRIESECNIKI_DETEKOVANE.Length - 1
            ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = PRIESECNIKI_DETEKOVANE(I)
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "INTERSECION_LINE_LINE"
        Next
        For I = 0 To PRIESECNIKI_DETEKOVANE_KRUZNICE.Length - 1
            ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = PRIESECNIKI_DETEKOVANE_KRUZNICE(I)
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "INTERSECTION_ARC_ARC"
        Next
        For I = 0 To PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY.Length - 1
            ReDim Preserve POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1 + 1)
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1) = PRIESECNIKI_DETEKOVANE_KRUZNICE_A_USECKY(I)
            POLE_VS_DETEKOVAT(POLE_VS_DETEKOVAT.Length - 1).Popis = "INTERSECTION_LINE_ARC"
        Next
#Else
        Dim POLE_VS_DETEKOVAT() As B = DETEKUJ_KLIKOM()
#End If
        DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = RETAZEC_VSTUPU
        'vypis prvky v listboxe
        Form_detekovane_klikom.ListBox1.Items.Clear()
        For I = 0 To POLE_VS_DETEKOVAT.Length - 1
            Form_detekovane_klikom.ListBox1.Items.Add(POLE_VS_DETEKOVAT(I).Popis)
        Next
        ' The flags are set only after the list is filled, and the previous point is cleared so
        ' nothing from an earlier pick counts as defined.
        DEFINICIA_BODU_KLIKOM = True
        DEFINICIA_BODU_KLIKOM_FORMULAR_ZOBRAZENY = True
        DEFINICIA_BODU_KLIKOM_BOD_DEFINOVANY = False
        DEFINICIA_BODU_KLIKOM_BOD = Nothing
        DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE = POLE_VS_DETEKOVAT

        Dim FORM_POINT As New Point
        ' MousePosition is in screen coordinates, so the form opens 50 pixels right of the cursor
        ' at the same height.
        FORM_POINT.X = System.Windows.Forms.Control.MousePosition.X + 50
        FORM_POINT.Y = System.Windows.Forms.Control.MousePosition.Y
        Form_detekovane_klikom.Location = New System.Drawing.Point(FORM_POINT)

        Form_detekovane_klikom.Show()
        ' For sprite insertion the plane point at index 0 is selected automatically. With no other
        ' candidate OK is pressed at once; otherwise the list's click handler runs as if the user
        ' had clicked that entry.
        If RETAZEC_VSTUPU = "VKLADANIE_SPRITE" Then
            Form_detekovane_klikom.ListBox1.SelectedIndex = 0
            Form_detekovane_klikom.ListBox1.SetSelected(0, True)
            If Form_detekovane_klikom.ListBox1.Items.Count = 1 Then
                Form_detekovane_klikom.Button_ok.PerformClick()
            Else
                Form_detekovane_klikom.ListBox1_Click(Form_detekovane_klikom.ListBox1, EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns a lateral distance from the edge angle UHOL_HRANY in degrees, the edge length
    ''' DLZKA_HRANY, the depth HLBKA_AKT, PRIEMER_NASTROJA and ZAOBLENIE_NASTROJA. HLBKA_AKT must be
    ''' negative; zero or above only raises a message box and the calculation still runs. Every
    ''' branch ends with the term PRIEMER_NASTROJA / 2 - ZAOBLENIE_NASTROJA.
    ''' </summary>
    Function ODSTUP_RADIUSOVEJ_FREZY_OD_ZRAZENIA(ByVal UHOL_HRANY As Double, ByVal DLZKA_HRANY As Double, ByVal HLBKA_AKT As Double, ByVal PRIEMER_NASTROJA As Double, ByVal ZAOBLENIE_NASTROJA As Double) As Double
        Dim DLZ1, DLZ2, DLZKA As Double
        DLZKA = 0
        If HLBKA_AKT >= 0 Then MsgBox("Chyba")
        ' Example with UHOL_HRANY 30 and ZAOBLENIE_NASTROJA 2: DLZ2 = 1 and DLZ1 ≈ 1.732. At
        ' HLBKA_AKT -3 the depth term on the next line is then 3 - (2 - 1.732) ≈ 2.732.
        DLZ2 = Math.Sin(STUPNE_NA_RADIANY(UHOL_HRANY)) * ZAOBLENIE_NASTROJA
        DLZ1 = Math.Cos(STUPNE_NA_RADIANY(UHOL_HRANY)) * ZAOBLENIE_NASTROJA
        Dim HLBKA_OD_BODU_TANGECIALY_DO_BODU_NA_HRANE As Double = HLBKA_AKT * -1 - (ZAOBLENIE_NASTROJA - DLZ1)
        Dim DLZ3 As Double = Math.Tan(STUPNE_NA_RADIANY(TRETI_UHOL_PRAVOUHLEHO_TROJUHOLNIKA(UHOL_HRANY))) * HLBKA_OD_BODU_TANGECIALY_DO_BODU_NA_HRANE
        ' Default result. The two checks below replace it in their cases, and the second runs
        ' after the first, so it wins when both hold.
        ODSTUP_RADIUSOVEJ_FREZY_OD_ZRAZENIA = DLZ3 + DLZ2 + (PRIEMER_NASTROJA / 2 - ZAOBLENIE_NASTROJA)
        ' When the edge is shorter than DLZ3, the distance is rebuilt from the edge length
        ' instead. DLZKA_4 comes from a right triangle with hypotenuse ZAOBLENIE_NASTROJA and a
        ' leg equal to ZAOBLENIE_NASTROJA minus the depth left after the edge's rise.
        If DLZKA_HRANY < DLZ3 Then 'KONTORL CI DOSLO K ODSEKNUTIU CELEHO OBLUKU
            Dim DLZKA_1, HLBKA_BOD_K_BODU_TANGENCIALY As Double
            DLZKA_1 = Math.Tan(STUPNE_NA_RADIANY(UHOL_HRANY)) * DLZKA_HRANY
            HLBKA_BOD_K_BODU_TANGENCIALY = HLBKA_AKT * -1 - DLZKA_1
            Dim DLZKA_3 As Double = ZAOBLENIE_NASTROJA - HLBKA_BOD_K_BODU_TANGENCIALY
            Dim DLZKA_4 As Double = TROJUHOLNIK_PRAVOUHLY_STRANA(ZAOBLENIE_NASTROJA, DLZKA_3)
            ODSTUP_RADIUSOVEJ_FREZY_OD_ZRAZENIA = DLZKA_HRANY + (PRIEMER_NASTROJA / 2 - ZAOBLENIE_NASTROJA + DLZKA_4)
        End If
        ' A negative DLZ3 uses only the depth. Example: HLBKA_AKT -1, ZAOBLENIE_NASTROJA 2 and
        ' PRIEMER_NASTROJA 10 give DLZKA_3 = 1, DLZKA_4 ≈ 1.732 and a result of about 4.732. A
        ' depth beyond twice ZAOBLENIE_NASTROJA makes the leg exceed the hypotenuse and the result
        ' NaN.
        If 0 > DLZ3 Then 'KONTORL CI DOSLO K ODSEKNUTIU CELEHO OBLUKU
            Dim DLZKA_3 As Double = ZAOBLENIE_NASTROJA - (HLBKA_AKT * -1)
            Dim DLZKA_4 As Double = TROJUHOLNIK_PRAVOUHLY_STRANA(ZAOBLENIE_NASTROJA, DLZKA_3)
            ODSTUP_RADIUSOVEJ_FREZY_OD_ZRAZENIA = DLZKA_4 + (PRIEMER_NASTROJA / 2 - ZAOBLENIE_NASTROJA)
        End If

    End Function

    ''' <summary>
    ''' Gives the other leg of a right triangle from its hypotenuse and one leg, e.g. 5 and 3 give
    ''' 4. The leg's sign does not matter, and a leg longer than the hypotenuse gives NaN from
    ''' Math.Sqrt.
    ''' </summary>
    Function TROJUHOLNIK_PRAVOUHLY_STRANA(ByVal DLZKA_PREPONY As Double, ByVal STRANA As Double) As Double
        TROJUHOLNIK_PRAVOUHLY_STRANA = ODMOCNINA(NA_N_TU(DLZKA_PREPONY, 2) - NA_N_TU(STRANA, 2))
    End Function

    Function ODMOCNINA(ByVal X As Double) As Double
        ODMOCNINA = Math.Sqrt(X)
    End Function

    Function NA_N_TU(ByVal CISLO As Double, ByVal EXPONENT As Integer) As Double
        NA_N_TU = Math.Pow(CISLO, EXPONENT)
    End Function

    ''' <summary>
    ''' Changes the length of the first profile element at its start while its end point stays
    ''' fixed: positive DLZKA lengthens, negative shortens, zero returns PO itself. The work is done
    ''' on a new array PRPO filled from PO, and only element 0 is rebuilt. An empty PO with nonzero
    ''' DLZKA fails at PRPO(0).
    ''' </summary>
    Function PREDLZ_ALEBO_SKRAT_PROFIL_NA_ZACIATKU(ByVal PO() As OBJEKTY_PROFILU, ByVal DLZKA As Double) As OBJEKTY_PROFILU()
        Dim DLZ As Boolean = False
        If DLZKA < 0 Then DLZ = False ' ZMENA HLBKY REZANIA V PROTISMERE REZANIA
        If DLZKA > 0 Then DLZ = True ' ZMENA HLBKY REZANIA V SMERE REZANIA
        If DLZKA = 0 Then Return PO

        Dim PRPO(PO.Length - 1) As OBJEKTY_PROFILU
        For I = 0 To PO.Length - 1
            PRPO(I) = PO(I)
        Next


        If PRPO(0).JE_L = True Then
            Dim DLZKA_AKT_USECKY = DLZKA_USECKY(PRPO(0).START_P, PRPO(0).END_P)
            Dim PX = PRPO(0).START_P
            Dim PE = PRPO(0).END_P
            ' Adding 180 gives the angle from the end back toward the start, so the new START_P is
            ' laid off from END_P. Example: a line from (0,0) to (10,0) with DLZKA 2 gets DL 12
            ' and start (-2,0); with DLZKA -3 it gets DL 7 and start (3,0).
            Dim UHOL_SMEROVY = uhol_vektora_v_rovine360(PX, PE) + 180
            If DLZ = True Then 'ak sa predlzuje
                PRPO(0).JE_L = True
                PRPO(0).JE_K = False
                Dim DL = DLZKA_AKT_USECKY + DLZKA
                PRPO(0).END_P = PRPO(0).END_P
                PRPO(0).START_P = BOD_V_ROVINE(PRPO(0).END_P, DL, UHOL_SMEROVY)
                PRPO(0).L = PRIAMKA_Z_DVOCH_BODOV(PRPO(0).START_P, PRPO(0).END_P)

                ' Each normal's first point is moved to the new line's midpoint, so the normals
                ' stay on the changed segment.
                PRPO(0).NORMALA_LEFT = POSUN_PRIAMKU_X1_Y1_DO_P(PRPO(0).NORMALA_LEFT, PARAMETER_L_STRED_PRIAMKY(PRPO(0).L))
                PRPO(0).NORMALA_RIGHT = POSUN_PRIAMKU_X1_Y1_DO_P(PRPO(0).NORMALA_RIGHT, PARAMETER_L_STRED_PRIAMKY(PRPO(0).L))
                Return PRPO 'naspat vrati skopirovane pole objektov
            End If
            If DLZ = False Then 'ak sa skracuje
                ' Shortening by the full length or more would remove the line, so PO is returned
                ' untouched instead.
                If DLZKA_AKT_USECKY <= DLZKA * -1 Then Return PO 'SKONTORLUJE CI SA NEVYMAZE CELA USECKA
                If DLZKA_AKT_USECKY > DLZKA * -1 Then
                    PRPO(0).JE_L = True
                    PRPO(0).JE_K = False
                    Dim DL = DLZKA_AKT_USECKY - DLZKA * -1
                    PRPO(0).END_P = PRPO(0).END_P
                    PRPO(0).START_P = BOD_V_ROVINE(PRPO(0).END_P, DL, UHOL_SMEROVY)
                    PRPO(0).L = PRIAMKA_Z_DVOCH_BODOV(PRPO(0).START_P, PRPO(0).END_P)

                    PRPO(0).NORMALA_LEFT = POSUN_PRIAMKU_X1_Y1_DO_P(PRPO(0).NORMALA_LEFT, PARAMETER_L_STRED_PRIAMKY(PRPO(0).L))
                    PRPO(0).NORMALA_RIGHT = POSUN_PRIAMKU_X1_Y1_DO_P(PRPO(0).NORMALA_RIGHT, PARAMETER_L_STRED_PRIAMKY(PRPO(0).L))
                    Return PRPO
                End If
            End If
        End If
        ' Reached only when the first element is not a line, because every line path above
        ' returns. The arc is extended from its END_P by DLZKA. If PREDLZIT_KRUZNICU_OD_BODU
        ' reports that change as not legitimate, the unchanged copy PRPO is returned rather than
        ' PO.
        If PRPO(0).JE_K = True Then
            Dim DLZKA_AKT_OBLUKU = DLZKA_OBLUKU(PRPO(0).K)
            Dim PX = PRPO(0).END_P
            Dim PRED_OBLUK As PREDLZENA_KRUZNICA = PREDLZIT_KRUZNICU_OD_BODU(PRPO(0).END_P, PRPO(0).K, DLZKA)


            If PRED_OBLUK.LEGITIMITA_PREDLZENIA Then
                PRPO(0).JE_L = False
                PRPO(0).JE_K = True
                ' PREDLZIT_KRUZNICU_OD_BODU is called again with the same arguments used for
                ' PRED_OBLUK. START_P is then taken from OPACNY_BOD_VYBERU_K for the fixed end PX,
                ' and both normals are refitted to the new arc.
                PRPO(0).K = PREDLZIT_KRUZNICU_OD_BODU(PX, PRPO(0).K, DLZKA).PREDLZENE_K
                PRPO(0).END_P = PX
                PRPO(0).START_P = OPACNY_BOD_VYBERU_K(PX, PRPO(0).K)
                PRPO(0).NORMALA_LEFT = OPRAV_NORMALU_K(PRPO(0).K, PRPO(0).NORMALA_LEFT)
                PRPO(0).NORMALA_RIGHT = OPRAV_NORMALU_K(PRPO(0).K, PRPO(0).NORMALA_RIGHT)
                Return PRPO
            End If
        End If
        Return PRPO
    End Function


End Class
