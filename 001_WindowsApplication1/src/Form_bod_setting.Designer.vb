<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_bod_setting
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
        Me.Label_text_nazov = New System.Windows.Forms.Label()
        Me.TextBox_NAZOV = New System.Windows.Forms.TextBox()
        Me.Label_text_index = New System.Windows.Forms.Label()
        Me.Label_text_sur_x = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_X = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Y = New System.Windows.Forms.NumericUpDown()
        Me.Button_generuj_novy_id = New System.Windows.Forms.Button()
        Me.Label_color_b = New System.Windows.Forms.Label()
        Me.Label_color_g = New System.Windows.Forms.Label()
        Me.Label_color_r = New System.Windows.Forms.Label()
        Me.Panel_FARBA = New System.Windows.Forms.Panel()
        Me.Label_id = New System.Windows.Forms.Label()
        Me.Label_text_id = New System.Windows.Forms.Label()
        Me.Label_text_farba = New System.Windows.Forms.Label()
        Me.ListBox_kotva = New System.Windows.Forms.ListBox()
        Me.Label_text_kotva = New System.Windows.Forms.Label()
        Me.Label_INDEX = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_text_nazov
        '
        Me.Label_text_nazov.AutoSize = True
        Me.Label_text_nazov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_nazov.Location = New System.Drawing.Point(12, 33)
        Me.Label_text_nazov.Name = "Label_text_nazov"
        Me.Label_text_nazov.Size = New System.Drawing.Size(43, 13)
        Me.Label_text_nazov.TabIndex = 0
        Me.Label_text_nazov.Text = "Názov"
        '
        'TextBox_NAZOV
        '
        Me.TextBox_NAZOV.Location = New System.Drawing.Point(88, 30)
        Me.TextBox_NAZOV.Name = "TextBox_NAZOV"
        Me.TextBox_NAZOV.Size = New System.Drawing.Size(124, 20)
        Me.TextBox_NAZOV.TabIndex = 1
        '
        'Label_text_index
        '
        Me.Label_text_index.AutoSize = True
        Me.Label_text_index.Location = New System.Drawing.Point(12, 9)
        Me.Label_text_index.Name = "Label_text_index"
        Me.Label_text_index.Size = New System.Drawing.Size(36, 13)
        Me.Label_text_index.TabIndex = 2
        Me.Label_text_index.Text = "Index:"
        '
        'Label_text_sur_x
        '
        Me.Label_text_sur_x.AutoSize = True
        Me.Label_text_sur_x.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_text_sur_x.Location = New System.Drawing.Point(12, 65)
        Me.Label_text_sur_x.Name = "Label_text_sur_x"
        Me.Label_text_sur_x.Size = New System.Drawing.Size(19, 13)
        Me.Label_text_sur_x.TabIndex = 3
        Me.Label_text_sur_x.Text = "X:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Y:"
        '
        'NumericUpDown_X
        '
        Me.NumericUpDown_X.DecimalPlaces = 4
        Me.NumericUpDown_X.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_X.Location = New System.Drawing.Point(88, 63)
        Me.NumericUpDown_X.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_X.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDown_X.Name = "NumericUpDown_X"
        Me.NumericUpDown_X.Size = New System.Drawing.Size(124, 20)
        Me.NumericUpDown_X.TabIndex = 5
        '
        'NumericUpDown_Y
        '
        Me.NumericUpDown_Y.DecimalPlaces = 4
        Me.NumericUpDown_Y.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Y.Location = New System.Drawing.Point(88, 89)
        Me.NumericUpDown_Y.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_Y.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDown_Y.Name = "NumericUpDown_Y"
        Me.NumericUpDown_Y.Size = New System.Drawing.Size(124, 20)
        Me.NumericUpDown_Y.TabIndex = 6
        '
        'Button_generuj_novy_id
        '
        Me.Button_generuj_novy_id.Location = New System.Drawing.Point(88, 247)
        Me.Button_generuj_novy_id.Name = "Button_generuj_novy_id"
        Me.Button_generuj_novy_id.Size = New System.Drawing.Size(124, 24)
        Me.Button_generuj_novy_id.TabIndex = 84
        Me.Button_generuj_novy_id.Text = "novy nahodny ID"
        Me.Button_generuj_novy_id.UseVisualStyleBackColor = True
        '
        'Label_color_b
        '
        Me.Label_color_b.AutoSize = True
        Me.Label_color_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_color_b.Location = New System.Drawing.Point(176, 162)
        Me.Label_color_b.Name = "Label_color_b"
        Me.Label_color_b.Size = New System.Drawing.Size(23, 13)
        Me.Label_color_b.TabIndex = 83
        Me.Label_color_b.Text = "B=:"
        '
        'Label_color_g
        '
        Me.Label_color_g.AutoSize = True
        Me.Label_color_g.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_color_g.Location = New System.Drawing.Point(146, 162)
        Me.Label_color_g.Name = "Label_color_g"
        Me.Label_color_g.Size = New System.Drawing.Size(24, 13)
        Me.Label_color_g.TabIndex = 82
        Me.Label_color_g.Text = "G=:"
        '
        'Label_color_r
        '
        Me.Label_color_r.AutoSize = True
        Me.Label_color_r.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_color_r.Location = New System.Drawing.Point(116, 162)
        Me.Label_color_r.Name = "Label_color_r"
        Me.Label_color_r.Size = New System.Drawing.Size(24, 13)
        Me.Label_color_r.TabIndex = 81
        Me.Label_color_r.Text = "R=:"
        '
        'Panel_FARBA
        '
        Me.Panel_FARBA.Location = New System.Drawing.Point(88, 130)
        Me.Panel_FARBA.Name = "Panel_FARBA"
        Me.Panel_FARBA.Size = New System.Drawing.Size(124, 21)
        Me.Panel_FARBA.TabIndex = 80
        '
        'Label_id
        '
        Me.Label_id.AutoSize = True
        Me.Label_id.Location = New System.Drawing.Point(85, 231)
        Me.Label_id.Name = "Label_id"
        Me.Label_id.Size = New System.Drawing.Size(43, 13)
        Me.Label_id.TabIndex = 79
        Me.Label_id.Text = "label_id"
        '
        'Label_text_id
        '
        Me.Label_text_id.AutoSize = True
        Me.Label_text_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_text_id.Location = New System.Drawing.Point(10, 231)
        Me.Label_text_id.Name = "Label_text_id"
        Me.Label_text_id.Size = New System.Drawing.Size(18, 13)
        Me.Label_text_id.TabIndex = 78
        Me.Label_text_id.Text = "ID"
        '
        'Label_text_farba
        '
        Me.Label_text_farba.AutoSize = True
        Me.Label_text_farba.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_text_farba.Location = New System.Drawing.Point(12, 130)
        Me.Label_text_farba.Name = "Label_text_farba"
        Me.Label_text_farba.Size = New System.Drawing.Size(34, 13)
        Me.Label_text_farba.TabIndex = 77
        Me.Label_text_farba.Text = "Farba"
        '
        'ListBox_kotva
        '
        Me.ListBox_kotva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ListBox_kotva.FormattingEnabled = True
        Me.ListBox_kotva.Items.AddRange(New Object() {"TRUE", "FALSE"})
        Me.ListBox_kotva.Location = New System.Drawing.Point(88, 183)
        Me.ListBox_kotva.Name = "ListBox_kotva"
        Me.ListBox_kotva.Size = New System.Drawing.Size(74, 30)
        Me.ListBox_kotva.TabIndex = 76
        '
        'Label_text_kotva
        '
        Me.Label_text_kotva.AutoSize = True
        Me.Label_text_kotva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_text_kotva.Location = New System.Drawing.Point(10, 183)
        Me.Label_text_kotva.Name = "Label_text_kotva"
        Me.Label_text_kotva.Size = New System.Drawing.Size(35, 13)
        Me.Label_text_kotva.TabIndex = 75
        Me.Label_text_kotva.Text = "Kotva"
        '
        'Label_INDEX
        '
        Me.Label_INDEX.AutoSize = True
        Me.Label_INDEX.Location = New System.Drawing.Point(85, 9)
        Me.Label_INDEX.Name = "Label_INDEX"
        Me.Label_INDEX.Size = New System.Drawing.Size(13, 13)
        Me.Label_INDEX.TabIndex = 85
        Me.Label_INDEX.Text = "?"
        '
        'Form_bod_setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(228, 282)
        Me.Controls.Add(Me.Label_INDEX)
        Me.Controls.Add(Me.Button_generuj_novy_id)
        Me.Controls.Add(Me.Label_color_b)
        Me.Controls.Add(Me.Label_color_g)
        Me.Controls.Add(Me.Label_color_r)
        Me.Controls.Add(Me.Panel_FARBA)
        Me.Controls.Add(Me.Label_id)
        Me.Controls.Add(Me.Label_text_id)
        Me.Controls.Add(Me.Label_text_farba)
        Me.Controls.Add(Me.ListBox_kotva)
        Me.Controls.Add(Me.Label_text_kotva)
        Me.Controls.Add(Me.NumericUpDown_Y)
        Me.Controls.Add(Me.NumericUpDown_X)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_text_sur_x)
        Me.Controls.Add(Me.Label_text_index)
        Me.Controls.Add(Me.TextBox_NAZOV)
        Me.Controls.Add(Me.Label_text_nazov)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_bod_setting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Parametre bodu"
        Me.TopMost = True
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_text_nazov As System.Windows.Forms.Label
    Friend WithEvents TextBox_NAZOV As System.Windows.Forms.TextBox
    Friend WithEvents Label_text_index As System.Windows.Forms.Label
    Friend WithEvents Label_text_sur_x As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_generuj_novy_id As System.Windows.Forms.Button
    Friend WithEvents Label_color_b As System.Windows.Forms.Label
    Friend WithEvents Label_color_g As System.Windows.Forms.Label
    Friend WithEvents Label_color_r As System.Windows.Forms.Label
    Friend WithEvents Panel_FARBA As System.Windows.Forms.Panel
    Friend WithEvents Label_id As System.Windows.Forms.Label
    Friend WithEvents Label_text_id As System.Windows.Forms.Label
    Friend WithEvents Label_text_farba As System.Windows.Forms.Label
    Friend WithEvents ListBox_kotva As System.Windows.Forms.ListBox
    Friend WithEvents Label_text_kotva As System.Windows.Forms.Label
    Friend WithEvents Label_INDEX As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
