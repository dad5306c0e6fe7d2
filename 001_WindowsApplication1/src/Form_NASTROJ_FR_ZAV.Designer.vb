<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NASTROJ_FR_ZAV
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
        Me.Panel_NAPOVEDA = New System.Windows.Forms.Panel()
        Me.NumericUpDown_POCET_ZAVITOV = New System.Windows.Forms.NumericUpDown()
        Me.Label_pocet_stupani = New System.Windows.Forms.Label()
        Me.TextBox_popis = New System.Windows.Forms.TextBox()
        Me.Label_popis = New System.Windows.Forms.Label()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Label_zmysel_otacania = New System.Windows.Forms.Label()
        Me.NumericUpDown_PRIEMER = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_OTACANIE_VRETENA = New System.Windows.Forms.ComboBox()
        Me.Label_priemer = New System.Windows.Forms.Label()
        Me.ComboBox_CHLADENIE = New System.Windows.Forms.ComboBox()
        Me.Label_pozicia = New System.Windows.Forms.Label()
        Me.Label_chladenie = New System.Windows.Forms.Label()
        Me.NumericUpDown_POZICIA = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_priemer_stopky = New System.Windows.Forms.NumericUpDown()
        Me.Label_priemer_stopky = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_POCET_ZAVITOV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PRIEMER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_POZICIA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_priemer_stopky, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_NAPOVEDA
        '
        Me.Panel_NAPOVEDA.Location = New System.Drawing.Point(223, 49)
        Me.Panel_NAPOVEDA.Name = "Panel_NAPOVEDA"
        Me.Panel_NAPOVEDA.Size = New System.Drawing.Size(70, 110)
        Me.Panel_NAPOVEDA.TabIndex = 57
        '
        'NumericUpDown_POCET_ZAVITOV
        '
        Me.NumericUpDown_POCET_ZAVITOV.DecimalPlaces = 3
        Me.NumericUpDown_POCET_ZAVITOV.Location = New System.Drawing.Point(100, 139)
        Me.NumericUpDown_POCET_ZAVITOV.Name = "NumericUpDown_POCET_ZAVITOV"
        Me.NumericUpDown_POCET_ZAVITOV.Size = New System.Drawing.Size(101, 20)
        Me.NumericUpDown_POCET_ZAVITOV.TabIndex = 55
        Me.NumericUpDown_POCET_ZAVITOV.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label_pocet_stupani
        '
        Me.Label_pocet_stupani.AutoSize = True
        Me.Label_pocet_stupani.ForeColor = System.Drawing.Color.Blue
        Me.Label_pocet_stupani.Location = New System.Drawing.Point(11, 141)
        Me.Label_pocet_stupani.Name = "Label_pocet_stupani"
        Me.Label_pocet_stupani.Size = New System.Drawing.Size(75, 13)
        Me.Label_pocet_stupani.TabIndex = 56
        Me.Label_pocet_stupani.Text = "Počet stupani:"
        '
        'TextBox_popis
        '
        Me.TextBox_popis.Location = New System.Drawing.Point(100, 35)
        Me.TextBox_popis.Name = "TextBox_popis"
        Me.TextBox_popis.Size = New System.Drawing.Size(115, 20)
        Me.TextBox_popis.TabIndex = 52
        Me.TextBox_popis.Text = "FR ZAV"
        '
        'Label_popis
        '
        Me.Label_popis.AutoSize = True
        Me.Label_popis.Location = New System.Drawing.Point(11, 35)
        Me.Label_popis.Name = "Label_popis"
        Me.Label_popis.Size = New System.Drawing.Size(36, 13)
        Me.Label_popis.TabIndex = 51
        Me.Label_popis.Text = "Popis:"
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(14, 305)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(58, 28)
        Me.Button_zrusit.TabIndex = 50
        Me.Button_zrusit.Text = "Zrusiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(73, 204)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(16, 16)
        Me.Panel1.TabIndex = 49
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(73, 264)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(16, 16)
        Me.Panel2.TabIndex = 48
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(225, 305)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(68, 28)
        Me.Button_ok.TabIndex = 45
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Label_zmysel_otacania
        '
        Me.Label_zmysel_otacania.AutoSize = True
        Me.Label_zmysel_otacania.Location = New System.Drawing.Point(65, 185)
        Me.Label_zmysel_otacania.Name = "Label_zmysel_otacania"
        Me.Label_zmysel_otacania.Size = New System.Drawing.Size(87, 13)
        Me.Label_zmysel_otacania.TabIndex = 47
        Me.Label_zmysel_otacania.Text = "Zmysel otačania:"
        '
        'NumericUpDown_PRIEMER
        '
        Me.NumericUpDown_PRIEMER.DecimalPlaces = 3
        Me.NumericUpDown_PRIEMER.Location = New System.Drawing.Point(100, 87)
        Me.NumericUpDown_PRIEMER.Name = "NumericUpDown_PRIEMER"
        Me.NumericUpDown_PRIEMER.Size = New System.Drawing.Size(101, 20)
        Me.NumericUpDown_PRIEMER.TabIndex = 39
        Me.NumericUpDown_PRIEMER.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'ComboBox_OTACANIE_VRETENA
        '
        Me.ComboBox_OTACANIE_VRETENA.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox_OTACANIE_VRETENA.FormattingEnabled = True
        Me.ComboBox_OTACANIE_VRETENA.ItemHeight = 18
        Me.ComboBox_OTACANIE_VRETENA.Items.AddRange(New Object() {"Dopredu", "Dozadu"})
        Me.ComboBox_OTACANIE_VRETENA.Location = New System.Drawing.Point(100, 201)
        Me.ComboBox_OTACANIE_VRETENA.Name = "ComboBox_OTACANIE_VRETENA"
        Me.ComboBox_OTACANIE_VRETENA.Size = New System.Drawing.Size(139, 24)
        Me.ComboBox_OTACANIE_VRETENA.TabIndex = 46
        '
        'Label_priemer
        '
        Me.Label_priemer.AutoSize = True
        Me.Label_priemer.ForeColor = System.Drawing.Color.Green
        Me.Label_priemer.Location = New System.Drawing.Point(11, 89)
        Me.Label_priemer.Name = "Label_priemer"
        Me.Label_priemer.Size = New System.Drawing.Size(45, 13)
        Me.Label_priemer.TabIndex = 40
        Me.Label_priemer.Text = "Priemer:"
        '
        'ComboBox_CHLADENIE
        '
        Me.ComboBox_CHLADENIE.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox_CHLADENIE.FormattingEnabled = True
        Me.ComboBox_CHLADENIE.ItemHeight = 18
        Me.ComboBox_CHLADENIE.Items.AddRange(New Object() {"Ziadne", "Voda", "Vnutorne", "Vzduch"})
        Me.ComboBox_CHLADENIE.Location = New System.Drawing.Point(100, 260)
        Me.ComboBox_CHLADENIE.Name = "ComboBox_CHLADENIE"
        Me.ComboBox_CHLADENIE.Size = New System.Drawing.Size(139, 24)
        Me.ComboBox_CHLADENIE.TabIndex = 41
        '
        'Label_pozicia
        '
        Me.Label_pozicia.AutoSize = True
        Me.Label_pozicia.Location = New System.Drawing.Point(11, 63)
        Me.Label_pozicia.Name = "Label_pozicia"
        Me.Label_pozicia.Size = New System.Drawing.Size(54, 13)
        Me.Label_pozicia.TabIndex = 44
        Me.Label_pozicia.Text = "Pozicia T:"
        '
        'Label_chladenie
        '
        Me.Label_chladenie.AutoSize = True
        Me.Label_chladenie.Location = New System.Drawing.Point(70, 244)
        Me.Label_chladenie.Name = "Label_chladenie"
        Me.Label_chladenie.Size = New System.Drawing.Size(57, 13)
        Me.Label_chladenie.TabIndex = 42
        Me.Label_chladenie.Text = "Chladenie:"
        '
        'NumericUpDown_POZICIA
        '
        Me.NumericUpDown_POZICIA.Location = New System.Drawing.Point(100, 61)
        Me.NumericUpDown_POZICIA.Name = "NumericUpDown_POZICIA"
        Me.NumericUpDown_POZICIA.Size = New System.Drawing.Size(45, 20)
        Me.NumericUpDown_POZICIA.TabIndex = 43
        Me.NumericUpDown_POZICIA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_priemer_stopky
        '
        Me.NumericUpDown_priemer_stopky.DecimalPlaces = 3
        Me.NumericUpDown_priemer_stopky.Location = New System.Drawing.Point(100, 113)
        Me.NumericUpDown_priemer_stopky.Name = "NumericUpDown_priemer_stopky"
        Me.NumericUpDown_priemer_stopky.Size = New System.Drawing.Size(101, 20)
        Me.NumericUpDown_priemer_stopky.TabIndex = 58
        Me.NumericUpDown_priemer_stopky.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_priemer_stopky
        '
        Me.Label_priemer_stopky.AutoSize = True
        Me.Label_priemer_stopky.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_priemer_stopky.Location = New System.Drawing.Point(11, 115)
        Me.Label_priemer_stopky.Name = "Label_priemer_stopky"
        Me.Label_priemer_stopky.Size = New System.Drawing.Size(76, 13)
        Me.Label_priemer_stopky.TabIndex = 59
        Me.Label_priemer_stopky.Text = "Prieme stopky:"
        '
        'Form_NASTROJ_FR_ZAV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(303, 344)
        Me.Controls.Add(Me.NumericUpDown_priemer_stopky)
        Me.Controls.Add(Me.Label_priemer_stopky)
        Me.Controls.Add(Me.Panel_NAPOVEDA)
        Me.Controls.Add(Me.NumericUpDown_POCET_ZAVITOV)
        Me.Controls.Add(Me.Label_pocet_stupani)
        Me.Controls.Add(Me.TextBox_popis)
        Me.Controls.Add(Me.Label_popis)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Label_zmysel_otacania)
        Me.Controls.Add(Me.NumericUpDown_PRIEMER)
        Me.Controls.Add(Me.ComboBox_OTACANIE_VRETENA)
        Me.Controls.Add(Me.Label_priemer)
        Me.Controls.Add(Me.ComboBox_CHLADENIE)
        Me.Controls.Add(Me.Label_pozicia)
        Me.Controls.Add(Me.Label_chladenie)
        Me.Controls.Add(Me.NumericUpDown_POZICIA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_NASTROJ_FR_ZAV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form_NASTROJ_FR_ZAV"
        Me.TopMost = True
        CType(Me.NumericUpDown_POCET_ZAVITOV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PRIEMER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_POZICIA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_priemer_stopky, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel_NAPOVEDA As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_POCET_ZAVITOV As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_pocet_stupani As System.Windows.Forms.Label
    Friend WithEvents TextBox_popis As System.Windows.Forms.TextBox
    Friend WithEvents Label_popis As System.Windows.Forms.Label
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Label_zmysel_otacania As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_PRIEMER As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_OTACANIE_VRETENA As System.Windows.Forms.ComboBox
    Friend WithEvents Label_priemer As System.Windows.Forms.Label
    Friend WithEvents ComboBox_CHLADENIE As System.Windows.Forms.ComboBox
    Friend WithEvents Label_pozicia As System.Windows.Forms.Label
    Friend WithEvents Label_chladenie As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_POZICIA As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_priemer_stopky As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_priemer_stopky As System.Windows.Forms.Label
End Class
