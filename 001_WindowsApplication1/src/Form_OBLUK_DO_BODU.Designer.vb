<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OBLUK_DO_BODU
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
        Me.Button_obluk = New System.Windows.Forms.Button()
        Me.Label_obluk_hodnota = New System.Windows.Forms.Label()
        Me.Button_start_bod = New System.Windows.Forms.Button()
        Me.Label_start_bod_hodnota = New System.Windows.Forms.Label()
        Me.Button_cielovy_bod = New System.Windows.Forms.Button()
        Me.Label_cielovy_bod_hodnota = New System.Windows.Forms.Label()
        Me.Label_vysledok = New System.Windows.Forms.Label()
        Me.Label_vysledok_hodnota = New System.Windows.Forms.Label()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button_obluk
        '
        Me.Button_obluk.Location = New System.Drawing.Point(12, 12)
        Me.Button_obluk.Name = "Button_obluk"
        Me.Button_obluk.Size = New System.Drawing.Size(150, 24)
        Me.Button_obluk.TabIndex = 0
        Me.Button_obluk.Text = "Urči oblúk"
        Me.Button_obluk.UseVisualStyleBackColor = True
        '
        'Label_obluk_hodnota
        '
        Me.Label_obluk_hodnota.AutoSize = True
        Me.Label_obluk_hodnota.Location = New System.Drawing.Point(170, 17)
        Me.Label_obluk_hodnota.Name = "Label_obluk_hodnota"
        Me.Label_obluk_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_obluk_hodnota.TabIndex = 1
        Me.Label_obluk_hodnota.Text = "-"
        '
        'Button_start_bod
        '
        Me.Button_start_bod.Location = New System.Drawing.Point(12, 42)
        Me.Button_start_bod.Name = "Button_start_bod"
        Me.Button_start_bod.Size = New System.Drawing.Size(150, 24)
        Me.Button_start_bod.TabIndex = 2
        Me.Button_start_bod.Text = "Urči štart bod"
        Me.Button_start_bod.UseVisualStyleBackColor = True
        '
        'Label_start_bod_hodnota
        '
        Me.Label_start_bod_hodnota.AutoSize = True
        Me.Label_start_bod_hodnota.Location = New System.Drawing.Point(170, 47)
        Me.Label_start_bod_hodnota.Name = "Label_start_bod_hodnota"
        Me.Label_start_bod_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_start_bod_hodnota.TabIndex = 3
        Me.Label_start_bod_hodnota.Text = "-"
        '
        'Button_cielovy_bod
        '
        Me.Button_cielovy_bod.Location = New System.Drawing.Point(12, 72)
        Me.Button_cielovy_bod.Name = "Button_cielovy_bod"
        Me.Button_cielovy_bod.Size = New System.Drawing.Size(150, 24)
        Me.Button_cielovy_bod.TabIndex = 4
        Me.Button_cielovy_bod.Text = "Urči cieľový bod"
        Me.Button_cielovy_bod.UseVisualStyleBackColor = True
        '
        'Label_cielovy_bod_hodnota
        '
        Me.Label_cielovy_bod_hodnota.AutoSize = True
        Me.Label_cielovy_bod_hodnota.Location = New System.Drawing.Point(170, 77)
        Me.Label_cielovy_bod_hodnota.Name = "Label_cielovy_bod_hodnota"
        Me.Label_cielovy_bod_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_cielovy_bod_hodnota.TabIndex = 5
        Me.Label_cielovy_bod_hodnota.Text = "-"
        '
        'Label_vysledok
        '
        Me.Label_vysledok.AutoSize = True
        Me.Label_vysledok.Location = New System.Drawing.Point(12, 108)
        Me.Label_vysledok.Name = "Label_vysledok"
        Me.Label_vysledok.Size = New System.Drawing.Size(94, 13)
        Me.Label_vysledok.TabIndex = 6
        Me.Label_vysledok.Text = "Výsledný oblúk:"
        '
        'Label_vysledok_hodnota
        '
        Me.Label_vysledok_hodnota.AutoSize = True
        Me.Label_vysledok_hodnota.Location = New System.Drawing.Point(12, 126)
        Me.Label_vysledok_hodnota.Name = "Label_vysledok_hodnota"
        Me.Label_vysledok_hodnota.Size = New System.Drawing.Size(10, 13)
        Me.Label_vysledok_hodnota.TabIndex = 7
        Me.Label_vysledok_hodnota.Text = "-"
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(12, 156)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(121, 24)
        Me.Button_zrus.TabIndex = 8
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(197, 156)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(121, 24)
        Me.Button_ok.TabIndex = 9
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Form_OBLUK_DO_BODU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 192)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.Label_vysledok_hodnota)
        Me.Controls.Add(Me.Label_vysledok)
        Me.Controls.Add(Me.Label_cielovy_bod_hodnota)
        Me.Controls.Add(Me.Button_cielovy_bod)
        Me.Controls.Add(Me.Label_start_bod_hodnota)
        Me.Controls.Add(Me.Button_start_bod)
        Me.Controls.Add(Me.Label_obluk_hodnota)
        Me.Controls.Add(Me.Button_obluk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_OBLUK_DO_BODU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Oblúk do bodu"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_obluk As System.Windows.Forms.Button
    Friend WithEvents Label_obluk_hodnota As System.Windows.Forms.Label
    Friend WithEvents Button_start_bod As System.Windows.Forms.Button
    Friend WithEvents Label_start_bod_hodnota As System.Windows.Forms.Label
    Friend WithEvents Button_cielovy_bod As System.Windows.Forms.Button
    Friend WithEvents Label_cielovy_bod_hodnota As System.Windows.Forms.Label
    Friend WithEvents Label_vysledok As System.Windows.Forms.Label
    Friend WithEvents Label_vysledok_hodnota As System.Windows.Forms.Label
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
End Class
