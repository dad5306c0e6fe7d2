<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_geometria_z_textu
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
        Me.Label_vkladany_text = New System.Windows.Forms.Label()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.button_font_type = New System.Windows.Forms.Button()
        Me.Label_typ_pisma = New System.Windows.Forms.Label()
        Me.Label_bod = New System.Windows.Forms.Label()
        Me.Label_bod_x = New System.Windows.Forms.Label()
        Me.Label_bod_y = New System.Windows.Forms.Label()
        Me.TextBox_vkladany_text = New System.Windows.Forms.TextBox()
        Me.Button_aktualizuj_nahlad = New System.Windows.Forms.Button()
        Me.CheckBox_na_profil = New System.Windows.Forms.CheckBox()
        Me.ComboBox_profil = New System.Windows.Forms.ComboBox()
        Me.ComboBox_spline_typ = New System.Windows.Forms.ComboBox()
        Me.Label_typ_spline = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_vyber_bod = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Label_minimalna_l_bodov_obluku = New System.Windows.Forms.Label()
        Me.NumericUpDown_min_c_dlzka = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_nazov_geometrie = New System.Windows.Forms.TextBox()
        Me.Label_nazov_geometrie = New System.Windows.Forms.Label()
        Me.ComboBox_strana = New System.Windows.Forms.ComboBox()
        Me.Label_strana = New System.Windows.Forms.Label()
        Me.CheckBox_na_vystupe_iba_geometriu = New System.Windows.Forms.CheckBox()
        Me.CheckBox_na_vystupe_iba_profil = New System.Windows.Forms.CheckBox()
        Me.Label_nazov_profilu = New System.Windows.Forms.Label()
        Me.TextBox_nazov_profilu = New System.Windows.Forms.TextBox()
        CType(Me.NumericUpDown_min_c_dlzka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_vkladany_text
        '
        Me.Label_vkladany_text.AutoSize = True
        Me.Label_vkladany_text.Location = New System.Drawing.Point(12, 70)
        Me.Label_vkladany_text.Name = "Label_vkladany_text"
        Me.Label_vkladany_text.Size = New System.Drawing.Size(71, 13)
        Me.Label_vkladany_text.TabIndex = 1
        Me.Label_vkladany_text.Text = "Vkladaný text"
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 519)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(81, 26)
        Me.Button_zrusit.TabIndex = 3
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(197, 519)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(81, 26)
        Me.Button_ok.TabIndex = 4
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'FontDialog1
        '
        '
        'button_font_type
        '
        Me.button_font_type.Location = New System.Drawing.Point(12, 33)
        Me.button_font_type.Name = "button_font_type"
        Me.button_font_type.Size = New System.Drawing.Size(266, 23)
        Me.button_font_type.TabIndex = 2
        Me.button_font_type.Text = "Button1"
        Me.button_font_type.UseVisualStyleBackColor = True
        '
        'Label_typ_pisma
        '
        Me.Label_typ_pisma.AutoSize = True
        Me.Label_typ_pisma.Location = New System.Drawing.Point(12, 17)
        Me.Label_typ_pisma.Name = "Label_typ_pisma"
        Me.Label_typ_pisma.Size = New System.Drawing.Size(84, 13)
        Me.Label_typ_pisma.TabIndex = 11
        Me.Label_typ_pisma.Text = "Typ a štýl písma"
        '
        'Label_bod
        '
        Me.Label_bod.AutoSize = True
        Me.Label_bod.Location = New System.Drawing.Point(12, 138)
        Me.Label_bod.Name = "Label_bod"
        Me.Label_bod.Size = New System.Drawing.Size(29, 13)
        Me.Label_bod.TabIndex = 12
        Me.Label_bod.Text = "Bod:"
        '
        'Label_bod_x
        '
        Me.Label_bod_x.AutoSize = True
        Me.Label_bod_x.Location = New System.Drawing.Point(108, 138)
        Me.Label_bod_x.Name = "Label_bod_x"
        Me.Label_bod_x.Size = New System.Drawing.Size(14, 13)
        Me.Label_bod_x.TabIndex = 13
        Me.Label_bod_x.Text = "X"
        '
        'Label_bod_y
        '
        Me.Label_bod_y.AutoSize = True
        Me.Label_bod_y.Location = New System.Drawing.Point(108, 151)
        Me.Label_bod_y.Name = "Label_bod_y"
        Me.Label_bod_y.Size = New System.Drawing.Size(14, 13)
        Me.Label_bod_y.TabIndex = 14
        Me.Label_bod_y.Text = "Y"
        '
        'TextBox_vkladany_text
        '
        Me.TextBox_vkladany_text.Location = New System.Drawing.Point(15, 86)
        Me.TextBox_vkladany_text.Name = "TextBox_vkladany_text"
        Me.TextBox_vkladany_text.Size = New System.Drawing.Size(263, 20)
        Me.TextBox_vkladany_text.TabIndex = 10
        '
        'Button_aktualizuj_nahlad
        '
        Me.Button_aktualizuj_nahlad.BackColor = System.Drawing.Color.LimeGreen
        Me.Button_aktualizuj_nahlad.Location = New System.Drawing.Point(12, 321)
        Me.Button_aktualizuj_nahlad.Name = "Button_aktualizuj_nahlad"
        Me.Button_aktualizuj_nahlad.Size = New System.Drawing.Size(266, 41)
        Me.Button_aktualizuj_nahlad.TabIndex = 15
        Me.Button_aktualizuj_nahlad.Text = "Aktualizuj náhľad"
        Me.Button_aktualizuj_nahlad.UseVisualStyleBackColor = False
        '
        'CheckBox_na_profil
        '
        Me.CheckBox_na_profil.AutoSize = True
        Me.CheckBox_na_profil.Location = New System.Drawing.Point(12, 167)
        Me.CheckBox_na_profil.Name = "CheckBox_na_profil"
        Me.CheckBox_na_profil.Size = New System.Drawing.Size(107, 17)
        Me.CheckBox_na_profil.TabIndex = 16
        Me.CheckBox_na_profil.Text = "aplikovať na pofil"
        Me.CheckBox_na_profil.UseVisualStyleBackColor = True
        '
        'ComboBox_profil
        '
        Me.ComboBox_profil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_profil.Enabled = False
        Me.ComboBox_profil.FormattingEnabled = True
        Me.ComboBox_profil.Location = New System.Drawing.Point(12, 190)
        Me.ComboBox_profil.Name = "ComboBox_profil"
        Me.ComboBox_profil.Size = New System.Drawing.Size(266, 21)
        Me.ComboBox_profil.TabIndex = 17
        '
        'ComboBox_spline_typ
        '
        Me.ComboBox_spline_typ.FormattingEnabled = True
        Me.ComboBox_spline_typ.Items.AddRange(New Object() {"Typ 1 Basic", "Typ 2 2x Fill", "Typ 3 Lines only"})
        Me.ComboBox_spline_typ.Location = New System.Drawing.Point(125, 247)
        Me.ComboBox_spline_typ.Name = "ComboBox_spline_typ"
        Me.ComboBox_spline_typ.Size = New System.Drawing.Size(105, 21)
        Me.ComboBox_spline_typ.TabIndex = 21
        '
        'Label_typ_spline
        '
        Me.Label_typ_spline.AutoSize = True
        Me.Label_typ_spline.Location = New System.Drawing.Point(12, 247)
        Me.Label_typ_spline.Name = "Label_typ_spline"
        Me.Label_typ_spline.Size = New System.Drawing.Size(58, 13)
        Me.Label_typ_spline.TabIndex = 22
        Me.Label_typ_spline.Text = "Typ spline:"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(246, 247)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 23
        '
        'Button_vyber_bod
        '
        Me.Button_vyber_bod.Location = New System.Drawing.Point(15, 112)
        Me.Button_vyber_bod.Name = "Button_vyber_bod"
        Me.Button_vyber_bod.Size = New System.Drawing.Size(263, 23)
        Me.Button_vyber_bod.TabIndex = 24
        Me.Button_vyber_bod.Text = "Vyber bod"
        Me.Button_vyber_bod.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(307, 12)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(423, 761)
        Me.RichTextBox1.TabIndex = 25
        Me.RichTextBox1.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(790, 12)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(423, 761)
        Me.RichTextBox2.TabIndex = 26
        Me.RichTextBox2.Text = ""
        '
        'Label_minimalna_l_bodov_obluku
        '
        Me.Label_minimalna_l_bodov_obluku.AutoSize = True
        Me.Label_minimalna_l_bodov_obluku.Location = New System.Drawing.Point(12, 279)
        Me.Label_minimalna_l_bodov_obluku.Name = "Label_minimalna_l_bodov_obluku"
        Me.Label_minimalna_l_bodov_obluku.Size = New System.Drawing.Size(230, 13)
        Me.Label_minimalna_l_bodov_obluku.TabIndex = 27
        Me.Label_minimalna_l_bodov_obluku.Text = "Minimálna vzdialenost tvoriacich bodov oblúku:"
        '
        'NumericUpDown_min_c_dlzka
        '
        Me.NumericUpDown_min_c_dlzka.DecimalPlaces = 2
        Me.NumericUpDown_min_c_dlzka.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_min_c_dlzka.Location = New System.Drawing.Point(158, 295)
        Me.NumericUpDown_min_c_dlzka.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_min_c_dlzka.Name = "NumericUpDown_min_c_dlzka"
        Me.NumericUpDown_min_c_dlzka.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_min_c_dlzka.TabIndex = 28
        Me.NumericUpDown_min_c_dlzka.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'TextBox_nazov_geometrie
        '
        Me.TextBox_nazov_geometrie.Location = New System.Drawing.Point(67, 404)
        Me.TextBox_nazov_geometrie.Name = "TextBox_nazov_geometrie"
        Me.TextBox_nazov_geometrie.Size = New System.Drawing.Size(187, 20)
        Me.TextBox_nazov_geometrie.TabIndex = 29
        Me.TextBox_nazov_geometrie.Text = "TextGeometry"
        '
        'Label_nazov_geometrie
        '
        Me.Label_nazov_geometrie.AutoSize = True
        Me.Label_nazov_geometrie.Location = New System.Drawing.Point(64, 388)
        Me.Label_nazov_geometrie.Name = "Label_nazov_geometrie"
        Me.Label_nazov_geometrie.Size = New System.Drawing.Size(135, 13)
        Me.Label_nazov_geometrie.TabIndex = 30
        Me.Label_nazov_geometrie.Text = "Názov vystupnej geometrie"
        '
        'ComboBox_strana
        '
        Me.ComboBox_strana.AutoCompleteCustomSource.AddRange(New String() {"Side A", "Side B"})
        Me.ComboBox_strana.Enabled = False
        Me.ComboBox_strana.FormattingEnabled = True
        Me.ComboBox_strana.Items.AddRange(New Object() {"STRANA A", "STRANA B"})
        Me.ComboBox_strana.Location = New System.Drawing.Point(125, 214)
        Me.ComboBox_strana.Name = "ComboBox_strana"
        Me.ComboBox_strana.Size = New System.Drawing.Size(105, 21)
        Me.ComboBox_strana.TabIndex = 31
        '
        'Label_strana
        '
        Me.Label_strana.AutoSize = True
        Me.Label_strana.Location = New System.Drawing.Point(12, 217)
        Me.Label_strana.Name = "Label_strana"
        Me.Label_strana.Size = New System.Drawing.Size(38, 13)
        Me.Label_strana.TabIndex = 32
        Me.Label_strana.Text = "Strana"
        '
        'CheckBox_na_vystupe_iba_geometriu
        '
        Me.CheckBox_na_vystupe_iba_geometriu.AutoSize = True
        Me.CheckBox_na_vystupe_iba_geometriu.Location = New System.Drawing.Point(12, 368)
        Me.CheckBox_na_vystupe_iba_geometriu.Name = "CheckBox_na_vystupe_iba_geometriu"
        Me.CheckBox_na_vystupe_iba_geometriu.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox_na_vystupe_iba_geometriu.TabIndex = 33
        Me.CheckBox_na_vystupe_iba_geometriu.Text = "Na výstupe geometriu"
        Me.CheckBox_na_vystupe_iba_geometriu.UseVisualStyleBackColor = True
        '
        'CheckBox_na_vystupe_iba_profil
        '
        Me.CheckBox_na_vystupe_iba_profil.AutoSize = True
        Me.CheckBox_na_vystupe_iba_profil.Location = New System.Drawing.Point(12, 430)
        Me.CheckBox_na_vystupe_iba_profil.Name = "CheckBox_na_vystupe_iba_profil"
        Me.CheckBox_na_vystupe_iba_profil.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox_na_vystupe_iba_profil.TabIndex = 34
        Me.CheckBox_na_vystupe_iba_profil.Text = "Na výstupe profil"
        Me.CheckBox_na_vystupe_iba_profil.UseVisualStyleBackColor = True
        '
        'Label_nazov_profilu
        '
        Me.Label_nazov_profilu.AutoSize = True
        Me.Label_nazov_profilu.Location = New System.Drawing.Point(64, 451)
        Me.Label_nazov_profilu.Name = "Label_nazov_profilu"
        Me.Label_nazov_profilu.Size = New System.Drawing.Size(127, 13)
        Me.Label_nazov_profilu.TabIndex = 36
        Me.Label_nazov_profilu.Text = "Názov vystupneho profilu"
        '
        'TextBox_nazov_profilu
        '
        Me.TextBox_nazov_profilu.Location = New System.Drawing.Point(67, 467)
        Me.TextBox_nazov_profilu.Name = "TextBox_nazov_profilu"
        Me.TextBox_nazov_profilu.Size = New System.Drawing.Size(187, 20)
        Me.TextBox_nazov_profilu.TabIndex = 35
        Me.TextBox_nazov_profilu.Text = "ProfileGeometry"
        '
        'Form_geometria_z_textu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(291, 551)
        Me.Controls.Add(Me.Label_nazov_profilu)
        Me.Controls.Add(Me.TextBox_nazov_profilu)
        Me.Controls.Add(Me.CheckBox_na_vystupe_iba_profil)
        Me.Controls.Add(Me.CheckBox_na_vystupe_iba_geometriu)
        Me.Controls.Add(Me.Label_strana)
        Me.Controls.Add(Me.ComboBox_strana)
        Me.Controls.Add(Me.Label_nazov_geometrie)
        Me.Controls.Add(Me.TextBox_nazov_geometrie)
        Me.Controls.Add(Me.Label_typ_spline)
        Me.Controls.Add(Me.NumericUpDown_min_c_dlzka)
        Me.Controls.Add(Me.Label_minimalna_l_bodov_obluku)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Button_vyber_bod)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComboBox_spline_typ)
        Me.Controls.Add(Me.ComboBox_profil)
        Me.Controls.Add(Me.CheckBox_na_profil)
        Me.Controls.Add(Me.Button_aktualizuj_nahlad)
        Me.Controls.Add(Me.Label_bod_y)
        Me.Controls.Add(Me.Label_bod_x)
        Me.Controls.Add(Me.Label_bod)
        Me.Controls.Add(Me.Label_typ_pisma)
        Me.Controls.Add(Me.TextBox_vkladany_text)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.button_font_type)
        Me.Controls.Add(Me.Label_vkladany_text)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_geometria_z_textu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Geometria z textu"
        Me.TopMost = True
        CType(Me.NumericUpDown_min_c_dlzka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_vkladany_text As System.Windows.Forms.Label
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents button_font_type As System.Windows.Forms.Button
    Friend WithEvents Label_typ_pisma As System.Windows.Forms.Label
    Friend WithEvents Label_bod As System.Windows.Forms.Label
    Friend WithEvents Label_bod_x As System.Windows.Forms.Label
    Friend WithEvents Label_bod_y As System.Windows.Forms.Label
    Friend WithEvents TextBox_vkladany_text As System.Windows.Forms.TextBox
    Friend WithEvents Button_aktualizuj_nahlad As System.Windows.Forms.Button
    Friend WithEvents CheckBox_na_profil As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_profil As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_spline_typ As System.Windows.Forms.ComboBox
    Friend WithEvents Label_typ_spline As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_vyber_bod As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label_minimalna_l_bodov_obluku As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_min_c_dlzka As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox_nazov_geometrie As System.Windows.Forms.TextBox
    Friend WithEvents Label_nazov_geometrie As System.Windows.Forms.Label
    Friend WithEvents ComboBox_strana As System.Windows.Forms.ComboBox
    Friend WithEvents Label_strana As System.Windows.Forms.Label
    Friend WithEvents CheckBox_na_vystupe_iba_geometriu As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_na_vystupe_iba_profil As System.Windows.Forms.CheckBox
    Friend WithEvents Label_nazov_profilu As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_profilu As System.Windows.Forms.TextBox
End Class
