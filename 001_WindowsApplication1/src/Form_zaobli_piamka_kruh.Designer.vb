<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_zaobli_piamka_kruh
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label_polomer = New System.Windows.Forms.Label()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.RadioButton_iba_kruznicu = New System.Windows.Forms.RadioButton()
        Me.RadioButton_upravit_zaobleny_prvok = New System.Windows.Forms.RadioButton()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(11, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 9
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 3
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown1.Location = New System.Drawing.Point(66, 50)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(145, 20)
        Me.NumericUpDown1.TabIndex = 8
        Me.NumericUpDown1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_polomer
        '
        Me.Label_polomer.AutoSize = True
        Me.Label_polomer.Location = New System.Drawing.Point(8, 52)
        Me.Label_polomer.Name = "Label_polomer"
        Me.Label_polomer.Size = New System.Drawing.Size(48, 13)
        Me.Label_polomer.TabIndex = 7
        Me.Label_polomer.Text = "Polomer:"
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(13, 246)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(77, 28)
        Me.Button_zrus.TabIndex = 6
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(196, 246)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(77, 28)
        Me.Button_ok.TabIndex = 5
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(13, 76)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(260, 108)
        Me.ListBox1.TabIndex = 10
        '
        'RadioButton_iba_kruznicu
        '
        Me.RadioButton_iba_kruznicu.AutoSize = True
        Me.RadioButton_iba_kruznicu.Checked = True
        Me.RadioButton_iba_kruznicu.Location = New System.Drawing.Point(13, 190)
        Me.RadioButton_iba_kruznicu.Name = "RadioButton_iba_kruznicu"
        Me.RadioButton_iba_kruznicu.Size = New System.Drawing.Size(111, 17)
        Me.RadioButton_iba_kruznicu.TabIndex = 11
        Me.RadioButton_iba_kruznicu.TabStop = True
        Me.RadioButton_iba_kruznicu.Text = "Vložiť iba kružnicu"
        Me.RadioButton_iba_kruznicu.UseVisualStyleBackColor = True
        '
        'RadioButton_upravit_zaobleny_prvok
        '
        Me.RadioButton_upravit_zaobleny_prvok.AutoSize = True
        Me.RadioButton_upravit_zaobleny_prvok.Location = New System.Drawing.Point(13, 213)
        Me.RadioButton_upravit_zaobleny_prvok.Name = "RadioButton_upravit_zaobleny_prvok"
        Me.RadioButton_upravit_zaobleny_prvok.Size = New System.Drawing.Size(135, 17)
        Me.RadioButton_upravit_zaobleny_prvok.TabIndex = 12
        Me.RadioButton_upravit_zaobleny_prvok.Text = "Upraviť zaobleny prvok"
        Me.RadioButton_upravit_zaobleny_prvok.UseVisualStyleBackColor = True
        '
        'Form_zaobli_piamka_kruh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 286)
        Me.Controls.Add(Me.RadioButton_upravit_zaobleny_prvok)
        Me.Controls.Add(Me.RadioButton_iba_kruznicu)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label_polomer)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.Button_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_zaobli_piamka_kruh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zaoblenie medzi oblukom a priamkov"
        Me.TopMost = True
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_polomer As System.Windows.Forms.Label
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents RadioButton_iba_kruznicu As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_upravit_zaobleny_prvok As System.Windows.Forms.RadioButton
End Class
