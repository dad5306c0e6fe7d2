<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_POCITADLO_RIADKOV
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
        Me.Label_riadok = New System.Windows.Forms.Label()
        Me.Label_popis_cislovania = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_riadok
        '
        Me.Label_riadok.AutoSize = True
        Me.Label_riadok.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label_riadok.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_riadok.ForeColor = System.Drawing.Color.Black
        Me.Label_riadok.Location = New System.Drawing.Point(12, 28)
        Me.Label_riadok.Name = "Label_riadok"
        Me.Label_riadok.Size = New System.Drawing.Size(23, 23)
        Me.Label_riadok.TabIndex = 1
        Me.Label_riadok.Text = "0"
        '
        'Label_popis_cislovania
        '
        Me.Label_popis_cislovania.AutoSize = True
        Me.Label_popis_cislovania.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label_popis_cislovania.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_popis_cislovania.ForeColor = System.Drawing.Color.Black
        Me.Label_popis_cislovania.Location = New System.Drawing.Point(12, 5)
        Me.Label_popis_cislovania.Name = "Label_popis_cislovania"
        Me.Label_popis_cislovania.Size = New System.Drawing.Size(68, 18)
        Me.Label_popis_cislovania.TabIndex = 2
        Me.Label_popis_cislovania.Text = "String"
        '
        'Form_POCITADLO_RIADKOV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ClientSize = New System.Drawing.Size(200, 55)
        Me.Controls.Add(Me.Label_popis_cislovania)
        Me.Controls.Add(Me.Label_riadok)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Form_POCITADLO_RIADKOV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Riadok"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_riadok As Label
    Friend WithEvents Label_popis_cislovania As Label
End Class
