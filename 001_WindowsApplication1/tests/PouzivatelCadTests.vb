''' <summary>
''' Chyby najdene prechodom spusteneho programu ako ho pouziva pouzivatel (panel, kliky do vykresu,
''' OK dialogu), po ich oprave.
''' </summary>
Public Class PouzivatelCadTests
    Implements IDisposable

    Private ReadOnly F As Form1 = SPUSTENY_FORM1()

    Sub New()
        POHLAD(400, 500, 2)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        F.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    ''' <summary>
    ''' Zaoblenie dvoch useciek (OK dialogu Form_zaobli_hranu) je vlastny krok historie: krok spat
    ''' hned po nom vrati neostrihany roh bez oblúka, nie stav pred nakreslenim rohu.
    ''' </summary>
    <Fact>
    Sub Krok_spat_po_zaobleni_vrati_roh_pred_zaoblenim()
        Assert.Empty(SPRAVY(Sub()
                                UDALOST(F.Panel_kreslenie_useka, "OnClick")
                                KLIK_BOD(0, 0)
                                KLIK_BOD(50, 0)
                                KLIK_BOD(50, 50)
                                PRAVY_KLIK()
                                F.ZRUS_VSETKY_INSTRUKCIE()
                                UDALOST(F.Panel_RADIUS_TWO_LINES, "OnClick")
                                KLIK(25, 0)
                                KLIK(50, 25)
                                Dim D = WindowsApplication1.My.MyProject.Forms.Form_zaobli_hranu
                                D.NumericUpDown1.Value = 10
                                D.Button_ok.PerformClick()
                            End Sub))
        Assert.Single(F.KRUZNICA)

        UDALOST(F.Panel_BACKWARD, "OnClick")

        Assert.Empty(F.KRUZNICA)
        Assert.Equal(2, F.PRIAMKA.Length)
        Assert.Equal(50.0, Math.Max(F.PRIAMKA(0).X1, F.PRIAMKA(0).X2), 3)
        Assert.Equal(0.0, Math.Min(F.PRIAMKA(1).Y1, F.PRIAMKA(1).Y2), 3)
    End Sub

End Class
