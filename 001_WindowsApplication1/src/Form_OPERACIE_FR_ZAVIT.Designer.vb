<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OPERACIE_FR_ZAVIT
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_ZRUSIT = New System.Windows.Forms.Button()
        Me.GroupBox_orientacia = New System.Windows.Forms.GroupBox()
        Me.RadioButton_lavy = New System.Windows.Forms.RadioButton()
        Me.RadioButton_pravy = New System.Windows.Forms.RadioButton()
        Me.GroupBox_typ = New System.Windows.Forms.GroupBox()
        Me.RadioButton_vonkajsi = New System.Windows.Forms.RadioButton()
        Me.RadioButton_vnutorny = New System.Windows.Forms.RadioButton()
        Me.CheckBox_zacat_zo_spodu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_s_korekciou = New System.Windows.Forms.CheckBox()
        Me.ListBox_stredove_body = New System.Windows.Forms.ListBox()
        Me.NumericUpDown_posuv_zarezania_xy = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_posuv = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_otacky = New System.Windows.Forms.NumericUpDown()
        Me.Label_posuv_zarezania = New System.Windows.Forms.Label()
        Me.Label_priemer_nastroja = New System.Windows.Forms.Label()
        Me.Label_posuv = New System.Windows.Forms.Label()
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.Label_otacky = New System.Windows.Forms.Label()
        Me.Label_prejazd = New System.Windows.Forms.Label()
        Me.Label_start_z = New System.Windows.Forms.Label()
        Me.Label_ciel_z = New System.Windows.Forms.Label()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_start_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.Label_velky_priemer_zavitu = New System.Windows.Forms.Label()
        Me.NumericUpDown_velky_priemer = New System.Windows.Forms.NumericUpDown()
        Me.Label_maly_priemer_zavitu = New System.Windows.Forms.Label()
        Me.NumericUpDown_maly_priemer = New System.Windows.Forms.NumericUpDown()
        Me.Label_nazov_operacie = New System.Windows.Forms.Label()
        Me.TextBox_nazov_operacie = New System.Windows.Forms.TextBox()
        Me.Label_stupanie_zavitu = New System.Windows.Forms.Label()
        Me.NumericUpDown_stupanie = New System.Windows.Forms.NumericUpDown()
        Me.Label_nabeh_xy = New System.Windows.Forms.Label()
        Me.NumericUpDown_nabeh_do_zaberu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_start_uhol = New System.Windows.Forms.NumericUpDown()
        Me.Label_startovaci_uhol = New System.Windows.Forms.Label()
        Me.NumericUpDown_register_korekcie = New System.Windows.Forms.NumericUpDown()
        Me.Label_register_korekcie = New System.Windows.Forms.Label()
        Me.Label_pocet_stupani_na_platku = New System.Windows.Forms.Label()
        Me.NumericUpDown_pocet_stupani_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber = New System.Windows.Forms.NumericUpDown()
        Me.Label_posuv_z_na_dalsi_zaber = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox_orientacia.SuspendLayout()
        Me.GroupBox_typ.SuspendLayout()
        CType(Me.NumericUpDown_posuv_zarezania_xy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_velky_priemer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_maly_priemer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_stupanie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh_do_zaberu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_uhol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_register_korekcie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_pocet_stupani_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(334, 429)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(69, 24)
        Me.Button_OK.TabIndex = 88
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_ZRUSIT
        '
        Me.Button_ZRUSIT.Location = New System.Drawing.Point(8, 429)
        Me.Button_ZRUSIT.Name = "Button_ZRUSIT"
        Me.Button_ZRUSIT.Size = New System.Drawing.Size(69, 24)
        Me.Button_ZRUSIT.TabIndex = 89
        Me.Button_ZRUSIT.Text = "Zrušiť"
        Me.Button_ZRUSIT.UseVisualStyleBackColor = True
        '
        'GroupBox_orientacia
        '
        Me.GroupBox_orientacia.Controls.Add(Me.RadioButton_lavy)
        Me.GroupBox_orientacia.Controls.Add(Me.RadioButton_pravy)
        Me.GroupBox_orientacia.Location = New System.Drawing.Point(14, 99)
        Me.GroupBox_orientacia.Name = "GroupBox_orientacia"
        Me.GroupBox_orientacia.Size = New System.Drawing.Size(113, 67)
        Me.GroupBox_orientacia.TabIndex = 90
        Me.GroupBox_orientacia.TabStop = False
        Me.GroupBox_orientacia.Text = "Orientacia:"
        '
        'RadioButton_lavy
        '
        Me.RadioButton_lavy.AutoSize = True
        Me.RadioButton_lavy.Location = New System.Drawing.Point(19, 42)
        Me.RadioButton_lavy.Name = "RadioButton_lavy"
        Me.RadioButton_lavy.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton_lavy.TabIndex = 1
        Me.RadioButton_lavy.Text = "Ľavý"
        Me.RadioButton_lavy.UseVisualStyleBackColor = True
        '
        'RadioButton_pravy
        '
        Me.RadioButton_pravy.AutoSize = True
        Me.RadioButton_pravy.Checked = True
        Me.RadioButton_pravy.Location = New System.Drawing.Point(19, 19)
        Me.RadioButton_pravy.Name = "RadioButton_pravy"
        Me.RadioButton_pravy.Size = New System.Drawing.Size(52, 17)
        Me.RadioButton_pravy.TabIndex = 0
        Me.RadioButton_pravy.TabStop = True
        Me.RadioButton_pravy.Text = "Pravý"
        Me.RadioButton_pravy.UseVisualStyleBackColor = True
        '
        'GroupBox_typ
        '
        Me.GroupBox_typ.Controls.Add(Me.RadioButton_vonkajsi)
        Me.GroupBox_typ.Controls.Add(Me.RadioButton_vnutorny)
        Me.GroupBox_typ.Location = New System.Drawing.Point(14, 26)
        Me.GroupBox_typ.Name = "GroupBox_typ"
        Me.GroupBox_typ.Size = New System.Drawing.Size(113, 67)
        Me.GroupBox_typ.TabIndex = 91
        Me.GroupBox_typ.TabStop = False
        Me.GroupBox_typ.Text = "Typ:"
        '
        'RadioButton_vonkajsi
        '
        Me.RadioButton_vonkajsi.AutoSize = True
        Me.RadioButton_vonkajsi.Location = New System.Drawing.Point(16, 42)
        Me.RadioButton_vonkajsi.Name = "RadioButton_vonkajsi"
        Me.RadioButton_vonkajsi.Size = New System.Drawing.Size(67, 17)
        Me.RadioButton_vonkajsi.TabIndex = 1
        Me.RadioButton_vonkajsi.Text = "Vonkajší"
        Me.RadioButton_vonkajsi.UseVisualStyleBackColor = True
        '
        'RadioButton_vnutorny
        '
        Me.RadioButton_vnutorny.AutoSize = True
        Me.RadioButton_vnutorny.Checked = True
        Me.RadioButton_vnutorny.Location = New System.Drawing.Point(16, 19)
        Me.RadioButton_vnutorny.Name = "RadioButton_vnutorny"
        Me.RadioButton_vnutorny.Size = New System.Drawing.Size(67, 17)
        Me.RadioButton_vnutorny.TabIndex = 0
        Me.RadioButton_vnutorny.TabStop = True
        Me.RadioButton_vnutorny.Text = "Vnútorný"
        Me.RadioButton_vnutorny.UseVisualStyleBackColor = True
        '
        'CheckBox_zacat_zo_spodu
        '
        Me.CheckBox_zacat_zo_spodu.AutoSize = True
        Me.CheckBox_zacat_zo_spodu.Location = New System.Drawing.Point(149, 259)
        Me.CheckBox_zacat_zo_spodu.Name = "CheckBox_zacat_zo_spodu"
        Me.CheckBox_zacat_zo_spodu.Size = New System.Drawing.Size(102, 17)
        Me.CheckBox_zacat_zo_spodu.TabIndex = 92
        Me.CheckBox_zacat_zo_spodu.Text = "Začať od spodu"
        Me.CheckBox_zacat_zo_spodu.UseVisualStyleBackColor = True
        '
        'CheckBox_s_korekciou
        '
        Me.CheckBox_s_korekciou.AutoSize = True
        Me.CheckBox_s_korekciou.Checked = True
        Me.CheckBox_s_korekciou.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_s_korekciou.Location = New System.Drawing.Point(14, 259)
        Me.CheckBox_s_korekciou.Name = "CheckBox_s_korekciou"
        Me.CheckBox_s_korekciou.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox_s_korekciou.TabIndex = 93
        Me.CheckBox_s_korekciou.Text = "S korekciou"
        Me.CheckBox_s_korekciou.UseVisualStyleBackColor = True
        '
        'ListBox_stredove_body
        '
        Me.ListBox_stredove_body.FormattingEnabled = True
        Me.ListBox_stredove_body.Location = New System.Drawing.Point(133, 32)
        Me.ListBox_stredove_body.Name = "ListBox_stredove_body"
        Me.ListBox_stredove_body.Size = New System.Drawing.Size(177, 134)
        Me.ListBox_stredove_body.TabIndex = 94
        '
        'NumericUpDown_posuv_zarezania_xy
        '
        Me.NumericUpDown_posuv_zarezania_xy.DecimalPlaces = 3
        Me.NumericUpDown_posuv_zarezania_xy.Location = New System.Drawing.Point(210, 140)
        Me.NumericUpDown_posuv_zarezania_xy.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_posuv_zarezania_xy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_posuv_zarezania_xy.Name = "NumericUpDown_posuv_zarezania_xy"
        Me.NumericUpDown_posuv_zarezania_xy.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_posuv_zarezania_xy.TabIndex = 111
        Me.NumericUpDown_posuv_zarezania_xy.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NumericUpDown_posuv
        '
        Me.NumericUpDown_posuv.DecimalPlaces = 3
        Me.NumericUpDown_posuv.Location = New System.Drawing.Point(210, 104)
        Me.NumericUpDown_posuv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_posuv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_posuv.Name = "NumericUpDown_posuv"
        Me.NumericUpDown_posuv.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_posuv.TabIndex = 110
        Me.NumericUpDown_posuv.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'NumericUpDown_otacky
        '
        Me.NumericUpDown_otacky.Location = New System.Drawing.Point(210, 78)
        Me.NumericUpDown_otacky.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_otacky.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_otacky.Name = "NumericUpDown_otacky"
        Me.NumericUpDown_otacky.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_otacky.TabIndex = 109
        Me.NumericUpDown_otacky.Value = New Decimal(New Integer() {3500, 0, 0, 0})
        '
        'Label_posuv_zarezania
        '
        Me.Label_posuv_zarezania.AutoSize = True
        Me.Label_posuv_zarezania.Location = New System.Drawing.Point(76, 142)
        Me.Label_posuv_zarezania.Name = "Label_posuv_zarezania"
        Me.Label_posuv_zarezania.Size = New System.Drawing.Size(88, 13)
        Me.Label_posuv_zarezania.TabIndex = 108
        Me.Label_posuv_zarezania.Text = "Posuv zarezania:"
        '
        'Label_priemer_nastroja
        '
        Me.Label_priemer_nastroja.AutoSize = True
        Me.Label_priemer_nastroja.Location = New System.Drawing.Point(59, 317)
        Me.Label_priemer_nastroja.Name = "Label_priemer_nastroja"
        Me.Label_priemer_nastroja.Size = New System.Drawing.Size(85, 13)
        Me.Label_priemer_nastroja.TabIndex = 112
        Me.Label_priemer_nastroja.Text = "Priemer nastroja:"
        '
        'Label_posuv
        '
        Me.Label_posuv.AutoSize = True
        Me.Label_posuv.Location = New System.Drawing.Point(121, 106)
        Me.Label_posuv.Name = "Label_posuv"
        Me.Label_posuv.Size = New System.Drawing.Size(40, 13)
        Me.Label_posuv.TabIndex = 107
        Me.Label_posuv.Text = "Posuv:"
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 3
        Me.NumericUpDown_priemer_nastroja.Enabled = False
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(195, 315)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 113
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label_otacky
        '
        Me.Label_otacky.AutoSize = True
        Me.Label_otacky.Location = New System.Drawing.Point(121, 80)
        Me.Label_otacky.Name = "Label_otacky"
        Me.Label_otacky.Size = New System.Drawing.Size(44, 13)
        Me.Label_otacky.TabIndex = 106
        Me.Label_otacky.Text = "Otáčky:"
        '
        'Label_prejazd
        '
        Me.Label_prejazd.AutoSize = True
        Me.Label_prejazd.Location = New System.Drawing.Point(95, 113)
        Me.Label_prejazd.Name = "Label_prejazd"
        Me.Label_prejazd.Size = New System.Drawing.Size(45, 13)
        Me.Label_prejazd.TabIndex = 114
        Me.Label_prejazd.Text = "Prejazd:"
        '
        'Label_start_z
        '
        Me.Label_start_z.AutoSize = True
        Me.Label_start_z.Location = New System.Drawing.Point(95, 139)
        Me.Label_start_z.Name = "Label_start_z"
        Me.Label_start_z.Size = New System.Drawing.Size(74, 13)
        Me.Label_start_z.TabIndex = 115
        Me.Label_start_z.Text = "Startovacia Z:"
        '
        'Label_ciel_z
        '
        Me.Label_ciel_z.AutoSize = True
        Me.Label_ciel_z.Location = New System.Drawing.Point(95, 165)
        Me.Label_ciel_z.Name = "Label_ciel_z"
        Me.Label_ciel_z.Size = New System.Drawing.Size(55, 13)
        Me.Label_ciel_z.TabIndex = 116
        Me.Label_ciel_z.Text = "Cielova Z:"
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(181, 163)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 119
        Me.NumericUpDown_cielova_hlbka.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'NumericUpDown_prejazd
        '
        Me.NumericUpDown_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(181, 111)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prejazd.TabIndex = 117
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDown_start_hlbka
        '
        Me.NumericUpDown_start_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_start_hlbka.Location = New System.Drawing.Point(181, 137)
        Me.NumericUpDown_start_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_start_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_start_hlbka.Name = "NumericUpDown_start_hlbka"
        Me.NumericUpDown_start_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_start_hlbka.TabIndex = 118
        Me.NumericUpDown_start_hlbka.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_velky_priemer_zavitu
        '
        Me.Label_velky_priemer_zavitu.AutoSize = True
        Me.Label_velky_priemer_zavitu.Location = New System.Drawing.Point(11, 181)
        Me.Label_velky_priemer_zavitu.Name = "Label_velky_priemer_zavitu"
        Me.Label_velky_priemer_zavitu.Size = New System.Drawing.Size(106, 13)
        Me.Label_velky_priemer_zavitu.TabIndex = 120
        Me.Label_velky_priemer_zavitu.Text = "Veľký priemer závitu:"
        '
        'NumericUpDown_velky_priemer
        '
        Me.NumericUpDown_velky_priemer.DecimalPlaces = 3
        Me.NumericUpDown_velky_priemer.Location = New System.Drawing.Point(149, 179)
        Me.NumericUpDown_velky_priemer.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_velky_priemer.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_velky_priemer.Name = "NumericUpDown_velky_priemer"
        Me.NumericUpDown_velky_priemer.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_velky_priemer.TabIndex = 121
        Me.NumericUpDown_velky_priemer.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_maly_priemer_zavitu
        '
        Me.Label_maly_priemer_zavitu.AutoSize = True
        Me.Label_maly_priemer_zavitu.Location = New System.Drawing.Point(11, 207)
        Me.Label_maly_priemer_zavitu.Name = "Label_maly_priemer_zavitu"
        Me.Label_maly_priemer_zavitu.Size = New System.Drawing.Size(100, 13)
        Me.Label_maly_priemer_zavitu.TabIndex = 122
        Me.Label_maly_priemer_zavitu.Text = "Malý priemer závitu:"
        '
        'NumericUpDown_maly_priemer
        '
        Me.NumericUpDown_maly_priemer.DecimalPlaces = 3
        Me.NumericUpDown_maly_priemer.Location = New System.Drawing.Point(149, 205)
        Me.NumericUpDown_maly_priemer.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_maly_priemer.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_maly_priemer.Name = "NumericUpDown_maly_priemer"
        Me.NumericUpDown_maly_priemer.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_maly_priemer.TabIndex = 123
        Me.NumericUpDown_maly_priemer.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'Label_nazov_operacie
        '
        Me.Label_nazov_operacie.AutoSize = True
        Me.Label_nazov_operacie.Location = New System.Drawing.Point(11, 9)
        Me.Label_nazov_operacie.Name = "Label_nazov_operacie"
        Me.Label_nazov_operacie.Size = New System.Drawing.Size(85, 13)
        Me.Label_nazov_operacie.TabIndex = 124
        Me.Label_nazov_operacie.Text = "Názov operácie:"
        '
        'TextBox_nazov_operacie
        '
        Me.TextBox_nazov_operacie.Location = New System.Drawing.Point(133, 6)
        Me.TextBox_nazov_operacie.Name = "TextBox_nazov_operacie"
        Me.TextBox_nazov_operacie.Size = New System.Drawing.Size(177, 20)
        Me.TextBox_nazov_operacie.TabIndex = 125
        Me.TextBox_nazov_operacie.Text = "ZAVIT"
        '
        'Label_stupanie_zavitu
        '
        Me.Label_stupanie_zavitu.AutoSize = True
        Me.Label_stupanie_zavitu.Location = New System.Drawing.Point(11, 233)
        Me.Label_stupanie_zavitu.Name = "Label_stupanie_zavitu"
        Me.Label_stupanie_zavitu.Size = New System.Drawing.Size(52, 13)
        Me.Label_stupanie_zavitu.TabIndex = 126
        Me.Label_stupanie_zavitu.Text = "Stúpanie:"
        '
        'NumericUpDown_stupanie
        '
        Me.NumericUpDown_stupanie.DecimalPlaces = 3
        Me.NumericUpDown_stupanie.Location = New System.Drawing.Point(149, 231)
        Me.NumericUpDown_stupanie.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_stupanie.Minimum = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NumericUpDown_stupanie.Name = "NumericUpDown_stupanie"
        Me.NumericUpDown_stupanie.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_stupanie.TabIndex = 127
        Me.NumericUpDown_stupanie.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label_nabeh_xy
        '
        Me.Label_nabeh_xy.AutoSize = True
        Me.Label_nabeh_xy.Location = New System.Drawing.Point(95, 262)
        Me.Label_nabeh_xy.Name = "Label_nabeh_xy"
        Me.Label_nabeh_xy.Size = New System.Drawing.Size(59, 13)
        Me.Label_nabeh_xy.TabIndex = 128
        Me.Label_nabeh_xy.Text = "Nábeh XY:"
        '
        'NumericUpDown_nabeh_do_zaberu
        '
        Me.NumericUpDown_nabeh_do_zaberu.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_do_zaberu.Location = New System.Drawing.Point(181, 260)
        Me.NumericUpDown_nabeh_do_zaberu.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_nabeh_do_zaberu.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_nabeh_do_zaberu.Name = "NumericUpDown_nabeh_do_zaberu"
        Me.NumericUpDown_nabeh_do_zaberu.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_nabeh_do_zaberu.TabIndex = 129
        Me.NumericUpDown_nabeh_do_zaberu.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDown_start_uhol
        '
        Me.NumericUpDown_start_uhol.DecimalPlaces = 3
        Me.NumericUpDown_start_uhol.Location = New System.Drawing.Point(181, 234)
        Me.NumericUpDown_start_uhol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_start_uhol.Name = "NumericUpDown_start_uhol"
        Me.NumericUpDown_start_uhol.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_start_uhol.TabIndex = 131
        Me.NumericUpDown_start_uhol.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'Label_startovaci_uhol
        '
        Me.Label_startovaci_uhol.AutoSize = True
        Me.Label_startovaci_uhol.Location = New System.Drawing.Point(92, 236)
        Me.Label_startovaci_uhol.Name = "Label_startovaci_uhol"
        Me.Label_startovaci_uhol.Size = New System.Drawing.Size(74, 13)
        Me.Label_startovaci_uhol.TabIndex = 130
        Me.Label_startovaci_uhol.Text = "Štrovací uhol:"
        '
        'NumericUpDown_register_korekcie
        '
        Me.NumericUpDown_register_korekcie.Location = New System.Drawing.Point(149, 282)
        Me.NumericUpDown_register_korekcie.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_register_korekcie.Name = "NumericUpDown_register_korekcie"
        Me.NumericUpDown_register_korekcie.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDown_register_korekcie.TabIndex = 132
        Me.NumericUpDown_register_korekcie.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_register_korekcie
        '
        Me.Label_register_korekcie.AutoSize = True
        Me.Label_register_korekcie.Location = New System.Drawing.Point(11, 284)
        Me.Label_register_korekcie.Name = "Label_register_korekcie"
        Me.Label_register_korekcie.Size = New System.Drawing.Size(93, 13)
        Me.Label_register_korekcie.TabIndex = 133
        Me.Label_register_korekcie.Text = "Register korekcie:"
        '
        'Label_pocet_stupani_na_platku
        '
        Me.Label_pocet_stupani_na_platku.AutoSize = True
        Me.Label_pocet_stupani_na_platku.Location = New System.Drawing.Point(59, 344)
        Me.Label_pocet_stupani_na_platku.Name = "Label_pocet_stupani_na_platku"
        Me.Label_pocet_stupani_na_platku.Size = New System.Drawing.Size(75, 13)
        Me.Label_pocet_stupani_na_platku.TabIndex = 134
        Me.Label_pocet_stupani_na_platku.Text = "Pocet stúpani:"
        '
        'NumericUpDown_pocet_stupani_nastroja
        '
        Me.NumericUpDown_pocet_stupani_nastroja.Enabled = False
        Me.NumericUpDown_pocet_stupani_nastroja.Location = New System.Drawing.Point(195, 342)
        Me.NumericUpDown_pocet_stupani_nastroja.Name = "NumericUpDown_pocet_stupani_nastroja"
        Me.NumericUpDown_pocet_stupani_nastroja.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_pocet_stupani_nastroja.TabIndex = 135
        Me.NumericUpDown_pocet_stupani_nastroja.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDown_posuv_v_Z_na_dalsi_zaber
        '
        Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber.DecimalPlaces = 3
        Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber.Location = New System.Drawing.Point(210, 166)
        Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber.Name = "NumericUpDown_posuv_v_Z_na_dalsi_zaber"
        Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber.TabIndex = 138
        Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber.Value = New Decimal(New Integer() {9999, 0, 0, 0})
        '
        'Label_posuv_z_na_dalsi_zaber
        '
        Me.Label_posuv_z_na_dalsi_zaber.AutoSize = True
        Me.Label_posuv_z_na_dalsi_zaber.Location = New System.Drawing.Point(37, 168)
        Me.Label_posuv_z_na_dalsi_zaber.Name = "Label_posuv_z_na_dalsi_zaber"
        Me.Label_posuv_z_na_dalsi_zaber.Size = New System.Drawing.Size(127, 13)
        Me.Label_posuv_z_na_dalsi_zaber.TabIndex = 137
        Me.Label_posuv_z_na_dalsi_zaber.Text = "Posuv v Z na dalši záber:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(10, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(393, 411)
        Me.TabControl1.TabIndex = 139
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Label_priemer_nastroja)
        Me.TabPage1.Controls.Add(Me.GroupBox_orientacia)
        Me.TabPage1.Controls.Add(Me.Label_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.GroupBox_typ)
        Me.TabPage1.Controls.Add(Me.TextBox_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.CheckBox_zacat_zo_spodu)
        Me.TabPage1.Controls.Add(Me.Label_pocet_stupani_na_platku)
        Me.TabPage1.Controls.Add(Me.CheckBox_s_korekciou)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_pocet_stupani_nastroja)
        Me.TabPage1.Controls.Add(Me.ListBox_stredove_body)
        Me.TabPage1.Controls.Add(Me.Label_register_korekcie)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_priemer_nastroja)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_register_korekcie)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_velky_priemer)
        Me.TabPage1.Controls.Add(Me.Label_velky_priemer_zavitu)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_maly_priemer)
        Me.TabPage1.Controls.Add(Me.Label_maly_priemer_zavitu)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_stupanie)
        Me.TabPage1.Controls.Add(Me.Label_stupanie_zavitu)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(385, 385)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hlavné"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(316, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 22)
        Me.Button1.TabIndex = 136
        Me.Button1.Text = "Zmazať"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.NumericUpDown_nabeh_do_zaberu)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_prejazd)
        Me.TabPage2.Controls.Add(Me.Label_nabeh_xy)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_start_hlbka)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_cielova_hlbka)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_start_uhol)
        Me.TabPage2.Controls.Add(Me.Label_ciel_z)
        Me.TabPage2.Controls.Add(Me.Label_startovaci_uhol)
        Me.TabPage2.Controls.Add(Me.Label_start_z)
        Me.TabPage2.Controls.Add(Me.Label_prejazd)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(385, 385)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Výšky/Hlbky/Nábeh"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.NumericUpDown_posuv_zarezania_xy)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber)
        Me.TabPage4.Controls.Add(Me.Label_posuv_z_na_dalsi_zaber)
        Me.TabPage4.Controls.Add(Me.Label_posuv_zarezania)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_posuv)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_otacky)
        Me.TabPage4.Controls.Add(Me.Label_otacky)
        Me.TabPage4.Controls.Add(Me.Label_posuv)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(385, 385)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Otáčky/Posuv"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Form_OPERACIE_FR_ZAVIT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(411, 462)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_ZRUSIT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_OPERACIE_FR_ZAVIT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Frézovať závit:"
        Me.TopMost = True
        Me.GroupBox_orientacia.ResumeLayout(False)
        Me.GroupBox_orientacia.PerformLayout()
        Me.GroupBox_typ.ResumeLayout(False)
        Me.GroupBox_typ.PerformLayout()
        CType(Me.NumericUpDown_posuv_zarezania_xy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_velky_priemer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_maly_priemer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_stupanie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh_do_zaberu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_uhol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_register_korekcie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_pocet_stupani_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_posuv_v_Z_na_dalsi_zaber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_ZRUSIT As System.Windows.Forms.Button
    Friend WithEvents GroupBox_orientacia As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_lavy As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_pravy As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_typ As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_vonkajsi As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_vnutorny As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_zacat_zo_spodu As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_s_korekciou As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox_stredove_body As System.Windows.Forms.ListBox
    Friend WithEvents NumericUpDown_posuv_zarezania_xy As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_posuv As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_otacky As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv_zarezania As System.Windows.Forms.Label
    Friend WithEvents Label_priemer_nastroja As System.Windows.Forms.Label
    Friend WithEvents Label_posuv As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_priemer_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_otacky As System.Windows.Forms.Label
    Friend WithEvents Label_prejazd As System.Windows.Forms.Label
    Friend WithEvents Label_start_z As System.Windows.Forms.Label
    Friend WithEvents Label_ciel_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_velky_priemer_zavitu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_velky_priemer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_maly_priemer_zavitu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_maly_priemer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_nazov_operacie As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_operacie As System.Windows.Forms.TextBox
    Friend WithEvents Label_stupanie_zavitu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_stupanie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_nabeh_xy As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_nabeh_do_zaberu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_uhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_startovaci_uhol As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_register_korekcie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_register_korekcie As System.Windows.Forms.Label
    Friend WithEvents Label_pocet_stupani_na_platku As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_pocet_stupani_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_posuv_v_Z_na_dalsi_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv_z_na_dalsi_zaber As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
