<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form8_r_medzi_priamkami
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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_hrubka_ciary = New System.Windows.Forms.NumericUpDown()
        Me.panel_farba_zaoblenych_useciek = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_nazov_zaoblenych_useciek = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericUpDown_radius = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.CheckBox_uzatvorit1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_nahradit_povodnu_geometriu = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.LABEL_STAV = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_radius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(451, 407)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 29)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(14, 407)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(107, 29)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Zrušiť"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(14, 13)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(541, 214)
        Me.ListBox1.TabIndex = 2
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(398, 234)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(37, 26)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "↑"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(398, 266)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(37, 26)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "↓"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(441, 234)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(114, 58)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "+ Pridaj priamky"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DisplayMember = "0"
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(135, 347)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(141, 22)
        Me.ComboBox1.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 350)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 14)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Typ čiary:"
        '
        'NumericUpDown_hrubka_ciary
        '
        Me.NumericUpDown_hrubka_ciary.Location = New System.Drawing.Point(136, 319)
        Me.NumericUpDown_hrubka_ciary.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_hrubka_ciary.Name = "NumericUpDown_hrubka_ciary"
        Me.NumericUpDown_hrubka_ciary.Size = New System.Drawing.Size(83, 20)
        Me.NumericUpDown_hrubka_ciary.TabIndex = 32
        Me.NumericUpDown_hrubka_ciary.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'panel_farba_zaoblenych_useciek
        '
        Me.panel_farba_zaoblenych_useciek.BackColor = System.Drawing.Color.SlateBlue
        Me.panel_farba_zaoblenych_useciek.Location = New System.Drawing.Point(136, 294)
        Me.panel_farba_zaoblenych_useciek.Name = "panel_farba_zaoblenych_useciek"
        Me.panel_farba_zaoblenych_useciek.Size = New System.Drawing.Size(220, 18)
        Me.panel_farba_zaoblenych_useciek.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 321)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 14)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Hrúbka čiary:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 298)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 14)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Farba:"
        '
        'TextBox_nazov_zaoblenych_useciek
        '
        Me.TextBox_nazov_zaoblenych_useciek.Location = New System.Drawing.Point(136, 266)
        Me.TextBox_nazov_zaoblenych_useciek.Name = "TextBox_nazov_zaoblenych_useciek"
        Me.TextBox_nazov_zaoblenych_useciek.Size = New System.Drawing.Size(219, 20)
        Me.TextBox_nazov_zaoblenych_useciek.TabIndex = 28
        Me.TextBox_nazov_zaoblenych_useciek.Text = "upraveny zaobleny prvok"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 269)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 14)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Názov:"
        '
        'NumericUpDown_radius
        '
        Me.NumericUpDown_radius.DecimalPlaces = 3
        Me.NumericUpDown_radius.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NumericUpDown_radius.Location = New System.Drawing.Point(136, 240)
        Me.NumericUpDown_radius.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_radius.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NumericUpDown_radius.Name = "NumericUpDown_radius"
        Me.NumericUpDown_radius.Size = New System.Drawing.Size(113, 20)
        Me.NumericUpDown_radius.TabIndex = 26
        Me.NumericUpDown_radius.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 240)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 14)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Polomer:"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(265, 234)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(91, 26)
        Me.Button7.TabIndex = 36
        Me.Button7.Text = "Odstrániť"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'CheckBox_uzatvorit1
        '
        Me.CheckBox_uzatvorit1.AutoSize = True
        Me.CheckBox_uzatvorit1.Checked = True
        Me.CheckBox_uzatvorit1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_uzatvorit1.Location = New System.Drawing.Point(136, 383)
        Me.CheckBox_uzatvorit1.Name = "CheckBox_uzatvorit1"
        Me.CheckBox_uzatvorit1.Size = New System.Drawing.Size(89, 18)
        Me.CheckBox_uzatvorit1.TabIndex = 37
        Me.CheckBox_uzatvorit1.Text = "Uzatvoriť"
        Me.CheckBox_uzatvorit1.UseVisualStyleBackColor = True
        '
        'CheckBox_nahradit_povodnu_geometriu
        '
        Me.CheckBox_nahradit_povodnu_geometriu.AutoSize = True
        Me.CheckBox_nahradit_povodnu_geometriu.Checked = True
        Me.CheckBox_nahradit_povodnu_geometriu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_nahradit_povodnu_geometriu.Location = New System.Drawing.Point(280, 383)
        Me.CheckBox_nahradit_povodnu_geometriu.Name = "CheckBox_nahradit_povodnu_geometriu"
        Me.CheckBox_nahradit_povodnu_geometriu.Size = New System.Drawing.Size(278, 18)
        Me.CheckBox_nahradit_povodnu_geometriu.TabIndex = 38
        Me.CheckBox_nahradit_povodnu_geometriu.Text = "Nahradiť pôvodnú geometriu upravenou"
        Me.CheckBox_nahradit_povodnu_geometriu.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(441, 298)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(114, 32)
        Me.Button6.TabIndex = 39
        Me.Button6.Text = "(i)info"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'LABEL_STAV
        '
        Me.LABEL_STAV.AutoSize = True
        Me.LABEL_STAV.Location = New System.Drawing.Point(16, 452)
        Me.LABEL_STAV.Name = "LABEL_STAV"
        Me.LABEL_STAV.Size = New System.Drawing.Size(42, 14)
        Me.LABEL_STAV.TabIndex = 40
        Me.LABEL_STAV.Text = "STAV:"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(398, 298)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(36, 31)
        Me.Button8.TabIndex = 41
        Me.Button8.Text = "Z"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Form8_r_medzi_priamkami
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 475)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.LABEL_STAV)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.CheckBox_nahradit_povodnu_geometriu)
        Me.Controls.Add(Me.CheckBox_uzatvorit1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDown_hrubka_ciary)
        Me.Controls.Add(Me.panel_farba_zaoblenych_useciek)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_nazov_zaoblenych_useciek)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.NumericUpDown_radius)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form8_r_medzi_priamkami"
        Me.Text = "Rádius medzi priamkami:"
        Me.TopMost = True
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_radius, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_hrubka_ciary As System.Windows.Forms.NumericUpDown
    Friend WithEvents panel_farba_zaoblenych_useciek As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_zaoblenych_useciek As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_radius As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_uzatvorit1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_nahradit_povodnu_geometriu As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents LABEL_STAV As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
End Class
