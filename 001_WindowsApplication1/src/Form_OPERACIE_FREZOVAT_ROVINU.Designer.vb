<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OPERACIE_FREZOVAT_ROVINU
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
        Me.ListBox_profily = New System.Windows.Forms.ListBox
        Me.Label_profily = New System.Windows.Forms.Label
        Me.Button_ok = New System.Windows.Forms.Button
        Me.Button_zrusit = New System.Windows.Forms.Button
        Me.Label_hlbka_zaberu = New System.Windows.Forms.Label
        Me.Label_nazov_operacie = New System.Windows.Forms.Label
        Me.TextBox_nazov_operacie = New System.Windows.Forms.TextBox
        Me.NumericUpDown_posuv_f = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_otacky_s = New System.Windows.Forms.NumericUpDown
        Me.Label_posuv = New System.Windows.Forms.Label
        Me.Label_otacky = New System.Windows.Forms.Label
        Me.NumericUpDown_ubytok_na_zaber = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_start_hlbka = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown
        Me.Label_cielova_hlbka = New System.Windows.Forms.Label
        Me.Label_startovacia_rovina = New System.Windows.Forms.Label
        Me.Label_prejazdova_rovina = New System.Windows.Forms.Label
        Me.CheckBox_napojenie_plynulo = New System.Windows.Forms.CheckBox
        Me.CheckBox_zony = New System.Windows.Forms.CheckBox
        Me.NumericUpDown_kratky_prejazd = New System.Windows.Forms.NumericUpDown
        Me.Label_kratky_prejazd = New System.Windows.Forms.Label
        Me.CheckBox_optimalne = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.NumericUpDown_vybeh = New System.Windows.Forms.NumericUpDown
        Me.Label_vybeh = New System.Windows.Forms.Label
        Me.NumericUpDown_nabeh = New System.Windows.Forms.NumericUpDown
        Me.Label_nabeh = New System.Windows.Forms.Label
        Me.NumericUpDown_roztec_riadkov_percenta = New System.Windows.Forms.NumericUpDown
        Me.Label_rozstec_riadkov = New System.Windows.Forms.Label
        Me.NumericUpDown_uhol_riadkov = New System.Windows.Forms.NumericUpDown
        Me.Label_uhol_riadkov = New System.Windows.Forms.Label
        Me.Button_zmaz_profil = New System.Windows.Forms.Button
        Me.Button_pridaj_profil = New System.Windows.Forms.Button
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown
        Me.Label_priemer_nastroja = New System.Windows.Forms.Label
        Me.Label_nabeh_z_do_zaberu = New System.Windows.Forms.Label
        Me.NumericUpDown_nabeh_Z_do_zaberu = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_prisuv = New System.Windows.Forms.NumericUpDown
        Me.Label_prisuv = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        CType(Me.NumericUpDown_posuv_f, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_otacky_s, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_kratky_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_vybeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_roztec_riadkov_percenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_riadkov, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh_Z_do_zaberu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox_profily
        '
        Me.ListBox_profily.FormattingEnabled = True
        Me.ListBox_profily.Location = New System.Drawing.Point(18, 57)
        Me.ListBox_profily.Name = "ListBox_profily"
        Me.ListBox_profily.Size = New System.Drawing.Size(214, 95)
        Me.ListBox_profily.TabIndex = 0
        '
        'Label_profily
        '
        Me.Label_profily.AutoSize = True
        Me.Label_profily.Location = New System.Drawing.Point(15, 41)
        Me.Label_profily.Name = "Label_profily"
        Me.Label_profily.Size = New System.Drawing.Size(86, 13)
        Me.Label_profily.TabIndex = 3
        Me.Label_profily.Text = "Profily pre dráhu:"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(256, 430)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 6
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 430)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrusit.TabIndex = 7
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Label_hlbka_zaberu
        '
        Me.Label_hlbka_zaberu.AutoSize = True
        Me.Label_hlbka_zaberu.Location = New System.Drawing.Point(34, 169)
        Me.Label_hlbka_zaberu.Name = "Label_hlbka_zaberu"
        Me.Label_hlbka_zaberu.Size = New System.Drawing.Size(73, 13)
        Me.Label_hlbka_zaberu.TabIndex = 53
        Me.Label_hlbka_zaberu.Text = "Hlbka záberu:"
        '
        'Label_nazov_operacie
        '
        Me.Label_nazov_operacie.AutoSize = True
        Me.Label_nazov_operacie.Location = New System.Drawing.Point(15, 19)
        Me.Label_nazov_operacie.Name = "Label_nazov_operacie"
        Me.Label_nazov_operacie.Size = New System.Drawing.Size(85, 13)
        Me.Label_nazov_operacie.TabIndex = 52
        Me.Label_nazov_operacie.Text = "Názov operácie:"
        '
        'TextBox_nazov_operacie
        '
        Me.TextBox_nazov_operacie.Location = New System.Drawing.Point(117, 16)
        Me.TextBox_nazov_operacie.Name = "TextBox_nazov_operacie"
        Me.TextBox_nazov_operacie.Size = New System.Drawing.Size(115, 20)
        Me.TextBox_nazov_operacie.TabIndex = 51
        Me.TextBox_nazov_operacie.Text = "FREZUJ CELO"
        '
        'NumericUpDown_posuv_f
        '
        Me.NumericUpDown_posuv_f.DecimalPlaces = 3
        Me.NumericUpDown_posuv_f.Location = New System.Drawing.Point(168, 312)
        Me.NumericUpDown_posuv_f.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_posuv_f.Name = "NumericUpDown_posuv_f"
        Me.NumericUpDown_posuv_f.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_posuv_f.TabIndex = 50
        Me.NumericUpDown_posuv_f.Value = New Decimal(New Integer() {350, 0, 0, 0})
        '
        'NumericUpDown_otacky_s
        '
        Me.NumericUpDown_otacky_s.DecimalPlaces = 3
        Me.NumericUpDown_otacky_s.Location = New System.Drawing.Point(168, 286)
        Me.NumericUpDown_otacky_s.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_otacky_s.Name = "NumericUpDown_otacky_s"
        Me.NumericUpDown_otacky_s.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_otacky_s.TabIndex = 49
        Me.NumericUpDown_otacky_s.Value = New Decimal(New Integer() {3500, 0, 0, 0})
        '
        'Label_posuv
        '
        Me.Label_posuv.AutoSize = True
        Me.Label_posuv.Location = New System.Drawing.Point(15, 314)
        Me.Label_posuv.Name = "Label_posuv"
        Me.Label_posuv.Size = New System.Drawing.Size(40, 13)
        Me.Label_posuv.TabIndex = 48
        Me.Label_posuv.Text = "Posuv:"
        '
        'Label_otacky
        '
        Me.Label_otacky.AutoSize = True
        Me.Label_otacky.Location = New System.Drawing.Point(15, 288)
        Me.Label_otacky.Name = "Label_otacky"
        Me.Label_otacky.Size = New System.Drawing.Size(44, 13)
        Me.Label_otacky.TabIndex = 47
        Me.Label_otacky.Text = "Otáčky:"
        '
        'NumericUpDown_ubytok_na_zaber
        '
        Me.NumericUpDown_ubytok_na_zaber.DecimalPlaces = 3
        Me.NumericUpDown_ubytok_na_zaber.Location = New System.Drawing.Point(185, 167)
        Me.NumericUpDown_ubytok_na_zaber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ubytok_na_zaber.Name = "NumericUpDown_ubytok_na_zaber"
        Me.NumericUpDown_ubytok_na_zaber.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_ubytok_na_zaber.TabIndex = 46
        Me.NumericUpDown_ubytok_na_zaber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(185, 141)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 45
        Me.NumericUpDown_cielova_hlbka.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'NumericUpDown_start_hlbka
        '
        Me.NumericUpDown_start_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_start_hlbka.Location = New System.Drawing.Point(185, 115)
        Me.NumericUpDown_start_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_start_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_start_hlbka.Name = "NumericUpDown_start_hlbka"
        Me.NumericUpDown_start_hlbka.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_start_hlbka.TabIndex = 44
        Me.NumericUpDown_start_hlbka.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_prejazd
        '
        Me.NumericUpDown_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(185, 89)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_prejazd.TabIndex = 43
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_cielova_hlbka
        '
        Me.Label_cielova_hlbka.AutoSize = True
        Me.Label_cielova_hlbka.Location = New System.Drawing.Point(34, 143)
        Me.Label_cielova_hlbka.Name = "Label_cielova_hlbka"
        Me.Label_cielova_hlbka.Size = New System.Drawing.Size(55, 13)
        Me.Label_cielova_hlbka.TabIndex = 42
        Me.Label_cielova_hlbka.Text = "Cielova Z:"
        '
        'Label_startovacia_rovina
        '
        Me.Label_startovacia_rovina.AutoSize = True
        Me.Label_startovacia_rovina.Location = New System.Drawing.Point(34, 117)
        Me.Label_startovacia_rovina.Name = "Label_startovacia_rovina"
        Me.Label_startovacia_rovina.Size = New System.Drawing.Size(74, 13)
        Me.Label_startovacia_rovina.TabIndex = 41
        Me.Label_startovacia_rovina.Text = "Startovacia Z:"
        '
        'Label_prejazdova_rovina
        '
        Me.Label_prejazdova_rovina.AutoSize = True
        Me.Label_prejazdova_rovina.Location = New System.Drawing.Point(34, 91)
        Me.Label_prejazdova_rovina.Name = "Label_prejazdova_rovina"
        Me.Label_prejazdova_rovina.Size = New System.Drawing.Size(45, 13)
        Me.Label_prejazdova_rovina.TabIndex = 40
        Me.Label_prejazdova_rovina.Text = "Prejazd:"
        '
        'CheckBox_napojenie_plynulo
        '
        Me.CheckBox_napojenie_plynulo.AutoSize = True
        Me.CheckBox_napojenie_plynulo.Location = New System.Drawing.Point(18, 219)
        Me.CheckBox_napojenie_plynulo.Name = "CheckBox_napojenie_plynulo"
        Me.CheckBox_napojenie_plynulo.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_napojenie_plynulo.TabIndex = 69
        Me.CheckBox_napojenie_plynulo.Text = "Napojenie plynulo"
        Me.CheckBox_napojenie_plynulo.UseVisualStyleBackColor = True
        '
        'CheckBox_zony
        '
        Me.CheckBox_zony.AutoSize = True
        Me.CheckBox_zony.Location = New System.Drawing.Point(18, 196)
        Me.CheckBox_zony.Name = "CheckBox_zony"
        Me.CheckBox_zony.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox_zony.TabIndex = 68
        Me.CheckBox_zony.Text = "Ucelit na zóny"
        Me.CheckBox_zony.UseVisualStyleBackColor = True
        '
        'NumericUpDown_kratky_prejazd
        '
        Me.NumericUpDown_kratky_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_kratky_prejazd.Location = New System.Drawing.Point(177, 205)
        Me.NumericUpDown_kratky_prejazd.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_kratky_prejazd.Name = "NumericUpDown_kratky_prejazd"
        Me.NumericUpDown_kratky_prejazd.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_kratky_prejazd.TabIndex = 67
        Me.NumericUpDown_kratky_prejazd.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label_kratky_prejazd
        '
        Me.Label_kratky_prejazd.AutoSize = True
        Me.Label_kratky_prejazd.Location = New System.Drawing.Point(17, 207)
        Me.Label_kratky_prejazd.Name = "Label_kratky_prejazd"
        Me.Label_kratky_prejazd.Size = New System.Drawing.Size(77, 13)
        Me.Label_kratky_prejazd.TabIndex = 66
        Me.Label_kratky_prejazd.Text = "Krátky prejazd:"
        '
        'CheckBox_optimalne
        '
        Me.CheckBox_optimalne.AutoSize = True
        Me.CheckBox_optimalne.Location = New System.Drawing.Point(18, 173)
        Me.CheckBox_optimalne.Name = "CheckBox_optimalne"
        Me.CheckBox_optimalne.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox_optimalne.TabIndex = 65
        Me.CheckBox_optimalne.Text = "Optimálne"
        Me.CheckBox_optimalne.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(259, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 64
        Me.Label10.Text = "%"
        '
        'NumericUpDown_vybeh
        '
        Me.NumericUpDown_vybeh.DecimalPlaces = 3
        Me.NumericUpDown_vybeh.Location = New System.Drawing.Point(177, 178)
        Me.NumericUpDown_vybeh.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_vybeh.Name = "NumericUpDown_vybeh"
        Me.NumericUpDown_vybeh.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_vybeh.TabIndex = 63
        Me.NumericUpDown_vybeh.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label_vybeh
        '
        Me.Label_vybeh.AutoSize = True
        Me.Label_vybeh.Location = New System.Drawing.Point(17, 180)
        Me.Label_vybeh.Name = "Label_vybeh"
        Me.Label_vybeh.Size = New System.Drawing.Size(40, 13)
        Me.Label_vybeh.TabIndex = 62
        Me.Label_vybeh.Text = "Výbeh:"
        '
        'NumericUpDown_nabeh
        '
        Me.NumericUpDown_nabeh.DecimalPlaces = 3
        Me.NumericUpDown_nabeh.Location = New System.Drawing.Point(177, 152)
        Me.NumericUpDown_nabeh.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_nabeh.Name = "NumericUpDown_nabeh"
        Me.NumericUpDown_nabeh.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_nabeh.TabIndex = 61
        Me.NumericUpDown_nabeh.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label_nabeh
        '
        Me.Label_nabeh.AutoSize = True
        Me.Label_nabeh.Location = New System.Drawing.Point(17, 154)
        Me.Label_nabeh.Name = "Label_nabeh"
        Me.Label_nabeh.Size = New System.Drawing.Size(42, 13)
        Me.Label_nabeh.TabIndex = 60
        Me.Label_nabeh.Text = "Nábeh:"
        '
        'NumericUpDown_roztec_riadkov_percenta
        '
        Me.NumericUpDown_roztec_riadkov_percenta.Location = New System.Drawing.Point(177, 126)
        Me.NumericUpDown_roztec_riadkov_percenta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_roztec_riadkov_percenta.Name = "NumericUpDown_roztec_riadkov_percenta"
        Me.NumericUpDown_roztec_riadkov_percenta.Size = New System.Drawing.Size(76, 20)
        Me.NumericUpDown_roztec_riadkov_percenta.TabIndex = 59
        Me.NumericUpDown_roztec_riadkov_percenta.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label_rozstec_riadkov
        '
        Me.Label_rozstec_riadkov.AutoSize = True
        Me.Label_rozstec_riadkov.Location = New System.Drawing.Point(17, 128)
        Me.Label_rozstec_riadkov.Name = "Label_rozstec_riadkov"
        Me.Label_rozstec_riadkov.Size = New System.Drawing.Size(87, 13)
        Me.Label_rozstec_riadkov.TabIndex = 58
        Me.Label_rozstec_riadkov.Text = "Rozstec riadkov:"
        '
        'NumericUpDown_uhol_riadkov
        '
        Me.NumericUpDown_uhol_riadkov.DecimalPlaces = 3
        Me.NumericUpDown_uhol_riadkov.Location = New System.Drawing.Point(177, 100)
        Me.NumericUpDown_uhol_riadkov.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_uhol_riadkov.Name = "NumericUpDown_uhol_riadkov"
        Me.NumericUpDown_uhol_riadkov.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_uhol_riadkov.TabIndex = 55
        Me.NumericUpDown_uhol_riadkov.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'Label_uhol_riadkov
        '
        Me.Label_uhol_riadkov.AutoSize = True
        Me.Label_uhol_riadkov.Location = New System.Drawing.Point(17, 102)
        Me.Label_uhol_riadkov.Name = "Label_uhol_riadkov"
        Me.Label_uhol_riadkov.Size = New System.Drawing.Size(70, 13)
        Me.Label_uhol_riadkov.TabIndex = 54
        Me.Label_uhol_riadkov.Text = "Uhol riadkov:"
        '
        'Button_zmaz_profil
        '
        Me.Button_zmaz_profil.Location = New System.Drawing.Point(238, 88)
        Me.Button_zmaz_profil.Name = "Button_zmaz_profil"
        Me.Button_zmaz_profil.Size = New System.Drawing.Size(60, 29)
        Me.Button_zmaz_profil.TabIndex = 71
        Me.Button_zmaz_profil.Text = "Zmaž"
        Me.Button_zmaz_profil.UseVisualStyleBackColor = True
        '
        'Button_pridaj_profil
        '
        Me.Button_pridaj_profil.Location = New System.Drawing.Point(238, 57)
        Me.Button_pridaj_profil.Name = "Button_pridaj_profil"
        Me.Button_pridaj_profil.Size = New System.Drawing.Size(60, 25)
        Me.Button_pridaj_profil.TabIndex = 70
        Me.Button_pridaj_profil.Text = "<<<"
        Me.Button_pridaj_profil.UseVisualStyleBackColor = True
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 3
        Me.NumericUpDown_priemer_nastroja.Enabled = False
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(168, 246)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 73
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label_priemer_nastroja
        '
        Me.Label_priemer_nastroja.AutoSize = True
        Me.Label_priemer_nastroja.Location = New System.Drawing.Point(15, 248)
        Me.Label_priemer_nastroja.Name = "Label_priemer_nastroja"
        Me.Label_priemer_nastroja.Size = New System.Drawing.Size(85, 13)
        Me.Label_priemer_nastroja.TabIndex = 72
        Me.Label_priemer_nastroja.Text = "Priemer nastroja:"
        '
        'Label_nabeh_z_do_zaberu
        '
        Me.Label_nabeh_z_do_zaberu.AutoSize = True
        Me.Label_nabeh_z_do_zaberu.Location = New System.Drawing.Point(34, 208)
        Me.Label_nabeh_z_do_zaberu.Name = "Label_nabeh_z_do_zaberu"
        Me.Label_nabeh_z_do_zaberu.Size = New System.Drawing.Size(102, 13)
        Me.Label_nabeh_z_do_zaberu.TabIndex = 75
        Me.Label_nabeh_z_do_zaberu.Text = "Nabeh Z do záberu:"
        '
        'NumericUpDown_nabeh_Z_do_zaberu
        '
        Me.NumericUpDown_nabeh_Z_do_zaberu.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_Z_do_zaberu.Location = New System.Drawing.Point(185, 206)
        Me.NumericUpDown_nabeh_Z_do_zaberu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nabeh_Z_do_zaberu.Name = "NumericUpDown_nabeh_Z_do_zaberu"
        Me.NumericUpDown_nabeh_Z_do_zaberu.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_nabeh_Z_do_zaberu.TabIndex = 74
        Me.NumericUpDown_nabeh_Z_do_zaberu.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NumericUpDown_prisuv
        '
        Me.NumericUpDown_prisuv.DecimalPlaces = 3
        Me.NumericUpDown_prisuv.Location = New System.Drawing.Point(168, 338)
        Me.NumericUpDown_prisuv.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_prisuv.Name = "NumericUpDown_prisuv"
        Me.NumericUpDown_prisuv.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_prisuv.TabIndex = 77
        Me.NumericUpDown_prisuv.Value = New Decimal(New Integer() {550, 0, 0, 65536})
        '
        'Label_prisuv
        '
        Me.Label_prisuv.AutoSize = True
        Me.Label_prisuv.Location = New System.Drawing.Point(15, 340)
        Me.Label_prisuv.Name = "Label_prisuv"
        Me.Label_prisuv.Size = New System.Drawing.Size(41, 13)
        Me.Label_prisuv.TabIndex = 76
        Me.Label_prisuv.Text = "Prísuv:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 11)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(319, 404)
        Me.TabControl1.TabIndex = 78
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBox_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.CheckBox_napojenie_plynulo)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_prisuv)
        Me.TabPage1.Controls.Add(Me.CheckBox_zony)
        Me.TabPage1.Controls.Add(Me.ListBox_profily)
        Me.TabPage1.Controls.Add(Me.Label_prisuv)
        Me.TabPage1.Controls.Add(Me.Label_profily)
        Me.TabPage1.Controls.Add(Me.CheckBox_optimalne)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_priemer_nastroja)
        Me.TabPage1.Controls.Add(Me.Label_otacky)
        Me.TabPage1.Controls.Add(Me.Label_posuv)
        Me.TabPage1.Controls.Add(Me.Label_nazov_operacie)
        Me.TabPage1.Controls.Add(Me.Label_priemer_nastroja)
        Me.TabPage1.Controls.Add(Me.Button_pridaj_profil)
        Me.TabPage1.Controls.Add(Me.Button_zmaz_profil)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_otacky_s)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_posuv_f)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(311, 378)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hlavné"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.NumericUpDown_prejazd)
        Me.TabPage2.Controls.Add(Me.Label_nabeh_z_do_zaberu)
        Me.TabPage2.Controls.Add(Me.Label_prejazdova_rovina)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_nabeh_Z_do_zaberu)
        Me.TabPage2.Controls.Add(Me.Label_startovacia_rovina)
        Me.TabPage2.Controls.Add(Me.Label_cielova_hlbka)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_start_hlbka)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_cielova_hlbka)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_ubytok_na_zaber)
        Me.TabPage2.Controls.Add(Me.Label_hlbka_zaberu)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(311, 378)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Výšky-Hĺbky"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.NumericUpDown_kratky_prejazd)
        Me.TabPage3.Controls.Add(Me.Label_uhol_riadkov)
        Me.TabPage3.Controls.Add(Me.Label_kratky_prejazd)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_uhol_riadkov)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label_rozstec_riadkov)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_vybeh)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_roztec_riadkov_percenta)
        Me.TabPage3.Controls.Add(Me.Label_vybeh)
        Me.TabPage3.Controls.Add(Me.Label_nabeh)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_nabeh)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(311, 378)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Riadky"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Form_OPERACIE_FREZOVAT_ROVINU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 465)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Button_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_OPERACIE_FREZOVAT_ROVINU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Frézovať rovinu:"
        Me.TopMost = True
        CType(Me.NumericUpDown_posuv_f, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_otacky_s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_kratky_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_vybeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_roztec_riadkov_percenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_riadkov, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh_Z_do_zaberu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prisuv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox_profily As System.Windows.Forms.ListBox
    Friend WithEvents Label_profily As System.Windows.Forms.Label
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents Label_hlbka_zaberu As System.Windows.Forms.Label
    Friend WithEvents Label_nazov_operacie As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_operacie As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown_posuv_f As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_otacky_s As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv As System.Windows.Forms.Label
    Friend WithEvents Label_otacky As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ubytok_na_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_cielova_hlbka As System.Windows.Forms.Label
    Friend WithEvents Label_startovacia_rovina As System.Windows.Forms.Label
    Friend WithEvents Label_prejazdova_rovina As System.Windows.Forms.Label
    Friend WithEvents CheckBox_napojenie_plynulo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_zony As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_kratky_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_kratky_prejazd As System.Windows.Forms.Label
    Friend WithEvents CheckBox_optimalne As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_vybeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_vybeh As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_nabeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_nabeh As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_roztec_riadkov_percenta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_rozstec_riadkov As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol_riadkov As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_uhol_riadkov As System.Windows.Forms.Label
    Friend WithEvents Button_zmaz_profil As System.Windows.Forms.Button
    Friend WithEvents Button_pridaj_profil As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_priemer_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_priemer_nastroja As System.Windows.Forms.Label
    Friend WithEvents Label_nabeh_z_do_zaberu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_nabeh_Z_do_zaberu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prisuv As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_prisuv As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
End Class
