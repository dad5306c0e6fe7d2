<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_EKVIDISTANTA_USECIEK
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.CheckBoxAB = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBA = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox_nazov_ekv_usecky = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericUpDown_odsadenie = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_hrubka_ciary = New System.Windows.Forms.NumericUpDown()
        Me.panel_ekv_ku_priamke = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.NumericUpDown_odsadenie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ListBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(14, 13)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(716, 214)
        Me.ListBox1.TabIndex = 0
        '
        'CheckBoxAB
        '
        Me.CheckBoxAB.AutoSize = True
        Me.CheckBoxAB.Location = New System.Drawing.Point(14, 234)
        Me.CheckBoxAB.Name = "CheckBoxAB"
        Me.CheckBoxAB.Size = New System.Drawing.Size(40, 18)
        Me.CheckBoxAB.TabIndex = 1
        Me.CheckBoxAB.Text = "AB"
        Me.CheckBoxAB.UseVisualStyleBackColor = True
        '
        'CheckBoxBA
        '
        Me.CheckBoxBA.AutoSize = True
        Me.CheckBoxBA.Location = New System.Drawing.Point(68, 234)
        Me.CheckBoxBA.Name = "CheckBoxBA"
        Me.CheckBoxBA.Size = New System.Drawing.Size(40, 18)
        Me.CheckBoxBA.TabIndex = 2
        Me.CheckBoxBA.Text = "BA"
        Me.CheckBoxBA.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(167, 376)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 27)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "Zrušiť výber"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(14, 376)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(146, 27)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Zrušiť"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(584, 376)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(146, 27)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox_nazov_ekv_usecky
        '
        Me.TextBox_nazov_ekv_usecky.Location = New System.Drawing.Point(286, 264)
        Me.TextBox_nazov_ekv_usecky.Name = "TextBox_nazov_ekv_usecky"
        Me.TextBox_nazov_ekv_usecky.Size = New System.Drawing.Size(188, 20)
        Me.TextBox_nazov_ekv_usecky.TabIndex = 18
        Me.TextBox_nazov_ekv_usecky.Text = "Odsadenie001"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(192, 267)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 14)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Názov:"
        '
        'NumericUpDown_odsadenie
        '
        Me.NumericUpDown_odsadenie.DecimalPlaces = 3
        Me.NumericUpDown_odsadenie.Location = New System.Drawing.Point(89, 265)
        Me.NumericUpDown_odsadenie.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_odsadenie.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_odsadenie.Name = "NumericUpDown_odsadenie"
        Me.NumericUpDown_odsadenie.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_odsadenie.TabIndex = 16
        Me.NumericUpDown_odsadenie.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 267)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Odsadenie:"
        '
        'NumericUpDown_hrubka_ciary
        '
        Me.NumericUpDown_hrubka_ciary.Location = New System.Drawing.Point(286, 316)
        Me.NumericUpDown_hrubka_ciary.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_hrubka_ciary.Name = "NumericUpDown_hrubka_ciary"
        Me.NumericUpDown_hrubka_ciary.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown_hrubka_ciary.TabIndex = 22
        Me.NumericUpDown_hrubka_ciary.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'panel_ekv_ku_priamke
        '
        Me.panel_ekv_ku_priamke.BackColor = System.Drawing.Color.SlateBlue
        Me.panel_ekv_ku_priamke.Location = New System.Drawing.Point(286, 292)
        Me.panel_ekv_ku_priamke.Name = "panel_ekv_ku_priamke"
        Me.panel_ekv_ku_priamke.Size = New System.Drawing.Size(189, 17)
        Me.panel_ekv_ku_priamke.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(192, 318)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 14)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Hrúbka čiary:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(192, 295)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 14)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Farba:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(286, 344)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(189, 22)
        Me.ComboBox1.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(192, 347)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 14)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Typ čiary:"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(589, 234)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(141, 27)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Označiť/odznačiť"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(605, 267)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(52, 68)
        Me.Button5.TabIndex = 26
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Form_EKVIDISTANTA_USECIEK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 416)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDown_hrubka_ciary)
        Me.Controls.Add(Me.panel_ekv_ku_priamke)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_nazov_ekv_usecky)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.NumericUpDown_odsadenie)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBoxBA)
        Me.Controls.Add(Me.CheckBoxAB)
        Me.Controls.Add(Me.ListBox1)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_EKVIDISTANTA_USECIEK"
        Me.Text = "Ekvidistanta ku priamke"
        CType(Me.NumericUpDown_odsadenie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBoxAB As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxBA As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox_nazov_ekv_usecky As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_odsadenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_hrubka_ciary As System.Windows.Forms.NumericUpDown
    Friend WithEvents panel_ekv_ku_priamke As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
