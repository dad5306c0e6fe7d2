<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OPERACIE_NAVRTAT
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
        Me.Label_prejazd = New System.Windows.Forms.Label()
        Me.Label_nabeh = New System.Windows.Forms.Label()
        Me.Label_cielova_hlbka = New System.Windows.Forms.Label()
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_nabeh = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_casova_vydrz = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_casova_vydrz = New System.Windows.Forms.NumericUpDown()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label_otvory = New System.Windows.Forms.Label()
        Me.NumericUpDown_posuv_f = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_otacky_s = New System.Windows.Forms.NumericUpDown()
        Me.Label_posuv = New System.Windows.Forms.Label()
        Me.Label_otacky = New System.Windows.Forms.Label()
        Me.TextBox_nazov_operacie = New System.Windows.Forms.TextBox()
        Me.Label_nazov_operacie = New System.Windows.Forms.Label()
        Me.GroupBox_navratova_rovina = New System.Windows.Forms.GroupBox()
        Me.RadioButton_navrat_na_nabeh = New System.Windows.Forms.RadioButton()
        Me.RadioButton_navrat_na_prejazd = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown_startovacia_rovina = New System.Windows.Forms.NumericUpDown()
        Me.Label_startovacia_rovina = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_casova_vydrz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_posuv_f, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_otacky_s, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_navratova_rovina.SuspendLayout()
        CType(Me.NumericUpDown_startovacia_rovina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_prejazd
        '
        Me.Label_prejazd.AutoSize = True
        Me.Label_prejazd.Location = New System.Drawing.Point(9, 52)
        Me.Label_prejazd.Name = "Label_prejazd"
        Me.Label_prejazd.Size = New System.Drawing.Size(45, 13)
        Me.Label_prejazd.TabIndex = 0
        Me.Label_prejazd.Text = "Prejazd:"
        '
        'Label_nabeh
        '
        Me.Label_nabeh.AutoSize = True
        Me.Label_nabeh.Location = New System.Drawing.Point(8, 142)
        Me.Label_nabeh.Name = "Label_nabeh"
        Me.Label_nabeh.Size = New System.Drawing.Size(42, 13)
        Me.Label_nabeh.TabIndex = 1
        Me.Label_nabeh.Text = "Nábeh:"
        '
        'Label_cielova_hlbka
        '
        Me.Label_cielova_hlbka.AutoSize = True
        Me.Label_cielova_hlbka.Location = New System.Drawing.Point(12, 104)
        Me.Label_cielova_hlbka.Name = "Label_cielova_hlbka"
        Me.Label_cielova_hlbka.Size = New System.Drawing.Size(74, 13)
        Me.Label_cielova_hlbka.TabIndex = 2
        Me.Label_cielova_hlbka.Text = "Cielova hlbka:"
        '
        'NumericUpDown_prejazd
        '
        Me.NumericUpDown_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(123, 50)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_prejazd.TabIndex = 3
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDown_nabeh
        '
        Me.NumericUpDown_nabeh.DecimalPlaces = 3
        Me.NumericUpDown_nabeh.Location = New System.Drawing.Point(122, 140)
        Me.NumericUpDown_nabeh.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_nabeh.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_nabeh.Name = "NumericUpDown_nabeh"
        Me.NumericUpDown_nabeh.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_nabeh.TabIndex = 4
        Me.NumericUpDown_nabeh.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(122, 102)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 5
        Me.NumericUpDown_cielova_hlbka.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'CheckBox_casova_vydrz
        '
        Me.CheckBox_casova_vydrz.AutoSize = True
        Me.CheckBox_casova_vydrz.Location = New System.Drawing.Point(11, 178)
        Me.CheckBox_casova_vydrz.Name = "CheckBox_casova_vydrz"
        Me.CheckBox_casova_vydrz.Size = New System.Drawing.Size(198, 17)
        Me.CheckBox_casova_vydrz.TabIndex = 6
        Me.CheckBox_casova_vydrz.Text = "S časoou vydržou na dne: (mili/sec.)"
        Me.CheckBox_casova_vydrz.UseVisualStyleBackColor = True
        '
        'NumericUpDown_casova_vydrz
        '
        Me.NumericUpDown_casova_vydrz.DecimalPlaces = 3
        Me.NumericUpDown_casova_vydrz.Location = New System.Drawing.Point(122, 201)
        Me.NumericUpDown_casova_vydrz.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_casova_vydrz.Name = "NumericUpDown_casova_vydrz"
        Me.NumericUpDown_casova_vydrz.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_casova_vydrz.TabIndex = 7
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(139, 470)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 9
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(8, 470)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrusit.TabIndex = 10
        Me.Button_zrusit.Text = "Zrusit"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(11, 370)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(202, 94)
        Me.ListBox1.TabIndex = 11
        '
        'Label_otvory
        '
        Me.Label_otvory.AutoSize = True
        Me.Label_otvory.Location = New System.Drawing.Point(8, 354)
        Me.Label_otvory.Name = "Label_otvory"
        Me.Label_otvory.Size = New System.Drawing.Size(41, 13)
        Me.Label_otvory.TabIndex = 12
        Me.Label_otvory.Text = "Otvory:"
        '
        'NumericUpDown_posuv_f
        '
        Me.NumericUpDown_posuv_f.DecimalPlaces = 3
        Me.NumericUpDown_posuv_f.Location = New System.Drawing.Point(123, 253)
        Me.NumericUpDown_posuv_f.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_posuv_f.Name = "NumericUpDown_posuv_f"
        Me.NumericUpDown_posuv_f.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_posuv_f.TabIndex = 16
        Me.NumericUpDown_posuv_f.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'NumericUpDown_otacky_s
        '
        Me.NumericUpDown_otacky_s.DecimalPlaces = 3
        Me.NumericUpDown_otacky_s.Location = New System.Drawing.Point(123, 227)
        Me.NumericUpDown_otacky_s.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_otacky_s.Name = "NumericUpDown_otacky_s"
        Me.NumericUpDown_otacky_s.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_otacky_s.TabIndex = 15
        Me.NumericUpDown_otacky_s.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label_posuv
        '
        Me.Label_posuv.AutoSize = True
        Me.Label_posuv.Location = New System.Drawing.Point(9, 255)
        Me.Label_posuv.Name = "Label_posuv"
        Me.Label_posuv.Size = New System.Drawing.Size(40, 13)
        Me.Label_posuv.TabIndex = 14
        Me.Label_posuv.Text = "Posuv:"
        '
        'Label_otacky
        '
        Me.Label_otacky.AutoSize = True
        Me.Label_otacky.Location = New System.Drawing.Point(9, 229)
        Me.Label_otacky.Name = "Label_otacky"
        Me.Label_otacky.Size = New System.Drawing.Size(44, 13)
        Me.Label_otacky.TabIndex = 13
        Me.Label_otacky.Text = "Otáčky:"
        '
        'TextBox_nazov_operacie
        '
        Me.TextBox_nazov_operacie.Location = New System.Drawing.Point(99, 14)
        Me.TextBox_nazov_operacie.Name = "TextBox_nazov_operacie"
        Me.TextBox_nazov_operacie.Size = New System.Drawing.Size(115, 20)
        Me.TextBox_nazov_operacie.TabIndex = 17
        Me.TextBox_nazov_operacie.Text = "NAVRTAT OTVORY"
        '
        'Label_nazov_operacie
        '
        Me.Label_nazov_operacie.AutoSize = True
        Me.Label_nazov_operacie.Location = New System.Drawing.Point(8, 17)
        Me.Label_nazov_operacie.Name = "Label_nazov_operacie"
        Me.Label_nazov_operacie.Size = New System.Drawing.Size(85, 13)
        Me.Label_nazov_operacie.TabIndex = 18
        Me.Label_nazov_operacie.Text = "Názov operácie:"
        '
        'GroupBox_navratova_rovina
        '
        Me.GroupBox_navratova_rovina.Controls.Add(Me.RadioButton_navrat_na_nabeh)
        Me.GroupBox_navratova_rovina.Controls.Add(Me.RadioButton_navrat_na_prejazd)
        Me.GroupBox_navratova_rovina.Location = New System.Drawing.Point(8, 279)
        Me.GroupBox_navratova_rovina.Name = "GroupBox_navratova_rovina"
        Me.GroupBox_navratova_rovina.Size = New System.Drawing.Size(202, 72)
        Me.GroupBox_navratova_rovina.TabIndex = 19
        Me.GroupBox_navratova_rovina.TabStop = False
        Me.GroupBox_navratova_rovina.Text = "Návratová rovina:"
        '
        'RadioButton_navrat_na_nabeh
        '
        Me.RadioButton_navrat_na_nabeh.AutoSize = True
        Me.RadioButton_navrat_na_nabeh.Location = New System.Drawing.Point(21, 42)
        Me.RadioButton_navrat_na_nabeh.Name = "RadioButton_navrat_na_nabeh"
        Me.RadioButton_navrat_na_nabeh.Size = New System.Drawing.Size(105, 17)
        Me.RadioButton_navrat_na_nabeh.TabIndex = 1
        Me.RadioButton_navrat_na_nabeh.Text = "Návrat na nábeh"
        Me.RadioButton_navrat_na_nabeh.UseVisualStyleBackColor = True
        '
        'RadioButton_navrat_na_prejazd
        '
        Me.RadioButton_navrat_na_prejazd.AutoSize = True
        Me.RadioButton_navrat_na_prejazd.Checked = True
        Me.RadioButton_navrat_na_prejazd.Location = New System.Drawing.Point(21, 19)
        Me.RadioButton_navrat_na_prejazd.Name = "RadioButton_navrat_na_prejazd"
        Me.RadioButton_navrat_na_prejazd.Size = New System.Drawing.Size(109, 17)
        Me.RadioButton_navrat_na_prejazd.TabIndex = 0
        Me.RadioButton_navrat_na_prejazd.TabStop = True
        Me.RadioButton_navrat_na_prejazd.Text = "Návrat na prejazd"
        Me.RadioButton_navrat_na_prejazd.UseVisualStyleBackColor = True
        '
        'NumericUpDown_startovacia_rovina
        '
        Me.NumericUpDown_startovacia_rovina.DecimalPlaces = 3
        Me.NumericUpDown_startovacia_rovina.Location = New System.Drawing.Point(123, 76)
        Me.NumericUpDown_startovacia_rovina.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_startovacia_rovina.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_startovacia_rovina.Name = "NumericUpDown_startovacia_rovina"
        Me.NumericUpDown_startovacia_rovina.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_startovacia_rovina.TabIndex = 21
        '
        'Label_startovacia_rovina
        '
        Me.Label_startovacia_rovina.AutoSize = True
        Me.Label_startovacia_rovina.Location = New System.Drawing.Point(9, 78)
        Me.Label_startovacia_rovina.Name = "Label_startovacia_rovina"
        Me.Label_startovacia_rovina.Size = New System.Drawing.Size(96, 13)
        Me.Label_startovacia_rovina.TabIndex = 20
        Me.Label_startovacia_rovina.Text = "Startovacia rovina:"
        '
        'Form_OPERACIE_NAVRTAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(227, 505)
        Me.Controls.Add(Me.NumericUpDown_startovacia_rovina)
        Me.Controls.Add(Me.Label_startovacia_rovina)
        Me.Controls.Add(Me.GroupBox_navratova_rovina)
        Me.Controls.Add(Me.Label_nazov_operacie)
        Me.Controls.Add(Me.TextBox_nazov_operacie)
        Me.Controls.Add(Me.NumericUpDown_posuv_f)
        Me.Controls.Add(Me.NumericUpDown_otacky_s)
        Me.Controls.Add(Me.Label_posuv)
        Me.Controls.Add(Me.Label_otacky)
        Me.Controls.Add(Me.Label_otvory)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.NumericUpDown_casova_vydrz)
        Me.Controls.Add(Me.CheckBox_casova_vydrz)
        Me.Controls.Add(Me.NumericUpDown_cielova_hlbka)
        Me.Controls.Add(Me.NumericUpDown_nabeh)
        Me.Controls.Add(Me.NumericUpDown_prejazd)
        Me.Controls.Add(Me.Label_cielova_hlbka)
        Me.Controls.Add(Me.Label_nabeh)
        Me.Controls.Add(Me.Label_prejazd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_OPERACIE_NAVRTAT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Navrtat"
        Me.TopMost = True
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_casova_vydrz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_posuv_f, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_otacky_s, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_navratova_rovina.ResumeLayout(False)
        Me.GroupBox_navratova_rovina.PerformLayout()
        CType(Me.NumericUpDown_startovacia_rovina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_prejazd As System.Windows.Forms.Label
    Friend WithEvents Label_nabeh As System.Windows.Forms.Label
    Friend WithEvents Label_cielova_hlbka As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_nabeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_casova_vydrz As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_casova_vydrz As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label_otvory As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_posuv_f As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_otacky_s As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv As System.Windows.Forms.Label
    Friend WithEvents Label_otacky As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_operacie As System.Windows.Forms.TextBox
    Friend WithEvents Label_nazov_operacie As System.Windows.Forms.Label
    Friend WithEvents GroupBox_navratova_rovina As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_navrat_na_nabeh As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_navrat_na_prejazd As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown_startovacia_rovina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_startovacia_rovina As System.Windows.Forms.Label
End Class
