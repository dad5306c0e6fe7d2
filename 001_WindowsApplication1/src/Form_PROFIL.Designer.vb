<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PROFIL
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label_vyber_profil = New System.Windows.Forms.Label()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Label_nazov = New System.Windows.Forms.Label()
        Me.TextBox_nazov_pre_profil = New System.Windows.Forms.TextBox()
        Me.CheckBox_profili_podla_nazvu = New System.Windows.Forms.CheckBox()
        Me.TextBox_separacny_retazec = New System.Windows.Forms.TextBox()
        Me.Panel_progres1 = New System.Windows.Forms.Panel()
        Me.Panel_progres2 = New System.Windows.Forms.Panel()
        Me.Panel_progres3 = New System.Windows.Forms.Panel()
        Me.Label_progres1 = New System.Windows.Forms.Label()
        Me.Label_progres2 = New System.Windows.Forms.Label()
        Me.Label_progres3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(12, 84)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(300, 180)
        Me.ListBox1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(12, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(32, 32)
        Me.Panel2.TabIndex = 5
        '
        'Label_vyber_profil
        '
        Me.Label_vyber_profil.AutoSize = True
        Me.Label_vyber_profil.Location = New System.Drawing.Point(50, 31)
        Me.Label_vyber_profil.Name = "Label_vyber_profil"
        Me.Label_vyber_profil.Size = New System.Drawing.Size(124, 13)
        Me.Label_vyber_profil.TabIndex = 6
        Me.Label_vyber_profil.Text = "Znovu vybrat start profilu"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(219, 425)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(93, 26)
        Me.Button_ok.TabIndex = 7
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(12, 425)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(81, 26)
        Me.Button_zrus.TabIndex = 8
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Label_nazov
        '
        Me.Label_nazov.AutoSize = True
        Me.Label_nazov.Location = New System.Drawing.Point(9, 59)
        Me.Label_nazov.Name = "Label_nazov"
        Me.Label_nazov.Size = New System.Drawing.Size(84, 13)
        Me.Label_nazov.TabIndex = 9
        Me.Label_nazov.Text = "Názov pre profil:"
        '
        'TextBox_nazov_pre_profil
        '
        Me.TextBox_nazov_pre_profil.Location = New System.Drawing.Point(99, 56)
        Me.TextBox_nazov_pre_profil.Name = "TextBox_nazov_pre_profil"
        Me.TextBox_nazov_pre_profil.Size = New System.Drawing.Size(213, 20)
        Me.TextBox_nazov_pre_profil.TabIndex = 10
        Me.TextBox_nazov_pre_profil.Text = "PROFIL_001"
        '
        'CheckBox_profili_podla_nazvu
        '
        Me.CheckBox_profili_podla_nazvu.AutoSize = True
        Me.CheckBox_profili_podla_nazvu.Location = New System.Drawing.Point(12, 281)
        Me.CheckBox_profili_podla_nazvu.Name = "CheckBox_profili_podla_nazvu"
        Me.CheckBox_profili_podla_nazvu.Size = New System.Drawing.Size(239, 17)
        Me.CheckBox_profili_podla_nazvu.TabIndex = 11
        Me.CheckBox_profili_podla_nazvu.Text = "Profily z prvkov s rovnakým rezacom v názve"
        Me.CheckBox_profili_podla_nazvu.UseVisualStyleBackColor = True
        '
        'TextBox_separacny_retazec
        '
        Me.TextBox_separacny_retazec.Location = New System.Drawing.Point(12, 304)
        Me.TextBox_separacny_retazec.Name = "TextBox_separacny_retazec"
        Me.TextBox_separacny_retazec.Size = New System.Drawing.Size(286, 20)
        Me.TextBox_separacny_retazec.TabIndex = 12
        '
        'Panel_progres1
        '
        Me.Panel_progres1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel_progres1.Location = New System.Drawing.Point(12, 343)
        Me.Panel_progres1.Name = "Panel_progres1"
        Me.Panel_progres1.Size = New System.Drawing.Size(0, 5)
        Me.Panel_progres1.TabIndex = 13
        '
        'Panel_progres2
        '
        Me.Panel_progres2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel_progres2.Location = New System.Drawing.Point(12, 372)
        Me.Panel_progres2.Name = "Panel_progres2"
        Me.Panel_progres2.Size = New System.Drawing.Size(0, 5)
        Me.Panel_progres2.TabIndex = 14
        '
        'Panel_progres3
        '
        Me.Panel_progres3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel_progres3.Location = New System.Drawing.Point(12, 401)
        Me.Panel_progres3.Name = "Panel_progres3"
        Me.Panel_progres3.Size = New System.Drawing.Size(0, 5)
        Me.Panel_progres3.TabIndex = 15
        '
        'Label_progres1
        '
        Me.Label_progres1.AutoSize = True
        Me.Label_progres1.Location = New System.Drawing.Point(96, 327)
        Me.Label_progres1.Name = "Label_progres1"
        Me.Label_progres1.Size = New System.Drawing.Size(0, 13)
        Me.Label_progres1.TabIndex = 16
        '
        'Label_progres2
        '
        Me.Label_progres2.AutoSize = True
        Me.Label_progres2.Location = New System.Drawing.Point(96, 356)
        Me.Label_progres2.Name = "Label_progres2"
        Me.Label_progres2.Size = New System.Drawing.Size(0, 13)
        Me.Label_progres2.TabIndex = 17
        '
        'Label_progres3
        '
        Me.Label_progres3.AutoSize = True
        Me.Label_progres3.Location = New System.Drawing.Point(96, 385)
        Me.Label_progres3.Name = "Label_progres3"
        Me.Label_progres3.Size = New System.Drawing.Size(0, 13)
        Me.Label_progres3.TabIndex = 18
        '
        'Form_PROFIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 463)
        Me.Controls.Add(Me.Label_progres3)
        Me.Controls.Add(Me.Label_progres2)
        Me.Controls.Add(Me.Label_progres1)
        Me.Controls.Add(Me.Panel_progres3)
        Me.Controls.Add(Me.Panel_progres2)
        Me.Controls.Add(Me.Panel_progres1)
        Me.Controls.Add(Me.TextBox_separacny_retazec)
        Me.Controls.Add(Me.CheckBox_profili_podla_nazvu)
        Me.Controls.Add(Me.TextBox_nazov_pre_profil)
        Me.Controls.Add(Me.Label_nazov)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Label_vyber_profil)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_PROFIL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Univerzálny profil"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label_vyber_profil As System.Windows.Forms.Label
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Label_nazov As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_pre_profil As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_profili_podla_nazvu As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_separacny_retazec As System.Windows.Forms.TextBox
    Friend WithEvents Panel_progres1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_progres2 As System.Windows.Forms.Panel
    Friend WithEvents Panel_progres3 As System.Windows.Forms.Panel
    Friend WithEvents Label_progres1 As System.Windows.Forms.Label
    Friend WithEvents Label_progres2 As System.Windows.Forms.Label
    Friend WithEvents Label_progres3 As System.Windows.Forms.Label
End Class
