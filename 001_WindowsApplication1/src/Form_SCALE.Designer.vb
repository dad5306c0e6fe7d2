<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_SCALE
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
        Me.ListBox_objekty = New System.Windows.Forms.ListBox()
        Me.Label_objekty = New System.Windows.Forms.Label()
        Me.Button_definuj_bod = New System.Windows.Forms.Button()
        Me.Label_mierka = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Label_X = New System.Windows.Forms.Label()
        Me.Label_Y = New System.Windows.Forms.Label()
        Me.Label_pridat_geometriu_s_nazvom = New System.Windows.Forms.Label()
        Me.TextBox_insert_geometry_names = New System.Windows.Forms.TextBox()
        Me.Button_pridat = New System.Windows.Forms.Button()
        Me.CheckBox_odstranit_tvoriace_prvky = New System.Windows.Forms.CheckBox()
        Me.Label_nozov_novej_geometrie = New System.Windows.Forms.Label()
        Me.TextBox_geometria = New System.Windows.Forms.TextBox()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox_objekty
        '
        Me.ListBox_objekty.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox_objekty.FormattingEnabled = True
        Me.ListBox_objekty.ItemHeight = 18
        Me.ListBox_objekty.Location = New System.Drawing.Point(11, 151)
        Me.ListBox_objekty.Name = "ListBox_objekty"
        Me.ListBox_objekty.Size = New System.Drawing.Size(197, 202)
        Me.ListBox_objekty.TabIndex = 2
        '
        'Label_objekty
        '
        Me.Label_objekty.AutoSize = True
        Me.Label_objekty.Location = New System.Drawing.Point(8, 135)
        Me.Label_objekty.Name = "Label_objekty"
        Me.Label_objekty.Size = New System.Drawing.Size(43, 13)
        Me.Label_objekty.TabIndex = 3
        Me.Label_objekty.Text = "Objekty"
        '
        'Button_definuj_bod
        '
        Me.Button_definuj_bod.Location = New System.Drawing.Point(11, 83)
        Me.Button_definuj_bod.Name = "Button_definuj_bod"
        Me.Button_definuj_bod.Size = New System.Drawing.Size(197, 24)
        Me.Button_definuj_bod.TabIndex = 5
        Me.Button_definuj_bod.Text = "definuj referencny bod"
        Me.Button_definuj_bod.UseVisualStyleBackColor = True
        '
        'Label_mierka
        '
        Me.Label_mierka.AutoSize = True
        Me.Label_mierka.Location = New System.Drawing.Point(8, 37)
        Me.Label_mierka.Name = "Label_mierka"
        Me.Label_mierka.Size = New System.Drawing.Size(39, 13)
        Me.Label_mierka.TabIndex = 6
        Me.Label_mierka.Text = "Mierka"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 3
        Me.NumericUpDown1.Location = New System.Drawing.Point(88, 35)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown1.TabIndex = 7
        Me.NumericUpDown1.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(11, 504)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrus.TabIndex = 8
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(133, 504)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 9
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Label_X
        '
        Me.Label_X.AutoSize = True
        Me.Label_X.Location = New System.Drawing.Point(12, 110)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(26, 13)
        Me.Label_X.TabIndex = 10
        Me.Label_X.Text = "X=0"
        '
        'Label_Y
        '
        Me.Label_Y.AutoSize = True
        Me.Label_Y.Location = New System.Drawing.Point(97, 110)
        Me.Label_Y.Name = "Label_Y"
        Me.Label_Y.Size = New System.Drawing.Size(26, 13)
        Me.Label_Y.TabIndex = 11
        Me.Label_Y.Text = "Y=0"
        '
        'Label_pridat_geometriu_s_nazvom
        '
        Me.Label_pridat_geometriu_s_nazvom.AutoSize = True
        Me.Label_pridat_geometriu_s_nazvom.Location = New System.Drawing.Point(8, 370)
        Me.Label_pridat_geometriu_s_nazvom.Name = "Label_pridat_geometriu_s_nazvom"
        Me.Label_pridat_geometriu_s_nazvom.Size = New System.Drawing.Size(167, 13)
        Me.Label_pridat_geometriu_s_nazvom.TabIndex = 12
        Me.Label_pridat_geometriu_s_nazvom.Text = "Pridať všetku geometriu s názvom"
        '
        'TextBox_insert_geometry_names
        '
        Me.TextBox_insert_geometry_names.Location = New System.Drawing.Point(11, 386)
        Me.TextBox_insert_geometry_names.Name = "TextBox_insert_geometry_names"
        Me.TextBox_insert_geometry_names.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_insert_geometry_names.TabIndex = 13
        '
        'Button_pridat
        '
        Me.Button_pridat.Location = New System.Drawing.Point(133, 386)
        Me.Button_pridat.Name = "Button_pridat"
        Me.Button_pridat.Size = New System.Drawing.Size(75, 20)
        Me.Button_pridat.TabIndex = 14
        Me.Button_pridat.Text = "Pridať"
        Me.Button_pridat.UseVisualStyleBackColor = True
        '
        'CheckBox_odstranit_tvoriace_prvky
        '
        Me.CheckBox_odstranit_tvoriace_prvky.AutoSize = True
        Me.CheckBox_odstranit_tvoriace_prvky.Location = New System.Drawing.Point(11, 466)
        Me.CheckBox_odstranit_tvoriace_prvky.Name = "CheckBox_odstranit_tvoriace_prvky"
        Me.CheckBox_odstranit_tvoriace_prvky.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox_odstranit_tvoriace_prvky.TabIndex = 15
        Me.CheckBox_odstranit_tvoriace_prvky.Text = "Odstrániť tvoriace prvky"
        Me.CheckBox_odstranit_tvoriace_prvky.UseVisualStyleBackColor = True
        '
        'Label_nozov_novej_geometrie
        '
        Me.Label_nozov_novej_geometrie.AutoSize = True
        Me.Label_nozov_novej_geometrie.Location = New System.Drawing.Point(8, 421)
        Me.Label_nozov_novej_geometrie.Name = "Label_nozov_novej_geometrie"
        Me.Label_nozov_novej_geometrie.Size = New System.Drawing.Size(116, 13)
        Me.Label_nozov_novej_geometrie.TabIndex = 16
        Me.Label_nozov_novej_geometrie.Text = "Názov novej geometrie"
        '
        'TextBox_geometria
        '
        Me.TextBox_geometria.Location = New System.Drawing.Point(11, 437)
        Me.TextBox_geometria.Name = "TextBox_geometria"
        Me.TextBox_geometria.Size = New System.Drawing.Size(197, 20)
        Me.TextBox_geometria.TabIndex = 17
        '
        'Form_SCALE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(222, 539)
        Me.Controls.Add(Me.TextBox_geometria)
        Me.Controls.Add(Me.Label_nozov_novej_geometrie)
        Me.Controls.Add(Me.CheckBox_odstranit_tvoriace_prvky)
        Me.Controls.Add(Me.Button_pridat)
        Me.Controls.Add(Me.TextBox_insert_geometry_names)
        Me.Controls.Add(Me.Label_pridat_geometriu_s_nazvom)
        Me.Controls.Add(Me.Label_Y)
        Me.Controls.Add(Me.Label_X)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label_mierka)
        Me.Controls.Add(Me.Button_definuj_bod)
        Me.Controls.Add(Me.Label_objekty)
        Me.Controls.Add(Me.ListBox_objekty)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_SCALE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zmena mierky"
        Me.TopMost = True
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox_objekty As System.Windows.Forms.ListBox
    Friend WithEvents Label_objekty As System.Windows.Forms.Label
    Friend WithEvents Button_definuj_bod As System.Windows.Forms.Button
    Friend WithEvents Label_mierka As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Label_X As System.Windows.Forms.Label
    Friend WithEvents Label_Y As System.Windows.Forms.Label
    Friend WithEvents Label_pridat_geometriu_s_nazvom As System.Windows.Forms.Label
    Friend WithEvents TextBox_insert_geometry_names As System.Windows.Forms.TextBox
    Friend WithEvents Button_pridat As System.Windows.Forms.Button
    Friend WithEvents CheckBox_odstranit_tvoriace_prvky As System.Windows.Forms.CheckBox
    Friend WithEvents Label_nozov_novej_geometrie As System.Windows.Forms.Label
    Friend WithEvents TextBox_geometria As System.Windows.Forms.TextBox
End Class
