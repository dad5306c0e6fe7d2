Partial Class Form_OPERACIE_PROFILOVAT
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckBox_s_korekciou = New System.Windows.Forms.CheckBox()
        Me.RadioButton_strana_B = New System.Windows.Forms.RadioButton()
        Me.RadioButton_strana_A = New System.Windows.Forms.RadioButton()
        Me.Label_nazov_operacie = New System.Windows.Forms.Label()
        Me.TextBox_nazov_operacie = New System.Windows.Forms.TextBox()
        Me.NumericUpDown_register_korekcie = New System.Windows.Forms.NumericUpDown()
        Me.Label_register_korekcie = New System.Windows.Forms.Label()
        Me.ListBox_profilovanie_profily = New System.Windows.Forms.ListBox()
        Me.Button_pridaj_profil = New System.Windows.Forms.Button()
        Me.Button_zmazaz = New System.Windows.Forms.Button()
        Me.CheckBox_susledne = New System.Windows.Forms.CheckBox()
        Me.Label_otacky = New System.Windows.Forms.Label()
        Me.Label_posuv = New System.Windows.Forms.Label()
        Me.Label_prisuv = New System.Windows.Forms.Label()
        Me.NumericUpDown_otacky = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_posuv = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prisuv = New System.Windows.Forms.NumericUpDown()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_ZRUSIT = New System.Windows.Forms.Button()
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.Label_priemer_nastroja = New System.Windows.Forms.Label()
        Me.CheckBox_po_spirale = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label_strategia = New System.Windows.Forms.Label()
        Me.ComboBox_strategia = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_pridavok_XY = New System.Windows.Forms.NumericUpDown()
        Me.Label_pridavok_XY = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label_z_do_zaberu = New System.Windows.Forms.Label()
        Me.NumericUpDown_nabeh_Z_do_zaberu = New System.Windows.Forms.NumericUpDown()
        Me.Label_prejazd_z = New System.Windows.Forms.Label()
        Me.Label_hlbka_zaberu = New System.Windows.Forms.Label()
        Me.Label_startovacia_z = New System.Windows.Forms.Label()
        Me.NumericUpDown_ubytok_na_zaber = New System.Windows.Forms.NumericUpDown()
        Me.Label_cielova_z = New System.Windows.Forms.Label()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_start_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label_typ_vybehu = New System.Windows.Forms.Label()
        Me.ComboBox_typ_vybehu = New System.Windows.Forms.ComboBox()
        Me.Label_zaciatok_nabehu = New System.Windows.Forms.Label()
        Me.ComboBox_zaciatok_nabehu = New System.Windows.Forms.ComboBox()
        Me.Label_typ_nabehu = New System.Windows.Forms.Label()
        Me.ComboBox_typ_nabehu = New System.Windows.Forms.ComboBox()
        Me.CheckBox_rovnaky_nabeh_vybeh = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_prejazd_cez_uzatvorenie = New System.Windows.Forms.NumericUpDown()
        Me.Label_prejzd_cez_uzatvorenie = New System.Windows.Forms.Label()
        Me.NumericUpDown_predlz_koniec = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_predlz_zaciatok = New System.Windows.Forms.NumericUpDown()
        Me.Label_predlz_koniec = New System.Windows.Forms.Label()
        Me.Label_predlz_zaciatok = New System.Windows.Forms.Label()
        Me.Label_draha_vybeh = New System.Windows.Forms.Label()
        Me.NumericUpDown_kolme_priblizenie_vybeh = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_dlzka_vybehu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_uhol_vybehu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_vybeh_R = New System.Windows.Forms.NumericUpDown()
        Me.Label_vybeh_kolme_priblizenie = New System.Windows.Forms.Label()
        Me.Label_vybeh_dlzka_usecky = New System.Windows.Forms.Label()
        Me.Label_vybeh_uhol = New System.Windows.Forms.Label()
        Me.Label_vybeh_R = New System.Windows.Forms.Label()
        Me.Label_draha_nabeh = New System.Windows.Forms.Label()
        Me.NumericUpDown_kolme_priblizenie_nabeh = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_dlzka_nabehu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_uhol_nabehu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_nabeh_R = New System.Windows.Forms.NumericUpDown()
        Me.Label_nabeh_kolme_priblizenie = New System.Windows.Forms.Label()
        Me.Label_nabeh_dlzka_usecky = New System.Windows.Forms.Label()
        Me.Label_nabeh_uhol = New System.Windows.Forms.Label()
        Me.Label_nabeh_R = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.NumericUpDown_minimany_r_vo_vnutry_rohu = New System.Windows.Forms.NumericUpDown()
        Me.Label_minimalny_radius_v_rohu = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox_typ_kratkeho_prejazdu = New System.Windows.Forms.GroupBox()
        Me.RadioButton_kratky_prejazd_rychloposuvom = New System.Windows.Forms.RadioButton()
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown_kratky_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.Label_kratky_prejazd_do_vzdialenosti = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_register_korekcie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.NumericUpDown_pridavok_XY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDown_nabeh_Z_do_zaberu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.NumericUpDown_prejazd_cez_uzatvorenie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_predlz_koniec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_predlz_zaciatok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_kolme_priblizenie_vybeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka_vybehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_vybehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_vybeh_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_kolme_priblizenie_nabeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka_nabehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_nabehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.NumericUpDown_minimany_r_vo_vnutry_rohu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox_typ_kratkeho_prejazdu.SuspendLayout()
        CType(Me.NumericUpDown_kratky_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckBox_s_korekciou
        '
        Me.CheckBox_s_korekciou.AutoSize = True
        Me.CheckBox_s_korekciou.Checked = True
        Me.CheckBox_s_korekciou.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_s_korekciou.Location = New System.Drawing.Point(19, 71)
        Me.CheckBox_s_korekciou.Name = "CheckBox_s_korekciou"
        Me.CheckBox_s_korekciou.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox_s_korekciou.TabIndex = 0
        Me.CheckBox_s_korekciou.Text = "S korekciou"
        Me.CheckBox_s_korekciou.UseVisualStyleBackColor = True
        '
        'RadioButton_strana_B
        '
        Me.RadioButton_strana_B.AutoSize = True
        Me.RadioButton_strana_B.Location = New System.Drawing.Point(19, 165)
        Me.RadioButton_strana_B.Name = "RadioButton_strana_B"
        Me.RadioButton_strana_B.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton_strana_B.TabIndex = 1
        Me.RadioButton_strana_B.Text = "Strana B"
        Me.RadioButton_strana_B.UseVisualStyleBackColor = True
        '
        'RadioButton_strana_A
        '
        Me.RadioButton_strana_A.AutoSize = True
        Me.RadioButton_strana_A.Checked = True
        Me.RadioButton_strana_A.Location = New System.Drawing.Point(19, 136)
        Me.RadioButton_strana_A.Name = "RadioButton_strana_A"
        Me.RadioButton_strana_A.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton_strana_A.TabIndex = 0
        Me.RadioButton_strana_A.TabStop = True
        Me.RadioButton_strana_A.Text = "Strana A"
        Me.RadioButton_strana_A.UseVisualStyleBackColor = True
        '
        'Label_nazov_operacie
        '
        Me.Label_nazov_operacie.AutoSize = True
        Me.Label_nazov_operacie.Location = New System.Drawing.Point(16, 12)
        Me.Label_nazov_operacie.Name = "Label_nazov_operacie"
        Me.Label_nazov_operacie.Size = New System.Drawing.Size(85, 13)
        Me.Label_nazov_operacie.TabIndex = 2
        Me.Label_nazov_operacie.Text = "Názov operácie:"
        '
        'TextBox_nazov_operacie
        '
        Me.TextBox_nazov_operacie.Location = New System.Drawing.Point(155, 9)
        Me.TextBox_nazov_operacie.Name = "TextBox_nazov_operacie"
        Me.TextBox_nazov_operacie.Size = New System.Drawing.Size(164, 20)
        Me.TextBox_nazov_operacie.TabIndex = 3
        Me.TextBox_nazov_operacie.Text = "PROFILOVAT"
        '
        'NumericUpDown_register_korekcie
        '
        Me.NumericUpDown_register_korekcie.Location = New System.Drawing.Point(216, 191)
        Me.NumericUpDown_register_korekcie.Name = "NumericUpDown_register_korekcie"
        Me.NumericUpDown_register_korekcie.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_register_korekcie.TabIndex = 4
        '
        'Label_register_korekcie
        '
        Me.Label_register_korekcie.AutoSize = True
        Me.Label_register_korekcie.Location = New System.Drawing.Point(16, 193)
        Me.Label_register_korekcie.Name = "Label_register_korekcie"
        Me.Label_register_korekcie.Size = New System.Drawing.Size(93, 13)
        Me.Label_register_korekcie.TabIndex = 5
        Me.Label_register_korekcie.Text = "Register korekcie:"
        '
        'ListBox_profilovanie_profily
        '
        Me.ListBox_profilovanie_profily.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox_profilovanie_profily.FormattingEnabled = True
        Me.ListBox_profilovanie_profily.ItemHeight = 15
        Me.ListBox_profilovanie_profily.Location = New System.Drawing.Point(155, 33)
        Me.ListBox_profilovanie_profily.Name = "ListBox_profilovanie_profily"
        Me.ListBox_profilovanie_profily.Size = New System.Drawing.Size(300, 94)
        Me.ListBox_profilovanie_profily.TabIndex = 6
        '
        'Button_pridaj_profil
        '
        Me.Button_pridaj_profil.Location = New System.Drawing.Point(380, 133)
        Me.Button_pridaj_profil.Name = "Button_pridaj_profil"
        Me.Button_pridaj_profil.Size = New System.Drawing.Size(75, 23)
        Me.Button_pridaj_profil.TabIndex = 7
        Me.Button_pridaj_profil.Text = "<<<"
        Me.Button_pridaj_profil.UseVisualStyleBackColor = True
        '
        'Button_zmazaz
        '
        Me.Button_zmazaz.Location = New System.Drawing.Point(154, 133)
        Me.Button_zmazaz.Name = "Button_zmazaz"
        Me.Button_zmazaz.Size = New System.Drawing.Size(75, 23)
        Me.Button_zmazaz.TabIndex = 8
        Me.Button_zmazaz.Text = "Zmazať"
        Me.Button_zmazaz.UseVisualStyleBackColor = True
        '
        'CheckBox_susledne
        '
        Me.CheckBox_susledne.AutoSize = True
        Me.CheckBox_susledne.Checked = True
        Me.CheckBox_susledne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_susledne.Location = New System.Drawing.Point(19, 48)
        Me.CheckBox_susledne.Name = "CheckBox_susledne"
        Me.CheckBox_susledne.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox_susledne.TabIndex = 9
        Me.CheckBox_susledne.Text = "Súsledne"
        Me.CheckBox_susledne.UseVisualStyleBackColor = True
        '
        'Label_otacky
        '
        Me.Label_otacky.AutoSize = True
        Me.Label_otacky.Location = New System.Drawing.Point(16, 291)
        Me.Label_otacky.Name = "Label_otacky"
        Me.Label_otacky.Size = New System.Drawing.Size(44, 13)
        Me.Label_otacky.TabIndex = 10
        Me.Label_otacky.Text = "Otáčky:"
        '
        'Label_posuv
        '
        Me.Label_posuv.AutoSize = True
        Me.Label_posuv.Location = New System.Drawing.Point(16, 317)
        Me.Label_posuv.Name = "Label_posuv"
        Me.Label_posuv.Size = New System.Drawing.Size(40, 13)
        Me.Label_posuv.TabIndex = 11
        Me.Label_posuv.Text = "Posuv:"
        '
        'Label_prisuv
        '
        Me.Label_prisuv.AutoSize = True
        Me.Label_prisuv.Location = New System.Drawing.Point(16, 343)
        Me.Label_prisuv.Name = "Label_prisuv"
        Me.Label_prisuv.Size = New System.Drawing.Size(41, 13)
        Me.Label_prisuv.TabIndex = 12
        Me.Label_prisuv.Text = "Prísuv:"
        '
        'NumericUpDown_otacky
        '
        Me.NumericUpDown_otacky.Location = New System.Drawing.Point(216, 289)
        Me.NumericUpDown_otacky.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_otacky.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_otacky.Name = "NumericUpDown_otacky"
        Me.NumericUpDown_otacky.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_otacky.TabIndex = 13
        Me.NumericUpDown_otacky.Value = New Decimal(New Integer() {3500, 0, 0, 0})
        '
        'NumericUpDown_posuv
        '
        Me.NumericUpDown_posuv.DecimalPlaces = 3
        Me.NumericUpDown_posuv.Location = New System.Drawing.Point(216, 315)
        Me.NumericUpDown_posuv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_posuv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_posuv.Name = "NumericUpDown_posuv"
        Me.NumericUpDown_posuv.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_posuv.TabIndex = 14
        Me.NumericUpDown_posuv.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'NumericUpDown_prisuv
        '
        Me.NumericUpDown_prisuv.DecimalPlaces = 3
        Me.NumericUpDown_prisuv.Location = New System.Drawing.Point(216, 341)
        Me.NumericUpDown_prisuv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_prisuv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_prisuv.Name = "NumericUpDown_prisuv"
        Me.NumericUpDown_prisuv.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prisuv.TabIndex = 15
        Me.NumericUpDown_prisuv.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(420, 434)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(69, 24)
        Me.Button_OK.TabIndex = 86
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_ZRUSIT
        '
        Me.Button_ZRUSIT.Location = New System.Drawing.Point(12, 434)
        Me.Button_ZRUSIT.Name = "Button_ZRUSIT"
        Me.Button_ZRUSIT.Size = New System.Drawing.Size(69, 24)
        Me.Button_ZRUSIT.TabIndex = 87
        Me.Button_ZRUSIT.Text = "Zrušiť"
        Me.Button_ZRUSIT.UseVisualStyleBackColor = True
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 3
        Me.NumericUpDown_priemer_nastroja.Enabled = False
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(216, 263)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 89
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label_priemer_nastroja
        '
        Me.Label_priemer_nastroja.AutoSize = True
        Me.Label_priemer_nastroja.Location = New System.Drawing.Point(16, 265)
        Me.Label_priemer_nastroja.Name = "Label_priemer_nastroja"
        Me.Label_priemer_nastroja.Size = New System.Drawing.Size(85, 13)
        Me.Label_priemer_nastroja.TabIndex = 88
        Me.Label_priemer_nastroja.Text = "Priemer nastroja:"
        '
        'CheckBox_po_spirale
        '
        Me.CheckBox_po_spirale.AutoSize = True
        Me.CheckBox_po_spirale.Location = New System.Drawing.Point(19, 94)
        Me.CheckBox_po_spirale.Name = "CheckBox_po_spirale"
        Me.CheckBox_po_spirale.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox_po_spirale.TabIndex = 96
        Me.CheckBox_po_spirale.Text = "Po špirále"
        Me.CheckBox_po_spirale.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(477, 416)
        Me.TabControl1.TabIndex = 97
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label_strategia)
        Me.TabPage1.Controls.Add(Me.ComboBox_strategia)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_pridavok_XY)
        Me.TabPage1.Controls.Add(Me.Label_pridavok_XY)
        Me.TabPage1.Controls.Add(Me.Label_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.RadioButton_strana_B)
        Me.TabPage1.Controls.Add(Me.CheckBox_s_korekciou)
        Me.TabPage1.Controls.Add(Me.CheckBox_po_spirale)
        Me.TabPage1.Controls.Add(Me.TextBox_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.RadioButton_strana_A)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_register_korekcie)
        Me.TabPage1.Controls.Add(Me.Label_register_korekcie)
        Me.TabPage1.Controls.Add(Me.ListBox_profilovanie_profily)
        Me.TabPage1.Controls.Add(Me.Button_pridaj_profil)
        Me.TabPage1.Controls.Add(Me.Button_zmazaz)
        Me.TabPage1.Controls.Add(Me.CheckBox_susledne)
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
        Me.TabPage1.Size = New System.Drawing.Size(469, 390)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hlavné"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label_strategia
        '
        Me.Label_strategia.AutoSize = True
        Me.Label_strategia.Location = New System.Drawing.Point(152, 169)
        Me.Label_strategia.Name = "Label_strategia"
        Me.Label_strategia.Size = New System.Drawing.Size(52, 13)
        Me.Label_strategia.TabIndex = 100
        Me.Label_strategia.Text = "Stratégia:"
        '
        'ComboBox_strategia
        '
        Me.ComboBox_strategia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_strategia.FormattingEnabled = True
        Me.ComboBox_strategia.Items.AddRange(New Object() {"Každý profil naraz", "Čo záber to profil"})
        Me.ComboBox_strategia.Location = New System.Drawing.Point(216, 164)
        Me.ComboBox_strategia.Name = "ComboBox_strategia"
        Me.ComboBox_strategia.Size = New System.Drawing.Size(239, 21)
        Me.ComboBox_strategia.TabIndex = 99
        '
        'NumericUpDown_pridavok_XY
        '
        Me.NumericUpDown_pridavok_XY.DecimalPlaces = 3
        Me.NumericUpDown_pridavok_XY.Location = New System.Drawing.Point(216, 217)
        Me.NumericUpDown_pridavok_XY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_pridavok_XY.Name = "NumericUpDown_pridavok_XY"
        Me.NumericUpDown_pridavok_XY.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_pridavok_XY.TabIndex = 98
        '
        'Label_pridavok_XY
        '
        Me.Label_pridavok_XY.AutoSize = True
        Me.Label_pridavok_XY.Location = New System.Drawing.Point(16, 219)
        Me.Label_pridavok_XY.Name = "Label_pridavok_XY"
        Me.Label_pridavok_XY.Size = New System.Drawing.Size(69, 13)
        Me.Label_pridavok_XY.TabIndex = 97
        Me.Label_pridavok_XY.Text = "Pridavok XY:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label_z_do_zaberu)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_nabeh_Z_do_zaberu)
        Me.TabPage3.Controls.Add(Me.Label_prejazd_z)
        Me.TabPage3.Controls.Add(Me.Label_hlbka_zaberu)
        Me.TabPage3.Controls.Add(Me.Label_startovacia_z)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_ubytok_na_zaber)
        Me.TabPage3.Controls.Add(Me.Label_cielova_z)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_cielova_hlbka)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_prejazd)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_start_hlbka)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(469, 390)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Výšky"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label_z_do_zaberu
        '
        Me.Label_z_do_zaberu.AutoSize = True
        Me.Label_z_do_zaberu.Location = New System.Drawing.Point(46, 191)
        Me.Label_z_do_zaberu.Name = "Label_z_do_zaberu"
        Me.Label_z_do_zaberu.Size = New System.Drawing.Size(67, 13)
        Me.Label_z_do_zaberu.TabIndex = 95
        Me.Label_z_do_zaberu.Text = "Z do záberu:"
        '
        'NumericUpDown_nabeh_Z_do_zaberu
        '
        Me.NumericUpDown_nabeh_Z_do_zaberu.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_Z_do_zaberu.Location = New System.Drawing.Point(250, 189)
        Me.NumericUpDown_nabeh_Z_do_zaberu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nabeh_Z_do_zaberu.Name = "NumericUpDown_nabeh_Z_do_zaberu"
        Me.NumericUpDown_nabeh_Z_do_zaberu.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_nabeh_Z_do_zaberu.TabIndex = 94
        Me.NumericUpDown_nabeh_Z_do_zaberu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_prejazd_z
        '
        Me.Label_prejazd_z.AutoSize = True
        Me.Label_prejazd_z.Location = New System.Drawing.Point(46, 62)
        Me.Label_prejazd_z.Name = "Label_prejazd_z"
        Me.Label_prejazd_z.Size = New System.Drawing.Size(45, 13)
        Me.Label_prejazd_z.TabIndex = 86
        Me.Label_prejazd_z.Text = "Prejazd:"
        '
        'Label_hlbka_zaberu
        '
        Me.Label_hlbka_zaberu.AutoSize = True
        Me.Label_hlbka_zaberu.Location = New System.Drawing.Point(46, 139)
        Me.Label_hlbka_zaberu.Name = "Label_hlbka_zaberu"
        Me.Label_hlbka_zaberu.Size = New System.Drawing.Size(73, 13)
        Me.Label_hlbka_zaberu.TabIndex = 93
        Me.Label_hlbka_zaberu.Text = "Hlbka záberu:"
        '
        'Label_startovacia_z
        '
        Me.Label_startovacia_z.AutoSize = True
        Me.Label_startovacia_z.Location = New System.Drawing.Point(46, 87)
        Me.Label_startovacia_z.Name = "Label_startovacia_z"
        Me.Label_startovacia_z.Size = New System.Drawing.Size(74, 13)
        Me.Label_startovacia_z.TabIndex = 87
        Me.Label_startovacia_z.Text = "Startovacia Z:"
        '
        'NumericUpDown_ubytok_na_zaber
        '
        Me.NumericUpDown_ubytok_na_zaber.DecimalPlaces = 3
        Me.NumericUpDown_ubytok_na_zaber.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_ubytok_na_zaber.Location = New System.Drawing.Point(250, 137)
        Me.NumericUpDown_ubytok_na_zaber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ubytok_na_zaber.Name = "NumericUpDown_ubytok_na_zaber"
        Me.NumericUpDown_ubytok_na_zaber.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_ubytok_na_zaber.TabIndex = 92
        Me.NumericUpDown_ubytok_na_zaber.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_cielova_z
        '
        Me.Label_cielova_z.AutoSize = True
        Me.Label_cielova_z.Location = New System.Drawing.Point(46, 113)
        Me.Label_cielova_z.Name = "Label_cielova_z"
        Me.Label_cielova_z.Size = New System.Drawing.Size(55, 13)
        Me.Label_cielova_z.TabIndex = 88
        Me.Label_cielova_z.Text = "Cielova Z:"
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(250, 111)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 91
        Me.NumericUpDown_cielova_hlbka.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'NumericUpDown_prejazd
        '
        Me.NumericUpDown_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(250, 60)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prejazd.TabIndex = 89
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDown_start_hlbka
        '
        Me.NumericUpDown_start_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_start_hlbka.Location = New System.Drawing.Point(250, 85)
        Me.NumericUpDown_start_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_start_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_start_hlbka.Name = "NumericUpDown_start_hlbka"
        Me.NumericUpDown_start_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_start_hlbka.TabIndex = 90
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label_typ_vybehu)
        Me.TabPage2.Controls.Add(Me.ComboBox_typ_vybehu)
        Me.TabPage2.Controls.Add(Me.Label_zaciatok_nabehu)
        Me.TabPage2.Controls.Add(Me.ComboBox_zaciatok_nabehu)
        Me.TabPage2.Controls.Add(Me.Label_typ_nabehu)
        Me.TabPage2.Controls.Add(Me.ComboBox_typ_nabehu)
        Me.TabPage2.Controls.Add(Me.CheckBox_rovnaky_nabeh_vybeh)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_prejazd_cez_uzatvorenie)
        Me.TabPage2.Controls.Add(Me.Label_prejzd_cez_uzatvorenie)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_predlz_koniec)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_predlz_zaciatok)
        Me.TabPage2.Controls.Add(Me.Label_predlz_koniec)
        Me.TabPage2.Controls.Add(Me.Label_predlz_zaciatok)
        Me.TabPage2.Controls.Add(Me.Label_draha_vybeh)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_kolme_priblizenie_vybeh)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_dlzka_vybehu)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_uhol_vybehu)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_vybeh_R)
        Me.TabPage2.Controls.Add(Me.Label_vybeh_kolme_priblizenie)
        Me.TabPage2.Controls.Add(Me.Label_vybeh_dlzka_usecky)
        Me.TabPage2.Controls.Add(Me.Label_vybeh_uhol)
        Me.TabPage2.Controls.Add(Me.Label_vybeh_R)
        Me.TabPage2.Controls.Add(Me.Label_draha_nabeh)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_kolme_priblizenie_nabeh)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_dlzka_nabehu)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_uhol_nabehu)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_nabeh_R)
        Me.TabPage2.Controls.Add(Me.Label_nabeh_kolme_priblizenie)
        Me.TabPage2.Controls.Add(Me.Label_nabeh_dlzka_usecky)
        Me.TabPage2.Controls.Add(Me.Label_nabeh_uhol)
        Me.TabPage2.Controls.Add(Me.Label_nabeh_R)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(469, 390)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Nábeh/Výbeh"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label_typ_vybehu
        '
        Me.Label_typ_vybehu.AutoSize = True
        Me.Label_typ_vybehu.Location = New System.Drawing.Point(219, 107)
        Me.Label_typ_vybehu.Name = "Label_typ_vybehu"
        Me.Label_typ_vybehu.Size = New System.Drawing.Size(66, 13)
        Me.Label_typ_vybehu.TabIndex = 108
        Me.Label_typ_vybehu.Text = "Typ výbehu:"
        '
        'ComboBox_typ_vybehu
        '
        Me.ComboBox_typ_vybehu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_typ_vybehu.FormattingEnabled = True
        Me.ComboBox_typ_vybehu.Items.AddRange(New Object() {"Žiaden nábeh výbeh", "Plynulo oblukom", "Na priamo"})
        Me.ComboBox_typ_vybehu.Location = New System.Drawing.Point(231, 123)
        Me.ComboBox_typ_vybehu.Name = "ComboBox_typ_vybehu"
        Me.ComboBox_typ_vybehu.Size = New System.Drawing.Size(202, 21)
        Me.ComboBox_typ_vybehu.TabIndex = 107
        '
        'Label_zaciatok_nabehu
        '
        Me.Label_zaciatok_nabehu.AutoSize = True
        Me.Label_zaciatok_nabehu.Location = New System.Drawing.Point(13, 41)
        Me.Label_zaciatok_nabehu.Name = "Label_zaciatok_nabehu"
        Me.Label_zaciatok_nabehu.Size = New System.Drawing.Size(91, 13)
        Me.Label_zaciatok_nabehu.TabIndex = 106
        Me.Label_zaciatok_nabehu.Text = "Začiatok nábehu:"
        '
        'ComboBox_zaciatok_nabehu
        '
        Me.ComboBox_zaciatok_nabehu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_zaciatok_nabehu.FormattingEnabled = True
        Me.ComboBox_zaciatok_nabehu.Items.AddRange(New Object() {"0 - Na začiatku profilu", "1 - Na najdlhšiom prvku", "2 - Na najkratšiom prvku", "3 - Na najdlhšiej priamke", "4 - Na najdlhšiom obluku", "5 - Na najkratšej priamke", "6 - Na najkratšom obúku"})
        Me.ComboBox_zaciatok_nabehu.Location = New System.Drawing.Point(231, 38)
        Me.ComboBox_zaciatok_nabehu.Name = "ComboBox_zaciatok_nabehu"
        Me.ComboBox_zaciatok_nabehu.Size = New System.Drawing.Size(202, 21)
        Me.ComboBox_zaciatok_nabehu.TabIndex = 105
        '
        'Label_typ_nabehu
        '
        Me.Label_typ_nabehu.AutoSize = True
        Me.Label_typ_nabehu.Location = New System.Drawing.Point(9, 107)
        Me.Label_typ_nabehu.Name = "Label_typ_nabehu"
        Me.Label_typ_nabehu.Size = New System.Drawing.Size(67, 13)
        Me.Label_typ_nabehu.TabIndex = 104
        Me.Label_typ_nabehu.Text = "Typ nábehu:"
        '
        'ComboBox_typ_nabehu
        '
        Me.ComboBox_typ_nabehu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_typ_nabehu.FormattingEnabled = True
        Me.ComboBox_typ_nabehu.Items.AddRange(New Object() {"Žiaden nábeh výbeh", "Plynulo oblukom", "Na priamo"})
        Me.ComboBox_typ_nabehu.Location = New System.Drawing.Point(12, 123)
        Me.ComboBox_typ_nabehu.Name = "ComboBox_typ_nabehu"
        Me.ComboBox_typ_nabehu.Size = New System.Drawing.Size(192, 21)
        Me.ComboBox_typ_nabehu.TabIndex = 103
        '
        'CheckBox_rovnaky_nabeh_vybeh
        '
        Me.CheckBox_rovnaky_nabeh_vybeh.AutoSize = True
        Me.CheckBox_rovnaky_nabeh_vybeh.Location = New System.Drawing.Point(12, 68)
        Me.CheckBox_rovnaky_nabeh_vybeh.Name = "CheckBox_rovnaky_nabeh_vybeh"
        Me.CheckBox_rovnaky_nabeh_vybeh.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox_rovnaky_nabeh_vybeh.TabIndex = 102
        Me.CheckBox_rovnaky_nabeh_vybeh.Text = "Rovnaký nabeh/vybeh"
        Me.CheckBox_rovnaky_nabeh_vybeh.UseVisualStyleBackColor = True
        '
        'NumericUpDown_prejazd_cez_uzatvorenie
        '
        Me.NumericUpDown_prejazd_cez_uzatvorenie.DecimalPlaces = 3
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Location = New System.Drawing.Point(243, 343)
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Name = "NumericUpDown_prejazd_cez_uzatvorenie"
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prejazd_cez_uzatvorenie.TabIndex = 101
        Me.NumericUpDown_prejazd_cez_uzatvorenie.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label_prejzd_cez_uzatvorenie
        '
        Me.Label_prejzd_cez_uzatvorenie.AutoSize = True
        Me.Label_prejzd_cez_uzatvorenie.Location = New System.Drawing.Point(62, 345)
        Me.Label_prejzd_cez_uzatvorenie.Name = "Label_prejzd_cez_uzatvorenie"
        Me.Label_prejzd_cez_uzatvorenie.Size = New System.Drawing.Size(123, 13)
        Me.Label_prejzd_cez_uzatvorenie.TabIndex = 100
        Me.Label_prejzd_cez_uzatvorenie.Text = "Prejazd cez uzatvorenie:"
        '
        'NumericUpDown_predlz_koniec
        '
        Me.NumericUpDown_predlz_koniec.DecimalPlaces = 3
        Me.NumericUpDown_predlz_koniec.Location = New System.Drawing.Point(243, 317)
        Me.NumericUpDown_predlz_koniec.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_predlz_koniec.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDown_predlz_koniec.Name = "NumericUpDown_predlz_koniec"
        Me.NumericUpDown_predlz_koniec.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_predlz_koniec.TabIndex = 99
        Me.NumericUpDown_predlz_koniec.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown_predlz_zaciatok
        '
        Me.NumericUpDown_predlz_zaciatok.DecimalPlaces = 3
        Me.NumericUpDown_predlz_zaciatok.Location = New System.Drawing.Point(243, 291)
        Me.NumericUpDown_predlz_zaciatok.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_predlz_zaciatok.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDown_predlz_zaciatok.Name = "NumericUpDown_predlz_zaciatok"
        Me.NumericUpDown_predlz_zaciatok.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_predlz_zaciatok.TabIndex = 98
        Me.NumericUpDown_predlz_zaciatok.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_predlz_koniec
        '
        Me.Label_predlz_koniec.AutoSize = True
        Me.Label_predlz_koniec.Location = New System.Drawing.Point(62, 319)
        Me.Label_predlz_koniec.Name = "Label_predlz_koniec"
        Me.Label_predlz_koniec.Size = New System.Drawing.Size(80, 13)
        Me.Label_predlz_koniec.TabIndex = 97
        Me.Label_predlz_koniec.Text = "Predlžiť koniec:"
        '
        'Label_predlz_zaciatok
        '
        Me.Label_predlz_zaciatok.AutoSize = True
        Me.Label_predlz_zaciatok.Location = New System.Drawing.Point(62, 293)
        Me.Label_predlz_zaciatok.Name = "Label_predlz_zaciatok"
        Me.Label_predlz_zaciatok.Size = New System.Drawing.Size(88, 13)
        Me.Label_predlz_zaciatok.TabIndex = 96
        Me.Label_predlz_zaciatok.Text = "Predlžiť začiatok:"
        '
        'Label_draha_vybeh
        '
        Me.Label_draha_vybeh.AutoSize = True
        Me.Label_draha_vybeh.Location = New System.Drawing.Point(341, 156)
        Me.Label_draha_vybeh.Name = "Label_draha_vybeh"
        Me.Label_draha_vybeh.Size = New System.Drawing.Size(37, 13)
        Me.Label_draha_vybeh.TabIndex = 82
        Me.Label_draha_vybeh.Text = "Výbeh"
        '
        'NumericUpDown_kolme_priblizenie_vybeh
        '
        Me.NumericUpDown_kolme_priblizenie_vybeh.DecimalPlaces = 3
        Me.NumericUpDown_kolme_priblizenie_vybeh.Location = New System.Drawing.Point(344, 252)
        Me.NumericUpDown_kolme_priblizenie_vybeh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_kolme_priblizenie_vybeh.Name = "NumericUpDown_kolme_priblizenie_vybeh"
        Me.NumericUpDown_kolme_priblizenie_vybeh.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_kolme_priblizenie_vybeh.TabIndex = 81
        Me.NumericUpDown_kolme_priblizenie_vybeh.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NumericUpDown_dlzka_vybehu
        '
        Me.NumericUpDown_dlzka_vybehu.DecimalPlaces = 3
        Me.NumericUpDown_dlzka_vybehu.Location = New System.Drawing.Point(344, 226)
        Me.NumericUpDown_dlzka_vybehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_dlzka_vybehu.Name = "NumericUpDown_dlzka_vybehu"
        Me.NumericUpDown_dlzka_vybehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_dlzka_vybehu.TabIndex = 80
        Me.NumericUpDown_dlzka_vybehu.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NumericUpDown_uhol_vybehu
        '
        Me.NumericUpDown_uhol_vybehu.DecimalPlaces = 3
        Me.NumericUpDown_uhol_vybehu.Location = New System.Drawing.Point(344, 174)
        Me.NumericUpDown_uhol_vybehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_uhol_vybehu.Name = "NumericUpDown_uhol_vybehu"
        Me.NumericUpDown_uhol_vybehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_uhol_vybehu.TabIndex = 79
        Me.NumericUpDown_uhol_vybehu.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NumericUpDown_vybeh_R
        '
        Me.NumericUpDown_vybeh_R.DecimalPlaces = 3
        Me.NumericUpDown_vybeh_R.Location = New System.Drawing.Point(344, 200)
        Me.NumericUpDown_vybeh_R.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_vybeh_R.Name = "NumericUpDown_vybeh_R"
        Me.NumericUpDown_vybeh_R.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_vybeh_R.TabIndex = 78
        Me.NumericUpDown_vybeh_R.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_vybeh_kolme_priblizenie
        '
        Me.Label_vybeh_kolme_priblizenie.AutoSize = True
        Me.Label_vybeh_kolme_priblizenie.Location = New System.Drawing.Point(243, 254)
        Me.Label_vybeh_kolme_priblizenie.Name = "Label_vybeh_kolme_priblizenie"
        Me.Label_vybeh_kolme_priblizenie.Size = New System.Drawing.Size(88, 13)
        Me.Label_vybeh_kolme_priblizenie.TabIndex = 77
        Me.Label_vybeh_kolme_priblizenie.Text = "Kolme približenie:"
        '
        'Label_vybeh_dlzka_usecky
        '
        Me.Label_vybeh_dlzka_usecky.AutoSize = True
        Me.Label_vybeh_dlzka_usecky.Location = New System.Drawing.Point(243, 229)
        Me.Label_vybeh_dlzka_usecky.Name = "Label_vybeh_dlzka_usecky"
        Me.Label_vybeh_dlzka_usecky.Size = New System.Drawing.Size(71, 13)
        Me.Label_vybeh_dlzka_usecky.TabIndex = 76
        Me.Label_vybeh_dlzka_usecky.Text = "Dlzka usecky"
        '
        'Label_vybeh_uhol
        '
        Me.Label_vybeh_uhol.AutoSize = True
        Me.Label_vybeh_uhol.Location = New System.Drawing.Point(243, 176)
        Me.Label_vybeh_uhol.Name = "Label_vybeh_uhol"
        Me.Label_vybeh_uhol.Size = New System.Drawing.Size(32, 13)
        Me.Label_vybeh_uhol.TabIndex = 75
        Me.Label_vybeh_uhol.Text = "Uhol:"
        '
        'Label_vybeh_R
        '
        Me.Label_vybeh_R.AutoSize = True
        Me.Label_vybeh_R.Location = New System.Drawing.Point(243, 202)
        Me.Label_vybeh_R.Name = "Label_vybeh_R"
        Me.Label_vybeh_R.Size = New System.Drawing.Size(53, 13)
        Me.Label_vybeh_R.TabIndex = 74
        Me.Label_vybeh_R.Text = "Nábeh R:"
        '
        'Label_draha_nabeh
        '
        Me.Label_draha_nabeh.AutoSize = True
        Me.Label_draha_nabeh.Location = New System.Drawing.Point(111, 156)
        Me.Label_draha_nabeh.Name = "Label_draha_nabeh"
        Me.Label_draha_nabeh.Size = New System.Drawing.Size(39, 13)
        Me.Label_draha_nabeh.TabIndex = 73
        Me.Label_draha_nabeh.Text = "Nábeh"
        '
        'NumericUpDown_kolme_priblizenie_nabeh
        '
        Me.NumericUpDown_kolme_priblizenie_nabeh.DecimalPlaces = 3
        Me.NumericUpDown_kolme_priblizenie_nabeh.Location = New System.Drawing.Point(114, 250)
        Me.NumericUpDown_kolme_priblizenie_nabeh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_kolme_priblizenie_nabeh.Name = "NumericUpDown_kolme_priblizenie_nabeh"
        Me.NumericUpDown_kolme_priblizenie_nabeh.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_kolme_priblizenie_nabeh.TabIndex = 72
        Me.NumericUpDown_kolme_priblizenie_nabeh.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NumericUpDown_dlzka_nabehu
        '
        Me.NumericUpDown_dlzka_nabehu.DecimalPlaces = 3
        Me.NumericUpDown_dlzka_nabehu.Location = New System.Drawing.Point(114, 224)
        Me.NumericUpDown_dlzka_nabehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_dlzka_nabehu.Name = "NumericUpDown_dlzka_nabehu"
        Me.NumericUpDown_dlzka_nabehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_dlzka_nabehu.TabIndex = 71
        Me.NumericUpDown_dlzka_nabehu.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NumericUpDown_uhol_nabehu
        '
        Me.NumericUpDown_uhol_nabehu.DecimalPlaces = 3
        Me.NumericUpDown_uhol_nabehu.Location = New System.Drawing.Point(114, 172)
        Me.NumericUpDown_uhol_nabehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_uhol_nabehu.Name = "NumericUpDown_uhol_nabehu"
        Me.NumericUpDown_uhol_nabehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_uhol_nabehu.TabIndex = 70
        Me.NumericUpDown_uhol_nabehu.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NumericUpDown_nabeh_R
        '
        Me.NumericUpDown_nabeh_R.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_R.Location = New System.Drawing.Point(114, 198)
        Me.NumericUpDown_nabeh_R.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nabeh_R.Name = "NumericUpDown_nabeh_R"
        Me.NumericUpDown_nabeh_R.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_nabeh_R.TabIndex = 69
        Me.NumericUpDown_nabeh_R.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_nabeh_kolme_priblizenie
        '
        Me.Label_nabeh_kolme_priblizenie.AutoSize = True
        Me.Label_nabeh_kolme_priblizenie.Location = New System.Drawing.Point(13, 252)
        Me.Label_nabeh_kolme_priblizenie.Name = "Label_nabeh_kolme_priblizenie"
        Me.Label_nabeh_kolme_priblizenie.Size = New System.Drawing.Size(88, 13)
        Me.Label_nabeh_kolme_priblizenie.TabIndex = 68
        Me.Label_nabeh_kolme_priblizenie.Text = "Kolme približenie:"
        '
        'Label_nabeh_dlzka_usecky
        '
        Me.Label_nabeh_dlzka_usecky.AutoSize = True
        Me.Label_nabeh_dlzka_usecky.Location = New System.Drawing.Point(13, 227)
        Me.Label_nabeh_dlzka_usecky.Name = "Label_nabeh_dlzka_usecky"
        Me.Label_nabeh_dlzka_usecky.Size = New System.Drawing.Size(71, 13)
        Me.Label_nabeh_dlzka_usecky.TabIndex = 67
        Me.Label_nabeh_dlzka_usecky.Text = "Dlzka usecky"
        '
        'Label_nabeh_uhol
        '
        Me.Label_nabeh_uhol.AutoSize = True
        Me.Label_nabeh_uhol.Location = New System.Drawing.Point(13, 174)
        Me.Label_nabeh_uhol.Name = "Label_nabeh_uhol"
        Me.Label_nabeh_uhol.Size = New System.Drawing.Size(32, 13)
        Me.Label_nabeh_uhol.TabIndex = 66
        Me.Label_nabeh_uhol.Text = "Uhol:"
        '
        'Label_nabeh_R
        '
        Me.Label_nabeh_R.AutoSize = True
        Me.Label_nabeh_R.Location = New System.Drawing.Point(13, 200)
        Me.Label_nabeh_R.Name = "Label_nabeh_R"
        Me.Label_nabeh_R.Size = New System.Drawing.Size(53, 13)
        Me.Label_nabeh_R.TabIndex = 65
        Me.Label_nabeh_R.Text = "Nábeh R:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.NumericUpDown_minimany_r_vo_vnutry_rohu)
        Me.TabPage4.Controls.Add(Me.Label_minimalny_radius_v_rohu)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(469, 390)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Dráha bez korekcie"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'NumericUpDown_minimany_r_vo_vnutry_rohu
        '
        Me.NumericUpDown_minimany_r_vo_vnutry_rohu.DecimalPlaces = 3
        Me.NumericUpDown_minimany_r_vo_vnutry_rohu.Location = New System.Drawing.Point(238, 35)
        Me.NumericUpDown_minimany_r_vo_vnutry_rohu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_minimany_r_vo_vnutry_rohu.Name = "NumericUpDown_minimany_r_vo_vnutry_rohu"
        Me.NumericUpDown_minimany_r_vo_vnutry_rohu.Size = New System.Drawing.Size(99, 20)
        Me.NumericUpDown_minimany_r_vo_vnutry_rohu.TabIndex = 1
        Me.NumericUpDown_minimany_r_vo_vnutry_rohu.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label_minimalny_radius_v_rohu
        '
        Me.Label_minimalny_radius_v_rohu.AutoSize = True
        Me.Label_minimalny_radius_v_rohu.Location = New System.Drawing.Point(25, 37)
        Me.Label_minimalny_radius_v_rohu.Name = "Label_minimalny_radius_v_rohu"
        Me.Label_minimalny_radius_v_rohu.Size = New System.Drawing.Size(158, 13)
        Me.Label_minimalny_radius_v_rohu.TabIndex = 0
        Me.Label_minimalny_radius_v_rohu.Text = "Minimálny rádius vo vnútry rohu:"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox_typ_kratkeho_prejazdu)
        Me.TabPage5.Controls.Add(Me.NumericUpDown_kratky_prejazd)
        Me.TabPage5.Controls.Add(Me.Label_kratky_prejazd_do_vzdialenosti)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(469, 390)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Prejazd"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox_typ_kratkeho_prejazdu
        '
        Me.GroupBox_typ_kratkeho_prejazdu.Controls.Add(Me.RadioButton_kratky_prejazd_rychloposuvom)
        Me.GroupBox_typ_kratkeho_prejazdu.Controls.Add(Me.RadioButton_kratky_prejazd_pracovnym_posuvom)
        Me.GroupBox_typ_kratkeho_prejazdu.Location = New System.Drawing.Point(40, 27)
        Me.GroupBox_typ_kratkeho_prejazdu.Name = "GroupBox_typ_kratkeho_prejazdu"
        Me.GroupBox_typ_kratkeho_prejazdu.Size = New System.Drawing.Size(249, 72)
        Me.GroupBox_typ_kratkeho_prejazdu.TabIndex = 2
        Me.GroupBox_typ_kratkeho_prejazdu.TabStop = False
        Me.GroupBox_typ_kratkeho_prejazdu.Text = "Typ krátkeho prejazdu:"
        '
        'RadioButton_kratky_prejazd_rychloposuvom
        '
        Me.RadioButton_kratky_prejazd_rychloposuvom.AutoSize = True
        Me.RadioButton_kratky_prejazd_rychloposuvom.Location = New System.Drawing.Point(54, 42)
        Me.RadioButton_kratky_prejazd_rychloposuvom.Name = "RadioButton_kratky_prejazd_rychloposuvom"
        Me.RadioButton_kratky_prejazd_rychloposuvom.Size = New System.Drawing.Size(96, 17)
        Me.RadioButton_kratky_prejazd_rychloposuvom.TabIndex = 1
        Me.RadioButton_kratky_prejazd_rychloposuvom.Text = "rychloposuvom"
        Me.RadioButton_kratky_prejazd_rychloposuvom.UseVisualStyleBackColor = True
        '
        'RadioButton_kratky_prejazd_pracovnym_posuvom
        '
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom.AutoSize = True
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom.Checked = True
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom.Location = New System.Drawing.Point(54, 19)
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom.Name = "RadioButton_kratky_prejazd_pracovnym_posuvom"
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom.Size = New System.Drawing.Size(123, 17)
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom.TabIndex = 0
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom.TabStop = True
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom.Text = "pracovným posuvom"
        Me.RadioButton_kratky_prejazd_pracovnym_posuvom.UseVisualStyleBackColor = True
        '
        'NumericUpDown_kratky_prejazd
        '
        Me.NumericUpDown_kratky_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_kratky_prejazd.Location = New System.Drawing.Point(281, 127)
        Me.NumericUpDown_kratky_prejazd.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_kratky_prejazd.Name = "NumericUpDown_kratky_prejazd"
        Me.NumericUpDown_kratky_prejazd.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_kratky_prejazd.TabIndex = 97
        Me.NumericUpDown_kratky_prejazd.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label_kratky_prejazd_do_vzdialenosti
        '
        Me.Label_kratky_prejazd_do_vzdialenosti.AutoSize = True
        Me.Label_kratky_prejazd_do_vzdialenosti.Location = New System.Drawing.Point(37, 129)
        Me.Label_kratky_prejazd_do_vzdialenosti.Name = "Label_kratky_prejazd_do_vzdialenosti"
        Me.Label_kratky_prejazd_do_vzdialenosti.Size = New System.Drawing.Size(150, 13)
        Me.Label_kratky_prejazd_do_vzdialenosti.TabIndex = 96
        Me.Label_kratky_prejazd_do_vzdialenosti.Text = "Krátky prejazd do vzdialenosti:"
        '
        'Form_OPERACIE_PROFILOVAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 469)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_ZRUSIT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_OPERACIE_PROFILOVAT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Profilovanie"
        Me.TopMost = True
        CType(Me.NumericUpDown_register_korekcie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NumericUpDown_pridavok_XY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.NumericUpDown_nabeh_Z_do_zaberu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NumericUpDown_prejazd_cez_uzatvorenie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_predlz_koniec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_predlz_zaciatok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_kolme_priblizenie_vybeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka_vybehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_vybehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_vybeh_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_kolme_priblizenie_nabeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka_nabehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_nabehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.NumericUpDown_minimany_r_vo_vnutry_rohu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox_typ_kratkeho_prejazdu.ResumeLayout(False)
        Me.GroupBox_typ_kratkeho_prejazdu.PerformLayout()
        CType(Me.NumericUpDown_kratky_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
