<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_obluk_useckou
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_polomer = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_rozstup_uhol = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_polomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_rozstup_uhol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Polomer:"
        '
        'NumericUpDown_polomer
        '
        Me.NumericUpDown_polomer.DecimalPlaces = 3
        Me.NumericUpDown_polomer.Location = New System.Drawing.Point(139, 37)
        Me.NumericUpDown_polomer.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_polomer.Name = "NumericUpDown_polomer"
        Me.NumericUpDown_polomer.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_polomer.TabIndex = 1
        Me.NumericUpDown_polomer.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'NumericUpDown_rozstup_uhol
        '
        Me.NumericUpDown_rozstup_uhol.DecimalPlaces = 3
        Me.NumericUpDown_rozstup_uhol.Location = New System.Drawing.Point(139, 63)
        Me.NumericUpDown_rozstup_uhol.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_rozstup_uhol.Name = "NumericUpDown_rozstup_uhol"
        Me.NumericUpDown_rozstup_uhol.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_rozstup_uhol.TabIndex = 2
        Me.NumericUpDown_rozstup_uhol.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Rozstupový uhol:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(176, 99)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 25)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 99)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 25)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Zrušiť"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Form_obluk_useckou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 141)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown_rozstup_uhol)
        Me.Controls.Add(Me.NumericUpDown_polomer)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_obluk_useckou"
        Me.Text = "Oblúk úsečkou:"
        Me.TopMost = True
        CType(Me.NumericUpDown_polomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_rozstup_uhol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_polomer As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_rozstup_uhol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
