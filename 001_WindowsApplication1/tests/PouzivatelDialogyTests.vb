''' <summary>
''' Dialogy otvorene z panelov a kontextoveho menu ako ich otvara pouzivatel,
''' vybery klikmi do vykresu, OK so zaznamom historie (krok spat vrati stav pred nim) a zrusenie.
''' </summary>
Public Class PouzivatelDialogyTests
    Implements IDisposable

    Private ReadOnly F As Form1 = SPUSTENY_FORM1()
    Private ReadOnly FORMY As WindowsApplication1.My.MyProject.MyForms = WindowsApplication1.My.MyProject.Forms

    Sub New()
        POHLAD(400, 500, 2)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        F.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    ''' <summary>
    ''' Nulovy bod z kontextoveho menu; krok spat po jeho OK ho odoberie. Zrusenie po prvom vybere
    ''' ukonci definiciu: dalsi klik do vykresu uz neotvori vyberovy formular.
    ''' </summary>
    <Fact>
    Sub Nulovy_bod_z_kontextoveho_menu_krok_spat_a_zrusenie()
        F.ToolStrip_NULOVY_BOD.PerformClick()
        Dim D = FORMY.Form_NULOVY_BOD
        Assert.True(D.Visible)
        KLIK_BOD(10, 20)
        KLIK_BOD(30, 20)
        D.TextBox1.Text = "NB_Q"
        Assert.Empty(SPRAVY(Sub() UDALOST(D.Button_ok, "OnClick")))
        Assert.Single(F.NULOVY_BOD)
        Assert.Empty(SPRAVY(Sub() UDALOST(F.Panel_BACKWARD, "OnClick")))
        Assert.Empty(F.NULOVY_BOD)

        UDALOST(F.Panel_NUL_BOD, "OnClick")
        KLIK_BOD(10, 20)
        UDALOST(FORMY.Form_NULOVY_BOD.Button_zrus, "OnClick")
        Assert.False(F.DEFINICIA_NULOVEHO_BODU_POCIATOK_DEFINOVANY)
        KLIK(30, 20)
        Assert.False(FORMY.Form_detekovane_klikom.Visible)
        Assert.Empty(F.NULOVY_BOD)
    End Sub

    ''' <summary>
    ''' Usecka kliknuta pri ukladani skriatka dvakrat je v nom raz; vlozena s mierkou 2 je dvakrat
    ''' dlhsia a krok spat vlozenie odoberie.
    ''' </summary>
    <Fact>
    Sub Skriatok_dvakrat_kliknuty_prvok_ulozi_raz()
        Dim CESTA As String = Form_insert_sprite.PRIECINOK_SPRITE() & "QA_DVAKRAT"
        IO.File.Delete(CESTA)
        F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({USECKA(10, 10, 30, 10)})
        F.PROCEDURA_VYTVOR_HYSTORIU("Q")
        Assert.Empty(NULOVY_BOD("NB", 10, 10, 30, 10))
        UDALOST(F.Panel_save_sprite, "OnClick")
        KLIK(20, 10)
        KLIK(20, 10)
        FORMY.Form_ulozit_sprite.TextBox_nazov.Text = "QA_DVAKRAT"
        Assert.Empty(SPRAVY(Sub() UDALOST(FORMY.Form_ulozit_sprite.Button_ok, "OnClick")))

        UDALOST(F.Panel_insert_sprite, "OnClick")
        Dim D = FORMY.Form_insert_sprite
        D.ListBox1.SelectedItem = "QA_DVAKRAT"
        IO.File.Delete(CESTA)
        D.NumericUpDown_mierka.Value = 2
        KLIK(100, 50)
        Assert.Empty(SPRAVY(Sub() UDALOST(D.Button_ok, "OnClick")))
        Assert.Equal(2, F.PRIAMKA.Length)
        Dim L = F.PRIAMKA(1)
        Assert.Equal({100.0, 50.0, 140.0, 50.0}, {Math.Round(L.X1, 3), Math.Round(L.Y1, 3), Math.Round(L.X2, 3), Math.Round(L.Y2, 3)})
        Assert.Empty(SPRAVY(Sub() UDALOST(F.Panel_BACKWARD, "OnClick")))
        Assert.Single(F.PRIAMKA)
    End Sub

End Class
