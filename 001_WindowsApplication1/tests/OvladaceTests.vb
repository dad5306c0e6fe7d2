''' <summary>
''' Ovladace dialogov, ktore nic nespajalo, menia model alebo vysledok
''' dialogu cez vlastne udalosti (Checked, PerformClick, KeyDown) predvolenych instancii programu.
''' Dialogy sa otvaraju z menu alebo panelov a prvky sa vyberaju klikmi do vykresu.
''' </summary>
Public Class OvladaceTests

    Private ReadOnly F As Form1 = SPUSTENY_FORM1()
    Private ReadOnly FORMY As WindowsApplication1.My.MyProject.MyForms = WindowsApplication1.My.MyProject.Forms

    ''' <summary>
    ''' Pohlad s mierkou 2: bod vykresu (x, y) je na paneli (400 + 2x, 500 - 2y), mimo stromu.
    ''' </summary>
    Sub New()
        POHLAD(400, 500, 2)
    End Sub

    <Fact>
    Sub Kota_priamky_typy_3_az_5_obnovia_nahlad_z_otocenej_priamky()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 30, 10)})
        F.PriamkaToolStripMenuItem.PerformClick()
        Dim D = FORMY.Form_KOTA_PRIAMKA
        D.Button2.PerformClick()
        KLIK(15, 5)
        D.Button3.PerformClick()
        KLIK_BOD(10, 20)
        ' The line is read from the drawing after the pick. It is the only segment, so index 0 is
        ' the segment the preview is built from.
        Dim L = F.PRIAMKA(0)
        Dim P = F.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD
        ROVNAKY_BOD(10, 20, P)

        ' The array is indexed by TYP - 3, so types 3, 4 and 5 use indices 0, 1 and 2.
        Dim TYPY() As RadioButton = {D.RadioButton_typ3, D.RadioButton_typ4, D.RadioButton_typ5}
        For TYP = 3 To 5
            ' The result is cleared on each pass, so the Equal below can only pass if setting
            ' Checked computes a fresh preview, not one left from the previous type.
            F.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK = Nothing
            TYPY(TYP - 3).Checked = True
            ' The expected graphics come from the segment after PREVRAT_PRIAMKU has reversed it.
            ' For types 3 to 5, the preview must match the reversed line, not the line as drawn
            ' from (0, 0) to (30, 10).
            Assert.Equal(F.KOTA_PRIAMKA_GRAFIKA(F.PREVRAT_PRIAMKU(L), P, TYP), F.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK)
        Next
        ' poloha mysi zapnuta bez dalsieho pohybu nad vykresom: kota ulozi bod pod mysou, z ktoreho je jej grafika
        UDALOST(F.Panel1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, NA_PANELI(5, 30).X, NA_PANELI(5, 30).Y, 0))
        ' The checkbox is turned on only after the mouse move to (5, 30), which is panel (410,
        ' 440). No later move happens, so that position is the one the dimension keeps.
        D.CheckBox_pozicia_mysi.Checked = True
        ' Button4 confirms the dialog. The new dimension is appended, which is why it is read at
        ' KOTA.Length - 1.
        D.Button4.PerformClick()
        ROVNAKY_BOD(5, 30, F.KOTA(F.KOTA.Length - 1).PRIAMKA_KOTA.UMIESTNENIE_P)
        ' Here only visibility is checked, not disposal as in the dialogs below.
        Assert.False(D.Visible)
    End Sub

    <Fact>
    Sub Rozdelit_priamku_Ok_nahradi_priamku_segmentmi()
        Dim L = USECKA(0, 0, 10, 0)
        L.Hrubka_Ciary = 2 : L.Typ_Ciary = Drawing2D.DashStyle.Dash
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(-5, -5, -5, 5), L})
        F.RozdeliťToolStripMenuItem.PerformClick()
        Dim D = FORMY.Form_rozdelit_priamku
        ' The click at (5, 0) is the midpoint of the line to split. Phase 1 shows that the line
        ' was picked.
        KLIK(5, 0)
        Assert.Equal(1, F.ROZDELENIE_PRIAMOK_FAZA)
        D.NumericUpDown_POCET_SEGMENTOV.Value = 4
        D.CheckBox_ponechat_tvoriaci_prvok.Checked = False
        D.Button2.PerformClick()

        Assert.Equal(5, F.PRIAMKA.Length)
        Assert.Equal(-5.0, F.PRIAMKA(0).X1)
        For I = 1 To 4
            Assert.Equal(2.5 * (I - 1), F.PRIAMKA(I).X1, 9)
            Assert.Equal(2.5 * I, F.PRIAMKA(I).X2, 9)
            Assert.Equal(0.0, F.PRIAMKA(I).Y2, 9)
            ' segment ma farbu, hrubku a typ ciary rozdelenej priamky
            Assert.Equal(Color.Black, F.PRIAMKA(I).FARBA)
            Assert.Equal(2, F.PRIAMKA(I).Hrubka_Ciary)
            Assert.Equal(Drawing2D.DashStyle.Dash, F.PRIAMKA(I).Typ_Ciary)
        Next
        Assert.False(F.ROZDELENIE_PRIAMOK)
    End Sub

    <Fact>
    Sub Specialna_kota_dvoch_priamok_Ok_ulozi_kotu_z_nahladu()
        ' Priamky sa krizuju v 0,0 pod 60 stupnami; blizsie konce lezia na 180 a 240 stupnoch, bod
        ' umiestnenia v ostrom uhle medzi nimi.
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(-5, 0, 20, 0), USECKA(-2.5, -2.5 * Math.Sqrt(3), 10, 10 * Math.Sqrt(3))})
        F.PriamkovaKota2ToolStripMenuItem.PerformClick()
        Dim D = FORMY.Form_KOTA_DVE_PRIAMKY_SPECIALNA
        D.Button1.PerformClick()
        KLIK(10, 0)
        D.Button2.PerformClick()
        KLIK(5, 5 * Math.Sqrt(3))
        D.Button3.PerformClick()
        ' The point (-8, -3) is at about 200.6 degrees, between the 180 and 240 degree ends named
        ' above.
        KLIK_BOD(-8, -3)
        Dim LA = F.PRIAMKA(0), LB = F.PRIAMKA(1)
        Dim P = F.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_BOD
        ROVNAKY_BOD(-8, -3, P)
        D.Button4.PerformClick()

        Assert.Single(F.KOTA)
        Assert.True(F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA_JE)
        ' The line picked second, LB, is stored as the secondary line.
        Assert.Equal(LB, F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA.SEKUNDARNA_L)
        Assert.Equal(60.0, F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA.GRAFIKA.HODNOTA, 6)
        ' The stored graphics must equal a fresh computation from LA, LB and the same placement
        ' point.
        Assert.Equal(F.KOTA_DVE_PRIAMKY_UHLOVA_SPECIALNA(LA, LB, P), F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA.GRAFIKA)
        ' Unlike the line dimension dialog, OK here disposes the dialog.
        Assert.True(D.IsDisposed)
    End Sub

    <Fact>
    Sub Premenovat_profil_zmeni_nazov_vybrateho_profilu()
        F.PRIPOJ_UNIVERZALNE_PROFILY({PROFIL_Z_BODOV("A", False, 0, 0, 10, 0), PROFIL_Z_BODOV("B", False, 0, 0, 10, 0)}, "P")
        F.OperacieSProfilomToolStripMenuItem.PerformClick()
        Dim D = FORMY.Form_operacie_s_profilom
        Assert.Equal({"P0", "P1"}, D.ListBox1.Items.Cast(Of String)().ToArray())
        D.ListBox1.SelectedIndex = 1

        ' InputBox: novy nazov sa zada do jeho pola a potvrdi tlacidlom OK.
        V_MODALNOM(Sub() D.Button4.PerformClick(),
                   Sub(VSTUP)
                       ' The first TextBox of the modal input form takes the new name, and its
                       ' AcceptButton confirms it.
                       VSTUP.Controls.OfType(Of TextBox)().First().Text = "OBRYS"
                       CType(VSTUP.AcceptButton, Button).PerformClick()
                   End Sub)

        ' Only the selected entry at index 1 is renamed. The model and the list box both show the
        ' change.
        Assert.Equal({"P0", "OBRYS"}, F.UNIVERZALNY_PROFIL.Select(Function(X) X.NAZOV))
        Assert.Equal("OBRYS", D.ListBox1.Items(1))
        D.Button1.PerformClick()
        Assert.True(D.IsDisposed)
    End Sub

    <Fact>
    Sub REF_interpolacie_priamky_zapise_bloky_nabehu_rezu_a_vybehu()
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(0, 0, 100, 0)})
        F.InterpoláciaUseckaToolStripMenuItem.PerformClick()
        Dim D = FORMY.Form_interpolacia_priamka
        KLIK(50, 0)
        KLIK(0, 0)
        Assert.True(F.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD_DEFINOVANY)
        D.Button2.PerformClick()

        ' Predvolene hodnoty dialogu: nastroj R10, nabeh aj vybeh R50 pod 45 stupnami, strana "Z vonku".
        Dim RIADKY() As String = D.RichTextBox1.Text.Split({Environment.NewLine, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        ' The text is split on both CRLF and LF with empty entries dropped, so the count of 8 does
        ' not depend on line endings. The blocks are a rapid move, a G41 approach, a lead-in arc
        ' ending at (0, 0), the cut to X100, a lead-out arc and line, and a G40 exit.
        Assert.Equal(8, RIADKY.Length)
        Assert.StartsWith("G00 X-50", RIADKY(0))
        Assert.StartsWith("G01 G41 D01 F200.0 X-60", RIADKY(1))
        Assert.StartsWith("G01 X-35", RIADKY(2))
        Assert.Equal("G03 X0 Y0 R50", RIADKY(3))
        Assert.Equal("G01 X100 Y0", RIADKY(4))
        Assert.StartsWith("G03 X135", RIADKY(5))
        Assert.EndsWith(" R50", RIADKY(5))
        Assert.StartsWith("G01 X160", RIADKY(6))
        Assert.StartsWith("G01 G40 X150", RIADKY(7))
        D.Close()
    End Sub

    <Fact>
    Sub Riadkovat_zaoblenie_pozitivny_negativny_obnovi_drahu_a_Esc_zavrie_dialog()
        F.PRIPOJ_UNIVERZALNE_PROFILY({PROFIL_Z_BODOV("STVOREC", True, 0, 0, 40, 0, 40, 40, 0, 40)}, "P")
        Dim P = NOVY_POSTUP(0, 0)
        NASTROJ(P.Panel_nastroj_freza, FORMY.Form_NASTROJ_FR_VAL, 10, 2)
        ' A double click on this operation panel opens the rounding dialog. VYBER_PROFIL with
        ' index 0 then adds the closed square.
        UDALOST(P.Panel_OPERACIE6, "OnDoubleClick")
        Dim D = FORMY.Form_OPERACIE_RIADKOVAT_ZAOBLENIE
        VYBER_PROFIL(D.Button_pridaj_profil, 0)
        Assert.True(F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE)

        F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR = Nothing
        ' The checkbox is toggled rather than set, so the handler runs whatever its default state
        ' is. Toggling back must change the first X coordinate.
        D.CheckBox_POZITIVNY_NEGATIVNY.Checked = Not D.CheckBox_POZITIVNY_NEGATIVNY.Checked
        Dim PRVA = F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR
        Assert.NotEmpty(PRVA)
        D.CheckBox_POZITIVNY_NEGATIVNY.Checked = Not D.CheckBox_POZITIVNY_NEGATIVNY.Checked
        Assert.NotEqual(PRVA(0).X_COOR, F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(0).X_COOR)

        ' Escape through OnKeyDown disposes the dialog and clears the form's open-dialog flag.
        UDALOST(D, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.True(D.IsDisposed)
        Assert.False(F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE)
    End Sub

End Class
