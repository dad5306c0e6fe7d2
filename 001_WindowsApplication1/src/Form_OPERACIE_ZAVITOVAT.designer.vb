<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OPERACIE_ZAVITOVAT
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
        Me.GroupBox_typ_prejazdu = New System.Windows.Forms.GroupBox()
        Me.RadioButton_navrat_na_nabeh = New System.Windows.Forms.RadioButton()
        Me.RadioButton_navrat_na_prejazd = New System.Windows.Forms.RadioButton()
        Me.Label_nazov_operacie = New System.Windows.Forms.Label()
        Me.TextBox_nazov_operacie = New System.Windows.Forms.TextBox()
        Me.NumericUpDown_posuv_f = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_otacky_s = New System.Windows.Forms.NumericUpDown()
        Me.Label_posuv = New System.Windows.Forms.Label()
        Me.Label_otacky = New System.Windows.Forms.Label()
        Me.Label_zavit = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.NumericUpDown_casova_vydrz = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_casova_vydrz = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_nabeh = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.Label_cielova_hlbka = New System.Windows.Forms.Label()
        Me.Label_nabeh = New System.Windows.Forms.Label()
        Me.Label_prejazd = New System.Windows.Forms.Label()
        Me.NumericUpDown_odmeriavacia_rovina = New System.Windows.Forms.NumericUpDown()
        Me.Label_odmeriavacia_rovina = New System.Windows.Forms.Label()
        Me.RadioButton_posuvom = New System.Windows.Forms.RadioButton()
        Me.Label_casova_vydrz = New System.Windows.Forms.Label()
        Me.RadioButton_stupanim = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown_stupanie_p = New System.Windows.Forms.NumericUpDown()
        Me.Label_stupanie = New System.Windows.Forms.Label()
        Me.Label_definicia_stupania = New System.Windows.Forms.Label()
        Me.GroupBox_typ_prejazdu.SuspendLayout()
        CType(Me.NumericUpDown_posuv_f, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_otacky_s, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_casova_vydrz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_odmeriavacia_rovina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_stupanie_p, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_typ_prejazdu
        '
        Me.GroupBox_typ_prejazdu.Controls.Add(Me.RadioButton_navrat_na_nabeh)
        Me.GroupBox_typ_prejazdu.Controls.Add(Me.RadioButton_navrat_na_prejazd)
        Me.GroupBox_typ_prejazdu.Location = New System.Drawing.Point(16, 359)
        Me.GroupBox_typ_prejazdu.Name = "GroupBox_typ_prejazdu"
        Me.GroupBox_typ_prejazdu.Size = New System.Drawing.Size(202, 72)
        Me.GroupBox_typ_prejazdu.TabIndex = 38
        Me.GroupBox_typ_prejazdu.TabStop = False
        Me.GroupBox_typ_prejazdu.Text = "Návrat na konci cyklut:"
        '
        'RadioButton_navrat_na_nabeh
        '
        Me.RadioButton_navrat_na_nabeh.AutoSize = True
        Me.RadioButton_navrat_na_nabeh.Location = New System.Drawing.Point(9, 42)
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
        Me.RadioButton_navrat_na_prejazd.Location = New System.Drawing.Point(9, 19)
        Me.RadioButton_navrat_na_prejazd.Name = "RadioButton_navrat_na_prejazd"
        Me.RadioButton_navrat_na_prejazd.Size = New System.Drawing.Size(109, 17)
        Me.RadioButton_navrat_na_prejazd.TabIndex = 0
        Me.RadioButton_navrat_na_prejazd.TabStop = True
        Me.RadioButton_navrat_na_prejazd.Text = "Návrat na prejazd"
        Me.RadioButton_navrat_na_prejazd.UseVisualStyleBackColor = True
        '
        'Label_nazov_operacie
        '
        Me.Label_nazov_operacie.AutoSize = True
        Me.Label_nazov_operacie.Location = New System.Drawing.Point(12, 18)
        Me.Label_nazov_operacie.Name = "Label_nazov_operacie"
        Me.Label_nazov_operacie.Size = New System.Drawing.Size(85, 13)
        Me.Label_nazov_operacie.TabIndex = 37
        Me.Label_nazov_operacie.Text = "Názov operácie:"
        '
        'TextBox_nazov_operacie
        '
        Me.TextBox_nazov_operacie.Location = New System.Drawing.Point(103, 15)
        Me.TextBox_nazov_operacie.Name = "TextBox_nazov_operacie"
        Me.TextBox_nazov_operacie.Size = New System.Drawing.Size(115, 20)
        Me.TextBox_nazov_operacie.TabIndex = 36
        Me.TextBox_nazov_operacie.Text = "ZAVITOVAT"
        '
        'NumericUpDown_posuv_f
        '
        Me.NumericUpDown_posuv_f.DecimalPlaces = 3
        Me.NumericUpDown_posuv_f.Location = New System.Drawing.Point(127, 239)
        Me.NumericUpDown_posuv_f.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_posuv_f.Name = "NumericUpDown_posuv_f"
        Me.NumericUpDown_posuv_f.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_posuv_f.TabIndex = 35
        Me.NumericUpDown_posuv_f.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NumericUpDown_otacky_s
        '
        Me.NumericUpDown_otacky_s.DecimalPlaces = 3
        Me.NumericUpDown_otacky_s.Location = New System.Drawing.Point(127, 155)
        Me.NumericUpDown_otacky_s.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_otacky_s.Name = "NumericUpDown_otacky_s"
        Me.NumericUpDown_otacky_s.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_otacky_s.TabIndex = 34
        Me.NumericUpDown_otacky_s.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Label_posuv
        '
        Me.Label_posuv.AutoSize = True
        Me.Label_posuv.Location = New System.Drawing.Point(29, 241)
        Me.Label_posuv.Name = "Label_posuv"
        Me.Label_posuv.Size = New System.Drawing.Size(40, 13)
        Me.Label_posuv.TabIndex = 33
        Me.Label_posuv.Text = "Posuv:"
        '
        'Label_otacky
        '
        Me.Label_otacky.AutoSize = True
        Me.Label_otacky.Location = New System.Drawing.Point(12, 157)
        Me.Label_otacky.Name = "Label_otacky"
        Me.Label_otacky.Size = New System.Drawing.Size(44, 13)
        Me.Label_otacky.TabIndex = 32
        Me.Label_otacky.Text = "Otáčky:"
        '
        'Label_zavit
        '
        Me.Label_zavit.AutoSize = True
        Me.Label_zavit.Location = New System.Drawing.Point(16, 434)
        Me.Label_zavit.Name = "Label_zavit"
        Me.Label_zavit.Size = New System.Drawing.Size(34, 13)
        Me.Label_zavit.TabIndex = 31
        Me.Label_zavit.Text = "Závit:"
        '
        'ListBox1
        '
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(16, 450)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(202, 94)
        Me.ListBox1.TabIndex = 30
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(19, 550)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrusit.TabIndex = 29
        Me.Button_zrusit.Text = "Zrusit"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(148, 550)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 28
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'NumericUpDown_casova_vydrz
        '
        Me.NumericUpDown_casova_vydrz.DecimalPlaces = 3
        Me.NumericUpDown_casova_vydrz.Location = New System.Drawing.Point(132, 333)
        Me.NumericUpDown_casova_vydrz.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_casova_vydrz.Name = "NumericUpDown_casova_vydrz"
        Me.NumericUpDown_casova_vydrz.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_casova_vydrz.TabIndex = 27
        Me.NumericUpDown_casova_vydrz.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'CheckBox_casova_vydrz
        '
        Me.CheckBox_casova_vydrz.AutoSize = True
        Me.CheckBox_casova_vydrz.Location = New System.Drawing.Point(21, 310)
        Me.CheckBox_casova_vydrz.Name = "CheckBox_casova_vydrz"
        Me.CheckBox_casova_vydrz.Size = New System.Drawing.Size(198, 17)
        Me.CheckBox_casova_vydrz.TabIndex = 26
        Me.CheckBox_casova_vydrz.Text = "S časoou vydržou na dne: (mili/sec.)"
        Me.CheckBox_casova_vydrz.UseVisualStyleBackColor = True
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(127, 119)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 25
        Me.NumericUpDown_cielova_hlbka.Value = New Decimal(New Integer() {20, 0, 0, -2147483648})
        '
        'NumericUpDown_nabeh
        '
        Me.NumericUpDown_nabeh.DecimalPlaces = 3
        Me.NumericUpDown_nabeh.Location = New System.Drawing.Point(127, 93)
        Me.NumericUpDown_nabeh.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_nabeh.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_nabeh.Name = "NumericUpDown_nabeh"
        Me.NumericUpDown_nabeh.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_nabeh.TabIndex = 24
        Me.NumericUpDown_nabeh.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDown_prejazd
        '
        Me.NumericUpDown_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(127, 41)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_prejazd.TabIndex = 23
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label_cielova_hlbka
        '
        Me.Label_cielova_hlbka.AutoSize = True
        Me.Label_cielova_hlbka.Location = New System.Drawing.Point(12, 121)
        Me.Label_cielova_hlbka.Name = "Label_cielova_hlbka"
        Me.Label_cielova_hlbka.Size = New System.Drawing.Size(74, 13)
        Me.Label_cielova_hlbka.TabIndex = 22
        Me.Label_cielova_hlbka.Text = "Cielova hlbka:"
        '
        'Label_nabeh
        '
        Me.Label_nabeh.AutoSize = True
        Me.Label_nabeh.Location = New System.Drawing.Point(12, 95)
        Me.Label_nabeh.Name = "Label_nabeh"
        Me.Label_nabeh.Size = New System.Drawing.Size(42, 13)
        Me.Label_nabeh.TabIndex = 21
        Me.Label_nabeh.Text = "Nábeh:"
        '
        'Label_prejazd
        '
        Me.Label_prejazd.AutoSize = True
        Me.Label_prejazd.Location = New System.Drawing.Point(12, 43)
        Me.Label_prejazd.Name = "Label_prejazd"
        Me.Label_prejazd.Size = New System.Drawing.Size(45, 13)
        Me.Label_prejazd.TabIndex = 20
        Me.Label_prejazd.Text = "Prejazd:"
        '
        'NumericUpDown_odmeriavacia_rovina
        '
        Me.NumericUpDown_odmeriavacia_rovina.DecimalPlaces = 3
        Me.NumericUpDown_odmeriavacia_rovina.Location = New System.Drawing.Point(127, 67)
        Me.NumericUpDown_odmeriavacia_rovina.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_odmeriavacia_rovina.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_odmeriavacia_rovina.Name = "NumericUpDown_odmeriavacia_rovina"
        Me.NumericUpDown_odmeriavacia_rovina.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_odmeriavacia_rovina.TabIndex = 40
        Me.NumericUpDown_odmeriavacia_rovina.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label_odmeriavacia_rovina
        '
        Me.Label_odmeriavacia_rovina.AutoSize = True
        Me.Label_odmeriavacia_rovina.Location = New System.Drawing.Point(12, 69)
        Me.Label_odmeriavacia_rovina.Name = "Label_odmeriavacia_rovina"
        Me.Label_odmeriavacia_rovina.Size = New System.Drawing.Size(104, 13)
        Me.Label_odmeriavacia_rovina.TabIndex = 39
        Me.Label_odmeriavacia_rovina.Text = "Odmeriavacia rovina"
        '
        'RadioButton_posuvom
        '
        Me.RadioButton_posuvom.AutoSize = True
        Me.RadioButton_posuvom.Checked = True
        Me.RadioButton_posuvom.Location = New System.Drawing.Point(26, 205)
        Me.RadioButton_posuvom.Name = "RadioButton_posuvom"
        Me.RadioButton_posuvom.Size = New System.Drawing.Size(69, 17)
        Me.RadioButton_posuvom.TabIndex = 36
        Me.RadioButton_posuvom.TabStop = True
        Me.RadioButton_posuvom.Text = "Posuvom"
        Me.RadioButton_posuvom.UseVisualStyleBackColor = True
        '
        'Label_casova_vydrz
        '
        Me.Label_casova_vydrz.AutoSize = True
        Me.Label_casova_vydrz.Location = New System.Drawing.Point(39, 335)
        Me.Label_casova_vydrz.Name = "Label_casova_vydrz"
        Me.Label_casova_vydrz.Size = New System.Drawing.Size(74, 13)
        Me.Label_casova_vydrz.TabIndex = 42
        Me.Label_casova_vydrz.Text = "Casová vydrž:"
        '
        'RadioButton_stupanim
        '
        Me.RadioButton_stupanim.AutoSize = True
        Me.RadioButton_stupanim.Location = New System.Drawing.Point(127, 205)
        Me.RadioButton_stupanim.Name = "RadioButton_stupanim"
        Me.RadioButton_stupanim.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton_stupanim.TabIndex = 37
        Me.RadioButton_stupanim.Text = "Stúpaním"
        Me.RadioButton_stupanim.UseVisualStyleBackColor = True
        '
        'NumericUpDown_stupanie_p
        '
        Me.NumericUpDown_stupanie_p.DecimalPlaces = 3
        Me.NumericUpDown_stupanie_p.Location = New System.Drawing.Point(127, 265)
        Me.NumericUpDown_stupanie_p.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_stupanie_p.Name = "NumericUpDown_stupanie_p"
        Me.NumericUpDown_stupanie_p.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_stupanie_p.TabIndex = 39
        Me.NumericUpDown_stupanie_p.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label_stupanie
        '
        Me.Label_stupanie.AutoSize = True
        Me.Label_stupanie.Location = New System.Drawing.Point(29, 267)
        Me.Label_stupanie.Name = "Label_stupanie"
        Me.Label_stupanie.Size = New System.Drawing.Size(52, 13)
        Me.Label_stupanie.TabIndex = 38
        Me.Label_stupanie.Text = "Stúpanie:"
        '
        'Label_definicia_stupania
        '
        Me.Label_definicia_stupania.AutoSize = True
        Me.Label_definicia_stupania.Location = New System.Drawing.Point(23, 189)
        Me.Label_definicia_stupania.Name = "Label_definicia_stupania"
        Me.Label_definicia_stupania.Size = New System.Drawing.Size(96, 13)
        Me.Label_definicia_stupania.TabIndex = 43
        Me.Label_definicia_stupania.Text = "Definícia stúpania:"
        '
        'Form_OPERACIE_ZAVITOVAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(236, 587)
        Me.Controls.Add(Me.Label_definicia_stupania)
        Me.Controls.Add(Me.NumericUpDown_stupanie_p)
        Me.Controls.Add(Me.Label_casova_vydrz)
        Me.Controls.Add(Me.Label_stupanie)
        Me.Controls.Add(Me.NumericUpDown_posuv_f)
        Me.Controls.Add(Me.Label_posuv)
        Me.Controls.Add(Me.RadioButton_stupanim)
        Me.Controls.Add(Me.NumericUpDown_odmeriavacia_rovina)
        Me.Controls.Add(Me.RadioButton_posuvom)
        Me.Controls.Add(Me.Label_odmeriavacia_rovina)
        Me.Controls.Add(Me.GroupBox_typ_prejazdu)
        Me.Controls.Add(Me.Label_nazov_operacie)
        Me.Controls.Add(Me.TextBox_nazov_operacie)
        Me.Controls.Add(Me.NumericUpDown_otacky_s)
        Me.Controls.Add(Me.Label_otacky)
        Me.Controls.Add(Me.Label_zavit)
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
        Me.Name = "Form_OPERACIE_ZAVITOVAT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zavitovat"
        Me.TopMost = True
        Me.GroupBox_typ_prejazdu.ResumeLayout(False)
        Me.GroupBox_typ_prejazdu.PerformLayout()
        CType(Me.NumericUpDown_posuv_f, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_otacky_s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_casova_vydrz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_odmeriavacia_rovina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_stupanie_p, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox_typ_prejazdu As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_navrat_na_nabeh As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_navrat_na_prejazd As System.Windows.Forms.RadioButton
    Friend WithEvents Label_nazov_operacie As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_operacie As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown_posuv_f As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_otacky_s As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv As System.Windows.Forms.Label
    Friend WithEvents Label_otacky As System.Windows.Forms.Label
    Friend WithEvents Label_zavit As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_casova_vydrz As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_casova_vydrz As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_nabeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_cielova_hlbka As System.Windows.Forms.Label
    Friend WithEvents Label_nabeh As System.Windows.Forms.Label
    Friend WithEvents Label_prejazd As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_odmeriavacia_rovina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_odmeriavacia_rovina As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_stupanie_p As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_stupanie As System.Windows.Forms.Label
    Friend WithEvents RadioButton_stupanim As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_posuvom As System.Windows.Forms.RadioButton
    Friend WithEvents Label_casova_vydrz As System.Windows.Forms.Label
    Friend WithEvents Label_definicia_stupania As System.Windows.Forms.Label
End Class
