<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_porovnaj_body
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
        Me.Panel_bod_A = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel_bod_B = New System.Windows.Forms.Panel()
        Me.Label_a_x = New System.Windows.Forms.Label()
        Me.Label_a_y = New System.Windows.Forms.Label()
        Me.Label_b_y = New System.Windows.Forms.Label()
        Me.Label_b_x = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Vzdialenost_X_Y = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Vzdialenost_X = New System.Windows.Forms.Label()
        Me.Vzdialenost_Y = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Uhol_AB = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Uhol_BA = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Panel_bod_A
        '
        Me.Panel_bod_A.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_bod_A.Location = New System.Drawing.Point(54, 12)
        Me.Panel_bod_A.Name = "Panel_bod_A"
        Me.Panel_bod_A.Size = New System.Drawing.Size(32, 32)
        Me.Panel_bod_A.TabIndex = 71
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "A X:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(51, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "A Y:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(273, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "B Y:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(273, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "B X:"
        '
        'Panel_bod_B
        '
        Me.Panel_bod_B.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_bod_B.Location = New System.Drawing.Point(276, 12)
        Me.Panel_bod_B.Name = "Panel_bod_B"
        Me.Panel_bod_B.Size = New System.Drawing.Size(32, 32)
        Me.Panel_bod_B.TabIndex = 76
        '
        'Label_a_x
        '
        Me.Label_a_x.AutoSize = True
        Me.Label_a_x.ForeColor = System.Drawing.Color.Blue
        Me.Label_a_x.Location = New System.Drawing.Point(84, 52)
        Me.Label_a_x.Name = "Label_a_x"
        Me.Label_a_x.Size = New System.Drawing.Size(44, 13)
        Me.Label_a_x.TabIndex = 81
        Me.Label_a_x.Text = "Nothing"
        '
        'Label_a_y
        '
        Me.Label_a_y.AutoSize = True
        Me.Label_a_y.ForeColor = System.Drawing.Color.Red
        Me.Label_a_y.Location = New System.Drawing.Point(84, 78)
        Me.Label_a_y.Name = "Label_a_y"
        Me.Label_a_y.Size = New System.Drawing.Size(44, 13)
        Me.Label_a_y.TabIndex = 82
        Me.Label_a_y.Text = "Nothing"
        '
        'Label_b_y
        '
        Me.Label_b_y.AutoSize = True
        Me.Label_b_y.ForeColor = System.Drawing.Color.Red
        Me.Label_b_y.Location = New System.Drawing.Point(306, 78)
        Me.Label_b_y.Name = "Label_b_y"
        Me.Label_b_y.Size = New System.Drawing.Size(44, 13)
        Me.Label_b_y.TabIndex = 84
        Me.Label_b_y.Text = "Nothing"
        '
        'Label_b_x
        '
        Me.Label_b_x.AutoSize = True
        Me.Label_b_x.ForeColor = System.Drawing.Color.Blue
        Me.Label_b_x.Location = New System.Drawing.Point(306, 52)
        Me.Label_b_x.Name = "Label_b_x"
        Me.Label_b_x.Size = New System.Drawing.Size(44, 13)
        Me.Label_b_x.TabIndex = 83
        Me.Label_b_x.Text = "Nothing"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(51, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 13)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Vzdialenost [AB] v rovine XY:"
        '
        'Vzdialenost_X_Y
        '
        Me.Vzdialenost_X_Y.AutoSize = True
        Me.Vzdialenost_X_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Vzdialenost_X_Y.Location = New System.Drawing.Point(273, 120)
        Me.Vzdialenost_X_Y.Name = "Vzdialenost_X_Y"
        Me.Vzdialenost_X_Y.Size = New System.Drawing.Size(51, 13)
        Me.Vzdialenost_X_Y.TabIndex = 86
        Me.Vzdialenost_X_Y.Text = "Nothing"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(51, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 13)
        Me.Label6.TabIndex = 87
        Me.Label6.Text = "Vzdialenost [AB] na ose  X:"
        '
        'Vzdialenost_X
        '
        Me.Vzdialenost_X.AutoSize = True
        Me.Vzdialenost_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Vzdialenost_X.Location = New System.Drawing.Point(273, 140)
        Me.Vzdialenost_X.Name = "Vzdialenost_X"
        Me.Vzdialenost_X.Size = New System.Drawing.Size(51, 13)
        Me.Vzdialenost_X.TabIndex = 88
        Me.Vzdialenost_X.Text = "Nothing"
        '
        'Vzdialenost_Y
        '
        Me.Vzdialenost_Y.AutoSize = True
        Me.Vzdialenost_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Vzdialenost_Y.Location = New System.Drawing.Point(273, 160)
        Me.Vzdialenost_Y.Name = "Vzdialenost_Y"
        Me.Vzdialenost_Y.Size = New System.Drawing.Size(51, 13)
        Me.Vzdialenost_Y.TabIndex = 90
        Me.Vzdialenost_Y.Text = "Nothing"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(51, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(135, 13)
        Me.Label9.TabIndex = 89
        Me.Label9.Text = "Vzdialenost [AB] na ose  Y:"
        '
        'Uhol_AB
        '
        Me.Uhol_AB.AutoSize = True
        Me.Uhol_AB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Uhol_AB.Location = New System.Drawing.Point(273, 210)
        Me.Uhol_AB.Name = "Uhol_AB"
        Me.Uhol_AB.Size = New System.Drawing.Size(51, 13)
        Me.Uhol_AB.TabIndex = 92
        Me.Uhol_AB.Text = "Nothing"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(51, 210)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "Uhol [AB]:"
        '
        'Uhol_BA
        '
        Me.Uhol_BA.AutoSize = True
        Me.Uhol_BA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Uhol_BA.Location = New System.Drawing.Point(273, 230)
        Me.Uhol_BA.Name = "Uhol_BA"
        Me.Uhol_BA.Size = New System.Drawing.Size(51, 13)
        Me.Uhol_BA.TabIndex = 94
        Me.Uhol_BA.Text = "Nothing"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(51, 230)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 93
        Me.Label11.Text = "Uhol [BA]:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(394, 318)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 23)
        Me.Button1.TabIndex = 95
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form_porovnaj_body
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 348)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Uhol_BA)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Uhol_AB)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Vzdialenost_Y)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Vzdialenost_X)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Vzdialenost_X_Y)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label_b_y)
        Me.Controls.Add(Me.Label_b_x)
        Me.Controls.Add(Me.Label_a_y)
        Me.Controls.Add(Me.Label_a_x)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel_bod_B)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel_bod_A)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_porovnaj_body"
        Me.Text = "Form_porovnaj_body"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel_bod_A As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel_bod_B As System.Windows.Forms.Panel
    Friend WithEvents Label_a_x As System.Windows.Forms.Label
    Friend WithEvents Label_a_y As System.Windows.Forms.Label
    Friend WithEvents Label_b_y As System.Windows.Forms.Label
    Friend WithEvents Label_b_x As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Vzdialenost_X_Y As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Vzdialenost_X As System.Windows.Forms.Label
    Friend WithEvents Vzdialenost_Y As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Uhol_AB As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Uhol_BA As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
