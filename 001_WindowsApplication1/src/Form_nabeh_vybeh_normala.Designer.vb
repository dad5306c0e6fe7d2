<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_nabeh_vybeh_normala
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
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NumericUpDown_R_nastroj = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NumericUpDown_kolme_priblizenie = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_dlzka_nabehu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_uhol_nabehu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_nabeh_R = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_NORMALU = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_SMER_B = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SMER_A = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_VYBEH = New System.Windows.Forms.RadioButton()
        Me.RadioButton_NABEH = New System.Windows.Forms.RadioButton()
        CType(Me.NumericUpDown_R_nastroj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_kolme_priblizenie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka_nabehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_nabehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(124, 302)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 13)
        Me.Label22.TabIndex = 64
        Me.Label22.Text = "Nábeh"
        '
        'NumericUpDown_R_nastroj
        '
        Me.NumericUpDown_R_nastroj.DecimalPlaces = 3
        Me.NumericUpDown_R_nastroj.Location = New System.Drawing.Point(127, 269)
        Me.NumericUpDown_R_nastroj.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_R_nastroj.Name = "NumericUpDown_R_nastroj"
        Me.NumericUpDown_R_nastroj.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_R_nastroj.TabIndex = 63
        Me.NumericUpDown_R_nastroj.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(26, 271)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "R nástroj:"
        '
        'NumericUpDown_kolme_priblizenie
        '
        Me.NumericUpDown_kolme_priblizenie.DecimalPlaces = 3
        Me.NumericUpDown_kolme_priblizenie.Location = New System.Drawing.Point(127, 396)
        Me.NumericUpDown_kolme_priblizenie.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_kolme_priblizenie.Name = "NumericUpDown_kolme_priblizenie"
        Me.NumericUpDown_kolme_priblizenie.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_kolme_priblizenie.TabIndex = 61
        Me.NumericUpDown_kolme_priblizenie.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NumericUpDown_dlzka_nabehu
        '
        Me.NumericUpDown_dlzka_nabehu.DecimalPlaces = 3
        Me.NumericUpDown_dlzka_nabehu.Location = New System.Drawing.Point(127, 370)
        Me.NumericUpDown_dlzka_nabehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_dlzka_nabehu.Name = "NumericUpDown_dlzka_nabehu"
        Me.NumericUpDown_dlzka_nabehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_dlzka_nabehu.TabIndex = 60
        Me.NumericUpDown_dlzka_nabehu.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NumericUpDown_uhol_nabehu
        '
        Me.NumericUpDown_uhol_nabehu.DecimalPlaces = 3
        Me.NumericUpDown_uhol_nabehu.Location = New System.Drawing.Point(127, 318)
        Me.NumericUpDown_uhol_nabehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_uhol_nabehu.Name = "NumericUpDown_uhol_nabehu"
        Me.NumericUpDown_uhol_nabehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_uhol_nabehu.TabIndex = 59
        Me.NumericUpDown_uhol_nabehu.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NumericUpDown_nabeh_R
        '
        Me.NumericUpDown_nabeh_R.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_R.Location = New System.Drawing.Point(127, 344)
        Me.NumericUpDown_nabeh_R.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nabeh_R.Name = "NumericUpDown_nabeh_R"
        Me.NumericUpDown_nabeh_R.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_nabeh_R.TabIndex = 58
        Me.NumericUpDown_nabeh_R.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(26, 398)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 13)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "Kolme približenie:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(26, 373)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 13)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "Dlzka usecky"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(26, 320)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "Uhol:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(26, 346)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 54
        Me.Label12.Text = "Nábeh R:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(80, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Urči normálu"
        '
        'Panel_NORMALU
        '
        Me.Panel_NORMALU.Location = New System.Drawing.Point(19, 12)
        Me.Panel_NORMALU.Name = "Panel_NORMALU"
        Me.Panel_NORMALU.Size = New System.Drawing.Size(55, 32)
        Me.Panel_NORMALU.TabIndex = 65
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_SMER_B)
        Me.GroupBox1.Controls.Add(Me.RadioButton_SMER_A)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 70)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(228, 88)
        Me.GroupBox1.TabIndex = 67
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Smer"
        '
        'RadioButton_SMER_B
        '
        Me.RadioButton_SMER_B.AutoSize = True
        Me.RadioButton_SMER_B.Location = New System.Drawing.Point(22, 51)
        Me.RadioButton_SMER_B.Name = "RadioButton_SMER_B"
        Me.RadioButton_SMER_B.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton_SMER_B.TabIndex = 1
        Me.RadioButton_SMER_B.Text = "Smer B"
        Me.RadioButton_SMER_B.UseVisualStyleBackColor = True
        '
        'RadioButton_SMER_A
        '
        Me.RadioButton_SMER_A.AutoSize = True
        Me.RadioButton_SMER_A.Checked = True
        Me.RadioButton_SMER_A.Location = New System.Drawing.Point(22, 28)
        Me.RadioButton_SMER_A.Name = "RadioButton_SMER_A"
        Me.RadioButton_SMER_A.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton_SMER_A.TabIndex = 0
        Me.RadioButton_SMER_A.TabStop = True
        Me.RadioButton_SMER_A.Text = "Smer A"
        Me.RadioButton_SMER_A.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton_VYBEH)
        Me.GroupBox2.Controls.Add(Me.RadioButton_NABEH)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(228, 87)
        Me.GroupBox2.TabIndex = 68
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Nábeh/Vybeh"
        '
        'RadioButton_VYBEH
        '
        Me.RadioButton_VYBEH.AutoSize = True
        Me.RadioButton_VYBEH.Checked = True
        Me.RadioButton_VYBEH.Location = New System.Drawing.Point(22, 51)
        Me.RadioButton_VYBEH.Name = "RadioButton_VYBEH"
        Me.RadioButton_VYBEH.Size = New System.Drawing.Size(55, 17)
        Me.RadioButton_VYBEH.TabIndex = 1
        Me.RadioButton_VYBEH.TabStop = True
        Me.RadioButton_VYBEH.Text = "Výbeh"
        Me.RadioButton_VYBEH.UseVisualStyleBackColor = True
        '
        'RadioButton_NABEH
        '
        Me.RadioButton_NABEH.AutoSize = True
        Me.RadioButton_NABEH.Location = New System.Drawing.Point(22, 28)
        Me.RadioButton_NABEH.Name = "RadioButton_NABEH"
        Me.RadioButton_NABEH.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton_NABEH.TabIndex = 0
        Me.RadioButton_NABEH.Text = "Nábeh"
        Me.RadioButton_NABEH.UseVisualStyleBackColor = True
        '
        'Form_nabeh_vybeh_normala
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(262, 438)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel_NORMALU)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.NumericUpDown_R_nastroj)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.NumericUpDown_kolme_priblizenie)
        Me.Controls.Add(Me.NumericUpDown_dlzka_nabehu)
        Me.Controls.Add(Me.NumericUpDown_uhol_nabehu)
        Me.Controls.Add(Me.NumericUpDown_nabeh_R)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_nabeh_vybeh_normala"
        Me.Text = "Nábeh výbeh od normály"
        Me.TopMost = True
        CType(Me.NumericUpDown_R_nastroj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_kolme_priblizenie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka_nabehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_nabehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_R_nastroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_kolme_priblizenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_dlzka_nabehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_uhol_nabehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_nabeh_R As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel_NORMALU As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_SMER_B As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SMER_A As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_VYBEH As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_NABEH As System.Windows.Forms.RadioButton
End Class
