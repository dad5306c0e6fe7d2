<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_bod_na_profile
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
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ListBox_BOD_NA_PROFILE = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_dlzka_primarneho_profilu = New System.Windows.Forms.Label()
        Me.Label_dlzka_od_zaciatku_po_bod = New System.Windows.Forms.Label()
        Me.Label_dlzka_od_bodu_po_koniec = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Vzdialenost od začiatku:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 6
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumericUpDown1.Location = New System.Drawing.Point(165, 83)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown1.TabIndex = 2
        Me.NumericUpDown1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(210, 339)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 24)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 339)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 24)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Zrušiť"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ListBox_BOD_NA_PROFILE
        '
        Me.ListBox_BOD_NA_PROFILE.FormattingEnabled = True
        Me.ListBox_BOD_NA_PROFILE.Location = New System.Drawing.Point(15, 12)
        Me.ListBox_BOD_NA_PROFILE.Name = "ListBox_BOD_NA_PROFILE"
        Me.ListBox_BOD_NA_PROFILE.Size = New System.Drawing.Size(200, 56)
        Me.ListBox_BOD_NA_PROFILE.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(231, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(53, 26)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "<<<"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TrackBar1
        '
        Me.TrackBar1.Enabled = False
        Me.TrackBar1.Location = New System.Drawing.Point(15, 123)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(269, 45)
        Me.TrackBar1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 171)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Dlžka primarneho:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 196)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Dlžka od začiatku po P:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Dlžka od P po koniec:"
        '
        'Label_dlzka_primarneho_profilu
        '
        Me.Label_dlzka_primarneho_profilu.AutoSize = True
        Me.Label_dlzka_primarneho_profilu.Location = New System.Drawing.Point(176, 171)
        Me.Label_dlzka_primarneho_profilu.Name = "Label_dlzka_primarneho_profilu"
        Me.Label_dlzka_primarneho_profilu.Size = New System.Drawing.Size(39, 13)
        Me.Label_dlzka_primarneho_profilu.TabIndex = 11
        Me.Label_dlzka_primarneho_profilu.Text = "Label5"
        '
        'Label_dlzka_od_zaciatku_po_bod
        '
        Me.Label_dlzka_od_zaciatku_po_bod.AutoSize = True
        Me.Label_dlzka_od_zaciatku_po_bod.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label_dlzka_od_zaciatku_po_bod.Location = New System.Drawing.Point(176, 196)
        Me.Label_dlzka_od_zaciatku_po_bod.Name = "Label_dlzka_od_zaciatku_po_bod"
        Me.Label_dlzka_od_zaciatku_po_bod.Size = New System.Drawing.Size(39, 13)
        Me.Label_dlzka_od_zaciatku_po_bod.TabIndex = 12
        Me.Label_dlzka_od_zaciatku_po_bod.Text = "Label5"
        '
        'Label_dlzka_od_bodu_po_koniec
        '
        Me.Label_dlzka_od_bodu_po_koniec.AutoSize = True
        Me.Label_dlzka_od_bodu_po_koniec.ForeColor = System.Drawing.Color.Red
        Me.Label_dlzka_od_bodu_po_koniec.Location = New System.Drawing.Point(176, 220)
        Me.Label_dlzka_od_bodu_po_koniec.Name = "Label_dlzka_od_bodu_po_koniec"
        Me.Label_dlzka_od_bodu_po_koniec.Size = New System.Drawing.Size(39, 13)
        Me.Label_dlzka_od_bodu_po_koniec.TabIndex = 13
        Me.Label_dlzka_od_bodu_po_koniec.Text = "Label5"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(15, 252)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(269, 22)
        Me.Button4.TabIndex = 14
        Me.Button4.Text = "Vlož upraveny profil od začiatku po bod"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(15, 279)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(269, 22)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "Vlož upraveny profil od bodu po koniec"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Form_bod_na_profile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 375)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label_dlzka_od_bodu_po_koniec)
        Me.Controls.Add(Me.Label_dlzka_od_zaciatku_po_bod)
        Me.Controls.Add(Me.Label_dlzka_primarneho_profilu)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBox_BOD_NA_PROFILE)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_bod_na_profile"
        Me.Text = "Bod na profile"
        Me.TopMost = True
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ListBox_BOD_NA_PROFILE As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_dlzka_primarneho_profilu As System.Windows.Forms.Label
    Friend WithEvents Label_dlzka_od_zaciatku_po_bod As System.Windows.Forms.Label
    Friend WithEvents Label_dlzka_od_bodu_po_koniec As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
