<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NOVY_POSTUP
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
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label_nul_bod = New System.Windows.Forms.Label()
        Me.Label_nazov = New System.Windows.Forms.Label()
        Me.TextBox_nazov_postupu = New System.Windows.Forms.TextBox()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(129, 47)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'Label_nul_bod
        '
        Me.Label_nul_bod.AutoSize = True
        Me.Label_nul_bod.Location = New System.Drawing.Point(12, 50)
        Me.Label_nul_bod.Name = "Label_nul_bod"
        Me.Label_nul_bod.Size = New System.Drawing.Size(64, 13)
        Me.Label_nul_bod.TabIndex = 1
        Me.Label_nul_bod.Text = "Nulový bod:"
        '
        'Label_nazov
        '
        Me.Label_nazov.AutoSize = True
        Me.Label_nazov.Location = New System.Drawing.Point(12, 24)
        Me.Label_nazov.Name = "Label_nazov"
        Me.Label_nazov.Size = New System.Drawing.Size(41, 13)
        Me.Label_nazov.TabIndex = 2
        Me.Label_nazov.Text = "Názov:"
        '
        'TextBox_nazov_postupu
        '
        Me.TextBox_nazov_postupu.Location = New System.Drawing.Point(129, 17)
        Me.TextBox_nazov_postupu.Name = "TextBox_nazov_postupu"
        Me.TextBox_nazov_postupu.Size = New System.Drawing.Size(121, 20)
        Me.TextBox_nazov_postupu.TabIndex = 3
        Me.TextBox_nazov_postupu.Text = "Postup0"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(175, 89)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 4
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(15, 89)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrusit.TabIndex = 5
        Me.Button_zrusit.Text = "Zrušit"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Form_NOVY_POSTUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(269, 128)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.TextBox_nazov_postupu)
        Me.Controls.Add(Me.Label_nazov)
        Me.Controls.Add(Me.Label_nul_bod)
        Me.Controls.Add(Me.ComboBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_NOVY_POSTUP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Nový postup"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label_nul_bod As System.Windows.Forms.Label
    Friend WithEvents Label_nazov As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_postupu As System.Windows.Forms.TextBox
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
End Class
