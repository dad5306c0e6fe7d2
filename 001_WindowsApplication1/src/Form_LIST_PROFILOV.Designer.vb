<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_LIST_PROFILOV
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
        Me.Button_ZRUSIT = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Label_PROFIL = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CheckBox_definovat_nazvom = New System.Windows.Forms.CheckBox()
        Me.TextBox_hladany_retazec = New System.Windows.Forms.TextBox()
        Me.Label_upozornenie = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button_ZRUSIT
        '
        Me.Button_ZRUSIT.Location = New System.Drawing.Point(15, 155)
        Me.Button_ZRUSIT.Name = "Button_ZRUSIT"
        Me.Button_ZRUSIT.Size = New System.Drawing.Size(78, 24)
        Me.Button_ZRUSIT.TabIndex = 7
        Me.Button_ZRUSIT.Text = "Zrušiť"
        Me.Button_ZRUSIT.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(256, 155)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(82, 24)
        Me.Button_OK.TabIndex = 6
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label_PROFIL
        '
        Me.Label_PROFIL.AutoSize = True
        Me.Label_PROFIL.Location = New System.Drawing.Point(12, 28)
        Me.Label_PROFIL.Name = "Label_PROFIL"
        Me.Label_PROFIL.Size = New System.Drawing.Size(33, 13)
        Me.Label_PROFIL.TabIndex = 5
        Me.Label_PROFIL.Text = "Profil:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(193, 25)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(145, 21)
        Me.ComboBox1.TabIndex = 4
        '
        'CheckBox_definovat_nazvom
        '
        Me.CheckBox_definovat_nazvom.AutoSize = True
        Me.CheckBox_definovat_nazvom.Location = New System.Drawing.Point(15, 82)
        Me.CheckBox_definovat_nazvom.Name = "CheckBox_definovat_nazvom"
        Me.CheckBox_definovat_nazvom.Size = New System.Drawing.Size(182, 17)
        Me.CheckBox_definovat_nazvom.TabIndex = 8
        Me.CheckBox_definovat_nazvom.Text = "Vložiť všetky obsahujuce retazec"
        Me.CheckBox_definovat_nazvom.UseVisualStyleBackColor = True
        '
        'TextBox_hladany_retazec
        '
        Me.TextBox_hladany_retazec.Enabled = False
        Me.TextBox_hladany_retazec.Location = New System.Drawing.Point(15, 105)
        Me.TextBox_hladany_retazec.Name = "TextBox_hladany_retazec"
        Me.TextBox_hladany_retazec.Size = New System.Drawing.Size(257, 20)
        Me.TextBox_hladany_retazec.TabIndex = 9
        '
        'Label_upozornenie
        '
        Me.Label_upozornenie.AutoSize = True
        Me.Label_upozornenie.Location = New System.Drawing.Point(12, 128)
        Me.Label_upozornenie.Name = "Label_upozornenie"
        Me.Label_upozornenie.Size = New System.Drawing.Size(193, 13)
        Me.Label_upozornenie.TabIndex = 10
        Me.Label_upozornenie.Text = "Pozor! Rozlišuje malé aj veľké písmená"
        Me.Label_upozornenie.Visible = False
        '
        'Form_LIST_PROFILOV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 191)
        Me.Controls.Add(Me.Label_upozornenie)
        Me.Controls.Add(Me.TextBox_hladany_retazec)
        Me.Controls.Add(Me.CheckBox_definovat_nazvom)
        Me.Controls.Add(Me.Button_ZRUSIT)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_PROFIL)
        Me.Controls.Add(Me.ComboBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_LIST_PROFILOV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zoznam profilov"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_ZRUSIT As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Label_PROFIL As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_definovat_nazvom As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_hladany_retazec As System.Windows.Forms.TextBox
    Friend WithEvents Label_upozornenie As System.Windows.Forms.Label
End Class
