<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_zarezat_po_spirale_a_rozist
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
        Me.RadioButton_PROTISMER_HOD_RUC = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SMER_HOD_RUC = New System.Windows.Forms.RadioButton()
        Me.Label_sur_y = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_sur_x = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_start_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.NumericUpDown_segmentov_na_jeden_obeh = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_rozstup_zaberov = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDown_start_uhol = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.NumericUpDown_zaber_ap_spirala = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_hlbka_zaberu_spiraly = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_vybeh = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericUpDown_vonkajsi_priemer = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox_tvorit_profil = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_segmentov_na_jeden_obeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_rozstup_zaberov, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_uhol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_zaber_ap_spirala, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_hlbka_zaberu_spiraly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown_vybeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_vonkajsi_priemer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadioButton_PROTISMER_HOD_RUC
        '
        Me.RadioButton_PROTISMER_HOD_RUC.AutoSize = True
        Me.RadioButton_PROTISMER_HOD_RUC.Location = New System.Drawing.Point(171, 56)
        Me.RadioButton_PROTISMER_HOD_RUC.Name = "RadioButton_PROTISMER_HOD_RUC"
        Me.RadioButton_PROTISMER_HOD_RUC.Size = New System.Drawing.Size(113, 17)
        Me.RadioButton_PROTISMER_HOD_RUC.TabIndex = 127
        Me.RadioButton_PROTISMER_HOD_RUC.Text = "Proti-smer hod. ruč"
        Me.RadioButton_PROTISMER_HOD_RUC.UseVisualStyleBackColor = True
        '
        'RadioButton_SMER_HOD_RUC
        '
        Me.RadioButton_SMER_HOD_RUC.AutoSize = True
        Me.RadioButton_SMER_HOD_RUC.Checked = True
        Me.RadioButton_SMER_HOD_RUC.Location = New System.Drawing.Point(171, 33)
        Me.RadioButton_SMER_HOD_RUC.Name = "RadioButton_SMER_HOD_RUC"
        Me.RadioButton_SMER_HOD_RUC.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton_SMER_HOD_RUC.TabIndex = 126
        Me.RadioButton_SMER_HOD_RUC.TabStop = True
        Me.RadioButton_SMER_HOD_RUC.Text = "Smer hod. ruč"
        Me.RadioButton_SMER_HOD_RUC.UseVisualStyleBackColor = True
        '
        'Label_sur_y
        '
        Me.Label_sur_y.AutoSize = True
        Me.Label_sur_y.Location = New System.Drawing.Point(75, 58)
        Me.Label_sur_y.Name = "Label_sur_y"
        Me.Label_sur_y.Size = New System.Drawing.Size(13, 13)
        Me.Label_sur_y.TabIndex = 125
        Me.Label_sur_y.Text = "?"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 124
        Me.Label9.Text = "Y=:"
        '
        'Label_sur_x
        '
        Me.Label_sur_x.AutoSize = True
        Me.Label_sur_x.Location = New System.Drawing.Point(75, 33)
        Me.Label_sur_x.Name = "Label_sur_x"
        Me.Label_sur_x.Size = New System.Drawing.Size(13, 13)
        Me.Label_sur_x.TabIndex = 123
        Me.Label_sur_x.Text = "?"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 122
        Me.Label4.Text = "X=:"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 599)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 121
        Me.Button3.Text = "Zrušiť"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(213, 599)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 120
        Me.Button2.Text = "Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "Startovacia Z:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "Cielova Z:"
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 6
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(166, 71)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 117
        Me.NumericUpDown_cielova_hlbka.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'NumericUpDown_start_hlbka
        '
        Me.NumericUpDown_start_hlbka.DecimalPlaces = 6
        Me.NumericUpDown_start_hlbka.Location = New System.Drawing.Point(166, 45)
        Me.NumericUpDown_start_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_start_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_start_hlbka.Name = "NumericUpDown_start_hlbka"
        Me.NumericUpDown_start_hlbka.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown_start_hlbka.TabIndex = 116
        Me.NumericUpDown_start_hlbka.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 6
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(178, 85)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 113
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 112
        Me.Label2.Text = "Priemer nastroja:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(273, 23)
        Me.Button1.TabIndex = 130
        Me.Button1.Text = "Definuj štartovací bod"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'NumericUpDown_segmentov_na_jeden_obeh
        '
        Me.NumericUpDown_segmentov_na_jeden_obeh.Location = New System.Drawing.Point(180, 121)
        Me.NumericUpDown_segmentov_na_jeden_obeh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_segmentov_na_jeden_obeh.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_segmentov_na_jeden_obeh.Name = "NumericUpDown_segmentov_na_jeden_obeh"
        Me.NumericUpDown_segmentov_na_jeden_obeh.Size = New System.Drawing.Size(64, 20)
        Me.NumericUpDown_segmentov_na_jeden_obeh.TabIndex = 138
        Me.NumericUpDown_segmentov_na_jeden_obeh.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 13)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Segmentov na jeden obeh:"
        '
        'NumericUpDown_rozstup_zaberov
        '
        Me.NumericUpDown_rozstup_zaberov.DecimalPlaces = 5
        Me.NumericUpDown_rozstup_zaberov.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown_rozstup_zaberov.Location = New System.Drawing.Point(124, 59)
        Me.NumericUpDown_rozstup_zaberov.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_rozstup_zaberov.Name = "NumericUpDown_rozstup_zaberov"
        Me.NumericUpDown_rozstup_zaberov.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_rozstup_zaberov.TabIndex = 136
        Me.NumericUpDown_rozstup_zaberov.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Rozstup záberov:"
        '
        'NumericUpDown_start_uhol
        '
        Me.NumericUpDown_start_uhol.DecimalPlaces = 5
        Me.NumericUpDown_start_uhol.Location = New System.Drawing.Point(178, 111)
        Me.NumericUpDown_start_uhol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_start_uhol.Name = "NumericUpDown_start_uhol"
        Me.NumericUpDown_start_uhol.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown_start_uhol.TabIndex = 132
        Me.NumericUpDown_start_uhol.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 131
        Me.Label11.Text = "Startovací uhol:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_zaber_ap_spirala)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_hlbka_zaberu_spiraly)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 259)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 126)
        Me.GroupBox1.TabIndex = 139
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zarezanie Z špirala:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 13)
        Me.Label10.TabIndex = 125
        Me.Label10.Text = "% polomeru pre zarezanie:"
        '
        'NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z
        '
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.DecimalPlaces = 3
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.Location = New System.Drawing.Point(166, 79)
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.Name = "NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z"
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.TabIndex = 124
        Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(86, 13)
        Me.Label20.TabIndex = 123
        Me.Label20.Text = "Zaber ap spirala:"
        '
        'NumericUpDown_zaber_ap_spirala
        '
        Me.NumericUpDown_zaber_ap_spirala.DecimalPlaces = 3
        Me.NumericUpDown_zaber_ap_spirala.Location = New System.Drawing.Point(166, 53)
        Me.NumericUpDown_zaber_ap_spirala.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_zaber_ap_spirala.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_zaber_ap_spirala.Name = "NumericUpDown_zaber_ap_spirala"
        Me.NumericUpDown_zaber_ap_spirala.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown_zaber_ap_spirala.TabIndex = 122
        Me.NumericUpDown_zaber_ap_spirala.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown_hlbka_zaberu_spiraly
        '
        Me.NumericUpDown_hlbka_zaberu_spiraly.DecimalPlaces = 3
        Me.NumericUpDown_hlbka_zaberu_spiraly.Location = New System.Drawing.Point(166, 27)
        Me.NumericUpDown_hlbka_zaberu_spiraly.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_hlbka_zaberu_spiraly.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_hlbka_zaberu_spiraly.Name = "NumericUpDown_hlbka_zaberu_spiraly"
        Me.NumericUpDown_hlbka_zaberu_spiraly.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown_hlbka_zaberu_spiraly.TabIndex = 121
        Me.NumericUpDown_hlbka_zaberu_spiraly.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 29)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(105, 13)
        Me.Label19.TabIndex = 120
        Me.Label19.Text = "Hlbka záberu špirály:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_prejazd)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_cielova_hlbka)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_start_hlbka)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 149)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(273, 104)
        Me.GroupBox2.TabIndex = 140
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Výšky hlbky"
        '
        'NumericUpDown_prejazd
        '
        Me.NumericUpDown_prejazd.DecimalPlaces = 6
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(166, 19)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown_prejazd.TabIndex = 119
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 118
        Me.Label8.Text = "Prejazd:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_vybeh)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_vonkajsi_priemer)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_rozstup_zaberov)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_segmentov_na_jeden_obeh)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 391)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(273, 147)
        Me.GroupBox3.TabIndex = 141
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Rozchádzanie otvoru:"
        '
        'NumericUpDown_vybeh
        '
        Me.NumericUpDown_vybeh.DecimalPlaces = 5
        Me.NumericUpDown_vybeh.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown_vybeh.Location = New System.Drawing.Point(124, 85)
        Me.NumericUpDown_vybeh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_vybeh.Name = "NumericUpDown_vybeh"
        Me.NumericUpDown_vybeh.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_vybeh.TabIndex = 140
        Me.NumericUpDown_vybeh.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 87)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 13)
        Me.Label12.TabIndex = 139
        Me.Label12.Text = "Výbeh na konci:"
        '
        'NumericUpDown_vonkajsi_priemer
        '
        Me.NumericUpDown_vonkajsi_priemer.DecimalPlaces = 5
        Me.NumericUpDown_vonkajsi_priemer.Location = New System.Drawing.Point(124, 33)
        Me.NumericUpDown_vonkajsi_priemer.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_vonkajsi_priemer.Name = "NumericUpDown_vonkajsi_priemer"
        Me.NumericUpDown_vonkajsi_priemer.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_vonkajsi_priemer.TabIndex = 136
        Me.NumericUpDown_vonkajsi_priemer.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 135
        Me.Label5.Text = "Vonkajší priemer:"
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(12, 575)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(192, 20)
        Me.TextBox1.TabIndex = 143
        Me.TextBox1.Text = "PROFIL"
        '
        'CheckBox_tvorit_profil
        '
        Me.CheckBox_tvorit_profil.AutoSize = True
        Me.CheckBox_tvorit_profil.Checked = True
        Me.CheckBox_tvorit_profil.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_tvorit_profil.Location = New System.Drawing.Point(12, 552)
        Me.CheckBox_tvorit_profil.Name = "CheckBox_tvorit_profil"
        Me.CheckBox_tvorit_profil.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox_tvorit_profil.TabIndex = 142
        Me.CheckBox_tvorit_profil.Text = "Tvoriť profil:"
        Me.CheckBox_tvorit_profil.UseVisualStyleBackColor = True
        '
        'Form_zarezat_po_spirale_a_rozist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 634)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox_tvorit_profil)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.NumericUpDown_start_uhol)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RadioButton_PROTISMER_HOD_RUC)
        Me.Controls.Add(Me.RadioButton_SMER_HOD_RUC)
        Me.Controls.Add(Me.Label_sur_y)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label_sur_x)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.NumericUpDown_priemer_nastroja)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_zarezat_po_spirale_a_rozist"
        Me.Text = "Zarezat po spirale a rozist"
        Me.TopMost = True
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_segmentov_na_jeden_obeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_rozstup_zaberov, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_uhol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_zaber_ap_spirala, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_hlbka_zaberu_spiraly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDown_vybeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_vonkajsi_priemer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioButton_PROTISMER_HOD_RUC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SMER_HOD_RUC As System.Windows.Forms.RadioButton
    Friend WithEvents Label_sur_y As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_sur_x As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_priemer_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_segmentov_na_jeden_obeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_rozstup_zaberov As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_start_uhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_zaber_ap_spirala As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_hlbka_zaberu_spiraly As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_vonkajsi_priemer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_percento_polomeru_nastroja_pre_zarezaniev_z As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_tvorit_profil As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_vybeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
