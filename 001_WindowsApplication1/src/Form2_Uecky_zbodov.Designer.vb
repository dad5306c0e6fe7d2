<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2_Uecky_zbodov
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
        Me.tlacidlo_pridaj = New System.Windows.Forms.Button()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.tlacidlo_odstran = New System.Windows.Forms.Button()
        Me.tlacidlo_hore = New System.Windows.Forms.Button()
        Me.tlacidlo_dole = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panel_farba_ciary = New System.Windows.Forms.Panel()
        Me.NumericUpDown_Hrubka_ciary = New System.Windows.Forms.NumericUpDown()
        Me.textbox_nazov_prvku = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.NumericUpDown_Hrubka_ciary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(268, 200)
        Me.ListBox1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button1.Location = New System.Drawing.Point(560, 337)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button2.Location = New System.Drawing.Point(12, 337)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Zrušiť"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'tlacidlo_pridaj
        '
        Me.tlacidlo_pridaj.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tlacidlo_pridaj.Location = New System.Drawing.Point(286, 12)
        Me.tlacidlo_pridaj.Name = "tlacidlo_pridaj"
        Me.tlacidlo_pridaj.Size = New System.Drawing.Size(83, 24)
        Me.tlacidlo_pridaj.TabIndex = 3
        Me.tlacidlo_pridaj.Text = ">>"
        Me.tlacidlo_pridaj.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 14
        Me.ListBox2.Location = New System.Drawing.Point(375, 12)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(268, 200)
        Me.ListBox2.TabIndex = 5
        '
        'tlacidlo_odstran
        '
        Me.tlacidlo_odstran.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tlacidlo_odstran.Location = New System.Drawing.Point(286, 188)
        Me.tlacidlo_odstran.Name = "tlacidlo_odstran"
        Me.tlacidlo_odstran.Size = New System.Drawing.Size(83, 24)
        Me.tlacidlo_odstran.TabIndex = 9
        Me.tlacidlo_odstran.Text = "Odstrániť"
        Me.tlacidlo_odstran.UseVisualStyleBackColor = True
        '
        'tlacidlo_hore
        '
        Me.tlacidlo_hore.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tlacidlo_hore.Location = New System.Drawing.Point(315, 83)
        Me.tlacidlo_hore.Name = "tlacidlo_hore"
        Me.tlacidlo_hore.Size = New System.Drawing.Size(26, 24)
        Me.tlacidlo_hore.TabIndex = 10
        Me.tlacidlo_hore.Text = "↑"
        Me.tlacidlo_hore.UseVisualStyleBackColor = True
        '
        'tlacidlo_dole
        '
        Me.tlacidlo_dole.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tlacidlo_dole.Location = New System.Drawing.Point(315, 113)
        Me.tlacidlo_dole.Name = "tlacidlo_dole"
        Me.tlacidlo_dole.Size = New System.Drawing.Size(26, 24)
        Me.tlacidlo_dole.TabIndex = 11
        Me.tlacidlo_dole.Text = "↓"
        Me.tlacidlo_dole.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 239)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 14)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Názov prvku:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(348, 264)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Hrubka čiary:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(355, 289)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Farba čiary:"
        '
        'panel_farba_ciary
        '
        Me.panel_farba_ciary.BackColor = System.Drawing.Color.LimeGreen
        Me.panel_farba_ciary.Location = New System.Drawing.Point(468, 289)
        Me.panel_farba_ciary.Name = "panel_farba_ciary"
        Me.panel_farba_ciary.Size = New System.Drawing.Size(62, 22)
        Me.panel_farba_ciary.TabIndex = 4
        '
        'NumericUpDown_Hrubka_ciary
        '
        Me.NumericUpDown_Hrubka_ciary.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Hrubka_ciary.Location = New System.Drawing.Point(468, 262)
        Me.NumericUpDown_Hrubka_ciary.Name = "NumericUpDown_Hrubka_ciary"
        Me.NumericUpDown_Hrubka_ciary.Size = New System.Drawing.Size(67, 20)
        Me.NumericUpDown_Hrubka_ciary.TabIndex = 18
        Me.NumericUpDown_Hrubka_ciary.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'textbox_nazov_prvku
        '
        Me.textbox_nazov_prvku.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.textbox_nazov_prvku.Location = New System.Drawing.Point(109, 236)
        Me.textbox_nazov_prvku.Name = "textbox_nazov_prvku"
        Me.textbox_nazov_prvku.Size = New System.Drawing.Size(201, 20)
        Me.textbox_nazov_prvku.TabIndex = 20
        Me.textbox_nazov_prvku.Text = "Nová úsecka 001"
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(468, 234)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(172, 22)
        Me.ComboBox1.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(369, 237)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Typ čiary:"
        '
        'Form2_Uecky_zbodov
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(654, 373)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.textbox_nazov_prvku)
        Me.Controls.Add(Me.NumericUpDown_Hrubka_ciary)
        Me.Controls.Add(Me.panel_farba_ciary)
        Me.Controls.Add(Me.tlacidlo_dole)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tlacidlo_hore)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tlacidlo_odstran)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.tlacidlo_pridaj)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form2_Uecky_zbodov"
        Me.Text = "Útvar z bodov"
        Me.TopMost = True
        CType(Me.NumericUpDown_Hrubka_ciary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tlacidlo_pridaj As System.Windows.Forms.Button
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents tlacidlo_odstran As System.Windows.Forms.Button
    Friend WithEvents tlacidlo_hore As System.Windows.Forms.Button
    Friend WithEvents tlacidlo_dole As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panel_farba_ciary As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_Hrubka_ciary As System.Windows.Forms.NumericUpDown
    Friend WithEvents textbox_nazov_prvku As TextBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
