<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KOTA_OBLUKOVA_KRUZNICA
    Inherits System.Windows.Forms.Form

    'Formulár prepíše metódu dispose, aby vyčistil zoznam komponentov.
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

    'Vyžaduje Návrhár Windows Formulárov
    Private components As System.ComponentModel.IContainer

    'POZNÁMKA: Nasledujúca procedúra je vyžadovaná Návrhárom Windows Formulárov
    'Môže sa upraviť pomocou Návrhára Windows Formulárov.
    'Neupravujte ju v Editore kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CheckBox_pozicia_mysi = New System.Windows.Forms.CheckBox()
        Me.Label_UMIESTNENIE_KOTY = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_typ1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_typ0 = New System.Windows.Forms.RadioButton()
        Me.Label_KRUZNICA = New System.Windows.Forms.Label()
        Me.Label_START_BOD = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.RadioButton_typ2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_typ3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(343, 298)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(76, 33)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "Ok"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CheckBox_pozicia_mysi
        '
        Me.CheckBox_pozicia_mysi.AutoSize = True
        Me.CheckBox_pozicia_mysi.Location = New System.Drawing.Point(169, 95)
        Me.CheckBox_pozicia_mysi.Name = "CheckBox_pozicia_mysi"
        Me.CheckBox_pozicia_mysi.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_pozicia_mysi.TabIndex = 21
        Me.CheckBox_pozicia_mysi.Text = "Použiť poziciu myši"
        Me.CheckBox_pozicia_mysi.UseVisualStyleBackColor = True
        '
        'Label_UMIESTNENIE_KOTY
        '
        Me.Label_UMIESTNENIE_KOTY.AutoSize = True
        Me.Label_UMIESTNENIE_KOTY.Location = New System.Drawing.Point(166, 71)
        Me.Label_UMIESTNENIE_KOTY.Name = "Label_UMIESTNENIE_KOTY"
        Me.Label_UMIESTNENIE_KOTY.Size = New System.Drawing.Size(116, 13)
        Me.Label_UMIESTNENIE_KOTY.TabIndex = 20
        Me.Label_UMIESTNENIE_KOTY.Text = "UMIESTNENIE_KOTY"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 71)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(148, 41)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "Vyber prvok umiestnenia kóty"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ3)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ2)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ1)
        Me.GroupBox1.Controls.Add(Me.RadioButton_typ0)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(319, 125)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Typ kóty:"
        '
        'RadioButton_typ1
        '
        Me.RadioButton_typ1.AutoSize = True
        Me.RadioButton_typ1.Location = New System.Drawing.Point(16, 42)
        Me.RadioButton_typ1.Name = "RadioButton_typ1"
        Me.RadioButton_typ1.Size = New System.Drawing.Size(85, 17)
        Me.RadioButton_typ1.TabIndex = 9
        Me.RadioButton_typ1.Text = "Opacny uhol"
        Me.RadioButton_typ1.UseVisualStyleBackColor = True
        '
        'RadioButton_typ0
        '
        Me.RadioButton_typ0.AutoSize = True
        Me.RadioButton_typ0.Checked = True
        Me.RadioButton_typ0.Location = New System.Drawing.Point(16, 19)
        Me.RadioButton_typ0.Name = "RadioButton_typ0"
        Me.RadioButton_typ0.Size = New System.Drawing.Size(92, 17)
        Me.RadioButton_typ0.TabIndex = 8
        Me.RadioButton_typ0.Text = "Normalny uhol"
        Me.RadioButton_typ0.UseVisualStyleBackColor = True
        '
        'Label_KRUZNICA
        '
        Me.Label_KRUZNICA.AutoSize = True
        Me.Label_KRUZNICA.Location = New System.Drawing.Point(166, 41)
        Me.Label_KRUZNICA.Name = "Label_KRUZNICA"
        Me.Label_KRUZNICA.Size = New System.Drawing.Size(62, 13)
        Me.Label_KRUZNICA.TabIndex = 17
        Me.Label_KRUZNICA.Text = "KRUZNICA"
        '
        'Label_START_BOD
        '
        Me.Label_START_BOD.AutoSize = True
        Me.Label_START_BOD.Location = New System.Drawing.Point(166, 12)
        Me.Label_START_BOD.Name = "Label_START_BOD"
        Me.Label_START_BOD.Size = New System.Drawing.Size(72, 13)
        Me.Label_START_BOD.TabIndex = 16
        Me.Label_START_BOD.Text = "START_BOD"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(148, 24)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Vyber prvok sekundárny K"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Vyber prvok primárny P:"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 298)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(76, 33)
        Me.Button5.TabIndex = 23
        Me.Button5.Text = "Zrušiť"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'RadioButton_typ2
        '
        Me.RadioButton_typ2.AutoSize = True
        Me.RadioButton_typ2.Location = New System.Drawing.Point(16, 65)
        Me.RadioButton_typ2.Name = "RadioButton_typ2"
        Me.RadioButton_typ2.Size = New System.Drawing.Size(126, 17)
        Me.RadioButton_typ2.TabIndex = 10
        Me.RadioButton_typ2.Text = "Normalny uhol dlžkov"
        Me.RadioButton_typ2.UseVisualStyleBackColor = True
        '
        'RadioButton_typ3
        '
        Me.RadioButton_typ3.AutoSize = True
        Me.RadioButton_typ3.Location = New System.Drawing.Point(16, 88)
        Me.RadioButton_typ3.Name = "RadioButton_typ3"
        Me.RadioButton_typ3.Size = New System.Drawing.Size(119, 17)
        Me.RadioButton_typ3.TabIndex = 11
        Me.RadioButton_typ3.Text = "Opačny uhol dlžkov"
        Me.RadioButton_typ3.UseVisualStyleBackColor = True
        '
        'Form_KOTA_OBLUKOVA_KRUZNICA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 343)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.CheckBox_pozicia_mysi)
        Me.Controls.Add(Me.Label_UMIESTNENIE_KOTY)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label_KRUZNICA)
        Me.Controls.Add(Me.Label_START_BOD)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimizeBox = False
        Me.Name = "Form_KOTA_OBLUKOVA_KRUZNICA"
        Me.Text = "Kóta oblúková uhlova:"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_pozicia_mysi As System.Windows.Forms.CheckBox
    Friend WithEvents Label_UMIESTNENIE_KOTY As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_typ1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_typ0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_KRUZNICA As System.Windows.Forms.Label
    Friend WithEvents Label_START_BOD As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents RadioButton_typ3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_typ2 As System.Windows.Forms.RadioButton
End Class
