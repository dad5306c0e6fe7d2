<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_kruznica_setting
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
        Me.Button_generuj_novy_id = New System.Windows.Forms.Button()
        Me.Label_color_b = New System.Windows.Forms.Label()
        Me.Label_color_g = New System.Windows.Forms.Label()
        Me.Label_color_r = New System.Windows.Forms.Label()
        Me.Panel_FARBA = New System.Windows.Forms.Panel()
        Me.Label_id = New System.Windows.Forms.Label()
        Me.Label_text_id = New System.Windows.Forms.Label()
        Me.Label_text_farba = New System.Windows.Forms.Label()
        Me.label_index = New System.Windows.Forms.Label()
        Me.Label_text_index = New System.Windows.Forms.Label()
        Me.ListBox_kotva = New System.Windows.Forms.ListBox()
        Me.Label_text_kotva = New System.Windows.Forms.Label()
        Me.NumericUpDown_hrubka_ciary = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox1_TYP_CIARY = New System.Windows.Forms.ComboBox()
        Me.TextBox_NAZOV = New System.Windows.Forms.TextBox()
        Me.Label_text_hrubka_ciary = New System.Windows.Forms.Label()
        Me.Label_text_typ_ciary = New System.Windows.Forms.Label()
        Me.Label_text_nazov = New System.Windows.Forms.Label()
        Me.NumericUpDown_RozstupUhol = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_rozstupovy_uhol = New System.Windows.Forms.Label()
        Me.NumericUpDown_StartUhol = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_startovaci_uhol = New System.Windows.Forms.Label()
        Me.NumericUpDown_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_suradnica_y = New System.Windows.Forms.Label()
        Me.NumericUpDown_X = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_suradnica_x = New System.Windows.Forms.Label()
        Me.NumericUpDown_Polomer = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_polomer = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label_text_dlzka_obluku = New System.Windows.Forms.Label()
        Me.NumericUpDown_dlzka = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox_stred_kruznice = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_RozstupUhol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_StartUhol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Polomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_stred_kruznice.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_generuj_novy_id
        '
        Me.Button_generuj_novy_id.Location = New System.Drawing.Point(119, 370)
        Me.Button_generuj_novy_id.Name = "Button_generuj_novy_id"
        Me.Button_generuj_novy_id.Size = New System.Drawing.Size(154, 24)
        Me.Button_generuj_novy_id.TabIndex = 74
        Me.Button_generuj_novy_id.Text = "novy nahodny ID"
        Me.Button_generuj_novy_id.UseVisualStyleBackColor = True
        '
        'Label_color_b
        '
        Me.Label_color_b.AutoSize = True
        Me.Label_color_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_color_b.Location = New System.Drawing.Point(320, 249)
        Me.Label_color_b.Name = "Label_color_b"
        Me.Label_color_b.Size = New System.Drawing.Size(23, 13)
        Me.Label_color_b.TabIndex = 70
        Me.Label_color_b.Text = "B=:"
        '
        'Label_color_g
        '
        Me.Label_color_g.AutoSize = True
        Me.Label_color_g.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_color_g.Location = New System.Drawing.Point(290, 249)
        Me.Label_color_g.Name = "Label_color_g"
        Me.Label_color_g.Size = New System.Drawing.Size(24, 13)
        Me.Label_color_g.TabIndex = 69
        Me.Label_color_g.Text = "G=:"
        '
        'Label_color_r
        '
        Me.Label_color_r.AutoSize = True
        Me.Label_color_r.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_color_r.Location = New System.Drawing.Point(260, 249)
        Me.Label_color_r.Name = "Label_color_r"
        Me.Label_color_r.Size = New System.Drawing.Size(24, 13)
        Me.Label_color_r.TabIndex = 68
        Me.Label_color_r.Text = "R=:"
        '
        'Panel_FARBA
        '
        Me.Panel_FARBA.Location = New System.Drawing.Point(119, 247)
        Me.Panel_FARBA.Name = "Panel_FARBA"
        Me.Panel_FARBA.Size = New System.Drawing.Size(129, 21)
        Me.Panel_FARBA.TabIndex = 67
        '
        'Label_id
        '
        Me.Label_id.AutoSize = True
        Me.Label_id.Location = New System.Drawing.Point(38, 375)
        Me.Label_id.Name = "Label_id"
        Me.Label_id.Size = New System.Drawing.Size(43, 13)
        Me.Label_id.TabIndex = 66
        Me.Label_id.Text = "label_id"
        '
        'Label_text_id
        '
        Me.Label_text_id.AutoSize = True
        Me.Label_text_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_text_id.Location = New System.Drawing.Point(10, 375)
        Me.Label_text_id.Name = "Label_text_id"
        Me.Label_text_id.Size = New System.Drawing.Size(18, 13)
        Me.Label_text_id.TabIndex = 65
        Me.Label_text_id.Text = "ID"
        '
        'Label_text_farba
        '
        Me.Label_text_farba.AutoSize = True
        Me.Label_text_farba.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_text_farba.Location = New System.Drawing.Point(12, 249)
        Me.Label_text_farba.Name = "Label_text_farba"
        Me.Label_text_farba.Size = New System.Drawing.Size(34, 13)
        Me.Label_text_farba.TabIndex = 64
        Me.Label_text_farba.Text = "Farba"
        '
        'label_index
        '
        Me.label_index.AutoSize = True
        Me.label_index.Location = New System.Drawing.Point(74, 9)
        Me.label_index.Name = "label_index"
        Me.label_index.Size = New System.Drawing.Size(13, 13)
        Me.label_index.TabIndex = 63
        Me.label_index.Text = "?"
        '
        'Label_text_index
        '
        Me.Label_text_index.AutoSize = True
        Me.Label_text_index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_index.Location = New System.Drawing.Point(12, 9)
        Me.Label_text_index.Name = "Label_text_index"
        Me.Label_text_index.Size = New System.Drawing.Size(38, 13)
        Me.Label_text_index.TabIndex = 62
        Me.Label_text_index.Text = "Index"
        '
        'ListBox_kotva
        '
        Me.ListBox_kotva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ListBox_kotva.FormattingEnabled = True
        Me.ListBox_kotva.Items.AddRange(New Object() {"TRUE", "FALSE"})
        Me.ListBox_kotva.Location = New System.Drawing.Point(119, 327)
        Me.ListBox_kotva.Name = "ListBox_kotva"
        Me.ListBox_kotva.Size = New System.Drawing.Size(74, 30)
        Me.ListBox_kotva.TabIndex = 61
        '
        'Label_text_kotva
        '
        Me.Label_text_kotva.AutoSize = True
        Me.Label_text_kotva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_text_kotva.Location = New System.Drawing.Point(10, 327)
        Me.Label_text_kotva.Name = "Label_text_kotva"
        Me.Label_text_kotva.Size = New System.Drawing.Size(35, 13)
        Me.Label_text_kotva.TabIndex = 60
        Me.Label_text_kotva.Text = "Kotva"
        '
        'NumericUpDown_hrubka_ciary
        '
        Me.NumericUpDown_hrubka_ciary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NumericUpDown_hrubka_ciary.Location = New System.Drawing.Point(119, 301)
        Me.NumericUpDown_hrubka_ciary.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_hrubka_ciary.Name = "NumericUpDown_hrubka_ciary"
        Me.NumericUpDown_hrubka_ciary.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDown_hrubka_ciary.TabIndex = 59
        Me.NumericUpDown_hrubka_ciary.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ComboBox1_TYP_CIARY
        '
        Me.ComboBox1_TYP_CIARY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ComboBox1_TYP_CIARY.FormattingEnabled = True
        Me.ComboBox1_TYP_CIARY.Location = New System.Drawing.Point(119, 274)
        Me.ComboBox1_TYP_CIARY.Name = "ComboBox1_TYP_CIARY"
        Me.ComboBox1_TYP_CIARY.Size = New System.Drawing.Size(129, 21)
        Me.ComboBox1_TYP_CIARY.TabIndex = 58
        '
        'TextBox_NAZOV
        '
        Me.TextBox_NAZOV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBox_NAZOV.Location = New System.Drawing.Point(90, 29)
        Me.TextBox_NAZOV.Name = "TextBox_NAZOV"
        Me.TextBox_NAZOV.Size = New System.Drawing.Size(275, 20)
        Me.TextBox_NAZOV.TabIndex = 55
        '
        'Label_text_hrubka_ciary
        '
        Me.Label_text_hrubka_ciary.AutoSize = True
        Me.Label_text_hrubka_ciary.Location = New System.Drawing.Point(10, 303)
        Me.Label_text_hrubka_ciary.Name = "Label_text_hrubka_ciary"
        Me.Label_text_hrubka_ciary.Size = New System.Drawing.Size(67, 13)
        Me.Label_text_hrubka_ciary.TabIndex = 54
        Me.Label_text_hrubka_ciary.Text = "Hrubka čiary"
        '
        'Label_text_typ_ciary
        '
        Me.Label_text_typ_ciary.AutoSize = True
        Me.Label_text_typ_ciary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_text_typ_ciary.Location = New System.Drawing.Point(10, 277)
        Me.Label_text_typ_ciary.Name = "Label_text_typ_ciary"
        Me.Label_text_typ_ciary.Size = New System.Drawing.Size(50, 13)
        Me.Label_text_typ_ciary.TabIndex = 53
        Me.Label_text_typ_ciary.Text = "Typ čiary"
        '
        'Label_text_nazov
        '
        Me.Label_text_nazov.AutoSize = True
        Me.Label_text_nazov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_nazov.Location = New System.Drawing.Point(12, 32)
        Me.Label_text_nazov.Name = "Label_text_nazov"
        Me.Label_text_nazov.Size = New System.Drawing.Size(43, 13)
        Me.Label_text_nazov.TabIndex = 52
        Me.Label_text_nazov.Text = "Názov"
        '
        'NumericUpDown_RozstupUhol
        '
        Me.NumericUpDown_RozstupUhol.DecimalPlaces = 14
        Me.NumericUpDown_RozstupUhol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NumericUpDown_RozstupUhol.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_RozstupUhol.Location = New System.Drawing.Point(183, 197)
        Me.NumericUpDown_RozstupUhol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_RozstupUhol.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_RozstupUhol.Name = "NumericUpDown_RozstupUhol"
        Me.NumericUpDown_RozstupUhol.Size = New System.Drawing.Size(160, 20)
        Me.NumericUpDown_RozstupUhol.TabIndex = 48
        Me.NumericUpDown_RozstupUhol.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'Label_text_rozstupovy_uhol
        '
        Me.Label_text_rozstupovy_uhol.AutoSize = True
        Me.Label_text_rozstupovy_uhol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_rozstupovy_uhol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_rozstupovy_uhol.Location = New System.Drawing.Point(12, 199)
        Me.Label_text_rozstupovy_uhol.Name = "Label_text_rozstupovy_uhol"
        Me.Label_text_rozstupovy_uhol.Size = New System.Drawing.Size(101, 13)
        Me.Label_text_rozstupovy_uhol.TabIndex = 47
        Me.Label_text_rozstupovy_uhol.Text = "Rozstupový uhol"
        '
        'NumericUpDown_StartUhol
        '
        Me.NumericUpDown_StartUhol.DecimalPlaces = 14
        Me.NumericUpDown_StartUhol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NumericUpDown_StartUhol.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_StartUhol.Location = New System.Drawing.Point(183, 169)
        Me.NumericUpDown_StartUhol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_StartUhol.Name = "NumericUpDown_StartUhol"
        Me.NumericUpDown_StartUhol.Size = New System.Drawing.Size(160, 20)
        Me.NumericUpDown_StartUhol.TabIndex = 46
        '
        'Label_text_startovaci_uhol
        '
        Me.Label_text_startovaci_uhol.AutoSize = True
        Me.Label_text_startovaci_uhol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_startovaci_uhol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_startovaci_uhol.Location = New System.Drawing.Point(12, 171)
        Me.Label_text_startovaci_uhol.Name = "Label_text_startovaci_uhol"
        Me.Label_text_startovaci_uhol.Size = New System.Drawing.Size(95, 13)
        Me.Label_text_startovaci_uhol.TabIndex = 45
        Me.Label_text_startovaci_uhol.Text = "Startovací uhol"
        '
        'NumericUpDown_Y
        '
        Me.NumericUpDown_Y.DecimalPlaces = 14
        Me.NumericUpDown_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NumericUpDown_Y.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Y.Location = New System.Drawing.Point(168, 47)
        Me.NumericUpDown_Y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_Y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_Y.Name = "NumericUpDown_Y"
        Me.NumericUpDown_Y.Size = New System.Drawing.Size(160, 20)
        Me.NumericUpDown_Y.TabIndex = 44
        '
        'Label_text_suradnica_y
        '
        Me.Label_text_suradnica_y.AutoSize = True
        Me.Label_text_suradnica_y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_suradnica_y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_suradnica_y.Location = New System.Drawing.Point(141, 49)
        Me.Label_text_suradnica_y.Name = "Label_text_suradnica_y"
        Me.Label_text_suradnica_y.Size = New System.Drawing.Size(22, 13)
        Me.Label_text_suradnica_y.TabIndex = 43
        Me.Label_text_suradnica_y.Text = "Y1"
        '
        'NumericUpDown_X
        '
        Me.NumericUpDown_X.DecimalPlaces = 14
        Me.NumericUpDown_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NumericUpDown_X.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_X.Location = New System.Drawing.Point(168, 19)
        Me.NumericUpDown_X.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_X.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_X.Name = "NumericUpDown_X"
        Me.NumericUpDown_X.Size = New System.Drawing.Size(160, 20)
        Me.NumericUpDown_X.TabIndex = 42
        '
        'Label_text_suradnica_x
        '
        Me.Label_text_suradnica_x.AutoSize = True
        Me.Label_text_suradnica_x.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_suradnica_x.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_suradnica_x.Location = New System.Drawing.Point(140, 21)
        Me.Label_text_suradnica_x.Name = "Label_text_suradnica_x"
        Me.Label_text_suradnica_x.Size = New System.Drawing.Size(22, 13)
        Me.Label_text_suradnica_x.TabIndex = 41
        Me.Label_text_suradnica_x.Text = "X1"
        '
        'NumericUpDown_Polomer
        '
        Me.NumericUpDown_Polomer.DecimalPlaces = 14
        Me.NumericUpDown_Polomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NumericUpDown_Polomer.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Polomer.Location = New System.Drawing.Point(183, 143)
        Me.NumericUpDown_Polomer.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_Polomer.Minimum = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NumericUpDown_Polomer.Name = "NumericUpDown_Polomer"
        Me.NumericUpDown_Polomer.Size = New System.Drawing.Size(160, 20)
        Me.NumericUpDown_Polomer.TabIndex = 76
        Me.NumericUpDown_Polomer.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_text_polomer
        '
        Me.Label_text_polomer.AutoSize = True
        Me.Label_text_polomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_polomer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_polomer.Location = New System.Drawing.Point(12, 145)
        Me.Label_text_polomer.Name = "Label_text_polomer"
        Me.Label_text_polomer.Size = New System.Drawing.Size(52, 13)
        Me.Label_text_polomer.TabIndex = 75
        Me.Label_text_polomer.Text = "Polomer"
        '
        'Label_text_dlzka_obluku
        '
        Me.Label_text_dlzka_obluku.AutoSize = True
        Me.Label_text_dlzka_obluku.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_dlzka_obluku.Location = New System.Drawing.Point(10, 407)
        Me.Label_text_dlzka_obluku.Name = "Label_text_dlzka_obluku"
        Me.Label_text_dlzka_obluku.Size = New System.Drawing.Size(72, 13)
        Me.Label_text_dlzka_obluku.TabIndex = 78
        Me.Label_text_dlzka_obluku.Text = "Dlžka oblúku:"
        '
        'NumericUpDown_dlzka
        '
        Me.NumericUpDown_dlzka.DecimalPlaces = 14
        Me.NumericUpDown_dlzka.Enabled = False
        Me.NumericUpDown_dlzka.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NumericUpDown_dlzka.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_dlzka.Location = New System.Drawing.Point(183, 400)
        Me.NumericUpDown_dlzka.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_dlzka.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_dlzka.Name = "NumericUpDown_dlzka"
        Me.NumericUpDown_dlzka.Size = New System.Drawing.Size(160, 20)
        Me.NumericUpDown_dlzka.TabIndex = 80
        Me.NumericUpDown_dlzka.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'GroupBox_stred_kruznice
        '
        Me.GroupBox_stred_kruznice.Controls.Add(Me.NumericUpDown_X)
        Me.GroupBox_stred_kruznice.Controls.Add(Me.Label_text_suradnica_x)
        Me.GroupBox_stred_kruznice.Controls.Add(Me.Label_text_suradnica_y)
        Me.GroupBox_stred_kruznice.Controls.Add(Me.NumericUpDown_Y)
        Me.GroupBox_stred_kruznice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox_stred_kruznice.Location = New System.Drawing.Point(15, 55)
        Me.GroupBox_stred_kruznice.Name = "GroupBox_stred_kruznice"
        Me.GroupBox_stred_kruznice.Size = New System.Drawing.Size(350, 75)
        Me.GroupBox_stred_kruznice.TabIndex = 81
        Me.GroupBox_stred_kruznice.TabStop = False
        Me.GroupBox_stred_kruznice.Text = "Stred kružnice:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 456)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 82
        Me.Button1.Text = "Info"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form_kruznica_setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 491)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox_stred_kruznice)
        Me.Controls.Add(Me.NumericUpDown_dlzka)
        Me.Controls.Add(Me.Label_text_dlzka_obluku)
        Me.Controls.Add(Me.NumericUpDown_Polomer)
        Me.Controls.Add(Me.Label_text_polomer)
        Me.Controls.Add(Me.Button_generuj_novy_id)
        Me.Controls.Add(Me.Label_color_b)
        Me.Controls.Add(Me.Label_color_g)
        Me.Controls.Add(Me.Label_color_r)
        Me.Controls.Add(Me.Panel_FARBA)
        Me.Controls.Add(Me.Label_id)
        Me.Controls.Add(Me.Label_text_id)
        Me.Controls.Add(Me.Label_text_farba)
        Me.Controls.Add(Me.label_index)
        Me.Controls.Add(Me.Label_text_index)
        Me.Controls.Add(Me.ListBox_kotva)
        Me.Controls.Add(Me.Label_text_kotva)
        Me.Controls.Add(Me.NumericUpDown_hrubka_ciary)
        Me.Controls.Add(Me.ComboBox1_TYP_CIARY)
        Me.Controls.Add(Me.TextBox_NAZOV)
        Me.Controls.Add(Me.Label_text_hrubka_ciary)
        Me.Controls.Add(Me.Label_text_typ_ciary)
        Me.Controls.Add(Me.Label_text_nazov)
        Me.Controls.Add(Me.NumericUpDown_RozstupUhol)
        Me.Controls.Add(Me.Label_text_rozstupovy_uhol)
        Me.Controls.Add(Me.NumericUpDown_StartUhol)
        Me.Controls.Add(Me.Label_text_startovaci_uhol)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_kruznica_setting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Nastavenie kružnice"
        Me.TopMost = True
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_RozstupUhol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_StartUhol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Polomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_stred_kruznice.ResumeLayout(False)
        Me.GroupBox_stred_kruznice.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_generuj_novy_id As System.Windows.Forms.Button
    Friend WithEvents Label_color_b As System.Windows.Forms.Label
    Friend WithEvents Label_color_g As System.Windows.Forms.Label
    Friend WithEvents Label_color_r As System.Windows.Forms.Label
    Friend WithEvents Panel_FARBA As System.Windows.Forms.Panel
    Friend WithEvents Label_id As System.Windows.Forms.Label
    Friend WithEvents Label_text_id As System.Windows.Forms.Label
    Friend WithEvents Label_text_farba As System.Windows.Forms.Label
    Friend WithEvents label_index As System.Windows.Forms.Label
    Friend WithEvents Label_text_index As System.Windows.Forms.Label
    Friend WithEvents ListBox_kotva As System.Windows.Forms.ListBox
    Friend WithEvents Label_text_kotva As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_hrubka_ciary As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox1_TYP_CIARY As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_NAZOV As System.Windows.Forms.TextBox
    Friend WithEvents Label_text_hrubka_ciary As System.Windows.Forms.Label
    Friend WithEvents Label_text_typ_ciary As System.Windows.Forms.Label
    Friend WithEvents Label_text_nazov As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_RozstupUhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_rozstupovy_uhol As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_StartUhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_startovaci_uhol As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_suradnica_y As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_suradnica_x As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Polomer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_polomer As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label_text_dlzka_obluku As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_dlzka As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox_stred_kruznice As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
