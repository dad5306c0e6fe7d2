<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_objekt_wave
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
        Me.Button_smerovy_vektor = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_priemer_wave = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_nabeh = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_parameter1_nabeh = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_nabeh_plynulo = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_vybeh = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_parameter1_vybeh = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_vybeh_plynulo = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_X1 = New System.Windows.Forms.Label()
        Me.Label_Y1 = New System.Windows.Forms.Label()
        Me.Label_X2 = New System.Windows.Forms.Label()
        Me.Label_Y2 = New System.Windows.Forms.Label()
        Me.RadioButton_PROTISMER_HOD_RUC = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SMER_HOD_RUC = New System.Windows.Forms.RadioButton()
        Me.CheckBox_zo_stredu_na_zaciatok = New System.Windows.Forms.CheckBox()
        Me.CheckBox_od_konca_do_stredu = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox_tvorit_profil = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown_priemer_wave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown_parameter1_nabeh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown_parameter1_vybeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_smerovy_vektor
        '
        Me.Button_smerovy_vektor.Location = New System.Drawing.Point(12, 12)
        Me.Button_smerovy_vektor.Name = "Button_smerovy_vektor"
        Me.Button_smerovy_vektor.Size = New System.Drawing.Size(266, 26)
        Me.Button_smerovy_vektor.TabIndex = 0
        Me.Button_smerovy_vektor.Text = "Vyber smerovy vektor"
        Me.Button_smerovy_vektor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 177)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Priemer:"
        '
        'NumericUpDown_priemer_wave
        '
        Me.NumericUpDown_priemer_wave.DecimalPlaces = 5
        Me.NumericUpDown_priemer_wave.Location = New System.Drawing.Point(158, 175)
        Me.NumericUpDown_priemer_wave.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_priemer_wave.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NumericUpDown_priemer_wave.Name = "NumericUpDown_priemer_wave"
        Me.NumericUpDown_priemer_wave.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_priemer_wave.TabIndex = 2
        Me.NumericUpDown_priemer_wave.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox_nabeh)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_parameter1_nabeh)
        Me.GroupBox1.Controls.Add(Me.CheckBox_nabeh_plynulo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 263)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 84)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nábeh"
        '
        'CheckBox_nabeh
        '
        Me.CheckBox_nabeh.AutoSize = True
        Me.CheckBox_nabeh.Location = New System.Drawing.Point(20, 28)
        Me.CheckBox_nabeh.Name = "CheckBox_nabeh"
        Me.CheckBox_nabeh.Size = New System.Drawing.Size(65, 17)
        Me.CheckBox_nabeh.TabIndex = 8
        Me.CheckBox_nabeh.Text = "Zapnutý"
        Me.CheckBox_nabeh.UseVisualStyleBackColor = True
        '
        'NumericUpDown_parameter1_nabeh
        '
        Me.NumericUpDown_parameter1_nabeh.DecimalPlaces = 5
        Me.NumericUpDown_parameter1_nabeh.Location = New System.Drawing.Point(132, 51)
        Me.NumericUpDown_parameter1_nabeh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_parameter1_nabeh.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NumericUpDown_parameter1_nabeh.Name = "NumericUpDown_parameter1_nabeh"
        Me.NumericUpDown_parameter1_nabeh.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_parameter1_nabeh.TabIndex = 6
        Me.NumericUpDown_parameter1_nabeh.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CheckBox_nabeh_plynulo
        '
        Me.CheckBox_nabeh_plynulo.AutoSize = True
        Me.CheckBox_nabeh_plynulo.Location = New System.Drawing.Point(132, 28)
        Me.CheckBox_nabeh_plynulo.Name = "CheckBox_nabeh_plynulo"
        Me.CheckBox_nabeh_plynulo.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox_nabeh_plynulo.TabIndex = 5
        Me.CheckBox_nabeh_plynulo.Text = "Plynule"
        Me.CheckBox_nabeh_plynulo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Parameter:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox_vybeh)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_parameter1_vybeh)
        Me.GroupBox2.Controls.Add(Me.CheckBox_vybeh_plynulo)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 353)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(266, 85)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Výbeh"
        '
        'CheckBox_vybeh
        '
        Me.CheckBox_vybeh.AutoSize = True
        Me.CheckBox_vybeh.Location = New System.Drawing.Point(20, 31)
        Me.CheckBox_vybeh.Name = "CheckBox_vybeh"
        Me.CheckBox_vybeh.Size = New System.Drawing.Size(65, 17)
        Me.CheckBox_vybeh.TabIndex = 7
        Me.CheckBox_vybeh.Text = "Zapnutý"
        Me.CheckBox_vybeh.UseVisualStyleBackColor = True
        '
        'NumericUpDown_parameter1_vybeh
        '
        Me.NumericUpDown_parameter1_vybeh.DecimalPlaces = 5
        Me.NumericUpDown_parameter1_vybeh.Location = New System.Drawing.Point(132, 54)
        Me.NumericUpDown_parameter1_vybeh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_parameter1_vybeh.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NumericUpDown_parameter1_vybeh.Name = "NumericUpDown_parameter1_vybeh"
        Me.NumericUpDown_parameter1_vybeh.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_parameter1_vybeh.TabIndex = 6
        Me.NumericUpDown_parameter1_vybeh.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CheckBox_vybeh_plynulo
        '
        Me.CheckBox_vybeh_plynulo.AutoSize = True
        Me.CheckBox_vybeh_plynulo.Location = New System.Drawing.Point(132, 31)
        Me.CheckBox_vybeh_plynulo.Name = "CheckBox_vybeh_plynulo"
        Me.CheckBox_vybeh_plynulo.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox_vybeh_plynulo.TabIndex = 5
        Me.CheckBox_vybeh_plynulo.Text = "Plynule"
        Me.CheckBox_vybeh_plynulo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Parameter:"
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 5
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(158, 149)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Minimum = New Decimal(New Integer() {2, 0, 0, 196608})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 9
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Priemer_nastroja:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(196, 525)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 24)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 525)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(82, 24)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Zrušiť"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "L_X1=:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "L_Y1=:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "L_Y2=:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "L_X2=:"
        '
        'Label_X1
        '
        Me.Label_X1.AutoSize = True
        Me.Label_X1.Location = New System.Drawing.Point(78, 52)
        Me.Label_X1.Name = "Label_X1"
        Me.Label_X1.Size = New System.Drawing.Size(13, 13)
        Me.Label_X1.TabIndex = 16
        Me.Label_X1.Text = "?"
        '
        'Label_Y1
        '
        Me.Label_Y1.AutoSize = True
        Me.Label_Y1.Location = New System.Drawing.Point(78, 75)
        Me.Label_Y1.Name = "Label_Y1"
        Me.Label_Y1.Size = New System.Drawing.Size(13, 13)
        Me.Label_Y1.TabIndex = 17
        Me.Label_Y1.Text = "?"
        '
        'Label_X2
        '
        Me.Label_X2.AutoSize = True
        Me.Label_X2.Location = New System.Drawing.Point(78, 100)
        Me.Label_X2.Name = "Label_X2"
        Me.Label_X2.Size = New System.Drawing.Size(13, 13)
        Me.Label_X2.TabIndex = 18
        Me.Label_X2.Text = "?"
        '
        'Label_Y2
        '
        Me.Label_Y2.AutoSize = True
        Me.Label_Y2.Location = New System.Drawing.Point(78, 123)
        Me.Label_Y2.Name = "Label_Y2"
        Me.Label_Y2.Size = New System.Drawing.Size(13, 13)
        Me.Label_Y2.TabIndex = 19
        Me.Label_Y2.Text = "?"
        '
        'RadioButton_PROTISMER_HOD_RUC
        '
        Me.RadioButton_PROTISMER_HOD_RUC.AutoSize = True
        Me.RadioButton_PROTISMER_HOD_RUC.Location = New System.Drawing.Point(91, 467)
        Me.RadioButton_PROTISMER_HOD_RUC.Name = "RadioButton_PROTISMER_HOD_RUC"
        Me.RadioButton_PROTISMER_HOD_RUC.Size = New System.Drawing.Size(113, 17)
        Me.RadioButton_PROTISMER_HOD_RUC.TabIndex = 129
        Me.RadioButton_PROTISMER_HOD_RUC.Text = "Proti-smer hod. ruč"
        Me.RadioButton_PROTISMER_HOD_RUC.UseVisualStyleBackColor = True
        '
        'RadioButton_SMER_HOD_RUC
        '
        Me.RadioButton_SMER_HOD_RUC.AutoSize = True
        Me.RadioButton_SMER_HOD_RUC.Checked = True
        Me.RadioButton_SMER_HOD_RUC.Location = New System.Drawing.Point(91, 444)
        Me.RadioButton_SMER_HOD_RUC.Name = "RadioButton_SMER_HOD_RUC"
        Me.RadioButton_SMER_HOD_RUC.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton_SMER_HOD_RUC.TabIndex = 128
        Me.RadioButton_SMER_HOD_RUC.TabStop = True
        Me.RadioButton_SMER_HOD_RUC.Text = "Smer hod. ruč"
        Me.RadioButton_SMER_HOD_RUC.UseVisualStyleBackColor = True
        '
        'CheckBox_zo_stredu_na_zaciatok
        '
        Me.CheckBox_zo_stredu_na_zaciatok.AutoSize = True
        Me.CheckBox_zo_stredu_na_zaciatok.Location = New System.Drawing.Point(12, 211)
        Me.CheckBox_zo_stredu_na_zaciatok.Name = "CheckBox_zo_stredu_na_zaciatok"
        Me.CheckBox_zo_stredu_na_zaciatok.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox_zo_stredu_na_zaciatok.TabIndex = 9
        Me.CheckBox_zo_stredu_na_zaciatok.Text = "Zo stredu na začiatok"
        Me.CheckBox_zo_stredu_na_zaciatok.UseVisualStyleBackColor = True
        '
        'CheckBox_od_konca_do_stredu
        '
        Me.CheckBox_od_konca_do_stredu.AutoSize = True
        Me.CheckBox_od_konca_do_stredu.Location = New System.Drawing.Point(12, 234)
        Me.CheckBox_od_konca_do_stredu.Name = "CheckBox_od_konca_do_stredu"
        Me.CheckBox_od_konca_do_stredu.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox_od_konca_do_stredu.TabIndex = 130
        Me.CheckBox_od_konca_do_stredu.Text = "Od konca do sredu"
        Me.CheckBox_od_konca_do_stredu.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(110, 488)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(168, 20)
        Me.TextBox1.TabIndex = 132
        Me.TextBox1.Text = "PROFIL"
        '
        'CheckBox_tvorit_profil
        '
        Me.CheckBox_tvorit_profil.AutoSize = True
        Me.CheckBox_tvorit_profil.Location = New System.Drawing.Point(12, 490)
        Me.CheckBox_tvorit_profil.Name = "CheckBox_tvorit_profil"
        Me.CheckBox_tvorit_profil.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox_tvorit_profil.TabIndex = 131
        Me.CheckBox_tvorit_profil.Text = "Tvoriť profil:"
        Me.CheckBox_tvorit_profil.UseVisualStyleBackColor = True
        '
        'Form_objekt_wave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 561)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox_tvorit_profil)
        Me.Controls.Add(Me.CheckBox_od_konca_do_stredu)
        Me.Controls.Add(Me.CheckBox_zo_stredu_na_zaciatok)
        Me.Controls.Add(Me.RadioButton_PROTISMER_HOD_RUC)
        Me.Controls.Add(Me.RadioButton_SMER_HOD_RUC)
        Me.Controls.Add(Me.Label_Y2)
        Me.Controls.Add(Me.Label_X2)
        Me.Controls.Add(Me.Label_Y1)
        Me.Controls.Add(Me.Label_X1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.NumericUpDown_priemer_nastroja)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.NumericUpDown_priemer_wave)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_smerovy_vektor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_objekt_wave"
        Me.Text = "Objekt Wave"
        Me.TopMost = True
        CType(Me.NumericUpDown_priemer_wave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown_parameter1_nabeh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown_parameter1_vybeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_smerovy_vektor As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_priemer_wave As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_nabeh_plynulo As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_parameter1_nabeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_parameter1_vybeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_vybeh_plynulo As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_priemer_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_nabeh As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_vybeh As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label_X1 As System.Windows.Forms.Label
    Friend WithEvents Label_Y1 As System.Windows.Forms.Label
    Friend WithEvents Label_X2 As System.Windows.Forms.Label
    Friend WithEvents Label_Y2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_PROTISMER_HOD_RUC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SMER_HOD_RUC As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_zo_stredu_na_zaciatok As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_od_konca_do_stredu As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_tvorit_profil As System.Windows.Forms.CheckBox
End Class
