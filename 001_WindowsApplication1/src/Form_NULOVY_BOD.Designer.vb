<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NULOVY_BOD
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label_POCIATOK = New System.Windows.Forms.Label()
        Me.Label_POCIATOK_COOR = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label_SMER = New System.Windows.Forms.Label()
        Me.Label_SMER_COOR = New System.Windows.Forms.Label()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_nazov
        '
        Me.Label_nazov.AutoSize = True
        Me.Label_nazov.Location = New System.Drawing.Point(12, 15)
        Me.Label_nazov.Name = "Label_nazov"
        Me.Label_nazov.Size = New System.Drawing.Size(40, 13)
        Me.Label_nazov.TabIndex = 0
        Me.Label_nazov.Text = "Názov:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(100, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(172, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "Upnutie"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Location = New System.Drawing.Point(12, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 2
        '
        'Label_POCIATOK
        '
        Me.Label_POCIATOK.AutoSize = True
        Me.Label_POCIATOK.Location = New System.Drawing.Point(50, 46)
        Me.Label_POCIATOK.Name = "Label_POCIATOK"
        Me.Label_POCIATOK.Size = New System.Drawing.Size(52, 13)
        Me.Label_POCIATOK.TabIndex = 3
        Me.Label_POCIATOK.Text = "Počiatok"
        '
        'Label_POCIATOK_COOR
        '
        Me.Label_POCIATOK_COOR.AutoSize = True
        Me.Label_POCIATOK_COOR.Location = New System.Drawing.Point(50, 62)
        Me.Label_POCIATOK_COOR.Name = "Label_POCIATOK_COOR"
        Me.Label_POCIATOK_COOR.Size = New System.Drawing.Size(10, 13)
        Me.Label_POCIATOK_COOR.TabIndex = 4
        Me.Label_POCIATOK_COOR.Text = "-"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Location = New System.Drawing.Point(12, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(32, 32)
        Me.Panel2.TabIndex = 5
        '
        'Label_SMER
        '
        Me.Label_SMER.AutoSize = True
        Me.Label_SMER.Location = New System.Drawing.Point(50, 86)
        Me.Label_SMER.Name = "Label_SMER"
        Me.Label_SMER.Size = New System.Drawing.Size(64, 13)
        Me.Label_SMER.TabIndex = 6
        Me.Label_SMER.Text = "Smer osi X"
        '
        'Label_SMER_COOR
        '
        Me.Label_SMER_COOR.AutoSize = True
        Me.Label_SMER_COOR.Location = New System.Drawing.Point(50, 102)
        Me.Label_SMER_COOR.Name = "Label_SMER_COOR"
        Me.Label_SMER_COOR.Size = New System.Drawing.Size(10, 13)
        Me.Label_SMER_COOR.TabIndex = 7
        Me.Label_SMER_COOR.Text = "-"
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(12, 130)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(121, 24)
        Me.Button_zrus.TabIndex = 8
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(151, 130)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(121, 24)
        Me.Button_ok.TabIndex = 9
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Form_NULOVY_BOD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 166)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.Label_SMER_COOR)
        Me.Controls.Add(Me.Label_SMER)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label_POCIATOK_COOR)
        Me.Controls.Add(Me.Label_POCIATOK)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label_nazov)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_NULOVY_BOD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Nulový bod"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_nazov As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_POCIATOK As System.Windows.Forms.Label
    Friend WithEvents Label_POCIATOK_COOR As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label_SMER As System.Windows.Forms.Label
    Friend WithEvents Label_SMER_COOR As System.Windows.Forms.Label
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
End Class
