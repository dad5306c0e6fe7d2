<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_kruznica_troma_bodmi_na_obluku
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
        Me.Label_coordinates = New System.Windows.Forms.Label()
        Me.Button_B_A = New System.Windows.Forms.Button()
        Me.Label_a_x = New System.Windows.Forms.Label()
        Me.Label_a_y = New System.Windows.Forms.Label()
        Me.Button_B_B = New System.Windows.Forms.Button()
        Me.Label_b_x = New System.Windows.Forms.Label()
        Me.Label_b_y = New System.Windows.Forms.Label()
        Me.Button_B_C = New System.Windows.Forms.Button()
        Me.Label_c_x = New System.Windows.Forms.Label()
        Me.Label_c_y = New System.Windows.Forms.Label()
        Me.Label_smer = New System.Windows.Forms.Label()
        Me.Label_smer_hodnota = New System.Windows.Forms.Label()
        Me.Label_vacsi_ako_180 = New System.Windows.Forms.Label()
        Me.Label_vacsi_ako_180_hodnota = New System.Windows.Forms.Label()
        Me.Label_start_angle = New System.Windows.Forms.Label()
        Me.Label_start_angle_hodnota = New System.Windows.Forms.Label()
        Me.Label_rozstup_uhol = New System.Windows.Forms.Label()
        Me.Label_rozstup_uhol_hodnota = New System.Windows.Forms.Label()
        Me.Label_radius = New System.Windows.Forms.Label()
        Me.Label_radius_hodnota = New System.Windows.Forms.Label()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_coordinates
        '
        Me.Label_coordinates.AutoSize = True
        Me.Label_coordinates.Location = New System.Drawing.Point(170, 12)
        Me.Label_coordinates.Name = "Label_coordinates"
        Me.Label_coordinates.Size = New System.Drawing.Size(58, 13)
        Me.Label_coordinates.TabIndex = 0
        Me.Label_coordinates.Text = "Súradnice"
        '
        'Button_B_A
        '
        Me.Button_B_A.Location = New System.Drawing.Point(12, 32)
        Me.Button_B_A.Name = "Button_B_A"
        Me.Button_B_A.Size = New System.Drawing.Size(150, 24)
        Me.Button_B_A.TabIndex = 1
        Me.Button_B_A.Text = "Definuj štart bod"
        Me.Button_B_A.UseVisualStyleBackColor = True
        '
        'Label_a_x
        '
        Me.Label_a_x.AutoSize = True
        Me.Label_a_x.Location = New System.Drawing.Point(170, 37)
        Me.Label_a_x.Name = "Label_a_x"
        Me.Label_a_x.Size = New System.Drawing.Size(10, 13)
        Me.Label_a_x.TabIndex = 2
        Me.Label_a_x.Text = "-"
        '
        'Label_a_y
        '
        Me.Label_a_y.AutoSize = True
        Me.Label_a_y.Location = New System.Drawing.Point(250, 37)
        Me.Label_a_y.Name = "Label_a_y"
        Me.Label_a_y.Size = New System.Drawing.Size(10, 13)
        Me.Label_a_y.TabIndex = 3
        Me.Label_a_y.Text = "-"
        '
        'Button_B_B
        '
        Me.Button_B_B.Location = New System.Drawing.Point(12, 62)
        Me.Button_B_B.Name = "Button_B_B"
        Me.Button_B_B.Size = New System.Drawing.Size(150, 24)
        Me.Button_B_B.TabIndex = 4
        Me.Button_B_B.Text = "Definuj bod na oblúku"
        Me.Button_B_B.UseVisualStyleBackColor = True
        '
        'Label_b_x
        '
        Me.Label_b_x.AutoSize = True
        Me.Label_b_x.Location = New System.Drawing.Point(170, 67)
        Me.Label_b_x.Name = "Label_b_x"
        Me.Label_b_x.Size = New System.Drawing.Size(10, 13)
        Me.Label_b_x.TabIndex = 5
        Me.Label_b_x.Text = "-"
        '
        'Label_b_y
        '
        Me.Label_b_y.AutoSize = True
        Me.Label_b_y.Location = New System.Drawing.Point(250, 67)
        Me.Label_b_y.Name = "Label_b_y"
        Me.Label_b_y.Size = New System.Drawing.Size(10, 13)
        Me.Label_b_y.TabIndex = 6
        Me.Label_b_y.Text = "-"
        '
        'Button_B_C
        '
        Me.Button_B_C.Location = New System.Drawing.Point(12, 92)
        Me.Button_B_C.Name = "Button_B_C"
        Me.Button_B_C.Size = New System.Drawing.Size(150, 24)
        Me.Button_B_C.TabIndex = 7
        Me.Button_B_C.Text = "Definuj koncový bod"
        Me.Button_B_C.UseVisualStyleBackColor = True
        '
        'Label_c_x
        '
        Me.Label_c_x.AutoSize = True
        Me.Label_c_x.Location = New System.Drawing.Point(170, 97)
        Me.Label_c_x.Name = "Label_c_x"
        Me.Label_c_x.Size = New System.Drawing.Size(10, 13)
        Me.Label_c_x.TabIndex = 8
        Me.Label_c_x.Text = "-"
        '
        'Label_c_y
        '
        Me.Label_c_y.AutoSize = True
        Me.Label_c_y.Location = New System.Drawing.Point(250, 97)
        Me.Label_c_y.Name = "Label_c_y"
        Me.Label_c_y.Size = New System.Drawing.Size(10, 13)
        Me.Label_c_y.TabIndex = 9
        Me.Label_c_y.Text = "-"
        '
        'Label_smer
        '
        Me.Label_smer.AutoSize = True
        Me.Label_smer.Location = New System.Drawing.Point(12, 132)
        Me.Label_smer.Name = "Label_smer"
        Me.Label_smer.Size = New System.Drawing.Size(70, 13)
        Me.Label_smer.TabIndex = 10
        Me.Label_smer.Text = "Orientácia:"
        '
        'Label_smer_hodnota
        '
        Me.Label_smer_hodnota.AutoSize = True
        Me.Label_smer_hodnota.Location = New System.Drawing.Point(170, 132)
        Me.Label_smer_hodnota.Name = "Label_smer_hodnota"
        Me.Label_smer_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_smer_hodnota.TabIndex = 11
        Me.Label_smer_hodnota.Text = "-"
        '
        'Label_vacsi_ako_180
        '
        Me.Label_vacsi_ako_180.AutoSize = True
        Me.Label_vacsi_ako_180.Location = New System.Drawing.Point(12, 156)
        Me.Label_vacsi_ako_180.Name = "Label_vacsi_ako_180"
        Me.Label_vacsi_ako_180.Size = New System.Drawing.Size(94, 13)
        Me.Label_vacsi_ako_180.TabIndex = 12
        Me.Label_vacsi_ako_180.Text = "Väčší ako 180°:"
        '
        'Label_vacsi_ako_180_hodnota
        '
        Me.Label_vacsi_ako_180_hodnota.AutoSize = True
        Me.Label_vacsi_ako_180_hodnota.Location = New System.Drawing.Point(170, 156)
        Me.Label_vacsi_ako_180_hodnota.Name = "Label_vacsi_ako_180_hodnota"
        Me.Label_vacsi_ako_180_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_vacsi_ako_180_hodnota.TabIndex = 13
        Me.Label_vacsi_ako_180_hodnota.Text = "-"
        '
        'Label_start_angle
        '
        Me.Label_start_angle.AutoSize = True
        Me.Label_start_angle.Location = New System.Drawing.Point(12, 180)
        Me.Label_start_angle.Name = "Label_start_angle"
        Me.Label_start_angle.Size = New System.Drawing.Size(100, 13)
        Me.Label_start_angle.TabIndex = 14
        Me.Label_start_angle.Text = "Štartovací uhol:"
        '
        'Label_start_angle_hodnota
        '
        Me.Label_start_angle_hodnota.AutoSize = True
        Me.Label_start_angle_hodnota.Location = New System.Drawing.Point(170, 180)
        Me.Label_start_angle_hodnota.Name = "Label_start_angle_hodnota"
        Me.Label_start_angle_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_start_angle_hodnota.TabIndex = 15
        Me.Label_start_angle_hodnota.Text = "-"
        '
        'Label_rozstup_uhol
        '
        Me.Label_rozstup_uhol.AutoSize = True
        Me.Label_rozstup_uhol.Location = New System.Drawing.Point(12, 204)
        Me.Label_rozstup_uhol.Name = "Label_rozstup_uhol"
        Me.Label_rozstup_uhol.Size = New System.Drawing.Size(100, 13)
        Me.Label_rozstup_uhol.TabIndex = 16
        Me.Label_rozstup_uhol.Text = "Rozstupový uhol:"
        '
        'Label_rozstup_uhol_hodnota
        '
        Me.Label_rozstup_uhol_hodnota.AutoSize = True
        Me.Label_rozstup_uhol_hodnota.Location = New System.Drawing.Point(170, 204)
        Me.Label_rozstup_uhol_hodnota.Name = "Label_rozstup_uhol_hodnota"
        Me.Label_rozstup_uhol_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_rozstup_uhol_hodnota.TabIndex = 17
        Me.Label_rozstup_uhol_hodnota.Text = "-"
        '
        'Label_radius
        '
        Me.Label_radius.AutoSize = True
        Me.Label_radius.Location = New System.Drawing.Point(12, 228)
        Me.Label_radius.Name = "Label_radius"
        Me.Label_radius.Size = New System.Drawing.Size(52, 13)
        Me.Label_radius.TabIndex = 18
        Me.Label_radius.Text = "Polomer:"
        '
        'Label_radius_hodnota
        '
        Me.Label_radius_hodnota.AutoSize = True
        Me.Label_radius_hodnota.Location = New System.Drawing.Point(170, 228)
        Me.Label_radius_hodnota.Name = "Label_radius_hodnota"
        Me.Label_radius_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_radius_hodnota.TabIndex = 19
        Me.Label_radius_hodnota.Text = "-"
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(12, 262)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(121, 24)
        Me.Button_zrus.TabIndex = 20
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(197, 262)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(121, 24)
        Me.Button_ok.TabIndex = 21
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Form_kruznica_troma_bodmi_na_obluku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 298)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.Label_radius_hodnota)
        Me.Controls.Add(Me.Label_radius)
        Me.Controls.Add(Me.Label_rozstup_uhol_hodnota)
        Me.Controls.Add(Me.Label_rozstup_uhol)
        Me.Controls.Add(Me.Label_start_angle_hodnota)
        Me.Controls.Add(Me.Label_start_angle)
        Me.Controls.Add(Me.Label_vacsi_ako_180_hodnota)
        Me.Controls.Add(Me.Label_vacsi_ako_180)
        Me.Controls.Add(Me.Label_smer_hodnota)
        Me.Controls.Add(Me.Label_smer)
        Me.Controls.Add(Me.Label_c_y)
        Me.Controls.Add(Me.Label_c_x)
        Me.Controls.Add(Me.Button_B_C)
        Me.Controls.Add(Me.Label_b_y)
        Me.Controls.Add(Me.Label_b_x)
        Me.Controls.Add(Me.Button_B_B)
        Me.Controls.Add(Me.Label_a_y)
        Me.Controls.Add(Me.Label_a_x)
        Me.Controls.Add(Me.Button_B_A)
        Me.Controls.Add(Me.Label_coordinates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_kruznica_troma_bodmi_na_obluku"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Oblúk troma bodmi"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_coordinates As System.Windows.Forms.Label
    Friend WithEvents Button_B_A As System.Windows.Forms.Button
    Friend WithEvents Label_a_x As System.Windows.Forms.Label
    Friend WithEvents Label_a_y As System.Windows.Forms.Label
    Friend WithEvents Button_B_B As System.Windows.Forms.Button
    Friend WithEvents Label_b_x As System.Windows.Forms.Label
    Friend WithEvents Label_b_y As System.Windows.Forms.Label
    Friend WithEvents Button_B_C As System.Windows.Forms.Button
    Friend WithEvents Label_c_x As System.Windows.Forms.Label
    Friend WithEvents Label_c_y As System.Windows.Forms.Label
    Friend WithEvents Label_smer As System.Windows.Forms.Label
    Friend WithEvents Label_smer_hodnota As System.Windows.Forms.Label
    Friend WithEvents Label_vacsi_ako_180 As System.Windows.Forms.Label
    Friend WithEvents Label_vacsi_ako_180_hodnota As System.Windows.Forms.Label
    Friend WithEvents Label_start_angle As System.Windows.Forms.Label
    Friend WithEvents Label_start_angle_hodnota As System.Windows.Forms.Label
    Friend WithEvents Label_rozstup_uhol As System.Windows.Forms.Label
    Friend WithEvents Label_rozstup_uhol_hodnota As System.Windows.Forms.Label
    Friend WithEvents Label_radius As System.Windows.Forms.Label
    Friend WithEvents Label_radius_hodnota As System.Windows.Forms.Label
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
End Class
