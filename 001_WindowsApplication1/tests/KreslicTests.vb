''' <summary>
''' KRESLIC kresli model v aktualnom pohlade, lavy klik ide do nastroja, strom sa
''' rozbaluje klikom a strihanie bezi z klikov nastroja.
''' </summary>
Public Class KreslicTests

    ''' <summary>
    ''' Pohlad s mierkou 2 a posunom tak, ze bod vykresu (x, y) je na paneli (100 + 2x, 170 - 2y),
    ''' nech je pociatok S (stred panela od Form1_Load) kdekolvek.
    ''' </summary>
    Private Function PRIPRAV_FORM1() As Form1
        Dim F = SPUSTENY_FORM1()
        F.NOVY_PROJEKT()
        POHLAD(100, 170, 2)
        F.STROM_ROZBALENE.Clear()
        F.SMOT = Drawing2D.SmoothingMode.None
        F.FARBA_POZADIA = Color.White
        F.ZRUS_VSETKY_INSTRUKCIE()
        Return F
    End Function

    Private Function ROVNAKA(ByVal A As Color, ByVal B As Color) As Boolean
        Return A.R = B.R And A.G = B.G And A.B = B.B
    End Function

    <Fact>
    Sub Model_sa_kresli_kam_ho_dava_pohlad_a_prazdny_nic()
        Dim F = PRIPRAV_FORM1()

        ' prazdny model: nahlad ukladaneho suboru (iba model) ma len farbu pozadia
        F.ULOZ_SUBOR_PROCEDURA = True
        F.KRESLIC()
        F.ULOZ_SUBOR_PROCEDURA = False
        For x = 0 To F.ULOZ_SUBOR_BITMAPA.Width - 1 Step 3
            For y = 0 To F.ULOZ_SUBOR_BITMAPA.Height - 1 Step 3
                Assert.True(ROVNAKA(F.ULOZ_SUBOR_BITMAPA.GetPixel(x, y), Color.White), "pixel " & x & "," & y)
            Next
        Next

        F.PRIAMKA = {New Form1.USECKA With {.X1 = 0, .Y1 = 0, .X2 = 50, .Y2 = 0, .FARBA = Color.Red, .Hrubka_Ciary = 1}}
        ' obluk od uhla 360 - 0 proti hodinam o 180: horny polkruh
        F.KRUZNICA = {New Form1.KRUH With {.X = 100, .Y = 0, .Polomer = 20, .START_UHOL = 0, .rozstupovy_uhol = 180, .farba_ciary = Color.Blue, .hrubka_ciary = 1}}
        F.BOD = {New Form1.B With {.X = 0, .Y = 40, .FARBA = Color.Lime}}
        F.KRESLIC()
        Dim M As Bitmap = F.BITMAPA_PANELU

        Assert.True(ROVNAKA(M.GetPixel(150, 170), Color.Red))
        Assert.True(ROVNAKA(M.GetPixel(300, 130), Color.Blue))
        Assert.False(ROVNAKA(M.GetPixel(300, 210), Color.Blue))
        Assert.True(ROVNAKA(M.GetPixel(100, 90), Color.Lime))
        Assert.True(ROVNAKA(M.GetPixel(150, 150), Color.White))
    End Sub

    ''' <summary>
    ''' Klik na ovladaci prvok cez jeho OnClick, teda cez udalost Click a jej pripojene obsluhy.
    ''' </summary>
    Private Sub KLIKNI(ByVal C As Control, ByVal X As Integer, ByVal Y As Integer)
        Dim ON_CLICK = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ON_CLICK.Invoke(C, New Object() {New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0)})
    End Sub

    <Fact>
    Sub Klik_bodom_prida_bod_a_klik_na_strom_rozbali_uzol_a_otvori_nastavenie()
        Dim F = PRIPRAV_FORM1()
        F.ZAVED_INSTRUKCIU_KRESLENIE_BODU()
        ' panel (160, 110) je v pohlade bod (30, 30)
        KLIKNI(F.Panel1, 160, 110)
        Assert.Single(F.BOD)
        Assert.Equal(30.0, F.BOD(0).X, 6)
        Assert.Equal(30.0, F.BOD(0).Y, 6)
        F.ZRUS_VSETKY_INSTRUKCIE()

        ' prvy riadok stromu je skupina bodov: klik ju rozbali, klik na bod otvori jeho nastavenie
        F.KRESLIC()
        Dim SKUPINA = F.STROM_UZLY(0)
        KLIKNI(F.Panel1, SKUPINA.ZNAK.X + 4, SKUPINA.ZNAK.Y + 4)
        Assert.Contains("S0", F.STROM_ROZBALENE)
        Dim UZOL_BODU = F.STROM_UZLY(1)
        Assert.Equal(1, UZOL_BODU.TYP)
        KLIKNI(F.Panel1, UZOL_BODU.OBDLZNIK.Right - 4, UZOL_BODU.OBDLZNIK.Y + 4)
        Assert.True(F.FORMULAR_BOD_SETTING_ZOBRAZENY)
        Assert.Equal("0", WindowsApplication1.My.MyProject.Forms.Form_bod_setting.Label_INDEX.Text)
        WindowsApplication1.My.MyProject.Forms.Form_bod_setting.NumericUpDown_X.Value = 12
        Assert.Equal(12.0, F.BOD(0).X)
        WindowsApplication1.My.MyProject.Forms.Form_bod_setting.Close()
    End Sub

    <Fact>
    Sub Strihanie_z_klikov_ostrihá_usecku_po_priesecnik()
        Dim F = PRIPRAV_FORM1()
        ' vodorovna usecka (0,0)-(100,0) a zvisla (50,-50)-(50,50) sa pretinaju v (50,0)
        F.PRIAMKA = {New Form1.USECKA With {.X1 = 0, .Y1 = 0, .X2 = 100, .Y2 = 0, .FARBA = Color.Black, .Hrubka_Ciary = 1, .ID = 1},
                     New Form1.USECKA With {.X1 = 50, .Y1 = -50, .X2 = 50, .Y2 = 50, .FARBA = Color.Black, .Hrubka_Ciary = 1, .ID = 2}}
        KLIKNI(F.Panel_CUTTING, 1, 1)
        Assert.True(F.STRIHANIE_PRVKOV)
        ' klik na koniec usecky (100, 0): panel (300, 170); nic sa nestrihá
        KLIKNI(F.Panel1, 300, 170)
        Assert.Equal(2, F.PRIAMKA.Length)
        Assert.Equal(100.0, F.PRIAMKA(0).X2)
        ' klik na vodorovnu usecku v (75, 0): panel (250, 170); odstrihne sa cast od priesecnika po koniec
        KLIKNI(F.Panel1, 250, 170)
        Dim VODOROVNE = F.PRIAMKA.Where(Function(L) L.Y1 = 0 And L.Y2 = 0).ToArray()
        Assert.Single(VODOROVNE)
        Assert.Equal(50.0, Math.Max(VODOROVNE(0).X1, VODOROVNE(0).X2), 6)
        Assert.Equal(0.0, Math.Min(VODOROVNE(0).X1, VODOROVNE(0).X2), 6)
        KLIKNI(F.Panel_CUTTING, 1, 1)
        Assert.False(F.STRIHANIE_PRVKOV)
    End Sub

End Class
