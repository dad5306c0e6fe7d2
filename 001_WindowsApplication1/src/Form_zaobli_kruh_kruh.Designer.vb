<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_zaobli_kruh_kruh
    Inherits System.Windows.Forms.Form

    'Form-Überschreibungen bereinigen die Komponentenliste.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label_polomer = New System.Windows.Forms.Label()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.RadioButton_upravit_zaobleny_prvok = New System.Windows.Forms.RadioButton()
        Me.RadioButton_iba_dotycnicu = New System.Windows.Forms.RadioButton()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(14, 79)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(272, 108)
        Me.ListBox1.TabIndex = 16
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 15
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 12
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown1.Location = New System.Drawing.Point(67, 53)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(145, 20)
        Me.NumericUpDown1.TabIndex = 14
        Me.NumericUpDown1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_polomer
        '
        Me.Label_polomer.AutoSize = True
        Me.Label_polomer.Location = New System.Drawing.Point(9, 55)
        Me.Label_polomer.Name = "Label_polomer"
        Me.Label_polomer.Size = New System.Drawing.Size(48, 13)
        Me.Label_polomer.TabIndex = 13
        Me.Label_polomer.Text = "Polomer:"
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(14, 248)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(77, 28)
        Me.Button_zrus.TabIndex = 12
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(209, 248)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(77, 28)
        Me.Button_ok.TabIndex = 11
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'RadioButton_upravit_zaobleny_prvok
        '
        Me.RadioButton_upravit_zaobleny_prvok.AutoSize = True
        Me.RadioButton_upravit_zaobleny_prvok.Location = New System.Drawing.Point(14, 216)
        Me.RadioButton_upravit_zaobleny_prvok.Name = "RadioButton_upravit_zaobleny_prvok"
        Me.RadioButton_upravit_zaobleny_prvok.Size = New System.Drawing.Size(135, 17)
        Me.RadioButton_upravit_zaobleny_prvok.TabIndex = 18
        Me.RadioButton_upravit_zaobleny_prvok.Text = "Upraviť zaobleny prvok"
        Me.RadioButton_upravit_zaobleny_prvok.UseVisualStyleBackColor = True
        '
        'RadioButton_iba_dotycnicu
        '
        Me.RadioButton_iba_dotycnicu.AutoSize = True
        Me.RadioButton_iba_dotycnicu.Checked = True
        Me.RadioButton_iba_dotycnicu.Location = New System.Drawing.Point(14, 193)
        Me.RadioButton_iba_dotycnicu.Name = "RadioButton_iba_dotycnicu"
        Me.RadioButton_iba_dotycnicu.Size = New System.Drawing.Size(117, 17)
        Me.RadioButton_iba_dotycnicu.TabIndex = 17
        Me.RadioButton_iba_dotycnicu.TabStop = True
        Me.RadioButton_iba_dotycnicu.Text = "Vložiť iba dotyčnicu"
        Me.RadioButton_iba_dotycnicu.UseVisualStyleBackColor = True
        '
        'Form_zaobli_kruh_kruh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 288)
        Me.Controls.Add(Me.RadioButton_upravit_zaobleny_prvok)
        Me.Controls.Add(Me.RadioButton_iba_dotycnicu)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label_polomer)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.Button_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_zaobli_kruh_kruh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zaoblenie kruh kruh"
        Me.TopMost = True
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_polomer As System.Windows.Forms.Label
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents RadioButton_upravit_zaobleny_prvok As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_iba_dotycnicu As System.Windows.Forms.RadioButton
End Class
