<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_rozdelit_priamku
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
        Me.CheckBox_ponechat_tvoriaci_prvok = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton_vlozit_body = New System.Windows.Forms.RadioButton()
        Me.RadioButton_segmentovat_na_priamky = New System.Windows.Forms.RadioButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_POCET_SEGMENTOV = New System.Windows.Forms.NumericUpDown()
        CType(Me.NumericUpDown_POCET_SEGMENTOV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckBox_ponechat_tvoriaci_prvok
        '
        Me.CheckBox_ponechat_tvoriaci_prvok.AutoSize = True
        Me.CheckBox_ponechat_tvoriaci_prvok.Checked = True
        Me.CheckBox_ponechat_tvoriaci_prvok.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_ponechat_tvoriaci_prvok.Location = New System.Drawing.Point(14, 190)
        Me.CheckBox_ponechat_tvoriaci_prvok.Name = "CheckBox_ponechat_tvoriaci_prvok"
        Me.CheckBox_ponechat_tvoriaci_prvok.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox_ponechat_tvoriaci_prvok.TabIndex = 20
        Me.CheckBox_ponechat_tvoriaci_prvok.Text = "Ponechať tvoriaci prvok"
        Me.CheckBox_ponechat_tvoriaci_prvok.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(56, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Znovu určiť priamku"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(14, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 17
        '
        'RadioButton_vlozit_body
        '
        Me.RadioButton_vlozit_body.AutoSize = True
        Me.RadioButton_vlozit_body.Location = New System.Drawing.Point(14, 119)
        Me.RadioButton_vlozit_body.Name = "RadioButton_vlozit_body"
        Me.RadioButton_vlozit_body.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton_vlozit_body.TabIndex = 16
        Me.RadioButton_vlozit_body.Text = "Vložiť body"
        Me.RadioButton_vlozit_body.UseVisualStyleBackColor = True
        '
        'RadioButton_segmentovat_na_priamky
        '
        Me.RadioButton_segmentovat_na_priamky.AutoSize = True
        Me.RadioButton_segmentovat_na_priamky.Checked = True
        Me.RadioButton_segmentovat_na_priamky.Location = New System.Drawing.Point(14, 96)
        Me.RadioButton_segmentovat_na_priamky.Name = "RadioButton_segmentovat_na_priamky"
        Me.RadioButton_segmentovat_na_priamky.Size = New System.Drawing.Size(142, 17)
        Me.RadioButton_segmentovat_na_priamky.TabIndex = 15
        Me.RadioButton_segmentovat_na_priamky.TabStop = True
        Me.RadioButton_segmentovat_na_priamky.Text = "Segmentovat na priamky"
        Me.RadioButton_segmentovat_na_priamky.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(153, 225)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(121, 24)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(14, 225)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 24)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Zrušiť"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Počet segmetov"
        '
        'NumericUpDown_POCET_SEGMENTOV
        '
        Me.NumericUpDown_POCET_SEGMENTOV.Location = New System.Drawing.Point(116, 14)
        Me.NumericUpDown_POCET_SEGMENTOV.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_POCET_SEGMENTOV.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_POCET_SEGMENTOV.Name = "NumericUpDown_POCET_SEGMENTOV"
        Me.NumericUpDown_POCET_SEGMENTOV.Size = New System.Drawing.Size(78, 20)
        Me.NumericUpDown_POCET_SEGMENTOV.TabIndex = 11
        Me.NumericUpDown_POCET_SEGMENTOV.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Form_rozdelit_priamku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.CheckBox_ponechat_tvoriaci_prvok)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.RadioButton_vlozit_body)
        Me.Controls.Add(Me.RadioButton_segmentovat_na_priamky)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDown_POCET_SEGMENTOV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_rozdelit_priamku"
        Me.Text = "Rozdelit priamku"
        Me.TopMost = True
        CType(Me.NumericUpDown_POCET_SEGMENTOV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox_ponechat_tvoriaci_prvok As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton_vlozit_body As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_segmentovat_na_priamky As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_POCET_SEGMENTOV As System.Windows.Forms.NumericUpDown
End Class
