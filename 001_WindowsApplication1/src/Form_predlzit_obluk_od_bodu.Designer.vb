<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_predlzit_obluk_od_bodu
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
        Me.Button_kruznica = New System.Windows.Forms.Button()
        Me.Label_kruznica_hodnota = New System.Windows.Forms.Label()
        Me.Button_bod = New System.Windows.Forms.Button()
        Me.Label_bod_hodnota = New System.Windows.Forms.Label()
        Me.Label_predlzenie = New System.Windows.Forms.Label()
        Me.NumericUpDown_predlzenie = New System.Windows.Forms.NumericUpDown()
        Me.Label_vysledok_hodnota = New System.Windows.Forms.Label()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_predlzenie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_kruznica
        '
        Me.Button_kruznica.Location = New System.Drawing.Point(12, 12)
        Me.Button_kruznica.Name = "Button_kruznica"
        Me.Button_kruznica.Size = New System.Drawing.Size(150, 24)
        Me.Button_kruznica.TabIndex = 0
        Me.Button_kruznica.Text = "Urči oblúk"
        Me.Button_kruznica.UseVisualStyleBackColor = True
        '
        'Label_kruznica_hodnota
        '
        Me.Label_kruznica_hodnota.AutoSize = True
        Me.Label_kruznica_hodnota.Location = New System.Drawing.Point(170, 17)
        Me.Label_kruznica_hodnota.Name = "Label_kruznica_hodnota"
        Me.Label_kruznica_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_kruznica_hodnota.TabIndex = 1
        Me.Label_kruznica_hodnota.Text = "-"
        '
        'Button_bod
        '
        Me.Button_bod.Location = New System.Drawing.Point(12, 42)
        Me.Button_bod.Name = "Button_bod"
        Me.Button_bod.Size = New System.Drawing.Size(150, 24)
        Me.Button_bod.TabIndex = 2
        Me.Button_bod.Text = "Urči bod"
        Me.Button_bod.UseVisualStyleBackColor = True
        '
        'Label_bod_hodnota
        '
        Me.Label_bod_hodnota.AutoSize = True
        Me.Label_bod_hodnota.Location = New System.Drawing.Point(170, 47)
        Me.Label_bod_hodnota.Name = "Label_bod_hodnota"
        Me.Label_bod_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_bod_hodnota.TabIndex = 3
        Me.Label_bod_hodnota.Text = "-"
        '
        'Label_predlzenie
        '
        Me.Label_predlzenie.AutoSize = True
        Me.Label_predlzenie.Location = New System.Drawing.Point(12, 78)
        Me.Label_predlzenie.Name = "Label_predlzenie"
        Me.Label_predlzenie.Size = New System.Drawing.Size(70, 13)
        Me.Label_predlzenie.TabIndex = 4
        Me.Label_predlzenie.Text = "Predĺženie:"
        '
        'NumericUpDown_predlzenie
        '
        Me.NumericUpDown_predlzenie.DecimalPlaces = 3
        Me.NumericUpDown_predlzenie.Location = New System.Drawing.Point(170, 76)
        Me.NumericUpDown_predlzenie.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_predlzenie.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDown_predlzenie.Name = "NumericUpDown_predlzenie"
        Me.NumericUpDown_predlzenie.Size = New System.Drawing.Size(148, 20)
        Me.NumericUpDown_predlzenie.TabIndex = 5
        Me.NumericUpDown_predlzenie.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_vysledok_hodnota
        '
        Me.Label_vysledok_hodnota.AutoSize = True
        Me.Label_vysledok_hodnota.Location = New System.Drawing.Point(12, 104)
        Me.Label_vysledok_hodnota.Name = "Label_vysledok_hodnota"
        Me.Label_vysledok_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_vysledok_hodnota.TabIndex = 6
        Me.Label_vysledok_hodnota.Text = "-"
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(12, 132)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(121, 24)
        Me.Button_zrus.TabIndex = 7
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(197, 132)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(121, 24)
        Me.Button_ok.TabIndex = 8
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Form_predlzit_obluk_od_bodu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 168)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.Label_vysledok_hodnota)
        Me.Controls.Add(Me.NumericUpDown_predlzenie)
        Me.Controls.Add(Me.Label_predlzenie)
        Me.Controls.Add(Me.Label_bod_hodnota)
        Me.Controls.Add(Me.Button_bod)
        Me.Controls.Add(Me.Label_kruznica_hodnota)
        Me.Controls.Add(Me.Button_kruznica)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_predlzit_obluk_od_bodu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Predĺžiť oblúk od bodu"
        Me.TopMost = True
        CType(Me.NumericUpDown_predlzenie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_kruznica As System.Windows.Forms.Button
    Friend WithEvents Label_kruznica_hodnota As System.Windows.Forms.Label
    Friend WithEvents Button_bod As System.Windows.Forms.Button
    Friend WithEvents Label_bod_hodnota As System.Windows.Forms.Label
    Friend WithEvents Label_predlzenie As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_predlzenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_vysledok_hodnota As System.Windows.Forms.Label
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
End Class
