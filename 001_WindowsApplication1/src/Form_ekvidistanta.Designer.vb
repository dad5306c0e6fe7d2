<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ekvidistanta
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
        Me.NumericUpDown_odsadenie = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_odsadit = New System.Windows.Forms.Label()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_cancel = New System.Windows.Forms.Button()
        Me.Panel_ekv_type = New System.Windows.Forms.Panel()
        Me.ListBox_formular_ekvidistanta = New System.Windows.Forms.ListBox()
        Me.Label_min_r_in_edge = New System.Windows.Forms.Label()
        Me.NumericUpDown_min_r_in_roh = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_RIGHT = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LEFT = New System.Windows.Forms.CheckBox()
        Me.Panel_RIGHT = New System.Windows.Forms.Panel()
        Me.Panel_LEFT = New System.Windows.Forms.Panel()
        Me.Label_text_nazov_ekv = New System.Windows.Forms.Label()
        Me.TextBox_nazov = New System.Windows.Forms.TextBox()
        Me.CheckBox_vlozit_usecky_a_obluky = New System.Windows.Forms.CheckBox()
        Me.CheckBox_tvoriť_profily = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown_odsadenie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_min_r_in_roh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDown_odsadenie
        '
        Me.NumericUpDown_odsadenie.DecimalPlaces = 3
        Me.NumericUpDown_odsadenie.Location = New System.Drawing.Point(250, 147)
        Me.NumericUpDown_odsadenie.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_odsadenie.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_odsadenie.Name = "NumericUpDown_odsadenie"
        Me.NumericUpDown_odsadenie.Size = New System.Drawing.Size(144, 20)
        Me.NumericUpDown_odsadenie.TabIndex = 0
        Me.NumericUpDown_odsadenie.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label_text_odsadit
        '
        Me.Label_text_odsadit.AutoSize = True
        Me.Label_text_odsadit.Location = New System.Drawing.Point(29, 149)
        Me.Label_text_odsadit.Name = "Label_text_odsadit"
        Me.Label_text_odsadit.Size = New System.Drawing.Size(46, 13)
        Me.Label_text_odsadit.TabIndex = 1
        Me.Label_text_odsadit.Text = "Odsadit:"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(331, 388)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(87, 26)
        Me.Button_ok.TabIndex = 2
        Me.Button_ok.Text = "OK"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_cancel
        '
        Me.Button_cancel.Location = New System.Drawing.Point(11, 388)
        Me.Button_cancel.Name = "Button_cancel"
        Me.Button_cancel.Size = New System.Drawing.Size(87, 26)
        Me.Button_cancel.TabIndex = 3
        Me.Button_cancel.Text = "Zrušiť"
        Me.Button_cancel.UseVisualStyleBackColor = True
        '
        'Panel_ekv_type
        '
        Me.Panel_ekv_type.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_ekv_type.Location = New System.Drawing.Point(12, 12)
        Me.Panel_ekv_type.Name = "Panel_ekv_type"
        Me.Panel_ekv_type.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ekv_type.TabIndex = 84
        '
        'ListBox_formular_ekvidistanta
        '
        Me.ListBox_formular_ekvidistanta.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox_formular_ekvidistanta.FormattingEnabled = True
        Me.ListBox_formular_ekvidistanta.Location = New System.Drawing.Point(11, 252)
        Me.ListBox_formular_ekvidistanta.Name = "ListBox_formular_ekvidistanta"
        Me.ListBox_formular_ekvidistanta.Size = New System.Drawing.Size(407, 121)
        Me.ListBox_formular_ekvidistanta.TabIndex = 85
        '
        'Label_min_r_in_edge
        '
        Me.Label_min_r_in_edge.AutoSize = True
        Me.Label_min_r_in_edge.Location = New System.Drawing.Point(29, 175)
        Me.Label_min_r_in_edge.Name = "Label_min_r_in_edge"
        Me.Label_min_r_in_edge.Size = New System.Drawing.Size(155, 13)
        Me.Label_min_r_in_edge.TabIndex = 87
        Me.Label_min_r_in_edge.Text = "Minimálny rádius vo vnútry rohu"
        '
        'NumericUpDown_min_r_in_roh
        '
        Me.NumericUpDown_min_r_in_roh.DecimalPlaces = 3
        Me.NumericUpDown_min_r_in_roh.Location = New System.Drawing.Point(250, 173)
        Me.NumericUpDown_min_r_in_roh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_min_r_in_roh.Name = "NumericUpDown_min_r_in_roh"
        Me.NumericUpDown_min_r_in_roh.Size = New System.Drawing.Size(144, 20)
        Me.NumericUpDown_min_r_in_roh.TabIndex = 86
        '
        'CheckBox_RIGHT
        '
        Me.CheckBox_RIGHT.AutoSize = True
        Me.CheckBox_RIGHT.Checked = True
        Me.CheckBox_RIGHT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_RIGHT.Location = New System.Drawing.Point(12, 68)
        Me.CheckBox_RIGHT.Name = "CheckBox_RIGHT"
        Me.CheckBox_RIGHT.Size = New System.Drawing.Size(66, 17)
        Me.CheckBox_RIGHT.TabIndex = 88
        Me.CheckBox_RIGHT.Text = "Strana 1"
        Me.CheckBox_RIGHT.UseVisualStyleBackColor = True
        '
        'CheckBox_LEFT
        '
        Me.CheckBox_LEFT.AutoSize = True
        Me.CheckBox_LEFT.Checked = True
        Me.CheckBox_LEFT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_LEFT.Location = New System.Drawing.Point(12, 111)
        Me.CheckBox_LEFT.Name = "CheckBox_LEFT"
        Me.CheckBox_LEFT.Size = New System.Drawing.Size(66, 17)
        Me.CheckBox_LEFT.TabIndex = 89
        Me.CheckBox_LEFT.Text = "Strana 2"
        Me.CheckBox_LEFT.UseVisualStyleBackColor = True
        '
        'Panel_RIGHT
        '
        Me.Panel_RIGHT.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_RIGHT.Location = New System.Drawing.Point(112, 68)
        Me.Panel_RIGHT.Name = "Panel_RIGHT"
        Me.Panel_RIGHT.Size = New System.Drawing.Size(32, 32)
        Me.Panel_RIGHT.TabIndex = 85
        '
        'Panel_LEFT
        '
        Me.Panel_LEFT.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_LEFT.Location = New System.Drawing.Point(112, 111)
        Me.Panel_LEFT.Name = "Panel_LEFT"
        Me.Panel_LEFT.Size = New System.Drawing.Size(32, 32)
        Me.Panel_LEFT.TabIndex = 85
        '
        'Label_text_nazov_ekv
        '
        Me.Label_text_nazov_ekv.AutoSize = True
        Me.Label_text_nazov_ekv.Location = New System.Drawing.Point(66, 27)
        Me.Label_text_nazov_ekv.Name = "Label_text_nazov_ekv"
        Me.Label_text_nazov_ekv.Size = New System.Drawing.Size(41, 13)
        Me.Label_text_nazov_ekv.TabIndex = 90
        Me.Label_text_nazov_ekv.Text = "Názov:"
        '
        'TextBox_nazov
        '
        Me.TextBox_nazov.Location = New System.Drawing.Point(169, 24)
        Me.TextBox_nazov.Name = "TextBox_nazov"
        Me.TextBox_nazov.Size = New System.Drawing.Size(247, 20)
        Me.TextBox_nazov.TabIndex = 91
        '
        'CheckBox_vlozit_usecky_a_obluky
        '
        Me.CheckBox_vlozit_usecky_a_obluky.AutoSize = True
        Me.CheckBox_vlozit_usecky_a_obluky.Checked = True
        Me.CheckBox_vlozit_usecky_a_obluky.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_vlozit_usecky_a_obluky.Location = New System.Drawing.Point(12, 200)
        Me.CheckBox_vlozit_usecky_a_obluky.Name = "CheckBox_vlozit_usecky_a_obluky"
        Me.CheckBox_vlozit_usecky_a_obluky.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox_vlozit_usecky_a_obluky.TabIndex = 92
        Me.CheckBox_vlozit_usecky_a_obluky.Text = "Vložiť obluky a usečky"
        Me.CheckBox_vlozit_usecky_a_obluky.UseVisualStyleBackColor = True
        '
        'CheckBox_tvoriť_profily
        '
        Me.CheckBox_tvoriť_profily.AutoSize = True
        Me.CheckBox_tvoriť_profily.Checked = True
        Me.CheckBox_tvoriť_profily.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_tvoriť_profily.Location = New System.Drawing.Point(12, 223)
        Me.CheckBox_tvoriť_profily.Name = "CheckBox_tvoriť_profily"
        Me.CheckBox_tvoriť_profily.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox_tvoriť_profily.TabIndex = 93
        Me.CheckBox_tvoriť_profily.Text = "Tvoriť profil"
        Me.CheckBox_tvoriť_profily.UseVisualStyleBackColor = True
        '
        'Form_ekvidistanta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 426)
        Me.Controls.Add(Me.CheckBox_tvoriť_profily)
        Me.Controls.Add(Me.CheckBox_vlozit_usecky_a_obluky)
        Me.Controls.Add(Me.TextBox_nazov)
        Me.Controls.Add(Me.Label_text_nazov_ekv)
        Me.Controls.Add(Me.Panel_LEFT)
        Me.Controls.Add(Me.Panel_RIGHT)
        Me.Controls.Add(Me.CheckBox_LEFT)
        Me.Controls.Add(Me.CheckBox_RIGHT)
        Me.Controls.Add(Me.Label_min_r_in_edge)
        Me.Controls.Add(Me.NumericUpDown_min_r_in_roh)
        Me.Controls.Add(Me.ListBox_formular_ekvidistanta)
        Me.Controls.Add(Me.Panel_ekv_type)
        Me.Controls.Add(Me.Button_cancel)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Label_text_odsadit)
        Me.Controls.Add(Me.NumericUpDown_odsadenie)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_ekvidistanta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ekvidistanta"
        Me.TopMost = True
        CType(Me.NumericUpDown_odsadenie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_min_r_in_roh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NumericUpDown_odsadenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_odsadit As System.Windows.Forms.Label
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_cancel As System.Windows.Forms.Button
    Friend WithEvents Panel_ekv_type As System.Windows.Forms.Panel
    Friend WithEvents ListBox_formular_ekvidistanta As System.Windows.Forms.ListBox
    Friend WithEvents Label_min_r_in_edge As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_min_r_in_roh As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_RIGHT As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_LEFT As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_RIGHT As System.Windows.Forms.Panel
    Friend WithEvents Panel_LEFT As System.Windows.Forms.Panel
    Friend WithEvents Label_text_nazov_ekv As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_vlozit_usecky_a_obluky As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_tvoriť_profily As System.Windows.Forms.CheckBox
End Class
