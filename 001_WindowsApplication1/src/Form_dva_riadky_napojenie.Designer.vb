<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_dva_riadky_napojenie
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
        Me.Button_P1 = New System.Windows.Forms.Button
        Me.Button_P2 = New System.Windows.Forms.Button
        Me.RadioButton_PRIAMO = New System.Windows.Forms.RadioButton
        Me.RadioButton_OBLUKOM = New System.Windows.Forms.RadioButton
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label_L1_text = New System.Windows.Forms.Label
        Me.label_L2_text = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Button_P1
        '
        Me.Button_P1.Location = New System.Drawing.Point(12, 27)
        Me.Button_P1.Name = "Button_P1"
        Me.Button_P1.Size = New System.Drawing.Size(75, 23)
        Me.Button_P1.TabIndex = 0
        Me.Button_P1.Text = "Priamka 1"
        Me.Button_P1.UseVisualStyleBackColor = True
        '
        'Button_P2
        '
        Me.Button_P2.Location = New System.Drawing.Point(12, 56)
        Me.Button_P2.Name = "Button_P2"
        Me.Button_P2.Size = New System.Drawing.Size(75, 23)
        Me.Button_P2.TabIndex = 1
        Me.Button_P2.Text = "Priamka 2"
        Me.Button_P2.UseVisualStyleBackColor = True
        '
        'RadioButton_PRIAMO
        '
        Me.RadioButton_PRIAMO.AutoSize = True
        Me.RadioButton_PRIAMO.Checked = True
        Me.RadioButton_PRIAMO.Location = New System.Drawing.Point(44, 112)
        Me.RadioButton_PRIAMO.Name = "RadioButton_PRIAMO"
        Me.RadioButton_PRIAMO.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton_PRIAMO.TabIndex = 2
        Me.RadioButton_PRIAMO.TabStop = True
        Me.RadioButton_PRIAMO.Text = "Priamo"
        Me.RadioButton_PRIAMO.UseVisualStyleBackColor = True
        '
        'RadioButton_OBLUKOM
        '
        Me.RadioButton_OBLUKOM.AutoSize = True
        Me.RadioButton_OBLUKOM.Location = New System.Drawing.Point(177, 112)
        Me.RadioButton_OBLUKOM.Name = "RadioButton_OBLUKOM"
        Me.RadioButton_OBLUKOM.Size = New System.Drawing.Size(67, 17)
        Me.RadioButton_OBLUKOM.TabIndex = 3
        Me.RadioButton_OBLUKOM.Text = "Oblúkom"
        Me.RadioButton_OBLUKOM.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(197, 157)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Ok"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 157)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Zrušiť"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label_L1_text
        '
        Me.Label_L1_text.AutoSize = True
        Me.Label_L1_text.Location = New System.Drawing.Point(108, 32)
        Me.Label_L1_text.Name = "Label_L1_text"
        Me.Label_L1_text.Size = New System.Drawing.Size(0, 13)
        Me.Label_L1_text.TabIndex = 6
        '
        'label_L2_text
        '
        Me.label_L2_text.AutoSize = True
        Me.label_L2_text.Location = New System.Drawing.Point(108, 61)
        Me.label_L2_text.Name = "label_L2_text"
        Me.label_L2_text.Size = New System.Drawing.Size(0, 13)
        Me.label_L2_text.TabIndex = 7
        '
        'Form_dva_riadky_napojenie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 193)
        Me.Controls.Add(Me.label_L2_text)
        Me.Controls.Add(Me.Label_L1_text)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.RadioButton_OBLUKOM)
        Me.Controls.Add(Me.RadioButton_PRIAMO)
        Me.Controls.Add(Me.Button_P2)
        Me.Controls.Add(Me.Button_P1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_dva_riadky_napojenie"
        Me.Text = "Dva riadky napojenie"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_P1 As System.Windows.Forms.Button
    Friend WithEvents Button_P2 As System.Windows.Forms.Button
    Friend WithEvents RadioButton_PRIAMO As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_OBLUKOM As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label_L1_text As System.Windows.Forms.Label
    Friend WithEvents label_L2_text As System.Windows.Forms.Label
End Class
