Partial Class Moznosti_stroja
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_machine_ref_x = New System.Windows.Forms.Label()
        Me.Label_machine_ref_y = New System.Windows.Forms.Label()
        Me.NumericUpDown_ref_machine_min_x = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_ref_machine_min_y = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_TOOL_CHANGE_REF_Y = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_TOOL_CHANGE_REF_X = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_ref_machine_max_y = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_ref_machine_max_x = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_g54_y = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_g54_x = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_g55_y = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_g55_x = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericUpDown_g56_y = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_g56_x = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDown_g57_y = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_g57_x = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericUpDown_ref_machine_min_z = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NumericUpDown_ref_machine_max_z = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NumericUpDown_TOOL_CHANGE_REF_Z = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NumericUpDown_g54_z = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NumericUpDown_g56_z = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumericUpDown_g57_z = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NumericUpDown_g55_z = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.NumericUpDown_g58_z = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NumericUpDown_g58_x = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_g58_y = New System.Windows.Forms.NumericUpDown()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.NumericUpDown_Vychodzia_pozicia_Z = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Vychodzia_pozicia_X = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Vychodzia_pozicia_Y = New System.Windows.Forms.NumericUpDown()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TextBox_inkrementalne = New System.Windows.Forms.TextBox()
        Me.Label_inkrementalne = New System.Windows.Forms.Label()
        Me.TextBox_absolutne = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox_kruhova_interpolacia_proti_smer_hr = New System.Windows.Forms.TextBox()
        Me.TextBox_kruhova_interpolacia_smer_hr = New System.Windows.Forms.TextBox()
        Me.TextBox_prac_posuv = New System.Windows.Forms.TextBox()
        Me.TextBox_rychloposuv = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox_rovina_yz = New System.Windows.Forms.TextBox()
        Me.TextBox_rovina_zx = New System.Windows.Forms.TextBox()
        Me.TextBox_rovina_xy = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TextBox_vypnut_korekciu = New System.Windows.Forms.TextBox()
        Me.TextBox_korekcia_zprava = New System.Windows.Forms.TextBox()
        Me.TextBox_korekcia_zlava = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TextBox_vrtanie_zavitovanie = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBox_vrtanie_zrus = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox_vrtanie_degresivne = New System.Windows.Forms.TextBox()
        Me.TextBox_vrtanie_s_cas_vydrz = New System.Windows.Forms.TextBox()
        Me.TextBox_vrtanie_obycajne = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TextBox_spindle_emulsion_and_backward = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TextBox_spindle_emulsion_and_forward = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TextBox_vzduch_on = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TextBox_chladenie_off = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBox_emulsion_on = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TextBox_spindle_stop = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBox_spindle_backward = New System.Windows.Forms.TextBox()
        Me.TextBox_spindle_forward = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TextBox_vymena_nstroja = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_ref_machine_min_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ref_machine_min_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_TOOL_CHANGE_REF_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_TOOL_CHANGE_REF_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ref_machine_max_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ref_machine_max_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g54_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g54_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g55_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g55_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g56_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g56_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g57_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g57_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ref_machine_min_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ref_machine_max_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_TOOL_CHANGE_REF_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g54_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g56_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g57_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g55_z, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.NumericUpDown_g58_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g58_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_g58_y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.NumericUpDown_Vychodzia_pozicia_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Vychodzia_pozicia_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Vychodzia_pozicia_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_machine_ref_x
        '
        Me.Label_machine_ref_x.AutoSize = True
        Me.Label_machine_ref_x.Location = New System.Drawing.Point(285, 24)
        Me.Label_machine_ref_x.Name = "Label_machine_ref_x"
        Me.Label_machine_ref_x.Size = New System.Drawing.Size(116, 13)
        Me.Label_machine_ref_x.TabIndex = 1
        Me.Label_machine_ref_x.Text = "Referencia stroja X min"
        '
        'Label_machine_ref_y
        '
        Me.Label_machine_ref_y.AutoSize = True
        Me.Label_machine_ref_y.Location = New System.Drawing.Point(285, 48)
        Me.Label_machine_ref_y.Name = "Label_machine_ref_y"
        Me.Label_machine_ref_y.Size = New System.Drawing.Size(116, 13)
        Me.Label_machine_ref_y.TabIndex = 2
        Me.Label_machine_ref_y.Text = "Referencia stroja Y min"
        '
        'NumericUpDown_ref_machine_min_x
        '
        Me.NumericUpDown_ref_machine_min_x.DecimalPlaces = 4
        Me.NumericUpDown_ref_machine_min_x.Location = New System.Drawing.Point(420, 22)
        Me.NumericUpDown_ref_machine_min_x.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_ref_machine_min_x.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_ref_machine_min_x.Name = "NumericUpDown_ref_machine_min_x"
        Me.NumericUpDown_ref_machine_min_x.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_ref_machine_min_x.TabIndex = 1
        Me.NumericUpDown_ref_machine_min_x.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'NumericUpDown_ref_machine_min_y
        '
        Me.NumericUpDown_ref_machine_min_y.DecimalPlaces = 4
        Me.NumericUpDown_ref_machine_min_y.Location = New System.Drawing.Point(420, 48)
        Me.NumericUpDown_ref_machine_min_y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_ref_machine_min_y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_ref_machine_min_y.Name = "NumericUpDown_ref_machine_min_y"
        Me.NumericUpDown_ref_machine_min_y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_ref_machine_min_y.TabIndex = 3
        Me.NumericUpDown_ref_machine_min_y.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'NumericUpDown_TOOL_CHANGE_REF_Y
        '
        Me.NumericUpDown_TOOL_CHANGE_REF_Y.DecimalPlaces = 4
        Me.NumericUpDown_TOOL_CHANGE_REF_Y.Location = New System.Drawing.Point(168, 55)
        Me.NumericUpDown_TOOL_CHANGE_REF_Y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_TOOL_CHANGE_REF_Y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_TOOL_CHANGE_REF_Y.Name = "NumericUpDown_TOOL_CHANGE_REF_Y"
        Me.NumericUpDown_TOOL_CHANGE_REF_Y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_TOOL_CHANGE_REF_Y.TabIndex = 7
        Me.NumericUpDown_TOOL_CHANGE_REF_Y.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'NumericUpDown_TOOL_CHANGE_REF_X
        '
        Me.NumericUpDown_TOOL_CHANGE_REF_X.DecimalPlaces = 4
        Me.NumericUpDown_TOOL_CHANGE_REF_X.Location = New System.Drawing.Point(168, 29)
        Me.NumericUpDown_TOOL_CHANGE_REF_X.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_TOOL_CHANGE_REF_X.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_TOOL_CHANGE_REF_X.Name = "NumericUpDown_TOOL_CHANGE_REF_X"
        Me.NumericUpDown_TOOL_CHANGE_REF_X.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_TOOL_CHANGE_REF_X.TabIndex = 5
        Me.NumericUpDown_TOOL_CHANGE_REF_X.Value = New Decimal(New Integer() {1400, 0, 0, -2147483648})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Poloha výmeny nástroja Y"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Poloha výmeny nástroja X"
        '
        'NumericUpDown_ref_machine_max_y
        '
        Me.NumericUpDown_ref_machine_max_y.DecimalPlaces = 4
        Me.NumericUpDown_ref_machine_max_y.Location = New System.Drawing.Point(420, 152)
        Me.NumericUpDown_ref_machine_max_y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_ref_machine_max_y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_ref_machine_max_y.Name = "NumericUpDown_ref_machine_max_y"
        Me.NumericUpDown_ref_machine_max_y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_ref_machine_max_y.TabIndex = 11
        Me.NumericUpDown_ref_machine_max_y.Value = New Decimal(New Integer() {450, 0, 0, -2147483648})
        '
        'NumericUpDown_ref_machine_max_x
        '
        Me.NumericUpDown_ref_machine_max_x.DecimalPlaces = 4
        Me.NumericUpDown_ref_machine_max_x.Location = New System.Drawing.Point(420, 126)
        Me.NumericUpDown_ref_machine_max_x.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_ref_machine_max_x.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_ref_machine_max_x.Name = "NumericUpDown_ref_machine_max_x"
        Me.NumericUpDown_ref_machine_max_x.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_ref_machine_max_x.TabIndex = 9
        Me.NumericUpDown_ref_machine_max_x.Value = New Decimal(New Integer() {800, 0, 0, -2147483648})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(285, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Referencia stroja Y max"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(285, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Referencia stroja X max"
        '
        'NumericUpDown_g54_y
        '
        Me.NumericUpDown_g54_y.DecimalPlaces = 4
        Me.NumericUpDown_g54_y.Location = New System.Drawing.Point(145, 46)
        Me.NumericUpDown_g54_y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g54_y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g54_y.Name = "NumericUpDown_g54_y"
        Me.NumericUpDown_g54_y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g54_y.TabIndex = 15
        Me.NumericUpDown_g54_y.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'NumericUpDown_g54_x
        '
        Me.NumericUpDown_g54_x.DecimalPlaces = 4
        Me.NumericUpDown_g54_x.Location = New System.Drawing.Point(145, 20)
        Me.NumericUpDown_g54_x.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g54_x.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g54_x.Name = "NumericUpDown_g54_x"
        Me.NumericUpDown_g54_x.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g54_x.TabIndex = 13
        Me.NumericUpDown_g54_x.Value = New Decimal(New Integer() {700, 0, 0, -2147483648})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Nulový bod G54_Y"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Nulový bod G54_X"
        '
        'NumericUpDown_g55_y
        '
        Me.NumericUpDown_g55_y.DecimalPlaces = 4
        Me.NumericUpDown_g55_y.Location = New System.Drawing.Point(145, 134)
        Me.NumericUpDown_g55_y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g55_y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g55_y.Name = "NumericUpDown_g55_y"
        Me.NumericUpDown_g55_y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g55_y.TabIndex = 19
        Me.NumericUpDown_g55_y.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'NumericUpDown_g55_x
        '
        Me.NumericUpDown_g55_x.DecimalPlaces = 4
        Me.NumericUpDown_g55_x.Location = New System.Drawing.Point(145, 108)
        Me.NumericUpDown_g55_x.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g55_x.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g55_x.Name = "NumericUpDown_g55_x"
        Me.NumericUpDown_g55_x.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g55_x.TabIndex = 17
        Me.NumericUpDown_g55_x.Value = New Decimal(New Integer() {600, 0, 0, -2147483648})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Nulový bod G55_Y"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Nulový bod G55_X"
        '
        'NumericUpDown_g56_y
        '
        Me.NumericUpDown_g56_y.DecimalPlaces = 4
        Me.NumericUpDown_g56_y.Location = New System.Drawing.Point(145, 239)
        Me.NumericUpDown_g56_y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g56_y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g56_y.Name = "NumericUpDown_g56_y"
        Me.NumericUpDown_g56_y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g56_y.TabIndex = 23
        Me.NumericUpDown_g56_y.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'NumericUpDown_g56_x
        '
        Me.NumericUpDown_g56_x.DecimalPlaces = 4
        Me.NumericUpDown_g56_x.Location = New System.Drawing.Point(145, 213)
        Me.NumericUpDown_g56_x.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g56_x.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g56_x.Name = "NumericUpDown_g56_x"
        Me.NumericUpDown_g56_x.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g56_x.TabIndex = 21
        Me.NumericUpDown_g56_x.Value = New Decimal(New Integer() {500, 0, 0, -2147483648})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 239)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Nulový bod G56_Y"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 215)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Nulový bod G56_X"
        '
        'NumericUpDown_g57_y
        '
        Me.NumericUpDown_g57_y.DecimalPlaces = 4
        Me.NumericUpDown_g57_y.Location = New System.Drawing.Point(441, 48)
        Me.NumericUpDown_g57_y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g57_y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g57_y.Name = "NumericUpDown_g57_y"
        Me.NumericUpDown_g57_y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g57_y.TabIndex = 27
        Me.NumericUpDown_g57_y.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'NumericUpDown_g57_x
        '
        Me.NumericUpDown_g57_x.DecimalPlaces = 4
        Me.NumericUpDown_g57_x.Location = New System.Drawing.Point(441, 22)
        Me.NumericUpDown_g57_x.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g57_x.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g57_x.Name = "NumericUpDown_g57_x"
        Me.NumericUpDown_g57_x.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g57_x.TabIndex = 25
        Me.NumericUpDown_g57_x.Value = New Decimal(New Integer() {400, 0, 0, -2147483648})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(323, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Nulový bod G57_Y"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(323, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Nulový bod G57_X"
        '
        'NumericUpDown_ref_machine_min_z
        '
        Me.NumericUpDown_ref_machine_min_z.DecimalPlaces = 4
        Me.NumericUpDown_ref_machine_min_z.Location = New System.Drawing.Point(420, 75)
        Me.NumericUpDown_ref_machine_min_z.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_ref_machine_min_z.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_ref_machine_min_z.Name = "NumericUpDown_ref_machine_min_z"
        Me.NumericUpDown_ref_machine_min_z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_ref_machine_min_z.TabIndex = 29
        Me.NumericUpDown_ref_machine_min_z.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(285, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Referencia stroja Z min"
        '
        'NumericUpDown_ref_machine_max_z
        '
        Me.NumericUpDown_ref_machine_max_z.DecimalPlaces = 4
        Me.NumericUpDown_ref_machine_max_z.Location = New System.Drawing.Point(420, 178)
        Me.NumericUpDown_ref_machine_max_z.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_ref_machine_max_z.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_ref_machine_max_z.Name = "NumericUpDown_ref_machine_max_z"
        Me.NumericUpDown_ref_machine_max_z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_ref_machine_max_z.TabIndex = 31
        Me.NumericUpDown_ref_machine_max_z.Value = New Decimal(New Integer() {450, 0, 0, -2147483648})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(285, 178)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Referencia stroja Z max"
        '
        'NumericUpDown_TOOL_CHANGE_REF_Z
        '
        Me.NumericUpDown_TOOL_CHANGE_REF_Z.DecimalPlaces = 4
        Me.NumericUpDown_TOOL_CHANGE_REF_Z.Location = New System.Drawing.Point(168, 81)
        Me.NumericUpDown_TOOL_CHANGE_REF_Z.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_TOOL_CHANGE_REF_Z.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_TOOL_CHANGE_REF_Z.Name = "NumericUpDown_TOOL_CHANGE_REF_Z"
        Me.NumericUpDown_TOOL_CHANGE_REF_Z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_TOOL_CHANGE_REF_Z.TabIndex = 33
        Me.NumericUpDown_TOOL_CHANGE_REF_Z.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(33, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(129, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Poloha výmeny nástroja Z"
        '
        'NumericUpDown_g54_z
        '
        Me.NumericUpDown_g54_z.DecimalPlaces = 4
        Me.NumericUpDown_g54_z.Location = New System.Drawing.Point(145, 70)
        Me.NumericUpDown_g54_z.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g54_z.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g54_z.Name = "NumericUpDown_g54_z"
        Me.NumericUpDown_g54_z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g54_z.TabIndex = 35
        Me.NumericUpDown_g54_z.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Nulový bod G54_Z"
        '
        'NumericUpDown_g56_z
        '
        Me.NumericUpDown_g56_z.DecimalPlaces = 4
        Me.NumericUpDown_g56_z.Location = New System.Drawing.Point(145, 265)
        Me.NumericUpDown_g56_z.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g56_z.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g56_z.Name = "NumericUpDown_g56_z"
        Me.NumericUpDown_g56_z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g56_z.TabIndex = 37
        Me.NumericUpDown_g56_z.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(18, 265)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 13)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Nulový bod G56_Z"
        '
        'NumericUpDown_g57_z
        '
        Me.NumericUpDown_g57_z.DecimalPlaces = 4
        Me.NumericUpDown_g57_z.Location = New System.Drawing.Point(441, 74)
        Me.NumericUpDown_g57_z.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g57_z.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g57_z.Name = "NumericUpDown_g57_z"
        Me.NumericUpDown_g57_z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g57_z.TabIndex = 39
        Me.NumericUpDown_g57_z.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(323, 74)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 13)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "Nulový bod G57_Z"
        '
        'NumericUpDown_g55_z
        '
        Me.NumericUpDown_g55_z.DecimalPlaces = 4
        Me.NumericUpDown_g55_z.Location = New System.Drawing.Point(145, 160)
        Me.NumericUpDown_g55_z.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g55_z.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g55_z.Name = "NumericUpDown_g55_z"
        Me.NumericUpDown_g55_z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g55_z.TabIndex = 41
        Me.NumericUpDown_g55_z.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 160)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 13)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "Nulový bod G55_Z"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(12, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(588, 348)
        Me.TabControl1.TabIndex = 42
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g58_z)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g58_x)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g58_y)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g54_x)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g55_z)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g57_z)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g54_y)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g56_z)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g55_x)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g54_z)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g55_y)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g56_x)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g56_y)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g57_x)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_g57_y)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(580, 322)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nul body"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'NumericUpDown_g58_z
        '
        Me.NumericUpDown_g58_z.DecimalPlaces = 4
        Me.NumericUpDown_g58_z.Location = New System.Drawing.Point(441, 162)
        Me.NumericUpDown_g58_z.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g58_z.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g58_z.Name = "NumericUpDown_g58_z"
        Me.NumericUpDown_g58_z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g58_z.TabIndex = 47
        Me.NumericUpDown_g58_z.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(323, 162)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(97, 13)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "Nulový bod G58_Z"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(323, 112)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(97, 13)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "Nulový bod G58_X"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(323, 136)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(97, 13)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "Nulový bod G58_Y"
        '
        'NumericUpDown_g58_x
        '
        Me.NumericUpDown_g58_x.DecimalPlaces = 4
        Me.NumericUpDown_g58_x.Location = New System.Drawing.Point(441, 110)
        Me.NumericUpDown_g58_x.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g58_x.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g58_x.Name = "NumericUpDown_g58_x"
        Me.NumericUpDown_g58_x.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g58_x.TabIndex = 43
        Me.NumericUpDown_g58_x.Value = New Decimal(New Integer() {300, 0, 0, -2147483648})
        '
        'NumericUpDown_g58_y
        '
        Me.NumericUpDown_g58_y.DecimalPlaces = 4
        Me.NumericUpDown_g58_y.Location = New System.Drawing.Point(441, 136)
        Me.NumericUpDown_g58_y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_g58_y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_g58_y.Name = "NumericUpDown_g58_y"
        Me.NumericUpDown_g58_y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_g58_y.TabIndex = 45
        Me.NumericUpDown_g58_y.Value = New Decimal(New Integer() {200, 0, 0, -2147483648})
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.NumericUpDown_Vychodzia_pozicia_Z)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_Vychodzia_pozicia_X)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_Vychodzia_pozicia_Y)
        Me.TabPage2.Controls.Add(Me.Label_machine_ref_x)
        Me.TabPage2.Controls.Add(Me.Label_machine_ref_y)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_ref_machine_min_x)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_ref_machine_max_z)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_ref_machine_min_y)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_ref_machine_min_z)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_ref_machine_max_x)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_ref_machine_max_y)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(580, 322)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Referenčne body"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'NumericUpDown_Vychodzia_pozicia_Z
        '
        Me.NumericUpDown_Vychodzia_pozicia_Z.DecimalPlaces = 4
        Me.NumericUpDown_Vychodzia_pozicia_Z.Location = New System.Drawing.Point(131, 123)
        Me.NumericUpDown_Vychodzia_pozicia_Z.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_Vychodzia_pozicia_Z.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_Vychodzia_pozicia_Z.Name = "NumericUpDown_Vychodzia_pozicia_Z"
        Me.NumericUpDown_Vychodzia_pozicia_Z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_Vychodzia_pozicia_Z.TabIndex = 39
        Me.NumericUpDown_Vychodzia_pozicia_Z.Value = New Decimal(New Integer() {150, 0, 0, -2147483648})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 123)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(102, 13)
        Me.Label28.TabIndex = 38
        Me.Label28.Text = "Vychodzia pozicia Z"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 73)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(102, 13)
        Me.Label40.TabIndex = 34
        Me.Label40.Text = "Vychodzia pozicia X"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 97)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(102, 13)
        Me.Label41.TabIndex = 36
        Me.Label41.Text = "Vychodzia pozicia Y"
        '
        'NumericUpDown_Vychodzia_pozicia_X
        '
        Me.NumericUpDown_Vychodzia_pozicia_X.DecimalPlaces = 4
        Me.NumericUpDown_Vychodzia_pozicia_X.Location = New System.Drawing.Point(131, 71)
        Me.NumericUpDown_Vychodzia_pozicia_X.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_Vychodzia_pozicia_X.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_Vychodzia_pozicia_X.Name = "NumericUpDown_Vychodzia_pozicia_X"
        Me.NumericUpDown_Vychodzia_pozicia_X.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_Vychodzia_pozicia_X.TabIndex = 35
        Me.NumericUpDown_Vychodzia_pozicia_X.Value = New Decimal(New Integer() {400, 0, 0, -2147483648})
        '
        'NumericUpDown_Vychodzia_pozicia_Y
        '
        Me.NumericUpDown_Vychodzia_pozicia_Y.DecimalPlaces = 4
        Me.NumericUpDown_Vychodzia_pozicia_Y.Location = New System.Drawing.Point(131, 97)
        Me.NumericUpDown_Vychodzia_pozicia_Y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_Vychodzia_pozicia_Y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_Vychodzia_pozicia_Y.Name = "NumericUpDown_Vychodzia_pozicia_Y"
        Me.NumericUpDown_Vychodzia_pozicia_Y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_Vychodzia_pozicia_Y.TabIndex = 37
        Me.NumericUpDown_Vychodzia_pozicia_Y.Value = New Decimal(New Integer() {320, 0, 0, -2147483648})
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label76)
        Me.TabPage3.Controls.Add(Me.Label75)
        Me.TabPage3.Controls.Add(Me.Label74)
        Me.TabPage3.Controls.Add(Me.Label73)
        Me.TabPage3.Controls.Add(Me.Label72)
        Me.TabPage3.Controls.Add(Me.Label71)
        Me.TabPage3.Controls.Add(Me.TextBox_inkrementalne)
        Me.TabPage3.Controls.Add(Me.Label_inkrementalne)
        Me.TabPage3.Controls.Add(Me.TextBox_absolutne)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.TextBox_kruhova_interpolacia_proti_smer_hr)
        Me.TabPage3.Controls.Add(Me.TextBox_kruhova_interpolacia_smer_hr)
        Me.TabPage3.Controls.Add(Me.TextBox_prac_posuv)
        Me.TabPage3.Controls.Add(Me.TextBox_rychloposuv)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(580, 322)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Posuvy"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(141, 249)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(15, 13)
        Me.Label76.TabIndex = 55
        Me.Label76.Text = "G"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(141, 223)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(15, 13)
        Me.Label75.TabIndex = 54
        Me.Label75.Text = "G"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(141, 197)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(15, 13)
        Me.Label74.TabIndex = 53
        Me.Label74.Text = "G"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(141, 171)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(15, 13)
        Me.Label73.TabIndex = 52
        Me.Label73.Text = "G"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(141, 68)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(15, 13)
        Me.Label72.TabIndex = 51
        Me.Label72.Text = "G"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(141, 42)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(15, 13)
        Me.Label71.TabIndex = 50
        Me.Label71.Text = "G"
        '
        'TextBox_inkrementalne
        '
        Me.TextBox_inkrementalne.Location = New System.Drawing.Point(162, 65)
        Me.TextBox_inkrementalne.Name = "TextBox_inkrementalne"
        Me.TextBox_inkrementalne.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_inkrementalne.TabIndex = 19
        Me.TextBox_inkrementalne.Text = "91"
        '
        'Label_inkrementalne
        '
        Me.Label_inkrementalne.AutoSize = True
        Me.Label_inkrementalne.Location = New System.Drawing.Point(23, 68)
        Me.Label_inkrementalne.Name = "Label_inkrementalne"
        Me.Label_inkrementalne.Size = New System.Drawing.Size(74, 13)
        Me.Label_inkrementalne.TabIndex = 18
        Me.Label_inkrementalne.Text = "Inkrementálne"
        '
        'TextBox_absolutne
        '
        Me.TextBox_absolutne.Location = New System.Drawing.Point(162, 39)
        Me.TextBox_absolutne.Name = "TextBox_absolutne"
        Me.TextBox_absolutne.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_absolutne.TabIndex = 17
        Me.TextBox_absolutne.Text = "90"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(23, 42)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(54, 13)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Absolutne"
        '
        'TextBox_kruhova_interpolacia_proti_smer_hr
        '
        Me.TextBox_kruhova_interpolacia_proti_smer_hr.Location = New System.Drawing.Point(162, 246)
        Me.TextBox_kruhova_interpolacia_proti_smer_hr.Name = "TextBox_kruhova_interpolacia_proti_smer_hr"
        Me.TextBox_kruhova_interpolacia_proti_smer_hr.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_kruhova_interpolacia_proti_smer_hr.TabIndex = 15
        Me.TextBox_kruhova_interpolacia_proti_smer_hr.Text = "3"
        '
        'TextBox_kruhova_interpolacia_smer_hr
        '
        Me.TextBox_kruhova_interpolacia_smer_hr.Location = New System.Drawing.Point(162, 220)
        Me.TextBox_kruhova_interpolacia_smer_hr.Name = "TextBox_kruhova_interpolacia_smer_hr"
        Me.TextBox_kruhova_interpolacia_smer_hr.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_kruhova_interpolacia_smer_hr.TabIndex = 14
        Me.TextBox_kruhova_interpolacia_smer_hr.Text = "2"
        '
        'TextBox_prac_posuv
        '
        Me.TextBox_prac_posuv.Location = New System.Drawing.Point(162, 194)
        Me.TextBox_prac_posuv.Name = "TextBox_prac_posuv"
        Me.TextBox_prac_posuv.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_prac_posuv.TabIndex = 13
        Me.TextBox_prac_posuv.Text = "1"
        '
        'TextBox_rychloposuv
        '
        Me.TextBox_rychloposuv.Location = New System.Drawing.Point(162, 168)
        Me.TextBox_rychloposuv.Name = "TextBox_rychloposuv"
        Me.TextBox_rychloposuv.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_rychloposuv.TabIndex = 12
        Me.TextBox_rychloposuv.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(23, 249)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 13)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Kruh proti-smer HR"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(23, 223)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Kruh smer HR"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(23, 197)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Prac. Posuv"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(23, 171)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Rychloposuv"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label70)
        Me.TabPage4.Controls.Add(Me.Label69)
        Me.TabPage4.Controls.Add(Me.Label68)
        Me.TabPage4.Controls.Add(Me.TextBox_rovina_yz)
        Me.TabPage4.Controls.Add(Me.TextBox_rovina_zx)
        Me.TabPage4.Controls.Add(Me.TextBox_rovina_xy)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(580, 322)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Roviny"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(175, 118)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(15, 13)
        Me.Label70.TabIndex = 52
        Me.Label70.Text = "G"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(175, 92)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(15, 13)
        Me.Label69.TabIndex = 51
        Me.Label69.Text = "G"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(175, 66)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(15, 13)
        Me.Label68.TabIndex = 50
        Me.Label68.Text = "G"
        '
        'TextBox_rovina_yz
        '
        Me.TextBox_rovina_yz.Location = New System.Drawing.Point(196, 115)
        Me.TextBox_rovina_yz.Name = "TextBox_rovina_yz"
        Me.TextBox_rovina_yz.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_rovina_yz.TabIndex = 20
        Me.TextBox_rovina_yz.Text = "19"
        '
        'TextBox_rovina_zx
        '
        Me.TextBox_rovina_zx.Location = New System.Drawing.Point(196, 89)
        Me.TextBox_rovina_zx.Name = "TextBox_rovina_zx"
        Me.TextBox_rovina_zx.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_rovina_zx.TabIndex = 19
        Me.TextBox_rovina_zx.Text = "18"
        '
        'TextBox_rovina_xy
        '
        Me.TextBox_rovina_xy.Location = New System.Drawing.Point(196, 63)
        Me.TextBox_rovina_xy.Name = "TextBox_rovina_xy"
        Me.TextBox_rovina_xy.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_rovina_xy.TabIndex = 18
        Me.TextBox_rovina_xy.Text = "17"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(91, 118)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(58, 13)
        Me.Label29.TabIndex = 17
        Me.Label29.Text = "Rovina YZ"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(91, 92)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(58, 13)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "Rovina ZX"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(91, 66)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(58, 13)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "Rovina XY"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label67)
        Me.TabPage5.Controls.Add(Me.Label66)
        Me.TabPage5.Controls.Add(Me.Label65)
        Me.TabPage5.Controls.Add(Me.TextBox_vypnut_korekciu)
        Me.TabPage5.Controls.Add(Me.TextBox_korekcia_zprava)
        Me.TabPage5.Controls.Add(Me.TextBox_korekcia_zlava)
        Me.TabPage5.Controls.Add(Me.Label32)
        Me.TabPage5.Controls.Add(Me.Label33)
        Me.TabPage5.Controls.Add(Me.Label34)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(580, 322)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Korekcie"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(181, 114)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(15, 13)
        Me.Label67.TabIndex = 52
        Me.Label67.Text = "G"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(181, 88)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(15, 13)
        Me.Label66.TabIndex = 51
        Me.Label66.Text = "G"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(181, 62)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(15, 13)
        Me.Label65.TabIndex = 50
        Me.Label65.Text = "G"
        '
        'TextBox_vypnut_korekciu
        '
        Me.TextBox_vypnut_korekciu.Location = New System.Drawing.Point(202, 111)
        Me.TextBox_vypnut_korekciu.Name = "TextBox_vypnut_korekciu"
        Me.TextBox_vypnut_korekciu.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_vypnut_korekciu.TabIndex = 26
        Me.TextBox_vypnut_korekciu.Text = "40"
        '
        'TextBox_korekcia_zprava
        '
        Me.TextBox_korekcia_zprava.Location = New System.Drawing.Point(202, 85)
        Me.TextBox_korekcia_zprava.Name = "TextBox_korekcia_zprava"
        Me.TextBox_korekcia_zprava.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_korekcia_zprava.TabIndex = 25
        Me.TextBox_korekcia_zprava.Text = "42"
        '
        'TextBox_korekcia_zlava
        '
        Me.TextBox_korekcia_zlava.Location = New System.Drawing.Point(202, 59)
        Me.TextBox_korekcia_zlava.Name = "TextBox_korekcia_zlava"
        Me.TextBox_korekcia_zlava.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_korekcia_zlava.TabIndex = 24
        Me.TextBox_korekcia_zlava.Text = "41"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(57, 114)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(77, 13)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "Zrušit korekciu"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(57, 88)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 13)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "Korekcia zprava"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(57, 62)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(79, 13)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "Korekcia zľava"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label64)
        Me.TabPage6.Controls.Add(Me.Label63)
        Me.TabPage6.Controls.Add(Me.Label62)
        Me.TabPage6.Controls.Add(Me.Label61)
        Me.TabPage6.Controls.Add(Me.Label60)
        Me.TabPage6.Controls.Add(Me.TextBox_vrtanie_zavitovanie)
        Me.TabPage6.Controls.Add(Me.Label39)
        Me.TabPage6.Controls.Add(Me.TextBox_vrtanie_zrus)
        Me.TabPage6.Controls.Add(Me.Label38)
        Me.TabPage6.Controls.Add(Me.TextBox_vrtanie_degresivne)
        Me.TabPage6.Controls.Add(Me.TextBox_vrtanie_s_cas_vydrz)
        Me.TabPage6.Controls.Add(Me.TextBox_vrtanie_obycajne)
        Me.TabPage6.Controls.Add(Me.Label35)
        Me.TabPage6.Controls.Add(Me.Label36)
        Me.TabPage6.Controls.Add(Me.Label37)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(580, 322)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Vrtacie cykli"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(226, 252)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(15, 13)
        Me.Label64.TabIndex = 53
        Me.Label64.Text = "G"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(226, 179)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(15, 13)
        Me.Label63.TabIndex = 52
        Me.Label63.Text = "G"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(226, 153)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(15, 13)
        Me.Label62.TabIndex = 51
        Me.Label62.Text = "G"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(225, 127)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(15, 13)
        Me.Label61.TabIndex = 50
        Me.Label61.Text = "G"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(225, 101)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(15, 13)
        Me.Label60.TabIndex = 49
        Me.Label60.Text = "G"
        '
        'TextBox_vrtanie_zavitovanie
        '
        Me.TextBox_vrtanie_zavitovanie.Location = New System.Drawing.Point(247, 176)
        Me.TextBox_vrtanie_zavitovanie.Name = "TextBox_vrtanie_zavitovanie"
        Me.TextBox_vrtanie_zavitovanie.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_vrtanie_zavitovanie.TabIndex = 36
        Me.TextBox_vrtanie_zavitovanie.Text = "84"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(85, 179)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(63, 13)
        Me.Label39.TabIndex = 35
        Me.Label39.Text = "Zavitovanie"
        '
        'TextBox_vrtanie_zrus
        '
        Me.TextBox_vrtanie_zrus.Location = New System.Drawing.Point(247, 249)
        Me.TextBox_vrtanie_zrus.Name = "TextBox_vrtanie_zrus"
        Me.TextBox_vrtanie_zrus.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_vrtanie_zrus.TabIndex = 34
        Me.TextBox_vrtanie_zrus.Text = "80"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(142, 252)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(66, 13)
        Me.Label38.TabIndex = 33
        Me.Label38.Text = "Zrušit cyklus"
        '
        'TextBox_vrtanie_degresivne
        '
        Me.TextBox_vrtanie_degresivne.Location = New System.Drawing.Point(247, 150)
        Me.TextBox_vrtanie_degresivne.Name = "TextBox_vrtanie_degresivne"
        Me.TextBox_vrtanie_degresivne.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_vrtanie_degresivne.TabIndex = 32
        Me.TextBox_vrtanie_degresivne.Text = "83"
        '
        'TextBox_vrtanie_s_cas_vydrz
        '
        Me.TextBox_vrtanie_s_cas_vydrz.Location = New System.Drawing.Point(247, 124)
        Me.TextBox_vrtanie_s_cas_vydrz.Name = "TextBox_vrtanie_s_cas_vydrz"
        Me.TextBox_vrtanie_s_cas_vydrz.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_vrtanie_s_cas_vydrz.TabIndex = 31
        Me.TextBox_vrtanie_s_cas_vydrz.Text = "82"
        '
        'TextBox_vrtanie_obycajne
        '
        Me.TextBox_vrtanie_obycajne.Location = New System.Drawing.Point(247, 98)
        Me.TextBox_vrtanie_obycajne.Name = "TextBox_vrtanie_obycajne"
        Me.TextBox_vrtanie_obycajne.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_vrtanie_obycajne.TabIndex = 30
        Me.TextBox_vrtanie_obycajne.Text = "81"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(85, 153)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(96, 13)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "Degresivne vrtanie"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(85, 127)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(111, 13)
        Me.Label36.TabIndex = 28
        Me.Label36.Text = "Vrtanie s čas. vydržov"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(85, 101)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(86, 13)
        Me.Label37.TabIndex = 27
        Me.Label37.Text = "Vrtanie obyčajné"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label59)
        Me.TabPage7.Controls.Add(Me.Label58)
        Me.TabPage7.Controls.Add(Me.Label57)
        Me.TabPage7.Controls.Add(Me.Label56)
        Me.TabPage7.Controls.Add(Me.Label55)
        Me.TabPage7.Controls.Add(Me.Label54)
        Me.TabPage7.Controls.Add(Me.Label53)
        Me.TabPage7.Controls.Add(Me.Label50)
        Me.TabPage7.Controls.Add(Me.TextBox_spindle_emulsion_and_backward)
        Me.TabPage7.Controls.Add(Me.Label49)
        Me.TabPage7.Controls.Add(Me.TextBox_spindle_emulsion_and_forward)
        Me.TabPage7.Controls.Add(Me.Label48)
        Me.TabPage7.Controls.Add(Me.TextBox_vzduch_on)
        Me.TabPage7.Controls.Add(Me.Label47)
        Me.TabPage7.Controls.Add(Me.TextBox_chladenie_off)
        Me.TabPage7.Controls.Add(Me.Label46)
        Me.TabPage7.Controls.Add(Me.TextBox_emulsion_on)
        Me.TabPage7.Controls.Add(Me.Label45)
        Me.TabPage7.Controls.Add(Me.TextBox_spindle_stop)
        Me.TabPage7.Controls.Add(Me.Label44)
        Me.TabPage7.Controls.Add(Me.TextBox_spindle_backward)
        Me.TabPage7.Controls.Add(Me.TextBox_spindle_forward)
        Me.TabPage7.Controls.Add(Me.Label42)
        Me.TabPage7.Controls.Add(Me.Label43)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(580, 322)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Vreteno"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(254, 251)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(16, 13)
        Me.Label59.TabIndex = 55
        Me.Label59.Text = "M"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(254, 225)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(16, 13)
        Me.Label58.TabIndex = 54
        Me.Label58.Text = "M"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(254, 199)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(16, 13)
        Me.Label57.TabIndex = 53
        Me.Label57.Text = "M"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(254, 161)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(16, 13)
        Me.Label56.TabIndex = 52
        Me.Label56.Text = "M"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(254, 135)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(16, 13)
        Me.Label55.TabIndex = 51
        Me.Label55.Text = "M"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(254, 109)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(16, 13)
        Me.Label54.TabIndex = 50
        Me.Label54.Text = "M"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(254, 83)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(16, 13)
        Me.Label53.TabIndex = 49
        Me.Label53.Text = "M"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(254, 57)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(16, 13)
        Me.Label50.TabIndex = 48
        Me.Label50.Text = "M"
        '
        'TextBox_spindle_emulsion_and_backward
        '
        Me.TextBox_spindle_emulsion_and_backward.Location = New System.Drawing.Point(276, 158)
        Me.TextBox_spindle_emulsion_and_backward.Name = "TextBox_spindle_emulsion_and_backward"
        Me.TextBox_spindle_emulsion_and_backward.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_spindle_emulsion_and_backward.TabIndex = 47
        Me.TextBox_spindle_emulsion_and_backward.Text = "14"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(78, 161)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(155, 13)
        Me.Label49.TabIndex = 46
        Me.Label49.Text = "Vreteno emulzia a otacky vlavo"
        '
        'TextBox_spindle_emulsion_and_forward
        '
        Me.TextBox_spindle_emulsion_and_forward.Location = New System.Drawing.Point(276, 132)
        Me.TextBox_spindle_emulsion_and_forward.Name = "TextBox_spindle_emulsion_and_forward"
        Me.TextBox_spindle_emulsion_and_forward.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_spindle_emulsion_and_forward.TabIndex = 45
        Me.TextBox_spindle_emulsion_and_forward.Text = "13"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(78, 135)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(162, 13)
        Me.Label48.TabIndex = 44
        Me.Label48.Text = "Vreteno emulzia a otacky vpravo"
        '
        'TextBox_vzduch_on
        '
        Me.TextBox_vzduch_on.Location = New System.Drawing.Point(276, 196)
        Me.TextBox_vzduch_on.Name = "TextBox_vzduch_on"
        Me.TextBox_vzduch_on.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_vzduch_on.TabIndex = 43
        Me.TextBox_vzduch_on.Text = "7"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(77, 199)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(43, 13)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "Vzduch"
        '
        'TextBox_chladenie_off
        '
        Me.TextBox_chladenie_off.Location = New System.Drawing.Point(276, 248)
        Me.TextBox_chladenie_off.Name = "TextBox_chladenie_off"
        Me.TextBox_chladenie_off.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_chladenie_off.TabIndex = 41
        Me.TextBox_chladenie_off.Text = "9"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(77, 251)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(63, 13)
        Me.Label46.TabIndex = 40
        Me.Label46.Text = "Emulzia vyp"
        '
        'TextBox_emulsion_on
        '
        Me.TextBox_emulsion_on.Location = New System.Drawing.Point(276, 222)
        Me.TextBox_emulsion_on.Name = "TextBox_emulsion_on"
        Me.TextBox_emulsion_on.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_emulsion_on.TabIndex = 39
        Me.TextBox_emulsion_on.Text = "8"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(77, 225)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(63, 13)
        Me.Label45.TabIndex = 38
        Me.Label45.Text = "Emulzia zap"
        '
        'TextBox_spindle_stop
        '
        Me.TextBox_spindle_stop.Location = New System.Drawing.Point(276, 106)
        Me.TextBox_spindle_stop.Name = "TextBox_spindle_stop"
        Me.TextBox_spindle_stop.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_spindle_stop.TabIndex = 37
        Me.TextBox_spindle_stop.Text = "5"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(78, 109)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(67, 13)
        Me.Label44.TabIndex = 36
        Me.Label44.Text = "Vreteno stop"
        '
        'TextBox_spindle_backward
        '
        Me.TextBox_spindle_backward.Location = New System.Drawing.Point(276, 80)
        Me.TextBox_spindle_backward.Name = "TextBox_spindle_backward"
        Me.TextBox_spindle_backward.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_spindle_backward.TabIndex = 35
        Me.TextBox_spindle_backward.Text = "4"
        '
        'TextBox_spindle_forward
        '
        Me.TextBox_spindle_forward.Location = New System.Drawing.Point(276, 54)
        Me.TextBox_spindle_forward.Name = "TextBox_spindle_forward"
        Me.TextBox_spindle_forward.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_spindle_forward.TabIndex = 34
        Me.TextBox_spindle_forward.Text = "3"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(78, 83)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(108, 13)
        Me.Label42.TabIndex = 33
        Me.Label42.Text = "Vreteno otacky vlavo"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(78, 57)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(115, 13)
        Me.Label43.TabIndex = 32
        Me.Label43.Text = "Vreteno otacky vpravo"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label51)
        Me.TabPage8.Controls.Add(Me.TextBox_vymena_nstroja)
        Me.TabPage8.Controls.Add(Me.Label52)
        Me.TabPage8.Controls.Add(Me.NumericUpDown_TOOL_CHANGE_REF_X)
        Me.TabPage8.Controls.Add(Me.NumericUpDown_TOOL_CHANGE_REF_Z)
        Me.TabPage8.Controls.Add(Me.Label2)
        Me.TabPage8.Controls.Add(Me.Label15)
        Me.TabPage8.Controls.Add(Me.Label1)
        Me.TabPage8.Controls.Add(Me.NumericUpDown_TOOL_CHANGE_REF_Y)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(580, 322)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Vymena nastroja"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(209, 157)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(16, 13)
        Me.Label51.TabIndex = 51
        Me.Label51.Text = "M"
        '
        'TextBox_vymena_nstroja
        '
        Me.TextBox_vymena_nstroja.Location = New System.Drawing.Point(231, 154)
        Me.TextBox_vymena_nstroja.Name = "TextBox_vymena_nstroja"
        Me.TextBox_vymena_nstroja.Size = New System.Drawing.Size(79, 20)
        Me.TextBox_vymena_nstroja.TabIndex = 50
        Me.TextBox_vymena_nstroja.Text = "6"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(33, 157)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(85, 13)
        Me.Label52.TabIndex = 49
        Me.Label52.Text = "Výmena nástroja"
        '
        'Moznosti_stroja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 386)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Moznosti_stroja"
        Me.Text = "Moznosti stroja"
        Me.TopMost = True
        CType(Me.NumericUpDown_ref_machine_min_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ref_machine_min_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_TOOL_CHANGE_REF_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_TOOL_CHANGE_REF_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ref_machine_max_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ref_machine_max_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g54_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g54_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g55_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g55_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g56_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g56_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g57_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g57_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ref_machine_min_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ref_machine_max_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_TOOL_CHANGE_REF_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g54_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g56_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g57_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g55_z, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NumericUpDown_g58_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g58_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_g58_y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NumericUpDown_Vychodzia_pozicia_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Vychodzia_pozicia_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Vychodzia_pozicia_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
