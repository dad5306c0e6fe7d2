<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KOTA_DVE_SUSTREDNE_KRUZNICE
    Inherits System.Windows.Forms.Form

    'Form reimplements Dispose to clean up the component list.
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
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CheckBox_pozicia_mysi = New System.Windows.Forms.CheckBox()
        Me.Label_UMIESTNENIE_KOTY = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label_SEKENDARNA_K = New System.Windows.Forms.Label()
        Me.Label_PRIMARNA_K = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 132)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(76, 33)
        Me.Button5.TabIndex = 24
        Me.Button5.Text = "Zrušiť"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(331, 132)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(76, 33)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "Ok"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CheckBox_pozicia_mysi
        '
        Me.CheckBox_pozicia_mysi.AutoSize = True
        Me.CheckBox_pozicia_mysi.Location = New System.Drawing.Point(219, 95)
        Me.CheckBox_pozicia_mysi.Name = "CheckBox_pozicia_mysi"
        Me.CheckBox_pozicia_mysi.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_pozicia_mysi.TabIndex = 22
        Me.CheckBox_pozicia_mysi.Text = "Použiť poziciu myši"
        Me.CheckBox_pozicia_mysi.UseVisualStyleBackColor = True
        '
        'Label_UMIESTNENIE_KOTY
        '
        Me.Label_UMIESTNENIE_KOTY.AutoSize = True
        Me.Label_UMIESTNENIE_KOTY.Location = New System.Drawing.Point(216, 71)
        Me.Label_UMIESTNENIE_KOTY.Name = "Label_UMIESTNENIE_KOTY"
        Me.Label_UMIESTNENIE_KOTY.Size = New System.Drawing.Size(116, 13)
        Me.Label_UMIESTNENIE_KOTY.TabIndex = 21
        Me.Label_UMIESTNENIE_KOTY.Text = "UMIESTNENIE_KOTY"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 71)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(148, 41)
        Me.Button3.TabIndex = 20
        Me.Button3.Text = "Vyber prvok umiestnenia kóty"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label_SEKENDARNA_K
        '
        Me.Label_SEKENDARNA_K.AutoSize = True
        Me.Label_SEKENDARNA_K.Location = New System.Drawing.Point(216, 41)
        Me.Label_SEKENDARNA_K.Name = "Label_SEKENDARNA_K"
        Me.Label_SEKENDARNA_K.Size = New System.Drawing.Size(95, 13)
        Me.Label_SEKENDARNA_K.TabIndex = 18
        Me.Label_SEKENDARNA_K.Text = "SEKUNDARNA_K"
        '
        'Label_PRIMARNA_K
        '
        Me.Label_PRIMARNA_K.AutoSize = True
        Me.Label_PRIMARNA_K.Location = New System.Drawing.Point(216, 12)
        Me.Label_PRIMARNA_K.Name = "Label_PRIMARNA_K"
        Me.Label_PRIMARNA_K.Size = New System.Drawing.Size(77, 13)
        Me.Label_PRIMARNA_K.TabIndex = 17
        Me.Label_PRIMARNA_K.Text = "PRIMARNA_K"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(148, 24)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "Vyber sekundárnu K"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Vyber primarnu K"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form_KOTA_DVE_SUSTREDNE_KRUZNICE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 181)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.CheckBox_pozicia_mysi)
        Me.Controls.Add(Me.Label_UMIESTNENIE_KOTY)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label_SEKENDARNA_K)
        Me.Controls.Add(Me.Label_PRIMARNA_K)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_KOTA_DVE_SUSTREDNE_KRUZNICE"
        Me.Text = "Kóta dve sústredne kružnice"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_pozicia_mysi As System.Windows.Forms.CheckBox
    Friend WithEvents Label_UMIESTNENIE_KOTY As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label_SEKENDARNA_K As System.Windows.Forms.Label
    Friend WithEvents Label_PRIMARNA_K As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
