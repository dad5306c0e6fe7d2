<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_TYP_CIARY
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label_color = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label_name = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label_typ_ciary = New System.Windows.Forms.Label()
        Me.Label_hrubka_ciary = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(100, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(23, 20)
        Me.Panel1.TabIndex = 0
        '
        'Label_color
        '
        Me.Label_color.AutoSize = True
        Me.Label_color.Location = New System.Drawing.Point(9, 42)
        Me.Label_color.Name = "Label_color"
        Me.Label_color.Size = New System.Drawing.Size(37, 13)
        Me.Label_color.TabIndex = 1
        Me.Label_color.Text = "Farba:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(100, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(173, 20)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "GEOMETRIA"
        '
        'Label_name
        '
        Me.Label_name.AutoSize = True
        Me.Label_name.Location = New System.Drawing.Point(9, 15)
        Me.Label_name.Name = "Label_name"
        Me.Label_name.Size = New System.Drawing.Size(41, 13)
        Me.Label_name.TabIndex = 3
        Me.Label_name.Text = "Názov:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(100, 64)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(56, 21)
        Me.ComboBox1.TabIndex = 4
        '
        'Label_typ_ciary
        '
        Me.Label_typ_ciary.AutoSize = True
        Me.Label_typ_ciary.Location = New System.Drawing.Point(9, 67)
        Me.Label_typ_ciary.Name = "Label_typ_ciary"
        Me.Label_typ_ciary.Size = New System.Drawing.Size(50, 13)
        Me.Label_typ_ciary.TabIndex = 5
        Me.Label_typ_ciary.Text = "Typ čiari:"
        '
        'Label_hrubka_ciary
        '
        Me.Label_hrubka_ciary.AutoSize = True
        Me.Label_hrubka_ciary.Location = New System.Drawing.Point(9, 93)
        Me.Label_hrubka_ciary.Name = "Label_hrubka_ciary"
        Me.Label_hrubka_ciary.Size = New System.Drawing.Size(67, 13)
        Me.Label_hrubka_ciary.TabIndex = 6
        Me.Label_hrubka_ciary.Text = "Hrubka čiari:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(100, 91)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDown1.TabIndex = 7
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(290, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(150, 150)
        Me.Panel2.TabIndex = 8
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(370, 177)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(70, 26)
        Me.Button_ok.TabIndex = 9
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 177)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(73, 26)
        Me.Button_zrusit.TabIndex = 10
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Form_TYP_CIARY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 210)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label_hrubka_ciary)
        Me.Controls.Add(Me.Label_typ_ciary)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label_name)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label_color)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_TYP_CIARY"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Čiara"
        Me.TopMost = True
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_color As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_name As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label_typ_ciary As System.Windows.Forms.Label
    Friend WithEvents Label_hrubka_ciary As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
