<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_obluk_start_bodom_a_stredom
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
        Me.Button_urcit_parametre = New System.Windows.Forms.Button()
        Me.Label_startovaci_bod = New System.Windows.Forms.Label()
        Me.Label_stred_kruznice = New System.Windows.Forms.Label()
        Me.RadioButton_v_smere_hod_ruc = New System.Windows.Forms.RadioButton()
        Me.RadioButton_protismere_hod_ruc = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label_typ = New System.Windows.Forms.Label()
        Me.LABEL_STP = New System.Windows.Forms.Label()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.LABEL_CENTER_C = New System.Windows.Forms.Label()
        Me.GroupBox_smer = New System.Windows.Forms.GroupBox()
        Me.GroupBox_typ = New System.Windows.Forms.GroupBox()
        Me.RadioButton_uhlom = New System.Windows.Forms.RadioButton()
        Me.RadioButton_dlzkou = New System.Windows.Forms.RadioButton()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_smer.SuspendLayout()
        Me.GroupBox_typ.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_urcit_parametre
        '
        Me.Button_urcit_parametre.Location = New System.Drawing.Point(12, 12)
        Me.Button_urcit_parametre.Name = "Button_urcit_parametre"
        Me.Button_urcit_parametre.Size = New System.Drawing.Size(260, 23)
        Me.Button_urcit_parametre.TabIndex = 0
        Me.Button_urcit_parametre.Text = "Určit parametre znovu"
        Me.Button_urcit_parametre.UseVisualStyleBackColor = True
        '
        'Label_startovaci_bod
        '
        Me.Label_startovaci_bod.AutoSize = True
        Me.Label_startovaci_bod.Location = New System.Drawing.Point(36, 63)
        Me.Label_startovaci_bod.Name = "Label_startovaci_bod"
        Me.Label_startovaci_bod.Size = New System.Drawing.Size(81, 13)
        Me.Label_startovaci_bod.TabIndex = 1
        Me.Label_startovaci_bod.Text = "Štartovací bod:"
        '
        'Label_stred_kruznice
        '
        Me.Label_stred_kruznice.AutoSize = True
        Me.Label_stred_kruznice.Location = New System.Drawing.Point(36, 127)
        Me.Label_stred_kruznice.Name = "Label_stred_kruznice"
        Me.Label_stred_kruznice.Size = New System.Drawing.Size(78, 13)
        Me.Label_stred_kruznice.TabIndex = 2
        Me.Label_stred_kruznice.Text = "Stred kružnice:"
        '
        'RadioButton_v_smere_hod_ruc
        '
        Me.RadioButton_v_smere_hod_ruc.AutoSize = True
        Me.RadioButton_v_smere_hod_ruc.Checked = True
        Me.RadioButton_v_smere_hod_ruc.Location = New System.Drawing.Point(25, 19)
        Me.RadioButton_v_smere_hod_ruc.Name = "RadioButton_v_smere_hod_ruc"
        Me.RadioButton_v_smere_hod_ruc.Size = New System.Drawing.Size(108, 17)
        Me.RadioButton_v_smere_hod_ruc.TabIndex = 3
        Me.RadioButton_v_smere_hod_ruc.TabStop = True
        Me.RadioButton_v_smere_hod_ruc.Text = "V smere hod. ruč."
        Me.RadioButton_v_smere_hod_ruc.UseVisualStyleBackColor = True
        '
        'RadioButton_protismere_hod_ruc
        '
        Me.RadioButton_protismere_hod_ruc.AutoSize = True
        Me.RadioButton_protismere_hod_ruc.Location = New System.Drawing.Point(25, 42)
        Me.RadioButton_protismere_hod_ruc.Name = "RadioButton_protismere_hod_ruc"
        Me.RadioButton_protismere_hod_ruc.Size = New System.Drawing.Size(131, 17)
        Me.RadioButton_protismere_hod_ruc.TabIndex = 4
        Me.RadioButton_protismere_hod_ruc.Text = "V proti-smere hod. ruč."
        Me.RadioButton_protismere_hod_ruc.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 3
        Me.NumericUpDown1.Location = New System.Drawing.Point(88, 80)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(83, 20)
        Me.NumericUpDown1.TabIndex = 5
        Me.NumericUpDown1.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'Label_typ
        '
        Me.Label_typ.AutoSize = True
        Me.Label_typ.Location = New System.Drawing.Point(6, 82)
        Me.Label_typ.Name = "Label_typ"
        Me.Label_typ.Size = New System.Drawing.Size(32, 13)
        Me.Label_typ.TabIndex = 6
        Me.Label_typ.Text = "Uhol:"
        '
        'LABEL_STP
        '
        Me.LABEL_STP.AutoSize = True
        Me.LABEL_STP.Location = New System.Drawing.Point(169, 63)
        Me.LABEL_STP.Name = "LABEL_STP"
        Me.LABEL_STP.Size = New System.Drawing.Size(14, 13)
        Me.LABEL_STP.TabIndex = 7
        Me.LABEL_STP.Text = "X"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(197, 400)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 8
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 400)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrusit.TabIndex = 9
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'LABEL_CENTER_C
        '
        Me.LABEL_CENTER_C.AutoSize = True
        Me.LABEL_CENTER_C.Location = New System.Drawing.Point(169, 127)
        Me.LABEL_CENTER_C.Name = "LABEL_CENTER_C"
        Me.LABEL_CENTER_C.Size = New System.Drawing.Size(14, 13)
        Me.LABEL_CENTER_C.TabIndex = 10
        Me.LABEL_CENTER_C.Text = "X"
        '
        'GroupBox_smer
        '
        Me.GroupBox_smer.Controls.Add(Me.RadioButton_v_smere_hod_ruc)
        Me.GroupBox_smer.Controls.Add(Me.RadioButton_protismere_hod_ruc)
        Me.GroupBox_smer.Location = New System.Drawing.Point(39, 174)
        Me.GroupBox_smer.Name = "GroupBox_smer"
        Me.GroupBox_smer.Size = New System.Drawing.Size(177, 80)
        Me.GroupBox_smer.TabIndex = 11
        Me.GroupBox_smer.TabStop = False
        Me.GroupBox_smer.Text = "Smer:"
        '
        'GroupBox_typ
        '
        Me.GroupBox_typ.Controls.Add(Me.RadioButton_uhlom)
        Me.GroupBox_typ.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox_typ.Controls.Add(Me.RadioButton_dlzkou)
        Me.GroupBox_typ.Controls.Add(Me.Label_typ)
        Me.GroupBox_typ.Location = New System.Drawing.Point(39, 272)
        Me.GroupBox_typ.Name = "GroupBox_typ"
        Me.GroupBox_typ.Size = New System.Drawing.Size(177, 106)
        Me.GroupBox_typ.TabIndex = 12
        Me.GroupBox_typ.TabStop = False
        Me.GroupBox_typ.Text = "Definované:"
        '
        'RadioButton_uhlom
        '
        Me.RadioButton_uhlom.AutoSize = True
        Me.RadioButton_uhlom.Checked = True
        Me.RadioButton_uhlom.Location = New System.Drawing.Point(25, 23)
        Me.RadioButton_uhlom.Name = "RadioButton_uhlom"
        Me.RadioButton_uhlom.Size = New System.Drawing.Size(55, 17)
        Me.RadioButton_uhlom.TabIndex = 5
        Me.RadioButton_uhlom.TabStop = True
        Me.RadioButton_uhlom.Text = "Uhlom"
        Me.RadioButton_uhlom.UseVisualStyleBackColor = True
        '
        'RadioButton_dlzkou
        '
        Me.RadioButton_dlzkou.AutoSize = True
        Me.RadioButton_dlzkou.Location = New System.Drawing.Point(25, 46)
        Me.RadioButton_dlzkou.Name = "RadioButton_dlzkou"
        Me.RadioButton_dlzkou.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton_dlzkou.TabIndex = 6
        Me.RadioButton_dlzkou.Text = "Dlžkou"
        Me.RadioButton_dlzkou.UseVisualStyleBackColor = True
        '
        'Form_obluk_start_bodom_a_stredom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 437)
        Me.Controls.Add(Me.GroupBox_typ)
        Me.Controls.Add(Me.GroupBox_smer)
        Me.Controls.Add(Me.LABEL_CENTER_C)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.LABEL_STP)
        Me.Controls.Add(Me.Label_stred_kruznice)
        Me.Controls.Add(Me.Label_startovaci_bod)
        Me.Controls.Add(Me.Button_urcit_parametre)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_obluk_start_bodom_a_stredom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Oblúk štarovacím bodom a stredom"
        Me.TopMost = True
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_smer.ResumeLayout(False)
        Me.GroupBox_smer.PerformLayout()
        Me.GroupBox_typ.ResumeLayout(False)
        Me.GroupBox_typ.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_urcit_parametre As System.Windows.Forms.Button
    Friend WithEvents Label_startovaci_bod As System.Windows.Forms.Label
    Friend WithEvents Label_stred_kruznice As System.Windows.Forms.Label
    Friend WithEvents RadioButton_v_smere_hod_ruc As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_protismere_hod_ruc As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_typ As System.Windows.Forms.Label
    Friend WithEvents LABEL_STP As System.Windows.Forms.Label
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents LABEL_CENTER_C As System.Windows.Forms.Label
    Friend WithEvents GroupBox_smer As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_typ As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_uhlom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_dlzkou As System.Windows.Forms.RadioButton
End Class
