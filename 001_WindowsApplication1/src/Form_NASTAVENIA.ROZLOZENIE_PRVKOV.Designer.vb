Partial Class Form_NASTAVENIA
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox_fanuc_chladenie_vzduch_vypnut = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_zrusenie_korekcie_polomeru = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_krekcia_polomeru_zprava = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_krekcia_polomeru_zlava = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_vacsi_ako_180_ij = New System.Windows.Forms.RadioButton()
        Me.RadioButton_vacsi_ako_180_xyr = New System.Windows.Forms.RadioButton()
        Me.TextBox_fanuc_polomer_kruznice = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc = New System.Windows.Forms.TextBox()
        Me.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_program_stop = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_zavitovy_cyklus = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_cislo_riadku = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_vrtanie_hlbka_zaberu = New System.Windows.Forms.TextBox()
        Me.Label_fanuc_vrtanie_hlbka_zaberu = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_vrtat_degresivne = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_vrtanie_casova_vydrz = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_vrtanie_hlbka = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_vrtanie_nabeh = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_navrat_na_inicialnu_r = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_navrat_na_prejazd = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_navrtavanie_s_cas_vydrz = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_zrusenie_vrtacieho_cyklu = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_navrtavanie_obyc = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_nacitanie_dlzkovej_korekcie = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_koniec_suboru = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_zaciatok_suboru = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_nulovy_bod = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_absolutne_programovanie = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_vymena_nastroja = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_chladenie_voda_vypnut = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_koniec_programu = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_otacky_vypnut = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_vnutorne_chladenie_vypnut = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_vnutorne_chladenie_zapnut = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_chladenie_vzduch_zapnut = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_chladenie_voda_zapnut = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_otacky_vlavo = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_otacky_vpravo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_linearna_interpolacia = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_rychloposuv = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_cislo_programu = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_koniec_komentara = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_zaciatok_komentara = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_cislicovy_separator = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_posuv = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_korekcia_polomeru = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_otacky = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_fanuc_pozicia_nastroja = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBox_H_zrusenie_korekcie_polomeru = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.TextBox_H_korekcia_z_prava = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.TextBox_H_korekcia_z_lava = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.TextBox_H_pohyb_po_obluku = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.TextBox_H_stred_obluka = New System.Windows.Forms.TextBox()
        Me.Label_H_stred_obluka = New System.Windows.Forms.Label()
        Me.TextBox_H_kruhova_interpolacie_protismer_hr = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.TextBox_H_kruhova_interpolacie_smer_hr = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.TextBox_H_zavitovanie = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.TextBox_H_chladenie_vnutorne_voda_vyp = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TextBox_H_chladenie_vnutorne_voda_zap = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.TextBox_H_chladenie_vzduch_vyp = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TextBox_H_chladenie_vzduch_zap = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TextBox_H_stop_a_skok_na_blok1_M30 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TextBox_vreteno_vlavo_zap_kvapalina = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TextBox_vreteno_vpravo_zap_kvapalina = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TextBox_H_stop_otacaniu_vretena = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.TextBox_H_stop_a_skok_na_blok1_M2 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.TextBox_H_program_stop = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TextBox_H_vyvolanie_cyklu = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TextBox_H_volanie_cyklu = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TextBox_H_chladenie_voda_vyp = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox_H_chladenie_voda_zap = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TextBox_H_roztocenie_vretena_vlavo = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TextBox_H_roztocenie_vretena_vpravo = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TextBox_H_posuv = New System.Windows.Forms.TextBox()
        Me.Label_H_posuv = New System.Windows.Forms.Label()
        Me.TextBox_H_rychloposuv = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TextBox_H_linearna_interpolacia = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TextBox_H_premenna_cyklu_Q = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TextBox_H_vrtanie = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TextBox_H_definicia_cyklu = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TextBox_H_otacky = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TextBox_H_volanie_nastroja = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TextBox_H_polomer_nastroja = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TextBox_H_dlzka_nastroja = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TextBox_H_komentar = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TextBox_H_definicia_nastroja = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBox_H_bod_polotovaru2 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TextBox_H_bod_polotovaru1 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TextBox_H_jednotky = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TextBox_H_zaciatok_programu = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TextBox_default_file = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.CheckBox_zemeriavaci_kriz = New System.Windows.Forms.CheckBox()
        Me.CheckBox_pomocne_premenne = New System.Windows.Forms.CheckBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.NumericUpDown_min_ru = New System.Windows.Forms.NumericUpDown()
        Me.Panel_faba_ciary_koty = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Panel_faba_pohybliveho_prvku_koty = New System.Windows.Forms.Panel()
        Me.Panel_faba_pevneho_prvku_koty = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Labe_farba_primarnej_koty = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.NumericUpDown_cas_po_poslednom_vykresleni = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_H_koniec_programu = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDown_min_ru, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cas_po_poslednom_vykresleni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(857, 559)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_chladenie_vzduch_vypnut)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_zrusenie_korekcie_polomeru)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_krekcia_polomeru_zprava)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_krekcia_polomeru_zlava)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_polomer_kruznice)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc)
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_program_stop)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_zavitovy_cyklus)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_cislo_riadku)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_vrtanie_hlbka_zaberu)
        Me.TabPage1.Controls.Add(Me.Label_fanuc_vrtanie_hlbka_zaberu)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_vrtat_degresivne)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_vrtanie_casova_vydrz)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_vrtanie_hlbka)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_vrtanie_nabeh)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_navrat_na_inicialnu_r)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_navrat_na_prejazd)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_navrtavanie_s_cas_vydrz)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_zrusenie_vrtacieho_cyklu)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_navrtavanie_obyc)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_nacitanie_dlzkovej_korekcie)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_koniec_suboru)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_zaciatok_suboru)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_nulovy_bod)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_absolutne_programovanie)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.TextBox19)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_vymena_nastroja)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_chladenie_voda_vypnut)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_koniec_programu)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_otacky_vypnut)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_vnutorne_chladenie_vypnut)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_vnutorne_chladenie_zapnut)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_chladenie_vzduch_zapnut)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_chladenie_voda_zapnut)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_otacky_vlavo)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_otacky_vpravo)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_linearna_interpolacia)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_rychloposuv)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_cislo_programu)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_koniec_komentara)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_zaciatok_komentara)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_cislicovy_separator)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_posuv)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_korekcia_polomeru)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_otacky)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TextBox_fanuc_pozicia_nastroja)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(849, 533)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Fanuc"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBox_fanuc_chladenie_vzduch_vypnut
        '
        Me.TextBox_fanuc_chladenie_vzduch_vypnut.Location = New System.Drawing.Point(714, 365)
        Me.TextBox_fanuc_chladenie_vzduch_vypnut.Name = "TextBox_fanuc_chladenie_vzduch_vypnut"
        Me.TextBox_fanuc_chladenie_vzduch_vypnut.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_chladenie_vzduch_vypnut.TabIndex = 93
        Me.TextBox_fanuc_chladenie_vzduch_vypnut.Text = "M9"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(567, 368)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(130, 13)
        Me.Label91.TabIndex = 92
        Me.Label91.Text = "Chladenie vzduch vypnut:"
        '
        'TextBox_fanuc_zrusenie_korekcie_polomeru
        '
        Me.TextBox_fanuc_zrusenie_korekcie_polomeru.Location = New System.Drawing.Point(714, 336)
        Me.TextBox_fanuc_zrusenie_korekcie_polomeru.Name = "TextBox_fanuc_zrusenie_korekcie_polomeru"
        Me.TextBox_fanuc_zrusenie_korekcie_polomeru.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_zrusenie_korekcie_polomeru.TabIndex = 91
        Me.TextBox_fanuc_zrusenie_korekcie_polomeru.Text = "G40"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(526, 339)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(141, 13)
        Me.Label47.TabIndex = 90
        Me.Label47.Text = "Zrušenie korekcie polomeru:"
        '
        'TextBox_fanuc_krekcia_polomeru_zprava
        '
        Me.TextBox_fanuc_krekcia_polomeru_zprava.Location = New System.Drawing.Point(714, 310)
        Me.TextBox_fanuc_krekcia_polomeru_zprava.Name = "TextBox_fanuc_krekcia_polomeru_zprava"
        Me.TextBox_fanuc_krekcia_polomeru_zprava.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_krekcia_polomeru_zprava.TabIndex = 89
        Me.TextBox_fanuc_krekcia_polomeru_zprava.Text = "G42"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(526, 313)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(182, 13)
        Me.Label46.TabIndex = 88
        Me.Label46.Text = "Zavolanie korekcie polomeru zprava:"
        '
        'TextBox_fanuc_krekcia_polomeru_zlava
        '
        Me.TextBox_fanuc_krekcia_polomeru_zlava.Location = New System.Drawing.Point(714, 284)
        Me.TextBox_fanuc_krekcia_polomeru_zlava.Name = "TextBox_fanuc_krekcia_polomeru_zlava"
        Me.TextBox_fanuc_krekcia_polomeru_zlava.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_krekcia_polomeru_zlava.TabIndex = 87
        Me.TextBox_fanuc_krekcia_polomeru_zlava.Text = "G41"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(531, 287)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(177, 13)
        Me.Label45.TabIndex = 86
        Me.Label45.Text = "Zavolanie korekcie polomeru zľava:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_vacsi_ako_180_ij)
        Me.GroupBox1.Controls.Add(Me.RadioButton_vacsi_ako_180_xyr)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 429)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(214, 74)
        Me.GroupBox1.TabIndex = 85
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pre interpolaciu obluku >:"
        '
        'RadioButton_vacsi_ako_180_ij
        '
        Me.RadioButton_vacsi_ako_180_ij.AutoSize = True
        Me.RadioButton_vacsi_ako_180_ij.Location = New System.Drawing.Point(16, 42)
        Me.RadioButton_vacsi_ako_180_ij.Name = "RadioButton_vacsi_ako_180_ij"
        Me.RadioButton_vacsi_ako_180_ij.Size = New System.Drawing.Size(175, 17)
        Me.RadioButton_vacsi_ako_180_ij.TabIndex = 87
        Me.RadioButton_vacsi_ako_180_ij.Text = "rozstupový uhol > 180   (X,Y,I,J)"
        Me.RadioButton_vacsi_ako_180_ij.UseVisualStyleBackColor = True
        '
        'RadioButton_vacsi_ako_180_xyr
        '
        Me.RadioButton_vacsi_ako_180_xyr.AutoSize = True
        Me.RadioButton_vacsi_ako_180_xyr.Checked = True
        Me.RadioButton_vacsi_ako_180_xyr.Location = New System.Drawing.Point(16, 19)
        Me.RadioButton_vacsi_ako_180_xyr.Name = "RadioButton_vacsi_ako_180_xyr"
        Me.RadioButton_vacsi_ako_180_xyr.Size = New System.Drawing.Size(175, 17)
        Me.RadioButton_vacsi_ako_180_xyr.TabIndex = 86
        Me.RadioButton_vacsi_ako_180_xyr.TabStop = True
        Me.RadioButton_vacsi_ako_180_xyr.Text = "rozstupový uhol > 180   (X,Y,R-)"
        Me.RadioButton_vacsi_ako_180_xyr.UseVisualStyleBackColor = True
        '
        'TextBox_fanuc_polomer_kruznice
        '
        Me.TextBox_fanuc_polomer_kruznice.Location = New System.Drawing.Point(439, 481)
        Me.TextBox_fanuc_polomer_kruznice.Name = "TextBox_fanuc_polomer_kruznice"
        Me.TextBox_fanuc_polomer_kruznice.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_polomer_kruznice.TabIndex = 84
        Me.TextBox_fanuc_polomer_kruznice.Text = "R"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(283, 484)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(91, 13)
        Me.Label42.TabIndex = 83
        Me.Label42.Text = "Polomer kružnice:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(235, 458)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(187, 13)
        Me.Label41.TabIndex = 82
        Me.Label41.Text = "Kruhova interpolacia proti -smer hodin:"
        '
        'TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc
        '
        Me.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc.Location = New System.Drawing.Point(428, 455)
        Me.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc.Name = "TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc"
        Me.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc.TabIndex = 81
        Me.TextBox_fanuc_kruhova_interpolacia_protismer_hod_ruc.Text = "G03"
        '
        'TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc
        '
        Me.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc.Location = New System.Drawing.Point(428, 429)
        Me.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc.Name = "TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc"
        Me.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc.TabIndex = 79
        Me.TextBox_fanuc_kruhova_interpolacia_smer_hod_ruc.Text = "G02"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(261, 432)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(161, 13)
        Me.Label40.TabIndex = 78
        Me.Label40.Text = "Kruhova interpolacia smer hodin:"
        '
        'TextBox_fanuc_program_stop
        '
        Me.TextBox_fanuc_program_stop.Location = New System.Drawing.Point(714, 258)
        Me.TextBox_fanuc_program_stop.Name = "TextBox_fanuc_program_stop"
        Me.TextBox_fanuc_program_stop.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_program_stop.TabIndex = 77
        Me.TextBox_fanuc_program_stop.Text = "M00"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(531, 261)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(72, 13)
        Me.Label39.TabIndex = 76
        Me.Label39.Text = "Program stop:"
        '
        'TextBox_fanuc_zavitovy_cyklus
        '
        Me.TextBox_fanuc_zavitovy_cyklus.Location = New System.Drawing.Point(714, 229)
        Me.TextBox_fanuc_zavitovy_cyklus.Name = "TextBox_fanuc_zavitovy_cyklus"
        Me.TextBox_fanuc_zavitovy_cyklus.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_zavitovy_cyklus.TabIndex = 75
        Me.TextBox_fanuc_zavitovy_cyklus.Text = "G84"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(531, 232)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(99, 13)
        Me.Label38.TabIndex = 74
        Me.Label38.Text = "Zavitovanie pevné:"
        '
        'TextBox_fanuc_cislo_riadku
        '
        Me.TextBox_fanuc_cislo_riadku.Location = New System.Drawing.Point(714, 203)
        Me.TextBox_fanuc_cislo_riadku.Name = "TextBox_fanuc_cislo_riadku"
        Me.TextBox_fanuc_cislo_riadku.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_cislo_riadku.TabIndex = 73
        Me.TextBox_fanuc_cislo_riadku.Text = "N"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(531, 206)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(96, 13)
        Me.Label37.TabIndex = 72
        Me.Label37.Text = "Cislovanie riadkov:"
        '
        'TextBox_fanuc_vrtanie_hlbka_zaberu
        '
        Me.TextBox_fanuc_vrtanie_hlbka_zaberu.Location = New System.Drawing.Point(714, 177)
        Me.TextBox_fanuc_vrtanie_hlbka_zaberu.Name = "TextBox_fanuc_vrtanie_hlbka_zaberu"
        Me.TextBox_fanuc_vrtanie_hlbka_zaberu.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_vrtanie_hlbka_zaberu.TabIndex = 71
        Me.TextBox_fanuc_vrtanie_hlbka_zaberu.Text = "Q"
        '
        'Label_fanuc_vrtanie_hlbka_zaberu
        '
        Me.Label_fanuc_vrtanie_hlbka_zaberu.AutoSize = True
        Me.Label_fanuc_vrtanie_hlbka_zaberu.Location = New System.Drawing.Point(531, 180)
        Me.Label_fanuc_vrtanie_hlbka_zaberu.Name = "Label_fanuc_vrtanie_hlbka_zaberu"
        Me.Label_fanuc_vrtanie_hlbka_zaberu.Size = New System.Drawing.Size(107, 13)
        Me.Label_fanuc_vrtanie_hlbka_zaberu.TabIndex = 70
        Me.Label_fanuc_vrtanie_hlbka_zaberu.Text = "Vrtanie hlbka záberu:"
        '
        'TextBox_fanuc_vrtat_degresivne
        '
        Me.TextBox_fanuc_vrtat_degresivne.Location = New System.Drawing.Point(714, 151)
        Me.TextBox_fanuc_vrtat_degresivne.Name = "TextBox_fanuc_vrtat_degresivne"
        Me.TextBox_fanuc_vrtat_degresivne.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_vrtat_degresivne.TabIndex = 69
        Me.TextBox_fanuc_vrtat_degresivne.Text = "G83"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(531, 154)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(99, 13)
        Me.Label36.TabIndex = 68
        Me.Label36.Text = "Degresivne vrtanie:"
        '
        'TextBox_fanuc_vrtanie_casova_vydrz
        '
        Me.TextBox_fanuc_vrtanie_casova_vydrz.Location = New System.Drawing.Point(714, 99)
        Me.TextBox_fanuc_vrtanie_casova_vydrz.Name = "TextBox_fanuc_vrtanie_casova_vydrz"
        Me.TextBox_fanuc_vrtanie_casova_vydrz.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_vrtanie_casova_vydrz.TabIndex = 67
        Me.TextBox_fanuc_vrtanie_casova_vydrz.Text = "P"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(531, 102)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(109, 13)
        Me.Label34.TabIndex = 66
        Me.Label34.Text = "Vrtanie časová vydrž:"
        '
        'TextBox_fanuc_vrtanie_hlbka
        '
        Me.TextBox_fanuc_vrtanie_hlbka.Location = New System.Drawing.Point(714, 73)
        Me.TextBox_fanuc_vrtanie_hlbka.Name = "TextBox_fanuc_vrtanie_hlbka"
        Me.TextBox_fanuc_vrtanie_hlbka.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_vrtanie_hlbka.TabIndex = 65
        Me.TextBox_fanuc_vrtanie_hlbka.Text = "Z"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(531, 76)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(109, 13)
        Me.Label33.TabIndex = 64
        Me.Label33.Text = "Vrtanie cielova hlbka:"
        '
        'TextBox_fanuc_vrtanie_nabeh
        '
        Me.TextBox_fanuc_vrtanie_nabeh.Location = New System.Drawing.Point(714, 47)
        Me.TextBox_fanuc_vrtanie_nabeh.Name = "TextBox_fanuc_vrtanie_nabeh"
        Me.TextBox_fanuc_vrtanie_nabeh.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_vrtanie_nabeh.TabIndex = 63
        Me.TextBox_fanuc_vrtanie_nabeh.Text = "R"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(531, 50)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(131, 13)
        Me.Label32.TabIndex = 62
        Me.Label32.Text = "Startovacia rovina vrtanie:"
        '
        'TextBox_fanuc_navrat_na_inicialnu_r
        '
        Me.TextBox_fanuc_navrat_na_inicialnu_r.Location = New System.Drawing.Point(714, 21)
        Me.TextBox_fanuc_navrat_na_inicialnu_r.Name = "TextBox_fanuc_navrat_na_inicialnu_r"
        Me.TextBox_fanuc_navrat_na_inicialnu_r.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_navrat_na_inicialnu_r.TabIndex = 61
        Me.TextBox_fanuc_navrat_na_inicialnu_r.Text = "G99"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(531, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(150, 13)
        Me.Label31.TabIndex = 60
        Me.Label31.Text = "Návrat na iniciačný bod cyklu:"
        '
        'TextBox_fanuc_navrat_na_prejazd
        '
        Me.TextBox_fanuc_navrat_na_prejazd.Location = New System.Drawing.Point(439, 388)
        Me.TextBox_fanuc_navrat_na_prejazd.Name = "TextBox_fanuc_navrat_na_prejazd"
        Me.TextBox_fanuc_navrat_na_prejazd.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_navrat_na_prejazd.TabIndex = 59
        Me.TextBox_fanuc_navrat_na_prejazd.Text = "G98"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(292, 391)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(94, 13)
        Me.Label30.TabIndex = 58
        Me.Label30.Text = "Návrat na prejazd:"
        '
        'TextBox_fanuc_navrtavanie_s_cas_vydrz
        '
        Me.TextBox_fanuc_navrtavanie_s_cas_vydrz.Location = New System.Drawing.Point(439, 362)
        Me.TextBox_fanuc_navrtavanie_s_cas_vydrz.Name = "TextBox_fanuc_navrtavanie_s_cas_vydrz"
        Me.TextBox_fanuc_navrtavanie_s_cas_vydrz.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_navrtavanie_s_cas_vydrz.TabIndex = 57
        Me.TextBox_fanuc_navrtavanie_s_cas_vydrz.Text = "G82"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(292, 365)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(131, 13)
        Me.Label29.TabIndex = 56
        Me.Label29.Text = "Navrt. s casovou vydrzou:"
        '
        'TextBox_fanuc_zrusenie_vrtacieho_cyklu
        '
        Me.TextBox_fanuc_zrusenie_vrtacieho_cyklu.Location = New System.Drawing.Point(714, 125)
        Me.TextBox_fanuc_zrusenie_vrtacieho_cyklu.Name = "TextBox_fanuc_zrusenie_vrtacieho_cyklu"
        Me.TextBox_fanuc_zrusenie_vrtacieho_cyklu.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_zrusenie_vrtacieho_cyklu.TabIndex = 55
        Me.TextBox_fanuc_zrusenie_vrtacieho_cyklu.Text = "G80"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(531, 128)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(126, 13)
        Me.Label35.TabIndex = 54
        Me.Label35.Text = "Zrušenie vrtacieho cyklu:"
        '
        'TextBox_fanuc_navrtavanie_obyc
        '
        Me.TextBox_fanuc_navrtavanie_obyc.Location = New System.Drawing.Point(439, 336)
        Me.TextBox_fanuc_navrtavanie_obyc.Name = "TextBox_fanuc_navrtavanie_obyc"
        Me.TextBox_fanuc_navrtavanie_obyc.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_navrtavanie_obyc.TabIndex = 55
        Me.TextBox_fanuc_navrtavanie_obyc.Text = "G81"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(292, 339)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(114, 13)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "Navrtavanie obyčajné:"
        '
        'TextBox_fanuc_nacitanie_dlzkovej_korekcie
        '
        Me.TextBox_fanuc_nacitanie_dlzkovej_korekcie.Location = New System.Drawing.Point(439, 310)
        Me.TextBox_fanuc_nacitanie_dlzkovej_korekcie.Name = "TextBox_fanuc_nacitanie_dlzkovej_korekcie"
        Me.TextBox_fanuc_nacitanie_dlzkovej_korekcie.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_nacitanie_dlzkovej_korekcie.TabIndex = 53
        Me.TextBox_fanuc_nacitanie_dlzkovej_korekcie.Text = "G43"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(292, 313)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(143, 13)
        Me.Label27.TabIndex = 52
        Me.Label27.Text = "Zavolanie dlzkovej korekcie:"
        '
        'TextBox_fanuc_koniec_suboru
        '
        Me.TextBox_fanuc_koniec_suboru.Location = New System.Drawing.Point(171, 385)
        Me.TextBox_fanuc_koniec_suboru.Name = "TextBox_fanuc_koniec_suboru"
        Me.TextBox_fanuc_koniec_suboru.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_koniec_suboru.TabIndex = 51
        Me.TextBox_fanuc_koniec_suboru.Text = "%"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(15, 388)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 13)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "Koniec programu:"
        '
        'TextBox_fanuc_zaciatok_suboru
        '
        Me.TextBox_fanuc_zaciatok_suboru.Location = New System.Drawing.Point(171, 359)
        Me.TextBox_fanuc_zaciatok_suboru.Name = "TextBox_fanuc_zaciatok_suboru"
        Me.TextBox_fanuc_zaciatok_suboru.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_zaciatok_suboru.TabIndex = 49
        Me.TextBox_fanuc_zaciatok_suboru.Text = "%"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(15, 362)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(99, 13)
        Me.Label26.TabIndex = 48
        Me.Label26.Text = "Začiatok programu:"
        '
        'TextBox_fanuc_nulovy_bod
        '
        Me.TextBox_fanuc_nulovy_bod.Location = New System.Drawing.Point(171, 333)
        Me.TextBox_fanuc_nulovy_bod.Name = "TextBox_fanuc_nulovy_bod"
        Me.TextBox_fanuc_nulovy_bod.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_nulovy_bod.TabIndex = 47
        Me.TextBox_fanuc_nulovy_bod.Text = "G54"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(15, 336)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 13)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "Nulový bod:"
        '
        'TextBox_fanuc_absolutne_programovanie
        '
        Me.TextBox_fanuc_absolutne_programovanie.Location = New System.Drawing.Point(171, 307)
        Me.TextBox_fanuc_absolutne_programovanie.Name = "TextBox_fanuc_absolutne_programovanie"
        Me.TextBox_fanuc_absolutne_programovanie.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_absolutne_programovanie.TabIndex = 45
        Me.TextBox_fanuc_absolutne_programovanie.Text = "G90"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(15, 310)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(130, 13)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Absolutne programovanie:"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(439, 281)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(50, 20)
        Me.TextBox19.TabIndex = 43
        Me.TextBox19.Text = "M04"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(292, 284)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(114, 13)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Funkcia otáčky vľavo:"
        '
        'TextBox_fanuc_vymena_nastroja
        '
        Me.TextBox_fanuc_vymena_nastroja.Location = New System.Drawing.Point(439, 255)
        Me.TextBox_fanuc_vymena_nastroja.Name = "TextBox_fanuc_vymena_nastroja"
        Me.TextBox_fanuc_vymena_nastroja.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_vymena_nastroja.TabIndex = 41
        Me.TextBox_fanuc_vymena_nastroja.Text = "M06"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(292, 258)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 13)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "Výmena nástroja:"
        '
        'TextBox_fanuc_chladenie_voda_vypnut
        '
        Me.TextBox_fanuc_chladenie_voda_vypnut.Location = New System.Drawing.Point(439, 99)
        Me.TextBox_fanuc_chladenie_voda_vypnut.Name = "TextBox_fanuc_chladenie_voda_vypnut"
        Me.TextBox_fanuc_chladenie_voda_vypnut.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_chladenie_voda_vypnut.TabIndex = 39
        Me.TextBox_fanuc_chladenie_voda_vypnut.Text = "M09"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(292, 102)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 13)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Chladenie voda vyp:"
        '
        'TextBox_fanuc_koniec_programu
        '
        Me.TextBox_fanuc_koniec_programu.Location = New System.Drawing.Point(439, 229)
        Me.TextBox_fanuc_koniec_programu.Name = "TextBox_fanuc_koniec_programu"
        Me.TextBox_fanuc_koniec_programu.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_koniec_programu.TabIndex = 37
        Me.TextBox_fanuc_koniec_programu.Text = "M30"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(292, 232)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(90, 13)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Koniec programu:"
        '
        'TextBox_fanuc_otacky_vypnut
        '
        Me.TextBox_fanuc_otacky_vypnut.Location = New System.Drawing.Point(439, 203)
        Me.TextBox_fanuc_otacky_vypnut.Name = "TextBox_fanuc_otacky_vypnut"
        Me.TextBox_fanuc_otacky_vypnut.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_otacky_vypnut.TabIndex = 35
        Me.TextBox_fanuc_otacky_vypnut.Text = "M05"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(292, 206)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 13)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "Otáčky vypnúť:"
        '
        'TextBox_fanuc_vnutorne_chladenie_vypnut
        '
        Me.TextBox_fanuc_vnutorne_chladenie_vypnut.Location = New System.Drawing.Point(439, 177)
        Me.TextBox_fanuc_vnutorne_chladenie_vypnut.Name = "TextBox_fanuc_vnutorne_chladenie_vypnut"
        Me.TextBox_fanuc_vnutorne_chladenie_vypnut.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_vnutorne_chladenie_vypnut.TabIndex = 33
        Me.TextBox_fanuc_vnutorne_chladenie_vypnut.Text = "M32"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(292, 180)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(122, 13)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Vnútorné chladenie vyp:"
        '
        'TextBox_fanuc_vnutorne_chladenie_zapnut
        '
        Me.TextBox_fanuc_vnutorne_chladenie_zapnut.Location = New System.Drawing.Point(439, 151)
        Me.TextBox_fanuc_vnutorne_chladenie_zapnut.Name = "TextBox_fanuc_vnutorne_chladenie_zapnut"
        Me.TextBox_fanuc_vnutorne_chladenie_zapnut.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_vnutorne_chladenie_zapnut.TabIndex = 31
        Me.TextBox_fanuc_vnutorne_chladenie_zapnut.Text = "M31"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(292, 154)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(122, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Vnútorné chladenie zap:"
        '
        'TextBox_fanuc_chladenie_vzduch_zapnut
        '
        Me.TextBox_fanuc_chladenie_vzduch_zapnut.Location = New System.Drawing.Point(439, 125)
        Me.TextBox_fanuc_chladenie_vzduch_zapnut.Name = "TextBox_fanuc_chladenie_vzduch_zapnut"
        Me.TextBox_fanuc_chladenie_vzduch_zapnut.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_chladenie_vzduch_zapnut.TabIndex = 29
        Me.TextBox_fanuc_chladenie_vzduch_zapnut.Text = "M07"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(292, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Chladenie vzduch:"
        '
        'TextBox_fanuc_chladenie_voda_zapnut
        '
        Me.TextBox_fanuc_chladenie_voda_zapnut.Location = New System.Drawing.Point(439, 73)
        Me.TextBox_fanuc_chladenie_voda_zapnut.Name = "TextBox_fanuc_chladenie_voda_zapnut"
        Me.TextBox_fanuc_chladenie_voda_zapnut.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_chladenie_voda_zapnut.TabIndex = 27
        Me.TextBox_fanuc_chladenie_voda_zapnut.Text = "M08"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(292, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Chladenie voda:"
        '
        'TextBox_fanuc_otacky_vlavo
        '
        Me.TextBox_fanuc_otacky_vlavo.Location = New System.Drawing.Point(439, 47)
        Me.TextBox_fanuc_otacky_vlavo.Name = "TextBox_fanuc_otacky_vlavo"
        Me.TextBox_fanuc_otacky_vlavo.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_otacky_vlavo.TabIndex = 25
        Me.TextBox_fanuc_otacky_vlavo.Text = "M04"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(292, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Otáčky vľavo:"
        '
        'TextBox_fanuc_otacky_vpravo
        '
        Me.TextBox_fanuc_otacky_vpravo.Location = New System.Drawing.Point(439, 21)
        Me.TextBox_fanuc_otacky_vpravo.Name = "TextBox_fanuc_otacky_vpravo"
        Me.TextBox_fanuc_otacky_vpravo.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_fanuc_otacky_vpravo.TabIndex = 23
        Me.TextBox_fanuc_otacky_vpravo.Text = "M03"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(292, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Otáčky vpravo:"
        '
        'TextBox_fanuc_linearna_interpolacia
        '
        Me.TextBox_fanuc_linearna_interpolacia.Location = New System.Drawing.Point(171, 281)
        Me.TextBox_fanuc_linearna_interpolacia.Name = "TextBox_fanuc_linearna_interpolacia"
        Me.TextBox_fanuc_linearna_interpolacia.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_linearna_interpolacia.TabIndex = 21
        Me.TextBox_fanuc_linearna_interpolacia.Text = "G01"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 284)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Lineárna Interpolácia:"
        '
        'TextBox_fanuc_rychloposuv
        '
        Me.TextBox_fanuc_rychloposuv.Location = New System.Drawing.Point(171, 255)
        Me.TextBox_fanuc_rychloposuv.Name = "TextBox_fanuc_rychloposuv"
        Me.TextBox_fanuc_rychloposuv.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_rychloposuv.TabIndex = 19
        Me.TextBox_fanuc_rychloposuv.Text = "G00"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 258)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Rýchloposuv:"
        '
        'TextBox_fanuc_cislo_programu
        '
        Me.TextBox_fanuc_cislo_programu.Location = New System.Drawing.Point(171, 229)
        Me.TextBox_fanuc_cislo_programu.Name = "TextBox_fanuc_cislo_programu"
        Me.TextBox_fanuc_cislo_programu.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_cislo_programu.TabIndex = 17
        Me.TextBox_fanuc_cislo_programu.Text = "O"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Adresa čísla programu:"
        '
        'TextBox_fanuc_koniec_komentara
        '
        Me.TextBox_fanuc_koniec_komentara.Location = New System.Drawing.Point(171, 203)
        Me.TextBox_fanuc_koniec_komentara.Name = "TextBox_fanuc_koniec_komentara"
        Me.TextBox_fanuc_koniec_komentara.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_koniec_komentara.TabIndex = 15
        Me.TextBox_fanuc_koniec_komentara.Text = ")"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 206)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Koniec komentára:"
        '
        'TextBox_fanuc_zaciatok_komentara
        '
        Me.TextBox_fanuc_zaciatok_komentara.Location = New System.Drawing.Point(171, 177)
        Me.TextBox_fanuc_zaciatok_komentara.Name = "TextBox_fanuc_zaciatok_komentara"
        Me.TextBox_fanuc_zaciatok_komentara.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_zaciatok_komentara.TabIndex = 13
        Me.TextBox_fanuc_zaciatok_komentara.Text = "("
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Začiatok komentára:"
        '
        'TextBox_fanuc_cislicovy_separator
        '
        Me.TextBox_fanuc_cislicovy_separator.Location = New System.Drawing.Point(171, 151)
        Me.TextBox_fanuc_cislicovy_separator.Name = "TextBox_fanuc_cislicovy_separator"
        Me.TextBox_fanuc_cislicovy_separator.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_cislicovy_separator.TabIndex = 11
        Me.TextBox_fanuc_cislicovy_separator.Text = "."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Číslicový separátor:"
        '
        'TextBox_fanuc_posuv
        '
        Me.TextBox_fanuc_posuv.Location = New System.Drawing.Point(171, 125)
        Me.TextBox_fanuc_posuv.Name = "TextBox_fanuc_posuv"
        Me.TextBox_fanuc_posuv.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_posuv.TabIndex = 9
        Me.TextBox_fanuc_posuv.Text = "F"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Adresa posuvu:"
        '
        'TextBox_fanuc_korekcia_polomeru
        '
        Me.TextBox_fanuc_korekcia_polomeru.Location = New System.Drawing.Point(171, 99)
        Me.TextBox_fanuc_korekcia_polomeru.Name = "TextBox_fanuc_korekcia_polomeru"
        Me.TextBox_fanuc_korekcia_polomeru.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_korekcia_polomeru.TabIndex = 7
        Me.TextBox_fanuc_korekcia_polomeru.Text = "D"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Korekcie priemeru nástroja:"
        '
        'TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja
        '
        Me.TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja.Location = New System.Drawing.Point(171, 73)
        Me.TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja.Name = "TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja"
        Me.TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja.TabIndex = 5
        Me.TextBox_fanuc_REGISTER_korekcie_dlzky_nastroja.Text = "H"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Korekcie dlzky nastroja:"
        '
        'TextBox_fanuc_otacky
        '
        Me.TextBox_fanuc_otacky.Location = New System.Drawing.Point(171, 47)
        Me.TextBox_fanuc_otacky.Name = "TextBox_fanuc_otacky"
        Me.TextBox_fanuc_otacky.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_otacky.TabIndex = 3
        Me.TextBox_fanuc_otacky.Text = "S"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Adresa otáčok:"
        '
        'TextBox_fanuc_pozicia_nastroja
        '
        Me.TextBox_fanuc_pozicia_nastroja.Location = New System.Drawing.Point(171, 21)
        Me.TextBox_fanuc_pozicia_nastroja.Name = "TextBox_fanuc_pozicia_nastroja"
        Me.TextBox_fanuc_pozicia_nastroja.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_fanuc_pozicia_nastroja.TabIndex = 1
        Me.TextBox_fanuc_pozicia_nastroja.Text = "T"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Adresa pozície:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TextBox_H_koniec_programu)
        Me.TabPage2.Controls.Add(Me.Label92)
        Me.TabPage2.Controls.Add(Me.TextBox_H_zrusenie_korekcie_polomeru)
        Me.TabPage2.Controls.Add(Me.Label88)
        Me.TabPage2.Controls.Add(Me.TextBox_H_korekcia_z_prava)
        Me.TabPage2.Controls.Add(Me.Label87)
        Me.TabPage2.Controls.Add(Me.TextBox_H_korekcia_z_lava)
        Me.TabPage2.Controls.Add(Me.Label86)
        Me.TabPage2.Controls.Add(Me.TextBox_H_pohyb_po_obluku)
        Me.TabPage2.Controls.Add(Me.Label85)
        Me.TabPage2.Controls.Add(Me.TextBox_H_stred_obluka)
        Me.TabPage2.Controls.Add(Me.Label_H_stred_obluka)
        Me.TabPage2.Controls.Add(Me.TextBox_H_kruhova_interpolacie_protismer_hr)
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.TextBox_H_kruhova_interpolacie_smer_hr)
        Me.TabPage2.Controls.Add(Me.Label83)
        Me.TabPage2.Controls.Add(Me.TextBox_H_zavitovanie)
        Me.TabPage2.Controls.Add(Me.Label82)
        Me.TabPage2.Controls.Add(Me.TextBox_H_chladenie_vnutorne_voda_vyp)
        Me.TabPage2.Controls.Add(Me.Label80)
        Me.TabPage2.Controls.Add(Me.TextBox_H_chladenie_vnutorne_voda_zap)
        Me.TabPage2.Controls.Add(Me.Label81)
        Me.TabPage2.Controls.Add(Me.TextBox_H_chladenie_vzduch_vyp)
        Me.TabPage2.Controls.Add(Me.Label79)
        Me.TabPage2.Controls.Add(Me.TextBox_H_chladenie_vzduch_zap)
        Me.TabPage2.Controls.Add(Me.Label78)
        Me.TabPage2.Controls.Add(Me.TextBox_H_stop_a_skok_na_blok1_M30)
        Me.TabPage2.Controls.Add(Me.Label77)
        Me.TabPage2.Controls.Add(Me.TextBox_vreteno_vlavo_zap_kvapalina)
        Me.TabPage2.Controls.Add(Me.Label76)
        Me.TabPage2.Controls.Add(Me.TextBox_vreteno_vpravo_zap_kvapalina)
        Me.TabPage2.Controls.Add(Me.Label75)
        Me.TabPage2.Controls.Add(Me.TextBox_H_stop_otacaniu_vretena)
        Me.TabPage2.Controls.Add(Me.Label74)
        Me.TabPage2.Controls.Add(Me.TextBox_H_stop_a_skok_na_blok1_M2)
        Me.TabPage2.Controls.Add(Me.Label73)
        Me.TabPage2.Controls.Add(Me.TextBox_H_program_stop)
        Me.TabPage2.Controls.Add(Me.Label72)
        Me.TabPage2.Controls.Add(Me.TextBox_H_vyvolanie_cyklu)
        Me.TabPage2.Controls.Add(Me.Label71)
        Me.TabPage2.Controls.Add(Me.TextBox_H_volanie_cyklu)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.TextBox_H_chladenie_voda_vyp)
        Me.TabPage2.Controls.Add(Me.Label68)
        Me.TabPage2.Controls.Add(Me.TextBox_H_chladenie_voda_zap)
        Me.TabPage2.Controls.Add(Me.Label69)
        Me.TabPage2.Controls.Add(Me.TextBox_H_roztocenie_vretena_vlavo)
        Me.TabPage2.Controls.Add(Me.Label67)
        Me.TabPage2.Controls.Add(Me.TextBox_H_roztocenie_vretena_vpravo)
        Me.TabPage2.Controls.Add(Me.Label66)
        Me.TabPage2.Controls.Add(Me.TextBox_H_posuv)
        Me.TabPage2.Controls.Add(Me.Label_H_posuv)
        Me.TabPage2.Controls.Add(Me.TextBox_H_rychloposuv)
        Me.TabPage2.Controls.Add(Me.Label65)
        Me.TabPage2.Controls.Add(Me.TextBox_H_linearna_interpolacia)
        Me.TabPage2.Controls.Add(Me.Label64)
        Me.TabPage2.Controls.Add(Me.TextBox_H_premenna_cyklu_Q)
        Me.TabPage2.Controls.Add(Me.Label63)
        Me.TabPage2.Controls.Add(Me.TextBox_H_vrtanie)
        Me.TabPage2.Controls.Add(Me.Label62)
        Me.TabPage2.Controls.Add(Me.TextBox_H_definicia_cyklu)
        Me.TabPage2.Controls.Add(Me.Label61)
        Me.TabPage2.Controls.Add(Me.TextBox_H_otacky)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.TextBox_H_volanie_nastroja)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.TextBox_H_polomer_nastroja)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.TextBox_H_dlzka_nastroja)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.TextBox_H_komentar)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.TextBox_H_definicia_nastroja)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.TextBox_H_bod_polotovaru2)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.TextBox_H_bod_polotovaru1)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.TextBox_H_jednotky)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.TextBox_H_zaciatok_programu)
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(849, 533)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Heidenhain"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TextBox_H_zrusenie_korekcie_polomeru
        '
        Me.TextBox_H_zrusenie_korekcie_polomeru.Location = New System.Drawing.Point(732, 111)
        Me.TextBox_H_zrusenie_korekcie_polomeru.Name = "TextBox_H_zrusenie_korekcie_polomeru"
        Me.TextBox_H_zrusenie_korekcie_polomeru.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_zrusenie_korekcie_polomeru.TabIndex = 85
        Me.TextBox_H_zrusenie_korekcie_polomeru.Text = "R0"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(583, 114)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(141, 13)
        Me.Label88.TabIndex = 84
        Me.Label88.Text = "Zrusenie korekcie polomeru:"
        '
        'TextBox_H_korekcia_z_prava
        '
        Me.TextBox_H_korekcia_z_prava.Location = New System.Drawing.Point(732, 85)
        Me.TextBox_H_korekcia_z_prava.Name = "TextBox_H_korekcia_z_prava"
        Me.TextBox_H_korekcia_z_prava.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_korekcia_z_prava.TabIndex = 83
        Me.TextBox_H_korekcia_z_prava.Text = "RR"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(583, 88)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(87, 13)
        Me.Label87.TabIndex = 82
        Me.Label87.Text = "Korekcia zprava:"
        '
        'TextBox_H_korekcia_z_lava
        '
        Me.TextBox_H_korekcia_z_lava.Location = New System.Drawing.Point(732, 59)
        Me.TextBox_H_korekcia_z_lava.Name = "TextBox_H_korekcia_z_lava"
        Me.TextBox_H_korekcia_z_lava.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_korekcia_z_lava.TabIndex = 81
        Me.TextBox_H_korekcia_z_lava.Text = "RL"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(583, 62)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(80, 13)
        Me.Label86.TabIndex = 80
        Me.Label86.Text = "Korekcia zlava:"
        '
        'TextBox_H_pohyb_po_obluku
        '
        Me.TextBox_H_pohyb_po_obluku.Location = New System.Drawing.Point(732, 30)
        Me.TextBox_H_pohyb_po_obluku.Name = "TextBox_H_pohyb_po_obluku"
        Me.TextBox_H_pohyb_po_obluku.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_pohyb_po_obluku.TabIndex = 79
        Me.TextBox_H_pohyb_po_obluku.Text = "C"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(583, 33)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(90, 13)
        Me.Label85.TabIndex = 78
        Me.Label85.Text = "Pohyb po oblúku:"
        '
        'TextBox_H_stred_obluka
        '
        Me.TextBox_H_stred_obluka.Location = New System.Drawing.Point(478, 494)
        Me.TextBox_H_stred_obluka.Name = "TextBox_H_stred_obluka"
        Me.TextBox_H_stred_obluka.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_stred_obluka.TabIndex = 77
        Me.TextBox_H_stred_obluka.Text = "CC"
        '
        'Label_H_stred_obluka
        '
        Me.Label_H_stred_obluka.AutoSize = True
        Me.Label_H_stred_obluka.Location = New System.Drawing.Point(304, 497)
        Me.Label_H_stred_obluka.Name = "Label_H_stred_obluka"
        Me.Label_H_stred_obluka.Size = New System.Drawing.Size(70, 13)
        Me.Label_H_stred_obluka.TabIndex = 76
        Me.Label_H_stred_obluka.Text = "Stred oblúka:"
        '
        'TextBox_H_kruhova_interpolacie_protismer_hr
        '
        Me.TextBox_H_kruhova_interpolacie_protismer_hr.Location = New System.Drawing.Point(478, 468)
        Me.TextBox_H_kruhova_interpolacie_protismer_hr.Name = "TextBox_H_kruhova_interpolacie_protismer_hr"
        Me.TextBox_H_kruhova_interpolacie_protismer_hr.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_kruhova_interpolacie_protismer_hr.TabIndex = 75
        Me.TextBox_H_kruhova_interpolacie_protismer_hr.Text = "DR+"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(304, 471)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(137, 13)
        Me.Label84.TabIndex = 74
        Me.Label84.Text = "Kruhova inter. potismer HR:"
        '
        'TextBox_H_kruhova_interpolacie_smer_hr
        '
        Me.TextBox_H_kruhova_interpolacie_smer_hr.Location = New System.Drawing.Point(478, 442)
        Me.TextBox_H_kruhova_interpolacie_smer_hr.Name = "TextBox_H_kruhova_interpolacie_smer_hr"
        Me.TextBox_H_kruhova_interpolacie_smer_hr.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_kruhova_interpolacie_smer_hr.TabIndex = 73
        Me.TextBox_H_kruhova_interpolacie_smer_hr.Text = "DR-"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(304, 445)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(120, 13)
        Me.Label83.TabIndex = 72
        Me.Label83.Text = "Kruhova inter. smer HR:"
        '
        'TextBox_H_zavitovanie
        '
        Me.TextBox_H_zavitovanie.Location = New System.Drawing.Point(478, 416)
        Me.TextBox_H_zavitovanie.Name = "TextBox_H_zavitovanie"
        Me.TextBox_H_zavitovanie.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_zavitovanie.TabIndex = 71
        Me.TextBox_H_zavitovanie.Text = "207"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(304, 419)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(66, 13)
        Me.Label82.TabIndex = 70
        Me.Label82.Text = "Závitovanie:"
        '
        'TextBox_H_chladenie_vnutorne_voda_vyp
        '
        Me.TextBox_H_chladenie_vnutorne_voda_vyp.Location = New System.Drawing.Point(478, 390)
        Me.TextBox_H_chladenie_vnutorne_voda_vyp.Name = "TextBox_H_chladenie_vnutorne_voda_vyp"
        Me.TextBox_H_chladenie_vnutorne_voda_vyp.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_chladenie_vnutorne_voda_vyp.TabIndex = 69
        Me.TextBox_H_chladenie_vnutorne_voda_vyp.Text = "M61"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(304, 393)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(146, 13)
        Me.Label80.TabIndex = 68
        Me.Label80.Text = "Chldenie vnutorne voda vyp.:"
        '
        'TextBox_H_chladenie_vnutorne_voda_zap
        '
        Me.TextBox_H_chladenie_vnutorne_voda_zap.Location = New System.Drawing.Point(478, 364)
        Me.TextBox_H_chladenie_vnutorne_voda_zap.Name = "TextBox_H_chladenie_vnutorne_voda_zap"
        Me.TextBox_H_chladenie_vnutorne_voda_zap.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_chladenie_vnutorne_voda_zap.TabIndex = 67
        Me.TextBox_H_chladenie_vnutorne_voda_zap.Text = "M60"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(304, 367)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(146, 13)
        Me.Label81.TabIndex = 66
        Me.Label81.Text = "Chldenie vnutorne voda zap.:"
        '
        'TextBox_H_chladenie_vzduch_vyp
        '
        Me.TextBox_H_chladenie_vzduch_vyp.Location = New System.Drawing.Point(478, 319)
        Me.TextBox_H_chladenie_vzduch_vyp.Name = "TextBox_H_chladenie_vzduch_vyp"
        Me.TextBox_H_chladenie_vzduch_vyp.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_chladenie_vzduch_vyp.TabIndex = 65
        Me.TextBox_H_chladenie_vzduch_vyp.Text = "M51"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(304, 322)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(112, 13)
        Me.Label79.TabIndex = 64
        Me.Label79.Text = "Chldenie vzduch vyp.:"
        '
        'TextBox_H_chladenie_vzduch_zap
        '
        Me.TextBox_H_chladenie_vzduch_zap.Location = New System.Drawing.Point(478, 293)
        Me.TextBox_H_chladenie_vzduch_zap.Name = "TextBox_H_chladenie_vzduch_zap"
        Me.TextBox_H_chladenie_vzduch_zap.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_chladenie_vzduch_zap.TabIndex = 63
        Me.TextBox_H_chladenie_vzduch_zap.Text = "M50"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(304, 296)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(112, 13)
        Me.Label78.TabIndex = 62
        Me.Label78.Text = "Chldenie vzduch zap.:"
        '
        'TextBox_H_stop_a_skok_na_blok1_M30
        '
        Me.TextBox_H_stop_a_skok_na_blok1_M30.Location = New System.Drawing.Point(478, 241)
        Me.TextBox_H_stop_a_skok_na_blok1_M30.Name = "TextBox_H_stop_a_skok_na_blok1_M30"
        Me.TextBox_H_stop_a_skok_na_blok1_M30.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_stop_a_skok_na_blok1_M30.TabIndex = 61
        Me.TextBox_H_stop_a_skok_na_blok1_M30.Text = "M30"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(304, 244)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(151, 13)
        Me.Label77.TabIndex = 60
        Me.Label77.Text = "Program stop a skon na blok1:"
        '
        'TextBox_vreteno_vlavo_zap_kvapalina
        '
        Me.TextBox_vreteno_vlavo_zap_kvapalina.Location = New System.Drawing.Point(478, 215)
        Me.TextBox_vreteno_vlavo_zap_kvapalina.Name = "TextBox_vreteno_vlavo_zap_kvapalina"
        Me.TextBox_vreteno_vlavo_zap_kvapalina.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_vreteno_vlavo_zap_kvapalina.TabIndex = 59
        Me.TextBox_vreteno_vlavo_zap_kvapalina.Text = "M14"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(304, 218)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(164, 13)
        Me.Label76.TabIndex = 58
        Me.Label76.Text = "Roztočit vret. vlavo a zap. kvap.:"
        '
        'TextBox_vreteno_vpravo_zap_kvapalina
        '
        Me.TextBox_vreteno_vpravo_zap_kvapalina.Location = New System.Drawing.Point(478, 189)
        Me.TextBox_vreteno_vpravo_zap_kvapalina.Name = "TextBox_vreteno_vpravo_zap_kvapalina"
        Me.TextBox_vreteno_vpravo_zap_kvapalina.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_vreteno_vpravo_zap_kvapalina.TabIndex = 57
        Me.TextBox_vreteno_vpravo_zap_kvapalina.Text = "M13"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(304, 192)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(171, 13)
        Me.Label75.TabIndex = 56
        Me.Label75.Text = "Roztočit vret. vpravo a zap. kvap.:"
        '
        'TextBox_H_stop_otacaniu_vretena
        '
        Me.TextBox_H_stop_otacaniu_vretena.Location = New System.Drawing.Point(478, 163)
        Me.TextBox_H_stop_otacaniu_vretena.Name = "TextBox_H_stop_otacaniu_vretena"
        Me.TextBox_H_stop_otacaniu_vretena.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_stop_otacaniu_vretena.TabIndex = 55
        Me.TextBox_H_stop_otacaniu_vretena.Text = "M5"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(304, 166)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(87, 13)
        Me.Label74.TabIndex = 54
        Me.Label74.Text = "Zastavit vreteno:"
        '
        'TextBox_H_stop_a_skok_na_blok1_M2
        '
        Me.TextBox_H_stop_a_skok_na_blok1_M2.Location = New System.Drawing.Point(478, 137)
        Me.TextBox_H_stop_a_skok_na_blok1_M2.Name = "TextBox_H_stop_a_skok_na_blok1_M2"
        Me.TextBox_H_stop_a_skok_na_blok1_M2.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_stop_a_skok_na_blok1_M2.TabIndex = 53
        Me.TextBox_H_stop_a_skok_na_blok1_M2.Text = "M2"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(304, 140)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(151, 13)
        Me.Label73.TabIndex = 52
        Me.Label73.Text = "Program stop a skon na blok1:"
        '
        'TextBox_H_program_stop
        '
        Me.TextBox_H_program_stop.Location = New System.Drawing.Point(478, 111)
        Me.TextBox_H_program_stop.Name = "TextBox_H_program_stop"
        Me.TextBox_H_program_stop.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_program_stop.TabIndex = 51
        Me.TextBox_H_program_stop.Text = "M0"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(304, 114)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(72, 13)
        Me.Label72.TabIndex = 50
        Me.Label72.Text = "Program stop:"
        '
        'TextBox_H_vyvolanie_cyklu
        '
        Me.TextBox_H_vyvolanie_cyklu.Location = New System.Drawing.Point(478, 85)
        Me.TextBox_H_vyvolanie_cyklu.Name = "TextBox_H_vyvolanie_cyklu"
        Me.TextBox_H_vyvolanie_cyklu.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_vyvolanie_cyklu.TabIndex = 49
        Me.TextBox_H_vyvolanie_cyklu.Text = "M99"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(304, 88)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(84, 13)
        Me.Label71.TabIndex = 48
        Me.Label71.Text = "Vyvolanie cyklu:"
        '
        'TextBox_H_volanie_cyklu
        '
        Me.TextBox_H_volanie_cyklu.Location = New System.Drawing.Point(478, 59)
        Me.TextBox_H_volanie_cyklu.Name = "TextBox_H_volanie_cyklu"
        Me.TextBox_H_volanie_cyklu.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_volanie_cyklu.TabIndex = 47
        Me.TextBox_H_volanie_cyklu.Text = "CYCL CALL"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(304, 62)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(73, 13)
        Me.Label70.TabIndex = 46
        Me.Label70.Text = "Volanie cyklu:"
        '
        'TextBox_H_chladenie_voda_vyp
        '
        Me.TextBox_H_chladenie_voda_vyp.Location = New System.Drawing.Point(182, 498)
        Me.TextBox_H_chladenie_voda_vyp.Name = "TextBox_H_chladenie_voda_vyp"
        Me.TextBox_H_chladenie_voda_vyp.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_chladenie_voda_vyp.TabIndex = 45
        Me.TextBox_H_chladenie_voda_vyp.Text = "M9"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(25, 501)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(150, 13)
        Me.Label68.TabIndex = 44
        Me.Label68.Text = "Vypnutie chladiacej kvapaliny:"
        '
        'TextBox_H_chladenie_voda_zap
        '
        Me.TextBox_H_chladenie_voda_zap.Location = New System.Drawing.Point(182, 472)
        Me.TextBox_H_chladenie_voda_zap.Name = "TextBox_H_chladenie_voda_zap"
        Me.TextBox_H_chladenie_voda_zap.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_chladenie_voda_zap.TabIndex = 43
        Me.TextBox_H_chladenie_voda_zap.Text = "M8"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(25, 475)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(151, 13)
        Me.Label69.TabIndex = 42
        Me.Label69.Text = "Zapnutie chladiacej kvapaliny:"
        '
        'TextBox_H_roztocenie_vretena_vlavo
        '
        Me.TextBox_H_roztocenie_vretena_vlavo.Location = New System.Drawing.Point(182, 446)
        Me.TextBox_H_roztocenie_vretena_vlavo.Name = "TextBox_H_roztocenie_vretena_vlavo"
        Me.TextBox_H_roztocenie_vretena_vlavo.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_roztocenie_vretena_vlavo.TabIndex = 41
        Me.TextBox_H_roztocenie_vretena_vlavo.Text = "M4"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(25, 449)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(132, 13)
        Me.Label67.TabIndex = 40
        Me.Label67.Text = "Roztocenie vretena vlavo:"
        '
        'TextBox_H_roztocenie_vretena_vpravo
        '
        Me.TextBox_H_roztocenie_vretena_vpravo.Location = New System.Drawing.Point(182, 420)
        Me.TextBox_H_roztocenie_vretena_vpravo.Name = "TextBox_H_roztocenie_vretena_vpravo"
        Me.TextBox_H_roztocenie_vretena_vpravo.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_roztocenie_vretena_vpravo.TabIndex = 39
        Me.TextBox_H_roztocenie_vretena_vpravo.Text = "M3"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(25, 423)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(139, 13)
        Me.Label66.TabIndex = 38
        Me.Label66.Text = "Roztočenie vretena vpravo:"
        '
        'TextBox_H_posuv
        '
        Me.TextBox_H_posuv.Location = New System.Drawing.Point(182, 394)
        Me.TextBox_H_posuv.Name = "TextBox_H_posuv"
        Me.TextBox_H_posuv.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_posuv.TabIndex = 37
        Me.TextBox_H_posuv.Text = "F"
        '
        'Label_H_posuv
        '
        Me.Label_H_posuv.AutoSize = True
        Me.Label_H_posuv.Location = New System.Drawing.Point(25, 397)
        Me.Label_H_posuv.Name = "Label_H_posuv"
        Me.Label_H_posuv.Size = New System.Drawing.Size(72, 13)
        Me.Label_H_posuv.TabIndex = 36
        Me.Label_H_posuv.Text = "Rýchloposuv:"
        '
        'TextBox_H_rychloposuv
        '
        Me.TextBox_H_rychloposuv.Location = New System.Drawing.Point(182, 368)
        Me.TextBox_H_rychloposuv.Name = "TextBox_H_rychloposuv"
        Me.TextBox_H_rychloposuv.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_rychloposuv.TabIndex = 35
        Me.TextBox_H_rychloposuv.Text = "F MAX"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(25, 371)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(72, 13)
        Me.Label65.TabIndex = 34
        Me.Label65.Text = "Rýchloposuv:"
        '
        'TextBox_H_linearna_interpolacia
        '
        Me.TextBox_H_linearna_interpolacia.Location = New System.Drawing.Point(182, 342)
        Me.TextBox_H_linearna_interpolacia.Name = "TextBox_H_linearna_interpolacia"
        Me.TextBox_H_linearna_interpolacia.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_linearna_interpolacia.TabIndex = 33
        Me.TextBox_H_linearna_interpolacia.Text = "L"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(25, 345)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(106, 13)
        Me.Label64.TabIndex = 32
        Me.Label64.Text = "Lineárna nterpolácia:"
        '
        'TextBox_H_premenna_cyklu_Q
        '
        Me.TextBox_H_premenna_cyklu_Q.Location = New System.Drawing.Point(182, 316)
        Me.TextBox_H_premenna_cyklu_Q.Name = "TextBox_H_premenna_cyklu_Q"
        Me.TextBox_H_premenna_cyklu_Q.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_premenna_cyklu_Q.TabIndex = 31
        Me.TextBox_H_premenna_cyklu_Q.Text = "Q"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(25, 319)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(86, 13)
        Me.Label63.TabIndex = 30
        Me.Label63.Text = "Premenna cyklu:"
        '
        'TextBox_H_vrtanie
        '
        Me.TextBox_H_vrtanie.Location = New System.Drawing.Point(478, 30)
        Me.TextBox_H_vrtanie.Name = "TextBox_H_vrtanie"
        Me.TextBox_H_vrtanie.Size = New System.Drawing.Size(67, 20)
        Me.TextBox_H_vrtanie.TabIndex = 29
        Me.TextBox_H_vrtanie.Text = "200"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(304, 33)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(43, 13)
        Me.Label62.TabIndex = 28
        Me.Label62.Text = "Vrtanie:"
        '
        'TextBox_H_definicia_cyklu
        '
        Me.TextBox_H_definicia_cyklu.Location = New System.Drawing.Point(182, 290)
        Me.TextBox_H_definicia_cyklu.Name = "TextBox_H_definicia_cyklu"
        Me.TextBox_H_definicia_cyklu.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_definicia_cyklu.TabIndex = 27
        Me.TextBox_H_definicia_cyklu.Text = "CYCL DEF"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(25, 293)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(81, 13)
        Me.Label61.TabIndex = 26
        Me.Label61.Text = "Definícia cyklu:"
        '
        'TextBox_H_otacky
        '
        Me.TextBox_H_otacky.Location = New System.Drawing.Point(182, 264)
        Me.TextBox_H_otacky.Name = "TextBox_H_otacky"
        Me.TextBox_H_otacky.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_otacky.TabIndex = 25
        Me.TextBox_H_otacky.Text = "S"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(25, 267)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(44, 13)
        Me.Label60.TabIndex = 24
        Me.Label60.Text = "Otacky:"
        '
        'TextBox_H_volanie_nastroja
        '
        Me.TextBox_H_volanie_nastroja.Location = New System.Drawing.Point(182, 238)
        Me.TextBox_H_volanie_nastroja.Name = "TextBox_H_volanie_nastroja"
        Me.TextBox_H_volanie_nastroja.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_volanie_nastroja.TabIndex = 23
        Me.TextBox_H_volanie_nastroja.Text = "TOOL CALL"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(25, 241)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(93, 13)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "Definícia nástroja:"
        '
        'TextBox_H_polomer_nastroja
        '
        Me.TextBox_H_polomer_nastroja.Location = New System.Drawing.Point(182, 212)
        Me.TextBox_H_polomer_nastroja.Name = "TextBox_H_polomer_nastroja"
        Me.TextBox_H_polomer_nastroja.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_polomer_nastroja.TabIndex = 21
        Me.TextBox_H_polomer_nastroja.Text = "R"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(25, 215)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(88, 13)
        Me.Label58.TabIndex = 20
        Me.Label58.Text = "Polomer nástroja:"
        '
        'TextBox_H_dlzka_nastroja
        '
        Me.TextBox_H_dlzka_nastroja.Location = New System.Drawing.Point(182, 186)
        Me.TextBox_H_dlzka_nastroja.Name = "TextBox_H_dlzka_nastroja"
        Me.TextBox_H_dlzka_nastroja.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_dlzka_nastroja.TabIndex = 19
        Me.TextBox_H_dlzka_nastroja.Text = "L"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(25, 189)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(77, 13)
        Me.Label56.TabIndex = 18
        Me.Label56.Text = "Dlžka nastroja:"
        '
        'TextBox_H_komentar
        '
        Me.TextBox_H_komentar.Location = New System.Drawing.Point(182, 160)
        Me.TextBox_H_komentar.Name = "TextBox_H_komentar"
        Me.TextBox_H_komentar.Size = New System.Drawing.Size(61, 20)
        Me.TextBox_H_komentar.TabIndex = 17
        Me.TextBox_H_komentar.Text = ";"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(25, 163)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(55, 13)
        Me.Label57.TabIndex = 16
        Me.Label57.Text = "Komentár:"
        '
        'TextBox_H_definicia_nastroja
        '
        Me.TextBox_H_definicia_nastroja.Location = New System.Drawing.Point(182, 134)
        Me.TextBox_H_definicia_nastroja.Name = "TextBox_H_definicia_nastroja"
        Me.TextBox_H_definicia_nastroja.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_definicia_nastroja.TabIndex = 9
        Me.TextBox_H_definicia_nastroja.Text = "TOOL DEF"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(25, 137)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(93, 13)
        Me.Label55.TabIndex = 8
        Me.Label55.Text = "Definícia nástroja:"
        '
        'TextBox_H_bod_polotovaru2
        '
        Me.TextBox_H_bod_polotovaru2.Location = New System.Drawing.Point(182, 108)
        Me.TextBox_H_bod_polotovaru2.Name = "TextBox_H_bod_polotovaru2"
        Me.TextBox_H_bod_polotovaru2.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_bod_polotovaru2.TabIndex = 7
        Me.TextBox_H_bod_polotovaru2.Text = "BLK FORM 0.2"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(25, 111)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(92, 13)
        Me.Label54.TabIndex = 6
        Me.Label54.Text = "Roh polotovaru 2:"
        '
        'TextBox_H_bod_polotovaru1
        '
        Me.TextBox_H_bod_polotovaru1.Location = New System.Drawing.Point(182, 82)
        Me.TextBox_H_bod_polotovaru1.Name = "TextBox_H_bod_polotovaru1"
        Me.TextBox_H_bod_polotovaru1.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_bod_polotovaru1.TabIndex = 5
        Me.TextBox_H_bod_polotovaru1.Text = "BLK FORM 0.1"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(25, 85)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(92, 13)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "Roh polotovaru 1:"
        '
        'TextBox_H_jednotky
        '
        Me.TextBox_H_jednotky.Location = New System.Drawing.Point(182, 56)
        Me.TextBox_H_jednotky.Name = "TextBox_H_jednotky"
        Me.TextBox_H_jednotky.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_jednotky.TabIndex = 3
        Me.TextBox_H_jednotky.Text = "MM"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(25, 59)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(99, 13)
        Me.Label52.TabIndex = 2
        Me.Label52.Text = "Definícia jednotiek:"
        '
        'TextBox_H_zaciatok_programu
        '
        Me.TextBox_H_zaciatok_programu.Location = New System.Drawing.Point(182, 30)
        Me.TextBox_H_zaciatok_programu.Name = "TextBox_H_zaciatok_programu"
        Me.TextBox_H_zaciatok_programu.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_zaciatok_programu.TabIndex = 1
        Me.TextBox_H_zaciatok_programu.Text = "BEGIN PGM"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(25, 33)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(99, 13)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "Začiatok programu:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TextBox_default_file)
        Me.TabPage3.Controls.Add(Me.Label90)
        Me.TabPage3.Controls.Add(Me.CheckBox_zemeriavaci_kriz)
        Me.TabPage3.Controls.Add(Me.CheckBox_pomocne_premenne)
        Me.TabPage3.Controls.Add(Me.Label89)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_min_ru)
        Me.TabPage3.Controls.Add(Me.Panel_faba_ciary_koty)
        Me.TabPage3.Controls.Add(Me.Label50)
        Me.TabPage3.Controls.Add(Me.Panel_faba_pohybliveho_prvku_koty)
        Me.TabPage3.Controls.Add(Me.Panel_faba_pevneho_prvku_koty)
        Me.TabPage3.Controls.Add(Me.Label49)
        Me.TabPage3.Controls.Add(Me.Labe_farba_primarnej_koty)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_cas_po_poslednom_vykresleni)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(849, 533)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Všeobecné"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TextBox_default_file
        '
        Me.TextBox_default_file.Location = New System.Drawing.Point(121, 289)
        Me.TextBox_default_file.Name = "TextBox_default_file"
        Me.TextBox_default_file.Size = New System.Drawing.Size(268, 20)
        Me.TextBox_default_file.TabIndex = 15
        Me.TextBox_default_file.Text = "DEFAULT_FILE.silex"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(15, 292)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(91, 13)
        Me.Label90.TabIndex = 14
        Me.Label90.Text = "Zavádzací súbor:"
        '
        'CheckBox_zemeriavaci_kriz
        '
        Me.CheckBox_zemeriavaci_kriz.AutoSize = True
        Me.CheckBox_zemeriavaci_kriz.Location = New System.Drawing.Point(18, 243)
        Me.CheckBox_zemeriavaci_kriz.Name = "CheckBox_zemeriavaci_kriz"
        Me.CheckBox_zemeriavaci_kriz.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox_zemeriavaci_kriz.TabIndex = 13
        Me.CheckBox_zemeriavaci_kriz.Text = "Zameriavaci kriz"
        Me.CheckBox_zemeriavaci_kriz.UseVisualStyleBackColor = True
        '
        'CheckBox_pomocne_premenne
        '
        Me.CheckBox_pomocne_premenne.AutoSize = True
        Me.CheckBox_pomocne_premenne.Location = New System.Drawing.Point(18, 220)
        Me.CheckBox_pomocne_premenne.Name = "CheckBox_pomocne_premenne"
        Me.CheckBox_pomocne_premenne.Size = New System.Drawing.Size(121, 17)
        Me.CheckBox_pomocne_premenne.TabIndex = 12
        Me.CheckBox_pomocne_premenne.Text = "Pomocné premenné"
        Me.CheckBox_pomocne_premenne.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(15, 190)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(404, 13)
        Me.Label89.TabIndex = 11
        Me.Label89.Text = "Pri kresleni kružnice s rozstupovym uhlom menším ako kružnica použi hrubku ciary 1"
        '
        'NumericUpDown_min_ru
        '
        Me.NumericUpDown_min_ru.Location = New System.Drawing.Point(425, 188)
        Me.NumericUpDown_min_ru.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NumericUpDown_min_ru.Name = "NumericUpDown_min_ru"
        Me.NumericUpDown_min_ru.Size = New System.Drawing.Size(79, 20)
        Me.NumericUpDown_min_ru.TabIndex = 10
        Me.NumericUpDown_min_ru.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Panel_faba_ciary_koty
        '
        Me.Panel_faba_ciary_koty.BackColor = System.Drawing.Color.DimGray
        Me.Panel_faba_ciary_koty.Location = New System.Drawing.Point(269, 160)
        Me.Panel_faba_ciary_koty.Name = "Panel_faba_ciary_koty"
        Me.Panel_faba_ciary_koty.Size = New System.Drawing.Size(120, 22)
        Me.Panel_faba_ciary_koty.TabIndex = 9
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(15, 160)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(85, 13)
        Me.Label50.TabIndex = 9
        Me.Label50.Text = "Farba ciary koty:"
        '
        'Panel_faba_pohybliveho_prvku_koty
        '
        Me.Panel_faba_pohybliveho_prvku_koty.BackColor = System.Drawing.Color.Lime
        Me.Panel_faba_pohybliveho_prvku_koty.Location = New System.Drawing.Point(269, 132)
        Me.Panel_faba_pohybliveho_prvku_koty.Name = "Panel_faba_pohybliveho_prvku_koty"
        Me.Panel_faba_pohybliveho_prvku_koty.Size = New System.Drawing.Size(120, 22)
        Me.Panel_faba_pohybliveho_prvku_koty.TabIndex = 8
        '
        'Panel_faba_pevneho_prvku_koty
        '
        Me.Panel_faba_pevneho_prvku_koty.BackColor = System.Drawing.Color.Red
        Me.Panel_faba_pevneho_prvku_koty.Location = New System.Drawing.Point(269, 104)
        Me.Panel_faba_pevneho_prvku_koty.Name = "Panel_faba_pevneho_prvku_koty"
        Me.Panel_faba_pevneho_prvku_koty.Size = New System.Drawing.Size(120, 22)
        Me.Panel_faba_pevneho_prvku_koty.TabIndex = 7
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(15, 132)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(150, 13)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "Farba pohybliveho prvku koty:"
        '
        'Labe_farba_primarnej_koty
        '
        Me.Labe_farba_primarnej_koty.AutoSize = True
        Me.Labe_farba_primarnej_koty.Location = New System.Drawing.Point(15, 104)
        Me.Labe_farba_primarnej_koty.Name = "Labe_farba_primarnej_koty"
        Me.Labe_farba_primarnej_koty.Size = New System.Drawing.Size(135, 13)
        Me.Labe_farba_primarnej_koty.TabIndex = 5
        Me.Labe_farba_primarnej_koty.Text = "Farba pevneho prvku koty:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(15, 80)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(241, 13)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "Čas detekcie po poslednom vykresleni milsekund:"
        '
        'NumericUpDown_cas_po_poslednom_vykresleni
        '
        Me.NumericUpDown_cas_po_poslednom_vykresleni.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_cas_po_poslednom_vykresleni.Location = New System.Drawing.Point(269, 78)
        Me.NumericUpDown_cas_po_poslednom_vykresleni.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_cas_po_poslednom_vykresleni.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_cas_po_poslednom_vykresleni.Name = "NumericUpDown_cas_po_poslednom_vykresleni"
        Me.NumericUpDown_cas_po_poslednom_vykresleni.Size = New System.Drawing.Size(79, 20)
        Me.NumericUpDown_cas_po_poslednom_vykresleni.TabIndex = 3
        Me.NumericUpDown_cas_po_poslednom_vykresleni.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(250, 54)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(13, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "+"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(15, 54)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(206, 13)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "Inkrement pre vypočet internych zaoblení:"
        '
        'NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni
        '
        Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni.DecimalPlaces = 10
        Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni.Location = New System.Drawing.Point(269, 52)
        Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni.Minimum = New Decimal(New Integer() {1, 0, 0, 524288})
        Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni.Name = "NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni"
        Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni.TabIndex = 0
        Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni.Value = New Decimal(New Integer() {1, 0, 0, 262144})
        '
        'TextBox_H_koniec_programu
        '
        Me.TextBox_H_koniec_programu.Location = New System.Drawing.Point(732, 137)
        Me.TextBox_H_koniec_programu.Name = "TextBox_H_koniec_programu"
        Me.TextBox_H_koniec_programu.Size = New System.Drawing.Size(82, 20)
        Me.TextBox_H_koniec_programu.TabIndex = 87
        Me.TextBox_H_koniec_programu.Text = "END PGM"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(583, 141)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(90, 13)
        Me.Label92.TabIndex = 86
        Me.Label92.Text = "Koniec programu:"
        '
        'Form_NASTAVENIA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(883, 583)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimizeBox = False
        Me.Name = "Form_NASTAVENIA"
        Me.Text = "Form_NASTAVENIA"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.NumericUpDown_min_ru, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cas_po_poslednom_vykresleni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_inkrement_pre_tvorbu_internych_zaobleni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
