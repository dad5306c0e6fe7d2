<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_usecka_seting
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_text_nazov = New System.Windows.Forms.Label()
        Me.Label_text_typ_ciary = New System.Windows.Forms.Label()
        Me.Label_hrubka_ciary = New System.Windows.Forms.Label()
        Me.TextBox_NAZOV = New System.Windows.Forms.TextBox()
        Me.ComboBox1_TYP_CIARY = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_hrubka_ciary = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_kotva = New System.Windows.Forms.Label()
        Me.ListBox_kotva = New System.Windows.Forms.ListBox()
        Me.NumericUpDown_Y2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_X2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Y1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_X1 = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_index = New System.Windows.Forms.Label()
        Me.label_index = New System.Windows.Forms.Label()
        Me.Label_text_farba = New System.Windows.Forms.Label()
        Me.Label_text_id = New System.Windows.Forms.Label()
        Me.Label_id = New System.Windows.Forms.Label()
        Me.Panel_FARBA = New System.Windows.Forms.Panel()
        Me.Label_color_r = New System.Windows.Forms.Label()
        Me.Label_color_g = New System.Windows.Forms.Label()
        Me.Label_color_b = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button_generovat_novy_ID = New System.Windows.Forms.Button()
        Me.Button_inverzia = New System.Windows.Forms.Button()
        Me.Label_text_dlzka = New System.Windows.Forms.Label()
        Me.Label_text_uhol_v_rovine = New System.Windows.Forms.Label()
        Me.NumericUpDown_UHOL_V_ROVINE = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_DLZKA = New System.Windows.Forms.NumericUpDown()
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Y2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_X2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Y1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_X1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_UHOL_V_ROVINE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DLZKA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "X1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(14, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Y1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(14, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "X2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(14, 141)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Y2"
        '
        'Label_text_nazov
        '
        Me.Label_text_nazov.AutoSize = True
        Me.Label_text_nazov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_text_nazov.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_nazov.Location = New System.Drawing.Point(14, 32)
        Me.Label_text_nazov.Name = "Label_text_nazov"
        Me.Label_text_nazov.Size = New System.Drawing.Size(43, 13)
        Me.Label_text_nazov.TabIndex = 12
        Me.Label_text_nazov.Text = "Názov"
        '
        'Label_text_typ_ciary
        '
        Me.Label_text_typ_ciary.AutoSize = True
        Me.Label_text_typ_ciary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_typ_ciary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_typ_ciary.Location = New System.Drawing.Point(12, 226)
        Me.Label_text_typ_ciary.Name = "Label_text_typ_ciary"
        Me.Label_text_typ_ciary.Size = New System.Drawing.Size(50, 13)
        Me.Label_text_typ_ciary.TabIndex = 13
        Me.Label_text_typ_ciary.Text = "Typ čiary"
        '
        'Label_hrubka_ciary
        '
        Me.Label_hrubka_ciary.AutoSize = True
        Me.Label_hrubka_ciary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_hrubka_ciary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_hrubka_ciary.Location = New System.Drawing.Point(12, 252)
        Me.Label_hrubka_ciary.Name = "Label_hrubka_ciary"
        Me.Label_hrubka_ciary.Size = New System.Drawing.Size(67, 13)
        Me.Label_hrubka_ciary.TabIndex = 14
        Me.Label_hrubka_ciary.Text = "Hrubka čiary"
        '
        'TextBox_NAZOV
        '
        Me.TextBox_NAZOV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_NAZOV.Location = New System.Drawing.Point(121, 29)
        Me.TextBox_NAZOV.Name = "TextBox_NAZOV"
        Me.TextBox_NAZOV.Size = New System.Drawing.Size(208, 20)
        Me.TextBox_NAZOV.TabIndex = 15
        '
        'ComboBox1_TYP_CIARY
        '
        Me.ComboBox1_TYP_CIARY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ComboBox1_TYP_CIARY.FormattingEnabled = True
        Me.ComboBox1_TYP_CIARY.Location = New System.Drawing.Point(121, 223)
        Me.ComboBox1_TYP_CIARY.Name = "ComboBox1_TYP_CIARY"
        Me.ComboBox1_TYP_CIARY.Size = New System.Drawing.Size(135, 21)
        Me.ComboBox1_TYP_CIARY.TabIndex = 18
        '
        'NumericUpDown_hrubka_ciary
        '
        Me.NumericUpDown_hrubka_ciary.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_hrubka_ciary.Location = New System.Drawing.Point(121, 250)
        Me.NumericUpDown_hrubka_ciary.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_hrubka_ciary.Name = "NumericUpDown_hrubka_ciary"
        Me.NumericUpDown_hrubka_ciary.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown_hrubka_ciary.TabIndex = 19
        Me.NumericUpDown_hrubka_ciary.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_text_kotva
        '
        Me.Label_text_kotva.AutoSize = True
        Me.Label_text_kotva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_kotva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_kotva.Location = New System.Drawing.Point(12, 276)
        Me.Label_text_kotva.Name = "Label_text_kotva"
        Me.Label_text_kotva.Size = New System.Drawing.Size(35, 13)
        Me.Label_text_kotva.TabIndex = 20
        Me.Label_text_kotva.Text = "Kotva"
        '
        'ListBox_kotva
        '
        Me.ListBox_kotva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ListBox_kotva.FormattingEnabled = True
        Me.ListBox_kotva.Items.AddRange(New Object() {"TRUE", "FALSE"})
        Me.ListBox_kotva.Location = New System.Drawing.Point(121, 276)
        Me.ListBox_kotva.Name = "ListBox_kotva"
        Me.ListBox_kotva.Size = New System.Drawing.Size(74, 30)
        Me.ListBox_kotva.TabIndex = 21
        '
        'NumericUpDown_Y2
        '
        Me.NumericUpDown_Y2.DecimalPlaces = 4
        Me.NumericUpDown_Y2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Y2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Y2.Location = New System.Drawing.Point(121, 139)
        Me.NumericUpDown_Y2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_Y2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_Y2.Name = "NumericUpDown_Y2"
        Me.NumericUpDown_Y2.Size = New System.Drawing.Size(208, 20)
        Me.NumericUpDown_Y2.TabIndex = 8
        '
        'NumericUpDown_X2
        '
        Me.NumericUpDown_X2.DecimalPlaces = 4
        Me.NumericUpDown_X2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_X2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_X2.Location = New System.Drawing.Point(121, 109)
        Me.NumericUpDown_X2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_X2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_X2.Name = "NumericUpDown_X2"
        Me.NumericUpDown_X2.Size = New System.Drawing.Size(208, 20)
        Me.NumericUpDown_X2.TabIndex = 6
        '
        'NumericUpDown_Y1
        '
        Me.NumericUpDown_Y1.DecimalPlaces = 4
        Me.NumericUpDown_Y1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Y1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Y1.Location = New System.Drawing.Point(121, 81)
        Me.NumericUpDown_Y1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_Y1.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_Y1.Name = "NumericUpDown_Y1"
        Me.NumericUpDown_Y1.Size = New System.Drawing.Size(208, 20)
        Me.NumericUpDown_Y1.TabIndex = 4
        '
        'NumericUpDown_X1
        '
        Me.NumericUpDown_X1.DecimalPlaces = 4
        Me.NumericUpDown_X1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_X1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_X1.Location = New System.Drawing.Point(121, 55)
        Me.NumericUpDown_X1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_X1.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_X1.Name = "NumericUpDown_X1"
        Me.NumericUpDown_X1.Size = New System.Drawing.Size(208, 20)
        Me.NumericUpDown_X1.TabIndex = 2
        '
        'Label_text_index
        '
        Me.Label_text_index.AutoSize = True
        Me.Label_text_index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_text_index.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_index.Location = New System.Drawing.Point(14, 9)
        Me.Label_text_index.Name = "Label_text_index"
        Me.Label_text_index.Size = New System.Drawing.Size(38, 13)
        Me.Label_text_index.TabIndex = 24
        Me.Label_text_index.Text = "Index"
        '
        'label_index
        '
        Me.label_index.AutoSize = True
        Me.label_index.Location = New System.Drawing.Point(118, 9)
        Me.label_index.Name = "label_index"
        Me.label_index.Size = New System.Drawing.Size(14, 14)
        Me.label_index.TabIndex = 25
        Me.label_index.Text = "0"
        '
        'Label_text_farba
        '
        Me.Label_text_farba.AutoSize = True
        Me.Label_text_farba.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_farba.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_farba.Location = New System.Drawing.Point(12, 198)
        Me.Label_text_farba.Name = "Label_text_farba"
        Me.Label_text_farba.Size = New System.Drawing.Size(34, 13)
        Me.Label_text_farba.TabIndex = 26
        Me.Label_text_farba.Text = "Farba"
        '
        'Label_text_id
        '
        Me.Label_text_id.AutoSize = True
        Me.Label_text_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_id.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_id.Location = New System.Drawing.Point(14, 324)
        Me.Label_text_id.Name = "Label_text_id"
        Me.Label_text_id.Size = New System.Drawing.Size(18, 13)
        Me.Label_text_id.TabIndex = 27
        Me.Label_text_id.Text = "ID"
        '
        'Label_id
        '
        Me.Label_id.AutoSize = True
        Me.Label_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_id.Location = New System.Drawing.Point(40, 324)
        Me.Label_id.Name = "Label_id"
        Me.Label_id.Size = New System.Drawing.Size(43, 13)
        Me.Label_id.TabIndex = 28
        Me.Label_id.Text = "label_id"
        '
        'Panel_FARBA
        '
        Me.Panel_FARBA.Location = New System.Drawing.Point(121, 196)
        Me.Panel_FARBA.Name = "Panel_FARBA"
        Me.Panel_FARBA.Size = New System.Drawing.Size(105, 21)
        Me.Panel_FARBA.TabIndex = 29
        '
        'Label_color_r
        '
        Me.Label_color_r.AutoSize = True
        Me.Label_color_r.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_color_r.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_color_r.Location = New System.Drawing.Point(232, 198)
        Me.Label_color_r.Name = "Label_color_r"
        Me.Label_color_r.Size = New System.Drawing.Size(24, 13)
        Me.Label_color_r.TabIndex = 31
        Me.Label_color_r.Text = "R=:"
        '
        'Label_color_g
        '
        Me.Label_color_g.AutoSize = True
        Me.Label_color_g.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_color_g.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_color_g.Location = New System.Drawing.Point(263, 198)
        Me.Label_color_g.Name = "Label_color_g"
        Me.Label_color_g.Size = New System.Drawing.Size(24, 13)
        Me.Label_color_g.TabIndex = 33
        Me.Label_color_g.Text = "G=:"
        '
        'Label_color_b
        '
        Me.Label_color_b.AutoSize = True
        Me.Label_color_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_color_b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_color_b.Location = New System.Drawing.Point(297, 198)
        Me.Label_color_b.Name = "Label_color_b"
        Me.Label_color_b.Size = New System.Drawing.Size(23, 13)
        Me.Label_color_b.TabIndex = 35
        Me.Label_color_b.Text = "B=:"
        '
        'Button_generovat_novy_ID
        '
        Me.Button_generovat_novy_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_generovat_novy_ID.Location = New System.Drawing.Point(121, 319)
        Me.Button_generovat_novy_ID.Name = "Button_generovat_novy_ID"
        Me.Button_generovat_novy_ID.Size = New System.Drawing.Size(154, 24)
        Me.Button_generovat_novy_ID.TabIndex = 39
        Me.Button_generovat_novy_ID.Text = "novy nahodny ID"
        Me.Button_generovat_novy_ID.UseVisualStyleBackColor = True
        '
        'Button_inverzia
        '
        Me.Button_inverzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_inverzia.Location = New System.Drawing.Point(121, 165)
        Me.Button_inverzia.Name = "Button_inverzia"
        Me.Button_inverzia.Size = New System.Drawing.Size(207, 25)
        Me.Button_inverzia.TabIndex = 40
        Me.Button_inverzia.Text = "Inverzia AB na BA"
        Me.Button_inverzia.UseVisualStyleBackColor = True
        '
        'Label_text_dlzka
        '
        Me.Label_text_dlzka.AutoSize = True
        Me.Label_text_dlzka.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_text_dlzka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_dlzka.Location = New System.Drawing.Point(13, 377)
        Me.Label_text_dlzka.Name = "Label_text_dlzka"
        Me.Label_text_dlzka.Size = New System.Drawing.Size(43, 13)
        Me.Label_text_dlzka.TabIndex = 41
        Me.Label_text_dlzka.Text = "Dlžka:"
        '
        'Label_text_uhol_v_rovine
        '
        Me.Label_text_uhol_v_rovine.AutoSize = True
        Me.Label_text_uhol_v_rovine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_text_uhol_v_rovine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_text_uhol_v_rovine.Location = New System.Drawing.Point(13, 402)
        Me.Label_text_uhol_v_rovine.Name = "Label_text_uhol_v_rovine"
        Me.Label_text_uhol_v_rovine.Size = New System.Drawing.Size(87, 13)
        Me.Label_text_uhol_v_rovine.TabIndex = 43
        Me.Label_text_uhol_v_rovine.Text = "Uhol v rovine:"
        '
        'NumericUpDown_UHOL_V_ROVINE
        '
        Me.NumericUpDown_UHOL_V_ROVINE.DecimalPlaces = 14
        Me.NumericUpDown_UHOL_V_ROVINE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_UHOL_V_ROVINE.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_UHOL_V_ROVINE.Location = New System.Drawing.Point(120, 399)
        Me.NumericUpDown_UHOL_V_ROVINE.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_UHOL_V_ROVINE.Name = "NumericUpDown_UHOL_V_ROVINE"
        Me.NumericUpDown_UHOL_V_ROVINE.Size = New System.Drawing.Size(208, 20)
        Me.NumericUpDown_UHOL_V_ROVINE.TabIndex = 45
        '
        'NumericUpDown_DLZKA
        '
        Me.NumericUpDown_DLZKA.DecimalPlaces = 14
        Me.NumericUpDown_DLZKA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_DLZKA.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DLZKA.Location = New System.Drawing.Point(120, 371)
        Me.NumericUpDown_DLZKA.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_DLZKA.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_DLZKA.Name = "NumericUpDown_DLZKA"
        Me.NumericUpDown_DLZKA.Size = New System.Drawing.Size(208, 20)
        Me.NumericUpDown_DLZKA.TabIndex = 44
        Me.NumericUpDown_DLZKA.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'Form_usecka_seting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 432)
        Me.Controls.Add(Me.NumericUpDown_UHOL_V_ROVINE)
        Me.Controls.Add(Me.NumericUpDown_DLZKA)
        Me.Controls.Add(Me.Label_text_uhol_v_rovine)
        Me.Controls.Add(Me.Label_text_dlzka)
        Me.Controls.Add(Me.Button_inverzia)
        Me.Controls.Add(Me.Button_generovat_novy_ID)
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
        Me.Controls.Add(Me.Label_hrubka_ciary)
        Me.Controls.Add(Me.Label_text_typ_ciary)
        Me.Controls.Add(Me.Label_text_nazov)
        Me.Controls.Add(Me.NumericUpDown_Y2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDown_X2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericUpDown_Y1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown_X1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_usecka_seting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Nastavenie priamka"
        Me.TopMost = True
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Y2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_X2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Y1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_X1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_UHOL_V_ROVINE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DLZKA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_text_nazov As System.Windows.Forms.Label
    Friend WithEvents Label_text_typ_ciary As System.Windows.Forms.Label
    Friend WithEvents Label_hrubka_ciary As System.Windows.Forms.Label
    Friend WithEvents TextBox_NAZOV As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1_TYP_CIARY As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_hrubka_ciary As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_kotva As System.Windows.Forms.Label
    Friend WithEvents ListBox_kotva As System.Windows.Forms.ListBox
    Friend WithEvents NumericUpDown_Y2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_X2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Y1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_X1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_index As System.Windows.Forms.Label
    Friend WithEvents label_index As System.Windows.Forms.Label
    Friend WithEvents Label_text_farba As System.Windows.Forms.Label
    Friend WithEvents Label_text_id As System.Windows.Forms.Label
    Friend WithEvents Label_id As System.Windows.Forms.Label
    Friend WithEvents Panel_FARBA As System.Windows.Forms.Panel
    Friend WithEvents Label_color_r As System.Windows.Forms.Label
    Friend WithEvents Label_color_g As System.Windows.Forms.Label
    Friend WithEvents Label_color_b As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button_generovat_novy_ID As System.Windows.Forms.Button
    Friend WithEvents Button_inverzia As System.Windows.Forms.Button
    Friend WithEvents Label_text_dlzka As System.Windows.Forms.Label
    Friend WithEvents Label_text_uhol_v_rovine As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_UHOL_V_ROVINE As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_DLZKA As System.Windows.Forms.NumericUpDown
End Class
