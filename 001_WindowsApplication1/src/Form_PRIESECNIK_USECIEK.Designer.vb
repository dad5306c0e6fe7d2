<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PRIESECNIK_USECIEK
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.panel_farba_priesecniku = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tlacitko_inak = New System.Windows.Forms.Button()
        Me.RadioButton_ostrihat_usecky = New System.Windows.Forms.RadioButton()
        Me.RadioButton_vloz_body = New System.Windows.Forms.RadioButton()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(14, 13)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox1.Size = New System.Drawing.Size(466, 214)
        Me.ListBox1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(335, 334)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(146, 27)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(14, 334)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(146, 27)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Zrušiť"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.panel_farba_priesecniku)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tlacitko_inak)
        Me.GroupBox1.Controls.Add(Me.RadioButton_ostrihat_usecky)
        Me.GroupBox1.Controls.Add(Me.RadioButton_vloz_body)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 235)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(467, 93)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nastavenie:"
        '
        'panel_farba_priesecniku
        '
        Me.panel_farba_priesecniku.BackColor = System.Drawing.Color.RoyalBlue
        Me.panel_farba_priesecniku.Location = New System.Drawing.Point(321, 29)
        Me.panel_farba_priesecniku.Name = "panel_farba_priesecniku"
        Me.panel_farba_priesecniku.Size = New System.Drawing.Size(44, 22)
        Me.panel_farba_priesecniku.TabIndex = 5
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(190, 29)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(123, 20)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "priesecnik001"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(135, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Názov:"
        '
        'tlacitko_inak
        '
        Me.tlacitko_inak.Location = New System.Drawing.Point(190, 53)
        Me.tlacitko_inak.Name = "tlacitko_inak"
        Me.tlacitko_inak.Size = New System.Drawing.Size(124, 22)
        Me.tlacitko_inak.TabIndex = 2
        Me.tlacitko_inak.Text = "inak"
        Me.tlacitko_inak.UseVisualStyleBackColor = True
        '
        'RadioButton_ostrihat_usecky
        '
        Me.RadioButton_ostrihat_usecky.AutoSize = True
        Me.RadioButton_ostrihat_usecky.Location = New System.Drawing.Point(20, 55)
        Me.RadioButton_ostrihat_usecky.Name = "RadioButton_ostrihat_usecky"
        Me.RadioButton_ostrihat_usecky.Size = New System.Drawing.Size(130, 18)
        Me.RadioButton_ostrihat_usecky.TabIndex = 1
        Me.RadioButton_ostrihat_usecky.TabStop = True
        Me.RadioButton_ostrihat_usecky.Text = "Ostrihať usečky"
        Me.RadioButton_ostrihat_usecky.UseVisualStyleBackColor = True
        '
        'RadioButton_vloz_body
        '
        Me.RadioButton_vloz_body.AutoSize = True
        Me.RadioButton_vloz_body.Checked = True
        Me.RadioButton_vloz_body.Location = New System.Drawing.Point(20, 30)
        Me.RadioButton_vloz_body.Name = "RadioButton_vloz_body"
        Me.RadioButton_vloz_body.Size = New System.Drawing.Size(144, 18)
        Me.RadioButton_vloz_body.TabIndex = 0
        Me.RadioButton_vloz_body.TabStop = True
        Me.RadioButton_vloz_body.Text = "Iba vložiť bod(y)"
        Me.RadioButton_vloz_body.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(167, 334)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 27)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Zrušiť výber"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Form_PRIESECNIK_USECIEK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 367)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBox1)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_PRIESECNIK_USECIEK"
        Me.Text = "Priesecnik medzi dvoma useckami"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents panel_farba_priesecniku As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tlacitko_inak As System.Windows.Forms.Button
    Friend WithEvents RadioButton_ostrihat_usecky As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_vloz_body As System.Windows.Forms.RadioButton
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
