Partial Public Class Form1

    ''' <summary>
    ''' Kvadratura obdlznikov: kazdy kus dielu (diel(i).Mnozstvo kusov) sa uklada na polotovary v ich
    ''' poradi, na prvy polotovar, kde sa zmesti. Poradie kusov dava op (ApplyOperatorList), volny
    ''' obdlznik vyberie strategia (ScoreRect s modom strategia + 1, najnizsie skore vyhrava) a po
    ''' ulozeni ho rozdeli SplitFreeRect. Kus sa skusa aj otoceny o 90 stupnov (Rotovany). Rezy sa
    ''' robia len po maxX a maxY od rohu polotovaru (0 = bez obmedzenia). Vysledok ma jeden Utvar na
    ''' kus: U je jeho poloha na polotovare PolotovarID (roh 0,0, Y rastie nadol ako v UtvarNaPolygon).
    ''' </summary>
    Public Function GenerateRozlozenie(ByVal polotovar() As Utvar, ByVal diel() As Utvar, ByVal op As Integer, ByVal strategia As Integer, ByVal maxX As Decimal, ByVal maxY As Decimal) As Utvar()
        Dim VYSLEDOK As New List(Of Utvar)
        If rnd_kvadratura Is Nothing Then rnd_kvadratura = New Random()

        Dim KUSY As New List(Of Utvar)
        For i = 0 To diel.Length - 1
            For k = 1 To diel(i).Mnozstvo
                Dim KUS As Utvar = diel(i)
                KUS.Mnozstvo = 1
                KUSY.Add(KUS)
            Next
        Next
        ApplyOperatorList(KUSY, op)

        'volne obdlzniky kazdeho polotovaru, orezane na maximalne dlzky rezov
        Dim VOLNE(polotovar.Length - 1) As List(Of Rectangle)
        For p = 0 To polotovar.Length - 1
            Dim SIRKA As Integer = polotovar(p).U.Width
            Dim VYSKA As Integer = polotovar(p).U.Height
            If maxX > 0 Then SIRKA = Math.Min(SIRKA, CInt(Math.Floor(maxX)))
            If maxY > 0 Then VYSKA = Math.Min(VYSKA, CInt(Math.Floor(maxY)))
            VOLNE(p) = New List(Of Rectangle)
            VOLNE(p).Add(New Rectangle(0, 0, SIRKA, VYSKA))
        Next

        For Each KUS In KUSY
            For p = 0 To polotovar.Length - 1
                Dim NAJ_INDEX As Integer = -1
                Dim NAJ_SKORE As Long = Long.MaxValue
                Dim NAJ_W, NAJ_H As Integer
                For r = 0 To VOLNE(p).Count - 1
                    For Each OTOCENY In {False, True}
                        Dim W As Integer = If(OTOCENY, KUS.U.Height, KUS.U.Width)
                        Dim H As Integer = If(OTOCENY, KUS.U.Width, KUS.U.Height)
                        If W <= VOLNE(p)(r).Width And H <= VOLNE(p)(r).Height Then
                            Dim SKORE As Long = ScoreRect(VOLNE(p)(r), W, H, strategia + 1)
                            If SKORE < NAJ_SKORE Then
                                NAJ_SKORE = SKORE
                                NAJ_INDEX = r
                                NAJ_W = W
                                NAJ_H = H
                            End If
                        End If
                    Next
                Next
                If NAJ_INDEX <> -1 Then
                    Dim UMIESTNENY As Utvar = KUS
                    UMIESTNENY.U = New Rectangle(VOLNE(p)(NAJ_INDEX).X, VOLNE(p)(NAJ_INDEX).Y, NAJ_W, NAJ_H)
                    UMIESTNENY.Rotovany = (NAJ_W <> KUS.U.Width)
                    UMIESTNENY.PolotovarID = p
                    SplitFreeRect(VOLNE(p), NAJ_INDEX, UMIESTNENY.U)
                    CleanupFreeRects(VOLNE(p))
                    VYSLEDOK.Add(UMIESTNENY)
                    Exit For
                End If
            Next
        Next

        Return VYSLEDOK.ToArray
    End Function

    ''' <summary>
    ''' Obrys textu v pisme F (obrysy znakov z GraphicsPath.AddString, em = F.Size jednotiek vykresu)
    ''' ako usecky a obluky: jeden VYSTUP_PISMO na obrys. Zakladna ciara zacina v BODE, Y rastie nahor.
    ''' Pri zaskrtnutom "aplikovat na profil" sa X bodu meria po VKLADANIE_TEXTU_PROFIL a vyska nad
    ''' zakladnou ciarou po jeho normale (strana A lava, B prava). Bezierove useky prevedie SPLINE
    ''' s typom spline z formulara a MIN_DLZKA ako toleranciou tvoriacich bodov obluku.
    ''' </summary>
    Public Function PROCEDURA_PISMO(ByVal F As Font, ByVal TEXT As String, ByVal BOD As PointF, ByVal MIN_DLZKA As Double) As VYSTUP_PISMO()
        Dim VYSLEDOK As New List(Of VYSTUP_PISMO)
        Dim TYP_SPLINE As Integer = Form_geometria_z_textu.ComboBox_spline_typ.SelectedIndex
        Dim NA_PROFIL As Boolean = Form_geometria_z_textu.CheckBox_na_profil.Checked And VKLADANIE_TEXTU_PROFIL_DEFINOVANY
        Dim STRANA_B As Boolean = (Form_geometria_z_textu.ComboBox_strana.SelectedIndex = 1)

        Using TP As New Drawing2D.GraphicsPath, FF As New FontFamily(F.FontFamily.Name)
            ' Rovnako ako kontrola dlzky v AKTUALIZUJ_NAHLAD: text od bodu 0,0, Y nadol od vrchu riadku.
            TP.AddString(TEXT, FF, F.Style, F.Size, New PointF(0, 0), StringFormat.GenericDefault)
            If TP.PointCount = 0 Then Return VYSLEDOK.ToArray

            Dim ZAKLADNA As Double = F.Size * FF.GetCellAscent(F.Style) / FF.GetEmHeight(F.Style)
            Dim BODY() As PointF = TP.PathPoints
            Dim TYPY() As Byte = TP.PathTypes

            Dim NA_VYKRES = Function(P As PointF) As B
                                Dim H As Double = ZAKLADNA - P.Y
                                If NA_PROFIL = False Then
                                    Dim V As New B
                                    V.X = BOD.X + P.X
                                    V.Y = BOD.Y + H
                                    Return V
                                End If
                                Dim R As BOD_NA_PROFILE_VYSLEDOK = BOD_NA_PROFILE(VKLADANIE_TEXTU_PROFIL, P.X)
                                Dim UHOL As Double = uhol_vektora_v_rovine360(If(STRANA_B, R.NORMALOVY_VEKTOR_RIGHT, R.NORMALOVY_VEKTOR_LEFT))
                                If H < 0 Then UHOL = UHOL + 180 : H = -H
                                Return BOD_V_ROVINE(R.P, H, UHOL)
                            End Function
            Dim USEK = Function(A As B, C As B) As OBJEKTY_PROFILU
                           Dim O As New OBJEKTY_PROFILU
                           O.JE_L = True
                           O.L = PRIAMKA_Z_DVOCH_BODOV(A, C)
                           O.START_P = A
                           O.END_P = C
                           Return O
                       End Function

            Dim I As Integer = 0
            While I < BODY.Length
                'I je na zaciatku obrysu
                Dim PRVY As B = NA_VYKRES(BODY(I))
                Dim POSLEDNY As B = PRVY
                Dim UZAVRETY As Boolean = False
                Dim OBJEKTY As New List(Of OBJEKTY_PROFILU)
                I = I + 1
                While I < BODY.Length AndAlso (TYPY(I) And Drawing2D.PathPointType.PathTypeMask) <> Drawing2D.PathPointType.Start
                    Dim KONIEC_USEKU As Integer = I
                    If (TYPY(I) And Drawing2D.PathPointType.PathTypeMask) = Drawing2D.PathPointType.Bezier3 Then
                        KONIEC_USEKU = I + 2
                        Dim P4 As B = NA_VYKRES(BODY(KONIEC_USEKU))
                        OBJEKTY.AddRange(SPLINE(POSLEDNY, NA_VYKRES(BODY(I)), NA_VYKRES(BODY(I + 1)), P4, MIN_DLZKA, TYP_SPLINE))
                        POSLEDNY = P4
                    Else
                        Dim P As B = NA_VYKRES(BODY(I))
                        OBJEKTY.Add(USEK(POSLEDNY, P))
                        POSLEDNY = P
                    End If
                    If (TYPY(KONIEC_USEKU) And Drawing2D.PathPointType.CloseSubpath) <> 0 Then UZAVRETY = True
                    I = KONIEC_USEKU + 1
                End While
                If UZAVRETY Then OBJEKTY.Add(USEK(POSLEDNY, PRVY))

                ' Useky kratsie ako tolerancia spajania profilov (0.001) sa vynechaju.
                Dim OBRYS As VYSTUP_PISMO
                OBRYS.O_P = OBJEKTY.Where(Function(O) BODY_POROVNAJ_CI_SU_V_TOLERNACII(O.START_P, O.END_P, 0.001) = False).ToArray
                If OBRYS.O_P.Length > 0 Then VYSLEDOK.Add(OBRYS)
            End While
        End Using

        Return VYSLEDOK.ToArray
    End Function

    ''' <summary>
    ''' Profily od startovacieho prvku S (index do L alebo K) z konca BOD_BLIZSIE_KU_MYSI dalej cez
    ''' prvky, ktore na seba nadvazuju v tolerancii 0.001. V uzle (viac nepouzitych prvkov v jednom
    ''' bode) sa cesta rozvetvi a kazda vetva da vlastny profil; uzly su v UZLY profilu aj v
    ''' UZLY_PROFILU. Profil konci na volnom konci alebo navratom do startu (UZATVORENY, vsetky konce
    ''' START_P_USED a END_P_USED). L a K ostavaju ako su, smer nesu START_P a END_P.
    ''' </summary>
    Public Function DETEKCIA_UZLOV(ByVal S As PROFIL_START, ByVal L() As USECKA, ByVal K() As KRUH) As UNIVERZALNY_PROFIL_STR()
        Dim OBJEKTY As New List(Of OBJEKTY_PROFILU)
        For I = 0 To L.Length - 1
            Dim O As New OBJEKTY_PROFILU
            O.JE_L = True
            O.L = L(I)
            O.START_P = PARAMETER_L_X1Y1(L(I))
            O.END_P = PARAMETER_L_X2Y2(L(I))
            OBJEKTY.Add(O)
        Next
        For I = 0 To K.Length - 1
            Dim O As New OBJEKTY_PROFILU
            O.JE_K = True
            O.K = K(I)
            O.START_P = PARAMETER_C_START_P(K(I))
            O.END_P = PARAMETER_C_END_P(K(I))
            OBJEKTY.Add(O)
        Next

        Dim PRVY_INDEX As Integer = If(S.JE_L, S.L_INDEX, L.Length + S.K_INDEX)
        Dim PRVY As OBJEKTY_PROFILU = OBJEKTY(PRVY_INDEX)
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(S.BOD_BLIZSIE_KU_MYSI, PRVY.START_P, 0.001) = False Then
            PRVY.START_P = OBJEKTY(PRVY_INDEX).END_P
            PRVY.END_P = OBJEKTY(PRVY_INDEX).START_P
        End If

        Dim POUZITE(OBJEKTY.Count - 1) As Boolean
        POUZITE(PRVY_INDEX) = True
        Dim CESTA As New List(Of OBJEKTY_PROFILU)
        CESTA.Add(PRVY)
        Dim VYSLEDOK As New List(Of UNIVERZALNY_PROFIL_STR)
        UZLY_PROFILU = New B() {}
        DETEKCIA_UZLOV_VETVA(OBJEKTY, POUZITE, CESTA, New List(Of B), VYSLEDOK)
        Return VYSLEDOK.ToArray
    End Function

    Private Sub DETEKCIA_UZLOV_VETVA(ByVal OBJEKTY As List(Of OBJEKTY_PROFILU), ByVal POUZITE() As Boolean, ByVal CESTA As List(Of OBJEKTY_PROFILU), ByVal UZLY As List(Of B), ByVal VYSLEDOK As List(Of UNIVERZALNY_PROFIL_STR))
        Dim KONIEC As B = CESTA(CESTA.Count - 1).END_P
        Dim UZATVORENY As Boolean = BODY_POROVNAJ_CI_SU_V_TOLERNACII(CESTA(0).START_P, KONIEC, 0.001)

        Dim POKRACOVANIA As New List(Of Integer)
        If UZATVORENY = False Then
            For I = 0 To OBJEKTY.Count - 1
                If POUZITE(I) = False AndAlso (BODY_POROVNAJ_CI_SU_V_TOLERNACII(KONIEC, OBJEKTY(I).START_P, 0.001) Or BODY_POROVNAJ_CI_SU_V_TOLERNACII(KONIEC, OBJEKTY(I).END_P, 0.001)) Then
                    POKRACOVANIA.Add(I)
                End If
            Next
        End If

        'koniec vetvy: uzatvoreny alebo volny koniec
        If POKRACOVANIA.Count = 0 Then
            Dim P As New UNIVERZALNY_PROFIL_STR
            P.POLE_OBJEKTOV = CESTA.ToArray
            For I = 0 To P.POLE_OBJEKTOV.Length - 1
                P.POLE_OBJEKTOV(I).START_P_USED = (I > 0 Or UZATVORENY)
                P.POLE_OBJEKTOV(I).END_P_USED = (I < P.POLE_OBJEKTOV.Length - 1 Or UZATVORENY)
            Next
            P.POLE_OBJEKTOV_OSTAVAJUCICH1 = New OBJEKTY_PROFILU() {}
            P.POLE_OBJEKTOV_OSTAVAJUCICH2 = New OBJEKTY_PROFILU() {}
            P.POLE_OBJEKTOV_OSTAVAJUCICH3 = New OBJEKTY_PROFILU() {}
            P.VYSKY_Z = New CIELOVE_PARAMETRE_Z_STR() {}
            P.UZLY = UZLY.ToArray
            P.STARTOVACI_BOD = CESTA(0).START_P
            P.UZATVORENY = UZATVORENY
            P.UKONCENY = True
            P.NAZOV = ""
            P.INF = ""
            P.SITUACIA = ""
            P.DLZKA_PROFILU = DLZKA_PROFILU(P)
            VYSLEDOK.Add(P)
            Exit Sub
        End If

        If POKRACOVANIA.Count > 1 Then
            UZLY.Add(KONIEC)
            If UZLY_PROFILU.Any(Function(U) BODY_POROVNAJ_CI_SU_V_TOLERNACII(U, KONIEC, 0.001)) = False Then
                ReDim Preserve UZLY_PROFILU(UZLY_PROFILU.Length)
                UZLY_PROFILU(UZLY_PROFILU.Length - 1) = KONIEC
            End If
        End If
        For Each I In POKRACOVANIA
            Dim O As OBJEKTY_PROFILU = OBJEKTY(I)
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KONIEC, O.START_P, 0.001) = False Then
                O.START_P = OBJEKTY(I).END_P
                O.END_P = OBJEKTY(I).START_P
            End If
            POUZITE(I) = True
            CESTA.Add(O)
            DETEKCIA_UZLOV_VETVA(OBJEKTY, POUZITE, CESTA, UZLY, VYSLEDOK)
            CESTA.RemoveAt(CESTA.Count - 1)
            POUZITE(I) = False
        Next
        If POKRACOVANIA.Count > 1 Then UZLY.RemoveAt(UZLY.Count - 1)
    End Sub

End Class
