<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_zraz_hranu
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
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_cancel = New System.Windows.Forms.Button()
        Me.Label_text_uhol = New System.Windows.Forms.Label()
        Me.NumericUpDown_ZH_UHOL = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_ZH_DLZKA = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_dlzka1 = New System.Windows.Forms.Label()
        Me.Panel_4 = New System.Windows.Forms.Panel()
        Me.Panel_1 = New System.Windows.Forms.Panel()
        Me.Panel_2 = New System.Windows.Forms.Panel()
        Me.Panel_3 = New System.Windows.Forms.Panel()
        Me.Panel_5 = New System.Windows.Forms.Panel()
        Me.Panel_6 = New System.Windows.Forms.Panel()
        Me.Panel_OTOC_SMER_HRANA = New System.Windows.Forms.Panel()
        Me.NumericUpDown_ZH_DLZKA2 = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_dlzka2 = New System.Windows.Forms.Label()
        Me.Panel_7 = New System.Windows.Forms.Panel()
        CType(Me.NumericUpDown_ZH_UHOL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ZH_DLZKA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ZH_DLZKA2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(138, 339)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 0
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_cancel
        '
        Me.Button_cancel.Location = New System.Drawing.Point(12, 339)
        Me.Button_cancel.Name = "Button_cancel"
        Me.Button_cancel.Size = New System.Drawing.Size(75, 23)
        Me.Button_cancel.TabIndex = 1
        Me.Button_cancel.Text = "Zrušiť"
        Me.Button_cancel.UseVisualStyleBackColor = True
        '
        'Label_text_uhol
        '
        Me.Label_text_uhol.AutoSize = True
        Me.Label_text_uhol.Location = New System.Drawing.Point(13, 181)
        Me.Label_text_uhol.Name = "Label_text_uhol"
        Me.Label_text_uhol.Size = New System.Drawing.Size(74, 13)
        Me.Label_text_uhol.TabIndex = 2
        Me.Label_text_uhol.Text = "Uhol zrazenia:"
        '
        'NumericUpDown_ZH_UHOL
        '
        Me.NumericUpDown_ZH_UHOL.DecimalPlaces = 12
        Me.NumericUpDown_ZH_UHOL.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown_ZH_UHOL.Location = New System.Drawing.Point(16, 197)
        Me.NumericUpDown_ZH_UHOL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ZH_UHOL.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_ZH_UHOL.Name = "NumericUpDown_ZH_UHOL"
        Me.NumericUpDown_ZH_UHOL.Size = New System.Drawing.Size(140, 20)
        Me.NumericUpDown_ZH_UHOL.TabIndex = 3
        Me.NumericUpDown_ZH_UHOL.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NumericUpDown_ZH_DLZKA
        '
        Me.NumericUpDown_ZH_DLZKA.DecimalPlaces = 12
        Me.NumericUpDown_ZH_DLZKA.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown_ZH_DLZKA.Location = New System.Drawing.Point(16, 249)
        Me.NumericUpDown_ZH_DLZKA.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ZH_DLZKA.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_ZH_DLZKA.Name = "NumericUpDown_ZH_DLZKA"
        Me.NumericUpDown_ZH_DLZKA.Size = New System.Drawing.Size(140, 20)
        Me.NumericUpDown_ZH_DLZKA.TabIndex = 5
        Me.NumericUpDown_ZH_DLZKA.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label_text_dlzka1
        '
        Me.Label_text_dlzka1.AutoSize = True
        Me.Label_text_dlzka1.Location = New System.Drawing.Point(13, 233)
        Me.Label_text_dlzka1.Name = "Label_text_dlzka1"
        Me.Label_text_dlzka1.Size = New System.Drawing.Size(37, 13)
        Me.Label_text_dlzka1.TabIndex = 4
        Me.Label_text_dlzka1.Text = "Dlzka:"
        '
        'Panel_4
        '
        Me.Panel_4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_4.Location = New System.Drawing.Point(70, 68)
        Me.Panel_4.Name = "Panel_4"
        Me.Panel_4.Size = New System.Drawing.Size(32, 32)
        Me.Panel_4.TabIndex = 68
        '
        'Panel_1
        '
        Me.Panel_1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_1.Location = New System.Drawing.Point(16, 12)
        Me.Panel_1.Name = "Panel_1"
        Me.Panel_1.Size = New System.Drawing.Size(32, 32)
        Me.Panel_1.TabIndex = 69
        '
        'Panel_2
        '
        Me.Panel_2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_2.Location = New System.Drawing.Point(16, 68)
        Me.Panel_2.Name = "Panel_2"
        Me.Panel_2.Size = New System.Drawing.Size(32, 32)
        Me.Panel_2.TabIndex = 69
        '
        'Panel_3
        '
        Me.Panel_3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_3.Location = New System.Drawing.Point(70, 12)
        Me.Panel_3.Name = "Panel_3"
        Me.Panel_3.Size = New System.Drawing.Size(32, 32)
        Me.Panel_3.TabIndex = 69
        '
        'Panel_5
        '
        Me.Panel_5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_5.Location = New System.Drawing.Point(124, 68)
        Me.Panel_5.Name = "Panel_5"
        Me.Panel_5.Size = New System.Drawing.Size(32, 32)
        Me.Panel_5.TabIndex = 73
        '
        'Panel_6
        '
        Me.Panel_6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_6.Location = New System.Drawing.Point(124, 12)
        Me.Panel_6.Name = "Panel_6"
        Me.Panel_6.Size = New System.Drawing.Size(32, 32)
        Me.Panel_6.TabIndex = 70
        '
        'Panel_OTOC_SMER_HRANA
        '
        Me.Panel_OTOC_SMER_HRANA.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_OTOC_SMER_HRANA.Location = New System.Drawing.Point(16, 125)
        Me.Panel_OTOC_SMER_HRANA.Name = "Panel_OTOC_SMER_HRANA"
        Me.Panel_OTOC_SMER_HRANA.Size = New System.Drawing.Size(32, 32)
        Me.Panel_OTOC_SMER_HRANA.TabIndex = 75
        '
        'NumericUpDown_ZH_DLZKA2
        '
        Me.NumericUpDown_ZH_DLZKA2.DecimalPlaces = 12
        Me.NumericUpDown_ZH_DLZKA2.Enabled = False
        Me.NumericUpDown_ZH_DLZKA2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown_ZH_DLZKA2.Location = New System.Drawing.Point(16, 300)
        Me.NumericUpDown_ZH_DLZKA2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ZH_DLZKA2.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_ZH_DLZKA2.Name = "NumericUpDown_ZH_DLZKA2"
        Me.NumericUpDown_ZH_DLZKA2.Size = New System.Drawing.Size(140, 20)
        Me.NumericUpDown_ZH_DLZKA2.TabIndex = 77
        Me.NumericUpDown_ZH_DLZKA2.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label_text_dlzka2
        '
        Me.Label_text_dlzka2.AutoSize = True
        Me.Label_text_dlzka2.Enabled = False
        Me.Label_text_dlzka2.Location = New System.Drawing.Point(13, 284)
        Me.Label_text_dlzka2.Name = "Label_text_dlzka2"
        Me.Label_text_dlzka2.Size = New System.Drawing.Size(37, 13)
        Me.Label_text_dlzka2.TabIndex = 76
        Me.Label_text_dlzka2.Text = "Dlzka:"
        '
        'Panel_7
        '
        Me.Panel_7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_7.Location = New System.Drawing.Point(178, 12)
        Me.Panel_7.Name = "Panel_7"
        Me.Panel_7.Size = New System.Drawing.Size(32, 32)
        Me.Panel_7.TabIndex = 79
        '
        'Form_zraz_hranu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(226, 375)
        Me.Controls.Add(Me.Panel_7)
        Me.Controls.Add(Me.NumericUpDown_ZH_DLZKA2)
        Me.Controls.Add(Me.Label_text_dlzka2)
        Me.Controls.Add(Me.Panel_OTOC_SMER_HRANA)
        Me.Controls.Add(Me.Panel_6)
        Me.Controls.Add(Me.Panel_5)
        Me.Controls.Add(Me.Panel_3)
        Me.Controls.Add(Me.Panel_2)
        Me.Controls.Add(Me.Panel_1)
        Me.Controls.Add(Me.Panel_4)
        Me.Controls.Add(Me.NumericUpDown_ZH_DLZKA)
        Me.Controls.Add(Me.Label_text_dlzka1)
        Me.Controls.Add(Me.NumericUpDown_ZH_UHOL)
        Me.Controls.Add(Me.Label_text_uhol)
        Me.Controls.Add(Me.Button_cancel)
        Me.Controls.Add(Me.Button_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_zraz_hranu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zraziť hranu"
        Me.TopMost = True
        CType(Me.NumericUpDown_ZH_UHOL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ZH_DLZKA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ZH_DLZKA2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_cancel As System.Windows.Forms.Button
    Friend WithEvents Label_text_uhol As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ZH_UHOL As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_ZH_DLZKA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_dlzka1 As System.Windows.Forms.Label
    Friend WithEvents Panel_4 As System.Windows.Forms.Panel
    Friend WithEvents Panel_1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_2 As System.Windows.Forms.Panel
    Friend WithEvents Panel_3 As System.Windows.Forms.Panel
    Friend WithEvents Panel_5 As System.Windows.Forms.Panel
    Friend WithEvents Panel_6 As System.Windows.Forms.Panel
    Friend WithEvents Panel_OTOC_SMER_HRANA As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_ZH_DLZKA2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_dlzka2 As System.Windows.Forms.Label
    Friend WithEvents Panel_7 As System.Windows.Forms.Panel
End Class
