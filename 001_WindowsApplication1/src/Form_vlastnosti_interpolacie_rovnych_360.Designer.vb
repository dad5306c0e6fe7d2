<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_vlastnosti_interpolacie_rovnych_360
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
        Me.Panel_urci_kruznicu = New System.Windows.Forms.Panel()
        Me.Label_urci_kruznicu = New System.Windows.Forms.Label()
        Me.Label_R_nastroj = New System.Windows.Forms.Label()
        Me.NumericUpDown_R_nastroj = New System.Windows.Forms.NumericUpDown()
        Me.Label_nabeh = New System.Windows.Forms.Label()
        Me.Label_vybeh = New System.Windows.Forms.Label()
        Me.Label_uhol_nabehu = New System.Windows.Forms.Label()
        Me.NumericUpDown_uhol_nabehu = New System.Windows.Forms.NumericUpDown()
        Me.Label_nabeh_R = New System.Windows.Forms.Label()
        Me.NumericUpDown_nabeh_R = New System.Windows.Forms.NumericUpDown()
        Me.Label_dlzka_nabehu = New System.Windows.Forms.Label()
        Me.NumericUpDown_dlzka_nabehu = New System.Windows.Forms.NumericUpDown()
        Me.Label_kolme_priblizenie = New System.Windows.Forms.Label()
        Me.NumericUpDown_kolme_priblizenie = New System.Windows.Forms.NumericUpDown()
        Me.Label_uhol_vybehu = New System.Windows.Forms.Label()
        Me.NumericUpDown_uhol_VYBEHU = New System.Windows.Forms.NumericUpDown()
        Me.Label_vybeh_R = New System.Windows.Forms.Label()
        Me.NumericUpDown_VYBEH_R = New System.Windows.Forms.NumericUpDown()
        Me.Label_dlzka_vybehu = New System.Windows.Forms.Label()
        Me.NumericUpDown_dlzka_vybehu = New System.Windows.Forms.NumericUpDown()
        Me.Label_kolme_priblizenie_vybeh = New System.Windows.Forms.Label()
        Me.NumericUpDown_kolme_priblizenie_VYBEH = New System.Windows.Forms.NumericUpDown()
        CType(Me.NumericUpDown_R_nastroj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_nabehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_nabeh_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka_nabehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_kolme_priblizenie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_uhol_VYBEHU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_VYBEH_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_dlzka_vybehu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_kolme_priblizenie_VYBEH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_urci_kruznicu
        '
        Me.Panel_urci_kruznicu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_urci_kruznicu.Location = New System.Drawing.Point(12, 12)
        Me.Panel_urci_kruznicu.Name = "Panel_urci_kruznicu"
        Me.Panel_urci_kruznicu.Size = New System.Drawing.Size(32, 32)
        Me.Panel_urci_kruznicu.TabIndex = 0
        '
        'Label_urci_kruznicu
        '
        Me.Label_urci_kruznicu.AutoSize = True
        Me.Label_urci_kruznicu.Location = New System.Drawing.Point(50, 31)
        Me.Label_urci_kruznicu.Name = "Label_urci_kruznicu"
        Me.Label_urci_kruznicu.Size = New System.Drawing.Size(82, 13)
        Me.Label_urci_kruznicu.TabIndex = 1
        Me.Label_urci_kruznicu.Text = "Urči kružnicu"
        '
        'Label_R_nastroj
        '
        Me.Label_R_nastroj.AutoSize = True
        Me.Label_R_nastroj.Location = New System.Drawing.Point(16, 62)
        Me.Label_R_nastroj.Name = "Label_R_nastroj"
        Me.Label_R_nastroj.Size = New System.Drawing.Size(64, 13)
        Me.Label_R_nastroj.TabIndex = 2
        Me.Label_R_nastroj.Text = "R nástroj:"
        '
        'NumericUpDown_R_nastroj
        '
        Me.NumericUpDown_R_nastroj.DecimalPlaces = 3
        Me.NumericUpDown_R_nastroj.Location = New System.Drawing.Point(117, 60)
        Me.NumericUpDown_R_nastroj.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_R_nastroj.Name = "NumericUpDown_R_nastroj"
        Me.NumericUpDown_R_nastroj.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_R_nastroj.TabIndex = 3
        Me.NumericUpDown_R_nastroj.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label_nabeh
        '
        Me.Label_nabeh.AutoSize = True
        Me.Label_nabeh.Location = New System.Drawing.Point(114, 88)
        Me.Label_nabeh.Name = "Label_nabeh"
        Me.Label_nabeh.Size = New System.Drawing.Size(34, 13)
        Me.Label_nabeh.TabIndex = 4
        Me.Label_nabeh.Text = "Nábeh"
        '
        'Label_vybeh
        '
        Me.Label_vybeh.AutoSize = True
        Me.Label_vybeh.Location = New System.Drawing.Point(350, 88)
        Me.Label_vybeh.Name = "Label_vybeh"
        Me.Label_vybeh.Size = New System.Drawing.Size(34, 13)
        Me.Label_vybeh.TabIndex = 5
        Me.Label_vybeh.Text = "Výbeh"
        '
        'Label_uhol_nabehu
        '
        Me.Label_uhol_nabehu.AutoSize = True
        Me.Label_uhol_nabehu.Location = New System.Drawing.Point(16, 108)
        Me.Label_uhol_nabehu.Name = "Label_uhol_nabehu"
        Me.Label_uhol_nabehu.Size = New System.Drawing.Size(34, 13)
        Me.Label_uhol_nabehu.TabIndex = 6
        Me.Label_uhol_nabehu.Text = "Uhol:"
        '
        'NumericUpDown_uhol_nabehu
        '
        Me.NumericUpDown_uhol_nabehu.DecimalPlaces = 3
        Me.NumericUpDown_uhol_nabehu.Location = New System.Drawing.Point(117, 106)
        Me.NumericUpDown_uhol_nabehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_uhol_nabehu.Name = "NumericUpDown_uhol_nabehu"
        Me.NumericUpDown_uhol_nabehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_uhol_nabehu.TabIndex = 7
        Me.NumericUpDown_uhol_nabehu.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'Label_nabeh_R
        '
        Me.Label_nabeh_R.AutoSize = True
        Me.Label_nabeh_R.Location = New System.Drawing.Point(16, 134)
        Me.Label_nabeh_R.Name = "Label_nabeh_R"
        Me.Label_nabeh_R.Size = New System.Drawing.Size(52, 13)
        Me.Label_nabeh_R.TabIndex = 8
        Me.Label_nabeh_R.Text = "Nábeh R:"
        '
        'NumericUpDown_nabeh_R
        '
        Me.NumericUpDown_nabeh_R.DecimalPlaces = 3
        Me.NumericUpDown_nabeh_R.Location = New System.Drawing.Point(117, 132)
        Me.NumericUpDown_nabeh_R.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_nabeh_R.Name = "NumericUpDown_nabeh_R"
        Me.NumericUpDown_nabeh_R.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_nabeh_R.TabIndex = 9
        Me.NumericUpDown_nabeh_R.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_dlzka_nabehu
        '
        Me.Label_dlzka_nabehu.AutoSize = True
        Me.Label_dlzka_nabehu.Location = New System.Drawing.Point(16, 160)
        Me.Label_dlzka_nabehu.Name = "Label_dlzka_nabehu"
        Me.Label_dlzka_nabehu.Size = New System.Drawing.Size(82, 13)
        Me.Label_dlzka_nabehu.TabIndex = 10
        Me.Label_dlzka_nabehu.Text = "Dĺžka úsečky:"
        '
        'NumericUpDown_dlzka_nabehu
        '
        Me.NumericUpDown_dlzka_nabehu.DecimalPlaces = 3
        Me.NumericUpDown_dlzka_nabehu.Location = New System.Drawing.Point(117, 158)
        Me.NumericUpDown_dlzka_nabehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_dlzka_nabehu.Name = "NumericUpDown_dlzka_nabehu"
        Me.NumericUpDown_dlzka_nabehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_dlzka_nabehu.TabIndex = 11
        Me.NumericUpDown_dlzka_nabehu.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'Label_kolme_priblizenie
        '
        Me.Label_kolme_priblizenie.AutoSize = True
        Me.Label_kolme_priblizenie.Location = New System.Drawing.Point(16, 186)
        Me.Label_kolme_priblizenie.Name = "Label_kolme_priblizenie"
        Me.Label_kolme_priblizenie.Size = New System.Drawing.Size(112, 13)
        Me.Label_kolme_priblizenie.TabIndex = 12
        Me.Label_kolme_priblizenie.Text = "Kolmé priblíženie:"
        '
        'NumericUpDown_kolme_priblizenie
        '
        Me.NumericUpDown_kolme_priblizenie.DecimalPlaces = 3
        Me.NumericUpDown_kolme_priblizenie.Location = New System.Drawing.Point(117, 184)
        Me.NumericUpDown_kolme_priblizenie.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_kolme_priblizenie.Name = "NumericUpDown_kolme_priblizenie"
        Me.NumericUpDown_kolme_priblizenie.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_kolme_priblizenie.TabIndex = 13
        Me.NumericUpDown_kolme_priblizenie.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label_uhol_vybehu
        '
        Me.Label_uhol_vybehu.AutoSize = True
        Me.Label_uhol_vybehu.Location = New System.Drawing.Point(252, 108)
        Me.Label_uhol_vybehu.Name = "Label_uhol_vybehu"
        Me.Label_uhol_vybehu.Size = New System.Drawing.Size(34, 13)
        Me.Label_uhol_vybehu.TabIndex = 14
        Me.Label_uhol_vybehu.Text = "Uhol:"
        '
        'NumericUpDown_uhol_VYBEHU
        '
        Me.NumericUpDown_uhol_VYBEHU.DecimalPlaces = 3
        Me.NumericUpDown_uhol_VYBEHU.Location = New System.Drawing.Point(353, 106)
        Me.NumericUpDown_uhol_VYBEHU.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_uhol_VYBEHU.Name = "NumericUpDown_uhol_VYBEHU"
        Me.NumericUpDown_uhol_VYBEHU.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_uhol_VYBEHU.TabIndex = 15
        Me.NumericUpDown_uhol_VYBEHU.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'Label_vybeh_R
        '
        Me.Label_vybeh_R.AutoSize = True
        Me.Label_vybeh_R.Location = New System.Drawing.Point(252, 134)
        Me.Label_vybeh_R.Name = "Label_vybeh_R"
        Me.Label_vybeh_R.Size = New System.Drawing.Size(52, 13)
        Me.Label_vybeh_R.TabIndex = 16
        Me.Label_vybeh_R.Text = "Výbeh R:"
        '
        'NumericUpDown_VYBEH_R
        '
        Me.NumericUpDown_VYBEH_R.DecimalPlaces = 3
        Me.NumericUpDown_VYBEH_R.Location = New System.Drawing.Point(353, 132)
        Me.NumericUpDown_VYBEH_R.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_VYBEH_R.Name = "NumericUpDown_VYBEH_R"
        Me.NumericUpDown_VYBEH_R.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_VYBEH_R.TabIndex = 17
        Me.NumericUpDown_VYBEH_R.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label_dlzka_vybehu
        '
        Me.Label_dlzka_vybehu.AutoSize = True
        Me.Label_dlzka_vybehu.Location = New System.Drawing.Point(252, 160)
        Me.Label_dlzka_vybehu.Name = "Label_dlzka_vybehu"
        Me.Label_dlzka_vybehu.Size = New System.Drawing.Size(82, 13)
        Me.Label_dlzka_vybehu.TabIndex = 18
        Me.Label_dlzka_vybehu.Text = "Dĺžka úsečky:"
        '
        'NumericUpDown_dlzka_vybehu
        '
        Me.NumericUpDown_dlzka_vybehu.DecimalPlaces = 3
        Me.NumericUpDown_dlzka_vybehu.Location = New System.Drawing.Point(353, 158)
        Me.NumericUpDown_dlzka_vybehu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_dlzka_vybehu.Name = "NumericUpDown_dlzka_vybehu"
        Me.NumericUpDown_dlzka_vybehu.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_dlzka_vybehu.TabIndex = 19
        Me.NumericUpDown_dlzka_vybehu.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'Label_kolme_priblizenie_vybeh
        '
        Me.Label_kolme_priblizenie_vybeh.AutoSize = True
        Me.Label_kolme_priblizenie_vybeh.Location = New System.Drawing.Point(252, 186)
        Me.Label_kolme_priblizenie_vybeh.Name = "Label_kolme_priblizenie_vybeh"
        Me.Label_kolme_priblizenie_vybeh.Size = New System.Drawing.Size(112, 13)
        Me.Label_kolme_priblizenie_vybeh.TabIndex = 20
        Me.Label_kolme_priblizenie_vybeh.Text = "Kolmé priblíženie:"
        '
        'NumericUpDown_kolme_priblizenie_VYBEH
        '
        Me.NumericUpDown_kolme_priblizenie_VYBEH.DecimalPlaces = 3
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Location = New System.Drawing.Point(353, 184)
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Name = "NumericUpDown_kolme_priblizenie_VYBEH"
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Size = New System.Drawing.Size(111, 20)
        Me.NumericUpDown_kolme_priblizenie_VYBEH.TabIndex = 21
        Me.NumericUpDown_kolme_priblizenie_VYBEH.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Form_vlastnosti_interpolacie_rovnych_360
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 218)
        Me.Controls.Add(Me.NumericUpDown_kolme_priblizenie_VYBEH)
        Me.Controls.Add(Me.Label_kolme_priblizenie_vybeh)
        Me.Controls.Add(Me.NumericUpDown_dlzka_vybehu)
        Me.Controls.Add(Me.Label_dlzka_vybehu)
        Me.Controls.Add(Me.NumericUpDown_VYBEH_R)
        Me.Controls.Add(Me.Label_vybeh_R)
        Me.Controls.Add(Me.NumericUpDown_uhol_VYBEHU)
        Me.Controls.Add(Me.Label_uhol_vybehu)
        Me.Controls.Add(Me.NumericUpDown_kolme_priblizenie)
        Me.Controls.Add(Me.Label_kolme_priblizenie)
        Me.Controls.Add(Me.NumericUpDown_dlzka_nabehu)
        Me.Controls.Add(Me.Label_dlzka_nabehu)
        Me.Controls.Add(Me.NumericUpDown_nabeh_R)
        Me.Controls.Add(Me.Label_nabeh_R)
        Me.Controls.Add(Me.NumericUpDown_uhol_nabehu)
        Me.Controls.Add(Me.Label_uhol_nabehu)
        Me.Controls.Add(Me.Label_vybeh)
        Me.Controls.Add(Me.Label_nabeh)
        Me.Controls.Add(Me.NumericUpDown_R_nastroj)
        Me.Controls.Add(Me.Label_R_nastroj)
        Me.Controls.Add(Me.Label_urci_kruznicu)
        Me.Controls.Add(Me.Panel_urci_kruznicu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_vlastnosti_interpolacie_rovnych_360"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Interpolácia 360°"
        Me.TopMost = True
        CType(Me.NumericUpDown_R_nastroj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_nabehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_nabeh_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka_nabehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_kolme_priblizenie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_uhol_VYBEHU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_VYBEH_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_dlzka_vybehu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_kolme_priblizenie_VYBEH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel_urci_kruznicu As System.Windows.Forms.Panel
    Friend WithEvents Label_urci_kruznicu As System.Windows.Forms.Label
    Friend WithEvents Label_R_nastroj As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_R_nastroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_nabeh As System.Windows.Forms.Label
    Friend WithEvents Label_vybeh As System.Windows.Forms.Label
    Friend WithEvents Label_uhol_nabehu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol_nabehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_nabeh_R As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_nabeh_R As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_dlzka_nabehu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_dlzka_nabehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_kolme_priblizenie As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_kolme_priblizenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_uhol_vybehu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol_VYBEHU As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_vybeh_R As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_VYBEH_R As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_dlzka_vybehu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_dlzka_vybehu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_kolme_priblizenie_vybeh As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_kolme_priblizenie_VYBEH As System.Windows.Forms.NumericUpDown
End Class
