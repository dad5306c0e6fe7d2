<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KOTA_DVA_BODY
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
        Me.Label_PRIMARNY_BOD = New System.Windows.Forms.Label()
        Me.Label_SEKENDARNY_BOD = New System.Windows.Forms.Label()
        Me.RadioButton_typ0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_typ2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_typ1 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label_UMIESTNENIE_KOTY = New System.Windows.Forms.Label()
        Me.CheckBox_pozicia_mysi = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Vyber prvok primárny"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(148, 24)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Vyber prvok sekundárny"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label_PRIMARNY_BOD
        '
        Me.Label_PRIMARNY_BOD.AutoSize = True
        Me.Label_PRIMARNY_BOD.Location = New System.Drawing.Point(216, 12)
        Me.Label_PRIMARNY_BOD.Name = "Label_PRIMARNY_BOD"
        Me.Label_PRIMARNY_BOD.Size = New System.Drawing.Size(93, 13)
        Me.Label_PRIMARNY_BOD.TabIndex = 2
        Me.Label_PRIMARNY_BOD.Text = "PRIMARNY_BOD"
        '
        'Label_SEKENDARNY_BOD
        '
        Me.Label_SEKENDARNY_BOD.AutoSize = True
        Me.Label_SEKENDARNY_BOD.Location = New System.Drawing.Point(216, 41)
        Me.Label_SEKENDARNY_BOD.Name = "Label_SEKENDARNY_BOD"
        Me.Label_SEKENDARNY_BOD.Size = New System.Drawing.Size(111, 13)
        Me.Label_SEKENDARNY_BOD.TabIndex = 3
        Me.Label_SEKENDARNY_BOD.Text = "SEKUNDARNY_BOD"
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ2)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ1)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ0)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(319, 98)
        Me.GroupBox1.TabIndex = 9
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
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 71)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(148, 41)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Vyber prvok umiestnenia kóty"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label_UMIESTNENIE_KOTY
        '
        Me.Label_UMIESTNENIE_KOTY.AutoSize = True
        Me.Label_UMIESTNENIE_KOTY.Location = New System.Drawing.Point(216, 71)
        Me.Label_UMIESTNENIE_KOTY.Name = "Label_UMIESTNENIE_KOTY"
        Me.Label_UMIESTNENIE_KOTY.Size = New System.Drawing.Size(116, 13)
        Me.Label_UMIESTNENIE_KOTY.TabIndex = 11
        Me.Label_UMIESTNENIE_KOTY.Text = "UMIESTNENIE_KOTY"
        '
        'CheckBox_pozicia_mysi
        '
        Me.CheckBox_pozicia_mysi.AutoSize = True
        Me.CheckBox_pozicia_mysi.Location = New System.Drawing.Point(219, 95)
        Me.CheckBox_pozicia_mysi.Name = "CheckBox_pozicia_mysi"
        Me.CheckBox_pozicia_mysi.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_pozicia_mysi.TabIndex = 12
        Me.CheckBox_pozicia_mysi.Text = "Použiť poziciu myši"
        Me.CheckBox_pozicia_mysi.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(336, 223)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(76, 33)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "Ok"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 223)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(76, 33)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "Zrušiť"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Form_KOTA_DVA_BODY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 268)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.CheckBox_pozicia_mysi)
        Me.Controls.Add(Me.Label_UMIESTNENIE_KOTY)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label_SEKENDARNY_BOD)
        Me.Controls.Add(Me.Label_PRIMARNY_BOD)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_KOTA_DVA_BODY"
        Me.Text = "Kotovanie  DVA BODY"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label_PRIMARNY_BOD As System.Windows.Forms.Label
    Friend WithEvents Label_SEKENDARNY_BOD As System.Windows.Forms.Label
    Friend WithEvents RadioButton_typ0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_typ2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_typ1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label_UMIESTNENIE_KOTY As System.Windows.Forms.Label
    Friend WithEvents CheckBox_pozicia_mysi As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
