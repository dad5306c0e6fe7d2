<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3_Vloz_bod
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
        Me.Panel_XY = New System.Windows.Forms.Panel()
        Me.Label_XY = New System.Windows.Forms.Label()
        Me.Panel_ABS = New System.Windows.Forms.Panel()
        Me.Label_ABS = New System.Windows.Forms.Label()
        Me.Label_X = New System.Windows.Forms.Label()
        Me.NUD_Xnovy = New System.Windows.Forms.NumericUpDown()
        Me.Label_Y = New System.Windows.Forms.Label()
        Me.NUD_Ynovy = New System.Windows.Forms.NumericUpDown()
        Me.Label_dlzka = New System.Windows.Forms.Label()
        Me.NUD_Dlzka = New System.Windows.Forms.NumericUpDown()
        Me.Label_uhol = New System.Windows.Forms.Label()
        Me.NUD_Uhol = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_rotacia_skice = New System.Windows.Forms.CheckBox()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        CType(Me.NUD_Xnovy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ynovy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dlzka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Uhol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_XY
        '
        Me.Panel_XY.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_XY.Location = New System.Drawing.Point(12, 12)
        Me.Panel_XY.Name = "Panel_XY"
        Me.Panel_XY.Size = New System.Drawing.Size(32, 32)
        Me.Panel_XY.TabIndex = 0
        '
        'Label_XY
        '
        Me.Label_XY.AutoSize = True
        Me.Label_XY.Location = New System.Drawing.Point(50, 22)
        Me.Label_XY.Name = "Label_XY"
        Me.Label_XY.Size = New System.Drawing.Size(94, 13)
        Me.Label_XY.TabIndex = 1
        Me.Label_XY.Text = "Súradnice X a Y"
        '
        'Panel_ABS
        '
        Me.Panel_ABS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_ABS.Location = New System.Drawing.Point(12, 50)
        Me.Panel_ABS.Name = "Panel_ABS"
        Me.Panel_ABS.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ABS.TabIndex = 2
        '
        'Label_ABS
        '
        Me.Label_ABS.AutoSize = True
        Me.Label_ABS.Location = New System.Drawing.Point(50, 60)
        Me.Label_ABS.Name = "Label_ABS"
        Me.Label_ABS.Size = New System.Drawing.Size(76, 13)
        Me.Label_ABS.TabIndex = 3
        Me.Label_ABS.Text = "Dĺžka a uhol"
        '
        'Label_X
        '
        Me.Label_X.AutoSize = True
        Me.Label_X.Location = New System.Drawing.Point(12, 96)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(16, 13)
        Me.Label_X.TabIndex = 4
        Me.Label_X.Text = "X:"
        '
        'NUD_Xnovy
        '
        Me.NUD_Xnovy.DecimalPlaces = 3
        Me.NUD_Xnovy.Location = New System.Drawing.Point(114, 94)
        Me.NUD_Xnovy.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Xnovy.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_Xnovy.Name = "NUD_Xnovy"
        Me.NUD_Xnovy.Size = New System.Drawing.Size(158, 20)
        Me.NUD_Xnovy.TabIndex = 5
        '
        'Label_Y
        '
        Me.Label_Y.AutoSize = True
        Me.Label_Y.Location = New System.Drawing.Point(12, 122)
        Me.Label_Y.Name = "Label_Y"
        Me.Label_Y.Size = New System.Drawing.Size(16, 13)
        Me.Label_Y.TabIndex = 6
        Me.Label_Y.Text = "Y:"
        '
        'NUD_Ynovy
        '
        Me.NUD_Ynovy.DecimalPlaces = 3
        Me.NUD_Ynovy.Location = New System.Drawing.Point(114, 120)
        Me.NUD_Ynovy.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Ynovy.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_Ynovy.Name = "NUD_Ynovy"
        Me.NUD_Ynovy.Size = New System.Drawing.Size(158, 20)
        Me.NUD_Ynovy.TabIndex = 7
        '
        'Label_dlzka
        '
        Me.Label_dlzka.AutoSize = True
        Me.Label_dlzka.Location = New System.Drawing.Point(12, 148)
        Me.Label_dlzka.Name = "Label_dlzka"
        Me.Label_dlzka.Size = New System.Drawing.Size(40, 13)
        Me.Label_dlzka.TabIndex = 8
        Me.Label_dlzka.Text = "Dĺžka:"
        '
        'NUD_Dlzka
        '
        Me.NUD_Dlzka.DecimalPlaces = 3
        Me.NUD_Dlzka.Location = New System.Drawing.Point(114, 146)
        Me.NUD_Dlzka.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Dlzka.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_Dlzka.Name = "NUD_Dlzka"
        Me.NUD_Dlzka.Size = New System.Drawing.Size(158, 20)
        Me.NUD_Dlzka.TabIndex = 9
        '
        'Label_uhol
        '
        Me.Label_uhol.AutoSize = True
        Me.Label_uhol.Location = New System.Drawing.Point(12, 174)
        Me.Label_uhol.Name = "Label_uhol"
        Me.Label_uhol.Size = New System.Drawing.Size(34, 13)
        Me.Label_uhol.TabIndex = 10
        Me.Label_uhol.Text = "Uhol:"
        '
        'NUD_Uhol
        '
        Me.NUD_Uhol.DecimalPlaces = 3
        Me.NUD_Uhol.Location = New System.Drawing.Point(114, 172)
        Me.NUD_Uhol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Uhol.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_Uhol.Name = "NUD_Uhol"
        Me.NUD_Uhol.Size = New System.Drawing.Size(158, 20)
        Me.NUD_Uhol.TabIndex = 11
        '
        'CheckBox_rotacia_skice
        '
        Me.CheckBox_rotacia_skice.AutoSize = True
        Me.CheckBox_rotacia_skice.Location = New System.Drawing.Point(12, 200)
        Me.CheckBox_rotacia_skice.Name = "CheckBox_rotacia_skice"
        Me.CheckBox_rotacia_skice.Size = New System.Drawing.Size(168, 17)
        Me.CheckBox_rotacia_skice.TabIndex = 12
        Me.CheckBox_rotacia_skice.Text = "Akceptovať rotáciu skice"
        Me.CheckBox_rotacia_skice.UseVisualStyleBackColor = True
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(12, 226)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(121, 24)
        Me.Button_zrus.TabIndex = 13
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(151, 226)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(121, 24)
        Me.Button_ok.TabIndex = 14
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Form3_Vloz_bod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.CheckBox_rotacia_skice)
        Me.Controls.Add(Me.NUD_Uhol)
        Me.Controls.Add(Me.Label_uhol)
        Me.Controls.Add(Me.NUD_Dlzka)
        Me.Controls.Add(Me.Label_dlzka)
        Me.Controls.Add(Me.NUD_Ynovy)
        Me.Controls.Add(Me.Label_Y)
        Me.Controls.Add(Me.NUD_Xnovy)
        Me.Controls.Add(Me.Label_X)
        Me.Controls.Add(Me.Label_ABS)
        Me.Controls.Add(Me.Panel_ABS)
        Me.Controls.Add(Me.Label_XY)
        Me.Controls.Add(Me.Panel_XY)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form3_Vloz_bod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Vložiť bod"
        Me.TopMost = True
        CType(Me.NUD_Xnovy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ynovy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dlzka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Uhol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel_XY As System.Windows.Forms.Panel
    Friend WithEvents Label_XY As System.Windows.Forms.Label
    Friend WithEvents Panel_ABS As System.Windows.Forms.Panel
    Friend WithEvents Label_ABS As System.Windows.Forms.Label
    Friend WithEvents Label_X As System.Windows.Forms.Label
    Friend WithEvents NUD_Xnovy As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Y As System.Windows.Forms.Label
    Friend WithEvents NUD_Ynovy As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_dlzka As System.Windows.Forms.Label
    Friend WithEvents NUD_Dlzka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_uhol As System.Windows.Forms.Label
    Friend WithEvents NUD_Uhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_rotacia_skice As System.Windows.Forms.CheckBox
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
End Class
