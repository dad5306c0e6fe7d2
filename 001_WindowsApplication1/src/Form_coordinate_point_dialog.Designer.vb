<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_coordinate_point_dialog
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
        Me.NumericUpDown_x_value = New System.Windows.Forms.NumericUpDown()
        Me.Label_coordinate_x = New System.Windows.Forms.Label()
        Me.Label_coordinate_y = New System.Windows.Forms.Label()
        Me.NumericUpDown_y_value = New System.Windows.Forms.NumericUpDown()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.NumericUpDown_uhol = New System.Windows.Forms.NumericUpDown()
        Me.Label_uhol = New System.Windows.Forms.Label()
        Me.NumericUpDown_dlzka = New System.Windows.Forms.NumericUpDown()
        Me.Label_dlzka = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label_nul_bod = New System.Windows.Forms.Label()
        Me.ComboBox_nul_bod = New System.Windows.Forms.ComboBox()
        Me.Button_definuj_bod = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_x_value, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_y_value, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDown_x_value
        '
        Me.NumericUpDown_x_value.DecimalPlaces = 3
        Me.NumericUpDown_x_value.Location = New System.Drawing.Point(89, 147)
        Me.NumericUpDown_x_value.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_x_value.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_x_value.Name = "NumericUpDown_x_value"
        Me.NumericUpDown_x_value.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_x_value.TabIndex = 3
        '
        'Label_coordinate_x
        '
        Me.Label_coordinate_x.AutoSize = True
        Me.Label_coordinate_x.Location = New System.Drawing.Point(11, 149)
        Me.Label_coordinate_x.Name = "Label_coordinate_x"
        Me.Label_coordinate_x.Size = New System.Drawing.Size(14, 13)
        Me.Label_coordinate_x.TabIndex = 0
        Me.Label_coordinate_x.Text = "X"
        '
        'Label_coordinate_y
        '
        Me.Label_coordinate_y.AutoSize = True
        Me.Label_coordinate_y.Location = New System.Drawing.Point(11, 175)
        Me.Label_coordinate_y.Name = "Label_coordinate_y"
        Me.Label_coordinate_y.Size = New System.Drawing.Size(14, 13)
        Me.Label_coordinate_y.TabIndex = 0
        Me.Label_coordinate_y.Text = "Y"
        '
        'NumericUpDown_y_value
        '
        Me.NumericUpDown_y_value.DecimalPlaces = 3
        Me.NumericUpDown_y_value.Location = New System.Drawing.Point(89, 173)
        Me.NumericUpDown_y_value.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_y_value.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_y_value.Name = "NumericUpDown_y_value"
        Me.NumericUpDown_y_value.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_y_value.TabIndex = 4
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(135, 203)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 6
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 203)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrusit.TabIndex = 5
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'NumericUpDown_uhol
        '
        Me.NumericUpDown_uhol.DecimalPlaces = 3
        Me.NumericUpDown_uhol.Location = New System.Drawing.Point(89, 121)
        Me.NumericUpDown_uhol.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_uhol.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_uhol.Name = "NumericUpDown_uhol"
        Me.NumericUpDown_uhol.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_uhol.TabIndex = 8
        '
        'Label_uhol
        '
        Me.Label_uhol.AutoSize = True
        Me.Label_uhol.Location = New System.Drawing.Point(8, 123)
        Me.Label_uhol.Name = "Label_uhol"
        Me.Label_uhol.Size = New System.Drawing.Size(32, 13)
        Me.Label_uhol.TabIndex = 9
        Me.Label_uhol.Text = "Uhol:"
        '
        'NumericUpDown_dlzka
        '
        Me.NumericUpDown_dlzka.DecimalPlaces = 3
        Me.NumericUpDown_dlzka.Location = New System.Drawing.Point(89, 95)
        Me.NumericUpDown_dlzka.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_dlzka.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_dlzka.Name = "NumericUpDown_dlzka"
        Me.NumericUpDown_dlzka.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_dlzka.TabIndex = 10
        '
        'Label_dlzka
        '
        Me.Label_dlzka.AutoSize = True
        Me.Label_dlzka.Location = New System.Drawing.Point(8, 97)
        Me.Label_dlzka.Name = "Label_dlzka"
        Me.Label_dlzka.Size = New System.Drawing.Size(38, 13)
        Me.Label_dlzka.TabIndex = 11
        Me.Label_dlzka.Text = "Dĺžka:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(198, 21)
        Me.ComboBox1.TabIndex = 12
        '
        'Label_nul_bod
        '
        Me.Label_nul_bod.AutoSize = True
        Me.Label_nul_bod.Location = New System.Drawing.Point(8, 71)
        Me.Label_nul_bod.Name = "Label_nul_bod"
        Me.Label_nul_bod.Size = New System.Drawing.Size(64, 13)
        Me.Label_nul_bod.TabIndex = 13
        Me.Label_nul_bod.Text = "Nulový bod:"
        '
        'ComboBox_nul_bod
        '
        Me.ComboBox_nul_bod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_nul_bod.FormattingEnabled = True
        Me.ComboBox_nul_bod.Location = New System.Drawing.Point(89, 68)
        Me.ComboBox_nul_bod.Name = "ComboBox_nul_bod"
        Me.ComboBox_nul_bod.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_nul_bod.TabIndex = 14
        '
        'Button_definuj_bod
        '
        Me.Button_definuj_bod.Location = New System.Drawing.Point(14, 39)
        Me.Button_definuj_bod.Name = "Button_definuj_bod"
        Me.Button_definuj_bod.Size = New System.Drawing.Size(195, 23)
        Me.Button_definuj_bod.TabIndex = 15
        Me.Button_definuj_bod.Text = "definuj referenčný bod"
        Me.Button_definuj_bod.UseVisualStyleBackColor = True
        '
        'Form_coordinate_point_dialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(222, 238)
        Me.Controls.Add(Me.Button_definuj_bod)
        Me.Controls.Add(Me.ComboBox_nul_bod)
        Me.Controls.Add(Me.Label_nul_bod)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label_dlzka)
        Me.Controls.Add(Me.NumericUpDown_dlzka)
        Me.Controls.Add(Me.Label_uhol)
        Me.Controls.Add(Me.NumericUpDown_uhol)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.NumericUpDown_y_value)
        Me.Controls.Add(Me.Label_coordinate_y)
        Me.Controls.Add(Me.Label_coordinate_x)
        Me.Controls.Add(Me.NumericUpDown_x_value)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_coordinate_point_dialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Nastavenie súradnice"
        Me.TopMost = True
        CType(Me.NumericUpDown_x_value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_y_value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NumericUpDown_x_value As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_coordinate_x As System.Windows.Forms.Label
    Friend WithEvents Label_coordinate_y As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_y_value As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_uhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_uhol As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_dlzka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_dlzka As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label_nul_bod As System.Windows.Forms.Label
    Friend WithEvents ComboBox_nul_bod As System.Windows.Forms.ComboBox
    Friend WithEvents Button_definuj_bod As System.Windows.Forms.Button
End Class
