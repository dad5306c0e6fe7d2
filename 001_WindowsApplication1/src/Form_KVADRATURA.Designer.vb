<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KVADRATURA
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
        Me.ListBox_polotovary = New System.Windows.Forms.ListBox()
        Me.ListBox_diely = New System.Windows.Forms.ListBox()
        Me.Label_nazov = New System.Windows.Forms.Label()
        Me.Label_sirka = New System.Windows.Forms.Label()
        Me.Label_vyska = New System.Windows.Forms.Label()
        Me.Label_farba = New System.Windows.Forms.Label()
        Me.Panel1_farba = New System.Windows.Forms.Panel()
        Me.NumericUpDown_y = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_x = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_nazov = New System.Windows.Forms.TextBox()
        Me.Button_pridat = New System.Windows.Forms.Button()
        Me.Label_polotovary = New System.Windows.Forms.Label()
        Me.Label_diely = New System.Windows.Forms.Label()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.ComboBox_operatory = New System.Windows.Forms.ComboBox()
        Me.Label_operatory = New System.Windows.Forms.Label()
        Me.NumericUpDown_mnozstvo = New System.Windows.Forms.NumericUpDown()
        Me.Label_mnozstvo = New System.Windows.Forms.Label()
        Me.Label_algoritmus = New System.Windows.Forms.Label()
        Me.ComboBox_strategia = New System.Windows.Forms.ComboBox()
        Me.Button_mahodna_farba = New System.Windows.Forms.Button()
        Me.Label_definuj = New System.Windows.Forms.Label()
        Me.ComboBox_typ_objektu = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_maximalna_vzdialenost_vert_rezu = New System.Windows.Forms.Label()
        Me.NumericUpDown_max_x_rez = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_max_y_rez = New System.Windows.Forms.NumericUpDown()
        Me.Label_maximalna_vzdialenost_hor_rezu = New System.Windows.Forms.Label()
        Me.Panel_zmazat_polotovar = New System.Windows.Forms.Panel()
        Me.Panel_zmazat_diel = New System.Windows.Forms.Panel()
        Me.Panel_up_polot = New System.Windows.Forms.Panel()
        Me.Panel_down_polot = New System.Windows.Forms.Panel()
        Me.Panel_down_diel = New System.Windows.Forms.Panel()
        Me.Panel_up_diel = New System.Windows.Forms.Panel()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel_nove_rozvrhnutie = New System.Windows.Forms.Panel()
        Me.Panel_html_export = New System.Windows.Forms.Panel()
        Me.Panel_ulozit_rozvrhnutie = New System.Windows.Forms.Panel()
        Me.Panel_nacitat_rozvrhnutie = New System.Windows.Forms.Panel()
        CType(Me.NumericUpDown_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_mnozstvo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown_max_x_rez, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_max_y_rez, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox_polotovary
        '
        Me.ListBox_polotovary.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox_polotovary.FormattingEnabled = True
        Me.ListBox_polotovary.ItemHeight = 36
        Me.ListBox_polotovary.Location = New System.Drawing.Point(12, 330)
        Me.ListBox_polotovary.Name = "ListBox_polotovary"
        Me.ListBox_polotovary.Size = New System.Drawing.Size(311, 112)
        Me.ListBox_polotovary.TabIndex = 0
        '
        'ListBox_diely
        '
        Me.ListBox_diely.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox_diely.FormattingEnabled = True
        Me.ListBox_diely.ItemHeight = 36
        Me.ListBox_diely.Location = New System.Drawing.Point(12, 467)
        Me.ListBox_diely.Name = "ListBox_diely"
        Me.ListBox_diely.Size = New System.Drawing.Size(311, 148)
        Me.ListBox_diely.TabIndex = 1
        '
        'Label_nazov
        '
        Me.Label_nazov.AutoSize = True
        Me.Label_nazov.Location = New System.Drawing.Point(17, 59)
        Me.Label_nazov.Name = "Label_nazov"
        Me.Label_nazov.Size = New System.Drawing.Size(41, 13)
        Me.Label_nazov.TabIndex = 2
        Me.Label_nazov.Text = "Názov:"
        '
        'Label_sirka
        '
        Me.Label_sirka.AutoSize = True
        Me.Label_sirka.Location = New System.Drawing.Point(17, 84)
        Me.Label_sirka.Name = "Label_sirka"
        Me.Label_sirka.Size = New System.Drawing.Size(36, 13)
        Me.Label_sirka.TabIndex = 3
        Me.Label_sirka.Text = "Sírka:"
        '
        'Label_vyska
        '
        Me.Label_vyska.AutoSize = True
        Me.Label_vyska.Location = New System.Drawing.Point(17, 110)
        Me.Label_vyska.Name = "Label_vyska"
        Me.Label_vyska.Size = New System.Drawing.Size(39, 13)
        Me.Label_vyska.TabIndex = 4
        Me.Label_vyska.Text = "Výška:"
        '
        'Label_farba
        '
        Me.Label_farba.AutoSize = True
        Me.Label_farba.Location = New System.Drawing.Point(17, 162)
        Me.Label_farba.Name = "Label_farba"
        Me.Label_farba.Size = New System.Drawing.Size(37, 13)
        Me.Label_farba.TabIndex = 5
        Me.Label_farba.Text = "Farba:"
        '
        'Panel1_farba
        '
        Me.Panel1_farba.BackColor = System.Drawing.Color.Red
        Me.Panel1_farba.Location = New System.Drawing.Point(102, 162)
        Me.Panel1_farba.Name = "Panel1_farba"
        Me.Panel1_farba.Size = New System.Drawing.Size(25, 23)
        Me.Panel1_farba.TabIndex = 6
        '
        'NumericUpDown_y
        '
        Me.NumericUpDown_y.DecimalPlaces = 3
        Me.NumericUpDown_y.Location = New System.Drawing.Point(102, 108)
        Me.NumericUpDown_y.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_y.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_y.Name = "NumericUpDown_y"
        Me.NumericUpDown_y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_y.TabIndex = 7
        Me.NumericUpDown_y.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDown_x
        '
        Me.NumericUpDown_x.DecimalPlaces = 3
        Me.NumericUpDown_x.Location = New System.Drawing.Point(102, 82)
        Me.NumericUpDown_x.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_x.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_x.Name = "NumericUpDown_x"
        Me.NumericUpDown_x.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_x.TabIndex = 8
        Me.NumericUpDown_x.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'TextBox_nazov
        '
        Me.TextBox_nazov.Location = New System.Drawing.Point(102, 56)
        Me.TextBox_nazov.Name = "TextBox_nazov"
        Me.TextBox_nazov.Size = New System.Drawing.Size(197, 20)
        Me.TextBox_nazov.TabIndex = 9
        Me.TextBox_nazov.Text = "OBDLZNIK"
        '
        'Button_pridat
        '
        Me.Button_pridat.Location = New System.Drawing.Point(228, 84)
        Me.Button_pridat.Name = "Button_pridat"
        Me.Button_pridat.Size = New System.Drawing.Size(71, 70)
        Me.Button_pridat.TabIndex = 10
        Me.Button_pridat.Text = "Pridať"
        Me.Button_pridat.UseVisualStyleBackColor = True
        '
        'Label_polotovary
        '
        Me.Label_polotovary.AutoSize = True
        Me.Label_polotovary.Location = New System.Drawing.Point(13, 314)
        Me.Label_polotovary.Name = "Label_polotovary"
        Me.Label_polotovary.Size = New System.Drawing.Size(57, 13)
        Me.Label_polotovary.TabIndex = 12
        Me.Label_polotovary.Text = "Polotovary"
        '
        'Label_diely
        '
        Me.Label_diely.AutoSize = True
        Me.Label_diely.Location = New System.Drawing.Point(13, 451)
        Me.Label_diely.Name = "Label_diely"
        Me.Label_diely.Size = New System.Drawing.Size(33, 13)
        Me.Label_diely.TabIndex = 13
        Me.Label_diely.Text = "Diely:"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(228, 621)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(95, 29)
        Me.Button_ok.TabIndex = 14
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 621)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(95, 29)
        Me.Button_zrusit.TabIndex = 15
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'ComboBox_operatory
        '
        Me.ComboBox_operatory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_operatory.FormattingEnabled = True
        Me.ComboBox_operatory.Items.AddRange(New Object() {"OpShuffle"})
        Me.ComboBox_operatory.Location = New System.Drawing.Point(127, 292)
        Me.ComboBox_operatory.Name = "ComboBox_operatory"
        Me.ComboBox_operatory.Size = New System.Drawing.Size(234, 21)
        Me.ComboBox_operatory.TabIndex = 16
        '
        'Label_operatory
        '
        Me.Label_operatory.AutoSize = True
        Me.Label_operatory.Location = New System.Drawing.Point(12, 295)
        Me.Label_operatory.Name = "Label_operatory"
        Me.Label_operatory.Size = New System.Drawing.Size(64, 13)
        Me.Label_operatory.TabIndex = 17
        Me.Label_operatory.Text = "Prevedenie:"
        '
        'NumericUpDown_mnozstvo
        '
        Me.NumericUpDown_mnozstvo.DecimalPlaces = 3
        Me.NumericUpDown_mnozstvo.Location = New System.Drawing.Point(102, 134)
        Me.NumericUpDown_mnozstvo.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_mnozstvo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_mnozstvo.Name = "NumericUpDown_mnozstvo"
        Me.NumericUpDown_mnozstvo.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_mnozstvo.TabIndex = 19
        Me.NumericUpDown_mnozstvo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_mnozstvo
        '
        Me.Label_mnozstvo.AutoSize = True
        Me.Label_mnozstvo.Location = New System.Drawing.Point(17, 136)
        Me.Label_mnozstvo.Name = "Label_mnozstvo"
        Me.Label_mnozstvo.Size = New System.Drawing.Size(53, 13)
        Me.Label_mnozstvo.TabIndex = 18
        Me.Label_mnozstvo.Text = "Množstvo"
        '
        'Label_algoritmus
        '
        Me.Label_algoritmus.AutoSize = True
        Me.Label_algoritmus.Location = New System.Drawing.Point(12, 268)
        Me.Label_algoritmus.Name = "Label_algoritmus"
        Me.Label_algoritmus.Size = New System.Drawing.Size(58, 13)
        Me.Label_algoritmus.TabIndex = 21
        Me.Label_algoritmus.Text = "Algoritmus:"
        '
        'ComboBox_strategia
        '
        Me.ComboBox_strategia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_strategia.FormattingEnabled = True
        Me.ComboBox_strategia.Items.AddRange(New Object() {"OpShuffle"})
        Me.ComboBox_strategia.Location = New System.Drawing.Point(127, 265)
        Me.ComboBox_strategia.Name = "ComboBox_strategia"
        Me.ComboBox_strategia.Size = New System.Drawing.Size(234, 21)
        Me.ComboBox_strategia.TabIndex = 20
        '
        'Button_mahodna_farba
        '
        Me.Button_mahodna_farba.Location = New System.Drawing.Point(133, 162)
        Me.Button_mahodna_farba.Name = "Button_mahodna_farba"
        Me.Button_mahodna_farba.Size = New System.Drawing.Size(166, 23)
        Me.Button_mahodna_farba.TabIndex = 22
        Me.Button_mahodna_farba.Text = "Náhodná farba"
        Me.Button_mahodna_farba.UseVisualStyleBackColor = True
        '
        'Label_definuj
        '
        Me.Label_definuj.AutoSize = True
        Me.Label_definuj.Location = New System.Drawing.Point(18, 32)
        Me.Label_definuj.Name = "Label_definuj"
        Me.Label_definuj.Size = New System.Drawing.Size(43, 13)
        Me.Label_definuj.TabIndex = 24
        Me.Label_definuj.Text = "Definuj:"
        '
        'ComboBox_typ_objektu
        '
        Me.ComboBox_typ_objektu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_typ_objektu.FormattingEnabled = True
        Me.ComboBox_typ_objektu.Items.AddRange(New Object() {"OpShuffle"})
        Me.ComboBox_typ_objektu.Location = New System.Drawing.Point(102, 29)
        Me.ComboBox_typ_objektu.Name = "ComboBox_typ_objektu"
        Me.ComboBox_typ_objektu.Size = New System.Drawing.Size(197, 21)
        Me.ComboBox_typ_objektu.TabIndex = 23
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox_typ_objektu)
        Me.GroupBox1.Controls.Add(Me.Button_mahodna_farba)
        Me.GroupBox1.Controls.Add(Me.Label_definuj)
        Me.GroupBox1.Controls.Add(Me.Label_nazov)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_mnozstvo)
        Me.GroupBox1.Controls.Add(Me.Label_sirka)
        Me.GroupBox1.Controls.Add(Me.Label_mnozstvo)
        Me.GroupBox1.Controls.Add(Me.Label_vyska)
        Me.GroupBox1.Controls.Add(Me.Label_farba)
        Me.GroupBox1.Controls.Add(Me.Panel1_farba)
        Me.GroupBox1.Controls.Add(Me.Button_pridat)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_y)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_x)
        Me.GroupBox1.Controls.Add(Me.TextBox_nazov)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(311, 195)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Objekty"
        '
        'Label_maximalna_vzdialenost_vert_rezu
        '
        Me.Label_maximalna_vzdialenost_vert_rezu.AutoSize = True
        Me.Label_maximalna_vzdialenost_vert_rezu.Location = New System.Drawing.Point(12, 215)
        Me.Label_maximalna_vzdialenost_vert_rezu.Name = "Label_maximalna_vzdialenost_vert_rezu"
        Me.Label_maximalna_vzdialenost_vert_rezu.Size = New System.Drawing.Size(149, 13)
        Me.Label_maximalna_vzdialenost_vert_rezu.TabIndex = 26
        Me.Label_maximalna_vzdialenost_vert_rezu.Text = "Max dlzka x pre vertikalny rez:"
        '
        'NumericUpDown_max_x_rez
        '
        Me.NumericUpDown_max_x_rez.DecimalPlaces = 3
        Me.NumericUpDown_max_x_rez.Location = New System.Drawing.Point(241, 213)
        Me.NumericUpDown_max_x_rez.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_max_x_rez.Name = "NumericUpDown_max_x_rez"
        Me.NumericUpDown_max_x_rez.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_max_x_rez.TabIndex = 25
        '
        'NumericUpDown_max_y_rez
        '
        Me.NumericUpDown_max_y_rez.DecimalPlaces = 3
        Me.NumericUpDown_max_y_rez.Location = New System.Drawing.Point(241, 239)
        Me.NumericUpDown_max_y_rez.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_max_y_rez.Name = "NumericUpDown_max_y_rez"
        Me.NumericUpDown_max_y_rez.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_max_y_rez.TabIndex = 27
        '
        'Label_maximalna_vzdialenost_hor_rezu
        '
        Me.Label_maximalna_vzdialenost_hor_rezu.AutoSize = True
        Me.Label_maximalna_vzdialenost_hor_rezu.Location = New System.Drawing.Point(12, 241)
        Me.Label_maximalna_vzdialenost_hor_rezu.Name = "Label_maximalna_vzdialenost_hor_rezu"
        Me.Label_maximalna_vzdialenost_hor_rezu.Size = New System.Drawing.Size(149, 13)
        Me.Label_maximalna_vzdialenost_hor_rezu.TabIndex = 28
        Me.Label_maximalna_vzdialenost_hor_rezu.Text = "Max dlzka y pre vertikalny rez:"
        '
        'Panel_zmazat_polotovar
        '
        Me.Panel_zmazat_polotovar.Location = New System.Drawing.Point(329, 330)
        Me.Panel_zmazat_polotovar.Name = "Panel_zmazat_polotovar"
        Me.Panel_zmazat_polotovar.Size = New System.Drawing.Size(24, 24)
        Me.Panel_zmazat_polotovar.TabIndex = 30
        '
        'Panel_zmazat_diel
        '
        Me.Panel_zmazat_diel.Location = New System.Drawing.Point(329, 467)
        Me.Panel_zmazat_diel.Name = "Panel_zmazat_diel"
        Me.Panel_zmazat_diel.Size = New System.Drawing.Size(24, 24)
        Me.Panel_zmazat_diel.TabIndex = 31
        '
        'Panel_up_polot
        '
        Me.Panel_up_polot.Location = New System.Drawing.Point(329, 360)
        Me.Panel_up_polot.Name = "Panel_up_polot"
        Me.Panel_up_polot.Size = New System.Drawing.Size(17, 29)
        Me.Panel_up_polot.TabIndex = 31
        '
        'Panel_down_polot
        '
        Me.Panel_down_polot.Location = New System.Drawing.Point(329, 395)
        Me.Panel_down_polot.Name = "Panel_down_polot"
        Me.Panel_down_polot.Size = New System.Drawing.Size(17, 29)
        Me.Panel_down_polot.TabIndex = 32
        '
        'Panel_down_diel
        '
        Me.Panel_down_diel.Location = New System.Drawing.Point(329, 532)
        Me.Panel_down_diel.Name = "Panel_down_diel"
        Me.Panel_down_diel.Size = New System.Drawing.Size(17, 29)
        Me.Panel_down_diel.TabIndex = 34
        '
        'Panel_up_diel
        '
        Me.Panel_up_diel.Location = New System.Drawing.Point(329, 497)
        Me.Panel_up_diel.Name = "Panel_up_diel"
        Me.Panel_up_diel.Size = New System.Drawing.Size(17, 29)
        Me.Panel_up_diel.TabIndex = 33
        '
        'Panel_nove_rozvrhnutie
        '
        Me.Panel_nove_rozvrhnutie.Location = New System.Drawing.Point(329, 12)
        Me.Panel_nove_rozvrhnutie.Name = "Panel_nove_rozvrhnutie"
        Me.Panel_nove_rozvrhnutie.Size = New System.Drawing.Size(32, 32)
        Me.Panel_nove_rozvrhnutie.TabIndex = 38
        '
        'Panel_html_export
        '
        Me.Panel_html_export.Location = New System.Drawing.Point(329, 50)
        Me.Panel_html_export.Name = "Panel_html_export"
        Me.Panel_html_export.Size = New System.Drawing.Size(32, 32)
        Me.Panel_html_export.TabIndex = 39
        '
        'Panel_ulozit_rozvrhnutie
        '
        Me.Panel_ulozit_rozvrhnutie.Location = New System.Drawing.Point(329, 88)
        Me.Panel_ulozit_rozvrhnutie.Name = "Panel_ulozit_rozvrhnutie"
        Me.Panel_ulozit_rozvrhnutie.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ulozit_rozvrhnutie.TabIndex = 39
        '
        'Panel_nacitat_rozvrhnutie
        '
        Me.Panel_nacitat_rozvrhnutie.Location = New System.Drawing.Point(329, 126)
        Me.Panel_nacitat_rozvrhnutie.Name = "Panel_nacitat_rozvrhnutie"
        Me.Panel_nacitat_rozvrhnutie.Size = New System.Drawing.Size(32, 32)
        Me.Panel_nacitat_rozvrhnutie.TabIndex = 39
        '
        'Form_KVADRATURA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 662)
        Me.Controls.Add(Me.Panel_nacitat_rozvrhnutie)
        Me.Controls.Add(Me.Panel_ulozit_rozvrhnutie)
        Me.Controls.Add(Me.Panel_html_export)
        Me.Controls.Add(Me.Panel_nove_rozvrhnutie)
        Me.Controls.Add(Me.Panel_down_diel)
        Me.Controls.Add(Me.Panel_up_diel)
        Me.Controls.Add(Me.Panel_down_polot)
        Me.Controls.Add(Me.Panel_up_polot)
        Me.Controls.Add(Me.Panel_zmazat_diel)
        Me.Controls.Add(Me.Panel_zmazat_polotovar)
        Me.Controls.Add(Me.NumericUpDown_max_y_rez)
        Me.Controls.Add(Me.Label_maximalna_vzdialenost_hor_rezu)
        Me.Controls.Add(Me.NumericUpDown_max_x_rez)
        Me.Controls.Add(Me.Label_maximalna_vzdialenost_vert_rezu)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label_algoritmus)
        Me.Controls.Add(Me.ComboBox_strategia)
        Me.Controls.Add(Me.Label_operatory)
        Me.Controls.Add(Me.ComboBox_operatory)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Label_diely)
        Me.Controls.Add(Me.Label_polotovary)
        Me.Controls.Add(Me.ListBox_diely)
        Me.Controls.Add(Me.ListBox_polotovary)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_KVADRATURA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Kvadratúra"
        Me.TopMost = True
        CType(Me.NumericUpDown_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_mnozstvo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown_max_x_rez, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_max_y_rez, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox_polotovary As System.Windows.Forms.ListBox
    Friend WithEvents ListBox_diely As System.Windows.Forms.ListBox
    Friend WithEvents Label_nazov As System.Windows.Forms.Label
    Friend WithEvents Label_sirka As System.Windows.Forms.Label
    Friend WithEvents Label_vyska As System.Windows.Forms.Label
    Friend WithEvents Label_farba As System.Windows.Forms.Label
    Friend WithEvents Panel1_farba As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_y As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_x As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox_nazov As System.Windows.Forms.TextBox
    Friend WithEvents Button_pridat As System.Windows.Forms.Button
    Friend WithEvents Label_polotovary As System.Windows.Forms.Label
    Friend WithEvents Label_diely As System.Windows.Forms.Label
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents ComboBox_operatory As System.Windows.Forms.ComboBox
    Friend WithEvents Label_operatory As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_mnozstvo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_mnozstvo As System.Windows.Forms.Label
    Friend WithEvents Label_algoritmus As System.Windows.Forms.Label
    Friend WithEvents ComboBox_strategia As System.Windows.Forms.ComboBox
    Friend WithEvents Button_mahodna_farba As System.Windows.Forms.Button
    Friend WithEvents Label_definuj As System.Windows.Forms.Label
    Friend WithEvents ComboBox_typ_objektu As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_maximalna_vzdialenost_vert_rezu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_max_x_rez As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_max_y_rez As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_maximalna_vzdialenost_hor_rezu As System.Windows.Forms.Label
    Friend WithEvents Panel_zmazat_polotovar As System.Windows.Forms.Panel
    Friend WithEvents Panel_zmazat_diel As System.Windows.Forms.Panel
    Friend WithEvents Panel_up_polot As System.Windows.Forms.Panel
    Friend WithEvents Panel_down_polot As System.Windows.Forms.Panel
    Friend WithEvents Panel_down_diel As System.Windows.Forms.Panel
    Friend WithEvents Panel_up_diel As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel_nove_rozvrhnutie As System.Windows.Forms.Panel
    Friend WithEvents Panel_html_export As System.Windows.Forms.Panel
    Friend WithEvents Panel_ulozit_rozvrhnutie As System.Windows.Forms.Panel
    Friend WithEvents Panel_nacitat_rozvrhnutie As System.Windows.Forms.Panel
End Class
