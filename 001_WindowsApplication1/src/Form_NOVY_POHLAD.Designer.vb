<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NOVY_POHLAD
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
        Me.Label_nazov = New System.Windows.Forms.Label()
        Me.TextBox_nazov = New System.Windows.Forms.TextBox()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_nazov
        '
        Me.Label_nazov.AutoSize = True
        Me.Label_nazov.Location = New System.Drawing.Point(12, 25)
        Me.Label_nazov.Name = "Label_nazov"
        Me.Label_nazov.Size = New System.Drawing.Size(38, 13)
        Me.Label_nazov.TabIndex = 0
        Me.Label_nazov.Text = "Názov"
        '
        'TextBox_nazov
        '
        Me.TextBox_nazov.Location = New System.Drawing.Point(147, 22)
        Me.TextBox_nazov.Name = "TextBox_nazov"
        Me.TextBox_nazov.Size = New System.Drawing.Size(191, 20)
        Me.TextBox_nazov.TabIndex = 1
        Me.TextBox_nazov.Text = "POHLAD01"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(263, 59)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 6
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 59)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrusit.TabIndex = 7
        Me.Button_zrusit.Text = "Zrušiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Form_NOVY_POHLAD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 96)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.TextBox_nazov)
        Me.Controls.Add(Me.Label_nazov)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimizeBox = False
        Me.Name = "Form_NOVY_POHLAD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Nový pohľad"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_nazov As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov As System.Windows.Forms.TextBox
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
End Class
