Partial Class Form_OPERACIE_DRAZKA_WAVE
    Inherits System.Windows.Forms.Form

    'Poznámka: Nasledujúci postup je nevyhnutný pre Návrhára formulárov systému Windows
    '    Tento kód je uvedený pre upravovanie pomocou návrhára formulárov systému Windows
    '    Nepoužívajte editor kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox_zarezanie = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_hlbka_zaberu_spiraly = New System.Windows.Forms.NumericUpDown()
        Me.Label_zarezanie_hlbka_zaberu = New System.Windows.Forms.Label()
        Me.NumericUpDown_zaber_ap_spirala = New System.Windows.Forms.NumericUpDown()
        Me.Label_zarezanie_ap = New System.Windows.Forms.Label()
        Me.Label_zarezanie_percento_polomeru = New System.Windows.Forms.Label()
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_ucelene_zony = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_pridavok_xy = New System.Windows.Forms.NumericUpDown()
        Me.Label_pridavok_xy = New System.Windows.Forms.Label()
        Me.CheckBox_medzizaber_v_rohoch = New System.Windows.Forms.CheckBox()
        Me.CheckBox_susledne = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_zaber_ap = New System.Windows.Forms.NumericUpDown()
        Me.Label_zaber_ap = New System.Windows.Forms.Label()
        Me.CheckBox_zarezanie = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_sirka_drazky = New System.Windows.Forms.NumericUpDown()
        Me.Label_sirka_drazky = New System.Windows.Forms.Label()
        Me.RadioButton_strana_B = New System.Windows.Forms.RadioButton()
        Me.RadioButton_strana_A = New System.Windows.Forms.RadioButton()
        Me.ListBox_drazka_wave_profily = New System.Windows.Forms.ListBox()
        Me.Button_zmazat = New System.Windows.Forms.Button()
        Me.Button_pridaj_profil = New System.Windows.Forms.Button()
        Me.NumericUpDown_prisuv = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_posuv = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_otacky = New System.Windows.Forms.NumericUpDown()
        Me.Label_prisuv = New System.Windows.Forms.Label()
        Me.Label_priemer_nastroja = New System.Windows.Forms.Label()
        Me.Label_posuv = New System.Windows.Forms.Label()
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.Label_otacky = New System.Windows.Forms.Label()
        Me.Label_profily = New System.Windows.Forms.Label()
        Me.Label_nazov_operacie = New System.Windows.Forms.Label()
        Me.TextBox_nazov_operacie = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.Label_z_do_zaberu = New System.Windows.Forms.Label()
        Me.NumericUpDown_start_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_nabeh_Z_do_zaberu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.Label_prejazd = New System.Windows.Forms.Label()
        Me.Label_cielova_z = New System.Windows.Forms.Label()
        Me.Label_hlbka_zaberu = New System.Windows.Forms.Label()
        Me.NumericUpDown_ubytok_na_zaber = New System.Windows.Forms.NumericUpDown()
        Me.Label_startovacia_z = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu = New System.Windows.Forms.NumericUpDown()
        Me.Label_posuv_prejazdu_ku_dalsiemu = New System.Windows.Forms.Label()
        Me.NumericUpDown_predlzit_koniec = New System.Windows.Forms.NumericUpDown()
        Me.Label_predlzit_koniec = New System.Windows.Forms.Label()
        Me.NumericUpDown_predlzit_start = New System.Windows.Forms.NumericUpDown()
        Me.Label_predlzit_start = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.NumericUpDown_nabeh_do_zaberu = New System.Windows.Forms.NumericUpDown()
        Me.Label_nabeh_polomer = New System.Windows.Forms.Label()
        Me.NumericUpDown_vybeh_zo_zaberu = New System.Windows.Forms.NumericUpDown()
        Me.Label_vybeh_polomer = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_ZRUSIT = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox_zarezanie.SuspendLayout()
        CType(Me.NumericUpDown_hlbka_zaberu_spiraly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_zaber_ap_spirala, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_pridavok_xy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_zaber_ap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_sirka_drazky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh_Z_do_zaberu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_predlzit_koniec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_predlzit_start, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.NumericUpDown_nabeh_do_zaberu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_vybeh_zo_zaberu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(392, 508)
        Me.TabControl1.TabIndex = 117
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox_zarezanie)
        Me.TabPage1.Controls.Add(Me.CheckBox_ucelene_zony)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_pridavok_xy)
        Me.TabPage1.Controls.Add(Me.Label_pridavok_xy)
        Me.TabPage1.Controls.Add(Me.CheckBox_medzizaber_v_rohoch)
        Me.TabPage1.Controls.Add(Me.CheckBox_susledne)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_zaber_ap)
        Me.TabPage1.Controls.Add(Me.Label_zaber_ap)
        Me.TabPage1.Controls.Add(Me.CheckBox_zarezanie)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_sirka_drazky)
        Me.TabPage1.Controls.Add(Me.Label_sirka_drazky)
        Me.TabPage1.Controls.Add(Me.RadioButton_strana_B)
        Me.TabPage1.Controls.Add(Me.RadioButton_strana_A)
        Me.TabPage1.Controls.Add(Me.ListBox_drazka_wave_profily)
        Me.TabPage1.Controls.Add(Me.Button_zmazat)
        Me.TabPage1.Controls.Add(Me.Button_pridaj_profil)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_prisuv)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_posuv)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_otacky)
        Me.TabPage1.Controls.Add(Me.Label_prisuv)
        Me.TabPage1.Controls.Add(Me.Label_priemer_nastroja)
        Me.TabPage1.Controls.Add(Me.Label_posuv)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_priemer_nastroja)
        Me.TabPage1.Controls.Add(Me.Label_otacky)
        Me.TabPage1.Controls.Add(Me.Label_profily)
        Me.TabPage1.Controls.Add(Me.Label_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.TextBox_nazov_operacie)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(384, 482)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hlavné"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox_zarezanie
        '
        Me.GroupBox_zarezanie.Controls.Add(Me.NumericUpDown_hlbka_zaberu_spiraly)
        Me.GroupBox_zarezanie.Controls.Add(Me.Label_zarezanie_hlbka_zaberu)
        Me.GroupBox_zarezanie.Controls.Add(Me.NumericUpDown_zaber_ap_spirala)
        Me.GroupBox_zarezanie.Controls.Add(Me.Label_zarezanie_ap)
        Me.GroupBox_zarezanie.Controls.Add(Me.Label_zarezanie_percento_polomeru)
        Me.GroupBox_zarezanie.Controls.Add(Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie)
        Me.GroupBox_zarezanie.Location = New System.Drawing.Point(20, 293)
        Me.GroupBox_zarezanie.Name = "GroupBox_zarezanie"
        Me.GroupBox_zarezanie.Size = New System.Drawing.Size(301, 115)
        Me.GroupBox_zarezanie.TabIndex = 125
        Me.GroupBox_zarezanie.TabStop = False
        Me.GroupBox_zarezanie.Text = "GroupBox1"
        '
        'NumericUpDown_hlbka_zaberu_spiraly
        '
        Me.NumericUpDown_hlbka_zaberu_spiraly.DecimalPlaces = 3
        Me.NumericUpDown_hlbka_zaberu_spiraly.Location = New System.Drawing.Point(217, 51)
        Me.NumericUpDown_hlbka_zaberu_spiraly.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_hlbka_zaberu_spiraly.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_hlbka_zaberu_spiraly.Name = "NumericUpDown_hlbka_zaberu_spiraly"
        Me.NumericUpDown_hlbka_zaberu_spiraly.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_hlbka_zaberu_spiraly.TabIndex = 116
        Me.NumericUpDown_hlbka_zaberu_spiraly.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_zarezanie_hlbka_zaberu
        '
        Me.Label_zarezanie_hlbka_zaberu.AutoSize = True
        Me.Label_zarezanie_hlbka_zaberu.Location = New System.Drawing.Point(39, 53)
        Me.Label_zarezanie_hlbka_zaberu.Name = "Label_zarezanie_hlbka_zaberu"
        Me.Label_zarezanie_hlbka_zaberu.Size = New System.Drawing.Size(105, 13)
        Me.Label_zarezanie_hlbka_zaberu.TabIndex = 115
        Me.Label_zarezanie_hlbka_zaberu.Text = "Hlbka záberu špirály:"
        '
        'NumericUpDown_zaber_ap_spirala
        '
        Me.NumericUpDown_zaber_ap_spirala.DecimalPlaces = 3
        Me.NumericUpDown_zaber_ap_spirala.Location = New System.Drawing.Point(217, 77)
        Me.NumericUpDown_zaber_ap_spirala.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_zaber_ap_spirala.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_zaber_ap_spirala.Name = "NumericUpDown_zaber_ap_spirala"
        Me.NumericUpDown_zaber_ap_spirala.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_zaber_ap_spirala.TabIndex = 118
        Me.NumericUpDown_zaber_ap_spirala.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_zarezanie_ap
        '
        Me.Label_zarezanie_ap.AutoSize = True
        Me.Label_zarezanie_ap.Location = New System.Drawing.Point(39, 79)
        Me.Label_zarezanie_ap.Name = "Label_zarezanie_ap"
        Me.Label_zarezanie_ap.Size = New System.Drawing.Size(86, 13)
        Me.Label_zarezanie_ap.TabIndex = 119
        Me.Label_zarezanie_ap.Text = "Zaber ap spirala:"
        '
        'Label_zarezanie_percento_polomeru
        '
        Me.Label_zarezanie_percento_polomeru.AutoSize = True
        Me.Label_zarezanie_percento_polomeru.Location = New System.Drawing.Point(39, 27)
        Me.Label_zarezanie_percento_polomeru.Name = "Label_zarezanie_percento_polomeru"
        Me.Label_zarezanie_percento_polomeru.Size = New System.Drawing.Size(21, 13)
        Me.Label_zarezanie_percento_polomeru.TabIndex = 121
        Me.Label_zarezanie_percento_polomeru.Text = "%r:"
        '
        'NumericUpDown_percento_polomeru_nastroja_pre_zarezanie
        '
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.DecimalPlaces = 3
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Location = New System.Drawing.Point(217, 25)
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Name = "NumericUpDown_percento_polomeru_nastroja_pre_zarezanie"
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.TabIndex = 120
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'CheckBox_ucelene_zony
        '
        Me.CheckBox_ucelene_zony.AutoSize = True
        Me.CheckBox_ucelene_zony.Checked = True
        Me.CheckBox_ucelene_zony.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_ucelene_zony.Location = New System.Drawing.Point(19, 222)
        Me.CheckBox_ucelene_zony.Name = "CheckBox_ucelene_zony"
        Me.CheckBox_ucelene_zony.Size = New System.Drawing.Size(120, 17)
        Me.CheckBox_ucelene_zony.TabIndex = 124
        Me.CheckBox_ucelene_zony.Text = "Ucelené zóny naraz"
        Me.CheckBox_ucelene_zony.UseVisualStyleBackColor = True
        '
        'NumericUpDown_pridavok_xy
        '
        Me.NumericUpDown_pridavok_xy.DecimalPlaces = 3
        Me.NumericUpDown_pridavok_xy.Location = New System.Drawing.Point(246, 147)
        Me.NumericUpDown_pridavok_xy.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_pridavok_xy.Name = "NumericUpDown_pridavok_xy"
        Me.NumericUpDown_pridavok_xy.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_pridavok_xy.TabIndex = 123
        Me.NumericUpDown_pridavok_xy.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label_pridavok_xy
        '
        Me.Label_pridavok_xy.AutoSize = True
        Me.Label_pridavok_xy.Location = New System.Drawing.Point(125, 149)
        Me.Label_pridavok_xy.Name = "Label_pridavok_xy"
        Me.Label_pridavok_xy.Size = New System.Drawing.Size(71, 13)
        Me.Label_pridavok_xy.TabIndex = 122
        Me.Label_pridavok_xy.Text = "Prídavok XY:"
        '
        'CheckBox_medzizaber_v_rohoch
        '
        Me.CheckBox_medzizaber_v_rohoch.AutoSize = True
        Me.CheckBox_medzizaber_v_rohoch.Checked = True
        Me.CheckBox_medzizaber_v_rohoch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_medzizaber_v_rohoch.Location = New System.Drawing.Point(19, 247)
        Me.CheckBox_medzizaber_v_rohoch.Name = "CheckBox_medzizaber_v_rohoch"
        Me.CheckBox_medzizaber_v_rohoch.Size = New System.Drawing.Size(145, 17)
        Me.CheckBox_medzizaber_v_rohoch.TabIndex = 114
        Me.CheckBox_medzizaber_v_rohoch.Text = "Medzizaber v spojniciach"
        Me.CheckBox_medzizaber_v_rohoch.UseVisualStyleBackColor = True
        '
        'CheckBox_susledne
        '
        Me.CheckBox_susledne.AutoSize = True
        Me.CheckBox_susledne.Checked = True
        Me.CheckBox_susledne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_susledne.Location = New System.Drawing.Point(19, 197)
        Me.CheckBox_susledne.Name = "CheckBox_susledne"
        Me.CheckBox_susledne.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox_susledne.TabIndex = 113
        Me.CheckBox_susledne.Text = "Susledne"
        Me.CheckBox_susledne.UseVisualStyleBackColor = True
        '
        'NumericUpDown_zaber_ap
        '
        Me.NumericUpDown_zaber_ap.DecimalPlaces = 3
        Me.NumericUpDown_zaber_ap.Location = New System.Drawing.Point(246, 199)
        Me.NumericUpDown_zaber_ap.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_zaber_ap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_zaber_ap.Name = "NumericUpDown_zaber_ap"
        Me.NumericUpDown_zaber_ap.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_zaber_ap.TabIndex = 112
        Me.NumericUpDown_zaber_ap.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label_zaber_ap
        '
        Me.Label_zaber_ap.AutoSize = True
        Me.Label_zaber_ap.Location = New System.Drawing.Point(125, 201)
        Me.Label_zaber_ap.Name = "Label_zaber_ap"
        Me.Label_zaber_ap.Size = New System.Drawing.Size(53, 13)
        Me.Label_zaber_ap.TabIndex = 111
        Me.Label_zaber_ap.Text = "Zaber ap:"
        '
        'CheckBox_zarezanie
        '
        Me.CheckBox_zarezanie.AutoSize = True
        Me.CheckBox_zarezanie.Checked = True
        Me.CheckBox_zarezanie.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_zarezanie.Location = New System.Drawing.Point(19, 270)
        Me.CheckBox_zarezanie.Name = "CheckBox_zarezanie"
        Me.CheckBox_zarezanie.Size = New System.Drawing.Size(209, 17)
        Me.CheckBox_zarezanie.TabIndex = 110
        Me.CheckBox_zarezanie.Text = "Na začiatku zaretať po špirále a rozísť."
        Me.CheckBox_zarezanie.UseVisualStyleBackColor = True
        '
        'NumericUpDown_sirka_drazky
        '
        Me.NumericUpDown_sirka_drazky.DecimalPlaces = 3
        Me.NumericUpDown_sirka_drazky.Location = New System.Drawing.Point(246, 173)
        Me.NumericUpDown_sirka_drazky.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_sirka_drazky.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_sirka_drazky.Name = "NumericUpDown_sirka_drazky"
        Me.NumericUpDown_sirka_drazky.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_sirka_drazky.TabIndex = 109
        Me.NumericUpDown_sirka_drazky.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label_sirka_drazky
        '
        Me.Label_sirka_drazky.AutoSize = True
        Me.Label_sirka_drazky.Location = New System.Drawing.Point(125, 175)
        Me.Label_sirka_drazky.Name = "Label_sirka_drazky"
        Me.Label_sirka_drazky.Size = New System.Drawing.Size(70, 13)
        Me.Label_sirka_drazky.TabIndex = 108
        Me.Label_sirka_drazky.Text = "Šírka drážky:"
        '
        'RadioButton_strana_B
        '
        Me.RadioButton_strana_B.AutoSize = True
        Me.RadioButton_strana_B.Location = New System.Drawing.Point(19, 173)
        Me.RadioButton_strana_B.Name = "RadioButton_strana_B"
        Me.RadioButton_strana_B.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton_strana_B.TabIndex = 107
        Me.RadioButton_strana_B.Text = "Strana B"
        Me.RadioButton_strana_B.UseVisualStyleBackColor = True
        '
        'RadioButton_strana_A
        '
        Me.RadioButton_strana_A.AutoSize = True
        Me.RadioButton_strana_A.Checked = True
        Me.RadioButton_strana_A.Location = New System.Drawing.Point(19, 147)
        Me.RadioButton_strana_A.Name = "RadioButton_strana_A"
        Me.RadioButton_strana_A.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton_strana_A.TabIndex = 106
        Me.RadioButton_strana_A.TabStop = True
        Me.RadioButton_strana_A.Text = "Strana A"
        Me.RadioButton_strana_A.UseVisualStyleBackColor = True
        '
        'ListBox_drazka_wave_profily
        '
        Me.ListBox_drazka_wave_profily.FormattingEnabled = True
        Me.ListBox_drazka_wave_profily.Location = New System.Drawing.Point(19, 56)
        Me.ListBox_drazka_wave_profily.Name = "ListBox_drazka_wave_profily"
        Me.ListBox_drazka_wave_profily.Size = New System.Drawing.Size(302, 56)
        Me.ListBox_drazka_wave_profily.TabIndex = 92
        '
        'Button_zmazat
        '
        Me.Button_zmazat.Location = New System.Drawing.Point(19, 118)
        Me.Button_zmazat.Name = "Button_zmazat"
        Me.Button_zmazat.Size = New System.Drawing.Size(75, 23)
        Me.Button_zmazat.TabIndex = 94
        Me.Button_zmazat.Text = "Zmazať"
        Me.Button_zmazat.UseVisualStyleBackColor = True
        '
        'Button_pridaj_profil
        '
        Me.Button_pridaj_profil.Location = New System.Drawing.Point(246, 118)
        Me.Button_pridaj_profil.Name = "Button_pridaj_profil"
        Me.Button_pridaj_profil.Size = New System.Drawing.Size(75, 23)
        Me.Button_pridaj_profil.TabIndex = 93
        Me.Button_pridaj_profil.Text = "<<<"
        Me.Button_pridaj_profil.UseVisualStyleBackColor = True
        '
        'NumericUpDown_prisuv
        '
        Me.NumericUpDown_prisuv.DecimalPlaces = 3
        Me.NumericUpDown_prisuv.Location = New System.Drawing.Point(303, 446)
        Me.NumericUpDown_prisuv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_prisuv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_prisuv.Name = "NumericUpDown_prisuv"
        Me.NumericUpDown_prisuv.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prisuv.TabIndex = 103
        Me.NumericUpDown_prisuv.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NumericUpDown_posuv
        '
        Me.NumericUpDown_posuv.DecimalPlaces = 3
        Me.NumericUpDown_posuv.Location = New System.Drawing.Point(303, 420)
        Me.NumericUpDown_posuv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_posuv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_posuv.Name = "NumericUpDown_posuv"
        Me.NumericUpDown_posuv.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_posuv.TabIndex = 102
        Me.NumericUpDown_posuv.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'NumericUpDown_otacky
        '
        Me.NumericUpDown_otacky.Location = New System.Drawing.Point(128, 448)
        Me.NumericUpDown_otacky.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_otacky.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_otacky.Name = "NumericUpDown_otacky"
        Me.NumericUpDown_otacky.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_otacky.TabIndex = 101
        Me.NumericUpDown_otacky.Value = New Decimal(New Integer() {3500, 0, 0, 0})
        '
        'Label_prisuv
        '
        Me.Label_prisuv.AutoSize = True
        Me.Label_prisuv.Location = New System.Drawing.Point(209, 448)
        Me.Label_prisuv.Name = "Label_prisuv"
        Me.Label_prisuv.Size = New System.Drawing.Size(41, 13)
        Me.Label_prisuv.TabIndex = 100
        Me.Label_prisuv.Text = "Prísuv:"
        '
        'Label_priemer_nastroja
        '
        Me.Label_priemer_nastroja.AutoSize = True
        Me.Label_priemer_nastroja.Location = New System.Drawing.Point(17, 422)
        Me.Label_priemer_nastroja.Name = "Label_priemer_nastroja"
        Me.Label_priemer_nastroja.Size = New System.Drawing.Size(85, 13)
        Me.Label_priemer_nastroja.TabIndex = 104
        Me.Label_priemer_nastroja.Text = "Priemer nastroja:"
        '
        'Label_posuv
        '
        Me.Label_posuv.AutoSize = True
        Me.Label_posuv.Location = New System.Drawing.Point(209, 422)
        Me.Label_posuv.Name = "Label_posuv"
        Me.Label_posuv.Size = New System.Drawing.Size(40, 13)
        Me.Label_posuv.TabIndex = 99
        Me.Label_posuv.Text = "Posuv:"
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 3
        Me.NumericUpDown_priemer_nastroja.Enabled = False
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(128, 420)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 105
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label_otacky
        '
        Me.Label_otacky.AutoSize = True
        Me.Label_otacky.Location = New System.Drawing.Point(18, 448)
        Me.Label_otacky.Name = "Label_otacky"
        Me.Label_otacky.Size = New System.Drawing.Size(44, 13)
        Me.Label_otacky.TabIndex = 98
        Me.Label_otacky.Text = "Otáčky:"
        '
        'Label_profily
        '
        Me.Label_profily.AutoSize = True
        Me.Label_profily.Location = New System.Drawing.Point(16, 40)
        Me.Label_profily.Name = "Label_profily"
        Me.Label_profily.Size = New System.Drawing.Size(38, 13)
        Me.Label_profily.TabIndex = 95
        Me.Label_profily.Text = "Profily:"
        '
        'Label_nazov_operacie
        '
        Me.Label_nazov_operacie.AutoSize = True
        Me.Label_nazov_operacie.Location = New System.Drawing.Point(16, 9)
        Me.Label_nazov_operacie.Name = "Label_nazov_operacie"
        Me.Label_nazov_operacie.Size = New System.Drawing.Size(85, 13)
        Me.Label_nazov_operacie.TabIndex = 90
        Me.Label_nazov_operacie.Text = "Názov operácie:"
        '
        'TextBox_nazov_operacie
        '
        Me.TextBox_nazov_operacie.Location = New System.Drawing.Point(157, 6)
        Me.TextBox_nazov_operacie.Name = "TextBox_nazov_operacie"
        Me.TextBox_nazov_operacie.Size = New System.Drawing.Size(164, 20)
        Me.TextBox_nazov_operacie.TabIndex = 91
        Me.TextBox_nazov_operacie.Text = "DRAZKA WAVE"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.NumericUpDown_prejazd)
        Me.TabPage2.Controls.Add(Me.Label_z_do_zaberu)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_start_hlbka)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_nabeh_Z_do_zaberu)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_cielova_hlbka)
        Me.TabPage2.Controls.Add(Me.Label_prejazd)
        Me.TabPage2.Controls.Add(Me.Label_cielova_z)
        Me.TabPage2.Controls.Add(Me.Label_hlbka_zaberu)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_ubytok_na_zaber)
        Me.TabPage2.Controls.Add(Me.Label_startovacia_z)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(384, 482)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Výšky/Hľbky"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'NumericUpDown_prejazd
        '
        Me.NumericUpDown_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(203, 79)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prejazd.TabIndex = 109
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_z_do_zaberu
        '
        Me.Label_z_do_zaberu.AutoSize = True
        Me.Label_z_do_zaberu.Location = New System.Drawing.Point(43, 213)
        Me.Label_z_do_zaberu.Name = "Label_z_do_zaberu"
        Me.Label_z_do_zaberu.Size = New System.Drawing.Size(67, 13)
        Me.Label_z_do_zaberu.TabIndex = 115
        Me.Label_z_do_zaberu.Text = "Z do záberu:"
        '
        'NumericUpDown_start_hlbka
        '
        Me.NumericUpDown_start_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_start_hlbka.Location = New System.Drawing.Point(203, 104)
        Me.NumericUpDown_start_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_start_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_start_hlbka.Name = "NumericUpDown_start_hlbka"
        Me.NumericUpDown_start_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_start_hlbka.TabIndex = 110
        Me.NumericUpDown_start_hlbka.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown_nabeh_Z_do_zaberu
        '
        Me.NumericUpDown_nabeh_Z_do_zaberu.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_Z_do_zaberu.Location = New System.Drawing.Point(203, 211)
        Me.NumericUpDown_nabeh_Z_do_zaberu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nabeh_Z_do_zaberu.Name = "NumericUpDown_nabeh_Z_do_zaberu"
        Me.NumericUpDown_nabeh_Z_do_zaberu.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_nabeh_Z_do_zaberu.TabIndex = 114
        Me.NumericUpDown_nabeh_Z_do_zaberu.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(203, 130)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 111
        '
        'Label_prejazd
        '
        Me.Label_prejazd.AutoSize = True
        Me.Label_prejazd.Location = New System.Drawing.Point(43, 81)
        Me.Label_prejazd.Name = "Label_prejazd"
        Me.Label_prejazd.Size = New System.Drawing.Size(45, 13)
        Me.Label_prejazd.TabIndex = 106
        Me.Label_prejazd.Text = "Prejazd:"
        '
        'Label_cielova_z
        '
        Me.Label_cielova_z.AutoSize = True
        Me.Label_cielova_z.Location = New System.Drawing.Point(43, 133)
        Me.Label_cielova_z.Name = "Label_cielova_z"
        Me.Label_cielova_z.Size = New System.Drawing.Size(55, 13)
        Me.Label_cielova_z.TabIndex = 108
        Me.Label_cielova_z.Text = "Cielova Z:"
        '
        'Label_hlbka_zaberu
        '
        Me.Label_hlbka_zaberu.AutoSize = True
        Me.Label_hlbka_zaberu.Location = New System.Drawing.Point(43, 159)
        Me.Label_hlbka_zaberu.Name = "Label_hlbka_zaberu"
        Me.Label_hlbka_zaberu.Size = New System.Drawing.Size(73, 13)
        Me.Label_hlbka_zaberu.TabIndex = 113
        Me.Label_hlbka_zaberu.Text = "Hlbka záberu:"
        '
        'NumericUpDown_ubytok_na_zaber
        '
        Me.NumericUpDown_ubytok_na_zaber.DecimalPlaces = 3
        Me.NumericUpDown_ubytok_na_zaber.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_ubytok_na_zaber.Location = New System.Drawing.Point(203, 156)
        Me.NumericUpDown_ubytok_na_zaber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ubytok_na_zaber.Name = "NumericUpDown_ubytok_na_zaber"
        Me.NumericUpDown_ubytok_na_zaber.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_ubytok_na_zaber.TabIndex = 112
        Me.NumericUpDown_ubytok_na_zaber.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_startovacia_z
        '
        Me.Label_startovacia_z.AutoSize = True
        Me.Label_startovacia_z.Location = New System.Drawing.Point(43, 107)
        Me.Label_startovacia_z.Name = "Label_startovacia_z"
        Me.Label_startovacia_z.Size = New System.Drawing.Size(74, 13)
        Me.Label_startovacia_z.TabIndex = 107
        Me.Label_startovacia_z.Text = "Startovacia Z:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu)
        Me.TabPage3.Controls.Add(Me.Label_posuv_prejazdu_ku_dalsiemu)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_predlzit_koniec)
        Me.TabPage3.Controls.Add(Me.Label_predlzit_koniec)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_predlzit_start)
        Me.TabPage3.Controls.Add(Me.Label_predlzit_start)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(384, 482)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Štarty/Konce"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu
        '
        Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.DecimalPlaces = 3
        Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Location = New System.Drawing.Point(224, 218)
        Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Name = "NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu"
        Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.TabIndex = 121
        Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label_posuv_prejazdu_ku_dalsiemu
        '
        Me.Label_posuv_prejazdu_ku_dalsiemu.AutoSize = True
        Me.Label_posuv_prejazdu_ku_dalsiemu.Location = New System.Drawing.Point(14, 220)
        Me.Label_posuv_prejazdu_ku_dalsiemu.Name = "Label_posuv_prejazdu_ku_dalsiemu"
        Me.Label_posuv_prejazdu_ku_dalsiemu.Size = New System.Drawing.Size(177, 13)
        Me.Label_posuv_prejazdu_ku_dalsiemu.TabIndex = 120
        Me.Label_posuv_prejazdu_ku_dalsiemu.Text = "Posuv prejazdu ku dalsiemu zaberu:"
        '
        'NumericUpDown_predlzit_koniec
        '
        Me.NumericUpDown_predlzit_koniec.DecimalPlaces = 3
        Me.NumericUpDown_predlzit_koniec.Location = New System.Drawing.Point(184, 108)
        Me.NumericUpDown_predlzit_koniec.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_predlzit_koniec.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_predlzit_koniec.Name = "NumericUpDown_predlzit_koniec"
        Me.NumericUpDown_predlzit_koniec.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_predlzit_koniec.TabIndex = 113
        '
        'Label_predlzit_koniec
        '
        Me.Label_predlzit_koniec.AutoSize = True
        Me.Label_predlzit_koniec.Location = New System.Drawing.Point(14, 110)
        Me.Label_predlzit_koniec.Name = "Label_predlzit_koniec"
        Me.Label_predlzit_koniec.Size = New System.Drawing.Size(80, 13)
        Me.Label_predlzit_koniec.TabIndex = 112
        Me.Label_predlzit_koniec.Text = "Predlžiť koniec:"
        '
        'NumericUpDown_predlzit_start
        '
        Me.NumericUpDown_predlzit_start.DecimalPlaces = 3
        Me.NumericUpDown_predlzit_start.Location = New System.Drawing.Point(184, 82)
        Me.NumericUpDown_predlzit_start.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_predlzit_start.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_predlzit_start.Name = "NumericUpDown_predlzit_start"
        Me.NumericUpDown_predlzit_start.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_predlzit_start.TabIndex = 111
        '
        'Label_predlzit_start
        '
        Me.Label_predlzit_start.AutoSize = True
        Me.Label_predlzit_start.Location = New System.Drawing.Point(14, 84)
        Me.Label_predlzit_start.Name = "Label_predlzit_start"
        Me.Label_predlzit_start.Size = New System.Drawing.Size(68, 13)
        Me.Label_predlzit_start.TabIndex = 110
        Me.Label_predlzit_start.Text = "Predlžiť start:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.NumericUpDown_nabeh_do_zaberu)
        Me.TabPage4.Controls.Add(Me.Label_nabeh_polomer)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_vybeh_zo_zaberu)
        Me.TabPage4.Controls.Add(Me.Label_vybeh_polomer)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(384, 482)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Nabeh/Vybeh"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'NumericUpDown_nabeh_do_zaberu
        '
        Me.NumericUpDown_nabeh_do_zaberu.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_do_zaberu.Location = New System.Drawing.Point(221, 75)
        Me.NumericUpDown_nabeh_do_zaberu.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_nabeh_do_zaberu.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_nabeh_do_zaberu.Name = "NumericUpDown_nabeh_do_zaberu"
        Me.NumericUpDown_nabeh_do_zaberu.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_nabeh_do_zaberu.TabIndex = 127
        Me.NumericUpDown_nabeh_do_zaberu.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label_nabeh_polomer
        '
        Me.Label_nabeh_polomer.AutoSize = True
        Me.Label_nabeh_polomer.Location = New System.Drawing.Point(38, 77)
        Me.Label_nabeh_polomer.Name = "Label_nabeh_polomer"
        Me.Label_nabeh_polomer.Size = New System.Drawing.Size(87, 13)
        Me.Label_nabeh_polomer.TabIndex = 126
        Me.Label_nabeh_polomer.Text = "Polomer nábehu:"
        '
        'NumericUpDown_vybeh_zo_zaberu
        '
        Me.NumericUpDown_vybeh_zo_zaberu.DecimalPlaces = 3
        Me.NumericUpDown_vybeh_zo_zaberu.Location = New System.Drawing.Point(221, 101)
        Me.NumericUpDown_vybeh_zo_zaberu.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_vybeh_zo_zaberu.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_vybeh_zo_zaberu.Name = "NumericUpDown_vybeh_zo_zaberu"
        Me.NumericUpDown_vybeh_zo_zaberu.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_vybeh_zo_zaberu.TabIndex = 125
        Me.NumericUpDown_vybeh_zo_zaberu.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label_vybeh_polomer
        '
        Me.Label_vybeh_polomer.AutoSize = True
        Me.Label_vybeh_polomer.Location = New System.Drawing.Point(38, 103)
        Me.Label_vybeh_polomer.Name = "Label_vybeh_polomer"
        Me.Label_vybeh_polomer.Size = New System.Drawing.Size(86, 13)
        Me.Label_vybeh_polomer.TabIndex = 124
        Me.Label_vybeh_polomer.Text = "Polomer vybehu:"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(331, 526)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(69, 24)
        Me.Button_OK.TabIndex = 118
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_ZRUSIT
        '
        Me.Button_ZRUSIT.Location = New System.Drawing.Point(12, 526)
        Me.Button_ZRUSIT.Name = "Button_ZRUSIT"
        Me.Button_ZRUSIT.Size = New System.Drawing.Size(69, 24)
        Me.Button_ZRUSIT.TabIndex = 119
        Me.Button_ZRUSIT.Text = "Zrušiť"
        Me.Button_ZRUSIT.UseVisualStyleBackColor = True
        '
        'Form_OPERACIE_DRAZKA_WAVE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 564)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_ZRUSIT)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_OPERACIE_DRAZKA_WAVE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Dražka Wave"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox_zarezanie.ResumeLayout(False)
        Me.GroupBox_zarezanie.PerformLayout()
        CType(Me.NumericUpDown_hlbka_zaberu_spiraly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_zaber_ap_spirala, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezanie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_pridavok_xy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_zaber_ap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_sirka_drazky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh_Z_do_zaberu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_predlzit_koniec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_predlzit_start, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.NumericUpDown_nabeh_do_zaberu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_vybeh_zo_zaberu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
