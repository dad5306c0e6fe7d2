<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_POSUN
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
        Me.Label_pociatok = New System.Windows.Forms.Label()
        Me.Label_ciel = New System.Windows.Forms.Label()
        Me.Panel_pociatok = New System.Windows.Forms.Panel()
        Me.Panel_ciel = New System.Windows.Forms.Panel()
        Me.NumericUpDown_rotacia = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_mierka = New System.Windows.Forms.NumericUpDown()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.ListBox_objekty = New System.Windows.Forms.ListBox()
        Me.Label_objekty = New System.Windows.Forms.Label()
        Me.Label_pociatok_sur = New System.Windows.Forms.Label()
        Me.Label_ciel_sur = New System.Windows.Forms.Label()
        Me.TextBox_geometria = New System.Windows.Forms.TextBox()
        Me.Label_nozov_novej_geometrie = New System.Windows.Forms.Label()
        Me.CheckBox_odstranit_tvoriace_prvky = New System.Windows.Forms.CheckBox()
        Me.Button_pridat = New System.Windows.Forms.Button()
        Me.TextBox_insert_geometry_names = New System.Windows.Forms.TextBox()
        Me.Label_pridat_geometriu_s_nazvom = New System.Windows.Forms.Label()
        Me.Label_rotacia = New System.Windows.Forms.Label()
        Me.Label_mierka = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_rotacia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_mierka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_pociatok
        '
        Me.Label_pociatok.AutoSize = True
        Me.Label_pociatok.Location = New System.Drawing.Point(50, 12)
        Me.Label_pociatok.Name = "Label_pociatok"
        Me.Label_pociatok.Size = New System.Drawing.Size(98, 13)
        Me.Label_pociatok.TabIndex = 0
        Me.Label_pociatok.Text = "Počiatok posunutia"
        '
        'Label_ciel
        '
        Me.Label_ciel.AutoSize = True
        Me.Label_ciel.Location = New System.Drawing.Point(50, 50)
        Me.Label_ciel.Name = "Label_ciel"
        Me.Label_ciel.Size = New System.Drawing.Size(75, 13)
        Me.Label_ciel.TabIndex = 1
        Me.Label_ciel.Text = "Cieľ posunutia"
        '
        'Panel_pociatok
        '
        Me.Panel_pociatok.Location = New System.Drawing.Point(12, 12)
        Me.Panel_pociatok.Name = "Panel_pociatok"
        Me.Panel_pociatok.Size = New System.Drawing.Size(32, 32)
        Me.Panel_pociatok.TabIndex = 5
        '
        'Panel_ciel
        '
        Me.Panel_ciel.Location = New System.Drawing.Point(12, 50)
        Me.Panel_ciel.Name = "Panel_ciel"
        Me.Panel_ciel.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ciel.TabIndex = 5
        '
        'NumericUpDown_rotacia
        '
        Me.NumericUpDown_rotacia.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown_rotacia.Location = New System.Drawing.Point(12, 127)
        Me.NumericUpDown_rotacia.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_rotacia.Name = "NumericUpDown_rotacia"
        Me.NumericUpDown_rotacia.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_rotacia.TabIndex = 8
        '
        'NumericUpDown_mierka
        '
        Me.NumericUpDown_mierka.Location = New System.Drawing.Point(12, 176)
        Me.NumericUpDown_mierka.Name = "NumericUpDown_mierka"
        Me.NumericUpDown_mierka.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_mierka.TabIndex = 10
        Me.NumericUpDown_mierka.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(143, 516)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(75, 23)
        Me.Button_OK.TabIndex = 11
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(11, 516)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrusit.TabIndex = 12
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'ListBox_objekty
        '
        Me.ListBox_objekty.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox_objekty.FormattingEnabled = True
        Me.ListBox_objekty.Location = New System.Drawing.Point(12, 231)
        Me.ListBox_objekty.Name = "ListBox_objekty"
        Me.ListBox_objekty.Size = New System.Drawing.Size(207, 147)
        Me.ListBox_objekty.TabIndex = 13
        '
        'Label_objekty
        '
        Me.Label_objekty.AutoSize = True
        Me.Label_objekty.Location = New System.Drawing.Point(13, 215)
        Me.Label_objekty.Name = "Label_objekty"
        Me.Label_objekty.Size = New System.Drawing.Size(43, 13)
        Me.Label_objekty.TabIndex = 14
        Me.Label_objekty.Text = "Objekty"
        '
        'Label_pociatok_sur
        '
        Me.Label_pociatok_sur.AutoSize = True
        Me.Label_pociatok_sur.Location = New System.Drawing.Point(50, 31)
        Me.Label_pociatok_sur.Name = "Label_pociatok_sur"
        Me.Label_pociatok_sur.Size = New System.Drawing.Size(13, 13)
        Me.Label_pociatok_sur.TabIndex = 15
        Me.Label_pociatok_sur.Text = "?"
        '
        'Label_ciel_sur
        '
        Me.Label_ciel_sur.AutoSize = True
        Me.Label_ciel_sur.Location = New System.Drawing.Point(50, 69)
        Me.Label_ciel_sur.Name = "Label_ciel_sur"
        Me.Label_ciel_sur.Size = New System.Drawing.Size(13, 13)
        Me.Label_ciel_sur.TabIndex = 16
        Me.Label_ciel_sur.Text = "?"
        '
        'TextBox_geometria
        '
        Me.TextBox_geometria.Location = New System.Drawing.Point(11, 466)
        Me.TextBox_geometria.Name = "TextBox_geometria"
        Me.TextBox_geometria.Size = New System.Drawing.Size(207, 20)
        Me.TextBox_geometria.TabIndex = 23
        '
        'Label_nozov_novej_geometrie
        '
        Me.Label_nozov_novej_geometrie.AutoSize = True
        Me.Label_nozov_novej_geometrie.Location = New System.Drawing.Point(8, 450)
        Me.Label_nozov_novej_geometrie.Name = "Label_nozov_novej_geometrie"
        Me.Label_nozov_novej_geometrie.Size = New System.Drawing.Size(116, 13)
        Me.Label_nozov_novej_geometrie.TabIndex = 22
        Me.Label_nozov_novej_geometrie.Text = "Názov novej geometrie"
        '
        'CheckBox_odstranit_tvoriace_prvky
        '
        Me.CheckBox_odstranit_tvoriace_prvky.AutoSize = True
        Me.CheckBox_odstranit_tvoriace_prvky.Location = New System.Drawing.Point(11, 495)
        Me.CheckBox_odstranit_tvoriace_prvky.Name = "CheckBox_odstranit_tvoriace_prvky"
        Me.CheckBox_odstranit_tvoriace_prvky.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox_odstranit_tvoriace_prvky.TabIndex = 21
        Me.CheckBox_odstranit_tvoriace_prvky.Text = "Odstrániť tvoriace prvky"
        Me.CheckBox_odstranit_tvoriace_prvky.UseVisualStyleBackColor = True
        '
        'Button_pridat
        '
        Me.Button_pridat.Location = New System.Drawing.Point(143, 415)
        Me.Button_pridat.Name = "Button_pridat"
        Me.Button_pridat.Size = New System.Drawing.Size(75, 20)
        Me.Button_pridat.TabIndex = 20
        Me.Button_pridat.Text = "Pridať"
        Me.Button_pridat.UseVisualStyleBackColor = True
        '
        'TextBox_insert_geometry_names
        '
        Me.TextBox_insert_geometry_names.Location = New System.Drawing.Point(11, 415)
        Me.TextBox_insert_geometry_names.Name = "TextBox_insert_geometry_names"
        Me.TextBox_insert_geometry_names.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_insert_geometry_names.TabIndex = 19
        '
        'Label_pridat_geometriu_s_nazvom
        '
        Me.Label_pridat_geometriu_s_nazvom.AutoSize = True
        Me.Label_pridat_geometriu_s_nazvom.Location = New System.Drawing.Point(8, 399)
        Me.Label_pridat_geometriu_s_nazvom.Name = "Label_pridat_geometriu_s_nazvom"
        Me.Label_pridat_geometriu_s_nazvom.Size = New System.Drawing.Size(167, 13)
        Me.Label_pridat_geometriu_s_nazvom.TabIndex = 18
        Me.Label_pridat_geometriu_s_nazvom.Text = "Pridať všetku geometriu s názvom"
        '
        'Label_rotacia
        '
        Me.Label_rotacia.AutoSize = True
        Me.Label_rotacia.Location = New System.Drawing.Point(9, 111)
        Me.Label_rotacia.Name = "Label_rotacia"
        Me.Label_rotacia.Size = New System.Drawing.Size(44, 13)
        Me.Label_rotacia.TabIndex = 24
        Me.Label_rotacia.Text = "Rotácia"
        '
        'Label_mierka
        '
        Me.Label_mierka.AutoSize = True
        Me.Label_mierka.Location = New System.Drawing.Point(11, 160)
        Me.Label_mierka.Name = "Label_mierka"
        Me.Label_mierka.Size = New System.Drawing.Size(39, 13)
        Me.Label_mierka.TabIndex = 25
        Me.Label_mierka.Text = "Mierka"
        '
        'Form_POSUN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(230, 551)
        Me.Controls.Add(Me.Label_mierka)
        Me.Controls.Add(Me.Label_rotacia)
        Me.Controls.Add(Me.TextBox_geometria)
        Me.Controls.Add(Me.Label_nozov_novej_geometrie)
        Me.Controls.Add(Me.CheckBox_odstranit_tvoriace_prvky)
        Me.Controls.Add(Me.Button_pridat)
        Me.Controls.Add(Me.TextBox_insert_geometry_names)
        Me.Controls.Add(Me.Label_pridat_geometriu_s_nazvom)
        Me.Controls.Add(Me.Label_ciel_sur)
        Me.Controls.Add(Me.Label_pociatok_sur)
        Me.Controls.Add(Me.Label_objekty)
        Me.Controls.Add(Me.ListBox_objekty)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.NumericUpDown_mierka)
        Me.Controls.Add(Me.NumericUpDown_rotacia)
        Me.Controls.Add(Me.Panel_ciel)
        Me.Controls.Add(Me.Panel_pociatok)
        Me.Controls.Add(Me.Label_ciel)
        Me.Controls.Add(Me.Label_pociatok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_POSUN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Posunúť"
        Me.TopMost = True
        CType(Me.NumericUpDown_rotacia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_mierka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_pociatok As System.Windows.Forms.Label
    Friend WithEvents Label_ciel As System.Windows.Forms.Label
    Friend WithEvents Panel_pociatok As System.Windows.Forms.Panel
    Friend WithEvents Panel_ciel As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_rotacia As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_mierka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents ListBox_objekty As System.Windows.Forms.ListBox
    Friend WithEvents Label_objekty As System.Windows.Forms.Label
    Friend WithEvents Label_pociatok_sur As System.Windows.Forms.Label
    Friend WithEvents Label_ciel_sur As System.Windows.Forms.Label
    Friend WithEvents TextBox_geometria As System.Windows.Forms.TextBox
    Friend WithEvents Label_nozov_novej_geometrie As System.Windows.Forms.Label
    Friend WithEvents CheckBox_odstranit_tvoriace_prvky As System.Windows.Forms.CheckBox
    Friend WithEvents Button_pridat As System.Windows.Forms.Button
    Friend WithEvents TextBox_insert_geometry_names As System.Windows.Forms.TextBox
    Friend WithEvents Label_pridat_geometriu_s_nazvom As System.Windows.Forms.Label
    Friend WithEvents Label_rotacia As System.Windows.Forms.Label
    Friend WithEvents Label_mierka As System.Windows.Forms.Label
End Class
