<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_sprite_on_profile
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
        Me.Label_profil = New System.Windows.Forms.Label()
        Me.ComboBox_profily = New System.Windows.Forms.ComboBox()
        Me.Label_sprite_list = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label_nazov_geometrie = New System.Windows.Forms.Label()
        Me.TextBox_nazov_geometrie = New System.Windows.Forms.TextBox()
        Me.CheckBox_kazdy_druhy_zrkadlit = New System.Windows.Forms.CheckBox()
        Me.Label_umiestnenie = New System.Windows.Forms.Label()
        Me.ComboBox_umiestnenie = New System.Windows.Forms.ComboBox()
        Me.Label_pocet = New System.Windows.Forms.Label()
        Me.NumericUpDown_pocet = New System.Windows.Forms.NumericUpDown()
        Me.Label_rozstup = New System.Windows.Forms.Label()
        Me.NumericUpDown_rozstup = New System.Windows.Forms.NumericUpDown()
        Me.Label_dalsi_rozstup_v_percentach = New System.Windows.Forms.Label()
        Me.NumericUpDown_dalsi_rozstup_v_percentach = New System.Windows.Forms.NumericUpDown()
        Me.Label_pozicia_startu = New System.Windows.Forms.Label()
        Me.ComboBox_pozicia_startu = New System.Windows.Forms.ComboBox()
        Me.Label_uhol1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_uhol1 = New System.Windows.Forms.NumericUpDown()
        Me.Label_uhol2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_uhol2 = New System.Windows.Forms.NumericUpDown()
        Me.Label_aplikacia_uhla = New System.Windows.Forms.Label()
        Me.ComboBox_aplikacia_uhla = New System.Windows.Forms.ComboBox()
        Me.Label_mierka1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_mierka1 = New System.Windows.Forms.NumericUpDown()
        Me.Label_mierka2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_mierka2 = New System.Windows.Forms.NumericUpDown()
        Me.Label_aplikacia_mierky = New System.Windows.Forms.Label()
        Me.ComboBox_aplikacia_mierky = New System.Windows.Forms.ComboBox()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_pocet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_rozstup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dalsi_rozstup_v_percentach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_mierka1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_mierka2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_profil
        '
        Me.Label_profil.AutoSize = True
        Me.Label_profil.Location = New System.Drawing.Point(12, 12)
        Me.Label_profil.Name = "Label_profil"
        Me.Label_profil.Size = New System.Drawing.Size(40, 13)
        Me.Label_profil.TabIndex = 0
        Me.Label_profil.Text = "Profil"
        '
        'ComboBox_profily
        '
        Me.ComboBox_profily.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_profily.FormattingEnabled = True
        Me.ComboBox_profily.Location = New System.Drawing.Point(12, 30)
        Me.ComboBox_profily.Name = "ComboBox_profily"
        Me.ComboBox_profily.Size = New System.Drawing.Size(210, 21)
        Me.ComboBox_profily.TabIndex = 1
        '
        'Label_sprite_list
        '
        Me.Label_sprite_list.AutoSize = True
        Me.Label_sprite_list.Location = New System.Drawing.Point(12, 60)
        Me.Label_sprite_list.Name = "Label_sprite_list"
        Me.Label_sprite_list.Size = New System.Drawing.Size(52, 13)
        Me.Label_sprite_list.TabIndex = 2
        Me.Label_sprite_list.Text = "Skriatok"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 78)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(210, 225)
        Me.ListBox1.TabIndex = 3
        '
        'Label_nazov_geometrie
        '
        Me.Label_nazov_geometrie.AutoSize = True
        Me.Label_nazov_geometrie.Location = New System.Drawing.Point(12, 316)
        Me.Label_nazov_geometrie.Name = "Label_nazov_geometrie"
        Me.Label_nazov_geometrie.Size = New System.Drawing.Size(94, 13)
        Me.Label_nazov_geometrie.TabIndex = 4
        Me.Label_nazov_geometrie.Text = "Názov geometrie"
        '
        'TextBox_nazov_geometrie
        '
        Me.TextBox_nazov_geometrie.Location = New System.Drawing.Point(12, 334)
        Me.TextBox_nazov_geometrie.Name = "TextBox_nazov_geometrie"
        Me.TextBox_nazov_geometrie.Size = New System.Drawing.Size(210, 20)
        Me.TextBox_nazov_geometrie.TabIndex = 5
        Me.TextBox_nazov_geometrie.Text = "SKRIATOK_NA_PROFILE"
        '
        'CheckBox_kazdy_druhy_zrkadlit
        '
        Me.CheckBox_kazdy_druhy_zrkadlit.AutoSize = True
        Me.CheckBox_kazdy_druhy_zrkadlit.Location = New System.Drawing.Point(12, 364)
        Me.CheckBox_kazdy_druhy_zrkadlit.Name = "CheckBox_kazdy_druhy_zrkadlit"
        Me.CheckBox_kazdy_druhy_zrkadlit.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox_kazdy_druhy_zrkadlit.TabIndex = 6
        Me.CheckBox_kazdy_druhy_zrkadlit.Text = "Každý druhý zrkadliť"
        Me.CheckBox_kazdy_druhy_zrkadlit.UseVisualStyleBackColor = True
        '
        'Label_umiestnenie
        '
        Me.Label_umiestnenie.AutoSize = True
        Me.Label_umiestnenie.Location = New System.Drawing.Point(240, 12)
        Me.Label_umiestnenie.Name = "Label_umiestnenie"
        Me.Label_umiestnenie.Size = New System.Drawing.Size(70, 13)
        Me.Label_umiestnenie.TabIndex = 7
        Me.Label_umiestnenie.Text = "Umiestnenie"
        '
        'ComboBox_umiestnenie
        '
        Me.ComboBox_umiestnenie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_umiestnenie.FormattingEnabled = True
        Me.ComboBox_umiestnenie.Items.AddRange(New Object() {"Počtom", "Rozstupom"})
        Me.ComboBox_umiestnenie.Location = New System.Drawing.Point(240, 30)
        Me.ComboBox_umiestnenie.Name = "ComboBox_umiestnenie"
        Me.ComboBox_umiestnenie.Size = New System.Drawing.Size(218, 21)
        Me.ComboBox_umiestnenie.TabIndex = 8
        '
        'Label_pocet
        '
        Me.Label_pocet.AutoSize = True
        Me.Label_pocet.Location = New System.Drawing.Point(240, 62)
        Me.Label_pocet.Name = "Label_pocet"
        Me.Label_pocet.Size = New System.Drawing.Size(40, 13)
        Me.Label_pocet.TabIndex = 9
        Me.Label_pocet.Text = "Počet:"
        '
        'NumericUpDown_pocet
        '
        Me.NumericUpDown_pocet.Location = New System.Drawing.Point(360, 60)
        Me.NumericUpDown_pocet.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_pocet.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_pocet.Name = "NumericUpDown_pocet"
        Me.NumericUpDown_pocet.Size = New System.Drawing.Size(98, 20)
        Me.NumericUpDown_pocet.TabIndex = 10
        Me.NumericUpDown_pocet.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_rozstup
        '
        Me.Label_rozstup.AutoSize = True
        Me.Label_rozstup.Location = New System.Drawing.Point(240, 88)
        Me.Label_rozstup.Name = "Label_rozstup"
        Me.Label_rozstup.Size = New System.Drawing.Size(52, 13)
        Me.Label_rozstup.TabIndex = 11
        Me.Label_rozstup.Text = "Rozstup:"
        '
        'NumericUpDown_rozstup
        '
        Me.NumericUpDown_rozstup.DecimalPlaces = 3
        Me.NumericUpDown_rozstup.Location = New System.Drawing.Point(360, 86)
        Me.NumericUpDown_rozstup.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_rozstup.Name = "NumericUpDown_rozstup"
        Me.NumericUpDown_rozstup.Size = New System.Drawing.Size(98, 20)
        Me.NumericUpDown_rozstup.TabIndex = 12
        Me.NumericUpDown_rozstup.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_dalsi_rozstup_v_percentach
        '
        Me.Label_dalsi_rozstup_v_percentach.AutoSize = True
        Me.Label_dalsi_rozstup_v_percentach.Location = New System.Drawing.Point(240, 114)
        Me.Label_dalsi_rozstup_v_percentach.Name = "Label_dalsi_rozstup_v_percentach"
        Me.Label_dalsi_rozstup_v_percentach.Size = New System.Drawing.Size(112, 13)
        Me.Label_dalsi_rozstup_v_percentach.TabIndex = 13
        Me.Label_dalsi_rozstup_v_percentach.Text = "Ďalší rozstup [%]:"
        '
        'NumericUpDown_dalsi_rozstup_v_percentach
        '
        Me.NumericUpDown_dalsi_rozstup_v_percentach.DecimalPlaces = 3
        Me.NumericUpDown_dalsi_rozstup_v_percentach.Location = New System.Drawing.Point(360, 112)
        Me.NumericUpDown_dalsi_rozstup_v_percentach.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_dalsi_rozstup_v_percentach.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_dalsi_rozstup_v_percentach.Name = "NumericUpDown_dalsi_rozstup_v_percentach"
        Me.NumericUpDown_dalsi_rozstup_v_percentach.Size = New System.Drawing.Size(98, 20)
        Me.NumericUpDown_dalsi_rozstup_v_percentach.TabIndex = 14
        Me.NumericUpDown_dalsi_rozstup_v_percentach.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label_pozicia_startu
        '
        Me.Label_pozicia_startu.AutoSize = True
        Me.Label_pozicia_startu.Location = New System.Drawing.Point(240, 140)
        Me.Label_pozicia_startu.Name = "Label_pozicia_startu"
        Me.Label_pozicia_startu.Size = New System.Drawing.Size(88, 13)
        Me.Label_pozicia_startu.TabIndex = 15
        Me.Label_pozicia_startu.Text = "Pozícia štartu"
        '
        'ComboBox_pozicia_startu
        '
        Me.ComboBox_pozicia_startu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_pozicia_startu.FormattingEnabled = True
        Me.ComboBox_pozicia_startu.Items.AddRange(New Object() {"Začiatok profilu", "Koniec profilu"})
        Me.ComboBox_pozicia_startu.Location = New System.Drawing.Point(240, 158)
        Me.ComboBox_pozicia_startu.Name = "ComboBox_pozicia_startu"
        Me.ComboBox_pozicia_startu.Size = New System.Drawing.Size(218, 21)
        Me.ComboBox_pozicia_startu.TabIndex = 16
        '
        'Label_uhol1
        '
        Me.Label_uhol1.AutoSize = True
        Me.Label_uhol1.Location = New System.Drawing.Point(240, 190)
        Me.Label_uhol1.Name = "Label_uhol1"
        Me.Label_uhol1.Size = New System.Drawing.Size(46, 13)
        Me.Label_uhol1.TabIndex = 17
        Me.Label_uhol1.Text = "Uhol 1:"
        '
        'NumericUpDown_uhol1
        '
        Me.NumericUpDown_uhol1.DecimalPlaces = 3
        Me.NumericUpDown_uhol1.Location = New System.Drawing.Point(360, 188)
        Me.NumericUpDown_uhol1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_uhol1.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NumericUpDown_uhol1.Name = "NumericUpDown_uhol1"
        Me.NumericUpDown_uhol1.Size = New System.Drawing.Size(98, 20)
        Me.NumericUpDown_uhol1.TabIndex = 18
        '
        'Label_uhol2
        '
        Me.Label_uhol2.AutoSize = True
        Me.Label_uhol2.Location = New System.Drawing.Point(240, 216)
        Me.Label_uhol2.Name = "Label_uhol2"
        Me.Label_uhol2.Size = New System.Drawing.Size(46, 13)
        Me.Label_uhol2.TabIndex = 19
        Me.Label_uhol2.Text = "Uhol 2:"
        '
        'NumericUpDown_uhol2
        '
        Me.NumericUpDown_uhol2.DecimalPlaces = 3
        Me.NumericUpDown_uhol2.Location = New System.Drawing.Point(360, 214)
        Me.NumericUpDown_uhol2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_uhol2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NumericUpDown_uhol2.Name = "NumericUpDown_uhol2"
        Me.NumericUpDown_uhol2.Size = New System.Drawing.Size(98, 20)
        Me.NumericUpDown_uhol2.TabIndex = 20
        '
        'Label_aplikacia_uhla
        '
        Me.Label_aplikacia_uhla.AutoSize = True
        Me.Label_aplikacia_uhla.Location = New System.Drawing.Point(240, 242)
        Me.Label_aplikacia_uhla.Name = "Label_aplikacia_uhla"
        Me.Label_aplikacia_uhla.Size = New System.Drawing.Size(88, 13)
        Me.Label_aplikacia_uhla.TabIndex = 21
        Me.Label_aplikacia_uhla.Text = "Aplikácia uhla"
        '
        'ComboBox_aplikacia_uhla
        '
        Me.ComboBox_aplikacia_uhla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_aplikacia_uhla.FormattingEnabled = True
        Me.ComboBox_aplikacia_uhla.Items.AddRange(New Object() {"Uhol 1", "Uhol podľa profilu", "Od uhla 1 po uhol 2"})
        Me.ComboBox_aplikacia_uhla.Location = New System.Drawing.Point(240, 260)
        Me.ComboBox_aplikacia_uhla.Name = "ComboBox_aplikacia_uhla"
        Me.ComboBox_aplikacia_uhla.Size = New System.Drawing.Size(218, 21)
        Me.ComboBox_aplikacia_uhla.TabIndex = 22
        '
        'Label_mierka1
        '
        Me.Label_mierka1.AutoSize = True
        Me.Label_mierka1.Location = New System.Drawing.Point(240, 292)
        Me.Label_mierka1.Name = "Label_mierka1"
        Me.Label_mierka1.Size = New System.Drawing.Size(58, 13)
        Me.Label_mierka1.TabIndex = 23
        Me.Label_mierka1.Text = "Mierka 1:"
        '
        'NumericUpDown_mierka1
        '
        Me.NumericUpDown_mierka1.DecimalPlaces = 3
        Me.NumericUpDown_mierka1.Location = New System.Drawing.Point(360, 290)
        Me.NumericUpDown_mierka1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_mierka1.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_mierka1.Name = "NumericUpDown_mierka1"
        Me.NumericUpDown_mierka1.Size = New System.Drawing.Size(98, 20)
        Me.NumericUpDown_mierka1.TabIndex = 24
        Me.NumericUpDown_mierka1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_mierka2
        '
        Me.Label_mierka2.AutoSize = True
        Me.Label_mierka2.Location = New System.Drawing.Point(240, 318)
        Me.Label_mierka2.Name = "Label_mierka2"
        Me.Label_mierka2.Size = New System.Drawing.Size(58, 13)
        Me.Label_mierka2.TabIndex = 25
        Me.Label_mierka2.Text = "Mierka 2:"
        '
        'NumericUpDown_mierka2
        '
        Me.NumericUpDown_mierka2.DecimalPlaces = 3
        Me.NumericUpDown_mierka2.Location = New System.Drawing.Point(360, 316)
        Me.NumericUpDown_mierka2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_mierka2.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_mierka2.Name = "NumericUpDown_mierka2"
        Me.NumericUpDown_mierka2.Size = New System.Drawing.Size(98, 20)
        Me.NumericUpDown_mierka2.TabIndex = 26
        Me.NumericUpDown_mierka2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_aplikacia_mierky
        '
        Me.Label_aplikacia_mierky.AutoSize = True
        Me.Label_aplikacia_mierky.Location = New System.Drawing.Point(240, 344)
        Me.Label_aplikacia_mierky.Name = "Label_aplikacia_mierky"
        Me.Label_aplikacia_mierky.Size = New System.Drawing.Size(100, 13)
        Me.Label_aplikacia_mierky.TabIndex = 27
        Me.Label_aplikacia_mierky.Text = "Aplikácia mierky"
        '
        'ComboBox_aplikacia_mierky
        '
        Me.ComboBox_aplikacia_mierky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_aplikacia_mierky.FormattingEnabled = True
        Me.ComboBox_aplikacia_mierky.Items.AddRange(New Object() {"Mierka 1", "Od mierky 1 po mierku 2", "Striedavo mierka 1 a mierka 2"})
        Me.ComboBox_aplikacia_mierky.Location = New System.Drawing.Point(240, 362)
        Me.ComboBox_aplikacia_mierky.Name = "ComboBox_aplikacia_mierky"
        Me.ComboBox_aplikacia_mierky.Size = New System.Drawing.Size(218, 21)
        Me.ComboBox_aplikacia_mierky.TabIndex = 28
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 394)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(121, 24)
        Me.Button_zrusit.TabIndex = 29
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(337, 394)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(121, 24)
        Me.Button_ok.TabIndex = 30
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Form_sprite_on_profile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 430)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.ComboBox_aplikacia_mierky)
        Me.Controls.Add(Me.Label_aplikacia_mierky)
        Me.Controls.Add(Me.NumericUpDown_mierka2)
        Me.Controls.Add(Me.Label_mierka2)
        Me.Controls.Add(Me.NumericUpDown_mierka1)
        Me.Controls.Add(Me.Label_mierka1)
        Me.Controls.Add(Me.ComboBox_aplikacia_uhla)
        Me.Controls.Add(Me.Label_aplikacia_uhla)
        Me.Controls.Add(Me.NumericUpDown_uhol2)
        Me.Controls.Add(Me.Label_uhol2)
        Me.Controls.Add(Me.NumericUpDown_uhol1)
        Me.Controls.Add(Me.Label_uhol1)
        Me.Controls.Add(Me.ComboBox_pozicia_startu)
        Me.Controls.Add(Me.Label_pozicia_startu)
        Me.Controls.Add(Me.NumericUpDown_dalsi_rozstup_v_percentach)
        Me.Controls.Add(Me.Label_dalsi_rozstup_v_percentach)
        Me.Controls.Add(Me.NumericUpDown_rozstup)
        Me.Controls.Add(Me.Label_rozstup)
        Me.Controls.Add(Me.NumericUpDown_pocet)
        Me.Controls.Add(Me.Label_pocet)
        Me.Controls.Add(Me.ComboBox_umiestnenie)
        Me.Controls.Add(Me.Label_umiestnenie)
        Me.Controls.Add(Me.CheckBox_kazdy_druhy_zrkadlit)
        Me.Controls.Add(Me.TextBox_nazov_geometrie)
        Me.Controls.Add(Me.Label_nazov_geometrie)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label_sprite_list)
        Me.Controls.Add(Me.ComboBox_profily)
        Me.Controls.Add(Me.Label_profil)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_sprite_on_profile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Skriatok na profil"
        Me.TopMost = True
        CType(Me.NumericUpDown_pocet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_rozstup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dalsi_rozstup_v_percentach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_mierka1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_mierka2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_profil As System.Windows.Forms.Label
    Friend WithEvents ComboBox_profily As System.Windows.Forms.ComboBox
    Friend WithEvents Label_sprite_list As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label_nazov_geometrie As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_geometrie As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_kazdy_druhy_zrkadlit As System.Windows.Forms.CheckBox
    Friend WithEvents Label_umiestnenie As System.Windows.Forms.Label
    Friend WithEvents ComboBox_umiestnenie As System.Windows.Forms.ComboBox
    Friend WithEvents Label_pocet As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_pocet As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_rozstup As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_rozstup As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_dalsi_rozstup_v_percentach As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_dalsi_rozstup_v_percentach As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_pozicia_startu As System.Windows.Forms.Label
    Friend WithEvents ComboBox_pozicia_startu As System.Windows.Forms.ComboBox
    Friend WithEvents Label_uhol1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_uhol2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_aplikacia_uhla As System.Windows.Forms.Label
    Friend WithEvents ComboBox_aplikacia_uhla As System.Windows.Forms.ComboBox
    Friend WithEvents Label_mierka1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_mierka1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_mierka2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_mierka2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_aplikacia_mierky As System.Windows.Forms.Label
    Friend WithEvents ComboBox_aplikacia_mierky As System.Windows.Forms.ComboBox
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
End Class
