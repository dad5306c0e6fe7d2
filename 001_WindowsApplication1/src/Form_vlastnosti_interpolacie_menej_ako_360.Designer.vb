<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_vlastnosti_interpolacie_menej_ako_360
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
        Me.Panel_urci_kruznicu = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel_urci_start = New System.Windows.Forms.Panel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NumericUpDown_nabeh_R = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_uhol_nabehu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_dlzka_nabehu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_kolme_priblizenie = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_vnutorny_obluk = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Vonkajsi_obluk = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown_R_nastroj = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.NumericUpDown_kolme_priblizenie_VYBEH = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_dlzka_vybehu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_uhol_VYBEHU = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_VYBEH_R = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_fanuc = New System.Windows.Forms.RadioButton()
        Me.RadioButton_heidenhein = New System.Windows.Forms.RadioButton()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_nabeh_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_nabehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka_nabehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_kolme_priblizenie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown_R_nastroj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_kolme_priblizenie_VYBEH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka_vybehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_VYBEHU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_VYBEH_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_urci_kruznicu
        '
        Me.Panel_urci_kruznicu.Location = New System.Drawing.Point(12, 12)
        Me.Panel_urci_kruznicu.Name = "Panel_urci_kruznicu"
        Me.Panel_urci_kruznicu.Size = New System.Drawing.Size(32, 32)
        Me.Panel_urci_kruznicu.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Urči kružnicu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(50, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(221, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Urči začiatočny bod kruhu v smere obrabania"
        '
        'Panel_urci_start
        '
        Me.Panel_urci_start.Location = New System.Drawing.Point(12, 50)
        Me.Panel_urci_start.Name = "Panel_urci_start"
        Me.Panel_urci_start.Size = New System.Drawing.Size(32, 32)
        Me.Panel_urci_start.TabIndex = 2
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.Black
        Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.LimeGreen
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 330)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(447, 167)
        Me.RichTextBox1.TabIndex = 4
        Me.RichTextBox1.Text = "Select Circle"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 173)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Nábeh R:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 147)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Uhol:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 200)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Dlzka usecky"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 225)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Kolme približenie:"
        '
        'NumericUpDown_nabeh_R
        '
        Me.NumericUpDown_nabeh_R.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_R.Location = New System.Drawing.Point(117, 171)
        Me.NumericUpDown_nabeh_R.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nabeh_R.Name = "NumericUpDown_nabeh_R"
        Me.NumericUpDown_nabeh_R.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_nabeh_R.TabIndex = 33
        Me.NumericUpDown_nabeh_R.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDown_uhol_nabehu
        '
        Me.NumericUpDown_uhol_nabehu.DecimalPlaces = 3
        Me.NumericUpDown_uhol_nabehu.Location = New System.Drawing.Point(117, 145)
        Me.NumericUpDown_uhol_nabehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_uhol_nabehu.Name = "NumericUpDown_uhol_nabehu"
        Me.NumericUpDown_uhol_nabehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_uhol_nabehu.TabIndex = 34
        Me.NumericUpDown_uhol_nabehu.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NumericUpDown_dlzka_nabehu
        '
        Me.NumericUpDown_dlzka_nabehu.DecimalPlaces = 3
        Me.NumericUpDown_dlzka_nabehu.Location = New System.Drawing.Point(117, 197)
        Me.NumericUpDown_dlzka_nabehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_dlzka_nabehu.Name = "NumericUpDown_dlzka_nabehu"
        Me.NumericUpDown_dlzka_nabehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_dlzka_nabehu.TabIndex = 35
        Me.NumericUpDown_dlzka_nabehu.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NumericUpDown_kolme_priblizenie
        '
        Me.NumericUpDown_kolme_priblizenie.DecimalPlaces = 3
        Me.NumericUpDown_kolme_priblizenie.Location = New System.Drawing.Point(117, 223)
        Me.NumericUpDown_kolme_priblizenie.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_kolme_priblizenie.Name = "NumericUpDown_kolme_priblizenie"
        Me.NumericUpDown_kolme_priblizenie.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_kolme_priblizenie.TabIndex = 36
        Me.NumericUpDown_kolme_priblizenie.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton_vnutorny_obluk)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Vonkajsi_obluk)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 266)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(180, 47)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sposob spracovania"
        '
        'RadioButton_vnutorny_obluk
        '
        Me.RadioButton_vnutorny_obluk.AutoSize = True
        Me.RadioButton_vnutorny_obluk.Checked = True
        Me.RadioButton_vnutorny_obluk.Location = New System.Drawing.Point(10, 19)
        Me.RadioButton_vnutorny_obluk.Name = "RadioButton_vnutorny_obluk"
        Me.RadioButton_vnutorny_obluk.Size = New System.Drawing.Size(65, 17)
        Me.RadioButton_vnutorny_obluk.TabIndex = 14
        Me.RadioButton_vnutorny_obluk.TabStop = True
        Me.RadioButton_vnutorny_obluk.Text = "Z vnútra"
        Me.RadioButton_vnutorny_obluk.UseVisualStyleBackColor = True
        '
        'RadioButton_Vonkajsi_obluk
        '
        Me.RadioButton_Vonkajsi_obluk.AutoSize = True
        Me.RadioButton_Vonkajsi_obluk.Location = New System.Drawing.Point(101, 19)
        Me.RadioButton_Vonkajsi_obluk.Name = "RadioButton_Vonkajsi_obluk"
        Me.RadioButton_Vonkajsi_obluk.Size = New System.Drawing.Size(65, 17)
        Me.RadioButton_Vonkajsi_obluk.TabIndex = 22
        Me.RadioButton_Vonkajsi_obluk.Text = "Z vonku"
        Me.RadioButton_Vonkajsi_obluk.UseVisualStyleBackColor = True
        '
        'NumericUpDown_R_nastroj
        '
        Me.NumericUpDown_R_nastroj.DecimalPlaces = 3
        Me.NumericUpDown_R_nastroj.Location = New System.Drawing.Point(117, 96)
        Me.NumericUpDown_R_nastroj.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_R_nastroj.Name = "NumericUpDown_R_nastroj"
        Me.NumericUpDown_R_nastroj.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_R_nastroj.TabIndex = 40
        Me.NumericUpDown_R_nastroj.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "R nástroj:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(402, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 29)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = ">>>>"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {"PRIMAL_C_START_P", "PRIMAL_C_END_P", "START_C_START_OUT_P", "START_C_END_OUT_P", "START_C_START_IN_P", "START_C_END_IN_P", "END_C_START_OUT_P", "END_C_END_OUT_P", "END_C_START_IN_P", "END_C_END_IN_P", "L_NABEH_START_OUT", "L_NABEH_END_OUT", "L_NABEH_START_IN", "L_NABEH_END_IN", "L_VYBEH_START_OUT", "L_VYBEH_END_OUT", "L_VYBEH_START_IN", "L_VYBEH_END_IN", "L_NABEH_KOL_OUT_START_P", "L_NABEH_KOL_OUT_END_P", "L_NABEH_KOL_IN_START_P", "L_NABEH_KOL_IN_END_P", "L_VYBEH_KOL_OUT_START_P", "L_VYBEH_KOL_OUT_END_P", "L_VYBEH_KOL_IN_START_P", "L_VYBEH_KOL_IN_END_P", "INTERPOLACIA_PRIMAL_C", "INTERPOLACIA_START_C_OUT", "INTERPOLACIA_START_C_IN", "INTERPOLACIA_END_C_OUT", "INTERPOLACIA_END_C_IN", "KOREKCIA_START_OUT", "KOREKCIA_START_IN"})
        Me.ListBox1.Location = New System.Drawing.Point(486, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(173, 485)
        Me.ListBox1.TabIndex = 42
        '
        'NumericUpDown_kolme_priblizenie_VYBEH
        '
        Me.NumericUpDown_kolme_priblizenie_VYBEH.DecimalPlaces = 3
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Location = New System.Drawing.Point(353, 225)
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Name = "NumericUpDown_kolme_priblizenie_VYBEH"
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_kolme_priblizenie_VYBEH.TabIndex = 50
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NumericUpDown_dlzka_vybehu
        '
        Me.NumericUpDown_dlzka_vybehu.DecimalPlaces = 3
        Me.NumericUpDown_dlzka_vybehu.Location = New System.Drawing.Point(353, 199)
        Me.NumericUpDown_dlzka_vybehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_dlzka_vybehu.Name = "NumericUpDown_dlzka_vybehu"
        Me.NumericUpDown_dlzka_vybehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_dlzka_vybehu.TabIndex = 49
        Me.NumericUpDown_dlzka_vybehu.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NumericUpDown_uhol_VYBEHU
        '
        Me.NumericUpDown_uhol_VYBEHU.DecimalPlaces = 3
        Me.NumericUpDown_uhol_VYBEHU.Location = New System.Drawing.Point(353, 147)
        Me.NumericUpDown_uhol_VYBEHU.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_uhol_VYBEHU.Name = "NumericUpDown_uhol_VYBEHU"
        Me.NumericUpDown_uhol_VYBEHU.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_uhol_VYBEHU.TabIndex = 48
        Me.NumericUpDown_uhol_VYBEHU.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NumericUpDown_VYBEH_R
        '
        Me.NumericUpDown_VYBEH_R.DecimalPlaces = 3
        Me.NumericUpDown_VYBEH_R.Location = New System.Drawing.Point(353, 173)
        Me.NumericUpDown_VYBEH_R.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_VYBEH_R.Name = "NumericUpDown_VYBEH_R"
        Me.NumericUpDown_VYBEH_R.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_VYBEH_R.TabIndex = 47
        Me.NumericUpDown_VYBEH_R.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(252, 227)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 13)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Kolme približenie:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(252, 202)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 13)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "Dlzka usecky"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(252, 149)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Uhol:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(252, 175)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 43
        Me.Label21.Text = "Nábeh R:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(114, 129)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 13)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "Nábeh"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(350, 129)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 13)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "Výbeh"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_fanuc)
        Me.GroupBox1.Controls.Add(Me.RadioButton_heidenhein)
        Me.GroupBox1.Location = New System.Drawing.Point(255, 266)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(180, 47)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "System"
        '
        'RadioButton_fanuc
        '
        Me.RadioButton_fanuc.AutoSize = True
        Me.RadioButton_fanuc.Checked = True
        Me.RadioButton_fanuc.Location = New System.Drawing.Point(10, 19)
        Me.RadioButton_fanuc.Name = "RadioButton_fanuc"
        Me.RadioButton_fanuc.Size = New System.Drawing.Size(55, 17)
        Me.RadioButton_fanuc.TabIndex = 14
        Me.RadioButton_fanuc.TabStop = True
        Me.RadioButton_fanuc.Text = "Fanuc"
        Me.RadioButton_fanuc.UseVisualStyleBackColor = True
        '
        'RadioButton_heidenhein
        '
        Me.RadioButton_heidenhein.AutoSize = True
        Me.RadioButton_heidenhein.Location = New System.Drawing.Point(95, 19)
        Me.RadioButton_heidenhein.Name = "RadioButton_heidenhein"
        Me.RadioButton_heidenhein.Size = New System.Drawing.Size(79, 17)
        Me.RadioButton_heidenhein.TabIndex = 22
        Me.RadioButton_heidenhein.Text = "Heidenhein"
        Me.RadioButton_heidenhein.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(198, 274)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(51, 39)
        Me.Button2.TabIndex = 56
        Me.Button2.Text = "REF"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Form_vlastnosti_interpolacie_menej_ako_360
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(677, 510)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.NumericUpDown_kolme_priblizenie_VYBEH)
        Me.Controls.Add(Me.NumericUpDown_dlzka_vybehu)
        Me.Controls.Add(Me.NumericUpDown_uhol_VYBEHU)
        Me.Controls.Add(Me.NumericUpDown_VYBEH_R)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.NumericUpDown_R_nastroj)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.NumericUpDown_kolme_priblizenie)
        Me.Controls.Add(Me.NumericUpDown_dlzka_nabehu)
        Me.Controls.Add(Me.NumericUpDown_uhol_nabehu)
        Me.Controls.Add(Me.NumericUpDown_nabeh_R)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel_urci_start)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel_urci_kruznicu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_vlastnosti_interpolacie_menej_ako_360"
        Me.Text = "Vlastnoti Interpolácie oblúku 0 < 360"
        Me.TopMost = True
        CType(Me.NumericUpDown_nabeh_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_nabehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka_nabehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_kolme_priblizenie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown_R_nastroj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_kolme_priblizenie_VYBEH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka_vybehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_VYBEHU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_VYBEH_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel_urci_kruznicu As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel_urci_start As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_nabeh_R As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_uhol_nabehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_dlzka_nabehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_kolme_priblizenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_vnutorny_obluk As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Vonkajsi_obluk As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_R_nastroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents NumericUpDown_kolme_priblizenie_VYBEH As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_dlzka_vybehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_uhol_VYBEHU As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_VYBEH_R As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_fanuc As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_heidenhein As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
