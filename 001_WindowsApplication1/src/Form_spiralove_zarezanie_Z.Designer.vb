<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_spiralove_zarezanie_Z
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_priemer_zarezania = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericUpDown_ubytok_na_zaber = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_cielova_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_start_hlbka = New System.Windows.Forms.NumericUpDown()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_sur_x = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_sur_y = New System.Windows.Forms.Label()
        Me.RadioButton_PROTISMER_HOD_RUC = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SMER_HOD_RUC = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_uhol_zaciatku = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_s_zaciatkom_v_strede = New System.Windows.Forms.CheckBox()
        Me.CheckBox_s_koncom_v_strede = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_zarezania, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_zaciatku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(253, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Definuj štartovací bod"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Priemer zarezania:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Priemer nastroja:"
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 6
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(145, 99)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 3
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDown_priemer_zarezania
        '
        Me.NumericUpDown_priemer_zarezania.DecimalPlaces = 6
        Me.NumericUpDown_priemer_zarezania.Location = New System.Drawing.Point(145, 125)
        Me.NumericUpDown_priemer_zarezania.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_priemer_zarezania.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NumericUpDown_priemer_zarezania.Name = "NumericUpDown_priemer_zarezania"
        Me.NumericUpDown_priemer_zarezania.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_priemer_zarezania.TabIndex = 4
        Me.NumericUpDown_priemer_zarezania.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Hlbka záberu:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 169)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 94
        Me.Label7.Text = "Startovacia Z:"
        '
        'NumericUpDown_ubytok_na_zaber
        '
        Me.NumericUpDown_ubytok_na_zaber.DecimalPlaces = 6
        Me.NumericUpDown_ubytok_na_zaber.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_ubytok_na_zaber.Location = New System.Drawing.Point(145, 219)
        Me.NumericUpDown_ubytok_na_zaber.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ubytok_na_zaber.Name = "NumericUpDown_ubytok_na_zaber"
        Me.NumericUpDown_ubytok_na_zaber.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_ubytok_na_zaber.TabIndex = 98
        Me.NumericUpDown_ubytok_na_zaber.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 95
        Me.Label6.Text = "Cielova Z:"
        '
        'NumericUpDown_cielova_hlbka
        '
        Me.NumericUpDown_cielova_hlbka.DecimalPlaces = 6
        Me.NumericUpDown_cielova_hlbka.Location = New System.Drawing.Point(145, 193)
        Me.NumericUpDown_cielova_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_cielova_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_cielova_hlbka.Name = "NumericUpDown_cielova_hlbka"
        Me.NumericUpDown_cielova_hlbka.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_cielova_hlbka.TabIndex = 97
        Me.NumericUpDown_cielova_hlbka.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'NumericUpDown_start_hlbka
        '
        Me.NumericUpDown_start_hlbka.DecimalPlaces = 6
        Me.NumericUpDown_start_hlbka.Location = New System.Drawing.Point(145, 167)
        Me.NumericUpDown_start_hlbka.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_start_hlbka.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_start_hlbka.Name = "NumericUpDown_start_hlbka"
        Me.NumericUpDown_start_hlbka.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_start_hlbka.TabIndex = 96
        Me.NumericUpDown_start_hlbka.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(194, 390)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 101
        Me.Button2.Text = "Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(11, 390)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 102
        Me.Button3.Text = "Zrušiť"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "X=:"
        '
        'Label_sur_x
        '
        Me.Label_sur_x.AutoSize = True
        Me.Label_sur_x.Location = New System.Drawing.Point(92, 47)
        Me.Label_sur_x.Name = "Label_sur_x"
        Me.Label_sur_x.Size = New System.Drawing.Size(13, 13)
        Me.Label_sur_x.TabIndex = 105
        Me.Label_sur_x.Text = "?"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 106
        Me.Label9.Text = "Y=:"
        '
        'Label_sur_y
        '
        Me.Label_sur_y.AutoSize = True
        Me.Label_sur_y.Location = New System.Drawing.Point(92, 72)
        Me.Label_sur_y.Name = "Label_sur_y"
        Me.Label_sur_y.Size = New System.Drawing.Size(13, 13)
        Me.Label_sur_y.TabIndex = 107
        Me.Label_sur_y.Text = "?"
        '
        'RadioButton_PROTISMER_HOD_RUC
        '
        Me.RadioButton_PROTISMER_HOD_RUC.AutoSize = True
        Me.RadioButton_PROTISMER_HOD_RUC.Location = New System.Drawing.Point(95, 303)
        Me.RadioButton_PROTISMER_HOD_RUC.Name = "RadioButton_PROTISMER_HOD_RUC"
        Me.RadioButton_PROTISMER_HOD_RUC.Size = New System.Drawing.Size(113, 17)
        Me.RadioButton_PROTISMER_HOD_RUC.TabIndex = 109
        Me.RadioButton_PROTISMER_HOD_RUC.Text = "Proti-smer hod. ruč"
        Me.RadioButton_PROTISMER_HOD_RUC.UseVisualStyleBackColor = True
        '
        'RadioButton_SMER_HOD_RUC
        '
        Me.RadioButton_SMER_HOD_RUC.AutoSize = True
        Me.RadioButton_SMER_HOD_RUC.Checked = True
        Me.RadioButton_SMER_HOD_RUC.Location = New System.Drawing.Point(95, 280)
        Me.RadioButton_SMER_HOD_RUC.Name = "RadioButton_SMER_HOD_RUC"
        Me.RadioButton_SMER_HOD_RUC.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton_SMER_HOD_RUC.TabIndex = 108
        Me.RadioButton_SMER_HOD_RUC.TabStop = True
        Me.RadioButton_SMER_HOD_RUC.Text = "Smer hod. ruč"
        Me.RadioButton_SMER_HOD_RUC.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 247)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 111
        Me.Label5.Text = "Uhol začiatku:"
        '
        'NumericUpDown_uhol_zaciatku
        '
        Me.NumericUpDown_uhol_zaciatku.DecimalPlaces = 6
        Me.NumericUpDown_uhol_zaciatku.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_uhol_zaciatku.Location = New System.Drawing.Point(145, 245)
        Me.NumericUpDown_uhol_zaciatku.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_uhol_zaciatku.Name = "NumericUpDown_uhol_zaciatku"
        Me.NumericUpDown_uhol_zaciatku.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_uhol_zaciatku.TabIndex = 110
        Me.NumericUpDown_uhol_zaciatku.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'CheckBox_s_zaciatkom_v_strede
        '
        Me.CheckBox_s_zaciatkom_v_strede.AutoSize = True
        Me.CheckBox_s_zaciatkom_v_strede.Checked = True
        Me.CheckBox_s_zaciatkom_v_strede.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_s_zaciatkom_v_strede.Location = New System.Drawing.Point(16, 326)
        Me.CheckBox_s_zaciatkom_v_strede.Name = "CheckBox_s_zaciatkom_v_strede"
        Me.CheckBox_s_zaciatkom_v_strede.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox_s_zaciatkom_v_strede.TabIndex = 112
        Me.CheckBox_s_zaciatkom_v_strede.Text = "So začiatkom v strede"
        Me.CheckBox_s_zaciatkom_v_strede.UseVisualStyleBackColor = True
        '
        'CheckBox_s_koncom_v_strede
        '
        Me.CheckBox_s_koncom_v_strede.AutoSize = True
        Me.CheckBox_s_koncom_v_strede.Checked = True
        Me.CheckBox_s_koncom_v_strede.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_s_koncom_v_strede.Location = New System.Drawing.Point(16, 349)
        Me.CheckBox_s_koncom_v_strede.Name = "CheckBox_s_koncom_v_strede"
        Me.CheckBox_s_koncom_v_strede.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_s_koncom_v_strede.TabIndex = 113
        Me.CheckBox_s_koncom_v_strede.Text = "S koncom v strede"
        Me.CheckBox_s_koncom_v_strede.UseVisualStyleBackColor = True
        '
        'Form_spiralove_zarezanie_Z
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 425)
        Me.Controls.Add(Me.CheckBox_s_koncom_v_strede)
        Me.Controls.Add(Me.CheckBox_s_zaciatkom_v_strede)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NumericUpDown_uhol_zaciatku)
        Me.Controls.Add(Me.RadioButton_PROTISMER_HOD_RUC)
        Me.Controls.Add(Me.RadioButton_SMER_HOD_RUC)
        Me.Controls.Add(Me.Label_sur_y)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label_sur_x)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.NumericUpDown_ubytok_na_zaber)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.NumericUpDown_cielova_hlbka)
        Me.Controls.Add(Me.NumericUpDown_start_hlbka)
        Me.Controls.Add(Me.NumericUpDown_priemer_zarezania)
        Me.Controls.Add(Me.NumericUpDown_priemer_nastroja)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_spiralove_zarezanie_Z"
        Me.Text = "Dráha spiraloveho zarezania:"
        Me.TopMost = True
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_zarezania, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ubytok_na_zaber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_cielova_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_hlbka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_zaciatku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_priemer_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_priemer_zarezania As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ubytok_na_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_sur_x As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_sur_y As System.Windows.Forms.Label
    Friend WithEvents RadioButton_PROTISMER_HOD_RUC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SMER_HOD_RUC As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol_zaciatku As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_s_zaciatkom_v_strede As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_s_koncom_v_strede As System.Windows.Forms.CheckBox
End Class
