<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OPERACIE_DRAZKA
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_ZRUSIT = New System.Windows.Forms.Button()
        Me.Label_nazov_operacie = New System.Windows.Forms.Label()
        Me.TextBox_nazov_operacie = New System.Windows.Forms.TextBox()
        Me.ListBox_drazka_profily = New System.Windows.Forms.ListBox()
        Me.Button_pridaj_profil = New System.Windows.Forms.Button()
        Me.Button_zmazat = New System.Windows.Forms.Button()
        Me.Label_profily = New System.Windows.Forms.Label()
        Me.ComboBox_prevedenie = New System.Windows.Forms.ComboBox()
        Me.Label_prevedenie = New System.Windows.Forms.Label()
        Me.Label_otacky = New System.Windows.Forms.Label()
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.Label_posuv = New System.Windows.Forms.Label()
        Me.Label_priemer_nastroja = New System.Windows.Forms.Label()
        Me.Label_prisuv = New System.Windows.Forms.Label()
        Me.NumericUpDown_otacky = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_posuv = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prisuv = New System.Windows.Forms.NumericUpDown()
        Me.Label_z_do_zaberu = New System.Windows.Forms.Label()
        Me.NumericUpDown_nabeh_Z_do_zaberu = New System.Windows.Forms.NumericUpDown()
        Me.Label_prejazd = New System.Windows.Forms.Label()
        Me.Label_hlbka_zaberu = New System.Windows.Forms.Label()
        Me.Label_startovacia_z = New System.Windows.Forms.Label()
        Me.NumericUpDown_ubytok_na_zaber = New System.Windows.Forms.NumericUpDown()
        Me.Label_cielova_z = New System.Windows.Forms.Label()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_start_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.NumericUpDown_posuv_spat = New System.Windows.Forms.NumericUpDown()
        Me.Label_posuv_spat = New System.Windows.Forms.Label()
        Me.RadioButton_strana_B = New System.Windows.Forms.RadioButton()
        Me.RadioButton_strana_A = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.NumericUpDown_predlzit_koniec = New System.Windows.Forms.NumericUpDown()
        Me.Label_predlz_koniec = New System.Windows.Forms.Label()
        Me.NumericUpDown_predlzit_start = New System.Windows.Forms.NumericUpDown()
        Me.Label_predlz_start = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh_Z_do_zaberu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.NumericUpDown_posuv_spat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDown_predlzit_koniec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_predlzit_start, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(292, 442)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(69, 24)
        Me.Button_OK.TabIndex = 88
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_ZRUSIT
        '
        Me.Button_ZRUSIT.Location = New System.Drawing.Point(12, 442)
        Me.Button_ZRUSIT.Name = "Button_ZRUSIT"
        Me.Button_ZRUSIT.Size = New System.Drawing.Size(69, 24)
        Me.Button_ZRUSIT.TabIndex = 89
        Me.Button_ZRUSIT.Text = "Zrušiť"
        Me.Button_ZRUSIT.UseVisualStyleBackColor = True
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
        Me.TextBox_nazov_operacie.Text = "DRAZKA"
        '
        'ListBox_drazka_profily
        '
        Me.ListBox_drazka_profily.FormattingEnabled = True
        Me.ListBox_drazka_profily.Location = New System.Drawing.Point(19, 56)
        Me.ListBox_drazka_profily.Name = "ListBox_drazka_profily"
        Me.ListBox_drazka_profily.Size = New System.Drawing.Size(302, 82)
        Me.ListBox_drazka_profily.TabIndex = 92
        '
        'Button_pridaj_profil
        '
        Me.Button_pridaj_profil.Location = New System.Drawing.Point(246, 144)
        Me.Button_pridaj_profil.Name = "Button_pridaj_profil"
        Me.Button_pridaj_profil.Size = New System.Drawing.Size(75, 23)
        Me.Button_pridaj_profil.TabIndex = 93
        Me.Button_pridaj_profil.Text = "<<<"
        Me.Button_pridaj_profil.UseVisualStyleBackColor = True
        '
        'Button_zmazat
        '
        Me.Button_zmazat.Location = New System.Drawing.Point(19, 144)
        Me.Button_zmazat.Name = "Button_zmazat"
        Me.Button_zmazat.Size = New System.Drawing.Size(75, 23)
        Me.Button_zmazat.TabIndex = 94
        Me.Button_zmazat.Text = "Zmazať"
        Me.Button_zmazat.UseVisualStyleBackColor = True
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
        'ComboBox_prevedenie
        '
        Me.ComboBox_prevedenie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_prevedenie.FormattingEnabled = True
        Me.ComboBox_prevedenie.Items.AddRange(New Object() {"Obyčajne", "Po špirále", "Zig zag plynulo", "Zig zag zarezať štart/koniec", "Tam a späť posuvom späť"})
        Me.ComboBox_prevedenie.Location = New System.Drawing.Point(129, 173)
        Me.ComboBox_prevedenie.Name = "ComboBox_prevedenie"
        Me.ComboBox_prevedenie.Size = New System.Drawing.Size(192, 21)
        Me.ComboBox_prevedenie.TabIndex = 96
        '
        'Label_prevedenie
        '
        Me.Label_prevedenie.AutoSize = True
        Me.Label_prevedenie.Location = New System.Drawing.Point(16, 176)
        Me.Label_prevedenie.Name = "Label_prevedenie"
        Me.Label_prevedenie.Size = New System.Drawing.Size(64, 13)
        Me.Label_prevedenie.TabIndex = 97
        Me.Label_prevedenie.Text = "Prevedenie:"
        '
        'Label_otacky
        '
        Me.Label_otacky.AutoSize = True
        Me.Label_otacky.Location = New System.Drawing.Point(16, 281)
        Me.Label_otacky.Name = "Label_otacky"
        Me.Label_otacky.Size = New System.Drawing.Size(44, 13)
        Me.Label_otacky.TabIndex = 98
        Me.Label_otacky.Text = "Otáčky:"
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 3
        Me.NumericUpDown_priemer_nastroja.Enabled = False
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(157, 253)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 105
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label_posuv
        '
        Me.Label_posuv.AutoSize = True
        Me.Label_posuv.Location = New System.Drawing.Point(16, 307)
        Me.Label_posuv.Name = "Label_posuv"
        Me.Label_posuv.Size = New System.Drawing.Size(40, 13)
        Me.Label_posuv.TabIndex = 99
        Me.Label_posuv.Text = "Posuv:"
        '
        'Label_priemer_nastroja
        '
        Me.Label_priemer_nastroja.AutoSize = True
        Me.Label_priemer_nastroja.Location = New System.Drawing.Point(16, 255)
        Me.Label_priemer_nastroja.Name = "Label_priemer_nastroja"
        Me.Label_priemer_nastroja.Size = New System.Drawing.Size(85, 13)
        Me.Label_priemer_nastroja.TabIndex = 104
        Me.Label_priemer_nastroja.Text = "Priemer nastroja:"
        '
        'Label_prisuv
        '
        Me.Label_prisuv.AutoSize = True
        Me.Label_prisuv.Location = New System.Drawing.Point(16, 333)
        Me.Label_prisuv.Name = "Label_prisuv"
        Me.Label_prisuv.Size = New System.Drawing.Size(41, 13)
        Me.Label_prisuv.TabIndex = 100
        Me.Label_prisuv.Text = "Prísuv:"
        '
        'NumericUpDown_otacky
        '
        Me.NumericUpDown_otacky.Location = New System.Drawing.Point(157, 279)
        Me.NumericUpDown_otacky.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_otacky.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_otacky.Name = "NumericUpDown_otacky"
        Me.NumericUpDown_otacky.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_otacky.TabIndex = 101
        Me.NumericUpDown_otacky.Value = New Decimal(New Integer() {3500, 0, 0, 0})
        '
        'NumericUpDown_posuv
        '
        Me.NumericUpDown_posuv.DecimalPlaces = 3
        Me.NumericUpDown_posuv.Location = New System.Drawing.Point(157, 305)
        Me.NumericUpDown_posuv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_posuv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_posuv.Name = "NumericUpDown_posuv"
        Me.NumericUpDown_posuv.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_posuv.TabIndex = 102
        Me.NumericUpDown_posuv.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'NumericUpDown_prisuv
        '
        Me.NumericUpDown_prisuv.DecimalPlaces = 3
        Me.NumericUpDown_prisuv.Location = New System.Drawing.Point(157, 331)
        Me.NumericUpDown_prisuv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_prisuv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_prisuv.Name = "NumericUpDown_prisuv"
        Me.NumericUpDown_prisuv.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prisuv.TabIndex = 103
        Me.NumericUpDown_prisuv.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label_z_do_zaberu
        '
        Me.Label_z_do_zaberu.AutoSize = True
        Me.Label_z_do_zaberu.Location = New System.Drawing.Point(35, 211)
        Me.Label_z_do_zaberu.Name = "Label_z_do_zaberu"
        Me.Label_z_do_zaberu.Size = New System.Drawing.Size(67, 13)
        Me.Label_z_do_zaberu.TabIndex = 115
        Me.Label_z_do_zaberu.Text = "Z do záberu:"
        '
        'NumericUpDown_nabeh_Z_do_zaberu
        '
        Me.NumericUpDown_nabeh_Z_do_zaberu.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_Z_do_zaberu.Location = New System.Drawing.Point(180, 211)
        Me.NumericUpDown_nabeh_Z_do_zaberu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nabeh_Z_do_zaberu.Name = "NumericUpDown_nabeh_Z_do_zaberu"
        Me.NumericUpDown_nabeh_Z_do_zaberu.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_nabeh_Z_do_zaberu.TabIndex = 114
        Me.NumericUpDown_nabeh_Z_do_zaberu.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label_prejazd
        '
        Me.Label_prejazd.AutoSize = True
        Me.Label_prejazd.Location = New System.Drawing.Point(35, 79)
        Me.Label_prejazd.Name = "Label_prejazd"
        Me.Label_prejazd.Size = New System.Drawing.Size(45, 13)
        Me.Label_prejazd.TabIndex = 106
        Me.Label_prejazd.Text = "Prejazd:"
        '
        'Label_hlbka_zaberu
        '
        Me.Label_hlbka_zaberu.AutoSize = True
        Me.Label_hlbka_zaberu.Location = New System.Drawing.Point(35, 157)
        Me.Label_hlbka_zaberu.Name = "Label_hlbka_zaberu"
        Me.Label_hlbka_zaberu.Size = New System.Drawing.Size(73, 13)
        Me.Label_hlbka_zaberu.TabIndex = 113
        Me.Label_hlbka_zaberu.Text = "Hlbka záberu:"
        '
        'Label_startovacia_z
        '
        Me.Label_startovacia_z.AutoSize = True
        Me.Label_startovacia_z.Location = New System.Drawing.Point(35, 105)
        Me.Label_startovacia_z.Name = "Label_startovacia_z"
        Me.Label_startovacia_z.Size = New System.Drawing.Size(74, 13)
        Me.Label_startovacia_z.TabIndex = 107
        Me.Label_startovacia_z.Text = "Startovacia Z:"
        '
        'NumericUpDown_ubytok_na_zaber
        '
        Me.NumericUpDown_ubytok_na_zaber.DecimalPlaces = 3
        Me.NumericUpDown_ubytok_na_zaber.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_ubytok_na_zaber.Location = New System.Drawing.Point(180, 156)
        Me.NumericUpDown_ubytok_na_zaber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ubytok_na_zaber.Name = "NumericUpDown_ubytok_na_zaber"
        Me.NumericUpDown_ubytok_na_zaber.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_ubytok_na_zaber.TabIndex = 112
        Me.NumericUpDown_ubytok_na_zaber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_cielova_z
        '
        Me.Label_cielova_z.AutoSize = True
        Me.Label_cielova_z.Location = New System.Drawing.Point(35, 131)
        Me.Label_cielova_z.Name = "Label_cielova_z"
        Me.Label_cielova_z.Size = New System.Drawing.Size(55, 13)
        Me.Label_cielova_z.TabIndex = 108
        Me.Label_cielova_z.Text = "Cielova Z:"
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(180, 130)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 111
        '
        'NumericUpDown_prejazd
        '
        Me.NumericUpDown_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(180, 79)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_prejazd.TabIndex = 109
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDown_start_hlbka
        '
        Me.NumericUpDown_start_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_start_hlbka.Location = New System.Drawing.Point(180, 104)
        Me.NumericUpDown_start_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_start_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_start_hlbka.Name = "NumericUpDown_start_hlbka"
        Me.NumericUpDown_start_hlbka.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_start_hlbka.TabIndex = 110
        Me.NumericUpDown_start_hlbka.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(353, 424)
        Me.TabControl1.TabIndex = 116
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.NumericUpDown_posuv_spat)
        Me.TabPage1.Controls.Add(Me.Label_posuv_spat)
        Me.TabPage1.Controls.Add(Me.RadioButton_strana_B)
        Me.TabPage1.Controls.Add(Me.RadioButton_strana_A)
        Me.TabPage1.Controls.Add(Me.ListBox_drazka_profily)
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
        Me.TabPage1.Controls.Add(Me.Label_prevedenie)
        Me.TabPage1.Controls.Add(Me.Label_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.ComboBox_prevedenie)
        Me.TabPage1.Controls.Add(Me.TextBox_nazov_operacie)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(345, 398)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hlavné"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'NumericUpDown_posuv_spat
        '
        Me.NumericUpDown_posuv_spat.DecimalPlaces = 3
        Me.NumericUpDown_posuv_spat.Location = New System.Drawing.Point(157, 357)
        Me.NumericUpDown_posuv_spat.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_posuv_spat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_posuv_spat.Name = "NumericUpDown_posuv_spat"
        Me.NumericUpDown_posuv_spat.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_posuv_spat.TabIndex = 109
        Me.NumericUpDown_posuv_spat.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'Label_posuv_spat
        '
        Me.Label_posuv_spat.AutoSize = True
        Me.Label_posuv_spat.Location = New System.Drawing.Point(16, 359)
        Me.Label_posuv_spat.Name = "Label_posuv_spat"
        Me.Label_posuv_spat.Size = New System.Drawing.Size(64, 13)
        Me.Label_posuv_spat.TabIndex = 108
        Me.Label_posuv_spat.Text = "Posuv späť:"
        '
        'RadioButton_strana_B
        '
        Me.RadioButton_strana_B.AutoSize = True
        Me.RadioButton_strana_B.Location = New System.Drawing.Point(157, 223)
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
        Me.RadioButton_strana_A.Location = New System.Drawing.Point(157, 200)
        Me.RadioButton_strana_A.Name = "RadioButton_strana_A"
        Me.RadioButton_strana_A.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton_strana_A.TabIndex = 106
        Me.RadioButton_strana_A.TabStop = True
        Me.RadioButton_strana_A.Text = "Strana A"
        Me.RadioButton_strana_A.UseVisualStyleBackColor = True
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
        Me.TabPage2.Size = New System.Drawing.Size(345, 398)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Výšky/Hľbky"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.NumericUpDown_predlzit_koniec)
        Me.TabPage3.Controls.Add(Me.Label_predlz_koniec)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_predlzit_start)
        Me.TabPage3.Controls.Add(Me.Label_predlz_start)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(345, 398)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Štarty/Konce"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'NumericUpDown_predlzit_koniec
        '
        Me.NumericUpDown_predlzit_koniec.DecimalPlaces = 3
        Me.NumericUpDown_predlzit_koniec.Location = New System.Drawing.Point(178, 114)
        Me.NumericUpDown_predlzit_koniec.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_predlzit_koniec.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_predlzit_koniec.Name = "NumericUpDown_predlzit_koniec"
        Me.NumericUpDown_predlzit_koniec.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_predlzit_koniec.TabIndex = 113
        '
        'Label_predlz_koniec
        '
        Me.Label_predlz_koniec.AutoSize = True
        Me.Label_predlz_koniec.Location = New System.Drawing.Point(20, 116)
        Me.Label_predlz_koniec.Name = "Label_predlz_koniec"
        Me.Label_predlz_koniec.Size = New System.Drawing.Size(80, 13)
        Me.Label_predlz_koniec.TabIndex = 112
        Me.Label_predlz_koniec.Text = "Predlžiť koniec:"
        '
        'NumericUpDown_predlzit_start
        '
        Me.NumericUpDown_predlzit_start.DecimalPlaces = 3
        Me.NumericUpDown_predlzit_start.Location = New System.Drawing.Point(178, 88)
        Me.NumericUpDown_predlzit_start.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_predlzit_start.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_predlzit_start.Name = "NumericUpDown_predlzit_start"
        Me.NumericUpDown_predlzit_start.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_predlzit_start.TabIndex = 111
        '
        'Label_predlz_start
        '
        Me.Label_predlz_start.AutoSize = True
        Me.Label_predlz_start.Location = New System.Drawing.Point(20, 90)
        Me.Label_predlz_start.Name = "Label_predlz_start"
        Me.Label_predlz_start.Size = New System.Drawing.Size(68, 13)
        Me.Label_predlz_start.TabIndex = 110
        Me.Label_predlz_start.Text = "Predlžiť start:"
        '
        'Form_OPERACIE_DRAZKA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 478)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_ZRUSIT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_OPERACIE_DRAZKA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Frézovať drážku:"
        Me.TopMost = True
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_otacky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_posuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh_Z_do_zaberu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NumericUpDown_posuv_spat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.NumericUpDown_predlzit_koniec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_predlzit_start, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_ZRUSIT As System.Windows.Forms.Button
    Friend WithEvents Label_nazov_operacie As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_operacie As System.Windows.Forms.TextBox
    Friend WithEvents ListBox_drazka_profily As System.Windows.Forms.ListBox
    Friend WithEvents Button_pridaj_profil As System.Windows.Forms.Button
    Friend WithEvents Button_zmazat As System.Windows.Forms.Button
    Friend WithEvents Label_profily As System.Windows.Forms.Label
    Friend WithEvents ComboBox_prevedenie As System.Windows.Forms.ComboBox
    Friend WithEvents Label_prevedenie As System.Windows.Forms.Label
    Friend WithEvents Label_otacky As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_priemer_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv As System.Windows.Forms.Label
    Friend WithEvents Label_priemer_nastroja As System.Windows.Forms.Label
    Friend WithEvents Label_prisuv As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_otacky As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_posuv As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prisuv As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_z_do_zaberu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_nabeh_Z_do_zaberu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_prejazd As System.Windows.Forms.Label
    Friend WithEvents Label_hlbka_zaberu As System.Windows.Forms.Label
    Friend WithEvents Label_startovacia_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ubytok_na_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_cielova_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents NumericUpDown_predlzit_koniec As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_predlz_koniec As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_predlzit_start As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_predlz_start As System.Windows.Forms.Label
    Friend WithEvents RadioButton_strana_B As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_strana_A As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_posuv_spat As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv_spat As System.Windows.Forms.Label
End Class
