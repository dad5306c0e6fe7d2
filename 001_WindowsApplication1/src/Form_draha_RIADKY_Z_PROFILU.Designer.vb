<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_draha_RIADKY_Z_PROFILU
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDown_uhol_riadkov = New System.Windows.Forms.NumericUpDown()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.NumericUpDown_priemer_nastroja = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_roztec_riadkov_percenta = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_nabeh = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_vybeh = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox_optimalne = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_kratky_prejazd = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckBox_zony = New System.Windows.Forms.CheckBox()
        Me.CheckBox_napojenie_plynulo = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown_uhol_riadkov, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_roztec_riadkov_percenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_vybeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_kratky_prejazd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(9, 93)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(172, 95)
        Me.ListBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Profily:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(158, 482)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(9, 482)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Zrušiť"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Počiatok:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(9, 25)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(223, 21)
        Me.ComboBox1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Uhol riadkov:"
        '
        'NumericUpDown_uhol_riadkov
        '
        Me.NumericUpDown_uhol_riadkov.DecimalPlaces = 3
        Me.NumericUpDown_uhol_riadkov.Location = New System.Drawing.Point(101, 207)
        Me.NumericUpDown_uhol_riadkov.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_uhol_riadkov.Name = "NumericUpDown_uhol_riadkov"
        Me.NumericUpDown_uhol_riadkov.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_uhol_riadkov.TabIndex = 8
        Me.NumericUpDown_uhol_riadkov.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(187, 93)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(45, 25)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "<<<"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(187, 124)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(45, 29)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "Zmaž"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'NumericUpDown_priemer_nastroja
        '
        Me.NumericUpDown_priemer_nastroja.DecimalPlaces = 3
        Me.NumericUpDown_priemer_nastroja.Location = New System.Drawing.Point(101, 264)
        Me.NumericUpDown_priemer_nastroja.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_priemer_nastroja.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NumericUpDown_priemer_nastroja.Name = "NumericUpDown_priemer_nastroja"
        Me.NumericUpDown_priemer_nastroja.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_priemer_nastroja.TabIndex = 12
        Me.NumericUpDown_priemer_nastroja.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 266)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Priemer nastroja:"
        '
        'NumericUpDown_roztec_riadkov_percenta
        '
        Me.NumericUpDown_roztec_riadkov_percenta.Location = New System.Drawing.Point(101, 293)
        Me.NumericUpDown_roztec_riadkov_percenta.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_roztec_riadkov_percenta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_roztec_riadkov_percenta.Name = "NumericUpDown_roztec_riadkov_percenta"
        Me.NumericUpDown_roztec_riadkov_percenta.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_roztec_riadkov_percenta.TabIndex = 14
        Me.NumericUpDown_roztec_riadkov_percenta.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 295)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Rozstec riadkov:"
        '
        'NumericUpDown_nabeh
        '
        Me.NumericUpDown_nabeh.DecimalPlaces = 3
        Me.NumericUpDown_nabeh.Location = New System.Drawing.Point(101, 319)
        Me.NumericUpDown_nabeh.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_nabeh.Name = "NumericUpDown_nabeh"
        Me.NumericUpDown_nabeh.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_nabeh.TabIndex = 16
        Me.NumericUpDown_nabeh.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 321)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Nábeh:"
        '
        'NumericUpDown_vybeh
        '
        Me.NumericUpDown_vybeh.DecimalPlaces = 3
        Me.NumericUpDown_vybeh.Location = New System.Drawing.Point(101, 345)
        Me.NumericUpDown_vybeh.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_vybeh.Name = "NumericUpDown_vybeh"
        Me.NumericUpDown_vybeh.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_vybeh.TabIndex = 18
        Me.NumericUpDown_vybeh.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 347)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Výbeh:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(204, 295)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "%"
        '
        'CheckBox_optimalne
        '
        Me.CheckBox_optimalne.AutoSize = True
        Me.CheckBox_optimalne.Location = New System.Drawing.Point(9, 404)
        Me.CheckBox_optimalne.Name = "CheckBox_optimalne"
        Me.CheckBox_optimalne.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox_optimalne.TabIndex = 20
        Me.CheckBox_optimalne.Text = "Optimálne"
        Me.CheckBox_optimalne.UseVisualStyleBackColor = True
        '
        'NumericUpDown_kratky_prejazd
        '
        Me.NumericUpDown_kratky_prejazd.DecimalPlaces = 3
        Me.NumericUpDown_kratky_prejazd.Location = New System.Drawing.Point(101, 371)
        Me.NumericUpDown_kratky_prejazd.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_kratky_prejazd.Name = "NumericUpDown_kratky_prejazd"
        Me.NumericUpDown_kratky_prejazd.Size = New System.Drawing.Size(97, 20)
        Me.NumericUpDown_kratky_prejazd.TabIndex = 22
        Me.NumericUpDown_kratky_prejazd.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 373)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Krátky prejazd:"
        '
        'CheckBox_zony
        '
        Me.CheckBox_zony.AutoSize = True
        Me.CheckBox_zony.Location = New System.Drawing.Point(9, 427)
        Me.CheckBox_zony.Name = "CheckBox_zony"
        Me.CheckBox_zony.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox_zony.TabIndex = 23
        Me.CheckBox_zony.Text = "Ucelit na zóny"
        Me.CheckBox_zony.UseVisualStyleBackColor = True
        '
        'CheckBox_napojenie_plynulo
        '
        Me.CheckBox_napojenie_plynulo.AutoSize = True
        Me.CheckBox_napojenie_plynulo.Location = New System.Drawing.Point(9, 450)
        Me.CheckBox_napojenie_plynulo.Name = "CheckBox_napojenie_plynulo"
        Me.CheckBox_napojenie_plynulo.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_napojenie_plynulo.TabIndex = 24
        Me.CheckBox_napojenie_plynulo.Text = "Napojenie plynulo"
        Me.CheckBox_napojenie_plynulo.UseVisualStyleBackColor = True
        '
        'Form_draha_RIADKY_Z_PROFILU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(245, 517)
        Me.Controls.Add(Me.CheckBox_napojenie_plynulo)
        Me.Controls.Add(Me.CheckBox_zony)
        Me.Controls.Add(Me.NumericUpDown_kratky_prejazd)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CheckBox_optimalne)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.NumericUpDown_vybeh)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.NumericUpDown_nabeh)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.NumericUpDown_roztec_riadkov_percenta)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NumericUpDown_priemer_nastroja)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.NumericUpDown_uhol_riadkov)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_draha_RIADKY_Z_PROFILU"
        Me.Text = "Riadky"
        Me.TopMost = True
        CType(Me.NumericUpDown_uhol_riadkov, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_nastroja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_roztec_riadkov_percenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_vybeh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_kratky_prejazd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol_riadkov As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_priemer_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_roztec_riadkov_percenta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_nabeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_vybeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_optimalne As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_kratky_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_zony As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_napojenie_plynulo As System.Windows.Forms.CheckBox
End Class
