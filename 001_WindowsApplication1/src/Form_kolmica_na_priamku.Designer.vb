<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_kolmica_na_priamku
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
        Me.RadioButton_na_zaciatku_priamky = New System.Windows.Forms.RadioButton()
        Me.RadioButton_na_konci_priamky = New System.Windows.Forms.RadioButton()
        Me.RadioButton_v_strede_priamky = New System.Windows.Forms.RadioButton()
        Me.RadioButton_vo_vzdialenosti_od_zaciatku = New System.Windows.Forms.RadioButton()
        Me.RadioButton_vo_vzdialenosti_od_konca = New System.Windows.Forms.RadioButton()
        Me.Label_dlzka_kolmice = New System.Windows.Forms.Label()
        Me.NumericUpDown_dlzka1 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox_orientacia = New System.Windows.Forms.GroupBox()
        Me.RadioButton_smer_obojstranne = New System.Windows.Forms.RadioButton()
        Me.RadioButton_smer_b = New System.Windows.Forms.RadioButton()
        Me.RadioButton_smer_a = New System.Windows.Forms.RadioButton()
        Me.RadioButton_do_bodu_na_suradnici = New System.Windows.Forms.RadioButton()
        Me.Button_ZVOL_BOD = New System.Windows.Forms.Button()
        Me.Label_sur_X = New System.Windows.Forms.Label()
        Me.Label_sur_Y = New System.Windows.Forms.Label()
        Me.sur_x_value = New System.Windows.Forms.Label()
        Me.sur_y_value = New System.Windows.Forms.Label()
        Me.NumericUpDown_dlzka2 = New System.Windows.Forms.NumericUpDown()
        Me.Label_vzdialenost = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button_vyber_priamku = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_dlzka1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_orientacia.SuspendLayout()
        CType(Me.NumericUpDown_dlzka2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(146, 513)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(68, 25)
        Me.Button_ok.TabIndex = 0
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_cancel
        '
        Me.Button_cancel.Location = New System.Drawing.Point(12, 513)
        Me.Button_cancel.Name = "Button_cancel"
        Me.Button_cancel.Size = New System.Drawing.Size(68, 25)
        Me.Button_cancel.TabIndex = 1
        Me.Button_cancel.Text = "Zrušiť"
        Me.Button_cancel.UseVisualStyleBackColor = True
        '
        'RadioButton_na_zaciatku_priamky
        '
        Me.RadioButton_na_zaciatku_priamky.AutoSize = True
        Me.RadioButton_na_zaciatku_priamky.Checked = True
        Me.RadioButton_na_zaciatku_priamky.Location = New System.Drawing.Point(12, 60)
        Me.RadioButton_na_zaciatku_priamky.Name = "RadioButton_na_zaciatku_priamky"
        Me.RadioButton_na_zaciatku_priamky.Size = New System.Drawing.Size(121, 17)
        Me.RadioButton_na_zaciatku_priamky.TabIndex = 2
        Me.RadioButton_na_zaciatku_priamky.TabStop = True
        Me.RadioButton_na_zaciatku_priamky.Text = "Na začiatku priamky"
        Me.RadioButton_na_zaciatku_priamky.UseVisualStyleBackColor = True
        '
        'RadioButton_na_konci_priamky
        '
        Me.RadioButton_na_konci_priamky.AutoSize = True
        Me.RadioButton_na_konci_priamky.Location = New System.Drawing.Point(12, 83)
        Me.RadioButton_na_konci_priamky.Name = "RadioButton_na_konci_priamky"
        Me.RadioButton_na_konci_priamky.Size = New System.Drawing.Size(107, 17)
        Me.RadioButton_na_konci_priamky.TabIndex = 3
        Me.RadioButton_na_konci_priamky.Text = "Na konci priamky"
        Me.RadioButton_na_konci_priamky.UseVisualStyleBackColor = True
        '
        'RadioButton_v_strede_priamky
        '
        Me.RadioButton_v_strede_priamky.AutoSize = True
        Me.RadioButton_v_strede_priamky.Location = New System.Drawing.Point(12, 106)
        Me.RadioButton_v_strede_priamky.Name = "RadioButton_v_strede_priamky"
        Me.RadioButton_v_strede_priamky.Size = New System.Drawing.Size(103, 17)
        Me.RadioButton_v_strede_priamky.TabIndex = 4
        Me.RadioButton_v_strede_priamky.Text = "V strede priamky"
        Me.RadioButton_v_strede_priamky.UseVisualStyleBackColor = True
        '
        'RadioButton_vo_vzdialenosti_od_zaciatku
        '
        Me.RadioButton_vo_vzdialenosti_od_zaciatku.AutoSize = True
        Me.RadioButton_vo_vzdialenosti_od_zaciatku.Location = New System.Drawing.Point(12, 129)
        Me.RadioButton_vo_vzdialenosti_od_zaciatku.Name = "RadioButton_vo_vzdialenosti_od_zaciatku"
        Me.RadioButton_vo_vzdialenosti_od_zaciatku.Size = New System.Drawing.Size(154, 17)
        Me.RadioButton_vo_vzdialenosti_od_zaciatku.TabIndex = 5
        Me.RadioButton_vo_vzdialenosti_od_zaciatku.Text = "Vo vzdialenosti od začiatku"
        Me.RadioButton_vo_vzdialenosti_od_zaciatku.UseVisualStyleBackColor = True
        '
        'RadioButton_vo_vzdialenosti_od_konca
        '
        Me.RadioButton_vo_vzdialenosti_od_konca.AutoSize = True
        Me.RadioButton_vo_vzdialenosti_od_konca.Location = New System.Drawing.Point(12, 152)
        Me.RadioButton_vo_vzdialenosti_od_konca.Name = "RadioButton_vo_vzdialenosti_od_konca"
        Me.RadioButton_vo_vzdialenosti_od_konca.Size = New System.Drawing.Size(144, 17)
        Me.RadioButton_vo_vzdialenosti_od_konca.TabIndex = 6
        Me.RadioButton_vo_vzdialenosti_od_konca.Text = "Vo vzdialenosti od konca"
        Me.RadioButton_vo_vzdialenosti_od_konca.UseVisualStyleBackColor = True
        '
        'Label_dlzka_kolmice
        '
        Me.Label_dlzka_kolmice.AutoSize = True
        Me.Label_dlzka_kolmice.Location = New System.Drawing.Point(9, 206)
        Me.Label_dlzka_kolmice.Name = "Label_dlzka_kolmice"
        Me.Label_dlzka_kolmice.Size = New System.Drawing.Size(76, 13)
        Me.Label_dlzka_kolmice.TabIndex = 7
        Me.Label_dlzka_kolmice.Text = "Dlžka kolmice:"
        '
        'NumericUpDown_dlzka1
        '
        Me.NumericUpDown_dlzka1.DecimalPlaces = 16
        Me.NumericUpDown_dlzka1.Location = New System.Drawing.Point(12, 222)
        Me.NumericUpDown_dlzka1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_dlzka1.Name = "NumericUpDown_dlzka1"
        Me.NumericUpDown_dlzka1.Size = New System.Drawing.Size(170, 20)
        Me.NumericUpDown_dlzka1.TabIndex = 8
        Me.NumericUpDown_dlzka1.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(188, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "mm"
        '
        'GroupBox_orientacia
        '
        Me.GroupBox_orientacia.Controls.Add(Me.RadioButton_smer_obojstranne)
        Me.GroupBox_orientacia.Controls.Add(Me.RadioButton_smer_b)
        Me.GroupBox_orientacia.Controls.Add(Me.RadioButton_smer_a)
        Me.GroupBox_orientacia.Location = New System.Drawing.Point(12, 328)
        Me.GroupBox_orientacia.Name = "GroupBox_orientacia"
        Me.GroupBox_orientacia.Size = New System.Drawing.Size(199, 93)
        Me.GroupBox_orientacia.TabIndex = 10
        Me.GroupBox_orientacia.TabStop = False
        Me.GroupBox_orientacia.Text = "Orientacia:"
        '
        'RadioButton_smer_obojstranne
        '
        Me.RadioButton_smer_obojstranne.AutoSize = True
        Me.RadioButton_smer_obojstranne.Location = New System.Drawing.Point(9, 65)
        Me.RadioButton_smer_obojstranne.Name = "RadioButton_smer_obojstranne"
        Me.RadioButton_smer_obojstranne.Size = New System.Drawing.Size(132, 17)
        Me.RadioButton_smer_obojstranne.TabIndex = 2
        Me.RadioButton_smer_obojstranne.Text = "Obojstranne (dlzka * 2)"
        Me.RadioButton_smer_obojstranne.UseVisualStyleBackColor = True
        '
        'RadioButton_smer_b
        '
        Me.RadioButton_smer_b.AutoSize = True
        Me.RadioButton_smer_b.Location = New System.Drawing.Point(9, 42)
        Me.RadioButton_smer_b.Name = "RadioButton_smer_b"
        Me.RadioButton_smer_b.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton_smer_b.TabIndex = 1
        Me.RadioButton_smer_b.Text = "Smer B"
        Me.RadioButton_smer_b.UseVisualStyleBackColor = True
        '
        'RadioButton_smer_a
        '
        Me.RadioButton_smer_a.AutoSize = True
        Me.RadioButton_smer_a.Checked = True
        Me.RadioButton_smer_a.Location = New System.Drawing.Point(9, 19)
        Me.RadioButton_smer_a.Name = "RadioButton_smer_a"
        Me.RadioButton_smer_a.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton_smer_a.TabIndex = 0
        Me.RadioButton_smer_a.TabStop = True
        Me.RadioButton_smer_a.Text = "Smer A"
        Me.RadioButton_smer_a.UseVisualStyleBackColor = True
        '
        'RadioButton_do_bodu_na_suradnici
        '
        Me.RadioButton_do_bodu_na_suradnici.AutoSize = True
        Me.RadioButton_do_bodu_na_suradnici.Location = New System.Drawing.Point(12, 175)
        Me.RadioButton_do_bodu_na_suradnici.Name = "RadioButton_do_bodu_na_suradnici"
        Me.RadioButton_do_bodu_na_suradnici.Size = New System.Drawing.Size(120, 17)
        Me.RadioButton_do_bodu_na_suradnici.TabIndex = 11
        Me.RadioButton_do_bodu_na_suradnici.Text = "Do bodu na súrdnici"
        Me.RadioButton_do_bodu_na_suradnici.UseVisualStyleBackColor = True
        '
        'Button_ZVOL_BOD
        '
        Me.Button_ZVOL_BOD.Enabled = False
        Me.Button_ZVOL_BOD.Location = New System.Drawing.Point(12, 427)
        Me.Button_ZVOL_BOD.Name = "Button_ZVOL_BOD"
        Me.Button_ZVOL_BOD.Size = New System.Drawing.Size(202, 23)
        Me.Button_ZVOL_BOD.TabIndex = 12
        Me.Button_ZVOL_BOD.Text = "Zvoľ bod"
        Me.Button_ZVOL_BOD.UseVisualStyleBackColor = True
        '
        'Label_sur_X
        '
        Me.Label_sur_X.AutoSize = True
        Me.Label_sur_X.Location = New System.Drawing.Point(12, 463)
        Me.Label_sur_X.Name = "Label_sur_X"
        Me.Label_sur_X.Size = New System.Drawing.Size(33, 13)
        Me.Label_sur_X.TabIndex = 13
        Me.Label_sur_X.Text = "Sur X"
        '
        'Label_sur_Y
        '
        Me.Label_sur_Y.AutoSize = True
        Me.Label_sur_Y.Location = New System.Drawing.Point(12, 486)
        Me.Label_sur_Y.Name = "Label_sur_Y"
        Me.Label_sur_Y.Size = New System.Drawing.Size(33, 13)
        Me.Label_sur_Y.TabIndex = 14
        Me.Label_sur_Y.Text = "Sur Y"
        '
        'sur_x_value
        '
        Me.sur_x_value.AutoSize = True
        Me.sur_x_value.Location = New System.Drawing.Point(79, 463)
        Me.sur_x_value.Name = "sur_x_value"
        Me.sur_x_value.Size = New System.Drawing.Size(44, 13)
        Me.sur_x_value.TabIndex = 15
        Me.sur_x_value.Text = "Nothing"
        '
        'sur_y_value
        '
        Me.sur_y_value.AutoSize = True
        Me.sur_y_value.Location = New System.Drawing.Point(79, 486)
        Me.sur_y_value.Name = "sur_y_value"
        Me.sur_y_value.Size = New System.Drawing.Size(44, 13)
        Me.sur_y_value.TabIndex = 16
        Me.sur_y_value.Text = "Nothing"
        '
        'NumericUpDown_dlzka2
        '
        Me.NumericUpDown_dlzka2.DecimalPlaces = 16
        Me.NumericUpDown_dlzka2.Location = New System.Drawing.Point(12, 279)
        Me.NumericUpDown_dlzka2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_dlzka2.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDown_dlzka2.Name = "NumericUpDown_dlzka2"
        Me.NumericUpDown_dlzka2.Size = New System.Drawing.Size(170, 20)
        Me.NumericUpDown_dlzka2.TabIndex = 18
        Me.NumericUpDown_dlzka2.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_vzdialenost
        '
        Me.Label_vzdialenost.AutoSize = True
        Me.Label_vzdialenost.Location = New System.Drawing.Point(9, 263)
        Me.Label_vzdialenost.Name = "Label_vzdialenost"
        Me.Label_vzdialenost.Size = New System.Drawing.Size(65, 13)
        Me.Label_vzdialenost.TabIndex = 17
        Me.Label_vzdialenost.Text = "Vzdialenosť:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(188, 281)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "mm"
        '
        'Button_vyber_priamku
        '
        Me.Button_vyber_priamku.Location = New System.Drawing.Point(12, 12)
        Me.Button_vyber_priamku.Name = "Button_vyber_priamku"
        Me.Button_vyber_priamku.Size = New System.Drawing.Size(199, 25)
        Me.Button_vyber_priamku.TabIndex = 20
        Me.Button_vyber_priamku.Text = "Znovu vyber priamku"
        Me.Button_vyber_priamku.UseVisualStyleBackColor = True
        '
        'Form_kolmica_na_priamku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(228, 550)
        Me.Controls.Add(Me.Button_vyber_priamku)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDown_dlzka2)
        Me.Controls.Add(Me.Label_vzdialenost)
        Me.Controls.Add(Me.sur_y_value)
        Me.Controls.Add(Me.sur_x_value)
        Me.Controls.Add(Me.Label_sur_Y)
        Me.Controls.Add(Me.Label_sur_X)
        Me.Controls.Add(Me.Button_ZVOL_BOD)
        Me.Controls.Add(Me.RadioButton_do_bodu_na_suradnici)
        Me.Controls.Add(Me.GroupBox_orientacia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown_dlzka1)
        Me.Controls.Add(Me.Label_dlzka_kolmice)
        Me.Controls.Add(Me.RadioButton_vo_vzdialenosti_od_konca)
        Me.Controls.Add(Me.RadioButton_vo_vzdialenosti_od_zaciatku)
        Me.Controls.Add(Me.RadioButton_v_strede_priamky)
        Me.Controls.Add(Me.RadioButton_na_konci_priamky)
        Me.Controls.Add(Me.RadioButton_na_zaciatku_priamky)
        Me.Controls.Add(Me.Button_cancel)
        Me.Controls.Add(Me.Button_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_kolmica_na_priamku"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Kolmica na priamku"
        Me.TopMost = True
        CType(Me.NumericUpDown_dlzka1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_orientacia.ResumeLayout(False)
        Me.GroupBox_orientacia.PerformLayout()
        CType(Me.NumericUpDown_dlzka2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_cancel As System.Windows.Forms.Button
    Friend WithEvents RadioButton_na_zaciatku_priamky As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_na_konci_priamky As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_v_strede_priamky As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_vo_vzdialenosti_od_zaciatku As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_vo_vzdialenosti_od_konca As System.Windows.Forms.RadioButton
    Friend WithEvents Label_dlzka_kolmice As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_dlzka1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_orientacia As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_smer_obojstranne As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_smer_b As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_smer_a As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_do_bodu_na_suradnici As System.Windows.Forms.RadioButton
    Friend WithEvents Button_ZVOL_BOD As System.Windows.Forms.Button
    Friend WithEvents Label_sur_X As System.Windows.Forms.Label
    Friend WithEvents Label_sur_Y As System.Windows.Forms.Label
    Friend WithEvents sur_x_value As System.Windows.Forms.Label
    Friend WithEvents sur_y_value As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_dlzka2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_vzdialenost As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button_vyber_priamku As System.Windows.Forms.Button
End Class
