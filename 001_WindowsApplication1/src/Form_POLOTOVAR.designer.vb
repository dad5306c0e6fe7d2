<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_POLOTOVAR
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
        Me.ComboBox_profily = New System.Windows.Forms.ComboBox()
        Me.Label_PRIDAVOK_X = New System.Windows.Forms.Label()
        Me.Label_pridavok_y = New System.Windows.Forms.Label()
        Me.NumericUpDown_profil_x = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_profil_y = New System.Windows.Forms.NumericUpDown()
        Me.Button_polotovar_ok = New System.Windows.Forms.Button()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.GroupBox_typ_definicie = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_PROFIL = New System.Windows.Forms.Label()
        Me.NumericUpDown_nul_bod_y2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_nul_bod_x2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_nul_bod_y1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_nul_bod_x1 = New System.Windows.Forms.NumericUpDown()
        Me.RadioButton_inkrementalne_ku_nul_bodu = New System.Windows.Forms.RadioButton()
        Me.RadioButton_pridavkom_ku_profilu = New System.Windows.Forms.RadioButton()
        Me.ComboBox_NUL_BOD = New System.Windows.Forms.ComboBox()
        Me.Label_nul_bod = New System.Windows.Forms.Label()
        Me.Label_nazov = New System.Windows.Forms.Label()
        Me.TextBox_polotovar_nazov = New System.Windows.Forms.TextBox()
        Me.NumericUpDown_dolny_z = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_horny_z = New System.Windows.Forms.NumericUpDown()
        Me.Label_pridavok_z_plus = New System.Windows.Forms.Label()
        Me.Label_pridavok_z_minus = New System.Windows.Forms.Label()
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu = New System.Windows.Forms.CheckBox()
        Me.Label_upozornenie = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_profil_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_profil_y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_typ_definicie.SuspendLayout()
        CType(Me.NumericUpDown_nul_bod_y2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nul_bod_x2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nul_bod_y1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nul_bod_x1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dolny_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_horny_z, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBox_profily
        '
        Me.ComboBox_profily.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_profily.FormattingEnabled = True
        Me.ComboBox_profily.Location = New System.Drawing.Point(96, 55)
        Me.ComboBox_profily.Name = "ComboBox_profily"
        Me.ComboBox_profily.Size = New System.Drawing.Size(157, 21)
        Me.ComboBox_profily.TabIndex = 0
        '
        'Label_PRIDAVOK_X
        '
        Me.Label_PRIDAVOK_X.AutoSize = True
        Me.Label_PRIDAVOK_X.Location = New System.Drawing.Point(35, 86)
        Me.Label_PRIDAVOK_X.Name = "Label_PRIDAVOK_X"
        Me.Label_PRIDAVOK_X.Size = New System.Drawing.Size(62, 13)
        Me.Label_PRIDAVOK_X.TabIndex = 2
        Me.Label_PRIDAVOK_X.Text = "Pridavok X:"
        '
        'Label_pridavok_y
        '
        Me.Label_pridavok_y.AutoSize = True
        Me.Label_pridavok_y.Location = New System.Drawing.Point(35, 110)
        Me.Label_pridavok_y.Name = "Label_pridavok_y"
        Me.Label_pridavok_y.Size = New System.Drawing.Size(62, 13)
        Me.Label_pridavok_y.TabIndex = 3
        Me.Label_pridavok_y.Text = "Pridavok Y:"
        '
        'NumericUpDown_profil_x
        '
        Me.NumericUpDown_profil_x.DecimalPlaces = 3
        Me.NumericUpDown_profil_x.Location = New System.Drawing.Point(133, 82)
        Me.NumericUpDown_profil_x.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown_profil_x.Name = "NumericUpDown_profil_x"
        Me.NumericUpDown_profil_x.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_profil_x.TabIndex = 4
        Me.NumericUpDown_profil_x.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NumericUpDown_profil_y
        '
        Me.NumericUpDown_profil_y.DecimalPlaces = 3
        Me.NumericUpDown_profil_y.Location = New System.Drawing.Point(133, 108)
        Me.NumericUpDown_profil_y.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown_profil_y.Name = "NumericUpDown_profil_y"
        Me.NumericUpDown_profil_y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_profil_y.TabIndex = 5
        Me.NumericUpDown_profil_y.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Button_polotovar_ok
        '
        Me.Button_polotovar_ok.Location = New System.Drawing.Point(211, 489)
        Me.Button_polotovar_ok.Name = "Button_polotovar_ok"
        Me.Button_polotovar_ok.Size = New System.Drawing.Size(69, 26)
        Me.Button_polotovar_ok.TabIndex = 6
        Me.Button_polotovar_ok.Text = "Ok"
        Me.Button_polotovar_ok.UseVisualStyleBackColor = True
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(15, 489)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(69, 26)
        Me.Button_zrus.TabIndex = 7
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'GroupBox_typ_definicie
        '
        Me.GroupBox_typ_definicie.Controls.Add(Me.Label11)
        Me.GroupBox_typ_definicie.Controls.Add(Me.Label10)
        Me.GroupBox_typ_definicie.Controls.Add(Me.Label9)
        Me.GroupBox_typ_definicie.Controls.Add(Me.Label8)
        Me.GroupBox_typ_definicie.Controls.Add(Me.Label_PROFIL)
        Me.GroupBox_typ_definicie.Controls.Add(Me.NumericUpDown_nul_bod_y2)
        Me.GroupBox_typ_definicie.Controls.Add(Me.NumericUpDown_nul_bod_x2)
        Me.GroupBox_typ_definicie.Controls.Add(Me.NumericUpDown_nul_bod_y1)
        Me.GroupBox_typ_definicie.Controls.Add(Me.NumericUpDown_nul_bod_x1)
        Me.GroupBox_typ_definicie.Controls.Add(Me.RadioButton_inkrementalne_ku_nul_bodu)
        Me.GroupBox_typ_definicie.Controls.Add(Me.RadioButton_pridavkom_ku_profilu)
        Me.GroupBox_typ_definicie.Controls.Add(Me.ComboBox_profily)
        Me.GroupBox_typ_definicie.Controls.Add(Me.NumericUpDown_profil_y)
        Me.GroupBox_typ_definicie.Controls.Add(Me.NumericUpDown_profil_x)
        Me.GroupBox_typ_definicie.Controls.Add(Me.Label_PRIDAVOK_X)
        Me.GroupBox_typ_definicie.Controls.Add(Me.Label_pridavok_y)
        Me.GroupBox_typ_definicie.Location = New System.Drawing.Point(12, 107)
        Me.GroupBox_typ_definicie.Name = "GroupBox_typ_definicie"
        Me.GroupBox_typ_definicie.Size = New System.Drawing.Size(269, 268)
        Me.GroupBox_typ_definicie.TabIndex = 8
        Me.GroupBox_typ_definicie.TabStop = False
        Me.GroupBox_typ_definicie.Text = "Parametre polotovaru:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(110, 237)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Y2:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(110, 185)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Y1:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(110, 211)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "X2:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(110, 159)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "X1:"
        '
        'Label_PROFIL
        '
        Me.Label_PROFIL.AutoSize = True
        Me.Label_PROFIL.Location = New System.Drawing.Point(12, 58)
        Me.Label_PROFIL.Name = "Label_PROFIL"
        Me.Label_PROFIL.Size = New System.Drawing.Size(33, 13)
        Me.Label_PROFIL.TabIndex = 18
        Me.Label_PROFIL.Text = "Profil:"
        '
        'NumericUpDown_nul_bod_y2
        '
        Me.NumericUpDown_nul_bod_y2.DecimalPlaces = 3
        Me.NumericUpDown_nul_bod_y2.Location = New System.Drawing.Point(133, 235)
        Me.NumericUpDown_nul_bod_y2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nul_bod_y2.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_nul_bod_y2.Name = "NumericUpDown_nul_bod_y2"
        Me.NumericUpDown_nul_bod_y2.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_nul_bod_y2.TabIndex = 17
        Me.NumericUpDown_nul_bod_y2.Value = New Decimal(New Integer() {80, 0, 0, -2147483648})
        '
        'NumericUpDown_nul_bod_x2
        '
        Me.NumericUpDown_nul_bod_x2.DecimalPlaces = 3
        Me.NumericUpDown_nul_bod_x2.Location = New System.Drawing.Point(133, 209)
        Me.NumericUpDown_nul_bod_x2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nul_bod_x2.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_nul_bod_x2.Name = "NumericUpDown_nul_bod_x2"
        Me.NumericUpDown_nul_bod_x2.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_nul_bod_x2.TabIndex = 16
        Me.NumericUpDown_nul_bod_x2.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NumericUpDown_nul_bod_y1
        '
        Me.NumericUpDown_nul_bod_y1.DecimalPlaces = 3
        Me.NumericUpDown_nul_bod_y1.Location = New System.Drawing.Point(133, 183)
        Me.NumericUpDown_nul_bod_y1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nul_bod_y1.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_nul_bod_y1.Name = "NumericUpDown_nul_bod_y1"
        Me.NumericUpDown_nul_bod_y1.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_nul_bod_y1.TabIndex = 15
        Me.NumericUpDown_nul_bod_y1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown_nul_bod_x1
        '
        Me.NumericUpDown_nul_bod_x1.DecimalPlaces = 3
        Me.NumericUpDown_nul_bod_x1.Location = New System.Drawing.Point(133, 157)
        Me.NumericUpDown_nul_bod_x1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nul_bod_x1.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_nul_bod_x1.Name = "NumericUpDown_nul_bod_x1"
        Me.NumericUpDown_nul_bod_x1.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_nul_bod_x1.TabIndex = 8
        Me.NumericUpDown_nul_bod_x1.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'RadioButton_inkrementalne_ku_nul_bodu
        '
        Me.RadioButton_inkrementalne_ku_nul_bodu.AutoSize = True
        Me.RadioButton_inkrementalne_ku_nul_bodu.Location = New System.Drawing.Point(15, 134)
        Me.RadioButton_inkrementalne_ku_nul_bodu.Name = "RadioButton_inkrementalne_ku_nul_bodu"
        Me.RadioButton_inkrementalne_ku_nul_bodu.Size = New System.Drawing.Size(183, 17)
        Me.RadioButton_inkrementalne_ku_nul_bodu.TabIndex = 3
        Me.RadioButton_inkrementalne_ku_nul_bodu.Text = "Inkrementálne ku nulovému bodu"
        Me.RadioButton_inkrementalne_ku_nul_bodu.UseVisualStyleBackColor = True
        '
        'RadioButton_pridavkom_ku_profilu
        '
        Me.RadioButton_pridavkom_ku_profilu.AutoSize = True
        Me.RadioButton_pridavkom_ku_profilu.Checked = True
        Me.RadioButton_pridavkom_ku_profilu.Location = New System.Drawing.Point(15, 32)
        Me.RadioButton_pridavkom_ku_profilu.Name = "RadioButton_pridavkom_ku_profilu"
        Me.RadioButton_pridavkom_ku_profilu.Size = New System.Drawing.Size(121, 17)
        Me.RadioButton_pridavkom_ku_profilu.TabIndex = 2
        Me.RadioButton_pridavkom_ku_profilu.TabStop = True
        Me.RadioButton_pridavkom_ku_profilu.Text = "Pridavkom ku profilu"
        Me.RadioButton_pridavkom_ku_profilu.UseVisualStyleBackColor = True
        '
        'ComboBox_NUL_BOD
        '
        Me.ComboBox_NUL_BOD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NUL_BOD.FormattingEnabled = True
        Me.ComboBox_NUL_BOD.Location = New System.Drawing.Point(123, 80)
        Me.ComboBox_NUL_BOD.Name = "ComboBox_NUL_BOD"
        Me.ComboBox_NUL_BOD.Size = New System.Drawing.Size(157, 21)
        Me.ComboBox_NUL_BOD.TabIndex = 9
        '
        'Label_nul_bod
        '
        Me.Label_nul_bod.AutoSize = True
        Me.Label_nul_bod.Location = New System.Drawing.Point(12, 83)
        Me.Label_nul_bod.Name = "Label_nul_bod"
        Me.Label_nul_bod.Size = New System.Drawing.Size(64, 13)
        Me.Label_nul_bod.TabIndex = 19
        Me.Label_nul_bod.Text = "Nulový bod:"
        '
        'Label_nazov
        '
        Me.Label_nazov.AutoSize = True
        Me.Label_nazov.Location = New System.Drawing.Point(9, 28)
        Me.Label_nazov.Name = "Label_nazov"
        Me.Label_nazov.Size = New System.Drawing.Size(94, 13)
        Me.Label_nazov.TabIndex = 20
        Me.Label_nazov.Text = "Názov polotovaru:"
        '
        'TextBox_polotovar_nazov
        '
        Me.TextBox_polotovar_nazov.Location = New System.Drawing.Point(123, 25)
        Me.TextBox_polotovar_nazov.Name = "TextBox_polotovar_nazov"
        Me.TextBox_polotovar_nazov.Size = New System.Drawing.Size(157, 20)
        Me.TextBox_polotovar_nazov.TabIndex = 21
        Me.TextBox_polotovar_nazov.Text = "POLOTOVAR1"
        '
        'NumericUpDown_dolny_z
        '
        Me.NumericUpDown_dolny_z.DecimalPlaces = 3
        Me.NumericUpDown_dolny_z.Location = New System.Drawing.Point(145, 416)
        Me.NumericUpDown_dolny_z.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown_dolny_z.Name = "NumericUpDown_dolny_z"
        Me.NumericUpDown_dolny_z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_dolny_z.TabIndex = 25
        Me.NumericUpDown_dolny_z.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NumericUpDown_horny_z
        '
        Me.NumericUpDown_horny_z.DecimalPlaces = 3
        Me.NumericUpDown_horny_z.Location = New System.Drawing.Point(145, 390)
        Me.NumericUpDown_horny_z.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown_horny_z.Name = "NumericUpDown_horny_z"
        Me.NumericUpDown_horny_z.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_horny_z.TabIndex = 24
        Me.NumericUpDown_horny_z.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label_pridavok_z_plus
        '
        Me.Label_pridavok_z_plus.AutoSize = True
        Me.Label_pridavok_z_plus.Location = New System.Drawing.Point(20, 392)
        Me.Label_pridavok_z_plus.Name = "Label_pridavok_z_plus"
        Me.Label_pridavok_z_plus.Size = New System.Drawing.Size(89, 13)
        Me.Label_pridavok_z_plus.TabIndex = 22
        Me.Label_pridavok_z_plus.Text = "Pridavok z horný:"
        '
        'Label_pridavok_z_minus
        '
        Me.Label_pridavok_z_minus.AutoSize = True
        Me.Label_pridavok_z_minus.Location = New System.Drawing.Point(20, 418)
        Me.Label_pridavok_z_minus.Name = "Label_pridavok_z_minus"
        Me.Label_pridavok_z_minus.Size = New System.Drawing.Size(99, 13)
        Me.Label_pridavok_z_minus.TabIndex = 23
        Me.Label_pridavok_z_minus.Text = "Pridavok Z spodný:"
        '
        'CheckBox_nevytvarat_polotovar_iba_geometriu
        '
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu.AutoSize = True
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu.Checked = True
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu.Location = New System.Drawing.Point(12, 451)
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu.Name = "CheckBox_nevytvarat_polotovar_iba_geometriu"
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu.Size = New System.Drawing.Size(243, 17)
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu.TabIndex = 26
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu.Text = "Nevitvarať polotovar vložiť iba jeho geometriu."
        Me.CheckBox_nevytvarat_polotovar_iba_geometriu.UseVisualStyleBackColor = True
        '
        'Label_upozornenie
        '
        Me.Label_upozornenie.AutoSize = True
        Me.Label_upozornenie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_upozornenie.ForeColor = System.Drawing.Color.Red
        Me.Label_upozornenie.Location = New System.Drawing.Point(12, 59)
        Me.Label_upozornenie.Name = "Label_upozornenie"
        Me.Label_upozornenie.Size = New System.Drawing.Size(0, 13)
        Me.Label_upozornenie.TabIndex = 27
        '
        'Form_POLOTOVAR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 527)
        Me.Controls.Add(Me.Label_upozornenie)
        Me.Controls.Add(Me.CheckBox_nevytvarat_polotovar_iba_geometriu)
        Me.Controls.Add(Me.NumericUpDown_dolny_z)
        Me.Controls.Add(Me.NumericUpDown_horny_z)
        Me.Controls.Add(Me.Label_pridavok_z_plus)
        Me.Controls.Add(Me.Label_pridavok_z_minus)
        Me.Controls.Add(Me.TextBox_polotovar_nazov)
        Me.Controls.Add(Me.Label_nazov)
        Me.Controls.Add(Me.Label_nul_bod)
        Me.Controls.Add(Me.ComboBox_NUL_BOD)
        Me.Controls.Add(Me.GroupBox_typ_definicie)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.Button_polotovar_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form_POLOTOVAR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Polotovar"
        Me.TopMost = True
        CType(Me.NumericUpDown_profil_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_profil_y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_typ_definicie.ResumeLayout(False)
        Me.GroupBox_typ_definicie.PerformLayout()
        CType(Me.NumericUpDown_nul_bod_y2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nul_bod_x2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nul_bod_y1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nul_bod_x1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dolny_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_horny_z, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox_profily As System.Windows.Forms.ComboBox
    Friend WithEvents Label_PRIDAVOK_X As System.Windows.Forms.Label
    Friend WithEvents Label_pridavok_y As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_profil_x As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_profil_y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_polotovar_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents GroupBox_typ_definicie As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_nul_bod_y2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_nul_bod_x2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_nul_bod_y1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_nul_bod_x1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_inkrementalne_ku_nul_bodu As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_pridavkom_ku_profilu As System.Windows.Forms.RadioButton
    Friend WithEvents Label_PROFIL As System.Windows.Forms.Label
    Friend WithEvents ComboBox_NUL_BOD As System.Windows.Forms.ComboBox
    Friend WithEvents Label_nul_bod As System.Windows.Forms.Label
    Friend WithEvents Label_nazov As System.Windows.Forms.Label
    Friend WithEvents TextBox_polotovar_nazov As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_dolny_z As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_horny_z As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_pridavok_z_plus As System.Windows.Forms.Label
    Friend WithEvents Label_pridavok_z_minus As System.Windows.Forms.Label
    Friend WithEvents CheckBox_nevytvarat_polotovar_iba_geometriu As System.Windows.Forms.CheckBox
    Friend WithEvents Label_upozornenie As System.Windows.Forms.Label
End Class
