<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_set_encoding_output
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
        Me.ComboBox_typ_kodovania = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label_koncovka_suboru = New System.Windows.Forms.Label()
        Me.ComboBox_koncovka_suboru = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout
        '
        'ComboBox_typ_kodovania
        '
        Me.ComboBox_typ_kodovania.FormattingEnabled = true
        Me.ComboBox_typ_kodovania.Location = New System.Drawing.Point(34, 37)
        Me.ComboBox_typ_kodovania.Name = "ComboBox_typ_kodovania"
        Me.ComboBox_typ_kodovania.Size = New System.Drawing.Size(138, 21)
        Me.ComboBox_typ_kodovania.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(31, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Coding type:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(253, 180)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Save As"
        Me.Button1.UseVisualStyleBackColor = true
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(34, 180)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = true
        '
        'Label_koncovka_suboru
        '
        Me.Label_koncovka_suboru.AutoSize = true
        Me.Label_koncovka_suboru.Location = New System.Drawing.Point(31, 106)
        Me.Label_koncovka_suboru.Name = "Label_koncovka_suboru"
        Me.Label_koncovka_suboru.Size = New System.Drawing.Size(76, 13)
        Me.Label_koncovka_suboru.TabIndex = 7
        Me.Label_koncovka_suboru.Text = "File externision"
        '
        'ComboBox_koncovka_suboru
        '
        Me.ComboBox_koncovka_suboru.FormattingEnabled = true
        Me.ComboBox_koncovka_suboru.Location = New System.Drawing.Point(34, 122)
        Me.ComboBox_koncovka_suboru.Name = "ComboBox_koncovka_suboru"
        Me.ComboBox_koncovka_suboru.Size = New System.Drawing.Size(138, 21)
        Me.ComboBox_koncovka_suboru.TabIndex = 5
        '
        'Form_set_encoding_output
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 215)
        Me.Controls.Add(Me.Label_koncovka_suboru)
        Me.Controls.Add(Me.ComboBox_koncovka_suboru)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_typ_kodovania)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_set_encoding_output"
        Me.Text = "Setting file output:"
        Me.TopMost = true
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ComboBox_typ_kodovania As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label_koncovka_suboru As System.Windows.Forms.Label
    Friend WithEvents ComboBox_koncovka_suboru As System.Windows.Forms.ComboBox
End Class
