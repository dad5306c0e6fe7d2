''' <summary>
''' Chyby najdene prechodom spusteneho programu ako ho pouziva pouzivatel (panel, kliky do vykresu,
''' OK dialogu), po ich oprave.
''' </summary>
Public Class QaCadTests
    Implements IDisposable

    Private ReadOnly F As Form1 = SPUSTENY_FORM1()

    Sub New()
        F.ZRUS_VSETKY_INSTRUKCIE()
        F.NOVY_PROJEKT()
        F.POHLAD(0).Mierka = 2
        F.GRID_LOCKING = False
        F.MAGNET = False
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        F.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    Private Sub MYS(ByVal NAZOV As String, ByVal TLACIDLO As MouseButtons, ByVal X As Double, ByVal Y As Double)
        Dim P As Point = Point.Round(F.BOD_NA_PANELI(X, Y))
        UDALOST(F.Panel1, NAZOV, New MouseEventArgs(TLACIDLO, 1, P.X, P.Y, 0))
    End Sub

    ''' <summary>
    ''' Klik na bod vykresu (X, Y); ak ho otvori vyberovy formular, potvrdi v nom bod roviny.
    ''' </summary>
    Private Sub KLIKNI(ByVal X As Double, ByVal Y As Double)
        MYS("OnMouseMove", MouseButtons.None, X, Y)
        MYS("OnClick", MouseButtons.Left, X, Y)
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_detekovane_klikom
        If D.Visible Then
            D.ListBox1.SelectedIndex = Array.FindIndex(F.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE, Function(B) B.Popis = "PLANE_POINT")
            UDALOST(D.Button_ok, "OnClick")
        End If
    End Sub

    ''' <summary>
    ''' Zaoblenie dvoch useciek (OK dialogu Form_zaobli_hranu) je vlastny krok historie: krok spat
    ''' hned po nom vrati neostrihany roh bez oblúka, nie stav pred nakreslenim rohu.
    ''' </summary>
    <Fact>
    Sub Krok_spat_po_zaobleni_vrati_roh_pred_zaoblenim()
        Assert.Empty(SPRAVY(Sub()
                                UDALOST(F.Panel_kreslenie_useka, "OnClick")
                                KLIKNI(0, 0)
                                KLIKNI(50, 0)
                                KLIKNI(50, 50)
                                MYS("OnMouseDown", MouseButtons.Right, 0, 0)
                                MYS("OnMouseUp", MouseButtons.Right, 0, 0)
                                F.ContextMenuStrip1.Close()
                                F.ZRUS_VSETKY_INSTRUKCIE()
                                UDALOST(F.Panel_RADIUS_TWO_LINES, "OnClick")
                                KLIKNI(25, 0)
                                KLIKNI(50, 25)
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
