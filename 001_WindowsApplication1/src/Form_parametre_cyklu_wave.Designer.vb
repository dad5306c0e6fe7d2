<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_parametre_cyklu_wave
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button_vymaz = New System.Windows.Forms.Button()
        Me.Label_HODINKY1 = New System.Windows.Forms.Label()
        Me.Label_HODINKY2 = New System.Windows.Forms.Label()
        Me.Label_HODINKY3 = New System.Windows.Forms.Label()
        Me.Label_HODINKY4 = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = true
        Me.ComboBox1.Location = New System.Drawing.Point(143, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Profil"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = true
        Me.ListBox1.Location = New System.Drawing.Point(12, 77)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(252, 95)
        Me.ListBox1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(12, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Profily"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(247, 309)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 47)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = true
        '
        'Button_vymaz
        '
        Me.Button_vymaz.Location = New System.Drawing.Point(189, 178)
        Me.Button_vymaz.Name = "Button_vymaz"
        Me.Button_vymaz.Size = New System.Drawing.Size(75, 23)
        Me.Button_vymaz.TabIndex = 5
        Me.Button_vymaz.Text = "Vymaz"
        Me.Button_vymaz.UseVisualStyleBackColor = true
        '
        'Label_HODINKY1
        '
        Me.Label_HODINKY1.AutoSize = true
        Me.Label_HODINKY1.Location = New System.Drawing.Point(321, 95)
        Me.Label_HODINKY1.Name = "Label_HODINKY1"
        Me.Label_HODINKY1.Size = New System.Drawing.Size(39, 13)
        Me.Label_HODINKY1.TabIndex = 6
        Me.Label_HODINKY1.Text = "Label3"
        '
        'Label_HODINKY2
        '
        Me.Label_HODINKY2.AutoSize = true
        Me.Label_HODINKY2.Location = New System.Drawing.Point(321, 122)
        Me.Label_HODINKY2.Name = "Label_HODINKY2"
        Me.Label_HODINKY2.Size = New System.Drawing.Size(39, 13)
        Me.Label_HODINKY2.TabIndex = 7
        Me.Label_HODINKY2.Text = "Label4"
        '
        'Label_HODINKY3
        '
        Me.Label_HODINKY3.AutoSize = true
        Me.Label_HODINKY3.Location = New System.Drawing.Point(321, 159)
        Me.Label_HODINKY3.Name = "Label_HODINKY3"
        Me.Label_HODINKY3.Size = New System.Drawing.Size(39, 13)
        Me.Label_HODINKY3.TabIndex = 8
        Me.Label_HODINKY3.Text = "Label5"
        '
        'Label_HODINKY4
        '
        Me.Label_HODINKY4.AutoSize = true
        Me.Label_HODINKY4.Location = New System.Drawing.Point(321, 188)
        Me.Label_HODINKY4.Name = "Label_HODINKY4"
        Me.Label_HODINKY4.Size = New System.Drawing.Size(39, 13)
        Me.Label_HODINKY4.TabIndex = 9
        Me.Label_HODINKY4.Text = "Label5"
        '
        'Form_parametre_cyklu_wave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 407)
        Me.Controls.Add(Me.Label_HODINKY4)
        Me.Controls.Add(Me.Label_HODINKY3)
        Me.Controls.Add(Me.Label_HODINKY2)
        Me.Controls.Add(Me.Label_HODINKY1)
        Me.Controls.Add(Me.Button_vymaz)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_parametre_cyklu_wave"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Parametre cyklu wave"
        Me.TopMost = true
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button_vymaz As System.Windows.Forms.Button
    Friend WithEvents Label_HODINKY1 As System.Windows.Forms.Label
    Friend WithEvents Label_HODINKY2 As System.Windows.Forms.Label
    Friend WithEvents Label_HODINKY3 As System.Windows.Forms.Label
    Friend WithEvents Label_HODINKY4 As System.Windows.Forms.Label
End Class
