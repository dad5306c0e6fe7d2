<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OpenFile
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
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_accept = New System.Windows.Forms.Button()
        Me.Button_cancel = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button_set_directory = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label_points = New System.Windows.Forms.Label()
        Me.Label_lines = New System.Windows.Forms.Label()
        Me.Label_circles = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.Black
        Me.TreeView1.ForeColor = System.Drawing.Color.White
        Me.TreeView1.LineColor = System.Drawing.Color.White
        Me.TreeView1.Location = New System.Drawing.Point(12, 40)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(416, 272)
        Me.TreeView1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(434, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 300)
        Me.Panel1.TabIndex = 1
        '
        'Button_accept
        '
        Me.Button_accept.Location = New System.Drawing.Point(598, 447)
        Me.Button_accept.Name = "Button_accept"
        Me.Button_accept.Size = New System.Drawing.Size(136, 33)
        Me.Button_accept.TabIndex = 3
        Me.Button_accept.Text = "Ok"
        Me.Button_accept.UseVisualStyleBackColor = True
        '
        'Button_cancel
        '
        Me.Button_cancel.Location = New System.Drawing.Point(12, 447)
        Me.Button_cancel.Name = "Button_cancel"
        Me.Button_cancel.Size = New System.Drawing.Size(136, 33)
        Me.Button_cancel.TabIndex = 4
        Me.Button_cancel.Text = "Zrušiť"
        Me.Button_cancel.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(136, 22)
        Me.ComboBox1.TabIndex = 5
        '
        'Button_set_directory
        '
        Me.Button_set_directory.Location = New System.Drawing.Point(154, 12)
        Me.Button_set_directory.Name = "Button_set_directory"
        Me.Button_set_directory.Size = New System.Drawing.Size(274, 22)
        Me.Button_set_directory.TabIndex = 6
        Me.Button_set_directory.Text = "Priečinok programu =>"
        Me.Button_set_directory.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 424)
        Me.ProgressBar1.Maximum = 90000
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(722, 17)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 7
        '
        'Label_points
        '
        Me.Label_points.AutoSize = True
        Me.Label_points.Location = New System.Drawing.Point(12, 343)
        Me.Label_points.Name = "Label_points"
        Me.Label_points.Size = New System.Drawing.Size(49, 14)
        Me.Label_points.TabIndex = 9
        Me.Label_points.Text = "Bodov:"
        '
        'Label_lines
        '
        Me.Label_lines.AutoSize = True
        Me.Label_lines.Location = New System.Drawing.Point(12, 357)
        Me.Label_lines.Name = "Label_lines"
        Me.Label_lines.Size = New System.Drawing.Size(63, 14)
        Me.Label_lines.TabIndex = 10
        Me.Label_lines.Text = "Priamok:"
        '
        'Label_circles
        '
        Me.Label_circles.AutoSize = True
        Me.Label_circles.Location = New System.Drawing.Point(12, 371)
        Me.Label_circles.Name = "Label_circles"
        Me.Label_circles.Size = New System.Drawing.Size(63, 14)
        Me.Label_circles.TabIndex = 11
        Me.Label_circles.Text = "Kruznic:"
        '
        'Form_OpenFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 492)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label_circles)
        Me.Controls.Add(Me.Label_lines)
        Me.Controls.Add(Me.Label_points)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button_set_directory)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button_cancel)
        Me.Controls.Add(Me.Button_accept)
        Me.Controls.Add(Me.TreeView1)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_OpenFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Otvoriť súbor programu A42D"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_accept As System.Windows.Forms.Button
    Friend WithEvents Button_cancel As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button_set_directory As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_points As System.Windows.Forms.Label
    Friend WithEvents Label_lines As System.Windows.Forms.Label
    Friend WithEvents Label_circles As System.Windows.Forms.Label
End Class
