<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OPERACIE_DEGRESIVNE_VRTAT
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
        Me.GroupBox_rovina_prejazdu = New System.Windows.Forms.GroupBox()
        Me.RadioButton_navrat_na_nabeh = New System.Windows.Forms.RadioButton()
        Me.RadioButton_navrat_na_prejazd = New System.Windows.Forms.RadioButton()
        Me.Label_nazov_operacie = New System.Windows.Forms.Label()
        Me.TextBox_nazov_operacie = New System.Windows.Forms.TextBox()
        Me.NumericUpDown_posuv_f = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_otacky_s = New System.Windows.Forms.NumericUpDown()
        Me.Label_posuv = New System.Windows.Forms.Label()
        Me.Label_otacky = New System.Windows.Forms.Label()
        Me.Label_otvory = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.NumericUpDown_ubytok_na_zaber = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_nabeh = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.Label_cielova_hlbka = New System.Windows.Forms.Label()
        Me.Label_nabeh = New System.Windows.Forms.Label()
        Me.Label_prejazd = New System.Windows.Forms.Label()
        Me.Label_hlbka_zaberu = New System.Windows.Forms.Label()
        Me.NumericUpDown_odmeriavacia_rovina = New System.Windows.Forms.NumericUpDown()
        Me.Label_odmeriavacia_rovina = New System.Windows.Forms.Label()
        Me.GroupBox_rovina_prejazdu.SuspendLayout()
        CType(Me.NumericUpDown_posuv_f, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_otacky_s, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_odmeriavacia_rovina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_rovina_prejazdu
        '
        Me.GroupBox_rovina_prejazdu.Controls.Add(Me.RadioButton_navrat_na_nabeh)
        Me.GroupBox_rovina_prejazdu.Controls.Add(Me.RadioButton_navrat_na_prejazd)
        Me.GroupBox_rovina_prejazdu.Location = New System.Drawing.Point(16, 279)
        Me.GroupBox_rovina_prejazdu.Name = "GroupBox_rovina_prejazdu"
        Me.GroupBox_rovina_prejazdu.Size = New System.Drawing.Size(202, 67)
        Me.GroupBox_rovina_prejazdu.TabIndex = 38
        Me.GroupBox_rovina_prejazdu.TabStop = False
        Me.GroupBox_rovina_prejazdu.Text = "Návrat na konci cyklu:"
        '
        'RadioButton_navrat_na_nabeh
        '
        Me.RadioButton_navrat_na_nabeh.AutoSize = True
        Me.RadioButton_navrat_na_nabeh.Location = New System.Drawing.Point(17, 42)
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
        Me.RadioButton_navrat_na_prejazd.Location = New System.Drawing.Point(17, 19)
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
        Me.Label_nazov_operacie.Location = New System.Drawing.Point(13, 23)
        Me.Label_nazov_operacie.Name = "Label_nazov_operacie"
        Me.Label_nazov_operacie.Size = New System.Drawing.Size(85, 13)
        Me.Label_nazov_operacie.TabIndex = 37
        Me.Label_nazov_operacie.Text = "Názov operácie:"
        '
        'TextBox_nazov_operacie
        '
        Me.TextBox_nazov_operacie.Location = New System.Drawing.Point(15, 39)
        Me.TextBox_nazov_operacie.Name = "TextBox_nazov_operacie"
        Me.TextBox_nazov_operacie.Size = New System.Drawing.Size(203, 20)
        Me.TextBox_nazov_operacie.TabIndex = 36
        Me.TextBox_nazov_operacie.Text = "VYVRTAT"
        '
        'NumericUpDown_posuv_f
        '
        Me.NumericUpDown_posuv_f.DecimalPlaces = 3
        Me.NumericUpDown_posuv_f.Location = New System.Drawing.Point(127, 239)
        Me.NumericUpDown_posuv_f.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_posuv_f.Name = "NumericUpDown_posuv_f"
        Me.NumericUpDown_posuv_f.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_posuv_f.TabIndex = 35
        Me.NumericUpDown_posuv_f.Value = New Decimal(New Integer() {350, 0, 0, 0})
        '
        'NumericUpDown_otacky_s
        '
        Me.NumericUpDown_otacky_s.DecimalPlaces = 3
        Me.NumericUpDown_otacky_s.Location = New System.Drawing.Point(127, 213)
        Me.NumericUpDown_otacky_s.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_otacky_s.Name = "NumericUpDown_otacky_s"
        Me.NumericUpDown_otacky_s.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_otacky_s.TabIndex = 34
        Me.NumericUpDown_otacky_s.Value = New Decimal(New Integer() {3500, 0, 0, 0})
        '
        'Label_posuv
        '
        Me.Label_posuv.AutoSize = True
        Me.Label_posuv.Location = New System.Drawing.Point(12, 241)
        Me.Label_posuv.Name = "Label_posuv"
        Me.Label_posuv.Size = New System.Drawing.Size(40, 13)
        Me.Label_posuv.TabIndex = 33
        Me.Label_posuv.Text = "Posuv:"
        '
        'Label_otacky
        '
        Me.Label_otacky.AutoSize = True
        Me.Label_otacky.Location = New System.Drawing.Point(13, 215)
        Me.Label_otacky.Name = "Label_otacky"
        Me.Label_otacky.Size = New System.Drawing.Size(44, 13)
        Me.Label_otacky.TabIndex = 32
        Me.Label_otacky.Text = "Otáčky:"
        '
        'Label_otvory
        '
        Me.Label_otvory.AutoSize = True
        Me.Label_otvory.Location = New System.Drawing.Point(13, 366)
        Me.Label_otvory.Name = "Label_otvory"
        Me.Label_otvory.Size = New System.Drawing.Size(41, 13)
        Me.Label_otvory.TabIndex = 31
        Me.Label_otvory.Text = "Otvory:"
        '
        'ListBox1
        '
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(16, 382)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(202, 79)
        Me.ListBox1.TabIndex = 30
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(16, 467)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrusit.TabIndex = 29
        Me.Button_zrusit.Text = "Zrusit"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(143, 467)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 28
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'NumericUpDown_ubytok_na_zaber
        '
        Me.NumericUpDown_ubytok_na_zaber.DecimalPlaces = 3
        Me.NumericUpDown_ubytok_na_zaber.Location = New System.Drawing.Point(127, 179)
        Me.NumericUpDown_ubytok_na_zaber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ubytok_na_zaber.Name = "NumericUpDown_ubytok_na_zaber"
        Me.NumericUpDown_ubytok_na_zaber.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_ubytok_na_zaber.TabIndex = 27
        Me.NumericUpDown_ubytok_na_zaber.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 3
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(127, 127)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 25
        Me.NumericUpDown_cielova_hlbka.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'NumericUpDown_nabeh
        '
        Me.NumericUpDown_nabeh.DecimalPlaces = 3
        Me.NumericUpDown_nabeh.Location = New System.Drawing.Point(127, 153)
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
        Me.NumericUpDown_prejazd.Location = New System.Drawing.Point(127, 74)
        Me.NumericUpDown_prejazd.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_prejazd.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_prejazd.Name = "NumericUpDown_prejazd"
        Me.NumericUpDown_prejazd.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_prejazd.TabIndex = 23
        Me.NumericUpDown_prejazd.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_cielova_hlbka
        '
        Me.Label_cielova_hlbka.AutoSize = True
        Me.Label_cielova_hlbka.Location = New System.Drawing.Point(13, 129)
        Me.Label_cielova_hlbka.Name = "Label_cielova_hlbka"
        Me.Label_cielova_hlbka.Size = New System.Drawing.Size(74, 13)
        Me.Label_cielova_hlbka.TabIndex = 22
        Me.Label_cielova_hlbka.Text = "Cielova hlbka:"
        '
        'Label_nabeh
        '
        Me.Label_nabeh.AutoSize = True
        Me.Label_nabeh.Location = New System.Drawing.Point(13, 155)
        Me.Label_nabeh.Name = "Label_nabeh"
        Me.Label_nabeh.Size = New System.Drawing.Size(42, 13)
        Me.Label_nabeh.TabIndex = 21
        Me.Label_nabeh.Text = "Nábeh:"
        '
        'Label_prejazd
        '
        Me.Label_prejazd.AutoSize = True
        Me.Label_prejazd.Location = New System.Drawing.Point(13, 76)
        Me.Label_prejazd.Name = "Label_prejazd"
        Me.Label_prejazd.Size = New System.Drawing.Size(45, 13)
        Me.Label_prejazd.TabIndex = 20
        Me.Label_prejazd.Text = "Prejazd:"
        '
        'Label_hlbka_zaberu
        '
        Me.Label_hlbka_zaberu.AutoSize = True
        Me.Label_hlbka_zaberu.Location = New System.Drawing.Point(13, 181)
        Me.Label_hlbka_zaberu.Name = "Label_hlbka_zaberu"
        Me.Label_hlbka_zaberu.Size = New System.Drawing.Size(73, 13)
        Me.Label_hlbka_zaberu.TabIndex = 39
        Me.Label_hlbka_zaberu.Text = "Hlbka záberu:"
        '
        'NumericUpDown_odmeriavacia_rovina
        '
        Me.NumericUpDown_odmeriavacia_rovina.DecimalPlaces = 3
        Me.NumericUpDown_odmeriavacia_rovina.Location = New System.Drawing.Point(127, 100)
        Me.NumericUpDown_odmeriavacia_rovina.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_odmeriavacia_rovina.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_odmeriavacia_rovina.Name = "NumericUpDown_odmeriavacia_rovina"
        Me.NumericUpDown_odmeriavacia_rovina.Size = New System.Drawing.Size(91, 20)
        Me.NumericUpDown_odmeriavacia_rovina.TabIndex = 41
        '
        'Label_odmeriavacia_rovina
        '
        Me.Label_odmeriavacia_rovina.AutoSize = True
        Me.Label_odmeriavacia_rovina.Location = New System.Drawing.Point(13, 102)
        Me.Label_odmeriavacia_rovina.Name = "Label_odmeriavacia_rovina"
        Me.Label_odmeriavacia_rovina.Size = New System.Drawing.Size(85, 13)
        Me.Label_odmeriavacia_rovina.TabIndex = 40
        Me.Label_odmeriavacia_rovina.Text = "Odmeriavacia Z:"
        '
        'Form_OPERACIE_DEGRESIVNE_VRTAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(233, 502)
        Me.Controls.Add(Me.NumericUpDown_odmeriavacia_rovina)
        Me.Controls.Add(Me.Label_odmeriavacia_rovina)
        Me.Controls.Add(Me.Label_hlbka_zaberu)
        Me.Controls.Add(Me.GroupBox_rovina_prejazdu)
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
        Me.Controls.Add(Me.NumericUpDown_ubytok_na_zaber)
        Me.Controls.Add(Me.NumericUpDown_cielova_hlbka)
        Me.Controls.Add(Me.NumericUpDown_nabeh)
        Me.Controls.Add(Me.NumericUpDown_prejazd)
        Me.Controls.Add(Me.Label_cielova_hlbka)
        Me.Controls.Add(Me.Label_nabeh)
        Me.Controls.Add(Me.Label_prejazd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_OPERACIE_DEGRESIVNE_VRTAT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Degresivne vrtať"
        Me.TopMost = True
        Me.GroupBox_rovina_prejazdu.ResumeLayout(False)
        Me.GroupBox_rovina_prejazdu.PerformLayout()
        CType(Me.NumericUpDown_posuv_f, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_otacky_s, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_odmeriavacia_rovina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox_rovina_prejazdu As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_navrat_na_nabeh As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_navrat_na_prejazd As System.Windows.Forms.RadioButton
    Friend WithEvents Label_nazov_operacie As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_operacie As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown_posuv_f As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_otacky_s As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv As System.Windows.Forms.Label
    Friend WithEvents Label_otacky As System.Windows.Forms.Label
    Friend WithEvents Label_otvory As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_ubytok_na_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_nabeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_cielova_hlbka As System.Windows.Forms.Label
    Friend WithEvents Label_nabeh As System.Windows.Forms.Label
    Friend WithEvents Label_prejazd As System.Windows.Forms.Label
    Friend WithEvents Label_hlbka_zaberu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_odmeriavacia_rovina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_odmeriavacia_rovina As System.Windows.Forms.Label
End Class
