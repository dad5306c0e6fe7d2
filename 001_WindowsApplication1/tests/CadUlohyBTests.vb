''' <summary>
''' Ulohy B: zaoblenia, zrazenie, koty, nastavenia prvkov, profily, ekvidistanty, drahy,
''' kalkulacie, porovnanie bodov a import DXF, spustene ako ich spusta pouzivatel: panel alebo
''' menu, kliky do vykresu cez vyberovy formular a OK dialogu.
''' </summary>
Public Class CadUlohyBTests

    ''' <summary>
    ''' xUnit creates a new instance of the test class for each test, so every test gets its own
    ''' form from SPUSTENY_FORM1 through this field; the tests below reach that form's geometry
    ''' arrays, flags and menu items only through F.
    ''' </summary>
    Private ReadOnly F As Form1 = SPUSTENY_FORM1()

    ''' <summary>
    ''' Prazdny projekt a pohlad s mierkou 2, v ktorom je bod vykresu (x, y) na paneli
    ''' (400 + 2x, 500 - 2y), mimo stromu pri lavom okraji.
    ''' </summary>
    Private Sub PRIPRAV()
        ' Clears the instruction list, then starts a new project. Clearing STROM_ROZBALENE
        ' afterwards means every tree group starts collapsed, and the tree test counts rows from
        ' that state.
        F.ZRUS_VSETKY_INSTRUKCIE()
        F.NOVY_PROJEKT()
        POHLAD(400, 500, 2)
        F.STROM_ROZBALENE.Clear()
    End Sub

    ''' <summary>
    ''' Roh v (50, 0): usecka z (0, 0) a usecka hore do (50, 50).
    ''' </summary>
    Private Sub ROH()
        ' Both segments meet at (50, 0), so a click at (25, 0) picks the horizontal one and a
        ' click at (50, 25) picks the vertical one, each at its midpoint.
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 50, 0), USECKA(50, 0, 50, 50)})
    End Sub

    <Fact>
    Sub Zaoblenie_dvoch_useciek_klikmi_ostriha_roh_oblukom()
        PRIPRAV()
        ROH()
        UDALOST(F.Panel_RADIUS_TWO_LINES, "OnClick")
        KLIK(25, 0)
        KLIK(50, 25)
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_zaobli_hranu
        D.NumericUpDown1.Value = 10
        D.Button_ok.PerformClick()

        ' A fillet of radius 10 inside the corner at (50, 0) is tangent to y = 0 and x = 50. Its
        ' centre is therefore (50 − 10, 0 + 10) = (40, 10), the horizontal segment ends at x = 40
        ' and the vertical one starts at y = 10.
        Assert.Single(F.KRUZNICA)
        ROVNAKY_BOD(40, 10, F.PARAMETER_C_STRED_KRUZNICE(F.KRUZNICA(0)))
        Assert.Equal(10.0, F.KRUZNICA(0).Polomer, 6)
        Assert.Equal(40.0, Math.Max(F.PRIAMKA(0).X1, F.PRIAMKA(0).X2), 3)
        Assert.Equal(10.0, Math.Min(F.PRIAMKA(1).Y1, F.PRIAMKA(1).Y2), 3)
        ' ZAOBLENIE_HRANY must be off again after OK, or the next canvas click would still be read
        ' as a fillet pick.
        Assert.False(F.ZAOBLENIE_HRANY)
    End Sub

    <Fact>
    Sub Zrazenie_hrany_klikmi_prida_skosenie_a_skrati_usecky()
        PRIPRAV()
        ROH()
        UDALOST(F.Panel_zkosit_hrany, "OnClick")
        KLIK(25, 0)
        KLIK(50, 25)
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_zraz_hranu
        ' Panel_2 is clicked before the two lengths are set. With both lengths at 10 the chamfer
        ' runs from (40, 0) to (50, 10), as the asserts on PRIAMKA(2) check.
        UDALOST(D.Panel_2, "OnClick")
        D.NumericUpDown_ZH_DLZKA.Value = 10
        D.NumericUpDown_ZH_DLZKA2.Value = 10
        D.Button_ok.PerformClick()

        ' The chamfer is appended as a third segment, and the two original segments are shortened
        ' in place rather than replaced.
        Assert.Equal(3, F.PRIAMKA.Length)
        Dim Z = F.PRIAMKA(2)
        Assert.Equal(40.0, Math.Min(Z.X1, Z.X2), 3)
        Assert.Equal(50.0, Math.Max(Z.X1, Z.X2), 3)
        Assert.Equal(10.0, Math.Max(Z.Y1, Z.Y2), 3)
        Assert.Equal(40.0, Math.Max(F.PRIAMKA(0).X1, F.PRIAMKA(0).X2), 3)
        Assert.Equal(10.0, Math.Min(F.PRIAMKA(1).Y1, F.PRIAMKA(1).Y2), 3)
    End Sub

    <Fact>
    Sub Zaoblenie_retazca_useciek_z_menu_zaobli_spoj_vybranych_useciek()
        PRIPRAV()
        ROH()
        F.RádiusMedziÚsečkamiToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form8_r_medzi_priamkami
        D.NumericUpDown_radius.Value = 10
        ' With replace checked and closing unchecked, the two corner segments are trimmed where
        ' they are, and the chain is not closed back to its start.
        D.CheckBox_nahradit_povodnu_geometriu.Checked = True
        D.CheckBox_uzatvorit1.Checked = False
        ' "+ Pridaj priamky" otvori modalny zoznam useciek: vyberu sa obe a potvrdia
        Dim V = WindowsApplication1.My.MyProject.Forms.Form_vloz_usecky
        ' Button5 opens Form_vloz_usecky modally. V_MODALNOM runs the click and the given action,
        ' and the action selects rows in the list and confirms with Button1, closing the modal
        ' dialog.
        V_MODALNOM(AddressOf D.Button5.PerformClick,
                   Sub()
                       V.ListBox1.SetSelected(0, True)
                       V.ListBox1.SetSelected(1, True)
                       V.Button1.PerformClick()
                   End Sub)
        Assert.Equal(2, D.ListBox1.Items.Count)
        ' odobratie posledneho riadku a opatovne pridanie tej istej usecky zachova zdrojove indexy
        D.ListBox1.SelectedIndex = 1
        ' Button7 removes the selected row, row 1, so re-adding row 1 of the picker must bring
        ' back the same source segment. The result asserted afterwards is the same as in the
        ' click-driven fillet above.
        D.Button7.PerformClick()
        V_MODALNOM(AddressOf D.Button5.PerformClick,
                   Sub()
                       V.ListBox1.SetSelected(1, True)
                       V.Button1.PerformClick()
                   End Sub)
        D.Button1.PerformClick()

        Assert.Single(F.KRUZNICA)
        ROVNAKY_BOD(40, 10, F.PARAMETER_C_STRED_KRUZNICE(F.KRUZNICA(0)))
        ' Unlike the chamfer, this fillet leaves exactly two segments, which shows that the
        ' originals were trimmed and not duplicated.
        Assert.Equal(2, F.PRIAMKA.Length)
        Assert.Equal(40.0, Math.Max(F.PRIAMKA(0).X1, F.PRIAMKA(0).X2), 3)
        Assert.Equal(10.0, Math.Min(F.PRIAMKA(1).Y1, F.PRIAMKA(1).Y2), 3)
        Assert.False(D.Visible)
    End Sub

    <Fact>
    Sub Zaoblenie_obluka_a_usecky_klikmi_vlozi_zaoblenie()
        PRIPRAV()
        ' obluk od (0, 0) proti smeru hodin po (10, 10) a usecka z (0, 0) dolu
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 10, 10, 90, 90)})
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 0, -20)})
        UDALOST(F.Panel_ZAOBLIT_PRIAMKA_KRUH, "OnClick")
        ' This picks the arc at the 315° point of its circle: centre (0, 10), radius 10, giving
        ' (7.07, 2.93). The second click at (0, −15) lies on the segment.
        KLIK(10 * Math.Cos(Math.PI * 1.75), 10 + 10 * Math.Sin(Math.PI * 1.75))
        KLIK(0, -15)
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_zaobli_piamka_kruh
        D.NumericUpDown1.Value = 2
        ' zvolene riesenie sa kresli (cervene), kym je dialog otvoreny
        Dim M = F.PARAMETER_C_CENTER_P(F.ZAOBLENIE_PRIAMKA_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.K)
        Dim Q = NA_PANELI(M.X, M.Y)
        Assert.Equal(Color.Red.ToArgb(), F.BITMAPA_PANELU.GetPixel(Q.X, Q.Y).ToArgb())
        ' The option that modifies the filleted element is chosen, so the segment's start point is
        ' moved to the tangent point instead of being left as it was.
        D.RadioButton_upravit_zaobleny_prvok.Checked = True
        D.Button_ok.PerformClick()

        Assert.Equal(2, F.KRUZNICA.Length)
        ' The fillet of radius 2 touches the line x = 0, so its centre x is 2. It touches the
        ' radius-10 arc from outside, so it lies 12 from (0, 10): y = 10 − √(144 − 4) ≈ −1.83. The
        ' segment's start moves to (0, −1.83).
        ROVNAKY_BOD(2, 10 - Math.Sqrt(12 ^ 2 - 2 ^ 2), F.PARAMETER_C_STRED_KRUZNICE(F.KRUZNICA(1)))
        ROVNAKY_BOD(0, 10 - Math.Sqrt(12 ^ 2 - 2 ^ 2), F.PARAMETER_L_X1Y1(F.PRIAMKA(0)))
    End Sub

    <Fact>
    Sub Zaoblenie_dvoch_oblukov_klikmi_vlozi_dotykovy_obluk()
        PRIPRAV()
        ' dve kruznice polomeru 10 so stredmi 30 od seba
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 10, 0, 360), OBLUK(30, 0, 10, 0, 360)})
        UDALOST(F.Panel_zaobli_kruh_kruh, "OnClick")
        ' Both clicks hit the top of each circle, (0, 10) and (30, 10), so the first pick is
        ' circle 0 and the second is circle 1.
        KLIK(0, 10)
        KLIK(30, 10)
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_zaobli_kruh_kruh
        D.NumericUpDown1.Value = 10
        D.RadioButton_iba_dotycnicu.Checked = True
        ' More than one solution can come back. The test takes the first index where both
        ' FUNKCIA_LEGITIMNA and UHLY_V_TROJUHOLNIKU_LEGITIMNITA hold, and it assumes the list box
        ' rows follow the order of ZAOBLENIE_KRUH_KRUH_VYSLEDOK.
        Dim I = Enumerable.Range(0, F.ZAOBLENIE_KRUH_KRUH_VYSLEDOK.Length).First(Function(J) F.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(J).FUNKCIA_LEGITIMNA And F.ZAOBLENIE_KRUH_KRUH_VYSLEDOK(J).UHLY_V_TROJUHOLNIKU_LEGITIMNITA)
        D.ListBox1.SelectedIndex = I
        ' zvolene riesenie sa kresli (cervene), kym je dialog otvoreny
        Dim M = F.PARAMETER_C_CENTER_P(F.ZAOBLENIE_KRUH_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.K)
        Dim Q = NA_PANELI(M.X, M.Y)
        Assert.Equal(Color.Red.ToArgb(), F.BITMAPA_PANELU.GetPixel(Q.X, Q.Y).ToArgb())
        D.Button_ok.PerformClick()

        ' zaoblenie sa dotyka oboch kruznic zvonka: stred 20 od kazdeho stredu
        Assert.Equal(3, F.KRUZNICA.Length)
        ' Two radius-10 circles with centres 30 apart get a radius-10 external fillet whose centre
        ' is 20 from each. That puts it at x = 15 and y = ±√(400 − 225) ≈ ±13.23. Only the
        ' distances are checked, so either sign passes.
        Dim Z = F.KRUZNICA(2)
        Assert.Equal(10.0, Z.Polomer, 6)
        Assert.Equal(20.0, Math.Sqrt(Z.X ^ 2 + Z.Y ^ 2), 3)
        Assert.Equal(20.0, Math.Sqrt((Z.X - 30) ^ 2 + Z.Y ^ 2), 3)
    End Sub

    <Fact>
    Sub Kota_dvoch_bodov_z_menu_a_klikov_prida_kotu_vzdialenosti()
        PRIPRAV()
        F.PriamkováToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KOTA_DVA_BODY
        ' Each dialog button arms a pick: Button1 for the first point, Button2 for the second and
        ' Button3 for the placement. The click that follows each button supplies that point, and
        ' Button4 creates the dimension.
        D.Button1.PerformClick()
        KLIK_BOD(0, 0)
        D.Button2.PerformClick()
        KLIK_BOD(30, 40)
        D.Button3.PerformClick()
        KLIK_BOD(10, 50)
        ' SPRAVY collects the messages raised during the action, so an empty result means Button4
        ' produced no warning or error.
        Assert.Empty(SPRAVY(AddressOf D.Button4.PerformClick))

        Assert.Single(F.KOTA)
        Assert.True(F.KOTA(0).DVA_BODY_KOTA_JE)
        ' The absolute distance from (0, 0) to (30, 40) is √(900 + 1600) = 50. The second picked
        ' point is kept as SEKUNDARNY_P.
        Assert.Equal(50.0, F.KOTA(0).DVA_BODY_KOTA.GRAFIKA.HODNOTA, 6)
        ROVNAKY_BOD(30, 40, F.KOTA(0).DVA_BODY_KOTA.SEKUNDARNY_P)
        Assert.False(D.Visible)

        ' kota v smere Y (typ 2) ukazuje zvislu vzdialenost
        PRIPRAV()
        F.PriamkováToolStripMenuItem.PerformClick()
        D = WindowsApplication1.My.MyProject.Forms.Form_KOTA_DVA_BODY
        ' Type 2 measures only the Y difference between the same two points, 40 − 0 = 40. The
        ' placement moves to (50, 10) but does not change that value.
        D.RadioButton_typ2.Checked = True
        D.Button1.PerformClick()
        KLIK_BOD(0, 0)
        D.Button2.PerformClick()
        KLIK_BOD(30, 40)
        D.Button3.PerformClick()
        KLIK_BOD(50, 10)
        Assert.Empty(SPRAVY(AddressOf D.Button4.PerformClick))
        Assert.Equal(40.0, F.KOTA(0).DVA_BODY_KOTA.GRAFIKA.HODNOTA, 6)
    End Sub

    <Fact>
    Sub Kota_polomeru_z_klikov_na_obluk()
        PRIPRAV()
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 20, 0, 360)})
        F.PolomerováToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KOTA_POLOMEROVA
        D.Button2.PerformClick()
        ' (20, 0) lies on the radius-20 circle, so the click picks the circle, and the dimension
        ' value is its radius.
        KLIK(20, 0)
        D.Button3.PerformClick()
        KLIK_BOD(25, 25)
        Assert.Empty(SPRAVY(AddressOf D.Button4.PerformClick))

        Assert.Single(F.KOTA)
        Assert.True(F.KOTA(0).POLOMEROVA_KOTA_JE)
        Assert.Equal(20.0, F.KOTA(0).POLOMEROVA_KOTA.GRAFIKA.HODNOTA, 6)
    End Sub

    <Fact>
    Sub Kota_priemeru_z_klikov_na_obluk()
        PRIPRAV()
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 20, 0, 360)})
        F.PriemerovaToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KOTA_PRIEMEROVA
        D.Button2.PerformClick()
        ' For a circle the diameter value is twice the radius, 2 × 20 = 40, whichever point on the
        ' circle is picked.
        KLIK(0, -20)
        D.Button3.PerformClick()
        KLIK_BOD(25, 25)
        Assert.Empty(SPRAVY(AddressOf D.Button4.PerformClick))

        Assert.Single(F.KOTA)
        Assert.True(F.KOTA(0).PRIEMEROVA_KOTA_JE)
        Assert.Equal(40.0, F.KOTA(0).PRIEMEROVA_KOTA.GRAFIKA.HODNOTA, 6)
    End Sub

    <Fact>
    Sub Oblukova_kota_od_bodu_na_kruznici_po_umiestnenie()
        PRIPRAV()
        ' stvrtkruh od (20, 0) po (0, 20)
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 20, 0, 90)})
        F.OblúkováKruznicaToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KOTA_OBLUKOVA_KRUZNICA
        D.Button2.PerformClick()
        KLIK(14, 14)
        D.Button1.PerformClick()
        ' The extra "C-ST-P" argument is passed to KLIK_BOD for the pick of (20, 0), which is the
        ' quarter arc's start point. The value is then measured from there along the arc.
        KLIK_BOD(20, 0, "C-ST-P")
        D.Button3.PerformClick()
        KLIK_BOD(30, 30)
        D.RadioButton_typ0.Checked = True
        Assert.Empty(SPRAVY(AddressOf D.Button4.PerformClick))

        Assert.Single(F.KOTA)
        Assert.True(F.KOTA(0).OBLUKOVA_UHLOVA_KOTA_JE)
        ' The quarter arc from (20, 0) to (0, 20) spans 90°. With type 0 selected, GRAFIKA.HODNOTA
        ' holds that angle.
        Assert.Equal(90.0, F.KOTA(0).OBLUKOVA_UHLOVA_KOTA.GRAFIKA.HODNOTA, 3)
    End Sub

    <Fact>
    Sub Uhlova_kota_dvoch_priamok_z_klikov()
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 50, 0), USECKA(0, 0, 0, 50)})
        F.DvePriamkyUholToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KOTA_DVE_PRIAMKY_UHOL
        D.Button1.PerformClick()
        ' (30, 0) picks the horizontal segment and (0, 30) the vertical one. They meet at the
        ' origin at 90°, which type 0 reports.
        KLIK(30, 0)
        D.Button2.PerformClick()
        KLIK(0, 30)
        D.Button3.PerformClick()
        KLIK_BOD(20, 20)
        D.RadioButton_typ0.Checked = True
        Assert.Empty(SPRAVY(AddressOf D.Button4.PerformClick))

        Assert.Single(F.KOTA)
        Assert.True(F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA_JE)
        Assert.Equal(90.0, F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA.GRAFIKA.HODNOTA, 3)
    End Sub

    <Fact>
    Sub Kota_dvoch_sustrednych_kruznic_z_klikov()
        PRIPRAV()
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 10, 0, 360), OBLUK(0, 0, 25, 0, 360)})
        F.DveSústredneKružniceToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KOTA_DVE_SUSTREDNE_KRUZNICE
        D.Button1.PerformClick()
        KLIK(10, 0)
        D.Button2.PerformClick()
        KLIK(25, 0)
        D.Button3.PerformClick()
        KLIK_BOD(15, 15)
        Assert.Empty(SPRAVY(AddressOf D.Button4.PerformClick))

        Assert.Single(F.KOTA)
        Assert.True(F.KOTA(0).DVE_SUSTREDNE_K_KOTA_JE)
        ' The value is the radial gap between the concentric circles, 25 − 10 = 15.
        Assert.Equal(15.0, F.KOTA(0).DVE_SUSTREDNE_K_KOTA.GRAFIKA.HODNOTA, 6)
    End Sub

    <Fact>
    Sub Parametre_kot_vypisu_vsetky_koty_a_vstupy_zvolenej()
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 50, 0), USECKA(0, 0, 0, 50)})
        ' KOTA is replaced by two hand-built entries instead of being drawn. The angular entry
        ' points at the two segments added just above, so the dialog has real lines to list for
        ' it.
        F.KOTA = {New Form1.KOTOVACI_PRVOK With {.DVA_BODY_KOTA_JE = True, .DVA_BODY_KOTA = New Form1.DVA_BODY_KOTA_STR With {.SEKUNDARNY_P = BOD(50, 0)}},
                  New Form1.KOTOVACI_PRVOK With {.UHLOVA_DVE_PRIAMKY_KOTA_JE = True, .UHLOVA_DVE_PRIAMKY_KOTA = New Form1.DVE_PRIAMKY_UHOL_KOTA_STR With {.PRIMARNA_L = F.PRIAMKA(0), .SEKUNDARNA_L = F.PRIAMKA(1)}}}
        F.ParametreKótToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_PARAMETRE_KOT
        ' Each list row is the array index in brackets followed by a label for the dimension's
        ' kind, in KOTA order.
        Assert.Equal({"[0] DVA BODY ABS", "[1] DVE PRIAMKY UHOL"}, D.ListBox_KOTY.Items.Cast(Of String)().ToArray())
        D.ListBox_KOTY.SelectedIndex = 1
        ' Selecting the angular entry fills ListBox_PRIAMKY with its two lines. Row 1 ends with
        ' the index of the secondary line.
        Assert.Equal(2, D.ListBox_PRIAMKY.Items.Count)
        Assert.EndsWith("Index=: [1]", CStr(D.ListBox_PRIAMKY.Items(1)))
        D.ListBox_KOTY.SelectedIndex = 0
        ' Switching to the two-point entry fills the point list with three rows and empties the
        ' line list, so the lists are rebuilt on each selection rather than added to.
        Assert.Equal(3, D.ListBox_BODY.Items.Count)
        Assert.Equal(0, D.ListBox_PRIAMKY.Items.Count)
        D.Button1.PerformClick()
        ' Button1 closes the dialog and clears FORMULAR_PARAMETRE_KOT.
        Assert.False(F.FORMULAR_PARAMETRE_KOT)
    End Sub

    <Fact>
    Sub Usecka_a_obluk_zo_stromu_sa_upravia_v_nastaveni()
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 30, 40)})
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(5, 5, 20, 0, 360)})
        ' KRESLIC is called before any tree click, so STROM_UZLY presumably holds the rows for the
        ' added segment and arc; the indices below are counted in that list.
        F.KRESLIC()
        ' skupina useciek (druhy riadok) sa rozbali, klik na usecku otvori jej nastavenie
        KLIK_STROM(F.STROM_UZLY(1), True)
        KLIK_STROM(F.STROM_UZLY(2), False)
        Dim U = WindowsApplication1.My.MyProject.Forms.Form_usecka_seting
        Assert.True(U.Visible)
        ' The segment from (0, 0) to (30, 40) has length √(30² + 40²) = 50, which the dialog shows
        ' as its initial length.
        Assert.Equal(50D, U.NumericUpDown_DLZKA.Value)
        U.NumericUpDown_DLZKA.Value = 100
        ' Changing the length keeps the start and direction (3/5, 4/5), so a length of 100 moves
        ' the end to (60, 80).
        ROVNAKY_BOD(60, 80, F.PARAMETER_L_X2Y2(F.PRIAMKA(0)))
        U.NumericUpDown_X1.Value = 10
        Assert.Equal(10.0, F.PRIAMKA(0).X1)
        ' konce usecky splynu (dlzka 0), dalsia uprava sa este prejavi
        U.NumericUpDown_X1.Value = 60
        U.NumericUpDown_Y1.Value = 80
        U.NumericUpDown_X1.Value = 0
        Assert.Equal(0.0, F.PRIAMKA(0).X1)
        U.Close()

        ' skupina oblukov je teraz stvrty riadok (usecka je pod svojou skupinou)
        KLIK_STROM(F.STROM_UZLY(3), True)
        KLIK_STROM(F.STROM_UZLY(4), False)
        Dim K = WindowsApplication1.My.MyProject.Forms.Form_kruznica_setting
        Assert.True(K.Visible)
        ' A new radius changes only Polomer. The centre X of 5 stays as it was.
        K.NumericUpDown_Polomer.Value = 12
        Assert.Equal(12.0, F.KRUZNICA(0).Polomer)
        Assert.Equal(5.0, F.KRUZNICA(0).X)
        K.Close()
    End Sub

    ''' <summary>
    ''' Stvorec 20 x 20 z useciek, prva zacina v (0, 0).
    ''' </summary>
    Private Sub STVOREC(Optional ByVal NAZOV As String = "L")
        ' The four segments run head to tail counter-clockwise and all share NAZOV. That lets
        ' PROFILY_PODLA_RETAZCOV group them by name, and it gives a closed profile of length 4 ×
        ' 20 = 80.
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 20, 0, NAZOV), USECKA(20, 0, 20, 20, NAZOV), USECKA(20, 20, 0, 20, NAZOV), USECKA(0, 20, 0, 0, NAZOV)})
    End Sub

    <Fact>
    Sub Profil_z_kliku_na_prvok_retazca()
        PRIPRAV()
        STVOREC()
        UDALOST(F.Panel_PROFIL, "OnClick")
        ' A click on one element of the chain offers one candidate chain in ListBox1, the whole
        ' square.
        KLIK(5, 0)
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_PROFIL
        Assert.Equal(1, D.ListBox1.Items.Count)
        D.ListBox1.SelectedIndex = 0
        Assert.Empty(SPRAVY(AddressOf D.Button_ok.PerformClick))

        Assert.Single(F.UNIVERZALNY_PROFIL)
        ' With no name given, the profile gets the name "PROFIL001".
        Assert.Equal("PROFIL001", F.UNIVERZALNY_PROFIL(0).NAZOV)
        Assert.Equal(4, F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV.Length)
        ' uzatvoreny profil ma farbu a hrubku svojich useciek, nie je neviditelny
        Assert.All(F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV, Sub(O) Assert.Equal({Color.Black.ToArgb(), 1}, {O.L.FARBA.ToArgb(), O.L.Hrubka_Ciary}))
        Assert.Equal(80.0, F.DLZKA_PROFILU(F.UNIVERZALNY_PROFIL(0)), 6)
        Assert.False(F.TVORBA_UNIVERZALNEHO_PROFILU)
    End Sub

    <Fact>
    Sub Profily_podla_nazvu_spoja_iba_prvky_s_retazcom_v_nazve()
        PRIPRAV()
        ' Every square segment is named "OBRYS_1", which contains the separator "OBRYS". The arc
        ' named "INE" does not contain it, even though it touches the corner at (20, 20).
        STVOREC("OBRYS_1")
        ' obluk s inym nazvom na rohu stvorca do profilu nepatri
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(20, 30, 10, 90, 180, "INE")})
        UDALOST(F.Panel_PROFIL, "OnClick")
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_PROFIL
        D.CheckBox_profili_podla_nazvu.Checked = True
        D.TextBox_separacny_retazec.Text = "OBRYS"
        D.TextBox_nazov_pre_profil.Text = "P"
        Assert.Empty(SPRAVY(AddressOf D.Button_ok.PerformClick))

        Assert.Single(F.UNIVERZALNY_PROFIL)
        ' The profile name is the text from TextBox_nazov_pre_profil followed by a running index
        ' starting at 0, so "P" gives "P0".
        Assert.Equal("P0", F.UNIVERZALNY_PROFIL(0).NAZOV)
        Assert.Equal(4, F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV.Length)
        Assert.True(F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV.All(Function(O) O.JE_L))
        Assert.False(D.Visible)

        ' bez prvku s retazcom v nazve sa ziaden profil neprida
        UDALOST(F.Panel_PROFIL, "OnClick")
        D = WindowsApplication1.My.MyProject.Forms.Form_PROFIL
        D.CheckBox_profili_podla_nazvu.Checked = True
        D.TextBox_separacny_retazec.Text = "NIC"
        ' When no element's name contains "NIC", OK shows the message "Ziaden výstup". The dialog
        ' stays open, so the test closes it itself, and the existing profile count stays at one.
        Assert.Equal({"Ziaden výstup"}, SPRAVY(AddressOf D.Button_ok.PerformClick))
        Assert.Single(F.UNIVERZALNY_PROFIL)
        D.Close()
    End Sub

    <Fact>
    Sub Operacie_s_profilom_posunu_zaciatok_otocia_a_zmazu_profil()
        PRIPRAV()
        STVOREC()
        ' The square's segments share the name "L", so one profile named "P0" is built from them.
        F.PRIPOJ_UNIVERZALNE_PROFILY(F.PROFILY_PODLA_RETAZCOV("L", "P"), "P")
        ' The element at index 3 is kept before any operation, so the start shift below can be
        ' checked against its start point.
        Dim POSLEDNY = F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV(3)
        F.OperacieSProfilomToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_operacie_s_profilom
        Assert.Equal({"P0"}, D.ListBox1.Items.Cast(Of String)().ToArray())
        D.ListBox1.SelectedIndex = 0
        Assert.Equal(4, D.ListBox2.Items.Count)

        ' posun zaciatku o jeden nadol: posledny objekt je prvy
        D.Button6.PerformClick()
        ROVNAKY_BOD(POSLEDNY.START_P.X, POSLEDNY.START_P.Y, F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV(0).START_P)
        ' otocenie profilu: zaciatok je koniec
        Dim KONIEC = F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV(3).END_P
        ' Button8 reverses the profile. The old end of the last element becomes the new start of
        ' the first.
        D.Button8.PerformClick()
        ROVNAKY_BOD(KONIEC.X, KONIEC.Y, F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV(0).START_P)
        ' zmazanie
        D.Button5.PerformClick()
        Assert.Empty(F.UNIVERZALNY_PROFIL)

        ' druhy klik na polozku menu dialog zavrie
        F.OperacieSProfilomToolStripMenuItem.PerformClick()
        Assert.False(D.Visible)
        Assert.False(F.OPERACIE_NA_PROFILE)
    End Sub

    <Fact>
    Sub Bod_na_profile_rozdeli_profil_v_zadanej_dlzke()
        PRIPRAV()
        STVOREC()
        F.PRIPOJ_UNIVERZALNE_PROFILY(F.PROFILY_PODLA_RETAZCOV("L", "P"), "P")
        F.BodNaProfileToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_bod_na_profile
        ' After the profile is chosen, the length field starts at half of the profile length, 80 /
        ' 2 = 40. The point there is the corner (20, 20) between the second and third elements.
        VYBER_PROFIL(D.Button1, 0)
        Assert.Equal(40D, D.NumericUpDown1.Value)
        ' bod v rohu medzi prvkami: zvysok profilu su dalsie dva prvky
        Assert.Equal(40.0, F.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.DLZKA_PROFILU_OD_BODU_PO_KONIEC, 6)
        D.NumericUpDown1.Value = 30
        ' Moving the point to 30 puts it 10 along the second element, at (20, 10). The length from
        ' the start is 30 and the rest is 50.
        Assert.Equal(30.0, F.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.DLZKA_PROFILU_OD_ZACIATKU_PO_BOD, 6)
        D.Button4.PerformClick()
        D.Button5.PerformClick()

        ' After Button4 and Button5 the original profile stays at index 0, and the two pieces are
        ' appended. Piece 1 ends and piece 2 starts exactly at the split point P.
        Assert.Equal(3, F.UNIVERZALNY_PROFIL.Length)
        Assert.Equal(30.0, F.DLZKA_PROFILU(F.UNIVERZALNY_PROFIL(1)), 6)
        Assert.Equal(50.0, F.DLZKA_PROFILU(F.UNIVERZALNY_PROFIL(2)), 6)
        Dim P = F.FORMULAR_BOD_NA_PROFILE_VYSLEDOK.P
        Dim KONIEC = F.UNIVERZALNY_PROFIL(1).POLE_OBJEKTOV.Last().END_P
        ROVNAKY_BOD(P.X, P.Y, KONIEC)
        ROVNAKY_BOD(P.X, P.Y, F.UNIVERZALNY_PROFIL(2).POLE_OBJEKTOV(0).START_P)
        D.Button3.PerformClick()
        ' Button3 closes the dialog and clears FORMULAR_BOD_NA_PROFILE.
        Assert.False(F.FORMULAR_BOD_NA_PROFILE)
    End Sub

    <Fact>
    Sub Ekvidistanta_profilu_z_kliku_prida_odsadeny_profil_aj_geometriu()
        PRIPRAV()
        STVOREC()
        F.PRIPOJ_UNIVERZALNE_PROFILY(F.PROFILY_PODLA_RETAZCOV("L", "P"), "P")
        UDALOST(F.Panel_EKVIDISTANTA, "OnClick")
        ' The click at (10, 0) lands on the first square segment, so the only profile that holds
        ' it is offered.
        KLIK(10, 0)
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_ekvidistanta
        Assert.Equal(1, D.ListBox_formular_ekvidistanta.Items.Count)
        D.ListBox_formular_ekvidistanta.SelectedIndex = 0
        D.CheckBox_RIGHT.Checked = False
        D.CheckBox_LEFT.Checked = True
        D.CheckBox_tvoriť_profily.Checked = True
        D.CheckBox_vlozit_usecky_a_obluky.Checked = True
        D.NumericUpDown_odsadenie.Value = 2
        D.Button_ok.PerformClick()

        Assert.Equal(2, F.UNIVERZALNY_PROFIL.Length)
        Dim E = F.UNIVERZALNY_PROFIL(1)
        Assert.StartsWith("EKV_LEFT", E.NAZOV)
        ' The left side of this counter-clockwise square is its inside. An offset of 2 gives a 16
        ' × 16 square with perimeter 64. Because geometry insertion is checked, four more segments
        ' are added, and they all lie within x ≥ 2 and y ≤ 18.
        Assert.Equal(64.0, F.DLZKA_PROFILU(E), 3)
        Assert.Equal(8, F.PRIAMKA.Length)
        Assert.True(F.PRIAMKA.Skip(4).All(Function(L) Math.Min(L.X1, L.X2) >= 2 - 0.001 And Math.Max(L.Y1, L.Y2) <= 18 + 0.001))
        Assert.False(F.EKVIDISTANTA_OPERACIA)

        ' profil z jednej celej kruznice: obe strany daju kruznicu o 2 mensiu a o 2 vacsiu
        PRIPRAV()
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 20, 0, 360, "P")})
        ' Here SPRAVY only absorbs the messages from this sequence, and its result is not
        ' asserted, so messages raised for the full-circle case are allowed.
        SPRAVY(Sub()
                   F.PRIPOJ_UNIVERZALNE_PROFILY(F.PROFILY_PODLA_RETAZCOV("P", "P"), "P")
                   UDALOST(F.Panel_EKVIDISTANTA, "OnClick")
                   KLIK(0, 20)
                   D = WindowsApplication1.My.MyProject.Forms.Form_ekvidistanta
                   D.ListBox_formular_ekvidistanta.SelectedIndex = 0
                   D.CheckBox_LEFT.Checked = True
                   D.CheckBox_RIGHT.Checked = True
                   D.CheckBox_tvoriť_profily.Checked = True
                   D.NumericUpDown_odsadenie.Value = 2
                   D.Button_ok.PerformClick()
               End Sub)
        ' Skip(1) drops the source circle profile. Each offset profile holds one circle: 20 − 2 =
        ' 18 on one side and 20 + 2 = 22 on the other.
        Dim R = F.UNIVERZALNY_PROFIL.Skip(1).Select(Function(P) P.POLE_OBJEKTOV.Single().K.Polomer).OrderBy(Function(X) X).ToArray()
        Assert.Equal(2, R.Length)
        Assert.Equal(18.0, R(0), 6)
        Assert.Equal(22.0, R(1), 6)
    End Sub

    ''' <summary>
    ''' Ekvidistanta dvojice prvkov z menu: startovaci bod (prvy klik), prvok 1 a prvok 2 klikmi po
    ''' tlacidlach, lava strana s odsadenim 5 bez minimalneho polomeru v rohu a tlacidlo Aktualizuj;
    ''' vrati pridany profil.
    ''' </summary>
    Private Function EKVIDISTANTA_DVOJICE(ByVal MENU As ToolStripMenuItem, ByVal D As Form, ByVal START As Form1.B, ByVal P1 As Form1.B, ByVal P2 As Form1.B) As Form1.UNIVERZALNY_PROFIL_STR
        ' D is typed only as Form, so that the same helper drives four dialog classes. Each
        ' control is therefore looked up by name, and a missing name fails at index 0.
        MENU.PerformClick()
        KLIK(START.X, START.Y)
        CType(D.Controls.Find("Button1", True)(0), Button).PerformClick()
        KLIK(P1.X, P1.Y)
        CType(D.Controls.Find("Button2", True)(0), Button).PerformClick()
        KLIK(P2.X, P2.Y)
        CType(D.Controls.Find("CheckBox_LEFT", True)(0), CheckBox).Checked = True
        CType(D.Controls.Find("CheckBox_RIGHT", True)(0), CheckBox).Checked = False
        CType(D.Controls.Find("NumericUpDown_odsadenie", True)(0), NumericUpDown).Value = 5
        CType(D.Controls.Find("NumericUpDown_minimálny_radius_v_rohu", True)(0), NumericUpDown).Value = 0
        ' Button3 is clicked with the left side checked, the right side unchecked, an offset of 5
        ' and a corner radius of 0. The dialog is closed before the single resulting profile is
        ' checked.
        CType(D.Controls.Find("Button3", True)(0), Button).PerformClick()
        D.Close()
        Assert.Single(F.UNIVERZALNY_PROFIL)
        Assert.True(F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV.Length > 0, MENU.Name)
        Return F.UNIVERZALNY_PROFIL(0)
    End Function

    <Fact>
    Sub Ekvidistanty_dvojic_prvkov_pridaju_lavy_profil_od_startovacieho_bodu()
        ' usecka (0, 0)-(50, 0), na nu v (50, 0) stvrtkruh so stredom (50, 20) po (70, 20) a usecka hore
        Dim L1 = USECKA(0, 0, 50, 0), L2 = USECKA(50, 0, 50, 50), K1 = OBLUK(50, 20, 20, 90, 90)
        ' usecka s usecku: lava strana je vnutri rohu, 5 nad prvou useckou
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({L1, L2})
        Dim P = EKVIDISTANTA_DVOJICE(F.PriamkaPriamkaToolStripMenuItem, WindowsApplication1.My.MyProject.Forms.Form_EKVIDISTANTA__PRIAMKA_PRIAMKA, BOD(0, 0), BOD(25, 0), BOD(50, 25))
        Assert.Equal("EKV_LL_LEFT", P.NAZOV)
        ' The left side of the segment from (0, 0) towards (50, 0) is +Y, so the offset profile
        ' starts 5 above the start point, at (0, 5).
        ROVNAKY_BOD(0, 5, P.POLE_OBJEKTOV(0).START_P)

        ' usecka s oblukom
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({L1})
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({K1})
        ' (64, 6) lies about 19.8 from the arc centre (50, 20), close to its radius of 20, so the
        ' click picks the quarter arc that continues the segment at (50, 0).
        P = EKVIDISTANTA_DVOJICE(F.PriamkaKruhToolStripMenuItem, WindowsApplication1.My.MyProject.Forms.Form_EKVIDISTANTA__PRIAMKA_KRUH, BOD(0, 0), BOD(25, 0), BOD(64, 6))
        Assert.Equal("EKV_LK_LEFT", P.NAZOV)
        ROVNAKY_BOD(0, 5, P.POLE_OBJEKTOV(0).START_P)

        ' obluk s useckou: od konca obluka (70, 20) po (0, 0)
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({L1})
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({K1})
        P = EKVIDISTANTA_DVOJICE(F.KruhPriamkaToolStripMenuItem, WindowsApplication1.My.MyProject.Forms.Form_EKVIDISTANTA__KRUH_PRIAMKA, BOD(70, 20), BOD(64, 6), BOD(25, 0))
        Assert.Equal("EKV_KL_LEFT", P.NAZOV)
        ' For the arc-first pairs the profile starts at the arc end (70, 20). Only the distance of
        ' 5 from that point is checked, not the side it lies on.
        Assert.Equal(5.0, F.DLZKA_USECKY(P.POLE_OBJEKTOV(0).START_P, BOD(70, 20)), 3)

        ' obluk s oblukom: druhy stvrtkruh so stredom (30, 0) z (50, 0) po (30, 20)
        PRIPRAV()
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({K1, OBLUK(30, 0, 20, 0, 90)})
        ' (44, 14) is about 19.8 from (30, 0), so it picks the second quarter arc. That arc meets
        ' the first one at (50, 0).
        P = EKVIDISTANTA_DVOJICE(F.KruhKruhToolStripMenuItem, WindowsApplication1.My.MyProject.Forms.Form_EKVIDISTANTA__KRUH_KRUH, BOD(70, 20), BOD(64, 6), BOD(44, 14))
        Assert.Equal("EKV_KK_LEFT", P.NAZOV)
        Assert.Equal(5.0, F.DLZKA_USECKY(P.POLE_OBJEKTOV(0).START_P, BOD(70, 20)), 3)
    End Sub

    <Fact>
    Sub Riadky_medzi_dvoma_useckami_spajaju_body_delenia()
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 0, 40), USECKA(50, 0, 50, 40)})
        F.RiadkyMedziÚsečkamiToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_RIADKY_MEDZI_USECKAMI
        ' Button3 and Button4 arm the picks of the two boundary segments, the verticals at x = 0
        ' and x = 50. Each is hit at its midpoint.
        D.Button3.PerformClick()
        KLIK(0, 20)
        D.Button4.PerformClick()
        KLIK(50, 20)
        D.NumericUpDown_pridavok.Value = 0
        D.NumericUpDown_roztec_riadkov.Value = 5
        D.Button1.PerformClick()

        Dim RIADKY = F.PRIAMKA.Skip(2).ToArray()
        Assert.NotEmpty(RIADKY)
        ' Each row is horizontal, spans the full 50 between the boundaries with an allowance of 0,
        ' and has a name starting with "RIADOK". The Distinct count shows that no two rows share a
        ' height.
        Assert.True(RIADKY.All(Function(L) L.Nazov.StartsWith("RIADOK") And Math.Abs(L.Y1 - L.Y2) < 0.001 And Math.Abs(Math.Abs(L.X2 - L.X1) - 50) < 0.001))
        Assert.Equal(RIADKY.Length, RIADKY.Select(Function(L) Math.Round(L.Y1, 3)).Distinct().Count())
        Assert.False(D.Visible)
    End Sub

    <Fact>
    Sub Dva_riadky_napojene_priamo_a_po_zatvoreni_nastroj_neostava_aktivny()
        PRIPRAV()
        ' dva riadky idu rovnakym smerom, napojenie spoji ich konce
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 50, 0), USECKA(0, 10, 50, 10)})
        F.DvaRiadkyNapojenieToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_dva_riadky_napojenie
        D.Button_P1.PerformClick()
        KLIK(25, 0)
        D.Button_P2.PerformClick()
        KLIK(25, 10)
        ' Picking the second line sets FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA before
        ' anything is built.
        Assert.True(F.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA)
        Assert.Empty(SPRAVY(AddressOf D.Button3.PerformClick))

        Assert.Equal(3, F.PRIAMKA.Length)
        Assert.Equal("Napojenie dva riadky napojenie", F.PRIAMKA(2).Nazov)
        ' orezane riadky si nechaju ID a farbu, napojenie ma farbu prveho riadku
        Assert.True(F.PRIAMKA.All(Function(L) L.ID <> 0 And L.FARBA.ToArgb() = Color.Black.ToArgb()))
        ROVNAKY_BOD(50, 0, F.PARAMETER_L_X1Y1(F.PRIAMKA(2)))
        ROVNAKY_BOD(50, 10, F.PARAMETER_L_X2Y2(F.PRIAMKA(2)))
        Assert.False(D.Visible)
        Assert.False(F.FORMULAR_DVA_RIADKY_NAPOJENIE)
        Assert.False(F.FORMULAR_DVA_RIADKY_NAPOJENIE_ZOBRAZENY)
    End Sub

    <Fact>
    Sub Spirala_zo_stredu_kliknutim_prida_obluky_a_profil()
        PRIPRAV()
        F.ŠpirálaToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_draha_spirala
        ' The first canvas pick after the menu sets the spiral centre, (10, 20), and sets
        ' FORMULAR_SPIRALA_START_BOD_DEFINOVANY.
        KLIK_BOD(10, 20)
        Assert.True(F.FORMULAR_SPIRALA_START_BOD_DEFINOVANY)
        D.CheckBox_tvorit_profil.Checked = True
        D.TextBox1.Text = "SPIRALA"
        Assert.Empty(SPRAVY(AddressOf D.Button3.PerformClick))

        Assert.NotEmpty(F.KRUZNICA)
        ' obluky su medzi vnutornym (200) a vonkajsim (400) priemerom okolo stredu
        Assert.True(F.KRUZNICA.All(Function(K) F.DLZKA_USECKY(F.PARAMETER_C_START_P(K), BOD(10, 20)) >= 100 - 0.001 And F.DLZKA_USECKY(F.PARAMETER_C_END_P(K), BOD(10, 20)) <= 200 + 0.001))
        Assert.Single(F.UNIVERZALNY_PROFIL)
        Assert.Equal("SPIRALA", F.UNIVERZALNY_PROFIL(0).NAZOV)
        Assert.False(D.Visible)
    End Sub

    <Fact>
    Sub Spiralove_zarezanie_v_Z_okolo_kliknuteho_stredu_prida_profil_po_cielovu_hlbku()
        PRIPRAV()
        F.ŠpirálovéZarezanieZToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_spiralove_zarezanie_Z
        KLIK_BOD(10, 20)
        ' For this dialog the centre pick alone already yields a valid output, as the legitimacy
        ' flag shows, so Button2 can build the profile straight away.
        Assert.True(F.FORMULAR_ZAREZANIE_PO_SROBOVICI_VYSTUP_LEGITIMITA)
        D.Button2.PerformClick()

        Assert.Single(F.UNIVERZALNY_PROFIL)
        Dim O = F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV
        Assert.StartsWith("ZAREZANIE_PO_SPIRALE", F.UNIVERZALNY_PROFIL(0).NAZOV)
        ' All arcs of the cut are centred on the clicked point (10, 20), and the deepest element
        ' end reaches Z = −5.
        Assert.True(O.Where(Function(X) X.JE_K).All(Function(X) Math.Abs(X.K.X - 10) < 0.001 And Math.Abs(X.K.Y - 20) < 0.001))
        Assert.Equal(-5.0, O.Min(Function(X) X.END_P_Z_VALUE), 3)
        Assert.False(D.Visible)
    End Sub

    <Fact>
    Sub Zarezat_po_spirale_a_rozist_prida_profil()
        PRIPRAV()
        F.ZarezaťPoŠpiraleARozísťToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_zarezat_po_spirale_a_rozist
        KLIK_BOD(10, 20)
        ' RETAZEC_CHYBY is passed as the failure message, so a failed check shows the error text
        ' the form computed.
        Assert.True(F.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_VYSTUP.LEGITIMITA, F.FORMULAR_ZAREZAT_PO_SPIRALE_A_ROZIST_VYSTUP.RETAZEC_CHYBY)
        D.TextBox1.Text = "ROZIST"
        D.Button2.PerformClick()

        Assert.Single(F.UNIVERZALNY_PROFIL)
        Assert.Equal("ROZIST", F.UNIVERZALNY_PROFIL(0).NAZOV)
        Dim O = F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV
        Assert.NotEmpty(O)
        ' zacina zarezanim pri strede a koncom sa rozide najviac po vonkajsi priemer 400
        Assert.True(O.All(Function(X) F.DLZKA_USECKY(X.END_P, BOD(10, 20)) <= 200 + 0.001))
        Assert.Equal(-5.0, O.Min(Function(X) X.END_P_Z_VALUE), 3)
        Assert.False(D.Visible)
    End Sub

    <Fact>
    Sub Objekt_wave_na_kliknutej_usecke_prida_profil()
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 200, 0)})
        F.ObjektWaveToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_objekt_wave
        ' The click at (100, 0) picks the 200-long segment as the input line, and a valid output
        ' is expected at once.
        KLIK(100, 0)
        Assert.True(F.FORMULAR_OBJEKT_WAVE_VSTUPNA_L_DEFINOVANA)
        Assert.True(F.FORMULAR_OBJEKT_WAVE_VYSTUP.LEGITIMITA, F.FORMULAR_OBJEKT_WAVE_VYSTUP.RETAZEC_CHYBY)
        D.CheckBox_tvorit_profil.Checked = True
        D.TextBox1.Text = "WAVE"
        D.Button2.PerformClick()

        Assert.Single(F.UNIVERZALNY_PROFIL)
        Assert.Equal("WAVE", F.UNIVERZALNY_PROFIL(0).NAZOV)
        Assert.NotEmpty(F.UNIVERZALNY_PROFIL(0).POLE_OBJEKTOV)
        Assert.False(D.Visible)
    End Sub

    <Fact>
    Sub Nabeh_z_normaly_po_kliku_na_normalu_ukaze_nastroj_polomeru_R()
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 0, 40)})
        F.NábehovéParametreZNormályToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_nabeh_vybeh_normala
        KLIK(0, 20)
        Assert.True(F.NABEHOVE_PARAMETRE_Z_NORMALY_NORMALA_DEFINOVANA)
        ' Clicking the normal shows the tool at radius 10. Changing NumericUpDown_R_nastroj
        ' updates NABEHOVE_PARAMETRE_Z_NORMALY_NASTROJ at once, without another click.
        Assert.Equal(10.0, F.NABEHOVE_PARAMETRE_Z_NORMALY_NASTROJ.Polomer, 6)
        D.NumericUpDown_R_nastroj.Value = 6
        Assert.Equal(6.0, F.NABEHOVE_PARAMETRE_Z_NORMALY_NASTROJ.Polomer, 6)
        Assert.True(F.NABEHOVE_PARAMETRE_Z_NORMALY_OBLUK.Polomer > 0)
        D.Close()
        ' Closing the dialog must clear NABEHOVE_PARAMETRE_Z_NORMALY. Otherwise later canvas
        ' clicks would still go to this tool.
        Assert.False(F.NABEHOVE_PARAMETRE_Z_NORMALY)
    End Sub

    <Fact>
    Sub Interpolacia_usecky_po_vybere_usecky_a_startu_ukaze_nabeh_a_nastroj()
        PRIPRAV()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 100, 0)})
        F.InterpoláciaUseckaToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_interpolacia_priamka
        ' The first click picks the segment and the second sets the start point on it at (0, 0).
        ' Only after both are the lead-in and tool graphics built.
        KLIK(50, 0)
        KLIK(0, 0)
        Assert.True(F.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD_DEFINOVANY)
        ROVNAKY_BOD(0, 0, F.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD)
        Assert.Equal(10.0, F.LINEARNA_INTERPOLACIA_NASTROJ_OUT_NABEH.Polomer, 6)
        D.NumericUpDown_R_nastroj.Value = 6
        Assert.Equal(6.0, F.LINEARNA_INTERPOLACIA_NASTROJ_OUT_NABEH.Polomer, 6)
        D.Close()
    End Sub

    <Fact>
    Sub Interpolacia_obluka_menej_ako_360_po_vybere_obluka_a_startu_ukaze_nastroj()
        PRIPRAV()
        F.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC({OBLUK(0, 0, 50, 0, 180)})
        F.VlastnostiInterpolacieCNCToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_vlastnosti_interpolacie_menej_ako_360
        ' (0, 50) picks the half arc, and (50, 0), its start, is the start point.
        ' VLASTNOSTI_INTERPOLACIE_OBLUKU_FAZA then reads 1.
        KLIK(0, 50)
        KLIK(50, 0)
        Assert.True(F.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD_DEFINOVANY)
        Assert.Equal(1, F.VLASTNOSTI_INTERPOLACIE_OBLUKU_FAZA)
        Assert.Equal(10.0, F.GRAFIKA_NASTROJ_IN_START.Polomer, 6)
        D.NumericUpDown_R_nastroj.Value = 6
        Assert.Equal(6.0, F.GRAFIKA_NASTROJ_IN_START.Polomer, 6)
        D.Close()
        Assert.False(F.VLASTNOSTI_INTERPOLACIE_OBLUKU)
    End Sub

    <Fact>
    Sub Porovnanie_dvoch_bodov_z_klikov_ukaze_vzdialenosti()
        PRIPRAV()
        F.PorovnajToolStripMenuItem.PerformClick()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_porovnaj_body
        ' Each panel arms the pick of one point, A or B, and the following canvas click supplies
        ' it.
        UDALOST(D.Panel_bod_A, "OnClick")
        KLIK(10, 10)
        UDALOST(D.Panel_bod_B, "OnClick")
        KLIK(40, 50)

        ' From (10, 10) to (40, 50) the offsets are 30 and 40, and the distance is √(30² + 40²) =
        ' 50. One point marker is added for each point.
        Assert.Equal(50.0, CDbl(D.Vzdialenost_X_Y.Text), 6)
        Assert.Equal(30.0, CDbl(D.Vzdialenost_X.Text), 6)
        Assert.Equal(40.0, CDbl(D.Vzdialenost_Y.Text), 6)
        Assert.Equal(2, F.ZNACKA_BODU.Length)
        D.Button1.PerformClick()
        ' Button1 must turn off both capture flags, so no later click is taken as point A or B.
        Assert.False(F.ZACHYTAVANIE_BODU_PRE_POROVNANIE_A Or F.ZACHYTAVANIE_BODU_PRE_POROVNANIE_B)
    End Sub

    ''' <summary>
    ''' Gathers every control under C depth-first, each parent before its children, so controls
    ''' nested in containers are found too.
    ''' </summary>
    Private Shared Function VSETKY_OVLADACE(ByVal C As Control) As List(Of Control)
        Dim V As New List(Of Control)
        For Each D As Control In C.Controls
            V.Add(D)
            V.AddRange(VSETKY_OVLADACE(D))
        Next
        Return V
    End Function

    <Fact>
    Sub Import_DXF_nacita_usecku_a_obluk_vrstvy_s_nazvom_geometrie()
        PRIPRAV()
        Dim CESTA = Path.Combine(Path.GetTempPath(), "cad_ulohy_b_import.dxf")
        ' A minimal DXF ENTITIES section in group code and value pairs: 0 starts an entity, 8 is
        ' its layer, 10/20 and 11/21 are coordinates, 40 is the radius, and 50/51 are the arc's
        ' start and end angles in degrees.
        File.WriteAllLines(CESTA, {"0", "SECTION", "2", "ENTITIES",
                                   "0", "LINE", "8", "OBRYS", "10", "0.0", "20", "0.0", "11", "50.0", "21", "0.0",
                                   "0", "ARC", "8", "OBRYS", "10", "50.0", "20", "20.0", "40", "20.0", "50", "270.0", "51", "360.0",
                                   "0", "ENDSEC", "0", "EOF"})
        Try
            UDALOST(F.Panel_DXF_import, "OnClick")
            Dim D = WindowsApplication1.My.MyProject.Forms.Form_dxf_import
            ' v dialogu suborov sa cesta zada do pola nazvu suboru a stlaci sa Open
            Dim OTVOR As Action(Of Form) = Sub(O)
                                               Dim OVLADACE = VSETKY_OVLADACE(O)
                                               ' The exact type check skips controls derived from
                                               ' ComboBox. The editable DropDown combo is taken as
                                               ' the file name field of the open dialog.
                                               OVLADACE.OfType(Of ComboBox)().First(Function(C) C.GetType() Is GetType(ComboBox) And C.DropDownStyle = ComboBoxStyle.DropDown).Text = CESTA
                                               ' The ampersand is stripped because it only marks
                                               ' the keyboard mnemonic in the button caption.
                                               OVLADACE.OfType(Of Button)().First(Function(B) B.Text.Replace("&", "") = "Open").PerformClick()
                                           End Sub
            ' subor bez geometrie sa otvori bez chyby a zoznam ostane prazdny
            Dim DXF = File.ReadAllLines(CESTA)
            File.WriteAllLines(CESTA, {"0", "SECTION", "2", "ENTITIES", "0", "ENDSEC", "0", "EOF"})
            V_MODALNOM(AddressOf D.Button_open_dxf.PerformClick, OTVOR)
            Assert.Equal(0, D.ListBox1.Items.Count)
            File.WriteAllLines(CESTA, DXF)
            V_MODALNOM(AddressOf D.Button_open_dxf.PerformClick, OTVOR)
            ' Both entities sit on the single layer "OBRYS", so the list shows one row.
            Assert.Equal(1, D.ListBox1.Items.Count)
            D.TextBox_nazov_geomerie.Text = "DXF"
            Assert.Empty(SPRAVY(AddressOf D.Button_ok.PerformClick))

            Assert.Single(F.PRIAMKA)
            ' Imported elements are named by kind and running index, followed by the geometry
            ' name: "L0 DXF" and "K0 DXF".
            Assert.Equal("L0 DXF", F.PRIAMKA(0).Nazov)
            Assert.Equal(50.0, F.DLZKA_USECKY(F.PRIAMKA(0)), 3)
            Assert.Single(F.KRUZNICA)
            Assert.Equal("K0 DXF", F.KRUZNICA(0).nazov)
            ROVNAKY_BOD(50, 20, F.PARAMETER_C_STRED_KRUZNICE(F.KRUZNICA(0)))
            Assert.Equal(20.0, F.KRUZNICA(0).Polomer, 3)
            ' The arc from 270° to 360° around (50, 20) with radius 20 starts at (50, 20 − 20) =
            ' (50, 0) and ends at (50 + 20, 20) = (70, 20).
            ROVNAKY_BOD(50, 0, F.PARAMETER_C_START_P(F.KRUZNICA(0)))
            ROVNAKY_BOD(70, 20, F.PARAMETER_C_END_P(F.KRUZNICA(0)))
            Assert.False(D.Visible)

            ' LWPOLYLINE bez 42 pri prvom vrchole: oblukom je az druhy segment; SPLINE konci v poslednom bode
            File.WriteAllLines(CESTA, {"0", "SECTION", "2", "ENTITIES",
                                       "0", "LWPOLYLINE", "8", "OBRYS", "90", "3", "70", "0", "10", "0.0", "20", "0.0", "10", "10.0", "20", "0.0", "42", "1.0", "10", "20.0", "20", "0.0",
                                       "0", "SPLINE", "8", "OBRYS", "10", "0.0", "20", "30.0", "10", "10.0", "20", "30.0", "10", "20.0", "20", "30.0",
                                       "0", "ENDSEC", "0", "EOF"})
            UDALOST(F.Panel_DXF_import, "OnClick")
            D = WindowsApplication1.My.MyProject.Forms.Form_dxf_import
            D.CheckBox_LWPOLYLINE.Checked = True
            D.CheckBox_spline.Checked = True
            V_MODALNOM(AddressOf D.Button_open_dxf.PerformClick, OTVOR)
            Assert.Empty(SPRAVY(AddressOf D.Button_ok.PerformClick))
            Assert.Equal(2, F.KRUZNICA.Length)
            ' A bulge of 1.0 stored with the second vertex makes the segment from (10, 0) to (20,
            ' 0) a half circle centred at its midpoint, (15, 0). The first segment, from (0, 0) to
            ' (10, 0), stays straight.
            ROVNAKY_BOD(15, 0, F.PARAMETER_C_STRED_KRUZNICE(F.KRUZNICA(1)))
            Assert.Contains(F.PRIAMKA, Function(L) L.X1 = 0 And L.Y1 = 0 And L.X2 = 10 And L.Y2 = 0)
            ' The spline's points all lie on y = 30, and one imported segment must end at the last
            ' point, (20, 30).
            Assert.Contains(F.PRIAMKA, Function(L) Math.Abs(L.X2 - 20) < 0.001 And Math.Abs(L.Y2 - 30) < 0.001)
        Finally
            ' The temporary file is deleted even when an assert above fails.
            File.Delete(CESTA)
        End Try
    End Sub

End Class
