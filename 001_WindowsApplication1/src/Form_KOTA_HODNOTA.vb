''' <summary>
''' Dialog that takes one number from NumericUpDown_hodnota_koty and applies it as a dimension value
''' to geometry held in Form1. A click on Panel1 or Enter in the box calls ZMEN_HODNOTU, which acts
''' only while Form1.FORMULAR_HODNOTA_KOTY and Form1.FORMULAR_HODNOTA_KOTY_FORMULAR_ZOBRAZENY are
''' both True, and picks a branch from the mode string Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU.
''' Each branch reads its inputs from Form1.KOTOVANIE_VSTUPNE_DATA and reshapes the matching entry
''' of Form1.KRUZNICA or Form1.PRIAMKA, found by ID. Most branches then rewrite the Form1.KOTA entry
''' at Form1.UPRAVA_KOTY_INDEX_UPRAVY when Form1.UPRAVA_KOTY is True, or append a new one, and close
''' the form; FormClosing clears the flags and the mode string.
''' </summary>
Public Class Form_KOTA_HODNOTA

    ''' <summary>
    ''' Panel1 serves as the confirm button, and its picture switches between two images kept by
    ''' Form1 as the pointer enters and leaves it.
    ''' </summary>
    Private Sub Panel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseEnter
        Panel1.BackgroundImage = Form1.IKONA_OK_BUTTON_MOUSE_ON
    End Sub

    ''' <summary>
    ''' Restores the idle picture so the panel doesn't stay highlighted after the pointer moves
    ''' away.
    ''' </summary>
    Private Sub Panel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseLeave
        Panel1.BackgroundImage = Form1.IKONA_OK_BUTTON_MOUSE_OUT
    End Sub

    ''' <summary>
    ''' Runs whenever the form closes, whether a finished branch calls Me.Close or the user closes
    ''' it. Clearing both flags makes any later ZMEN_HODNOTU call do nothing, because that method
    ''' requires both to be True. Setting the mode string to Nothing means no mode comparison can
    ''' match.
    ''' </summary>
    Private Sub Form_KOTA_HODNOTA_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_HODNOTA_KOTY = False
        Form1.FORMULAR_HODNOTA_KOTY_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = Nothing
    End Sub


    ''' <summary>
    ''' A click on the panel confirms the entered value the same way Enter does in the numeric box.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
        ZMEN_HODNOTU()
    End Sub


    Private Sub NumericUpDown_hodnota_koty_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles NumericUpDown_hodnota_koty.PreviewKeyDown

    End Sub

    ''' <summary>
    ''' Applies the entered value according to the current mode. Each mode is a separate If rather
    ''' than an ElseIf, so a finished branch has to leave with Exit Sub, or checks below could still
    ''' run in the same call. Input that fits no branch changes nothing and leaves the form open.
    ''' Examples are an unknown mode string or two concentric circles of equal radius.
    ''' </summary>
    Sub ZMEN_HODNOTU()

        ' Both flags are set outside this form and cleared by FormClosing, so the whole method
        ' does nothing once closing has begun.
        If Form1.FORMULAR_HODNOTA_KOTY = True And Form1.FORMULAR_HODNOTA_KOTY_FORMULAR_ZOBRAZENY = True Then


            ' Radius mode: the entered value becomes the circle's new radius. The circle in
            ' KRUZNICE(0) of the input data supplies only its ID. The change is written to the
            ' entry of Form1.KRUZNICA that INDEX_KRUZNICE_PODLA_ID returns for that ID.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_POLOMER" Then
                ' Edit path: the dimension at Form1.UPRAVA_KOTY_INDEX_UPRAVY is rewritten in
                ' place, and no new entry is added.
                If Form1.UPRAVA_KOTY = True Then
                    Dim ID_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0).ID

                    ' The radius has to be written before the graphic is built below, because
                    ' KOTA_POLOMERU_GRAFIKA is given the circle read back from Form1.KRUZNICA.
                    Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)).Polomer = NumericUpDown_hodnota_koty.Value

                    ' The entry may have been a diameter or concentric-circles dimension before.
                    ' Setting this flag and clearing the other two switches its kind to radius, so
                    ' only one of the three stays marked.
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).POLOMEROVA_KOTA_JE = True
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA_JE = False
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).PRIEMEROVA_KOTA_JE = False

                    ' Graphic, circle and placement point BODY(0) are stored together. The stored
                    ' circle K is the one updated above, so it carries the new radius.
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).POLOMEROVA_KOTA.GRAFIKA = Form1.KOTA_POLOMERU_GRAFIKA(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0))
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).POLOMEROVA_KOTA.K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice))
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).POLOMEROVA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)

                    ' Called before the edit state is reset on the next lines, and the form is
                    ' closed last.
                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    ' False together with -1 takes Form1 out of edit mode for the next dimension.
                    Form1.UPRAVA_KOTY = False
                    Form1.UPRAVA_KOTY_INDEX_UPRAVY = -1

                    Me.Close()

                    ' UPRAVA_KOTY is now False. Without this exit, the add block below would run
                    ' in the same call and append a second dimension for the same circle.
                    Exit Sub


                End If
                ' Add path: the same radius change, but the dimension is appended to Form1.KOTA.
                If Form1.UPRAVA_KOTY = False Then
                    Dim ID_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0).ID

                    Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)).Polomer = NumericUpDown_hodnota_koty.Value

                    ' The upper bound Length - 1 + 1 equals the old length, so ReDim Preserve
                    ' grows the array by one and keeps the existing entries. For example, length 3
                    ' becomes 4, and the new entry is at index 3, which the next lines address as
                    ' KOTA.Length - 1.
                    ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                    ' Only the radius flag is set. The fresh entry's other Boolean flags are still
                    ' at their default False, whereas the edit path has to clear them.
                    Form1.KOTA(Form1.KOTA.Length - 1).POLOMEROVA_KOTA_JE = True

                    Form1.KOTA(Form1.KOTA.Length - 1).POLOMEROVA_KOTA.GRAFIKA = Form1.KOTA_POLOMERU_GRAFIKA(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0))
                    Form1.KOTA(Form1.KOTA.Length - 1).POLOMEROVA_KOTA.K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice))
                    Form1.KOTA(Form1.KOTA.Length - 1).POLOMEROVA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)

                    ' UPRAVA_KOTY is already False on this path, so the edit state needs no reset
                    ' before closing.
                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' Diameter mode follows the same flow as radius mode. Here the entered number is a
            ' diameter, and the circle's radius is set to half of it.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_PRIEMER" Then
                If Form1.UPRAVA_KOTY = True Then

                    Dim ID_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0).ID

                    ' Example: an entry of 25 stores a radius of 12.5.
                    Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)).Polomer = NumericUpDown_hodnota_koty.Value / 2

                    ' Switches the edited entry to a diameter dimension and clears the radius and
                    ' concentric-circles flags.
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).PRIEMEROVA_KOTA_JE = True
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA_JE = False
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).POLOMEROVA_KOTA_JE = False

                    ' KOTA_PRIEMERU_GRAFIKA receives the circle after its radius was halved above,
                    ' so the graphic is built from the new size.
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).PRIEMEROVA_KOTA.GRAFIKA = Form1.KOTA_PRIEMERU_GRAFIKA(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0))
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).PRIEMEROVA_KOTA.K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice))
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).PRIEMEROVA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Form1.UPRAVA_KOTY = False
                    Form1.UPRAVA_KOTY_INDEX_UPRAVY = -1

                    Me.Close()

                    Exit Sub
                End If
                ' Add path for a diameter: a new entry is appended, and its other kind flags stay
                ' at their defaults.
                If Form1.UPRAVA_KOTY = False Then
                    Dim ID_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0).ID

                    Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)).Polomer = NumericUpDown_hodnota_koty.Value / 2

                    ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIEMEROVA_KOTA_JE = True

                    Form1.KOTA(Form1.KOTA.Length - 1).PRIEMEROVA_KOTA.GRAFIKA = Form1.KOTA_PRIEMERU_GRAFIKA(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0))
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIEMEROVA_KOTA.K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice))
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIEMEROVA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' Arc mode: the arc is rebuilt from its start point BODY(0) and its centre, with an
            ' extent taken from the entered value and read according to
            ' Form1.KOTOVANIE_UHLU_KRUZNICE_TYP. BODY(1) is the placement point of the dimension.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_UHOL_KRUZNICA" Then
                If Form1.UPRAVA_KOTY = True Then

                    ' The index is used to replace the arc. The ID is restored onto the rebuilt
                    ' arc, so lookups by ID keep working.
                    Dim ID_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0).ID
                    Dim index_kruznice As Integer = Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)
                    ' Read before the arc is replaced. It therefore holds the arc as it was,
                    ' giving the old radius for type 3 and the style fields restored afterwards.
                    Dim kopia_kruznica As Form1.KRUH = Form1.KRUZNICA(index_kruznice)
                    Dim start_bod As Form1.B = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)

                    ' The centre, the point opposite the start, and V_SMERE_HOD_RUC from
                    ' INTERPOLACIA_SMER_HOD_RUC are all taken from the arc before it is rebuilt.
                    ' smer is passed unchanged to every rebuild below.
                    Dim stred_kruznice As Form1.B = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)))
                    Dim opacny_bod_K As Form1.B = Form1.OPACNY_BOD_VYBERU_K(start_bod, Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)))
                    Dim interpolované_data As Form1.SMER_HOD_RUC = Form1.INTERPOLACIA_SMER_HOD_RUC(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0), opacny_bod_K)
                    Dim smer As Boolean = interpolované_data.V_SMERE_HOD_RUC


                    ' Types 0 and 1 pass False as the third argument of
                    ' KRUZNICA_START_BODOM_A_STREDOM, and types 2 and 3 pass True. Type 1 passes
                    ' the complement to 360, so an entry of 90 becomes 270. Any other type leaves
                    ' the arc as it is but still records the dimension.
                    If Form1.KOTOVANIE_UHLU_KRUZNICE_TYP = 0 Then
                        Form1.KRUZNICA(index_kruznice) = Form1.KRUZNICA_START_BODOM_A_STREDOM(start_bod, stred_kruznice, False, smer, NumericUpDown_hodnota_koty.Value)
                    End If

                    If Form1.KOTOVANIE_UHLU_KRUZNICE_TYP = 1 Then
                        Form1.KRUZNICA(index_kruznice) = Form1.KRUZNICA_START_BODOM_A_STREDOM(start_bod, stred_kruznice, False, smer, 360 - NumericUpDown_hodnota_koty.Value)
                    End If

                    If Form1.KOTOVANIE_UHLU_KRUZNICE_TYP = 2 Then
                        Form1.KRUZNICA(index_kruznice) = Form1.KRUZNICA_START_BODOM_A_STREDOM(start_bod, stred_kruznice, True, smer, NumericUpDown_hodnota_koty.Value)
                    End If

                    ' Type 3 builds a full circle with the old radius, start angle 0 and span 360,
                    ' only to obtain DLZKA_OBLUKU of it, then subtracts the entry from that.
                    ' Example: if DLZKA_OBLUKU returns 60 and the entry is 15, the rebuild
                    ' receives 45.
                    If Form1.KOTOVANIE_UHLU_KRUZNICE_TYP = 3 Then
                        Dim plny_kruh As Form1.KRUH
                        plny_kruh.nazov = "PLNA_K"
                        plny_kruh.X = kopia_kruznica.X
                        plny_kruh.Y = kopia_kruznica.Y
                        plny_kruh.Polomer = kopia_kruznica.Polomer
                        plny_kruh.START_UHOL = 0
                        plny_kruh.rozstupovy_uhol = 360
                        Dim dlzka_krivky As Double = Form1.DLZKA_OBLUKU(plny_kruh)
                        Form1.KRUZNICA(index_kruznice) = Form1.KRUZNICA_START_BODOM_A_STREDOM(start_bod, stred_kruznice, True, smer, dlzka_krivky - NumericUpDown_hodnota_koty.Value)
                    End If

                    ' Whatever ID and style the rebuilt arc came back with are overwritten from
                    ' kopia_kruznica. This covers ID, colour, thickness, line type, KOTVA and
                    ' name. The stored arc and graphic below look the arc up again by ID_kruznice,
                    ' so restoring the ID is required.
                    Form1.KRUZNICA(index_kruznice).ID = ID_kruznice
                    Form1.KRUZNICA(index_kruznice).farba_ciary = kopia_kruznica.farba_ciary
                    Form1.KRUZNICA(index_kruznice).hrubka_ciary = kopia_kruznica.hrubka_ciary
                    Form1.KRUZNICA(index_kruznice).typ_ciary = kopia_kruznica.typ_ciary
                    Form1.KRUZNICA(index_kruznice).KOTVA = kopia_kruznica.KOTVA
                    Form1.KRUZNICA(index_kruznice).nazov = kopia_kruznica.nazov


                    ' Only the arc flag is set here. The graphic combines the rebuilt arc, start
                    ' point, placement BODY(1) and the type, and the type is also saved with the
                    ' entry.
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).OBLUKOVA_UHLOVA_KOTA_JE = True
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).OBLUKOVA_UHLOVA_KOTA.GRAFIKA = Form1.KOTA_OBLUKOVA_GRAFIKA(start_bod, Form1.KRUZNICA(index_kruznice), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(1), Form1.KOTOVANIE_UHLU_KRUZNICE_TYP)
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).OBLUKOVA_UHLOVA_KOTA.KRUZNICA = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice))
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).OBLUKOVA_UHLOVA_KOTA.START_BOD = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).OBLUKOVA_UHLOVA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(1)
                    Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).OBLUKOVA_UHLOVA_KOTA.TYP = Form1.KOTOVANIE_UHLU_KRUZNICE_TYP

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Form1.UPRAVA_KOTY = False
                    Form1.UPRAVA_KOTY_INDEX_UPRAVY = -1

                    Me.Close()

                    Exit Sub
                End If
                ' Add path: the same arc rebuild, followed by a newly appended arc dimension.
                If Form1.UPRAVA_KOTY = False Then
                    Dim ID_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0).ID
                    Dim index_kruznice As Integer = Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)
                    Dim kopia_kruznica As Form1.KRUH = Form1.KRUZNICA(index_kruznice)
                    Dim start_bod As Form1.B = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)
                    Dim stred_kruznice As Form1.B = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)))
                    Dim opacny_bod_K As Form1.B = Form1.OPACNY_BOD_VYBERU_K(start_bod, Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)))
                    Dim interpolované_data As Form1.SMER_HOD_RUC = Form1.INTERPOLACIA_SMER_HOD_RUC(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0), opacny_bod_K)
                    Dim smer As Boolean = interpolované_data.V_SMERE_HOD_RUC


                    If Form1.KOTOVANIE_UHLU_KRUZNICE_TYP = 0 Then
                        Form1.KRUZNICA(index_kruznice) = Form1.KRUZNICA_START_BODOM_A_STREDOM(start_bod, stred_kruznice, False, smer, NumericUpDown_hodnota_koty.Value)
                    End If

                    If Form1.KOTOVANIE_UHLU_KRUZNICE_TYP = 1 Then
                        Form1.KRUZNICA(index_kruznice) = Form1.KRUZNICA_START_BODOM_A_STREDOM(start_bod, stred_kruznice, False, smer, 360 - NumericUpDown_hodnota_koty.Value)
                    End If

                    If Form1.KOTOVANIE_UHLU_KRUZNICE_TYP = 2 Then
                        Form1.KRUZNICA(index_kruznice) = Form1.KRUZNICA_START_BODOM_A_STREDOM(start_bod, stred_kruznice, True, smer, NumericUpDown_hodnota_koty.Value)
                    End If

                    If Form1.KOTOVANIE_UHLU_KRUZNICE_TYP = 3 Then
                        Dim plny_kruh As Form1.KRUH
                        plny_kruh.nazov = "PLNA_K"
                        plny_kruh.X = kopia_kruznica.X
                        plny_kruh.Y = kopia_kruznica.Y
                        plny_kruh.Polomer = kopia_kruznica.Polomer
                        plny_kruh.START_UHOL = 0
                        plny_kruh.rozstupovy_uhol = 360
                        Dim dlzka_krivky As Double = Form1.DLZKA_OBLUKU(plny_kruh)
                        Form1.KRUZNICA(index_kruznice) = Form1.KRUZNICA_START_BODOM_A_STREDOM(start_bod, stred_kruznice, True, smer, dlzka_krivky - NumericUpDown_hodnota_koty.Value)
                    End If

                    ' Same restoration as in the edit path. The graphic and stored arc below find
                    ' this slot again by ID_kruznice.
                    Form1.KRUZNICA(index_kruznice).ID = ID_kruznice
                    Form1.KRUZNICA(index_kruznice).farba_ciary = kopia_kruznica.farba_ciary
                    Form1.KRUZNICA(index_kruznice).hrubka_ciary = kopia_kruznica.hrubka_ciary
                    Form1.KRUZNICA(index_kruznice).typ_ciary = kopia_kruznica.typ_ciary
                    Form1.KRUZNICA(index_kruznice).KOTVA = kopia_kruznica.KOTVA
                    Form1.KRUZNICA(index_kruznice).nazov = kopia_kruznica.nazov


                    ' The appended entry gets only the arc flag, with start point BODY(0),
                    ' placement BODY(1) and the current type.
                    ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                    Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA_JE = True
                    Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.GRAFIKA = Form1.KOTA_OBLUKOVA_GRAFIKA(start_bod, Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(1), Form1.KOTOVANIE_UHLU_KRUZNICE_TYP)
                    Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.KRUZNICA = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_kruznice))
                    Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.START_BOD = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)
                    Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(1)
                    Form1.KOTA(Form1.KOTA.Length - 1).OBLUKOVA_UHLOVA_KOTA.TYP = Form1.KOTOVANIE_UHLU_KRUZNICE_TYP

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' Length mode from the first endpoint: X1,Y1 of the line stays fixed, and a new second
            ' endpoint comes from BOD_V_ROVINE. BOD_V_ROVINE receives that point, the entered
            ' value and the line's direction angle from uhol_vektora_v_rovine360.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_DLZKA_PRIAMKY_X1Y1_DO_X2Y2" Then
                If Form1.UPRAVA_KOTY = True Then


                End If
                If Form1.UPRAVA_KOTY = False Then

                    ' The line is taken from PRIAMKY(0) of the input data. The result is written
                    ' to Form1.PRIAMKA further down.
                    Dim U_priamka As Form1.USECKA = Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)
                    Dim L As Form1.B = Form1.PARAMETER_L_X1Y1(U_priamka)

                    Dim L2 As Form1.B = Form1.BOD_V_ROVINE(L, NumericUpDown_hodnota_koty.Value, Form1.uhol_vektora_v_rovine360(U_priamka))

                    Dim umiestnenie_l2 As Form1.USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(L, L2)

                    ' The index is looked up by the ID of the result of
                    ' KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID. For the replacement to overwrite the original
                    ' line's slot, that result has to carry the original's ID.
                    umiestnenie_l2 = Form1.KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID(U_priamka, umiestnenie_l2)

                    Dim index_priamky As Integer = Form1.INDEX_PRIAMKY_PODLA_ID(umiestnenie_l2.ID)

                    Form1.PRIAMKA(index_priamky) = umiestnenie_l2

                    ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA_JE = True

                    ' The graphic is built from the line as now stored, placed at BODY(0), in the
                    ' kind given by Form1.KOTOVANIE_PRIAMKY_TYP. The same type is saved with the
                    ' entry.
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.GRAFIKA = Form1.KOTA_PRIAMKA_GRAFIKA(Form1.PRIAMKA(index_priamky), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0), Form1.KOTOVANIE_PRIAMKY_TYP)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.PRIMARNA_L = Form1.PRIAMKA(index_priamky)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.TYP = Form1.KOTOVANIE_PRIAMKY_TYP

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Me.Close()

                    Exit Sub
                End If
            End If

            ' Horizontal-distance mode: X1,Y1 stays fixed. The new second endpoint keeps Y2, and
            ' its X lies the entered value away from X1, so only the horizontal extent changes.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_PRIAMKY_VZDIALENOST_VROVINE_X1_DO_X2" Then
                If Form1.UPRAVA_KOTY = True Then

                End If
                If Form1.UPRAVA_KOTY = False Then

                    Dim U_priamka As Form1.USECKA = Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)
                    Dim L As Form1.B = Form1.PARAMETER_L_X1Y1(Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0))


                    Dim L_kopia As Form1.B
                    Dim uhol As Double = Form1.uhol_vektora_v_rovine360(U_priamka)
                    ' The direction angle picks the side. From 90 up to but not including 270, X
                    ' becomes L.X minus the value, otherwise L.X plus the value. Example: L.X 10
                    ' and value 30 give 40 at angle 20 and -20 at angle 180.
                    If uhol >= 90 And uhol < 270 Then
                        L_kopia.X = L.X - NumericUpDown_hodnota_koty.Value
                        L_kopia.Y = U_priamka.Y2
                    Else
                        L_kopia.X = L.X + NumericUpDown_hodnota_koty.Value
                        L_kopia.Y = U_priamka.Y2
                    End If

                    Dim ID_priamky As Integer = U_priamka.ID

                    ' Built from L to L_kopia, so the fixed point stays the first endpoint.
                    Dim umiestnenie_l2 As Form1.USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(L, L_kopia)

                    umiestnenie_l2 = Form1.KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID(U_priamka, umiestnenie_l2)

                    ' Looked up by the original line's ID. The replacement takes that ID through
                    ' KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID.
                    Dim index_priamky As Integer = Form1.INDEX_PRIAMKY_PODLA_ID(U_priamka.ID)

                    Form1.PRIAMKA(index_priamky) = umiestnenie_l2



                    ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA_JE = True

                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.GRAFIKA = Form1.KOTA_PRIAMKA_GRAFIKA(Form1.PRIAMKA(index_priamky), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0), Form1.KOTOVANIE_PRIAMKY_TYP)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.PRIMARNA_L = Form1.PRIAMKA(index_priamky)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.TYP = Form1.KOTOVANIE_PRIAMKY_TYP

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Me.Close()

                    Exit Sub
                End If
            End If

            ' Vertical-distance mode: like the horizontal mode, but the new endpoint keeps X2, and
            ' its Y lies the entered value away from L.Y.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_PRIAMKY_VZDIALENOST_VROVINE_Y1_DO_Y2" Then
                If Form1.UPRAVA_KOTY = True Then

                End If
                If Form1.UPRAVA_KOTY = False Then

                    Dim U_priamka As Form1.USECKA = Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0)
                    Dim L As Form1.B = Form1.PARAMETER_L_X1Y1(Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0))


                    Dim L_kopia As Form1.B
                    Dim uhol As Double = Form1.uhol_vektora_v_rovine360(U_priamka)
                    ' Angles above 0 up to and including 180 give L.Y plus the value. All others,
                    ' including exactly 0, give L.Y minus the value. Example: L.Y 5 and value 12
                    ' give 17 at angle 45 and -7 at angle 0 or 270.
                    If uhol <= 180 And uhol > 0 Then
                        L_kopia.Y = L.Y + NumericUpDown_hodnota_koty.Value
                        L_kopia.X = U_priamka.X2
                    Else
                        L_kopia.Y = L.Y - NumericUpDown_hodnota_koty.Value
                        L_kopia.X = U_priamka.X2
                    End If

                    Dim ID_priamky As Integer = U_priamka.ID

                    Dim umiestnenie_l2 As Form1.USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(L, L_kopia)

                    umiestnenie_l2 = Form1.KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID(U_priamka, umiestnenie_l2)

                    Dim index_priamky As Integer = Form1.INDEX_PRIAMKY_PODLA_ID(U_priamka.ID)

                    Form1.PRIAMKA(index_priamky) = umiestnenie_l2


                    ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA_JE = True

                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.GRAFIKA = Form1.KOTA_PRIAMKA_GRAFIKA(Form1.PRIAMKA(index_priamky), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0), Form1.KOTOVANIE_PRIAMKY_TYP)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.PRIMARNA_L = Form1.PRIAMKA(index_priamky)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.TYP = Form1.KOTOVANIE_PRIAMKY_TYP

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Me.Close()

                    Exit Sub
                End If
            End If

            ' Reversed length mode: the X1Y1 length rule applied to the line returned by
            ' PREVRAT_PRIAMKU, so L is that line's first endpoint. The new segment is built with
            ' the computed point first and L second.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_DLZKA_PRIAMKY_X2Y2_DO_X1Y1_INV" Then
                If Form1.UPRAVA_KOTY = True Then


                End If
                If Form1.UPRAVA_KOTY = False Then

                    ' U_priamka is the PREVRAT_PRIAMKU result. It is also the source of the
                    ' appearance and ID copied onto the new segment.
                    Dim U_priamka As Form1.USECKA = Form1.PREVRAT_PRIAMKU(Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0))
                    Dim L As Form1.B = Form1.PARAMETER_L_X1Y1(U_priamka)

                    Dim L2 As Form1.B = Form1.BOD_V_ROVINE(L, NumericUpDown_hodnota_koty.Value, Form1.uhol_vektora_v_rovine360(U_priamka))

                    Dim umiestnenie_l2 As Form1.USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(L2, L)

                    umiestnenie_l2 = Form1.KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID(U_priamka, umiestnenie_l2)

                    Dim index_priamky As Integer = Form1.INDEX_PRIAMKY_PODLA_ID(umiestnenie_l2.ID)

                    Form1.PRIAMKA(index_priamky) = umiestnenie_l2

                    ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA_JE = True

                    ' The graphic is built from PREVRAT_PRIAMKU of the stored line. PRIMARNA_L
                    ' keeps the line exactly as written to Form1.PRIAMKA.
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.GRAFIKA = Form1.KOTA_PRIAMKA_GRAFIKA(Form1.PREVRAT_PRIAMKU(Form1.PRIAMKA(index_priamky)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0), Form1.KOTOVANIE_PRIAMKY_TYP)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.PRIMARNA_L = Form1.PRIAMKA(index_priamky)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.TYP = Form1.KOTOVANIE_PRIAMKY_TYP

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Me.Close()

                    Exit Sub
                End If
            End If

            ' Reversed horizontal-distance mode: the horizontal X rule on the PREVRAT_PRIAMKU
            ' line, with the new segment ordered from L_kopia to L.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_PRIAMKY_VZDIALENOST_VROVINE_X2_DO_X1_INV" Then
                If Form1.UPRAVA_KOTY = True Then

                End If
                If Form1.UPRAVA_KOTY = False Then

                    Dim U_priamka As Form1.USECKA = Form1.PREVRAT_PRIAMKU(Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0))
                    Dim L As Form1.B = Form1.PARAMETER_L_X1Y1(U_priamka)


                    Dim L_kopia As Form1.B
                    Dim uhol As Double = Form1.uhol_vektora_v_rovine360(U_priamka)
                    ' Same side test as the horizontal mode, but the angle is that of the
                    ' PREVRAT_PRIAMKU line.
                    If uhol >= 90 And uhol < 270 Then
                        L_kopia.X = L.X - NumericUpDown_hodnota_koty.Value
                        L_kopia.Y = U_priamka.Y2
                    Else
                        L_kopia.X = L.X + NumericUpDown_hodnota_koty.Value
                        L_kopia.Y = U_priamka.Y2
                    End If

                    Dim ID_priamky As Integer = U_priamka.ID

                    Dim umiestnenie_l2 As Form1.USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(L_kopia, L)

                    umiestnenie_l2 = Form1.KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID(U_priamka, umiestnenie_l2)

                    Dim index_priamky As Integer = Form1.INDEX_PRIAMKY_PODLA_ID(U_priamka.ID)

                    Form1.PRIAMKA(index_priamky) = umiestnenie_l2

                    ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA_JE = True

                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.GRAFIKA = Form1.KOTA_PRIAMKA_GRAFIKA(Form1.PREVRAT_PRIAMKU(Form1.PRIAMKA(index_priamky)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0), Form1.KOTOVANIE_PRIAMKY_TYP)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.PRIMARNA_L = Form1.PRIAMKA(index_priamky)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.TYP = Form1.KOTOVANIE_PRIAMKY_TYP

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Me.Close()

                    Exit Sub
                End If
            End If

            ' Reversed vertical-distance mode: the vertical Y rule on the PREVRAT_PRIAMKU line,
            ' with the segment ordered from L_kopia to L.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_PRIAMKY_VZDIALENOST_VROVINE_Y2_DO_Y1_INV" Then
                If Form1.UPRAVA_KOTY = True Then

                End If
                If Form1.UPRAVA_KOTY = False Then

                    Dim U_priamka As Form1.USECKA = Form1.PREVRAT_PRIAMKU(Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0))
                    Dim L As Form1.B = Form1.PARAMETER_L_X1Y1(U_priamka)


                    Dim L_kopia As Form1.B
                    Dim uhol As Double = Form1.uhol_vektora_v_rovine360(U_priamka)
                    If uhol <= 180 And uhol > 0 Then
                        L_kopia.Y = L.Y + NumericUpDown_hodnota_koty.Value
                        L_kopia.X = U_priamka.X2
                    Else
                        L_kopia.Y = L.Y - NumericUpDown_hodnota_koty.Value
                        L_kopia.X = U_priamka.X2
                    End If

                    Dim ID_priamky As Integer = U_priamka.ID

                    Dim umiestnenie_l2 As Form1.USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(L_kopia, L)

                    umiestnenie_l2 = Form1.KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID(U_priamka, umiestnenie_l2)

                    Dim index_priamky As Integer = Form1.INDEX_PRIAMKY_PODLA_ID(U_priamka.ID)

                    Form1.PRIAMKA(index_priamky) = umiestnenie_l2


                    ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA_JE = True

                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.GRAFIKA = Form1.KOTA_PRIAMKA_GRAFIKA(Form1.PREVRAT_PRIAMKU(Form1.PRIAMKA(index_priamky)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0), Form1.KOTOVANIE_PRIAMKY_TYP)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.PRIMARNA_L = Form1.PRIAMKA(index_priamky)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)
                    Form1.KOTA(Form1.KOTA.Length - 1).PRIAMKA_KOTA.TYP = Form1.KOTOVANIE_PRIAMKY_TYP

                    Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                    Me.Close()

                    Exit Sub
                End If
            End If

            ' Concentric-circles mode: KRUZNICE(0) is the primary circle and is not changed.
            ' KRUZNICE(1) is the secondary, whose radius is reset so the two radii differ by the
            ' entered value. Here the add path comes before the edit path.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_DVE_SUSTREDNE_KRUZNICE" Then
                If Form1.UPRAVA_KOTY = False Then
                    Dim ID_primarnej_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0).ID
                    Dim ID_sekundarnej_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(1).ID

                    ' Radii are read from Form1.KRUZNICA by ID, so the circles as currently drawn
                    ' decide which branch runs.
                    Dim polomer_primarnej_kruznice As Double = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice)).Polomer
                    Dim polomer_sekundarnej_kruznice As Double = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).Polomer

                    Dim kopia_kruznice As Form1.KRUH

                    ' If the secondary is larger, it stays outside and its new radius is the
                    ' primary's plus the value. Example: primary 10, secondary 15 and entry 8 give
                    ' 18. Equal radii fail both this test and the next, so nothing changes and the
                    ' form stays open.
                    If polomer_primarnej_kruznice < polomer_sekundarnej_kruznice Then

                        ' The replacement keeps the secondary's centre, start angle and span, and
                        ' only the radius is new. KOPIRUJ_VZHLAD_KRUZNICE_AJ_ID is then applied
                        ' with the old secondary as its first argument.
                        kopia_kruznice.nazov = "NOVA_SEKUNDARNA_K"
                        kopia_kruznice.X = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))).X
                        kopia_kruznice.Y = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))).Y
                        kopia_kruznice.START_UHOL = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).START_UHOL
                        kopia_kruznice.rozstupovy_uhol = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).rozstupovy_uhol
                        kopia_kruznice.Polomer = polomer_primarnej_kruznice + NumericUpDown_hodnota_koty.Value
                        kopia_kruznice = Form1.KOPIRUJ_VZHLAD_KRUZNICE_AJ_ID(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)), kopia_kruznice)

                        ' Every later lookup by ID_sekundarnej_kruznice in this block finds this
                        ' slot only if the stored circle carries that ID.
                        Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)) = kopia_kruznice


                        ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA_JE = True

                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.PRIMARNA_K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice))
                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.SEKUNDARNA_K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))
                        ' TYP is set to 0 in every path of this mode.
                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.TYP = 0
                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)


                        ' Built after the secondary was replaced, from both circles as now stored
                        ' and placement BODY(0).
                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.GRAFIKA = Form1.KOTA_DVE_SUSTREDNE_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice)), Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0))

                        Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                        Me.Close()
                        Exit Sub

                    End If

                    ' If the secondary is smaller, it stays inside and its new radius is the
                    ' primary's minus the value. Example: primary 20, secondary 5 and entry 6 give
                    ' 14.
                    If polomer_primarnej_kruznice > polomer_sekundarnej_kruznice Then

                        kopia_kruznice.nazov = "NOVA_SEKUNDARNA_K"
                        kopia_kruznice.X = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))).X
                        kopia_kruznice.Y = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))).Y
                        kopia_kruznice.START_UHOL = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).START_UHOL
                        kopia_kruznice.rozstupovy_uhol = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).rozstupovy_uhol
                        kopia_kruznice.Polomer = polomer_primarnej_kruznice - NumericUpDown_hodnota_koty.Value
                        kopia_kruznice = Form1.KOPIRUJ_VZHLAD_KRUZNICE_AJ_ID(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)), kopia_kruznice)

                        Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)) = kopia_kruznice


                        ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA_JE = True

                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.PRIMARNA_K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice))
                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.SEKUNDARNA_K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))
                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.TYP = 0
                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)

                        Form1.KOTA(Form1.KOTA.Length - 1).DVE_SUSTREDNE_K_KOTA.GRAFIKA = Form1.KOTA_DVE_SUSTREDNE_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice)), Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0))

                        Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()
                        Me.Close()
                        Exit Sub

                    End If

                End If

                ' Edit path: the same radius change as in the add path, but the dimension at
                ' Form1.UPRAVA_KOTY_INDEX_UPRAVY is rewritten instead of appended.
                If Form1.UPRAVA_KOTY = True Then
                    Dim ID_primarnej_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(0).ID
                    Dim ID_sekundarnej_kruznice As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.KRUZNICE(1).ID

                    Dim polomer_primarnej_kruznice As Double = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice)).Polomer
                    Dim polomer_sekundarnej_kruznice As Double = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).Polomer

                    Dim kopia_kruznice As Form1.KRUH

                    If polomer_primarnej_kruznice < polomer_sekundarnej_kruznice Then

                        kopia_kruznice.nazov = "NOVA_SEKUNDARNA_K"
                        kopia_kruznice.X = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))).X
                        kopia_kruznice.Y = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))).Y
                        kopia_kruznice.START_UHOL = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).START_UHOL
                        kopia_kruznice.rozstupovy_uhol = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).rozstupovy_uhol
                        kopia_kruznice.Polomer = polomer_primarnej_kruznice + NumericUpDown_hodnota_koty.Value
                        kopia_kruznice = Form1.KOPIRUJ_VZHLAD_KRUZNICE_AJ_ID(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)), kopia_kruznice)

                        Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)) = kopia_kruznice

                        ' Switches the edited entry to the concentric-circles kind and clears the
                        ' diameter and radius flags.
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA_JE = True
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).PRIEMEROVA_KOTA_JE = False
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).POLOMEROVA_KOTA_JE = False

                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.PRIMARNA_K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice))
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.SEKUNDARNA_K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.TYP = 0
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)


                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.GRAFIKA = Form1.KOTA_DVE_SUSTREDNE_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice)), Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0))

                        Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()

                        ' The edit state is cleared after ZRUS_INSTRUKCIU_HODNOTA_KOTY and before
                        ' closing, as in the other edit paths.
                        Form1.UPRAVA_KOTY = False
                        Form1.UPRAVA_KOTY_INDEX_UPRAVY = -1
                        Me.Close()
                        Exit Sub
                    End If

                    ' Inner secondary in edit mode: the radius becomes the primary's minus the
                    ' value, as in the add path.
                    If polomer_primarnej_kruznice > polomer_sekundarnej_kruznice Then

                        kopia_kruznice.nazov = "NOVA_SEKUNDARNA_K"
                        kopia_kruznice.X = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))).X
                        kopia_kruznice.Y = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))).Y
                        kopia_kruznice.START_UHOL = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).START_UHOL
                        kopia_kruznice.rozstupovy_uhol = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)).rozstupovy_uhol
                        kopia_kruznice.Polomer = polomer_primarnej_kruznice - NumericUpDown_hodnota_koty.Value
                        kopia_kruznice = Form1.KOPIRUJ_VZHLAD_KRUZNICE_AJ_ID(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)), kopia_kruznice)

                        Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)) = kopia_kruznice


                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA_JE = True
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).PRIEMEROVA_KOTA_JE = False
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).POLOMEROVA_KOTA_JE = False

                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.PRIMARNA_K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice))
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.SEKUNDARNA_K = Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice))
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.TYP = 0
                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.UMIESTNENIE_P = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0)

                        Form1.KOTA(Form1.UPRAVA_KOTY_INDEX_UPRAVY).DVE_SUSTREDNE_K_KOTA.GRAFIKA = Form1.KOTA_DVE_SUSTREDNE_KRUZNICE(Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_primarnej_kruznice)), Form1.KRUZNICA(Form1.INDEX_KRUZNICE_PODLA_ID(ID_sekundarnej_kruznice)), Form1.KOTOVANIE_VSTUPNE_DATA.BODY(0))

                        Form1.ZRUS_INSTRUKCIU_HODNOTA_KOTY()

                        Form1.UPRAVA_KOTY = False
                        Form1.UPRAVA_KOTY_INDEX_UPRAVY = -1
                        Me.Close()
                        Exit Sub

                    End If

                End If

            End If
            ' Rotates the secondary line about its intersection with the primary. uhol_K_L2 is the
            ' direction from the intersection to BODY(1). Each endpoint on the side of BODY(1) lies
            ' on the ray at that angle plus the entered value, one on the other side on the
            ' opposite ray, each at its old distance. Example: distances 3 and 8 on one side,
            ' BODY(1) at 30°, value 45 put both endpoints at 75°, 3 and 8 away.
            If Form1.FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU = "KOTA_DVE_PRIAMKY_UHOL_SECIALNA_TYP_1" Then
                If Form1.UPRAVA_KOTY = False Then

                    ' PRIAMKY(0) is the primary line and is left as it is. PRIAMKY(1) is the one
                    ' turned. Both are re-read from Form1.PRIAMKA by ID, so the current geometry
                    ' is used.
                    Dim ID_primarnej_priamky As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(0).ID
                    Dim ID_sekundarnej_priamky As Integer = Form1.KOTOVANIE_VSTUPNE_DATA.PRIAMKY(1).ID

                    Dim primarna_L_K0 As Form1.USECKA = Form1.PRIAMKA(Form1.INDEX_PRIAMKY_PODLA_ID(ID_primarnej_priamky))
                    Dim sekundarna_L_K0 As Form1.USECKA = Form1.PRIAMKA(Form1.INDEX_PRIAMKY_PODLA_ID(ID_sekundarnej_priamky))

                    ' Every new point is placed relative to this intersection, as computed by
                    ' priesecnik from the two stored lines.
                    Dim priesecnik_L1_L2 As Form1.B = Form1.priesecnik(primarna_L_K0, sekundarna_L_K0)
                    Dim uhol_L1_L2 As Double = Form1.SKALARNY_SUCIN_PRIAMOK(primarna_L_K0, sekundarna_L_K0)

                    Dim uhol_K_L2 As Double = Form1.uhol_vektora_v_rovine360(priesecnik_L1_L2, Form1.KOTOVANIE_VSTUPNE_DATA.BODY(1))

                    Dim uhol_L1_L3 As Double = Form1.uhol_vektora_v_rovine360(priesecnik_L1_L2, Form1.PARAMETER_L_X1Y1(sekundarna_L_K0))
                    Dim uhol_L1_L4 As Double = Form1.uhol_vektora_v_rovine360(priesecnik_L1_L2, Form1.PARAMETER_L_X2Y2(sekundarna_L_K0))

                    Dim dlzka_L3 As Double = Form1.DLZKA_USECKY(priesecnik_L1_L2, Form1.PARAMETER_L_X1Y1(sekundarna_L_K0))
                    Dim dlzka_L4 As Double = Form1.DLZKA_USECKY(priesecnik_L1_L2, Form1.PARAMETER_L_X2Y2(sekundarna_L_K0))

                    Dim B1 As Form1.B = Form1.KOTOVANIE_VSTUPNE_DATA.BODY(1)
                    ' Dot product of the endpoint's offset from the intersection with BODY(1)'s
                    ' offset. A negative value puts the endpoint on the far side and adds 180 to
                    ' its angle. Example: intersection (0,0), BODY(1) at (1,1) and endpoint
                    ' (-2,-3) give -2 - 3 = -5, so opacne_L3 is True. A product of exactly 0
                    ' counts as the near side.
                    Dim opacne_L3 As Boolean = (Form1.PARAMETER_L_X1Y1(sekundarna_L_K0).X - priesecnik_L1_L2.X) * (B1.X - priesecnik_L1_L2.X) + (Form1.PARAMETER_L_X1Y1(sekundarna_L_K0).Y - priesecnik_L1_L2.Y) * (B1.Y - priesecnik_L1_L2.Y) < 0
                    Dim opacne_L4 As Boolean = (Form1.PARAMETER_L_X2Y2(sekundarna_L_K0).X - priesecnik_L1_L2.X) * (B1.X - priesecnik_L1_L2.X) + (Form1.PARAMETER_L_X2Y2(sekundarna_L_K0).Y - priesecnik_L1_L2.Y) * (B1.Y - priesecnik_L1_L2.Y) < 0
                    Dim L3 As Form1.B = Form1.BOD_V_ROVINE(priesecnik_L1_L2, dlzka_L3, uhol_K_L2 + NumericUpDown_hodnota_koty.Value + If(opacne_L3, 180, 0))
                    Dim L4 As Form1.B = Form1.BOD_V_ROVINE(priesecnik_L1_L2, dlzka_L4, uhol_K_L2 + NumericUpDown_hodnota_koty.Value + If(opacne_L4, 180, 0))

                    ' The turned segment keeps the endpoint order, L3 from X1,Y1 and L4 from
                    ' X2,Y2. It takes the secondary's appearance and ID before replacing it at
                    ' that ID's index.
                    Dim L3_L4 As Form1.USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(L3, L4)

                    L3_L4 = Form1.KOPIRUJ_VZHLAD_PRIAMKY_AJ_ID(sekundarna_L_K0, L3_L4)

                    Form1.PRIAMKA(Form1.INDEX_PRIAMKY_PODLA_ID(sekundarna_L_K0.ID)) = L3_L4

                    ' Redraws through Form1.KRESLIC once the secondary has been replaced. This
                    ' branch adds no entry to Form1.KOTA and does not close the form, so the flags
                    ' checked above stay set.
                    Form1.KRESLIC()


                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Only Enter confirms, and other keys reach the numeric box as usual. Enter and a click on
    ''' Panel1 both lead to the same ZMEN_HODNOTU call.
    ''' </summary>
    Private Sub NumericUpDown_hodnota_koty_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NumericUpDown_hodnota_koty.KeyDown

        If e.KeyCode = Keys.Enter Then
            ZMEN_HODNOTU()
        End If

    End Sub

    Private Sub Form_KOTA_HODNOTA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub Panel1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseClick

    End Sub

End Class
