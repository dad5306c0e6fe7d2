<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_draha_spirala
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_start_uhol = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_vnutorny_priemer = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_vonkajsi_priemer = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.NumericUpDown_segmentov_na_jeden_obeh = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_rozstup_zaberov = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadioButton_SMER_HOD_RUC = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.CheckBox_interny_obvod = New System.Windows.Forms.CheckBox()
        Me.CheckBox_spirala = New System.Windows.Forms.CheckBox()
        Me.CheckBox_vonkajsi_obvod = New System.Windows.Forms.CheckBox()
        Me.CheckBox_tvorit_profil = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        CType(Me.NumericUpDown_start_uhol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_vnutorny_priemer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_vonkajsi_priemer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_segmentov_na_jeden_obeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_rozstup_zaberov, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Startovací uhol:"
        '
        'NumericUpDown_start_uhol
        '
        Me.NumericUpDown_start_uhol.DecimalPlaces = 5
        Me.NumericUpDown_start_uhol.Location = New System.Drawing.Point(167, 53)
        Me.NumericUpDown_start_uhol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_start_uhol.Name = "NumericUpDown_start_uhol"
        Me.NumericUpDown_start_uhol.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_start_uhol.TabIndex = 1
        Me.NumericUpDown_start_uhol.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NumericUpDown_vnutorny_priemer
        '
        Me.NumericUpDown_vnutorny_priemer.DecimalPlaces = 5
        Me.NumericUpDown_vnutorny_priemer.Location = New System.Drawing.Point(167, 79)
        Me.NumericUpDown_vnutorny_priemer.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_vnutorny_priemer.Name = "NumericUpDown_vnutorny_priemer"
        Me.NumericUpDown_vnutorny_priemer.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_vnutorny_priemer.TabIndex = 3
        Me.NumericUpDown_vnutorny_priemer.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Vnútorný priemer:"
        '
        'NumericUpDown_vonkajsi_priemer
        '
        Me.NumericUpDown_vonkajsi_priemer.DecimalPlaces = 5
        Me.NumericUpDown_vonkajsi_priemer.Location = New System.Drawing.Point(167, 105)
        Me.NumericUpDown_vonkajsi_priemer.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_vonkajsi_priemer.Name = "NumericUpDown_vonkajsi_priemer"
        Me.NumericUpDown_vonkajsi_priemer.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_vonkajsi_priemer.TabIndex = 5
        Me.NumericUpDown_vonkajsi_priemer.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Vonkajší priemer:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(290, 25)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Stredový bod"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 362)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 25)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Zrušiť"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(213, 362)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(89, 25)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Ok"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'NumericUpDown_segmentov_na_jeden_obeh
        '
        Me.NumericUpDown_segmentov_na_jeden_obeh.Location = New System.Drawing.Point(167, 157)
        Me.NumericUpDown_segmentov_na_jeden_obeh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_segmentov_na_jeden_obeh.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_segmentov_na_jeden_obeh.Name = "NumericUpDown_segmentov_na_jeden_obeh"
        Me.NumericUpDown_segmentov_na_jeden_obeh.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_segmentov_na_jeden_obeh.TabIndex = 12
        Me.NumericUpDown_segmentov_na_jeden_obeh.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 159)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Segmentov na jeden obeh:"
        '
        'NumericUpDown_rozstup_zaberov
        '
        Me.NumericUpDown_rozstup_zaberov.DecimalPlaces = 5
        Me.NumericUpDown_rozstup_zaberov.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown_rozstup_zaberov.Location = New System.Drawing.Point(167, 131)
        Me.NumericUpDown_rozstup_zaberov.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_rozstup_zaberov.Name = "NumericUpDown_rozstup_zaberov"
        Me.NumericUpDown_rozstup_zaberov.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_rozstup_zaberov.TabIndex = 7
        Me.NumericUpDown_rozstup_zaberov.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Rozstup záberov:"
        '
        'RadioButton_SMER_HOD_RUC
        '
        Me.RadioButton_SMER_HOD_RUC.AutoSize = True
        Me.RadioButton_SMER_HOD_RUC.Checked = True
        Me.RadioButton_SMER_HOD_RUC.Location = New System.Drawing.Point(15, 193)
        Me.RadioButton_SMER_HOD_RUC.Name = "RadioButton_SMER_HOD_RUC"
        Me.RadioButton_SMER_HOD_RUC.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton_SMER_HOD_RUC.TabIndex = 13
        Me.RadioButton_SMER_HOD_RUC.TabStop = True
        Me.RadioButton_SMER_HOD_RUC.Text = "Smer hod. ruč"
        Me.RadioButton_SMER_HOD_RUC.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(15, 216)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(113, 17)
        Me.RadioButton1.TabIndex = 14
        Me.RadioButton1.Text = "Proti-smer hod. ruč"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'CheckBox_interny_obvod
        '
        Me.CheckBox_interny_obvod.AutoSize = True
        Me.CheckBox_interny_obvod.Location = New System.Drawing.Point(56, 249)
        Me.CheckBox_interny_obvod.Name = "CheckBox_interny_obvod"
        Me.CheckBox_interny_obvod.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox_interny_obvod.TabIndex = 0
        Me.CheckBox_interny_obvod.Text = "Interný obvod"
        Me.CheckBox_interny_obvod.UseVisualStyleBackColor = True
        '
        'CheckBox_spirala
        '
        Me.CheckBox_spirala.AutoSize = True
        Me.CheckBox_spirala.Checked = True
        Me.CheckBox_spirala.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_spirala.Location = New System.Drawing.Point(56, 272)
        Me.CheckBox_spirala.Name = "CheckBox_spirala"
        Me.CheckBox_spirala.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox_spirala.TabIndex = 1
        Me.CheckBox_spirala.Text = "Špirála"
        Me.CheckBox_spirala.UseVisualStyleBackColor = True
        '
        'CheckBox_vonkajsi_obvod
        '
        Me.CheckBox_vonkajsi_obvod.AutoSize = True
        Me.CheckBox_vonkajsi_obvod.Location = New System.Drawing.Point(56, 295)
        Me.CheckBox_vonkajsi_obvod.Name = "CheckBox_vonkajsi_obvod"
        Me.CheckBox_vonkajsi_obvod.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox_vonkajsi_obvod.TabIndex = 2
        Me.CheckBox_vonkajsi_obvod.Text = "Vonkajší obvod"
        Me.CheckBox_vonkajsi_obvod.UseVisualStyleBackColor = True
        '
        'CheckBox_tvorit_profil
        '
        Me.CheckBox_tvorit_profil.AutoSize = True
        Me.CheckBox_tvorit_profil.Location = New System.Drawing.Point(12, 326)
        Me.CheckBox_tvorit_profil.Name = "CheckBox_tvorit_profil"
        Me.CheckBox_tvorit_profil.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox_tvorit_profil.TabIndex = 15
        Me.CheckBox_tvorit_profil.Text = "Tvoriť profil:"
        Me.CheckBox_tvorit_profil.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(110, 324)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(192, 20)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.Text = "PROFIL"
        '
        'Form_draha_spirala
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 399)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox_tvorit_profil)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RadioButton_SMER_HOD_RUC)
        Me.Controls.Add(Me.CheckBox_vonkajsi_obvod)
        Me.Controls.Add(Me.NumericUpDown_segmentov_na_jeden_obeh)
        Me.Controls.Add(Me.CheckBox_spirala)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CheckBox_interny_obvod)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.NumericUpDown_rozstup_zaberov)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDown_vonkajsi_priemer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericUpDown_vnutorny_priemer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown_start_uhol)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_draha_spirala"
        Me.Text = "Špirála"
        Me.TopMost = True
        CType(Me.NumericUpDown_start_uhol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_vnutorny_priemer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_vonkajsi_priemer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_segmentov_na_jeden_obeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_rozstup_zaberov, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_start_uhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_vnutorny_priemer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_vonkajsi_priemer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_segmentov_na_jeden_obeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_rozstup_zaberov As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_SMER_HOD_RUC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_interny_obvod As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_spirala As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_vonkajsi_obvod As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_tvorit_profil As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
