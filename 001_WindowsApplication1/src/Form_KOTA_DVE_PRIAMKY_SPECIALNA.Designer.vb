<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KOTA_DVE_PRIAMKY_SPECIALNA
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
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CheckBox_pozicia_mysi = New System.Windows.Forms.CheckBox()
        Me.Label_UMIESTNENIE_KOTY = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_SEKUNDARNA_PRIAMKA = New System.Windows.Forms.Label()
        Me.Label_PRIMARNA_PRIAMKA = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox_LB_NA_L_A = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(36, 205)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(76, 33)
        Me.Button5.TabIndex = 43
        Me.Button5.Text = "Zrušiť"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(368, 205)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(76, 33)
        Me.Button4.TabIndex = 42
        Me.Button4.Text = "Ok"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CheckBox_pozicia_mysi
        '
        Me.CheckBox_pozicia_mysi.AutoSize = True
        Me.CheckBox_pozicia_mysi.Location = New System.Drawing.Point(193, 106)
        Me.CheckBox_pozicia_mysi.Name = "CheckBox_pozicia_mysi"
        Me.CheckBox_pozicia_mysi.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_pozicia_mysi.TabIndex = 41
        Me.CheckBox_pozicia_mysi.Text = "Použiť poziciu myši"
        Me.CheckBox_pozicia_mysi.UseVisualStyleBackColor = True
        '
        'Label_UMIESTNENIE_KOTY
        '
        Me.Label_UMIESTNENIE_KOTY.AutoSize = True
        Me.Label_UMIESTNENIE_KOTY.Location = New System.Drawing.Point(190, 82)
        Me.Label_UMIESTNENIE_KOTY.Name = "Label_UMIESTNENIE_KOTY"
        Me.Label_UMIESTNENIE_KOTY.Size = New System.Drawing.Size(116, 13)
        Me.Label_UMIESTNENIE_KOTY.TabIndex = 40
        Me.Label_UMIESTNENIE_KOTY.Text = "UMIESTNENIE_KOTY"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(36, 82)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(148, 41)
        Me.Button3.TabIndex = 39
        Me.Button3.Text = "Vyber prvok umiestnenia kóty"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(36, 129)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 70)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Typ kóty:"
        '
        'Label_SEKUNDARNA_PRIAMKA
        '
        Me.Label_SEKUNDARNA_PRIAMKA.AutoSize = True
        Me.Label_SEKUNDARNA_PRIAMKA.Location = New System.Drawing.Point(190, 52)
        Me.Label_SEKUNDARNA_PRIAMKA.Name = "Label_SEKUNDARNA_PRIAMKA"
        Me.Label_SEKUNDARNA_PRIAMKA.Size = New System.Drawing.Size(136, 13)
        Me.Label_SEKUNDARNA_PRIAMKA.TabIndex = 37
        Me.Label_SEKUNDARNA_PRIAMKA.Text = "SEKUNDARNA_PRIAMKA"
        '
        'Label_PRIMARNA_PRIAMKA
        '
        Me.Label_PRIMARNA_PRIAMKA.AutoSize = True
        Me.Label_PRIMARNA_PRIAMKA.Location = New System.Drawing.Point(190, 23)
        Me.Label_PRIMARNA_PRIAMKA.Name = "Label_PRIMARNA_PRIAMKA"
        Me.Label_PRIMARNA_PRIAMKA.Size = New System.Drawing.Size(118, 13)
        Me.Label_PRIMARNA_PRIAMKA.TabIndex = 36
        Me.Label_PRIMARNA_PRIAMKA.Text = "PRIMARNA_PRIAMKA"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(36, 52)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(148, 24)
        Me.Button2.TabIndex = 35
        Me.Button2.Text = "Vyber prvok sekundarna L"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(36, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 23)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "Vyber prvok primárna L:"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox_LB_NA_L_A
        '
        Me.CheckBox_LB_NA_L_A.AutoSize = True
        Me.CheckBox_LB_NA_L_A.Location = New System.Drawing.Point(314, 106)
        Me.CheckBox_LB_NA_L_A.Name = "CheckBox_LB_NA_L_A"
        Me.CheckBox_LB_NA_L_A.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox_LB_NA_L_A.TabIndex = 44
        Me.CheckBox_LB_NA_L_A.Text = "LB NA LA"
        Me.CheckBox_LB_NA_L_A.UseVisualStyleBackColor = True
        '
        'Form_KOTA_DVE_PRIAMKY_SPECIALNA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 252)
        Me.Controls.Add(Me.CheckBox_LB_NA_L_A)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.CheckBox_pozicia_mysi)
        Me.Controls.Add(Me.Label_UMIESTNENIE_KOTY)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label_SEKUNDARNA_PRIAMKA)
        Me.Controls.Add(Me.Label_PRIMARNA_PRIAMKA)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_KOTA_DVE_PRIAMKY_SPECIALNA"
        Me.Text = "Kota dve priamky špecialna"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_pozicia_mysi As System.Windows.Forms.CheckBox
    Friend WithEvents Label_UMIESTNENIE_KOTY As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_SEKUNDARNA_PRIAMKA As System.Windows.Forms.Label
    Friend WithEvents Label_PRIMARNA_PRIAMKA As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_LB_NA_L_A As System.Windows.Forms.CheckBox
End Class
