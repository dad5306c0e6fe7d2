<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2_linearne_pole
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NumericUpDown_MNOZSTVO = New System.Windows.Forms.NumericUpDown()
        Me.Label_text_mnozstvo = New System.Windows.Forms.Label()
        Me.Label_text_rozstup = New System.Windows.Forms.Label()
        Me.NumericUpDown_ROZSTUP = New System.Windows.Forms.NumericUpDown()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_ZRUSIT = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_MNOZSTVO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ROZSTUP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(12, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 0
        '
        'NumericUpDown_MNOZSTVO
        '
        Me.NumericUpDown_MNOZSTVO.Location = New System.Drawing.Point(74, 59)
        Me.NumericUpDown_MNOZSTVO.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_MNOZSTVO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_MNOZSTVO.Name = "NumericUpDown_MNOZSTVO"
        Me.NumericUpDown_MNOZSTVO.Size = New System.Drawing.Size(83, 20)
        Me.NumericUpDown_MNOZSTVO.TabIndex = 2
        Me.NumericUpDown_MNOZSTVO.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label_text_mnozstvo
        '
        Me.Label_text_mnozstvo.AutoSize = True
        Me.Label_text_mnozstvo.Location = New System.Drawing.Point(12, 61)
        Me.Label_text_mnozstvo.Name = "Label_text_mnozstvo"
        Me.Label_text_mnozstvo.Size = New System.Drawing.Size(56, 13)
        Me.Label_text_mnozstvo.TabIndex = 3
        Me.Label_text_mnozstvo.Text = "Množstvo:"
        '
        'Label_text_rozstup
        '
        Me.Label_text_rozstup.AutoSize = True
        Me.Label_text_rozstup.Location = New System.Drawing.Point(12, 87)
        Me.Label_text_rozstup.Name = "Label_text_rozstup"
        Me.Label_text_rozstup.Size = New System.Drawing.Size(49, 13)
        Me.Label_text_rozstup.TabIndex = 5
        Me.Label_text_rozstup.Text = "Rozstup:"
        '
        'NumericUpDown_ROZSTUP
        '
        Me.NumericUpDown_ROZSTUP.DecimalPlaces = 10
        Me.NumericUpDown_ROZSTUP.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_ROZSTUP.Location = New System.Drawing.Point(74, 85)
        Me.NumericUpDown_ROZSTUP.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_ROZSTUP.Name = "NumericUpDown_ROZSTUP"
        Me.NumericUpDown_ROZSTUP.Size = New System.Drawing.Size(132, 20)
        Me.NumericUpDown_ROZSTUP.TabIndex = 4
        Me.NumericUpDown_ROZSTUP.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(160, 111)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(46, 25)
        Me.Button_OK.TabIndex = 6
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_ZRUSIT
        '
        Me.Button_ZRUSIT.Location = New System.Drawing.Point(12, 111)
        Me.Button_ZRUSIT.Name = "Button_ZRUSIT"
        Me.Button_ZRUSIT.Size = New System.Drawing.Size(46, 25)
        Me.Button_ZRUSIT.TabIndex = 7
        Me.Button_ZRUSIT.Text = "Zrušiť"
        Me.Button_ZRUSIT.UseVisualStyleBackColor = True
        '
        'Form2_linearne_pole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(219, 144)
        Me.Controls.Add(Me.Button_ZRUSIT)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_text_rozstup)
        Me.Controls.Add(Me.NumericUpDown_ROZSTUP)
        Me.Controls.Add(Me.Label_text_mnozstvo)
        Me.Controls.Add(Me.NumericUpDown_MNOZSTVO)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form2_linearne_pole"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Linearne pole"
        Me.TopMost = True
        CType(Me.NumericUpDown_MNOZSTVO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ROZSTUP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_MNOZSTVO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_text_mnozstvo As System.Windows.Forms.Label
    Friend WithEvents Label_text_rozstup As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ROZSTUP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_ZRUSIT As System.Windows.Forms.Button
End Class
