<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KOTA_PRIAMKA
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
        Me.Label_PRIAMKA = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.CheckBox_pozicia_mysi = New System.Windows.Forms.CheckBox
        Me.Label_UMIESTNENIE_KOTY = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton_typ2 = New System.Windows.Forms.RadioButton
        Me.RadioButton_typ1 = New System.Windows.Forms.RadioButton
        Me.RadioButton_typ0 = New System.Windows.Forms.RadioButton
        Me.RadioButton_typ5 = New System.Windows.Forms.RadioButton
        Me.RadioButton_typ4 = New System.Windows.Forms.RadioButton
        Me.RadioButton_typ3 = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_PRIAMKA
        '
        Me.Label_PRIAMKA.AutoSize = True
        Me.Label_PRIAMKA.Location = New System.Drawing.Point(166, 18)
        Me.Label_PRIAMKA.Name = "Label_PRIAMKA"
        Me.Label_PRIAMKA.Size = New System.Drawing.Size(110, 13)
        Me.Label_PRIAMKA.TabIndex = 37
        Me.Label_PRIAMKA.Text = "KRUZNICA DEFINUJ"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 322)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(76, 33)
        Me.Button5.TabIndex = 36
        Me.Button5.Text = "Zrušiť"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(351, 322)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(76, 33)
        Me.Button4.TabIndex = 35
        Me.Button4.Text = "Ok"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CheckBox_pozicia_mysi
        '
        Me.CheckBox_pozicia_mysi.AutoSize = True
        Me.CheckBox_pozicia_mysi.Location = New System.Drawing.Point(169, 66)
        Me.CheckBox_pozicia_mysi.Name = "CheckBox_pozicia_mysi"
        Me.CheckBox_pozicia_mysi.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_pozicia_mysi.TabIndex = 34
        Me.CheckBox_pozicia_mysi.Text = "Použiť poziciu myši"
        Me.CheckBox_pozicia_mysi.UseVisualStyleBackColor = True
        '
        'Label_UMIESTNENIE_KOTY
        '
        Me.Label_UMIESTNENIE_KOTY.AutoSize = True
        Me.Label_UMIESTNENIE_KOTY.Location = New System.Drawing.Point(166, 42)
        Me.Label_UMIESTNENIE_KOTY.Name = "Label_UMIESTNENIE_KOTY"
        Me.Label_UMIESTNENIE_KOTY.Size = New System.Drawing.Size(116, 13)
        Me.Label_UMIESTNENIE_KOTY.TabIndex = 33
        Me.Label_UMIESTNENIE_KOTY.Text = "UMIESTNENIE_KOTY"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 42)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(148, 41)
        Me.Button3.TabIndex = 32
        Me.Button3.Text = "Vyber prvok umiestnenia kóty"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(148, 24)
        Me.Button2.TabIndex = 31
        Me.Button2.Text = "Vyber  L"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ5)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ4)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ3)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ2)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ1)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ0)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(319, 167)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Typ kóty:"
        '
        'RadioButton_typ2
        '
        Me.RadioButton_typ2.AutoSize = True
        Me.RadioButton_typ2.Location = New System.Drawing.Point(16, 65)
        Me.RadioButton_typ2.Name = "RadioButton_typ2"
        Me.RadioButton_typ2.Size = New System.Drawing.Size(267, 17)
        Me.RadioButton_typ2.TabIndex = 10
        Me.RadioButton_typ2.Text = "Od bodu primarnemu Y1 k bodu sekundarnemu Y2 "
        Me.RadioButton_typ2.UseVisualStyleBackColor = True
        '
        'RadioButton_typ1
        '
        Me.RadioButton_typ1.AutoSize = True
        Me.RadioButton_typ1.Location = New System.Drawing.Point(16, 42)
        Me.RadioButton_typ1.Name = "RadioButton_typ1"
        Me.RadioButton_typ1.Size = New System.Drawing.Size(267, 17)
        Me.RadioButton_typ1.TabIndex = 9
        Me.RadioButton_typ1.Text = "Od bodu primarnemu X1 k bodu sekundarnemu X2 "
        Me.RadioButton_typ1.UseVisualStyleBackColor = True
        '
        'RadioButton_typ0
        '
        Me.RadioButton_typ0.AutoSize = True
        Me.RadioButton_typ0.Checked = True
        Me.RadioButton_typ0.Location = New System.Drawing.Point(16, 19)
        Me.RadioButton_typ0.Name = "RadioButton_typ0"
        Me.RadioButton_typ0.Size = New System.Drawing.Size(288, 17)
        Me.RadioButton_typ0.TabIndex = 8
        Me.RadioButton_typ0.TabStop = True
        Me.RadioButton_typ0.Text = "Od bodu primarneho X1Y1 k bodu sekundernemu X2Y2"
        Me.RadioButton_typ0.UseVisualStyleBackColor = True
        '
        'RadioButton_typ5
        '
        Me.RadioButton_typ5.AutoSize = True
        Me.RadioButton_typ5.Location = New System.Drawing.Point(16, 134)
        Me.RadioButton_typ5.Name = "RadioButton_typ5"
        Me.RadioButton_typ5.Size = New System.Drawing.Size(264, 17)
        Me.RadioButton_typ5.TabIndex = 16
        Me.RadioButton_typ5.Text = "Od bodu primarnemu Y2 k bodu sekundarnemu Y1"
        Me.RadioButton_typ5.UseVisualStyleBackColor = True
        '
        'RadioButton_typ4
        '
        Me.RadioButton_typ4.AutoSize = True
        Me.RadioButton_typ4.Location = New System.Drawing.Point(16, 111)
        Me.RadioButton_typ4.Name = "RadioButton_typ4"
        Me.RadioButton_typ4.Size = New System.Drawing.Size(267, 17)
        Me.RadioButton_typ4.TabIndex = 15
        Me.RadioButton_typ4.Text = "Od bodu primarnemu X2 k bodu sekundarnemu X1 "
        Me.RadioButton_typ4.UseVisualStyleBackColor = True
        '
        'RadioButton_typ3
        '
        Me.RadioButton_typ3.AutoSize = True
        Me.RadioButton_typ3.Location = New System.Drawing.Point(16, 88)
        Me.RadioButton_typ3.Name = "RadioButton_typ3"
        Me.RadioButton_typ3.Size = New System.Drawing.Size(288, 17)
        Me.RadioButton_typ3.TabIndex = 14
        Me.RadioButton_typ3.Text = "Od bodu primarneho X2Y2 k bodu sekundernemu X1Y1"
        Me.RadioButton_typ3.UseVisualStyleBackColor = True
        '
        'Form_KOTA_PRIAMKA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 367)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label_PRIAMKA)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.CheckBox_pozicia_mysi)
        Me.Controls.Add(Me.Label_UMIESTNENIE_KOTY)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_KOTA_PRIAMKA"
        Me.Text = "Form_KOTA_PRIAMKA"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_PRIAMKA As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_pozicia_mysi As System.Windows.Forms.CheckBox
    Friend WithEvents Label_UMIESTNENIE_KOTY As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_typ2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_typ1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_typ0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_typ5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_typ4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_typ3 As System.Windows.Forms.RadioButton
End Class
