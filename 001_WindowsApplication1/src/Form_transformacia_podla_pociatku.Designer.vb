<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_transformacia_podla_pociatku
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
        Me.Label_nulove_body = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label_transformovane_body = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_nulove_body
        '
        Me.Label_nulove_body.AutoSize = True
        Me.Label_nulove_body.Location = New System.Drawing.Point(12, 12)
        Me.Label_nulove_body.Name = "Label_nulove_body"
        Me.Label_nulove_body.Size = New System.Drawing.Size(70, 13)
        Me.Label_nulove_body.TabIndex = 0
        Me.Label_nulove_body.Text = "Nulové body"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 30)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(150, 264)
        Me.ListBox1.TabIndex = 1
        '
        'Label_transformovane_body
        '
        Me.Label_transformovane_body.AutoSize = True
        Me.Label_transformovane_body.Location = New System.Drawing.Point(172, 12)
        Me.Label_transformovane_body.Name = "Label_transformovane_body"
        Me.Label_transformovane_body.Size = New System.Drawing.Size(172, 13)
        Me.Label_transformovane_body.TabIndex = 2
        Me.Label_transformovane_body.Text = "Body v súradniciach počiatku"
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.Location = New System.Drawing.Point(172, 30)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(250, 264)
        Me.ListBox2.TabIndex = 3
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(301, 298)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(121, 24)
        Me.Button_ok.TabIndex = 4
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Form_transformacia_podla_pociatku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 332)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Label_transformovane_body)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label_nulove_body)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_transformacia_podla_pociatku"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Transformácia podľa počiatku"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_nulove_body As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label_transformovane_body As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Button_ok As System.Windows.Forms.Button
End Class
