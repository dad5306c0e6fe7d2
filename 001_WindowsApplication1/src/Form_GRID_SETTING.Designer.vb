<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_GRID_SETTING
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
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_cancel = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label_okraj = New System.Windows.Forms.Label()
        Me.Label_vypln = New System.Windows.Forms.Label()
        Me.Label_text = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label_zameriavac = New System.Windows.Forms.Label()
        Me.ColorDialog_grid = New System.Windows.Forms.ColorDialog()
        Me.GroupBox_zameriavac = New System.Windows.Forms.GroupBox()
        Me.GroupBox_mriezka = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label_nazov_gridu = New System.Windows.Forms.Label()
        Me.Label_uhol_gridu = New System.Windows.Forms.Label()
        Me.NumericUpDown_uhol_gridu = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_grid = New System.Windows.Forms.CheckBox()
        Me.Label_farba_gridu = New System.Windows.Forms.Label()
        Me.Panel_farba_gridu = New System.Windows.Forms.Panel()
        Me.Button_pripojit_grid = New System.Windows.Forms.Button()
        Me.Label_velkost_bunky_Y = New System.Windows.Forms.Label()
        Me.NumericUpDown_velkost_stvorca_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_y_gridu_minus = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDown_y_gridu_plus = New System.Windows.Forms.NumericUpDown()
        Me.Label_velkost_bunky_X = New System.Windows.Forms.Label()
        Me.NumericUpDown_velkost_stvorca_X = New System.Windows.Forms.NumericUpDown()
        Me.Label_y_grid_pociatok = New System.Windows.Forms.Label()
        Me.Label_x_grid_pociatok = New System.Windows.Forms.Label()
        Me.Label_y_gridu = New System.Windows.Forms.Label()
        Me.NumericUpDown_x_gridu_minus = New System.Windows.Forms.NumericUpDown()
        Me.Label_x_gridu = New System.Windows.Forms.Label()
        Me.NumericUpDown_x_gridu_plus = New System.Windows.Forms.NumericUpDown()
        Me.Button_zvolit_pociatok = New System.Windows.Forms.Button()
        Me.GroupBox_zameriavac.SuspendLayout()
        Me.GroupBox_mriezka.SuspendLayout()
        CType(Me.NumericUpDown_uhol_gridu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_velkost_stvorca_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_y_gridu_minus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_y_gridu_plus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_velkost_stvorca_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_x_gridu_minus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_x_gridu_plus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(203, 530)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(80, 24)
        Me.Button_ok.TabIndex = 0
        Me.Button_ok.Text = "OK"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_cancel
        '
        Me.Button_cancel.Location = New System.Drawing.Point(12, 530)
        Me.Button_cancel.Name = "Button_cancel"
        Me.Button_cancel.Size = New System.Drawing.Size(80, 24)
        Me.Button_cancel.TabIndex = 1
        Me.Button_cancel.Text = "Zrušiť"
        Me.Button_cancel.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Location = New System.Drawing.Point(13, 19)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(69, 39)
        Me.Panel6.TabIndex = 35
        '
        'Label_okraj
        '
        Me.Label_okraj.AutoSize = True
        Me.Label_okraj.Location = New System.Drawing.Point(178, 26)
        Me.Label_okraj.Name = "Label_okraj"
        Me.Label_okraj.Size = New System.Drawing.Size(30, 13)
        Me.Label_okraj.TabIndex = 37
        Me.Label_okraj.Text = "okraj"
        '
        'Label_vypln
        '
        Me.Label_vypln.AutoSize = True
        Me.Label_vypln.Location = New System.Drawing.Point(178, 52)
        Me.Label_vypln.Name = "Label_vypln"
        Me.Label_vypln.Size = New System.Drawing.Size(32, 13)
        Me.Label_vypln.TabIndex = 38
        Me.Label_vypln.Text = "výplň"
        '
        'Label_text
        '
        Me.Label_text.AutoSize = True
        Me.Label_text.Location = New System.Drawing.Point(178, 78)
        Me.Label_text.Name = "Label_text"
        Me.Label_text.Size = New System.Drawing.Size(24, 13)
        Me.Label_text.TabIndex = 39
        Me.Label_text.Text = "text"
        '
        'Panel7
        '
        Me.Panel7.Location = New System.Drawing.Point(13, 64)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(69, 39)
        Me.Panel7.TabIndex = 41
        '
        'Panel8
        '
        Me.Panel8.Location = New System.Drawing.Point(152, 19)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(20, 20)
        Me.Panel8.TabIndex = 42
        '
        'Panel9
        '
        Me.Panel9.Location = New System.Drawing.Point(152, 45)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(20, 20)
        Me.Panel9.TabIndex = 43
        '
        'Panel10
        '
        Me.Panel10.Location = New System.Drawing.Point(152, 71)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(20, 20)
        Me.Panel10.TabIndex = 44
        '
        'Panel11
        '
        Me.Panel11.Location = New System.Drawing.Point(152, 98)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(20, 20)
        Me.Panel11.TabIndex = 46
        '
        'Label_zameriavac
        '
        Me.Label_zameriavac.AutoSize = True
        Me.Label_zameriavac.Location = New System.Drawing.Point(178, 105)
        Me.Label_zameriavac.Name = "Label_zameriavac"
        Me.Label_zameriavac.Size = New System.Drawing.Size(61, 13)
        Me.Label_zameriavac.TabIndex = 45
        Me.Label_zameriavac.Text = "zameriavac"
        '
        'GroupBox_zameriavac
        '
        Me.GroupBox_zameriavac.Controls.Add(Me.Panel8)
        Me.GroupBox_zameriavac.Controls.Add(Me.Panel11)
        Me.GroupBox_zameriavac.Controls.Add(Me.Panel6)
        Me.GroupBox_zameriavac.Controls.Add(Me.Label_zameriavac)
        Me.GroupBox_zameriavac.Controls.Add(Me.Label_okraj)
        Me.GroupBox_zameriavac.Controls.Add(Me.Panel10)
        Me.GroupBox_zameriavac.Controls.Add(Me.Label_vypln)
        Me.GroupBox_zameriavac.Controls.Add(Me.Panel9)
        Me.GroupBox_zameriavac.Controls.Add(Me.Label_text)
        Me.GroupBox_zameriavac.Controls.Add(Me.Panel7)
        Me.GroupBox_zameriavac.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_zameriavac.Name = "GroupBox_zameriavac"
        Me.GroupBox_zameriavac.Size = New System.Drawing.Size(271, 138)
        Me.GroupBox_zameriavac.TabIndex = 47
        Me.GroupBox_zameriavac.TabStop = False
        Me.GroupBox_zameriavac.Text = "GroupBox_zameriavac"
        '
        'GroupBox_mriezka
        '
        Me.GroupBox_mriezka.Controls.Add(Me.TextBox1)
        Me.GroupBox_mriezka.Controls.Add(Me.Label_nazov_gridu)
        Me.GroupBox_mriezka.Controls.Add(Me.Label_uhol_gridu)
        Me.GroupBox_mriezka.Controls.Add(Me.NumericUpDown_uhol_gridu)
        Me.GroupBox_mriezka.Controls.Add(Me.CheckBox_grid)
        Me.GroupBox_mriezka.Controls.Add(Me.Label_farba_gridu)
        Me.GroupBox_mriezka.Controls.Add(Me.Panel_farba_gridu)
        Me.GroupBox_mriezka.Controls.Add(Me.Button_pripojit_grid)
        Me.GroupBox_mriezka.Controls.Add(Me.Label_velkost_bunky_Y)
        Me.GroupBox_mriezka.Controls.Add(Me.NumericUpDown_velkost_stvorca_Y)
        Me.GroupBox_mriezka.Controls.Add(Me.Label2)
        Me.GroupBox_mriezka.Controls.Add(Me.NumericUpDown_y_gridu_minus)
        Me.GroupBox_mriezka.Controls.Add(Me.Label3)
        Me.GroupBox_mriezka.Controls.Add(Me.NumericUpDown_y_gridu_plus)
        Me.GroupBox_mriezka.Controls.Add(Me.Label_velkost_bunky_X)
        Me.GroupBox_mriezka.Controls.Add(Me.NumericUpDown_velkost_stvorca_X)
        Me.GroupBox_mriezka.Controls.Add(Me.Label_y_grid_pociatok)
        Me.GroupBox_mriezka.Controls.Add(Me.Label_x_grid_pociatok)
        Me.GroupBox_mriezka.Controls.Add(Me.Label_y_gridu)
        Me.GroupBox_mriezka.Controls.Add(Me.NumericUpDown_x_gridu_minus)
        Me.GroupBox_mriezka.Controls.Add(Me.Label_x_gridu)
        Me.GroupBox_mriezka.Controls.Add(Me.NumericUpDown_x_gridu_plus)
        Me.GroupBox_mriezka.Controls.Add(Me.Button_zvolit_pociatok)
        Me.GroupBox_mriezka.Location = New System.Drawing.Point(12, 156)
        Me.GroupBox_mriezka.Name = "GroupBox_mriezka"
        Me.GroupBox_mriezka.Size = New System.Drawing.Size(271, 368)
        Me.GroupBox_mriezka.TabIndex = 48
        Me.GroupBox_mriezka.TabStop = False
        Me.GroupBox_mriezka.Text = "Mriežka"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(135, 97)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(120, 20)
        Me.TextBox1.TabIndex = 22
        '
        'Label_nazov_gridu
        '
        Me.Label_nazov_gridu.AutoSize = True
        Me.Label_nazov_gridu.Location = New System.Drawing.Point(10, 100)
        Me.Label_nazov_gridu.Name = "Label_nazov_gridu"
        Me.Label_nazov_gridu.Size = New System.Drawing.Size(67, 13)
        Me.Label_nazov_gridu.TabIndex = 21
        Me.Label_nazov_gridu.Text = "Názov gridu:"
        '
        'Label_uhol_gridu
        '
        Me.Label_uhol_gridu.AutoSize = True
        Me.Label_uhol_gridu.Location = New System.Drawing.Point(10, 125)
        Me.Label_uhol_gridu.Name = "Label_uhol_gridu"
        Me.Label_uhol_gridu.Size = New System.Drawing.Size(27, 13)
        Me.Label_uhol_gridu.TabIndex = 20
        Me.Label_uhol_gridu.Text = "uhol"
        '
        'NumericUpDown_uhol_gridu
        '
        Me.NumericUpDown_uhol_gridu.DecimalPlaces = 6
        Me.NumericUpDown_uhol_gridu.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown_uhol_gridu.Location = New System.Drawing.Point(135, 123)
        Me.NumericUpDown_uhol_gridu.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_uhol_gridu.Name = "NumericUpDown_uhol_gridu"
        Me.NumericUpDown_uhol_gridu.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_uhol_gridu.TabIndex = 19
        '
        'CheckBox_grid
        '
        Me.CheckBox_grid.AutoSize = True
        Me.CheckBox_grid.Location = New System.Drawing.Point(13, 28)
        Me.CheckBox_grid.Name = "CheckBox_grid"
        Me.CheckBox_grid.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox_grid.TabIndex = 18
        Me.CheckBox_grid.Text = "vlastná mriežka"
        Me.CheckBox_grid.UseVisualStyleBackColor = True
        '
        'Label_farba_gridu
        '
        Me.Label_farba_gridu.AutoSize = True
        Me.Label_farba_gridu.Location = New System.Drawing.Point(10, 314)
        Me.Label_farba_gridu.Name = "Label_farba_gridu"
        Me.Label_farba_gridu.Size = New System.Drawing.Size(57, 13)
        Me.Label_farba_gridu.TabIndex = 17
        Me.Label_farba_gridu.Text = "farba gridu"
        '
        'Panel_farba_gridu
        '
        Me.Panel_farba_gridu.BackColor = System.Drawing.Color.Black
        Me.Panel_farba_gridu.Location = New System.Drawing.Point(135, 305)
        Me.Panel_farba_gridu.Name = "Panel_farba_gridu"
        Me.Panel_farba_gridu.Size = New System.Drawing.Size(32, 24)
        Me.Panel_farba_gridu.TabIndex = 16
        '
        'Button_pripojit_grid
        '
        Me.Button_pripojit_grid.Location = New System.Drawing.Point(13, 335)
        Me.Button_pripojit_grid.Name = "Button_pripojit_grid"
        Me.Button_pripojit_grid.Size = New System.Drawing.Size(242, 23)
        Me.Button_pripojit_grid.TabIndex = 15
        Me.Button_pripojit_grid.Text = "Pripojiť grid"
        Me.Button_pripojit_grid.UseVisualStyleBackColor = True
        '
        'Label_velkost_bunky_Y
        '
        Me.Label_velkost_bunky_Y.AutoSize = True
        Me.Label_velkost_bunky_Y.Location = New System.Drawing.Point(10, 281)
        Me.Label_velkost_bunky_Y.Name = "Label_velkost_bunky_Y"
        Me.Label_velkost_bunky_Y.Size = New System.Drawing.Size(87, 13)
        Me.Label_velkost_bunky_Y.TabIndex = 14
        Me.Label_velkost_bunky_Y.Text = "velkost stvorca y"
        '
        'NumericUpDown_velkost_stvorca_Y
        '
        Me.NumericUpDown_velkost_stvorca_Y.DecimalPlaces = 6
        Me.NumericUpDown_velkost_stvorca_Y.Location = New System.Drawing.Point(135, 279)
        Me.NumericUpDown_velkost_stvorca_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_velkost_stvorca_Y.Minimum = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NumericUpDown_velkost_stvorca_Y.Name = "NumericUpDown_velkost_stvorca_Y"
        Me.NumericUpDown_velkost_stvorca_Y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_velkost_stvorca_Y.TabIndex = 13
        Me.NumericUpDown_velkost_stvorca_Y.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 229)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "y-"
        '
        'NumericUpDown_y_gridu_minus
        '
        Me.NumericUpDown_y_gridu_minus.Location = New System.Drawing.Point(135, 227)
        Me.NumericUpDown_y_gridu_minus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_y_gridu_minus.Name = "NumericUpDown_y_gridu_minus"
        Me.NumericUpDown_y_gridu_minus.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_y_gridu_minus.TabIndex = 11
        Me.NumericUpDown_y_gridu_minus.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 203)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "y+"
        '
        'NumericUpDown_y_gridu_plus
        '
        Me.NumericUpDown_y_gridu_plus.Location = New System.Drawing.Point(135, 201)
        Me.NumericUpDown_y_gridu_plus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_y_gridu_plus.Name = "NumericUpDown_y_gridu_plus"
        Me.NumericUpDown_y_gridu_plus.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_y_gridu_plus.TabIndex = 9
        Me.NumericUpDown_y_gridu_plus.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label_velkost_bunky_X
        '
        Me.Label_velkost_bunky_X.AutoSize = True
        Me.Label_velkost_bunky_X.Location = New System.Drawing.Point(10, 255)
        Me.Label_velkost_bunky_X.Name = "Label_velkost_bunky_X"
        Me.Label_velkost_bunky_X.Size = New System.Drawing.Size(87, 13)
        Me.Label_velkost_bunky_X.TabIndex = 8
        Me.Label_velkost_bunky_X.Text = "velkost stvorca x"
        '
        'NumericUpDown_velkost_stvorca_X
        '
        Me.NumericUpDown_velkost_stvorca_X.DecimalPlaces = 6
        Me.NumericUpDown_velkost_stvorca_X.Location = New System.Drawing.Point(135, 253)
        Me.NumericUpDown_velkost_stvorca_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_velkost_stvorca_X.Minimum = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NumericUpDown_velkost_stvorca_X.Name = "NumericUpDown_velkost_stvorca_X"
        Me.NumericUpDown_velkost_stvorca_X.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_velkost_stvorca_X.TabIndex = 7
        Me.NumericUpDown_velkost_stvorca_X.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label_y_grid_pociatok
        '
        Me.Label_y_grid_pociatok.AutoSize = True
        Me.Label_y_grid_pociatok.Location = New System.Drawing.Point(132, 77)
        Me.Label_y_grid_pociatok.Name = "Label_y_grid_pociatok"
        Me.Label_y_grid_pociatok.Size = New System.Drawing.Size(45, 13)
        Me.Label_y_grid_pociatok.TabIndex = 6
        Me.Label_y_grid_pociatok.Text = "y=0.000"
        '
        'Label_x_grid_pociatok
        '
        Me.Label_x_grid_pociatok.AutoSize = True
        Me.Label_x_grid_pociatok.Location = New System.Drawing.Point(10, 77)
        Me.Label_x_grid_pociatok.Name = "Label_x_grid_pociatok"
        Me.Label_x_grid_pociatok.Size = New System.Drawing.Size(45, 13)
        Me.Label_x_grid_pociatok.TabIndex = 5
        Me.Label_x_grid_pociatok.Text = "x=0.000"
        '
        'Label_y_gridu
        '
        Me.Label_y_gridu.AutoSize = True
        Me.Label_y_gridu.Location = New System.Drawing.Point(10, 177)
        Me.Label_y_gridu.Name = "Label_y_gridu"
        Me.Label_y_gridu.Size = New System.Drawing.Size(15, 13)
        Me.Label_y_gridu.TabIndex = 4
        Me.Label_y_gridu.Text = "x-"
        '
        'NumericUpDown_x_gridu_minus
        '
        Me.NumericUpDown_x_gridu_minus.Location = New System.Drawing.Point(135, 175)
        Me.NumericUpDown_x_gridu_minus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_x_gridu_minus.Name = "NumericUpDown_x_gridu_minus"
        Me.NumericUpDown_x_gridu_minus.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_x_gridu_minus.TabIndex = 3
        Me.NumericUpDown_x_gridu_minus.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label_x_gridu
        '
        Me.Label_x_gridu.AutoSize = True
        Me.Label_x_gridu.Location = New System.Drawing.Point(10, 151)
        Me.Label_x_gridu.Name = "Label_x_gridu"
        Me.Label_x_gridu.Size = New System.Drawing.Size(18, 13)
        Me.Label_x_gridu.TabIndex = 2
        Me.Label_x_gridu.Text = "x+"
        '
        'NumericUpDown_x_gridu_plus
        '
        Me.NumericUpDown_x_gridu_plus.Location = New System.Drawing.Point(135, 149)
        Me.NumericUpDown_x_gridu_plus.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_x_gridu_plus.Name = "NumericUpDown_x_gridu_plus"
        Me.NumericUpDown_x_gridu_plus.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown_x_gridu_plus.TabIndex = 1
        Me.NumericUpDown_x_gridu_plus.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Button_zvolit_pociatok
        '
        Me.Button_zvolit_pociatok.Location = New System.Drawing.Point(13, 51)
        Me.Button_zvolit_pociatok.Name = "Button_zvolit_pociatok"
        Me.Button_zvolit_pociatok.Size = New System.Drawing.Size(242, 23)
        Me.Button_zvolit_pociatok.TabIndex = 0
        Me.Button_zvolit_pociatok.Text = "Zvoliť počiatok mriežky"
        Me.Button_zvolit_pociatok.UseVisualStyleBackColor = True
        '
        'Form_GRID_SETTING
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 566)
        Me.Controls.Add(Me.GroupBox_mriezka)
        Me.Controls.Add(Me.GroupBox_zameriavac)
        Me.Controls.Add(Me.Button_cancel)
        Me.Controls.Add(Me.Button_ok)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_GRID_SETTING"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Mriežka"
        Me.TopMost = True
        Me.GroupBox_zameriavac.ResumeLayout(False)
        Me.GroupBox_zameriavac.PerformLayout()
        Me.GroupBox_mriezka.ResumeLayout(False)
        Me.GroupBox_mriezka.PerformLayout()
        CType(Me.NumericUpDown_uhol_gridu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_velkost_stvorca_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_y_gridu_minus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_y_gridu_plus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_velkost_stvorca_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_x_gridu_minus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_x_gridu_plus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_cancel As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label_okraj As System.Windows.Forms.Label
    Friend WithEvents Label_vypln As System.Windows.Forms.Label
    Friend WithEvents Label_text As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label_zameriavac As System.Windows.Forms.Label
    Friend WithEvents ColorDialog_grid As System.Windows.Forms.ColorDialog
    Friend WithEvents GroupBox_zameriavac As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_mriezka As System.Windows.Forms.GroupBox
    Friend WithEvents Label_farba_gridu As System.Windows.Forms.Label
    Friend WithEvents Panel_farba_gridu As System.Windows.Forms.Panel
    Friend WithEvents Button_pripojit_grid As System.Windows.Forms.Button
    Friend WithEvents Label_velkost_bunky_Y As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_velkost_stvorca_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_y_gridu_minus As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_y_gridu_plus As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_velkost_bunky_X As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_velkost_stvorca_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_y_grid_pociatok As System.Windows.Forms.Label
    Friend WithEvents Label_x_grid_pociatok As System.Windows.Forms.Label
    Friend WithEvents Label_y_gridu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_x_gridu_minus As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_x_gridu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_x_gridu_plus As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_zvolit_pociatok As System.Windows.Forms.Button
    Friend WithEvents CheckBox_grid As System.Windows.Forms.CheckBox
    Friend WithEvents Label_uhol_gridu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol_gridu As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_nazov_gridu As System.Windows.Forms.Label
End Class
