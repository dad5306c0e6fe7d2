<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_EKVIDISTANTA__PRIAMKA_KRUH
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
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_minimálny_radius_v_rohu = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_odsadenie = New System.Windows.Forms.NumericUpDown()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox_LEFT = New System.Windows.Forms.CheckBox()
        Me.CheckBox_RIGHT = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown_minimálny_radius_v_rohu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_odsadenie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(122, 274)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(173, 42)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "Aktualizuj ekv pk"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(119, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Minimálny rádius v rohu"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(119, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Odsadenie"
        '
        'NumericUpDown_minimálny_radius_v_rohu
        '
        Me.NumericUpDown_minimálny_radius_v_rohu.Location = New System.Drawing.Point(122, 232)
        Me.NumericUpDown_minimálny_radius_v_rohu.Name = "NumericUpDown_minimálny_radius_v_rohu"
        Me.NumericUpDown_minimálny_radius_v_rohu.Size = New System.Drawing.Size(173, 20)
        Me.NumericUpDown_minimálny_radius_v_rohu.TabIndex = 10
        Me.NumericUpDown_minimálny_radius_v_rohu.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'NumericUpDown_odsadenie
        '
        Me.NumericUpDown_odsadenie.Location = New System.Drawing.Point(122, 125)
        Me.NumericUpDown_odsadenie.Name = "NumericUpDown_odsadenie"
        Me.NumericUpDown_odsadenie.Size = New System.Drawing.Size(173, 20)
        Me.NumericUpDown_odsadenie.TabIndex = 9
        Me.NumericUpDown_odsadenie.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(233, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 39)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Kruh 2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 39)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Priamka 1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox_LEFT
        '
        Me.CheckBox_LEFT.AutoSize = True
        Me.CheckBox_LEFT.Location = New System.Drawing.Point(12, 66)
        Me.CheckBox_LEFT.Name = "CheckBox_LEFT"
        Me.CheckBox_LEFT.Size = New System.Drawing.Size(52, 17)
        Me.CheckBox_LEFT.TabIndex = 14
        Me.CheckBox_LEFT.Text = "LEFT"
        Me.CheckBox_LEFT.UseVisualStyleBackColor = True
        '
        'CheckBox_RIGHT
        '
        Me.CheckBox_RIGHT.AutoSize = True
        Me.CheckBox_RIGHT.Location = New System.Drawing.Point(12, 89)
        Me.CheckBox_RIGHT.Name = "CheckBox_RIGHT"
        Me.CheckBox_RIGHT.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox_RIGHT.TabIndex = 15
        Me.CheckBox_RIGHT.Text = "RIGHT"
        Me.CheckBox_RIGHT.UseVisualStyleBackColor = True
        '
        'Form_EKVIDISTANTA__PRIAMKA_KRUH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 348)
        Me.Controls.Add(Me.CheckBox_RIGHT)
        Me.Controls.Add(Me.CheckBox_LEFT)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDown_minimálny_radius_v_rohu)
        Me.Controls.Add(Me.NumericUpDown_odsadenie)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_EKVIDISTANTA__PRIAMKA_KRUH"
        Me.Text = "Form_EKVIDISTANTA_PRIAMKA_KRUH"
        Me.TopMost = True
        CType(Me.NumericUpDown_minimálny_radius_v_rohu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_odsadenie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_minimálny_radius_v_rohu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_odsadenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_LEFT As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_RIGHT As System.Windows.Forms.CheckBox
End Class
