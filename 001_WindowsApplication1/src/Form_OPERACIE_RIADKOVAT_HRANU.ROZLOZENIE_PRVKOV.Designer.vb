Partial Class Form_OPERACIE_RIADKOVAT_HRANU
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.RadioButton_strana_A = New System.Windows.Forms.RadioButton()
        Me.RadioButton_strana_B = New System.Windows.Forms.RadioButton()
        Me.Label_strategia = New System.Windows.Forms.Label()
        Me.ComboBox_strategia = New System.Windows.Forms.ComboBox()
        Me.CheckBox_rovinna_oblast_na_spodu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_strma_stena_na_zaciatku = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_pridavok_XY = New System.Windows.Forms.NumericUpDown()
        Me.Label_pridavok_XY = New System.Windows.Forms.Label()
        Me.Label_uhol_hrany = New System.Windows.Forms.Label()
        Me.Label_dlzka_hrany = New System.Windows.Forms.Label()
        Me.NumericUpDown_uhol_hrany = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_dlzka_hrany = New System.Windows.Forms.NumericUpDown()
        Me.Panel_nahlad = New System.Windows.Forms.Panel()
        Me.NumericUpDown_radius_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.Label_zaoblenie_nastroja = New System.Windows.Forms.Label()
        Me.Label_nazov_operacie = New System.Windows.Forms.Label()
        Me.TextBox_nazov_operacie = New System.Windows.Forms.TextBox()
        Me.ListBox_riadkovat_hranu_profily = New System.Windows.Forms.ListBox()
        Me.Button_pridaj_profil = New System.Windows.Forms.Button()
        Me.Button_zmazaz = New System.Windows.Forms.Button()
        Me.Label_otacky = New System.Windows.Forms.Label()
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.Label_posuv = New System.Windows.Forms.Label()
        Me.Label_priemer_nastroja = New System.Windows.Forms.Label()
        Me.Label_prisuv = New System.Windows.Forms.Label()
        Me.NumericUpDown_otacky = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_posuv = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prisuv = New System.Windows.Forms.NumericUpDown()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label_bezpecne_zarezanie = New System.Windows.Forms.Label()
        Me.NumericUpDown_najazd_na_bezpecne_Z = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_drsnost = New System.Windows.Forms.NumericUpDown()
        Me.Label_prejazd_z = New System.Windows.Forms.Label()
        Me.Label_hlbka_zaberu = New System.Windows.Forms.Label()
        Me.Label_startovacia_z = New System.Windows.Forms.Label()
        Me.NumericUpDown_ubytok_na_zaber = New System.Windows.Forms.NumericUpDown()
        Me.Label_cielova_z = New System.Windows.Forms.Label()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_start_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ComboBox_zaciatok_nabehu = New System.Windows.Forms.ComboBox()
        Me.Label_predlz_koniec = New System.Windows.Forms.Label()
        Me.NumericUpDown_nabeh = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_predlz_zaciatok = New System.Windows.Forms.NumericUpDown()
        Me.Label_dlzka_nabehu = New System.Windows.Forms.Label()
        Me.Label_predlz_zaciatok = New System.Windows.Forms.Label()
        Me.NumericUpDown_predlz_koniec = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prejazd_cez_uzatvorenie = New System.Windows.Forms.NumericUpDown()
        Me.Label_zaciatok_nabehu = New System.Windows.Forms.Label()
        Me.Label_prejzd_cez_uzatvorenie = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_ZRUSIT = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_pridavok_XY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_hrany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka_hrany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_radius_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.NumericUpDown_najazd_na_bezpecne_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_drsnost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_predlz_zaciatok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_predlz_koniec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prejazd_cez_uzatvorenie, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabControl1.Size = New System.Drawing.Size(404, 526)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.TrackBar1)
        Me.TabPage1.Controls.Add(Me.RadioButton_strana_A)
        Me.TabPage1.Controls.Add(Me.RadioButton_strana_B)
        Me.TabPage1.Controls.Add(Me.Label_strategia)
        Me.TabPage1.Controls.Add(Me.ComboBox_strategia)
        Me.TabPage1.Controls.Add(Me.CheckBox_rovinna_oblast_na_spodu)
        Me.TabPage1.Controls.Add(Me.CheckBox_strma_stena_na_zaciatku)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_pridavok_XY)
        Me.TabPage1.Controls.Add(Me.Label_pridavok_XY)
        Me.TabPage1.Controls.Add(Me.Label_uhol_hrany)
        Me.TabPage1.Controls.Add(Me.Label_dlzka_hrany)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_uhol_hrany)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_dlzka_hrany)
        Me.TabPage1.Controls.Add(Me.Panel_nahlad)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_radius_nastroja)
        Me.TabPage1.Controls.Add(Me.Label_zaoblenie_nastroja)
        Me.TabPage1.Controls.Add(Me.Label_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.TextBox_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.ListBox_riadkovat_hranu_profily)
        Me.TabPage1.Controls.Add(Me.Button_pridaj_profil)
        Me.TabPage1.Controls.Add(Me.Button_zmazaz)
        Me.TabPage1.Controls.Add(Me.Label_otacky)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_priemer_nastroja)
        Me.TabPage1.Controls.Add(Me.Label_posuv)
        Me.TabPage1.Controls.Add(Me.Label_priemer_nastroja)
        Me.TabPage1.Controls.Add(Me.Label_prisuv)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_otacky)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_posuv)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_prisuv)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(396, 500)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hlavné"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(19, 371)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 142
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(138, 359)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(240, 45)
        Me.TrackBar1.TabIndex = 141
        '
        'RadioButton_strana_A
        '
        Me.RadioButton_strana_A.AutoSize = True
        Me.RadioButton_strana_A.Checked = True
        Me.RadioButton_strana_A.Location = New System.Drawing.Point(12, 196)
        Me.RadioButton_strana_A.Name = "RadioButton_strana_A"
        Me.RadioButton_strana_A.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton_strana_A.TabIndex = 102
        Me.RadioButton_strana_A.TabStop = True
        Me.RadioButton_strana_A.Text = "Strana A"
        Me.RadioButton_strana_A.UseVisualStyleBackColor = True
        '
        'RadioButton_strana_B
        '
        Me.RadioButton_strana_B.AutoSize = True
        Me.RadioButton_strana_B.Location = New System.Drawing.Point(12, 219)
        Me.RadioButton_strana_B.Name = "RadioButton_strana_B"
        Me.RadioButton_strana_B.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton_strana_B.TabIndex = 103
        Me.RadioButton_strana_B.Text = "Strana B"
        Me.RadioButton_strana_B.UseVisualStyleBackColor = True
        '
        'Label_strategia
        '
        Me.Label_strategia.AutoSize = True
        Me.Label_strategia.Location = New System.Drawing.Point(9, 245)
        Me.Label_strategia.Name = "Label_strategia"
        Me.Label_strategia.Size = New System.Drawing.Size(52, 13)
        Me.Label_strategia.TabIndex = 138
        Me.Label_strategia.Text = "Strategia:"
        '
        'ComboBox_strategia
        '
        Me.ComboBox_strategia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_strategia.FormattingEnabled = True
        Me.ComboBox_strategia.Items.AddRange(New Object() {"Súsledne", "Nesúsledne", "Optimnálne"})
        Me.ComboBox_strategia.Location = New System.Drawing.Point(12, 261)
        Me.ComboBox_strategia.Name = "ComboBox_strategia"
        Me.ComboBox_strategia.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_strategia.TabIndex = 137
        '
        'CheckBox_rovinna_oblast_na_spodu
        '
        Me.CheckBox_rovinna_oblast_na_spodu.AutoSize = True
        Me.CheckBox_rovinna_oblast_na_spodu.Location = New System.Drawing.Point(12, 168)
        Me.CheckBox_rovinna_oblast_na_spodu.Name = "CheckBox_rovinna_oblast_na_spodu"
        Me.CheckBox_rovinna_oblast_na_spodu.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox_rovinna_oblast_na_spodu.TabIndex = 135
        Me.CheckBox_rovinna_oblast_na_spodu.Text = "Rovina na dne"
        Me.CheckBox_rovinna_oblast_na_spodu.UseVisualStyleBackColor = True
        '
        'CheckBox_strma_stena_na_zaciatku
        '
        Me.CheckBox_strma_stena_na_zaciatku.AutoSize = True
        Me.CheckBox_strma_stena_na_zaciatku.Location = New System.Drawing.Point(12, 145)
        Me.CheckBox_strma_stena_na_zaciatku.Name = "CheckBox_strma_stena_na_zaciatku"
        Me.CheckBox_strma_stena_na_zaciatku.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox_strma_stena_na_zaciatku.TabIndex = 134
        Me.CheckBox_strma_stena_na_zaciatku.Text = "Strmá stena na začiatku"
        Me.CheckBox_strma_stena_na_zaciatku.UseVisualStyleBackColor = True
        '
        'NumericUpDown_pridavok_XY
        '
        Me.NumericUpDown_pridavok_XY.DecimalPlaces = 3
        Me.NumericUpDown_pridavok_XY.Location = New System.Drawing.Point(303, 410)
        Me.NumericUpDown_pridavok_XY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_pridavok_XY.Name = "NumericUpDown_pridavok_XY"
        Me.NumericUpDown_pridavok_XY.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_pridavok_XY.TabIndex = 133
        '
        'Label_pridavok_XY
        '
        Me.Label_pridavok_XY.AutoSize = True
        Me.Label_pridavok_XY.Location = New System.Drawing.Point(218, 412)
        Me.Label_pridavok_XY.Name = "Label_pridavok_XY"
        Me.Label_pridavok_XY.Size = New System.Drawing.Size(69, 13)
        Me.Label_pridavok_XY.TabIndex = 132
        Me.Label_pridavok_XY.Text = "Pridavok XY:"
        '
        'Label_uhol_hrany
        '
        Me.Label_uhol_hrany.AutoSize = True
        Me.Label_uhol_hrany.ForeColor = System.Drawing.Color.Blue
        Me.Label_uhol_hrany.Location = New System.Drawing.Point(11, 329)
        Me.Label_uhol_hrany.Name = "Label_uhol_hrany"
        Me.Label_uhol_hrany.Size = New System.Drawing.Size(61, 13)
        Me.Label_uhol_hrany.TabIndex = 131
        Me.Label_uhol_hrany.Text = "Uhol hrany:"
        '
        'Label_dlzka_hrany
        '
        Me.Label_dlzka_hrany.AutoSize = True
        Me.Label_dlzka_hrany.ForeColor = System.Drawing.Color.Red
        Me.Label_dlzka_hrany.Location = New System.Drawing.Point(11, 290)
        Me.Label_dlzka_hrany.Name = "Label_dlzka_hrany"
        Me.Label_dlzka_hrany.Size = New System.Drawing.Size(66, 13)
        Me.Label_dlzka_hrany.TabIndex = 130
        Me.Label_dlzka_hrany.Text = "Dlžka hrany:"
        '
        'NumericUpDown_uhol_hrany
        '
        Me.NumericUpDown_uhol_hrany.DecimalPlaces = 3
        Me.NumericUpDown_uhol_hrany.ForeColor = System.Drawing.Color.Blue
        Me.NumericUpDown_uhol_hrany.Location = New System.Drawing.Point(12, 345)
        Me.NumericUpDown_uhol_hrany.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_uhol_hrany.Name = "NumericUpDown_uhol_hrany"
        Me.NumericUpDown_uhol_hrany.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_uhol_hrany.TabIndex = 129
        Me.NumericUpDown_uhol_hrany.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NumericUpDown_dlzka_hrany
        '
        Me.NumericUpDown_dlzka_hrany.DecimalPlaces = 3
        Me.NumericUpDown_dlzka_hrany.ForeColor = System.Drawing.Color.Red
        Me.NumericUpDown_dlzka_hrany.Location = New System.Drawing.Point(12, 306)
        Me.NumericUpDown_dlzka_hrany.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_dlzka_hrany.Name = "NumericUpDown_dlzka_hrany"
        Me.NumericUpDown_dlzka_hrany.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_dlzka_hrany.TabIndex = 128
        Me.NumericUpDown_dlzka_hrany.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Panel_nahlad
        '
        Me.Panel_nahlad.Location = New System.Drawing.Point(138, 168)
        Me.Panel_nahlad.Name = "Panel_nahlad"
        Me.Panel_nahlad.Size = New System.Drawing.Size(239, 185)
        Me.Panel_nahlad.TabIndex = 127
        '
        'NumericUpDown_radius_nastroja
        '
        Me.NumericUpDown_radius_nastroja.DecimalPlaces = 3
        Me.NumericUpDown_radius_nastroja.Enabled = False
        Me.NumericUpDown_radius_nastroja.Location = New System.Drawing.Point(134, 436)
        Me.NumericUpDown_radius_nastroja.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_radius_nastroja.Name = "NumericUpDown_radius_nastroja"
        Me.NumericUpDown_radius_nastroja.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_radius_nastroja.TabIndex = 126
        Me.NumericUpDown_radius_nastroja.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label_zaoblenie_nastroja
        '
        Me.Label_zaoblenie_nastroja.AutoSize = True
        Me.Label_zaoblenie_nastroja.Location = New System.Drawing.Point(21, 438)
        Me.Label_zaoblenie_nastroja.Name = "Label_zaoblenie_nastroja"
        Me.Label_zaoblenie_nastroja.Size = New System.Drawing.Size(97, 13)
        Me.Label_zaoblenie_nastroja.TabIndex = 125
        Me.Label_zaoblenie_nastroja.Text = "Zaoblenie nastroja:"
        '
        'Label_nazov_operacie
        '
        Me.Label_nazov_operacie.AutoSize = True
        Me.Label_nazov_operacie.Location = New System.Drawing.Point(9, 20)
        Me.Label_nazov_operacie.Name = "Label_nazov_operacie"
        Me.Label_nazov_operacie.Size = New System.Drawing.Size(85, 13)
        Me.Label_nazov_operacie.TabIndex = 104
        Me.Label_nazov_operacie.Text = "Názov operácie:"
        '
        'TextBox_nazov_operacie
        '
        Me.TextBox_nazov_operacie.Location = New System.Drawing.Point(132, 17)
        Me.TextBox_nazov_operacie.Name = "TextBox_nazov_operacie"
        Me.TextBox_nazov_operacie.Size = New System.Drawing.Size(164, 20)
        Me.TextBox_nazov_operacie.TabIndex = 105
        Me.TextBox_nazov_operacie.Text = "FREZOVATHRANU"
        '
        'ListBox_riadkovat_hranu_profily
        '
        Me.ListBox_riadkovat_hranu_profily.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ListBox_riadkovat_hranu_profily.FormattingEnabled = True
        Me.ListBox_riadkovat_hranu_profily.ItemHeight = 15
        Me.ListBox_riadkovat_hranu_profily.Location = New System.Drawing.Point(12, 43)
        Me.ListBox_riadkovat_hranu_profily.Name = "ListBox_riadkovat_hranu_profily"
        Me.ListBox_riadkovat_hranu_profily.Size = New System.Drawing.Size(284, 94)
        Me.ListBox_riadkovat_hranu_profily.TabIndex = 108
        '
        'Button_pridaj_profil
        '
        Me.Button_pridaj_profil.Location = New System.Drawing.Point(302, 43)
        Me.Button_pridaj_profil.Name = "Button_pridaj_profil"
        Me.Button_pridaj_profil.Size = New System.Drawing.Size(75, 23)
        Me.Button_pridaj_profil.TabIndex = 109
        Me.Button_pridaj_profil.Text = "<<<"
        Me.Button_pridaj_profil.UseVisualStyleBackColor = True
        '
        'Button_zmazaz
        '
        Me.Button_zmazaz.Location = New System.Drawing.Point(302, 114)
        Me.Button_zmazaz.Name = "Button_zmazaz"
        Me.Button_zmazaz.Size = New System.Drawing.Size(75, 23)
        Me.Button_zmazaz.TabIndex = 110
        Me.Button_zmazaz.Text = "Zmazať"
        Me.Button_zmazaz.UseVisualStyleBackColor = True
        '
        'Label_otacky
        '
        Me.Label_otacky.AutoSize = True
        Me.Label_otacky.Location = New System.Drawing.Point(21, 464)
        Me.Label_otacky.Name = "Label_otacky"
        Me.Label_otacky.Size = New System.Drawing.Size(44, 13)
        Me.Label_otacky.TabIndex = 112
        Me.Label_otacky.Text = "Otáčky:"
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 3
        Me.NumericUpDown_priemer_nastroja.Enabled = False
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(134, 410)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 119
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label_posuv
        '
        Me.Label_posuv.AutoSize = True
        Me.Label_posuv.Location = New System.Drawing.Point(218, 438)
        Me.Label_posuv.Name = "Label_posuv"
        Me.Label_posuv.Size = New System.Drawing.Size(40, 13)
        Me.Label_posuv.TabIndex = 113
        Me.Label_posuv.Text = "Posuv:"
        '
        'Label_priemer_nastroja
        '
        Me.Label_priemer_nastroja.AutoSize = True
        Me.Label_priemer_nastroja.Location = New System.Drawing.Point(21, 412)
        Me.Label_priemer_nastroja.Name = "Label_priemer_nastroja"
        Me.Label_priemer_nastroja.Size = New System.Drawing.Size(85, 13)
        Me.Label_priemer_nastroja.TabIndex = 118
        Me.Label_priemer_nastroja.Text = "Priemer nastroja:"
        '
        'Label_prisuv
        '
        Me.Label_prisuv.AutoSize = True
        Me.Label_prisuv.Location = New System.Drawing.Point(218, 464)
        Me.Label_prisuv.Name = "Label_prisuv"
        Me.Label_prisuv.Size = New System.Drawing.Size(41, 13)
        Me.Label_prisuv.TabIndex = 114
        Me.Label_prisuv.Text = "Prísuv:"
        '
        'NumericUpDown_otacky
        '
        Me.NumericUpDown_otacky.Location = New System.Drawing.Point(134, 462)
        Me.NumericUpDown_otacky.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_otacky.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_otacky.Name = "NumericUpDown_otacky"
        Me.NumericUpDown_otacky.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_otacky.TabIndex = 115
        Me.NumericUpDown_otacky.Value = New Decimal(New Integer() {3500, 0, 0, 0})
        '
        'NumericUpDown_posuv
        '
        Me.NumericUpDown_posuv.DecimalPlaces = 3
        Me.NumericUpDown_posuv.Location = New System.Drawing.Point(303, 436)
        Me.NumericUpDown_posuv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_posuv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_posuv.Name = "NumericUpDown_posuv"
        Me.NumericUpDown_posuv.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_posuv.TabIndex = 116
        Me.NumericUpDown_posuv.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'NumericUpDown_prisuv
        '
        Me.NumericUpDown_prisuv.DecimalPlaces = 3
        Me.NumericUpDown_prisuv.Location = New System.Drawing.Point(303, 464)
        Me.NumericUpDown_prisuv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_prisuv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_prisuv.Name = "NumericUpDown_prisuv"
        Me.NumericUpDown_prisuv.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prisuv.TabIndex = 117
        Me.NumericUpDown_prisuv.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label_bezpecne_zarezanie)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_najazd_na_bezpecne_Z)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_drsnost)
        Me.TabPage2.Controls.Add(Me.Label_prejazd_z)
        Me.TabPage2.Controls.Add(Me.Label_hlbka_zaberu)
        Me.TabPage2.Controls.Add(Me.Label_startovacia_z)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_ubytok_na_zaber)
        Me.TabPage2.Controls.Add(Me.Label_cielova_z)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_cielova_hlbka)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_prejazd)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_start_hlbka)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(396, 500)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Výšky/Hlbky"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label_bezpecne_zarezanie
        '
        Me.Label_bezpecne_zarezanie.AutoSize = True
        Me.Label_bezpecne_zarezanie.Location = New System.Drawing.Point(26, 243)
        Me.Label_bezpecne_zarezanie.Name = "Label_bezpecne_zarezanie"
        Me.Label_bezpecne_zarezanie.Size = New System.Drawing.Size(139, 13)
        Me.Label_bezpecne_zarezanie.TabIndex = 119
        Me.Label_bezpecne_zarezanie.Text = "Nájazd na bezpečnú výšku:"
        '
        'NumericUpDown_najazd_na_bezpecne_Z
        '
        Me.NumericUpDown_najazd_na_bezpecne_Z.DecimalPlaces = 3
        Me.NumericUpDown_najazd_na_bezpecne_Z.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NumericUpDown_najazd_na_bezpecne_Z.Location = New System.Drawing.Point(205, 241)
        Me.NumericUpDown_najazd_na_bezpecne_Z.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_najazd_na_bezpecne_Z.Name = "NumericUpDown_najazd_na_bezpecne_Z"
        Me.NumericUpDown_najazd_na_bezpecne_Z.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_najazd_na_bezpecne_Z.TabIndex = 118
        Me.NumericUpDown_najazd_na_bezpecne_Z.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(91, 187)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "Drsnosť:"
        Me.Label4.Visible = False
        '
        'NumericUpDown_drsnost
        '
        Me.NumericUpDown_drsnost.DecimalPlaces = 3
        Me.NumericUpDown_drsnost.Enabled = False
        Me.NumericUpDown_drsnost.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_drsnost.Location = New System.Drawing.Point(205, 185)
        Me.NumericUpDown_drsnost.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_drsnost.Name = "NumericUpDown_drsnost"
        Me.NumericUpDown_drsnost.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_drsnost.TabIndex = 106
        Me.NumericUpDown_drsnost.Value = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NumericUpDown_drsnost.Visible = False
        '
        'Label_prejazd_z
        '
        Me.Label_prejazd_z.AutoSize = True
        Me.Label_prejazd_z.Location = New System.Drawing.Point(91, 84)
        Me.Label_prejazd_z.Name = "Label_prejazd_z"
        Me.Label_prejazd_z.Size = New System.Drawing.Size(45, 13)
        Me.Label_prejazd_z.TabIndex = 96
        Me.Label_prejazd_z.Text = "Prejazd:"
        '
        'Label_hlbka_zaberu
        '
        Me.Label_hlbka_zaberu.AutoSize = True
        Me.Label_hlbka_zaberu.Location = New System.Drawing.Point(91, 161)
        Me.Label_hlbka_zaberu.Name = "Label_hlbka_zaberu"
        Me.Label_hlbka_zaberu.Size = New System.Drawing.Size(73, 13)
        Me.Label_hlbka_zaberu.TabIndex = 103
        Me.Label_hlbka_zaberu.Text = "Hlbka záberu:"
        '
        'Label_startovacia_z
        '
        Me.Label_startovacia_z.AutoSize = True
        Me.Label_startovacia_z.Location = New System.Drawing.Point(91, 109)
        Me.Label_startovacia_z.Name = "Label_startovacia_z"
        Me.Label_startovacia_z.Size = New System.Drawing.Size(74, 13)
        Me.Label_startovacia_z.TabIndex = 97
        Me.Label_startovacia_z.Text = "Startovacia Z:"
        '
        'NumericUpDown_ubytok_na_zaber
        '
        Me.NumericUpDown_ubytok_na_zaber.DecimalPlaces = 3
        Me.NumericUpDown_ubytok_na_zaber.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NumericUpDown_ubytok_na_zaber.Location = New System.Drawing.Point(205, 159)
        Me.NumericUpDown_ubytok_na_zaber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ubytok_na_zaber.Name = "NumericUpDown_ubytok_na_zaber"
        Me.NumericUpDown_ubytok_na_zaber.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_ubytok_na_zaber.TabIndex = 102
        Me.NumericUpDown_ubytok_na_zaber.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label_cielova_z
        '
        Me.Label_cielova_z.AutoSize = True
        Me.Label_cielova_z.Enabled = False
        Me.Label_cielova_z.Location = New System.Drawing.Point(91, 135)
        Me.Label_cielova_z.Name = "Label_cielova_z"
        Me.Label_cielova_z.Size = New System.Drawing.Size(55, 13)
        Me.Label_cielova_z.TabIndex = 98
        Me.Label_cielova_z.Text = "Cielova Z:"
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_cielova_hlbka.Enabled = False
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(205, 133)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 101
        Me.NumericUpDown_cielova_hlbka.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'NumericUpDown_prejazd
        '
        Me.NumericUpDown_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(205, 82)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prejazd.TabIndex = 99
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDown_start_hlbka
        '
        Me.NumericUpDown_start_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_start_hlbka.Location = New System.Drawing.Point(205, 107)
        Me.NumericUpDown_start_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_start_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_start_hlbka.Name = "NumericUpDown_start_hlbka"
        Me.NumericUpDown_start_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_start_hlbka.TabIndex = 100
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ComboBox_zaciatok_nabehu)
        Me.TabPage3.Controls.Add(Me.Label_predlz_koniec)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_nabeh)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_predlz_zaciatok)
        Me.TabPage3.Controls.Add(Me.Label_dlzka_nabehu)
        Me.TabPage3.Controls.Add(Me.Label_predlz_zaciatok)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_predlz_koniec)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_prejazd_cez_uzatvorenie)
        Me.TabPage3.Controls.Add(Me.Label_zaciatok_nabehu)
        Me.TabPage3.Controls.Add(Me.Label_prejzd_cez_uzatvorenie)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(396, 500)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Starty/Konce"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ComboBox_zaciatok_nabehu
        '
        Me.ComboBox_zaciatok_nabehu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_zaciatok_nabehu.FormattingEnabled = True
        Me.ComboBox_zaciatok_nabehu.Items.AddRange(New Object() {"0 - Na začiatku profilu", "1 - Na najdlhšiom prvku", "2 - Na najkratšiom prvku", "3 - Na najdlhšiej priamke", "4 - Na najdlhšiom obluku", "5 - Na najkratšej priamke", "6 - Na najkratšom obúku"})
        Me.ComboBox_zaciatok_nabehu.Location = New System.Drawing.Point(171, 80)
        Me.ComboBox_zaciatok_nabehu.Name = "ComboBox_zaciatok_nabehu"
        Me.ComboBox_zaciatok_nabehu.Size = New System.Drawing.Size(202, 21)
        Me.ComboBox_zaciatok_nabehu.TabIndex = 114
        '
        'Label_predlz_koniec
        '
        Me.Label_predlz_koniec.AutoSize = True
        Me.Label_predlz_koniec.Location = New System.Drawing.Point(45, 204)
        Me.Label_predlz_koniec.Name = "Label_predlz_koniec"
        Me.Label_predlz_koniec.Size = New System.Drawing.Size(80, 13)
        Me.Label_predlz_koniec.TabIndex = 109
        Me.Label_predlz_koniec.Text = "Predlžiť koniec:"
        '
        'NumericUpDown_nabeh
        '
        Me.NumericUpDown_nabeh.DecimalPlaces = 3
        Me.NumericUpDown_nabeh.Location = New System.Drawing.Point(226, 137)
        Me.NumericUpDown_nabeh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nabeh.Name = "NumericUpDown_nabeh"
        Me.NumericUpDown_nabeh.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_nabeh.TabIndex = 117
        Me.NumericUpDown_nabeh.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NumericUpDown_predlz_zaciatok
        '
        Me.NumericUpDown_predlz_zaciatok.DecimalPlaces = 3
        Me.NumericUpDown_predlz_zaciatok.Location = New System.Drawing.Point(226, 176)
        Me.NumericUpDown_predlz_zaciatok.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_predlz_zaciatok.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDown_predlz_zaciatok.Name = "NumericUpDown_predlz_zaciatok"
        Me.NumericUpDown_predlz_zaciatok.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_predlz_zaciatok.TabIndex = 110
        Me.NumericUpDown_predlz_zaciatok.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_dlzka_nabehu
        '
        Me.Label_dlzka_nabehu.AutoSize = True
        Me.Label_dlzka_nabehu.Location = New System.Drawing.Point(126, 139)
        Me.Label_dlzka_nabehu.Name = "Label_dlzka_nabehu"
        Me.Label_dlzka_nabehu.Size = New System.Drawing.Size(42, 13)
        Me.Label_dlzka_nabehu.TabIndex = 116
        Me.Label_dlzka_nabehu.Text = "Nábeh:"
        '
        'Label_predlz_zaciatok
        '
        Me.Label_predlz_zaciatok.AutoSize = True
        Me.Label_predlz_zaciatok.Location = New System.Drawing.Point(45, 178)
        Me.Label_predlz_zaciatok.Name = "Label_predlz_zaciatok"
        Me.Label_predlz_zaciatok.Size = New System.Drawing.Size(88, 13)
        Me.Label_predlz_zaciatok.TabIndex = 108
        Me.Label_predlz_zaciatok.Text = "Predlžiť začiatok:"
        '
        'NumericUpDown_predlz_koniec
        '
        Me.NumericUpDown_predlz_koniec.DecimalPlaces = 3
        Me.NumericUpDown_predlz_koniec.Location = New System.Drawing.Point(226, 202)
        Me.NumericUpDown_predlz_koniec.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_predlz_koniec.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDown_predlz_koniec.Name = "NumericUpDown_predlz_koniec"
        Me.NumericUpDown_predlz_koniec.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_predlz_koniec.TabIndex = 111
        Me.NumericUpDown_predlz_koniec.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown_prejazd_cez_uzatvorenie
        '
        Me.NumericUpDown_prejazd_cez_uzatvorenie.DecimalPlaces = 3
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Location = New System.Drawing.Point(226, 228)
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Name = "NumericUpDown_prejazd_cez_uzatvorenie"
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prejazd_cez_uzatvorenie.TabIndex = 113
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label_zaciatok_nabehu
        '
        Me.Label_zaciatok_nabehu.AutoSize = True
        Me.Label_zaciatok_nabehu.Location = New System.Drawing.Point(13, 83)
        Me.Label_zaciatok_nabehu.Name = "Label_zaciatok_nabehu"
        Me.Label_zaciatok_nabehu.Size = New System.Drawing.Size(91, 13)
        Me.Label_zaciatok_nabehu.TabIndex = 115
        Me.Label_zaciatok_nabehu.Text = "Začiatok nábehu:"
        '
        'Label_prejzd_cez_uzatvorenie
        '
        Me.Label_prejzd_cez_uzatvorenie.AutoSize = True
        Me.Label_prejzd_cez_uzatvorenie.Location = New System.Drawing.Point(45, 230)
        Me.Label_prejzd_cez_uzatvorenie.Name = "Label_prejzd_cez_uzatvorenie"
        Me.Label_prejzd_cez_uzatvorenie.Size = New System.Drawing.Size(123, 13)
        Me.Label_prejzd_cez_uzatvorenie.TabIndex = 112
        Me.Label_prejzd_cez_uzatvorenie.Text = "Prejazd cez uzatvorenie:"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(345, 544)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(69, 24)
        Me.Button_OK.TabIndex = 88
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_ZRUSIT
        '
        Me.Button_ZRUSIT.Location = New System.Drawing.Point(16, 544)
        Me.Button_ZRUSIT.Name = "Button_ZRUSIT"
        Me.Button_ZRUSIT.Size = New System.Drawing.Size(69, 24)
        Me.Button_ZRUSIT.TabIndex = 89
        Me.Button_ZRUSIT.Text = "Zrušiť"
        Me.Button_ZRUSIT.UseVisualStyleBackColor = True
        '
        'Form_OPERACIE_RIADKOVAT_HRANU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 580)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_ZRUSIT)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_OPERACIE_RIADKOVAT_HRANU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Frézovať hranu"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_pridavok_XY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_hrany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka_hrany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_radius_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NumericUpDown_najazd_na_bezpecne_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_drsnost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_predlz_zaciatok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_predlz_koniec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prejazd_cez_uzatvorenie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
