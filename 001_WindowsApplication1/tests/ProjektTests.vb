''' <summary>
''' Projekt ulozeny programom sa otvori dialogom Form_OpenFile rovnaky, a chybajuci
''' predvoleny subor da prazdny projekt ako NOVY_PROJEKT.
''' </summary>
Public Class ProjektTests

    <Fact>
    Sub Ulozeny_projekt_otvoreny_po_novom_projekte_sa_vrati_rovnaky()
        Dim F = SPUSTENY_FORM1()
        Dim O = WindowsApplication1.My.MyProject.Forms.Form_OpenFile

        ' The first point sets every listed field to a non-default value, and the second leaves
        ' the offsets and angle at their defaults. The round trip therefore covers both cases.
        F.BOD = {New Form1.B With {.X = 1.5, .Y = -2.25, .Popis = "B1", .FARBA = Color.FromArgb(10, 20, 30), .X_Posun = 3, .Y_Posun = 4, .Mierka = 2, .Uhol = 15, .ID = 7, .KOTVA = True},
                 New Form1.B With {.X = 8, .Y = 9, .Popis = "B2", .FARBA = Color.FromArgb(40, 50, 60), .Mierka = 1, .ID = 8}}
        F.PRIAMKA = {New Form1.USECKA With {.X1 = 0, .Y1 = 0, .X2 = 100, .Y2 = 0, .Nazov = "L1", .Typ_Ciary = Drawing2D.DashStyle.Dash, .Hrubka_Ciary = 3, .FARBA = Color.FromArgb(1, 2, 3), .ID = 11, .KOTVA = True},
                     New Form1.USECKA With {.X1 = 100, .Y1 = 0, .X2 = 100, .Y2 = 50.5, .Nazov = "L2", .Hrubka_Ciary = 1, .FARBA = Color.FromArgb(4, 5, 6), .ID = 12}}
        F.KRUZNICA = {New Form1.KRUH With {.X = 50, .Y = 50, .Polomer = 25.5, .START_UHOL = 30, .rozstupovy_uhol = 120, .nazov = "K1", .typ_ciary = Drawing2D.DashStyle.Dot, .hrubka_ciary = 2, .farba_ciary = Color.FromArgb(7, 8, 9), .ID = 13, .KOTVA = True}}
        ' Two views are defined with index 1 selected, so a load that reset the view index would
        ' change the serialized string.
        F.POHLAD = {New Form1.B With {.Popis = "POHLAD01", .X_Posun = 0, .Y_Posun = 0, .Mierka = 0.15},
                    New Form1.B With {.Popis = "POHLAD02", .X_Posun = 12.5, .Y_Posun = -7, .Mierka = 0.5, .Uhol = 45}}
        F.INDEX_POHLADU = 1

        ' One profile object is a segment and the other an arc, with opposite START_P_USED and
        ' END_P_USED flags and explicit normals, so each flag and normal must survive saving.
        Dim USEK As New Form1.OBJEKTY_PROFILU With {.JE_L = True, .L = New Form1.USECKA With {.X1 = 0, .Y1 = 0, .X2 = 100, .Y2 = 0}, .START_P = New Form1.B With {.X = 0, .Y = 0}, .END_P = New Form1.B With {.X = 100, .Y = 0}, .START_P_USED = True, .END_P_USED = False,
                                              .NORMALA_RIGHT = New Form1.USECKA With {.X1 = 50, .Y1 = 0, .X2 = 50, .Y2 = -10}, .NORMALA_LEFT = New Form1.USECKA With {.X1 = 50, .Y1 = 0, .X2 = 50, .Y2 = 10}}
        Dim OBLUK As New Form1.OBJEKTY_PROFILU With {.JE_K = True, .K = New Form1.KRUH With {.X = 100, .Y = 25, .Polomer = 25, .START_UHOL = 90, .rozstupovy_uhol = 90}, .START_P = New Form1.B With {.X = 100, .Y = 0}, .END_P = New Form1.B With {.X = 125, .Y = 25}, .START_P_USED = False, .END_P_USED = True,
                                               .NORMALA_RIGHT = New Form1.USECKA With {.X1 = 1, .Y1 = 2, .X2 = 3, .Y2 = 4}, .NORMALA_LEFT = New Form1.USECKA With {.X1 = 5, .Y1 = 6, .X2 = 7, .Y2 = 8}}
        ' The profile is named PROFIL1 after it is built, because the stock and the drilling
        ' operation refer to it only by that name.
        F.UNIVERZALNY_PROFIL = {F.UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV({USEK, OBLUK})}
        F.UNIVERZALNY_PROFIL(0).NAZOV = "PROFIL1"

        F.NULOVY_BOD = {New Form1.POCIATOK_FREZOVANIA With {.NAZOV = "NB1", .POCIATOK = New Form1.B With {.X = 5, .Y = 6}, .SMER = New Form1.B With {.X = 15, .Y = 6}}}
        F.POLOTOVAR = {New Form1.OBRABACI_POLOTOVAR With {.VSTUPNE_PARAMETRE_POLOTOVARU = New Form1.PARAMETRE_POLOTOVARU With {
            .NAZOV_POLOTOVARU = "POL1", .NAZOV_NUL_BODU = "NB1", .TYP = False, .NAZOV_PROFILU = "PROFIL1", .TYP_TRUE_PRIDAVOK_X = 1, .TYP_TRUE_PRIDAVOK_Y = 2,
            .TYP_FALSE_PARAMETER_X1 = -10, .TYP_FALSE_PARAMETER_Y1 = -20, .TYP_FALSE_PARAMETER_X2 = 110, .TYP_FALSE_PARAMETER_Y2 = 80, .PRIDAVOK_HORNY_Z = 0.5, .PRIDAVOK_SPODNY_Z = 1.5}}}

        ' Ako po OK dialogu polotovaru: vystupne parametre su spocitane zo vstupnych.
        F.POLOTOVAR(0).VYSTUPNE_PARAMETRE_POLOTOVARU = F.VYPOCITAJ_POLOTOVAR(F.POLOTOVAR(0).VSTUPNE_PARAMETRE_POLOTOVARU)

        ' Jeden nastroj (vrtak, kod 1) a jedna operacia (vrtanie, kod 11), ktorej drahu program vie spocitat.
        Dim VRTAK As New Form1.FREZOVACIE_OPERACIE With {.OPERACIA = 1, .CHLADENIE = New Form1.CHLADENIE_STR With {.VODA = True, .VZDUCH = True},
            .RETAZEC = {"VRTAK 8"}, .PREPINAC = {}, .CELE_CISLO = {1, 2000}, .PLAVAJUCE_CISLO = {8, 118.5}, .BODY = {}, .TVORIACE_PROFILY = {}, .PROFILY = {}}
        ' BODY holds the two drawing points, and the process below holds the zero-point object
        ' NB1.
        Dim VRTANIE As New Form1.FREZOVACIE_OPERACIE With {.OPERACIA = 11,
            .RETAZEC = {"VRTANIE", ""}, .PREPINAC = {True, False}, .CELE_CISLO = {3}, .PLAVAJUCE_CISLO = {-12.75, 2}, .BODY = {F.BOD(0), F.BOD(1)}, .TVORIACE_PROFILY = {"PROFIL1"}, .PROFILY = {}}
        F.POSTUP = {New Form1.OBRABACI_POSTUP With {.NAZOV_POSTUPU = "POSTUP1", .NUL_BOD = F.NULOVY_BOD(0), .OPERACIE_FREZA = {VRTAK, VRTANIE}}}

        F.FARBA_POZADIA = Color.FromArgb(200, 201, 202)
        F.GRID_FARBA_ZAMERIAVAC = Color.FromArgb(1, 1, 1)
        F.GRID_FARBA_TEXT = Color.FromArgb(2, 2, 2)
        F.GRID_FARBA_RAMCEK = Color.FromArgb(3, 3, 3)
        F.GRID_FARBA_POZADIE_RAMCEKU = Color.FromArgb(4, 4, 4)

        ' Ulozenie ako PROCEDURA_ULOZIT, bez dialogu.
        Dim ULOZENE As String = F.PRIPRAV_RETAZEC()
        Dim CESTA As String = Path.Combine(Path.GetTempPath(), "ProjektTests.silex")
        ' The final argument, False, overwrites any earlier file at this temp path instead of
        ' appending.
        Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(CESTA, ULOZENE, False)

        F.NOVY_PROJEKT()
        F.FARBA_POZADIA = Color.White
        F.GRID_FARBA_ZAMERIAVAC = Color.White
        F.GRID_FARBA_TEXT = Color.White
        F.GRID_FARBA_RAMCEK = Color.White
        F.GRID_FARBA_POZADIE_RAMCEKU = Color.White
        Assert.Empty(F.BOD)

        ' Otvorenie dialogom Otvorit z panela: vybraty subor sa nacita a Ok ho prevezme.
        V_MODALNOM(Sub() UDALOST(F.Panel_OPEN_FILE, "OnClick"),
                   Sub(D)
                       ' NACITAJ_SUBOR loads the file into the dialog's preview, whose circle
                       ' count is checked before Button_accept takes it over.
                       O.NACITAJ_SUBOR(CESTA)
                       Assert.Equal("1", O.Label_circles.Text.Split(":"c).Last().Trim())
                       O.Button_accept.PerformClick()
                   End Sub)

        ' Comparing the whole PRIPRAV_RETAZEC output covers every part of the project that the
        ' save writes.
        Assert.Equal(ULOZENE, F.PRIPRAV_RETAZEC())
        ' Nulovy bod postupu je v subore len menom; po otvoreni je to cely bod NB1.
        Assert.Equal(15.0, F.POSTUP(0).NUL_BOD.SMER.X)
        File.Delete(CESTA)
    End Sub

    <Fact>
    Sub Chybajuci_predvoleny_subor_da_prazdny_projekt()
        Dim F = SPUSTENY_FORM1()
        ' The state is made non-empty, with two views and index 1, so the assertions show that a
        ' failed default load replaces it.
        F.BOD = {New Form1.B With {.X = 1, .Popis = "B1"}}
        F.PRIAMKA = {New Form1.USECKA With {.X2 = 1}}
        F.POHLAD = {New Form1.B With {.Popis = "A", .Mierka = 3}, New Form1.B With {.Popis = "B", .Mierka = 4}}
        F.INDEX_POHLADU = 1
        F.FARBA_POZADIA = Color.FromArgb(9, 9, 9)
        ' Kota este nie je pole, ako pri starte programu pred nacitanim predvoleneho suboru.
        F.KOTA = Nothing

        ' Start programu s chybajucim predvolenym suborom; nastavenie a dialog Otvorit potom ako pred nim.
        Dim NASTAVENIE = WindowsApplication1.My.MyProject.Forms.Form_NASTAVENIA.TextBox_default_file
        ' The setting text and the open-dialog flag are saved first and restored in Finally, so
        ' later tests see the original default file.
        Dim SUBOR = NASTAVENIE.Text, DIALOG_OTVORENY = F.formular_uz_otvoreny_otvor_subor
        ' This file name is not expected to exist under the program's folders.
        NASTAVENIE.Text = "ProjektTests_chyba.silex"
        Try
            F.NACITAJ_DEAULT_FILE()
        Finally
            NASTAVENIE.Text = SUBOR
            F.PREVEZMI_FORMULARU_OTVOR_SUBOR(DIALOG_OTVORENY)
        End Try

        Assert.Empty(F.BOD)
        Assert.Empty(F.PRIAMKA)
        Assert.Empty(F.KRUZNICA)
        Assert.Empty(F.UNIVERZALNY_PROFIL)
        Assert.Empty(F.NULOVY_BOD)
        Assert.Empty(F.POLOTOVAR)
        Assert.Empty(F.POSTUP)
        ' After the failed load there is one view with scale 1, and the view index is reset to 0.
        Assert.Single(F.POHLAD)
        Assert.Equal(1.0, F.POHLAD(0).Mierka)
        Assert.Equal(0, F.INDEX_POHLADU)
        ' The background color is not part of the reset and keeps the value set before the load.
        Assert.Equal(Color.FromArgb(9, 9, 9), F.FARBA_POZADIA)
        ' Koty su prazdne pole ako po NOVY_PROJEKT, takze OK dialogov kot ich moze predlzit.
        Assert.Empty(F.KOTA)
    End Sub

End Class
