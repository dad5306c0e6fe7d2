<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_n_hran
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
        Me.Label_pocet_vrcholov = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_N_HRAN_TYP1 = New System.Windows.Forms.Panel()
        Me.Panel_N_HRAN_TYP2 = New System.Windows.Forms.Panel()
        Me.CheckBox_interna_k = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox_externa_k = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_pocet_vrcholov
        '
        Me.Label_pocet_vrcholov.AutoSize = True
        Me.Label_pocet_vrcholov.Location = New System.Drawing.Point(9, 174)
        Me.Label_pocet_vrcholov.Name = "Label_pocet_vrcholov"
        Me.Label_pocet_vrcholov.Size = New System.Drawing.Size(59, 13)
        Me.Label_pocet_vrcholov.TabIndex = 0
        Me.Label_pocet_vrcholov.Text = "Počet hran"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(100, 172)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown1.TabIndex = 2
        Me.NumericUpDown1.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Panel_N_HRAN_TYP1
        '
        Me.Panel_N_HRAN_TYP1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_N_HRAN_TYP1.Location = New System.Drawing.Point(12, 12)
        Me.Panel_N_HRAN_TYP1.Name = "Panel_N_HRAN_TYP1"
        Me.Panel_N_HRAN_TYP1.Size = New System.Drawing.Size(32, 32)
        Me.Panel_N_HRAN_TYP1.TabIndex = 39
        '
        'Panel_N_HRAN_TYP2
        '
        Me.Panel_N_HRAN_TYP2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_N_HRAN_TYP2.Location = New System.Drawing.Point(50, 12)
        Me.Panel_N_HRAN_TYP2.Name = "Panel_N_HRAN_TYP2"
        Me.Panel_N_HRAN_TYP2.Size = New System.Drawing.Size(32, 32)
        Me.Panel_N_HRAN_TYP2.TabIndex = 39
        '
        'CheckBox_interna_k
        '
        Me.CheckBox_interna_k.AutoSize = True
        Me.CheckBox_interna_k.Checked = True
        Me.CheckBox_interna_k.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_interna_k.Location = New System.Drawing.Point(12, 101)
        Me.CheckBox_interna_k.Name = "CheckBox_interna_k"
        Me.CheckBox_interna_k.Size = New System.Drawing.Size(141, 17)
        Me.CheckBox_interna_k.TabIndex = 40
        Me.CheckBox_interna_k.Text = "Vložiť aj internú kružnicu"
        Me.CheckBox_interna_k.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(7, 214)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Zrušiť"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox_externa_k
        '
        Me.CheckBox_externa_k.AutoSize = True
        Me.CheckBox_externa_k.Location = New System.Drawing.Point(12, 78)
        Me.CheckBox_externa_k.Name = "CheckBox_externa_k"
        Me.CheckBox_externa_k.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox_externa_k.TabIndex = 43
        Me.CheckBox_externa_k.Text = "Vložiť aj externú kružnicu"
        Me.CheckBox_externa_k.UseVisualStyleBackColor = True
        '
        'Form_n_hran
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(190, 249)
        Me.Controls.Add(Me.CheckBox_externa_k)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBox_interna_k)
        Me.Controls.Add(Me.Panel_N_HRAN_TYP2)
        Me.Controls.Add(Me.Panel_N_HRAN_TYP1)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label_pocet_vrcholov)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_n_hran"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "N - uhoľník"
        Me.TopMost = True
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_pocet_vrcholov As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel_N_HRAN_TYP1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_N_HRAN_TYP2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox_interna_k As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_externa_k As System.Windows.Forms.CheckBox
End Class
