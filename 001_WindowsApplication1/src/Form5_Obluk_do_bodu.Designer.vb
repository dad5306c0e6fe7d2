<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5_Obluk_do_bodu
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_polomer = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_start_uhol = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_rozstup_uhol = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_nazov_obluku = New System.Windows.Forms.TextBox()
        Me.panel_farba_kruznice = New System.Windows.Forms.Panel()
        Me.NumericUpDown_hrubka_ciary = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.NumericUpDown_polomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_start_uhol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_rozstup_uhol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(14, 13)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox1.Size = New System.Drawing.Size(466, 214)
        Me.ListBox1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(371, 369)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 30)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(14, 369)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 30)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Zrušiť"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 256)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Polomer:"
        '
        'NumericUpDown_polomer
        '
        Me.NumericUpDown_polomer.DecimalPlaces = 3
        Me.NumericUpDown_polomer.Location = New System.Drawing.Point(139, 254)
        Me.NumericUpDown_polomer.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_polomer.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_polomer.Name = "NumericUpDown_polomer"
        Me.NumericUpDown_polomer.Size = New System.Drawing.Size(106, 20)
        Me.NumericUpDown_polomer.TabIndex = 5
        Me.NumericUpDown_polomer.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NumericUpDown_start_uhol
        '
        Me.NumericUpDown_start_uhol.DecimalPlaces = 3
        Me.NumericUpDown_start_uhol.Location = New System.Drawing.Point(139, 282)
        Me.NumericUpDown_start_uhol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_start_uhol.Name = "NumericUpDown_start_uhol"
        Me.NumericUpDown_start_uhol.Size = New System.Drawing.Size(106, 20)
        Me.NumericUpDown_start_uhol.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 284)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Počiatočný uhol:"
        '
        'NumericUpDown_rozstup_uhol
        '
        Me.NumericUpDown_rozstup_uhol.DecimalPlaces = 3
        Me.NumericUpDown_rozstup_uhol.Location = New System.Drawing.Point(139, 310)
        Me.NumericUpDown_rozstup_uhol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_rozstup_uhol.Name = "NumericUpDown_rozstup_uhol"
        Me.NumericUpDown_rozstup_uhol.Size = New System.Drawing.Size(106, 20)
        Me.NumericUpDown_rozstup_uhol.TabIndex = 9
        Me.NumericUpDown_rozstup_uhol.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 312)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Rozstupový uhol:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(258, 339)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 14)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Typ čiary:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(305, 312)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 14)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Hrúbka čiary:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(251, 284)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 14)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Farba:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(251, 256)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 14)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Názov:"
        '
        'TextBox_nazov_obluku
        '
        Me.TextBox_nazov_obluku.Location = New System.Drawing.Point(314, 253)
        Me.TextBox_nazov_obluku.Name = "TextBox_nazov_obluku"
        Me.TextBox_nazov_obluku.Size = New System.Drawing.Size(166, 20)
        Me.TextBox_nazov_obluku.TabIndex = 14
        Me.TextBox_nazov_obluku.Text = "Nový oblúk"
        '
        'panel_farba_kruznice
        '
        Me.panel_farba_kruznice.BackColor = System.Drawing.Color.SlateBlue
        Me.panel_farba_kruznice.Location = New System.Drawing.Point(314, 281)
        Me.panel_farba_kruznice.Name = "panel_farba_kruznice"
        Me.panel_farba_kruznice.Size = New System.Drawing.Size(167, 17)
        Me.panel_farba_kruznice.TabIndex = 15
        '
        'NumericUpDown_hrubka_ciary
        '
        Me.NumericUpDown_hrubka_ciary.Location = New System.Drawing.Point(409, 310)
        Me.NumericUpDown_hrubka_ciary.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_hrubka_ciary.Name = "NumericUpDown_hrubka_ciary"
        Me.NumericUpDown_hrubka_ciary.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown_hrubka_ciary.TabIndex = 16
        Me.NumericUpDown_hrubka_ciary.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(341, 336)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(140, 22)
        Me.ComboBox1.TabIndex = 17
        '
        'Form5_Obluk_do_bodu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 408)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.NumericUpDown_hrubka_ciary)
        Me.Controls.Add(Me.panel_farba_kruznice)
        Me.Controls.Add(Me.TextBox_nazov_obluku)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.NumericUpDown_rozstup_uhol)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericUpDown_start_uhol)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown_polomer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBox1)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form5_Obluk_do_bodu"
        Me.Text = "Vložiť oblúk do bodu..."
        CType(Me.NumericUpDown_polomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_start_uhol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_rozstup_uhol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_hrubka_ciary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_polomer As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_uhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_rozstup_uhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_obluku As System.Windows.Forms.TextBox
    Friend WithEvents panel_farba_kruznice As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_hrubka_ciary As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
