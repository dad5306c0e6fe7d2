<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PARAMETRE_KOT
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
        Me.ListBox_KOTY = New System.Windows.Forms.ListBox()
        Me.ListBox_BODY = New System.Windows.Forms.ListBox()
        Me.ListBox_PRIAMKY = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox_KRUZNICE = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBox_KOTY
        '
        Me.ListBox_KOTY.FormattingEnabled = True
        Me.ListBox_KOTY.Location = New System.Drawing.Point(15, 25)
        Me.ListBox_KOTY.Name = "ListBox_KOTY"
        Me.ListBox_KOTY.Size = New System.Drawing.Size(240, 342)
        Me.ListBox_KOTY.TabIndex = 0
        '
        'ListBox_BODY
        '
        Me.ListBox_BODY.FormattingEnabled = True
        Me.ListBox_BODY.Location = New System.Drawing.Point(280, 41)
        Me.ListBox_BODY.Name = "ListBox_BODY"
        Me.ListBox_BODY.Size = New System.Drawing.Size(456, 95)
        Me.ListBox_BODY.TabIndex = 1
        '
        'ListBox_PRIAMKY
        '
        Me.ListBox_PRIAMKY.FormattingEnabled = True
        Me.ListBox_PRIAMKY.Location = New System.Drawing.Point(280, 155)
        Me.ListBox_PRIAMKY.Name = "ListBox_PRIAMKY"
        Me.ListBox_PRIAMKY.Size = New System.Drawing.Size(456, 95)
        Me.ListBox_PRIAMKY.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Kóty:"
        '
        'ListBox_KRUZNICE
        '
        Me.ListBox_KRUZNICE.FormattingEnabled = True
        Me.ListBox_KRUZNICE.Location = New System.Drawing.Point(280, 269)
        Me.ListBox_KRUZNICE.Name = "ListBox_KRUZNICE"
        Me.ListBox_KRUZNICE.Size = New System.Drawing.Size(456, 95)
        Me.ListBox_KRUZNICE.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(277, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Body:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(278, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Priamky:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(278, 253)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Kružnice"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(638, 370)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 35)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Zatvoriť"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form_PARAMETRE_KOT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 414)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox_KRUZNICE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox_PRIAMKY)
        Me.Controls.Add(Me.ListBox_BODY)
        Me.Controls.Add(Me.ListBox_KOTY)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_PARAMETRE_KOT"
        Me.Text = "Parametre kót:"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox_KOTY As System.Windows.Forms.ListBox
    Friend WithEvents ListBox_BODY As System.Windows.Forms.ListBox
    Friend WithEvents ListBox_PRIAMKY As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox_KRUZNICE As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
