<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ZAVADZAM_POSTUP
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
        Me.Label_OPERACIA_LABEL = New System.Windows.Forms.Label()
        Me.Label_operacia = New System.Windows.Forms.Label()
        Me.Label_postup = New System.Windows.Forms.Label()
        Me.Label_POSTUP_LABEL = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'Label_OPERACIA_LABEL
        '
        Me.Label_OPERACIA_LABEL.AutoSize = True
        Me.Label_OPERACIA_LABEL.Location = New System.Drawing.Point(38, 54)
        Me.Label_OPERACIA_LABEL.Name = "Label_OPERACIA_LABEL"
        Me.Label_OPERACIA_LABEL.Size = New System.Drawing.Size(53, 13)
        Me.Label_OPERACIA_LABEL.TabIndex = 0
        Me.Label_OPERACIA_LABEL.Text = "Operácia:"
        '
        'Label_operacia
        '
        Me.Label_operacia.AutoSize = True
        Me.Label_operacia.Location = New System.Drawing.Point(107, 54)
        Me.Label_operacia.Name = "Label_operacia"
        Me.Label_operacia.Size = New System.Drawing.Size(31, 13)
        Me.Label_operacia.TabIndex = 1
        Me.Label_operacia.Text = "xxx..."
        '
        'Label_postup
        '
        Me.Label_postup.AutoSize = True
        Me.Label_postup.Location = New System.Drawing.Point(107, 29)
        Me.Label_postup.Name = "Label_postup"
        Me.Label_postup.Size = New System.Drawing.Size(31, 13)
        Me.Label_postup.TabIndex = 3
        Me.Label_postup.Text = "xxx..."
        '
        'Label_POSTUP_LABEL
        '
        Me.Label_POSTUP_LABEL.AutoSize = True
        Me.Label_POSTUP_LABEL.Location = New System.Drawing.Point(38, 29)
        Me.Label_POSTUP_LABEL.Name = "Label_POSTUP_LABEL"
        Me.Label_POSTUP_LABEL.Size = New System.Drawing.Size(43, 13)
        Me.Label_POSTUP_LABEL.TabIndex = 2
        Me.Label_POSTUP_LABEL.Text = "Postup:"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(41, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 19)
        Me.Panel1.TabIndex = 4
        '
        'Form_ZAVADZAM_POSTUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 120)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label_postup)
        Me.Controls.Add(Me.Label_POSTUP_LABEL)
        Me.Controls.Add(Me.Label_operacia)
        Me.Controls.Add(Me.Label_OPERACIA_LABEL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_ZAVADZAM_POSTUP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zavádzam postup..."
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_OPERACIA_LABEL As System.Windows.Forms.Label
    Friend WithEvents Label_operacia As System.Windows.Forms.Label
    Friend WithEvents Label_postup As System.Windows.Forms.Label
    Friend WithEvents Label_POSTUP_LABEL As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
