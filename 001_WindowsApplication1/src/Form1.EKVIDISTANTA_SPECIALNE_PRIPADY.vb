' Builds offset (equidistant) contours for closed profiles made of one straight line and one arc,
' on the left or right side, and provides helpers for the joints between offset elements. Each
' special-case function starts from an emptied profile. It calls two line/arc offset helpers that
' share the same two source elements, copies one helper's result into the profile, and then
' rewrites its first and last elements so the closing joint meets the other helper's points. The
' LK variants read the line at index 0 and the arc at index 1, and the KL variants read them the
' other way round. Two form-level flags decide whether a click on the new-view panel only cancels
' pending instructions or also starts a new view.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '############################################## '
    'ONLINE---------
    Public FORMULAR_POHLAD As Boolean
    ''' <summary>
    ''' When either flag is True, a click on the new-view panel only cancels instructions and does
    ''' not register a new view.
    ''' </summary>
    Public FORMULAR_POHLAD_FORMULAR_ZOBRAZENY As Boolean
    '############################################## '

    ''pridane 215-08_27, nove poholady


    '==================================================================================
    Function EKVIDISTANTA_SPECIALNY_PRIPAD_LK_UZATVORENA_LEFT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MIN_R As Double, ByVal MENO As String) As UNIVERZALNY_PROFIL_STR
        ' Expects X.POLE_OBJEKTOV to hold the line at index 0 and the arc at index 1; with fewer
        ' than two elements the indexing below throws.
        Dim T As New UNIVERZALNY_PROFIL_STR
        T.NAZOV = MENO
        T.INF = ""
        T.SITUACIA = ""
        ' ReDim to -1 gives empty arrays, so the append pattern Length - 1 + 1 used below writes
        ' its first item at index 0.
        ReDim Preserve T.POLE_OBJEKTOV(-1)
        ReDim Preserve T.UZLY(-1)
        ReDim Preserve T.VYSKY_Z(-1)


        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        T.NABEH = New NABEH_VYBEH_STR
        T.VYBEH = New NABEH_VYBEH_STR
        T.DLZKA_PROFILU = 0
        T.NABEHOVY_NORMALOVY_VEKTOR = New USECKA
        T.NABEHOVY_VEKTOR = New USECKA
        T.POMOCNY_OPERATOR = False
        T.STARTOVACI_BOD = New B
        T.TYP_NABEHU = New NABEH_VYBEH_TYP
        T.UKONCENY = False
        T.UZATVORENY = False
        T.VYBEHOVY_NORMALOVY_VEKTOR = New USECKA
        T.VYBEHOVY_VEKTOR = New USECKA

        Dim P1() As OBJEKTY_PROFILU

        Dim P2() As OBJEKTY_PROFILU


        ' Both helpers receive the same original line and arc. P1 is anchored at the line's start
        ' point and P2 at the arc's start point, so together they describe both joints of the
        ' closed loop.
        P1 = EKVIDISTANTA_PRIAMKA_KRUH_LEFT(X.POLE_OBJEKTOV(0).L, X.POLE_OBJEKTOV(1).K, X.POLE_OBJEKTOV(0).START_P, ODSADENIE, MIN_R)
        P2 = EKVIDISTANTA_KRUH_PRIAMKA_LEFT(X.POLE_OBJEKTOV(0).L, X.POLE_OBJEKTOV(1).K, X.POLE_OBJEKTOV(1).START_P, ODSADENIE, MIN_R)

        ' P1 is copied whole and becomes the body of the result; only its first and last elements
        ' are adjusted afterwards.
        For A As Integer = 0 To P1.Length - 1
            ReDim Preserve T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1 + 1)
            T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1) = P1(A)
        Next
        ' The first offset line is rebuilt to run between P1(0)'s end and the start of P2's last
        ' element, so the loop closes at the joint P2 computed rather than at P1's own start. If
        ' P1 has only one element, the first and last are the same item, and the arc rewrite below
        ' overwrites it.
        T.POLE_OBJEKTOV(0).START_P = P2(P2.Length - 1).START_P
        ''ZMENENE KOLO ZMENENE AJ NASLEDUJUCE PODMIENKY
        T.POLE_OBJEKTOV(0).L = PRIAMKA_Z_DVOCH_BODOV(P1(0).END_P, P2(P2.Length - 1).START_P)
        ' The last element's arc keeps P2(0)'s circle but is re-cut from P2(0)'s end point to its
        ' current start point, and its end is then pinned to P2(0).END_P.
        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(P2(0).K, P2(0).END_P, T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).START_P)

        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).END_P = P2(0).END_P
        ' Only when P2 has exactly three elements is its middle one appended after the rebuilt
        ' arc; with two, or with four or more, nothing is added.
        If P2.Length - 1 = 2 Then
            ReDim Preserve T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1 + 1)
            T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1) = P2(1)
        End If


        ' Every endpoint is flagged as used so later joint searches treat the closed loop as fully
        ' connected.
        For A As Integer = 0 To T.POLE_OBJEKTOV.Length - 1
            T.POLE_OBJEKTOV(A).START_P_USED = True
            T.POLE_OBJEKTOV(A).END_P_USED = True
        Next

        Return T
    End Function

    '##############################################################################################################################################################
    Function EKVIDISTANTA_SPECIALNY_PRIPAD_LK_UZATVORENA_RIGHT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MIN_R As Double, ByVal MENO As String) As UNIVERZALNY_PROFIL_STR
        Dim T As New UNIVERZALNY_PROFIL_STR
        T.NAZOV = MENO
        T.INF = ""
        T.SITUACIA = ""
        ReDim Preserve T.POLE_OBJEKTOV(-1)
        ReDim Preserve T.UZLY(-1)
        ReDim Preserve T.VYSKY_Z(-1)


        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        T.NABEH = New NABEH_VYBEH_STR
        T.VYBEH = New NABEH_VYBEH_STR
        T.DLZKA_PROFILU = 0
        T.NABEHOVY_NORMALOVY_VEKTOR = New USECKA
        T.NABEHOVY_VEKTOR = New USECKA
        T.POMOCNY_OPERATOR = False
        T.STARTOVACI_BOD = New B
        T.TYP_NABEHU = New NABEH_VYBEH_TYP
        T.UKONCENY = False
        T.UZATVORENY = False
        T.VYBEHOVY_NORMALOVY_VEKTOR = New USECKA
        T.VYBEHOVY_VEKTOR = New USECKA


        Dim P1() As OBJEKTY_PROFILU

        Dim P2() As OBJEKTY_PROFILU


        ' Mirror of the left LK case: identical steps, but the offsets come from the RIGHT
        ' helpers, so the joint order and the optional middle element from P2 are handled the same
        ' way.
        P1 = EKVIDISTANTA_PRIAMKA_KRUH_RIGHT(X.POLE_OBJEKTOV(0).L, X.POLE_OBJEKTOV(1).K, X.POLE_OBJEKTOV(0).START_P, ODSADENIE, MIN_R)
        P2 = EKVIDISTANTA_KRUH_PRIAMKA_RIGHT(X.POLE_OBJEKTOV(0).L, X.POLE_OBJEKTOV(1).K, X.POLE_OBJEKTOV(1).START_P, ODSADENIE, MIN_R)

        For A As Integer = 0 To P1.Length - 1
            ReDim Preserve T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1 + 1)
            T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1) = P1(A)
        Next
        T.POLE_OBJEKTOV(0).START_P = P2(P2.Length - 1).START_P
        ''ZMENENE KOLO ZMENENE AJ NASLEDUJUCE PODMIENKY
        T.POLE_OBJEKTOV(0).L = PRIAMKA_Z_DVOCH_BODOV(P1(0).END_P, P2(P2.Length - 1).START_P)
        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(P2(0).K, P2(0).END_P, T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).START_P)

        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).END_P = P2(0).END_P

        If P2.Length - 1 = 2 Then
            ReDim Preserve T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1 + 1)
            T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1) = P2(1)
        End If

        For A As Integer = 0 To T.POLE_OBJEKTOV.Length - 1
            T.POLE_OBJEKTOV(A).START_P_USED = True
            T.POLE_OBJEKTOV(A).END_P_USED = True
        Next

        Return T
    End Function

    '############################################################################################################################################################################## '

    ''========================================SPOLOCNY_VRCHOL_EKV_PRVKOV==================================================''
    Function SPOLOCNY_VRCHOL_EKV_PRVKOV(ByVal A1 As B, ByVal A2 As B, ByVal B1 As B, ByVal B2 As B, ByVal START_P As B) As SPOLOCNY_VRCHOL_EKV_PRVKOV_STR
        ' Tests each end of element A against each end of element B within 0.001, in the order
        ' A1-B1, A1-B2, A2-B1, A2-B2, and collects the matching A point. The first collected point
        ' that is not within 0.001 of START_P is returned with LEGITIMITA True. For example, if A1
        ' matches B2 and A2 matches B1 while A1 equals START_P, A2 is returned. With no match the
        ' result is a new B with LEGITIMITA False.
        Dim T As New SPOLOCNY_VRCHOL_EKV_PRVKOV_STR
        T.SPOLOCNY_BOD = New B
        T.LEGITIMITA = False

        Dim ZBIERAC_EKV_B() As B
        ReDim ZBIERAC_EKV_B(-1)
        ' A1 can be collected twice when it matches both B1 and B2. That does no harm, because
        ' only the first acceptable entry is used.
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(A1, B1, 0.001) = True Then
            ReDim Preserve ZBIERAC_EKV_B(ZBIERAC_EKV_B.Length - 1 + 1)
            ZBIERAC_EKV_B(ZBIERAC_EKV_B.Length - 1) = A1
        End If

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(A1, B2, 0.001) = True Then
            ReDim Preserve ZBIERAC_EKV_B(ZBIERAC_EKV_B.Length - 1 + 1)
            ZBIERAC_EKV_B(ZBIERAC_EKV_B.Length - 1) = A1
        End If


        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(A2, B1, 0.001) = True Then
            ReDim Preserve ZBIERAC_EKV_B(ZBIERAC_EKV_B.Length - 1 + 1)
            ZBIERAC_EKV_B(ZBIERAC_EKV_B.Length - 1) = A2
        End If


        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(A2, B2, 0.001) = True Then
            ReDim Preserve ZBIERAC_EKV_B(ZBIERAC_EKV_B.Length - 1 + 1)
            ZBIERAC_EKV_B(ZBIERAC_EKV_B.Length - 1) = A2
        End If


        For A As Integer = 0 To ZBIERAC_EKV_B.Length - 1
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(ZBIERAC_EKV_B(A), START_P, 0.001) = True Then Continue For
            T.SPOLOCNY_BOD = ZBIERAC_EKV_B(A)
            T.LEGITIMITA = True
            Return T
        Next
        Return T
    End Function

    '====================================================================================================================================
    Function BODY_TRIEDENIE_PODLA_VZDIALENOSTI_OD_BODU(ByVal BODY() As B, ByVal MERECI_BOD As B, ByVal TRIEDIT_OPACNE As Boolean) As B()

        ' Pairs each point's distance to MERECI_BOD with its index in BODY, orders the pairs with
        ' TRIEDIT_PODLA_VELKOSTI_DLZOK, and then rebuilds the point list through the stored
        ' indexes. The result therefore holds the original B values, reordered. An empty BODY
        ' returns an empty array.
        Dim TRIEDENE_BODY() As B
        ReDim TRIEDENE_BODY(-1)

        Dim VZDIALENOSTI() As PREMENNA_A_INDEX
        ReDim VZDIALENOSTI(-1)


        For A As Integer = 0 To BODY.Length - 1


            ReDim Preserve VZDIALENOSTI(VZDIALENOSTI.Length - 1 + 1)
            VZDIALENOSTI(VZDIALENOSTI.Length - 1).PREMENNA = DLZKA_USECKY(MERECI_BOD, BODY(A))
            VZDIALENOSTI(VZDIALENOSTI.Length - 1).INDEX = A

        Next
        VZDIALENOSTI = TRIEDIT_PODLA_VELKOSTI_DLZOK(VZDIALENOSTI)
        For A As Integer = 0 To VZDIALENOSTI.Length - 1
            ReDim Preserve TRIEDENE_BODY(TRIEDENE_BODY.Length - 1 + 1)
            TRIEDENE_BODY(TRIEDENE_BODY.Length - 1) = BODY(VZDIALENOSTI(A).INDEX)
        Next
        ' Array.Reverse flips the order in place, giving the opposite ordering from the one the
        ' sort produced.
        If TRIEDIT_OPACNE = True Then Array.Reverse(TRIEDENE_BODY)

        Return TRIEDENE_BODY
    End Function

    '==================================================================================================
    Function EKVIDISTANTA_SPECIALNY_PRIPAD_KL_UZATVORENA_LEFT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MIN_R As Double, ByVal MENO As String) As UNIVERZALNY_PROFIL_STR
        ' Expects the arc at index 0 and the line at index 1. Here P2 (arc to line) is anchored at
        ' the arc's start, and P1 (line to arc) at the line's start.
        Dim T As New UNIVERZALNY_PROFIL_STR
        T.NAZOV = MENO
        T.INF = ""
        T.SITUACIA = ""
        ReDim Preserve T.POLE_OBJEKTOV(-1)
        ReDim Preserve T.UZLY(-1)
        ReDim Preserve T.VYSKY_Z(-1)


        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        T.NABEH = New NABEH_VYBEH_STR
        T.VYBEH = New NABEH_VYBEH_STR
        T.DLZKA_PROFILU = 0
        T.NABEHOVY_NORMALOVY_VEKTOR = New USECKA
        T.NABEHOVY_VEKTOR = New USECKA
        T.POMOCNY_OPERATOR = False
        T.STARTOVACI_BOD = New B
        T.TYP_NABEHU = New NABEH_VYBEH_TYP
        T.UKONCENY = False
        T.UZATVORENY = False
        T.VYBEHOVY_NORMALOVY_VEKTOR = New USECKA
        T.VYBEHOVY_VEKTOR = New USECKA

        Dim P2() As OBJEKTY_PROFILU

        Dim P1() As OBJEKTY_PROFILU


        P2 = EKVIDISTANTA_KRUH_PRIAMKA_LEFT(X.POLE_OBJEKTOV(1).L, X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(0).START_P, ODSADENIE, MIN_R)
        P1 = EKVIDISTANTA_PRIAMKA_KRUH_LEFT(X.POLE_OBJEKTOV(1).L, X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(1).START_P, ODSADENIE, MIN_R)

        ' P2 forms the body of this result, the reverse of the LK case where P1 does.
        For A As Integer = 0 To P2.Length - 1
            ReDim Preserve T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1 + 1)
            T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1) = P2(A)
        Next
        ' The first arc keeps P2(0)'s circle but is re-cut to start where P1's last element
        ' starts, so the loop closes at P1's joint. Its start and end are stored explicitly to
        ' match.
        T.POLE_OBJEKTOV(0).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(P2(0).K, P2(0).END_P, P1(P1.Length - 1).START_P)
        T.POLE_OBJEKTOV(0).START_P = P1(P1.Length - 1).START_P
        T.POLE_OBJEKTOV(0).END_P = P2(0).END_P

        ' The last element becomes a line from the start of P2's last element to P1(0)'s end,
        ' closing the line side of the joint.
        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(P2(P2.Length - 1).START_P, P1(0).END_P)
        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).START_P = P2(P2.Length - 1).START_P
        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).END_P = P1(0).END_P

        ' A middle element is appended only when P1 has exactly three elements.
        If P1.Length - 1 = 2 Then
            ReDim Preserve T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1 + 1)
            T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1) = P1(1)
        End If


        For A As Integer = 0 To T.POLE_OBJEKTOV.Length - 1
            T.POLE_OBJEKTOV(A).START_P_USED = True
            T.POLE_OBJEKTOV(A).END_P_USED = True
        Next

        Return T
    End Function

    '=======================================================================================================================
    Function EKVIDISTANTA_SPECIALNY_PRIPAD_KL_UZATVORENA_RIGHT(ByVal X As UNIVERZALNY_PROFIL_STR, ByVal ODSADENIE As Double, ByVal MIN_R As Double, ByVal MENO As String) As UNIVERZALNY_PROFIL_STR
        Dim T As New UNIVERZALNY_PROFIL_STR
        T.NAZOV = MENO
        T.INF = ""
        T.SITUACIA = ""
        ReDim Preserve T.POLE_OBJEKTOV(-1)
        ReDim Preserve T.UZLY(-1)
        ReDim Preserve T.VYSKY_Z(-1)


        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH1(-1)
        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH2(-1)
        ReDim Preserve T.POLE_OBJEKTOV_OSTAVAJUCICH3(-1)
        T.NABEH = New NABEH_VYBEH_STR
        T.VYBEH = New NABEH_VYBEH_STR
        T.DLZKA_PROFILU = 0
        T.NABEHOVY_NORMALOVY_VEKTOR = New USECKA
        T.NABEHOVY_VEKTOR = New USECKA
        T.POMOCNY_OPERATOR = False
        T.STARTOVACI_BOD = New B
        T.TYP_NABEHU = New NABEH_VYBEH_TYP
        T.UKONCENY = False
        T.UZATVORENY = False
        T.VYBEHOVY_NORMALOVY_VEKTOR = New USECKA
        T.VYBEHOVY_VEKTOR = New USECKA

        Dim P2() As OBJEKTY_PROFILU

        Dim P1() As OBJEKTY_PROFILU


        ' Mirror of the left KL case using the RIGHT helpers; P2 again supplies the body and P1
        ' supplies the closing points and the optional middle element.
        P2 = EKVIDISTANTA_KRUH_PRIAMKA_RIGHT(X.POLE_OBJEKTOV(1).L, X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(0).START_P, ODSADENIE, MIN_R)
        P1 = EKVIDISTANTA_PRIAMKA_KRUH_RIGHT(X.POLE_OBJEKTOV(1).L, X.POLE_OBJEKTOV(0).K, X.POLE_OBJEKTOV(1).START_P, ODSADENIE, MIN_R)

        For A As Integer = 0 To P2.Length - 1
            ReDim Preserve T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1 + 1)
            T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1) = P2(A)
        Next
        T.POLE_OBJEKTOV(0).K = OBLUK_START_BODOM_A_CIELOVYM_BODOM(P2(0).K, P2(0).END_P, P1(P1.Length - 1).START_P)
        T.POLE_OBJEKTOV(0).START_P = P1(P1.Length - 1).START_P
        T.POLE_OBJEKTOV(0).END_P = P2(0).END_P

        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).L = PRIAMKA_Z_DVOCH_BODOV(P2(P2.Length - 1).START_P, P1(0).END_P)
        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).START_P = P2(P2.Length - 1).START_P
        T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1).END_P = P1(0).END_P

        If P1.Length - 1 = 2 Then
            ReDim Preserve T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1 + 1)
            T.POLE_OBJEKTOV(T.POLE_OBJEKTOV.Length - 1) = P1(1)
        End If


        For A As Integer = 0 To T.POLE_OBJEKTOV.Length - 1
            T.POLE_OBJEKTOV(A).START_P_USED = True
            T.POLE_OBJEKTOV(A).END_P_USED = True
        Next

        Return T
    End Function

    ''' <summary>
    ''' Returns a short segment named "N" that starts at L's first point. Its second point is placed
    ''' at the angle U from uhol_vektora_v_rovine360, at a distance of 5 divided by the current
    ''' view's Mierka; for example, a Mierka of 2 gives a length of 2.5.
    ''' </summary>
    Function PREPOCITANA_NORMALA(ByVal L As USECKA) As USECKA
        PREPOCITANA_NORMALA = New USECKA
        Dim U As Double = uhol_vektora_v_rovine360(L)
        PREPOCITANA_NORMALA.Nazov = "N"

        PREPOCITANA_NORMALA.X1 = L.X1
        PREPOCITANA_NORMALA.Y1 = L.Y1
        Dim N2 As B = BOD_V_ROVINE(PARAMETER_L_X1Y1(L), 5 / POHLAD(INDEX_POHLADU).Mierka, U)
        PREPOCITANA_NORMALA.X2 = N2.X
        PREPOCITANA_NORMALA.Y2 = N2.Y

    End Function

    ''' <summary>
    ''' Both branches cancel all pending instructions first. Only when neither form flag is set is
    ''' the new-view instruction registered afterwards. Or is not short-circuiting, so both flags
    ''' are always read.
    ''' </summary>
    Private Sub Panel_novy_pohlad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PANEL_VIEW_PORT_NEW.Click
        If FORMULAR_POHLAD = True Or FORMULAR_POHLAD_FORMULAR_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
        Else
            ZRUS_VSETKY_INSTRUKCIE()
            ZAVED_INSTRUKCIU_NOVY_POHLAD()
        End If
    End Sub

End Class
