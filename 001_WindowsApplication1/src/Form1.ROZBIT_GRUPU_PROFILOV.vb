' Chains a pool of lines and arcs into profiles whose endpoints meet within 0.001, opening a new
' profile at a junction when none can grow; each profile goes through DETEKCIA_UZLOV and
' LEGITIMIZUJ_PROFIL. The same class holds helpers that move points, arcs and lines with scale and
' rotation, pick random values in a range, subtract angles and build a shrinking length series.
' The move click handlers toggle the move instruction. SplitFreeRect and ScoreRect work on a
' free-rectangle list the caller owns.
Partial Public Class Form1
    ''' <summary>
    ''' Shared generator read by GENERUJ_NAHODNE_CISLO_DOUBLE_V_ROZSAHU; it must hold an instance
    ''' before that function runs.
    ''' </summary>
    Private NAHODNE_CISLO As Random


    ''' <summary>
    ''' Returns a value from the smaller bound up to but not including the larger, whatever the
    ''' argument order. A=5, B=2 gives 2 + r*3 with r in [0,1).
    ''' </summary>
    Function GENERUJ_NAHODNE_CISLO_DOUBLE_V_ROZSAHU(ByVal A As Double, ByVal B As Double) As Double
        Dim HORNA_HRANICA As Double = 0.0
        Dim DOLNA_HRANICA As Double = 0.0

        If A < B Then
            HORNA_HRANICA = B
            DOLNA_HRANICA = A
        Else
            HORNA_HRANICA = A
            DOLNA_HRANICA = B
        End If

        ' Bounds within 0.001 of each other count as one value, so A is returned as is and no
        ' random draw is consumed.
        If DVE_HODNOTY_ROVNOST(A, B, 0.001) = True Then
            'JE TO TO ISTE CISLO VRATI HOD A
            Return A
        End If


        Return (NAHODNE_CISLO.NextDouble() * (HORNA_HRANICA - DOLNA_HRANICA)) + DOLNA_HRANICA

    End Function

    ''' <summary>
    ''' Returns the larger angle minus the smaller with no wrap at 360: 10 and 350 give 340, not 20.
    ''' Inputs within 0.001 of each other give 0.
    ''' </summary>
    Public Function ROZDIEL_UHLOV_OD_0_DO_360(ByVal UHOL1 As Double, ByVal UHOL2 As Double) As Double
        Dim b As Double
        Dim f As Double
        If DVE_HODNOTY_ROVNOST(UHOL1, UHOL2, 0.001) = True Then
            Return 0.0
        End If
        f = 0.0
        b = 0.0
        If UHOL1 < UHOL2 Then
            f = UHOL2
            b = UHOL1
        Else
            f = UHOL1
            b = UHOL2
        End If
        Return f - b
    End Function

    ''' <summary>
    ''' Builds pocet cumulative lengths from 0, each step being the previous step times
    ''' prirastokPercent/100. For example, start=10, 50 percent and pocet=4 give 0, 10, 15, 17.5.
    ''' pocet must be at least 1, or writing D(0) throws.
    ''' </summary>
    Function DlzkySoZmensujucimSaPrirastkom(ByVal start As Double, ByVal prirastokPercent As Double, ByVal pocet As Integer) As Double()
        Dim S As Double
        Dim K As Integer
        Dim D() As Double
        ReDim D(pocet - 1)
        D(0) = 0

        S = start
        For K = 1 To pocet - 1
            D(K) = D(K - 1) + S
            ' A percent over 100 makes the steps grow rather than shrink, and exactly 100 keeps
            ' them equal.
            S = S * (prirastokPercent / 100)
        Next K
        Return D
    End Function

    ''' <summary>
    ''' Needs at least one line or arc in VYSTUP_TP, because OBJEKTY(0) is read without a check.
    ''' Objects that never touch a profile's end or joint are not part of any returned profile.
    ''' </summary>
    Public Function ROZBIT_GRUPU_PROFILOV_AK_MA_UZLY(ByVal VYSTUP_TP As VYSTUP_TP) As UNIVERZALNY_PROFIL_STR()
        Dim START_PROFILU As PROFIL_START
        Dim VYSLEDOK As New List(Of UNIVERZALNY_PROFIL_STR)
        Dim OBJEKTY As New List(Of OBJEKTY_PROFILU)
        Dim PROFILY As List(Of VYSTUP_DETEKCIA)
        Dim PRVY_PROFIL As VYSTUP_DETEKCIA
        Dim PRVY_OBJEKT As OBJEKTY_PROFILU
        Dim PRVY_BOD As B
        Dim DRUHY_BOD As B
        Dim SIRKA_PROGRESU As Integer
        Dim POCET_OBJEKTOV As Integer
        Dim POCET_SPRACOVANYCH As Integer
        Dim POMER As Double
        Dim NOVY_PROFIL_1 As VYSTUP_DETEKCIA
        Dim NOVY_PROFIL_2 As VYSTUP_DETEKCIA

        'vsetky usecky a obluky do jedneho zoznamu
        For I_USECKA As Integer = 0 To VYSTUP_TP.USECKY.Length - 1
            Dim OBJEKT_L As OBJEKTY_PROFILU = Nothing
            OBJEKT_L.JE_L = True
            OBJEKT_L.JE_K = False
            OBJEKT_L.L = VYSTUP_TP.USECKY(I_USECKA)
            OBJEKT_L.K = Nothing
            OBJEKT_L.START_P = PARAMETER_L_X1Y1(VYSTUP_TP.USECKY(I_USECKA))
            OBJEKT_L.END_P = PARAMETER_L_X2Y2(VYSTUP_TP.USECKY(I_USECKA))
            OBJEKTY.Add(OBJEKT_L)
        Next

        For I_OBLUK As Integer = 0 To VYSTUP_TP.OBLUKY.Length - 1
            Dim OBJEKT_K As OBJEKTY_PROFILU = Nothing
            OBJEKT_K.JE_L = False
            OBJEKT_K.JE_K = True
            OBJEKT_K.K = VYSTUP_TP.OBLUKY(I_OBLUK)
            OBJEKT_K.L = Nothing
            OBJEKT_K.START_P = PARAMETER_C_START_P(VYSTUP_TP.OBLUKY(I_OBLUK))
            OBJEKT_K.END_P = PARAMETER_C_END_P(VYSTUP_TP.OBLUKY(I_OBLUK))
            OBJEKTY.Add(OBJEKT_K)
        Next

        PROFILY = New List(Of VYSTUP_DETEKCIA)
        PRVY_BOD = Nothing
        DRUHY_BOD = Nothing

        If OBJEKTY(0).JE_L And Not OBJEKTY(0).JE_K Then
            PRVY_BOD = PARAMETER_L_X1Y1(OBJEKTY(0).L)
            DRUHY_BOD = PARAMETER_L_X2Y2(OBJEKTY(0).L)
        End If
        If OBJEKTY(0).JE_K And Not OBJEKTY(0).JE_L Then
            PRVY_BOD = PARAMETER_C_START_P(OBJEKTY(0).K)
            DRUHY_BOD = PARAMETER_C_END_P(OBJEKTY(0).K)
        End If

        SIRKA_PROGRESU = 300
        POCET_OBJEKTOV = OBJEKTY.Count

        PRVY_PROFIL.PROFIL_START = PRVY_BOD
        PRVY_PROFIL.O = New List(Of OBJEKTY_PROFILU)
        PRVY_OBJEKT = OBJEKTY(0)
        PRVY_OBJEKT.START_P = PRVY_BOD
        PRVY_OBJEKT.END_P = DRUHY_BOD
        PRVY_PROFIL.O.Add(PRVY_OBJEKT)
        PROFILY.Add(PRVY_PROFIL)
        ' Removing an object from the pool marks it as placed, so OBJEKTY.Count measures what is
        ' still left to link.
        OBJEKTY.RemoveAt(0)

        Do
            ' Progress counts placed objects. With 8 objects and 5 left, POMER is 0.375, the bar
            ' is CInt(112.5)=112 px (CInt rounds half to even) and the label reads 37.5%. Refresh
            ' repaints at once, because the loop never returns to the message loop.
            POCET_SPRACOVANYCH = POCET_OBJEKTOV - OBJEKTY.Count
            POMER = POCET_SPRACOVANYCH / POCET_OBJEKTOV
            My.Forms.Form_PROFIL.Panel_progres3.Width = CInt(SIRKA_PROGRESU * POMER)
            My.Forms.Form_PROFIL.Panel_progres3.Refresh()
            My.Forms.Form_PROFIL.Label_progres3.Text = CStr(POMER * 100) & "%"
            My.Forms.Form_PROFIL.Label_progres3.Refresh()

            ' Each pass tries to extend an open profile by one object. A successful link restarts
            ' the Do loop, so progress updates and the scan starts again from the first profile.
            For I_PROFIL As Integer = 0 To PROFILY.Count - 1
                Dim ZACIATOK_PROFILU As B = PROFILY(I_PROFIL).PROFIL_START
                Dim KONIEC_PROFILU As B = PROFILY(I_PROFIL).O(PROFILY(I_PROFIL).O.Count - 1).END_P
                ' Holds the points of every object except the first. A candidate whose far end
                ' hits one of them would turn back into the profile and is rejected, while coming
                ' back to the profile start still lets it close.
                Dim POUZITE_BODY As New List(Of B)

                For I_BOD As Integer = 1 To PROFILY(I_PROFIL).O.Count - 1
                    POUZITE_BODY.Add(PROFILY(I_PROFIL).O(I_BOD).START_P)
                    POUZITE_BODY.Add(PROFILY(I_PROFIL).O(I_BOD).END_P)
                Next

                'profil nie je uzavrety - hladaj pokracovanie
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(ZACIATOK_PROFILU, KONIEC_PROFILU, 0.001) = False Then
                    For I_OBJEKT As Integer = 0 To OBJEKTY.Count - 1
                        Dim BOD_1 As B = Nothing
                        Dim BOD_2 As B = Nothing

                        If OBJEKTY(I_OBJEKT).JE_L Then
                            BOD_1 = PARAMETER_L_X1Y1(OBJEKTY(I_OBJEKT).L)
                            BOD_2 = PARAMETER_L_X2Y2(OBJEKTY(I_OBJEKT).L)
                        End If
                        If OBJEKTY(I_OBJEKT).JE_K Then
                            BOD_1 = PARAMETER_C_START_P(OBJEKTY(I_OBJEKT).K)
                            BOD_2 = PARAMETER_C_END_P(OBJEKTY(I_OBJEKT).K)
                        End If

                        ' A candidate touching the end at BOD_1 keeps its drawn direction, and one
                        ' touching at BOD_2 is reversed in the next branch, so START_P always
                        ' meets the profile end.
                        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KONIEC_PROFILU, BOD_1, 0.001) Then
                            Dim UZ_POUZITY As Boolean = False
                            For I_POUZITY As Integer = 0 To POUZITE_BODY.Count - 1
                                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_2, POUZITE_BODY(I_POUZITY), 0.001) Then
                                    UZ_POUZITY = True
                                    Exit For
                                End If
                            Next
                            If UZ_POUZITY = False Then
                                Dim NOVY_OBJEKT As OBJEKTY_PROFILU = OBJEKTY(I_OBJEKT)
                                NOVY_OBJEKT.START_P = BOD_1
                                NOVY_OBJEKT.END_P = BOD_2
                                PROFILY(I_PROFIL).O.Add(NOVY_OBJEKT)
                                ' RemoveAt shifts later items down. The index stays valid only
                                ' because Continue Do leaves this For loop at once.
                                OBJEKTY.RemoveAt(I_OBJEKT)
                                Continue Do
                            End If
                        ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(KONIEC_PROFILU, BOD_2, 0.001) Then
                            Dim UZ_POUZITY As Boolean = False
                            For I_POUZITY As Integer = 0 To POUZITE_BODY.Count - 1
                                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_1, POUZITE_BODY(I_POUZITY), 0.001) Then
                                    UZ_POUZITY = True
                                    Exit For
                                End If
                            Next
                            If UZ_POUZITY = False Then
                                Dim NOVY_OBJEKT As OBJEKTY_PROFILU = OBJEKTY(I_OBJEKT)
                                NOVY_OBJEKT.START_P = BOD_2
                                NOVY_OBJEKT.END_P = BOD_1
                                PROFILY(I_PROFIL).O.Add(NOVY_OBJEKT)
                                OBJEKTY.RemoveAt(I_OBJEKT)
                                Continue Do
                            End If
                        End If
                    Next
                End If
            Next

            'zostali objekty - zaloz novy profil z uzla
            If OBJEKTY.Count - 1 > -1 Then
                For I_PROFIL As Integer = 0 To PROFILY.Count - 1
                    ' Collects every END_P of the profile's objects, which covers each joint and
                    ' the current end, but not the start unless the profile is closed.
                    Dim KONCOVE_BODY As New List(Of B)
                    For I_BOD As Integer = 0 To PROFILY(I_PROFIL).O.Count - 1
                        KONCOVE_BODY.Add(PROFILY(I_PROFIL).O(I_BOD).END_P)
                    Next

                    For I_KONCOVY As Integer = 0 To KONCOVE_BODY.Count - 1
                        For I_OBJEKT As Integer = 0 To OBJEKTY.Count - 1
                            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KONCOVE_BODY(I_KONCOVY), OBJEKTY(I_OBJEKT).START_P, 0.001) Then
                                ' The new profile runs away from the shared point: an object
                                ' touching at START_P keeps its direction, and one touching at
                                ' END_P is reversed below. A fresh O list keeps it from sharing an
                                ' earlier profile's list.
                                NOVY_PROFIL_1.PROFIL_START = OBJEKTY(I_OBJEKT).START_P
                                NOVY_PROFIL_1.O = New List(Of OBJEKTY_PROFILU)
                                Dim NOVY_OBJEKT_1 As OBJEKTY_PROFILU = OBJEKTY(I_OBJEKT)
                                NOVY_OBJEKT_1.START_P = OBJEKTY(I_OBJEKT).START_P
                                NOVY_OBJEKT_1.END_P = OBJEKTY(I_OBJEKT).END_P
                                NOVY_PROFIL_1.O.Add(NOVY_OBJEKT_1)
                                PROFILY.Add(NOVY_PROFIL_1)
                                OBJEKTY.RemoveAt(I_OBJEKT)
                                Continue Do
                            End If

                            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KONCOVE_BODY(I_KONCOVY), OBJEKTY(I_OBJEKT).END_P, 0.001) Then
                                NOVY_PROFIL_2.PROFIL_START = OBJEKTY(I_OBJEKT).END_P
                                NOVY_PROFIL_2.O = New List(Of OBJEKTY_PROFILU)
                                Dim NOVY_OBJEKT_2 As OBJEKTY_PROFILU = OBJEKTY(I_OBJEKT)
                                NOVY_OBJEKT_2.START_P = OBJEKTY(I_OBJEKT).END_P
                                NOVY_OBJEKT_2.END_P = OBJEKTY(I_OBJEKT).START_P
                                NOVY_PROFIL_2.O.Add(NOVY_OBJEKT_2)
                                PROFILY.Add(NOVY_PROFIL_2)
                                OBJEKTY.RemoveAt(I_OBJEKT)
                                Continue Do
                            End If
                        Next
                    Next
                Next
            End If
            ' Reached when nothing grew and no new profile could start, including an empty pool;
            ' any pooled leftovers are dropped here.
            Exit Do
        Loop

        For I_PROFIL As Integer = 0 To PROFILY.Count - 1
            ' Each profile is split into separate line and arc lists, and each list keeps the
            ' order of travel.
            Dim START_BOD As B = PROFILY(I_PROFIL).PROFIL_START
            Dim USECKY_PROFILU As New List(Of USECKA)
            Dim OBLUKY_PROFILU As New List(Of KRUH)
            Dim ZACINA_USECKOU As Boolean = False

            ' If the first object has both flags or neither, ZACINA_USECKOU stays False and the
            ' profile is treated as starting with an arc.
            If PROFILY(I_PROFIL).O(0).JE_L And Not PROFILY(I_PROFIL).O(0).JE_K Then ZACINA_USECKOU = True
            If PROFILY(I_PROFIL).O(0).JE_K And Not PROFILY(I_PROFIL).O(0).JE_L Then ZACINA_USECKOU = False

            For I_OBJEKT As Integer = 0 To PROFILY(I_PROFIL).O.Count - 1
                If PROFILY(I_PROFIL).O(I_OBJEKT).JE_L And Not PROFILY(I_PROFIL).O(I_OBJEKT).JE_K Then
                    USECKY_PROFILU.Add(PROFILY(I_PROFIL).O(I_OBJEKT).L)
                End If
                If Not PROFILY(I_PROFIL).O(I_OBJEKT).JE_L And PROFILY(I_PROFIL).O(I_OBJEKT).JE_K Then
                    OBLUKY_PROFILU.Add(PROFILY(I_PROFIL).O(I_OBJEKT).K)
                End If
            Next

            ' Index 0 of the matching list is the profile's first object, because it was added to
            ' its own list first. All four flag and index fields are set on each pass, so reusing
            ' START_PROFILU carries nothing over between profiles.
            START_PROFILU.BOD_BLIZSIE_KU_MYSI = START_BOD
            If ZACINA_USECKOU = True Then
                START_PROFILU.JE_L = True
                START_PROFILU.JE_K = False
                START_PROFILU.L_INDEX = 0
                START_PROFILU.K_INDEX = -1
            End If
            If ZACINA_USECKOU = False Then
                START_PROFILU.JE_L = False
                START_PROFILU.JE_K = True
                START_PROFILU.L_INDEX = -1
                START_PROFILU.K_INDEX = 0
            End If

            Dim DETEKOVANE As UNIVERZALNY_PROFIL_STR() = DETEKCIA_UZLOV(START_PROFILU, USECKY_PROFILU.ToArray(), OBLUKY_PROFILU.ToArray())
            ' Only the last element of the DETEKCIA_UZLOV result is kept. An empty result would
            ' make this index -1.
            VYSLEDOK.Add(LEGITIMIZUJ_PROFIL(DETEKOVANE(DETEKOVANE.Length - 1)))
        Next

        Return VYSLEDOK.ToArray()
    End Function

    ''' <summary>
    ''' Clicking while the move instruction is active only cancels it. Otherwise everything is
    ''' cancelled first, so the move instruction starts alone.
    ''' </summary>
    Private Sub Panel_move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_move.Click
        If FORMULAR_POSUNUTIE = True Then
            ZRUS_VSETKY_INSTRUKCIE()
            Exit Sub
        End If

        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_POSUNUTIE()

    End Sub
    ''' <summary>
    ''' Carries BOD along from OD_BODU to DO_BODU, scaling its distance from OD_BODU and adding
    ''' ROTACIA to its direction angle. With SCALE_FACTOR 2, a point 5 from OD_BODU lands 10 from
    ''' DO_BODU. The colour is then copied from BOD.
    ''' </summary>
    Public Function POSUNUTIE_BOD(ByVal OD_BODU As B, ByVal DO_BODU As B, BOD As B, ByVal SCALE_FACTOR As Double, ByVal ROTACIA As Double) As B
        Dim HYP As Double = DLZKA_USECKY(OD_BODU, BOD)
        Dim UHOL2 As Double = uhol_vektora_v_rovine360(OD_BODU, BOD)
        POSUNUTIE_BOD = BOD_V_ROVINE(DO_BODU, HYP * SCALE_FACTOR, UHOL2 + ROTACIA)
        POSUNUTIE_BOD.FARBA = BOD.FARBA
    End Function
    ''' <summary>
    ''' Moves the start, center and end through POSUNUTIE_BOD with the same parameters and rebuilds
    ''' the arc with OBLUK_TROMA_BODMI at 0.001 tolerance. Colour, thickness and line type are
    ''' copied from K.
    ''' </summary>
    Public Function POSUNUTIE_KRUH(ByVal OD_BODU As B, ByVal DO_BODU As B, K As KRUH, ByVal SCALE_FACTOR As Double, ByVal ROTACIA As Double) As KRUH
        Dim K1, K2, k3 As B
        POSUNUTIE_KRUH = Nothing
        Dim PUNKT1 As B = PARAMETER_C_START_P(K)
        Dim CENTER As B = PARAMETER_C_CENTER_P(K)
        Dim PUNKT2 As B = PARAMETER_C_END_P(K)
        K1 = Nothing
        K1 = POSUNUTIE_BOD(OD_BODU, DO_BODU, PUNKT1, SCALE_FACTOR, ROTACIA)

        K2 = Nothing
        K2 = POSUNUTIE_BOD(OD_BODU, DO_BODU, CENTER, SCALE_FACTOR, ROTACIA)


        k3 = Nothing
        k3 = POSUNUTIE_BOD(OD_BODU, DO_BODU, PUNKT2, SCALE_FACTOR, ROTACIA)

        POSUNUTIE_KRUH = OBLUK_TROMA_BODMI(K1, K2, k3, 0.001).K

        POSUNUTIE_KRUH.farba_ciary = K.farba_ciary
        POSUNUTIE_KRUH.hrubka_ciary = K.hrubka_ciary
        POSUNUTIE_KRUH.typ_ciary = K.typ_ciary

    End Function
    ''' <summary>
    ''' Moves both endpoints through POSUNUTIE_BOD, rebuilds the line with PRIAMKA_Z_DVOCH_BODOV,
    ''' then copies colour, thickness and line type from L.
    ''' </summary>
    Public Function POSUNUTIE_USECKA(ByVal OD_BODU As B, ByVal DO_BODU As B, L As USECKA, ByVal SCALE_FACTOR As Double, ByVal ROTACIA As Double) As USECKA
        Dim K1, K2 As B
        POSUNUTIE_USECKA = Nothing
        K1 = PARAMETER_L_X1Y1(L)
        K2 = PARAMETER_L_X2Y2(L)


        Dim pomoc1 As B = Nothing
        pomoc1 = POSUNUTIE_BOD(OD_BODU, DO_BODU, K1, SCALE_FACTOR, ROTACIA)

        Dim pomoc2 As B = Nothing
        pomoc2 = POSUNUTIE_BOD(OD_BODU, DO_BODU, K2, SCALE_FACTOR, ROTACIA)


        POSUNUTIE_USECKA = PRIAMKA_Z_DVOCH_BODOV(pomoc1, pomoc2)

        POSUNUTIE_USECKA.FARBA = L.FARBA
        POSUNUTIE_USECKA.Hrubka_Ciary = L.Hrubka_Ciary
        POSUNUTIE_USECKA.Typ_Ciary = L.Typ_Ciary

    End Function

    ''' <summary>
    ''' Same toggle as Panel_move_Click, so the toolbar button and the panel behave alike.
    ''' </summary>
    Private Sub ToolStrip_POSUNUTIE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_POSUNUTIE.Click
        If FORMULAR_POSUNUTIE = True Then
            ZRUS_VSETKY_INSTRUKCIE()
            Exit Sub
        End If
        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_POSUNUTIE()
    End Sub

    ''' <summary>
    ''' Assumes used sits at the top-left of freeRects(idx). That entry is removed, then a right
    ''' strip as tall as used and a full-width bottom strip are appended. Free 100x50 at (0,0) with
    ''' used 30x20 gives (30,0,70,20) and (0,20,100,30). Strips with no area are dropped, and
    ''' entries after idx shift down by one.
    ''' </summary>
    Private Sub SplitFreeRect(ByVal freeRects As List(Of System.Drawing.Rectangle), ByVal idx As Integer, ByVal used As System.Drawing.Rectangle)
        Dim freeRect As System.Drawing.Rectangle = freeRects(idx)
        freeRects.RemoveAt(idx)

        Dim rightRect As New System.Drawing.Rectangle(freeRect.X + used.Width, freeRect.Y, freeRect.Width - used.Width, used.Height)
        Dim bottomRect As New System.Drawing.Rectangle(freeRect.X, freeRect.Y + used.Height, freeRect.Width, freeRect.Height - used.Height)

        If rightRect.Width > 0 AndAlso rightRect.Height > 0 Then
            freeRects.Add(rightRect)
        End If
        If bottomRect.Width > 0 AndAlso bottomRect.Height > 0 Then
            freeRects.Add(bottomRect)
        End If
    End Sub
    ' Find the most suited free rectangle based on a given heuristic
    Private Function ScoreRect(ByVal freeRect As System.Drawing.Rectangle, ByVal w As Integer, ByVal h As Integer, ByVal MaxRectsMod As Integer) As Long
        ' The leftovers are what remains after placing w x h. Nothing here checks that the item
        ' fits, so an oversized item yields negative leftovers.
        Dim freeWidth As Integer = freeRect.Width - w
        Dim freeHeight As Integer = freeRect.Height - h

        ' Mode 1 ranks by the shorter leftover and breaks ties on the longer by weighting the
        ' shorter with 1,000,000: leftovers 10 and 40 score 10,000,040. The ranking holds only
        ' while the longer leftover stays below 1,000,000.
        Select Case MaxRectsMod
            Case 1 'BestShortSide
                Dim shortSide As Integer = Math.Min(freeWidth, freeHeight)
                Dim longSide As Integer = Math.Max(freeWidth, freeHeight)

                Return shortSide * CLng(1000000) + longSide
            Case 2 ' BestLongSide
                Dim longSide As Integer = Math.Max(freeWidth, freeHeight)

                Return longSide
            ' Mode 3 multiplies the leftovers in Long arithmetic.
            Case 3 'BestAreaFit
                Dim areaFit As Long = CLng(freeWidth) * CLng(freeHeight)

                Return areaFit
            ' Mode 4 starts from the free area and subtracts h when the widths match and w when
            ' the heights match: free 100x50 with item 100x20 scores 5000-20=4980.
            Case 4 'BottomLeft
                Dim topSideY As Integer = 0
                If w = freeRect.Width Then
                    topSideY = topSideY + h
                End If
                If h = freeRect.Height Then
                    topSideY = topSideY + w
                End If

                Return freeRect.Width * freeRect.Height - topSideY
            ' Any other mode value also multiplies the leftovers, but in Integer arithmetic.
            Case Else
                Return (freeRect.Width - w) * (freeRect.Height - h)
        End Select
    End Function

End Class
