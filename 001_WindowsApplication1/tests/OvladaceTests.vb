Imports System.Reflection

''' <summary>
''' Issue 12 a issue 10 (bod 2): ovladace dialogov, ktore nic nespajalo, menia model alebo vysledok
''' dialogu cez vlastne udalosti (Checked, PerformClick, KeyDown) predvolenych instancii programu.
''' </summary>
Public Class OvladaceTests

    Private ReadOnly F As Form1 = WindowsApplication1.My.MyProject.Forms.Form1

    Private Shared Function USECKA(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double) As Form1.USECKA
        Return New Form1.USECKA With {.X1 = X1, .Y1 = Y1, .X2 = X2, .Y2 = Y2}
    End Function

    <Fact>
    Sub Kota_priamky_typy_3_az_5_obnovia_nahlad_z_otocenej_priamky()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KOTA_PRIAMKA
        Dim L = USECKA(0, 0, 30, 10)
        Dim P As New Form1.B With {.X = 10, .Y = 20}
        F.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L = L
        F.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_PRIMARNA_L_DEFINOVANY = True
        F.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_BOD = P
        F.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_UMIESTNENIE_KOTY_DEFINOVANY = True

        Dim TYPY() As RadioButton = {D.RadioButton_typ3, D.RadioButton_typ4, D.RadioButton_typ5}
        For TYP = 3 To 5
            F.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK = Nothing
            TYPY(TYP - 3).Checked = True
            Assert.Equal(F.KOTA_PRIAMKA_GRAFIKA(F.PREVRAT_PRIAMKU(L), P, TYP), F.FORMULAR_KOTOVACI_PRVOK_PRIAMKA_VYSLEDOK)
        Next
        D.Close()
    End Sub

    <Fact>
    Sub Rozdelit_priamku_Ok_nahradi_priamku_segmentmi()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_rozdelit_priamku
        F.BOD = {}
        F.KRUZNICA = {}
        F.PRIAMKA = {USECKA(-5, -5, -5, 5), USECKA(0, 0, 10, 0)}
        F.PRIAMKA(0).ID = 11111111
        F.PRIAMKA(1).ID = 22222222
        F.ROZDELENIE_PRIAMOK = True
        F.ROZDELENIE_PRIAMOK_FAZA = 1
        F.ROZDELENIE_PRIAMOK_PRIAMKA_INDEX = 1
        D.Show()
        D.NumericUpDown_POCET_SEGMENTOV.Value = 4
        D.CheckBox_ponechat_tvoriaci_prvok.Checked = False
        D.Button2.PerformClick()

        Assert.Equal(5, F.PRIAMKA.Length)
        Assert.Equal(-5.0, F.PRIAMKA(0).X1)
        For I = 1 To 4
            Assert.Equal(2.5 * (I - 1), F.PRIAMKA(I).X1, 9)
            Assert.Equal(2.5 * I, F.PRIAMKA(I).X2, 9)
            Assert.Equal(0.0, F.PRIAMKA(I).Y2, 9)
        Next
        Assert.False(F.ROZDELENIE_PRIAMOK)
    End Sub

    <Fact>
    Sub Specialna_kota_dvoch_priamok_Ok_ulozi_kotu_z_nahladu()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_KOTA_DVE_PRIAMKY_SPECIALNA
        ' Priamky sa krizuju v 0,0 pod 60 stupnami; blizsie konce lezia na 180 a 240 stupnoch, bod
        ' umiestnenia v ostrom uhle medzi nimi.
        Dim LA = USECKA(-5, 0, 20, 0)
        Dim LB = USECKA(-2.5, -2.5 * Math.Sqrt(3), 10, 10 * Math.Sqrt(3))
        Dim P As New Form1.B With {.X = -8, .Y = -3}
        F.KOTA = {}
        F.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L = LA
        F.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_PRIMARNA_L_DEFINOVANY = True
        F.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L = LB
        F.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_SEKUNDARNA_L_DEFINOVANA = True
        F.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_BOD = P
        F.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_SPEC_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = True
        D.Show()
        D.Button4.PerformClick()

        Assert.Single(F.KOTA)
        Assert.True(F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA_JE)
        Assert.Equal(LB, F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA.SEKUNDARNA_L)
        Assert.Equal(60.0, F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA.GRAFIKA.HODNOTA, 6)
        Assert.Equal(F.KOTA_DVE_PRIAMKY_UHLOVA_SPECIALNA(LA, LB, P), F.KOTA(0).UHLOVA_DVE_PRIAMKY_KOTA.GRAFIKA)
        Assert.True(D.IsDisposed)
    End Sub

    <Fact>
    Sub Premenovat_profil_zmeni_nazov_vybrateho_profilu()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_operacie_s_profilom
        Dim O As New Form1.OBJEKTY_PROFILU With {.JE_L = True, .L = USECKA(0, 0, 10, 0), .START_P = New Form1.B, .END_P = New Form1.B With {.X = 10}}
        F.UNIVERZALNY_PROFIL = {F.UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV({O}), F.UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV({O})}
        F.UNIVERZALNY_PROFIL(0).NAZOV = "P1"
        F.UNIVERZALNY_PROFIL(1).NAZOV = "P2"
        D.ListBox1.Items.Clear()
        D.ListBox1.Items.AddRange({"P1", "P2"})
        D.Show()
        D.ListBox1.SelectedIndex = 1

        ' InputBox: novy nazov sa zada do jeho pola a potvrdi tlacidlom OK.
        Dim CASOVAC As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler CASOVAC.Tick, Sub()
                                     CASOVAC.Stop()
                                     Dim VSTUP As Form = Application.OpenForms.Cast(Of Form)().Last()
                                     VSTUP.Controls.OfType(Of TextBox)().First().Text = "OBRYS"
                                     CType(VSTUP.AcceptButton, Button).PerformClick()
                                 End Sub
        CASOVAC.Start()
        D.Button4.PerformClick()

        Assert.Equal({"P1", "OBRYS"}, F.UNIVERZALNY_PROFIL.Select(Function(X) X.NAZOV))
        Assert.Equal("OBRYS", D.ListBox1.Items(1))
        D.Button1.PerformClick()
        Assert.True(D.IsDisposed)
    End Sub

    <Fact>
    Sub REF_interpolacie_priamky_zapise_bloky_nabehu_rezu_a_vybehu()
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_interpolacia_priamka
        F.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA = USECKA(0, 0, 100, 0)
        F.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA_DEFINOVANA = True
        F.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD = New Form1.B
        F.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD_DEFINOVANY = True
        D.Show()
        D.Button2.PerformClick()

        ' Predvolene hodnoty dialogu: nastroj R10, nabeh aj vybeh R50 pod 45 stupnami, strana "Z vonku".
        Dim RIADKY() As String = D.RichTextBox1.Text.Split({Environment.NewLine, vbLf}, StringSplitOptions.RemoveEmptyEntries)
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
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_OPERACIE_RIADKOVAT_ZAOBLENIE
        F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE = True
        F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_FORMULAR_ZOBRAZENY = True
        F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED = {}
        D.Show()
        F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PREMENNE_DOSADENE_DO_FORMULARU = True

        F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR = Nothing
        D.CheckBox_POZITIVNY_NEGATIVNY.Checked = False
        Dim NEGATIVNY = F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR
        Assert.NotEmpty(NEGATIVNY)
        D.CheckBox_POZITIVNY_NEGATIVNY.Checked = True
        Assert.NotEqual(NEGATIVNY(0).X_COOR, F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR(0).X_COOR)

        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(D, New Object() {New KeyEventArgs(Keys.Escape)})
        Assert.True(D.IsDisposed)
        Assert.False(F.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE)
    End Sub

End Class
