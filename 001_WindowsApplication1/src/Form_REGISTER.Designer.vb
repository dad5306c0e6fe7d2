<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_REGISTER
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
        Me.Label_PC_id = New System.Windows.Forms.Label()
        Me.TextBox_Computer_id = New System.Windows.Forms.TextBox()
        Me.TextBox_key = New System.Windows.Forms.TextBox()
        Me.Label_key = New System.Windows.Forms.Label()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.TextBox_email = New System.Windows.Forms.TextBox()
        Me.Label_email = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'Label_PC_id
        '
        Me.Label_PC_id.AutoSize = True
        Me.Label_PC_id.Location = New System.Drawing.Point(53, 43)
        Me.Label_PC_id.Name = "Label_PC_id"
        Me.Label_PC_id.Size = New System.Drawing.Size(111, 13)
        Me.Label_PC_id.TabIndex = 0
        Me.Label_PC_id.Text = "Identifikátor počítača:"
        '
        'TextBox_Computer_id
        '
        Me.TextBox_Computer_id.Location = New System.Drawing.Point(15, 62)
        Me.TextBox_Computer_id.Name = "TextBox_Computer_id"
        Me.TextBox_Computer_id.Size = New System.Drawing.Size(443, 20)
        Me.TextBox_Computer_id.TabIndex = 1
        '
        'TextBox_key
        '
        Me.TextBox_key.Location = New System.Drawing.Point(15, 190)
        Me.TextBox_key.Name = "TextBox_key"
        Me.TextBox_key.Size = New System.Drawing.Size(443, 20)
        Me.TextBox_key.TabIndex = 3
        '
        'Label_key
        '
        Me.Label_key.AutoSize = True
        Me.Label_key.Location = New System.Drawing.Point(53, 171)
        Me.Label_key.Name = "Label_key"
        Me.Label_key.Size = New System.Drawing.Size(33, 13)
        Me.Label_key.TabIndex = 2
        Me.Label_key.Text = "Kľúč:"
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(383, 232)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_ok.TabIndex = 4
        Me.Button_ok.Text = "Aktivovať"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(15, 232)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(75, 23)
        Me.Button_zrus.TabIndex = 5
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'TextBox_email
        '
        Me.TextBox_email.Location = New System.Drawing.Point(15, 126)
        Me.TextBox_email.Name = "TextBox_email"
        Me.TextBox_email.Size = New System.Drawing.Size(443, 20)
        Me.TextBox_email.TabIndex = 7
        '
        'Label_email
        '
        Me.Label_email.AutoSize = True
        Me.Label_email.Location = New System.Drawing.Point(55, 107)
        Me.Label_email.Name = "Label_email"
        Me.Label_email.Size = New System.Drawing.Size(35, 13)
        Me.Label_email.TabIndex = 6
        Me.Label_email.Text = "Email:"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(15, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(15, 88)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(32, 32)
        Me.Panel2.TabIndex = 9
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(15, 152)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(32, 32)
        Me.Panel3.TabIndex = 10
        '
        'Form_REGISTER
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 267)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TextBox_email)
        Me.Controls.Add(Me.Label_email)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.TextBox_key)
        Me.Controls.Add(Me.Label_key)
        Me.Controls.Add(Me.TextBox_Computer_id)
        Me.Controls.Add(Me.Label_PC_id)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_REGISTER"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Register"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_PC_id As System.Windows.Forms.Label
    Friend WithEvents TextBox_Computer_id As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_key As System.Windows.Forms.TextBox
    Friend WithEvents Label_key As System.Windows.Forms.Label
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents TextBox_email As System.Windows.Forms.TextBox
    Friend WithEvents Label_email As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
