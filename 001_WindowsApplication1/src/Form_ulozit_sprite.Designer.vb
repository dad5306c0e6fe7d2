<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ulozit_sprite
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
        Me.Label_podla_pociatku = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label_tvoriace_prvky = New System.Windows.Forms.Label()
        Me.Label_sprite_name = New System.Windows.Forms.Label()
        Me.TextBox_nazov = New System.Windows.Forms.TextBox()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_podla_pociatku
        '
        Me.Label_podla_pociatku.AutoSize = True
        Me.Label_podla_pociatku.Location = New System.Drawing.Point(12, 12)
        Me.Label_podla_pociatku.Name = "Label_podla_pociatku"
        Me.Label_podla_pociatku.Size = New System.Drawing.Size(40, 13)
        Me.Label_podla_pociatku.TabIndex = 0
        Me.Label_podla_pociatku.Text = "Z bodu"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 30)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(260, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'Label_tvoriace_prvky
        '
        Me.Label_tvoriace_prvky.AutoSize = True
        Me.Label_tvoriace_prvky.Location = New System.Drawing.Point(12, 62)
        Me.Label_tvoriace_prvky.Name = "Label_tvoriace_prvky"
        Me.Label_tvoriace_prvky.Size = New System.Drawing.Size(178, 13)
        Me.Label_tvoriace_prvky.TabIndex = 2
        Me.Label_tvoriace_prvky.Text = "Tvoriace prvky vyber v kresbe"
        '
        'Label_sprite_name
        '
        Me.Label_sprite_name.AutoSize = True
        Me.Label_sprite_name.Location = New System.Drawing.Point(12, 84)
        Me.Label_sprite_name.Name = "Label_sprite_name"
        Me.Label_sprite_name.Size = New System.Drawing.Size(88, 13)
        Me.Label_sprite_name.TabIndex = 3
        Me.Label_sprite_name.Text = "Názov skriatka"
        '
        'TextBox_nazov
        '
        Me.TextBox_nazov.Location = New System.Drawing.Point(12, 102)
        Me.TextBox_nazov.Name = "TextBox_nazov"
        Me.TextBox_nazov.Size = New System.Drawing.Size(260, 20)
        Me.TextBox_nazov.TabIndex = 4
        Me.TextBox_nazov.Text = "SKRIATOK"
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 132)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(121, 24)
        Me.Button_zrusit.TabIndex = 5
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(151, 132)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(121, 24)
        Me.Button_ok.TabIndex = 6
        Me.Button_ok.Text = "Uložiť"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Form_ulozit_sprite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 164)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.TextBox_nazov)
        Me.Controls.Add(Me.Label_sprite_name)
        Me.Controls.Add(Me.Label_tvoriace_prvky)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label_podla_pociatku)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_ulozit_sprite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Uložiť skriatka"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_podla_pociatku As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label_tvoriace_prvky As System.Windows.Forms.Label
    Friend WithEvents Label_sprite_name As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov As System.Windows.Forms.TextBox
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
End Class
