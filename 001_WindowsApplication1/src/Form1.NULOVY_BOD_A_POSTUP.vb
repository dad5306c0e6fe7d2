' Partial Form1 handles the machining-procedure dialogs, the profile-operation and
' origin-transformation dialogs, and the start of the NULOVY_BOD definition, plus the geometry and
' array helpers they use. Each menu or panel handler first cancels whatever drawing instruction is
' active, so only one mode runs at a time. It then sets its own public flag, fills and shows a
' companion form, and calls KRESLIC to redraw. A second click on the same item closes or cancels
' that mode. The geometry helpers build normals, rotate segments and map a point into the frame of
' a POCIATOK_FREZOVANIA. The array helpers rebuild arrays to delete entries by index, to merge
' circles without duplicates, or to delete or clone one operation of a procedure.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' POSTUP_FORMULAR_PREKLAD copies six of these strings onto Form_POSTUP, so they must be
    ''' assigned before it runs.
    ''' </summary>
    Public PREKLAD_OBRABACI_POSTUP As String
    Public PREKLAD_OBRABACI_POSTUP_NIEJE_NUL_BOD As String
    Public PREKLAD_OBRABACI_POSTUP_NIEJE_ZIADEN_POSTUP_VYTVORIT As String
    Public PREKLAD_OBRABACI_TLAC_NOVY_OBR_POSTUP As String
    Public PREKLAD_OBRABACI_LABEL_AKTUALNY_POSTUP As String
    Public PREKLAD_OBRABACI_GROUP_BOX_NASTROJ As String
    Public PREKLAD_OBRABACI_POSTUP_GROUPBOX_OPERACIE As String
    Public PREKLAD_OBRABACI_POSTUP_BUTTON_OK As String

    ''' <summary>
    ''' NOVY_POSTUP_PREKLAD copies six of these onto Form_NOVY_POSTUP, including the default name
    ''' placed in its text box.
    ''' </summary>
    Public PREKLAD_NOVY_OBRABACI_POSTUP As String
    Public PREKLAD_NOVY_OBRABACI_POSTUP_MSG_NAZOV_POSTUPU_UZ_EXISTUJE As String
    Public PREKLAD_NOVY_OBRABACI_POSTUP_MSG_NIEJE_VYBER_NUL_BOD As String
    Public PREKLAD_NOVY_OBRABACI_POSTUP_LABEL_NAZOV As String
    Public PREKLAD_NOVY_OBRABACI_POSTUP_LABEL_NULOVY_BOD As String
    Public PREKLAD_NOVY_OBRABACI_POSTUP_BUTTON_OK As String
    Public PREKLAD_NOVY_OBRABACI_POSTUP_BUTTON_ZRUSIT As String
    Public PREKLAD_NOVY_OBRABACI_POSTUP_NAZOV_NOVEHO As String

    ''' <summary>
    ''' ZRUS_INSTRUKCIU_NOVY_POSTUP clears all three together.
    ''' </summary>
    Public NOVY_POSTUP As Boolean
    Public NOVY_POSTUP_FORMULAR_ZOBRAZENY As Boolean
    Public NOVY_POSTUP_POSTUP As OBRABACI_POSTUP

    Public TRANSFORMACIA_PODLA_POCIATKU As Boolean
    Public TRANSFORMACIA_PODLA_POCIATKU_FORMULAR_ZOBRAZENY As Boolean
    Public TRANSFORMACIA_PODLA_POCIATKU_FAZA As Integer
    ''' <summary>
    ''' Holds the copy of BOD taken each time the transformation dialog opens.
    ''' </summary>
    Public TRANSFORMACIA_PODLA_POCIATKU_BOD() As B

    Public DEFINICIA_NULOVEHO_BODU_FORMULAR_ZOBRAZENY As Boolean
    Public DEFINICIA_NULOVEHO_BODU_FAZA As Integer


    Public FORMULAR_POSTUP As Boolean
    ''' <summary>
    ''' ZRUS_OPERACIE_S_PROFILOM clears both flags and sets both list selections back to -1.
    ''' </summary>
    Public OPERACIE_NA_PROFILE As Boolean
    Public OPERACIE_NA_PROFILE_FORMULAR_ZOBRAZENY As Boolean
    Public OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE1 As Integer
    Public OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE2 As Integer


    ''' <summary>
    ''' The ON icon is shown on Panel_NUL_BOD while the definition mode is active. The two OFF
    ''' images are put on Form_NULOVY_BOD's panels whenever that mode starts.
    ''' </summary>
    Public IKONA_NULOVY_BOD_ON As Bitmap
    Public IKONA_NULOVY_BOD_OFF As Bitmap

    Public DEF_NUL_POINT_POCIATOK_OFF As Bitmap
    Public DEF_NUL_POINT_POCIATOK_ON As Bitmap
    Public DEF_NUL_POINT_SMER_OFF As Bitmap
    Public DEF_NUL_POINT_SMER_ON As Bitmap


    ''' <summary>
    ''' Toggles the NULOVY_BOD definition mode after cancelling any other active instruction.
    ''' </summary>
    Private Sub NulovýBodToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NulovýBodToolStripMenuItem.Click

        If SELEKTOVANIE_PRVKOV = True Then PROCEDURA_VYNULUJ_SELEKTOCANIE_PRVKOV()
        If KRESLENIE_BODU = True Then VYNULOVANIE_PROCEDURY_KRESLI_BOD()
        If KRESLENIE_USECKY_NX = True Then ZRUS_INSTRUKCIU_KRESLI_USECKU()
        ' The statements joined by colons all belong to the single-line If, so the flag, the icon
        ' and the cancel call change only when circle drawing was active.
        If KRESLENIE_KRUZNICE = True Then KRESLENIE_KRUZNICE = False : Me.Panel_kreslenie_kruznice.BackgroundImage = IKONA_DRAW_CIRCLE : ZRUS_INSTRUKCIU_KRESLI_KRUZNICU()
        If STRIHANIE_PRVKOV = True Then STRIHANIE_PRVKOV = False : Me.Panel_CUTTING.BackgroundImage = IKONA_CUTT_DESELECT
        If ZRKADLENIE_PRVKOV = True Then PROCEDURA_VYNULUJ_ZRKADLENIE_PRVKOV()
        If KRUHOVE_POLE = True Then ZRUS_OPERACIU_KRUHOVE_POLE()
        If LINEARNE_POLE = True Then ZRUS_INSTRUKCIU_LINEARNE_POLE()
        If ZRAZENIE_HRANY = True Then ZRUS_INSTRUKCIU_ZRAZIT_HRANU()
        If ZAOBLENIE_HRANY_P_K = True Then ZRUS_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH()
        If ZAOBLENIE_HRANY_K_K = True Then ZRUS_INSTRUKCIU_ZAOBLI_KRUH_KRUH()
        If TVORBA_UNIVERZALNEHO_PROFILU = True Then ZRUS_INSTRUKCIU_DEFINICIA_NULOVEHO_BODU()

        If DEFINICIA_NULOVEHO_BODU = False Then
            DEFINICIA_NULOVEHO_BODU = True
            DEFINICIA_NULOVEHO_BODU_FAZA = 0
            ' ReDim to -1 leaves ZNACKA_BODU with zero elements, so no point markers from the
            ' previous mode stay on screen.
            ReDim Preserve ZNACKA_BODU(-1)
            Me.Panel_NUL_BOD.BackgroundImage = IKONA_NULOVY_BOD_ON
            Form_NULOVY_BOD.Panel1.BackgroundImage = DEF_NUL_POINT_POCIATOK_OFF
            Form_NULOVY_BOD.Panel2.BackgroundImage = DEF_NUL_POINT_SMER_OFF
            Form_NULOVY_BOD.Show()
            DEFINICIA_NULOVEHO_BODU_FORMULAR_ZOBRAZENY = True
            KRESLIC()
        Else
            ' A second click cancels the definition and closes its form, then redraws.
            ZRUS_INSTRUKCIU_DEFINICIA_NULOVEHO_BODU()
            Form_NULOVY_BOD.Close()
            KRESLIC()
        End If
    End Sub

    Private Sub Form1_MouseMove(sender As Object, e As MouseEventArgs)
    End Sub

    ''' <summary>
    ''' Returns a red segment of length DLZKA that starts at the midpoint of L and is turned 90
    ''' degrees from the direction of L. SMER False measures that direction from X2Y2 toward X1Y1,
    ''' which reverses it and puts the normal on the other side.
    ''' </summary>
    Public Function NORMALA_L(ByVal L As USECKA, ByVal DLZKA As Double, ByVal SMER As Boolean) As USECKA
        Dim UHOL As Double = 0
        If SMER = True Then UHOL = uhol_vektora_v_rovine360(L.X1, L.Y1, L.X2, L.Y2)
        If SMER = False Then UHOL = uhol_vektora_v_rovine360(L.X2, L.Y2, L.X1, L.Y1)
        Dim BOD As B = PARAMETER_L_STRED_PRIAMKY(L)
        Dim NORMALA As USECKA
        NORMALA.Nazov = "NORMALA"
        NORMALA.X1 = BOD.X
        NORMALA.Y1 = BOD.Y
        NORMALA.X2 = NORMALA.X1 + COS_ALFA_ZMENENY(UHOL + 90, DLZKA)
        NORMALA.Y2 = NORMALA.Y1 + SIN_ALFA_ZMENENY(UHOL + 90, DLZKA)
        NORMALA.FARBA = Color.Red

        Return NORMALA
    End Function

    ''' <summary>
    ''' Builds a red segment of length DLZKA from PARAMETER_C_CENTER_P(C) along the direction
    ''' between that point and (C.X, C.Y), with no 90-degree turn. The flag only chooses which end
    ''' the angle is measured from, so True and False point opposite ways. An angle over 360 only
    ''' raises a message box; the result is still computed.
    ''' </summary>
    Public Function NORMALA_C(ByVal C As KRUH, ByVal DLZKA As Double, ByVal STRANA_TRUE_IN_FALSE_OUT As Boolean) As USECKA
        If C.rozstupovy_uhol > 360 Then MsgBox("Chyba! neplatny rozstupovy uhol.")
        Dim UHOL As Double
        Dim NORMALA As USECKA
        NORMALA.Nazov = "NORMALA_C"
        If STRANA_TRUE_IN_FALSE_OUT = True Then UHOL = uhol_vektora_v_rovine360(PARAMETER_C_CENTER_P(C).X, PARAMETER_C_CENTER_P(C).Y, C.X, C.Y)
        If STRANA_TRUE_IN_FALSE_OUT = False Then UHOL = uhol_vektora_v_rovine360(C.X, C.Y, PARAMETER_C_CENTER_P(C).X, PARAMETER_C_CENTER_P(C).Y)


        ' The returned segment carries the name NORMALA, because this assignment replaces the
        ' earlier one.
        NORMALA.Nazov = "NORMALA"
        NORMALA.X1 = PARAMETER_C_CENTER_P(C).X
        NORMALA.Y1 = PARAMETER_C_CENTER_P(C).Y
        NORMALA.X2 = NORMALA.X1 + COS_ALFA_ZMENENY(UHOL, DLZKA)
        NORMALA.Y2 = NORMALA.Y1 + SIN_ALFA_ZMENENY(UHOL, DLZKA)
        NORMALA.FARBA = Color.Red


        Return NORMALA
    End Function

    ''' <summary>
    ''' Toggles the profile-operations dialog after cancelling any other active instruction,
    ''' following the same pattern as the NULOVY_BOD handler.
    ''' </summary>
    Private Sub OperacieSProfilomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OperacieSProfilomToolStripMenuItem.Click
        If SELEKTOVANIE_PRVKOV = True Then PROCEDURA_VYNULUJ_SELEKTOCANIE_PRVKOV()
        If KRESLENIE_BODU = True Then VYNULOVANIE_PROCEDURY_KRESLI_BOD()
        If KRESLENIE_USECKY_NX = True Then ZRUS_INSTRUKCIU_KRESLI_USECKU()
        If KRESLENIE_KRUZNICE = True Then KRESLENIE_KRUZNICE = False : Me.Panel_kreslenie_kruznice.BackgroundImage = IKONA_DRAW_CIRCLE : ZRUS_INSTRUKCIU_KRESLI_KRUZNICU()
        If STRIHANIE_PRVKOV = True Then STRIHANIE_PRVKOV = False : Me.Panel_CUTTING.BackgroundImage = IKONA_CUTT_DESELECT
        If ZRKADLENIE_PRVKOV = True Then PROCEDURA_VYNULUJ_ZRKADLENIE_PRVKOV()
        If KRUHOVE_POLE = True Then ZRUS_OPERACIU_KRUHOVE_POLE()
        If LINEARNE_POLE = True Then ZRUS_INSTRUKCIU_LINEARNE_POLE()
        If ZRAZENIE_HRANY = True Then ZRUS_INSTRUKCIU_ZRAZIT_HRANU()
        If ZAOBLENIE_HRANY_P_K = True Then ZRUS_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH()
        If ZAOBLENIE_HRANY_K_K = True Then ZRUS_INSTRUKCIU_ZAOBLI_KRUH_KRUH()
        If TVORBA_UNIVERZALNEHO_PROFILU = True Then ZRUS_INSTRUKCIU_DEFINICIA_NULOVEHO_BODU()

        If OPERACIE_NA_PROFILE = False Then
            OPERACIE_NA_PROFILE = True
            ReDim Preserve ZNACKA_BODU(-1)
            Form_operacie_s_profilom.ListBox1.Items.Clear()
            ' The names are added in array order, so a ListBox1 index equals the index into
            ' UNIVERZALNY_PROFIL.
            For I = 0 To UNIVERZALNY_PROFIL.Length - 1
                Form_operacie_s_profilom.ListBox1.Items.Add(UNIVERZALNY_PROFIL(I).NAZOV)
            Next
            Form_operacie_s_profilom.Show()
            OPERACIE_NA_PROFILE_FORMULAR_ZOBRAZENY = True

            KRESLIC()
        Else
            ' Druhy klik na polozku menu zavrie dialog; jeho FormClosing zrusi operacie s profilom.
            Form_operacie_s_profilom.Close()

            KRESLIC()
        End If

    End Sub

    ''' <summary>
    ''' Leaves the profile-operation mode with no profile selected in either list and redraws.
    ''' </summary>
    Public Sub ZRUS_OPERACIE_S_PROFILOM()
        OPERACIE_NA_PROFILE = False
        OPERACIE_NA_PROFILE_FORMULAR_ZOBRAZENY = False
        OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE1 = -1
        OPERACIE_NA_PROFILE_PROFIL_SELEKTOVANY_V_LISTBOXE2 = -1

        KRESLIC()
    End Sub

    ''' <summary>
    ''' Keeps one end of L fixed and swings the other end by UHOL around it while preserving the
    ''' length. The fixed end (TOCENY_BOD) always becomes X1Y1 of the result, so with False the
    ''' endpoints come back in swapped order. Example: with True and L from A to B, the result runs
    ''' from A to a point |AB| away at angle(A to B) + UHOL.
    ''' </summary>
    Public Function ROTUJ_PRIAMKU(ByVal L As USECKA, ByVal UHOL As Double, ByVal X1Y1_OR_X2Y2 As Boolean) As USECKA
        Dim L_NOVY As USECKA
        L_NOVY.Nazov = L.Nazov
        L_NOVY.Typ_Ciary = L.Typ_Ciary
        L_NOVY.FARBA = L.FARBA
        L_NOVY.Hrubka_Ciary = L.Hrubka_Ciary
        Dim TOCENY_BOD As B
        Dim OTACACI_BOD As B
        If X1Y1_OR_X2Y2 = True Then TOCENY_BOD = PARAMETER_L_X1Y1(L) : OTACACI_BOD = PARAMETER_L_X2Y2(L)
        If X1Y1_OR_X2Y2 = False Then TOCENY_BOD = PARAMETER_L_X2Y2(L) : OTACACI_BOD = PARAMETER_L_X1Y1(L)

        Dim RAM_L_SMEROVY As Double = uhol_vektora_v_rovine360(TOCENY_BOD.X, TOCENY_BOD.Y, OTACACI_BOD.X, OTACACI_BOD.Y)
        Dim RAM_L_ABS As Double = DLZKA_USECKY(L.X1, L.Y1, L.X2, L.Y2)

        L_NOVY.X1 = TOCENY_BOD.X
        L_NOVY.Y1 = TOCENY_BOD.Y
        L_NOVY.X2 = L_NOVY.X1 + COS_ALFA_ZMENENY(RAM_L_SMEROVY + UHOL, RAM_L_ABS)
        L_NOVY.Y2 = L_NOVY.Y1 + SIN_ALFA_ZMENENY(RAM_L_SMEROVY + UHOL, RAM_L_ABS)

        Return L_NOVY
    End Function
    ''' <summary>
    ''' Returns a new array with the entries whose positions are not in INDEX, in their original
    ''' order. Repeated or out-of-range values in INDEX have no effect, and UP itself is not
    ''' changed.
    ''' </summary>
    Public Function VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(ByVal UP() As UNIVERZALNY_PROFIL_STR, ByVal INDEX() As Integer) As UNIVERZALNY_PROFIL_STR()
        Dim TMP(-1) As UNIVERZALNY_PROFIL_STR
        For I = 0 To UP.Length - 1
            'kontrola či daný index nieje na vymažrivom indexe
            If INDEX.Contains(I) = True Then

            Else
                ' The array grows by one for each kept entry, so its final length equals the
                ' number of survivors.
                ReDim Preserve TMP(TMP.Length - 1 + 1)
                TMP(TMP.Length - 1) = UP(I)
            End If
        Next
        Return TMP
    End Function
    ''' <summary>
    ''' The same removal by a list of indices, for points, lines and arcs. Example: 4 points and
    ''' INDEXY {2, 0, 2} leave the old points 1 and 3.
    ''' </summary>
    Public Function VYMAZ_BODY(ByVal X() As B, ByVal INDEXY() As Integer) As B()
        ' The indexed overload of Where passes each element's position as I, and that position is
        ' what INDEXY is tested against.
        Return X.Where(Function(P, I) INDEXY.Contains(I) = False).ToArray()
    End Function
    Public Function VYMAZ_USEKCKI(ByVal X() As USECKA, ByVal INDEXY() As Integer) As USECKA()
        Return X.Where(Function(P, I) INDEXY.Contains(I) = False).ToArray()
    End Function
    Public Function VYMAZ_KRUZNICE(ByVal X() As KRUH, ByVal INDEXY() As Integer) As KRUH()
        Return X.Where(Function(P, I) INDEXY.Contains(I) = False).ToArray()
    End Function
    ''' <summary>
    ''' Expresses P in a frame whose origin is NUL_BOD.POCIATOK and whose x axis points toward
    ''' NUL_BOD.SMER. The point is shifted by the origin, then turned back by the angle of POCIATOK
    ''' to SMER while its distance from the origin is kept. Example: if P minus POCIATOK has the
    ''' same angle as POCIATOK to SMER, the result lies on the new x axis at distance |P −
    ''' POCIATOK|.
    ''' </summary>
    Public Function TRANSFORMUJ_BOD_PODLA_NUL_BODU(ByVal P As B, ByVal NUL_BOD As POCIATOK_FREZOVANIA) As B
        Dim B1 As New B
        Dim B2 As New B
        B2.Popis = "TRANSFORMOVANY_BOD"
        'posun počiatku súradnicového systému do nového počiatku súradnicového systému
        B2.X = P.X - NUL_BOD.POCIATOK.X
        B2.Y = P.Y - NUL_BOD.POCIATOK.Y

        Dim Uhol_medzi_x As Double = uhol_vektora_v_rovine360(NUL_BOD.POCIATOK.X, NUL_BOD.POCIATOK.Y, NUL_BOD.SMER.X, NUL_BOD.SMER.Y)
        Dim Dlzka_vektora_b1 As Double = F_ABS(B2.X, B2.Y)
        Dim Uhol_medzi_x_b1 As Double = uhol_vektora_v_rovine360(0, 0, B2.X, B2.Y)

        B1.X = 0 + COS_ALFA_ZMENENY(Uhol_medzi_x_b1 - Uhol_medzi_x, Dlzka_vektora_b1)
        B1.Y = 0 + SIN_ALFA_ZMENENY(Uhol_medzi_x_b1 - Uhol_medzi_x, Dlzka_vektora_b1)
        ' Any NaN or infinite coordinate is replaced by 0, so callers always receive finite
        ' numbers.
        If Double.IsNaN(B1.X) = True Or Double.IsInfinity(B1.X) = True Then B1.X = 0
        If Double.IsNaN(B1.Y) = True Or Double.IsInfinity(B1.Y) = True Then B1.Y = 0
        'posun koncového bodu v súradnicovom systéme o veľkosť uhla medzi osou x pôvodného súradnicovho systému
        'a osou súradnicového systému zostrojeného v nulovom bode


        Return B1
    End Function

    ''' <summary>
    ''' Opens the origin-transformation dialog in phase 0 with a fresh copy of BOD and a list of
    ''' every NULOVY_BOD name.
    ''' </summary>
    Private Sub TransformáciaPodľaPočiatkuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransformáciaPodľaPočiatkuToolStripMenuItem.Click
        TRANSFORMACIA_PODLA_POCIATKU = True
        TRANSFORMACIA_PODLA_POCIATKU_FORMULAR_ZOBRAZENY = True
        TRANSFORMACIA_PODLA_POCIATKU_FAZA = 0

        ' Resizing to BOD's length makes the copy loop fill every slot and drops any extra slots
        ' left from an earlier, longer copy.
        ReDim Preserve TRANSFORMACIA_PODLA_POCIATKU_BOD(BOD.Length - 1)

        For I = 0 To BOD.Length - 1
            TRANSFORMACIA_PODLA_POCIATKU_BOD(I) = BOD(I)
        Next

        Form_transformacia_podla_pociatku.ListBox1.Items.Clear()

        ' The names are added in array order, so a list index equals the index into NULOVY_BOD.
        For I = 0 To NULOVY_BOD.Length - 1
            Form_transformacia_podla_pociatku.ListBox1.Items.Add(NULOVY_BOD(I).NAZOV)
        Next

        Form_transformacia_podla_pociatku.Show()

    End Sub

    ''' <summary>
    ''' Each call also resets the procedure-name box to the default text.
    ''' </summary>
    Public Sub NOVY_POSTUP_PREKLAD()
        'zmena textov 

        Form_NOVY_POSTUP.Text = PREKLAD_NOVY_OBRABACI_POSTUP
        Form_NOVY_POSTUP.Label_nazov.Text = PREKLAD_NOVY_OBRABACI_POSTUP_LABEL_NAZOV
        Form_NOVY_POSTUP.Label_nul_bod.Text = PREKLAD_NOVY_OBRABACI_POSTUP_LABEL_NULOVY_BOD
        Form_NOVY_POSTUP.Button_zrusit.Text = PREKLAD_NOVY_OBRABACI_POSTUP_BUTTON_ZRUSIT
        Form_NOVY_POSTUP.Button_ok.Text = PREKLAD_NOVY_OBRABACI_POSTUP_BUTTON_OK
        Form_NOVY_POSTUP.TextBox_nazov_postupu.Text = PREKLAD_NOVY_OBRABACI_POSTUP_NAZOV_NOVEHO


    End Sub

    ''' <summary>
    ''' When the procedure form is already open, a click only cancels everything, which closes it.
    ''' Otherwise all instructions are cancelled first, so ZAVED_INSTRUKCIU_POSTUP starts from a
    ''' clean state.
    ''' </summary>
    Private Sub Panel_POSTUP_Click(sender As Object, e As EventArgs) Handles Panel_POSTUP.Click
        If FORMULAR_POSTUP = True Then ZRUS_VSETKY_INSTRUKCIE() : Exit Sub
        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_POSTUP()
    End Sub

    Public Sub POSTUP_FORMULAR_PREKLAD()
        'zmena textov 

        Form_POSTUP.Text = PREKLAD_OBRABACI_POSTUP
        Form_POSTUP.Button_novy_postup.Text = PREKLAD_OBRABACI_TLAC_NOVY_OBR_POSTUP
        Form_POSTUP.Label_aktualny_postup.Text = PREKLAD_OBRABACI_LABEL_AKTUALNY_POSTUP
        Form_POSTUP.Label_nastroje.Text = PREKLAD_OBRABACI_GROUP_BOX_NASTROJ
        Form_POSTUP.Label_operacie.Text = PREKLAD_OBRABACI_POSTUP_GROUPBOX_OPERACIE
        Form_POSTUP.Button_ok.Text = PREKLAD_OBRABACI_POSTUP_BUTTON_OK
    End Sub

    Public Sub ZRUS_INSTRUKCIU_NOVY_POSTUP()
        NOVY_POSTUP = False
        NOVY_POSTUP_FORMULAR_ZOBRAZENY = False
        ' Assigning Nothing resets the pending procedure to its default value.
        NOVY_POSTUP_POSTUP = Nothing
    End Sub
    ''' <summary>
    ''' Rebuilds ListBox_POSTUP from the operations of the procedure selected in ComboBox_POSTUP,
    ''' showing RETAZEC(0) of each. It then restores the selection from the change in item count.
    ''' The combo box must have a valid selection. Example: with five items and index 4 selected, a
    ''' deletion leaves four items and selects 3. Deleting at index 2 keeps index 2, the item that
    ''' moved up.
    ''' </summary>
    Public Sub OBNOV_LISTBOX_POSTUP()
        ' The selection and count are read before Clear, because Clear empties the list and drops
        ' the selection.
        Dim INDEX_VYBRANY As Integer = Form_POSTUP.ListBox_POSTUP.SelectedIndex

        Dim POCET_POVODNY As Integer = Form_POSTUP.ListBox_POSTUP.Items.Count
        Form_POSTUP.ListBox_POSTUP.Items.Clear()
        For I = 0 To POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1
            Form_POSTUP.ListBox_POSTUP.Items.Add(POSTUP(Form_POSTUP.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(I).RETAZEC(0))
        Next

        Dim POCET_OBNOVENY As Integer = Form_POSTUP.ListBox_POSTUP.Items.Count

        ' An empty list ends with nothing selected.
        If Form_POSTUP.ListBox_POSTUP.Items.Count = 0 Then Exit Sub
        'zmeny zonozania

        'ak sa pridal uzol do stromu
        If POCET_POVODNY < POCET_OBNOVENY Then Form_POSTUP.ListBox_POSTUP.SelectedIndex = Form_POSTUP.ListBox_POSTUP.Items.Count - 1 : Exit Sub

        'ak sa vymazal uzol v strome
        If POCET_POVODNY > POCET_OBNOVENY Then
            If INDEX_VYBRANY = Form_POSTUP.ListBox_POSTUP.Items.Count Then Form_POSTUP.ListBox_POSTUP.SelectedIndex = INDEX_VYBRANY - 1 : Exit Sub
            If INDEX_VYBRANY < Form_POSTUP.ListBox_POSTUP.Items.Count Then Form_POSTUP.ListBox_POSTUP.SelectedIndex = INDEX_VYBRANY
        End If

        'body boli rovanke
        If POCET_POVODNY = POCET_OBNOVENY Then Form_POSTUP.ListBox_POSTUP.SelectedIndex = INDEX_VYBRANY


        ' Covers a single remaining item that the steps above left unselected, for example when
        ' the count was unchanged and nothing was selected before.
        If Form_POSTUP.ListBox_POSTUP.Items.Count = 1 Then Form_POSTUP.ListBox_POSTUP.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Merges PRIDAVANE into UZ_VLOZENE, matching circles by ID and by whether
    ''' PARAMETER_C_STRED_KRUZNICE points compare equal under tolerance 0.001. If the existing array
    ''' is empty, PRIDAVANE itself is returned.
    ''' </summary>
    Public Function ODSTRAN_DUPLICITNE_K(ByVal UZ_VLOZENE() As KRUH, ByVal PRIDAVANE() As KRUH) As KRUH()
        Dim TMP(-1) As KRUH
        If UZ_VLOZENE.Length - 1 = -1 Then Return PRIDAVANE
        Dim HODNOTY_INDEXOV(-1) As Integer

        Dim BOD_1z As B
        Dim BOD_2z As B

        Dim BOD_1 As B
        Dim BOD_2 As B

        'nájdi duplicitné krúžnice a zapíš ich indexy
        For I = 0 To PRIDAVANE.Length - 1
            For A = 0 To UZ_VLOZENE.Length - 1
                Dim TEST_SAME_PARAMETERS As Boolean = False
                Dim TEST_SAME_GEOMETRY As Boolean = False
                If PRIDAVANE(I).ID = UZ_VLOZENE(A).ID Then TEST_SAME_PARAMETERS = True

                BOD_1 = PARAMETER_C_STRED_KRUZNICE(PRIDAVANE(I))
                BOD_2 = PARAMETER_C_STRED_KRUZNICE(UZ_VLOZENE(A))

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_1, BOD_2, 0.001) = True Then TEST_SAME_GEOMETRY = True

                ' An existing circle is marked for removal when exactly one of the two tests
                ' holds. Example: existing id 5 at (0,0) with an added id 7 at (0,0) marks the
                ' existing one. The added id 7 is then kept, because it matches on geometry alone.
                If TEST_SAME_PARAMETERS = True Xor TEST_SAME_GEOMETRY = True Then
                    ReDim Preserve HODNOTY_INDEXOV(HODNOTY_INDEXOV.Length - 1 + 1)
                    HODNOTY_INDEXOV(HODNOTY_INDEXOV.Length - 1) = A
                End If
            Next
        Next

        'predtym program vymaže vsetky krúžnice, ktore sa zapísali to pola  tmp
        For I = 0 To UZ_VLOZENE.Length - 1
            ' HODNOTY_INDEXOV may hold the same index more than once; only Contains is used, so
            ' that does not matter.
            If HODNOTY_INDEXOV.Contains(I) = True Then
            Else
                ReDim Preserve TMP(TMP.Length - 1 + 1)
                TMP(TMP.Length - 1) = UZ_VLOZENE(I)
            End If
        Next

        'nájdenie prvkom ktoré ostanú vložené a ktoré je vhodné vložiť
        Dim NECH_SI_VLOZI As Boolean() = New Boolean(PRIDAVANE.Length - 1) {}
        For I = 0 To PRIDAVANE.Length - 1
            NECH_SI_VLOZI(I) = True
        Next

        'vyfiltruj z pola tmp vo cykle
        For I = 0 To PRIDAVANE.Length - 1
            For A = 0 To UZ_VLOZENE.Length - 1
                Dim TEST_SAME_PARAMETERS As Boolean = False
                Dim TEST_SAME_GEOMETRY As Boolean = False
                If PRIDAVANE(I).ID = UZ_VLOZENE(A).ID Then TEST_SAME_PARAMETERS = True

                BOD_1z = PARAMETER_C_STRED_KRUZNICE(PRIDAVANE(I))
                BOD_2z = PARAMETER_C_STRED_KRUZNICE(UZ_VLOZENE(A))

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_1z, BOD_2z, 0.001) = True Then TEST_SAME_GEOMETRY = True

                ' An added circle that matches some existing circle on both ID and centre is not
                ' added. Example: existing id 5 at (0,0) and added id 5 at (0,0) give a result
                ' holding only the existing circle.
                If TEST_SAME_PARAMETERS = True And TEST_SAME_GEOMETRY = True Then NECH_SI_VLOZI(I) = False
            Next
        Next

        'naplnenie vlastneho zoznamu prvkmami zvolenymi na vkladanie
        For I = 0 To NECH_SI_VLOZI.Length - 1
            If NECH_SI_VLOZI(I) = True Then

                ReDim Preserve TMP(TMP.Length - 1 + 1)
                TMP(TMP.Length - 1) = PRIDAVANE(I)
            End If
        Next

        Return TMP
    End Function
    ''' <summary>
    ''' Removes the element at INDEX by shifting later elements down one place and dropping the last
    ''' slot. RESULT refers to the same array as X, so the shift also rewrites the caller's array
    ''' before ReDim makes the shorter copy. Example: [a,b,c,d] with INDEX 1 returns [a,c,d] and
    ''' leaves X as [a,c,d,d]. X must hold at least one element.
    ''' </summary>
    Public Function VYMAZ_OPERACIU_POSTUPU_NA_INDEXTE(ByVal X() As FREZOVACIE_OPERACIE, ByVal INDEX As Integer) As FREZOVACIE_OPERACIE()
        Dim RESULT() As FREZOVACIE_OPERACIE = X

        For I = 0 To X.Length - 2
            If I < INDEX Then
            Else
                RESULT(I) = X(I + 1)
            End If
        Next

        ReDim Preserve RESULT(RESULT.Length - 2)
        'vymazanie indexu X(INDEX)
        Return RESULT
    End Function
    ''' <summary>
    ''' Returns an array one longer than X. X(INDEX) stays in place, a FREZOVACI_POSTUP_KLON copy of
    ''' it follows at INDEX+1, and the later elements move up by one. Example: [a,b,c] with INDEX 1
    ''' gives [a,b,b',c]. INDEX must be a valid position, because X(INDEX) is read first.
    ''' </summary>
    Public Function KOPIRUJ_OPERACIU_POSTUPU_NA_INDEXE(ByVal X() As FREZOVACIE_OPERACIE, ByVal INDEX As Integer) As FREZOVACIE_OPERACIE()

        'pridanie ešte nevloženého prvku rozšírením pola o jeden prvok
        Dim RESULT(X.Length) As FREZOVACIE_OPERACIE
        Dim KOPIA As FREZOVACIE_OPERACIE = FREZOVACI_POSTUP_KLON(X(INDEX))

        For I = 0 To RESULT.Length - 1
            If I < INDEX Then
                RESULT(I) = X(I)
            Else

                If I = INDEX Then
                    RESULT(I) = X(I)
                Else
                    If I = INDEX + 1 Then
                        RESULT(I) = KOPIA
                    Else
                        If I >= INDEX + 2 Then RESULT(I) = X(I - 1)
                    End If
                End If
            End If
        Next

        Return RESULT
    End Function
End Class
