''' <summary>
''' Issue 2: program sa spusti a otvoreny subor sa rozdeli na riadky, zafarbi a premeni na drahu.
''' </summary>
<Collection("Editor")>
Public Class StartTesty

    <Fact>
    Sub Program_sa_spusti_s_pravidlami_a_prazdnym_dokumentom()
        Editor.Spusti(Sub()
                          Dim f = Editor.NoveOkno()
                          Dim pravidla = f.HI_AR.Select(Function(h) h.MENO).ToList()
                          For Each adresa In "GMFXYZIJKPQRSHT"
                              Assert.Contains("FANUC_" & adresa, pravidla)
                          Next
                          Assert.Equal(1, f.RETAZEC.Count)
                          Assert.Equal(0, f.RETAZEC(0).RIADOK.Count)
                          Assert.NotNull(f.Icon)
                          Assert.NotNull(f.Panel_open_file.BackgroundImage)
                          Assert.Equal({0, 1, 2, 3, 81, 82, 83, 84, 80}, CType(Editor.Pole(f, "ZOZNAM_TYPOV_POSUVU"), Integer()))
                      End Sub)
    End Sub

    <Fact>
    Sub Otvoreny_subor_je_rozdeleny_na_riadky_a_adresy_su_zafarbene()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          Editor.Otvor(f, "G0 X0 Y0 Z5", "G1 Z-1 F100", "G1 X10")
                          Assert.Equal("G0 X0 Y0 Z5|G1 Z-1 F100|G1 X10", Editor.Text(f))
                          Dim x = f.RETAZEC(2).RIADOK(3)
                          Dim cislo = f.RETAZEC(2).RIADOK(4)
                          Assert.Equal("X", x.CH)
                          Assert.Equal(f.HI_AR.First(Function(h) h.MENO = "FANUC_X").FARBA_TEXTU.ToArgb(), x.FARBA_TEXTU.ToArgb())
                          Assert.NotEqual(cislo.FARBA_TEXTU.ToArgb(), x.FARBA_TEXTU.ToArgb())
                          Assert.Equal(Color.Black.ToArgb(), cislo.FARBA_TEXTU.ToArgb())
                      End Sub)
    End Sub

    <Fact>
    Sub Draha_z_G0_a_dvoch_G1_konci_v_bodoch_programu()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          Editor.Otvor(f, "G0 X0 Y0 Z5", "G1 Z-1 F100", "G1 X10")
                          Dim n = Editor.G54()
                          Assert.Equal({n(0), n(1), n(2) + 5}, Editor.KoniecRiadku(f, 0))
                          Assert.Equal({n(0), n(1), n(2) - 1}, Editor.KoniecRiadku(f, 1))
                          Assert.Equal({n(0) + 10, n(1), n(2) - 1}, Editor.KoniecRiadku(f, 2))
                      End Sub)
    End Sub

End Class
