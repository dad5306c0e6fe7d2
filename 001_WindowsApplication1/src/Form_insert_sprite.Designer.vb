<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_insert_sprite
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
        Me.Label_vybe_bod = New System.Windows.Forms.Label()
        Me.Label_X = New System.Windows.Forms.Label()
        Me.Label_X_VALUE = New System.Windows.Forms.Label()
        Me.Label_Y = New System.Windows.Forms.Label()
        Me.Label_Y_VALUE = New System.Windows.Forms.Label()
        Me.Label_sprite_list = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label_uhol = New System.Windows.Forms.Label()
        Me.NumericUpDown_uhol = New System.Windows.Forms.NumericUpDown()
        Me.Label_mierka = New System.Windows.Forms.Label()
        Me.NumericUpDown_mierka = New System.Windows.Forms.NumericUpDown()
        Me.Label_inkrement = New System.Windows.Forms.Label()
        Me.NumericUpDown_inkrement = New System.Windows.Forms.NumericUpDown()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_uhol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_mierka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_inkrement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_vybe_bod
        '
        Me.Label_vybe_bod.AutoSize = True
        Me.Label_vybe_bod.Location = New System.Drawing.Point(12, 12)
        Me.Label_vybe_bod.Name = "Label_vybe_bod"
        Me.Label_vybe_bod.Size = New System.Drawing.Size(112, 13)
        Me.Label_vybe_bod.TabIndex = 0
        Me.Label_vybe_bod.Text = "Vyber bod vloženia"
        '
        'Label_X
        '
        Me.Label_X.AutoSize = True
        Me.Label_X.Location = New System.Drawing.Point(12, 34)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(22, 13)
        Me.Label_X.TabIndex = 1
        Me.Label_X.Text = "X=:"
        '
        'Label_X_VALUE
        '
        Me.Label_X_VALUE.AutoSize = True
        Me.Label_X_VALUE.Location = New System.Drawing.Point(40, 34)
        Me.Label_X_VALUE.Name = "Label_X_VALUE"
        Me.Label_X_VALUE.Size = New System.Drawing.Size(10, 13)
        Me.Label_X_VALUE.TabIndex = 2
        Me.Label_X_VALUE.Text = "-"
        '
        'Label_Y
        '
        Me.Label_Y.AutoSize = True
        Me.Label_Y.Location = New System.Drawing.Point(150, 34)
        Me.Label_Y.Name = "Label_Y"
        Me.Label_Y.Size = New System.Drawing.Size(22, 13)
        Me.Label_Y.TabIndex = 3
        Me.Label_Y.Text = "Y=:"
        '
        'Label_Y_VALUE
        '
        Me.Label_Y_VALUE.AutoSize = True
        Me.Label_Y_VALUE.Location = New System.Drawing.Point(178, 34)
        Me.Label_Y_VALUE.Name = "Label_Y_VALUE"
        Me.Label_Y_VALUE.Size = New System.Drawing.Size(10, 13)
        Me.Label_Y_VALUE.TabIndex = 4
        Me.Label_Y_VALUE.Text = "-"
        '
        'Label_sprite_list
        '
        Me.Label_sprite_list.AutoSize = True
        Me.Label_sprite_list.Location = New System.Drawing.Point(12, 58)
        Me.Label_sprite_list.Name = "Label_sprite_list"
        Me.Label_sprite_list.Size = New System.Drawing.Size(100, 13)
        Me.Label_sprite_list.TabIndex = 5
        Me.Label_sprite_list.Text = "Zoznam skriatkov"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 76)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(280, 121)
        Me.ListBox1.TabIndex = 6
        '
        'Label_uhol
        '
        Me.Label_uhol.AutoSize = True
        Me.Label_uhol.Location = New System.Drawing.Point(12, 208)
        Me.Label_uhol.Name = "Label_uhol"
        Me.Label_uhol.Size = New System.Drawing.Size(34, 13)
        Me.Label_uhol.TabIndex = 7
        Me.Label_uhol.Text = "Uhol:"
        '
        'NumericUpDown_uhol
        '
        Me.NumericUpDown_uhol.DecimalPlaces = 3
        Me.NumericUpDown_uhol.Location = New System.Drawing.Point(130, 206)
        Me.NumericUpDown_uhol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_uhol.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NumericUpDown_uhol.Name = "NumericUpDown_uhol"
        Me.NumericUpDown_uhol.Size = New System.Drawing.Size(162, 20)
        Me.NumericUpDown_uhol.TabIndex = 8
        '
        'Label_mierka
        '
        Me.Label_mierka.AutoSize = True
        Me.Label_mierka.Location = New System.Drawing.Point(12, 234)
        Me.Label_mierka.Name = "Label_mierka"
        Me.Label_mierka.Size = New System.Drawing.Size(46, 13)
        Me.Label_mierka.TabIndex = 9
        Me.Label_mierka.Text = "Mierka:"
        '
        'NumericUpDown_mierka
        '
        Me.NumericUpDown_mierka.DecimalPlaces = 3
        Me.NumericUpDown_mierka.Location = New System.Drawing.Point(130, 232)
        Me.NumericUpDown_mierka.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_mierka.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_mierka.Name = "NumericUpDown_mierka"
        Me.NumericUpDown_mierka.Size = New System.Drawing.Size(162, 20)
        Me.NumericUpDown_mierka.TabIndex = 10
        Me.NumericUpDown_mierka.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_inkrement
        '
        Me.Label_inkrement.AutoSize = True
        Me.Label_inkrement.Location = New System.Drawing.Point(12, 260)
        Me.Label_inkrement.Name = "Label_inkrement"
        Me.Label_inkrement.Size = New System.Drawing.Size(64, 13)
        Me.Label_inkrement.TabIndex = 11
        Me.Label_inkrement.Text = "Inkrement:"
        '
        'NumericUpDown_inkrement
        '
        Me.NumericUpDown_inkrement.DecimalPlaces = 3
        Me.NumericUpDown_inkrement.Location = New System.Drawing.Point(130, 258)
        Me.NumericUpDown_inkrement.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_inkrement.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_inkrement.Name = "NumericUpDown_inkrement"
        Me.NumericUpDown_inkrement.Size = New System.Drawing.Size(162, 20)
        Me.NumericUpDown_inkrement.TabIndex = 12
        Me.NumericUpDown_inkrement.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 294)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(121, 24)
        Me.Button_zrusit.TabIndex = 13
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(171, 294)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(121, 24)
        Me.Button_ok.TabIndex = 14
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Form_insert_sprite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 330)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.NumericUpDown_inkrement)
        Me.Controls.Add(Me.Label_inkrement)
        Me.Controls.Add(Me.NumericUpDown_mierka)
        Me.Controls.Add(Me.Label_mierka)
        Me.Controls.Add(Me.NumericUpDown_uhol)
        Me.Controls.Add(Me.Label_uhol)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label_sprite_list)
        Me.Controls.Add(Me.Label_Y_VALUE)
        Me.Controls.Add(Me.Label_Y)
        Me.Controls.Add(Me.Label_X_VALUE)
        Me.Controls.Add(Me.Label_X)
        Me.Controls.Add(Me.Label_vybe_bod)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_insert_sprite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Vložiť skriatka"
        Me.TopMost = True
        CType(Me.NumericUpDown_uhol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_mierka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_inkrement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_vybe_bod As System.Windows.Forms.Label
    Friend WithEvents Label_X As System.Windows.Forms.Label
    Friend WithEvents Label_X_VALUE As System.Windows.Forms.Label
    Friend WithEvents Label_Y As System.Windows.Forms.Label
    Friend WithEvents Label_Y_VALUE As System.Windows.Forms.Label
    Friend WithEvents Label_sprite_list As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label_uhol As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_mierka As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_mierka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_inkrement As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_inkrement As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
End Class
