<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KOTA_HODNOTA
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
        Me.NumericUpDown_hodnota_koty = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label_POPIS_HODNOTY = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_hodnota_koty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDown_hodnota_koty
        '
        Me.NumericUpDown_hodnota_koty.DecimalPlaces = 3
        Me.NumericUpDown_hodnota_koty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_hodnota_koty.Location = New System.Drawing.Point(15, 25)
        Me.NumericUpDown_hodnota_koty.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NumericUpDown_hodnota_koty.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NumericUpDown_hodnota_koty.Name = "NumericUpDown_hodnota_koty"
        Me.NumericUpDown_hodnota_koty.Size = New System.Drawing.Size(120, 22)
        Me.NumericUpDown_hodnota_koty.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(146, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 32)
        Me.Panel1.TabIndex = 1
        '
        'Label_POPIS_HODNOTY
        '
        Me.Label_POPIS_HODNOTY.AutoSize = True
        Me.Label_POPIS_HODNOTY.Location = New System.Drawing.Point(12, 9)
        Me.Label_POPIS_HODNOTY.Name = "Label_POPIS_HODNOTY"
        Me.Label_POPIS_HODNOTY.Size = New System.Drawing.Size(77, 13)
        Me.Label_POPIS_HODNOTY.TabIndex = 2
        Me.Label_POPIS_HODNOTY.Text = "Popis hodnoty:"
        '
        'Form_KOTA_HODNOTA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(190, 67)
        Me.Controls.Add(Me.Label_POPIS_HODNOTY)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.NumericUpDown_hodnota_koty)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_KOTA_HODNOTA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Hodnota:"
        Me.TopMost = True
        CType(Me.NumericUpDown_hodnota_koty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NumericUpDown_hodnota_koty As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_POPIS_HODNOTY As System.Windows.Forms.Label
End Class
