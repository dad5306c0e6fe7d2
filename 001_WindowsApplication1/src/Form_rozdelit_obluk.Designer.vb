<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_rozdelit_obluk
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
        Me.NumericUpDown_POCET_SEGMENTOV = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.RadioButton_segmentovat_na_priamky = New System.Windows.Forms.RadioButton()
        Me.RadioButton_vlozit_body = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadioButton_rozdelit_na_obluky = New System.Windows.Forms.RadioButton()
        Me.CheckBox_ponechat_tvoriaci_prvok = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown_POCET_SEGMENTOV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDown_POCET_SEGMENTOV
        '
        Me.NumericUpDown_POCET_SEGMENTOV.Location = New System.Drawing.Point(114, 12)
        Me.NumericUpDown_POCET_SEGMENTOV.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_POCET_SEGMENTOV.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_POCET_SEGMENTOV.Name = "NumericUpDown_POCET_SEGMENTOV"
        Me.NumericUpDown_POCET_SEGMENTOV.Size = New System.Drawing.Size(78, 20)
        Me.NumericUpDown_POCET_SEGMENTOV.TabIndex = 0
        Me.NumericUpDown_POCET_SEGMENTOV.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Počet segmetov"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 223)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 24)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Zrušiť"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(151, 223)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(121, 24)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RadioButton_segmentovat_na_priamky
        '
        Me.RadioButton_segmentovat_na_priamky.AutoSize = True
        Me.RadioButton_segmentovat_na_priamky.Checked = True
        Me.RadioButton_segmentovat_na_priamky.Location = New System.Drawing.Point(12, 94)
        Me.RadioButton_segmentovat_na_priamky.Name = "RadioButton_segmentovat_na_priamky"
        Me.RadioButton_segmentovat_na_priamky.Size = New System.Drawing.Size(142, 17)
        Me.RadioButton_segmentovat_na_priamky.TabIndex = 4
        Me.RadioButton_segmentovat_na_priamky.TabStop = True
        Me.RadioButton_segmentovat_na_priamky.Text = "Segmentovat na priamky"
        Me.RadioButton_segmentovat_na_priamky.UseVisualStyleBackColor = True
        '
        'RadioButton_vlozit_body
        '
        Me.RadioButton_vlozit_body.AutoSize = True
        Me.RadioButton_vlozit_body.Location = New System.Drawing.Point(12, 117)
        Me.RadioButton_vlozit_body.Name = "RadioButton_vlozit_body"
        Me.RadioButton_vlozit_body.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton_vlozit_body.TabIndex = 5
        Me.RadioButton_vlozit_body.Text = "Vložiť body"
        Me.RadioButton_vlozit_body.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(12, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(54, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Znovu určiť oblúk"
        '
        'RadioButton_rozdelit_na_obluky
        '
        Me.RadioButton_rozdelit_na_obluky.AutoSize = True
        Me.RadioButton_rozdelit_na_obluky.Location = New System.Drawing.Point(12, 140)
        Me.RadioButton_rozdelit_na_obluky.Name = "RadioButton_rozdelit_na_obluky"
        Me.RadioButton_rozdelit_na_obluky.Size = New System.Drawing.Size(113, 17)
        Me.RadioButton_rozdelit_na_obluky.TabIndex = 9
        Me.RadioButton_rozdelit_na_obluky.Text = "Rozdeliť na oblúky"
        Me.RadioButton_rozdelit_na_obluky.UseVisualStyleBackColor = True
        '
        'CheckBox_ponechat_tvoriaci_prvok
        '
        Me.CheckBox_ponechat_tvoriaci_prvok.AutoSize = True
        Me.CheckBox_ponechat_tvoriaci_prvok.Checked = True
        Me.CheckBox_ponechat_tvoriaci_prvok.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_ponechat_tvoriaci_prvok.Location = New System.Drawing.Point(12, 188)
        Me.CheckBox_ponechat_tvoriaci_prvok.Name = "CheckBox_ponechat_tvoriaci_prvok"
        Me.CheckBox_ponechat_tvoriaci_prvok.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox_ponechat_tvoriaci_prvok.TabIndex = 10
        Me.CheckBox_ponechat_tvoriaci_prvok.Text = "Ponechať tvoriaci prvok"
        Me.CheckBox_ponechat_tvoriaci_prvok.UseVisualStyleBackColor = True
        '
        'Form_rozdelit_obluk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 259)
        Me.Controls.Add(Me.CheckBox_ponechat_tvoriaci_prvok)
        Me.Controls.Add(Me.RadioButton_rozdelit_na_obluky)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.RadioButton_vlozit_body)
        Me.Controls.Add(Me.RadioButton_segmentovat_na_priamky)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDown_POCET_SEGMENTOV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_rozdelit_obluk"
        Me.Text = "Rozdelit oblúk"
        Me.TopMost = True
        CType(Me.NumericUpDown_POCET_SEGMENTOV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NumericUpDown_POCET_SEGMENTOV As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents RadioButton_segmentovat_na_priamky As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_vlozit_body As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_rozdelit_na_obluky As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_ponechat_tvoriaci_prvok As System.Windows.Forms.CheckBox
End Class
