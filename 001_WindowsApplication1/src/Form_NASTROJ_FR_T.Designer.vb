<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NASTROJ_FR_T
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
        Me.TextBox_popis = New System.Windows.Forms.TextBox()
        Me.Label_popis = New System.Windows.Forms.Label()
        Me.Button_zrusit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Label_zmysel_vretena = New System.Windows.Forms.Label()
        Me.NumericUpDown_PRIEMER = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_OTACANIE_VRETENA = New System.Windows.Forms.ComboBox()
        Me.Label_priemer = New System.Windows.Forms.Label()
        Me.ComboBox_CHLADENIE = New System.Windows.Forms.ComboBox()
        Me.Label_pozicia = New System.Windows.Forms.Label()
        Me.Label_chladenie = New System.Windows.Forms.Label()
        Me.NumericUpDown_POZICIA = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_PRIEMER_STOPKY = New System.Windows.Forms.NumericUpDown()
        Me.Label_priemer_stopky = New System.Windows.Forms.Label()
        Me.NumericUpDown_DLZKA_OSTRIA = New System.Windows.Forms.NumericUpDown()
        Me.Label_dlzka_ostria = New System.Windows.Forms.Label()
        Me.Panel_NAPOVEDA = New System.Windows.Forms.Panel()
        CType(Me.NumericUpDown_PRIEMER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_POZICIA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PRIEMER_STOPKY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DLZKA_OSTRIA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox_popis
        '
        Me.TextBox_popis.Location = New System.Drawing.Point(99, 44)
        Me.TextBox_popis.Name = "TextBox_popis"
        Me.TextBox_popis.Size = New System.Drawing.Size(115, 20)
        Me.TextBox_popis.TabIndex = 33
        Me.TextBox_popis.Text = "FR T"
        '
        'Label_popis
        '
        Me.Label_popis.AutoSize = True
        Me.Label_popis.Location = New System.Drawing.Point(17, 46)
        Me.Label_popis.Name = "Label_popis"
        Me.Label_popis.Size = New System.Drawing.Size(36, 13)
        Me.Label_popis.TabIndex = 32
        Me.Label_popis.Text = "Popis:"
        '
        'Button_zrusit
        '
        Me.Button_zrusit.Location = New System.Drawing.Point(12, 298)
        Me.Button_zrusit.Name = "Button_zrusit"
        Me.Button_zrusit.Size = New System.Drawing.Size(58, 28)
        Me.Button_zrusit.TabIndex = 31
        Me.Button_zrusit.Text = "Zrusiť"
        Me.Button_zrusit.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(74, 201)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(16, 16)
        Me.Panel1.TabIndex = 30
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(74, 261)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(16, 16)
        Me.Panel2.TabIndex = 29
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(220, 298)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(68, 28)
        Me.Button_ok.TabIndex = 26
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Label_zmysel_vretena
        '
        Me.Label_zmysel_vretena.AutoSize = True
        Me.Label_zmysel_vretena.Location = New System.Drawing.Point(66, 182)
        Me.Label_zmysel_vretena.Name = "Label_zmysel_vretena"
        Me.Label_zmysel_vretena.Size = New System.Drawing.Size(87, 13)
        Me.Label_zmysel_vretena.TabIndex = 28
        Me.Label_zmysel_vretena.Text = "Zmysel otačania:"
        '
        'NumericUpDown_PRIEMER
        '
        Me.NumericUpDown_PRIEMER.DecimalPlaces = 3
        Me.NumericUpDown_PRIEMER.Location = New System.Drawing.Point(99, 96)
        Me.NumericUpDown_PRIEMER.Name = "NumericUpDown_PRIEMER"
        Me.NumericUpDown_PRIEMER.Size = New System.Drawing.Size(101, 20)
        Me.NumericUpDown_PRIEMER.TabIndex = 20
        Me.NumericUpDown_PRIEMER.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'ComboBox_OTACANIE_VRETENA
        '
        Me.ComboBox_OTACANIE_VRETENA.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox_OTACANIE_VRETENA.FormattingEnabled = True
        Me.ComboBox_OTACANIE_VRETENA.ItemHeight = 18
        Me.ComboBox_OTACANIE_VRETENA.Items.AddRange(New Object() {"Dopredu", "Dozadu"})
        Me.ComboBox_OTACANIE_VRETENA.Location = New System.Drawing.Point(101, 198)
        Me.ComboBox_OTACANIE_VRETENA.Name = "ComboBox_OTACANIE_VRETENA"
        Me.ComboBox_OTACANIE_VRETENA.Size = New System.Drawing.Size(139, 24)
        Me.ComboBox_OTACANIE_VRETENA.TabIndex = 27
        '
        'Label_priemer
        '
        Me.Label_priemer.AutoSize = True
        Me.Label_priemer.ForeColor = System.Drawing.Color.Blue
        Me.Label_priemer.Location = New System.Drawing.Point(17, 98)
        Me.Label_priemer.Name = "Label_priemer"
        Me.Label_priemer.Size = New System.Drawing.Size(45, 13)
        Me.Label_priemer.TabIndex = 21
        Me.Label_priemer.Text = "Priemer:"
        '
        'ComboBox_CHLADENIE
        '
        Me.ComboBox_CHLADENIE.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox_CHLADENIE.FormattingEnabled = True
        Me.ComboBox_CHLADENIE.ItemHeight = 18
        Me.ComboBox_CHLADENIE.Items.AddRange(New Object() {"Ziadne", "Voda", "Vnutorne", "Vzduch"})
        Me.ComboBox_CHLADENIE.Location = New System.Drawing.Point(101, 257)
        Me.ComboBox_CHLADENIE.Name = "ComboBox_CHLADENIE"
        Me.ComboBox_CHLADENIE.Size = New System.Drawing.Size(139, 24)
        Me.ComboBox_CHLADENIE.TabIndex = 22
        '
        'Label_pozicia
        '
        Me.Label_pozicia.AutoSize = True
        Me.Label_pozicia.Location = New System.Drawing.Point(17, 72)
        Me.Label_pozicia.Name = "Label_pozicia"
        Me.Label_pozicia.Size = New System.Drawing.Size(54, 13)
        Me.Label_pozicia.TabIndex = 25
        Me.Label_pozicia.Text = "Pozicia T:"
        '
        'Label_chladenie
        '
        Me.Label_chladenie.AutoSize = True
        Me.Label_chladenie.Location = New System.Drawing.Point(71, 241)
        Me.Label_chladenie.Name = "Label_chladenie"
        Me.Label_chladenie.Size = New System.Drawing.Size(57, 13)
        Me.Label_chladenie.TabIndex = 23
        Me.Label_chladenie.Text = "Chladenie:"
        '
        'NumericUpDown_POZICIA
        '
        Me.NumericUpDown_POZICIA.Location = New System.Drawing.Point(99, 70)
        Me.NumericUpDown_POZICIA.Name = "NumericUpDown_POZICIA"
        Me.NumericUpDown_POZICIA.Size = New System.Drawing.Size(45, 20)
        Me.NumericUpDown_POZICIA.TabIndex = 24
        Me.NumericUpDown_POZICIA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_PRIEMER_STOPKY
        '
        Me.NumericUpDown_PRIEMER_STOPKY.DecimalPlaces = 3
        Me.NumericUpDown_PRIEMER_STOPKY.Location = New System.Drawing.Point(99, 122)
        Me.NumericUpDown_PRIEMER_STOPKY.Name = "NumericUpDown_PRIEMER_STOPKY"
        Me.NumericUpDown_PRIEMER_STOPKY.Size = New System.Drawing.Size(101, 20)
        Me.NumericUpDown_PRIEMER_STOPKY.TabIndex = 34
        Me.NumericUpDown_PRIEMER_STOPKY.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label_priemer_stopky
        '
        Me.Label_priemer_stopky.AutoSize = True
        Me.Label_priemer_stopky.ForeColor = System.Drawing.Color.Green
        Me.Label_priemer_stopky.Location = New System.Drawing.Point(17, 124)
        Me.Label_priemer_stopky.Name = "Label_priemer_stopky"
        Me.Label_priemer_stopky.Size = New System.Drawing.Size(76, 13)
        Me.Label_priemer_stopky.TabIndex = 35
        Me.Label_priemer_stopky.Text = "Priemer stopky"
        '
        'NumericUpDown_DLZKA_OSTRIA
        '
        Me.NumericUpDown_DLZKA_OSTRIA.DecimalPlaces = 3
        Me.NumericUpDown_DLZKA_OSTRIA.Location = New System.Drawing.Point(99, 148)
        Me.NumericUpDown_DLZKA_OSTRIA.Name = "NumericUpDown_DLZKA_OSTRIA"
        Me.NumericUpDown_DLZKA_OSTRIA.Size = New System.Drawing.Size(101, 20)
        Me.NumericUpDown_DLZKA_OSTRIA.TabIndex = 36
        Me.NumericUpDown_DLZKA_OSTRIA.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label_dlzka_ostria
        '
        Me.Label_dlzka_ostria.AutoSize = True
        Me.Label_dlzka_ostria.ForeColor = System.Drawing.Color.Red
        Me.Label_dlzka_ostria.Location = New System.Drawing.Point(17, 150)
        Me.Label_dlzka_ostria.Name = "Label_dlzka_ostria"
        Me.Label_dlzka_ostria.Size = New System.Drawing.Size(62, 13)
        Me.Label_dlzka_ostria.TabIndex = 37
        Me.Label_dlzka_ostria.Text = "Dlžka ostria"
        '
        'Panel_NAPOVEDA
        '
        Me.Panel_NAPOVEDA.Location = New System.Drawing.Point(222, 70)
        Me.Panel_NAPOVEDA.Name = "Panel_NAPOVEDA"
        Me.Panel_NAPOVEDA.Size = New System.Drawing.Size(70, 110)
        Me.Panel_NAPOVEDA.TabIndex = 38
        '
        'Form_NASTROJ_FR_T
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 341)
        Me.Controls.Add(Me.Panel_NAPOVEDA)
        Me.Controls.Add(Me.NumericUpDown_DLZKA_OSTRIA)
        Me.Controls.Add(Me.Label_dlzka_ostria)
        Me.Controls.Add(Me.NumericUpDown_PRIEMER_STOPKY)
        Me.Controls.Add(Me.Label_priemer_stopky)
        Me.Controls.Add(Me.TextBox_popis)
        Me.Controls.Add(Me.Label_popis)
        Me.Controls.Add(Me.Button_zrusit)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Label_zmysel_vretena)
        Me.Controls.Add(Me.NumericUpDown_PRIEMER)
        Me.Controls.Add(Me.ComboBox_OTACANIE_VRETENA)
        Me.Controls.Add(Me.Label_priemer)
        Me.Controls.Add(Me.ComboBox_CHLADENIE)
        Me.Controls.Add(Me.Label_pozicia)
        Me.Controls.Add(Me.Label_chladenie)
        Me.Controls.Add(Me.NumericUpDown_POZICIA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_NASTROJ_FR_T"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form_NASTROJ_FR_T"
        Me.TopMost = True
        CType(Me.NumericUpDown_PRIEMER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_POZICIA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PRIEMER_STOPKY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DLZKA_OSTRIA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_popis As System.Windows.Forms.TextBox
    Friend WithEvents Label_popis As System.Windows.Forms.Label
    Friend WithEvents Button_zrusit As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Label_zmysel_vretena As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_PRIEMER As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_OTACANIE_VRETENA As System.Windows.Forms.ComboBox
    Friend WithEvents Label_priemer As System.Windows.Forms.Label
    Friend WithEvents ComboBox_CHLADENIE As System.Windows.Forms.ComboBox
    Friend WithEvents Label_pozicia As System.Windows.Forms.Label
    Friend WithEvents Label_chladenie As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_POZICIA As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_PRIEMER_STOPKY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_priemer_stopky As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_DLZKA_OSTRIA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_dlzka_ostria As System.Windows.Forms.Label
    Friend WithEvents Panel_NAPOVEDA As System.Windows.Forms.Panel
End Class
